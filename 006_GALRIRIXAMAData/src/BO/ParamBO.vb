' Reads parameter records through a ParamDAO on the shared DB.g_Connection and returns them in a
' ParamsDS dataset or as a count. Lookups can go by document id, by parameter id, by a
' caller-supplied set query, or return all rows. Each method makes its own DAO, binds at most one
' parameter before filling, and rethrows every failure as a BOException with a Russian message.
Imports Newtonsoft.Json
Imports GALRIRIX.AMA.Common
Imports GALRIRIX.AMA.Common.CS
Imports GALRIRIX.AMA.Domain
Imports GALRIRIX.AMA.Domain.ManagerProcedureTeam
Imports GALRIRIX.AMA.Domain.Procedures
Imports GALRIRIX.AMA.Data.DAO

Namespace BO

    Public Class ParamBO

        ''' <summary>
        ''' Shared optimization logger; GetById writes a warning to it on every call.
        ''' </summary>
        Private Shared _opLog As log4net.ILog = Common.OptimizationLog.Log

        Public Shared Function GetAll() As ParamsDS
            Try
                Dim adao As New ParamDAO(DB.g_Connection)

                Dim ds As New ParamsDS
                adao.oleDBDA.SelectCommand = adao.SelectAllCommand

                adao.oleDBDA.Fill(ds)

                Return ds
            Catch ex As Exception
                Throw New BOException("Ошибка при получении списка параметров", ex)
            End Try
        End Function


        Public Shared Function GetById(ByVal DocumentID As Guid) As ParamsDS
            _opLog.WarnFormat("{0} GetById", GetType(ParamBO).Name)
            Try
                Dim adao As New ParamDAO(DB.g_Connection)

                Dim ds As New ParamsDS
                adao.oleDBDA.SelectCommand = adao.SelectCommand
                adao.oleDBDA.SelectCommand.AddWithValue("@document_id", DBCommon.DBValue(DocumentID))

                adao.oleDBDA.Fill(ds)

                Return ds
            Catch ex As Exception
                Throw New BOException("Ошибка при получении параметра", ex)
            End Try
        End Function


        ''' <summary>
        ''' The query text and its execution are left entirely to ParamDAO.GetBySetQuery; only the
        ''' exception wrapping happens here.
        ''' </summary>
        Public Shared Function GetBySetQuery(ByVal documentID As Guid, ByVal setQuery As String) As ParamsDS
            Try
                Dim adao As New ParamDAO(DB.g_Connection)

                Return adao.GetBySetQuery(documentID, setQuery)
            Catch ex As Exception
                Throw New BOException("Ошибка при получении списка параметров", ex)
            End Try
        End Function


        Public Shared Function GetCountById(ByVal DocumentID As Guid) As Integer
            Try
                Dim adao As New ParamDAO(DB.g_Connection)

                adao.SelectCountCommand.AddWithValue("@document_id", DBCommon.DBValue(DocumentID))

                ' ExecuteScalar may return DBNull, which is reported as 0; any other value is
                ' converted with CInt.
                Dim res As Object = adao.SelectCountCommand.ExecuteScalar()
                If IsDBNull(res) Then
                    Return 0
                Else
                    Return CInt(res)
                End If
            Catch ex As Exception
                Throw New BOException("Ошибка при получении параметра", ex)
            End Try
        End Function

        ''' <summary>
        ''' Возвращает запись по идентификатору
        ''' </summary>
        ''' <param name="param_id">Идентификатор записи</param>
        ''' <returns>Набор данных</returns>
        Public Shared Function GetByParamId(ByVal param_id As Guid) As ParamsDS

            Try
                Dim adao As New ParamDAO(DB.g_Connection)

                Dim ds As New ParamsDS
                adao.oleDBDA.SelectCommand = adao.SelectByParamIDCommand
                adao.oleDBDA.SelectCommand.AddWithValue("@param_id", DBCommon.DBValue(param_id))
                adao.oleDBDA.Fill(ds)

                Return ds
            Catch ex As Exception
                Throw New BOException("Ошибка при получении параметра", ex)
            End Try
        End Function

    End Class
End Namespace
