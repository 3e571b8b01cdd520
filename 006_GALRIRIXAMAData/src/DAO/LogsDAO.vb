' Builds the Logs table's data-access commands: selects join log rows to the author's login, the
' filter query uses Access or standard concatenation per connection, plus a parameterised insert.
Namespace DAO
    Public Class LogsDAO
        Inherits BaseDAO


        Friend WithEvents SelectByTypeCommand As IDbCommand
        Friend WithEvents selectAllByFilterCommand As IDbCommand
        Friend WithEvents selectLogRowsCountCommand As IDbCommand
        Friend WithEvents selectAllWithInfoCommand As IDbCommand
        Friend WithEvents selectEarliest As IDbCommand

        Public Sub New(ByRef connection As IDbConnection)
            MyBase.New(connection)
            InitializeComponent()
        End Sub

        Private Sub InitializeComponent()
            Dim oTableMapping As System.Data.Common.DataTableMapping
            oTableMapping = oleDBDA.TableMappings.Add("Table", "Logs")

            SelectCommand = CreateDbCommand("SELECT L.*, UL.login As _user_name FROM Logs L INNER JOIN UserList UL ON L.author = UL.user_id WHERE logs_id=?")
            SelectAllCommand = CreateDbCommand("SELECT L.*, UL.login As _user_name FROM Logs L INNER JOIN UserList UL ON L.author = UL.user_id ORDER BY date_change DESC")

            Dim accessFilterQuery As String = "SELECT L.*, UL.login AS _user_name, D.name & "" "" & PL.shortname AS _procedure_name FROM (((Logs L INNER JOIN UserList UL ON L.author=UL.user_id)" + " LEFT JOIN ManagerProcedure MP ON MP.manproc_id=L.manproc_id)" + " LEFT JOIN Deptor D ON D.deptor_id=MP.deptor_id) LEFT JOIN ProcedureList PL ON MP.procedure_id=PL.procedure_id"
            Dim filterQuery As String = "SELECT L.*, UL.login AS _user_name, D.name || ' ' || PL.shortname AS _procedure_name FROM (((Logs L INNER JOIN UserList UL ON L.author=UL.user_id)" + " LEFT JOIN ManagerProcedure MP ON MP.manproc_id=L.manproc_id)" + " LEFT JOIN Deptor D ON D.deptor_id=MP.deptor_id) LEFT JOIN ProcedureList PL ON MP.procedure_id=PL.procedure_id"
            selectAllByFilterCommand = Nothing
            If DB.GetConnectionType(conn) = DB.DBConnectionType.MsAccess Then
                selectAllByFilterCommand = CreateDbCommand(accessFilterQuery)
            Else
                selectAllByFilterCommand = CreateDbCommand(filterQuery)
            End If

            selectLogRowsCountCommand = CreateDbCommand("SELECT COUNT(*) FROM (((Logs L INNER JOIN UserList UL ON L.author=UL.user_id) LEFT JOIN ManagerProcedure MP ON MP.manproc_id=L.manproc_id) LEFT JOIN Deptor D ON D.deptor_id=MP.deptor_id) LEFT JOIN ProcedureList PL ON MP.procedure_id=PL.procedure_id")
            selectAllWithInfoCommand = CreateDbCommand("SELECT L.*, UL.login as _user_name, D.name as _debtor_name, PL.shortname as _procedure_name FROM (((Logs L INNER JOIN UserList UL ON L.author=UL.user_id) LEFT JOIN ManagerProcedure MP ON MP.manproc_id=L.manproc_id) LEFT JOIN Deptor D ON D.deptor_id=MP.deptor_id) LEFT JOIN ProcedureList PL ON MP.procedure_id=PL.procedure_id")
            selectEarliest = Nothing
            Dim earliestQuery As String = "SELECT * FROM Logs WHERE manproc_id = @manproc_id "
            Dim accessEarliestQuery As String = "SELECT * FROM Logs WHERE manproc_id = @manproc_id "
            If DB.GetConnectionType(conn) = DB.DBConnectionType.MsAccess Then
                selectEarliest = CreateDbCommand(accessEarliestQuery)
            Else
                selectEarliest = CreateDbCommand(earliestQuery)
            End If

            InsertCommand = CreateDbCommand("INSERT INTO Logs (logs_id, date_change, act_event, author, manproc_id, description, name_section, id_record, name_table, file_path) VALUES (@logs_id, @date_change, @act_event, @author, @manproc_id, @description, @name_section, @id_record, @name_table, @file_path)")
            DbCommandExtension.AddParameterWithoutValue(InsertCommand, "@logs_id", DbType.Guid, 0, "logs_id")
            DbCommandExtension.AddParameterWithoutValue(InsertCommand, "@date_change", DbType.DateTime, 0, "date_change")
            DbCommandExtension.AddParameterWithoutValue(InsertCommand, "@act_event", DbType.[String], 255, "act_event")
            DbCommandExtension.AddParameterWithoutValue(InsertCommand, "@author", DbType.Guid, 0, "author")
            DbCommandExtension.AddParameterWithoutValue(InsertCommand, "@manproc_id", DbType.Guid, 0, "manproc_id")
            DbCommandExtension.AddParameterWithoutValue(InsertCommand, "@description", DbType.[String], 0, "description")
            DbCommandExtension.AddParameterWithoutValue(InsertCommand, "@name_section", DbType.[String], 255, "name_section")
            DbCommandExtension.AddParameterWithoutValue(InsertCommand, "@id_record", DbType.Guid, 0, "id_record")
            DbCommandExtension.AddParameterWithoutValue(InsertCommand, "@name_table", DbType.[String], 255, "name_table")
            DbCommandExtension.AddParameterWithoutValue(InsertCommand, "@file_path", DbType.[String], 0, "file_path")
        End Sub
    End Class
End Namespace
