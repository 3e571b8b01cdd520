' Moves creditor claims between registry queues and parts, and builds payment history rows that
' spread a paid amount over several claims. DistributeClaimCurrent returns unsaved history rows
' with consecutive line numbers. MoveToBuildingsQueue moves a claim into the QUEUE_MAIN_BUILDINGS
' queue inside one ReadCommitted transaction, and may relabel, copy or delete its registry.
' MoveClaimToPawns and MoveFromPawns insert a copy of the claim into a registry of another part,
' then annotate and flag the old registry and claim. The three move methods share ByRef number
' line, claim number and group id values: zero or Guid.Empty asks the method to allocate one, and
' the value it sets flows back so later calls in a batch reuse it.
Imports System.Data.SqlClient
Imports GALRIRIX.AMA.Data.DAO
Imports GALRIRIX.AMA.Common
Imports GALRIRIX.AMA.Settings
Imports System.Data.OleDb
Imports Npgsql
Imports GALRIRIX.AMA.ServerLicense
Imports GALRIRIX.AMA.NameDeclension.Core
Imports GALRIRIX.AMA.NameDeclension.Data
Namespace BO
    Partial Public Class CreditorClaimBO

        ''' <summary>
        ''' Builds one history row for each claim whose SumToPaid is above zero and returns the rows
        ''' in a new dataset without saving them. Line numbers start at the number returned for the
        ''' first claim's ID and date_paid. Claims with SumToPaid of zero or less are skipped and
        ''' use no number. For example, SumToPaid values 100, 0 and 50 with a start of 7 give rows
        ''' numbered 7 and 8. An empty list returns an empty dataset.
        ''' </summary>
        Public Shared Function DistributeClaimCurrent(IsCurrentClaim As Boolean, claims As List(Of ClaimInfo), summa As Double, date_paid As Date, comment As String) As CreditorRegistryDS
            Dim creditorClaimHistoryDS As New CreditorRegistryDS
            Dim startNumber As Long
            If claims.Count > 0 Then
                startNumber = CreditorClaimHistoryBO.GetNextNumberLineAndExclude(date_paid, claims(0).ClaimID, Nothing)
                ' Clamps a negative result to zero, so -1 becomes 0 and numbering never starts
                ' below zero.
                startNumber = Math.Max(0L, startNumber)
            End If
            For Each claim As ClaimInfo In claims
                If claim.SumToPaid > 0 Then
                    Dim creditorClaimHistoryRow As CreditorRegistryDS.CreditorClaimHistoryRow = CreditorClaimHistoryBO.NewCreditorClaimHistoryRow(creditorClaimHistoryDS)
                    creditorClaimHistoryRow.claim_id = claim.ClaimID
                    creditorClaimHistoryRow.number_line = startNumber
                    creditorClaimHistoryRow.date_paid = date_paid
                    creditorClaimHistoryRow.date_in = date_paid
                    DBCommon.SetDbValue(creditorClaimHistoryRow, "comment", comment, DBCommon.DBTypeEnum.TypeString)
                    ' With IsCurrentClaim the row records exactly SumToPaid; otherwise the paid
                    ' amount comes from the claim's DistributeValue applied to the total summa.
                    If IsCurrentClaim Then
                        creditorClaimHistoryRow.sum_paid = claim.SumToPaid
                    Else
                        creditorClaimHistoryRow.sum_paid = claim.DistributeValue(summa)
                    End If
                    ' The remainder is computed from SumToPaid in both branches; for example,
                    ' RestSum 300 and SumToPaid 100 give 200.
                    creditorClaimHistoryRow.sum_rest = claim.RestSum - claim.SumToPaid
                    creditorClaimHistoryDS.CreditorClaimHistory.AddCreditorClaimHistoryRow(creditorClaimHistoryRow)
                    ' Advanced only when a row is added, so numbering has no gaps for skipped
                    ' claims.
                    startNumber += 1
                End If
            Next
            Return creditorClaimHistoryDS
        End Function

        ''' <summary>
        ''' Moves a claim into the QUEUE_MAIN_BUILDINGS queue for the same procedure, part and
        ''' creditor, inside one ReadCommitted transaction opened on the claim DAO's connection. The
        ''' claim gets a new number line, a new claim number and, if it belongs to a group, a group
        ''' id. Each comes from the ByRef arguments, or is allocated when the argument is zero or
        ''' empty, and is handed back to the caller. What happens to the registries depends on
        ''' whether this is the last root claim in the old registry and whether a target registry
        ''' already exists. Any failure rolls back the transaction and is rethrown wrapped in a
        ''' BOException.
        ''' </summary>
        Public Shared Sub MoveToBuildingsQueue(claimRow As CreditorRegistryDS.CreditorClaimRow, ByRef newClaimNumberLine As Long, ByRef newClaimNo As Long, ByRef newClaimGroupId As Guid)
            Dim registryDAO As CreditorRegistryDAO = Nothing
            Dim claimDAO As CreditorClaimDAO = Nothing
            Dim transaction As IDbTransaction = Nothing
            Try
                claimDAO = New CreditorClaimDAO(DB.g_Connection)
                registryDAO = New CreditorRegistryDAO(DB.g_Connection)
                ' Each command used below is given this transaction, so all reads and writes
                ' commit or roll back together.
                transaction = claimDAO.conn.BeginTransaction(IsolationLevel.ReadCommitted)

                claimDAO.oleDBDA.SelectCommand = claimDAO.selectByRegistryIDCommand
                claimDAO.oleDBDA.SelectCommand.Transaction = transaction
                ' Narrows the query to root, non-archived claims with no claim_ref_id; their count
                ' decides below whether the moved claim is the last one in the old registry.
                claimDAO.oleDBDA.SelectCommand.CommandText &= " AND claim_ref_id IS NULL"
                claimDAO.oleDBDA.SelectCommand.CommandText &= " AND CC.root_id=CC.claim_id AND CC.is_archive=False"
                claimDAO.oleDBDA.SelectCommand.AddWithValue("@registry_id", DBCommon.DBValue(claimRow.registry_id))
                Dim claimsByRegistryDS As New CreditorRegistryDS
                'получение записей кредитор-требования, перестающих ссылаться на старый реестр
                claimDAO.oleDBDA.Fill(claimsByRegistryDS)

                Dim registryDS As New CreditorRegistryDS
                'запись для старого реестра
                'старый реестр до изменения
                CreditorRegistryBO.GetById(claimRow.registry_id, registryDS, transaction)
                Dim creditorRegistryRow As CreditorRegistryDS.CreditorRegistryRow
                ' Assumes the old registry exists; an empty result throws here and rolls back the
                ' move.
                creditorRegistryRow = registryDS.CreditorRegistry.Item(0)
                Dim manProcID As Guid = creditorRegistryRow.manproc_id
                Dim part As Byte = creditorRegistryRow.part

                Dim queueRegistryDS As New CreditorRegistryDS
                'проверка наличия реестра в 10 очереди
                CreditorRegistryBO.GetByCreditor(creditorRegistryRow.manproc_id, QUEUE_MAIN_BUILDINGS, creditorRegistryRow.part, creditorRegistryRow.contact_id, queueRegistryDS, False, transaction)

                Dim claimRegistryDS As New CreditorRegistryDS
                'запись для требования
                GetById(claimRow.claim_id, claimRegistryDS, transaction, Nothing)
                If claimRegistryDS.CreditorClaim.Count > 0 Then
                    Dim creditorClaimRow As CreditorRegistryDS.CreditorClaimRow
                    creditorClaimRow = claimRegistryDS.CreditorClaim.Item(0)
                    ' Zero means not yet allocated: the first call in a batch takes the next
                    ' number line in the target queue and part, and later calls get it back
                    ' through ByRef and reuse it.
                    If newClaimNumberLine = 0 Then
                        newClaimNumberLine = GetNextNumberLine(manProcID, QUEUE_MAIN_BUILDINGS, part, Guid.Empty, transaction)
                    End If
                    If newClaimNo = 0 Then
                        ' Unlike the pawn moves, this allocates a fresh claim number in the target
                        ' queue instead of keeping the old claim_no.
                        newClaimNo = GetNextNumber(manProcID, Guid.Empty, QUEUE_MAIN_BUILDINGS, transaction)
                    End If
                    ' A new group id is made only for a claim that already has a group, and only
                    ' once per batch; a claim without a group keeps its claim_group_id unless the
                    ' caller passed a group id in.
                    If Not claimRow.Isclaim_group_idNull AndAlso newClaimGroupId = Guid.Empty Then
                        newClaimGroupId = Guid.NewGuid()
                    End If
                    creditorClaimRow.number_line = newClaimNumberLine
                    creditorClaimRow.claim_no = newClaimNo
                    If newClaimGroupId <> Guid.Empty Then
                        creditorClaimRow.claim_group_id = newClaimGroupId
                    End If

                    ' The adapter's update command must join the open transaction before Update
                    ' writes the changed claim row.
                    claimDAO.oleDBDA.UpdateCommand.Transaction = transaction
                    claimDAO.oleDBDA.Update(claimRegistryDS)

                End If

                'если переносим последнее требование, то работаем с реестрами
                If claimsByRegistryDS.CreditorClaim.Count = 1 Then
                    ' With no registry in the target queue, the old registry itself is switched to
                    ' that queue, so its claim stays attached and no new registry is needed.
                    If queueRegistryDS.CreditorRegistry.Count = 0 Then
                        'обновление реестра при отсутствии реестра в 10 очереди
                        'изменение значения поля registry.queue для старого реестра
                        registryDAO.updateQueueCommand.Transaction = transaction
                        registryDAO.updateQueueCommand.AddWithValue("@queue", DBCommon.DBValue(QUEUE_MAIN_BUILDINGS))
                        registryDAO.updateQueueCommand.AddWithValue("@registry_id", DBCommon.DBValue(claimRow.registry_id))
                        registryDAO.updateQueueCommand.ExecuteNonQuery()
                    Else
                        'если перенос в новый реестр
                        Dim newRegistryRow As CreditorRegistryDS.CreditorRegistryRow = queueRegistryDS.CreditorRegistry.Item(0)
                        ' Otherwise the claim is pointed at the existing target registry, and the
                        ' now-empty old registry is deleted using the target row's _isPercent
                        ' flag.
                        UpdateRegistryIdInClaims(claimDAO, transaction, claimRow.claim_id, newRegistryRow.registry_id)

                        'удаление старого реестра 
                        Dim regList As New List(Of CreditorRegistryDS.CreditorRegistryRow)
                        regList.Add(creditorRegistryRow)
                        GALRIRIX.AMA.Data.BO.CreditorRegistryBO.Delete(regList, newRegistryRow._isPercent, transaction, False, 0D, 0D)
                    End If
                Else
                    ' Other claims still remain in the old registry, so that registry must stay in
                    ' its current queue.
                    If queueRegistryDS.CreditorRegistry.Count = 0 Then
                        'копировать существующий реестр
                        Dim destRegistryDS As New CreditorRegistryDS
                        ' Loads all registry rows related to the old registry so their chains can
                        ' be copied.
                        registryDAO.oleDBDA.SelectCommand = registryDAO.selectAllByRegistryCommand
                        registryDAO.oleDBDA.SelectCommand.Transaction = transaction
                        registryDAO.oleDBDA.SelectCommand.AddWithValue("@registry_id", DBCommon.DBValue(claimRow.registry_id))
                        registryDAO.oleDBDA.Fill(destRegistryDS)

                        Dim destCopyRegistryDS As New CreditorRegistryDS
                        Dim destRegistryRow As CreditorRegistryDS.CreditorRegistryRow = Nothing
                        registryDAO.InsertCommand.Transaction = transaction
                        registryDAO.updateIsRootCommand.Transaction = transaction
                        registryDAO.updatePrevCommand.Transaction = transaction

                        'копирование реестров
                        For Each destRegistryRow In destRegistryDS.CreditorRegistry.Select("registry_id = root_id")
                            ManagerProcedureBO.CopyCreditorRegistriesByRootId(registryDAO, destRegistryDS, destCopyRegistryDS, destRegistryRow, destRegistryRow.manproc_id, Guid.Empty, transaction, QUEUE_MAIN_BUILDINGS, 0, Nothing)
                        Next

                        'перенос требований в новую очередь
                        For Each destRegistryRow In destCopyRegistryDS.CreditorRegistry.Select("next_id is null")
                            UpdateRegistryIdInClaims(claimDAO, transaction, claimRow.claim_id, destRegistryRow._new_id)
                        Next
                    Else
                        'перенос в существующий реестр
                        Dim newRegistryRow As CreditorRegistryDS.CreditorRegistryRow = queueRegistryDS.CreditorRegistry.Item(0)
                        UpdateRegistryIdInClaims(claimDAO, transaction, claimRow.claim_id, newRegistryRow.registry_id)
                    End If
                End If

                ' Commits only after every branch above has finished without error.
                transaction.Commit()
            Catch exp As Exception
                ' The guard covers a failure that happens before BeginTransaction returns, when
                ' there is no transaction to roll back.
                If transaction IsNot Nothing Then
                    transaction.Rollback()
                End If
                Throw New BOException("Ошибка при переносе требования в третью очередь", exp)
            End Try

        End Sub

        ''' <summary>
        ''' Re-registers a claim in part 1 of its current queue for the same creditor. It inserts a
        ''' new claim row carrying the unpaid sum there, notes the move on the old registry and the
        ''' original claim, and sets the original claim's status to 1. No transaction object is
        ''' passed to the calls, so each save below is made by its own call. It returns True when
        ''' done; any error is wrapped and rethrown, so False is never returned.
        ''' </summary>
        Public Shared Function MoveClaimToPawns(claimRow As CreditorRegistryDS.CreditorClaimRow, manProcID As Guid, userRow As UserDS.UserRow, textReasonMove As String, textReasonIncludeDate As String, ByRef newClaimNumberLine As Long, ByRef newClaimNo As Long, ByRef newClaimGroupId As Guid) As Boolean
            Dim result As Boolean = False
            Dim manName As String = ManagerBO.GetManagerName(ManagerProcedureBO.GetByManProcId(manProcID).ManagerProcedure(0).manager_id, True, Nothing, False, Nothing)
            ' The manager name is prefixed with a fixed run of underscores, and this string signs
            ' every note written below.
            Dim managerFIO As String = String.Format("{0}{1}", "________", manName)
            Try
                'Проверка наличия реестра
                Dim tmpRegistryDS As New CreditorRegistryDS
                ' Looks for the creditor's registry in part 1 of the claim's queue; the result
                ' decides between reusing that registry and creating a new one.
                CreditorRegistryBO.GetByCreditor(manProcID, claimRow._queue, 1, claimRow._contact_id, tmpRegistryDS, False, Nothing)

                Dim newRegistryDS As New CreditorRegistryDS
                Dim newRegistryRow As CreditorRegistryDS.CreditorRegistryRow
                If tmpRegistryDS.CreditorRegistry.Count > 0 Then
                    newRegistryRow = tmpRegistryDS.CreditorRegistry(0)
                    ' A registry flagged is_moved is reused but first renumbered. The imported
                    ' copy keeps the values from before the change and is passed to Update with
                    ' the edited row. The registry is then read back, so newRegistryRow reflects
                    ' the saved state.
                    If newRegistryRow.is_moved Then
                        Dim copyDS As New CreditorRegistryDS
                        copyDS.CreditorRegistry.ImportRow(newRegistryRow)
                        newRegistryRow.number_line = CreditorRegistryBO.GetNextNumberLine(newRegistryRow.manproc_id, newRegistryRow.queue, newRegistryRow.part, Guid.Empty, Nothing)
                        CreditorRegistryBO.Update(newRegistryRow, copyDS.CreditorRegistry(0), True, tmpRegistryDS)
                        tmpRegistryDS.Clear()
                        CreditorRegistryBO.GetByCreditor(manProcID, claimRow._queue, 1, claimRow._contact_id, tmpRegistryDS, False, Nothing)
                        newRegistryRow = tmpRegistryDS.CreditorRegistry(0)
                    End If
                Else
                    ' Otherwise a new registry row is built in newRegistryDS, so Create below
                    ' inserts it together with the claim; its date_in is parsed from
                    ' textReasonIncludeDate.
                    newRegistryRow = CreditorRegistryBO.NewCreditorRegistryRow(newRegistryDS)
                    newRegistryRow.creditor_no = claimRow._creditor_no
                    newRegistryRow.contact_id = claimRow._contact_id
                    newRegistryRow.date_in = Util.ParseDate(textReasonIncludeDate)
                    newRegistryRow.number_line = CreditorRegistryBO.GetNextNumberLine(manProcID, claimRow._queue, 1, Guid.Empty, Nothing)
                    newRegistryRow.queue = claimRow._queue
                    newRegistryRow.part = 1
                    newRegistryRow.manproc_id = manProcID
                    newRegistryDS.CreditorRegistry.AddCreditorRegistryRow(newRegistryRow)
                End If

                Dim newClaimRow As CreditorRegistryDS.CreditorClaimRow = NewCreditorClaimRow(newRegistryDS)
                ' The new claim starts as a field copy of the original, and only the fields set in
                ' the With block differ from it.
                CloneFieldValue(claimRow, newClaimRow)
                With newClaimRow
                    .registry_id = newRegistryRow.registry_id
                    ' Carries over only what is still unpaid as of now; for example, claim_sum
                    ' 1000 with 400 paid gives 600.
                    .claim_sum = claimRow.claim_sum - CreditorClaimHistoryBO.GetSumPaid(claimRow.claim_id, Date.Now, claimRow.root_id, True)
                    .reason = String.Format("{0}; {1}", claimRow.reason, textReasonMove)
                    .date_in = Util.ParseDate(textReasonIncludeDate)
                    If newClaimNumberLine = 0 Then
                        newClaimNumberLine = GetNextNumberLine(manProcID, newRegistryRow.queue, newRegistryRow.part, Guid.Empty, Nothing)
                    End If
                    ' The new claim keeps the old claim_no unless the caller already supplied a
                    ' number.
                    If newClaimNo = 0 Then
                        newClaimNo = claimRow.claim_no
                    End If
                    If Not claimRow.Isclaim_group_idNull AndAlso newClaimGroupId = Guid.Empty Then
                        newClaimGroupId = Guid.NewGuid()
                    End If
                    .number_line = newClaimNumberLine
                    .claim_no = newClaimNo
                    If newClaimGroupId <> Guid.Empty Then
                        .claim_group_id = newClaimGroupId
                    End If
                End With
                newRegistryDS.CreditorClaim.AddCreditorClaimRow(newClaimRow)
                ' Inserts the new claim, and the new registry too when newRegistryDS holds one;
                ' the registry's number_line is read afterwards for the note.
                Create(newRegistryDS, "", Nothing)
                Dim newRegistryLineNumber As Long = newRegistryRow.number_line

                tmpRegistryDS.Clear()

                ' Reloads the creditor's registries in the claim's original part; First picks the
                ' row not yet flagged as moved and throws if every row is flagged.
                CreditorRegistryBO.GetByCreditor(manProcID, claimRow._queue, claimRow._part, claimRow._contact_id, tmpRegistryDS, True, Nothing)
                'Получение записи реестра
                Dim oldRegistryRow As CreditorRegistryDS.CreditorRegistryRow = tmpRegistryDS.CreditorRegistry.First(Function(c As CreditorRegistryDS.CreditorRegistryRow) Not c.is_moved)
                Dim partStr As String = "7"
                Dim isBuilder As Boolean = DeptorBO.IsBuilder(ManagerProcedureBO.GetByManProcId(manProcID).ManagerProcedure(0).deptor_id, Nothing)
                If isBuilder AndAlso claimRow._queue = 3 Then
                    partStr = "20"
                End If

                Dim moveStr = String.Format("№{0} Таблица {1}; {2} {3}", newRegistryLineNumber, partStr, textReasonMove, managerFIO)

                ' The note is extended only when this exact entry is not already in it, so moving
                ' several claims of one creditor to the same registry records the move once;
                ' existing text gets a ", " separator.
                If Not oldRegistryRow.move_note.Contains(moveStr) Then
                    If IsDBNull(oldRegistryRow.move_note) = False AndAlso Not String.IsNullOrEmpty(oldRegistryRow.move_note) Then
                        moveStr = ", " & moveStr
                    End If
                    oldRegistryRow.move_note &= moveStr
                End If
                ' Loads every claim of the old registry into the same dataset, to decide whether
                ' the whole registry has been moved.
                GetListByRegistryIDAll(oldRegistryRow.registry_id, tmpRegistryDS, Nothing)
                Dim existActiveClaim = tmpRegistryDS.CreditorClaim.Any(Function(c) c.status <> 2)
                Dim existNoMovedClaim = tmpRegistryDS.CreditorClaim.ToList().Exists(Function(c) c.is_moved = False)
                ' The registry is flagged as moved only when it has a move note, holds at least
                ' one claim, and no claim has a status other than 2 or is_moved False.
                If Not oldRegistryRow.Ismove_noteNull AndAlso tmpRegistryDS.CreditorClaim.Count > 0 AndAlso Not existActiveClaim AndAlso Not existNoMovedClaim Then
                    oldRegistryRow.is_moved = True
                End If
                AccessInspector.SetRowAuthor(oldRegistryRow, userRow, False, userRow)
                ' After SetRowAuthor stamps the user, the row is saved with the first row of
                ' tmpRegistryDS as the comparison row.
                CreditorRegistryBO.Update(oldRegistryRow, tmpRegistryDS.CreditorRegistry(0), False, tmpRegistryDS)

                Dim claimRegistryDS As New CreditorRegistryDS
                ' Rereads the original claim by ID, so the update works on its stored values
                ' rather than on the caller's row.
                GetById(claimRow.claim_id, claimRegistryDS, Nothing, Nothing)
                Dim oldClaimRow As CreditorRegistryDS.CreditorClaimRow = claimRegistryDS.CreditorClaim(0)
                ' Sets registry_id from the caller's row, which keeps the original claim in its
                ' old registry.
                oldClaimRow.registry_id = claimRow.registry_id
                If IsDBNull(oldClaimRow.note) = False AndAlso Not String.IsNullOrEmpty(oldClaimRow.note) Then
                    oldClaimRow.note &= ", "
                End If
                ' Claim notes use other table numbers: "21" for a builder debtor in queue 3,
                ' otherwise "8", together with the new claim's number line.
                If isBuilder AndAlso claimRow._queue = 3 Then
                    partStr = "21"
                Else
                    partStr = "8"
                End If
                oldClaimRow.note &= String.Format("№{0} Таблица {1}; {2} {3}", newClaimRow.number_line, partStr, textReasonMove, managerFIO)
                ' After the note is built, status 1 is written as an integer through SetDbValue.
                DBCommon.SetDbValue(oldClaimRow, "status", "1", DBCommon.DBTypeEnum.TypeInteger)
                Update(oldClaimRow, claimRegistryDS.CreditorClaim(0), False, claimRegistryDS, Nothing, True)
                result = True
            Catch exp As Exception
                ' Wraps the error in a plain Exception, not a BOException.
                Throw New Exception("Ошибка при переносе требования в обеспеченное залогом", exp)

            End Try
            Return result
        End Function

        ''' <summary>
        ''' Moves a claim out of its current part into partTo of the same queue, in the same steps
        ''' as MoveClaimToPawns. It finds or creates the target registry, inserts a copied claim
        ''' carrying the unpaid sum, annotates and may flag the old registry, then annotates the
        ''' original claim and sets its status to 1. The table numbers in the notes depend on
        ''' partTo, on whether the debtor is a builder and on queue 3. It finishes by clearing
        ''' references to this claim in the item list. It returns True on success; failures are
        ''' wrapped and rethrown.
        ''' </summary>
        Public Shared Function MoveFromPawns(claimRow As CreditorRegistryDS.CreditorClaimRow, manProcID As Guid, userRow As UserDS.UserRow, textReasonMove As String, textReasonIncludeDate As String, partTo As Byte, ByRef newClaimNumberLine As Long, ByRef newClaimNo As Long, ByRef newClaimGroupId As Guid) As Boolean
            Dim result As Boolean = False
            Dim manName As String = ManagerBO.GetManagerName(ManagerProcedureBO.GetByManProcId(manProcID).ManagerProcedure(0).manager_id, True, Nothing, False, Nothing)
            Dim managerFIO As String = String.Format("{0}{1}", "________", manName)
            Try
                'Проверка наличия реестра
                Dim tmpRegistryDS As New CreditorRegistryDS
                ' The target registry lookup uses partTo instead of a fixed part 1.
                CreditorRegistryBO.GetByCreditor(manProcID, claimRow._queue, partTo, claimRow._contact_id, tmpRegistryDS, False, Nothing)
                Dim countCreditorRegistry As Integer = tmpRegistryDS.CreditorRegistry.Count
                Dim newRegistryDS As New CreditorRegistryDS
                Dim newRegistryRow As CreditorRegistryDS.CreditorRegistryRow
                If countCreditorRegistry > 0 Then
                    newRegistryRow = tmpRegistryDS.CreditorRegistry(0)
                    If newRegistryRow.is_moved Then
                        Dim copyDS As New CreditorRegistryDS
                        copyDS.CreditorRegistry.ImportRow(newRegistryRow)
                        newRegistryRow.number_line = CreditorRegistryBO.GetNextNumberLine(newRegistryRow.manproc_id, newRegistryRow.queue, newRegistryRow.part, Guid.Empty, Nothing)
                        CreditorRegistryBO.Update(newRegistryRow, copyDS.CreditorRegistry(0), True, tmpRegistryDS)
                        tmpRegistryDS.Clear()
                        CreditorRegistryBO.GetByCreditor(manProcID, claimRow._queue, partTo, claimRow._contact_id, tmpRegistryDS, False, Nothing)
                        newRegistryRow = tmpRegistryDS.CreditorRegistry(0)
                    End If
                Else
                    newRegistryRow = CreditorRegistryBO.NewCreditorRegistryRow(newRegistryDS)
                    newRegistryRow.creditor_no = claimRow._creditor_no
                    newRegistryRow.number_line = CreditorRegistryBO.GetNextNumberLine(manProcID, claimRow._queue, partTo, Guid.Empty, Nothing)
                    newRegistryRow.contact_id = claimRow._contact_id
                    newRegistryRow.date_in = Util.ParseDate(textReasonIncludeDate)
                    newRegistryRow.queue = claimRow._queue
                    newRegistryRow.part = partTo
                    newRegistryRow.manproc_id = manProcID
                    newRegistryDS.CreditorRegistry.AddCreditorRegistryRow(newRegistryRow)
                End If

                ' Numbers are allocated from the target registry's queue and part, which for a
                ' newly built registry are claimRow._queue and partTo.
                If newClaimNumberLine = 0 Then
                    newClaimNumberLine = GetNextNumberLine(manProcID, newRegistryRow.queue, newRegistryRow.part, Guid.Empty, Nothing)
                End If
                If newClaimNo = 0 Then
                    newClaimNo = claimRow.claim_no
                End If
                If Not claimRow.Isclaim_group_idNull AndAlso newClaimGroupId = Guid.Empty Then
                    newClaimGroupId = Guid.NewGuid()
                End If

                ' Saved here so the registry note uses the line number assigned or read back
                ' above.
                Dim newRegistryLineNumber As Long = newRegistryRow.number_line

                Dim newClaimRow As CreditorRegistryDS.CreditorClaimRow = NewCreditorClaimRow(newRegistryDS)
                CloneFieldValue(claimRow, newClaimRow)
                With newClaimRow
                    .claim_no = newClaimNo
                    .registry_id = newRegistryRow.registry_id
                    .claim_sum = claimRow.claim_sum - CreditorClaimHistoryBO.GetSumPaid(claimRow.claim_id, Date.Now, claimRow.root_id, True)
                    .number_line = newClaimNumberLine
                    .reason = String.Format("{0}; {1}", claimRow.reason, textReasonMove)
                    .date_in = Util.ParseDate(textReasonIncludeDate)
                    If newClaimGroupId <> Guid.Empty Then
                        .claim_group_id = newClaimGroupId
                    End If
                End With
                ' Kept for the claim note that is written after the old registry is updated.
                Dim newClaimLineNumber As Long = newClaimRow.number_line

                newRegistryDS.CreditorClaim.AddCreditorClaimRow(newClaimRow)
                Create(newRegistryDS, "", Nothing)

                tmpRegistryDS.Clear()

                CreditorRegistryBO.GetByCreditor(manProcID, claimRow._queue, claimRow._part, claimRow._contact_id, tmpRegistryDS, True, Nothing)
                'Получение записи реестра
                Dim oldRegistryRow As CreditorRegistryDS.CreditorRegistryRow = tmpRegistryDS.CreditorRegistry.First(Function(c As CreditorRegistryDS.CreditorRegistryRow) Not c.is_moved)
                Dim moveStr As String
                Dim isBuilder As Boolean = DeptorBO.IsBuilder(ManagerProcedureBO.GetByManProcId(manProcID).ManagerProcedure(0).deptor_id, Nothing)
                ' Sets the registry note table: for partTo 2 it is "24" for a builder in queue 3
                ' and "11" otherwise; for any other partTo it is "30" or "17". For example, a
                ' non-builder with partTo 3 gets table 17.
                If isBuilder Then
                    If claimRow._queue = 3 Then
                        moveStr = String.Format("№{0} Таблица {1}; перенос кредитора {2} {3}", newRegistryLineNumber, IIf(partTo = 2, "24", "30"), textReasonMove, managerFIO)
                    Else
                        moveStr = String.Format("№{0} Таблица {1}; перенос кредитора {2} {3}", newRegistryLineNumber, IIf(partTo = 2, "11", "17"), textReasonMove, managerFIO)
                    End If
                Else
                    moveStr = String.Format("№{0} Таблица {1}; перенос кредитора {2} {3}", newRegistryLineNumber, IIf(partTo = 2, "11", "17"), textReasonMove, managerFIO)
                End If

                If Not oldRegistryRow.move_note.Contains(moveStr) Then
                    If IsDBNull(oldRegistryRow.move_note) = False AndAlso Not String.IsNullOrEmpty(oldRegistryRow.move_note) Then
                        ' Removes every earlier " " plus manager signature before appending, so
                        ' only the newest entry keeps it. For example, note "A ________N" with new
                        ' entry B becomes "A, B ________N".
                        If oldRegistryRow.move_note.Contains(" " & managerFIO) Then
                            oldRegistryRow.move_note = oldRegistryRow.move_note.Replace(" " & managerFIO, "")

                        End If
                        moveStr = ", " & moveStr

                    End If
                    oldRegistryRow.move_note &= moveStr
                End If

                GetListByRegistryIDAll(oldRegistryRow.registry_id, tmpRegistryDS, Nothing)
                Dim existActiveClaim = tmpRegistryDS.CreditorClaim.Any(Function(c) c.status <> 2)
                Dim existNoMovedClaim = tmpRegistryDS.CreditorClaim.ToList().Exists(Function(c) c.is_moved = False)
                If Not oldRegistryRow.Ismove_noteNull AndAlso tmpRegistryDS.CreditorClaim.Count > 0 AndAlso Not existActiveClaim AndAlso Not existNoMovedClaim Then
                    oldRegistryRow.is_moved = True
                End If
                AccessInspector.SetRowAuthor(oldRegistryRow, userRow, False, userRow)
                CreditorRegistryBO.Update(oldRegistryRow, tmpRegistryDS.CreditorRegistry(0), False, tmpRegistryDS)

                Dim claimRegistryDS As New CreditorRegistryDS
                GetById(claimRow.claim_id, claimRegistryDS, Nothing, Nothing)
                Dim oldClaimRow As CreditorRegistryDS.CreditorClaimRow = claimRegistryDS.CreditorClaim(0)
                oldClaimRow.registry_id = claimRow.registry_id
                ' A ", " separator is added only when the note already has text.
                If oldClaimRow.note <> String.Empty Then
                    oldClaimRow.note &= ", "
                End If
                DBCommon.SetDbValue(oldClaimRow, "status", "1", DBCommon.DBTypeEnum.TypeInteger)
                ' Sets the claim note table: for partTo 2 it is "25" for a builder in queue 3 and
                ' "12" otherwise; for any other partTo it is "31" or "18".
                If isBuilder Then
                    If claimRow._queue = 3 Then
                        oldClaimRow.note &= String.Format("№{0} Таблица {1}; перенос требования {2} {3}", newClaimLineNumber, IIf(partTo = 2, "25", "31"), textReasonMove, managerFIO)
                    Else
                        oldClaimRow.note &= String.Format("№{0} Таблица {1}; перенос требования {2} {3}", newClaimLineNumber, IIf(partTo = 2, "12", "18"), textReasonMove, managerFIO)
                    End If
                Else
                    oldClaimRow.note &= String.Format("№{0} Таблица {1}; перенос требования {2} {3}", newClaimLineNumber, IIf(partTo = 2, "12", "18"), textReasonMove, managerFIO)
                End If

                Update(oldClaimRow, claimRegistryDS.CreditorClaim(0), False, claimRegistryDS, Nothing, True)
                ' Runs after the original claim is updated, clearing references to this claim in
                ' the item list for this procedure.
                ItemListBO.CleanClaimIdByClaimId(manProcID, claimRow.claim_id, Nothing)
                result = True
            Catch exp As Exception
                Throw New Exception("Ошибка при переносе требования из обеспеченного залогом", exp)
            End Try
            Return result
        End Function

    End Class
End Namespace
