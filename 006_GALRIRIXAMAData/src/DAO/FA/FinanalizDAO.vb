' Builds the Finanaliz table commands once at construction: single rows are addressed by
' finanaliz_id, whole sets by manproc_id, and CloneCommand copies one row under a new id and name
' given as parameters.
Imports System
Imports System.Diagnostics
Imports System.Data


Namespace DAO.FA
    Public Class FinanalizDAO
        Inherits BaseDAO

#Region "SQL commands"
        ''' <summary>
        ''' Обновляет признак 'Активность' у всех финансовых анализов члена СРО, по переданному ID менеджерского процесса.
        ''' </summary>
        ''' <remarks>
        '''UPDATE Finanaliz SET 
        '''active = @newvalue
        '''WHERE 
        '''manproc_Id = @manproc_Id
        ''' </remarks>
        Public UpdateActiveClearCommand As IDbCommand

        ''' <summary>
        ''' Unlike SelectAllCommand it has no manproc_id filter, returning every analysis newest
        ''' first.
        ''' </summary>
        Public SelectAllCommandForSearch As IDbCommand

        ''' <summary>
        ''' Удаляет все финансовые анализы для члена СРО, по ID менеджерского процесса.
        ''' </summary>
        Public DeleteByManagerProcedureCommand As IDbCommand

        Public SelectCountCommand As IDbCommand

        ''' <summary>
        ''' Копирует запись финансового анализа. Новая копия получит новый finanaliz_id.
        ''' </summary>
        Public CloneCommand As IDbCommand
#End Region

        Public Sub New(ByRef connection As IDbConnection)
            MyBase.New(connection)
            InitializeComponent()
        End Sub

        ''' <summary>
        ''' Quotes the name column as [name] for MsAccess and "name" for any other connection type.
        ''' </summary>
        Private Function NameFieldName() As String
            Return CStr(IIf(DB.GetConnectionType(conn) = DB.DBConnectionType.MsAccess, "[name]", """name"""))
        End Function

        <DebuggerStepThrough()> _
        Private Sub InitializeComponent()
            oleDBDA.TableMappings.Add("Table", "Finanaliz")

            SelectAllCommand = Me.CreateDbCommand("SELECT * FROM Finanaliz WHERE manproc_id = @manproc_id ORDER BY date_created DESC")
            SelectAllCommandForSearch = Me.CreateDbCommand("SELECT * FROM Finanaliz ORDER BY date_created DESC")
            SelectCommand = Me.CreateDbCommand("SELECT * FROM Finanaliz WHERE finanaliz_id = @finanaliz_id")
            SelectCountCommand = Me.CreateDbCommand("SELECT COUNT(*) FROM  Finanaliz WHERE manproc_id= @manproc_id ")
            InsertCommand = Me.CreateDbCommand("INSERT INTO Finanaliz(finanaliz_id, manproc_id, " & NameFieldName() & ", date_created, date_start, date_finish, step, unit, active, autocompute, refinancing_rate, author) VALUES (@finanaliz_id, @manproc_id, @name, @date_created, @date_start, @date_finish, @step, @unit, @active, @autocompute, @refinancing_rate, @author)")
            InsertCommand.AddParameterWithoutValue("finanaliz_id", DbType.Guid, 0, "finanaliz_id")
            InsertCommand.AddParameterWithoutValue("manproc_id", DbType.Guid, 0, "manproc_id")
            InsertCommand.AddParameterWithoutValue("name", DbType.String, 255, "name")
            InsertCommand.AddParameterWithoutValue("date_created", DbType.DateTime, 0, "date_created")
            InsertCommand.AddParameterWithoutValue("date_start", DbType.DateTime, 0, "date_start")
            InsertCommand.AddParameterWithoutValue("date_finish", DbType.DateTime, 0, "date_finish")
            InsertCommand.AddParameterWithoutValue("step", DbType.Int32, 0, ParameterDirection.Input, False, CType(10, [Byte]), CType(0, [Byte]), "step", DataRowVersion.Current)
            InsertCommand.AddParameterWithoutValue("unit", DbType.String, 50, "unit")
            InsertCommand.AddParameterWithoutValue("active", DbType.Boolean, 2, "active")
            InsertCommand.AddParameterWithoutValue("autocompute", DbType.Boolean, 2, "autocompute")
            InsertCommand.AddParameterWithoutValue("refinancing_rate", DbType.Double, 0, ParameterDirection.Input, True, CType(18, [Byte]), CType(2, [Byte]), "refinancing_rate", DataRowVersion.Current)
            InsertCommand.AddParameterWithoutValue("author", DbType.Guid, 0, "author")

            UpdateCommand = Me.CreateDbCommand("UPDATE Finanaliz SET manproc_id=@manproc_id, " & NameFieldName() & "=@name, date_created=@date_created, date_start=@date_start, date_finish=@date_finish, step=@step, unit=@unit, active=@active, autocompute=@autocompute, refinancing_rate=@refinancing_rate, author=@author " & "WHERE finanaliz_id = @finanaliz_id ")
            UpdateCommand.AddParameterWithoutValue("manproc_id", DbType.Guid, 0, "manproc_id")
            UpdateCommand.AddParameterWithoutValue("name", DbType.String, 255, "name")
            UpdateCommand.AddParameterWithoutValue("date_created", DbType.DateTime, 0, "date_created")
            UpdateCommand.AddParameterWithoutValue("date_start", DbType.DateTime, 0, "date_start")
            UpdateCommand.AddParameterWithoutValue("date_finish", DbType.DateTime, 0, "date_finish")
            UpdateCommand.AddParameterWithoutValue("step", DbType.Int32, 0, ParameterDirection.Input, False, CType(10, [Byte]), CType(0, [Byte]), "step", DataRowVersion.Current)
            UpdateCommand.AddParameterWithoutValue("unit", DbType.String, 50, "unit")
            UpdateCommand.AddParameterWithoutValue("active", DbType.Boolean, 2, "active")
            UpdateCommand.AddParameterWithoutValue("autocompute", DbType.Boolean, 2, "autocompute")
            UpdateCommand.AddParameterWithoutValue("refinancing_rate", DbType.Double, 0, ParameterDirection.Input, True, CType(18, [Byte]), CType(2, [Byte]), "refinancing_rate", DataRowVersion.Current)
            UpdateCommand.AddParameterWithoutValue("author", DbType.Guid, 0, "author")
            UpdateCommand.AddParameterWithoutValue("finanaliz_id", DbType.Guid, 0, "finanaliz_id")

            UpdateActiveClearCommand = Me.CreateDbCommand("UPDATE Finanaliz SET active = @newvalue WHERE manproc_id = @manproc_id ")

            DeleteCommand = Me.CreateDbCommand("DELETE FROM Finanaliz WHERE finanaliz_id = @finanaliz_id")
            DeleteByManagerProcedureCommand = Me.CreateDbCommand("DELETE FROM Finanaliz WHERE manproc_id = @manproc_id")

            CloneCommand = Me.CreateDbCommand("INSERT INTO Finanaliz (finanaliz_id, manproc_id, " & NameFieldName() & ", date_created, date_start, date_finish, step, unit, active, autocompute, refinancing_rate, author) SELECT @new_finanaliz_id as finanaliz_id, manproc_id, @name As " & NameFieldName() & ", date_created, date_start, date_finish, step, unit, active, autocompute, refinancing_rate, author FROM Finanaliz WHERE finanaliz_id = @old_finanaliz_id")
        End Sub


    End Class
End Namespace
