' Prepares the SQL commands used against the MailRegistry table. The constructor hands the
' connection to the base class and then runs InitializeComponent. That routine maps the adapter's
' default source table to MailRegistry and calls one Init method per command, and each one stores
' its command in a field. Only the insert and full update commands get their parameters here.
' Callers must add the others by the names written in the SQL and then execute the fields.
Namespace DAO.Mail
Public Class MailRegistryDAO
    Inherits BaseDAO

#Region " Конструктор "

    ''' <summary>
    ''' The connection is only passed on to BaseDAO, which InitializeComponent then relies on for
    ''' oleDBDA and CreateDbCommand.
    ''' </summary>
    Public Sub New(ByRef connection As System.Data.IDbConnection)
        MyBase.New(connection)

        InitializeComponent()

    End Sub

#End Region

#Region " Component Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        ' 
        ' oleDBDA
        ' 
        Dim oTableMapping As System.Data.Common.DataTableMapping

        oTableMapping = oleDBDA.TableMappings.Add("Table", "MailRegistry")
        InitInsertCommand()
        InitInsert396Command()
        InitSelectByIDCommand()
        InitSelectAllCommand()
        InitSelectCommand()
        InitSelectByFilterCommand()
        InitGetLastRegistryNumberCommand()
        InitGetMailCountByRegistryIdCommand()
        InitUpdateRegistryIdCommand()
        InitUpdateCommand()
        InitUpdateRussianPostIdByRegistryId()
        InitUpdateRussianPostInfoByRegistryId()

        InitDeleteCommand()
        InitDeleteByManProcIDCommand()
        InitDeleteByIDByManProcIDCommand()


    End Sub


