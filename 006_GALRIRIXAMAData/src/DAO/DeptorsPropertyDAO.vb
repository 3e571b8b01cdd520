' Builds the SQL commands that BaseDAO runs against the DeptorsProperty table. Note that
' SelectAllCommand filters by manproc_id, while SelectByIDscommand returns every row.
Imports System.Data
Imports System.Data.OleDb

Namespace DAO
Public Class DeptorsPropertyDAO
    Inherits BaseDAO

    Public SelectLastNumberCommand As System.Data.IDbCommand
    Public SelectByIDscommand As System.Data.IDbCommand

    Public Sub New(ByRef connection As System.Data.IDbConnection)
        MyBase.New(connection)
        Me.InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.oleDBDA.TableMappings.Add("Table", "DeptorsProperty")
        '
        'SelectCommand
        '
        Me.SelectCommand = Me.CreateDbCommand("SELECT * FROM DeptorsProperty WHERE ID=@id")
        Me.SelectByIDscommand = Me.CreateDbCommand("SELECT * FROM DeptorsProperty")
        Me.SelectAllCommand = Me.CreateDbCommand("SELECT * FROM DeptorsProperty WHERE manproc_id=@manproc_id")

        '
        'InsertCommand
        '
        Me.InsertCommand = Me.CreateDbCommand("INSERT INTO DeptorsProperty (ID, manproc_id, PropNumber, PropName, PropPriceBalance, PropPricePermanent, PropPriceEstimation, PropOwner, PropNote, author) VALUES (@id, @manproc_id, @PropNumber, @PropName, @PropPriceBalance, @PropPricePermanent, @PropPriceEstimation, @PropOwner, @PropNote, @author)")
        With Me.InsertCommand
            .AddParameterWithoutValue("@id", DbType.Guid, 0, "ID")
            .AddParameterWithoutValue("@manproc_id", DbType.Guid, 0, "manproc_id")
            .AddParameterWithoutValue("@PropNumber", DbType.Int32, 4, "PropNumber")
            .AddParameterWithoutValue("@PropName", DbType.String, 255, "PropName")
            .AddParameterWithoutValue("@PropPriceBalance", DbType.Double, 8, "PropPriceBalance")
            .AddParameterWithoutValue("@PropPricePermanent", DbType.Double, 8, "PropPricePermanent")
            .AddParameterWithoutValue("@PropPriceEstimation", DbType.Double, 8, "PropPriceEstimation")
            .AddParameterWithoutValue("@PropOwner", DbType.String, 255, "PropOwner")
            .AddParameterWithoutValue("@PropNote", DbType.String, 255, "PropNote")
            .AddParameterWithoutValue("@author", DbType.Guid, 0, "author")

        End With
        '
        'UpdateCommand
        '
        Me.UpdateCommand = Me.CreateDbCommand("UPDATE DeptorsProperty SET manproc_id=@manproc_id, PropNumber=@PropNumber, PropName=@PropName, PropPriceBalance=@PropPriceBalance, PropPricePermanent=@PropPricePermanent, PropPriceEstimation=@PropPriceEstimation, PropOwner=@PropOwner, PropNote=@PropNote, author=@author WHERE ID=@id")
        With Me.UpdateCommand
            .AddParameterWithoutValue("@manproc_id", DbType.Guid, 0, "manproc_id")
            .AddParameterWithoutValue("@PropNumber", DbType.Int32, 4, "PropNumber")
            .AddParameterWithoutValue("@PropName", DbType.String, 255, "PropName")
            .AddParameterWithoutValue("@PropPriceBalance", DbType.Double, 8, "PropPriceBalance")
            .AddParameterWithoutValue("@PropPricePermanent", DbType.Double, 8, "PropPricePermanent")
            .AddParameterWithoutValue("@PropPriceEstimation", DbType.Double, 8, "PropPriceEstimation")
            .AddParameterWithoutValue("@PropOwner", DbType.String, 255, "PropOwner")
            .AddParameterWithoutValue("@PropNote", DbType.String, 255, "PropNote")
            .AddParameterWithoutValue("@author", DbType.Guid, 0, "author")

            .AddParameterWithoutValue("@id", DbType.Guid, 0, "ID")
        End With
        '
        'DeleteCommand
        '
        Me.DeleteCommand = Me.CreateDbCommand("DELETE FROM DeptorsProperty WHERE (id=@id)")

        Me.SelectLastNumberCommand = Me.CreateDbCommand("SELECT MAX(PropNumber) FROM DeptorsProperty WHERE manproc_id=@manproc_id")

    End Sub


End Class
End Namespace
