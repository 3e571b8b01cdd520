' Moves a manager's procedure for a debtor from one procedure type to another and supplies the
' data around such moves: which target types may be offered, the registry close date, the ending
' date and the court-basis phrase. Move and MoveAndCreate clone the existing procedure row under a
' new manproc_id and a new procedure type. Move returns the clone without saving it, while
' MoveAndCreate saves it through Create. MoveRIToRD instead changes an existing row in place
' inside one database transaction. It renames the procedure's file folder before the database
' updates and moves the folder back if anything fails. GetProceduresForMove combines the manager's
' existing procedures with the procedure hierarchy read through ProcedureBO, and the date helpers
' resolve a procedure type to its root through DefineParentId.
Imports GALRIRIX.AMA.Domain
Imports System.Text
Imports GALRIRIX.AMA.Data.DAO
Imports GALRIRIX.AMA.Domain.Declension
Imports GALRIRIX.AMA.Data.ItemListCreditorClaim.BO
Imports System.IO
Imports GALRIRIX.AMA.Common
Imports AMA.SharpUtils
Imports AMA.EFRSB.DB

Namespace BO
Partial Public Class ManagerProcedureBO

    ''' <summary>
    ''' Copies a history row onto another row that belongs to claim_id. Columns that are null in the
    ''' source are skipped, so the target keeps whatever it already holds for them. The source
    ''' hist_id is kept in _old_id so the copy can be matched back to its original.
    ''' </summary>
    Private Shared Sub Copy(ByVal historyFrom As CreditorRegistryDS.CreditorClaimHistoryRow, ByVal historyTo As CreditorRegistryDS.CreditorClaimHistoryRow, ByVal claim_id As Guid)
        If Not historyFrom.Isdate_inNull Then historyTo.date_in = historyFrom.date_in
        If Not historyFrom.Isdate_paidNull Then historyTo.date_paid = historyFrom.date_paid
        If Not historyFrom.IscommentNull Then historyTo.comment = historyFrom.comment
        If Not historyFrom.Issum_paidNull Then historyTo.sum_paid = historyFrom.sum_paid
        If Not historyFrom.IsnoteNull Then historyTo.note = historyFrom.note
        If Not historyFrom.Isnumber_lineNull Then historyTo.number_line = historyFrom.number_line
        If Not historyFrom.IspercentNull Then historyTo.percent = historyFrom.percent
        If Not historyFrom.Issum_restNull Then historyTo.sum_rest = historyFrom.sum_rest
        If Not historyFrom.Islink_to_nextNull Then historyTo.link_to_next = historyFrom.link_to_next
        historyTo.claim_id = claim_id
        historyTo._old_id = historyFrom.hist_id
    End Sub
    ''' <summary>
    ''' Same rule as the history overload: null source columns leave the target untouched, claim_id
    ''' attaches the pawn to the given claim, and _old_id keeps the source pawn_id.
    ''' </summary>
    Private Shared Sub Copy(ByVal pawnFrom As CreditorRegistryDS.CreditorClaimPawnRow, ByVal pawnTo As CreditorRegistryDS.CreditorClaimPawnRow, ByVal claim_id As Guid)
        If Not pawnFrom.Isdate_inNull Then pawnTo.date_in = pawnFrom.date_in
        If Not pawnFrom.IscontractNull Then pawnTo.contract = pawnFrom.contract
        If Not pawnFrom.Ispawn_sumNull Then pawnTo.pawn_sum = pawnFrom.pawn_sum
        If Not pawnFrom.IsnoteNull Then pawnTo.note = pawnFrom.note
        If Not pawnFrom.Isnumber_lineNull Then pawnTo.number_line = pawnFrom.number_line
        pawnTo.claim_id = claim_id
        pawnTo._old_id = pawnFrom.pawn_id
    End Sub

    ''' <summary>
    ''' Returns the court's name for a procedure, taken as the lastname of the contact referenced by
    ''' contact_id of the first ManagerProcedure row. It returns an empty string when there is no
    ''' row, no contact_id or no such contact. Passing an already loaded dataset skips the GetById
    ''' query.
    ''' </summary>
    Public Shared Function GetCourtTitle(ByVal managerId As Guid, ByVal procedureTypeId As Guid, ByVal debtorId As Guid, Optional ByVal _ManagerProcedureDS As ManagerProcedureDS = Nothing) As String
        If _ManagerProcedureDS Is Nothing Then _ManagerProcedureDS = GetById(managerId, procedureTypeId, debtorId)
        Dim courtName As String = String.Empty
        If _ManagerProcedureDS.ManagerProcedure.Count > 0 AndAlso Not _ManagerProcedureDS.ManagerProcedure(0).Iscontact_idNull Then
            Dim _ContactDS As ContactDS = GALRIRIX.AMA.Data.BO.ContactBO.GetById(_ManagerProcedureDS.ManagerProcedure(0).contact_id, Nothing, Nothing)
            If _ContactDS.Contact.Count > 0 Then
                courtName = _ContactDS.Contact(0).lastname
            End If
        End If
        Return courtName
    End Function
    ''' <summary>
    ''' Same lookup as GetCourtTitle, keyed by manproc_id, but it returns the whole contact row. No
    ''' match yields Nothing. Any exception thrown during the lookups is caught and also ends in
    ''' Nothing, so callers must treat Nothing as either case.
    ''' </summary>
    Public Shared Function GetCourt(ByVal manProcId As Guid) As ContactDS.ContactRow
        Try
            Dim _manProc As ManagerProcedureDS = GetByManProcId(manProcId)
            If _manProc.ManagerProcedure.Count > 0 AndAlso Not _manProc.ManagerProcedure(0).Iscontact_idNull Then
                Dim cro As ContactDS = GALRIRIX.AMA.Data.BO.ContactBO.GetById(_manProc.ManagerProcedure(0).contact_id, Nothing, Nothing)
                If cro.Contact.Count > 0 Then
                    Return cro.Contact.Item(0)
                End If
            End If
        Catch ex As Exception

        End Try
        Return Nothing
    End Function
    ''' <summary>
    ''' Builds a copy of the procedure's first row for the new procedure type. GetById must return
    ''' at least one row, otherwise indexing row 0 throws. The new row comes from the source table's
    ''' NewRow but is never added to it, so the caller must add it to a table and save it.
    ''' </summary>
    Public Shared Function Move(ByVal managerId As Guid, ByVal procedureTypeId As Guid, ByVal debtorId As Guid, ByVal newProcedureTypeId As Guid) As ManagerProcedureDS.ManagerProcedureRow
        Dim _apzML As ManagerProcedureDS.ManagerProcedureRow = GetById(managerId, procedureTypeId, debtorId).ManagerProcedure(0)
        Dim _apzMLNew As ManagerProcedureDS.ManagerProcedureRow = CType(_apzML.Table.NewRow, ManagerProcedureDS.ManagerProcedureRow)
        ' ItemArray copies every column value, including the old key, so manproc_id is replaced
        ' right after to keep the clone from colliding with its source row.
        _apzMLNew.ItemArray = _apzML.ItemArray
        _apzMLNew.manproc_id = Guid.NewGuid
        _apzMLNew.procedure_id = newProcedureTypeId


        ' Сбрасываем необходимые поля
        _apzMLNew.project_group_id = _apzML.project_group_id
        ' The clone starts with empty report data and measure, and the publication and submission
        ' fields below are set to null so none of them carry over from the source procedure.
        _apzMLNew.registry_report_data = String.Empty
        _apzMLNew.measure = ""

        _apzMLNew.info_about_deposit = _apzML.info_about_deposit
        _apzMLNew.Setpublication_dateNull()
        _apzMLNew.Setsubmit_dateNull()
        _apzMLNew.Setsubmit_messageNull()

        ' Кпн: Устанавливаем сумму вознаграждения 30000
        If newProcedureTypeId = DBCommon.GetGuid(DBCommon.ManagerProcedureType.KPN) Then
            _apzMLNew.managerfee = 30000
        End If
        _log.InfoFormat("MoveProcedure: {0}; debtor= {1}", _apzML.p_shortname, _apzML.d_name)
        Return _apzMLNew
    End Function

    ''' <summary>
    ''' Перевод готового РИ в РД
    ''' </summary>
    ''' <param name="dsManagerProcedure">Данные процедуры РД</param>
    ''' <param name="user">Пользователь</param>
    ''' <param name="onDirectoryRollback">Обработчик события, возникающего при ошибке отмены переноса папки</param>
    Public Shared Sub MoveRIToRD(
        ByVal dsManagerProcedure As ManagerProcedureDS,
        ByVal user As Global.AMA.Domain.User,
        ByVal onDirectoryRollback As Action(Of String, String)
        )
        ' Two guards run before anything is touched, and both throw ArgumentException. The dataset
        ' must hold a row, and that row's procedure_id must already be RD. The caller sets the new
        ' type in memory, while the type still stored in the database is read later, inside the
        ' transaction, as the previous one.
        If dsManagerProcedure.ManagerProcedure.Count = 0 Then
            Throw New ArgumentException("dsManagerProcedure должен содержать строку с данными по процедуре РД")
        End If

        Dim row As ManagerProcedureDS.ManagerProcedureRow = dsManagerProcedure.ManagerProcedure(0)
        Dim prevProcedureType = DBCommon.GetGuid(DBCommon.ManagerProcedureType.RD)

        If row.procedure_id <> prevProcedureType Then
            Throw New ArgumentException("dsManagerProcedure должен содержать строку с данными по процедуре РД")
        End If

        ' Clears report, submission and continuation data so the RD procedure starts without state
        ' carried over. These edits exist only in memory until the adapter Update below writes
        ' them.
        row.Setregistry_report_dataNull()
        row.Setsubmit_messageNull()
        row.Setsubmit_dateNull()
        row.manager_report_settings = String.Empty
        row.manager_report_personal_settings = String.Empty
        row.procedure_continue_history_json = String.Empty

        ' сбрасываем статусы запроса РО по процедуре.
        row.procedure_status = 0
        ' isRenamed and both paths are declared outside the Try so the Catch block knows whether a
        ' folder was moved and where to move it back.
        Dim isRenamed As Boolean = False
        Dim prevFolderPath As String = String.Empty
        Dim newFolderPath As String = String.Empty
        Dim tr As IDbTransaction = Nothing
        Try
            ' Every read and write below passes tr, so all database changes commit or roll back
            ' together. The folder move is not covered by the transaction, which is why the Catch
            ' block undoes it by hand.
            tr = DB.g_Connection.BeginTransaction(IsolationLevel.ReadCommitted)
            Dim dsFromDB As ManagerProcedureDS = GetByManProcId(row.manproc_id, tr)
            Dim managerId As Guid = row.manager_id
            Dim deptorId As Guid = row.deptor_id
            Dim procId As Guid = row.procedure_id
            ' The row stored in the database still has the old procedure type, so it gives the
            ' source folder name, while the in-memory row gives the target. Example: stored RI and
            ' in-memory RD produce the RI folder name and the RD folder name, both combined under
            ' the same manager folder.
            Dim prevProcId As Guid = dsFromDB.ManagerProcedure(0).procedure_id
            prevFolderPath = FileStorageBO.GetProcedureFolderName(deptorId, prevProcId, tr)
            newFolderPath = FileStorageBO.GetProcedureFolderName(deptorId, procId, tr)

            Dim managerStoragePath As String = FileStorageBO.GetManagerFolderPath(managerId, tr)
            prevFolderPath = Path.Combine(managerStoragePath, prevFolderPath)
            newFolderPath = Path.Combine(managerStoragePath, newFolderPath)

            ' A missing source folder is not an error: nothing is moved and isRenamed stays False.
            ' An existing target folder aborts the whole move so that no files are mixed into it.
            ' That exception is caught below and wrapped like any other.
            If Directory.Exists(prevFolderPath) Then
                If Directory.Exists(newFolderPath) Then
                    Throw New InvalidOperationException(String.Format("Папка с файлами по процедуре РД ""{0}"" уже существует в файловом хранилище, переименуйте папку и повторите перевод процедуры", newFolderPath))
                Else
                    Directory.Move(prevFolderPath, newFolderPath)
                    isRenamed = True
                End If
            End If

            Dim da As New ManagerProcedureDAO(DB.g_Connection)
            ' The update command gets tr because a command on a connection with an open local
            ' transaction must be enlisted in it. The adapter then writes the modified row with
            ' that command.
            Dim cmd As IDbCommand = da.updateWithProcedureByManprocId
            cmd.Transaction = tr
            da.oleDBDA.UpdateCommand = cmd
            da.oleDBDA.Update(dsManagerProcedure)

            ' Per-procedure data tied to the old type is rebuilt for the new one. Action statuses
            ' are deleted and reinserted from the actions of row.procedure_id, and appointments
            ' are deleted and recreated from those same actions. Mortgaged flags on creditor
            ' claims are set to False and the procedure-finish record is removed. ActionDS must be
            ' read before both inserts, since both use it.
            ActionStatusBO.DeleteAllByProcedure(row.manproc_id, tr)
            Dim ActionDS As ActionDS = ActionBO.GetByProcedureId(row.procedure_id, tr)
            ActionStatusBO.InsertActionStatuses(tr, ActionDS, row.manproc_id)
            AppointmentBO.DeleteActionsByManprocId(row.manproc_id, tr)
            AppointmentBO.CreateAppointmentsByManProc(row, ActionDS, user, tr)
            GALRIRIX.AMA.Data.BO.CreditorClaimBO.UpdateIsMortgagedPropertyByManProcId(row.manproc_id, False, tr)

            Global.AMA.ProcedureStatus.Data.ProcedureStatusDAO.DeleteManagerProcedureFinish(row.manproc_id, tr)

            ' Each item-list row is marked Deleted first, so the dataset handed to
            ' ItemListCreditorClaimBO.Delete carries every row in the Deleted state. An empty list
            ' skips the call entirely.
            Dim ds As ItemListCreditorClaimDS = ItemListCreditorClaimBO.GetAllByManProcId(row.manproc_id, tr)
            If ds.ItemListCreditorClaimTable.Any Then
                For Each itemListRow As ItemListCreditorClaimDS.ItemListCreditorClaimTableRow In ds.ItemListCreditorClaimTable
                    itemListRow.Delete()
                Next
                ItemListCreditorClaimBO.Delete(ds, tr)
            End If

            If row IsNot Nothing Then
                ' The old EFRSB demand is removed before a new one is created from the updated
                ' row, within the same transaction.
                DoDeleteOldEfrsbDemandInDB(row.manproc_id, tr)
                CreateNewEfrsbDemand(row, tr)
            End If

            ' Commit happens only after every step has succeeded. From here on, the folder rename
            ' stays in place.
            tr.Commit()
        Catch ex As Exception
            ' tr is Nothing when BeginTransaction itself failed, so rollback is attempted only on
            ' a started transaction.
            If tr IsNot Nothing Then
                tr.Rollback()
            End If
            ' Reverses the folder move to match the rolled-back database. If reversing also fails,
            ' the error is logged and onDirectoryRollback receives the original and the current
            ' path so the caller can report where the files are. A Nothing handler is allowed.
            If isRenamed Then
                Try
                    Directory.Move(newFolderPath, prevFolderPath)
                Catch exDirectory As Exception
                    Dim logMsg As String = String.Format("Произошла ошибка при переносе файлов по процедуре из папки ""{0}"" в папку ""{1}"". Скопируйте файлы вручную.", newFolderPath, prevFolderPath)
                    ManagerProcedureBO._log.Error(logMsg, exDirectory)
                    If onDirectoryRollback IsNot Nothing Then
                        onDirectoryRollback.Invoke(prevFolderPath, newFolderPath)
                    End If
                End Try
            End If
            ' Whatever failed, including the guard against an existing target folder, reaches the
            ' caller as a BOException wrapping the original exception.
            Throw New BOException("Произошла ошибка при переводе процедуры РИ в РД", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Clones the procedure's first row under a new manproc_id, the new procedure type and the
    ''' given finish date, then saves it through Create. The source row is removed from the
    ''' in-memory table rather than marked deleted, so the dataset passed to Create holds only the
    ''' new row.
    ''' </summary>
    Public Shared Function MoveAndCreate(ByVal manager_id As Guid, ByVal procedure_id As Guid, ByVal deptor_id As Guid, ByVal new_procedure_id As Guid, ByVal ProcedureFinish As Date, ByVal user As Global.AMA.Domain.User) As ManagerProcedureDS.ManagerProcedureRow
        Dim _apz As ManagerProcedureDS = GetById(manager_id, procedure_id, deptor_id)
        Dim _apzMovedRows As ManagerProcedureDS.ManagerProcedureRow = _apz.ManagerProcedure(0)
        Dim _apzNew As ManagerProcedureDS.ManagerProcedureRow = NewManagerProcedureRow(_apz)
        _apzNew.ItemArray = _apzMovedRows.ItemArray
        _apzNew.manproc_id = Guid.NewGuid
        _apzNew.procedure_id = new_procedure_id
        _apzNew.procedure_finish = ProcedureFinish
        _log.InfoFormat("MoveProcedure: {0}; deptor= {1}", _apzMovedRows.p_shortname, _apzMovedRows.d_name)
        _apz.ManagerProcedure.RemoveManagerProcedureRow(_apz.ManagerProcedure(0))
        _apz.ManagerProcedure.AddManagerProcedureRow(_apzNew)
        ManagerProcedureBO.Create(_apz, user, Nothing)
        Return _apzNew
    End Function
    ''' <summary>
    ''' Derives the registry close date from the publication date according to the root procedure
    ''' type, which is the parent type when one exists and the type itself otherwise. N adds one
    ''' month. KP, VU, OD, RI, RD and UD add three months for a builder debtor and two otherwise.
    ''' Any other root gives Date.MinValue. Example: KP published 31 March for a non-builder gives
    ''' 31 May, while N published 31 January gives the last day of February because AddMonths clamps
    ''' to the month's end.
    ''' </summary>
    Private Shared Function GetRegCloseDateByPublicationDate(ByVal PublicationDate As Date, ByVal ProcedureId As Guid, ByVal deptorId As Guid) As Date
        Dim rootId As Guid = DefineParentId(ProcedureId)
        If rootId = Guid.Empty Then rootId = ProcedureId
        Select Case rootId
            Case DBCommon.GetGuid(DBCommon.ManagerProcedureType.N)
                Return PublicationDate.AddMonths(1)
            Case DBCommon.GetGuid(DBCommon.ManagerProcedureType.KP), _
                    DBCommon.GetGuid(DBCommon.ManagerProcedureType.VU), _
                    DBCommon.GetGuid(DBCommon.ManagerProcedureType.OD), _
                    DBCommon.GetGuid(DBCommon.ManagerProcedureType.RI), _
                    DBCommon.GetGuid(DBCommon.ManagerProcedureType.RD), _
                    DBCommon.GetGuid(DBCommon.ManagerProcedureType.UD)
                If DeptorBO.IsBuilder(deptorId, Nothing) Then
                    Return PublicationDate.AddMonths(3)
                Else
                    Return PublicationDate.AddMonths(2)
                End If
            Case Else
                Return Date.MinValue
        End Select
    End Function

    ''' <summary>
    ''' Получаем дату закрытия реестра в соответствии с накладываемыми ограничениями
    ''' </summary>
    ''' <param name="row"></param>
    ''' <returns></returns>
    Public Shared Function GetRegistryDateClosed(ByVal row As ManagerProcedureDS.ManagerProcedureRow) As Date
        ' A stored registryclose_date always wins. Otherwise the date is derived from
        ' publication_date, but only when its year is after 1900, so dates in 1900 or earlier
        ' count as no publication. With neither source the result is Date.MinValue.
        If row.Isregistryclose_dateNull Then
            If Not row.Ispublication_dateNull Then
                If row.publication_date.Year > 1900 Then
                    Return GetRegCloseDateByPublicationDate(row.publication_date, row.procedure_id, row.deptor_id)
                End If
            End If
            Return Date.MinValue
        Else
            Return row.registryclose_date
        End If
    End Function

    ''' <summary>
    ''' Lists the procedure types this manager may move the debtor's procedure to. The current type
    ''' is first reduced to its root, which is parent_id for a custom procedure. The Select Case
    ''' then picks candidate targets for that root. Each candidate is offered only if the manager
    ''' has no procedure of that type or family for this debtor yet. Root types not listed yield an
    ''' empty list.
    ''' </summary>
    Public Shared Function GetProceduresForMove(ByVal ManagerId As Guid, ByVal DeptorId As Guid, ByVal ProcedureId As Guid) As List(Of ItemList)
        Dim result As New List(Of ItemList)

        Dim dsManagerProcedure As ManagerProcedureDS = GetByManagerDeptorId(ManagerId, DeptorId)

        ' Filter fragment shared by every transition check below; the Guids are inserted as quoted
        ' strings in DataView filter syntax.
        Dim rfProcedures As String = $"manager_id='{ManagerId}' AND deptor_id='{DeptorId}'"

        ' Throws if ProcedureId is unknown, since row 0 is read without a count check.
        Dim procRow As ProcedureDS.ProcedureRow = ProcedureBO.GetById(ProcedureId, Nothing, Nothing).Procedure(0)
        Dim RootProcedureId As Guid = If(procRow.custom, procRow.parent_id, procRow.procedure_id)
        Select Case RootProcedureId
            Case DBCommon.GetGuid(DBCommon.ManagerProcedureType.N)
                AddValidTransitions(dsManagerProcedure, result, DBCommon.GetGuid(DBCommon.ManagerProcedureType.NN), DBCommon.GetGuid(DBCommon.ManagerProcedureType.NN), rfProcedures)
                ' OD is offered only when KP was offered, that is, when the manager has no KP
                ' procedure or KP child for this debtor yet. The NN case links ODN to KPN by the
                ' same rule.
                Dim IsAdded As Boolean = AddValidTransitions(dsManagerProcedure, result, DBCommon.GetGuid(DBCommon.ManagerProcedureType.KP), DBCommon.GetGuid(DBCommon.ManagerProcedureType.KP), rfProcedures)
                AddValidTransitions(dsManagerProcedure, result, DBCommon.GetGuid(DBCommon.ManagerProcedureType.VU), DBCommon.GetGuid(DBCommon.ManagerProcedureType.VU), rfProcedures)
                If IsAdded Then
                    AddValidTransitions(dsManagerProcedure, result, DBCommon.GetGuid(DBCommon.ManagerProcedureType.OD), DBCommon.GetGuid(DBCommon.ManagerProcedureType.OD), rfProcedures)
                End If
            Case DBCommon.GetGuid(DBCommon.ManagerProcedureType.NN)
                ' Here KPN is checked against procedures whose parent is KP, so an existing KP
                ' child of another kind also blocks the offer.
                Dim IsAdded As Boolean = AddValidTransitions(dsManagerProcedure, result, DBCommon.GetGuid(DBCommon.ManagerProcedureType.KPN), DBCommon.GetGuid(DBCommon.ManagerProcedureType.KP), rfProcedures)
                AddValidTransitions(dsManagerProcedure, result, DBCommon.GetGuid(DBCommon.ManagerProcedureType.VUN), DBCommon.GetGuid(DBCommon.ManagerProcedureType.VU), rfProcedures)
                If IsAdded Then
                    AddValidTransitions(dsManagerProcedure, result, DBCommon.GetGuid(DBCommon.ManagerProcedureType.ODN), DBCommon.GetGuid(DBCommon.ManagerProcedureType.OD), rfProcedures)
                End If
            Case DBCommon.GetGuid(DBCommon.ManagerProcedureType.KP)
                AddValidTransitions(dsManagerProcedure, result, DBCommon.GetGuid(DBCommon.ManagerProcedureType.VU), DBCommon.GetGuid(DBCommon.ManagerProcedureType.VU), rfProcedures)
                AddValidTransitions(dsManagerProcedure, result, DBCommon.GetGuid(DBCommon.ManagerProcedureType.KPN), DBCommon.GetGuid(DBCommon.ManagerProcedureType.KPN), rfProcedures)
            Case DBCommon.GetGuid(DBCommon.ManagerProcedureType.KPN)
                AddValidTransitions(dsManagerProcedure, result, DBCommon.GetGuid(DBCommon.ManagerProcedureType.VUN), DBCommon.GetGuid(DBCommon.ManagerProcedureType.VU), rfProcedures)
            Case DBCommon.GetGuid(DBCommon.ManagerProcedureType.VU)
                AddValidTransitions(dsManagerProcedure, result, DBCommon.GetGuid(DBCommon.ManagerProcedureType.KP), DBCommon.GetGuid(DBCommon.ManagerProcedureType.KP), rfProcedures)
                AddValidTransitions(dsManagerProcedure, result, DBCommon.GetGuid(DBCommon.ManagerProcedureType.VUN), DBCommon.GetGuid(DBCommon.ManagerProcedureType.VUN), rfProcedures)
            Case DBCommon.GetGuid(DBCommon.ManagerProcedureType.VUN)
                AddValidTransitions(dsManagerProcedure, result, DBCommon.GetGuid(DBCommon.ManagerProcedureType.KPN), DBCommon.GetGuid(DBCommon.ManagerProcedureType.KP), rfProcedures)
            Case DBCommon.GetGuid(DBCommon.ManagerProcedureType.OD)
                AddValidTransitions(dsManagerProcedure, result, DBCommon.GetGuid(DBCommon.ManagerProcedureType.KP), DBCommon.GetGuid(DBCommon.ManagerProcedureType.KP), rfProcedures)
                AddValidTransitions(dsManagerProcedure, result, DBCommon.GetGuid(DBCommon.ManagerProcedureType.ODN), DBCommon.GetGuid(DBCommon.ManagerProcedureType.ODN), rfProcedures)
            Case DBCommon.GetGuid(DBCommon.ManagerProcedureType.ODN)
                AddValidTransitions(dsManagerProcedure, result, DBCommon.GetGuid(DBCommon.ManagerProcedureType.KPN), DBCommon.GetGuid(DBCommon.ManagerProcedureType.KP), rfProcedures)
            Case DBCommon.GetGuid(DBCommon.ManagerProcedureType.RD)
                AddValidTransitions(dsManagerProcedure, result, DBCommon.GetGuid(DBCommon.ManagerProcedureType.RI), DBCommon.GetGuid(DBCommon.ManagerProcedureType.RI), rfProcedures)
                AddValidTransitions(dsManagerProcedure, result, DBCommon.GetGuid(DBCommon.ManagerProcedureType.UD), DBCommon.GetGuid(DBCommon.ManagerProcedureType.UD), rfProcedures)
            Case DBCommon.GetGuid(DBCommon.ManagerProcedureType.RI)
                ' RD is offered only when the current procedure has no parent or is not custom;
                ' for a custom procedure RootProcedureId is its parent, which differs from its own
                ' procedure_id.
                If procRow.Isparent_idNull OrElse procRow.procedure_id = RootProcedureId Then
                    AddRITransitions(dsManagerProcedure, result, rfProcedures)
                End If
                AddValidTransitions(dsManagerProcedure, result, DBCommon.GetGuid(DBCommon.ManagerProcedureType.UD), DBCommon.GetGuid(DBCommon.ManagerProcedureType.UD), rfProcedures)
        End Select

        Return result
    End Function

    ''' <summary>
    ''' Returns True and adds candidates only when the filtered view is empty. The view is empty
    ''' when no procedure of this manager for this debtor has procedure_id equal to procedure_id or
    ''' a parent equal to p_procedure_id. The filter is set on the dataset's shared DefaultView and
    ''' left there, so each call replaces the previous filter.
    ''' </summary>
    Private Shared Function AddValidTransitions(ByVal ds As ManagerProcedureDS, ByVal arr As List(Of ItemList), ByVal procedure_id As Guid, ByVal p_procedure_id As Guid, ByVal q As String) As Boolean
        Dim IsAdded As Boolean = False
        ds.ManagerProcedure.DefaultView.RowFilter = q & $" AND (procedure_id='{procedure_id}' OR p_parent_id='{p_procedure_id}')"
        If ds.ManagerProcedure.DefaultView.Count = 0 Then
            AddProceduresByType(arr, procedure_id)
            IsAdded = True
        End If
        Return IsAdded
    End Function

    ''' <summary>
    ''' Adds each procedure returned by ProcedureBO.GetByParentId for procedure_id that is not
    ''' custom and has a parent. Each one goes in as its readable name paired with its id.
    ''' </summary>
    Private Shared Sub AddProceduresByType(ByVal arr As List(Of ItemList), ByVal procedure_id As Guid)
        Dim dsProcedure As ProcedureDS = ProcedureBO.GetByParentId(procedure_id)
        For Each procRow As ProcedureDS.ProcedureRow In dsProcedure.Procedure
            If Not procRow.custom AndAlso Not procRow.Isparent_idNull Then
                arr.Add(New ItemList(procRow.readablename, procRow.procedure_id))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Unlike AddValidTransitions, this offers RD itself rather than the procedures found under it.
    ''' It does so only when the manager has neither an RD procedure nor one whose parent is RD for
    ''' this debtor. An RD id missing from the procedure table adds nothing.
    ''' </summary>
    Private Shared Sub AddRITransitions(ByVal ds As ManagerProcedureDS, ByVal arr As List(Of ItemList), ByVal q As String)
        Dim _rdGuid As Guid = DBCommon.GetGuid(DBCommon.ManagerProcedureType.RD)
        ds.ManagerProcedure.DefaultView.RowFilter = $"{q} AND (procedure_id = '{_rdGuid}' OR p_parent_id='{_rdGuid}')"
        ' Если РД отсутствует у управляющего, добавляем только ее
        If ds.ManagerProcedure.DefaultView.Count = 0 Then
            Dim dsProcedure As ProcedureDS = ProcedureBO.GetById(_rdGuid, Nothing, Nothing)
            If dsProcedure.Procedure.Count > 0 Then
                Dim procedure As ProcedureDS.ProcedureRow = dsProcedure.Procedure(0)
                arr.Add(New ItemList(procedure.readablename, procedure.procedure_id))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills m_shortname for every row from the manager's first, middle and last names, changing
    ''' the rows in place.
    ''' </summary>
    Private Shared Sub FillManagerShortName(ByVal ds As ManagerProcedureDS)
        For Each row As ManagerProcedureDS.ManagerProcedureRow In ds.ManagerProcedure
            row.m_shortname = GALRIRIX.AMA.Common.StringUtils.ShortName(row.m_firstname, row.m_middlename, row.m_lastname)
        Next
    End Sub

    ''' <summary>
    ''' Showing closed procedures returns the same dataset instance. Otherwise a new dataset
    ''' receives copies of the rows whose closed flag is false, and the original stays untouched.
    ''' </summary>
    Private Shared Function FilterByClosed(ByVal IsShowClosed As Boolean, ByVal ds As ManagerProcedureDS) As ManagerProcedureDS
        If IsShowClosed Then
            Return ds
        Else
            Dim filteredDs As New ManagerProcedureDS
            filteredDs.Merge(ds.ManagerProcedure.Select("closed=false"))
            Return filteredDs
        End If
    End Function

    ''' <summary>
    ''' Returns the parent_id of the procedure type, or Guid.Empty when the type is unknown or has
    ''' no parent. GetRegCloseDateByPublicationDate falls back to the type itself on Guid.Empty.
    ''' </summary>
    Public Shared Function DefineParentId(ByVal ProcedureID As Guid) As Guid
        Dim ds As ProcedureDS = ProcedureBO.GetById(ProcedureID, Nothing, Nothing)
        Dim ParentID As Guid = Guid.Empty
        If ds.Procedure.Count > 0 Then
            Dim dr As ProcedureDS.ProcedureRow = ds.Procedure.Item(0)
            If Not dr.Isparent_idNull Then ParentID = dr.parent_id
        End If
        Return ParentID
    End Function

    ''' <summary>
    ''' Same result as the overload above, read through the given connection and optional
    ''' transaction so it can run inside an open transaction.
    ''' </summary>
    Public Shared Function DefineParentId(ByVal ProcedureID As Guid, ByVal conn As IDbConnection, Optional ByVal tr As IDbTransaction = Nothing) As Guid
        Dim ds As ProcedureDS = ProcedureBO.GetByIdAndConnection(ProcedureID, conn, tr)
        Dim ParentID As Guid = Guid.Empty
        If ds.Procedure.Count > 0 Then
            Dim dr As ProcedureDS.ProcedureRow = ds.Procedure.Item(0)
            If Not dr.Isparent_idNull Then ParentID = dr.parent_id
        End If
        Return ParentID
    End Function

    ''' <summary>
    ''' True when the procedure type is KP, OD or RI, or a direct child of one of them. Only one
    ''' level of parent is checked.
    ''' </summary>
    Public Shared Function IsShowRegistryClosed(ByVal ProcedureID As Guid) As Boolean
        Dim ParentID As Guid = DefineParentId(ProcedureID)
        Return ProcedureID = DBCommon.GetGuid(DBCommon.ManagerProcedureType.KP) OrElse _
               ProcedureID = DBCommon.GetGuid(DBCommon.ManagerProcedureType.OD) OrElse _
               ProcedureID = DBCommon.GetGuid(DBCommon.ManagerProcedureType.RI) OrElse _
               ParentID = DBCommon.GetGuid(DBCommon.ManagerProcedureType.KP) OrElse _
               ParentID = DBCommon.GetGuid(DBCommon.ManagerProcedureType.OD) OrElse _
               ParentID = DBCommon.GetGuid(DBCommon.ManagerProcedureType.RI)
    End Function

    ''' <summary>
    ''' Loads the procedures matching a debtor and a procedure id through selectByDepProcParID. Any
    ''' failure, including a query error, is wrapped in BOException.
    ''' </summary>
    Public Shared Function GetByDepProcParID(ByVal DeptorID As Guid, ByVal ProcedureID As Guid) As ManagerProcedureDS
        Try
            Dim dao As New ManagerProcedureDAO(DB.g_Connection)
            Dim ds As New ManagerProcedureDS
            dao.oleDBDA.SelectCommand = dao.selectByDepProcParID
            DbCommandExtension.AddWithValue(dao.selectByDepProcParID, "@deptor_id", DBCommon.DBValue(DeptorID))
            DbCommandExtension.AddWithValue(dao.selectByDepProcParID, "@procedure_id", DBCommon.DBValue(ProcedureID))
            dao.oleDBDA.Fill(ds)
            Return ds
        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка процедур", ex)
        End Try
    End Function

    ''' <summary>
    ''' Uses the first procedure row only, so an empty dataset throws.
    ''' </summary>
    Public Shared Function GetDataForBudget(ByVal dsMP As ManagerProcedureDS) As Date

        Return GetEndingDate(dsMP.ManagerProcedure.Item(0))

    End Function

    ''' <summary>
    ''' Returns the later of procedure_finish and a set procedure_continue. Example: finish on 1
    ''' March and continue on 1 June give 1 June. A continue date that is earlier, equal or null
    ''' gives the finish date.
    ''' </summary>
    Public Shared Function GetEndingDate(ByVal proc As ManagerProcedureDS.ManagerProcedureRow) As Date
        If (Not proc.Isprocedure_continueNull) AndAlso _
                proc.procedure_continue > proc.procedure_finish Then
            Return proc.procedure_continue
        End If
        Return proc.procedure_finish
    End Function

    ''' <summary>
    ''' Appends to foundation a phrase naming the court act the procedure rests on: the kind of act,
    ''' the court in the prepositional case, the date, an optional resolute-part date and the case
    ''' number. Nothing is appended when isByBeginFoundation is False and appointFoundation is -1.
    ''' Nothing is appended either when the contact_id court is not found.
    ''' </summary>
    Public Shared Sub GetFoundation(ByVal managerProc As ManagerProcedureDS.ManagerProcedureRow, ByVal foundation As StringBuilder, Optional ByVal isByBeginFoundation As Boolean = True)

        Dim row As ManagerProcedureDS.ManagerProcedureRow = managerProc

        If ((Not isByBeginFoundation) AndAlso (row.appointFoundation = -1)) Then
            Exit Sub
        Else

            ' contact_id must be set, because the typed row throws when the property is read while
            ' null.
            Dim dsCourt As ContactDS = ContactBO.GetById(row.contact_id, Nothing, Nothing)
            If dsCourt.Contact.Count > 0 Then

                ' Resolution wording is chosen whenever beginFoundation says so. Outside begin
                ' mode, every other value falls to the definition wording. The last branch names
                ' the court from the begin_foundation_court text instead of the contact.
                If row.beginFoundation = BeginFoundation.resolution Then
                    foundation.Append("решения ").Append(GALRIRIX.AMA.Common.StringUtils.GetTextToPadezh(dsCourt.Contact(0).lastname, Padezh.PREDLOJ)).Append(" ")
                ElseIf row.beginFoundation = BeginFoundation.definition OrElse Not isByBeginFoundation Then
                    foundation.Append("определения ").Append(GALRIRIX.AMA.Common.StringUtils.GetTextToPadezh(dsCourt.Contact(0).lastname, Padezh.PREDLOJ)).Append(" ")
                Else
                    foundation.Append("постановления ").Append(GALRIRIX.AMA.Common.StringUtils.GetTextToPadezh(row.begin_foundation_court, Padezh.PREDLOJ)).Append(" ")
                End If

                foundation.Append("от ")
                ' Begin mode dates the act by procedure_start with a four-digit year and the "г."
                ' mark. Otherwise it uses assigned_manager_date with a two-digit year, or
                ' Util.MinDate when that date is null.
                If isByBeginFoundation Then
                    foundation.Append(Util.GetDate(row.procedure_start, Util.DateFormat.DDMMYYYY)).Append(" г. ")
                Else
                    Dim dateProcDefinition As Date = Util.MinDate
                    If Not row.Isassigned_manager_dateNull Then
                        dateProcDefinition = row.assigned_manager_date
                    End If
                    foundation.Append(Util.GetDate(dateProcDefinition, Util.DateFormat.DDMMYY)).Append(" ")
                End If
                If Not row.Isassigned_manager_resoluteNull Then
                    foundation.Append("(резолютивная часть объявлена ").Append(Util.GetDate(row.assigned_manager_resolute, Util.DateFormat.DDMMYYYY)).Append(" г.) ")
                End If

                foundation.Append("по делу ")
                ' "№ " is prefixed unless the chosen case number already contains the sign.
                Dim verdict As String = If(isByBeginFoundation, row.verdict_def_id, row.verdict_id)
                If verdict.IndexOf("№") = -1 Then foundation.Append("№ ")
                ' Only the case number for the current mode is read.
                foundation.Append(verdict)

            End If

            row = Nothing
        End If
    End Sub


End Class
End Namespace
