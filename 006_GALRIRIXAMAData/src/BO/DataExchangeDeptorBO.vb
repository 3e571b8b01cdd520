' Loads the DeptorDS data for a given deptor_id through a DataExchangeDeptorDAO on the shared
' DB.g_Connection. It logs each call at warning level and wraps any failure in BOException.
Imports log4net
Imports GALRIRIX.AMA.Common
Imports System.Data.OleDb

Namespace BO
Public Class DataExchangeDeptorBO
    Private Shared _opLog As ILog = OptimizationLog.Log
    Public Shared Function GetById(ByVal deptorId As Guid) As DeptorDS
        _opLog.WarnFormat("{0} GetById", GetType(DataExchangeDeptorBO).Name)

        Dim dao As DAO.DataExchangeDeptorDAO = Nothing
        Try
            dao = New DAO.DataExchangeDeptorDAO(DB.g_Connection)
            dao.oleDBDA.SelectCommand = dao.SelectCommand
            ' The id is bound after the select command is assigned to the adapter, so the
            ' parameter sits on the command that Fill executes.
            dao.oleDBDA.SelectCommand.AddWithValue("@deptor_id", deptorId)

            Dim ds As New DeptorDS
            dao.oleDBDA.Fill(ds)
            Return ds
        Catch ex As Exception
            Throw New BOException("Ошибка при получении предприятия", ex)
        End Try
    End Function

End Class
End Namespace