#End Region

    Private Sub InitSelectByIDCommand()
        ' Both @manproc_id and @registry_id must match, so a registry id asked for under another
        ' manproc_id returns no row; no parameters are attached here.
        SelectbyIDCommand = CreateDbCommand("SELECT * FROM MailRegistry" & _
                                            " WHERE manproc_id = @manproc_id" & _
                                            " AND registry_id = @registry_id")
    End Sub

    Private Sub InitSelectAllCommand()
        SelectAllCommand = CreateDbCommand("SELECT * FROM MailRegistry")
    End Sub

    Private Sub InitSelectByFilterCommand()
        ' Lists the registries belonging to one manproc_id; the caller supplies @manproc_id.
        SelectByFilterCommand = CreateDbCommand("SELECT * FROM MailRegistry WHERE manproc_id = @manproc_id")
    End Sub

    Private Sub InitSelectCommand()
        ' The placeholder is @mail_registry_id rather than @registry_id, so a caller binding by
        ' name must use this spelling.
        SelectCommand = CreateDbCommand("SELECT * FROM MailRegistry WHERE registry_id=@mail_registry_id")
    End Sub

    Private Sub InitGetLastRegistryNumberCommand()
        ' Converts registry_number with CLng only when it is numeric and counts other values as 0,
        ' then takes the maximum for the manproc_id. For example, "7", "12" and "A3" give 7, 12
        ' and 0, so the result is 12. If there are no rows, MAX yields NULL; if all the numbers
        ' are non-numeric, the result is 0.
        GetLastReestrNumberCommand = CreateDbCommand("SELECT MAX(IIf(IsNumeric(registry_number), CLng(registry_number), 0)) FROM MailRegistry WHERE manproc_id = @manproc_id")
    End Sub

    Private Sub InitGetMailCountByRegistryIdCommand()
        ' Reads the stored mail_count for one registry; with UpdateRegistryIdCommand it lets a
        ' caller read the count, change it and write it back.
        GetMailCountByRegistryIdCommand = CreateDbCommand("SELECT mail_count FROM MailRegistry WHERE manproc_id = @manproc_id AND registry_id=@registry_id")
    End Sub

    Private Sub InitUpdateRegistryIdCommand()
        ' Only mail_count is written; registry_id and manproc_id serve just to pick the row.
        UpdateRegistryIdCommand = CreateDbCommand("UPDATE MailRegistry SET mail_count=@mail_count WHERE manproc_id = @manproc_id AND registry_id=@registry_id")
    End Sub

    Private Sub InitUpdateCommand()
        ' Rewrites every editable column, manproc_id included, for the row chosen by registry_id,
        ' which itself is never changed.
        UpdateCommand = CreateDbCommand("UPDATE MailRegistry SET registry_name=@registry_name, registry_number=@registry_number, send_date=@send_date, mail_count=@mail_count, notes=@notes, transaction_id=@transaction_id, manproc_id=@manproc_id, author=@author, type_notification=@type_notification, type_payment=@type_payment, type_envelope=@type_envelope, no_return=@no_return, mail_type=@mail_type WHERE (registry_id = @registry_id)")
        ' Parameters follow the order of the placeholders in the SQL, with @registry_id last for
        ' the WHERE clause, so positional binding lines up too; sizes are given for string
        ' parameters and 0 elsewhere.
        UpdateCommand.AddParameterWithoutValue("@registry_name", DbType.String, 255, "registry_name")
        UpdateCommand.AddParameterWithoutValue("@registry_number", DbType.String, 50, "registry_number")
        UpdateCommand.AddParameterWithoutValue("@send_date", DbType.Date, 0, "send_date")
        UpdateCommand.AddParameterWithoutValue("@mail_count", DbType.Int32, 0, "mail_count")
        UpdateCommand.AddParameterWithoutValue("@notes", DbType.String, 0, "notes")
        UpdateCommand.AddParameterWithoutValue("@transaction_id", DbType.Guid, 0, "transaction_id")
        UpdateCommand.AddParameterWithoutValue("@manproc_id", DbType.Guid, 0, "manproc_id")
        UpdateCommand.AddParameterWithoutValue("@author", DbType.Guid, 0, "author")
        UpdateCommand.AddParameterWithoutValue("@type_notification", DbType.String, 20, "type_notification")
        UpdateCommand.AddParameterWithoutValue("@type_payment", DbType.String, 20, "type_payment")
        UpdateCommand.AddParameterWithoutValue("@type_envelope", DbType.String, 5, "type_envelope")
        UpdateCommand.AddParameterWithoutValue("@no_return", DbType.Int16, 0, "no_return")
        UpdateCommand.AddParameterWithoutValue("@mail_type", DbType.Int16, 0, "mail_type")
        UpdateCommand.AddParameterWithoutValue("@registry_id", DbType.Guid, 0, "registry_id")
    End Sub

    Private Sub InitUpdateRussianPostIdByRegistryId()
        ' Stores only the identifier; the batch and post office columns are written by the next
        ' command.
        UpdateRussianPostIdByRegistryId = CreateDbCommand("UPDATE MailRegistry SET russian_post_id = @russian_post_id WHERE registry_id=@registry_id")
    End Sub

    Private Sub InitUpdateRussianPostInfoByRegistryId()
        ' Writes batch amount, batch name, post office code and address in one statement; like the
        ' other by-id commands it gets no parameters here.
        UpdateRussianPostInfoByRegistryId = CreateDbCommand("UPDATE MailRegistry SET russian_post_batch_amount = @russian_post_batch_amount, russian_post_batch_name = @russian_post_batch_name, postoffice_code = @postoffice_code, postoffice_address = @postoffice_address WHERE registry_id=@registry_id")
    End Sub
    Private Sub InitInsertCommand()
        ' The SQL does not generate registry_id, so the caller must supply it along with
        ' manproc_id and author.
        InsertCommand = CreateDbCommand("INSERT INTO MailRegistry" + _
                                        "   " + _
                                        "(registry_id, registry_name, registry_number, notes, transaction_id, mail_count, manproc_id, author, send_date, type_notification, type_payment, type_envelope, no_return, mail_type)" + _
                                        " VALUES (@registry_id, @registry_name, @registry_number, @notes, @transaction_id, @mail_count, @manproc_id, @author, @send_date, @type_notification, @type_payment, @type_envelope, @no_return, @mail_type)")

        InsertCommand.AddParameterWithoutValue("@registry_id", DbType.Guid, 0, "registry_id")
        InsertCommand.AddParameterWithoutValue("@registry_name", DbType.String, 255, "registry_name")
        InsertCommand.AddParameterWithoutValue("@registry_number", DbType.String, 50, "registry_number")
        InsertCommand.AddParameterWithoutValue("@notes", DbType.String, 255, "notes")
        InsertCommand.AddParameterWithoutValue("@transaction_id", DbType.Guid, 0, "transaction_id")
        InsertCommand.AddParameterWithoutValue("@mail_count", DbType.Int32, 0, "mail_count")
        InsertCommand.AddParameterWithoutValue("@manproc_id", DbType.Guid, 0, "manproc_id")
        InsertCommand.AddParameterWithoutValue("@author", DbType.Guid, 0, "author")
        InsertCommand.AddParameterWithoutValue("@send_date", DbType.DateTime, 0, "send_date")
        InsertCommand.AddParameterWithoutValue("@type_notification", DbType.String, 20, "type_notification")
        InsertCommand.AddParameterWithoutValue("@type_payment", DbType.String, 20, "type_payment")
        InsertCommand.AddParameterWithoutValue("@type_envelope", DbType.String, 5, "type_envelope")
        InsertCommand.AddParameterWithoutValue("@no_return", DbType.Int16, 0, "no_return")
        InsertCommand.AddParameterWithoutValue("@mail_type", DbType.Int16, 0, "mail_type")

    End Sub

    Private Sub InitInsert396Command()
        ' Uses positional ? placeholders and fills only nine columns, leaving type_notification,
        ' type_payment, type_envelope, no_return and mail_type out of the statement.
        Insert396Command = CreateDbCommand("INSERT INTO MailRegistry" + _
                                           "   " + _
                                           "(registry_id, registry_name, registry_number, notes, transaction_id, mail_count, manproc_id, author, send_date)" + _
                                           " VALUES (?,?,?,?,?,?,?,?,?)")

        ' With ? placeholders values bind by position, so these nine calls must stay in the exact
        ' order of the column list.
        Insert396Command.AddParameterWithoutValue("registry_id", DbType.Guid, 0, "registry_id")
        Insert396Command.AddParameterWithoutValue("registry_name", DbType.String, 255, "registry_name")
        Insert396Command.AddParameterWithoutValue("registry_number", DbType.String, 50, "registry_number")
        Insert396Command.AddParameterWithoutValue("notes", DbType.String, 255, "notes")
        Insert396Command.AddParameterWithoutValue("transaction_id", DbType.Guid, 0, "transaction_id")
        Insert396Command.AddParameterWithoutValue("mail_count", DbType.Int32, 0, "mail_count")
        Insert396Command.AddParameterWithoutValue("manproc_id", DbType.Guid, 0, "manproc_id")
        Insert396Command.AddParameterWithoutValue("author", DbType.Guid, 0, "author")
        Insert396Command.AddParameterWithoutValue("send_date", DbType.Date, 0, "send_date")

    End Sub

    Private Sub InitDeleteCommand()
        DeleteCommand = CreateDbCommand("DELETE FROM MailRegistry WHERE registry_id = @registry_id")
    End Sub

    Private Sub InitDeleteByManProcIDCommand()
        ' Removes every registry under one manproc_id in a single statement.
        DeleteMailRegistryByManProcID = CreateDbCommand("DELETE FROM MailRegistry WHERE manproc_id = @manproc_id")
    End Sub

    Private Sub InitDeleteByIDByManProcIDCommand()
        DeleteMailRegistryByIDByManProcID = CreateDbCommand("")
    End Sub

    ''' <summary>
    ''' These public command fields are assigned once by their Init methods during construction, so
    ''' callers can set parameter values and execute them directly.
    ''' </summary>
    Public WithEvents Insert396Command As System.Data.IDbCommand

    Public WithEvents SelectbyIDCommand As System.Data.IDbCommand

    Public WithEvents SelectByFilterCommand As System.Data.IDbCommand

    Public WithEvents GetLastReestrNumberCommand As IDbCommand

    Public WithEvents DeleteMailRegistryByManProcID As IDbCommand

    Public WithEvents DeleteMailRegistryByIDByManProcID As IDbCommand

    Public WithEvents GetMailCountByRegistryIdCommand As IDbCommand

    Public WithEvents UpdateRegistryIdCommand As IDbCommand

    Public WithEvents UpdateRussianPostIdByRegistryId As IDbCommand

    Public WithEvents UpdateRussianPostInfoByRegistryId As IDbCommand
End Class
End Namespace
