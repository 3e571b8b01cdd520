' Moves creditor claims between queues and parts of a creditor registry, and copies registry
' version chains together with their claims, histories and pawns. Each of the three move methods
' opens one ReadCommitted transaction on the shared DB.g_Connection. It hands that transaction to
' every DAO command and CreditorRegistryBO helper it calls, and on failure rolls back and rethrows
' as BOException. The copy methods instead work on a transaction or DAO passed in. A moved claim
' is either pointed at the creditor's existing registry in the destination, or that registry is
' first moved or copied there, with numbers drawn from GetNextNumberLine, GetNextNumber and
' GetNextCreditorNumberByQueue. CreateCreditorRegistry relies on CopyCreditorRegistriesByRoot to
' clone registry chains before cloning the claims attached to each clone.
Imports System.Windows.Forms
Imports GALRIRIX.AMA.Common
Imports GALRIRIX.AMA.Data.DAO

Namespace BO
Partial Public Class CreditorClaimBO

    ''' <summary>
    ''' Moves a claim into queue queueTo, part partTo of procedure manprocId inside one transaction
    ''' that is committed only at the end. If the claim's registry holds a single unreferenced
    ''' active claim, the registry itself is moved; if the creditor already has a registry in the
    ''' target, the claim is pointed at it and the emptied registry is deleted. Otherwise the claim
    ''' is pointed at an existing or freshly copied target registry, after the user confirms any
    ''' duplicate in a Yes/No dialog owned by mainForm. Answering No rolls back and returns without
    ''' an exception.
    ''' </summary>
    Public Shared Sub MoveDraftToOtherQueue(claimRow As CreditorRegistryDS.CreditorClaimRow, queueTo As Byte, partTo As Byte,
                                            manprocId As Guid, mainForm As IWin32Window, ByRef newClaimGroupId As Guid)
        ' Captured before the transaction. When True, the moved claim gets new numbers in the
        ' target queue at the end, and a registry moved whole gets a new number line.
        Dim include As Boolean = claimRow.include
        Dim daoReg As CreditorRegistryDAO = Nothing
        Dim daoClaim As CreditorClaimDAO = Nothing
        Dim local_trans As IDbTransaction = Nothing

        ' Both numbers are drawn before the transaction starts and without it, so they reflect the
        ' target queue as it stood before this move; they are written only when include is True.
        Dim nextNumberLine As Long = GetNextNumberLine(manprocId, queueTo, partTo, Guid.Empty)
        Dim nextNumber As Long = GetNextNumber(manprocId, Guid.Empty, queueTo)

        Try
            daoClaim = New CreditorClaimDAO(DB.g_Connection)
            daoReg = New CreditorRegistryDAO(DB.g_Connection)
            local_trans = daoClaim.conn.BeginTransaction(IsolationLevel.ReadCommitted)

            'Выбираем активные требования реестра, на основании которых нет ссылок
            daoClaim.oleDBDA.SelectCommand = daoClaim.selectByRegistryIDCommand
            daoClaim.oleDBDA.SelectCommand.Transaction = local_trans
            ' Appends filters to the select text so that only current root versions of
            ' non-archived claims with no claim_ref_id are filled; the count of these decides the
            ' branch below.
            daoClaim.oleDBDA.SelectCommand.CommandText &= " AND claim_ref_id IS NULL AND CC.root_id=CC.claim_id AND CC.is_archive=False"
            daoClaim.oleDBDA.SelectCommand.AddWithValue("@registry_id", DBCommon.DBValue(claimRow.registry_id))
            Dim ddsRefs As New CreditorRegistryDS
            daoClaim.oleDBDA.Fill(ddsRefs)

            Dim ds As New CreditorRegistryDS
            'Получаем родительский (текущий) реестр (из которого переносится требование)
            CreditorRegistryBO.GetById(claimRow.registry_id, ds, local_trans)
            ' GetById is expected to fill one registry row; if none is filled, indexing row 0
            ' throws into the Catch, which rolls back.
            Dim currentRegRow As CreditorRegistryDS.CreditorRegistryRow = ds.CreditorRegistry(0)
            'Проверяем, какие реестры уже существуют в очереди, в которую переносим
            Dim dsQueueTo As New CreditorRegistryDS
            ' Looks for a registry of the same creditor (contact_id) already in the target queue
            ' and part; whether one exists decides between repointing claims and moving or copying
            ' the registry.
            CreditorRegistryBO.GetByCreditor(currentRegRow.manproc_id, queueTo, partTo, currentRegRow.contact_id, dsQueueTo, False, local_trans)

            ' Exactly one unreferenced active claim lets the registry be moved as a whole; any
            ' other count, including zero, takes the copy-and-repoint branch.
            If ddsRefs.CreditorClaim.Count = 1 Then 'то есть только одно требование без рефов

                'В случае если в целевой очереди нет реестра кредитора,
                'то переносим его
                If dsQueueTo.CreditorRegistry.Count = 0 Then
                    ' A registry entering the new queue gets a number line for that queue and
                    ' part, drawn inside the transaction, and takes the claim's date_in as its
                    ' own.
                    If include Then
                        Dim number_line As Long = CreditorRegistryBO.GetNextNumberLine(manprocId, queueTo, partTo, Guid.Empty, local_trans)
                        daoReg.updateDateInAndNumberCommand.Transaction = local_trans
                        daoReg.updateDateInAndNumberCommand.AddWithValue("@number_line", DBCommon.DBValue(number_line))
                        daoReg.updateDateInAndNumberCommand.AddWithValue("@date_in", DBCommon.DBValue(claimRow.date_in))
                        daoReg.updateDateInAndNumberCommand.AddWithValue("@registry_id", DBCommon.DBValue(claimRow.registry_id))
                        daoReg.updateDateInAndNumberCommand.ExecuteNonQuery()
                    End If

                    ' The claims keep their registry_id, so changing the registry's queue and part
                    ' carries them along.
                    daoReg.updateQueueAndPartCommand.Transaction = local_trans
                    daoReg.updateQueueAndPartCommand.AddWithValue("@queue", DBCommon.DBValue(queueTo))
                    daoReg.updateQueueAndPartCommand.AddWithValue("@part", DBCommon.DBValue(partTo))
                    daoReg.updateQueueAndPartCommand.AddWithValue("@registry_id", DBCommon.DBValue(claimRow.registry_id))
                    daoReg.updateQueueAndPartCommand.ExecuteNonQuery()
                Else
                    ' Only the first registry the lookup returns is used as the target.
                    Dim targetRegRow As CreditorRegistryDS.CreditorRegistryRow = dsQueueTo.CreditorRegistry(0)

                    'В требованиях изменяем реестр на целевой
                    UpdateRegistryIdInClaims(daoClaim, local_trans, claimRow.claim_id, targetRegRow.registry_id)
                    'Удаляем родительский реестр, так как у него не осталось требований
                    Dim dReg As New List(Of CreditorRegistryDS.CreditorRegistryRow)
                    dReg.Add(currentRegRow)
                    CreditorRegistryBO.Delete(dReg, False, local_trans, False, 0D, 0D)
                End If

            Else 'Если также есть рефы

                'Смотрим, есть ли в очереди требования того же кредитора
                daoClaim.oleDBDA.SelectCommand = daoClaim.selectByCreditorByQueueAndPartCommand
                daoClaim.oleDBDA.SelectCommand.Transaction = local_trans
                ' Only unreferenced claims of this creditor in the target queue and part are
                ' compared for duplicates.
                daoClaim.oleDBDA.SelectCommand.CommandText &= " AND claim_ref_id IS NULL"
                daoClaim.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manprocId))
                daoClaim.oleDBDA.SelectCommand.AddWithValue("@contact_id", DBCommon.DBValue(claimRow._contact_id))
                daoClaim.oleDBDA.SelectCommand.AddWithValue("@queue", DBCommon.DBValue(queueTo))
                daoClaim.oleDBDA.SelectCommand.AddWithValue("@part", DBCommon.DBValue(partTo))
                Dim dds As New CreditorRegistryDS
                daoClaim.oleDBDA.Fill(dds)

                ' Duplicates are found in two ways: any target claim with an equal claim_sum, or
                ' any whose claim_group_id equals this claim's casebook_doc_id. When
                ' casebook_doc_id is null, ancestorId stays Guid.Empty and is compared as such.
                Dim ancestorId As Guid = Guid.Empty

                'Проверяем наличие такого же требования
                Dim existSameClaim As Boolean = dds.CreditorClaim.Any(Function(c) c.claim_sum = claimRow.claim_sum)

                If Not claimRow.Iscasebook_doc_idNull Then
                    ancestorId = claimRow.casebook_doc_id
                End If

                'Проверяем наличие требований с таким же предком (с тем же документом)
                Dim existClaimFromCasebook As Boolean = dds.CreditorClaim.Any(Function(c) c.claim_group_id = ancestorId)

                Dim partStr As String = String.Empty

                ' The part wording is added only for queue 3 and QUEUE_MAIN_BUILDINGS, and only
                ' for parts 1, 2 and 4; for example, queue 3 with part 4 appends the penalty
                ' phrase, while any other pair leaves partStr empty.
                If queueTo = 3 OrElse queueTo = QUEUE_MAIN_BUILDINGS Then
                    Select Case partTo
                        Case 1
                            partStr = ", обеспеченных залогом"
                        Case 2
                            partStr = ", не обеспеченных залогом"
                        Case 4
                            partStr = ", штрафных санкций"
                    End Select
                End If

                Dim alertStr As String = String.Empty

                ' An equal sum takes precedence when both matches exist. The CaseBook text has no
                ' {1} slot, so the sum is not shown in that message.
                If existSameClaim Then

                    alertStr = "Требование кредитора ""{0}"" на сумму {1} руб. уже существует в {2}-й очереди{3}. "

                ElseIf existClaimFromCasebook Then

                    alertStr = "Требование кредитора ""{0}"", загруженное с CaseBook, уже существует в {2}-й очереди{3}. "

                End If

                ' The placeholders are {0} creditor name, {1} claim sum, {2} target queue and {3}
                ' part wording, and the question names a claim or a draft depending on include.
                ' Answering No rolls back the open transaction before any row has been written.
                If (existSameClaim OrElse existClaimFromCasebook) AndAlso Not Alert.YesNo(mainForm, String.Format(alertStr, claimRow._name, claimRow.claim_sum, queueTo, partStr) & String.Format("Вы действительно хотите перенести {0}?", IIf(include, "требование", "черновик требования"))) Then
                    local_trans.Rollback()
                    Exit Sub
                End If

                ' With no target registry, the creditor's registry is copied into the target queue
                ' and part rather than moved, because the old registry still holds other claims.
                If dsQueueTo.CreditorRegistry.Count = 0 Then

                    Dim dsOldRegistry As New CreditorRegistryDS
                    daoReg.oleDBDA.SelectCommand = daoReg.selectAllByRegistryCommand
                    daoReg.oleDBDA.SelectCommand.Transaction = local_trans
                    daoReg.oleDBDA.SelectCommand.AddWithValue("@registry_id", DBCommon.DBValue(claimRow.registry_id))
                    ' Fills the rows that selectAllByRegistryCommand returns for the claim's
                    ' registry; the roots among them (registry_id = root_id) drive the copy.
                    daoReg.oleDBDA.Fill(dsOldRegistry)

                    Dim dsNewRegistry As New CreditorRegistryDS
                    Dim currentRootRow As CreditorRegistryDS.CreditorRegistryRow = Nothing

                    ' The copy helper inserts rows and updates root and prev links through these
                    ' commands, so each must join the transaction first.
                    daoReg.InsertCommand.Transaction = local_trans
                    daoReg.updateIsRootCommand.Transaction = local_trans
                    daoReg.updatePrevCommand.Transaction = local_trans

                    For Each currentRootRow In dsOldRegistry.CreditorRegistry.Select("registry_id = root_id")
                        ManagerProcedureBO.CopyCreditorRegistriesByRootId(daoReg, dsOldRegistry, dsNewRegistry, currentRootRow, currentRootRow.manproc_id, Guid.Empty, local_trans, queueTo, partTo, Nothing)
                    Next

                    ' Rows with no next_id are the newest versions in the copied set. The claim is
                    ' pointed at each such row's _new_id in turn, so if several chains were
                    ' copied, the last one processed wins.
                    For Each currentRootRow In dsNewRegistry.CreditorRegistry.Select("next_id is null")
                        UpdateRegistryIdInClaims(daoClaim, local_trans, claimRow.claim_id, currentRootRow._new_id)
                    Next

                Else
                    'В требованиях изменяем реестр на целевой
                    Dim targetReg As CreditorRegistryDS.CreditorRegistryRow = dsQueueTo.CreditorRegistry(0)
                    ' As in the single-claim branch, the first registry of the creditor in the
                    ' target is reused.
                    UpdateRegistryIdInClaims(daoClaim, local_trans, claimRow.claim_id, targetReg.registry_id)
                End If
            End If

            ' Writes the numbers drawn before the transaction. Drafts, where include is False,
            ' keep their existing numbers.
            If include Then
                daoClaim.updateClaimNumbersCommand.Transaction = local_trans
                daoClaim.updateClaimNumbersCommand.AddWithValue("@new_number_line", DBCommon.DBValue(nextNumberLine))
                daoClaim.updateClaimNumbersCommand.AddWithValue("@new_claim_no", DBCommon.DBValue(nextNumber))
                daoClaim.updateClaimNumbersCommand.AddWithValue("@claim_id", DBCommon.DBValue(claimRow.claim_id))
                daoClaim.updateClaimNumbersCommand.ExecuteNonQuery()
            End If

            ' This is the only commit; the one early exit has already rolled back.
            local_trans.Commit()

        Catch ex As Exception
            ' local_trans is still Nothing if creating the DAOs or starting the transaction
            ' failed, so only a started transaction is rolled back. The caught exception becomes
            ' the InnerException.
            If local_trans IsNot Nothing Then
                local_trans.Rollback()
            End If
            Throw New BOException("Ошибка при переносе черновика требования в другую очередь", ex)
        End Try

    End Sub


    ''' <summary>
    ''' Excludes the claim from its registry as of date_move with the given reason, then creates a
    ''' new included, voting claim for building_sum in queue and part for the same creditor. Numbers
    ''' and a group id passed in as non-zero or non-empty are reused; otherwise they are drawn and
    ''' written back through the ByRef parameters, so the caller sees the values used. Returns the
    ''' new claim row.
    ''' </summary>
    Public Shared Function MoveToRegistryFromBuilding(ByVal claimRow As CreditorRegistryDS.CreditorClaimRow, queue As Byte, part As Byte, date_move As Date, reason As String,
                                                      ByRef newClaimNumberLine As Long, ByRef newClaimNo As Long, ByRef newClaimGroupId As Guid) As CreditorRegistryDS.CreditorClaimRow

        Dim local_trans As IDbTransaction = Nothing

        Try
            Dim daoClaim As New CreditorClaimDAO(DB.g_Connection)
            local_trans = daoClaim.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            ' The adapter's update command joins the transaction before the exclusion is saved.
            daoClaim.oleDBDA.UpdateCommand.Transaction = local_trans

            Dim ds_registry As New CreditorRegistryDS
            CreditorRegistryBO.GetById(claimRow.registry_id, ds_registry, local_trans)
            Dim registryRow As CreditorRegistryDS.CreditorRegistryRow = ds_registry.CreditorRegistry(0)

            Dim ds As New CreditorRegistryDS
            ' The claim is reread from the database rather than taken from claimRow. Only
            ' exclude_date and exclude_reason change on the stored row, and GetChanges(Modified)
            ' sends just that row.
            GetById(claimRow.claim_id, ds, local_trans, Nothing)
            Dim oldClaim_Row As CreditorRegistryDS.CreditorClaimRow = ds.CreditorClaim(0)
            oldClaim_Row.exclude_date = date_move
            oldClaim_Row.exclude_reason = reason
            daoClaim.oleDBDA.Update(ds.GetChanges(DataRowState.Modified))

            Dim dsNew As New CreditorRegistryDS

            ' Zero means the caller has no number yet. For example, passing 0 and 0 draws both
            ' numbers within the transaction and returns them to the caller.
            If newClaimNumberLine = 0 Then
                newClaimNumberLine = GetNextNumberLine(registryRow.manproc_id, queue, part, Guid.Empty, local_trans)
            End If

            If newClaimNo = 0 Then
                newClaimNo = GetNextNumber(registryRow.manproc_id, Guid.Empty, queue, local_trans)
            End If

            ' A group id is produced only when the source claim belongs to a group; a non-empty
            ' newClaimGroupId that is passed in is kept.
            If Not claimRow.Isclaim_group_idNull AndAlso newClaimGroupId = Guid.Empty Then
                newClaimGroupId = Guid.NewGuid
            End If

            Dim claimRowNew As CreditorRegistryDS.CreditorClaimRow = NewCreditorClaimRow(dsNew)
            claimRowNew.claim_no = newClaimNo
            claimRowNew.number_line = newClaimNumberLine
            ' The new claim's sum is the source's building_sum, not its claim_sum.
            claimRowNew.claim_sum = claimRow.building_sum
            claimRowNew.claim = claimRow.claim
            claimRowNew.date_in = date_move
            claimRowNew.reason = reason
            claimRowNew.canvote = True
            claimRowNew.include = True

            If Not claimRow.Isclaim_group_idNull Then
                claimRowNew.claim_group_id = newClaimGroupId
            End If

            dsNew.CreditorClaim.AddCreditorClaimRow(claimRowNew)

            Dim d As New CreditorRegistryDS
            ' Fetches the active registries of the procedure in the target queue and part; the
            ' first one with the same contact_id receives the new claim.
            CreditorRegistryBO.GetList2(registryRow.manproc_id, d, queue, part, False, RegistryFilter.ActiveOnly, local_trans, False, Nothing, True)
            Dim regRow As CreditorRegistryDS.CreditorRegistryRow = d.CreditorRegistry.FirstOrDefault(Function(c) c.contact_id = registryRow.contact_id)

            If Not regRow Is Nothing Then
                claimRowNew.registry_id = regRow.registry_id
            Else
                ' No registry of this creditor exists in the target, so a new one is added to
                ' dsNew with a creditor number and number line for the target queue and part, and
                ' with date_in set to date_move.
                Dim r_n As CreditorRegistryDS.CreditorRegistryRow = CreditorRegistryBO.NewCreditorRegistryRow(dsNew)
                r_n.creditor_no = CreditorRegistryBO.GetNextCreditorNumberByQueue(registryRow.manproc_id, registryRow.contact_id, queue, local_trans)
                r_n.number_line = CreditorRegistryBO.GetNextNumberLine(registryRow.manproc_id, queue, part, Guid.Empty, local_trans)
                r_n.date_in = date_move
                r_n.contact_id = registryRow.contact_id
                r_n.queue = queue
                r_n.part = part
                r_n.manproc_id = registryRow.manproc_id
                dsNew.CreditorRegistry.AddCreditorRegistryRow(r_n)
            End If

            ' Saves dsNew, holding the new claim and any new registry, inside the same
            ' transaction.
            Create(dsNew, "", local_trans)

            Return claimRowNew

        Catch ex As Exception
            If local_trans IsNot Nothing Then
                local_trans.Rollback()
            End If
            Throw New BOException("Ошибка при переносе требования в реестр кредиторов", ex)
        End Try
    End Function


    ''' <summary>
    ''' Moves the first claim of ds into the given queue, part 0, for the creditor of ds's first
    ''' registry row. A copy of the claim is pointed either at the creditor's existing registry in
    ''' that queue or at a new registry built here. Update then receives the copy, the original row
    ''' and the transaction.
    ''' </summary>
    Public Shared Sub MoveCurrentClaimToOtherQueue(ds As CreditorRegistryDS, queue As Byte, manProcId As Guid)
        Dim local_trans As IDbTransaction = Nothing
        Try
            Dim daoClaim As New CreditorClaimDAO(DB.g_Connection)
            local_trans = daoClaim.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            daoClaim.oleDBDA.UpdateCommand.Transaction = local_trans

            Dim curClaimRow As CreditorRegistryDS.CreditorClaimRow = ds.CreditorClaim(0)
            Dim oldContactId As Guid = ds.CreditorRegistry(0).contact_id
            Dim dsCloned As New CreditorRegistryDS
            ' ImportRow puts a copy of the row into a separate dataset, so the row in ds is left
            ' unchanged while the copy is retargeted.
            dsCloned.CreditorClaim.ImportRow(curClaimRow)
            Dim curClaimRowCloned As CreditorRegistryDS.CreditorClaimRow = dsCloned.CreditorClaim(0)
            ' Part 0 is used both for the lookup and for any new registry. The lookup fills
            ' dsCloned, which is the dataset later passed to Update.
            CreditorRegistryBO.GetByCreditor(manProcId, queue, 0, oldContactId, dsCloned, False, local_trans)

            If dsCloned.CreditorRegistry.Count > 0 Then
                curClaimRowCloned.registry_id = dsCloned.CreditorRegistry(0).registry_id
            Else
                Dim r As CreditorRegistryDS.CreditorRegistryRow = CreditorRegistryBO.NewCreditorRegistryRow(dsCloned)
                ' The new row's registry_id, assigned when the row is created, is linked to the
                ' claim before the row is added.
                curClaimRowCloned.registry_id = r.registry_id
                r.manproc_id = manProcId
                r.queue = queue
                r.part = 0
                r.creditor_no = CreditorRegistryBO.GetNextCreditorNumberByQueue(manProcId, oldContactId, queue, local_trans)
                r.number_line = CreditorRegistryBO.GetNextNumberLine(manProcId, queue, 0, Guid.Empty, local_trans)
                r.contact_id = oldContactId

                ' date_in is copied only when the claim has one.
                If Not curClaimRow.Isdate_inNull Then
                    r.date_in = curClaimRow.date_in
                End If

                dsCloned.CreditorRegistry.AddCreditorRegistryRow(r)
            End If

            Update(curClaimRowCloned, curClaimRow, False, dsCloned, local_trans, True)
        Catch ex As Exception
            If local_trans IsNot Nothing Then
                local_trans.Rollback()
            End If

            Throw New BOException("Ошибка при переносе текущего требования в другую очередь", ex)
        End Try

    End Sub


    ''' <summary>
    ''' Reports whether the creditor's registry in the claim's queue, but in the other part, has no
    ''' number_line. partExcept is 2 when the claim's part is 1 and 1 for any other part, so parts 2
    ''' and 4 both check part 1. Returns False when no such registry exists; no transaction is used.
    ''' </summary>
    Public Shared Function IsNullNumberLine(claimRow As CreditorRegistryDS.CreditorClaimRow, manProcId As Guid) As Boolean
        Dim queue As Byte = claimRow._queue
        Dim partExcept As Byte = CByte(IIf(claimRow._part = 1, 2, 1))
        Dim ds As New CreditorRegistryDS
        CreditorRegistryBO.GetByCreditor(manProcId, queue, partExcept, claimRow._contact_id, ds, True, Nothing)

        If ds.CreditorRegistry.Count > 0 Then
            Return ds.CreditorRegistry(0).Isnumber_lineNull
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Copies the root registries of ds with their version chains, then, for each copied registry,
    ''' its claims and each claim's history and pawns, all within local_trans. Claims of the source
    ''' registry are merged into ds first, so one set feeds the copy. Item lists are repointed from
    ''' each old claim id to the new one.
    ''' </summary>
    Public Shared Sub CreateCreditorRegistry(ByVal ds As CreditorRegistryDS, local_trans As IDbTransaction)
        Dim dao As New CreditorRegistryDAO(DB.g_Connection)

        dao.InsertCommand.Transaction = local_trans
        dao.updateIsRootCommand.Transaction = local_trans
        dao.updatePrevCommand.Transaction = local_trans

        ' Separate id lists are handed to the copy helpers: one for pawns, one for histories and
        ' one for claims.
        Dim newClaimsGroupId As New List(Of Guid)
        Dim allNewClaimsGroupIDs As New List(Of Guid)
        Dim allNewClaimReportIDs As New List(Of Guid)

        Dim dn As New CreditorRegistryDS 'все новые реестры кредитора
        Dim dRoots As New CreditorRegistryDS 'корневые реестры

        'Для всех строк основных реестров, которые необходимо создать
        For Each roots As CreditorRegistryDS.CreditorRegistryRow In ds.CreditorRegistry.Select("registry_id = root_id")
            ' Roots are rows whose registry_id equals root_id; each is copied into dRoots by value
            ' through ItemArray.
            Dim row As CreditorRegistryDS.CreditorRegistryRow
            row = dRoots.CreditorRegistry.NewCreditorRegistryRow()
            row.ItemArray = roots.ItemArray
            dRoots.CreditorRegistry.AddCreditorRegistryRow(row)
        Next

        'Копируем реестры по корневым
        CopyCreditorRegistriesByRoot(dao, ds, dn, dRoots)

        'для всех строк только что скопированных реестров
        For Each registryRow As CreditorRegistryDS.CreditorRegistryRow In dn.CreditorRegistry
            Dim dc As New CreditorRegistryDS 'Новые требования
            Dim daoClaim As New CreditorClaimDAO(DB.g_Connection)

            daoClaim.InsertCommand.Transaction = local_trans
            daoClaim.updateIsRootCommand.Transaction = local_trans
            daoClaim.updatePrevCommand.Transaction = local_trans

            Dim dClaimFrom As New CreditorRegistryDS

            daoClaim.oleDBDA.SelectCommand = daoClaim.selectByRegistryIDCommand
            daoClaim.oleDBDA.SelectCommand.Transaction = local_trans
            ' Claims are loaded from the registry the copy was made from, identified by _old_id.
            daoClaim.oleDBDA.SelectCommand.AddWithValue("@registry_id", DBCommon.DBValue(registryRow._old_id))
            daoClaim.oleDBDA.Fill(dClaimFrom)

            ' These are the claim ids already in ds; loaded claims whose id is in this list are
            ' skipped, so no claim is imported twice.
            Dim names = ds.CreditorClaim.Cast(Of CreditorRegistryDS.CreditorClaimRow).Select(Function(c) c.claim_id).ToList

            For Each claimFrom As CreditorRegistryDS.CreditorClaimRow In dClaimFrom.CreditorClaim
                If Not names.Contains(claimFrom.claim_id) Then
                    ds.CreditorClaim.ImportRow(claimFrom)
                End If
            Next

            Dim n As CreditorRegistryDS.CreditorClaimRow

            'для каждой строки основного требования копируем его данные
            For Each n In ds.CreditorClaim.Select("claim_id = root_id", "claim_ref_id")
                'Если требование относится к текущему реестру
                If n.registry_id = registryRow.registry_id Then
                    ' Only root claims (claim_id = root_id), taken in claim_ref_id order, whose
                    ' registry_id matches the copied registry are copied into dc.
                    CopyClaimsByRootId(daoClaim, ds, dc, n, registryRow.registry_id, allNewClaimReportIDs)
                End If
            Next

            Dim nn As New CreditorRegistryDS 'Новые история и залоги
            Dim r As CreditorRegistryDS.CreditorClaimRow
            For Each r In dc.CreditorClaim
                Dim daoI As New ItemListDAO(DB.g_Connection)
                daoI.updateCreditorClaimIdCommand.Transaction = local_trans
                ' Item lists still keyed by the old claim id are moved to the new id before the
                ' history and pawns are copied.
                daoI.updateCreditorClaimIdCommand.AddWithValue("@new_claim_id", r._new_id)
                daoI.updateCreditorClaimIdCommand.AddWithValue("@old_claim_id", r._old_id)
                daoI.updateCreditorClaimIdCommand.ExecuteNonQuery()
                Dim daoH As New CreditorClaimHistoryDAO(DB.g_Connection)
                daoH.InsertCommand.Transaction = local_trans
                daoH.UpdateIsRootCommand.Transaction = local_trans
                daoH.UpdatePrevCommand.Transaction = local_trans

                daoH.oleDBDA.SelectCommand = daoH.SelectByClaimIDCommand
                daoH.oleDBDA.SelectCommand.Transaction = local_trans
                daoH.oleDBDA.SelectCommand.AddWithValue("@claim_id", DBCommon.DBValue(r._old_id))
                ' Passes the latest representable date as @dt.
                daoH.oleDBDA.SelectCommand.AddWithValue("@dt", DBCommon.DBValue(DateTime.MaxValue.Date))
                ' History and pawn rows accumulate in ds across claims; the claim_id check below
                ' keeps only the roots belonging to the current claim.
                daoH.oleDBDA.Fill(ds)

                'Копируем историю требования
                For Each s As CreditorRegistryDS.CreditorClaimHistoryRow In ds.CreditorClaimHistory.Select("hist_id = root_id")
                    If s.claim_id = r.claim_id Then
                        CopyHistoriesByRootId(daoH, ds, nn, s, r._new_id, allNewClaimsGroupIDs)
                    End If
                Next

                Dim daoP As New CreditorClaimPawnDAO(DB.g_Connection)
                daoP.InsertCommand.Transaction = local_trans
                daoP.UpdateIsRootCommand.Transaction = local_trans
                daoP.UpdatePrevCommand.Transaction = local_trans

                daoP.oleDBDA.SelectCommand = daoP.SelectByClaimIDCommand
                daoP.oleDBDA.SelectCommand.Transaction = local_trans
                daoP.oleDBDA.SelectCommand.AddWithValue("@claim_id", DBCommon.DBValue(r._old_id))

                daoP.oleDBDA.Fill(ds)

                'Копируем залоги требования
                For Each row As CreditorRegistryDS.CreditorClaimPawnRow In ds.CreditorClaimPawn.Select("pawn_id = root_id")
                    ' Only pawn roots of the current claim are copied, attached to its _new_id.
                    If row.claim_id = r.claim_id Then
                        CopyPawnsByRootId(daoP, ds, nn, row, r._new_id, newClaimsGroupId)
                    End If
                Next
            Next
        Next
    End Sub


    ''' <summary>
    ''' For each row in dsRoot, adds a copy to dsTo, then walks back through prev_id in dsFrom and
    ''' adds a copy of every ancestor found. Every copy has prev_id cleared. Ancestor copies keep
    ''' _new_id and _old_id and get next_id set to the registry_id of their source row. Indexing the
    ''' Where query yields Nothing when no row matches, so the walk stops at a row with no prev_id
    ''' or a prev_id missing from dsFrom.
    ''' </summary>
    Public Shared Sub CopyCreditorRegistriesByRoot(ByVal dao As CreditorRegistryDAO, ByVal dsFrom As CreditorRegistryDS, dsTo As CreditorRegistryDS, dsRoot As CreditorRegistryDS)        'для каждой строки основного реестра
        Dim currentRootRow As CreditorRegistryDS.CreditorRegistryRow

        For Each currentRootRow In dsRoot.CreditorRegistry
            'Начиная с корневого элемента (предка)
            Dim fromRow As CreditorRegistryDS.CreditorRegistryRow
            Dim toRow As CreditorRegistryDS.CreditorRegistryRow

            toRow = CreditorRegistryBO.NewCreditorRegistryRow(dsTo) 'Создаем новую строку в целевом наборе
            ' ItemArray overwrites the columns of the new row with the root's values, including
            ' any set by NewCreditorRegistryRow.
            toRow.ItemArray = currentRootRow.ItemArray
            If Not toRow.Isprev_idNull Then
                toRow.Setprev_idNull()
            End If
            'Import the source row

            dsTo.CreditorRegistry.AddCreditorRegistryRow(toRow)

            'Установим в качестве работающего элемента корневой элемент
            fromRow = currentRootRow

            'Пока по работающему элементу можно найти ссылку (на предка)
            While Not fromRow Is Nothing AndAlso Not fromRow.Isprev_idNull

                'Ищем работающий элемент
                fromRow = dsFrom.CreditorRegistry.Where(Function(c) c.registry_id = fromRow.prev_id)(0)

                'Если элемент существует
                If Not fromRow Is Nothing Then

                    'Создаем элемент клона
                    toRow = CreditorRegistryBO.NewCreditorRegistryRow(dsTo)
                    'его копия
                    toRow.ItemArray = fromRow.ItemArray
                    'получает новый ID
                    toRow._new_id = fromRow._new_id
                    toRow._old_id = fromRow._old_id

                    'А ссылка на предка остается (old)
                    toRow.next_id = fromRow.registry_id
                    toRow.manproc_id = fromRow.manproc_id

                    If Not toRow.Isprev_idNull Then
                        toRow.Setprev_idNull()
                    End If

                    'Import the source row
                    dsTo.CreditorRegistry.AddCreditorRegistryRow(toRow)

                End If

            End While

            ' dsTo is saved once per root. Rows saved for earlier roots are already accepted by
            ' then, so each call inserts only the rows added for the current chain.
            dao.oleDBDA.Update(dsTo)

        Next
    End Sub

End Class
End Namespace
