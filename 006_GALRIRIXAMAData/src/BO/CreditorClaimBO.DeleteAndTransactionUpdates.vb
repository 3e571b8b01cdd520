' Deletes creditor claims from the registry, along with the rows that depend on them, and updates
' single columns of claims that are tied to account transactions. Claims form groups and chains. A
' root row has root_id equal to claim_id, and prev_id and next_id link neighbouring rows. Before a
' row is removed, its neighbours are relinked or their links are cleared. Delete runs one
' transaction: it clears item-list and EFRSB references, splices rows out of their chains, deletes
' roots through DeleteRoot and other rows through DeleteExecute, sweeps parentless rows in
' repeated passes, and then commits. The transaction-taking helpers join the caller's
' IDbTransaction, while the DeleteByTransactionId and Update methods open and commit their own
' ReadCommitted transaction only when tr is Nothing.
Imports System.Data.OleDb

Imports AMA.Analytics.Methodology.DebtorMoney.BO
Imports GALRIRIX.AMA.Data.DAO
Imports GALRIRIX.AMA.Data.DAO.NameDeclension
Imports GALRIRIX.AMA.Data.TransferDS
Imports GALRIRIX.AMA.Data.dsAccountTableAdapters
Imports AMA.DBHelpers
Imports AMA.Domain
Imports AMA.DomainCollection
Imports AMA.EFRSB.DB.DAO
Imports AMA.NameDeclension.Data
Imports AMA.NameDeclension.Core
Imports AMA.NameDeclension.Core.Interfaces
Imports AMA.Objects
Imports AMA.SharpUtils
Imports AMA.Common.DB.TACommon
Imports AMA.Common

Namespace BO

    Partial Public Class CreditorClaimBO

        ''' <summary>
        ''' Copies the claim columns from rowFrom onto rowTo. A nullable column is copied only when
        ''' it is set in rowFrom, so a null source never blanks the target. For example, if
        ''' rowFrom.reason is null and rowTo.reason holds "x", rowTo keeps "x". The include, _queue
        ''' and _part columns are copied unconditionally.
        ''' </summary>
        Public Shared Sub CloneBuildingClaimFieldValue(rowFrom As CreditorRegistryDS.CreditorClaimRow, rowTo As CreditorRegistryDS.CreditorClaimRow)
            If Not rowFrom.Isclaim_dateNull Then
                rowTo.claim_date = rowFrom.claim_date
            End If
            rowTo.include = rowFrom.include
            If Not rowFrom.Isdate_inNull Then
                rowTo.date_in = rowFrom.date_in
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
            If Not rowFrom.IscanvoteNull Then
                rowTo.canvote = rowFrom.canvote
            End If
            If Not rowFrom.Isbuilding_idNull Then
                rowTo.building_id = rowFrom.building_id
            End If
            If Not rowFrom.Isbuilding_infoNull Then
                rowTo.building_info = rowFrom.building_info
            End If
            If Not rowFrom.Isbuilding_premise_infoNull Then
                rowTo.building_premise_info = rowFrom.building_premise_info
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
            rowTo._queue = rowFrom._queue
            rowTo._part = rowFrom._part
            If Not rowFrom.Isreceipt_dateNull Then
                rowTo.receipt_date = rowFrom.receipt_date
            End If
        End Sub

