' Provides static business-layer operations for contact (counterparty) records in the Contact
' table, all built on a ContactDAO opened over the shared DB.g_Connection. The write methods
' (Create, Update, UpdateAll, Delete) push the pending changes of a ContactDS through the DAO's
' data adapter, either inside a transaction the caller passes in or one the method opens and
' finishes itself. The Create* builders copy fields from a manager, debtor or procedure-team row
' into a fresh contact row and hand it to Create. Most read methods pick a DAO command, append SQL
' text (filters, ORDER BY, TOP or LIMIT by connection type), bind parameters, Fill, and then run
' FillContactFullName so each row's ContactFullName comes from GetFullName. The duplicate checks
' load candidates through GetAll, compare normalized names in memory and reload the matches by id.
' Failures are rethrown as BOException with the original exception as the inner one.
Imports GALRIRIX.AMA.Data.DAO
Imports System.Text
Imports System.Text.RegularExpressions
Imports GALRIRIX.AMA.Common

Namespace BO
Public Class ContactBO
    ''' <summary>
    ''' Shared logger taken from OptimizationLog; GetById writes one warning line with the class
    ''' name to it on every call.
    ''' </summary>
    Private Shared _opLog As log4net.ILog = AMA.Common.OptimizationLog.Log
    ''' <summary>
    ''' Class-specific logger; Create uses it to record each last name it had to shorten, with both
    ''' the original and the shortened text.
    ''' </summary>
    Private Shared _log As log4net.ILog = log4net.LogManager.GetLogger(GetType(ContactBO))

#Region "Save and Update data"

    ''' <summary>
    ''' Builds a row for the given dataset's Contact table and gives it a new Guid as contact_id,
    ''' but does not add it to the table; callers must still call AddContactRow. That Guid is the
    ''' value Create later returns for the row.
    ''' </summary>
    Public Shared Function NewContactRow(ByVal dsContact As ContactDS) As ContactDS.ContactRow
        Dim rowContact As ContactDS.ContactRow = dsContact.Contact.NewContactRow()
        rowContact.contact_id = System.Guid.NewGuid()
        Return rowContact
    End Function


    ''' <summary>
    ''' Inserts the Added rows of ds.Contact through the DAO insert command and returns the
    ''' contact_id of the first inserted row, or Guid.Empty when the table has no Added rows. When
    ''' tr is given the insert runs inside it and committing or rolling back is left to the caller.
    ''' </summary>
    Public Shared Function Create(ByVal ds As ContactDS, Optional ByVal tr As IDbTransaction = Nothing) As Guid
        Dim dao As ContactDAO = Nothing
        Try
            ' The DAO is opened on the shared application connection, so any caller-supplied
            ' transaction must belong to that same connection.
            dao = New ContactDAO(DB.g_Connection)
            If Not tr Is Nothing Then
                dao.trans = tr
                ' Only the insert command needs the transaction because only Added rows are sent
                ' below.
                dao.oleDBDA.InsertCommand.Transaction = dao.trans
            End If

            ' Length limits are applied to every row in the table before the Added rows are
            ' extracted. Example: a 300-character last name keeps its first 255 characters and the
            ' original and shortened values are written to the error log; ContactFullName is
            ' shortened the same way but without logging.
            For Each row As ContactDS.ContactRow In ds.Contact.Rows
                If row.lastname.Length > 255 Then
                    Dim str As String = row.lastname
                    row.lastname = row.lastname.Substring(0, 255)
                    _log.ErrorFormat("Ошибка при попытке добавить слишком длинное наименование: '{0}'. Наименование было усечено до '{1}' ", str, row.lastname)
                End If
                If row.ContactFullName.Length > 255 Then
                    row.ContactFullName = row.ContactFullName.Substring(0, 255)
                End If
            Next

            ' GetChanges returns Nothing when no row is in the Added state, which is why the early
            ' return below checks for Nothing instead of an empty table.
            Dim changes As DataTable = ds.Contact.GetChanges(DataRowState.Added)

            ' Если нет добавляемых строк, то выходим из функции
            If changes Is Nothing Then Return Guid.Empty

            ' The adapter works on the separate table returned by GetChanges, so the rows in ds
            ' itself stay in the Added state after this call.
            dao.oleDBDA.Update(changes)

            ' Only the first inserted row's id is returned; with several Added rows the others are
            ' inserted but their ids are not reported.
            Dim row1 As ContactDS.ContactRow = CType(changes.Rows(0), ContactDS.ContactRow)

            ' The commit happens only when this method owns the transaction: no tr was passed and
            ' the DAO holds a transaction of its own.
            If tr Is Nothing AndAlso Not dao.trans Is Nothing Then dao.trans.Commit()

            Return row1.contact_id
        Catch ex As Exception
            ' The same ownership test guards the rollback, so a caller's transaction is never
            ' rolled back here; the error is rethrown as BOException.
            If tr Is Nothing AndAlso Not dao.trans Is Nothing Then dao.trans.Rollback()
            Throw New BOException("Ошибка при создании контрагента", ex)
        End Try
    End Function

    ''' <summary>
    ''' Добавление нового контрагента по данным управляющего
    ''' </summary>
    ''' <returns>ID нового контрагента</returns>
    Public Shared Function CreateContactOnBasisManager(ByVal managerRow As ManagerDS.ManagerRow, Optional ByVal tr As IDbTransaction = Nothing) As Guid
        ' A new dataset per call means Create's GetChanges sees exactly this one row.
        Dim dsContact As New ContactDS
        Dim rowContact As ContactDS.ContactRow = NewContactRow(dsContact)

        With rowContact
            .lastname = managerRow.lastname
            .middlename = managerRow.middlename
            .firstname = managerRow.firstname
            .celphone = managerRow.celphone
            .inn = managerRow.inn
            .phone = managerRow.phone
            ' The contact type is fixed to Person, so GetFullName will later build the name from
            ' last, first and middle name.
            .type_id = DBCommon.GetGuid(DBCommon.ContactType.Person)
            .sex = managerRow.sex
            .fax = managerRow.fax
            ' The manager's a_index, a_region and a_city fields fill the first address set only;
            ' the second address set stays unset.
            .post_index = managerRow.a_index
            .region1 = managerRow.a_region
            .city = managerRow.a_city
            .a_address = managerRow.a_address
            ' A null e-mail on the manager becomes an empty string, not DBNull, on the contact;
            ' the other fields are copied as they are.
            If managerRow.IsemailNull Then
                .email = String.Empty
            Else
                .email = managerRow.email
            End If
            .passport_given = managerRow.passport_given
            .passport_number = managerRow.passport_number
            .passport_series = managerRow.passport_series
        End With
        ' The row must be added to the table before Create runs, otherwise GetChanges finds no
        ' Added rows and Create returns Guid.Empty.
        dsContact.Contact.AddContactRow(rowContact)
        Return Create(dsContact, tr)
    End Function

    ''' <summary>
    ''' Добавление нового контрагента по данным банкротного дела
    ''' </summary>
    ''' <returns>ID нового контрагента</returns>
    Public Shared Function CreateContactOnDeptor(ByVal deptorRow As DeptorDS.DeptorRow, Optional ByVal tr As IDbTransaction = Nothing) As Guid
        ' Builds a Person contact from a debtor row, copying both address sets, then inserts it
        ' through Create.
        Dim dsContact As New ContactDS
        Dim rowContact As ContactDS.ContactRow = NewContactRow(dsContact)

        With rowContact
            ' Only the three name parts are trimmed; every other text field is copied unchanged.
            .lastname = deptorRow.last_name.Trim
            .middlename = deptorRow.middle_name.Trim
            .firstname = deptorRow.first_name.Trim
            .celphone = deptorRow.celphone
            .inn = deptorRow.inn
            .phone = deptorRow.phone
            .type_id = DBCommon.GetGuid(DBCommon.ContactType.Person)
            .sex = deptorRow.sex
            .fax = deptorRow.fax
            .post_index = deptorRow.post_index
            .region1 = deptorRow.region1
            .city = deptorRow.city
            .a_address = deptorRow.a_address
            .post_index2 = deptorRow.post_index2
            .region2 = deptorRow.region2
            .city2 = deptorRow.city2
            .a_address2 = deptorRow.a_address2
            ' As with managers, a null e-mail is stored as an empty string.
            If deptorRow.IsemailNull Then
                .email = String.Empty
            Else
                .email = deptorRow.email
            End If
            .passport_given = deptorRow.passport_given
            .passport_number = deptorRow.passport_number
            .passport_series = deptorRow.passport_series
        End With
        dsContact.Contact.AddContactRow(rowContact)
        Return Create(dsContact, tr)
    End Function

    ''' <summary>
    ''' Добавление нового контрагента по данным должника
    ''' </summary>
    ''' <returns>ID нового контрагента</returns>
    Public Shared Function CreateContactOnDirectorDeptor(ByVal deptorRow As DeptorDS.DeptorRow, Optional ByVal tr As IDbTransaction = Nothing) As Guid
        ' Builds the contact for the debtor's manager; manager_type decides whether it is stored
        ' as a person or as a company.
        Dim dsContact As New ContactDS
        Dim rowContact As ContactDS.ContactRow = NewContactRow(dsContact)

        With rowContact
            ' manager_type 1 means a person: last, middle and first name are copied separately,
            ' and every space is removed from the last name, so "de la Cruz" becomes "delaCruz".
            If deptorRow.manager_type = 1 Then
                .lastname = deptorRow.manager_lastname.Replace(" ", "")
                .middlename = deptorRow.manager_middlename
                .firstname = deptorRow.manager_firstname
            Else
                ' For any other manager_type the single name in manager_firstname goes into both
                ' lastname and ContactFullName, since GetFullName returns lastname for non-person
                ' contacts.
                .lastname = deptorRow.manager_firstname
                .ContactFullName = deptorRow.manager_firstname
            End If
            .celphone = deptorRow.celphone
            .phone = deptorRow.phone
            ' The same manager_type test picks the Person or Company type id; IIf evaluates both
            ' GetGuid calls and yields an Object that is converted to Guid on assignment.
            .type_id = IIf(deptorRow.manager_type = 1, DBCommon.GetGuid(DBCommon.ContactType.Person), DBCommon.GetGuid(DBCommon.ContactType.Company))
            ' Address sets are taken from the debtor row itself; no INN, sex or e-mail is copied
            ' for the manager.
            .post_index = deptorRow.post_index
            .region1 = deptorRow.region1
            .city = deptorRow.city
            .a_address = deptorRow.a_address
            .post_index2 = deptorRow.post_index2
            .region2 = deptorRow.region2
            .city2 = deptorRow.city2
            .a_address2 = deptorRow.a_address2
        End With
        dsContact.Contact.AddContactRow(rowContact)
        Return Create(dsContact, tr)
    End Function

    ''' <summary>
    ''' Builds a person or company contact from a procedure-team row, with is_organization choosing
    ''' between the two, then inserts it through Create.
    ''' </summary>
    Public Shared Function CreateContactOnManagerProcedureTeam(ByVal managerProcedureTeamRow As ManagerProcedureTeamDS.ManagerProcedureTeamRow, Optional ByVal tr As IDbTransaction = Nothing) As Guid
        Dim dsContact As New ContactDS
        Dim rowContact As ContactDS.ContactRow = NewContactRow(dsContact)

        With rowContact
            ' A person gets separate name parts with all spaces stripped from the last name; an
            ' organization keeps its full name in lastname and ContactFullName.
            If managerProcedureTeamRow.is_organization = False Then
                .lastname = managerProcedureTeamRow.lastname.Replace(" ", "")
                .middlename = managerProcedureTeamRow.middlename
                .firstname = managerProcedureTeamRow.firstname
            Else
                .lastname = managerProcedureTeamRow.lastname
                .ContactFullName = managerProcedureTeamRow.lastname
            End If
            .type_id = IIf(managerProcedureTeamRow.is_organization = False, DBCommon.GetGuid(DBCommon.ContactType.Person), DBCommon.GetGuid(DBCommon.ContactType.Company))
            ' INN is copied only when the source has one; otherwise the new row leaves inn as
            ' DBNull.
            If managerProcedureTeamRow.IsinnNull = False Then .inn = managerProcedureTeamRow.inn
        End With
        dsContact.Contact.AddContactRow(rowContact)
        Return Create(dsContact, tr)
    End Function

    ''' <summary>
    ''' Обновление данных контрагента
    ''' </summary>
    Public Shared Sub Update(ByVal ds As ContactDS, ByVal creditorOld As ContactDS.ContactRow, Optional ByVal manproc_id As Guid = Nothing, Optional time As AMA.Common.ITimeProvider = Nothing)
        ' Always opens its own ReadCommitted transaction on the DAO connection, so it cannot join
        ' a caller's transaction; use UpdateAll for that.
        Dim dao As ContactDAO = Nothing
        Try
            dao = New ContactDAO(DB.g_Connection)
            dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            dao.oleDBDA.UpdateCommand.Transaction = dao.trans

            ' Only Modified rows are written; Added and Deleted rows in ds are ignored by this
            ' method.
            Dim changes As DataTable = ds.Contact.GetChanges(DataRowState.Modified)
            If Not changes Is Nothing Then dao.oleDBDA.Update(changes)

            dao.trans.Commit()
        Catch ex As Exception
            ' Any failure in the select of changes, the update or the commit rolls back the
            ' transaction opened above before rethrowing.
            dao.trans.Rollback()
            Throw New BOException("Ошибка при обновлении контрагента", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Заполнение реестра кредиторов данными контрагента
    ''' </summary>
    Private Shared Sub CopyContactFields(ByVal contact As ContactDS.ContactRow, ByVal registry As CreditorRegistryDS.CreditorRegistryRow)
        ' The registry name uses GetFullName, so a person appears as "Last First Middle" and any
        ' other type as its last name.
        registry._name = GetFullName(contact)
        ' The passport series alone decides the passport block: when it is null only the registry
        ' series is set to null and the number and issuer are left as they were; otherwise all
        ' three are copied.
        If contact.Ispassport_seriesNull Then
            registry.Set_passport_seriesNull()
        Else
            registry._passport_series = DBCommon.StringDBValue(contact, "passport_series", DBCommon.DBTypeEnum.TypeString)
            registry._passport_number = DBCommon.StringDBValue(contact, "passport_number", DBCommon.DBTypeEnum.TypeString)
            registry._passport_given = DBCommon.StringDBValue(contact, "passport_given", DBCommon.DBTypeEnum.TypeString)
        End If
        ' StringDBValue reads the contact column by its name string, so these names must match the
        ' ContactDS column names exactly.
        registry._post_index = DBCommon.StringDBValue(contact, "post_index", DBCommon.DBTypeEnum.TypeString)
        registry._region1 = DBCommon.StringDBValue(contact, "region1", DBCommon.DBTypeEnum.TypeString)
        registry._city = DBCommon.StringDBValue(contact, "city", DBCommon.DBTypeEnum.TypeString)
        registry._a_address = DBCommon.StringDBValue(contact, "a_address", DBCommon.DBTypeEnum.TypeString)
        registry._post_index2 = DBCommon.StringDBValue(contact, "post_index2", DBCommon.DBTypeEnum.TypeString)
        registry._region2 = DBCommon.StringDBValue(contact, "region2", DBCommon.DBTypeEnum.TypeString)
        registry._city2 = DBCommon.StringDBValue(contact, "city2", DBCommon.DBTypeEnum.TypeString)
        registry._a_address2 = DBCommon.StringDBValue(contact, "a_address2", DBCommon.DBTypeEnum.TypeString)
        ' For phone, mobile phone, fax, director, OGRN and e-mail a null on the contact is
        ' mirrored as a null on the registry row, not as an empty string.
        If contact.IsphoneNull Then
            registry.Set_phoneNull()
        Else
            registry._phone = contact.phone
        End If
        If contact.IscelphoneNull Then
            registry.Set_celphoneNull()
        Else
            registry._celphone = contact.celphone
        End If
        If contact.IsfaxNull Then
            registry.Set_faxNull()
        Else
            registry._fax = contact.fax
        End If
        If contact.IsdirectorNull Then
            registry.Set_directorNull()
        Else
            registry._director = contact.director
        End If
        If contact.IsogrnNull Then
            registry.Set_ogrnNull()
        Else
            registry._ogrn = contact.ogrn
        End If
        If contact.IsemailNull Then
            registry.Set_emailNull()
        Else
            registry._email = contact.email
        End If
        registry._type = contact.type_id
    End Sub

