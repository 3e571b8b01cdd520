' Defines commands for DocumentParamValues rows keyed by manproc_id, action_id, document_id and
' param_id. SelectByParamCommand also reads datasource and dataname from Params.
Imports System.Data
Imports System.Data.OleDb

Namespace DAO
Public Class DocumentParamValuesDAO
    Inherits BaseDAO

    Public SelectByParamCommand As System.Data.IDbCommand

    Public SelectByDocumentCommand As System.Data.IDbCommand

    Public Sub New(ByRef connection As System.Data.IDbConnection)
        MyBase.New(connection)
        Me.InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.oleDBDA.TableMappings.Add("Table", "DocumentParamValues")
        '
        'SelectCommand
        '
        Me.SelectCommand = Me.CreateDbCommand("SELECT * FROM DocumentParamValues WHERE manproc_id = @manproc_id AND action_id = @action_id")
        '
        'SelectAllCommand
        '
        Me.SelectAllCommand = Me.CreateDbCommand("SELECT * FROM DocumentParamValues")
        '
        'SelectByParamCommand 
        '
        Me.SelectByParamCommand = Me.CreateDbCommand("SELECT DPV.*, P.datasource AS _datasource, P.dataname AS _dataname FROM DocumentParamValues DPV " & _
                   "INNER JOIN Params P ON DPV.param_id=P.param_id " & _
                   "WHERE DPV.manproc_id=@manproc_id " & _
                   "AND DPV.action_id=@action_id " & _
                   "AND DPV.document_id=@document_id " & _
                   "AND DPV.param_id=@param_id")

        Me.SelectByDocumentCommand = Me.CreateDbCommand("SELECT * FROM DocumentParamValues WHERE manproc_id=@manproc_id AND action_id = @action_id AND document_id = @document_id")

        '
        'InsertCommand
        '
        Me.InsertCommand = Me.CreateDbCommand("INSERT INTO DocumentParamValues(action_id, document_id, generation_date, manproc_id, param_id, param_value) VALUES (?, ?, ?, ?, ?, ?)")
        With Me.InsertCommand
            .AddParameterWithoutValue("action_id", DbType.Guid, 0, "action_id")
            .AddParameterWithoutValue("document_id", DbType.Guid, 0, "document_id")
            .AddParameterWithoutValue("generation_date", DbType.DateTime, 0, "generation_date")
            .AddParameterWithoutValue("manproc_id", DbType.Guid, 0, "manproc_id")
            .AddParameterWithoutValue("param_id", DbType.Guid, 0, "param_id")
            .AddParameterWithoutValue("param_value", DbType.String, 0, "param_value")

        End With
        '
        'UpdateCommand
        '
        Me.UpdateCommand = Me.CreateDbCommand("UPDATE DocumentParamValues SET generation_date = ?, param_value = ? WHERE action_id = ? AND document_id = ? AND manproc_id = ? AND param_id = ?")
        '
        'UpdateCommand
        '
        With Me.UpdateCommand
            .AddParameterWithoutValue("generation_date", DbType.DateTime, 0, "generation_date")
            .AddParameterWithoutValue("param_value", DbType.String, 0, "param_value")
            .AddParameterWithoutValue("action_id", DbType.Guid, 0, "action_id")
            .AddParameterWithoutValue("document_id", DbType.Guid, 0, "document_id")
            .AddParameterWithoutValue("manproc_id", DbType.Guid, 0, "manproc_id")
            .AddParameterWithoutValue("param_id", DbType.Guid, 0, "param_id")
        End With
    End Sub

End Class
End Namespace
