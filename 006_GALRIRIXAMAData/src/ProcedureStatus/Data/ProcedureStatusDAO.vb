Imports GALRIRIX.AMA.Data
Imports GALRIRIX.AMA.Data.BO

Namespace Global.AMA.ProcedureStatus.Data
    ''' <summary>
    ''' The procedure's finish state. A procedure moved to another type (RI to RD) starts without
    ''' an end date.
    ''' </summary>
    Public Class ProcedureStatusDAO
        Public Shared Sub DeleteManagerProcedureFinish(ByVal manprocId As Guid, ByVal tr As IDbTransaction)
            Dim cmd As IDbCommand = DB.g_Connection.CreateCommand()
            cmd.Transaction = tr
            cmd.CommandText = "UPDATE managerprocedure SET procedure_finish = NULL WHERE manproc_id = @manproc_id"
            cmd.AddWithValue("@manproc_id", DBCommon.DBValue(manprocId))
            cmd.ExecuteNonQuery()
        End Sub
    End Class
End Namespace