#End Region

#Region "Delete and select operations"

    ''' <summary>
    ''' Удаление контрагента
    ''' </summary>
    ''' <param name="contactID">ID контрагента</param>
    Public Shared Sub Delete(ByVal contactID As Guid)
        ' Deletes one contact by id inside its own ReadCommitted transaction; CantDelete is the
        ' method that gathers where a contact is still referenced, and this method does not call
        ' it.
        Dim dao As ContactDAO = Nothing
        Try
            dao = New ContactDAO(DB.g_Connection)
            dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            dao.DeleteCommand.Transaction = dao.trans
            ' The delete command's parameter is addressed by the name "contact_id", without the @
            ' prefix used for the select parameters.
            dao.DeleteCommand.Parameters("contact_id").[Value] = DBCommon.DBValue(contactID)
            dao.DeleteCommand.ExecuteNonQuery()
            dao.trans.Commit()
        Catch ex As Exception
            dao.trans.Rollback()
            Throw New BOException("Ошибка при удалении контрагента", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Получение всех контрагентов
    ''' </summary>
    ''' <param name="FilterString">строка-фильтр</param>
    ''' <returns>ContactDS</returns>
    Public Shared Function GetAll(Optional ByVal FilterString As String = "", Optional ByVal tr As IDbTransaction = Nothing) As ContactDS
        ' Loads all contacts, or those matching FilterString, with ContactFullName filled; an
        ' empty filter returns every contact.
        Try
            Dim dao As New ContactDAO(DB.g_Connection)

            Dim ds As New ContactDS
            dao.oleDBDA.SelectCommand = dao.SelectAllCommand
            If Not tr Is Nothing Then
                ' Only the select command joins the caller's transaction, which lets the duplicate
                ' checks read rows written earlier in that transaction.
                dao.oleDBDA.SelectCommand.Transaction = tr
            End If

            If FilterString <> String.Empty Then
                ' The filter is a raw SQL condition appended after the SelectAllCommand text, so
                ' that text must not already contain a WHERE; for example the filter "inn = '123'"
                ' adds " WHERE (inn = '123')".
                dao.oleDBDA.SelectCommand.CommandText &= " WHERE (" & FilterString & ")"
            End If

            dao.oleDBDA.Fill(ds)
            Return FillContactFullName(ds)
        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка контрагентов", ex)
        End Try
    End Function

    ''' <summary>
    ''' Получение контрагента по ID
    ''' </summary>
    ''' <param name="ContactID">id контрагента</param>
    ''' <returns>ContactDS</returns>
    Public Shared Function GetById(ByVal ContactID As Guid, Optional tr As IDbTransaction = Nothing, Optional conn As IDbConnection = Nothing) As ContactDS
        ' Every call writes a warning to the optimization log before the lookup starts.
        _opLog.WarnFormat("{0} GetById", GetType(ContactBO).Name)

        Try
            ' Without an explicit connection the shared one is used; passing conn lets the lookup
            ' run on another connection, together with a tr that belongs to it.
            If conn Is Nothing Then
                conn = DB.g_Connection
            End If
            Dim dao As New ContactDAO(conn)

            Dim ds As New ContactDS
            dao.oleDBDA.SelectCommand = dao.SelectCommand
            If Not tr Is Nothing Then
                dao.oleDBDA.SelectCommand.Transaction = tr
            End If

            ' The id is bound as @contact_id through DBValue instead of being written into the SQL
            ' text.
            dao.oleDBDA.SelectCommand.AddWithValue("@contact_id", DBCommon.DBValue(ContactID))
            dao.oleDBDA.Fill(ds)
            ' An unknown id yields an empty dataset, not an exception; callers check
            ' Contact.Count.
            Return FillContactFullName(ds)

        Catch ex As Exception
            Throw New BOException("Ошибка при получении контрагента", ex)
        End Try
    End Function


    ''' <summary>
    ''' Получение контрагента по ID предприятия
    ''' </summary>
    ''' <param name="DeptorID">id должника</param>
    ''' <returns>ContactDS</returns>
    Public Shared Function GetByDeptorId(ByVal DeptorID As Guid, Optional ByVal FilterString As String = "") As ContactDS

        Try
            Dim dao As New ContactDAO(DB.g_Connection)

            Dim ds As New ContactDS
            ' selectByDeptorIDCommand must already contain a WHERE clause, because the optional
            ' filter is joined to it with AND.
            dao.oleDBDA.SelectCommand = dao.selectByDeptorIDCommand
            If FilterString <> String.Empty Then
                dao.oleDBDA.SelectCommand.CommandText &= " AND (" & FilterString & ")"
            End If

            ' Sorting uses the alias C for the Contact table, which the DAO's select text is
            ' expected to define.
            dao.oleDBDA.SelectCommand.CommandText &= " ORDER BY C.lastname"

            ' The debtor id is bound after all text changes, so the parameter list matches the
            ' final command text.
            dao.oleDBDA.SelectCommand.AddWithValue("@deptor_id", DBCommon.DBValue(DeptorID))
            dao.oleDBDA.Fill(ds)
            Return FillContactFullName(ds)

        Catch ex As Exception
            Throw New BOException("Ошибка при получении контрагентов по предприятию", ex)
        End Try
    End Function

    ''' <summary>
    ''' Получение контрагентов по ID типа
    ''' </summary>
    ''' <param name="TypeID">id типа контакта</param>
    ''' <returns>ContactDS</returns>
    Public Shared Function GetByTypeId(ByVal TypeID As Guid, Optional ByVal DeptorID As Guid = Nothing) As ContactDS

        Try
            Dim dao As New ContactDAO(DB.g_Connection)

            Dim ds As New ContactDS
            dao.oleDBDA.SelectCommand = dao.selectByTypeIDCommand
            ' An optional Guid left as Nothing equals Guid.Empty, so the default skips the debtor
            ' restriction entirely.
            If DeptorID <> Guid.Empty Then
                ' The debtor condition from GetDeptorQ is joined with "AND " without a leading
                ' space, so the base command text must end in whitespace.
                dao.oleDBDA.SelectCommand.CommandText &= "AND " & ContactDAO.GetDeptorQ()
                dao.oleDBDA.SelectCommand.AddWithValue("@deptor_id", DBCommon.DBValue(DeptorID))
            End If

            dao.oleDBDA.SelectCommand.CommandText &= " ORDER BY C.lastname"

            ' @type_id is added after the optional @deptor_id, so when both are present the
            ' parameter list holds deptor then type.
            dao.oleDBDA.SelectCommand.AddWithValue("@type_id", DBCommon.DBValue(TypeID))
            dao.oleDBDA.Fill(ds)
            Return FillContactFullName(ds)

        Catch ex As Exception
            Throw New BOException("Ошибка при получении контрагента", ex)
        End Try
    End Function

    ''' <summary>
    ''' Получение всех контрагентов, у которых тип не равен физическому лицу
    ''' </summary>
    ''' <param name="DeptorID">ID должника</param>
    ''' <returns>ContactDS</returns>
    Public Shared Function GetNotPhysical(Optional ByVal DeptorID As Guid = Nothing) As ContactDS

        Try
            Dim dao As New ContactDAO(DB.g_Connection)

            Dim ds As New ContactDS
            ' Same pattern as GetByTypeId but on the non-person command, which needs no type
            ' parameter.
            dao.oleDBDA.SelectCommand = dao.selectNotPhysicalCommand
            If DeptorID <> Guid.Empty Then
                dao.oleDBDA.SelectCommand.CommandText &= "AND " & ContactDAO.GetDeptorQ()
                dao.oleDBDA.SelectCommand.AddWithValue("@deptor_id", DBCommon.DBValue(DeptorID))
            End If
            dao.oleDBDA.SelectCommand.CommandText &= " ORDER BY C.lastname"

            dao.oleDBDA.Fill(ds)
            Return FillContactFullName(ds)

        Catch ex As Exception
            Throw New BOException("Ошибка при получении контрагента", ex)
        End Try
    End Function

    ''' <summary>
    ''' Loads at most maxNo non-person contacts, sorted by last name, with an optional raw SQL
    ''' filter joined by AND.
    ''' </summary>
    Public Shared Function GetNotPhysicalByMaxNumber(ByVal maxNo As Integer, Optional ByVal filter As String = "") As ContactDS
        Try
            Dim dao As New ContactDAO(DB.g_Connection)

            Dim ds As New ContactDS
            dao.oleDBDA.SelectCommand = dao.selectNotPhysicalCommand
            If Not String.IsNullOrEmpty(filter) Then
                dao.oleDBDA.SelectCommand.CommandText &= " AND (" & filter & ")"
            End If
            dao.oleDBDA.SelectCommand.CommandText &= " ORDER BY C.lastname"

            ' The row cap depends on the provider. For MS Access every "SELECT " in the text
            ' becomes "SELECT TOP n ", including any inside subqueries; for PostgreSQL " LIMIT n"
            ' is appended after ORDER BY. With maxNo 20 this gives "SELECT TOP 20 " or " LIMIT
            ' 20". Other connection types get no cap.
            If DB.GetConnectionType(dao.conn) = DB.DBConnectionType.MsAccess Then
                Dim lastOne = String.Format("SELECT TOP {0} ", maxNo)
                dao.oleDBDA.SelectCommand.CommandText = dao.oleDBDA.SelectCommand.CommandText.Replace("SELECT ", lastOne)
            ElseIf DB.GetConnectionType(dao.conn) = DB.DBConnectionType.PostgreSQL Then
                dao.oleDBDA.SelectCommand.CommandText &= String.Format(" LIMIT {0}", maxNo)
            End If

            dao.oleDBDA.Fill(ds)
            Return FillContactFullName(ds)
        Catch ex As Exception
            Throw New BOException("Ошибка при получении ограниченного количества контрагентов", ex)
        End Try
    End Function

    ''' <summary>
    ''' Поиск банка
    ''' </summary>
    ''' <param name="searchQuery">Строка поиска</param>
    ''' <returns>ContactDS</returns>
    Public Shared Function FindBankByString(searchQuery As String, Optional includeBranches As Boolean = False) As ContactDS


        ' Экранируем все спецсимволы для поиска в подстановках MS Access
        If DB.GetConnectionType(DB.g_Connection) = DB.DBConnectionType.PostgreSQL Then
            ' PostgreSQL LIKE escapes: the backslash is doubled first so the escapes added next
            ' are not doubled again; for example "50%_a" becomes "50\%\_a".
            searchQuery = searchQuery.Replace("\", "\\").Replace("%", "\%").Replace("_", "\_")
        Else
            ' For other connections each of [ ] % _ is wrapped in brackets so it matches
            ' literally; for example "50%" becomes "50[%]".
            searchQuery = Regex.Replace(searchQuery, "[\[\]%_]", "[$0]")
        End If

        ' Both bank searches return at most 10 rows.
        Const maxNo As Integer = 10
        Dim dao As New ContactDAO(DB.g_Connection)
        Dim dsDeptor As New ContactDS
        Try
            Dim sb = New StringBuilder()
            sb.Append("SELECT ")
            ' TOP is placed right after SELECT for MS Access, while PostgreSQL gets LIMIT at the
            ' very end of the statement.
            If DB.GetConnectionType(dao.conn) = DB.DBConnectionType.MsAccess Then
                sb.AppendFormat(" TOP {0} ", maxNo)
            End If
            sb.Append("* ")
            sb.Append("FROM Contact ")
            ' PostgreSQL uses ILIKE so matching ignores case; the same @lastname pattern is
            ' checked against both lastname and shortname.
            If DB.GetConnectionType(dao.conn) = DB.DBConnectionType.MsAccess Then
                sb.Append("WHERE (lastname LIKE @lastname OR shortname LIKE @lastname")
            ElseIf DB.GetConnectionType(dao.conn) = DB.DBConnectionType.PostgreSQL Then
                sb.Append("WHERE (lastname ILIKE @lastname OR shortname ILIKE @lastname")
            End If
            ' A numeric query also matches exactly on inn, ogrn or firstname; for bank contacts
            ' firstname holds the BIK, as GetContactParam and GetContactBankPropsFull read it.
            If IsNumeric(searchQuery) Then
                sb.Append(" OR inn = @inn OR ogrn = @inn OR firstname = @inn")
            End If
            sb.Append(") AND type_id = @type_id ")

            ' Without branches only head banks are returned: rows with no main bank, or rows that
            ' are their own main bank.
            If (Not includeBranches) Then
                sb.Append("AND (main_bank_id is NULL OR contact_id = main_bank_id) ")
            End If

            sb.Append("ORDER BY lastname")
            If DB.GetConnectionType(dao.conn) = DB.DBConnectionType.PostgreSQL Then
                sb.AppendFormat(" LIMIT {0}", maxNo)
            End If

            dao.oleDBDA.SelectCommand = dao.conn.CreateCommand()
            dao.oleDBDA.SelectCommand.CommandText = sb.ToString()

            ' The escaped text is wrapped in % for a substring match, so "Sber" is searched as
            ' "%Sber%".
            dao.oleDBDA.SelectCommand.AddWithValue("@lastname", String.Format("%{0}%", DBCommon.DBValue(searchQuery)))
            If IsNumeric(searchQuery) Then
                ' The @inn parameter is added only when the text also got the matching OR clause,
                ' keeping text and parameters in step.
                dao.oleDBDA.SelectCommand.AddWithValue("@inn", String.Format("{0}", DBCommon.DBValue(searchQuery)))
            End If
            ' Results are limited to contacts of the Bank type.
            dao.oleDBDA.SelectCommand.AddWithValue("@type_id", DBCommon.DBValue(DBCommon.GetGuid(DBCommon.ContactType.Bank)))
            dao.oleDBDA.Fill(dsDeptor)
            Return FillContactFullName(dsDeptor)

        Catch ex As Exception
            Throw New BOException("Ошибка при получении ограниченного количества банков", ex)
        End Try
    End Function

    ''' <summary>
    ''' Finds branches of the bank with the given INN whose name or short name contains searchQuery,
    ''' up to 10 rows, optionally skipping one contact id.
    ''' </summary>
    Public Shared Function FindBankBranch(searchQuery As String, inn As String, Optional excluded As Guid? = Nothing) As ContactDS
        ' Экранируем все спецсимволы для поиска в подстановках MS Access
        If DB.GetConnectionType(DB.g_Connection) = DB.DBConnectionType.PostgreSQL Then
            ' Same escaping rules as FindBankByString.
            searchQuery = searchQuery.Replace("\", "\\").Replace("%", "\%").Replace("_", "\_")
        Else
            searchQuery = Regex.Replace(searchQuery, "[\[\]%_]", "[$0]")
        End If

        Const maxNo As Integer = 10
        Dim dao As New ContactDAO(DB.g_Connection)
        Dim dsContact As New ContactDS
        Try
            Dim sb = New StringBuilder()
            sb.Append("SELECT ")
            If DB.GetConnectionType(dao.conn) = DB.DBConnectionType.MsAccess Then
                sb.AppendFormat(" TOP {0} ", maxNo)
            End If
            sb.Append("* ")
            sb.Append("FROM Contact ")

            ' The INN is an exact match and comes first, so only branches of that one bank are
            ' considered.
            sb.Append("WHERE inn = @inn ")

            If DB.GetConnectionType(dao.conn) = DB.DBConnectionType.MsAccess Then
                sb.Append("AND (lastname LIKE @lastname OR shortname LIKE @lastname")
            ElseIf DB.GetConnectionType(dao.conn) = DB.DBConnectionType.PostgreSQL Then
                sb.Append("AND (lastname ILIKE @lastname OR shortname ILIKE @lastname")
            End If
            If IsNumeric(searchQuery) Then
                ' A numeric query is also compared with ogrn and with firstname, where bank
                ' contacts keep their BIK.
                sb.Append(" OR ogrn = @bik OR firstname = @bik")
            End If
            ' contact_id <> main_bank_id drops the head bank itself; under SQL comparison rules
            ' rows whose main_bank_id is NULL do not pass this test either.
            sb.Append(") AND type_id = @type_id AND contact_id <> main_bank_id ")

            ' The exclusion is added only for a real, non-empty id, and the same test guards the
            ' parameter below so both stay in step.
            If excluded.HasValue AndAlso excluded.Value <> Guid.Empty Then
                sb.Append("AND contact_id <> @excluded ")
            End If

            sb.Append("ORDER BY lastname")
            If DB.GetConnectionType(dao.conn) = DB.DBConnectionType.PostgreSQL Then
                sb.AppendFormat(" LIMIT {0}", maxNo)
            End If

            dao.oleDBDA.SelectCommand = dao.conn.CreateCommand()
            dao.oleDBDA.SelectCommand.CommandText = sb.ToString()

            ' The INN is passed through String.Format, which turns the DBValue result into its
            ' string form.
            dao.oleDBDA.SelectCommand.AddWithValue("@inn", String.Format("{0}", DBCommon.DBValue(inn)))
            dao.oleDBDA.SelectCommand.AddWithValue("@lastname", String.Format("%{0}%", DBCommon.DBValue(searchQuery)))
            If IsNumeric(searchQuery) Then
                dao.oleDBDA.SelectCommand.AddWithValue("@bik", String.Format("{0}", DBCommon.DBValue(searchQuery)))
            End If
            dao.oleDBDA.SelectCommand.AddWithValue("@type_id", DBCommon.DBValue(DBCommon.GetGuid(DBCommon.ContactType.Bank)))
            If excluded.HasValue AndAlso excluded.Value <> Guid.Empty Then
                dao.oleDBDA.SelectCommand.AddWithValue("@excluded", DBCommon.DBValue(excluded.Value))
            End If
            dao.oleDBDA.Fill(dsContact)
            Return FillContactFullName(dsContact)
        Catch ex As Exception
            Throw New BOException("Ошибка при получении ограниченного количества банков", ex)
        End Try
    End Function

    ''' <summary>
    ''' Поиск контакта(контрагента) по строке
    ''' </summary>
    ''' <param name="name">Наименование, имя, фамилия в виде ФИО</param>
    ''' <returns>ContactDS</returns>
    Public Shared Function FindContactByName(ByVal name As String, Optional ByVal limit As Integer = 10) As ContactDS

        ' Searches contacts by name through a DAO-built command limited to limit rows, then fills
        ' ContactFullName itself instead of calling FillContactFullName.
        Dim commandRow As IDbCommand = Nothing

        Dim dao As ContactDAO = Nothing
        Try
            dao = New ContactDAO(DB.g_Connection)

            commandRow = dao.GetLimitedContactsByName(name, limit)

            Dim resultDs As New ContactDS
            dao.oleDBDA.SelectCommand = commandRow
            dao.oleDBDA.Fill(resultDs)

            Dim contactTypePersonId = DBCommon.GetGuid(DBCommon.ContactType.Person)
            ' Person rows get their name from StringUtils.FullName with null parts replaced by
            ' empty strings; every other type uses lastname alone.
            For Each contactRow In resultDs.Contact
                If contactRow.type_id = contactTypePersonId Then
                    Dim firstName As String = If(contactRow.IsfirstnameNull, "", contactRow.firstname)
                    Dim middleName As String = If(contactRow.IsmiddlenameNull, "", contactRow.middlename)
                    Dim lastName As String = If(contactRow.IslastnameNull, "", contactRow.lastname)

                    contactRow.ContactFullName = StringUtils.FullName(firstName, middleName, lastName)
                Else
                    contactRow.ContactFullName = contactRow.lastname
                End If
            Next

            Return resultDs
        Catch ex As Exception
            Throw New BOException("Произошла ошибка при поиске контрагента по имени", ex)
        End Try
    End Function

    ''' <summary>
    ''' не указывать тип в контактах
    ''' </summary>
    Public Shared Function FindContactByNameAndNotPerson(ByVal contactName As String, Optional ByVal limit As Integer = 10) As ContactDS
        ' Returns the rows of the DAO's name search that excludes a contact type, without
        ' computing ContactFullName.
        Try
            Dim dao As ContactDAO = New ContactDAO(DB.g_Connection)

            Dim commandRow = dao.GetLimitedContactsByNameAndNotPerson(contactName, limit)

            Dim resultDs As New ContactDS
            dao.oleDBDA.SelectCommand = commandRow
            dao.oleDBDA.Fill(resultDs)

            Return resultDs
        Catch ex As Exception
            Throw New BOException("Произошла ошибка при поиске контрагента по имени с исключением типа контрагента", ex)
        End Try
    End Function

    ''' <summary>
    ''' Поиск контакта(контрагента) по наименованию и типу
    ''' для физических полное ФИО
    ''' для юридических/банков/бух суды и проч. полное наименование
    ''' </summary>
    Public Shared Function FindContactByNameAndType(ByVal name As String, typeId As Guid, ByVal Optional limit As Integer = 10) As ContactDS

        ' Searches by name within one contact type, up to limit rows, and fills ContactFullName
        ' for the results.
        Dim commandRow As IDbCommand = Nothing
        Try
            Dim dao As ContactDAO = New ContactDAO(DB.g_Connection)

            commandRow = dao.GetLimitedContactsByNameAndType(name, typeId, limit)

            Dim resultDs As New ContactDS
            dao.oleDBDA.SelectCommand = commandRow
            dao.oleDBDA.Fill(resultDs)

            Dim contactTypePersonId = DBCommon.GetGuid(DBCommon.ContactType.Person)
            ' Every row shares typeId, so the person test is made once and picks the naming loop
            ' for the whole result.
            If typeId = contactTypePersonId Then
                For Each contactRow In resultDs.Contact
                    Dim firstName As String = If(contactRow.IsfirstnameNull, "", contactRow.firstname)
                    Dim middleName As String = If(contactRow.IsmiddlenameNull, "", contactRow.middlename)
                    Dim lastName As String = If(contactRow.IslastnameNull, "", contactRow.lastname)

                    contactRow.ContactFullName = StringUtils.FullName(firstName, middleName, lastName)
                Next
            Else
                ' Non-person rows show their lastname, which holds the full organization name.
                For Each contactRow In resultDs.Contact
                    contactRow.ContactFullName = contactRow.lastname
                Next
            End If

            Return resultDs
        Catch ex As Exception
            Throw New BOException("Произошла ошибка при поиске контрагента по имени и типу", ex)
        End Try
    End Function

    ''' <summary>
    ''' Поиск контрагента по ИНН, ОГРН или имени
    ''' </summary>
    ''' <param name="inputText">Поисковый запрос</param>
    ''' <param name="isPerson">Тип контрагента: физ. лицо или организация</param>
    Public Shared Function FindContactByString(inputText As String, isPerson As Boolean) As ContactDS

        ' Searches by INN/OGRN when the input is numeric, otherwise by name among persons or
        ' organizations; each branch is capped at 10 rows and ContactFullName is not filled.
        Dim commandRow As IDbCommand = Nothing
        Dim dao As ContactDAO = Nothing

        Try
            dao = New ContactDAO(DB.g_Connection)

            ' IsNumeric decides the branch, so a digit string such as an INN goes to the INN/OGRN
            ' search and any text with letters goes to the name search.
            If IsNumeric(inputText) Then
                commandRow = dao.GetLimitedContactByInnOgrn(inputText, isPerson, 10)
            Else
                If isPerson Then
                    commandRow = dao.GetLimitedPersonContactsByName(inputText, 10)
                Else
                    commandRow = dao.GetLimitedOrganizationContactsByName(inputText, 10)
                End If
            End If

            Dim resultDs As New ContactDS
            dao.oleDBDA.SelectCommand = commandRow
            dao.oleDBDA.Fill(resultDs)

            Return resultDs
        Catch ex As Exception
            Throw New BOException("Произошла ошибка при поиске контрагента по ИНН, ОГРН или имени", ex)
        End Try
    End Function

    ''' <summary>
    ''' Получение ограниченного количества контрагентов по ID типа
    ''' </summary>
    ''' <param name="maxNo">максимальное количество последних записей</param>
    ''' <param name="typeId">id типа</param>
    ''' <returns>ContactDS</returns>
    Public Shared Function GetContactsByMaxNumberByTypeId(ByVal maxNo As Integer, ByVal typeId As Guid, Optional ByVal filter As String = "") As ContactDS
        ' Loads at most maxNo contacts of one type with an optional raw SQL filter, applying the
        ' same TOP/LIMIT rules as GetNotPhysicalByMaxNumber.
        Try
            Dim dao As New ContactDAO(DB.g_Connection)

            Dim ds As New ContactDS
            dao.oleDBDA.SelectCommand = dao.selectByTypeIDCommand

            ' The command text is built in a local string and assigned once, after the
            ' provider-specific row cap has been applied.
            Dim sqlCmdText As String = dao.oleDBDA.SelectCommand.CommandText
            If Not String.IsNullOrEmpty(filter) Then
                ' The filter is joined with "AND (" without a leading space, so the base command
                ' text must end in whitespace.
                sqlCmdText &= "AND (" & filter & ")"
            End If

            sqlCmdText &= " ORDER BY C.lastname"

            If DB.GetConnectionType(dao.conn) = DB.DBConnectionType.MsAccess Then
                Dim lastOne = String.Format("SELECT TOP {0} ", maxNo)
                sqlCmdText = sqlCmdText.Replace("SELECT ", lastOne)
            ElseIf DB.GetConnectionType(dao.conn) = DB.DBConnectionType.PostgreSQL Then
                sqlCmdText &= String.Format(" LIMIT {0}", maxNo)
            End If

            dao.oleDBDA.SelectCommand.CommandText = sqlCmdText

            dao.oleDBDA.SelectCommand.AddWithValue("@type_id", DBCommon.DBValue(typeId))

            dao.oleDBDA.Fill(ds)
            Return FillContactFullName(ds)
        Catch ex As Exception
            Throw New BOException("Ошибка при получении ограниченного количества банков", ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns a display name: lastname when the type is missing or not Person, otherwise
    ''' StringUtils.FullName of first, middle and last name with null parts as empty strings.
    ''' </summary>
    Public Shared Function GetReadableName(row As ContactDS.ContactRow) As String
        If row.Istype_idNull Then Return row.lastname
        If row.type_id = DBCommon.GetGuid(DBCommon.ContactType.Person) Then
            Return StringUtils.FullName(If(row.IsfirstnameNull, "", row.firstname), If(row.IsmiddlenameNull, "", row.middlename), row.lastname)
        End If
        Return row.lastname
    End Function

    ''' <summary>
    ''' Получение контрагента по его наименованию и типу
    ''' </summary>
    ''' <param name="contactName">Наименование контрагента</param>
    ''' <param name="contactType">Тип контрагента</param>
    ''' <returns>ContactDS</returns>
    Public Shared Function GetContactByNameByType(ByVal contactName As String, Optional ByVal contactType As DBCommon.ContactType = DBCommon.ContactType.Company) As ContactDS
        ' Exact match on lastname and type, Company by default; returns Nothing rather than an
        ' empty dataset when no row matches, so callers must test for Nothing.
        Try
            Dim dao As New ContactDAO(DB.g_Connection)

            Dim resultDs As New ContactDS
            Dim sqlcmdText As String = "SELECT * FROM contact" & " WHERE type_id = @contact_type_id" & " AND lastname = @contact_name"

            ' The text of the adapter's current SelectCommand is overwritten here, so no
            ' DAO-defined query is used.
            dao.oleDBDA.SelectCommand.CommandText = sqlcmdText

            ' The type id is bound directly from GetGuid, while the name goes through DBValue.
            dao.oleDBDA.SelectCommand.AddWithValue("@contact_type_id", DBCommon.GetGuid(contactType))
            dao.oleDBDA.SelectCommand.AddWithValue("@contact_name", DBCommon.DBValue(contactName))
            dao.oleDBDA.Fill(resultDs)

            If resultDs.Tables(0).Rows.Count > 0 Then
                Return FillContactFullName(resultDs)
            Else
                Return Nothing
            End If
        Catch ex As Exception
            Throw New BOException("Ошибка при получении контрагента", ex)
        End Try
    End Function

    ''' <summary>
    ''' Duplicate check by full name: loads all contacts except excludeId, matches them in memory by
    ''' normalized, case-insensitive full name, then reloads the matches by id. An empty result
    ''' means no duplicate.
    ''' </summary>
    Public Shared Function ExistsByName(ByVal contactName As String, Optional ByVal excludeId As Guid = Nothing, Optional tr As IDbTransaction = Nothing) As ContactDS
        Try
            Dim filter As String = String.Empty
            Dim contactId As String = excludeId.ToString
            ' The excluded id is written into the SQL text as a literal: braces around it for MS
            ' Access, single quotes otherwise.
            If DB.GetConnectionType(DB.g_Connection) = DB.DBConnectionType.MsAccess Then
                contactId = String.Format("{{{0}}}", excludeId)
            Else
                contactId = String.Format("'{0}'", excludeId)
            End If

            ' For a Guid, Nothing is Guid.Empty, so both tests check the same thing: an empty
            ' excludeId adds no filter.
            If excludeId <> Nothing Then
                If excludeId <> Guid.Empty Then
                    filter &= "contact_id<>" & contactId
                End If
            End If

            ' The caller's transaction is passed to both the candidate load and the reload of
            ' matches.
            Return SelectRowByFullName(GetAll(filter, tr), contactName, tr)
        Catch ex As Exception
            Throw New BOException("Ошибка при получении контрагента", ex)
        End Try

    End Function

    ''' <summary>
    ''' Same duplicate check as ExistsByName but against the shortname column and without a
    ''' transaction; the MS Access id literal comes from Util.FormatGuid.
    ''' </summary>
    Public Shared Function ExistsByShortName(ByVal contactName As String, Optional ByVal excludeId As Guid = Nothing) As ContactDS
        Try
            Dim contactId As String = String.Empty
            If DB.GetConnectionType(DB.g_Connection) = DB.DBConnectionType.MsAccess Then
                contactId = Util.FormatGuid(excludeId)
            Else
                contactId = String.Format("'{0}'", excludeId.ToString())
            End If

            Dim filter_short_name As String = String.Empty
            If excludeId <> Nothing Then
                If excludeId <> Guid.Empty Then
                    filter_short_name &= "contact_id<>" & contactId
                End If
            End If


            Return SelectRowByShortName(GetAll(filter_short_name, Nothing), contactName)
        Catch ex As Exception
            Throw New BOException("Ошибка при получении контрагента", ex)
        End Try
    End Function

    ''' <summary>
    ''' Duplicate check by full name among contacts with the given INN, optionally excluding one id,
    ''' followed by the in-memory name match.
    ''' </summary>
    Public Shared Function ExistsByNameINN(ByVal contactName As String, ByVal contactINN As String, Optional ByVal excludeID As Guid = Nothing) As ContactDS
        Try
            Dim excludeIdStr As String = String.Empty
            If DB.GetConnectionType(DB.g_Connection) = DB.DBConnectionType.MsAccess Then
                excludeIdStr = Util.FormatGuid(excludeID)
            Else
                excludeIdStr = String.Format("'{0}'", excludeID.ToString())
            End If

            Dim innFilter As String = ""
            ' Single quotes in the INN are doubled before it goes into the SQL literal, so "12'3"
            ' becomes '12''3'. An empty INN leaves the filter out, so all contacts are compared by
            ' name.
            If contactINN <> String.Empty Then innFilter = String.Format("inn = '{0}'", contactINN.Replace("'", "''"))
            If excludeID <> Nothing Then
                If excludeID <> Guid.Empty Then
                    ' AND is added only when an INN condition is already there, so the exclusion
                    ' alone forms a valid filter.
                    If (innFilter.Length > 0) Then innFilter &= " AND "
                    innFilter &= String.Format("contact_id<> {0}", excludeIdStr)
                End If
            End If

            Return SelectRowByFullName(GetAll(innFilter, Nothing), contactName, Nothing)
        Catch ex As Exception
            Throw New BOException("Ошибка при получении контрагента", ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns contacts matching every INN and OGRN value given, without any name comparison.
    ''' </summary>
    Public Shared Function ExistsByINNOGRN(ByVal contactINN As String, ByVal contactOGRN As String) As ContactDS
        Try
            Dim innOgrnFilter As String = String.Empty
            ' When both values are empty no query runs and an empty dataset is returned; VB string
            ' comparison treats Nothing like an empty string, here and below.
            If String.IsNullOrEmpty(contactINN) And String.IsNullOrEmpty(contactOGRN) Then Return New ContactDS

            ' Example: INN "7700" with an empty OGRN gives the filter "inn = '7700'"; with both
            ' given the two conditions are joined by AND.
            If contactINN <> String.Empty Then innOgrnFilter = String.Format("inn = '{0}'", contactINN.Replace("'", "''"))
            If contactOGRN <> String.Empty Then
                If innOgrnFilter.Length > 0 Then innOgrnFilter &= " AND "
                innOgrnFilter &= String.Format("ogrn = '{0}'", contactOGRN.Replace("'", "''"))
            End If

            Return GetAll(innOgrnFilter, Nothing)
        Catch ex As Exception
            Throw New BOException("Ошибка при получении контрагента", ex)
        End Try
    End Function


    ''' <summary>
    ''' Returns True when some contact other than ExcludeID has the given BIK, based on the DAO's
    ''' count query; a DBNull count counts as no match.
    ''' </summary>
    Public Shared Function ExistsByBIK(ByVal bik As String, Optional ByVal ExcludeID As Guid = Nothing) As Boolean
        Dim dao As New ContactDAO(DB.g_Connection)
        Try
            dao.selectCountByBikCommand.AddWithValue("@bik", DBCommon.DBValue(bik))
            If ExcludeID <> Nothing Then
                If ExcludeID <> Guid.Empty Then
                    ' The exclusion is appended to the count command's text and bound as
                    ' @exclude_id, after @bik.
                    dao.selectCountByBikCommand.CommandText &= " AND (contact_id<>@exclude_id)"
                    dao.selectCountByBikCommand.AddWithValue("@exclude_id", DBCommon.DBValue(ExcludeID))
                End If
            End If
            Dim obj As Object = dao.selectCountByBikCommand.ExecuteScalar()
            If IsDBNull(obj) Then Return False
            Return CInt(obj) > 0
        Catch ex As Exception
            Throw New BOException("Ошибка при получении контрагента", ex)
        End Try
    End Function


    ''' <summary>
    ''' Loads contacts with the given BIK without filling ContactFullName.
    ''' </summary>
    Public Shared Function GetByBIK(ByVal bik As String) As ContactDS
        Dim ds As New ContactDS
        Dim dao As New ContactDAO(DB.g_Connection)
        Try
            dao.selectByBikCommand.AddWithValue("@bik", DBCommon.DBValue(bik))
            dao.oleDBDA.SelectCommand = dao.selectByBikCommand
            dao.oleDBDA.Fill(ds)
            Return ds
        Catch ex As Exception
            Throw New BOException("Ошибка при получении контрагента", ex)
        End Try
    End Function

    ''' <summary>
    ''' Exact match on all three name parts through the DAO's full-name command; ContactFullName is
    ''' not filled.
    ''' </summary>
    Public Shared Function GetByFullName(ByVal lastName As String, ByVal firstName As String, ByVal middleName As String) As ContactDS
        Dim ds As New ContactDS
        Dim dao As New ContactDAO(DB.g_Connection)
        Try
            dao.selectByFullNameCommand.AddWithValue("@lastname", DBCommon.DBValue(lastName))
            dao.selectByFullNameCommand.AddWithValue("@firstname", DBCommon.DBValue(firstName))
            dao.selectByFullNameCommand.AddWithValue("@middlename", DBCommon.DBValue(middleName))
            dao.oleDBDA.SelectCommand = dao.selectByFullNameCommand
            dao.oleDBDA.Fill(ds)
            Return ds
        Catch ex As Exception
            Throw New BOException("Ошибка при получении контрагента", ex)
        End Try
    End Function

    ''' <summary>
    ''' Empty or null INN returns an empty dataset without querying; otherwise the rows of the DAO's
    ''' count-by-INN command are loaded, optionally excluding one id.
    ''' </summary>
    Public Shared Function ExistsByINN(ByVal inn As String, Optional ByVal excludeId As Guid = Nothing) As ContactDS
        Dim ds As New ContactDS
        Dim dao As New ContactDAO(DB.g_Connection)
        Try
            If Not String.IsNullOrEmpty(inn) Then
                dao.selectCountByInnCommand.AddWithValue("@inn", DBCommon.DBValue(inn))
                If excludeId <> Nothing AndAlso excludeId <> Guid.Empty Then
                    dao.selectCountByInnCommand.CommandText &= " AND (contact_id<>@exclude_id)"
                    dao.selectCountByInnCommand.AddWithValue("@exclude_id", DBCommon.DBValue(excludeId))
                End If
                dao.oleDBDA.SelectCommand = dao.selectCountByInnCommand
                dao.oleDBDA.Fill(ds)
            End If

            Return ds
        Catch ex As Exception
            Throw New BOException("Ошибка при получении контрагента", ex)
        End Try
    End Function

    ''' <summary>
    ''' Same pattern as ExistsByINN for OGRN, using the DAO's select-by-OGRN command.
    ''' </summary>
    Public Shared Function ExistsByOgrn(ByVal ogrn As String, Optional ByVal excludeId As Guid = Nothing) As ContactDS
        Dim ds As New ContactDS
        Dim dao As New ContactDAO(DB.g_Connection)
        Try
            If Not String.IsNullOrEmpty(ogrn) Then
                dao.selectByOgrnCommand.AddWithValue("@ogrn", DBCommon.DBValue(ogrn))
                If excludeId <> Nothing AndAlso excludeId <> Guid.Empty Then
                    dao.selectByOgrnCommand.CommandText &= " AND (contact_id<>@exclude_id)"
                    dao.selectByOgrnCommand.AddWithValue("@exclude_id", DBCommon.DBValue(excludeId))
                End If
                dao.oleDBDA.SelectCommand = dao.selectByOgrnCommand
                dao.oleDBDA.Fill(ds)
            End If

            Return ds
        Catch ex As Exception
            Throw New BOException("Ошибка при получении контрагента", ex)
        End Try
    End Function

#End Region

#Region "Select filtred operations"

    ''' <summary>
    ''' получение контрагентов, пользователя, с применением фильтра
    ''' </summary>
    ''' <param name="ds">ContactDS</param>
    ''' <param name="wheretext">строка-фильтр</param>
    ''' <param name="parameters">массив параметров</param>
    ''' <returns>ContactDS</returns>
    Public Shared Function GetByFilter(ByVal ds As ContactDS, ByVal procedureID As Guid, ByVal DeptorID As Guid, ByVal wheretext As String, ByVal parameters As ArrayList, ByVal ContactShowByCurrentProcedure As Boolean) As ContactDS
        ' Runs the all-contacts select with a WHERE built from wheretext and parameters,
        ' optionally limited to the current debtor and procedure; results are appended to the
        ' caller's ds, sorted by last name.
        Try
            Dim dao As New ContactDAO(DB.g_Connection)
            dao.oleDBDA.SelectCommand = dao.SelectAllCommand

            ' When wheretext is empty and the procedure flag is off, nothing is appended and every
            ' contact is loaded.
            If wheretext <> String.Empty OrElse ContactShowByCurrentProcedure Then
                Dim fdeptorname As Boolean = False
                ' Marker parameter names in wheretext replace the whole condition with a fixed
                ' query. "@fattach0" selects contacts attached to the debtor; any other condition
                ' in wheretext is dropped.
                If wheretext.IndexOf("@fattach0") > -1 Then
                    wheretext = String.Format(" WHERE contact_id IN (SELECT contact_id FROM DeptorContacts) AND {0}", ContactDAO.GetDeptorQ())
                    dao.oleDBDA.SelectCommand.AddWithValue("@deptor_id", DBCommon.DBValue(DeptorID))
                ElseIf wheretext.IndexOf("@fdeptorname0") > -1 Then
                    wheretext = " WHERE Contact.contact_id IN (SELECT Contact.contact_id"
                    wheretext &= " FROM Deptor INNER JOIN (Contact C INNER JOIN DeptorContacts ON Contact.contact_id = DeptorContacts.contact_id) ON Deptor.deptor_id = DeptorContacts.deptor_id"
                    wheretext &= " WHERE ((Deptor.name LIKE @fdeptorname0)))"
                    ' A debtor-name search disables the debtor and procedure scoping below.
                    fdeptorname = True
                ElseIf wheretext.IndexOf("@fisCreditor0") > -1 Then
                    wheretext = String.Format(" WHERE Contact.contact_id IN " & _
                    "(SELECT CR.contact_id FROM CreditorRegistry CR INNER JOIN ManagerProcedure MP ON CR.manproc_id = MP.manproc_id WHERE MP.deptor_id=@deptor_id)")
                    dao.oleDBDA.SelectCommand.AddWithValue("@deptor_id", DBCommon.DBValue(DeptorID))
                End If
                ' Scoping needs both a debtor id and the flag; it adds an OR of registry
                ' membership and the bound debtor condition from GetDeptorQBinded.
                If DeptorID <> Guid.Empty AndAlso Not fdeptorname Then
                    If ContactShowByCurrentProcedure Then
                        If wheretext = String.Empty Then
                            wheretext &= " WHERE "
                        Else
                            wheretext &= " AND "
                        End If
                        ' IIf adds the procedure condition only for a real procedure id; with an
                        ' empty one the inner WHERE is just on MP.deptor_id.
                        Dim contactWithCreditorRegistry As String = String.Format(" Contact.contact_id IN (SELECT CR.contact_id FROM CreditorRegistry CR INNER JOIN ManagerProcedure MP ON CR.manproc_id = MP.manproc_id WHERE {0} MP.deptor_id=@deptor_id)",
                            IIf(procedureID <> Guid.Empty, "MP.procedure_id=@procedure_id AND", String.Empty).ToString())
                        Dim contactDeptor As String = ContactDAO.GetDeptorQBinded()

                        wheretext &= String.Format(" ({0} OR {1})", contactWithCreditorRegistry, contactDeptor)
                        If procedureID <> Guid.Empty Then
                            dao.oleDBDA.SelectCommand.AddWithValue("@procedure_id", DBCommon.DBValue(procedureID))
                        End If
                        dao.oleDBDA.SelectCommand.AddWithValue("@deptor_id", DBCommon.DBValue(DeptorID))
                    End If
                End If
                ' Caller parameters follow the ones added here; "@fattach0" is skipped because the
                ' fixed query that replaced it does not use it.
                For Each dbPar As IDbDataParameter In parameters
                    If dbPar.ParameterName = "@fattach0" Then Continue For
                    dao.oleDBDA.SelectCommand.Parameters.Add(dbPar)
                Next
            End If
            ' Table prefixes are rewritten to the aliases C and CT of the base select, so
            ' "Contact.inn" becomes "C.inn"; in the debtor-name subquery this makes the inner
            ' references point to its own alias C.
            wheretext = wheretext.Replace("Contact.", "C.")
            wheretext = wheretext.Replace("ContactType.", "CT.")
            ' Outside the marker cases wheretext must begin with " WHERE", because it is appended
            ' directly to the base select text.
            dao.oleDBDA.SelectCommand.CommandText &= wheretext
            dao.oleDBDA.SelectCommand.CommandText &= " ORDER BY C.lastname"
            dao.oleDBDA.Fill(ds)
            Return FillContactFullName(ds)
        Catch ex As Exception
            Throw New BOException("Ошибка при получении контрагентов по фильтру", ex)
        End Try
    End Function

    ''' <summary>
    ''' Получение кредиторов по ID должника
    ''' </summary>
    ''' <param name="ds">ContactDS</param>
    ''' <param name="DeptorID">id должника</param>
    ''' <returns>ContactDS</returns>
    Public Shared Function GetCreditorsByDeptorID(ByVal ds As ContactDS, ByVal DeptorID As Guid) As ContactDS
        ' Appends to ds the contacts in the creditor registry of any procedure of the debtor,
        ' sorted by last name.
        Try
            Dim dao As New ContactDAO(DB.g_Connection)
            dao.oleDBDA.SelectCommand = dao.SelectAllCommand
            ' Binding the parameter before the text is changed is fine here because the command
            ' has only this one parameter.
            dao.oleDBDA.SelectCommand.AddWithValue("@deptor_id", DBCommon.DBValue(DeptorID))

            dao.oleDBDA.SelectCommand.CommandText &= " WHERE C.contact_id IN " & _
                "(SELECT CR.contact_id FROM CreditorRegistry CR INNER JOIN ManagerProcedure MP ON CR.manproc_id = MP.manproc_id WHERE MP.deptor_id=@deptor_id)"

            dao.oleDBDA.SelectCommand.CommandText &= " ORDER BY C.lastname"
            dao.oleDBDA.Fill(ds)

            Return FillContactFullName(ds)
        Catch ex As Exception
            Throw New BOException("Ошибка при получении контрагентов по фильтру", ex)
        End Try
    End Function

    ''' <summary>
    ''' Получение кредиторов по предприятию из реестра кредиторов в разрезе здания
    ''' </summary>
    ''' <param name="BuildingId">id здания по которому применяется фильтр</param>
    ''' <returns>ContactDS</returns>
    Public Shared Function GetCreditorsByBuildingId(ByVal BuildingId As Guid) As ContactDS
        ' Loads contacts in the creditor registry for one building; no ORDER BY is added, so row
        ' order is left to the database.
        Try
            Dim dao As New ContactDAO(DB.g_Connection)

            Dim ds As New ContactDS
            dao.oleDBDA.SelectCommand = dao.SelectAllCommand
            dao.oleDBDA.SelectCommand.AddWithValue("@building_id", DBCommon.DBValue(BuildingId))

            dao.oleDBDA.SelectCommand.CommandText &= " WHERE C.contact_id IN " & _
                "(SELECT CR.contact_id FROM CreditorRegistry CR WHERE CR.building_id = @building_id)"

            dao.oleDBDA.Fill(ds)
            Return FillContactFullName(ds)
        Catch ex As Exception
            Throw New BOException("Ошибка при получении контрагентов", ex)
        End Try
    End Function

    ''' <summary>
    ''' Looks the contact up by id and formats it with the row overload; an unknown id gives an
    ''' empty string.
    ''' </summary>
    Public Shared Function GetContactName(ByVal contactID As Guid, Optional with_addr_lbl As Boolean = True, Optional ByVal name_only As Boolean = True) As String
        Dim ds As ContactDS = GetById(contactID, Nothing, Nothing)
        If ds.Contact.Count = 0 Then
            Return String.Empty
        Else
            Return GetContactName(ds.Contact(0), with_addr_lbl, name_only)
        End If
    End Function

    ''' <summary>
    ''' With name_only (the default) returns just GetFullName. Otherwise builds HTML: the name in
    ''' bold, then either a line break and "(address: …)" when with_addr_lbl is set, or a comma and
    ''' line break followed by the bare address. Only the first address set is used.
    ''' </summary>
    Public Shared Function GetContactName(ByVal row As ContactDS.ContactRow, Optional with_addr_lbl As Boolean = True, Optional ByVal name_only As Boolean = True) As String
        If row Is Nothing Then Return String.Empty

        Dim result As New Text.StringBuilder()
        Dim contactName As String = GetFullName(row)
        If name_only Then
            Return contactName
        Else
            result.Append("<b>").Append(contactName).Append("</b>")
        End If

        If with_addr_lbl Then
            result.Append("<br/>(адрес: ")
        Else
            result.Append(",<br/>")
        End If

        result.Append(StringUtils.Address(row.post_index, row.region1, row.city, row.a_address, StringUtils.AddressForm.Full))

        If with_addr_lbl Then
            result.Append(")")
        End If

        Return result.ToString
    End Function

    ''' <summary>
    ''' Formats the first address set of the contact in full form; an unknown id gives an empty
    ''' string.
    ''' </summary>
    Public Shared Function GetContactAddress(ByVal contact_id As Guid) As String
        Dim ds As ContactDS = GetById(contact_id, Nothing, Nothing)
        If ds.Contact.Count > 0 Then
            Dim contact As ContactDS.ContactRow = ds.Contact(0)
            Return StringUtils.Address(contact.post_index, contact.region1, contact.city, contact.a_address, StringUtils.AddressForm.Full)
        Else
            Return String.Empty
        End If
    End Function

    ''' <summary>
    ''' Formats the second (postal) address set; null parts become empty strings before formatting,
    ''' unlike GetContactAddress, which passes the fields directly.
    ''' </summary>
    Public Shared Function GetContactPostAddress(ByVal contact_id As Guid) As String
        Dim ds As ContactDS = GetById(contact_id, Nothing, Nothing)
        If ds.Contact.Count > 0 Then
            Dim contact As ContactDS.ContactRow = ds.Contact(0)

            Dim postIndex As String = String.Empty
            Dim region As String = String.Empty
            Dim city As String = String.Empty
            Dim address As String = String.Empty
            If Not contact.Ispost_index2Null Then
                postIndex = contact.post_index2
            End If
            If Not contact.Isregion2Null Then
                region = contact.region2
            End If
            If Not contact.Iscity2Null Then
                city = contact.city2
            End If
            If Not contact.Isa_address2Null Then
                address = contact.a_address2
            End If

            Return StringUtils.Address(postIndex, region, city, address, StringUtils.AddressForm.Full)
        Else
            Return String.Empty
        End If
    End Function

    ''' <summary>
    ''' Same postal-address formatting as GetContactPostAddress, but on a row the caller already
    ''' has.
    ''' </summary>
    Public Shared Function GetContactPostAddressFromRow(ByVal contactRow As ContactDS.ContactRow) As String
        Dim postIndex As String = String.Empty
        Dim region As String = String.Empty
        Dim city As String = String.Empty
        Dim address As String = String.Empty
        If Not contactRow.Ispost_index2Null Then
            postIndex = contactRow.post_index2
        End If
        If Not contactRow.Isregion2Null Then
            region = contactRow.region2
        End If
        If Not contactRow.Iscity2Null Then
            city = contactRow.city2
        End If
        If Not contactRow.Isa_address2Null Then
            address = contactRow.a_address2
        End If

        Return StringUtils.Address(postIndex, region, city, address, StringUtils.AddressForm.Full)
    End Function

    ''' <summary>
    ''' Builds one line of bank details for a contact. The row passed in is used as given and
    ''' contact_id is looked up only when no row is passed. Unstructured details return
    ''' bank_requisites as they are. Structured ones assemble account, bank, branch, city,
    ''' settlement account, INN, correspondent account and BIK, taking each value from the linked
    ''' bank contact when it has one and otherwise from the row's own bank columns.
    ''' </summary>
    Public Shared Function GetContactBankPropsFull(ByVal contact_id As Guid, Optional ByVal contact As ContactDS.ContactRow = Nothing, Optional ByVal tr As IDbTransaction = Nothing) As String
        Dim row As ContactDS.ContactRow = contact
        If contact Is Nothing Then
            Dim ds As ContactDS = GetById(contact_id, Nothing, Nothing)
            If ds.Contact.Count > 0 Then
                row = ds.Contact(0)
            End If
        End If

        If Not row Is Nothing Then
            Dim strBankAccount As New StringBuilder()
            If Not row.bank_is_structured Then
                If Not row.Isbank_requisitesNull Then
                    strBankAccount.Append(row.bank_requisites)
                End If
            Else
                ' The personal account prefix appears only when it has non-blank text, for example
                ' "л/с 123 в " before the bank name.
                If Not row.Isbank_licschetNull AndAlso row.bank_licschet.Trim.Length > 0 Then
                    strBankAccount.Append("л/с " & row.bank_licschet & " в ")
                End If

                ' Банковская организация
                Dim rowBankAccount As ContactDS.ContactRow = Nothing
                If Not row.Isaccount_contact_idNull Then
                    ' The linked bank contact is read in the caller's transaction when one is
                    ' passed.
                    Dim dsBank = GetById(row.account_contact_id, tr, Nothing)

                    If dsBank.Contact.Rows.Count > 0 Then
                        rowBankAccount = dsBank.Contact(0)
                    End If
                End If
                ' The linked bank's lastname wins over the row's own bank_name.
                If Not rowBankAccount Is Nothing AndAlso Not rowBankAccount.IslastnameNull Then
                    strBankAccount.Append(rowBankAccount.lastname)
                ElseIf Not row.Isbank_nameNull AndAlso Not String.IsNullOrEmpty(row.bank_name) Then
                    strBankAccount.Append(row.bank_name)
                End If

                ' Филиал
                If Not row.Isbank_branch_nameNull AndAlso Not String.IsNullOrEmpty(row.bank_branch_name) Then
                    If Not row.Isbank_nameNull AndAlso Not String.IsNullOrEmpty(row.bank_name) Then
                        strBankAccount.Append(", " & row.bank_branch_name)
                    Else
                        strBankAccount.Append(row.bank_branch_name)
                    End If
                End If

                ' Город
                If Not rowBankAccount Is Nothing AndAlso Not rowBankAccount.IscityNull AndAlso Not String.IsNullOrEmpty(rowBankAccount.city) Then
                    strBankAccount.Append(", " & rowBankAccount.city)
                End If

                If Not row.Isbank_schetNull AndAlso Not String.IsNullOrEmpty(row.bank_schet) Then
                    strBankAccount.Append(", р/с " & row.bank_schet)
                End If

                If Not rowBankAccount Is Nothing AndAlso Not rowBankAccount.IsinnNull AndAlso Not String.IsNullOrEmpty(rowBankAccount.inn) Then
                    strBankAccount.Append(", ИНН " & rowBankAccount.inn)
                End If

                ' In the linked bank contact middlename holds the correspondent account and
                ' firstname the BIK; the row's bank_korrschet and bank_bik are used only when
                ' those are empty.
                If Not rowBankAccount Is Nothing AndAlso Not rowBankAccount.IsmiddlenameNull AndAlso Not String.IsNullOrEmpty(rowBankAccount.middlename) Then
                    strBankAccount.Append(", к/с " & rowBankAccount.middlename)
                ElseIf Not row.Isbank_korrschetNull AndAlso Not String.IsNullOrEmpty(row.bank_korrschet) Then
                    strBankAccount.Append(", к/с " & row.bank_korrschet)
                End If

                If Not rowBankAccount Is Nothing AndAlso Not rowBankAccount.IsfirstnameNull AndAlso Not String.IsNullOrEmpty(rowBankAccount.firstname) Then
                    strBankAccount.Append(", БИК " & rowBankAccount.firstname)
                ElseIf Not row.Isbank_bikNull AndAlso Not String.IsNullOrEmpty(row.bank_bik) Then
                    strBankAccount.Append(", БИК " & row.bank_bik)
                End If
            End If

            ' Example with a linked bank: "л/с 1 в Bank, City, р/с 2, ИНН 3, к/с 4, БИК 5".
            Return strBankAccount.ToString
        Else
            Return String.Empty
        End If
    End Function

    ''' <summary>
    ''' Builds a flat bank-detail string from the contact's own columns, each part followed by a
    ''' space, so the result ends with a trailing space; an unknown id gives an empty string.
    ''' </summary>
    Public Shared Function GetContactBankProps(ByVal contact_id As Guid) As String
        Dim ds As ContactDS = GetById(contact_id, Nothing, Nothing)
        If ds.Contact.Count > 0 Then
            Dim contact As ContactDS.ContactRow = ds.Contact(0)

            Dim strBankAccount As New StringBuilder()
            If Not contact.IsinnNull Then
                strBankAccount.Append("ИНН " & contact.inn & " ")
            End If

            If Not contact.IskppNull Then
                strBankAccount.Append("КПП " & contact.kpp & " ")
            End If

            If Not contact.Isbank_schetNull Then
                strBankAccount.Append("р/с " & contact.bank_schet & " ")
            End If

            ' Branch name takes the place of the bank name only when bank_name itself is not null;
            ' a null bank_name skips the "в …" part even if a branch is set.
            If Not contact.Isbank_nameNull Then
                If Not contact.Isbank_branch_nameNull AndAlso Not String.IsNullOrEmpty(contact.bank_branch_name) Then
                    strBankAccount.Append("в " & contact.bank_branch_name & " ")
                Else
                    strBankAccount.Append("в " & contact.bank_name & " ")
                End If
            End If

            If Not contact.Isbank_bikNull Then
                strBankAccount.Append("БИК " & contact.bank_bik & " ")
            End If

            If Not contact.Isbank_korrschetNull Then
                strBankAccount.Append("к/с " & contact.bank_korrschet & " ")
            End If

            Return strBankAccount.ToString
        Else
            Return String.Empty
        End If
    End Function

    ''' <summary>
    ''' Returns one field of the contact picked by a case-sensitive key; an unknown key or an
    ''' unknown contact gives an empty string.
    ''' </summary>
    Public Shared Function GetContactParam(ByVal contactID As Guid, Optional ByVal ParamType As String = "FULLADDRESS") As String
        Dim ds As ContactDS = GetById(contactID, Nothing, Nothing)

        If ds.Contact.Count = 0 Then
            Return String.Empty
        End If

        Dim result As String = String.Empty
        Dim row As ContactDS.ContactRow = ds.Contact(0)

        Select Case ParamType
            ' FULLADDRESS joins the first address set with ", " starting from the postal index;
            ' with a null index the result begins with ", ", as in ", Region, City".
            Case "FULLADDRESS"
                If Not row.Ispost_indexNull Then
                    result &= row.post_index
                End If
                If Not row.Isregion1Null Then
                    result &= ", " & row.region1
                End If
                If Not row.IscityNull Then
                    result &= ", " & row.city
                End If
                If Not row.Isa_addressNull Then
                    result &= ", " & row.a_address
                End If

            ' BIK and KS read firstname and middlename, the columns in which bank contacts hold
            ' these values.
            Case "BIK"
                If Not row.IsfirstnameNull Then
                    result = row.firstname
                End If

            Case "KS"
                If Not row.IsmiddlenameNull Then
                    result = row.middlename
                End If

            Case "INDEX"
                If Not row.Ispost_indexNull Then
                    result = row.post_index
                End If

            Case "REGION"
                If Not row.Isregion1Null Then
                    result = row.region1
                End If
            Case "CITY"
                If Not row.IscityNull Then
                    result = row.city
                End If
            Case "ADDRESS"
                If Not row.Isa_addressNull Then
                    result = row.a_address
                End If
            Case "PHONE"
                If Not row.IsphoneNull Then
                    result = row.phone
                End If
            Case "CELPHONE"
                If Not row.IscelphoneNull Then
                    result = row.celphone
                End If
            Case "FAX"
                If Not row.IsfaxNull Then
                    result = row.fax
                End If
            Case "INN"
                If Not row.IsinnNull Then
                    result = row.inn
                End If
            Case "KPP"
                If Not row.IskppNull Then
                    result = row.kpp
                End If
        End Select

        Return result
    End Function

#End Region

#Region "2.2 Модель. 4.1"

    ''' <param name="contactId"></param>
    ''' <param name="cantDeleteInfoModel"></param>
    ''' <returns>Result true если нельзя удалить</returns>
    Public Shared Function CantDelete(contactId As Guid, ByRef cantDeleteInfoModel As Model.CantDeleteInfoModel, Optional ByVal FindWorkers As Boolean = True) As Boolean
        ' Fills the caller's model with the places that still reference the contact and returns
        ' True when any were found. Each category takes at most 100 distinct names; FindWorkers
        ' False skips the worker lookup. A Nothing model throws before any query.
        Dim cantDeleteInfo = cantDeleteInfoModel
        If cantDeleteInfo Is Nothing Then Throw New Exception("Не может быть Nothing")

        ' Creditor locations are read once and kept as an array of key/value pairs, so the three
        ' filters below reuse the same data.
        Dim creditorLocations = CreditorRegistryBO.CreditorLocations(contactId, Nothing).ToArray()
        If creditorLocations.Any() Then
            If creditorLocations.Any(Function(t) t.Key = CreditorLocation.CurrentClaim) Then
                cantDeleteInfo.CurrentClaim.AddRange(creditorLocations.Where(Function(t) t.Key = CreditorLocation.CurrentClaim).Select(Function(t) t.Value).Distinct().Take(100))
            End If
            If creditorLocations.Any(Function(t) t.Key = CreditorLocation.LivingQuarters) Then
                cantDeleteInfo.LivingQuarters.AddRange(creditorLocations.Where(Function(t) t.Key = CreditorLocation.LivingQuarters).Select(Function(t) t.Value).Distinct().Take(100))
            End If
            If creditorLocations.Any(Function(t) t.Key = CreditorLocation.CreditorRegistry) Then
                cantDeleteInfo.CreditorRegistry.AddRange(creditorLocations.Where(Function(t) t.Key = CreditorLocation.CreditorRegistry).Select(Function(t) t.Value).Distinct().Take(100))
            End If
        End If

        ' Each reference source is a separate lookup in another BO class, keyed by the contact id.
        cantDeleteInfo.ControlPersons.AddRange(ControlPersonBO.GetProcedureNames(contactId).Distinct().Take(100))

        cantDeleteInfo.Declarants.AddRange(ManagerProcedureBO.ProcedureNamesByField(contactId, ManagerProcedureLinkTypes.Declarant).Distinct().Take(100))
        cantDeleteInfo.LawCourts.AddRange(ManagerProcedureBO.ProcedureNamesByField(contactId, ManagerProcedureLinkTypes.LawCourt).Distinct().Take(100))
        cantDeleteInfo.Newspapers.AddRange(ManagerProcedureBO.ProcedureNamesByField(contactId, ManagerProcedureLinkTypes.Newspaper).Distinct().Take(100))
        cantDeleteInfo.RegistryOwners.AddRange(ManagerProcedureBO.ProcedureNamesByField(contactId, ManagerProcedureLinkTypes.RegistryOwner).Distinct().Take(100))
        cantDeleteInfo.RosReestr.AddRange(ManagerProcedureBO.ProcedureNamesByField(contactId, ManagerProcedureLinkTypes.Rosreestr).Distinct().Take(100))

        ' Account references combine procedure names and debtor names before removing duplicates.
        cantDeleteInfo.DeptorAccount.AddRange(DeptorAccountBO.GetProcedureNames(contactId).Concat(DeptorBO.GetNamesByAccountId(contactId)).Distinct().Take(100))
        cantDeleteInfo.Debitors.AddRange(DeptorDebtsBO.GetProcedureNames(contactId).Distinct.Take(100))
        ' Procedure links keep the debtor name of each DeptorContacts row; no Distinct is applied,
        ' only the cap of 100.
        cantDeleteInfo.ProcedureLinks.AddRange(DeptorContactsBO.GetByContactId(contactId).DeptorContacts.ToArray().Select(Function(t) t.d_name).Take(100))
        cantDeleteInfo.Mails.AddRange(Mail.MailInBO.GetProcedureNames(contactId).Concat(MailOutBO.GetProcedureNames(contactId)).Distinct().Take(100))
        If FindWorkers Then
            cantDeleteInfo.Workers.AddRange(WorkerBO.GetDeptorNames(contactId).Distinct().Take(100))
        End If
        cantDeleteInfo.Ifns.AddRange(DeptorBO.GetNamesByIfnsId(contactId).Distinct().Take(100))

        ' The return value is the model's own Any(), covering everything collected by this call
        ' and anything already in the model.
        Return cantDeleteInfo.Any()
    End Function

#End Region

#Region "Helping function"

    ''' <summary>
    ''' Non-person contacts and contacts without a type are named by lastname alone. Persons get
    ''' "Last First Middle", where a null or blank first or middle name is skipped: "Ivanov",
    ''' "Ivan", "" gives "Ivanov Ivan".
    ''' </summary>
    Public Shared Function GetFullName(ByVal row As ContactDS.ContactRow) As String
        If row.Istype_idNull OrElse row.type_id <> DBCommon.GetGuid(DBCommon.ContactType.Person) Then
            ' Если не указан тип или тип не ФИЗ ЛИЦО
            Return row.lastname
        Else
            ' The blank test uses the trimmed value, but a non-blank part is appended untrimmed.
            Dim firstname As String = If((row.IsfirstnameNull OrElse String.IsNullOrEmpty(row.firstname.Trim)), "", " " & row.firstname)
            Dim middlename As String = If((row.IsmiddlenameNull OrElse String.IsNullOrEmpty(row.middlename.Trim)), "", " " & row.middlename)
            Return row.lastname & firstname & middlename
        End If
    End Function

    ''' <summary>
    ''' Writes GetFullName into ContactFullName for every row and returns the same dataset. Rows
    ''' that Fill left Unchanged become Modified, so a later GetChanges(Modified) on this dataset
    ''' includes them.
    ''' </summary>
    Public Shared Function FillContactFullName(ByVal ds As ContactDS) As ContactDS
        For Each row As ContactDS.ContactRow In ds.Contact.Rows
            row.ContactFullName = GetFullName(row)
        Next

        Return ds
    End Function

    ''' <summary>
    ''' Matches rows of an already loaded set whose normalized full name equals the normalized
    ''' contactName, ignoring case, then reloads those contacts by id through GetAll.
    ''' </summary>
    Private Shared Function SelectRowByFullName(ByVal ds As ContactDS, ByVal contactName As String, Optional ByVal tr As IDbTransaction = Nothing) As ContactDS
        ' Выборка из уже загруженного набора

        contactName = GetNormalizeContactName(contactName)

        Dim ids As New List(Of Guid)
        For Each row As ContactDS.ContactRow In ds.Contact.Rows
            If GetNormalizeContactName(GetFullName(row)).ToLower = contactName.ToString.ToLower Then
                ids.Add(row.contact_id)
            End If
        Next

        ' The id list becomes an OR filter such as "contact_id='a' OR contact_id='b'"; the literal
        ' format comes from GetGuidStr.
        Dim filter As String = ""
        For i = 0 To ids.Count - 1
            filter &= String.Format("contact_id={0}", GetGuidStr(ids(i)))
            If i <> ids.Count - 1 Then filter &= " OR "
        Next
        ' With no matches the filter names Guid.Empty instead, so GetAll still gets a non-empty
        ' filter and does not fall back to loading every contact.
        If filter = "" Then
            filter = String.Format("contact_id={0}", GetGuidStr(Guid.Empty))
        End If

        Return GetAll(filter, tr)

    End Function

    ''' <summary>
    ''' Same as SelectRowByFullName but compares the normalized shortname column and reloads without
    ''' a transaction.
    ''' </summary>
    Private Shared Function SelectRowByShortName(ByVal ds As ContactDS, ByVal contactName As String) As ContactDS
        ' Выборка из уже загруженного набора

        contactName = GetNormalizeContactName(contactName)

        Dim ids As New List(Of Guid)
        For Each row As ContactDS.ContactRow In ds.Contact.Rows
            If GetNormalizeContactName(row.shortname).ToLower = contactName.ToLower Then
                ids.Add(row.contact_id)
            End If
        Next

        Dim filter As String = ""
        For i = 0 To ids.Count - 1
            filter &= String.Format("contact_id={0}", GetGuidStr(ids(i)))
            If i <> ids.Count - 1 Then filter &= " OR "
        Next

        If filter = "" Then
            filter = String.Format("contact_id={0}", GetGuidStr(Guid.Empty))
        End If

        Return GetAll(filter, Nothing)

    End Function

    ''' <summary>
    ''' Normalizes a name for comparison: trims it, removes the characters with codes 171 and 187
    ''' and the characters \ / &lt; &gt; ? " | : *, then replaces double spaces with single ones.
    ''' </summary>
    Public Shared Function GetNormalizeContactName(contactName As String) As String
        Dim sb As New Text.StringBuilder()
        sb.Append(contactName.Trim())

        sb.Replace(Chr(171), "")
        sb.Replace(Chr(187), "")
        sb.Replace("\", "")
        sb.Replace("/", "")
        sb.Replace("<", "")
        sb.Replace(">", "")
        sb.Replace("?", "")
        sb.Replace("""", "")
        sb.Replace("|", "")
        sb.Replace(":", "")
        sb.Replace("*", "")
        ' StringBuilder.Replace makes a single pass, so runs of spaces are only halved: three
        ' spaces become two and four become two.
        sb.Replace("  ", " ")

        Return sb.ToString
    End Function

#End Region


    ''' <summary>
    ''' Writes all pending changes of ds.Contact in one transaction, either the caller's tr or a
    ''' ReadCommitted one opened and committed here. Added rows go first, then Modified, then
    ''' Deleted.
    ''' </summary>
    Public Shared Sub UpdateAll(ds As ContactDS, Optional tr As IDbTransaction = Nothing)
        Dim dao As New ContactDAO(DB.g_Connection)
        Try

            If tr Is Nothing Then
                dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            Else
                dao.trans = tr
            End If
            ' All three adapter commands are bound because each kind of change may be sent.
            dao.oleDBDA.InsertCommand.Transaction = dao.trans
            dao.oleDBDA.UpdateCommand.Transaction = dao.trans
            dao.oleDBDA.DeleteCommand.Transaction = dao.trans
            Dim changes As DataTable

            ' Добавленные строки
            changes = ds.Contact.GetChanges(DataRowState.Added)
            ' Each batch is a separate GetChanges copy, so the rows in ds keep their states after
            ' the update.
            If Not changes Is Nothing Then
                dao.oleDBDA.Update(changes)
            End If

            ' Измененные строки
            changes = ds.Contact.GetChanges(DataRowState.Modified)
            If Not changes Is Nothing Then
                dao.oleDBDA.Update(changes)
            End If

            ' Удаленные строки
            changes = ds.Contact.GetChanges(DataRowState.Deleted)
            If Not changes Is Nothing Then
                dao.oleDBDA.Update(changes)
            End If

            If tr Is Nothing Then
                dao.trans.Commit()
            End If

        Catch ex As Exception
            ' Only a transaction opened here is rolled back; a caller's transaction is left for
            ' the caller to handle.
            If tr Is Nothing AndAlso Not dao.trans Is Nothing Then
                dao.trans.Rollback()
            End If
            Throw New BOException("Ошибка при обновлении таблицы контактов", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Fixed entity name "Contact" for this BO.
    ''' </summary>
    Public Shared ReadOnly Property Name() As String
        Get
            Return "Contact"
        End Get
    End Property

#Region "Банки предприятия"
    ''' <summary>
    ''' Loads the bank contacts bound to the given debtor through the DAO's account-contact query,
    ''' with ContactFullName filled.
    ''' </summary>
    Public Shared Function GetContactByAccountContactID(ByVal deptor_id As Guid) As ContactDS
        Try
            Dim dao As New ContactDAO(DB.g_Connection)
            Dim ds As New ContactDS
            dao.oleDBDA.SelectCommand = dao.selectBankByAccountContactID
            dao.oleDBDA.SelectCommand.AddWithValue("@deptor_id", DBCommon.DBValue(deptor_id))
            dao.oleDBDA.Fill(ds)
            Return FillContactFullName(ds)
        Catch ex As Exception
            Throw New BOException("Ошибка при получении названий банков предприятия", ex)
        End Try
    End Function

    ''' <summary>
    ''' Loads bank contacts for the debtor through the DAO's without-account query, with
    ''' ContactFullName filled.
    ''' </summary>
    Public Shared Function GetBankWithoutAccount(ByVal deptor_id As Guid) As ContactDS
        Try
            Dim dao As New ContactDAO(DB.g_Connection)
            Dim ds As New ContactDS
            dao.oleDBDA.SelectCommand = dao.selectBankWithoutAccountID
            dao.oleDBDA.SelectCommand.AddWithValue("@deptor_id", DBCommon.DBValue(deptor_id))
            dao.oleDBDA.Fill(ds)
            Return FillContactFullName(ds)
        Catch ex As Exception
            Throw New BOException("Ошибка при получении контрагента", ex)
        End Try
    End Function

#End Region

    ''' <summary>
    ''' Returns the contacts of the SelfControl type with the given INN as a table, not as the whole
    ''' dataset, and without filling ContactFullName.
    ''' </summary>
    Public Shared Function GetManagerSROByINN(ByVal inn As String) As ContactDS.ContactDataTable
        Try
            Dim dao As New ContactDAO(DB.g_Connection)
            dao.oleDBDA.SelectCommand = dao.selectManagerSROByINN
            dao.oleDBDA.SelectCommand.AddWithValue("@inn", DBCommon.DBValue(inn))
            dao.oleDBDA.SelectCommand.AddWithValue("@type_id", DBCommon.DBValue(DBCommon.GetGuid(DBCommon.ContactType.SelfControl)))
            Dim ds As New ContactDS
            dao.oleDBDA.Fill(ds)
            Return ds.Contact
        Catch ex As Exception
            Throw New BOException("Ошибка при получении СРО управляющего по ИНН", ex)
        End Try
    End Function

    ''' <summary>
    ''' An empty INN returns an empty dataset without opening a transaction; otherwise the select
    ''' runs in its own ReadCommitted transaction that is committed right after Fill.
    ''' </summary>
    Public Shared Function GetContactByInn(inn As String) As ContactDS

        Dim ds As ContactDS
        Dim dao As ContactDAO = Nothing

        Try
            dao = New ContactDAO(DB.g_Connection)

            ds = New ContactDS
            If Not String.IsNullOrEmpty(inn) Then
                dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
                dao.oleDBDA.SelectCommand = dao.selectContactByInn
                dao.oleDBDA.SelectCommand.Transaction = dao.trans
                dao.oleDBDA.SelectCommand.AddWithValue("@inn", DBCommon.DBValue(inn))
                dao.oleDBDA.Fill(ds)
                dao.trans.Commit()
            End If

            Return ds
        Catch ex As Exception
            dao.trans.Rollback()
            Throw New BOException("Ошибка при получении контрагента по ИНН", ex)
        End Try
    End Function

    ''' <summary>
    ''' The name parameter is added as "name" without the @ prefix, so it must match how the DAO
    ''' command declares it; the type is fixed to SelfControl.
    ''' </summary>
    Public Shared Function GetSROByName(ByVal name As String) As ContactDS.ContactDataTable
        Try
            Dim dao As New ContactDAO(DB.g_Connection)
            dao.oleDBDA.SelectCommand = dao.selectSROByName
            dao.oleDBDA.SelectCommand.AddWithValue("name", DBCommon.DBValue(name))
            dao.oleDBDA.SelectCommand.AddWithValue("@type_id", DBCommon.DBValue(DBCommon.GetGuid(DBCommon.ContactType.SelfControl)))
            Dim ds As New ContactDS
            dao.oleDBDA.Fill(ds)
            Return ds.Contact
        Catch ex As Exception
            Throw New BOException("Ошибка при получении СРО по названию", ex)
        End Try
    End Function

    ''' <summary>
    ''' Looks up Person contacts by passport series and number; both must be non-empty, otherwise an
    ''' empty dataset is returned with no query. The read runs in its own ReadCommitted transaction.
    ''' </summary>
    Public Shared Function GetContactByPassport(passportSeries As String, passportNumber As String) As ContactDS

        Dim ds As ContactDS
        Dim dao As ContactDAO = Nothing
        Try
            dao = New ContactDAO(DB.g_Connection)

            ds = New ContactDS
            If Not String.IsNullOrEmpty(passportSeries) AndAlso Not String.IsNullOrEmpty(passportNumber) Then
                dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
                dao.oleDBDA.SelectCommand = dao.selectByPassportCommand
                dao.oleDBDA.SelectCommand.Transaction = dao.trans
                dao.oleDBDA.SelectCommand.AddWithValue("@type_id", DBCommon.DBValue(DBCommon.GetGuid(DBCommon.ContactType.Person)))
                dao.oleDBDA.SelectCommand.AddWithValue("@passport_series", DBCommon.DBValue(passportSeries))
                dao.oleDBDA.SelectCommand.AddWithValue("@passport_number", DBCommon.DBValue(passportNumber))
                dao.oleDBDA.Fill(ds)
                dao.trans.Commit()
            End If

            Return ds
        Catch ex As Exception
            dao.trans.Rollback()
            Throw New BOException("Ошибка при получении контрагента по паспортным данным", ex)
        End Try
    End Function

    ''' <summary>
    ''' Formats a Guid as an SQL literal: single-quoted when the settings name PG as the connection
    ''' type, otherwise through Util.FormatGuid. The choice comes from settings, while the ExistsBy
    ''' methods check the live connection type.
    ''' </summary>
    Private Shared Function GetGuidStr(ByVal guidVal As Guid) As Object
        If AMA.Common.Settings.Instance.DBConnectionType = "PG" Then
            Return String.Format("'{0}'", guidVal.ToString())
        Else
            Return Util.FormatGuid(guidVal)
        End If
    End Function

End Class
End Namespace
