' Prepares commands that move a manager's procedure row to another procedure and delete the action
' status, archived documents and parameter values tied to one manproc_id.
Imports System.Data.Common
Imports System.Data
Imports AMA.Common


Namespace DAO


    Public Class ActionReplacementDAO : Inherits BaseDAO
        Public WithEvents UpdateManagerProcedure As IDbCommand
        Public WithEvents DeleteActionStatus As IDbCommand
        Public WithEvents DeleteDocumentArchive As IDbCommand
        Public WithEvents DeleteDocumentParamValue As IDbCommand
        Public Sub New(ByRef connection As IDbConnection)
            MyBase.New(connection)
            InitializeComponent()
        End Sub

        Private Sub InitializeComponent()
            Me.UpdateManagerProcedure = Me.CreateDbCommand("UPDATE ManagerProcedure SET procedure_id = @procedure_id WHERE manager_id = @manager_id AND procedure_id = @oldprocedure_id AND deptor_id=@deptor_id")
            Me.DeleteActionStatus = Me.CreateDbCommand("DELETE FROM ActionStatus WHERE manproc_id = @manproc_id")
            Me.DeleteDocumentArchive = Me.CreateDbCommand("DELETE FROM DocumentArchive WHERE manproc_id = @manproc_id ")
            Me.DeleteDocumentParamValue = Me.CreateDbCommand("DELETE FROM DocumentParamValues WHERE manproc_id = @manproc_id")
        End Sub

    End Class

End Namespace
