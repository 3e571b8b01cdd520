' Copies creditor claims, their histories and their pawns from one registry dataset into another,
' and re-saves co-owner claims when a claim is edited. Each copy routine copies a root row, then
' walks back through the rows that point to it via next_id, and records every copied id in a
' caller-owned list so repeated calls skip rows already copied. UpdateForCoOwners either begins
' its own transaction or takes the caller's, and enlists the three data adapters' commands in it.
' It then passes that transaction to the archive helpers below, which run commands without setting
' a transaction themselves. In the archive case, the edited row becomes a new root. The old single
' chain or co-owner group chain is then marked as archive, and its history, pawns and percent
' claims are re-pointed to the new root.
Imports AMA.DialogAnalytics
Imports GALRIRIX.AMA.Data.DAO
Imports AMA.Domain
Imports System.Collections.Generic
Imports GALRIRIX.AMA.Data.BO
Imports Newtonsoft.Json
Imports AMA.Common.ErrorsHelper

Namespace BO

    Partial Public Class CreditorClaimBO

        ''' <summary>
        ''' Copies claimRoot into dsTo, then copies each of its predecessors from dsFrom, all in one
        ''' adapter update at the end. listClaim is shared across calls and is both read and
        ''' extended here. The registry_id argument is not read in the body.
        ''' </summary>
        Private Shared Sub CopyClaimsByRootId(ByVal dao As CreditorClaimDAO, dsFrom As CreditorRegistryDS, dsTo As CreditorRegistryDS, claimRoot As CreditorRegistryDS.CreditorClaimRow, registry_id As Guid, listClaim As List(Of Guid))
            ' Linear scan of the ids copied so far. The loop does not stop early, so the whole
            ' list is checked each time. If the root id is found, the method does nothing and
            ' saves nothing.
            Dim isNew = True
            For Each _oldId In listClaim
                If _oldId = claimRoot.claim_id Then
                    isNew = False
                End If
            Next

            If isNew Then
                Dim row = NewCreditorClaimRow(dsTo)
                ' Assigning ItemArray overwrites every column, including claim_id. The copy
                ' therefore keeps the source id rather than any id NewCreditorClaimRow may have
                ' set.
                row.ItemArray = claimRoot.ItemArray

                ' If the source refers to another claim, look for that claim among rows already in
                ' dsTo and take its _new_id. When several rows match, the last one wins. When none
                ' match, the reference copied from the source is kept.
                If Not claimRoot.Isclaim_ref_idNull Then
                    For Each tmpRow In dsTo.CreditorClaim.Where(Function(d) d.claim_id = claimRoot.claim_ref_id)
                        row.claim_ref_id = tmpRow._new_id
                    Next
                End If

                ' Both the mapping columns are the source id, so later lookups by _new_id in dsTo
                ' resolve to the same id as in dsFrom.
                row._new_id = row.claim_id
                row._old_id = row.claim_id

                If Not claimRoot.Isclaim_ref_idNull Then
                    For Each tmpRow In dsTo.CreditorClaim.Where(Function(d) d.claim_id = claimRoot.claim_ref_id)
                        row.claim_ref_id = tmpRow._new_id
                    Next
                End If

                ' The copied root starts a fresh chain in dsTo, so any link to an older
                ' predecessor is dropped.
                If Not row.Isprev_idNull Then
                    row.Setprev_idNull()
                End If

                ' The root id is recorded before the walk, so a later call with the same root
                ' finds it in listClaim and skips the whole chain.
                listClaim.Add(claimRoot.claim_id)
                dsTo.CreditorClaim.AddCreditorClaimRow(row)

                Dim tmpClaimRow = claimRoot
                Dim newRootClaimId = row._new_id

                ' The walk ends when the current row has no prev_id, or when no row in dsFrom
                ' names it as next_id. Nothing else bounds the loop.
                While tmpClaimRow IsNot Nothing AndAlso Not tmpClaimRow.Isprev_idNull
                    ' A predecessor is found by searching dsFrom for the row whose next_id is the
                    ' current row's id. Only the first such row is followed.
                    tmpClaimRow = dsFrom.CreditorClaim.Where(Function(c) c.next_id = tmpClaimRow.claim_id).ElementAtOrDefault(0)
                    If Not tmpClaimRow Is Nothing Then
                        row = NewCreditorClaimRow(dsTo)
                        row.ItemArray = tmpClaimRow.ItemArray
                        row._new_id = tmpClaimRow.claim_id
                        row._old_id = tmpClaimRow.claim_id
                        ' Each predecessor points its next_id at its own id and its root_id at the
                        ' new root's id. For example, a root R whose predecessor is P yields a
                        ' copy of P with next_id = P and root_id = R.
                        row.next_id = tmpClaimRow.claim_id
                        row.root_id = newRootClaimId
                        ' manproc_id is set again from the source row after the ItemArray copy.
                        ' Its value is unchanged.
                        row.manproc_id = tmpClaimRow.manproc_id

                        If Not row.Isprev_idNull Then
                            row.Setprev_idNull()
                        End If

                        dsTo.CreditorClaim.AddCreditorClaimRow(row)
                        ' Predecessor ids are added to listClaim without first checking whether
                        ' they are already there.
                        listClaim.Add(tmpClaimRow.claim_id)
                    End If
                End While

                ' One adapter update writes every row added to dsTo so far, not only the rows from
                ' this call.
                dao.oleDBDA.Update(dsTo)
            End If
        End Sub

        ''' <summary>
        ''' Same root-then-predecessors copy as CopyClaimsByRootId, applied to history rows and
        ''' keyed by hist_id. The claim_id argument is not read, and unlike claims, no reference
        ''' column is remapped.
        ''' </summary>
        Private Shared Sub CopyHistoriesByRootId(ByVal dao As CreditorClaimHistoryDAO, dsFrom As CreditorRegistryDS, dsTo As CreditorRegistryDS, historyRoot As CreditorRegistryDS.CreditorClaimHistoryRow, claim_id As Guid, listHist As List(Of Guid))
            Dim isNew = True
            For Each _oldId In listHist
                If _oldId = historyRoot.hist_id Then
                    isNew = False
                End If
            Next

            If isNew Then
                Dim row = CreditorClaimHistoryBO.NewCreditorClaimHistoryRow(dsTo)
                row.ItemArray = historyRoot.ItemArray
                row._old_id = row.hist_id
                row._new_id = row.hist_id

                If Not row.Isprev_idNull Then
                    row.Setprev_idNull()
                End If

                dsTo.CreditorClaimHistory.AddCreditorClaimHistoryRow(row)
                listHist.Add(historyRoot.hist_id)

                Dim tmpHistRow = historyRoot
                Dim newRootHistId = row._new_id

                While tmpHistRow IsNot Nothing AndAlso Not tmpHistRow.Isprev_idNull

                    ' The predecessor is the first history row in dsFrom whose next_id equals the
                    ' current hist_id. A missing predecessor ends the loop.
                    tmpHistRow = dsFrom.CreditorClaimHistory.Where(Function(c) c.next_id = tmpHistRow.hist_id).ElementAtOrDefault(0)

                    If Not tmpHistRow Is Nothing Then
                        row = CreditorClaimHistoryBO.NewCreditorClaimHistoryRow(dsTo)
                        row.ItemArray = tmpHistRow.ItemArray
                        row._new_id = tmpHistRow.hist_id
                        row._old_id = tmpHistRow.hist_id
                        row.next_id = tmpHistRow.hist_id
                        row.root_id = newRootHistId
                        dsTo.CreditorClaimHistory.AddCreditorClaimHistoryRow(row)

                        ' prev_id is cleared after the row is added. It is the same row object now
                        ' held by the table, so the cleared value is what gets saved.
                        If Not row.Isprev_idNull Then
                            row.Setprev_idNull()
                        End If

                        listHist.Add(tmpHistRow.hist_id)
                    End If
                End While

                ' Saves all pending history changes in dsTo through the history adapter.
                dao.oleDBDA.Update(dsTo)
            End If
        End Sub

        ''' <summary>
        ''' Pawn rows go through the same copy: keyed by pawn_id, deduplicated through listPawnId,
        ''' predecessors found via next_id, and the claim_id argument unread.
        ''' </summary>
        Private Shared Sub CopyPawnsByRootId(ByVal dao As CreditorClaimPawnDAO, dsFrom As CreditorRegistryDS, dsTo As CreditorRegistryDS, pawnRoot As CreditorRegistryDS.CreditorClaimPawnRow, claim_id As Guid, listPawnId As List(Of Guid))
            Dim isNew = True
            For Each _oldId In listPawnId
                If _oldId = pawnRoot.pawn_id Then
                    isNew = False
                End If
            Next

            If isNew Then
                Dim row = CreditorClaimPawnBO.NewCreditorClaimPawnRow(dsTo)
                row.ItemArray = pawnRoot.ItemArray
                row._old_id = row.pawn_id
                row._new_id = row.pawn_id

                If Not row.Isprev_idNull Then
                    row.Setprev_idNull()
                End If

                dsTo.CreditorClaimPawn.AddCreditorClaimPawnRow(row)
                listPawnId.Add(pawnRoot.pawn_id)

                Dim tmpPawnRow = pawnRoot
                Dim newRootPawnId = row._new_id

                While tmpPawnRow IsNot Nothing AndAlso Not tmpPawnRow.Isprev_idNull

                    tmpPawnRow = dsFrom.CreditorClaimPawn.Where(Function(c) c.next_id = tmpPawnRow.pawn_id).ElementAtOrDefault(0)

                    If Not tmpPawnRow Is Nothing Then
                        row = CreditorClaimPawnBO.NewCreditorClaimPawnRow(dsTo)
                        row.ItemArray = tmpPawnRow.ItemArray
                        row._old_id = tmpPawnRow.pawn_id
                        row._new_id = tmpPawnRow.pawn_id
                        row.next_id = tmpPawnRow.pawn_id
                        ' Every copied predecessor pawn gets the root copy's id as root_id, so the
                        ' chain in dsTo is flattened under one root.
                        row.root_id = newRootPawnId
                        dsTo.CreditorClaimPawn.AddCreditorClaimPawnRow(row)

                        If Not row.Isprev_idNull Then
                            row.Setprev_idNull()
                        End If

                        listPawnId.Add(tmpPawnRow.pawn_id)
                    End If
                End While

                ' Persists the pawn rows of dsTo with the pawn adapter.
                dao.oleDBDA.Update(dsTo)
            End If
        End Sub

        ''' <summary>
        ''' Runs the DAO's registry-id update for one claim inside the given transaction. The
        ''' transaction must be set on the command before ExecuteNonQuery, or the command runs
        ''' outside it.
        ''' </summary>
        Private Shared Sub UpdateRegistryIdInClaims(daoCC As CreditorClaimDAO, local_trans As IDbTransaction, rootclaimId As Guid, newregistryId As Guid)
            daoCC.updateRegistryIdCommand.Transaction = local_trans
            daoCC.updateRegistryIdCommand.AddWithValue("@new_registry_id", DBCommon.DBValue(newregistryId))
            daoCC.updateRegistryIdCommand.AddWithValue("@claim_id", DBCommon.DBValue(rootclaimId))
            daoCC.updateRegistryIdCommand.ExecuteNonQuery()
        End Sub

        ''' <summary> Список требований кредиторов по групповому идентификатору </summary>
        Public Shared Function GetByClaimGroupId(ByVal claim_group_id As Guid, Optional tr As IDbTransaction = Nothing) As CreditorRegistryDS
            Dim dao As New GALRIRIX.AMA.Data.DAO.CreditorClaimDAO(DB.g_Connection)
            Try
                ' Begins and commits a read transaction only when the caller passed none. With a
                ' caller's transaction, the fill joins it and nothing is committed here.
                If tr Is Nothing Then
                    dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
                Else
                    dao.trans = tr
                End If
                Dim ds As New CreditorRegistryDS
                dao.oleDBDA.SelectCommand = dao.selectByClaimGroupIdCommand
                dao.oleDBDA.SelectCommand.Transaction = dao.trans
                ' DBCommon.DBValue converts the Guid for the command parameter, as the other
                ' loaders here do.
                dao.oleDBDA.SelectCommand.AddWithValue("@claim_group_id", DBCommon.DBValue(claim_group_id))
                dao.oleDBDA.Fill(ds)
                If tr Is Nothing Then
                    dao.trans.Commit()
                End If
                Return ds
            Catch ex As Exception
                ' On failure dao.trans is rolled back only when it was begun here. A passed
                ' transaction is left for the caller to roll back.
                If tr Is Nothing Then
                    dao.trans.Rollback()
                End If
                Throw New BOException("Ошибка при получении списка совместных требований", ex)
            End Try
        End Function

        ''' <summary> Список требований кредиторов по групповому идентификатору и  по Id Реестра </summary>
        Public Shared Function GetByClaimGroupIdAndRegistryId(manproc_id As Guid, claim_group_id As Guid, registry_id As Guid) As CreditorRegistryDS

            ' Unlike the neighbouring loaders, this one sets no transaction on the select command.
            ' Any failure is wrapped in BOException.
            Try
                Dim dao As New GALRIRIX.AMA.Data.DAO.CreditorClaimDAO(DB.g_Connection)
                Dim ds As New CreditorRegistryDS
                dao.oleDBDA.SelectCommand = dao.selectByClaimGroupIdAndRegistryId
                dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manproc_id))
                dao.oleDBDA.SelectCommand.AddWithValue("@claim_group_id", DBCommon.DBValue(claim_group_id))
                dao.oleDBDA.SelectCommand.AddWithValue("@registry_id", DBCommon.DBValue(registry_id))
                dao.oleDBDA.Fill(ds)
                Return ds
            Catch ex As Exception
                Throw New BOException("Ошибка при получении совместного требования по кредитору", ex)
            End Try
        End Function

        Public Shared Function GetByPrevGroupId(manproc_id As Guid, prev_group_id As Guid, Optional tr As IDbTransaction = Nothing) As CreditorRegistryDS
            Dim dao As New GALRIRIX.AMA.Data.DAO.CreditorClaimDAO(DB.g_Connection)
            Try
                ' Same own-or-borrowed transaction pattern as GetByClaimGroupId, filtering by
                ' procedure and previous group id.
                If tr Is Nothing Then
                    dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
                Else
                    dao.trans = tr
                End If
                Dim ds As New CreditorRegistryDS
                dao.oleDBDA.SelectCommand = dao.selectByPrevGroupIdCommand
                dao.oleDBDA.SelectCommand.Transaction = dao.trans
                dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manproc_id))
                dao.oleDBDA.SelectCommand.AddWithValue("@prev_group_id", DBCommon.DBValue(prev_group_id))
                dao.oleDBDA.Fill(ds)
                If tr Is Nothing Then
                    dao.trans.Commit()
                End If
                Return ds
            Catch ex As Exception
                If tr Is Nothing Then
                    dao.trans.Rollback()
                End If
                Throw New BOException("Ошибка при получении списка архивных совместных требований", ex)
            End Try
        End Function

        Public Shared Function GetByManProcIdAndTeamId(manproc_id As Guid, man_proc_team_id As Guid, Optional tr As IDbTransaction = Nothing) As CreditorRegistryDS
            Dim dao As New GALRIRIX.AMA.Data.DAO.CreditorClaimDAO(DB.g_Connection)
            Try
                If (tr Is Nothing) Then
                    dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
                Else
                    dao.trans = tr
                End If
                Dim ds As New CreditorRegistryDS
                dao.oleDBDA.SelectCommand = dao.selectByManProcIdAndTeamIdCommand
                dao.oleDBDA.SelectCommand.Transaction = dao.trans
                ' The Guids are passed to AddWithValue directly here, without DBCommon.DBValue.
                dao.oleDBDA.SelectCommand.AddWithValue("@man_proc_team_id", man_proc_team_id)
                dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", manproc_id)
                dao.oleDBDA.Fill(ds)
                If (tr Is Nothing) Then
                    dao.trans.Commit()
                End If
                Return ds
            Catch ex As Exception
                If tr Is Nothing Then
                    dao.trans.Rollback()
                End If
                Throw New BOException("Ошибка при получении списка совместных требований", ex)
            End Try
        End Function

#Region "Пересчёт сумм"

        Public Shared Sub UpdateForCoOwners(claimRow As CreditorRegistryDS.CreditorClaimRow, claimRowOld As CreditorRegistryDS.CreditorClaimRow, createArch As Boolean, ds As CreditorRegistryDS, Optional tr As IDbTransaction = Nothing, Optional is_commited As Boolean = True)
            ' Three DAOs share one transaction. Only dao begins or receives it, and the history
            ' and pawn adapters are pointed at dao.trans.
            Dim dao As New GALRIRIX.AMA.Data.DAO.CreditorClaimDAO(DB.g_Connection)
            Dim daoHistory As New GALRIRIX.AMA.Data.DAO.CreditorClaimHistoryDAO(DB.g_Connection)
            Dim daoPawn As New GALRIRIX.AMA.Data.DAO.CreditorClaimPawnDAO(DB.g_Connection)
            Try
                If tr Is Nothing Then
                    dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
                Else
                    dao.trans = tr
                End If
                ' The update and select commands are enlisted before any helper runs, because the
                ' helpers call Update and Fill without assigning a transaction themselves.
                dao.oleDBDA.UpdateCommand.Transaction = dao.trans
                daoHistory.oleDBDA.UpdateCommand.Transaction = dao.trans
                daoPawn.oleDBDA.UpdateCommand.Transaction = dao.trans
                dao.oleDBDA.SelectCommand.Transaction = dao.trans
                ' если есть смена реестра, то создаём новый реестр перед сохранением, и меняем id реестра в строке 
                If claimRowOld.registry_id <> claimRow.registry_id Then
                    ' The new registry is created from ds before claims are re-pointed by claim
                    ' reference. This happens only when the edited row's registry differs from the
                    ' one it was loaded with.
                    CreditorRegistryCreate(ds, dao)
                    ChangeRegistryIdByClaimRef(claimRow, createArch, dao.trans, claimRow.note)
                End If
                Dim isroot As Boolean
                ' A row is the root when its claim_id equals its root_id. For example, claim_id =
                ' root_id = G gives True, and with createArch the archive branch below is taken.
                ' Any other root_id leads to a plain save.
                isroot = claimRow.claim_id = claimRow.root_id
                'редактируется главного кредитор, т.е. не редактируется архивная строка
                If Not (isroot AndAlso createArch) Then
                    ' Include/exclude archive handling runs only for the root row of a plain save.
                    If isroot Then
                        UpdateIncludeExcludeArch(claimRow, dao)
                    End If

                    ' GetChanges returns a copy holding only modified rows. Added or deleted rows
                    ' in ds are not saved by this update, and the loop below sees only the
                    ' modified claims.
                    Dim dsTemp As CreditorRegistryDS = ds.GetChanges(DataRowState.Modified)
                    dao.oleDBDA.Update(dsTemp)

                    'изменения номера очереди и названия кредитора в реестре,
                    'при изменении реестра, по которому открыта карточка (без сохранения)
                    Dim dsRegistry As CreditorRegistryDS = claimRowOld.Table.DataSet
                    ' Registry rows are loaded into the dataset that owns claimRowOld, so
                    ' numbering updates apply to the registry the card was opened with.
                    CreditorRegistryBO.GetById(claimRow.registry_id, dsRegistry, dao.trans)
                    UpdateCreditorDateInAndNumber(claimRow, dsRegistry, dao.trans)

                    'обновляем nuber_line и history_line если нужно
                    For Each claim In dsTemp.CreditorClaim
                        ' A claim that is not included gets its history and pawn number lines
                        ' cleared.
                        If Not claim.include Then
                            CreditorClaimHistoryBO.UpdateNumberLineToNull(claim.claim_id, dao.trans)
                            CreditorClaimPawnBO.UpdateNumberLineToNull(claim.claim_id, dao.trans)
                        End If
                    Next
                Else
                    ' The archive branch also inserts a row and runs the is-root command, so both
                    ' are enlisted in the same transaction first.
                    dao.oleDBDA.InsertCommand.Transaction = dao.trans
                    dao.updateIsRootCommand.Transaction = dao.trans

                    Dim dsRegistry As CreditorRegistryDS = claimRowOld.Table.DataSet
                    CreditorRegistryBO.GetById(claimRow.registry_id, dsRegistry, dao.trans)
                    UpdateCreditorDateInAndNumber(claimRow, dsRegistry, dao.trans)
                    ' The new root row is added to dsRegistry before its fields are filled. It is
                    ' saved later through GetChanges(Added) in the relation helpers.
                    Dim rowClaim = NewCreditorClaimRow(dsRegistry)
                    dsRegistry.CreditorClaim.AddCreditorClaimRow(rowClaim)
                    CloneFieldValue(claimRow, rowClaim)
                    If Not claimRow.IsstatusNull Then
                        rowClaim.status = claimRow.status
                    End If
                    ' The new row starts with an empty note, while claim_no, claim_sum and any
                    ' non-null status, author and claim_ref_id are taken from the edited row.
                    rowClaim.note = String.Empty
                    rowClaim.claim_no = claimRow.claim_no
                    If Not claimRow.IsauthorNull Then
                        rowClaim.author = claimRow.author
                    End If
                    If Not claimRow.Isclaim_ref_idNull Then
                        rowClaim.claim_ref_id = claimRow.claim_ref_id
                    End If
                    rowClaim.claim_sum = claimRow.claim_sum

                    ' Number lines are cleared under the edited row's claim_id, not the new row's
                    ' id.
                    If Not rowClaim.include Then
                        CreditorClaimHistoryBO.UpdateNumberLineToNull(claimRow.claim_id, dao.trans)
                        CreditorClaimPawnBO.UpdateNumberLineToNull(claimRow.claim_id, dao.trans)
                    End If

                    If Not claimRow.Isprev_group_idNull Then
                        ' If the previous group has no claims left in the database, the
                        ' single-claim archive path runs from claimRow.claim_id. Otherwise the
                        ' group chain path runs. Passing dao.trans keeps this lookup inside the
                        ' same transaction, without a commit.
                        If GetByClaimGroupId(claimRow.prev_group_id, dao.trans).CreditorClaim.Count = 0 Then
                            UpdateRootAndArchRelationForNewCoOwners(rowClaim, dao, dsRegistry, claimRow.claim_id, claimRow.registry_id, claimRow.note, daoHistory, daoPawn)
                        Else
                            UpdateRootAndArchRelationForCoOwners(rowClaim, dao, dsRegistry, claimRow.prev_group_id, claimRow.registry_id, claimRow.note, daoHistory, daoPawn, dao.trans)
                        End If
                    End If
                End If

                ' Commit is governed only by is_commited. A caller that passes its own transaction
                ' and leaves is_commited True has that transaction committed here.
                If is_commited Then
                    dao.trans.Commit()
                End If

            Catch ex As Exception
                ' Unlike the loaders above, a failure here rolls back dao.trans even when it was
                ' supplied by the caller.
                dao.trans.Rollback()
                Throw New BOException("Ошибка при обновлении списка требований кредиторов", ex)
            End Try
        End Sub

        ''' <summary>
        ''' For each registry row, and only when the claim is included: a missing creditor number or
        ''' number line is assigned, and date_in is lowered to the claim's date when earlier. Each
        ''' row is then saved within tr.
        ''' </summary>
        Private Shared Sub UpdateCreditorDateInAndNumber(claimRow As CreditorRegistryDS.CreditorClaimRow, dsToUpdate As CreditorRegistryDS, tr As IDbTransaction)
            For Each row In dsToUpdate.CreditorRegistry
                If claimRow.include Then
                    If row.Iscreditor_noNull Then
                        row.creditor_no = CreditorRegistryBO.GetNextCreditorNumberByQueue(row.manproc_id, row.contact_id, row.queue, tr)
                    End If
                    If row.Isnumber_lineNull Then
                        ' Guid.Empty is passed to the number-line lookup alongside procedure,
                        ' queue and part.
                        row.number_line = CreditorRegistryBO.GetNextNumberLine(row.manproc_id, row.queue, row.part, Guid.Empty, tr)
                    End If
                    ' Keeps the earliest date. A registry date_in of 10 March and a claim date_in
                    ' of 5 March gives 5 March, while a claim dated 12 March leaves 10 March.
                    If row.Isdate_inNull OrElse row.date_in > claimRow.date_in Then
                        row.date_in = claimRow.date_in
                    End If
                    CreditorRegistryBO.UpdateDateInAndNumber(row, tr)
                End If
            Next
        End Sub

        ''' <summary> Обновление Root и Arch при смене реестра у новых совладельцев </summary>
        Private Shared Sub UpdateRootAndArchRelationForNewCoOwners(rowRoot As CreditorRegistryDS.CreditorClaimRow, dao As CreditorClaimDAO, ds As CreditorRegistryDS, prev_id As Guid,
                                                                               registry_id As Guid, note As String,
                                                                               daoHistory As CreditorClaimHistoryDAO, daoPawn As CreditorClaimPawnDAO
                                                                               )
            '==========================
            'OWNERS

            If registry_id <> New Guid AndAlso registry_id <> Guid.Empty Then
                ' A non-empty registry id moves the new root into that registry. An empty one
                ' leaves the cloned value.
                rowRoot.registry_id = registry_id
            End If

            'root_id prev_id next_id

            rowRoot.Setnext_idNull()
            ' The new row becomes a stand-alone root: no next, root or previous link, and not
            ' archived.
            rowRoot.Setroot_idNull()
            rowRoot.Setprev_idNull()
            rowRoot.is_archive = False

            ' Only added rows of ds are inserted here, which in the archive branch is the new root
            ' row.
            dao.oleDBDA.Update(ds.GetChanges(DataRowState.Added))
            ' The is-root command runs with whatever parameters it already holds. Its transaction
            ' was set in UpdateForCoOwners before this call.
            dao.updateIsRootCommand.ExecuteNonQuery()

            ' обновление архивных строк
            UpdateArchForNewCoOwners(prev_id, rowRoot.claim_id, dao, note, daoHistory, daoPawn)
        End Sub

        Private Shared Sub UpdateArchForNewCoOwners(parentId As Guid, rootId As Guid, dao As CreditorClaimDAO, note As String, daoHistory As CreditorClaimHistoryDAO, daoPawn As CreditorClaimPawnDAO)
            ' Walks back from parentId through prev_id links one claim at a time. The walk ends
            ' when a row has no prev_id.
            Dim currentId = parentId
            Dim count = 0
            While currentId <> New Guid
                '====================
                '1.  Копируем строки требований кредиторов с учётом сохрании всех связей
                '====================
                '1.1 Из основной таблицы во временную
                Dim dsTemp As New CreditorRegistryDS
                ' Parameters are cleared so each iteration's Fill uses only the current @claim_id.
                dao.oleDBDA.SelectCommand.Parameters.Clear()
                dao.oleDBDA.SelectCommand.AddWithValue("@claim_id", DBCommon.DBValue(currentId))
                dao.oleDBDA.Fill(dsTemp)
                '====================
                '2. Редактирование строк во временной таблице : Низ - вверх
                '====================
                Dim tmpRow As CreditorRegistryDS.CreditorClaimRow = dsTemp.CreditorClaim(0)

                ' Row (0) is read unconditionally, so a claim id that returns no row throws, and
                ' UpdateForCoOwners rolls the transaction back. Every row in the chain loses its
                ' exclude date and reason.
                tmpRow.Setexclude_dateNull()
                tmpRow.Setexclude_reasonNull()
                If Not tmpRow.include Then
                    tmpRow.Setnumber_lineNull()
                End If
                ' Only the first row, the one directly replaced by the new root, is marked
                ' archive, gets the note, and has its history, pawns and percent claims moved to
                ' rootId. Earlier rows only get the cleanup above. For example, in chain C3→C2→C1
                ' only C3 is archived.
                If count = 0 Then
                    tmpRow.is_archive = True
                    If Not note Is Nothing Then tmpRow.note = note
                    'перенесем историю на главное требование при смене реестра
                    MoveHistoryToRoot(tmpRow.claim_id, rootId, daoHistory, dao.trans)
                    MovePawnToRoot(tmpRow.claim_id, rootId, daoPawn, dao.trans)
                    'перенесем проценты на главное требование
                    MovePercentClaimToRoot(tmpRow.claim_id, rootId, dao, dao.trans)
                End If
                ' Saves this row's changes before moving on to its predecessor.
                dao.oleDBDA.Update(dsTemp.GetChanges(DataRowState.Modified))

                ' A null prev_id sets currentId to Guid.Empty, which ends the While.
                If tmpRow.Isprev_idNull Then
                    currentId = Guid.Empty
                Else
                    currentId = tmpRow.prev_id
                End If
                count += 1
            End While
        End Sub

        ''' <summary> Обновление Root и Arch при смене реестра у совладельцев </summary>
        Private Shared Sub UpdateRootAndArchRelationForCoOwners(rowRoot As CreditorRegistryDS.CreditorClaimRow, dao As CreditorClaimDAO, ds As CreditorRegistryDS, prevGroupId As Guid,
                                                                              registryId As Guid, note As String,
                                                                              daoHistory As CreditorClaimHistoryDAO, daoPawn As CreditorClaimPawnDAO, tr As IDbTransaction
                                                                              )
            '==========================
            'OWNERS
            If registryId <> New Guid AndAlso registryId <> Guid.Empty Then
                ' Prepares the new root exactly as in the single-claim path, then hands over to
                ' the group chain walk.
                rowRoot.registry_id = registryId
            End If
            rowRoot.Setnext_idNull()
            rowRoot.Setroot_idNull()
            rowRoot.Setprev_idNull()
            rowRoot.is_archive = False
            dao.oleDBDA.Update(ds.GetChanges(DataRowState.Added))
            dao.updateIsRootCommand.ExecuteNonQuery()

            ' A root without a group id passes Guid.Empty, which makes UpdateArchForCoOwners skip
            ' moving percent claims.
            Dim claimGroupId As Guid = Guid.Empty
            If Not rowRoot.Isclaim_group_idNull Then
                claimGroupId = rowRoot.claim_group_id
            End If
            UpdateArchForCoOwners(prevGroupId, rowRoot.claim_id, claimGroupId, dao, note, daoHistory, daoPawn, tr)
        End Sub

        Private Shared Sub UpdateArchForCoOwners(parentGroupId As Guid, rootId As Guid, rootGroupId As Guid, dao As CreditorClaimDAO, note As String, daoHistory As CreditorClaimHistoryDAO, daoPawn As CreditorClaimPawnDAO, tr As IDbTransaction)
            Dim curentGroupId As Guid = parentGroupId
            Dim count As Integer = 0
            ' Walks back through co-owner groups, loading each group's claims within tr so the
            ' load joins the outer transaction.
            While curentGroupId <> Guid.Empty
                Dim dsTemp As CreditorRegistryDS = GetByClaimGroupId(curentGroupId, tr)
                Dim groupId As Guid = curentGroupId
                ' An empty group ends the walk after this pass.
                If dsTemp.CreditorClaim.Count = 0 Then
                    curentGroupId = Guid.Empty
                End If
                For Each tmpRow In dsTemp.CreditorClaim
                    tmpRow.Setexclude_dateNull()
                    tmpRow.Setexclude_reasonNull()
                    If Not tmpRow.include Then
                        tmpRow.Setnumber_lineNull()
                    End If
                    ' Only rows in the first group are archived, and the moves of history, pawns
                    ' and percent claims are issued once per row of that group. A group of three
                    ' rows calls each move three times.
                    If count = 0 Then
                        tmpRow.is_archive = True
                        If Not note Is Nothing Then tmpRow.note = note
                        'перенесем историю на главное требование
                        MoveHistoryGroupClaimToRoot(groupId, rootId, daoHistory, dao.trans)
                        MovePawnGroupClaimToRoot(groupId, rootId, daoPawn, dao.trans)
                        'перенесем проценты на главное требование
                        If rootGroupId <> Guid.Empty Then
                            MovePercentGroupClaimToRoot(groupId, rootGroupId, dao, dao.trans)
                        End If
                    End If
                    ' GetChanges copies all modified rows in dsTemp. Updating the copy does not
                    ' accept changes in dsTemp, so rows saved for earlier members of the group are
                    ' included again on each later call.
                    dao.oleDBDA.Update(dsTemp.GetChanges(DataRowState.Modified))
                    ' The next group comes from each row's prev_group_id in turn, so the last row
                    ' of the group decides where the walk goes.
                    If tmpRow.Isprev_group_idNull Then
                        curentGroupId = Guid.Empty
                    Else
                        curentGroupId = tmpRow.prev_group_id
                    End If
                Next
                count += 1
            End While
        End Sub

        'Перенос истории на главное требование при смене реестра
        Private Shared Sub MoveHistoryGroupClaimToRoot(claimGroupIdArch As Guid, claimIdRoot As Guid, dao As GALRIRIX.AMA.Data.DAO.CreditorClaimHistoryDAO,
                                                       tr As IDbTransaction)
            Dim ds As New CreditorRegistryDS
            ' Loads every history row of the archived group's claims, passing Date.MaxValue as the
            ' date argument.
            CreditorClaimHistoryBO.GetListHistoryForGroupClaimsByGroupId(claimGroupIdArch, Date.MaxValue, ds, tr)
            ' The Count guard skips Update when nothing was loaded, since GetChanges returns
            ' Nothing when a dataset has no changes.
            If ds.CreditorClaimHistory.Count > 0 Then
                For Each historyRow In ds.CreditorClaimHistory
                    ' Each history row is re-pointed to the new root claim, then all of them are
                    ' saved in one adapter update.
                    historyRow.claim_id = claimIdRoot
                Next
                dao.oleDBDA.Update(ds.GetChanges(DataRowState.Modified))
            End If
        End Sub
        'Перенос предметы залога на главное требование при смене реестра
        Private Shared Sub MovePawnGroupClaimToRoot(claimGroupIdArch As Guid, claimIdRoot As Guid, dao As GALRIRIX.AMA.Data.DAO.CreditorClaimPawnDAO,
                                                       tr As IDbTransaction)
            Dim ds As New CreditorRegistryDS
            ' Same re-pointing as the history move, applied to the pawn rows of the archived
            ' group's claims.
            CreditorClaimPawnBO.GetListPawnForGroupClaimsByGroupId(claimGroupIdArch, ds, tr)
            If ds.CreditorClaimPawn.Count > 0 Then
                For Each historyRow In ds.CreditorClaimPawn
                    historyRow.claim_id = claimIdRoot
                Next
                dao.oleDBDA.Update(ds.GetChanges(DataRowState.Modified))
            End If
        End Sub
        'Перенос процентов на главное требование при смене реестра
        Private Shared Sub MovePercentGroupClaimToRoot(claimGroupIdArch As Guid, claimGroupIdRoot As Guid, dao As GALRIRIX.AMA.Data.DAO.CreditorClaimDAO,
                                                       tr As IDbTransaction)
            Dim ds As New CreditorRegistryDS
            ' Loads claims whose claim_ref_id holds the archived group id, then points that
            ' reference at the new root's group id.
            GetListByClaimRefID(claimGroupIdArch, ds, tr)
            If ds.CreditorClaim.Count > 0 Then
                For Each historyRow In ds.CreditorClaim
                    historyRow.claim_ref_id = claimGroupIdRoot
                Next
                dao.oleDBDA.Update(ds.GetChanges(DataRowState.Modified))
            End If
        End Sub
#End Region

    End Class

End Namespace
