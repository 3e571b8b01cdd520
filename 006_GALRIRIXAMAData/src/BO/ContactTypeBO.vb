' Reads contact types into a typed ContactTypeDS through a ContactTypeDAO bound to the shared
' DB.g_Connection. GetAll fills with the DAO's select-all command and GetById with its
' parameterized select. Any failure is rethrown as a BOException wrapping the original exception.
Option Explicit On
Imports log4net
Imports GALRIRIX.AMA.Common
Namespace BO
Public Class ContactTypeBO

    Private Shared _opLog As ILog = OptimizationLog.Log

    Public Shared Function GetAll() As ContactTypeDS


        Try

            Dim dao As New DAO.ContactTypeDAO(DB.g_Connection)
            Dim ds As New ContactTypeDS

            dao.oleDBDA.SelectCommand = dao.SelectAllCommand
            dao.oleDBDA.Fill(ds)
            Return ds
        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка типов контрагентов", ex)
        End Try

    End Function

    Public Shared Function GetById(ByVal TypeID As Guid, _
            Optional ByVal tr As IDbTransaction = Nothing) As ContactTypeDS
        ' Only GetById writes this warning-level trace; GetAll does not.
        _opLog.WarnFormat("{0} GetById", GetType(ContactTypeBO).Name)

        Try

            Dim dao As New DAO.ContactTypeDAO(DB.g_Connection)
            Dim ds As New ContactTypeDS

            dao.oleDBDA.SelectCommand = dao.SelectCommand
            ' A caller already inside a transaction passes tr so the select runs within it;
            ' Nothing leaves the command without a transaction.
            dao.oleDBDA.SelectCommand.Transaction = tr
            dao.oleDBDA.SelectCommand.AddWithValue("@type_id", DBCommon.DBValue(TypeID))
            dao.oleDBDA.Fill(ds)
            Return ds
        Catch ex As Exception
            Throw New BOException("Ошибка при получении типа контрагента", ex)
        End Try

    End Function

End Class
End Namespace
