' Business-object layer for debtor records, built on DeptorDAO data adapters and the shared
' DB.g_Connection. Reads fill typed DeptorDS datasets. Writes run in a transaction that the caller
' either passes in or that the method opens and closes itself. Failures are rethrown as
' BOException around the original error. When Common.g_IsProPlus is off, creating, updating or
' deleting a debtor also maintains manager-debtor links and refreshes per-manager debtor counts
' through ManagerBO.UpdateDeptorInfo. Other code packs a manager's debtor list into an encrypted
' XML package with an MD5 checksum, restores debtors from a CorrectionInfo, manages categories and
' builds a DebtorFullInfo for export.
Imports GALRIRIX.AMA.Data.DAO
Imports AMA.Common.Validators
Imports System.Text
Imports AMA.Common
Imports System.IO
Imports System.Web
Imports System.Web.Script.Serialization
Imports System.Web.UI.WebControls
Imports AMA.Domain
Imports AMA.Domain.Debtor
Imports GALRIRIX.AMA.Domain.Debtor
Imports GALRIRIX.AMA.Data.BO.Deptor
Imports AMA.NameDeclension.Core
Imports GALRIRIX.AMA.Domain.Declension
Imports Newtonsoft.Json
Imports AMA.Debtor.Main.DebtorFamily.Data
Imports AMA.Debtor.Main.DebtorFamily.Helpers
Imports GALRIRIX.AMA.Data.BO.Debtor.Tracking
Imports AMA.DBHelpers


Namespace BO
Public Class DeptorBO

    ''' <summary>
    ''' Named log4net logger that receives the info entries for creating, updating, restoring and
    ''' deleting debtors.
    ''' </summary>
    Protected Shared _log As log4net.ILog = log4net.LogManager.GetLogger("DeptorBO")
    ''' <summary>
    ''' Shared optimization log; GetById writes a warning entry to it before and after every fetch
    ''' by id.
    ''' </summary>
    Private Shared _opLog As log4net.ILog = Common.OptimizationLog.Log

#Region "DB Operations"

#Region "DeveloperSink"
    ''' <summary>
    ''' Builds the package for one manager: every debtor row, closed ones included, becomes a
    ''' DeptorInfo of name, full name and id. The list is sorted and then serialized and encrypted
    ''' by GetEncryptDeveloperPackage, which also fills md5 through the ByRef argument.
    ''' </summary>
    Public Shared Function PackDeptorList(ByVal managerId As Guid, ByRef md5 As String, Optional ByVal tr As IDbTransaction = Nothing) As String
        Dim meta As New DeptorList
        meta.List = New ArrayList
        ' True for IsShowClosed, so closed debtors are part of the package as well.
        Dim dsDeptor As DeptorDS = GetByManagerId(managerId, True, tr)
        For Each drDeptor As DeptorDS.DeptorRow In dsDeptor.Deptor
            Dim item As New DeptorInfo(drDeptor.name, drDeptor.fullname, drDeptor.deptor_id)
            meta.List.Add(item)
        Next
        ' Sorting with GuidComparer gives the list a fixed order before serialization, so the same
        ' set of debtors produces the same XML text and the same MD5.
        meta.List.Sort(New GuidComparer)
        Return GetEncryptDeveloperPackage(meta, md5)
    End Function
    ''' <summary>
    ''' Serializes the list to XML, normalizes the root element, takes an MD5 of the plain text and
    ''' returns the encrypted text. The checksum goes back through md5 and is taken before
    ''' encryption, so it describes the readable XML and not the returned string.
    ''' </summary>
    Public Shared Function GetEncryptDeveloperPackage(ByVal meta As DeptorList, ByRef md5 As String) As String
        Dim s As String = Common.Util.Object2String(meta, GetType(DeptorList))
        ' Rewrites the root element so the xsd namespace declaration comes before xsi. The MD5 is
        ' therefore computed over one fixed attribute order. If the serializer emits any other
        ' root text, nothing is replaced and the text is hashed as it is.
        s = s.Replace("<DeptorList xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema"">", "<DeptorList xmlns:xsd=""http://www.w3.org/2001/XMLSchema"" xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"">")
        ' The hash covers the UTF-8 bytes of the normalized XML string.
        md5 = Common.Util.MD5SUM(System.Text.Encoding.UTF8.GetBytes(s.ToCharArray))
        ' The return value is the encrypted package; the unencrypted XML is not returned.
        Return DeveloperSink.EncryptDeveloperPackage(s)
    End Function
