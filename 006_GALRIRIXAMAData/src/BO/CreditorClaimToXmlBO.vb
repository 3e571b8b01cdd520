' Loads CaseBook export data for one procedure into a CreditorClaimForXmlDS. One method fills the
' table of claims with their history, and the other fills the table of claims with their pledges.
' Each call builds its own DAO on the shared connection, so the two tables come back in separate
' datasets.
Imports GALRIRIX.AMA.Data.DAO
Imports GALRIRIX.AMA.Data.CreditorClaimsToXml
Imports GALRIRIX.AMA.Data.CreditorClaimsToXml.dao
Imports GALRIRIX.AMA.Data.BO

Namespace BO
Public Class CreditorClaimToXmlBO

#Region "Implements"

    Public Shared Function GetClaimsAndHistoriesForXml(manproc_id As Guid) As CreditorClaimForXmlDS
        Dim res As New CreditorClaimForXmlDS

        Try
            Dim dao As New CreditorClaimToXmlDAO(DB.g_Connection)
            ' Fill names the first result set "Table"; this mapping puts those rows into the typed
            ' MainInfo table instead.
            dao.oleDBDA.TableMappings.Add("Table", "MainInfo")
            dao.oleDBDA.SelectCommand = dao.SelectClaimsAndHistoriesForSendToCasebook
            dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manproc_id))
            dao.oleDBDA.Fill(res)
            Return res
        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка требований кредиторов по идентификатору процедуры", ex)
        End Try
    End Function

    ''' <summary>
    ''' Follows the same steps as the history query, but the rows go into ClaimPawnInfo.
    ''' </summary>
    Public Shared Function GetClaimsAndPawnsForXml(manproc_id As Guid) As CreditorClaimForXmlDS
        Dim res As New CreditorClaimForXmlDS

        Try
            Dim dao As New CreditorClaimToXmlDAO(DB.g_Connection)
            dao.oleDBDA.TableMappings.Add("Table", "ClaimPawnInfo")
            dao.oleDBDA.SelectCommand = dao.SelectClaimsAndPawnsForSendToCasebookByManProcId
            dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manproc_id))
            dao.oleDBDA.Fill(res)
            Return res
        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка требований кредиторов с залоговыми обязательствами по идентификатору процедуры", ex)
        End Try
    End Function
#End Region
End Class

End Namespace
