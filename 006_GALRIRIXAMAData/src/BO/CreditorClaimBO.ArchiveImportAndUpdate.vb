' Keeps versioned creditor claims: older versions form a chain back from the current root row
' through prev_id, and each older row points forward through root_id, with next_id set on the one
' right behind the root. Update either saves an edited row in place or inserts a new root row,
' then UpdateRootAndArchRelation and UpdateArch walk the prev_id chain and move history, pawn and
' percent-claim rows from the direct predecessor onto the new root. After that, payment rests and
' number lines are recalculated. CreateImportData saves an imported registry, its claims with log
' entries, its payments and its pawn rows, and the two ForImport methods set a claim's status and
' link a pair of imported claims. All of this runs on DB.g_Connection inside one transaction,
' either opened here or passed in, and each DAO command must be enlisted in it before it executes.
Imports GALRIRIX.AMA.Data.DAO
Imports GALRIRIX.AMA.Common
Imports GALRIRIX.AMA.Data.LogBO
Imports System.Data
Imports GALRIRIX.AMA.Domain

Namespace BO

    Partial Public Class CreditorClaimBO

        ''' <summary>
        ''' Registry queue value that Update treats like queue 3: when the registry part is 1, item
        ''' list references are moved from the edited claim to its new root row.
        ''' </summary>
        Public Const QUEUE_MAIN_BUILDINGS As Integer = 10

        ''' <summary>
        ''' Walks the version chain backwards, starting at parentId and following prev_id until it
        ''' is null, and points every row at root_id. For example, with root R and chain R ← A ← B
        ''' and parentId = A: A gets next_id = R, the note and the moved child rows, while B only
        ''' gets root_id = R. Every id in the chain must exist, or ds.CreditorClaim(0) throws. An
        ''' empty parentId does nothing.
        ''' </summary>
        Private Shared Sub UpdateArch(rowRoot As CreditorRegistryDS.CreditorClaimRow,
                                       root_id As Guid,
                                       parentId As Guid,
                                       dao As CreditorClaimDAO,
                                       note As String,
                                       daoHistory As CreditorClaimHistoryDAO,
                                       daoPawn As CreditorClaimPawnDAO)
            Dim parent_Id As Guid = parentId
            ' i counts the rows visited, so that only the first row, the direct predecessor of the
            ' root, gets next_id and the moved children.
            Dim i As Integer = 0
            Dim row As CreditorRegistryDS.CreditorClaimRow
            While (parent_Id <> Guid.Empty)
                ' A new dataset on each pass means GetChanges holds only the single row loaded in
                ' this iteration.
                Dim ds As New CreditorRegistryDS
                ' The select command is reused on every pass, so its parameter list is cleared
                ' before the new claim id is bound.
                dao.oleDBDA.SelectCommand.Parameters.Clear()
                dao.oleDBDA.SelectCommand.AddWithValue("@claim_id", DBCommon.DBValue(parent_Id))
                dao.oleDBDA.Fill(ds)
                row = ds.CreditorClaim(0)

                row.root_id = root_id
                row.include = rowRoot.include
                row.canvote = rowRoot.canvote
                ' Archived versions copy the root's include and canvote flags and lose any
                ' exclusion data of their own.
                row.Setexclude_dateNull()
                row.Setexclude_reasonNull()
                ' An excluded version gives up its number_line. An included one keeps its existing
                ' number.
                If Not row.include Then
                    row.Setnumber_lineNull()
                End If

                If i = 0 Then
                    row.next_id = root_id

                    If (Not note Is Nothing) Then
                        row.note = note
                    End If

                    ' History, pawn and percent-claim rows move only from the direct predecessor,
                    ' all inside dao.trans, so that a failure rolls them back together with the
                    ' chain update.
                    MoveHistoryToRoot(row.claim_id, root_id, daoHistory, dao.trans)
                    MovePawnToRoot(row.claim_id, root_id, daoPawn, dao.trans)
                    MovePercentClaimToRoot(row.claim_id, root_id, dao, dao.trans)
                End If

                dao.oleDBDA.Update(ds.GetChanges(DataRowState.Modified))

                ' The chain ends when prev_id is null. Setting parent_Id to Guid.Empty stops the
                ' loop.
                If row.Isprev_idNull Then
                    parent_Id = Guid.Empty
                Else
                    parent_Id = row.prev_id
                End If
                i += 1
            End While
        End Sub

        ''' <summary>
        ''' Makes rowRoot the new head of the chain: it takes the archived row's registry if that
        ''' registry is set, points prev_id at the archived claim, and clears its own next_id and
        ''' root_id. The root is inserted and the chain is relinked only when archClaimRow has a
        ''' non-empty claim_id. Otherwise rowRoot is not saved here.
        ''' </summary>
        Private Shared Sub UpdateRootAndArchRelation(rowRoot As CreditorRegistryDS.CreditorClaimRow, dao As CreditorClaimDAO,
                                                     ds As CreditorRegistryDS, archClaimRow As CreditorRegistryDS.CreditorClaimRow, 
                                                     daoHistory As CreditorClaimHistoryDAO, daoPawn As CreditorClaimPawnDAO)
            If Not archClaimRow.Isregistry_idNull AndAlso archClaimRow.registry_id <> Guid.Empty Then
                rowRoot.registry_id = archClaimRow.registry_id
            End If
            If archClaimRow.claim_id <> Guid.Empty Then
                rowRoot.prev_id = archClaimRow.claim_id
            Else
                rowRoot.Setprev_idNull()
            End If
            rowRoot.Setnext_idNull()
            rowRoot.Setroot_idNull()
            If archClaimRow.claim_id <> Guid.Empty Then
                ' Inserts every added row of ds, which includes rowRoot. This happens before
                ' UpdateArch, so that older rows can reference the new root's id.
                dao.oleDBDA.Update(ds.GetChanges(DataRowState.Added))
                dao.updateIsRootCommand.ExecuteNonQuery()
                UpdateArch(rowRoot, archClaimRow, dao, daoHistory, daoPawn)
            End If
        End Sub

        ''' <summary>
        ''' Works like the other UpdateArch overload, but the walk starts at archClaimRow itself and
        ''' root_id comes from rowRoot.claim_id. The first row loaded is the stored copy of
        ''' archClaimRow. It receives note and save_changed_date from the in-memory row, which
        ''' Update has just cleared on the new root, so those values stay with the archived version.
        ''' </summary>
        Private Shared Sub UpdateArch(rowRoot As CreditorRegistryDS.CreditorClaimRow, archClaimRow As CreditorRegistryDS.CreditorClaimRow, DAO As CreditorClaimDAO, daoHistory As CreditorClaimHistoryDAO, daoPawn As CreditorClaimPawnDAO)
            Dim parent_Id As Guid = archClaimRow.claim_id
            Dim i As Integer = 0
            Dim row As CreditorRegistryDS.CreditorClaimRow
            While (parent_Id <> Guid.Empty)
                Dim ds As New CreditorRegistryDS
                DAO.oleDBDA.SelectCommand.Parameters.Clear()
                DAO.oleDBDA.SelectCommand.AddWithValue("@claim_id", DBCommon.DBValue(parent_Id))
                DAO.oleDBDA.Fill(ds)
                row = ds.CreditorClaim(0)

                row.root_id = rowRoot.claim_id
                row.include = rowRoot.include
                row.canvote = rowRoot.canvote
                row.Setexclude_dateNull()
                row.Setexclude_reasonNull()
                If Not row.include Then
                    row.Setnumber_lineNull()
                End If

                If i = 0 Then
                    row.next_id = rowRoot.claim_id
                    If Not archClaimRow.IsnoteNull Then
                        row.note = archClaimRow.note
                    End If
                    If Not archClaimRow.Issave_changed_dateNull Then
                        row.save_changed_date = archClaimRow.save_changed_date
                    End If
                    MoveHistoryToRoot(row.claim_id, rowRoot.claim_id, daoHistory, DAO.trans)
                    MovePawnToRoot(row.claim_id, rowRoot.claim_id, daoPawn, DAO.trans)
                    MovePercentClaimToRoot(row.claim_id, rowRoot.claim_id, DAO, DAO.trans)
                End If

                DAO.oleDBDA.Update(ds.GetChanges(DataRowState.Modified))

                If row.Isprev_idNull Then
                    parent_Id = Guid.Empty
                Else
                    parent_Id = row.prev_id
                End If
                i += 1
            End While
        End Sub

        ''' <summary>
        ''' Copies the root's include and canvote onto every older version reached through prev_id,
        ''' and clears their exclusion fields. Unlike UpdateArch, it leaves root_id, next_id,
        ''' number_line and child rows untouched. It does nothing when rowRoot has no prev_id.
        ''' </summary>
        Private Shared Sub UpdateIncludeExcludeArch(rowRoot As CreditorRegistryDS.CreditorClaimRow, dao As CreditorClaimDAO)
            Dim row As CreditorRegistryDS.CreditorClaimRow

            Dim ds As New CreditorRegistryDS

            Dim parent_Id As Guid = Guid.Empty
            If Not rowRoot.Isprev_idNull Then
                parent_Id = rowRoot.prev_id
            End If

            While (parent_Id <> Guid.Empty)
                ' One dataset is reused for the whole walk. Clearing it makes CreditorClaim(0) the
                ' row filled in this iteration.
                ds.Clear()

                dao.oleDBDA.SelectCommand.Parameters.Clear()
                dao.oleDBDA.SelectCommand.AddWithValue("@claim_id", DBCommon.DBValue(parent_Id))

                dao.oleDBDA.Fill(ds)
                row = ds.CreditorClaim(0)

                ' The next id is read before the row is modified. Each id in the chain must exist,
                ' or indexing row 0 throws.
                If row.Isprev_idNull Then
                    parent_Id = Guid.Empty
                Else
                    parent_Id = row.prev_id
                End If

                If row.include <> rowRoot.include Then
                    row.include = rowRoot.include
                End If
                row.canvote = rowRoot.canvote
                row.Setexclude_dateNull()
                row.Setexclude_reasonNull()

                ' GetChanges returns Nothing when no row is modified, and in that case the adapter
                ' update is skipped.
                Dim dsTmp = ds.GetChanges(DataRowState.Modified)
                If Not dsTmp Is Nothing Then
                    dao.oleDBDA.Update(dsTmp)
                End If
            End While
        End Sub

        ''' <summary>
        ''' Re-parents every payment history row of the archived claim to the root claim, loading
        ''' them under tr with DateTime.MaxValue as the date argument. When there are no rows,
        ''' nothing is written.
        ''' </summary>
        Private Shared Sub MoveHistoryToRoot(claimIdArch As Guid, claimIdRoot As Guid, dao As CreditorClaimHistoryDAO, tr As IDbTransaction)
            Dim ds As New CreditorRegistryDS
            Call CreditorClaimHistoryBO.GetListByClaimID(claimIdArch, DateTime.MaxValue, ds, tr)
            If ds.CreditorClaimHistory.Count > 0 Then
                For Each paid In ds.CreditorClaimHistory
                    paid.claim_id = claimIdRoot
                Next
                dao.oleDBDA.Update(ds.GetChanges(DataRowState.Modified))
            End If
        End Sub

        ''' <summary>
        ''' Re-parents every pawn row of the archived claim to the root claim within tr. When there
        ''' are none, nothing is written.
        ''' </summary>
        Private Shared Sub MovePawnToRoot(claimIdArch As Guid, claimIdRoot As Guid, dao As CreditorClaimPawnDAO, tr As IDbTransaction)
            Dim ds As New CreditorRegistryDS
            Call CreditorClaimPawnBO.GetListByClaimID(claimIdArch, ds, tr)
            If ds.CreditorClaimPawn.Count > 0 Then
                For Each pawn In ds.CreditorClaimPawn
                    pawn.claim_id = claimIdRoot
                Next
                dao.oleDBDA.Update(ds.GetChanges(DataRowState.Modified))
            End If
        End Sub

        ''' <summary>
        ''' Finds the claims whose claim_ref_id points at the archived claim and points them at the
        ''' root instead. The update runs through the claim DAO's own adapter.
        ''' </summary>
        Private Shared Sub MovePercentClaimToRoot(claimIdArch As Guid, claimIdRoot As Guid, dao As CreditorClaimDAO, tr As IDbTransaction)
            Dim ds As New CreditorRegistryDS
            CreditorClaimBO.GetListByClaimRefID(claimIdArch, ds, tr)
            If ds.CreditorClaim.Count > 0 Then
                For Each claim In ds.CreditorClaim
                    claim.claim_ref_id = claimIdRoot
                Next
                dao.oleDBDA.Update(ds.GetChanges(DataRowState.Modified))
            End If
        End Sub

        ''' <summary>
        ''' Создание записей для импорта реестра кредиторов
        ''' </summary>
        ''' <param name="ds"></param>
        ''' <param name="manprocRow"></param>
        ''' <remarks></remarks>
        Public Shared Sub CreateImportData(ds As CreditorRegistryDS, manprocRow As ManagerProcedureDS.ManagerProcedureRow, Optional IsQ3P3 As Boolean = False)
            ' Everything below runs in one ReadCommitted transaction. Any exception, including a
            ' failed validation, rolls it back and is rethrown as a BOException.
            Dim tr As IDbTransaction = DB.g_Connection.BeginTransaction(System.Data.IsolationLevel.ReadCommitted)
            Try
                ' Если не импортируется Q3P3
                ' Сохранить реестр в базу
                Dim crDAO As New CreditorRegistryDAO(DB.g_Connection)
                ' In Q3P3 mode the registry rows are not validated or saved, and only the claims
                ' and their children are written.
                If Not IsQ3P3 Then
                    crDAO.trans = tr
                    crDAO.oleDBDA.InsertCommand.Transaction = crDAO.trans
                    crDAO.updateIsRootCommand.Transaction = crDAO.trans
                    Dim message As String = String.Empty
                    ' A validation failure raises its message as an exception. The catch block
                    ' then rolls back and wraps it.
                    If Not CreditorRegistryBO.IsValidCreateCreditor(ds, crDAO.trans, message) Then
                        Throw New Exception(message)
                    End If

                    crDAO.oleDBDA.Update(ds)
                    crDAO.updateIsRootCommand.ExecuteNonQuery()
                End If

                ' Сохранить требования кредиторов в базу
                Dim cCDAO As New CreditorClaimDAO(DB.g_Connection)
                cCDAO.updateIsRootCommand.Transaction = tr
                cCDAO.oleDBDA.InsertCommand.Transaction = tr
                cCDAO.updateIsRootCommand.Transaction = tr
                Dim logC As New LogsController
                ' Whether the debtor is a builder changes the queue name written into each log
                ' entry.
                Dim isBuilder As Boolean = DeptorBO.IsBuilder(manprocRow.deptor_id, tr)
                If Not IsQ3P3 Then
                    ' Needs at least one registry row in ds. Every imported claim is assigned that
                    ' registry and the current user as author before it is saved.
                    Dim registry As CreditorRegistryDS.CreditorRegistryRow = DirectCast(ds.CreditorRegistry.Rows(0), CreditorRegistryDS.CreditorRegistryRow)
                    Dim registry_id As Guid = registry.registry_id
                    For Each claimRow As CreditorRegistryDS.CreditorClaimRow In ds.CreditorClaim
                        claimRow.registry_id = registry_id
                        claimRow.author = AccessInspector.Instance.User_Id
                        Dim message As String = String.Format("Требование кредитора {0}, дата возникновения: {1}, размер: {2}", registry._name, claimRow.date_in.ToShortDateString, claimRow.claim_sum)
                        Dim typeName As String = "Создана запись Требование " & StringUtils.CreditorQueueName2(registry.queue, registry.part, isBuilder, Domain.Declension.Padezh.Именительный)
                        ' Log entries are only collected here. They are written by SaveLogsToDB
                        ' after the claims are inserted, in the same transaction.
                        logC.AddLogsToRow(claimRow, typeName, message, AccessInspector.Instance.User_Id, manprocRow.manproc_id, False, False)
                    Next
                Else
                    For Each claimRow As CreditorRegistryDS.CreditorClaimRow In ds.CreditorClaim
                        Dim message As String = String.Format("Мораторные проценты, дата возникновения: {0}, размер: {1}", claimRow.date_in.ToShortDateString, claimRow.claim_sum)
                        Dim typeName As String = "Создана запись Требование (мораторные проценты)"
                        logC.AddLogsToRow(claimRow, typeName, message, AccessInspector.Instance.User_Id, manprocRow.manproc_id, False, False)
                    Next
                End If

                cCDAO.oleDBDA.Update(ds)
                logC.SaveLogsToDB(tr)

                cCDAO.updateIsRootCommand.ExecuteNonQuery()

                ' Сохранить выплаты в базу
                Dim pDAO As New CreditorClaimHistoryDAO(DB.g_Connection)
                pDAO.oleDBDA.InsertCommand.Transaction = tr

                ' The first claim row acts as parent: payment rows without a claim_id are attached
                ' to it. An empty CreditorClaim table makes Rows(0) throw, which rolls everything
                ' back.
                Dim parent_id As Guid = DirectCast(ds.CreditorClaim.Rows(0), CreditorRegistryDS.CreditorClaimRow).claim_id
                For Each creditorHistoryRow As CreditorRegistryDS.CreditorClaimHistoryRow In ds.CreditorClaimHistory
                    If creditorHistoryRow.Isclaim_idNull Then
                        creditorHistoryRow.claim_id = parent_id
                    End If
                Next

                pDAO.oleDBDA.Update(ds)

                pDAO.UpdateIsRootCommand.Transaction = tr
                pDAO.UpdateIsRootCommand.ExecuteNonQuery()

                ' Сохранить пособственность в базу
                Dim cCPDAO As New CreditorClaimPawnDAO(DB.g_Connection)
                cCPDAO.oleDBDA.InsertCommand.Transaction = tr
                ' Unlike payment rows, every pawn row is attached to the first claim, whether or
                ' not it already had a claim_id.
                For Each creditorPawnRow As CreditorRegistryDS.CreditorClaimPawnRow In ds.CreditorClaimPawn
                    creditorPawnRow.claim_id = parent_id
                Next
                cCPDAO.oleDBDA.Update(ds)
                cCPDAO.UpdateIsRootCommand.Transaction = tr
                cCPDAO.UpdateIsRootCommand.ExecuteNonQuery()

                tr.Commit()
            Catch ex As Exception
                tr.Rollback()
                Throw New BOException("Ошибка при создании требований кредитора", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Sets the claim's status to 1. Without tr, it opens its own transaction and commits or
        ''' rolls it back. With tr, it leaves commit and rollback to the caller.
        ''' </summary>
        Public Shared Sub UpdateClaimStatusForImport(claimId As Guid, Optional tr As IDbTransaction = Nothing)
            Dim newDao As New CreditorClaimDAO(DB.g_Connection)

            If tr Is Nothing Then
                newDao.trans = newDao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            Else
                newDao.trans = tr
            End If

            Try

                newDao.setStatusByClaimIdCommand.Transaction = newDao.trans
                newDao.setStatusByClaimIdCommand.AddWithValue("@status", DBCommon.DBValue(1))
                newDao.setStatusByClaimIdCommand.AddWithValue("@claim_id", DBCommon.DBValue(claimId))
                newDao.setStatusByClaimIdCommand.ExecuteNonQuery()

                If tr Is Nothing Then
                    newDao.trans.Commit()
                End If


            Catch e As Exception
                If tr Is Nothing Then newDao.trans.Rollback()
                Throw New BOException("Ошибка при установке статуса требования", e)
            End Try

        End Sub

        ''' <summary>
        ''' Links an older claim to a newer one. For example, a call with A and B sets A.next_id = B
        ''' and A.root_id = B, then B.prev_id = A. When tr is passed in, the caller commits.
        ''' </summary>
        Public Shared Sub UpdateClaimNextAndPrevIdForImport(claimId As Guid, nextId As Guid, Optional tr As IDbTransaction = Nothing)
            Dim newDao As New CreditorClaimDAO(DB.g_Connection)

            If tr Is Nothing Then
                newDao.trans = newDao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            Else
                newDao.trans = tr
            End If

            Try
                newDao.setNextIdCommand.Transaction = newDao.trans
                newDao.setNextIdCommand.AddWithValue("@next_id", DBCommon.DBValue(nextId))
                newDao.setNextIdCommand.AddWithValue("@root_id", DBCommon.DBValue(nextId))
                newDao.setNextIdCommand.AddWithValue("@claim_id", DBCommon.DBValue(claimId))
                newDao.setNextIdCommand.ExecuteNonQuery()

                Dim claimRow As CreditorRegistryDS.CreditorClaimRow = GetById(claimId, newDao.trans)
                Dim nextRow As CreditorRegistryDS.CreditorClaimRow = GetById(nextId, newDao.trans)

                If (claimRow._queue = nextRow._queue) Then
                    Dim claimPart As Byte = claimRow._part
                    Dim nextPart As Byte = nextRow._part

                End If

                newDao.setPrevIdCommand.Transaction = newDao.trans
                newDao.setPrevIdCommand.AddWithValue("@prev_id", DBCommon.DBValue(claimId))
                newDao.setPrevIdCommand.AddWithValue("@claim_id", DBCommon.DBValue(nextId))
                newDao.setPrevIdCommand.ExecuteNonQuery()

                If tr Is Nothing Then
                    newDao.trans.Commit()
                End If


            Catch e As Exception
                ' On failure, the transaction is rolled back whether it was opened here or passed
                ' in, and the error is then wrapped.
                newDao.trans.Rollback()
                Throw New BOException("Ошибка при установке связей для архивных требований", e)
            End Try

        End Sub


        ''' <summary>
        ''' Saves an edited claim. It returns the id of a newly created root row, or Guid.Empty when
        ''' the row was updated in place. Without tr, it opens a transaction. It commits only when
        ''' is_commited is True, which applies to a caller's transaction as well. Any error rolls
        ''' back and is rethrown as a BOException.
        ''' </summary>
        Public Shared Function Update(ByVal claimRow As CreditorRegistryDS.CreditorClaimRow, claimRowOld As CreditorRegistryDS.CreditorClaimRow, createArch As Boolean, ds As CreditorRegistryDS, Optional tr As IDbTransaction = Nothing, Optional is_commited As Boolean = True) As Guid
            Dim NewRow As CreditorRegistryDS.CreditorClaimRow

            Dim Cred_ID As Guid
            Dim sum As Decimal

            Dim CrDAOTransaction As CreditorClaimDAO = New CreditorClaimDAO(DB.g_Connection)
            Dim CrHistDAOTransaction As CreditorClaimHistoryDAO = New CreditorClaimHistoryDAO(DB.g_Connection)
            Dim CrPawnDAOTransaction As CreditorClaimPawnDAO = New CreditorClaimPawnDAO(DB.g_Connection)

            Try

                If tr Is Nothing Then
                    CrDAOTransaction.trans = CrDAOTransaction.conn.BeginTransaction(IsolationLevel.ReadCommitted)
                Else
                    CrDAOTransaction.trans = tr
                End If

                ' The adapters of all three DAOs share the single transaction, so every later
                ' write commits or rolls back as one unit.
                CrDAOTransaction.oleDBDA.UpdateCommand.Transaction = CrDAOTransaction.trans
                CrHistDAOTransaction.oleDBDA.UpdateCommand.Transaction = CrDAOTransaction.trans
                CrPawnDAOTransaction.oleDBDA.UpdateCommand.Transaction = CrDAOTransaction.trans
                CrDAOTransaction.oleDBDA.SelectCommand.Transaction = CrDAOTransaction.trans

                If claimRowOld.registry_id <> claimRow.registry_id Then
                    ' если пользователь поменял запись реестра то создаем новую запись реестра
                    ' и найобходимо изменить все внешние требования (доп соглашения) с requisites_id на registry_id

                    CreditorRegistryCreate(ds, CrDAOTransaction)
                    ' create registry
                    ChangeRegistryIdByClaimRef(claimRow, createArch, CrDAOTransaction.trans, claimRow.note)
                End If

                ' A row is a root when it is its own root_id. A new version is created only for a
                ' root row when createArch is set.
                Dim is_root As Boolean = claimRow.claim_id = claimRow.root_id
                If Not is_root OrElse Not createArch Then
                    If is_root Then
                        ' For a root saved in place, the new include and canvote values are first
                        ' pushed to its older versions.
                        UpdateIncludeExcludeArch(claimRow, CrDAOTransaction)
                    End If
                    Dim cloneDS As CreditorRegistryDS = ds.GetChanges(DataRowState.Modified)
                    CrDAOTransaction.oleDBDA.Update(cloneDS)
                    For Each claim As CreditorRegistryDS.CreditorClaimRow In cloneDS.CreditorClaim

                        ' Excluded claims have their payment and pawn number lines cleared.
                        If Not claim.include Then

                            CreditorClaimHistoryBO.UpdateNumberLineToNull(claim.claim_id, CrDAOTransaction.trans)
                            CreditorClaimPawnBO.UpdateNumberLineToNull(claim.claim_id, CrDAOTransaction.trans)

                        End If

                    Next
                    ' Cred_ID is still Guid.Empty here, so the recalculation below uses the edited
                    ' claim's own id.
                    GoTo SK1
                End If

                Dim registryRowOld As CreditorRegistryDS.CreditorRegistryRow

                CrDAOTransaction.oleDBDA.InsertCommand.Transaction = CrDAOTransaction.trans
                CrDAOTransaction.updateIsRootCommand.Transaction = CrDAOTransaction.trans

                Dim registryDSOld As CreditorRegistryDS = claimRowOld.Table.DataSet
                ' Loads the claim's registry row into the old row's dataset, where the new claim
                ' row is also created.
                CreditorRegistryBO.GetById(claimRow.registry_id, registryDSOld, CrDAOTransaction.trans)  ' запишем в DS запись реестра (старую)
                registryRowOld = registryDSOld.CreditorRegistry(0)

                NewRow = NewCreditorClaimRow(registryDSOld) ' создаём новую строку требования в DS записи реестра (старая)
                registryDSOld.CreditorClaim.AddCreditorClaimRow(NewRow)

                CloneFieldValue(claimRow, NewRow)

                If Not claimRow.IsstatusNull Then
                    NewRow.status = claimRow.status
                End If

                ' The new root starts without a note or save date. UpdateArch keeps those values
                ' on the archived version.
                NewRow.note = String.Empty
                NewRow.Setsave_changed_dateNull()
                If Not claimRow.Isclaim_noNull Then
                    NewRow.claim_no = claimRow.claim_no
                End If
                If Not claimRow.IsauthorNull Then
                    NewRow.author = claimRow.author
                End If
                If Not claimRow.Isclaim_ref_idNull Then
                    NewRow.claim_ref_id = claimRow.claim_ref_id
                End If
                NewRow.claim_sum = claimRow.claim_sum

                ' Clears number lines on the old claim's payments and pawns before UpdateArch
                ' moves them to the new root.
                If Not NewRow.include Then
                    CreditorClaimHistoryBO.UpdateNumberLineToNull(claimRow.claim_id, CrDAOTransaction.trans)
                    CreditorClaimPawnBO.UpdateNumberLineToNull(claimRow.claim_id, CrDAOTransaction.trans)
                End If

                UpdateRootAndArchRelation(NewRow, CrDAOTransaction, registryDSOld, claimRow, CrHistDAOTransaction, CrPawnDAOTransaction)

                Cred_ID = NewRow.claim_id

                ' For queue 3 or queue 10, part 1, item list references follow the claim onto the
                ' new root row.
                If registryRowOld.queue = 3 OrElse registryRowOld.queue = QUEUE_MAIN_BUILDINGS Then
                    If registryRowOld.part = 1 Then
                        ItemListBO.UpdateClaimId(claimRow.claim_id, NewRow.claim_id, CrDAOTransaction.trans)
                    End If
                End If

' Both paths meet here. Payments and pawns now belong to the new root, or stay on the edited
' claim.
SK1:            ' пересчет платежей

                'Обновление платежей
                Dim claimIdCalc As Guid = If(Cred_ID <> Guid.Empty, Cred_ID, claimRow.claim_id)
                Dim dsHistory As New CreditorRegistryDS
                Call CreditorClaimHistoryBO.GetListByClaimID(claimIdCalc, DateTime.MaxValue, dsHistory, CrDAOTransaction.trans)
                If dsHistory.CreditorClaimHistory.Count > 0 Then
                    sum = claimRow.claim_sum
                    Dim extractDate As DateTime = DateTime.Now
                    Dim numberLine As Long = CreditorClaimHistoryBO.GetNextNumberLineAndExclude(extractDate.Date, claimIdCalc, CrDAOTransaction.trans)
                    ' Only payments with no next_id are recalculated. The rest is a running
                    ' balance: claim_sum 1000 with payments of 300 and 200 gives rests of 700 and
                    ' 500. Payments without a number are then numbered in sequence from
                    ' numberLine, provided it is positive.
                    For Each paid In dsHistory.CreditorClaimHistory.Where(Function(p) p.Isnext_idNull)    ' where - выбираем только выплаты, не включенные в перерасчёт внешних требований
                        sum = sum - paid.sum_paid
                        paid.sum_rest = sum
                        If numberLine > 0 AndAlso paid.Isnumber_lineNull() Then
                            paid.number_line = numberLine
                            numberLine += 1
                        End If
                    Next

                    CrHistDAOTransaction.oleDBDA.Update(dsHistory.GetChanges(DataRowState.Modified))
                End If


                'Обновление пособственности
                Dim dsPawn As New CreditorRegistryDS
                Call CreditorClaimPawnBO.GetListByClaimID(claimIdCalc, dsPawn, CrDAOTransaction.trans)
                If dsPawn.CreditorClaimPawn.Count > 0 Then
                    Dim numberLine As Long = CreditorClaimPawnBO.GetNextNumberLine(claimIdCalc, CrDAOTransaction.trans)
                    ' Unnumbered pawns with no next_id are numbered in date_in order, starting
                    ' from the next free number, provided it is positive.
                    For Each pawn In dsPawn.CreditorClaimPawn.Where(Function(p) p.Isnext_idNull AndAlso p.Isnumber_lineNull).OrderBy(Function(p) p.date_in)   ' where - выбираем только пособственность, не включенный в квартиры/комнаты 
                        If numberLine > 0 Then
                            pawn.number_line = numberLine
                            numberLine += 1
                        End If
                    Next
                    If dsPawn.GetChanges(DataRowState.Modified) IsNot Nothing Then
                        CrPawnDAOTransaction.oleDBDA.Update(dsPawn.GetChanges(DataRowState.Modified))
                    End If
                End If


                ' Runs in the same transaction, after any registry change made at the top of this
                ' method.
                CreditorRegistryBO.DeleteWithNoClaimCommand(CrDAOTransaction.trans)

                ' With is_commited False, the transaction is left open for the caller to finish.
                If is_commited Then
                    CrDAOTransaction.trans.Commit()
                End If

            Catch ex As Exception
                CrDAOTransaction.trans.Rollback()
                Throw New BOException("Ошибка при обновлении списка требований кредиторов", ex)
            End Try

            Return Cred_ID

        End Function

        ''' <summary>
        ''' Переносит поля из одной строки в другую
        ''' </summary>
        ''' <param name="rowFrom">От куда переносится поле</param>
        ''' <param name="rowTo">Куда будет происходить перенос поля</param>
        ''' <remarks></remarks>
        Public Shared Sub CloneFieldValue(rowFrom As CreditorRegistryDS.CreditorClaimRow, rowTo As CreditorRegistryDS.CreditorClaimRow)
            ' Copies nullable fields only when the source has a value, so the target keeps its own
            ' value otherwise. include, is_archive, _queue, _part and is_denied are always copied.
            ' Ids, chain links, registry_id, status, claim_no, author and claim_sum are not copied
            ' here, and Update sets the last four itself.
            If Not rowFrom.Isclaim_dateNull Then
                rowTo.claim_date = rowFrom.claim_date
            End If
            rowTo.include = rowFrom.include

            If Not rowFrom.Isdate_inNull Then
                rowTo.date_in = rowFrom.date_in
            End If


            If Not rowFrom.Isperc_rateNull Then
                rowTo.perc_rate = rowFrom.perc_rate
            End If

            If Not rowFrom.Isperc_periodNull Then
                rowTo.perc_period = rowFrom.perc_period
            End If

            If Not rowFrom.IsreasonNull Then
                rowTo.reason = rowFrom.reason
            End If

            If Not rowFrom.IscommitmentNull Then
                rowTo.commitment = rowFrom.commitment
            End If

            If Not rowFrom.IsclaimNull Then
                rowTo.claim = rowFrom.claim
            End If

            If Not rowFrom.IsnoteNull Then
                rowTo.note = rowFrom.note
            End If

            If Not rowFrom.Issave_changed_dateNull Then
                rowTo.save_changed_date = rowFrom.save_changed_date
            End If

            If Not rowFrom.Isexclude_dateNull Then
                rowTo.exclude_date = rowFrom.exclude_date
            End If

            If Not rowFrom.Isexclude_reasonNull Then
                rowTo.exclude_reason = rowFrom.exclude_reason
            End If

            If Not rowFrom.Isnumber_lineNull Then
                rowTo.number_line = rowFrom.number_line
            End If


            If Not rowFrom.IscanvoteNull Then
                rowTo.canvote = rowFrom.canvote
            End If


            If Not rowFrom.Isbuilding_infoNull Then
                rowTo.building_info = rowFrom.building_info
            End If

            If Not rowFrom.Isbuilding_restNull Then
                rowTo.building_rest = rowFrom.building_rest
            End If

            If Not rowFrom.Isbuilding_sumNull Then
                rowTo.building_sum = rowFrom.building_sum
            End If

            If Not rowFrom.IscommentNull Then
                rowTo.comment = rowFrom.comment
            End If

            If Not rowFrom.Isprev_group_idNull Then
                rowTo.prev_group_id = rowFrom.prev_group_id
            End If

            If Not rowFrom.Isclaim_group_idNull Then
                rowTo.claim_group_id = rowFrom.claim_group_id
            End If

            If Not rowFrom.Isclaim_ref_idNull Then
                rowTo.claim_ref_id = rowFrom.claim_ref_id
            End If

            If Not rowFrom.Isreview_sentNull Then
                rowTo.review_sent = rowFrom.review_sent
            End If

            If Not rowFrom.Isdate_review_sentNull Then
                rowTo.date_review_sent = rowFrom.date_review_sent
            End If

            rowTo.is_archive = rowFrom.is_archive

            rowTo._queue = rowFrom._queue

            rowTo._part = rowFrom._part

            rowTo.is_denied = rowFrom.is_denied

            If Not rowFrom.Isreceipt_dateNull Then
                rowTo.receipt_date = rowFrom.receipt_date
            End If

            If Not rowFrom.Isstated_claim_amountNull Then
                rowTo.stated_claim_amount = rowFrom.stated_claim_amount
            End If

        End Sub
    End Class

End Namespace