#End Region
    Public Shared Function UnPackDeptorList(ByVal s As String) As DeptorList
        Return UnPackDeptorList(Of DeptorList)(s)
    End Function
    ''' <summary>
    ''' Reverse of the packing path. The text is decrypted with DeveloperSink.DeveloperKey and
    ''' deserialized as the requested type, and the result is cast to DeptorType. The non-generic
    ''' overload uses DeptorList as the type.
    ''' </summary>
    Public Shared Function UnPackDeptorList(Of DeptorType)(ByVal s As String) As DeptorType
        Return CType(Common.Util.String2Object(DeveloperSink.DecryptDeveloperPackage(s, DeveloperSink.DeveloperKey), GetType(DeptorType)), DeptorType)
    End Function

    ''' <summary>
    ''' Восстановление должников по результатам сверки оборотов
    ''' </summary>
    ''' <param name="manager_id"></param>
    ''' <param name="ci">Структура хранящая информацию о должниках</param>
    ''' <remarks></remarks>
    Public Shared Sub RestoreDeptors(ByVal manager_id As Guid, ByVal ci As CorrectionInfo)
        ' Applies a CorrectionInfo in one ReadCommitted transaction on the shared connection, in
        ' this order: cascade-delete the procedures of every debtor in ci.Added, delete those
        ' debtor rows, rename each debtor in ci.Changed, recreate each debtor in ci.Deleted under
        ' its original id, then refresh the manager's debtor counts. Procedures go first so that
        ' no procedure is left pointing at a removed debtor. Any error rolls the whole set back
        ' and is rethrown as BOException.
        Dim trans As IDbTransaction = Nothing
        Dim dao As GALRIRIX.AMA.Data.DAO.DeptorDAO
        Try
            _log.InfoFormat("Starting deptor list restoring...")
            trans = DB.g_Connection.BeginTransaction(IsolationLevel.ReadCommitted)
            dao = New GALRIRIX.AMA.Data.DAO.DeptorDAO(DB.g_Connection)
            ' Every DAO command used below is tied to this transaction; a command left without it
            ' would run outside the restore and would not be rolled back.
            dao.trans = trans
            'Удаление процедур
            For Each info As DeptorInfo In ci.Added
                ' Loads the debtor's manager-procedure links inside the transaction; CascadeDelete
                ' then removes each procedure by manager, procedure and debtor id.
                Dim managerproceduresdataset As ManagerProcedureDS = ManagerProcedureBO.GetByDeptorId(info.DeptorId, trans, Nothing)
                For Each drManagerProcedure As ManagerProcedureDS.ManagerProcedureRow In managerproceduresdataset.ManagerProcedure
                    _log.InfoFormat("Removing procedure {0} by cascade", GALRIRIX.AMA.Data.BO.ProcedureBO.GetProcedureName(drManagerProcedure.procedure_id, trans))
                    GALRIRIX.AMA.Data.BO.ManagerProcedureBO.CascadeDelete(drManagerProcedure.manager_id, drManagerProcedure.procedure_id, drManagerProcedure.deptor_id, trans)
                Next
            Next
            'Удаление
            For Each info As DeptorInfo In ci.Added
                _log.InfoFormat("Removing {0}", info.Name)
                ' One DeleteCommand serves the whole loop. Its parameters are cleared each pass so
                ' that exactly one @deptor_id, for the current debtor, is bound.
                dao.DeleteCommand.Transaction = dao.trans
                dao.DeleteCommand.Parameters.Clear()
                dao.DeleteCommand.AddWithValue("@deptor_id", DBCommon.DBValue(info.DeptorId))
                dao.DeleteCommand.ExecuteNonQuery()
            Next
            'Редактирование должника
            For Each info As DeptorInfo In ci.Changed
                _log.InfoFormat("Renaming {0}", info.Name)
                ' The row is read inside the transaction, changed in memory and written back
                ' through the adapter's UpdateCommand. Item(0) assumes the debtor still exists.
                Dim ds As DeptorDS = GALRIRIX.AMA.Data.BO.DeptorBO.GetById(info.DeptorId, trans)
                ds.Deptor.Item(0).fullname = info.FullName
                ds.Deptor.Item(0).name = info.Name
                dao.oleDBDA.UpdateCommand.Transaction = dao.trans
                dao.oleDBDA.Update(ds)
            Next
            For Each info As DeptorInfo In ci.Deleted
                _log.InfoFormat("Creating back {0}", info.Name)
                ' Recreation builds a fresh dataset per debtor so that CreateDeptor finds exactly
                ' this row as the only added one.
                Dim newDs As New DeptorDS
                Dim drDeptor As DeptorDS.DeptorRow = NewDeptorRow(newDs)
                newDs.Deptor.AddDeptorRow(drDeptor)
                ' NewDeptorRow gave the row a new Guid; it is overwritten so the restored debtor
                ' keeps the id it had before.
                drDeptor.deptor_id = info.DeptorId
                drDeptor.manager_id = manager_id
                drDeptor.fullname = info.FullName
                drDeptor.name = info.Name
                ' Only name, full name, id and manager come from the correction data. INN, KPP,
                ' manager type and director names get these fixed values.
                drDeptor.inn = "0000000000"
                drDeptor.kpp = "000000000"
                drDeptor.manager_type = 1
                drDeptor.manager_firstname = "Не указано"
                drDeptor.manager_lastname = "Не указано"
                ' The same DAO and transaction are passed down, so the insert and the manager-link
                ' check in CorrectManagerDeptor take part in this restore.
                Dim deptorId As Guid = CreateDeptor(newDs, trans, dao)
                CorrectManagerDeptor(newDs, deptorId, trans)
            Next
            ' Counts are refreshed once for the given manager after all deletions, renames and
            ' inserts, not after each step.
            ManagerBO.UpdateDeptorInfo(manager_id, trans)
            trans.Commit()
        Catch ex As Exception
            ' Undoes every step above, including procedure cascades that were already run.
            trans.Rollback()
            Throw New BOException("Ошибка при восстановлении списка предприятий", ex)
        End Try

    End Sub
    ''' <summary>
    ''' Создание нового  должника, при этом проверяется наличие должника в табл. deptor_managers и добавляется если его нет.
    ''' </summary>
    ''' <param name="ds"> Dataset должника к созданию</param>
    ''' <param name="tr">glFuncTrans</param>
    ''' <param name="dao">DAO который содержит правильные настройки InsertCommand (см. RestoreDeptors)</param>
    ''' <returns>Идентификатор созданного должника</returns>
    ''' <remarks>ВНИМАНИЕ! не проверяет было ли выполнено создание должника (не проверяет контекст трензакции)</remarks>
    Public Shared Function CreateDeptor(ByVal ds As DeptorDS, ByVal tr As IDbTransaction, ByVal dao As GALRIRIX.AMA.Data.DAO.DeptorDAO) As Guid
        ' GetChanges returns a copy that holds only the rows in Added state. With no added row it
        ' returns Nothing and the next line throws, so the caller must have added the row to ds
        ' first.
        Dim dtDeptor As DataTable = ds.Deptor.GetChanges(DataRowState.Added)

        ' Only this first added row is logged and its id returned, but the Update below inserts
        ' every row in the copy.
        Dim drDeptor As DeptorDS.DeptorRow = DirectCast(dtDeptor.Rows(0), DeptorDS.DeptorRow)
        ' Binds the caller's transaction to the DAO and its InsertCommand so the insert commits or
        ' rolls back with the caller's work.
        dao.trans = tr
        dao.oleDBDA.InsertCommand.Transaction = dao.trans
        ' Null columns are logged as empty strings instead of failing on the typed property
        ' getters.
        Dim name As String = String.Empty
        Dim inn As String = String.Empty
        Dim ogrn As String = String.Empty
        Dim snils As String = String.Empty

        If (Not drDeptor.IsnameNull()) Then
            name = drDeptor.name
        End If
        If (Not drDeptor.IsinnNull()) Then
            inn = drDeptor.inn
        End If
        If (Not drDeptor.IsogrnNull()) Then
            ogrn = drDeptor.ogrn
        End If
        If (Not drDeptor.IssnilsNull()) Then
            snils = drDeptor.snils
        End If

        ' The insert runs on the copy, so accepting changes there leaves the rows of ds in Added
        ' state. CorrectManagerDeptor depends on this when it calls GetChanges on the same dataset
        ' again.
        dao.oleDBDA.Update(dtDeptor)
        ' The id is taken from a new change set of ds, the same first added row that was inserted.
        Dim deptor_id As Guid = (CType(ds.Deptor.GetChanges(DataRowState.Added).Rows(0), DeptorDS.DeptorRow)).deptor_id

        _log.InfoFormat("Создание должника. Наименование: {0}, ИНН: {1}, ОГРН: {2}, СНИЛС: {3}", name, inn, ogrn, snils)

        Return deptor_id
    End Function



    ''' <summary>
    ''' Проверяет наличие должника в табл.  deptor_managers и вставляет, в лучае отсутствия
    ''' </summary>
    ''' <param name="ds">Дадасет данных должника</param>
    ''' <param name="DeptorId">Идентификатор должника</param>
    ''' <param name="tr">Transaction</param>
    ''' <remarks></remarks>
    Public Shared Sub CorrectManagerDeptor(ByVal ds As DeptorDS, ByVal DeptorId As Guid, ByVal tr As IDbTransaction)
        ' построчно проходим таблицу изменяймых данных:
        Dim dtAdded As DeptorDS.DeptorDataTable = ds.Deptor.GetChanges(DataRowState.Added)
        ' Works on a fresh change set of ds, so ds must still hold the row as Added; see
        ' CreateDeptor. The id set here changes only that copy. The whole change set is then
        ' passed to ManagerDeptorBO.Create, and only when no link exists yet for the row's
        ' manager_id and deptor_id, so repeated calls add no duplicate link.
        Dim dr As DeptorDS.DeptorRow = dtAdded(0)
        dr.deptor_id = DeptorId
        If Not ManagerDeptorBO.IsExist(dr.manager_id, dr.deptor_id, tr) Then
            ManagerDeptorBO.Create(tr, dtAdded)
        End If
    End Sub

    Public Shared Function NewDeptorRow(ByVal dsDeptor As DeptorDS) As DeptorDS.DeptorRow
        ' Creates a detached row with a new Guid id. The caller must still add it to the table, as
        ' RestoreDeptors does with AddDeptorRow, or GetChanges will not see it.
        Dim drDeptor As DeptorDS.DeptorRow = dsDeptor.Deptor.NewDeptorRow
        drDeptor.deptor_id = Guid.NewGuid
        Return drDeptor
    End Function

    ''' <summary>
    ''' Создание нового  должника, при этом проверяется наличие должника в табл. deptor_managers и добавляется если его нет.
    ''' </summary>
    ''' <param name="ds"> Dataset должника к созданию</param>
    ''' <param name="tr">текущая транзакция transaction</param>
    ''' <returns>Идентификатор созданного должника</returns>
    ''' <remarks></remarks>
    Public Shared Function Create(ByVal ds As DeptorDS, Optional ByVal tr As IDbTransaction = Nothing) As Guid
        ' Inserts a debtor. With no tr, the method owns a ReadCommitted transaction on the DAO's
        ' connection and commits or rolls it back itself. With tr, it only joins that transaction
        ' and the caller commits or rolls back. Outside ProPlus mode it also ensures the
        ' manager-debtor link and refreshes that manager's counts. Returns the id of the first
        ' added row.
        Dim dao As New GALRIRIX.AMA.Data.DAO.DeptorDAO(DB.g_Connection)
        Try
            If tr Is Nothing Then
                dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            Else
                dao.trans = tr
            End If
            Dim deptor_id As Guid = CreateDeptor(ds, dao.trans, dao)
            ' In ProPlus mode neither the manager link nor the count update is done here.
            If Not Common.g_IsProPlus Then
                CorrectManagerDeptor(ds, deptor_id, dao.trans)
                'Обновляем сведения о должниках в табл. managers (CCount, DCount, ActiveCount)
                ManagerBO.UpdateDeptorInfo(ds.Deptor(0).manager_id, dao.trans)
            End If
            ' A transaction passed in by the caller is never committed here; doing so would end
            ' the caller's unit of work early.
            If tr Is Nothing Then dao.trans.Commit()
            Return deptor_id
        Catch ex As Exception

            ' Rolls back only its own transaction. The null-conditional call covers a failure
            ' before BeginTransaction returned.
            If tr Is Nothing Then
                dao.trans?.Rollback()
            End If
            Throw New BOException("Ошибка при создании предприятия", ex)
        End Try
    End Function

    ''' <summary>
    ''' Chooses between the two update methods in Update by contract number. The result is always
    ''' False in ProPlus mode.
    ''' </summary>
    Public Shared Function NeedUseNewMethod(ByVal contractNumber As String) As Boolean
        If Common.g_IsProPlus Then
            Return False
        End If
        Dim cnval As Integer = 0
        ' NewDebtorUpdateMethod setting: 1 selects every contract, a value above 1 selects
        ' contracts whose numeric number is a multiple of it, and 0 or a negative value selects
        ' none.
        Dim factor As Integer = Global.AMA.Settings.CommonSettings.AMASettings.NewDebtorUpdateMethod

        ' Example with factor 3: "12" parses and 12 Mod 3 = 0, giving True; "13" gives False; "A1"
        ' fails TryParse and gives False. With factor 1 the number is not inspected at all.
        Return (factor = 1) OrElse
                (factor > 1 AndAlso Integer.TryParse(contractNumber, cnval) AndAlso
                 (contractNumber Mod factor = 0))
    End Function

    ''' <summary>
    ''' Обновление должника в АМС Про, т.е. сохраняет изменения в датасете в базе данных в транзакции, в АМС Про + 
    ''' рассылает уведомления в подчиненные АМС Про + Консолидирует данные в головном
    ''' </summary>
    ''' <param name="ds">Dataset изменений</param>
    ''' <remarks></remarks>
    Public Shared Sub Update(ByVal ds As DeptorDS, Optional ByVal useNewMethod As Boolean = False)
        ' Public entry for saving debtor changes. In ProPlus mode the changes go through the
        ' transactional overload in a transaction owned here. In other modes the work is handed to
        ' DebtorController under a lock on the shared connection. The lock stops two threads from
        ' issuing commands on that connection at once. In that branch tr stays Nothing, so the
        ' catch has nothing to roll back.
        Dim tr As IDbTransaction = Nothing
        Try

            If Common.g_IsProPlus Then
                tr = DB.g_Connection.BeginTransaction(IsolationLevel.ReadCommitted)
                Update(ds, tr)
                tr.Commit()
            Else
                SyncLock DB.g_Connection
                    ' useNewMethod is usually the result of NeedUseNewMethod and picks
                    ' UpdateDataForNotEnterprice2 instead of UpdateDataForNotEnterprice.
                    If useNewMethod Then
                        Controllers.DebtorController.UpdateDataForNotEnterprice2(ds)
                    Else
                        Controllers.DebtorController.UpdateDataForNotEnterprice(ds)
                    End If
                End SyncLock
            End If
        Catch ex As Exception
            If tr IsNot Nothing Then tr.Rollback()
            Throw New BOException("Ошибка при обновлении предприятия", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Writes all changes in ds through the adapter, with the UpdateCommand bound to tr. The caller
    ''' owns tr, which is neither committed nor rolled back here. After a successful write the
    ''' adapter has accepted the changes in ds.
    ''' </summary>
    Public Shared Sub Update(ByVal ds As DeptorDS, ByVal tr As IDbTransaction)
        Try
            Dim dao As New GALRIRIX.AMA.Data.DAO.DeptorDAO(DB.g_Connection)
            dao.oleDBDA.UpdateCommand.Transaction = tr
            ' The count of affected rows decides later whether manager counts need refreshing.
            Dim UpdateRowsCount As Int32 = dao.oleDBDA.Update(ds)

            ' Logs every row of the dataset, changed or not, once the write is done.
            For Each drDeptor As DeptorDS.DeptorRow In ds.Deptor
                Dim name As String = String.Empty
                Dim inn As String = String.Empty
                Dim ogrn As String = String.Empty
                Dim snils As String = String.Empty

                If (Not drDeptor.IsnameNull()) Then
                    name = drDeptor.name
                End If
                If (Not drDeptor.IsinnNull()) Then
                    inn = drDeptor.inn
                End If
                If (Not drDeptor.IsogrnNull()) Then
                    ogrn = drDeptor.ogrn
                End If
                If (Not drDeptor.IssnilsNull()) Then
                    snils = drDeptor.snils
                End If

                _log.InfoFormat("Обновление данных о должнике. Наименование: {0}, ИНН: {1}, ОГРН: {2}, СНИЛС: {3}", name, inn, ogrn, snils)
            Next


            ' Any change, outside ProPlus mode, refreshes the counts of every manager and not only
            ' the owners of the changed debtors. The cost therefore grows with the number of
            ' managers.
            If UpdateRowsCount > 0 AndAlso Not Common.g_IsProPlus Then
                Dim ManagersDS As ManagerDS = ManagerBO.GetAll(tr)
                'Обновляем сведения о должниках в табл. managers (CCount, DCount, ActiveCount)
                For Each drManager As ManagerDS.ManagerRow In ManagersDS.Manager
                    ManagerBO.UpdateDeptorInfo(drManager.manager_id, tr)
                Next
            End If
        Catch ex As Exception
            Throw New BOException("Ошибка при обновлении предприятия", ex)
        End Try
    End Sub
    ''' <summary>
    ''' Get all contacts which account of deptor
    ''' </summary>
    ''' <param name="contactId"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetNamesByAccountId(ByVal contactId As Guid) As IEnumerable(Of String)
        ' Returns the names of all debtors whose account_contact_id equals contactId, in reader
        ' order. The list is empty when none match.
        Dim sqlText As String = "SELECT name FROM Deptor WHERE account_contact_id=@contact_id"
        Try
            Using cmd As IDbCommand = DB.g_Connection.CreateCommand()
                cmd.CommandText = sqlText
                cmd.AddWithValue("@contact_id", contactId)

                ' The reader is read to the end and closed before returning, so the shared
                ' connection is free for the next command when the caller gets the list.
                Dim rdr As IDataReader = cmd.ExecuteReader()
                Dim res As New List(Of String)
                While rdr.Read()
                    Dim itmName As Object = rdr.Item("name")
                    res.Add(CType(itmName, String))
                End While
                rdr.Close()
                Return res
            End Using
        Catch ex As Exception
            Throw New BOException("Произошла ошибка при получении имён должников, в которых контрагент-кредитная организация отмечен как основной", ex)
        End Try
    End Function
    Public Shared Function GetNamesByIfnsId(ByVal contactId As Guid) As IEnumerable(Of String)
        ' Same pattern as GetNamesByAccountId, matched on ifns_id instead.
        Dim sqlText As String = "SELECT name FROM Deptor WHERE ifns_id=@contact_id"
        Try
            Using cmd As IDbCommand = DB.g_Connection.CreateCommand()
                cmd.CommandText = sqlText
                cmd.AddWithValue("@contact_id", contactId)

                Dim rdr As IDataReader = cmd.ExecuteReader()
                Dim res As New List(Of String)
                While rdr.Read()
                    Dim itmName As Object = rdr.Item("name")
                    res.Add(CType(itmName, String))
                End While
                rdr.Close()
                Return res
            End Using
        Catch ex As Exception
            Throw New BOException("Произошла ошибка при получении имён должников, в которых контрагент ИФНС", ex)
        End Try
    End Function

    ''' <summary>Предоставляет возможность отфильтровать Должников</summary>
    ''' <param name="IsShowClosed">Показывать закрытые предприятия</param>
    ''' <param name="Filter"></param>
    ''' <returns></returns>
    ''' <exception cref="BOException">Если произошла ошибка</exception>
    ''' <remarks></remarks>
    Public Shared Function GetAllByFilter(ByVal IsShowClosed As Boolean, ByVal Filter As String) As DeptorDS
        ' Filter text is appended to SelectAllCommand's SQL as it is, so it must be a valid
        ' continuation of that statement, such as a WHERE clause. Filtering out closed debtors is
        ' done afterwards in memory.
        Try
            Dim dao As New GALRIRIX.AMA.Data.DAO.DeptorDAO(DB.g_Connection)
            Dim ds As New DeptorDS
            dao.oleDBDA.SelectCommand = dao.SelectAllCommand
            dao.oleDBDA.SelectCommand.CommandText += Filter
            dao.oleDBDA.Fill(ds)

            If IsShowClosed Then
                Return ds
            Else
                Dim dsDeptors As New DeptorDS
                ' Closed rows are dropped by a DataTable expression, and the remaining rows are
                ' merged into a new dataset so the caller gets an independent DeptorDS.
                dsDeptors.Merge(ds.Deptor.Select("closed=false"))
                Return dsDeptors
            End If
        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка предприятий", ex)
        End Try
    End Function

    ''' <summary>
    ''' Loads all debtors on the given connection, or the shared one when none is given, with the
    ''' same in-memory filter on closed rows.
    ''' </summary>
    Public Shared Function GetAll(ByVal IsShowClosed As Boolean, Optional ByVal conn As IDbConnection = Nothing) As DeptorDS
        If conn Is Nothing Then
            conn = DB.g_Connection
        End If
        Try
            Dim dao As New GALRIRIX.AMA.Data.DAO.DeptorDAO(conn)
            Dim ds As New DeptorDS
            dao.oleDBDA.SelectCommand = dao.SelectAllCommand
            dao.oleDBDA.Fill(ds)

            If IsShowClosed Then
                Return ds
            Else
                Dim dsDeptors As New DeptorDS
                dsDeptors.Merge(ds.Deptor.Select("closed=false"))
                Return dsDeptors
            End If
        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка предприятий", ex)
        End Try
    End Function


    Public Shared Function GetOpened() As DeptorDS
        Try
            Dim dao As New GALRIRIX.AMA.Data.DAO.DeptorDAO(DB.g_Connection)
            Dim ds As New DeptorDS
            ' Uses the DAO's query for debtors with open procedures; there is no filter on closed
            ' rows here.
            dao.oleDBDA.SelectCommand = dao.selectForOpenedProcedures
            dao.oleDBDA.Fill(ds)

            Return ds
        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка предприятий открытых процедур", ex)

        End Try
    End Function

    Public Shared Function GetByManagerId(ByVal ManagerID As Guid, ByVal IsShowClosed As Boolean) As DeptorDS
        ' Overloads fall back to the shared connection and no transaction.
        Return GetByManagerId(ManagerID, IsShowClosed, DB.g_Connection, Nothing)
    End Function

    Public Shared Function GetByManagerId(ByVal ManagerID As Guid, ByVal IsShowClosed As Boolean, ByVal tr As IDbTransaction) As DeptorDS
        Return GetByManagerId(ManagerID, IsShowClosed, DB.g_Connection, tr)
    End Function

    Public Shared Function GetByManagerId(ByVal ManagerID As Guid, ByVal IsShowClosed As Boolean, ByVal conn As IDbConnection, ByVal tr As IDbTransaction) As DeptorDS

        If conn Is Nothing Then
            conn = DB.g_Connection
        End If

        Dim dao As New GALRIRIX.AMA.Data.DAO.DeptorDAO(conn)
        Try
            Dim ds As New DeptorDS
            dao.oleDBDA.SelectCommand = dao.selectByManagerIDCommand
            ' The transaction is set on both the DAO and the select command. A command on a
            ' connection with a pending transaction normally has to be enlisted in it to run.
            If tr IsNot Nothing Then
                dao.trans = tr
                dao.oleDBDA.SelectCommand.Transaction = tr
            End If

            ' The manager id is the only query parameter. The closed filter is applied in memory
            ' afterwards.
            dao.oleDBDA.SelectCommand.AddWithValue("@manager_id", DBCommon.DBValue(ManagerID))
            dao.oleDBDA.Fill(ds)

            If IsShowClosed Then
                Return ds
            Else
                Dim dsDeptors As New DeptorDS
                dsDeptors.Merge(ds.Deptor.Select("closed=false"))

                Return dsDeptors
            End If
        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка предприятий", ex)
        End Try
    End Function

    Public Shared Function GetById(ByVal DeptorID As Guid) As DeptorDS
        Return GetById(DeptorID, Nothing, Nothing)
    End Function

    Public Shared Function GetById(ByVal DeptorID As Guid, ByVal conn As IDbConnection) As DeptorDS
        Return GetById(DeptorID, conn, Nothing)
    End Function


    Public Shared Function GetById(ByVal DeptorID As Guid, ByVal tr As IDbTransaction) As DeptorDS
        Return GetById(DeptorID, Nothing, tr)
    End Function

    ''' <summary>
    ''' Central fetch by id; the other overloads pass Nothing for conn or tr. An unknown id returns
    ''' an empty dataset, not an error, so callers must check Deptor.Count before reading row 0.
    ''' </summary>
    Public Shared Function GetById(ByVal DeptorID As Guid, ByVal conn As IDbConnection, ByVal tr As IDbTransaction) As DeptorDS
        If conn Is Nothing Then
            conn = DB.g_Connection
        End If
        _opLog.WarnFormat("{0} GetById", GetType(DeptorBO).Name)

        Try
            Dim dao As New GALRIRIX.AMA.Data.DAO.DeptorDAO(conn)
            dao.oleDBDA.SelectCommand = dao.SelectCommand
            If tr IsNot Nothing Then
                ' Enlists the select in the caller's transaction, which lets reads in
                ' RestoreDeptors and IsBuilder see rows written earlier in that transaction.
                dao.oleDBDA.SelectCommand.Transaction = tr
            End If
            dao.oleDBDA.SelectCommand.AddWithValue("@deptor_id", DBCommon.DBValue(DeptorID))

            Dim ds As New DeptorDS
            dao.oleDBDA.Fill(ds)

            _opLog.WarnFormat("{0} Завершили {0}.GetById", GetType(DeptorBO).Name)

            Return ds
        Catch ex As Exception
            Throw New BOException("Ошибка при получении предприятия", ex)
        End Try
    End Function

    Public Shared Function GetListButProcedureByCategory(ByVal managerID As Guid, ByVal procedureID As Guid, ByVal category As String) As DeptorDS
        Try
            ' Looks up the procedure and uses its parent as the root when it has one. For example,
            ' a procedure with parent_id P queries against P, and one without a parent queries
            ' against its own id. The query then finds debtors relative to that root procedure and
            ' the given category.
            Dim dr = ProcedureBO.GetById(procedureID, Nothing, Nothing).Procedure(0)
            Dim parent_id As Guid = dr.procedure_id 'в процедуре банкротство указали должника юл (root)

            ' Для процедур банкротство, несостоятельность указываются только должники юридические лица. 
            '          Для процедур банкротство, несостоятельность проверка, что кредитор может быть только одной из процедур
            '          пл/Вед дела ЮЛ/мировое соглашение не проводится.
            If Not dr.Isparent_idNull Then parent_id = dr.parent_id

            Dim dao As New GALRIRIX.AMA.Data.DAO.DeptorDAO(DB.g_Connection)
            Dim ds As New DeptorDS
            dao.oleDBDA.SelectCommand = dao.selectButProcedureByCategoryCommand
            ' Outside ProPlus mode the command also takes @manager_id. Parameters are bound in the
            ' order manager, procedure, category, and the first is skipped in ProPlus mode.
            If Not Common.g_IsProPlus Then dao.oleDBDA.SelectCommand.AddWithValue("@manager_id", DBCommon.DBValue(managerID))
            dao.oleDBDA.SelectCommand.AddWithValue("@procedure_id", DBCommon.DBValue(parent_id))
            dao.oleDBDA.SelectCommand.AddWithValue("@category", DBCommon.DBValue(category))
            dao.oleDBDA.Fill(ds)

            Return ds
        Catch ex As Exception
            Throw New BOException("Ошибка при получении предприятия", ex)
        End Try
    End Function


    Public Shared Function GetListButProcedureByNotIncludingСategory(ByVal ManagerID As Guid, ByVal ProcedureID As Guid, ByVal category As String) As DeptorDS
        Try
            ' Resolves the root procedure the same way as GetListButProcedureByCategory, then uses
            ' the DAO query that excludes the given category.
            Dim dr = ProcedureBO.GetById(ProcedureID, Nothing, Nothing).Procedure(0)
            Dim root_procedure_id As Guid = dr.procedure_id 'в процедуре банкротство указали должника юл (root)

            ' Для процедур банкротство, несостоятельность указываются только должники юридические лица
            '           Для процедур банкротство, несостоятельность проверка, что кредитор может быть только одной из процедур
            '           пл/Вед дела ЮЛ/мировое соглашение не проводится.
            If Not dr.Isparent_idNull Then root_procedure_id = dr.parent_id

            Dim dao As New GALRIRIX.AMA.Data.DAO.DeptorDAO(DB.g_Connection)
            Dim ds As New DeptorDS
            dao.oleDBDA.SelectCommand = dao.selectButProcedureNotIncludeCategoryCommand
            If Not Common.g_IsProPlus Then dao.oleDBDA.SelectCommand.AddWithValue("@manager_id", DBCommon.DBValue(ManagerID))
            dao.oleDBDA.SelectCommand.AddWithValue("@procedure_id", DBCommon.DBValue(root_procedure_id))
            dao.oleDBDA.SelectCommand.AddWithValue("@category", DBCommon.DBValue(category))
            dao.oleDBDA.Fill(ds)

            Return ds
        Catch ex As Exception
            Throw New BOException("Ошибка при получении предприятия", ex)
        End Try
    End Function
    Public Shared Sub Delete(ByVal DeptorID As Guid)
        Dim dao As GALRIRIX.AMA.Data.DAO.DeptorDAO = Nothing
        Try
            ' The name is read before the row is deleted so it can still be logged after the
            ' commit.
            Dim DeptorName As String = GetDeptorName(DeptorID)

            dao = New GALRIRIX.AMA.Data.DAO.DeptorDAO(DB.g_Connection)
            ' A transaction owned by this method covers the delete and the count refresh, so both
            ' commit together or not at all.
            dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            dao.DeleteCommand.Transaction = dao.trans
            dao.DeleteCommand.AddWithValue("@deptor_id", DBCommon.DBValue(DeptorID))
            dao.DeleteCommand.ExecuteNonQuery()

            If Not Common.g_IsProPlus Then
                ' Manager links are looked up after the delete, inside the same transaction, and
                ' each linked manager's counts are refreshed.
                Dim managersId() As Guid = ManagerDeptorBO.GetManagersByDeptorId(DeptorID, dao.trans)
                For Each manager_id As Guid In managersId
                    'Обновляем сведения о должниках в табл. managers (CCount, DCount, ActiveCount)
                    ManagerBO.UpdateDeptorInfo(manager_id, dao.trans)
                Next
            End If

            dao.trans.Commit()

            _log.InfoFormat("Delete deptor: {0}", DeptorName)
        Catch ex As Exception
            dao.trans.Rollback()
            Throw New BOException("Ошибка при удалении предприятия", ex)
        End Try
    End Sub
    ''' <summary>
    ''' True when the contact query returns at least one debtor. The rows are filled into a dataset
    ''' only to be counted.
    ''' </summary>
    Public Shared Function ContainsContact(ByVal contactID As Guid) As Boolean
        Try
            Dim dao As New GALRIRIX.AMA.Data.DAO.DeptorDAO(DB.g_Connection)
            Dim ds As New DeptorDS
            dao.oleDBDA.SelectCommand = dao.selectByContactCommand
            dao.oleDBDA.SelectCommand.AddWithValue("@contact_id", DBCommon.DBValue(contactID))
            dao.oleDBDA.Fill(ds)
            If ds.Deptor.Count > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Throw New BOException("Ошибка при получении предприятия", ex)
        End Try
    End Function

    Public Shared Function ContainsContactIFNS(ByVal ifnsID As Guid) As Boolean
        Try
            Dim dao As New GALRIRIX.AMA.Data.DAO.DeptorDAO(DB.g_Connection)
            Dim ds As New DeptorDS
            ' Same check as ContainsContact through selectByContactIDCommand, bound to @ifns_id.
            dao.oleDBDA.SelectCommand = dao.selectByContactIDCommand
            dao.oleDBDA.SelectCommand.AddWithValue("@ifns_id", DBCommon.DBValue(ifnsID))
            dao.oleDBDA.Fill(ds)
            If ds.Deptor.Count > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Throw New BOException("Ошибка при получении предприятия", ex)
        End Try
    End Function

    ''' <summary>
    ''' Finds debtors with the given name and INN, for example to detect duplicates. Outside ProPlus
    ''' mode the search is limited to one manager. excludeID defaults to Guid.Empty, and in that
    ''' case no exclusion is added. Otherwise the debtor being edited is left out of its own match.
    ''' </summary>
    Public Shared Function GetByNameByInnByManager(ByVal managerID As Guid, ByVal debtorName As String, ByVal debtorInn As String, Optional ByVal excludeID As Guid = Nothing) As DeptorDS
        Dim dao As New GALRIRIX.AMA.Data.DAO.DeptorDAO(DB.g_Connection)
        Try
            Dim ds As New DeptorDS
            dao = New GALRIRIX.AMA.Data.DAO.DeptorDAO(DB.g_Connection)
            If Common.g_IsProPlus Then
                dao.oleDBDA.SelectCommand = dao.selectByNameINNCommand
                dao.oleDBDA.SelectCommand.AddWithValue("@name", DBCommon.DBValue(debtorName))
                dao.oleDBDA.SelectCommand.AddWithValue("@inn", DBCommon.DBValue(debtorInn))
                ' In ProPlus mode the extra condition uses the plain deptor_id column.
                If excludeID <> Guid.Empty Then
                    dao.oleDBDA.SelectCommand.CommandText &= " AND (deptor_id<>@exclude_id)"
                    dao.oleDBDA.SelectCommand.AddWithValue("@exclude_id", DBCommon.DBValue(excludeID))
                End If
            Else
                dao.oleDBDA.SelectCommand = dao.selectByNameINNManagerCommand
                dao.oleDBDA.SelectCommand.AddWithValue("@manager_id", DBCommon.DBValue(managerID))
                dao.oleDBDA.SelectCommand.AddWithValue("@name", DBCommon.DBValue(debtorName))
                dao.oleDBDA.SelectCommand.AddWithValue("@inn", DBCommon.DBValue(debtorInn))
                If excludeID <> Guid.Empty Then
                    ' This query refers to the debtor table by the alias D, so the appended
                    ' condition must be qualified with the alias too.
                    dao.oleDBDA.SelectCommand.CommandText &= " AND (D.deptor_id<>@exclude_id)"
                    dao.oleDBDA.SelectCommand.AddWithValue("@exclude_id", DBCommon.DBValue(excludeID))
                End If
            End If
            dao.oleDBDA.Fill(ds)
            Return ds
        Catch ex As Exception
            Throw New BOException("Ошибка при получении предприятия", ex)
        End Try

    End Function


    ''' <summary>
    ''' Matches on name and INN across all debtors, with no manager or mode condition.
    ''' </summary>
    Public Shared Function GetByNameAndInn(ByVal debtorName As String, ByVal debtorInn As String) As DeptorDS
        Dim dao As New GALRIRIX.AMA.Data.DAO.DeptorDAO(DB.g_Connection)
        Dim ds As New DeptorDS
        Try
            dao.oleDBDA.SelectCommand = dao.selectByNameINNCommand
            dao.oleDBDA.SelectCommand.AddWithValue("@name", DBCommon.DBValue(debtorName))
            dao.oleDBDA.SelectCommand.AddWithValue("@inn", DBCommon.DBValue(debtorInn))
            dao.oleDBDA.Fill(ds)

            Return ds
        Catch ex As Exception
            Throw New BOException("Произошла ошибка при получении предприятия по ИНН и наименованию", ex)
        End Try
    End Function


    Public Shared Function GetDeptorName(ByVal deptor_id As Guid,
                                         Optional ByVal _DeptorDS As DeptorDS = Nothing,
                                         Optional ByVal tr As IDbTransaction = Nothing) As String
        ' Loads the debtor only when no dataset is given. A given dataset's first row is used as
        ' it is, and deptor_id is then not checked against it.
        If _DeptorDS Is Nothing Then
            _DeptorDS = GetById(deptor_id, tr)
        End If
        ' An unknown id gives an empty string.
        If _DeptorDS.Deptor.Count > 0 Then
            Return _DeptorDS.Deptor(0).name
        Else
            Return String.Empty
        End If
    End Function
    ''' <summary>
    ''' Builds the director's display name from the row. For manager_type 2 only manager_firstname
    ''' is used. Otherwise it is last, first and middle name joined by spaces. Example: last "A",
    ''' first null, middle "C" gives "A C". With last null it gives " B C", which the Trim turns
    ''' into "B C".
    ''' </summary>
    Public Shared Function GetDebtorManagerFullName(ByVal debtorRow As DeptorDS.DeptorRow) As String
        Dim result As String = String.Empty

        'Вид руководителя 1-Директор, 2-Представитель учредителей
        If Not debtorRow.Ismanager_typeNull AndAlso debtorRow.manager_type = 2 Then
            'Представитель учредителей.
            If Not debtorRow.Ismanager_firstnameNull Then result = debtorRow.manager_firstname
        Else
            'Директор.
            If Not debtorRow.Ismanager_lastnameNull Then result &= debtorRow.manager_lastname
            If Not debtorRow.Ismanager_firstnameNull Then result &= " " & debtorRow.manager_firstname
            If Not debtorRow.Ismanager_middlenameNull Then result &= " " & debtorRow.manager_middlename
        End If

        result = result.Trim
        Return result
    End Function

    Public Shared Function GetDeptorManagerName(ByVal deptor_id As Guid,
                                                ByVal _DeptorDS As DeptorDS,
                                                Optional ByVal nameonly As Boolean = False) As String

        ' Same name logic as GetDebtorManagerFullName, with the prefix "Руководитель ". In the
        ' director branch the debtor's own name follows the prefix unless nameonly is True.
        ' Returns an empty string when the debtor is not found.
        If _DeptorDS Is Nothing Then _DeptorDS = GetById(deptor_id)
        Dim ret As String = String.Empty
        If _DeptorDS.Deptor.Count > 0 Then
            Dim _drD As DeptorDS.DeptorRow = _DeptorDS.Deptor(0)
            'Вид руководителя 1-Директор, 2-Представитель учредителей
            If Not _drD.Ismanager_typeNull AndAlso _drD.manager_type = 2 Then
                'Представитель учредителей.
                ret &= "Руководитель " & _drD.manager_firstname
            Else
                'Директор.
                If Not nameonly Then
                    ' GetDeptorName is given the dataset already loaded, so no second query is
                    ' run.
                    ret &= "Руководитель " & GetDeptorName(deptor_id, _DeptorDS) & " "
                End If
                ret &= _drD.manager_lastname & " " & _drD.manager_firstname
                If Not _drD.Ismanager_middlenameNull Then
                    ret &= " " & _drD.manager_middlename
                End If
            End If

            Return ret
        End If
        Return String.Empty
    End Function

    ''' <summary>
    ''' Formats one of two addresses from the first row with StringUtils.Address in the global
    ''' address form. The postal address uses the columns suffixed 2; otherwise the legal address
    ''' columns are used. Returns an empty string when the debtor is not found.
    ''' </summary>
    Public Shared Function GetDeptorAddress(ByVal deptor_id As Guid, Optional ByVal _DeptorDS As DeptorDS = Nothing, Optional ByVal isGetPostAddress As Boolean = False) As String
        If _DeptorDS Is Nothing Then _DeptorDS = GetById(deptor_id)

        If _DeptorDS.Deptor.Count > 0 Then
            Dim drDeptor As DeptorDS.DeptorRow = _DeptorDS.Deptor(0)
            If isGetPostAddress Then
                Dim mailingAddress As String = Common.StringUtils.Address(drDeptor.post_index2, drDeptor.region2, drDeptor.city2, drDeptor.a_address2, Common.StringUtils.AddressForm.GlobalSettings)
                Return mailingAddress
            End If
            Dim juridicalAddress As String = Common.StringUtils.Address(drDeptor.post_index, drDeptor.region1, drDeptor.city, drDeptor.a_address, Common.StringUtils.AddressForm.GlobalSettings)

            Return juridicalAddress
        Else
            Return String.Empty
        End If
    End Function


    ''' <summary>
    ''' Sets the closed flag; Closed = False reopens the debtor. The transaction is attached
    ''' straight to updateCloseDeptorCommand and is committed or rolled back through that property.
    ''' </summary>
    Public Shared Sub Close(ByVal deptorID As Guid, Optional ByVal Closed As Boolean = True)
        Dim dao As GALRIRIX.AMA.Data.DAO.DeptorDAO = Nothing
        Try
            dao = New GALRIRIX.AMA.Data.DAO.DeptorDAO(DB.g_Connection)
            dao.updateCloseDeptorCommand.Transaction = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            dao.updateCloseDeptorCommand.AddWithValue("@closed", DBCommon.DBValue(Closed))
            dao.updateCloseDeptorCommand.AddWithValue("@deptor_id", DBCommon.DBValue(deptorID))
            dao.updateCloseDeptorCommand.ExecuteNonQuery()

            dao.updateCloseDeptorCommand.Transaction.Commit()

        Catch ex As Exception
            dao.updateCloseDeptorCommand.Transaction.Rollback()
            Throw New BOException("Ошибка при закрытии предприятия", ex)
        End Try
    End Sub


    ''' <summary>
    ''' Подготавливает сообщение для вывода при создании/редактировании должника.
    ''' </summary>
    ''' <param name="dsIdentityDeptor">Dataset с информацией об уже существующем предприятии, наименование которого ввел пользователь.</param>
    ''' <param name="name">Наименование предприятия, которое ввел пользователь.</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function PrepareMessage(ByVal dsIdentityDeptor As DeptorDS, ByVal name As String) As String
        ' Builds the warning shown when a name is already taken, using the first row of the
        ' matching dataset, so the dataset must not be empty. The address and INN lines are added
        ' only when they are non-empty.
        Dim sbMsg As New StringBuilder
        sbMsg.Append("Предприятие с названием '").Append(name).Append("' уже существует" & vbNewLine)
        Dim strAddress As String
        Dim strInn As String = String.Empty
        With dsIdentityDeptor.Deptor(0)
            strAddress = Common.StringUtils.Address(.post_index, .region1, .city, .a_address, Common.StringUtils.AddressForm.GlobalSettings)

            If Not .IsinnNull Then strInn = .inn

        End With
        If strAddress <> String.Empty Then sbMsg.Append("Адрес ").Append(strAddress & vbNewLine)
        If strInn <> String.Empty Then sbMsg.Append("Инн ").Append(strInn & vbNewLine)
        Return sbMsg.ToString
    End Function


