' Loads the creditor claim records for one registry entry into a CreditorRegistryDS using the
' DAO's selectRootsByRegistryId command, with the registry id passed as its parameter. Any failure
' comes back as a BOException wrapping the original error.
Imports AMA.Domain
Imports GALRIRIX.AMA.Data.DAO

Namespace BO
Public Class CaseBookCreditorClaimBO

   Public Shared Function GetCreditorClaimsByRegistryId(registryId As Guid) As CreditorRegistryDS
      Try
         Dim dao As New CaseBookCreditorClaimDAO(DB.g_Connection)
         Dim ds As New CreditorRegistryDS
         dao.oleDBDA.SelectCommand = dao.selectRootsByRegistryId
         dao.oleDBDA.SelectCommand.AddWithValue("@registry_id", DBCommon.DBValue(registryId))
         dao.oleDBDA.Fill(ds)
         Return ds
      Catch ex As Exception
         Throw New BOException("Ошибка при получении списка требований кредиторов по идентификатору кредитора реестра", ex)
      End Try
   End Function

End Class
End Namespace