#Region " Удаление реестра "
        ''' <summary>
        ''' Removes every row in claims within one transaction on the DAO's connection. Any
        ''' exception rolls back whatever had been done and is rethrown wrapped in a BOException.
        ''' Each element of claims must be a CreditorClaimRow, or the cast in the loops fails.
        ''' </summary>
        Public Shared Sub Delete(claims As IList, isUserProcedure As Boolean)
            Dim DAO As New CreditorClaimDAO(g_Connection)
            Dim HDAO As New CreditorClaimHistoryDAO(g_Connection)
            Dim ArchPawnDAO As New CreditorClaimPawnDAO(g_Connection)
            Try
                ' All later loops iterate deleteList. A bad element therefore fails the cast here,
                ' before BeginTransaction, and in that case the catch block finds no transaction
                ' to roll back unless one already exists.
                Dim deleteList As New ArrayList()
                For Each claim As CreditorRegistryDS.CreditorClaimRow In claims
                    deleteList.Add(claim)
                Next

                DAO.trans = DAO.conn.BeginTransaction

                If deleteList.Count > 0 Then
                    ' The procedure id is taken from the first claim only and is then used for
                    ' every claim in the list when item lists and EFRSB demands are cleaned.
                    Dim ManProcId As Guid = GetManProcIdByClaimId(CType(deleteList(0), CreditorRegistryDS.CreditorClaimRow).claim_id)
                    ' These item-list and EFRSB deletions run in the same transaction, so a rollback
                    ' undoes them too. An empty procedure id skips them.
                    If ManProcId <> Guid.Empty Then
                        Dim dao_efrsbDemand As New EfrsbDemandDAO(g_Connection)
                        For Each claim As CreditorRegistryDS.CreditorClaimRow In deleteList
                            ' For a root row, every row sharing its root_id is loaded inside the
                            ' transaction, and each of them is detached from item lists and EFRSB
                            ' demands. A non-root row is detached on its own.
                            If claim.root_id = claim.claim_id Then
                                Dim ds = New CreditorRegistryDS
                                GetByRootId(claim.root_id, ds, DAO.trans)
                                For Each cr As CreditorRegistryDS.CreditorClaimRow In ds.CreditorClaim
                                    ItemListBO.CleanClaimIdByClaimId(ManProcId, cr.claim_id, DAO.trans)
                                    dao_efrsbDemand.DoDeleteCommandByItemIdAndManProcId(cr.claim_id, ManProcId, DAO.trans)
                                Next
                            Else
                                ItemListBO.CleanClaimIdByClaimId(ManProcId, claim.claim_id, DAO.trans)
                                dao_efrsbDemand.DoDeleteCommandByItemIdAndManProcId(claim.claim_id, ManProcId, DAO.trans)
                            End If
                        Next
                    End If
                End If


                Dim ds1 As CreditorRegistryDS

                ' The main DAO's delete, update and select commands, and the history and pawn
                ' DAOs' update commands, are all bound to the one transaction. This is what lets
                ' every write below commit or roll back together.
                DAO.DeleteCommand.Transaction = DAO.trans
                DAO.UpdateCommand.Transaction = DAO.trans
                DAO.oleDBDA.SelectCommand.Transaction = DAO.trans
                HDAO.oleDBDA.UpdateCommand.Transaction = DAO.trans
                ArchPawnDAO.oleDBDA.UpdateCommand.Transaction = DAO.trans

                For Each claim As CreditorRegistryDS.CreditorClaimRow In deleteList
                    If claim.root_id = claim.claim_id Then
                        ' Only a root whose status is 1 has its neighbours relinked and its
                        ' dependants' prev_id cleared before DeleteRoot. A root with a null or
                        ' other status goes straight to DeleteRoot.
                        If (Not claim.IsstatusNull) AndAlso claim.status = 1 Then
                            ' Splices the claim out of its chain. The previous row's next_id takes
                            ' this claim's next_id, or null if there is none. For A, B and C
                            ' linked in that order, deleting B sets A.next_id to C. GetById is
                            ' expected to place the loaded row at index 0.
                            If Not claim.Isprev_idNull Then
                                ds1 = New CreditorRegistryDS
                                GetById(claim.prev_id, ds1, DAO.trans, Nothing)
                                If claim.Isnext_idNull Then
                                    ds1.CreditorClaim(0).Setnext_idNull()
                                Else
                                    ds1.CreditorClaim(0).next_id = claim.next_id
                                End If
                                DAO.oleDBDA.Update(ds1.GetChanges(DataRowState.Modified))
                            End If
                            ' This is the mirror step for the following row: deleting B from A, B,
                            ' C sets C.prev_id to A, or null when B had no previous row.
                            If Not claim.Isnext_idNull Then
                                ds1 = New CreditorRegistryDS
                                GetById(claim.next_id, ds1, DAO.trans, Nothing)
                                If claim.Isprev_idNull Then
                                    ds1.CreditorClaim(0).Setprev_idNull()
                                Else
                                    ds1.CreditorClaim(0).prev_id = claim.prev_id
                                End If
                                DAO.oleDBDA.Update(ds1.GetChanges(DataRowState.Modified))
                            End If
                            ' Any row whose prev_id still points at the deleted root has that link
                            ' cleared. GetChanges returns Nothing when no row was loaded or
                            ' modified, which is why the Update call sits behind the check.
                            Dim dsToUpdate = GetByPrevId(claim.claim_id, DAO.trans)
                            For Each newclaim In dsToUpdate.CreditorClaim
                                newclaim.Setprev_idNull()
                            Next
                            Dim dsToUpdateChanges = dsToUpdate.GetChanges(DataRowState.Modified)
                            If dsToUpdateChanges IsNot Nothing Then
                                DAO.oleDBDA.Update(dsToUpdateChanges)
                            End If
                        End If
                        ' DeleteRoot also removes the root's history and pawn rows, and, when
                        ' prev_id is set, the group-wide links and archive rows.
                        DeleteRoot(claim, DAO.trans)
                    Else
                        ' A non-root row gets the same splice of its prev and next neighbours. It
                        ' is then deleted by claim_id alone, without the history and pawn cleanup
                        ' that DeleteRoot performs.
                        If Not claim.Isprev_idNull Then
                            ds1 = New CreditorRegistryDS
                            GetById(claim.prev_id, ds1, DAO.trans, Nothing)
                            If claim.Isnext_idNull Then
                                ds1.CreditorClaim(0).Setnext_idNull()
                            Else
                                ds1.CreditorClaim(0).next_id = claim.next_id
                            End If
                            DAO.oleDBDA.Update(ds1.GetChanges(DataRowState.Modified))
                        End If
                        If Not claim.Isnext_idNull Then
                            ds1 = New CreditorRegistryDS
                            GetById(claim.next_id, ds1, DAO.trans, Nothing)
                            If claim.Isprev_idNull Then
                                ds1.CreditorClaim(0).Setprev_idNull()
                            Else
                                ds1.CreditorClaim(0).prev_id = claim.prev_id
                            End If
                            DAO.oleDBDA.Update(ds1.GetChanges(DataRowState.Modified))
                        End If
                        DeleteExecute(DAO, claim.claim_id)
                    End If
                Next
                Dim NeedRepeatDeleteBySameLoop As Boolean
                ' After the explicit deletions, rows left without a parent are swept.
                ' DeleteWithNoParentCommand runs one pass. DeleteGroupClaimsWithNoParent runs at
                ' least once and repeats for as long as a pass deleted a root whose prev_group_id
                ' was set.
                DeleteWithNoParentCommand(DAO.trans)
                NeedRepeatDeleteBySameLoop = True
                While NeedRepeatDeleteBySameLoop
                    DeleteGroupClaimsWithNoParent(DAO.trans, NeedRepeatDeleteBySameLoop)
                End While
                ' Registries left without any claim are removed only after all claim deletions.
                ' The single commit follows, so nothing becomes visible to other transactions
                ' before then.
                CreditorRegistryBO.DeleteWithNoClaimCommand(DAO.trans)
                DAO.trans.Commit()

            Catch ex As Exception
                ' The check covers a failure before BeginTransaction, when there is no transaction
                ' to roll back. Either way the original exception is kept as the inner exception.
                If DAO.trans IsNot Nothing Then
                    DAO.trans.Rollback()
                End If
                Throw New BOException("Ошибка при удалении требований кредиторов из реестра", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Deletes a root claim and its dependent data inside tr, using a fresh DAO bound to that
        ''' transaction. Dependent history and pawn rows are removed before the claim row itself.
        ''' Only when prev_id is set are the group's links cleared and its archive rows deleted
        ''' first.
        ''' </summary>
        Private Shared Sub DeleteRoot(claim As CreditorRegistryDS.CreditorClaimRow, tr As IDbTransaction)
            Dim DAO As New CreditorClaimDAO(g_Connection)
            DAO.trans = tr
            DAO.DeleteCommand.Transaction = tr

            Dim deleteArchCommand As IDbCommand
            Dim updatePrevNextCommand As IDbCommand
            If Not claim.Isprev_idNull Then  '–≠—Ç–æ –∫–æ—Ä–µ–Ω–Ω–∞—è —Å—Ç—Ä–æ–∫–∞
                ' Both commands are parameterised by root_id, so they act on every row of the
                ' group that shares this root, not just on this claim.
                updatePrevNextCommand = DAO.updatePrevNextToNullForAllCommand
                updatePrevNextCommand.Transaction = DAO.trans
                updatePrevNextCommand.Parameters("@root_id").Value = DBValue(claim.root_id)
                updatePrevNextCommand.ExecuteNonQuery()

                deleteArchCommand = DAO.deleteArchByRootId
                deleteArchCommand.Transaction = DAO.trans
                deleteArchCommand.Parameters("@root_id").Value = DBValue(claim.root_id)
                deleteArchCommand.ExecuteNonQuery()
            End If

            '    –ß–∏—Å—Ç–∫–∞ –∏—Å—Ç–æ—Ä–∏–∏ –∏ –∑–∞–ª–æ–≥–æ–≤
            CreditorClaimHistoryBO.DeleteByClaimID(claim.claim_id, DAO.trans)
            CreditorClaimPawnBO.DeleteByClaimID(claim.claim_id, DAO.trans)
            DeleteExecute(DAO, claim.claim_id)

        End Sub

        ''' <summary>
        ''' Loads the rows returned by selectGroupClaimsWithNoParentCommand and deletes every root
        ''' among them through DeleteRoot. Non-root rows in the result get no DeleteRoot call.
        ''' deleteWithNoParentCommand then runs in the same transaction. havePrevId tells Delete
        ''' whether another pass is needed.
        ''' </summary>
        Private Shared Sub DeleteGroupClaimsWithNoParent(tr As IDbTransaction, ByRef havePrevId As Boolean)
            ' The flag is reset on every pass, so the While loop in Delete ends after the first
            ' pass in which no deleted root had prev_group_id set.
            havePrevId = False
            Dim ds = New CreditorRegistryDS
            Dim dao = New CreditorClaimDAO(g_Connection)
            dao.trans = tr
            dao.oleDBDA.SelectCommand = dao.selectGroupClaimsWithNoParentCommand
            dao.oleDBDA.SelectCommand.Transaction = tr
            dao.oleDBDA.Fill(ds)
            For Each cr In ds.CreditorClaim
                If cr.root_id = cr.claim_id Then
                    If Not cr.Isprev_group_idNull Then havePrevId = True
                    DeleteRoot(cr, tr)
                End If
            Next
            dao.deleteWithNoParentCommand.Transaction = tr
            dao.deleteWithNoParentCommand.ExecuteNonQuery()
        End Sub

        ''' <summary>
        ''' Executes the DAO's DeleteCommand for one claim_id. The caller must already have bound
        ''' DeleteCommand to the active transaction, as Delete and DeleteRoot both do.
        ''' </summary>
        Private Shared Sub DeleteExecute(dao As CreditorClaimDAO, ByVal claim_id As Guid)
            dao.DeleteCommand.Parameters("@claim_id").Value = DBValue(claim_id)
            dao.DeleteCommand.ExecuteNonQuery()
        End Sub

        ''' <summary>
        ''' This is a single-pass variant of DeleteGroupClaimsWithNoParent that uses
        ''' selectWithNoParentCommand and reports nothing back. Roots in the result go through
        ''' DeleteRoot, and then deleteWithNoParentCommand runs.
        ''' </summary>
        Private Shared Sub DeleteWithNoParentCommand(tr As IDbTransaction)
            Dim ds = New CreditorRegistryDS
            Dim dao = New CreditorClaimDAO(g_Connection)
            dao.trans = tr
            dao.oleDBDA.SelectCommand = dao.selectWithNoParentCommand
            dao.oleDBDA.SelectCommand.Transaction = tr
            dao.oleDBDA.Fill(ds)
            For Each cr In ds.CreditorClaim
                If cr.root_id = cr.claim_id Then
                    DeleteRoot(cr, tr)
                End If
            Next
            dao.deleteWithNoParentCommand.Transaction = tr
            dao.deleteWithNoParentCommand.ExecuteNonQuery()
        End Sub

        ''' <summary>
        ''' Removes the claims of one registry inside the caller's transaction. When okPenalty is
        ''' False, all rows are targeted. When it is True, the history and pawn cleanup, the link
        ''' clearing and the final delete are limited to rows whose claim_ref_id is set. The ByRef
        ''' building totals are added to whatever values the caller passes in.
        ''' </summary>
        Public Shared Sub DeleteByRegistryID(registry_id As Guid, okPenalty As Boolean, tr As IDbTransaction, Optional ByRef deletedBuildingClaimSum As Decimal = 0, Optional ByRef deletedBuildingClaimSumRest As Decimal = 0)
            Dim ds = New CreditorRegistryDS
            Dim claimList As New List(Of CreditorRegistryDS.CreditorClaimRow)

            GetListByRegistryIDAll(registry_id, ds, tr)

            Dim dao = New CreditorClaimDAO(g_Connection)
            dao.trans = tr
            For Each claim As CreditorRegistryDS.CreditorClaimRow In ds.CreditorClaim
                claimList.Add(claim)
                ' Only included, non-excluded, non-archive root rows count, whatever the value of
                ' okPenalty. For example, two such roots with building_sum 100 and 50 add 150; if
                ' one of them had exclude_date set, only its partner's sum would be added.
                If claim.include AndAlso claim.Isexclude_dateNull AndAlso claim.root_id = claim.claim_id AndAlso claim.is_archive = False Then
                    deletedBuildingClaimSum = deletedBuildingClaimSum + claim.building_sum
                    deletedBuildingClaimSumRest = deletedBuildingClaimSumRest + claim.building_rest
                End If
                ' This condition is True for every row when okPenalty is False. When okPenalty is
                ' True, it holds only for rows with a non-null claim_ref_id, so with penalty
                ' filtering the history and pawn rows of other claims are kept.
                If ((Not okPenalty) OrElse (okPenalty = (Not claim.Isclaim_ref_idNull()))) Then
                    CreditorClaimHistoryBO.DeleteByClaimID(claim.claim_id, tr)
                    CreditorClaimPawnBO.DeleteByClaimID(claim.claim_id, tr)
                End If
                ' Links pointing at each claim are cleared for every row read, with the okPenalty
                ' filter applied inside the helper.
                UpdatePrevAndNextIdToNull(dao, claim.claim_id, okPenalty)
            Next

            'удаление записей реестра
            dao.updateLinksToNullForAllCommand.Transaction = dao.trans
            ' With okPenalty, the appended condition narrows the registry-wide link reset to rows
            ' that carry claim_ref_id.
            If okPenalty Then
                dao.updateLinksToNullForAllCommand.CommandText += " AND NOT claim_ref_id IS NULL"
            End If

            dao.updateLinksToNullForAllCommand.Parameters("@registry_id").Value = DBValue(registry_id)
            dao.updateLinksToNullForAllCommand.ExecuteNonQuery()

            ' Registry-wide links are nulled before this delete by registry_id runs, and the same
            ' okPenalty filter narrows which rows are removed.
            dao.deleteByRegistryId.Transaction = dao.trans
            If okPenalty Then
                dao.deleteByRegistryId.CommandText += " AND NOT claim_ref_id IS NULL"
            End If

            dao.deleteByRegistryId.Parameters("@registry_id").Value = DBValue(registry_id)
            dao.deleteByRegistryId.ExecuteNonQuery()
        End Sub

        ''' <summary>
        ''' Reads the current claim's history up to now and collects every non-null outcome_id. Each
        ''' outcome whose account transaction still exists is added to outcomeList, which must not
        ''' be Nothing, and all collected ids are then deleted. The history read and the transaction
        ''' deletion pass Nothing rather than tr. Only the final delete of claims linked to
        ''' transactionId uses tr or the method's own transaction.
        ''' </summary>
        Public Shared Sub DeleteByTransactionId(curClaimId As Guid, transactionId As Guid, ByRef outcomeList As List(Of AccountDS.AccountTransactionRow), Optional tr As IDbTransaction = Nothing)
            Dim ds = New CreditorRegistryDS
            CreditorClaimHistoryBO.GetListByClaimID(curClaimId, DateTime.Now, ds, Nothing)
            If ds.CreditorClaimHistory.Count > 0 Then
                Dim transactionIdList As New List(Of Guid)
                For Each claimHistoryRow As CreditorRegistryDS.CreditorClaimHistoryRow In ds.CreditorClaimHistory
                    If Not claimHistoryRow.Isoutcome_idNull Then
                        transactionIdList.Add(claimHistoryRow.outcome_id)
                        Dim accountDS As AccountDS = AccountTransactionBO.GetById(claimHistoryRow.outcome_id, Nothing)
                        ' An outcome_id with no matching transaction is left out of outcomeList,
                        ' but it stays in transactionIdList and is still passed to Delete.
                        If accountDS.AccountTransaction.Count > 0 Then
                            outcomeList.Add(accountDS.AccountTransaction(0))
                        End If
                    End If
                Next
                If transactionIdList.Count > 0 Then AccountTransactionBO.Delete(transactionIdList.ToArray(), Nothing)
            End If

            Dim dao = New CreditorClaimDAO(g_Connection)
            Try
                ' When tr is Nothing, the method owns a ReadCommitted transaction and commits or
                ' rolls it back itself. Otherwise it only joins tr and leaves both commit and
                ' rollback to the caller, even on failure.
                If tr Is Nothing Then
                    dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
                Else
                    dao.trans = tr
                End If
                dao.deleteByTransactionId.Transaction = dao.trans
                dao.deleteByTransactionId.Parameters("@transaction_id").Value = DBValue(transactionId)
                dao.deleteByTransactionId.ExecuteNonQuery()
                If tr Is Nothing Then
                    dao.trans.Commit()
                End If
            Catch ex As Exception
                If tr Is Nothing Then
                    If dao.trans IsNot Nothing Then dao.trans.Rollback()
                End If
                Throw New BOException("Ошибка при удалении связанных текущих требований", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Each id is delegated to the single-id overload. With tr Nothing, every id commits
        ''' separately, so a failure partway through leaves the earlier deletions committed. With tr
        ''' supplied, all ids share the caller's transaction. The inner BOException becomes the
        ''' inner exception of the one thrown here.
        ''' </summary>
        Public Shared Sub DeleteByTransactionId(transactionIds As IEnumerable(Of Guid), Optional tr As IDbTransaction = Nothing)
            Try
                For Each transactionId As Guid In transactionIds
                    DeleteByTransactionId(transactionId, tr)
                Next
            Catch ex As Exception
                Throw New BOException("Ошибка при удалении связанных требований кредиторов", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Deletes the claims linked to one account transaction id, following the same own-or-join
        ''' transaction rule as the overload above.
        ''' </summary>
        Public Shared Sub DeleteByTransactionId(transactionId As Guid, Optional tr As IDbTransaction = Nothing)
            Dim dao = New CreditorClaimDAO(g_Connection)
            Try
                If tr Is Nothing Then
                    dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
                Else
                    dao.trans = tr
                End If
                dao.deleteByTransactionId.Transaction = dao.trans
                dao.deleteByTransactionId.Parameters("@transaction_id").Value = DBValue(transactionId)
                dao.deleteByTransactionId.ExecuteNonQuery()
                If tr Is Nothing Then
                    dao.trans.Commit()
                End If
            Catch ex As Exception
                If tr Is Nothing Then
                    If dao.trans IsNot Nothing Then dao.trans.Rollback()
                End If
                Throw New BOException("Ошибка при удалении связанного требования кредиторов", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Writes the payment date, amount, commitment category and mortgaged-property flag to one
        ''' claim through updateCurrentClaimByTransaction. The command is installed as the adapter's
        ''' UpdateCommand, and its parameters are appended in a fixed order, with claim_id last.
        ''' </summary>
        Public Shared Sub UpdateCurrentClaimByTransaction(claimId As Guid, paymentDate As Date, amount As Double, category As String, isMortgagedProperty As Boolean, Optional tr As IDbTransaction = Nothing)
            Dim dao = New CreditorClaimDAO(g_Connection)
            Try
                If tr Is Nothing Then
                    dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
                Else
                    dao.trans = tr
                End If
                dao.oleDBDA.UpdateCommand = dao.updateCurrentClaimByTransaction
                dao.oleDBDA.UpdateCommand.Transaction = dao.trans
                dao.oleDBDA.UpdateCommand.AddWithValue("@claim_date", DBValue(paymentDate))
                dao.oleDBDA.UpdateCommand.AddWithValue("@claim_sum", DBValue(amount))
                dao.oleDBDA.UpdateCommand.AddWithValue("@commitment", DBValue(category))
                dao.oleDBDA.UpdateCommand.AddWithValue("@is_mortgaged_property", DBValue(isMortgagedProperty))
                dao.oleDBDA.UpdateCommand.AddWithValue("@claim_id", DBValue(claimId))
                dao.oleDBDA.UpdateCommand.ExecuteNonQuery()
                If tr Is Nothing Then
                    dao.trans.Commit()
                End If
            Catch ex As Exception
                If tr Is Nothing Then
                    If dao.trans IsNot Nothing Then dao.trans.Rollback()
                End If
                Throw New BOException("Ошибка при обновлении связанных текущих требований", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Updates only the commitment category of one claim. It follows the same own-or-join
        ''' transaction rule as the other update methods.
        ''' </summary>
        Public Shared Sub UpdateCurrentClaimCommitmentByTransaction(claimId As Guid, category As String, Optional tr As IDbTransaction = Nothing)
            Dim dao = New CreditorClaimDAO(g_Connection)
            Try
                If tr Is Nothing Then
                    dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
                Else
                    dao.trans = tr
                End If
                dao.oleDBDA.UpdateCommand = dao.updateCurrentClaimCommitmentByTransaction
                dao.oleDBDA.UpdateCommand.Transaction = dao.trans
                dao.oleDBDA.UpdateCommand.AddWithValue("@commitment", DBValue(category))
                dao.oleDBDA.UpdateCommand.AddWithValue("@claim_id", DBValue(claimId))
                dao.oleDBDA.UpdateCommand.ExecuteNonQuery()
                If tr Is Nothing Then
                    dao.trans.Commit()
                End If
            Catch ex As Exception
                If tr Is Nothing Then
                    If dao.trans IsNot Nothing Then dao.trans.Rollback()
                End If
                Throw New BOException("Ошибка при обновлении назначения связанных текущих требований", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Sets man_proc_team_id on one claim. A failure under a caller's transaction propagates
        ''' wrapped in a BOException without any rollback here.
        ''' </summary>
        Public Shared Sub UpdateCurrentClaimManProcTeamIdByTransaction(claimId As Guid, manProcTeamId As Guid, Optional tr As IDbTransaction = Nothing)
            Dim dao = New CreditorClaimDAO(g_Connection)
            Try
                If tr Is Nothing Then
                    dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
                Else
                    dao.trans = tr
                End If
                dao.oleDBDA.UpdateCommand = dao.updateCurrentClaimManProcTeamIdByTransaction
                dao.oleDBDA.UpdateCommand.Transaction = dao.trans
                dao.oleDBDA.UpdateCommand.AddWithValue("@man_proc_team_id", DBValue(manProcTeamId))
                dao.oleDBDA.UpdateCommand.AddWithValue("@claim_id", DBValue(claimId))
                dao.oleDBDA.UpdateCommand.ExecuteNonQuery()
                If tr Is Nothing Then
                    dao.trans.Commit()
                End If
            Catch ex As Exception
                If tr Is Nothing Then
                    If dao.trans IsNot Nothing Then dao.trans.Rollback()
                End If
                Throw New BOException("Ошибка при обновлении id привлеченного специалиста связанных текущих требований", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Sets or clears the date a review was sent for one claim.
        ''' </summary>
        Public Shared Sub UpdateReviewSentByClaimId(claimId As Guid, isWithdate As Boolean, dateReviewSent As Date, Optional tr As IDbTransaction = Nothing)
            Dim dao = New CreditorClaimDAO(g_Connection)
            Try
                If tr Is Nothing Then
                    dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
                Else
                    dao.trans = tr
                End If
                dao.oleDBDA.UpdateCommand = dao.updateReviewSentByClaimId
                dao.oleDBDA.UpdateCommand.Transaction = dao.trans
                ' When isWithdate is False, the column is written as DB null and dateReviewSent is
                ' ignored.
                If isWithdate Then
                    dao.oleDBDA.UpdateCommand.AddWithValue("@date_review_sent", DBValue(dateReviewSent))
                Else
                    dao.oleDBDA.UpdateCommand.AddWithValue("@date_review_sent", DBNull.Value)
                End If
                dao.oleDBDA.UpdateCommand.AddWithValue("@claim_id", DBValue(claimId))
                dao.oleDBDA.UpdateCommand.ExecuteNonQuery()
                If tr Is Nothing Then
                    dao.trans.Commit()
                End If
            Catch ex As Exception
                If tr Is Nothing Then
                    If dao.trans IsNot Nothing Then dao.trans.Rollback()
                End If
                Throw New BOException("Ошибка при обновлении назначения связанных текущих требований", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Clears prev_id on every row whose prev_id equals claim_id, then next_id on every row
        ''' whose next_id equals claim_id. When okPenalty is True, both statements apply only to
        ''' rows that have claim_ref_id.
        ''' </summary>
        Private Shared Sub UpdatePrevAndNextIdToNull(ByVal dao As CreditorClaimDAO, ByVal claim_id As Guid, okPenalty As Boolean)
            dao.updatePrevIdToNullCommand.Transaction = dao.trans
            If okPenalty Then
                dao.updatePrevIdToNullCommand.CommandText += " AND NOT claim_ref_id IS NULL"
            End If
            dao.updatePrevIdToNullCommand.Parameters("@prev_id").Value = DBValue(claim_id)
            dao.updatePrevIdToNullCommand.ExecuteNonQuery()

            dao.updateNextIdToNullCommand.Transaction = dao.trans
            If okPenalty Then
                dao.updateNextIdToNullCommand.CommandText += " AND NOT claim_ref_id IS NULL"
            End If
            dao.updateNextIdToNullCommand.Parameters("@next_id").Value = DBValue(claim_id)
            dao.updateNextIdToNullCommand.ExecuteNonQuery()
        End Sub

        Public Shared Sub UpdatePrevNextRootToNullByManprocId(manprocId As Guid, tr As IDbTransaction)
            Dim ids As List(Of Guid) = GetAllIdsByManprocId(manprocId, tr)
            Try
                Using cmd = New CreditorClaimDAO(g_Connection).updatePrevIdNextIdRootIdToNullByClaimId
                    cmd.Transaction = tr
                    cmd.Prepare()
                    For Each id In ids
                        CType(cmd.Parameters("@claim_id"), IDbDataParameter).Value = id
                        cmd.ExecuteNonQuery()
                    Next

                End Using
            Catch ex As Exception
                Throw New BOException("Произошла ошибка при удалении идентификаторов prev_id, next_id, root_id в таблице требований.", ex)
            End Try
        End Sub

        'ToDate не достаточно, если LIFO то учитыват все выплаты не зависимо от даты выплаты
        Private Shared Sub CalculateClaimRestSum(CalculateRestSum As Boolean, ds As CreditorRegistryDS, Optional ToDate As Date = Nothing, Optional isUpdateDB As Boolean = False)
            ' For a Date, Nothing is the default value, so both an omitted ToDate and an
            ' explicitly passed default are replaced with a fixed far-future date before
            ' GetSumPaid sees them.
            If ToDate = Nothing Then
                'Приводим к дате указанной в БД при создании выгрузке реестра при обнолении декларанта
                ToDate = New Date(2100, 1, 1)
            End If
            ' Paid sums are recomputed only when CalculateRestSum is True. The loop below nulls
            ' sum_rest and sum_paid on non-root rows in both cases, so those rows never keep
            ' values GetSumPaid filled in.
            If CalculateRestSum Then
                CreditorClaimHistoryBO.GetSumPaid(ds, ToDate, Nothing, True, isUpdateDB)
            End If
            For Each cr In ds.CreditorClaim
                If cr.root_id <> cr.claim_id Then
                    ' обнуляем остаток по строкам пеней
                    cr.Set_sum_restNull()
                    cr.Set_sum_paidNull()
                End If
            Next
        End Sub

#End Region

    End Class

End Namespace