#Region "Developers"

    ''' <summary>
    ''' Свойство будет добавлено.
    ''' Проверка - Является ли должник застройщиком?
    ''' </summary>
    ''' <param name="deptor"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function IsBuilder(deptor As DeptorDS.DeptorRow) As Boolean
        ' Exact, case-sensitive match on the category text. A row whose category differs only in
        ' letter case is not a builder.
        Return deptor.category = "застройщик"
    End Function

    ''' <summary>
    ''' A missing debtor counts as not a builder. The transaction lets the check see uncommitted
    ''' changes.
    ''' </summary>
    Public Shared Function IsBuilder(ByVal deptorID As Guid, Optional ByVal trans As IDbTransaction = Nothing) As Boolean
        Dim deptor As DeptorDS = GetById(deptorID, trans)
        If deptor.Deptor.Count > 0 Then
            Return IsBuilder(deptor.Deptor(0))
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Physical-person check by exact category text. It decides which name and declension paths
    ''' GetDebtorInfo and GetShortDebtorName take.
    ''' </summary>
    Public Shared Function IsPhysical(deptor As DeptorDS.DeptorRow) As Boolean
        Return deptor.category = "Физическое лицо"
    End Function
#End Region

    ''' <summary>
    ''' Returns the category list for selection, with the builder category just before the final
    ''' catch-all entry.
    ''' </summary>
    Public Shared Function GetCategories() As Object()
        Dim arr As New ArrayList
        'С 28.02.2017 по письму в /O не должны быть отображаться следующе категории должников: отсутствующий,
        ' сельскохозяйственная организация, строительная организация и строительная организация (ИЖС).

        'Обновленные категории включающие информацию о ликвидируемых должниках:
        arr.Add("ликвидируемый должник")
        arr.Add("отсутствующий должник")
        arr.Add("градообразующая организация")
        arr.Add("сельскохозяйственная организация")
        arr.Add("стратегическая организация")

        arr.Add("застройщик")
        arr.Add("должник не относится к отдельным категориям должников-юридических лиц")
        Return arr.ToArray
    End Function
    Public Shared Function GetCategories(ByVal isdeveloper As Boolean) As Object()
        Dim arr As New ArrayList
        ' For a developer the list has only the builder category. Otherwise it is the same list
        ' without the builder entry.
        If isdeveloper Then
            arr.Add("застройщик")
            Return arr.ToArray
        End If
        'С 28.02.2017 по письму в /O не должны быть отображаться следующе категории должников: отсутствующий,
        ' сельскохозяйственная организация, строительная организация и строительная организация (ИЖС).

        'Обновленные категории включающие информацию о ликвидируемых должниках:

        arr.Add("ликвидируемый должник")
        arr.Add("отсутствующий должник")
        arr.Add("градообразующая организация")
        arr.Add("сельскохозяйственная организация")
        arr.Add("стратегическая организация")

        arr.Add("должник не относится к отдельным категориям должников-юридических лиц")
        Return arr.ToArray
    End Function

    ''' <summary>
    ''' Sets the category to the same text that IsBuilder compares against.
    ''' </summary>
    Public Shared Sub SetCategoryBuilder(deptorId As Guid)
        SetCategory(deptorId, "застройщик")
    End Sub

    Public Shared Sub SetCategoryEmpty(deptorId As Guid)
        ' Clearing is refused while IsBuilderEmpty is False, that is, while the debtor is a
        ' builder and still has building objects or creditors in the builder queue.
        If Not IsBuilderEmpty(deptorId) Then
            Throw New Exception("Нельзя сменить категорию для предприятия-застройщика, так как в процедурах банкротства данного должника имеются объекты строительства или требования кредиторов в очереди участников строительства ")
        End If
        SetCategory(deptorId, Nothing)
    End Sub

    ''' <summary>
    ''' Writes the category in a short transaction owned here, attached directly to
    ''' updateCategoryDeptorCommand.
    ''' </summary>
    Private Shared Sub SetCategory(deptorId As Guid, category As String)
        Dim dao As GALRIRIX.AMA.Data.DAO.DeptorDAO = Nothing
        Try
            dao = New GALRIRIX.AMA.Data.DAO.DeptorDAO(DB.g_Connection)
            dao.updateCategoryDeptorCommand.Transaction = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)


            dao.updateCategoryDeptorCommand.AddWithValue("@category", DBCommon.DBValue(category))
            dao.updateCategoryDeptorCommand.AddWithValue("@deptor_id", DBCommon.DBValue(deptorId))
            dao.updateCategoryDeptorCommand.ExecuteNonQuery()
            dao.updateCategoryDeptorCommand.Transaction.Commit()
        Catch ex As Exception
            dao.updateCategoryDeptorCommand.Transaction.Rollback()
            Throw New BOException("Ошибка при изменении категории предприятия", ex)
        End Try
    End Sub


    ''' <summary>
    ''' Свойство будет добавлено
    ''' Проверяет является должник строительной организацией, в процедурах банкротства которого все же есть Объекты строительства или требования кредиторов (J) в очереди участников строительства
    ''' </summary>
    ''' <param name="deptorId"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function IsBuilderEmpty(deptorId As Guid) As Boolean
        ' Returns True when the category may be cleared: the debtor is not a builder, or it is a
        ' builder with no building records and no creditor registry entries in queue 10. The
        ' checks are made in that order, and the first non-empty result returns False.
        If Not IsBuilder(deptorId, Nothing) Then Return True

        'Является строительной организацией (застройщиком)

        'В процедурах банкротства должника есть сведения о "Объектах строительства" пустое или нет?

        If BuildingBO.GetByDeptorID(deptorId).Building.Count > 0 Then
            Return False
        End If

        'В процедурах банкротства должника есть сведения о кредиторах в очереди участников строительства пустое или нет?

        Dim crs As New CreditorRegistryDS
        ' Loads the debtor's creditor registry entries for queue 10 into crs; any entry blocks
        ' clearing.
        CreditorRegistryBO.GetCreditorsByDeptorAndQueue(deptorId, 10, crs)
        If crs.CreditorRegistry.Count > 0 Then
            Return False
        End If

        Return True
    End Function


#End Region
#Region "ETP Operations"

    ''' <summary>
    ''' Выдаст самую существенную информацию о Должнике
    ''' </summary>
    ''' <param name="debtorID"></param>
    ''' <returns></returns>
    Public Shared Function GetShortDebtorInfo(ByVal debtorID As Guid) As DebtorInfo
        ' Returns id, OGRN, INN, full and short name, with null columns turned into empty strings.
        ' An unknown id leaves the table empty, and Deptor(0) then throws.
        Dim drDeptor As DeptorDS.DeptorRow = GetById(debtorID).Deptor(0)
        Dim result As New DebtorInfo
        With result
            .ID = drDeptor.deptor_id
            .OGRN = GetDebtorRowItem(drDeptor, "ogrn")
            .INN = GetDebtorRowItem(drDeptor, "inn")
            .FullName = GetDebtorRowItem(drDeptor, "fullname")
            .SNILS = GetDebtorRowItem(drDeptor, "snils")
            .ShortName = GetDebtorRowItem(drDeptor, "name")
        End With

        Return result
    End Function

    ''' Выдаст подробно информацию о Должнике
    Public Shared Function GetDebtorInfo(ByVal debtorID As Guid) As DebtorData.DebtorFullInfo
        ' Loads the debtor, reads all of its family members once, splits them into spouses,
        ' dependents and heirs, and maps each group to domain objects. The 4-argument overload
        ' then builds the result.
        Dim drDeptor As DeptorDS.DeptorRow = GetById(debtorID).Deptor(0)
        Dim debtorFamilyDAO As DebtorFamilyDAO = New DebtorFamilyDAO(DB.g_Connection)
        Dim members As IList(Of GALRIRIX.AMA.Domain.DebtorFamily.DebtorFamilyModel) = debtorFamilyDAO.GetDebtorFamilyMembersByDebtorId(drDeptor.deptor_id)

        Dim spousesModels = debtorFamilyDAO.GetSpousesFromList(members)
        Dim depensantsModels = debtorFamilyDAO.GetDependentsFromList(members)
        Dim heirsModels = debtorFamilyDAO.GetHeirsFromList(members)

        Dim spouses = (New SpouseAdapter(drDeptor.deptor_id)).MapToSpouseList(spousesModels)
        Dim depensants = (New DependentAdapter(drDeptor.deptor_id)).MapToDependentList(depensantsModels)
        Dim heirs = (New HeirAdapter(drDeptor.deptor_id)).MapToHeirsList(heirsModels)

        Return GetDebtorInfo(drDeptor, spouses, depensants, heirs)
    End Function

    ''' <summary>
    ''' Same as the id overload but for a row the caller already holds, so the debtor is not fetched
    ''' again.
    ''' </summary>
    Public Shared Function GetDebtorInfo(ByVal debtorRow As DeptorDS.DeptorRow) As DebtorData.DebtorFullInfo
        Dim debtorFamilyDAO As DebtorFamilyDAO = New DebtorFamilyDAO(DB.g_Connection)
        Dim members As IList(Of GALRIRIX.AMA.Domain.DebtorFamily.DebtorFamilyModel) = debtorFamilyDAO.GetDebtorFamilyMembersByDebtorId(debtorRow.deptor_id)

        Dim spousesModels = debtorFamilyDAO.GetSpousesFromList(members)
        Dim depensantsModels = debtorFamilyDAO.GetDependentsFromList(members)
        Dim heirsModels = debtorFamilyDAO.GetHeirsFromList(members)

        Dim spouses = (New SpouseAdapter(debtorRow.deptor_id)).MapToSpouseList(spousesModels)
        Dim depensants = (New DependentAdapter(debtorRow.deptor_id)).MapToDependentList(depensantsModels)
        Dim heirs = (New HeirAdapter(debtorRow.deptor_id)).MapToHeirsList(heirsModels)

        Return GetDebtorInfo(debtorRow, spouses, depensants, heirs)
    End Function


    Public Shared Function GetDebtorInfo2(ByVal debtorRow As DeptorDS.DeptorRow) As DebtorData.DebtorFullInfo
        Dim connection As IDbConnection = Nothing

        Try

            ' On PostgreSQL a separate connection is opened from configuration and the family
            ' queries run on it. Otherwise the shared connection is used.
            connection = If(DbConnectionUtils.IsDbPg(), DbConnectionUtils.GetAndOpenConnectionByConfig(), DB.g_Connection)

            Dim debtorFamilyDAO As DebtorFamilyDAO = New DebtorFamilyDAO(connection)
            Dim members As IList(Of GALRIRIX.AMA.Domain.DebtorFamily.DebtorFamilyModel) = debtorFamilyDAO.GetDebtorFamilyMembersByDebtorId(debtorRow.deptor_id)

            Dim spousesModels = debtorFamilyDAO.GetSpousesFromList(members)
            Dim depensantsModels = debtorFamilyDAO.GetDependentsFromList(members)
            Dim heirsModels = debtorFamilyDAO.GetHeirsFromList(members)

            Dim spouses = (New SpouseAdapter(debtorRow.deptor_id)).MapToSpouseList(spousesModels)
            Dim depensants = (New DependentAdapter(debtorRow.deptor_id)).MapToDependentList(depensantsModels)
            Dim heirs = (New HeirAdapter(debtorRow.deptor_id)).MapToHeirsList(heirsModels)

            Return GetDebtorInfo(debtorRow, spouses, depensants, heirs)

        Finally

            ' Only the connection this method opened is disposed. The shared connection stays open
            ' for other callers.
            If DbConnectionUtils.IsDbPg() AndAlso connection IsNot Nothing Then
                connection.Dispose()
            End If

        End Try

    End Function

    ''' <summary>
    ''' Builds the full export record from one row and its family lists. Text columns go through
    ''' GetDebtorRowItem, so nulls become empty strings. Names are declined into genitive, dative
    ''' and ablative: physical persons through DebtorDeclension and DeclensionUtils, other debtors
    ''' by declining the full-name text. Previous names and passport come from JSON columns.
    ''' </summary>
    Public Shared Function GetDebtorInfo(ByVal debtorRow As DeptorDS.DeptorRow, ByVal spouses As IList(Of GALRIRIX.AMA.Domain.DebtorFamily.Spouse.Spouse), ByVal dependents As IList(Of GALRIRIX.AMA.Domain.DebtorFamily.Dependent.Dependent), ByVal heirs As IList(Of GALRIRIX.AMA.Domain.DebtorFamily.Heirs.DebtorHeir)) As DebtorData.DebtorFullInfo
        Dim directorLastName As String = GetDebtorRowItem(debtorRow, "manager_lastname")
        Dim directorFirstName As String = GetDebtorRowItem(debtorRow, "manager_firstname")
        Dim directorMiddleName As String = GetDebtorRowItem(debtorRow, "manager_middlename")
        Dim directorFullName As String = GetDebtorManagerFullName(debtorRow)
        Dim fullName As String = GetDebtorRowItem(debtorRow, "fullname")
        Dim shortName As String
        Dim firstName As String = GetDebtorRowItem(debtorRow, "first_name")
        Dim lastName As String = GetDebtorRowItem(debtorRow, "last_name")
        Dim middleName As String = GetDebtorRowItem(debtorRow, "middle_name")
        Dim spousesInfoToLoad As DebtorPhysicalModelToLoad
        ' The json column is read into DebtorPhysicalModelToLoad. If that yields Nothing, Spouses
        ' in the result stays Nothing and the family lists are not attached.
        spousesInfoToLoad = JsonConvert.DeserializeObject(Of DebtorPhysicalModelToLoad)(GetDebtorRowItem(debtorRow, "json"))
        If Not spousesInfoToLoad Is Nothing Then
            ' The family lists passed in replace any from the JSON. A Nothing list becomes an
            ' empty list, so consumers always see a list object once the model exists.
            spousesInfoToLoad.spouses = New List(Of GALRIRIX.AMA.Domain.DebtorFamily.Spouse.Spouse)
            If Not spouses Is Nothing Then
                spousesInfoToLoad.spouses = spouses
            End If
            spousesInfoToLoad.dependents = New List(Of GALRIRIX.AMA.Domain.DebtorFamily.Dependent.Dependent)
            If Not dependents Is Nothing Then
                spousesInfoToLoad.dependents = dependents
            End If
            spousesInfoToLoad.heirs = New List(Of GALRIRIX.AMA.Domain.DebtorFamily.Heirs.DebtorHeir)
            If Not heirs Is Nothing Then
                spousesInfoToLoad.heirs = heirs
            End If
        End If

        Dim previousFIOs As DebtorFIO() = New DebtorFIO() {}
        Dim formulationPreviousFIOs As String = String.Empty
        Dim shortFormulationPreviousFIOs As String = String.Empty
        Dim shortFormulationFullPreviousFIOs As String = String.Empty
        Dim formulationFullPreviousFIOs As String = String.Empty
        ' Previous names are parsed and phrased only when the column holds text. Otherwise the
        ' empty array and empty strings set above are kept.
        If Not debtorRow.Isprevious_fio_listNull AndAlso
           Not String.IsNullOrEmpty(debtorRow.previous_fio_list) Then
            previousFIOs = JsonConvert.DeserializeObject(Of DebtorFIO())(debtorRow.previous_fio_list)
            formulationPreviousFIOs = PreviousFIOFormulation.GetFullFormulation(debtorRow, False)
            shortFormulationPreviousFIOs = PreviousFIOFormulation.GetFormulationEnd(debtorRow, False)
            shortFormulationFullPreviousFIOs = PreviousFIOFormulation.GetFormulationEnd(debtorRow, True)
            formulationFullPreviousFIOs = PreviousFIOFormulation.GetFullFormulation(debtorRow, True)
        End If

        Dim previousPassport As New DebtorPreviousPassport
        If Not debtorRow.Isprevious_passport_infoNull AndAlso
           Not String.IsNullOrEmpty(debtorRow.previous_passport_info) Then
            Dim PreviousPassportSerializer As New JavaScriptSerializer()
            ' The column holds a JSON list, and only its first element is used as the previous
            ' passport. Without data, a default DebtorPreviousPassport fills the previous passport
            ' fields.
            previousPassport =
                PreviousPassportSerializer.Deserialize(Of List(Of DebtorPreviousPassport))(debtorRow.previous_passport_info)(0)
        End If

        ' An empty first name means the debtor is named by the name column. Otherwise the short
        ' name is initials plus last name, as built by GetShortName.
        If String.IsNullOrEmpty(debtorRow.first_name) Then
            shortName = GetDebtorRowItem(debtorRow, "name")
        Else
            shortName = GetShortName(firstName, lastName, middleName)
        End If

        ' Declined name parts used below for physical persons; the genitive short name takes its
        ' last name from here.
        Dim debtorFIOsInfo = DebtorDeclension.GetNameDeclension(debtorRow, Nothing, Nothing)

        ' Fields without a source column get fixed values: Area is empty, City and Street ids are
        ' "0", and House, Building and Housing are empty. AddressString and PostAddress use the
        ' same formatting as GetDeptorAddress.
        Dim result As New DebtorData.DebtorFullInfo With {
            .Id = debtorRow.deptor_id,
            .FullName = fullName,
            .ShortName = shortName,
            .FirstName = firstName,
            .LastName = lastName,
            .MiddleName = middleName,
            .FullNameGenetive = If(IsPhysical(debtorRow),
                                   DeclensionUtils.GetFullName(debtorFIOsInfo, Padezh.GENITIVE),
                                   Common.StringUtils.GetTextToPadezh(fullName, Padezh.GENITIVE)),
            .ShortNameGenetive = If(IsPhysical(debtorRow), GetShortName(firstName, debtorFIOsInfo.Genitive.Lastname, middleName), shortName),
            .FullNameDative = If(IsPhysical(debtorRow),
                                 DeclensionUtils.GetFullName(debtorFIOsInfo, Padezh.DATIVE),
                                 Common.StringUtils.GetTextToPadezh(fullName, Padezh.DATIVE)),
            .FullNameAblative = If(IsPhysical(debtorRow),
                                   DeclensionUtils.GetFullName(debtorFIOsInfo, Padezh.ABLATIVE),
                                   Common.StringUtils.GetTextToPadezh(fullName, Padezh.ABLATIVE)),
            .DirectorFullNameDative = MorpherDeclension.ExclusionWordsName.GetFIOToPadezh(directorFullName, Padezh.DATIVE, False),
            .BirthDate = If(debtorRow.Isdate_birthNull, String.Empty, debtorRow.date_birth),
            .BirthPlace = GetDebtorRowItem(debtorRow, "place_birth"),
            .SNILS = GetDebtorRowItem(debtorRow, "snils"),
            .INN = GetDebtorRowItem(debtorRow, "inn"),
            .OGRN = GetDebtorRowItem(debtorRow, "ogrn"),
            .KPP = GetDebtorRowItem(debtorRow, "kpp"),
            .JuridicalAddress = New DebtorData.DebtorAddress With {
                .PostIndex = GetDebtorRowItem(debtorRow, "post_index"),
                .Subject = New DebtorData.DebtorAddressField With {
                    .Id = GetDebtorRowItem(debtorRow, "id_region"),
                    .Text = GetDebtorRowItem(debtorRow, "region1")
                },
                .Area = New DebtorData.DebtorAddressField With {.Id = "", .Text = ""},
                .City = New DebtorData.DebtorAddressField With {
                    .Id = "0",
                    .Text = GetDebtorRowItem(debtorRow, "city")
                },
                .Street = New DebtorData.DebtorAddressField With {
                    .Id = "0",
                    .Text = GetDebtorRowItem(debtorRow, "a_address")
                },
                .House = String.Empty,
                .Building = String.Empty,
                .Housing = String.Empty,
                .AddressString = Common.StringUtils.Address(debtorRow.post_index, debtorRow.region1, debtorRow.city, debtorRow.a_address, Common.StringUtils.AddressForm.GlobalSettings)
            },
            .PostAddress = Common.StringUtils.Address(debtorRow.post_index2, debtorRow.region2, debtorRow.city2, debtorRow.a_address2, Common.StringUtils.AddressForm.GlobalSettings),
            .PostRegion = GetDebtorRowItem(debtorRow, "id_region_fact"),
            .DirectorLastName = directorLastName,
            .DirectorFirstName = directorFirstName,
            .DirectorMiddleName = directorMiddleName,
            .DirectorFullName = directorFullName,
            .DirectorType = GetDebtorRowItem(debtorRow, "manager_type"),
            .PassportData = New DebtorData.DebtorPassportData With {
                .Passport = New DebtorData.DebtorPassport With {
                    .Serial = GetDebtorRowItem(debtorRow, "passport_series"),
                    .Number = GetDebtorRowItem(debtorRow, "passport_number"),
                    .GivenBy = GetDebtorRowItem(debtorRow, "passport_given"),
                    .GivenCode = GetDebtorRowItem(debtorRow, "passport_code"),
                    .GivenDate = If(debtorRow.Ispassport_dateNull, String.Empty, debtorRow.passport_date)
                }
            },
            .PreviousPassportData = New DebtorData.DebtorPreviousPassportData With {
                .Passport = New DebtorData.DebtorPassport With {
                    .Serial = previousPassport.PassportSerial,
                    .Number = previousPassport.PassportNumber,
                    .GivenBy = previousPassport.IssuedBy
                },
                .BirthDate = previousPassport.BirthDate,
                .BirthPlace = previousPassport.BirthPlace
            },
            .Fax = GetDebtorRowItem(debtorRow, "fax"),
            .CellPhone = GetDebtorRowItem(debtorRow, "celphone"),
            .Phone = GetDebtorRowItem(debtorRow, "phone"),
            .Sex = CType(GetDebtorRowItem(debtorRow, "sex"), Boolean),
            .Email = GetDebtorRowItem(debtorRow, "email"),
            .Spouses = spousesInfoToLoad,
            .PreviousFIOs = previousFIOs,
            .FormulationPreviousFIOs = formulationPreviousFIOs,
            .ShortFormulationPreviousFIOs = shortFormulationPreviousFIOs,
            .ShortFormulationFullPreviousFIOs = shortFormulationFullPreviousFIOs,
            .FormulationFullPreviousFIOs = formulationFullPreviousFIOs,
            .DeceasedInfo = New DebtorData.DebtorDeceasedInfo With {
                .DateOfDeath = GetDebtorRowItem(debtorRow, "date_death"),
                .DeceasedInfoGivenDate = GetDebtorRowItem(debtorRow, "deceased_info_given_date"),
                .DeceasedInfoSeries = GetDebtorRowItem(debtorRow, "deceased_info_series"),
                .DeceasedInfoNumber = GetDebtorRowItem(debtorRow, "deceased_info_number"),
                .Deregistred = CType(GetDebtorRowItem(debtorRow, "deregistred"), Boolean)
            }
        }

        Return result
    End Function

    Private Shared Function GetDebtorRowItem(ByVal debtorRow As DeptorDS.DeptorRow, ByVal fieldName As String) As String
        ' Reads a column by name and returns its text, or an empty string for DBNull. IIf
        ' evaluates both branches, so the column is read twice either way.
        Return CType(IIf(IsDBNull(debtorRow(fieldName)), String.Empty, debtorRow(fieldName)), String)
    End Function

    Public Shared Function GetShortDebtorName(ByVal debtorRow As DeptorDS.DeptorRow) As String
        ' A null row gives an empty string. Physical persons are shortened from their name parts,
        ' missing parts passed as empty strings, and other debtors return the name column.
        If debtorRow Is Nothing Then Return String.Empty
        If IsPhysical(debtorRow) Then

            Dim strFirstName As String = String.Empty, strMiddleName As String = String.Empty
            Dim strLastName As String = String.Empty

            If Not debtorRow.Isfirst_nameNull Then
                strFirstName = debtorRow.first_name
            End If
            If Not debtorRow.Ismiddle_nameNull Then
                strMiddleName = debtorRow.middle_name
            End If
            If Not debtorRow.Islast_nameNull Then
                strLastName = debtorRow.last_name
            End If
            ' StringUtils.ShortName takes first, middle, last, an order different from the private
            ' GetShortName below.
            Return Common.StringUtils.ShortName(strFirstName, strMiddleName, strLastName)
        Else
            If Not debtorRow.IsnameNull Then
                Return debtorRow.name
            Else
                Return String.Empty
            End If
        End If
    End Function

    ''' <summary>
    ''' Initials come first, then the last name. First "Xa", middle "Ya" and last "Z" give "X.Y. Z".
    ''' Without a middle name the result is "X. Z". A missing first name drops its initial.
    ''' </summary>
    Private Shared Function GetShortName(ByVal firstName As String, ByVal lastName As String, ByVal middleName As String) As String
        Dim firstNameFirstChar As String = String.Empty
        If Not String.IsNullOrEmpty(firstName) Then
            firstNameFirstChar = firstName.Substring(0, 1) + "."
        End If
        Dim middleNameFirstChar As String = String.Empty
        If Not String.IsNullOrEmpty(middleName) Then
            middleNameFirstChar = middleName.Substring(0, 1) + "."
        End If

        ' When both initials are empty the leading space is trimmed, so only last name "Z" gives
        ' "Z".
        Return (firstNameFirstChar + middleNameFirstChar + " " + lastName).TrimStart()
    End Function

#End Region

    Public Shared Function GetByManprocId(manprocId As Guid, Optional ByVal tr As IDbTransaction = Nothing) As DeptorDS
        Dim dao As GALRIRIX.AMA.Data.DAO.DeptorDAO = Nothing
        Try
            dao = New GALRIRIX.AMA.Data.DAO.DeptorDAO(DB.g_Connection)

            ' The parameter is bound as DbType.Guid before the command is given to the adapter.
            ' tr, when given, enlists the select in the caller's transaction.
            dao.selectByManprocId.AddParameterWithValue("@manproc_id", manprocId, DbType.Guid)
            dao.oleDBDA.SelectCommand = dao.selectByManprocId

            If tr IsNot Nothing Then dao.oleDBDA.SelectCommand.Transaction = tr

            Dim ds = New DeptorDS
            dao.oleDBDA.Fill(ds)

            Return ds
        Catch ex As Exception
            Throw New BOException("Произошла ошибка при получении должника по идентификатору процедуры", ex)
        End Try

    End Function
    ''' <summary>
    ''' Получение списка ИНН дебиторов с сортировкой по deptor_id
    ''' </summary>
    ''' <param></param>
    ''' <returns>Словарь, содержащий в себе Guid (key поле) дебитора и ИНН дебитора(value поле)</returns>
    ''' <remarks>процедура userA.procedures</remarks>
    Public Shared Function GetAllDebtorInns() As Dictionary(Of Guid, String)
        Dim AllDebtorsInn As New Dictionary(Of Guid, String)
        Dim key_debtor_id As Guid
        Dim value_debtor_innn As String
        Try
            ' Reads id and INN pairs. A null INN is stored as an empty string, Guid.Empty ids are
            ' skipped, and for a repeated id the first INN read is kept.
            Using dr As IDataReader = (New DAO.DeptorDAO(DB.g_Connection)).selectAllDebtorInn.ExecuteReader
                While dr.Read
                    If Not dr.IsDBNull(0) Then
                        key_debtor_id = dr.GetGuid(0)
                    End If
                    If Not dr.IsDBNull(1) Then
                        value_debtor_innn = dr.GetString(1)
                    Else
                        value_debtor_innn = String.Empty
                    End If
                    ' ContainsKey keeps Add from throwing when the reader returns the same debtor
                    ' twice.
                    If key_debtor_id <> Guid.Empty AndAlso Not AllDebtorsInn.ContainsKey(key_debtor_id) Then
                        AllDebtorsInn.Add(key_debtor_id, value_debtor_innn)
                    End If
                End While
            End Using
            Return AllDebtorsInn
        Catch ex As Exception
            Throw New BOException("Произошла ошибка при получении списка ИНН должников", ex)

        End Try
    End Function

    Public Shared Function GetCountDebtorsByInn(inn As String, Optional ByVal conn As IDbConnection = Nothing) As Integer
        Dim dao As GALRIRIX.AMA.Data.DAO.DeptorDAO = Nothing
        Try
            If conn IsNot Nothing Then
                dao = New GALRIRIX.AMA.Data.DAO.DeptorDAO(conn)
            Else

                dao = New GALRIRIX.AMA.Data.DAO.DeptorDAO(DB.g_Connection)

            End If
            ' The DAO builds a scalar count query for the INN. Using disposes that command after
            ' the count is read.
            Dim cmd As IDbCommand = dao.GetCountDebtorsByInnCommand(inn)
            Using cmd
                Dim result = cmd.ExecuteScalar()
                ' No result or a NULL result counts as 0; any other value is converted to Int32.
                If result IsNot Nothing AndAlso Not result.Equals(DBNull.Value) Then
                    Return Convert.ToInt32(result)
                Else
                    Return 0
                End If
            End Using
        Catch ex As Exception
            Throw New BOException("Произошла ошибка при получении количества должников по указанному ИНН.", ex)
        End Try
    End Function


#Region "Personal documents BO"

    ''' <summary>
    ''' Получение JSON строки документов сохраненных в таблице debtor по id записи должника
    ''' </summary>
    ''' <param name="debtorId"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetPersonalDocumentsJSON(debtorId As Guid, Optional ByVal conn As IDbConnection = Nothing, Optional ByVal tr As IDbTransaction = Nothing) As String

        ' The connection is resolved from the optional arguments, so the method can run inside a
        ' caller's transaction.
        Dim connection As IDbConnection = DBCommon.GetConnectionByArgs(conn, tr)

        Try
            Dim dao As New GALRIRIX.AMA.Data.DAO.DeptorDAO(connection)
            Dim cmd As IDbCommand = dao.GetPersonalDocumentsByDebtorIdCommand(debtorId)

            Using cmd
                ' tr is assigned even when Nothing, so the command's transaction is always
                ' whatever the caller passed.
                cmd.Transaction = tr
                Dim result As Object = cmd.ExecuteScalar()
                ' Returns Nothing, not an empty string, when there is no row or the column is
                ' NULL. Callers must treat Nothing as "no documents saved".
                If Not result Is Nothing AndAlso Not result.Equals(DBNull.Value) Then
                    Return result.ToString
                Else
                    Return Nothing
                End If
            End Using
        Catch ex As Exception
            Throw New BOException("Произошла ошибка при получении данных о документах должника.", ex)
        End Try

    End Function

    ''' <summary>
    ''' Изменение данных о персональных документах в таблице debtor
    ''' </summary>
    ''' <param name="personalDocumentsJSON"></param>
    ''' <param name="debtorId"></param>
    ''' <remarks></remarks>
    Public Shared Sub SavePersonalDocumentsJSON(personalDocumentsJSON As String, debtorId As Guid, Optional ByVal conn As IDbConnection = Nothing, Optional ByVal tr As IDbTransaction = Nothing)

        Dim connection As IDbConnection = DBCommon.GetConnectionByArgs(conn, tr)

        Try
            Dim dao As New GALRIRIX.AMA.Data.DAO.DeptorDAO(connection)
            ' The DAO builds an update that stores the JSON text on the debtor row. It runs in tr
            ' when one is given and is committed by whoever owns that transaction.
            Dim cmd As IDbCommand = dao.GetUpdatePersonalDocumentsByDebtorIdCommand(personalDocumentsJSON, debtorId)

            Using cmd
                cmd.Transaction = tr
                cmd.ExecuteNonQuery()
            End Using
        Catch ex As Exception
            Throw New BOException("Произошла ошибка при сохранении данных о документах должника.", ex)
        End Try

    End Sub

#End Region

End Class
End Namespace
