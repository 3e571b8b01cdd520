' Reads and writes debtor bank accounts through a DeptorAccountDAO built on the shared
' DB.g_Connection, and wraps any database error in a BOException that keeps the original as its
' inner exception. Each read swaps the adapter's SelectCommand for one of the DAO's prepared
' commands, binds its parameters and fills a new DeptorAccountDS. Create, Update and UpdateAll
' enlist the adapter's commands in a transaction before calling the adapter's Update. Create can
' also join a caller's transaction, and then the caller decides whether to commit. A second group
' of methods maps the procedure's account groups to account types to pick matching unclosed
' accounts, and GetDebtorAccountsInfo joins each account with its bank contact for reports.
Imports System.Data.OleDb
Imports AMA.Domain

Namespace BO
Public Class DeptorAccountBO
    ''' <summary>
    ''' Shared by all calls. In the code shown, only GetById writes to it, and it logs each call at
    ''' Warn level.
    ''' </summary>
    Private Shared _opLog As log4net.ILog = Common.OptimizationLog.Log
    ''' <summary>
    ''' Функция создает новую строку в таблице DeptorAccount с сгенерированным номером
    ''' </summary>
    ''' <param name="ds">ДатаСет с строками</param>
    Public Shared Function NewDeptorAccountRow(ByVal ds As DeptorAccountDS) As DeptorAccountDS.DeptorAccountRow
        Dim newRow As DeptorAccountDS.DeptorAccountRow
        ' The row is built from the table's schema and defaults but is still detached, so the
        ' caller must add it to ds.DeptorAccount before Create or UpdateAll can insert it.
        newRow = ds.DeptorAccount.NewDeptorAccountRow
        ' The key is set on the client, which lets Create read the new ID back from the row after
        ' the insert.
        newRow.deptor_account_id = Guid.NewGuid()
        Return newRow
    End Function
    ''' <summary>
    ''' Порождает новый счёт предприятия
    ''' </summary>
    ''' <param name="ds">Набор данных, переданных пользователем</param>
    ''' <param name="tr">Транзакция</param>
    ''' <returns>Идентификатор созданного объекта</returns>
    Public Shared Function Create(ByVal ds As DeptorAccountDS,
                                  Optional ByVal tr As System.Data.IDbTransaction = Nothing) As Guid
        Dim deptorAccountID As Guid
        ' The DAO is created before the Try so the Catch block can reach its transaction, which
        ' means an error while constructing it is not wrapped in BOException.
        Dim myDAO As New DAO.DeptorAccountDAO(DB.g_Connection)
        Dim changes As DataTable
        Try
            ' With no transaction passed in, this method owns one and commits or rolls it back
            ' itself. With a caller's transaction it only enlists in it and leaves the outcome to
            ' the caller.
            If tr Is Nothing Then
                myDAO.trans = myDAO.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            Else
                myDAO.trans = tr
            End If
            myDAO.oleDBDA.InsertCommand.Transaction = myDAO.trans
            ' GetChanges returns a copy of the added rows taken before Update runs, and this copy
            ' still holds the new keys once the adapter has accepted changes on the originals. It
            ' is Nothing when no row was added; then nothing is inserted and the ID variable is
            ' never assigned.
            changes = ds.DeptorAccount.GetChanges(DataRowState.Added)
            If Not IsNothing(changes) Then
                myDAO.oleDBDA.Update(ds)
                ' Only the first added row's key is returned: if rows A and B are added, both are
                ' inserted but the caller gets the deptor_account_id of A.
                deptorAccountID = DirectCast(changes.Rows(0), DeptorAccountDS.DeptorAccountRow).deptor_account_id
            End If
            If (tr Is Nothing) Then
                myDAO.trans.Commit()
            End If
        Catch ex As Exception
            ' A transaction supplied by the caller is never rolled back here. The check on trans
            ' skips the rollback when BeginTransaction itself failed and left trans unset.
            If (tr Is Nothing) AndAlso
               (Not (myDAO.trans Is Nothing)) Then
                myDAO.trans.Rollback()
            End If
            Throw New BOException("Ошибка при создании счета предприятия", ex)
        End Try
        Return deptorAccountID
    End Function
    ''' <summary>
    ''' Обновляет существующий счёт предприятия
    ''' </summary>
    ''' <param name="ds">Набор данных, переданных пользователем</param>
    Public Shared Sub Update(ByVal ds As DeptorAccountDS)
        Dim myDAO As DAO.DeptorAccountDAO = Nothing
        Try
            myDAO = New DAO.DeptorAccountDAO(DB.g_Connection)
            ' Unlike Create, this method cannot take a caller's transaction, so the commit always
            ' happens here.
            myDAO.trans = myDAO.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            myDAO.oleDBDA.UpdateCommand.Transaction = myDAO.trans
            myDAO.oleDBDA.Update(ds)
            myDAO.trans.Commit()
        Catch ex As Exception
            myDAO.trans.Rollback()
            Throw New BOException("Ошибка при обновлении счета предприятия", ex)
        End Try
    End Sub
    ''' <summary>
    ''' Обновляет все существующие счета предприятия (включая удаление)
    ''' </summary>
    ''' <param name="ds">Набор данных, переданных пользователем</param>
    Public Shared Sub UpdateAll(ByVal ds As DeptorAccountDS)
        Dim myDAO As DAO.DeptorAccountDAO = Nothing
        Try
            myDAO = New DAO.DeptorAccountDAO(DB.g_Connection)
            ' All three commands share one transaction, so the inserts, edits and deletions in ds
            ' are committed together, or all rolled back together if any of them fails.
            myDAO.trans = myDAO.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            myDAO.oleDBDA.InsertCommand.Transaction = myDAO.trans
            myDAO.oleDBDA.UpdateCommand.Transaction = myDAO.trans
            myDAO.oleDBDA.DeleteCommand.Transaction = myDAO.trans
            myDAO.oleDBDA.Update(ds)
            myDAO.trans.Commit()
        Catch ex As Exception
            myDAO.trans.Rollback()
            Throw New BOException("Ошибка при обновлении счета предприятия", ex)
        End Try
    End Sub
    ''' <summary>
    ''' Возвращает все счета предприятий.
    ''' </summary>
    Public Shared Function GetAll() As DeptorAccountDS
        Try
            ' The DAO is local to the call, so nothing is kept between calls apart from the shared
            ' connection.
            Dim myDAO As New DAO.DeptorAccountDAO(DB.g_Connection)
            Dim ds As New DeptorAccountDS
            ' The DAO's SelectAllCommand replaces whatever select command the adapter holds, and
            ' Fill adds the rows to a new, empty data set.
            myDAO.oleDBDA.SelectCommand = myDAO.SelectAllCommand
            myDAO.oleDBDA.Fill(ds)
            Return ds
        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка счетов предприятий", ex)
        End Try
    End Function
    ''' <summary>
    ''' По идентификатору предприятия отдает его список счетов.
    ''' </summary>
    ''' <param name="deptor_id">Идентификатор предприятия.</param>
    ''' <returns>Набор строк таблицы DeptorAccount.</returns>
    Public Shared Function GetByDeptorId(ByVal deptor_id As Guid, Optional conn As System.Data.IDbConnection = Nothing) As DeptorAccountDS
        Try
            ' Callers can supply their own connection; without one, the shared DB.g_Connection is
            ' used, as in every other method here.
            If conn Is Nothing Then conn = DB.g_Connection
            Dim myDAO As New DAO.DeptorAccountDAO(conn)
            Dim ds As New DeptorAccountDS
            myDAO.oleDBDA.SelectCommand = myDAO.selectByDeptorIDCommand
            myDAO.oleDBDA.SelectCommand.AddWithValue("@deptor_id", DBCommon.DBValue(deptor_id))
            myDAO.oleDBDA.Fill(ds)
            Return ds
        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка счетов предприятия", ex)
        End Try
    End Function
    ''' <summary>
    ''' Возвращает счета должника по связанному контрагенту.
    ''' </summary>
    ''' <returns>Список строк таблицы DeptorAccount</returns>
    Public Shared Function GetByDeptorIdAndAccountContactId(ByVal deptor_id As Guid, ByVal account_contact_id As Guid) As DeptorAccountDS
        Try
            Dim myDAO As New DAO.DeptorAccountDAO(DB.g_Connection)
            Dim ds As New DeptorAccountDS
            myDAO.oleDBDA.SelectCommand = myDAO.selectByDeptorIDAndContactAccountIDCommand
            ' With OleDb, parameters bind by position rather than by name, so the order of these
            ' AddWithValue calls must follow the placeholders in the command text.
            myDAO.oleDBDA.SelectCommand.AddWithValue("@deptor_id", DBCommon.DBValue(deptor_id))
            myDAO.oleDBDA.SelectCommand.AddWithValue("@account_contact_id", DBCommon.DBValue(account_contact_id))
            myDAO.oleDBDA.Fill(ds)
            Return ds
        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка счетов предприятия", ex)
        End Try
    End Function
    ''' <summary>
    ''' Возвращает счет предприятия с указанным идентификатором.
    ''' </summary>
    Public Shared Function GetById(deptor_account_id As Guid, Optional ByVal tr As System.Data.IDbTransaction = Nothing) As DeptorAccountDS
        ' This Warn entry is written on every call, before the query runs, whether or not the
        ' query then succeeds.
        _opLog.WarnFormat("{0} GetById", GetType(DeptorAccountBO).Name)
        Try
            Dim myDAO As New DAO.DeptorAccountDAO(DB.g_Connection)
            Dim ds As DeptorAccountDS = New DeptorAccountDS
            myDAO.oleDBDA.SelectCommand = myDAO.SelectCommand
            myDAO.oleDBDA.SelectCommand.AddWithValue("@deptor_account_id", DBCommon.DBValue(deptor_account_id))
            ' Setting the transaction lets the read run inside a caller's open transaction, for
            ' example to see a row that Create inserted under that same transaction before it is
            ' committed.
            If tr IsNot Nothing Then
                myDAO.oleDBDA.SelectCommand.Transaction = tr
            End If
            myDAO.oleDBDA.Fill(ds)
            Return ds
        Catch ex As Exception
            Throw New BOException("Ошибка при получении счета предприятия", ex)
        End Try
    End Function
    ''' <summary>
    ''' Метод для получения имён должников, для которых у АУ на процедуре используется указанный контрагент как кредитная организация
    ''' </summary>
    ''' <param name="contactId">Идентификатор контрагента - кредитной организации</param>
    ''' <returns>Список имён должников</returns>
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Security", "CA2100:Проверьте, чтобы запросы SQL были уязвимы для атак")>
    Public Shared Function GetProcedureNames(contactId As Guid) As IEnumerable(Of String)
        ' The LEFT JOIN keeps every account that refers to the contact, even when its deptor_id
        ' matches no Deptor row.
        Const sql = "SELECT D.name as name FROM DeptorAccount DA LEFT JOIN Deptor D ON DA.deptor_id = D.deptor_id WHERE DA.account_contact_id=@contact_id"
        Try
            Using cmd = DB.g_Connection.CreateCommand
                cmd.CommandText = sql
                ' Unlike the adapter-based reads, contactId is bound directly, without going
                ' through DBCommon.DBValue.
                cmd.AddWithValue("@contact_id", contactId)
                Using dr = cmd.ExecuteReader
                Dim result = New List(Of String)
                While dr.Read
                    ' An account whose debtor row is gone has no name; it still refers to the bank.
                    Dim s = dr("name").ToString
                    ' One name is added per matching account, so a debtor holding two accounts
                    ' with the same bank appears twice in the result.
                    result.Add(s)
                End While
                Return result
                End Using
            End Using
        Catch ex As Exception
            Throw New BOException("Произошла ошибка при имён должников у которых контрагент-кредитная организация используется в списке счетов", ex)
        End Try
    End Function

    ''' <summary>
    ''' Follows the same flow as GetByDeptorId, but uses the DAO's selectByDeptorIDOpenCommand and
    ''' always runs on the shared connection.
    ''' </summary>
    Public Shared Function GetByDeptorIdOpen(ByVal deptor_id As Guid) As DeptorAccountDS
        Try
            Dim myDAO As New DAO.DeptorAccountDAO(DB.g_Connection)
            Dim ds As New DeptorAccountDS
            myDAO.oleDBDA.SelectCommand = myDAO.selectByDeptorIDOpenCommand
            myDAO.oleDBDA.SelectCommand.AddWithValue("@deptor_id", DBCommon.DBValue(deptor_id))
            myDAO.oleDBDA.Fill(ds)
            Return ds
        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка счетов предприятия", ex)
        End Try
    End Function
    ''' <summary>
    ''' Информация по счетам должника для отчета 
    ''' </summary>
    ''' <returns>
    ''' Возвращает список данных по счетам должника для отчетов
    ''' </returns>
    Public Shared Function GetDebtorAccountsInfo(debtorID As System.Guid) _
                            As List(Of Object)
        ' The data set is declared outside the Try so its rows stay available to the report loop
        ' below; only the query is wrapped in BOException.
        Dim ds As New DeptorAccountDS
        Dim myDAO As DAO.DeptorAccountDAO
        Try
            myDAO = New DAO.DeptorAccountDAO(DB.g_Connection)
            myDAO.oleDBDA.SelectCommand = myDAO.selectByDeptorIDCommand
            myDAO.oleDBDA.SelectCommand.AddWithValue("@deptor_id", DBCommon.DBValue(debtorID))
            myDAO.oleDBDA.Fill(ds)
        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка счетов предприятия", ex)
        End Try

        Dim result As New List(Of Object)
        For Each deptorAccountRow As DeptorAccountDS.DeptorAccountRow In ds.Tables(0).Rows
            Dim ds2 As ContactDS.ContactRow
            ' One contact lookup runs per account, outside the Try, so a lookup error surfaces
            ' unwrapped. Contact(0) takes the first row returned, and if a contact lookup returns
            ' no row, that indexer throws.
            ds2 = ContactBO.GetById(deptorAccountRow.account_contact_id, Nothing, Nothing).Contact(0)
            ' The bank contact's fields are reused: lastname fills наименованиеБанка, firstname
            ' fills бик and middlename fills коррСчет, while the second set of address fields
            ' builds the full address. IIf turns both flags into 1 or 0. The close date is
            ' formatted by DBCommon.StringDBValue only when the account is closed and the date is
            ' not null; otherwise it is Nothing.
            Dim pResult = New With {.счет = deptorAccountRow.account,
                                    .наименованиеБанка = ds2.lastname,
                                    .краткоеНаименованиеБанка = ds2.shortname,
                                    .адресБанка = Common.StringUtils.Address(ds2.post_index2, ds2.region2, ds2.city2, ds2.a_address2, Common.StringUtils.AddressForm.Full),
                                    .бик = ds2.firstname,
                                    .инн = ds2.inn,
                                    .коррСчет = ds2.middlename,
                                    .основной = IIf(deptorAccountRow.is_active, 1, 0),
                                    .закрыт = IIf(deptorAccountRow.is_close, 1, 0),
                                    .датаЗакрытияСчета = If(deptorAccountRow.is_close AndAlso Not deptorAccountRow.Isclose_dateNull,
                                                            DBCommon.StringDBValue(deptorAccountRow, "close_date", DBCommon.DBTypeEnum.TypeDate),
                                                            Nothing)}
            ' Active accounts go to the front, so later active rows end up ahead of earlier ones:
            ' rows A inactive, B active and C active come out as C, B, A.
            If deptorAccountRow.is_active Then
                result.Insert(0,
                              pResult)
            Else
                result.Add(pResult)
            End If
        Next

        Return result
    End Function
    ''' <summary>
    ''' По идентификатору предприятия отдает его список счетов.
    ''' </summary>
    ''' <param name="deptorId">Идентификатор предприятия.</param>
    ''' <returns>Набор строк таблицы DeptorAccount.</returns>
    Public Shared Function GetByDeptorIdAndAccountType(ByVal deptorId As Guid, ByVal accountType As Integer) As DeptorAccountDS
        Dim myDAO As DAO.DeptorAccountDAO = Nothing
        Try
            myDAO = New DAO.DeptorAccountDAO(DB.g_Connection)
            Dim ds As New DeptorAccountDS
            myDAO.oleDBDA.SelectCommand = myDAO.selectByDeptorIDAndAccountType
            myDAO.oleDBDA.SelectCommand.AddWithValue("@deptor_id", DBCommon.DBValue(deptorId))
            myDAO.oleDBDA.SelectCommand.AddWithValue("@account_type", DBCommon.DBValue(accountType))
            myDAO.oleDBDA.Fill(ds)
            Return ds
        Catch ex As Exception
            Throw New BOException("Ошибка при получении счетов по идентификатору должника и типу счёта", ex)
        End Try
    End Function
    ''' <summary>
    ''' Является ли счёт основным
    ''' </summary>
    ''' <param name="manprocId">Идентификатор процедуры</param>
    Public Shared Function HasMainDeptorAccount(manprocId As Guid) As Boolean
        Try
            Dim myDAO As New DAO.DeptorAccountDAO(DB.g_Connection)
            myDAO.selectMainDeptorAccountIdByManProcID.AddWithValue("@manproc_id", manprocId)
            Dim id = myDAO.selectMainDeptorAccountIdByManProcID.ExecuteScalar()
            ' ExecuteScalar returns Nothing when the query yields no row and DBNull when the first
            ' column is null. Both mean there is no main account; any other value means one
            ' exists.
            Return id IsNot Nothing AndAlso Not id.Equals(DBNull.Value)
        Catch ex As Exception
            Throw New BOException("Произошла ошибка при получении идентификатора основного счёта должника", ex)
        End Try
    End Function
    ''' <summary>
    ''' Счета должника по процедуре.
    ''' </summary>
    ''' <param name="manprocId">Идентификатор процедуры.</param>
    ''' <returns>Набор строк таблицы DeptorAccount.</returns>
    Public Shared Function GetByManprocId(manprocId As Guid) As DeptorAccountDS
        Dim myDAO As DAO.DeptorAccountDAO = Nothing
        Try
            myDAO = New DAO.DeptorAccountDAO(DB.g_Connection)
            ' The parameter is added before the command becomes the adapter's SelectCommand, but
            ' it is the same command object, so the order makes no difference.
            myDAO.selectByManprocId.AddWithValue("@manproc_id", manprocId)
            Dim ds As New DeptorAccountDS
            myDAO.oleDBDA.SelectCommand = myDAO.selectByManprocId
            myDAO.oleDBDA.Fill(ds)
            Return ds
        Catch ex As Exception
            Throw New BOException("Произошла ошибка при получении счетов должника по процедуре", ex)
        End Try
    End Function
    ''' <summary>
    ''' Счета должника по процедуре. Включены некоторые данные контакта.
    ''' </summary>
    ''' <param name="manprocId">Идентификатор процедуры.</param>
    ''' <returns>Набор строк таблицы DeptorAccount.</returns>
    Public Shared Function GetByManprocIdWithContactInfo(manprocId As Guid) As DeptorAccountDS
        Try
            Dim myDal As New DAO.DeptorAccountDAO(DB.g_Connection)
            myDal.selectByManprocIdWithContactInfo.AddWithValue("@manproc_id", manprocId)

            Dim ds As New DeptorAccountDS
            myDal.oleDBDA.SelectCommand = myDal.selectByManprocIdWithContactInfo
            myDal.oleDBDA.SelectCommand.AddWithValue("@manproc_id", manprocId)
            myDal.oleDBDA.Fill(ds)
            Return ds
        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка счетов должника по процедуре", ex)
        End Try
    End Function
    ''' <summary>
    ''' Loads the procedure's accounts through selectWithAppointNotClosedByManprocId. Its only
    ''' caller here, GetNotClosedWithAppointByAccountGroupAndManprocId, then filters the result by
    ''' account group.
    ''' </summary>
    Private Shared Function GetWithAppointNotClosedByManprocId(manprocId As Guid) As DeptorAccountDS
        Dim myDAO As DAO.DeptorAccountDAO = Nothing
        Try
            myDAO = New DAO.DeptorAccountDAO(DB.g_Connection)
            myDAO.oleDBDA.SelectCommand = myDAO.selectWithAppointNotClosedByManprocId
            myDAO.oleDBDA.SelectCommand.AddWithValue("@manproc_id", manprocId)

            Dim ds As New DeptorAccountDS
            myDAO.oleDBDA.Fill(ds)
            Return ds
        Catch ex As Exception
            Dim msg As New Text.StringBuilder
            msg.Append("Произошла ошибка при получении не закрытых счетов должника")
            msg.Append(" с назначением по идентификатору процедуры")
            Throw New BOException(msg.ToString, ex)
        End Try
    End Function
    ''' <summary>
    ''' не закрытые счета с назначением и со сгруппированными по учетной группе назанчениями
    ''' </summary>
    Public Shared Function GetNotClosedWithAppointByAccountGroupAndManprocId(manprocId As Guid) As DeptorAccountDS
        ' The not-closed accounts are loaded first, and then only those whose type matches an
        ' account group used on the procedure are kept. Assigning to the function name sets the
        ' return value.
        Dim notCloseDS = GetWithAppointNotClosedByManprocId(manprocId)

        GetNotClosedWithAppointByAccountGroupAndManprocId = GetDeptorAccountsWithAccountGroupByDS(notCloseDS, manprocId)
    End Function
    ''' <summary>
    ''' счита должника с странятой товарной группой по процедуре
    ''' </summary>
    Private Shared Function GetDeptorAccountsWithAccountGroupByDS(ds As DeptorAccountDS,
                                                                  manprocId As Guid) As DeptorAccountDS

        ' Rows are copied into a new data set rather than moved, because a DataRow belongs to one
        ' table and cannot be added to another.
        GetDeptorAccountsWithAccountGroupByDS = New DeptorAccountDS

        ' AccountBO.GetAll supplies the procedure's accounts, and each one with an account_group
        ' selects at most one debtor account.
        Dim accountDS = AccountBO.GetAll(manprocId, Nothing, Nothing)

        For Each item As AccountDS.AccountRow In accountDS.Account
            If item.Isaccount_groupNull Then Continue For

            Dim accountGroup As AccountingGroupsEnum = item.account_group
            Dim da = GetDeptorAccountByAccountGroup(ds, accountGroup)
            If da IsNot Nothing Then
                Dim newDa = GetDeptorAccountsWithAccountGroupByDS.DeptorAccount.NewDeptorAccountRow
                ' ItemArray copies every column value, including deptor_account_id. Each matching
                ' account leads to one copy attempt, so two accounts in the Current group both try
                ' to add the same debtor account.
                newDa.ItemArray = da.ItemArray
                GetDeptorAccountsWithAccountGroupByDS.DeptorAccount.AddDeptorAccountRow(newDa)
            End If
        Next
    End Function
    ''' <summary>
    ''' Счет должника по учетной группе
    ''' </summary>
    Private Shared Function GetDeptorAccountByAccountGroup(deptorAccountDS As DeptorAccountDS,
                                                    accountGroup As AccountingGroupsEnum) As DeptorAccountDS.DeptorAccountRow
        ' These groups have no account type, and returning early keeps
        ' GetAccountTypeByAccountGroup from throwing for them. Any other group that is not mapped
        ' there still throws ArgumentException.
        If accountGroup = AccountingGroupsEnum.NotDefined OrElse accountGroup = AccountingGroupsEnum.NotChosen OrElse accountGroup = AccountingGroupsEnum.Cash Then
            Return Nothing
        End If
        Dim accountType As DBCommon.AccountTypeEnum = GetAccountTypeByAccountGroup(accountGroup)
        ' The first row whose account_type matches wins, and rows with a null type are skipped.
        ' With two Primary accounts, only the earlier one in the table is returned.
        For Each item As DeptorAccountDS.DeptorAccountRow In deptorAccountDS.DeptorAccount
            If item.Isaccount_typeNull Then Continue For
            If item.account_type = accountType Then
                Return item
            End If
        Next

        Return Nothing
    End Function
    ''' <summary>
    ''' Находит тип назначения счёта соответствующий типу счёта
    ''' </summary>
    ''' <param name="accountGroup">Учётная группа по Приказ М-КУ-17</param>
    ''' <returns>Тип назначения счёта</returns>
    Private Shared Function GetAccountTypeByAccountGroup(accountGroup As AccountingGroupsEnum) As DBCommon.AccountTypeEnum
        ' Only Current, Makings and Mortgage have a matching account type, and Current maps to
        ' Primary rather than to a type of the same name.
        Select Case accountGroup
            Case AccountingGroupsEnum.Current
                Return DBCommon.AccountTypeEnum.Primary
            Case AccountingGroupsEnum.Makings
                Return DBCommon.AccountTypeEnum.Makings
            Case AccountingGroupsEnum.Mortgage
                Return DBCommon.AccountTypeEnum.Mortgage
            Case Else
                Throw New ArgumentException("Не найдено соответствия типа назначения счёта должника к указанному типу учётной группы")
        End Select
    End Function

    ''' <summary>
    ''' Looks up the debtor's accounts with the given account number, binding the account value
    ''' before deptor_id because OleDb binds by position.
    ''' </summary>
    Public Shared Function GetByAccount(account As String, debtorId As Guid) As DeptorAccountDS
        Try
            Dim myDal = New DAO.DeptorAccountDAO(DB.g_Connection)
            Dim ds As New DeptorAccountDS
            myDal.oleDBDA.SelectCommand = myDal.selectByAccountAndDebtorId

            myDal.oleDBDA.SelectCommand.AddWithValue("@account", DBCommon.DBValue(account))
            myDal.oleDBDA.SelectCommand.AddWithValue("@deptor_id", DBCommon.DBValue(debtorId))

            myDal.oleDBDA.Fill(ds)

            Return ds
        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка счетов предприятия", ex)
        End Try
    End Function

End Class
End Namespace
