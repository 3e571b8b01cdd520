' Moves creditor claims between queues and parts of the registry, looks up claims linked through a
' shared group id, classifies queue and part numbers, and sorts typed dataset rows. Each database
' method creates its own DAO on the shared DB.g_Connection, binds parameters to one of that DAO's
' prepared commands and either fills a CreditorRegistryDS or runs a non-query. The three move
' methods share one pattern inside a single ReadCommitted transaction: drop pawns when leaving
' queue 3 or 10 part 1, count the registry's other claims, look for an existing registry of the
' same creditor in the target queue and part, and then either retarget, reuse, copy or delete
' registries before committing. Any failure in those moves rolls the transaction back and is
' rethrown as a BOException that keeps the original exception as its inner exception.
Imports Microsoft.VisualBasic
Imports System.Data.OleDb
Imports GALRIRIX.AMA.Data.DAO

Namespace BO

    Partial Public Class CreditorClaimBO

#Region "-[ Methods ]-"

        ''' <summary>
        ''' Fills a new CreditorRegistryDS with claims matched by procedure id and group id through
        ''' the DAO's selectByClaimAndPrevGroupIdCommand; runs outside any transaction and returns
        ''' an empty dataset when nothing matches.
        ''' </summary>
        Public Shared Function GetByClaimAndPrevGroupId(ByVal manproc_id As Guid, ByVal claim_group_id As Guid) As CreditorRegistryDS
            Try
                Dim dao As New CreditorClaimDAO(DB.g_Connection)
                Dim ds As New CreditorRegistryDS

                ' The adapter has to point at this specific command before Fill, because Fill
                ' always runs whatever SelectCommand is set on the adapter.
                dao.oleDBDA.SelectCommand = dao.selectByClaimAndPrevGroupIdCommand

                With dao.oleDBDA.SelectCommand
                    ' OleDb binds parameters by position rather than by name, so these two calls
                    ' have to stay in the order the placeholders appear in the command text.
                    .AddWithValue("@manproc_id", DBCommon.DBValue(manproc_id))
                    .AddWithValue("@claim_group_id", DBCommon.DBValue(claim_group_id))
                End With

                ' Fill writes the result into the typed tables of ds, so callers read the rows
                ' from ds.CreditorClaim and the other typed tables.
                dao.oleDBDA.Fill(ds)

                Return ds
            Catch ex As Exception
                ' Any database or mapping error is wrapped, with the original kept as the inner
                ' exception for diagnostics.
                Throw New BOException("Ошибка при получении списка связанных требований с архивными записями", ex)
            End Try
        End Function

        ''' <summary>
        ''' Returns how many claims in the procedure share claim_group_id, leaving out claim_id
        ''' itself. There is no Try block here, so unlike its neighbours any error reaches the
        ''' caller unwrapped rather than as a BOException.
        ''' </summary>
        Public Shared Function GetCountByClaimGroupIdWithoutCurrent(ByVal manproc_id As Guid, ByVal claim_group_id As Guid, ByVal claim_id As Guid) As Integer
            Dim dao As New CreditorClaimDAO(DB.g_Connection)
            ' The command is executed directly rather than through the adapter, so it is given the
            ' shared connection explicitly before ExecuteScalar runs.
            dao.selectCountByClaimGroupIdWithoutCurrent.Connection = DB.g_Connection

            With dao.selectCountByClaimGroupIdWithoutCurrent
                ' Three positional parameters: procedure, group, then the claim to exclude;
                ' reordering these calls changes which value fills which placeholder.
                .AddWithValue("@manproc_id", DBCommon.DBValue(manproc_id))
                .AddWithValue("@claim_group_id", DBCommon.DBValue(claim_group_id))
                .AddWithValue("@claim_id", DBCommon.DBValue(claim_id))
            End With

            ' ExecuteScalar returns the first column of the first row as Object; CInt converts it,
            ' so a result that cannot be converted to Integer raises an exception here.
            Return CInt(dao.selectCountByClaimGroupIdWithoutCurrent.ExecuteScalar)
        End Function

        ''' <summary>
        ''' Like GetByClaimAndPrevGroupId, but keyed only by group id and excluding the given claim,
        ''' so the result holds just the other members of that claim's group.
        ''' </summary>
        Public Shared Function GetByClaimGroupIdWithoutCurrent(ByVal claim_group_id As Guid, ByVal claim_id As Guid) As CreditorRegistryDS
            Try
                Dim dao As New CreditorClaimDAO(DB.g_Connection)
                Dim ds As New CreditorRegistryDS

                dao.oleDBDA.SelectCommand = dao.selectByGroupIdWithoutCurrentCommand

                With dao.oleDBDA.SelectCommand
                    .AddWithValue("@claim_group_id", DBCommon.DBValue(claim_group_id))
                    .AddWithValue("@claim_id", DBCommon.DBValue(claim_id))
                End With

                ' An empty group, or one whose only member is claim_id itself, leaves the dataset
                ' empty instead of raising an error.
                dao.oleDBDA.Fill(ds)

                Return ds
            Catch ex As Exception
                Throw New BOException("Ошибка при получении списка связанных требований", ex)
            End Try
        End Function

        ''' <summary>
        ''' Runs the cleanClaimGroupId command for one claim; the name and the error text indicate
        ''' it removes that claim's link to a group.
        ''' </summary>
        Public Shared Sub CleanClaimGroupId(ByVal claim_id As Guid)
            Try
                Dim dao As New CreditorClaimDAO(DB.g_Connection)

                dao.oleDBDA.UpdateCommand = dao.cleanClaimGroupId
                dao.oleDBDA.UpdateCommand.AddWithValue("@claim_id", DBCommon.DBValue(claim_id))

                ' Executed directly on the command, not through adapter.Update and not inside a
                ' transaction, so it commits on its own right away.
                dao.oleDBDA.UpdateCommand.ExecuteNonQuery()

            Catch ex As Exception
                Throw New BOException("Ошибка при очистке связей между требованиями", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Updates the registry_id of claims selected by queue and claim id using
        ''' setNewRegistryIdForPercentCommand; runs outside any transaction.
        ''' </summary>
        Public Shared Sub SetNewRegistryIdForPercentCoOwner(ByVal queue As Byte, ByVal claimId As Guid, ByVal registryId As Guid)
            Try
                Dim dao As New CreditorClaimDAO(DB.g_Connection)

                dao.oleDBDA.UpdateCommand = dao.setNewRegistryIdForPercentCommand
                ' Parameter order is registry_id, queue, claim_id and has to match the positional
                ' placeholders of the command text.
                dao.oleDBDA.UpdateCommand.AddWithValue("@registry_id", DBCommon.DBValue(registryId))
                dao.oleDBDA.UpdateCommand.AddWithValue("@queue", DBCommon.DBValue(queue))
                dao.oleDBDA.UpdateCommand.AddWithValue("@claim_id", DBCommon.DBValue(claimId))

                dao.oleDBDA.UpdateCommand.ExecuteNonQuery()
            Catch ex As Exception
                Throw New BOException("Ошибка при обновлении процентов на совместное требование", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Same shape as SetNewRegistryIdForPercentCoOwner but writes claim_group_id instead of
        ''' registry_id, again as a standalone non-transactional update.
        ''' </summary>
        Public Shared Sub SetNewGroupIdForPercent(ByVal queue As Byte, ByVal claimId As Guid, ByVal claimGroupId As Guid)
            Try
                Dim dao As New CreditorClaimDAO(DB.g_Connection)

                dao.oleDBDA.UpdateCommand = dao.setNewGroupIdForPercentCommand
                ' Parameter order is claim_group_id, queue, claim_id, matching the command's
                ' positional placeholders.
                dao.oleDBDA.UpdateCommand.AddWithValue("@claim_group_id", DBCommon.DBValue(claimGroupId))
                dao.oleDBDA.UpdateCommand.AddWithValue("@queue", DBCommon.DBValue(queue))
                dao.oleDBDA.UpdateCommand.AddWithValue("@claim_id", DBCommon.DBValue(claimId))

                dao.oleDBDA.UpdateCommand.ExecuteNonQuery()
            Catch ex As Exception
                Throw New BOException("Ошибка при обновлении процентов на совместное требование", ex)
            End Try
        End Sub

        ''' <summary>
        ''' True for any queue below 11 and for 41 through 44: for example 5 and 42 give True, 11
        ''' and 45 give False. Negative values also fall under queue &lt; 11.
        ''' </summary>
        Public Shared Function IsQueueBase(ByVal queue As Long) As Boolean
            Return (queue < 11 Or (queue >= 41 And queue <= 44))
        End Function

        ''' <summary>
        ''' True only for queues 11 through 15 inclusive, so these numbers never overlap with
        ''' IsQueueBase.
        ''' </summary>
        Public Shared Function IsQueueCurrent(ByVal queue As Long) As Boolean
            Return (queue >= 11 And queue <= 15)
        End Function

        ''' <summary>
        ''' Matches exactly one queue number; a queue of 100 is neither base nor current under the
        ''' two checks above.
        ''' </summary>
        Public Shared Function IsQueueBuildings(ByVal queue As Long) As Boolean
            Return queue = 100
        End Function

        ''' <summary>
        ''' Requires part 3 together with one of five queue numbers: queue 10 with part 3 gives
        ''' True, while queue 10 with part 1 or queue 11 with part 3 gives False.
        ''' </summary>
        Public Shared Function IsQueuePercent(ByVal queue As Long, ByVal part As Long) As Boolean
            Return part = 3 And (queue = 3 Or queue = 10 Or queue = 43 Or queue = 44 Or queue = 50)
        End Function

        ''' <summary>
        ''' Checks whether another claim already uses NumberToCheck as its number_line. The
        ''' candidate rows come from the building when BuildingID is set, otherwise from the given
        ''' procedure, queue and part.
        ''' </summary>
        Public Shared Function IsNumberLineExist(ByVal ManProcId As Guid, ByVal BuildingID As Guid, ByVal QueueNo As Byte,
                                                 ByVal Part As Byte, ByVal ClaimId As Guid, ByVal NumberToCheck As String) As Boolean

            Dim DS As New CreditorRegistryDS

            ' A non-empty BuildingID takes priority, so in that case ManProcId, QueueNo and Part
            ' are ignored.
            If BuildingID <> Guid.Empty Then
                Call GetByBuilding(BuildingID, DS, Nothing)
            Else
                Call GetList(ManProcId, QueueNo, Part, DS, True, Nothing)
            End If

            ' Single quotes are doubled so the value stays one DataTable filter literal: "12'A"
            ' becomes '12''A'. The claim_id<>ClaimId term excludes the row being edited, so a
            ' claim never collides with its own number.
            Dim IsClaimExist As Boolean = (DS.CreditorClaim.Select($"number_line='{Replace(NumberToCheck, "'", "''")}' AND claim_id<>'{ClaimId}'").Length > 0)

            Return IsClaimExist
        End Function

#End Region


        ''' <summary>
        ''' Casts each row to the typed registry row and sorts with RegistryComparer; the cast
        ''' throws if any element belongs to a different table, and an empty array gives an empty
        ''' list.
        ''' </summary>
        Public Shared Function SortRegistries(claims As DataRow()) As List(Of CreditorRegistryDS.CreditorRegistryRow)
            Dim list = claims.Cast(Of CreditorRegistryDS.CreditorRegistryRow).ToList()
            list.Sort(New RegistryComparer())
            Return list
        End Function

        ''' <summary>
        ''' Same cast-and-sort pattern for claim rows using ClaimComparer; List.Sort is not stable,
        ''' so rows the comparer treats as equal can come out in any order.
        ''' </summary>
        Public Shared Function SortClaims(claims As DataRow()) As List(Of CreditorRegistryDS.CreditorClaimRow)
            Dim list = claims.Cast(Of CreditorRegistryDS.CreditorClaimRow).ToList()
            list.Sort(New ClaimComparer())
            Return list
        End Function

        ''' <summary>
        ''' Same pattern for claim history rows using HistComparer.
        ''' </summary>
        Public Shared Function SortHists(hists As DataRow()) As List(Of CreditorRegistryDS.CreditorClaimHistoryRow)
            Dim list = hists.Cast(Of CreditorRegistryDS.CreditorClaimHistoryRow).ToList()
            list.Sort(New HistComparer())
            Return list
        End Function

        ''' <summary>
        ''' Same pattern for pawn rows using PawnComparer.
        ''' </summary>
        Public Shared Function SortPawns(pawns As DataRow()) As List(Of CreditorRegistryDS.CreditorClaimPawnRow)
            Dim list = pawns.Cast(Of CreditorRegistryDS.CreditorClaimPawnRow).ToList()
            list.Sort(New PawnComparer())
            Return list
        End Function

        ''' <summary>
        ''' Перенос в первую очередь
        ''' </summary>
        ''' <param name="claimRow">строка требования кредитора</param>
        Public Shared Sub MoveToFirstQueue(ByVal claimRow As CreditorRegistryDS.CreditorClaimRow)
            ' Declared outside the Try so the Catch can still reach it and roll back; it stays
            ' Nothing if creating a DAO fails before BeginTransaction.
            Dim tran As IDbTransaction = Nothing

            Try
                Dim creditorClaimDAO As New CreditorClaimDAO(DB.g_Connection)
                Dim creditorRegistryDAO As New CreditorRegistryDAO(DB.g_Connection)

                ' Every read and write below is attached to this transaction, so a move either
                ' applies completely or is rolled back.
                tran = creditorClaimDAO.conn.BeginTransaction(IsolationLevel.ReadCommitted)

                'удаление залогов
                If (claimRow._queue = 3 OrElse claimRow._queue = 10) Then
                    ' Pawns are removed only when the claim is currently in queue 3 or 10, part 1,
                    ' because the claim leaves that part.
                    If claimRow._part = 1 Then
                        CreditorClaimPawnBO.DeleteByClaimID(claimRow.claim_id, tran)
                    End If
                End If

                creditorClaimDAO.oleDBDA.SelectCommand = creditorClaimDAO.selectByRegistryIDCommand
                creditorClaimDAO.oleDBDA.SelectCommand.Transaction = tran
                ' Narrows the registry's claims to those with no claim_ref_id that are their own
                ' root and not archived; the count of these rows decides below whether the old
                ' registry is left empty.
                creditorClaimDAO.oleDBDA.SelectCommand.CommandText &= " AND claim_ref_id IS NULL AND CC.root_id=CC.claim_id AND CC.is_archive=False"
                creditorClaimDAO.oleDBDA.SelectCommand.AddWithValue("@registry_id", DBCommon.DBValue(claimRow.registry_id))
                Dim ds As New CreditorRegistryDS()
                creditorClaimDAO.oleDBDA.Fill(ds)

                Dim dsReg As New CreditorRegistryDS()
                ' Item(0) throws if the registry is missing, which sends control to the Catch and
                ' rolls back.
                CreditorRegistryBO.GetById(claimRow.registry_id, dsReg, tran)
                Dim registryRow = dsReg.CreditorRegistry.Item(0)

                Dim newRegistry As New CreditorRegistryDS
                ' Looks for a registry of the same creditor (contact_id) in the same procedure
                ' that already sits in queue 1, part 1.
                CreditorRegistryBO.GetByCreditor(registryRow.manproc_id, 1, 1, registryRow.contact_id, newRegistry, False, tran)

                ' Count = 1 means the registry holds just one such claim, so moving that claim
                ' leaves nothing behind on the old registry.
                If ds.CreditorClaim.Count = 1 Then
                    If newRegistry.CreditorRegistry.Count = 0 Then
                        'переносим реестр в очередь
                        creditorRegistryDAO.updateQueueAndPartCommand.Transaction = tran
                        ' No target registry exists, so the old registry itself is relabelled
                        ' queue 1, part 1 and the claim stays attached to it unchanged.
                        creditorRegistryDAO.updateQueueAndPartCommand.AddWithValue("@queue", DBCommon.DBValue(1))
                        creditorRegistryDAO.updateQueueAndPartCommand.AddWithValue("@part", DBCommon.DBValue(1))
                        creditorRegistryDAO.updateQueueAndPartCommand.AddWithValue("@registry_id", DBCommon.DBValue(claimRow.registry_id))
                        creditorRegistryDAO.updateQueueAndPartCommand.ExecuteNonQuery()
                    Else
                        'меняем реестр у требований с удалением старого реестра очереди
                        Dim newRegistryRow = newRegistry.CreditorRegistry.Item(0)

                        'обновляем реестр на требованиях
                        UpdateRegistryIdInClaims(creditorClaimDAO, tran, claimRow.claim_id, newRegistryRow.registry_id)

                        Dim registriesForDelete As New List(Of CreditorRegistryDS.CreditorRegistryRow)
                        registriesForDelete.Add(registryRow)
                        ' Deletion runs in the same transaction, with the target row's _isPercent
                        ' flag passed along to Delete.
                        CreditorRegistryBO.Delete(registriesForDelete, newRegistryRow._isPercent, tran, False, 0D, 0D)
                    End If
                Else
                    If newRegistry.CreditorRegistry.Count = 0 Then
                        'перенос реестра в очередь вместе с требованиями
                        Dim oldRegistry = New CreditorRegistryDS()
                        creditorRegistryDAO.oleDBDA.SelectCommand = creditorRegistryDAO.selectAllByRegistryCommand
                        creditorRegistryDAO.oleDBDA.SelectCommand.Transaction = tran
                        creditorRegistryDAO.oleDBDA.SelectCommand.AddWithValue("@registry_id", DBCommon.DBValue(claimRow.registry_id))
                        creditorRegistryDAO.oleDBDA.Fill(oldRegistry)

                        Dim copiedRegistry As New CreditorRegistryDS()
                        Dim rootRegistry As CreditorRegistryDS.CreditorRegistryRow = Nothing
                        ' The copy routine issues inserts and root and prev updates through these
                        ' commands, so each one is enlisted in the transaction first.
                        creditorRegistryDAO.InsertCommand.Transaction = tran
                        creditorRegistryDAO.updateIsRootCommand.Transaction = tran
                        creditorRegistryDAO.updatePrevCommand.Transaction = tran

                        ' Rows whose registry_id equals root_id start a chain; each chain is
                        ' copied separately into copiedRegistry.
                        Dim rootRegistries = oldRegistry.CreditorRegistry.Select("registry_id = root_id")
                        For i = 0 To rootRegistries.Length - 1
                            rootRegistry = CType(rootRegistries(i), CreditorRegistryDS.CreditorRegistryRow)
                            ManagerProcedureBO.CopyCreditorRegistriesByRootId(
                                                creditorRegistryDAO,
                                                oldRegistry,
                                                copiedRegistry,
                                                rootRegistry,
                                                rootRegistry.manproc_id, Nothing, tran, 1, 1, Nothing)
                        Next

                        ' Copied rows with no next_id end their chain; the claim is pointed at
                        ' each one's _new_id in turn, so with several chains the last row
                        ' processed wins.
                        Dim notParentRegistries = copiedRegistry.CreditorRegistry.Select("next_id is null")
                        For i = 0 To notParentRegistries.Length - 1
                            rootRegistry = CType(notParentRegistries(i), CreditorRegistryDS.CreditorRegistryRow)
                            UpdateRegistryIdInClaims(creditorClaimDAO, tran, claimRow.claim_id, rootRegistry._new_id)
                        Next
                    Else
                        'переназначение требований в другой реестр
                        Dim nrRow = newRegistry.CreditorRegistry.Item(0)
                        ' Other claims stay on the old registry and a target already exists, so
                        ' only this claim is retargeted and nothing is deleted.
                        UpdateRegistryIdInClaims(creditorClaimDAO, tran, claimRow.claim_id, nrRow.registry_id)
                    End If
                End If

                ' Commit happens only after every branch has finished; nothing above is visible to
                ' other connections before this point.
                tran.Commit()
            Catch ex As Exception
                ' Rollback undoes the pawn deletion and every registry change together before the
                ' error is wrapped.
                If tran IsNot Nothing Then tran.Rollback()
                Throw New BOException("Ошибка при переносе требования в первую очередь", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Перенос во вторую очередь
        ''' </summary>
        ''' <param name="claimRow">строка требования кредитора</param>
        Public Shared Sub MoveToSecondQueue(ByVal claimRow As CreditorRegistryDS.CreditorClaimRow)
            ' Same sequence as MoveToFirstQueue but with queue 2, part 1 as the target; both
            ' methods need to change together if the move rules change.
            Dim tran As IDbTransaction = Nothing

            Try
                Dim creditorClaimDAO As New CreditorClaimDAO(DB.g_Connection)
                Dim creditorRegistryDAO As New CreditorRegistryDAO(DB.g_Connection)

                tran = creditorClaimDAO.conn.BeginTransaction(IsolationLevel.ReadCommitted)

                'удаление залогов
                If claimRow._queue = 3 OrElse claimRow._queue = 10 Then
                    If claimRow._part = 1 Then
                        CreditorClaimPawnBO.DeleteByClaimID(claimRow.claim_id, tran)
                    End If
                End If

                creditorClaimDAO.oleDBDA.SelectCommand = creditorClaimDAO.selectByRegistryIDCommand
                creditorClaimDAO.oleDBDA.SelectCommand.Transaction = tran
                ' The appended filter is the same as in MoveToFirstQueue, split over two
                ' statements.
                creditorClaimDAO.oleDBDA.SelectCommand.CommandText &= " AND claim_ref_id IS NULL"
                creditorClaimDAO.oleDBDA.SelectCommand.CommandText &= " AND CC.root_id=CC.claim_id AND CC.is_archive=False"
                creditorClaimDAO.oleDBDA.SelectCommand.AddWithValue("@registry_id", DBCommon.DBValue(claimRow.registry_id))
                Dim ds As New CreditorRegistryDS()
                creditorClaimDAO.oleDBDA.Fill(ds)

                Dim dsReg As New CreditorRegistryDS()
                CreditorRegistryBO.GetById(claimRow.registry_id, dsReg, tran)
                Dim registryRow = dsReg.CreditorRegistry.Item(0)

                Dim newRegistry As New CreditorRegistryDS
                ' Target lookup is for queue 2, part 1 of the same creditor.
                CreditorRegistryBO.GetByCreditor(registryRow.manproc_id, 2, 1, registryRow.contact_id, newRegistry, False, tran)

                If ds.CreditorClaim.Count = 1 Then
                    If newRegistry.CreditorRegistry.Count = 0 Then
                        'переносим реестр в очередь
                        creditorRegistryDAO.updateQueueAndPartCommand.Transaction = tran
                        ' Reuses the old registry by relabelling it queue 2, part 1 when it has
                        ' one claim and there is no target.
                        creditorRegistryDAO.updateQueueAndPartCommand.AddWithValue("@queue", DBCommon.DBValue(2))
                        creditorRegistryDAO.updateQueueAndPartCommand.AddWithValue("@part", DBCommon.DBValue(1))
                        creditorRegistryDAO.updateQueueAndPartCommand.AddWithValue("@registry_id", DBCommon.DBValue(claimRow.registry_id))
                        creditorRegistryDAO.updateQueueAndPartCommand.ExecuteNonQuery()
                    Else
                        'меняем реестр у требований с удалением старого реестра очереди
                        Dim newRegistryRow = newRegistry.CreditorRegistry.Item(0)

                        'обновляем реестр на требованиях
                        UpdateRegistryIdInClaims(creditorClaimDAO, tran, claimRow.claim_id, newRegistryRow.registry_id)

                        Dim registriesForDelete As New List(Of CreditorRegistryDS.CreditorRegistryRow)
                        registriesForDelete.Add(registryRow)
                        CreditorRegistryBO.Delete(registriesForDelete, newRegistryRow._isPercent, tran, False, 0D, 0D)
                    End If
                Else
                    If newRegistry.CreditorRegistry.Count = 0 Then
                        'перенос реестра в очередь вместе с требованиями
                        Dim oldRegistry = New CreditorRegistryDS()
                        creditorRegistryDAO.oleDBDA.SelectCommand = creditorRegistryDAO.selectAllByRegistryCommand
                        creditorRegistryDAO.oleDBDA.SelectCommand.Transaction = tran
                        creditorRegistryDAO.oleDBDA.SelectCommand.AddWithValue("@registry_id", DBCommon.DBValue(claimRow.registry_id))
                        creditorRegistryDAO.oleDBDA.Fill(oldRegistry)

                        Dim copiedRegistry As New CreditorRegistryDS()
                        Dim rootRegistry As CreditorRegistryDS.CreditorRegistryRow = Nothing
                        creditorRegistryDAO.InsertCommand.Transaction = tran
                        creditorRegistryDAO.updateIsRootCommand.Transaction = tran
                        creditorRegistryDAO.updatePrevCommand.Transaction = tran

                        Dim rootRegistries = oldRegistry.CreditorRegistry.Select("registry_id = root_id")
                        For i = 0 To rootRegistries.Length - 1
                            rootRegistry = CType(rootRegistries(i), CreditorRegistryDS.CreditorRegistryRow)
                            ' Chains are copied into queue 2, part 1 this time.
                            ManagerProcedureBO.CopyCreditorRegistriesByRootId(
                                                creditorRegistryDAO,
                                                oldRegistry,
                                                copiedRegistry,
                                                rootRegistry,
                                                rootRegistry.manproc_id, Nothing, tran, 2, 1, Nothing)
                        Next

                        Dim notParentRegistries = copiedRegistry.CreditorRegistry.Select("next_id is null")
                        For i = 0 To notParentRegistries.Length - 1
                            rootRegistry = CType(notParentRegistries(i), CreditorRegistryDS.CreditorRegistryRow)
                            UpdateRegistryIdInClaims(creditorClaimDAO, tran, claimRow.claim_id, rootRegistry._new_id)
                        Next
                    Else
                        'переназначение требований в другой реестр
                        Dim nrRow = newRegistry.CreditorRegistry.Item(0)
                        UpdateRegistryIdInClaims(creditorClaimDAO, tran, claimRow.claim_id, nrRow.registry_id)
                    End If
                End If

                ' Commit runs only after all branches succeed; any exception goes to the rollback
                ' below.
                tran.Commit()
            Catch ex As Exception
                If tran IsNot Nothing Then tran.Rollback()
                Throw New BOException("Ошибка при переносе требования во вторую очередь", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Перенос требования в другую часть очереди
        ''' </summary>
        ''' <param name="claimRow">строка требования кредитора</param>
        ''' <param name="queueTo">очередь, в которую переносим данные</param>
        ''' <param name="partTo">раздел очереди, в который переносим данные</param>
        ''' <param name="newClaimNumberLine">номер строки в очереди</param>
        ''' <returns># TRUE OR FALSE #</returns>
        Public Shared Function MoveClaimToOtherPart(ByVal claimRow As CreditorRegistryDS.CreditorClaimRow _
                                                     , ByVal manProcID As Guid _
                                                     , ByVal queueTo As Byte _
                                                     , ByVal partTo As Byte _
                                                     , ByRef newClaimNumberLine As Long _
                                                     , ByRef newClaimNo As Long _
                                                     , ByRef newClaimGroupId As Guid _
                                                     ) As Boolean
            ' Set to True only after Commit. Every failure rethrows, so in practice the function
            ' returns True whenever it returns at all.
            Dim result As Boolean = False
            Dim creditorClaimDAO As CreditorClaimDAO = Nothing
            Dim creditorRegistryDAO As CreditorRegistryDAO = Nothing
            Dim tran As IDbTransaction = Nothing

            Try
                creditorClaimDAO = New CreditorClaimDAO(DB.g_Connection)
                creditorRegistryDAO = New CreditorRegistryDAO(DB.g_Connection)
                ' The transaction opens on the claim DAO's connection; the registry DAO's commands
                ' are enlisted in it one by one further down.
                tran = creditorClaimDAO.conn.BeginTransaction(IsolationLevel.ReadCommitted)

                'удаление залогов
                If (claimRow._queue = 3 OrElse claimRow._queue = 10) Then
                    If (claimRow._part = 1) Then
                        ' Pawns survive only when the target is also part 1 of queue 3 or 10.
                        ' Moving from 3/1 to 10/1 keeps them, while 3/1 to 3/2 or 3/1 to 5/1
                        ' deletes them.
                        If ((queueTo <> 3 AndAlso queueTo <> 10) OrElse partTo <> 1) Then
                            CreditorClaimPawnBO.DeleteByClaimID(claimRow.claim_id, tran)
                        End If
                    End If
                End If

                creditorClaimDAO.oleDBDA.SelectCommand = creditorClaimDAO.selectByRegistryIDCommand
                creditorClaimDAO.oleDBDA.SelectCommand.Transaction = tran
                creditorClaimDAO.oleDBDA.SelectCommand.CommandText &= " AND claim_ref_id IS NULL"
                creditorClaimDAO.oleDBDA.SelectCommand.CommandText &= " AND CC.root_id=CC.claim_id AND CC.is_archive=False"
                creditorClaimDAO.oleDBDA.SelectCommand.AddWithValue("@registry_id", DBCommon.DBValue(claimRow.registry_id))
                Dim ds As New CreditorRegistryDS()
                creditorClaimDAO.oleDBDA.Fill(ds)

                Dim dsReg As New CreditorRegistryDS()
                CreditorRegistryBO.GetById(claimRow.registry_id, dsReg, tran)
                Dim registryRow = dsReg.CreditorRegistry.Item(0)
                Dim newRegistry As New CreditorRegistryDS
                ' The target is chosen by queueTo and partTo instead of fixed values, but
                ' otherwise the lookup matches the two queue-specific methods.
                CreditorRegistryBO.GetByCreditor(registryRow.manproc_id, queueTo, partTo, registryRow.contact_id, newRegistry, False, tran)

                Dim dtClaim As New CreditorRegistryDS()
                ' The claim is read again inside the transaction, so the numbering changes are
                ' applied to a fresh row rather than to the caller's claimRow.
                GetById(claimRow.claim_id, dtClaim, tran, Nothing)
                If dtClaim.CreditorClaim.Count > 0 Then
                    Dim drClaim As CreditorRegistryDS.CreditorClaimRow = dtClaim.CreditorClaim.Item(0)
                    ' A zero number line asks for the next free line in the target queue and part;
                    ' because the parameter is ByRef, the caller receives the number that was
                    ' assigned.
                    If newClaimNumberLine = 0 Then
                        newClaimNumberLine = GetNextNumberLine(manProcID, queueTo, partTo, Guid.Empty, tran)
                    End If
                    ' A zero newClaimNo keeps the claim's existing claim_no when it has one, while
                    ' any non-zero value replaces it.
                    If (newClaimNo = 0) Then
                        If Not claimRow.Isclaim_noNull Then
                            drClaim.claim_no = claimRow.claim_no
                        End If
                    Else
                        drClaim.claim_no = newClaimNo
                    End If
                    ' A grouped claim gets a fresh group id unless the caller supplied one, and
                    ' the generated id goes back to the caller through ByRef.
                    If Not claimRow.Isclaim_group_idNull AndAlso newClaimGroupId = Guid.Empty Then
                        newClaimGroupId = Guid.NewGuid
                    End If
                    drClaim.number_line = newClaimNumberLine
                    ' An ungrouped claim with no id supplied keeps its claim_group_id untouched.
                    If newClaimGroupId <> Guid.Empty Then
                        drClaim.claim_group_id = newClaimGroupId
                    End If
                    drClaim = Nothing
                    creditorClaimDAO.oleDBDA.UpdateCommand.Transaction = tran
                    ' The adapter writes the modified row through its UpdateCommand, which was
                    ' enlisted in the transaction on the line above. If GetById found no row, this
                    ' whole numbering block is skipped and the ByRef values stay as passed.
                    creditorClaimDAO.oleDBDA.Update(dtClaim)
                End If

                ' The branches here are nested in the opposite order from the queue-specific
                ' methods (target first, then claim count), but they reach the same four outcomes.
                If newRegistry.CreditorRegistry.Count = 0 Then
                    If ds.CreditorClaim.Count = 1 Then
                        'переносим реестр в очередь
                        creditorRegistryDAO.updateQueueAndPartCommand.Transaction = tran
                        ' Only claim and no target: the old registry is relabelled to queueTo and
                        ' partTo.
                        creditorRegistryDAO.updateQueueAndPartCommand.AddWithValue("@queue", DBCommon.DBValue(queueTo))
                        creditorRegistryDAO.updateQueueAndPartCommand.AddWithValue("@part", DBCommon.DBValue(partTo))
                        creditorRegistryDAO.updateQueueAndPartCommand.AddWithValue("@registry_id", DBCommon.DBValue(claimRow.registry_id))
                        creditorRegistryDAO.updateQueueAndPartCommand.ExecuteNonQuery()
                    Else
                        'перенос реестра в очередь вместе с требованиями
                        Dim oldRegistry = New CreditorRegistryDS()
                        creditorRegistryDAO.oleDBDA.SelectCommand = creditorRegistryDAO.selectAllByRegistryCommand
                        creditorRegistryDAO.oleDBDA.SelectCommand.Transaction = tran
                        creditorRegistryDAO.oleDBDA.SelectCommand.AddWithValue("@registry_id", DBCommon.DBValue(claimRow.registry_id))
                        creditorRegistryDAO.oleDBDA.Fill(oldRegistry)

                        Dim copiedRegistry As New CreditorRegistryDS()
                        Dim rootRegistry As CreditorRegistryDS.CreditorRegistryRow = Nothing
                        creditorRegistryDAO.InsertCommand.Transaction = tran
                        creditorRegistryDAO.updateIsRootCommand.Transaction = tran
                        creditorRegistryDAO.updatePrevCommand.Transaction = tran

                        Dim rootRegistries = oldRegistry.CreditorRegistry.Select("registry_id = root_id")
                        For i = 0 To rootRegistries.Length - 1
                            rootRegistry = CType(rootRegistries(i), CreditorRegistryDS.CreditorRegistryRow)
                            ' Several claims and no target: the registry chains are copied into
                            ' queueTo and partTo, leaving the originals for the other claims.
                            ManagerProcedureBO.CopyCreditorRegistriesByRootId(
                                                creditorRegistryDAO,
                                                oldRegistry,
                                                copiedRegistry,
                                                rootRegistry,
                                                rootRegistry.manproc_id, Nothing, tran, queueTo, partTo, Nothing)
                        Next

                        Dim notParentRegistries = copiedRegistry.CreditorRegistry.Select("next_id is null")
                        For i = 0 To notParentRegistries.Length - 1
                            rootRegistry = CType(notParentRegistries(i), CreditorRegistryDS.CreditorRegistryRow)
                            UpdateRegistryIdInClaims(creditorClaimDAO, tran, claimRow.claim_id, rootRegistry._new_id)
                        Next
                    End If
                Else
                    'меняем реестр у требований с удалением старого реестра очереди
                    Dim newRegistryRow = newRegistry.CreditorRegistry.Item(0)

                    'обновляем реестр на требованиях
                    UpdateRegistryIdInClaims(creditorClaimDAO, tran, claimRow.claim_id, newRegistryRow.registry_id)

                    ' The old registry is deleted only when this claim was its only non-archived
                    ' root claim; otherwise other claims still depend on it.
                    If ds.CreditorClaim.Count = 1 Then
                        Dim registriesForDelete As New List(Of CreditorRegistryDS.CreditorRegistryRow)
                        registriesForDelete.Add(registryRow)
                        CreditorRegistryBO.Delete(registriesForDelete, newRegistryRow._isPercent, tran, False, 0D, 0D)
                    End If
                    'удаление старого реестра, если на нем не осталось требований
                End If

                tran.Commit()
                ' Reached only after a successful commit.
                result = True
            Catch ex As Exception
                If tran IsNot Nothing Then tran.Rollback()
                Throw New BOException("Ошибка при переносе требования в другую часть очереди", ex)
            End Try

            ' Returns True after a committed move; failures never get here, because the Catch
            ' always throws.
            Return result
        End Function

    End Class

End Namespace
