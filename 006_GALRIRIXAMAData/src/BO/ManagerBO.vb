' Reads and maintains the arbitration manager's card. The GetById and GetAll overloads all go
' through Fill, which chooses the DAO command and connection. GetManagerName and GetManagerAddress
' turn a card into text; the name is declined through the name-declension library when a case
' other than nominative is asked. UpdateDeptorInfo stores the packed debtor list.
' CreateManagerRecord runs the card lookup or creation, the optional debtor seal and the user
' lookup or creation in one transaction, committing only after all of them succeed.
Imports GALRIRIX.AMA.Common
Imports GALRIRIX.AMA.Domain.Declension

Namespace BO

    ''' <summary>The arbitration manager's card (Manager).</summary>
    Public Class ManagerBO

        Private Shared Function Fill(ByVal conn As IDbConnection, ByVal tr As IDbTransaction, ByVal pick As Func(Of DAO.ManagerDAO, IDbCommand),
                                     ByVal managerId As Guid?) As ManagerDS
            Try
                Dim dao As New DAO.ManagerDAO(If(conn, If(tr IsNot Nothing, tr.Connection, DB.g_Connection)))
                Dim ds As New ManagerDS
                dao.oleDBDA.SelectCommand = pick(dao)
                dao.oleDBDA.SelectCommand.Transaction = tr
                If managerId.HasValue Then dao.oleDBDA.SelectCommand.AddWithValue("@manager_id", DBCommon.DBValue(managerId.Value))
                dao.oleDBDA.Fill(ds)
                Return ds
            Catch ex As Exception
                Throw New BOException("Ошибка при получении данных управляющего", ex)
            End Try
        End Function

        Public Shared Function GetById(ByVal managerId As Guid) As ManagerDS
            Return Fill(Nothing, Nothing, Function(d) d.SelectCommand, managerId)
        End Function

        Public Shared Function GetById(ByVal managerId As Guid, ByVal tr As IDbTransaction) As ManagerDS
            Return Fill(Nothing, tr, Function(d) d.SelectCommand, managerId)
        End Function

        Public Shared Function GetById(ByVal managerId As Guid, ByVal conn As IDbConnection) As ManagerDS
            Return Fill(conn, Nothing, Function(d) d.SelectCommand, managerId)
        End Function

        Public Shared Function GetAll(ByVal tr As IDbTransaction) As ManagerDS
            Return Fill(Nothing, tr, Function(d) d.SelectAllCommand, Nothing)
        End Function

        ''' <summary>
        ''' The manager's name: full ("Lastname Firstname Middlename") or short ("Lastname F.M.",
        ''' or "F.M. Lastname" with initialsFirst), in the case asked (nominative when none).
        ''' </summary>
        Public Shared Function GetManagerName(ByVal managerId As Guid, Optional ByVal isShort As Boolean = False,
                                              Optional ByVal padezh As Padezh = Padezh.Undefined, Optional ByVal initialsFirst As Boolean = False,
                                              Optional ByVal tr As IDbTransaction = Nothing) As String
            ' Only the first row is used, read within tr when one is given.
            Dim row As ManagerDS.ManagerRow = GetById(managerId, tr).Manager(0)
            Dim fio As New DeclensionFIO With {.Lastname = row.lastname, .Firstname = row.firstname,
                                               .Middlename = If(row.IsmiddlenameNull, String.Empty, row.middlename)}
            ' Undefined and Nominative both keep the stored name. Any other case asks for the
            ' card's declension and keeps the stored name when GetCase gives Nothing.
            If padezh <> Padezh.Undefined AndAlso padezh <> Padezh.Nominative Then
                Dim declined = Global.AMA.NameDeclension.Core.DeclensionUtils.GetCase(ManagerDeclension.GetNameDeclension(row, If(tr IsNot Nothing, tr.Connection, DB.g_Connection)), padezh)
                If declined IsNot Nothing Then fio = declined
            End If
            ' Empty parts are skipped, so a missing middle name leaves no double space.
            If Not isShort Then Return String.Join(" ", {fio.Lastname, fio.Firstname, fio.Middlename}.Where(Function(s) Not String.IsNullOrEmpty(s)))
            ' Example: Lastname "Smith", Firstname "anna", Middlename "maria" give initials
            ' "A.M.", hence "Smith A.M.", or "A.M. Smith" with initialsFirst.
            Dim initials = String.Concat({fio.Firstname, fio.Middlename}.Where(Function(s) Not String.IsNullOrEmpty(s)).Select(Function(s) s.Trim().Substring(0, 1).ToUpper() & "."))
            ' Trim removes the space left over when there are no initials.
            Return If(initialsFirst, initials & " " & fio.Lastname, fio.Lastname & " " & initials).Trim()
        End Function

        ''' <summary>
        ''' The address letters go to, as the card sets it (default_post_address): 1 the second
        ''' address (h_*), 2 the correspondence address, otherwise the main address (a_*).
        ''' </summary>
        Public Shared Function GetManagerAddress(ByVal managerId As Guid, ByVal ds As ManagerDS) As String
            ' The set the caller passes is searched first; the card is loaded from the database
            ' only when it is not there.
            Dim row = ds.Manager.FirstOrDefault(Function(r) r.manager_id = managerId)
            If row Is Nothing Then row = GetById(managerId).Manager(0)
            ' A NULL choice counts as 0, the main address.
            Dim kind = If(row.Isdefault_post_addressNull, 0, row.default_post_address)
            ' Columns are read by name through IsNull, so NULLs become empty strings instead of
            ' raising the typed-row exception.
            Dim text = Function(name As String) If(row.IsNull(name), String.Empty, row(name).ToString())
            ' An empty correspondence address with choice 2 falls past the choice-1 test to the
            ' main address.
            If kind = 2 AndAlso text("c_address") <> String.Empty Then Return text("c_address")
            If kind = 1 Then Return StringUtils.Address(text("h_index"), text("h_region"), text("h_city"), text("h_address"))
            Return StringUtils.Address(text("a_index"), text("a_region"), text("a_city"), text("a_address"))
        End Function

        ''' <summary>The name of the manager's self-regulating organisation in the case.</summary>
        Public Shared Function GetSroNameToPadezh(ByVal sroName As String, ByVal padezh As Padezh) As String
            ' An empty or Nothing name returns an empty string without calling the case converter.
            If String.IsNullOrEmpty(sroName) Then Return String.Empty
            Return StringUtils.GetTextToPadezh(sroName, padezh)
        End Function

        ''' <summary>
        ''' Seals the manager's current debtor list (deptor_info, encrypted) and its checksum
        ''' (deptor_check_sum), against which the licence's debtor limit is checked.
        ''' </summary>
        Public Shared Sub UpdateDeptorInfo(ByVal managerId As Guid, ByVal tr As IDbTransaction)
            Try
                Dim md5 As String = Nothing
                ' PackDeptorList returns the packed list and sets md5 by reference; both go into
                ' the one UPDATE so they stay in step.
                Dim info = DeptorBO.PackDeptorList(managerId, md5, tr)
                ' With tr given, the command runs on its connection and joins the caller's
                ' transaction.
                Using cmd = If(tr IsNot Nothing, tr.Connection, DB.g_Connection).CreateCommand()
                    cmd.Transaction = tr
                    cmd.CommandText = "UPDATE Manager SET deptor_info = @deptor_info, deptor_check_sum = @deptor_check_sum WHERE manager_id = @manager_id"
                    cmd.AddParameterWithValue("@deptor_info", info, DbType.String)
                    cmd.AddParameterWithValue("@deptor_check_sum", md5, DbType.String)
                    cmd.AddParameterWithValue("@manager_id", managerId, DbType.Guid)
                    cmd.ExecuteNonQuery()
                End Using
            Catch ex As Exception
                Throw New BOException("Ошибка при обновлении списка должников управляющего", ex)
            End Try
        End Sub

        ''' <summary>True when another manager already uses this file-store folder name.</summary>
        Public Shared Function CheckFileStorage(ByVal folderName As String, ByVal managerId As Guid, ByVal tr As IDbTransaction) As Boolean
            Dim dao As New DAO.ManagerDAO(If(tr IsNot Nothing, tr.Connection, DB.g_Connection))
            ' A fresh command takes only the text of the DAO's command, so the DAO's own command
            ' collects no parameters.
            Using cmd = dao.conn.CreateCommand()
                cmd.Transaction = tr
                cmd.CommandText = dao.selectByFileStorage.CommandText
                cmd.AddParameterWithValue("@filestorage", folderName, DbType.String)
                cmd.AddParameterWithValue("@manager_id", managerId, DbType.Guid)
                ' The scalar result is converted to a count; anything above zero means the folder
                ' name is in use.
                Return Convert.ToInt32(cmd.ExecuteScalar()) > 0
            End Using
        End Function

        ''' <summary>
        ''' Makes sure the licensed manager has a card and a login: finds the card by EFRSB number or
        ''' creates it, then gives the manager's user (creating it with the first free login made
        ''' from the last name). With a debtor limit the card's debtor list is sealed at once.
        ''' </summary>
        Public Shared Function CreateManagerRecord(ByVal firstName As String, ByVal middleName As String, ByVal lastName As String,
                                                   ByVal efirRegNumber As String, ByVal hasDebtorLimit As Boolean) As UserDS.UserRow
            ' One transaction on the shared connection covers every read and write below; any
            ' failure rolls all of it back before the BOException.
            Dim tr = DB.g_Connection.BeginTransaction(IsolationLevel.ReadCommitted)
            Try
                Dim dao As New DAO.ManagerDAO(DB.g_Connection)
                Dim ds As New ManagerDS
                dao.oleDBDA.SelectCommand = dao.selectByEfrsbNumber
                dao.oleDBDA.SelectCommand.Transaction = tr
                dao.oleDBDA.SelectCommand.AddWithValue("@efir_regnum", DBCommon.DBValue(efirRegNumber))
                dao.oleDBDA.Fill(ds)
                Dim managerId As Guid
                ' An existing card keeps its stored names; the names passed in are used only for a
                ' new card.
                If ds.Manager.Count > 0 Then
                    managerId = ds.Manager(0).manager_id
                Else
                    Dim row = ds.Manager.NewManagerRow()
                    managerId = Guid.NewGuid()
                    row.manager_id = managerId
                    row.firstname = firstName
                    row.middlename = middleName
                    row.lastname = lastName
                    row.efir_regnum = efirRegNumber
                    ds.Manager.AddManagerRow(row)
                    ' Only the insert command joins tr, as the set holds just the new row.
                    dao.oleDBDA.InsertCommand.Transaction = tr
                    DbCommandExtension.Update(dao.oleDBDA, ds.Manager)
                End If
                ' The seal runs in the same transaction after the card exists, so a newly created
                ' card gets its debtor list too.
                If hasDebtorLimit Then UpdateDeptorInfo(managerId, tr)

                Dim userDao As New DAO.UserDAO(DB.g_Connection)
                Dim users As New UserDS
                userDao.oleDBDA.SelectCommand = userDao.SelectAllCommand
                userDao.oleDBDA.SelectCommand.Transaction = tr
                userDao.oleDBDA.Fill(users)
                ' The user is matched by manager_id; users without one are skipped.
                Dim user = users.User.Cast(Of UserDS.UserRow)().FirstOrDefault(Function(u) Not u.IsNull("manager_id") AndAlso CType(u("manager_id"), Guid) = managerId)
                If user Is Nothing Then
                    Dim login = lastName
                    Dim n = 1
                    ' The check runs against all loaded users in any letter case. Example: with
                    ' "smith" and "Smith2" taken, "Smith" collides, n becomes 2, "Smith2"
                    ' collides, n becomes 3, giving "Smith3".
                    While users.User.Cast(Of UserDS.UserRow)().Any(Function(u) String.Equals(u.login, login, StringComparison.OrdinalIgnoreCase))
                        n += 1
                        login = lastName & n.ToString()
                    End While
                    user = users.User.NewUserRow()
                    user.user_id = Guid.NewGuid()
                    user.login = login
                    ' The new user starts with an empty password and the manager access level.
                    user("password") = String.Empty
                    user("fullname") = StringUtils.FullName(firstName, middleName, lastName)
                    user("manager_id") = managerId
                    user.accesslevel = CShort(DBCommon.EnterpriseAccessLevels.Manager)
                    users.User.Rows.Add(user)
                    userDao.oleDBDA.InsertCommand.Transaction = tr
                    DbCommandExtension.Update(userDao.oleDBDA, users.User)
                End If
                ' Commit comes only after the card, the seal and the user are all written. The
                ' returned row is either the existing user or the one just added.
                tr.Commit()
                Return user
            Catch ex As Exception
                tr.Rollback()
                Throw New BOException("Ошибка при создании записи управляющего", ex)
            End Try
        End Function

    End Class

End Namespace
