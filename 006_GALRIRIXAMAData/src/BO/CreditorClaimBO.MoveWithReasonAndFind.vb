' Moves a creditor claim into another queue and part of the registry. It finds or creates the
' creditor's registry row in the target queue and inserts a copy of the claim there, with the paid
' amount subtracted. It then appends cross-reference notes to the old registry row and the old
' claim, sets the old claim's status to 1, and copies or creates the linked EfrsbDemand records.
' IsSameRegistry decides creditor numbering, and GetCreditorTableNumberByQueueAndPart gives the
' table number written into the notes. The rest of the partial class wraps CreditorClaimDAO
' commands, several of which accept a caller's transaction, plus a search that escapes user text
' and builds an Access or PostgreSQL query from the configured connection type.
Imports System.Linq
Imports System.Collections.Generic
Imports System.Text.RegularExpressions
Imports GALRIRIX.AMA.Common
Imports AMA.Domain
Imports GALRIRIX.AMA.Domain.Efrsb
Imports GALRIRIX.AMA.Data.DAO

Imports AMA.DBHelpers

Namespace BO
    Partial Public Class CreditorClaimBO


#Region "Перенос требования в другую очередь"
        ''' <summary>
        ''' Перенос требования в другую очередь
        ''' </summary>
        ''' <param name="claimRow"></param>
        ''' <param name="manProcID"></param>
        ''' <param name="textReasonMove">основание исключения</param>
        ''' <param name="textReasonIncludeDate">дата включения в текущую очередь</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function MoveClaimToOtherQueueWithReason(ByVal claimRow As CreditorRegistryDS.CreditorClaimRow, ByVal manProcID As Guid, ByVal userId As Guid, ByVal textReasonMove As String, ByVal textReasonIncludeDate As String, ByVal queueTo As Byte, ByVal partTo As Byte, ByRef newClaimNumberLine As Long, ByRef newClaimNo As Long, ByRef newClaimGroupId As Guid) As Boolean
            ' The three ByRef numbering arguments are in-out values. Zero, or Guid.Empty for the
            ' group, asks the method to allocate a fresh value, and the value actually used is
            ' written back, so a caller can pass it into a following call to reuse it. The Catch
            ' always rethrows, so the method either returns True or throws; False never reaches
            ' the caller.
            Dim result As Boolean = False

            ' The manager name is resolved outside the Try, so a failure here is not wrapped. It
            ' takes row 0 of the procedure set, which assumes the procedure exists. The signature
            ' string is eight underscores followed by the name.
            Dim managerName As String = ManagerBO.GetManagerName(ManagerProcedureBO.GetByManProcId(manProcID).ManagerProcedure(0).manager_id, True, Nothing, False, Nothing)
            Dim managerSignature As String = String.Format("{0}{1}", "________", managerName)

            Try
                ' Loads this creditor's registry rows that already sit in the target queue and
                ' part, if any.
                Dim registryDS As CreditorRegistryDS = New CreditorRegistryDS

                'выбираем все требования из заданной очередности и часть. Причем сохр. очередность
                CreditorRegistryBO.GetByCreditor(manProcID, queueTo, partTo, claimRow._contact_id, registryDS, False, Nothing)
                ' Only rows placed in this second dataset are inserted by Create below. Rows
                ' loaded into registryDS are therefore reused without being written again.
                Dim registryDS_forAddingRow As CreditorRegistryDS = New CreditorRegistryDS 'вспомогательный набор данных, делаем для того чтобы добавить в него новую запись НЕ по заданной очередности

                Dim newRegistryRow As CreditorRegistryDS.CreditorRegistryRow
                'заносим кредитора в другую очередь
                If registryDS.CreditorRegistry.Count > 0 Then
                    ' The creditor already has a row in the target queue and part, so the new
                    ' claim is attached to it and no registry row is added.
                    newRegistryRow = registryDS.CreditorRegistry.Item(0)
                Else
                    ' No row exists yet, so a new registry row is built in the insert-only
                    ' dataset.
                    newRegistryRow = CreditorRegistryBO.NewCreditorRegistryRow(registryDS_forAddingRow)

                    ' The old creditor number is kept when both queues belong to one registry. For
                    ' example, moving from 41 to 44 keeps it. Moving from 1 to 41 instead looks up
                    ' the number the creditor already has in queue 41, and takes the next free
                    ' number there if that lookup returns 0.
                    Dim lastCreditorNo As Integer = claimRow._creditor_no
                    If Not CreditorClaimBO.IsSameRegistry(claimRow._queue, queueTo) Then
                        lastCreditorNo = CreditorRegistryBO.GetCreditorNumberByQueue(manProcID, claimRow._contact_id, queueTo, Nothing)
                        If lastCreditorNo = 0 Then
                            lastCreditorNo = CreditorRegistryBO.GetNextCreditorNumberByQueue(manProcID, queueTo, Nothing)
                        End If
                    End If

                    newRegistryRow.creditor_no = lastCreditorNo
                    newRegistryRow.contact_id = claimRow._contact_id
                    newRegistryRow.date_in = claimRow.date_in
                    ' The registry row gets the next free line number within the target queue and
                    ' part.
                    newRegistryRow.number_line = CreditorRegistryBO.GetNextNumberLine(manProcID, queueTo, partTo, Guid.Empty, Nothing)
                    newRegistryRow.queue = queueTo
                    newRegistryRow.part = partTo
                    newRegistryRow.manproc_id = manProcID
                    registryDS_forAddingRow.CreditorRegistry.AddCreditorRegistryRow(newRegistryRow)
                End If

                ' In both branches, newRegistryRow.queue and part equal queueTo and partTo: the
                ' reused row was loaded by them, and the new row is assigned them. So the claim
                ' line number is allocated in the target queue and part.
                If newClaimNumberLine = 0 Then
                    newClaimNumberLine = GetNextNumberLine(manProcID, newRegistryRow.queue, newRegistryRow.part, Guid.Empty, Nothing)
                End If

                If newClaimNo = 0 Then
                    ' The claim number is allocated per queue only; the part plays no role.
                    newClaimNo = GetNextNumber(manProcID, Guid.Empty, queueTo, Nothing)
                End If

                ' A group id is generated only when the source claim belongs to a group. A group
                ' id supplied by the caller is applied at the assignment below even when the
                ' source claim has none.
                If Not claimRow.Isclaim_group_idNull AndAlso (newClaimGroupId = Guid.Empty) Then
                    newClaimGroupId = Guid.NewGuid()
                End If

                'заносим требования в новую очередность
                Dim newRow As CreditorRegistryDS.CreditorClaimRow = CreditorClaimBO.NewCreditorClaimRow(registryDS_forAddingRow)
                ' Every field not reassigned in the With block keeps the value CloneFieldValue
                ' gives it from the source claim.
                CloneFieldValue(claimRow, newRow)
                With newRow
                    .claim_no = newClaimNo
                    .registry_id = newRegistryRow.registry_id
                    'при переносе переносим сумму с учетом выплат
                    .claim_sum = claimRow.claim_sum - CreditorClaimHistoryBO.GetSumPaid(claimRow.claim_id, Date.Now, claimRow.root_id, True)
                    .number_line = newClaimNumberLine
                    ' The move reason is appended to the existing reason with "; ", so "A" plus
                    ' move reason "B" becomes "A; B".
                    .reason = String.Format("{0}; {1}", claimRow.reason, textReasonMove)
                    ' The same parsed date is later stored as save_changed_date on the old claim
                    ' and printed in its note.
                    .date_in = Util.ParseDate(textReasonIncludeDate, CType(0, Util.DateFormat))
                    If newClaimGroupId <> Guid.Empty Then
                        .claim_group_id = newClaimGroupId
                    End If
                End With

                registryDS_forAddingRow.CreditorClaim.AddCreditorClaimRow(newRow)
                ' Create stores the new claim, together with the new registry row when one was
                ' built, in a single call. registry_id was already copied from the registry row so
                ' the claim points at it.
                Create(registryDS_forAddingRow, String.Empty, Nothing)

                ' The creditor line number is captured for the old registry row's note.
                Dim numberLineCredLine As Long = newRegistryRow.number_line

                'удаляем в старой очередности кредитора только в случае очередности и части отличной от текущей
                registryDS.Clear()
                CreditorRegistryBO.GetByCreditor(manProcID, claimRow._queue, claimRow._part, claimRow._contact_id, registryDS, True, Nothing)
                Dim oldRegistryRow As CreditorRegistryDS.CreditorRegistryRow = Nothing
                oldRegistryRow = registryDS.CreditorRegistry.Item(0)

                ' The ", " separator is added only when the note already has text, so successive
                ' moves accumulate as one comma-separated note.
                If Not IsDBNull(oldRegistryRow.note) AndAlso Not String.IsNullOrEmpty(oldRegistryRow.note) Then
                    oldRegistryRow.note += ", "
                End If

                Dim instanceNumber As Integer = 0
                ' The procedure is read again to get the debtor, whose builder flag changes the
                ' table numbers for queue 3.
                Dim deptorId = ManagerProcedureBO.GetByManProcId(manProcID).ManagerProcedure.Item(0).deptor_id
                Dim isBuilder = DeptorBO.IsBuilder(deptorId, Nothing)

                ' GetCreditorTableNumberByQueueAndPart throws ArgumentException for a queue or
                ' part it does not map. By this point Create has already run for the new rows.
                instanceNumber = GetCreditorTableNumberByQueueAndPart(queueTo, partTo, isBuilder)

                If queueTo = QUEUE_PRIOR_LIQUIDATION_QUOTA Then
                    oldRegistryRow.note += String.Format("№{0} Таблица {1} реестра требований, учитываемых перед погашением ликвидационной квоты; перенос кредитора {2} {3}", numberLineCredLine, instanceNumber, textReasonMove, managerSignature)
                ElseIf queueTo >= 41 And queueTo <= 44 Then
                    oldRegistryRow.note += String.Format("№{0} Таблица {1} реестра требований, учитываемых за реестром; перенос кредитора {2} {3}", numberLineCredLine, instanceNumber, textReasonMove, managerSignature)
                Else
                    oldRegistryRow.note += String.Format("№{0} Таблица {1}; перенос кредитора {2} {3}", numberLineCredLine, instanceNumber, textReasonMove, managerSignature)
                End If

                AccessInspector.SetRowAuthor(oldRegistryRow, userId, False, userId)
                ' The same row object is passed as both row arguments of Update, after
                ' SetRowAuthor has stamped it with userId.
                CreditorRegistryBO.Update(oldRegistryRow, registryDS.CreditorRegistry.Item(0), False, registryDS)


                'исключаем его 
                Dim registryDSOld As CreditorRegistryDS = New CreditorRegistryDS
                ' The old claim is reloaded by id into its own dataset rather than edited through
                ' claimRow. registry_id is then taken from claimRow.
                GetById(claimRow.claim_id, registryDSOld, Nothing, Nothing)
                Dim oldRow As CreditorRegistryDS.CreditorClaimRow = registryDSOld.CreditorClaim.Item(0)
                oldRow.registry_id = claimRow.registry_id

                If Not IsDBNull(oldRow.note) AndAlso Not String.IsNullOrEmpty(oldRow.note) Then
                    oldRow.note += ", "
                End If

                ' The claim note cites the table after the creditor table. For example, queue 2
                ' maps to table 4, so the creditor note says table 4 and the claim note says table
                ' 5.
                instanceNumber += 1

                oldRow.save_changed_date = Util.ParseDate(textReasonIncludeDate, CType(0, Util.DateFormat))
                If queueTo = QUEUE_PRIOR_LIQUIDATION_QUOTA Then
                    oldRow.note += String.Format("№{0} Таблица {1} реестра требований, учитываемых перед погашением ликвидационной квоты; перенос требования {2} {3}, {4}", newRow.number_line, instanceNumber, textReasonMove, oldRow.save_changed_date.ToShortDateString(), managerSignature)
                ElseIf queueTo >= 41 And queueTo <= 44 Then
                    oldRow.note += String.Format("№{0} Таблица {1} реестра требований, учитываемых за реестром; перенос требования {2} {3}, {4}", newRow.number_line, instanceNumber, textReasonMove, oldRow.save_changed_date.ToShortDateString(), managerSignature)
                Else
                    oldRow.note += String.Format("№{0} Таблица {1}; перенос требования {2} {3}, {4}", newRow.number_line, instanceNumber, textReasonMove, oldRow.save_changed_date.ToShortDateString(), managerSignature)
                End If

                ' The status column is written as integer 1 through DBCommon.SetDbValue rather
                ' than through a typed property.
                DBCommon.SetDbValue(oldRow, "status", "1", DBCommon.DBTypeEnum.TypeInteger)

                Update(oldRow, registryDSOld.CreditorClaim.Item(0), False, registryDSOld, Nothing, True)

                ' This runs last because it needs newRow.claim_id, which exists only after Create.
                CreditorClaimBO.CopyOrCreateEfrsbDemandForClaims(manProcID, deptorId, claimRow, newRow)
                result = True
            Catch ex As Exception
                ' Every failure inside the Try, including ArgumentException from the table lookup,
                ' reaches the caller as this wrapped exception.
                Throw New Exception("Ошибка при переносе требования в другую очередь на основании определения", ex)
            End Try
            Return result
        End Function

        ''' <summary>
        ''' Demands are looked up for the old claim with item type CREDITOR_CLAIM_REGISTRY. If any
        ''' exist, they are copied onto the new claim id. Otherwise four are created: one for each
        ''' claim, with the last flag False and then True.
        ''' </summary>
        Public Shared Sub CopyOrCreateEfrsbDemandForClaims(ByVal manProcId As Guid,
                                                           ByVal debtorId As Guid,
                                                           ByVal oldClaimRow As CreditorRegistryDS.CreditorClaimRow,
                                                           ByVal newClaimRow As CreditorRegistryDS.CreditorClaimRow)
            Dim efrsbDemandDS As Global.AMA.EFRSB.DB.Datasets.EfrsbDemandDS = (New Global.AMA.EFRSB.DB.DAO.EfrsbDemandDAO(DB.g_Connection)).DoSelectCommandByManProcIditemIdAndItemType(manProcId, oldClaimRow.claim_id, Global.AMA.EFRSB.DB.Datasets.EfrsbItemType.CREDITOR_CLAIM_REGISTRY, Nothing, Nothing)
            If efrsbDemandDS.EfrsbDemand.Any() Then
                GALRIRIX.AMA.Data.Controllers.EfrsbDemandController.CopyEfrsbDemandForNewItemInDB(efrsbDemandDS, newClaimRow.claim_id)
            Else
                Controllers.EfrsbDemandController.AddNewEfrsbDemandInDB(manProcId, debtorId, oldClaimRow, False)
                Controllers.EfrsbDemandController.AddNewEfrsbDemandInDB(manProcId, debtorId, oldClaimRow, True)
                Controllers.EfrsbDemandController.AddNewEfrsbDemandInDB(manProcId, debtorId, newClaimRow, False)
                Controllers.EfrsbDemandController.AddNewEfrsbDemandInDB(manProcId, debtorId, newClaimRow, True)
            End If
        End Sub

        ''' <summary>
        ''' Проверяет являются ли очереди принадлежными к одному реестру
        ''' </summary>
        ''' <param name="queueA"></param>
        ''' <param name="queueB"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function IsSameRegistry(ByVal queueA As Byte, ByVal queueB As Byte) As Boolean
            ' Equal queues always count as the same registry. Otherwise both queues must lie in 1
            ' to QUEUE_MAIN_BUILDINGS or both in 41 to 44. For example, 41 and 44 give True, while
            ' 1 and 41 give False.
            If queueA = queueB Then
                Return True
            End If

            Dim isSameMainBuildingsRegistry = (queueA >= 1 AndAlso queueA <= QUEUE_MAIN_BUILDINGS) AndAlso (queueB >= 1 AndAlso queueB <= QUEUE_MAIN_BUILDINGS)
            Dim isSameTrustManagerRegistry = (queueA >= 41 AndAlso queueA <= 44) AndAlso (queueB >= 41 AndAlso queueB <= 44)
            Dim isSamePriorLQRegistry = queueA = QUEUE_PRIOR_LIQUIDATION_QUOTA AndAlso queueB = QUEUE_PRIOR_LIQUIDATION_QUOTA
            Return isSameMainBuildingsRegistry OrElse isSameTrustManagerRegistry OrElse isSamePriorLQRegistry
        End Function

        ''' <summary>
        ''' No return type is declared, so the number comes back as Object. Only parts 1, 2 and 4
        ''' are mapped. Queue 3 depends on isBuilder: for example, part 2 gives 24 for a builder and
        ''' 11 otherwise. Any unmapped queue, or an unmapped part, falls out of the Select and
        ''' reaches the ArgumentException.
        ''' </summary>
        Public Shared Function GetCreditorTableNumberByQueueAndPart(ByVal queue As Integer, ByVal part As Integer, isBuilder As Boolean)
            Select Case queue
                Case 1
                    Return 1
                Case 2
                    Return 4
                Case 3
                    If isBuilder Then
                        Select Case part
                            Case 1
                                Return 20
                            Case 2
                                Return 24
                            Case 4
                                Return 29
                        End Select
                    Else
                        Select Case part
                            Case 1
                                Return 7
                            Case 2
                                Return 11
                            Case 4
                                Return 17
                        End Select
                    End If
                Case QUEUE_MAIN_BUILDINGS
                    Select Case part
                        Case 1
                            Return 7
                        Case 2
                            Return 11
                        Case 4
                            Return 17
                    End Select
                Case 41
                    Return 1
                Case 42
                    Return 4
                Case 43
                    Select Case part
                        Case 1
                            Return 7
                        Case 2
                            Return 11
                        Case 4
                            Return 17
                    End Select
                Case 44
                    Select Case part
                        Case 1
                            Return 20
                        Case 2
                            Return 24
                        Case 4
                            Return 29
                    End Select
                Case CreditorClaimBO.QUEUE_PRIOR_LIQUIDATION_QUOTA ' Требования, учитываемые перед погашением ликвидационной квоты
                    Select Case part
                        Case 1
                            Return 1
                        Case 2
                            Return 5
                        Case 4
                            Return 10
                    End Select
            End Select
            Throw New ArgumentException("Неверно задана очередь или часть")
        End Function


        ''' <summary>
        ''' A fresh DAO is created on the shared connection. With no transaction passed, it opens a
        ''' ReadCommitted transaction of its own and commits it after the read.
        ''' </summary>
        Public Shared Function GetCreditorNameByClaimId(ByVal claimId As Guid, Optional tr As IDbTransaction = Nothing) As String
            Dim daoCreditorClaim As CreditorClaimDAO = New CreditorClaimDAO(DB.g_Connection)
            If tr Is Nothing Then
                daoCreditorClaim.trans = daoCreditorClaim.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            Else
                daoCreditorClaim.trans = tr
            End If
            Try
                daoCreditorClaim.selectCreditorNameByClaimIdCommand.Transaction = daoCreditorClaim.trans
                daoCreditorClaim.selectCreditorNameByClaimIdCommand.AddWithValue("@claim_id", DBCommon.DBValue(claimId))
                Dim readResult = daoCreditorClaim.selectCreditorNameByClaimIdCommand.ExecuteScalar()

                If tr Is Nothing Then
                    daoCreditorClaim.trans.Commit()
                End If

                ' Both a missing row (Nothing) and a database null (DBNull converts to an empty
                ' string) yield String.Empty.
                Return If(readResult?.ToString(), String.Empty)

            Catch ex As Exception
                ' Errors are swallowed and an empty string is returned. The rollback applies only
                ' to a transaction opened here; a caller's transaction is left to the caller.
                If tr Is Nothing Then
                    daoCreditorClaim.trans.Rollback()
                End If
            End Try

            Return String.Empty
        End Function


#End Region

        ''' <summary>
        ''' The WHERE clause is appended to the text of SelectAllCommand from a fresh DAO. The
        ''' filter applies only to this call's command. tr may be Nothing, in which case the command
        ''' runs without a transaction.
        ''' </summary>
        Public Shared Function GetByPrevId(ByVal prevId As Guid, Optional tr As IDbTransaction = Nothing) As CreditorRegistryDS
            Try
                Dim dao As CreditorClaimDAO = New CreditorClaimDAO(DB.g_Connection)
                Dim cmd As IDbCommand = dao.SelectAllCommand

                'temporary command by prev_id
                cmd.CommandText += " WHERE prev_id = @prev_id"
                cmd.AddParameterWithValue("@prev_id", prevId, DbType.Guid)
                cmd.Transaction = tr

                dao.oleDBDA.SelectCommand = cmd

                Dim ds As CreditorRegistryDS = New CreditorRegistryDS
                ' Fill loads the matching claims into a new CreditorRegistryDS; no match leaves it
                ' empty.
                dao.oleDBDA.Fill(ds)

                Return ds
            Catch ex As Exception
                Throw New BOException("Произошла ошибка при получении требований по prev_id", ex)
            End Try
        End Function

        ''' <summary>
        ''' Получает количество требований, связанных с текущим требованием.
        ''' </summary>
        ''' <param name="claimId">Идентификатор текущего требования.</param>
        ''' <returns>Количество требований, связанных с текущим требованием.</returns>
        ''' <exception cref="BOException">Произошла ошибка при получении текущего требования.</exception>
        Public Shared Function GetCountItemLinkedWitnCurClaim(ByVal claimId As Guid) As Integer
            ' The command comes from a new DAO and is disposed after use. CInt converts the scalar
            ' count, and the method runs outside any transaction.
            Try
                Using cmd As IDbCommand = New CreditorClaimDAO(DB.g_Connection).countItemLinkedWitnCurClaim
                    cmd.AddParameterWithValue("@claim_id", claimId, DbType.Guid)
                    Return CInt(cmd.ExecuteScalar())
                End Using
            Catch ex As Exception
                _log.Error("Произошла ошибка при получении количества записей по требованию", ex)
                Throw New BOException("Произошла ошибка при получении количества записей по требованию", ex)
            End Try
        End Function

        ''' <summary>
        ''' Проверяет связь текущего требования с денежной операцией
        ''' </summary>
        ''' <param name="claimId">Идентификатор текущего требования</param>
        ''' <param name="accountTransactionId">Идентификатор денежной операции</param>
        ''' <returns>Связаны ли текущее требование и денежная операция.</returns>
        ''' <exception cref="BOException">Произошла ошибка при получении текущего требования.</exception>
        Public Shared Function CheckLinkBetweenCurClaimAndAccountTransaction(ByVal claimId As Guid, ByVal accountTransactionId As Guid) As Boolean
            Try
                Using cmd As IDbCommand = New CreditorClaimDAO(DB.g_Connection).checkLinkBetweenCurClaimAndAccountTransaction
                    cmd.AddParameterWithValue("@claim_id", claimId, DbType.Guid)
                    cmd.AddParameterWithValue("@transaction_id", accountTransactionId, DbType.Guid)
                    ' Any returned first value counts as a link, including DBNull. Only an empty
                    ' result, which ExecuteScalar returns as Nothing, gives False.
                    Return (Not cmd.ExecuteScalar() Is Nothing)
                End Using
            Catch ex As Exception
                _log.Error("Произошла ошибка при проверке связи текущего требования с денежной операцией", ex)
                Throw New BOException("Произошла ошибка при проверке связи текущего требования с денежной операцией", ex)
            End Try
        End Function

        ''' <summary>
        ''' Изменяет признак залогового имущества у требований процедуры
        ''' </summary>
        ''' <param name="manProcId">Идентификатор  процедуры</param>
        ''' <param name="isMortgagedProperty">Значение признака</param>
        ''' <exception cref="BOException">Произошла ошибка при изменении значения признака.</exception>
        Public Shared Sub UpdateIsMortgagedPropertyByManProcId(ByVal manProcId As Guid, ByVal isMortgagedProperty As Boolean, Optional ByVal tr As IDbTransaction = Nothing)
            ' Sets the flag on claims matched by manproc_id in one statement. The command joins
            ' the caller's transaction only when one is given.
            Try
                Using cmd As IDbCommand = New CreditorClaimDAO(DB.g_Connection).updateIsMortgagedPropertyByManProcId
                    If Not tr Is Nothing Then
                        cmd.Transaction = tr
                    End If
                    cmd.AddParameterWithValue("@is_mortgaged_property", isMortgagedProperty, DbType.Boolean)
                    cmd.AddParameterWithValue("@manproc_id", manProcId, DbType.Guid)
                    cmd.ExecuteNonQuery()
                End Using
            Catch ex As Exception
                _log.Error("Произошла ошибка при проверке связи текущего требования с денежной операцией", ex)
                Throw New BOException("Произошла ошибка при проверке связи текущего требования с денежной операцией", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Очистка связи требований с привлечённым специалистом
        ''' </summary>
        ''' <param name="teamId">Идентификатор привлечённого специалиста</param>
        ''' <exception cref="BOException">Произошла ошибка при очищении связи</exception>
        Public Shared Sub CleareManagerProcedureTeamIdByTeamId(ByVal teamId As Guid, Optional ByVal tr As IDbTransaction = Nothing)
            Try
                ' Claims matched by @man_proc_team_id are updated in one statement. tr is applied
                ' the same optional way.
                Using cmd As IDbCommand = New CreditorClaimDAO(DB.g_Connection).clearManagerProcedureTeamIdByTeamId
                    If Not tr Is Nothing Then
                        cmd.Transaction = tr
                    End If
                    cmd.AddParameterWithValue("@man_proc_team_id", teamId, DbType.Guid)
                    cmd.ExecuteNonQuery()
                End Using
            Catch ex As Exception
                _log.Error("Произошла ошибка при очищении связи текущего требования с привлечённым специалистом", ex)
                Throw New BOException("Произошла ошибка при очищении связи текущего требования с привлечённым специалистом", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Uses the given connection or the shared one. A transaction is opened and committed here
        ''' only when the caller passes none, and on failure only that own transaction is rolled
        ''' back.
        ''' </summary>
        Public Shared Sub UpdateAll(ByVal ds As CreditorRegistryDS, Optional tr As IDbTransaction = Nothing, Optional ByVal conn As IDbConnection = Nothing)
            If conn Is Nothing Then
                conn = DB.g_Connection
            End If
            Dim dao As CreditorClaimDAO = New CreditorClaimDAO(conn)
            Try
                If tr Is Nothing Then
                    dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
                Else
                    dao.trans = tr
                End If
                dao.oleDBDA.InsertCommand.Transaction = dao.trans
                dao.oleDBDA.UpdateCommand.Transaction = dao.trans
                dao.oleDBDA.DeleteCommand.Transaction = dao.trans
                ' Added rows are sent first, then modified, then deleted. GetChanges returns
                ' copies, so rows in ds keep their change states after this call.
                If ds.CreditorClaim.GetChanges(DataRowState.Added) IsNot Nothing Then
                    dao.oleDBDA.Update(ds.CreditorClaim.GetChanges(DataRowState.Added))
                End If
                If ds.CreditorClaim.GetChanges(DataRowState.Modified) IsNot Nothing Then
                    dao.oleDBDA.Update(ds.CreditorClaim.GetChanges(DataRowState.Modified))
                End If
                If ds.CreditorClaim.GetChanges(DataRowState.Deleted) IsNot Nothing Then
                    dao.oleDBDA.Update(ds.CreditorClaim.GetChanges(DataRowState.Deleted))
                End If
                If tr Is Nothing Then
                    dao.trans.Commit()
                End If
            Catch ex As Exception
                If tr Is Nothing Then
                    If dao.trans IsNot Nothing Then
                        dao.trans.Rollback()
                    End If
                End If
                Throw New BOException("Ошибка при обновлении требований", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Получение Id требований, у которых есть история.
        ''' </summary>
        Public Shared Function GetClaimIdsWithHistoryByManprocId(ByVal manprocId As Guid, Optional tr As IDbTransaction = Nothing) As HashSet(Of Guid)
            ' The HashSet collapses repeated ids. Column 0 of each row is read as a Guid, and the
            ' command and reader are disposed by the Using blocks.
            Dim dao As CreditorClaimDAO = New CreditorClaimDAO(DB.g_Connection)
            Dim cmd As IDbCommand = dao.GetClaimIdWithHistsByManprocId(manprocId)
            cmd.Transaction = tr
            Dim claimIds = New HashSet(Of Guid)
            Using cmd
                Using dr As IDataReader = cmd.ExecuteReader()
                    While dr.Read()
                        Dim claimId = dr.GetGuid(0)
                        claimIds.Add(claimId)
                    End While
                End Using
            End Using
            Return claimIds
        End Function

        ''' <summary>
        ''' Поиск требования по имени кредитора или дате предъявления требования
        ''' </summary>
        ''' <returns></returns>
        Public Shared Function FindByCreditorNameOrClaimReceiptDate(ByVal query As CreditorSelectForEfsrb.QueryCreditorClaim,
                                                          Optional ByVal limit As Integer = 10) As IEnumerable(Of CreditorSelectForEfsrb.CreditorSelectForEfrsbInfo)
            Try
                ' The bracket escapes make the LIKE wildcards [, ], % and _ in user input match
                ' literally. All characters are escaped in a single pass, so the added brackets
                ' are not escaped again. For example, "50%_a" becomes "50[%][_]a". PostgreSQL
                ' escapes \, % and _ with a backslash instead.
                If DbConnectionUtils.GetConnectionTypeByConfig() = "PG" Then
                    ' The caller's query object is modified in place, so QueryText stays escaped
                    ' after the call.
                    query.QueryText = Regex.Replace(query.QueryText, "[\\%_]", "\$0")
                Else
                    query.QueryText = Regex.Replace(query.QueryText, "[\[\]%_]", "[$0]")
                End If
                ' CByte raises OverflowException for a limit above 255 or below 0, which surfaces
                ' as the BOException below.
                Return GetFindByCreditorNameOrClaimReceiptDate(query, CByte(limit))
            Catch ex As Exception
                Throw New BOException("Ошибка при получении процедур", ex)
            End Try
        End Function

        Private Shared Function GetFindByCreditorNameOrClaimReceiptDate(ByVal query As CreditorSelectForEfsrb.QueryCreditorClaim,
                                                         Optional ByVal limit As Byte = 10) As IEnumerable(Of CreditorSelectForEfsrb.CreditorSelectForEfrsbInfo)
            ' Connection type "MA" runs on the shared connection. "PG" opens its own connection,
            ' which the Using disposes. Any other type returns Nothing.
            If DbConnectionUtils.GetConnectionTypeByConfig() = "MA" Then

                Using cmdAccess = DB.g_Connection.CreateCommand()

                    SetInfoForFindInAccess(cmdAccess, query, limit)

                    Using drAccess = cmdAccess.ExecuteReader()
                        Return CreditorSelectForEfsrb.CreditorSelectForEfrsbInfo.GetItems(drAccess)
                    End Using
                End Using
            ElseIf DbConnectionUtils.GetConnectionTypeByConfig() = "PG" Then

                Using connPG = DbConnectionUtils.GetAndOpenConnectionByConfig()

                    Using cmdPg = connPG.CreateCommand()
                        SetInfoForFindInPG(cmdPg, query, Nothing, limit)

                        Using drPg = cmdPg.ExecuteReader()
                            Return CreditorSelectForEfsrb.CreditorSelectForEfrsbInfo.GetItems(drPg)
                        End Using
                    End Using
                End Using
            End If
            Return Nothing
        End Function

        Private Shared Sub SetInfoForFindInAccess(ByVal cmd As IDbCommand,
                                                  ByVal query As CreditorSelectForEfsrb.QueryCreditorClaim,
                                                  Optional ByVal limit As Byte = 10)
            ' A non-null DateQuery selects the receipt-date condition, and otherwise the
            ' creditor-name condition is used. Both are built from QueryText.
            Dim whereText As String
            whereText = If(query.DateQuery IsNot Nothing,
                           GetWhereClaimReceiptDateText(query.QueryText),
                           GetWhereCreditorNameText(query.QueryText))
            Dim excludeText As String = GetExcludeClaimIdsText(query.ExcludeClaimIds)
            ' Access has no LIMIT, so the filtered and ordered select is wrapped in an outer
            ' SELECT TOP. limit is a Byte, so only digits are interpolated. The query keeps claims
            ' of the listed queues in this procedure that have include and is_denied false. It
            ' drops claims whose joined EfrsbDemand row of the filtered item and message type has
            ' a number or a date.
            cmd.CommandText = $"
SELECT TOP {limit} *
FROM (SELECT cr.registry_id AS cr_registry_id, cr.queue AS cr_queue, cr.part AS cr_part, cr.manproc_id AS cr_manproc_id,
C.type_id AS c_type_id, C.firstname AS c_firstname, C.lastname AS c_lastname, C.middlename AS c_middlename, C.shortname AS c_shortname, C.inn AS c_inn, c.ogrn AS c_ogrn, c.contact_id AS c_contact_id,
cc.claim_id AS cc_claim_id, cc.claim_ref_id AS cc_claim_ref_id, cc.claim_group_id AS cc_claim_group_id, 
cc.claim_sum AS cc_claim_sum, cc.receipt_date AS cc_receipt_date, cc.commitment AS cc_commitment, cc.claim AS cc_claim
FROM ((CreditorClaim AS cc
LEFT JOIN CreditorRegistry AS cr ON cr.registry_id = cc.registry_id)
LEFT JOIN Contact AS c ON c.contact_id = cr.contact_id)
LEFT JOIN (SELECT id, message_number, message_date, message_efrsb_identity, item_id FROM EfrsbDemand WHERE item_type = 6 AND message_type = 25) AS ED25 ON ED25.item_id=CC.claim_id
WHERE cr.queue in (1,2,3,10,41,42,43,44) AND cr.manproc_id = @manproc_id 
AND cc.include = false AND cc.is_denied = false
AND ED25.message_number IS NULL AND ED25.message_date IS NULL
AND {whereText} 
{excludeText}
ORDER BY receipt_date DESC, {GetOrderByQueueText()}, {GetOrderByPartText()})
"
            cmd.AddParameterWithValue("@manproc_id", query.ManagerProcedureInfo.ManProcId, DbType.Guid)
            If query.DateQuery IsNot Nothing Then
                cmd.AddParameterWithValue("@cc_receipt_date", query.DateQuery, DbType.DateTime)
            Else
                ' The name parameter is passed as given, with no % wildcards added, unlike the
                ' PostgreSQL version.
                cmd.AddParameterWithValue("@c_fullname", query.QueryText, DbType.String)
            End If
        End Sub

        Private Shared Sub SetInfoForFindInPG(ByVal cmd As IDbCommand,
                                              ByVal query As CreditorSelectForEfsrb.QueryCreditorClaim,
                                              Optional ByVal queues() As Byte = Nothing,
                                              Optional ByVal limit As Byte = 10)
            Dim whereText = If(query.DateQuery IsNot Nothing,
                                    GetWhereClaimReceiptDateText(query.QueryText),
                                    GetWhereCreditorNameText(query.QueryText))
            Dim excludeText As String = GetExcludeClaimIdsText(query.ExcludeClaimIds)
            ' The same filters and ordering as the Access query are used, with LIMIT placed at the
            ' end instead of TOP.
            cmd.CommandText = $"
SELECT cr.registry_id AS cr_registry_id, cr.queue AS cr_queue, cr.part AS cr_part, cr.manproc_id AS cr_manproc_id,
C.type_id AS c_type_id, C.firstname AS c_firstname, C.lastname AS c_lastname, C.middlename AS c_middlename, C.shortname AS c_shortname, C.inn AS c_inn, c.ogrn AS c_ogrn, c.contact_id AS c_contact_id,
cc.claim_id AS cc_claim_id, cc.claim_ref_id AS cc_claim_ref_id, cc.claim_group_id AS cc_claim_group_id, 
cc.claim_sum AS cc_claim_sum, cc.receipt_date AS cc_receipt_date, cc.commitment AS cc_commitment, cc.claim AS cc_claim
FROM (CreditorClaim AS cc
LEFT JOIN CreditorRegistry AS cr ON cr.registry_id = cc.registry_id)
LEFT JOIN Contact AS c ON c.contact_id = cr.contact_id
LEFT JOIN (SELECT id, message_number, message_date, message_efrsb_identity, item_id FROM EfrsbDemand WHERE item_type = 6 AND message_type = 25) AS ED25 ON ED25.item_id=CC.claim_id
WHERE cr.queue in (1,2,3,10,41,42,43,44) AND cr.manproc_id = @manproc_id
AND cc.include = false AND cc.is_denied = false
AND ED25.message_number IS NULL AND ED25.message_date IS NULL
AND {whereText} 
{excludeText}
ORDER BY receipt_date DESC, {GetOrderByQueueText()}, {GetOrderByPartText()}
LIMIT {limit}
"
            cmd.AddParameterWithValue("@manproc_id", query.ManagerProcedureInfo.ManProcId, DbType.Guid)
            If query.DateQuery IsNot Nothing Then
                cmd.AddParameterWithValue("@cc_receipt_date", query.DateQuery, DbType.DateTime)
            Else
                ' The name is wrapped in % on both sides so it matches anywhere in the compared
                ' text. For example, "Ivan" becomes "%Ivan%".
                cmd.AddParameterWithValue("@c_fullname", $"%{query.QueryText}%", DbType.String)
            End If
        End Sub

        ''' <summary>
        ''' An empty sequence adds no condition. A null sequence makes Any throw
        ''' ArgumentNullException. Otherwise the fragment excludes the ids listed by
        ''' GetExcludeClaimIdsParamValue.
        ''' </summary>
        Private Shared Function GetExcludeClaimIdsText(ByVal excledeClaimIds As IEnumerable(Of Guid)) As String
            If Not excledeClaimIds.Any() Then
                Return String.Empty
            End If
            Return $"AND claim_id NOT IN ({GetExcludeClaimIdsParamValue(excledeClaimIds)})"
        End Function
    End Class
End Namespace
