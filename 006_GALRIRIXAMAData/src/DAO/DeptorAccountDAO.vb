' Builds the parameterized SQL for reading, inserting, updating and deleting DeptorAccount rows,
' joining Contact for bank names and choosing GUID-literal and concatenation syntax by whether the
' connection is MS Access.
Imports System.Data

Namespace DAO
Public Class DeptorAccountDAO
    Inherits BaseDAO

    Public WithEvents selectByDeptorIDCommand As IDbCommand
    Public WithEvents selectByDeptorIDAndContactAccountIDCommand As IDbCommand
    Public WithEvents selectByDeptorIDOpenCommand As IDbCommand
    Public selectByDeptorIDAndAccountType As IDbCommand
    ''' <summary>
    ''' Returns the lowest-ordered deptor_account_id among active type-1 accounts of the procedure's
    ''' debtor.
    ''' </summary>
    Public WithEvents selectMainDeptorAccountIdByManProcID As IDbCommand
    Public WithEvents selectWithAppointNotClosedByManprocId As IDbCommand
    Public selectByManprocId As IDbCommand
    Public selectByManprocIdWithContactInfo As IDbCommand
    Public selectByAccountAndDebtorId As IDbCommand

    Public Sub New(ByRef connection As IDbConnection)
        MyBase.New(connection)
        InitializeComponent()
    End Sub
    Private Sub InitializeComponent()
        Dim type_id_str As String = String.Empty
        Dim OR_sign As String = String.Empty

        If (DB.GetConnectionType(conn) = DB.DBConnectionType.MsAccess) Then
            type_id_str = "{00000001-0000-0000-0000-000000000000}"
            OR_sign = "&"
        Else
            type_id_str = "'00000001-0000-0000-0000-000000000000'"
            OR_sign = "||"
        End If

        oleDBDA.TableMappings.Add("Table", "DeptorAccount")

        Me.SelectCommand = Me.CreateDbCommand("SELECT DA.*, " & _
                                              "IIf(C.type_id=" + type_id_str + ",C.lastname " + OR_sign + " ' ' " + OR_sign + " C.firstname " + OR_sign + " IIf(C.middlename IS NULL,'',' ' " + OR_sign + " C.middlename),'' " + OR_sign + " C.lastname) AS bank_fullname, " +
                                              "C.post_index As bank_post_index, C.region1 AS bank_region1, C.city AS bank_city, C.a_address AS bank_a_address, C.inn AS bank_inn, C.kpp AS bank_kpp " &
                                              "FROM DeptorAccount AS DA, Contact AS C WHERE deptor_account_id = @deptor_account_id AND DA.account_contact_id = C.contact_id")
        Me.SelectAllCommand = Me.CreateDbCommand("SELECT DA.*, " +
                                              "IIf(C.type_id=" + type_id_str + ",C.lastname " + OR_sign + " ' ' " + OR_sign + " C.firstname " + OR_sign + " IIf(C.middlename IS NULL,'',' ' " + OR_sign + " C.middlename),'' " + OR_sign + " C.lastname) AS bank_fullname " +
                                              "FROM DeptorAccount AS DA, Contact AS C WHERE DA.account_contact_id = C.contact_id")
        Me.SelectForExportCommand = Me.CreateDbCommand("SELECT * FROM DeptorAccount")

        Me.selectByDeptorIDCommand = Me.CreateDbCommand("SELECT DA.*, " &
                                            "IIf(C.type_id=" + type_id_str + ",C.lastname " + OR_sign + " ' ' " + OR_sign + " C.firstname " + OR_sign + " IIf(C.middlename IS NULL,'',' ' " + OR_sign + " C.middlename),'' " + OR_sign + " C.lastname) AS bank_fullname " +
                                            "FROM DeptorAccount AS DA, Contact AS C WHERE DA.deptor_id = @deptor_id AND DA.account_contact_id = C.contact_id")

        Me.selectByDeptorIDOpenCommand = Me.CreateDbCommand("SELECT DA.*, " +
                                            "IIf(C.type_id=" + type_id_str + ",C.lastname " + OR_sign + " ' ' " + OR_sign + " C.firstname " + OR_sign + " IIf(C.middlename IS NULL,'',' ' " + OR_sign + " C.middlename),'' " + OR_sign + " C.lastname) AS bank_fullname " +
                                            "FROM DeptorAccount AS DA, Contact AS C WHERE DA.deptor_id = @deptor_id AND DA.account_contact_id = C.contact_id AND not DA.is_close")

        Me.selectByDeptorIDAndContactAccountIDCommand = Me.CreateDbCommand("SELECT DA.*, " +
                                             "IIf(C.type_id=" + type_id_str + ",C.lastname " + OR_sign + " ' ' " + OR_sign + " C.firstname " + OR_sign + " IIf(C.middlename IS NULL,'',' ' " + OR_sign + " C.middlename),'' " + OR_sign + " C.lastname) AS bank_fullname " +
                                             "FROM DeptorAccount AS DA INNER JOIN Contact AS C ON DA.account_contact_id = C.contact_id WHERE DA.deptor_id = @deptor_id AND DA.account_contact_id = @account_contact_id")
        Me.selectByDeptorIDAndAccountType = Me.CreateDbCommand("SELECT DA.*, " +
                                            "IIf(C.type_id=" + type_id_str + ",C.lastname " + OR_sign + " ' ' " + OR_sign + " C.firstname " + OR_sign + " IIf(C.middlename IS NULL,'',' ' " + OR_sign + " C.middlename),'' " + OR_sign + " C.lastname) AS bank_fullname, " +
                                            "C.post_index As bank_post_index, C.region1 AS bank_region1, C.city AS bank_city, C.a_address AS bank_a_address, C.inn AS bank_inn, C.kpp AS bank_kpp " +
                                            "FROM DeptorAccount AS DA, Contact AS C WHERE DA.deptor_id = @deptor_id AND DA.account_type = @account_type AND DA.account_contact_id = C.contact_id")

        selectMainDeptorAccountIdByManProcID = CreateDbCommand("SELECT TOP 1 deptor_account_id FROM DeptorAccount DA INNER JOIN ManagerProcedure MP ON MP.deptor_id = DA.deptor_id WHERE is_active AND DA.account_type = 1 AND MP.manproc_id = @manproc_id ORDER BY deptor_account_id")
        selectWithAppointNotClosedByManprocId = CreateDbCommand("SELECT DA.* FROM DeptorAccount DA INNER JOIN ManagerProcedure MP ON MP.deptor_id = DA.deptor_id WHERE MP.manproc_id = @manproc_id AND DA.account_type IS NOT NULL AND DA.account_type <> 0 AND DA.is_close = FALSE")
        selectByManprocId = CreateDbCommand("SELECT DA.* FROM DeptorAccount DA INNER JOIN ManagerProcedure MP ON MP.deptor_id = DA.deptor_id WHERE MP.manproc_id = @manproc_id")
        selectByManprocIdWithContactInfo = CreateDbCommand("SELECT DA.*, C.lastname AS bank_fullname FROM (DeptorAccount AS DA INNER JOIN ManagerProcedure MP ON MP.deptor_id = DA.deptor_id) LEFT JOIN Contact as C ON C.contact_id = DA.account_contact_id WHERE MP.manproc_id = @manproc_id")
        selectByAccountAndDebtorId = CreateDbCommand("SELECT * FROM DeptorAccount WHERE account = @account AND deptor_id = @deptor_id")

        Me.InsertCommand = Me.CreateDbCommand("INSERT INTO DeptorAccount " & _
                                              "(deptor_account_id, deptor_id, account, account_contact_id, is_active, is_close, close_date, open_date, account_note, account_form, account_type, currency_value, starting_balance, balance_on_date, is_blocked, blocked_date) VALUES " & _
                                              "(@deptor_account_id, @deptor_id, @account, @account_contact_id, @is_active, @is_close, @close_date, @open_date, @account_note, @account_form, @account_type, @currency_value, @starting_balance, @balance_on_date, @is_blocked, @blocked_date)")
        Me.InsertCommand.AddParameterWithoutValue("@deptor_account_id", DbType.Guid, 0, "deptor_account_id")
        Me.InsertCommand.AddParameterWithoutValue("@deptor_id", DbType.Guid, 0, "deptor_id")
        Me.InsertCommand.AddParameterWithoutValue("@account", DbType.String, 50, "account")
        Me.InsertCommand.AddParameterWithoutValue("@account_contact_id", DbType.Guid, 0, "account_contact_id")
        Me.InsertCommand.AddParameterWithoutValue("@is_active", DbType.Boolean, 0, "is_active")
        Me.InsertCommand.AddParameterWithoutValue("@is_close", DbType.Boolean, 0, "is_close")
        Me.InsertCommand.AddParameterWithoutValue("@close_date", DbType.DateTime, 0, "close_date")
        Me.InsertCommand.AddParameterWithoutValue("@open_date", DbType.DateTime, 0, "open_date")
        Me.InsertCommand.AddParameterWithoutValue("@account_note", DbType.String, 0, "account_note")
        Me.InsertCommand.AddParameterWithoutValue("@account_form", DbType.String, 50, "account_form")
        Me.InsertCommand.AddParameterWithoutValue("@account_type", DbType.Int32, 0, "account_type")
        Me.InsertCommand.AddParameterWithoutValue("@currency_value", DbType.Int32, 0, "currency_value")
        Me.InsertCommand.AddParameterWithoutValue("@starting_balance", DbType.Double, 0, "starting_balance")
        Me.InsertCommand.AddParameterWithoutValue("@balance_on_date", DbType.Date, 0, "balance_on_date")
        Me.InsertCommand.AddParameterWithoutValue("@is_blocked", DbType.Boolean, 0, "is_blocked")
        Me.InsertCommand.AddParameterWithoutValue("@blocked_date", DbType.DateTime, 0, "blocked_date")

        Me.UpdateCommand = Me.CreateDbCommand("UPDATE DeptorAccount SET " & _
                                              "deptor_id = @deptor_id, account = @account, account_contact_id = @account_contact_id, is_active = @is_active, is_close = @is_close, close_date = @close_date, open_date = @open_date, account_note = @account_note, account_form = @account_form, account_type = @account_type, currency_value = @currency_value, starting_balance = @starting_balance, balance_on_date = @balance_on_date, is_blocked = @is_blocked, blocked_date = @blocked_date " & _
                                              "WHERE (deptor_account_id = @deptor_account_id)")
        Me.UpdateCommand.AddParameterWithoutValue("@deptor_id", DbType.Guid, 0, "deptor_id")
        Me.UpdateCommand.AddParameterWithoutValue("@account", DbType.String, 50, "account")
        Me.UpdateCommand.AddParameterWithoutValue("@account_contact_id", DbType.Guid, 0, "account_contact_id")
        Me.UpdateCommand.AddParameterWithoutValue("@is_active", DbType.Boolean, 0, "is_active")
        Me.UpdateCommand.AddParameterWithoutValue("@is_close", DbType.Boolean, 0, "is_close")
        Me.UpdateCommand.AddParameterWithoutValue("@close_date", DbType.DateTime, 0, "close_date")
        Me.UpdateCommand.AddParameterWithoutValue("@open_date", DbType.DateTime, 0, "open_date")
        Me.UpdateCommand.AddParameterWithoutValue("@account_note", DbType.String, 0, "account_note")
        Me.UpdateCommand.AddParameterWithoutValue("@account_form", DbType.String, 50, "account_form")
        Me.UpdateCommand.AddParameterWithoutValue("@account_type", DbType.Int32, 0, "account_type")
        Me.UpdateCommand.AddParameterWithoutValue("@currency_value", DbType.Int32, 0, "currency_value")
        Me.UpdateCommand.AddParameterWithoutValue("@starting_balance", DbType.Double, 0, "starting_balance")
        Me.UpdateCommand.AddParameterWithoutValue("@balance_on_date", DbType.Date, 0, "balance_on_date")
        Me.UpdateCommand.AddParameterWithoutValue("@is_blocked", DbType.Boolean, 0, "is_blocked")
        Me.UpdateCommand.AddParameterWithoutValue("@blocked_date", DbType.DateTime, 0, "blocked_date")
        Me.UpdateCommand.AddParameterWithoutValue("@deptor_account_id", DbType.Guid, 0, "deptor_account_id")

        Me.DeleteCommand = Me.CreateDbCommand("DELETE FROM DeptorAccount WHERE deptor_account_id = @deptor_account_id")
        Me.DeleteCommand.AddParameterWithoutValue("@deptor_account_id", DbType.Guid, 0, "deptor_account_id")

        Me.DeleteAllCommand = Me.CreateDbCommand("DELETE FROM DeptorAccount")
    End Sub

End Class
End Namespace
