' Keeps each manager's packed, encrypted debtor list and its MD5 checksum in step with debtor
' edits, then writes the edited debtor rows and the recomputed manager rows in one transaction.
' There are two paths. The first reloads every debtor, every manager-debtor link and every manager
' on the shared global connection, then repacks all managers. The second opens its own
' connections, repacks only the managers linked to a modified debtor, and retries the write on
' certain database errors. Both log the incoming debtors first and do nothing more unless the
' Deptor table has modified rows.
Imports System.Threading
Imports AMA.DBHelpers
Imports GALRIRIX.AMA.Data.BO

Namespace Controllers

    Public Class DebtorController
        ''' <summary>
        ''' Shared logger; only WriteInLogAboutChanges writes to it.
        ''' </summary>
        Private Shared ReadOnly _log As log4net.ILog = log4net.LogManager.GetLogger(GetType(DebtorController))
        ''' <summary>
        ''' Обновляет данные по должнику в БД. Обновляются только поля связанные с должником - Deptor.
        ''' </summary>
        ''' <param name="ds">Должник</param>
        ''' <remarks></remarks>
        Public Shared Sub UpdateDataForNotEnterprice(ds As DeptorDS)
            ' Logs every row of the Deptor table, not only modified ones, and does so before the
            ' change check, so a call with nothing modified is still logged.
            WriteInLogAboutChanges(ds)
            ' Обновить можно только Deptor
            Dim modifiedDebtors As DataTable = ds.Deptor.GetChanges(DataRowState.Modified)
            ' GetChanges returns Nothing when no row is modified; either Nothing or an empty
            ' result ends the call without touching the database.
            If modifiedDebtors IsNot Nothing AndAlso modifiedDebtors.Rows.Count <> 0 Then
                Dim allDebtorDS As DeptorDS = GetDebtors()
                ' Merge lays the caller's edited rows over the full table by their key, so packing
                ' below sees the new names; only the caller's ds is saved later.
                allDebtorDS.Merge(ds)
                Dim managerDeptorDS As ManagerDeptorDS = GetManagerDeptors()
                Dim managerDS As ManagerDS = ManagerBO.GetAll(Nothing)
                ' Rewrites deptor_info and deptor_check_sum on every manager row, so every manager
                ' becomes a candidate for the update.
                PrepareDataForNotEnterprice(managerDS, allDebtorDS, managerDeptorDS) ' Подготовить информацию для обновления
                ' Saves only the modified debtor rows of ds together with the modified manager
                ' rows.
                UpdateInDB(ds, managerDS) ' обновляем
            End If
        End Sub

        ''' <summary>
        ''' Gives the same stored result as UpdateDataForNotEnterprice for the affected managers,
        ''' but touches only managers linked to a modified debtor. For each such manager it reads
        ''' that manager's debtors from the database, lays the edited row over them and repacks the
        ''' list.
        ''' </summary>
        Public Shared Sub UpdateDataForNotEnterprice2(ds As DeptorDS)
            WriteInLogAboutChanges(ds)
            ' Обновить можно только Deptor
            Dim modifiedDebtors As DataTable = ds.Deptor.GetChanges(DataRowState.Modified)
            If modifiedDebtors IsNot Nothing AndAlso modifiedDebtors.Rows.Count <> 0 Then
                ' Ids of managers already repacked; if debtors D1 and D2 are both linked to
                ' manager M, M is read and packed once while D1 is processed, and skipped for D2.
                Dim updatedManagerIds As HashSet(Of Guid) = New HashSet(Of Guid)()
                Dim updatedManagerDS As ManagerDS = New ManagerDS
                ' This reading connection closes at End Using, before the write, which opens a
                ' connection of its own.
                Using connection As IDbConnection = DbConnectionUtils.GetConnectionByConfig
                    connection.Open()
                    For Each updatedDebtorRow As DeptorDS.DeptorRow In ds.Deptor.Where(Function(row) row.RowState = DataRowState.Modified)
                        Dim managerIds As Guid() = ManagerDeptorBO.GetManagersByDeptorId(updatedDebtorRow.deptor_id, connection)
                        For Each managerId As Guid In managerIds
                            If Not updatedManagerIds.Contains(managerId) Then
                                Dim allDeptorDS As DeptorDS = DeptorBO.GetByManagerId(managerId, True, connection, Nothing)
                                ' FindBydeptor_id returns the caller's edited row; merging it
                                ' replaces the database copy, so the packed list carries the new
                                ' name and full name.
                                allDeptorDS.Merge(New DataRow() {ds.Deptor.FindBydeptor_id(updatedDebtorRow.deptor_id)})
                                Dim managerDS As ManagerDS = ManagerBO.GetById(managerId, connection)
                                Dim managerRow As ManagerDS.ManagerRow = managerDS.Manager.FirstOrDefault()
                                ' A link to a manager with no Manager row is skipped, and that
                                ' manager is not marked as done.
                                If managerRow IsNot Nothing Then
                                    PrepareDataForNotEnterprice2(managerRow, allDeptorDS)
                                    ' Merge carries over the Modified state set by
                                    ' PrepareDataForNotEnterprice2, which UpdateInDB2 needs in
                                    ' order to pick the row up.
                                    updatedManagerDS.Merge(managerDS, True)
                                    updatedManagerIds.Add(managerId)
                                End If
                            End If
                        Next
                    Next
                End Using
                UpdateInDB2MultipleAttempts(ds, updatedManagerDS) ' обновляем
            End If
        End Sub

        ''' <summary>
        ''' Calls UpdateInDB2 until it succeeds. It retries only a BOException whose error the
        ''' DbErrorHelper checks recognise as a lost connection, a lock by another user, a
        ''' connection that should restart, or a data reader opened by another thread.
        ''' </summary>
        Private Shared Sub UpdateInDB2MultipleAttempts(ds As DeptorDS, updatedManagerDS As ManagerDS)
            Dim attemptsLimit As Integer = 3
            ' Worked through: attempts 0, 1 and 2 may retry; on attempt 3 isLastAttempt is True
            ' and the error is rethrown, so there are at most four calls and three 2000 ms waits,
            ' and the loop bound of 4 is never reached.
            For currentAttemptNumber As Integer = 0 To attemptsLimit + 1
                Try
                    UpdateInDB2(ds, updatedManagerDS) ' обновляем

                    ' Выход из цикла если UpdateInDB2 выполнился без ошибок.
                    Exit For
                Catch ex As BOException
                    Dim isLastAttempt As Boolean = currentAttemptNumber >= attemptsLimit
                    Dim notHandled As Boolean = True
                    ' A BOException with no inner exception keeps notHandled True and is rethrown
                    ' at once.
                    If ex.InnerException IsNot Nothing Then
                        Dim ie As Exception = ex.InnerException
                        ' OleDb errors are checked on the inner exception; for any other provider,
                        ' the checks are given the BOException itself.
                        If TypeOf ie Is OleDb.OleDbException Then
                            Dim OleDbInternetConnectionLost As Boolean = DbErrorHelper.IsOleDbInternetConnectionLost(ie)
                            Dim OleDbBlockedByAnotherUser As Boolean = DbErrorHelper.IsOleDbBlockedByAnotherUser(ie)
                            notHandled = Not OleDbInternetConnectionLost AndAlso Not OleDbBlockedByAnotherUser
                        Else
                            ' предполагается, что ошибка была из-за потери соединения с БД при выполнении запроса
                            Dim connectionShouldRestart As Boolean = DbErrorHelper.IsPGConnectionShouldRestart(ex)
                            Dim pGDataReaderOpenedByAnotherThread As Boolean = DbErrorHelper.IsPGDataReaderOpenedByAnotherThread(ex)
                            notHandled = Not connectionShouldRestart AndAlso Not pGDataReaderOpenedByAnotherThread
                        End If
                    End If
                    ' Throw without an argument rethrows the caught BOException with its stack
                    ' trace intact.
                    If isLastAttempt OrElse notHandled Then Throw
                    ' Fixed pause before the next attempt; the whole transaction in UpdateInDB2 is
                    ' repeated, because its failure rolled everything back.
                    Thread.Sleep(2000)
                End Try
            Next
        End Sub

        ''' <summary>
        ''' Stores the packed list and its checksum on the given manager row, which marks the row
        ''' modified; every row in debtorDS is packed, so it must hold only that manager's debtors.
        ''' </summary>
        Public Shared Sub PrepareDataForNotEnterprice2(managerRow As ManagerDS.ManagerRow, debtorDS As DeptorDS)
            Dim md5 As String = String.Empty
            Dim deptorList As String = PackDeptorList2(managerRow, debtorDS, md5)
            managerRow.deptor_check_sum = md5
            managerRow.deptor_info = deptorList
        End Sub

        ''' <summary>
        ''' Создание упакованного списка должников и его мд5 сигнатуры
        ''' </summary>
        ''' <param name="managerRow">Менеджер.</param>
        ''' <param name="debtorDS">Данные должников для упаковки.</param>
        ''' <param name="md5">Контейнер для вывода значения мд5 сигнатуры зашифрованного пакета.</param>
        ''' <returns>Зашифрованный пакет.</returns>
        ''' <remarks>С изменениями.</remarks>
        Public Shared Function PackDeptorList2(managerRow As ManagerDS.ManagerRow, debtorDS As DeptorDS, ByRef md5 As String) As String
            ' managerRow is not read here; each row of debtorDS.Deptor becomes one DeptorInfo made
            ' of name, full name and id.
            Dim lst As New DeptorList()
            lst.List = New ArrayList()
            For Each row As DeptorDS.DeptorRow In debtorDS.Deptor
                Dim item As New DeptorInfo(row.name, row.fullname, row.deptor_id)
                lst.List.Add(item)
            Next
            ' Sorting with GuidComparer makes the order depend on the comparer rather than on row
            ' order, so the same debtors give the same text and checksum.
            lst.List.Sort(New GuidComparer())
            Return GetEncryptDeveloperPackage(lst, md5)
        End Function

        ''' <summary>
        ''' Saves on the shared global connection DB.g_Connection inside a read-committed
        ''' transaction; any failure rolls back both updates and is rethrown as a BOException that
        ''' holds the original error.
        ''' </summary>
        Private Shared Sub UpdateInDB(debtorDS As DeptorDS, managerDS As ManagerDS)
            Dim mDeptorDAO As DAO.DeptorDAO
            Dim mManagerDAO As DAO.ManagerDAO
            Dim tr As IDbTransaction = Nothing
            Try
                tr = DB.g_Connection.BeginTransaction(IsolationLevel.ReadCommitted)
                mDeptorDAO = New DAO.DeptorDAO(DB.g_Connection)
                ' Each adapter's UpdateCommand is enlisted in the transaction so that its update
                ' commits or rolls back together with the other one.
                mDeptorDAO.oleDBDA.UpdateCommand.Transaction = tr
                mDeptorDAO.oleDBDA.Update(debtorDS.GetChanges(DataRowState.Modified))

                mManagerDAO = New DAO.ManagerDAO(DB.g_Connection)
                mManagerDAO.oleDBDA.UpdateCommand.Transaction = tr
                ' Only Modified rows are sent, so added or deleted rows in either dataset are not
                ' saved here.
                mManagerDAO.oleDBDA.Update(managerDS.GetChanges(DataRowState.Modified))
                tr.Commit()
            Catch ex As Exception
                If Not tr Is Nothing Then
                    tr.Rollback()
                End If
                Throw New BOException("Ошибка при обновлении предприятия", ex)
            End Try
        End Sub
        ''' <summary>
        ''' Same steps as UpdateInDB, but on a new connection taken from configuration, opened and
        ''' disposed here, so each retry starts with a fresh connection.
        ''' </summary>
        Private Shared Sub UpdateInDB2(debtorDS As DeptorDS, managerDS As ManagerDS)
            Using connection As IDbConnection = DbConnectionUtils.GetConnectionByConfig
                Dim transaction As IDbTransaction = Nothing
                Try
                    connection.Open()
                    transaction = connection.BeginTransaction(IsolationLevel.ReadCommitted)

                    ' GetChanges returns Nothing when no row is modified, and then that adapter
                    ' update is skipped; if both are skipped, the empty transaction is still
                    ' committed.
                    If debtorDS.GetChanges(DataRowState.Modified) IsNot Nothing Then
                        Dim mDeptorDAO As DAO.DeptorDAO = New DAO.DeptorDAO(connection)
                        mDeptorDAO.oleDBDA.UpdateCommand.Transaction = transaction
                        mDeptorDAO.oleDBDA.Update(debtorDS.GetChanges(DataRowState.Modified))
                    End If

                    If managerDS.GetChanges(DataRowState.Modified) IsNot Nothing Then
                        Dim mManagerDAO As DAO.ManagerDAO = New DAO.ManagerDAO(connection)
                        mManagerDAO.oleDBDA.UpdateCommand.Transaction = transaction
                        mManagerDAO.oleDBDA.Update(managerDS.GetChanges(DataRowState.Modified))
                    End If

                    transaction.Commit()
                Catch ex As Exception
                    If transaction IsNot Nothing Then
                        transaction.Rollback()
                    End If
                    ' UpdateInDB2MultipleAttempts inspects this wrapper and its InnerException to
                    ' decide whether to retry.
                    Throw New BOException("Ошибка при обновлении предприятия", ex)
                End Try
            End Using
        End Sub

        ''' <summary>
        ''' Вносит в ManagerDS сжатый список должников
        ''' </summary>
        ''' <param name="managerDS"></param>
        ''' <param name="allDebtorDS"></param>
        ''' <param name="managerDeptorDS">Таблица связки менеджер-должник</param>
        ''' <remarks></remarks>
        Public Shared Sub PrepareDataForNotEnterprice(managerDS As ManagerDS, allDebtorDS As DeptorDS, managerDeptorDS As ManagerDeptorDS)
            ' For each manager, takes the debtor ids linked to it in the link table and packs
            ' those debtors from allDebtorDS; a manager with no links gets a packed empty list.
            For Each managerRow As ManagerDS.ManagerRow In managerDS.Manager
                Dim md5 As String = String.Empty
                ' должники по конкретному менеджеру
                Dim debtorIdsByManager As IEnumerable(Of Guid) = (From x As ManagerDeptorDS.ManagerDeptorRow In managerDeptorDS.ManagerDeptor() Where x.manager_id = managerRow.manager_id Select x.deptor_id).ToArray()
                Dim deptorList As String = PackDeptorList(md5, allDebtorDS, debtorIdsByManager)
                managerRow.deptor_check_sum = md5
                managerRow.deptor_info = deptorList
            Next
        End Sub
        ''' <summary>
        ''' Перевод в строку
        ''' </summary>
        ''' <param name="allDebtorDS">Все должники</param>
        ''' <param name="debtorIdsByManager">Должник по конретному менеджеру</param>
        ''' <param name="md5"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Shared Function PackDeptorList(ByRef md5 As String, allDebtorDS As DeptorDS, debtorIdsByManager As IEnumerable(Of Guid)) As String
            Dim lst As New DeptorList()
            lst.List = New ArrayList()
            ' Linked ids with no matching debtor row are ignored; only debtors present in
            ' allDebtorDS end up in the list.
            For Each row As DeptorDS.DeptorRow In allDebtorDS.Deptor.Where(Function(x) debtorIdsByManager.Contains(x.deptor_id))
                Dim item As New DeptorInfo(row.name, row.fullname, row.deptor_id)
                lst.List.Add(item)
            Next
            ' Uses the same sort as PackDeptorList2, so both update paths produce identical text
            ' and checksum for the same set of debtors.
            lst.List.Sort(New GuidComparer())
            Return GetEncryptDeveloperPackage(lst, md5)
        End Function

        ''' <summary>
        ''' Serializes the list to XML, stores in md5 the hash of the UTF-8 bytes of that XML, and
        ''' returns the encrypted XML; the checksum covers the plain XML, not the encrypted result.
        ''' </summary>
        Private Shared Function GetEncryptDeveloperPackage(meta As DeptorList, ByRef md5 As String) As String
            Dim xml As String = GALRIRIX.AMA.Common.Util.Object2String(meta, GetType(DeptorList))
            ' The checksum depends on the exact text, so before hashing, the two namespace
            ' declarations on the root element are put in a fixed order, xsd first.
            xml = xml.Replace("<DeptorList xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema"">", "<DeptorList xmlns:xsd=""http://www.w3.org/2001/XMLSchema"" xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"">")
            md5 = GALRIRIX.AMA.Common.Util.MD5SUM(System.Text.Encoding.UTF8.GetBytes(xml.ToCharArray()))
            Return DeveloperSink.EncryptDeveloperPackage(xml)
        End Function

        ''' <summary>
        ''' Writes one info line per Deptor row with name, INN, OGRN and SNILS, using an empty
        ''' string for any null column.
        ''' </summary>
        Public Shared Sub WriteInLogAboutChanges(debtorDS As DeptorDS)
            For Each debtorRow As DeptorDS.DeptorRow In debtorDS.Deptor
                Dim name As String = If(debtorRow.IsnameNull, String.Empty, debtorRow.name)
                Dim inn As String = If(debtorRow.IsinnNull, String.Empty, debtorRow.inn)
                Dim ogrn As String = If(debtorRow.IsogrnNull, String.Empty, debtorRow.ogrn)
                Dim snils As String = If(debtorRow.IssnilsNull, String.Empty, debtorRow.snils)
                _log.InfoFormat("Обновление данных о должнике. Наименование: {0}, ИНН: {1}, ОГРН: {2}, СНИЛС: {3}", name, inn, ogrn, snils)
            Next
        End Sub

        ''' <summary>
        ''' Reads the whole Deptor table on DB.g_Connection; any error becomes a BOException.
        ''' </summary>
        Private Shared Function GetDebtors() As DeptorDS
            Dim mDeptorDAO As New DAO.DeptorDAO(DB.g_Connection)
            Try
                Dim ds As DeptorDS = New DeptorDS
                Dim cmd As String = "SELECT * FROM Deptor"
                mDeptorDAO.oleDBDA.SelectCommand = mDeptorDAO.CreateDbCommand(cmd)
                mDeptorDAO.oleDBDA.Fill(ds)
                Return ds
            Catch ex As Exception
                Throw New BOException("Ошибка при получении списка предприятий", ex)
            End Try
        End Function

        ''' <summary>
        ''' Reads every manager-debtor link on DB.g_Connection; any error becomes a BOException.
        ''' </summary>
        Private Shared Function GetManagerDeptors() As ManagerDeptorDS
            Dim mManagerDeptorDAO As New DAO.ManagerDeptorDAO(DB.g_Connection)
            Try
                Dim ds As ManagerDeptorDS = New ManagerDeptorDS
                Dim cmd As String = "SELECT * FROM ManagerDeptor"
                mManagerDeptorDAO.oleDBDA.SelectCommand = mManagerDeptorDAO.CreateDbCommand(cmd)
                mManagerDeptorDAO.oleDBDA.Fill(ds)
                Return ds
            Catch ex As Exception
                Throw New BOException("Ошибка при получении списка предприятий", ex)
            End Try
        End Function
    End Class
End Namespace
