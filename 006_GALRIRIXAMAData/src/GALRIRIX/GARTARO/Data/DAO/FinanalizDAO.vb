' Configures a BaseDAO for the Finanaliz table. InitClass, called from the constructor, fills in
' SQL text and parameter lists for the inherited select, insert, update and delete commands, which
' it uses without creating, so the base constructor must have created them along with conn and
' oleDBDA. It also creates five extra commands on the same connection for per-procedure and
' whole-table work. Callers bind values to these public commands and execute them, either directly
' or through oleDBDA.
Imports GALRIRIX.AMA.Data
Imports System.Data.OleDb

Namespace Global.GALRIRIX.AMA.Data.DAO
Public Class FinanalizDAO
  Inherits BaseDAO

  Public WithEvents updateActiveClearCommand As System.Data.OleDb.OleDbCommand

  ''' <summary>
  ''' Unlike selectAllCommand, this command has no manproc_id condition, so it returns analyses from
  ''' all procedures, newest first.
  ''' </summary>
  Public WithEvents selectAllCommandForSearch As System.Data.OleDb.OleDbCommand

  Public WithEvents deleteByManagerProcedureCommand As System.Data.OleDb.OleDbCommand

  Public WithEvents selectCountCommand As System.Data.OleDb.OleDbCommand

  ''' <summary>
  ''' Copies one analysis row inside the database under a new id and name.
  ''' </summary>
  Public WithEvents cloneCommand As System.Data.OleDb.OleDbCommand

  Public Sub New(ByRef connection As System.Data.OleDb.OleDbConnection)
    MyBase.New(connection)
    InitClass()
  End Sub


  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitClass()
    ' Maps the adapter's default "Table" result onto the DataTable named Finanaliz, so Fill puts
    ' rows there instead of into a new table named "Table".
    oleDBDA.TableMappings.Add("Table", "Finanaliz")

    'selectAllCommand
    selectAllCommand.CommandText = "SELECT * FROM Finanaliz WHERE manproc_id = @manproc_id ORDER BY date_created DESC"

    selectAllCommandForSearch = New OleDbCommand()
    selectAllCommandForSearch.Connection = conn
    selectAllCommandForSearch.CommandText = "SELECT * FROM Finanaliz ORDER BY date_created DESC"

    'selectCommand
    selectCommand.CommandText = "SELECT * FROM Finanaliz WHERE finanaliz_id = @finanaliz_id"

    'selectCountCommand
    selectCountCommand = New OleDbCommand()
    selectCountCommand.Connection = conn
    selectCountCommand.CommandText = "SELECT COUNT(*) FROM  Finanaliz WHERE manproc_id= @manproc_id "

    'insertCommand
    insertCommand.CommandText = "INSERT INTO Finanaliz(finanaliz_id, manproc_id, name, date_created, date_start, date_finish, step, unit, active, autocompute, refinancing_rate, author) VALUES " & _
    "(@finanaliz_id, @manproc_id, @name, @date_created, @date_start, @date_finish, @step, @unit, @active, @autocompute, @refinancing_rate, @author)"
    ' The parameters follow the order of the VALUES placeholders, because OleDb binds by position.
    ' Each one reads the same-named column of the row being inserted.
    insertCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("finanaliz_id", System.Data.OleDb.OleDbType.Guid, 0, "finanaliz_id"))
    insertCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("manproc_id", System.Data.OleDb.OleDbType.Guid, 0, "manproc_id"))
    insertCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("name", System.Data.OleDb.OleDbType.VarWChar, 255, "name"))
    insertCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("date_created", System.Data.OleDb.OleDbType.Date, 0, "date_created"))
    insertCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("date_start", System.Data.OleDb.OleDbType.Date, 0, "date_start"))
    insertCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("date_finish", System.Data.OleDb.OleDbType.Date, 0, "date_finish"))
    ' Step uses the full constructor: precision 10, scale 0, not nullable, reading the row's
    ' Current version.
    insertCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("step", System.Data.OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "step", System.Data.DataRowVersion.Current, Nothing))
    insertCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("unit", System.Data.OleDb.OleDbType.VarWChar, 50, "unit"))
    insertCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("active", System.Data.OleDb.OleDbType.Boolean, 2, "active"))
    insertCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("autocompute", System.Data.OleDb.OleDbType.Boolean, 2, "autocompute"))
    ' Refinancing_rate is declared nullable with precision 18 and scale 2, unlike the other
    ' explicitly built parameter, step.
    insertCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("refinancing_rate", System.Data.OleDb.OleDbType.Double, 0, System.Data.ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "refinancing_rate", System.Data.DataRowVersion.Current, Nothing))
    insertCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("author", System.Data.OleDb.OleDbType.Guid, 0, "author"))

    'updateCommand
    updateCommand.CommandText = "UPDATE Finanaliz SET manproc_id=@manproc_id, name=@name, date_created=@date_created, date_start=@date_start, date_finish=@date_finish, step=@step, unit=@unit, active=@active, autocompute=@autocompute, refinancing_rate=@refinancing_rate, author=@author WHERE finanaliz_id = @finanaliz_id "
    ' The SET columns come first in text order, so their parameters come first here; finanaliz_id
    ' is added last to match its position in the WHERE clause.
    updateCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("manproc_id", System.Data.OleDb.OleDbType.Guid, 0, "manproc_id"))
    updateCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("name", System.Data.OleDb.OleDbType.VarWChar, 255, "name"))
    updateCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("date_created", System.Data.OleDb.OleDbType.Date, 0, "date_created"))
    updateCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("date_start", System.Data.OleDb.OleDbType.Date, 0, "date_start"))
    updateCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("date_finish", System.Data.OleDb.OleDbType.Date, 0, "date_finish"))
    updateCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("step", System.Data.OleDb.OleDbType.Integer, 0, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "step", System.Data.DataRowVersion.Current, Nothing))
    updateCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("unit", System.Data.OleDb.OleDbType.VarWChar, 50, "unit"))
    updateCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("active", System.Data.OleDb.OleDbType.Boolean, 2, "active"))
    updateCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("autocompute", System.Data.OleDb.OleDbType.Boolean, 2, "autocompute"))
    updateCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("refinancing_rate", System.Data.OleDb.OleDbType.Double, 0, System.Data.ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "refinancing_rate", System.Data.DataRowVersion.Current, Nothing))
    updateCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("author", System.Data.OleDb.OleDbType.Guid, 0, "author"))
    ' Moving this line earlier would shift every positional binding and update the wrong columns
    ' or rows.
    updateCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("finanaliz_id", System.Data.OleDb.OleDbType.Guid, 0, "finanaliz_id"))

    'updateActiveClearCommand
    updateActiveClearCommand = New OleDbCommand()
    updateActiveClearCommand.Connection = conn
    updateActiveClearCommand.CommandText = "UPDATE Finanaliz SET active = @newvalue WHERE manproc_id = @manproc_id "

    'deleteCommand
    deleteCommand.CommandText = "DELETE FROM Finanaliz WHERE finanaliz_id = @finanaliz_id"

    'deleteByManagerProcedureCommand
    deleteByManagerProcedureCommand = New OleDbCommand()
    deleteByManagerProcedureCommand.Connection = conn
    ' Removes all analyses of one procedure in a single statement; only @manproc_id needs binding.
    deleteByManagerProcedureCommand.CommandText = "DELETE FROM Finanaliz WHERE manproc_id = @manproc_id"

    'cloneCommand
    cloneCommand = New OleDbCommand()
    cloneCommand.Connection = conn
    ' The values must be added in the order @new_finanaliz_id, @name, @old_finanaliz_id. Author is
    ' not in the column list, so the copy takes no author from the source row. If
    ' @old_finanaliz_id matches no row, the statement inserts nothing.
    cloneCommand.CommandText = "INSERT INTO Finanaliz (finanaliz_id, manproc_id, [name], date_created, date_start, date_finish, step, unit, active, autocompute, refinancing_rate) " & _
                               "SELECT @new_finanaliz_id as finanaliz_id, manproc_id, @name As [name], date_created, date_start, date_finish, step, unit, active, autocompute, refinancing_rate " & _
                               "FROM Finanaliz " & _
                               "WHERE finanaliz_id = @old_finanaliz_id"

  End Sub

End Class
End Namespace
