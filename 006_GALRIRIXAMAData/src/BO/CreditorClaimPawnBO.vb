' Loads, numbers, creates, revises and deletes the collateral (pawn) rows of creditor claims, each
' call working through a new CreditorClaimPawnDAO on DB.g_Connection and a CreditorRegistryDS.
' Readers replace the adapter's SelectCommand with a specific query, bind parameters, join an
' optional caller transaction and fill the dataset, wrapping any failure in a BOException.
' Versions of one pawn form a chain linked by prev_id and next_id and sharing root_id, and Delete
' treats the row whose pawn_id equals root_id as the root. Create, Update and Delete open, commit
' and roll back their own transaction; UpdateNumberLineToNull, DeleteByClaimID and
' UpdatePrevNextRootToNullByManprocId run only inside the caller's transaction and let errors pass
' unwrapped.
Imports System.Runtime.CompilerServices
Imports GALRIRIX.AMA.Data.DAO

Namespace BO
    Public Class CreditorClaimPawnBO
        Private Shared _log As log4net.ILog = log4net.LogManager.GetLogger(GetType(CreditorClaimPawnBO))

        ''' <summary>
        ''' Uses the DAO's default SelectCommand, which is not replaced here; UpdateArch and Delete
        ''' depend on this same by-id select. Fill adds the row to whatever ds already holds, so
        ''' callers that read row 0 pass a fresh dataset.
        ''' </summary>
        Public Shared Sub GetById(ByVal pawnID As Guid, ByVal ds As CreditorRegistryDS, Optional ByVal tr As IDbTransaction = Nothing)
            Dim dao As New CreditorClaimPawnDAO(DB.g_Connection)
            Try
                If Not tr Is Nothing Then
                    dao.oleDBDA.SelectCommand.Transaction = tr
                End If
                dao.oleDBDA.SelectCommand.AddWithValue("@pawn_id", DBCommon.DBValue(pawnID))
                dao.oleDBDA.Fill(ds)
            Catch ex As Exception
                Throw New BOException("Ошибка при получении данных залогового обязательства", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Fills ds with every pawn of one claim; the select must be swapped before the transaction
        ''' and parameter are set, because both apply to whichever command is current.
        ''' </summary>
        Public Shared Sub GetListByClaimID(ByVal ClaimID As Guid, ByVal ds As CreditorRegistryDS, Optional ByVal tr As IDbTransaction = Nothing)
            Dim dao As New CreditorClaimPawnDAO(DB.g_Connection)
            Try
                dao.oleDBDA.SelectCommand = dao.SelectByClaimIDCommand 'обязательно иначе все перепутается
                If Not tr Is Nothing Then
                    dao.oleDBDA.SelectCommand.Transaction = tr
                End If
                dao.oleDBDA.SelectCommand.AddWithValue("@claim_id", DBCommon.DBValue(ClaimID))
                dao.oleDBDA.Fill(ds)
            Catch ex As Exception
                Throw New BOException("Ошибка при получении списка залоговых обязательств", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Unlike the other readers, it takes no transaction and returns a new dataset, so it reads
        ''' committed data outside any open transaction.
        ''' </summary>
        Public Shared Function GetRootPawnsByClaimID(ClaimId As Guid) As CreditorRegistryDS
            Dim dao As New CreditorClaimPawnDAO(DB.g_Connection)
            Try
                dao.oleDBDA.SelectCommand() = dao.selectRootPawnsByClaimId

                dao.oleDBDA.SelectCommand.AddWithValue("@claim_id", DBCommon.DBValue(ClaimId))

                Dim ds As New CreditorRegistryDS()

                dao.oleDBDA.Fill(ds)

                Return ds
            Catch ex As Exception
                Throw New BOException("Ошибка при получении списка залоговых обязательств по идентификатору требования", ex)
            End Try
        End Function

        Public Shared Sub GetListPawnForGroupClaimsByGroupId(ByVal claimGroupId As Guid, ByVal ds As CreditorRegistryDS, Optional ByVal tr As IDbTransaction = Nothing)
            Dim dao As New CreditorClaimPawnDAO(DB.g_Connection)
            Try
                dao.oleDBDA.SelectCommand = dao.SelectPawnForGroupClaimsByGroupIdCommand
                If Not tr Is Nothing Then
                    dao.oleDBDA.SelectCommand.Transaction = tr
                End If
                dao.oleDBDA.SelectCommand.AddWithValue("@claim_group_id", DBCommon.DBValue(claimGroupId))
                dao.oleDBDA.Fill(ds)
            Catch ex As Exception
                Throw New BOException("Ошибка при получении списка залоговых обязательств по совместному требованию", ex)
            End Try
        End Sub

        ''' <summary>
        ''' dt.Date drops the time, so a value of 15:30 on a given day binds as midnight of that
        ''' day.
        ''' </summary>
        Public Shared Sub GetByQueue(ByVal dt As Date, ByVal ds As CreditorRegistryDS)
            Dim dao As New CreditorClaimPawnDAO(DB.g_Connection)
            Try
                dao.oleDBDA.SelectCommand = dao.SelectByQueueCommand
                dao.oleDBDA.SelectCommand.AddWithValue("@dt", DBCommon.DBValue(dt.Date))
                dao.oleDBDA.Fill(ds)
            Catch ex As Exception
                Throw New BOException("Ошибка при получении расширенного списка залоговых обязательств", ex)
            End Try
        End Sub

        Public Shared Sub GetList(ByVal ManProcId As Guid, ByVal ds As CreditorRegistryDS)
            Dim dao As New CreditorClaimPawnDAO(DB.g_Connection)
            Try
                dao.oleDBDA.SelectCommand = dao.SelectListCommand
                dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(ManProcId))
                dao.oleDBDA.Fill(ds)
            Catch ex As Exception
                Throw New BOException("Ошибка при получении списка залоговых обязательств по реестру", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Finds the procedure, queue, part and c33 flag of the claim and returns the highest
        ''' existing line number in that group plus one. If the claim parameters cannot be found it
        ''' returns -1 without querying.
        ''' </summary>
        Public Shared Function GetNextNumberLine(ByVal claim_ID As Guid, Optional ByVal tr As IDbTransaction = Nothing) As Long
            Dim dao As New CreditorClaimPawnDAO(DB.g_Connection)
            Try
                Dim manproc_id As Guid = Guid.Empty
                Dim queue As Long = -1
                Dim part As Long = -1
                ' c33 chooses which of the two numbering queries below is run.
                Dim c33 As Boolean
                If Not CreditorClaimBO.GetParamsId(claim_ID, manproc_id, queue, part, c33, tr) Then Return -1

                If c33 Then
                    dao.oleDBDA.SelectCommand = dao.SelectNextNumberLine33Command
                Else
                    dao.oleDBDA.SelectCommand = dao.SelectNextNumberLineCommand
                End If
                If Not tr Is Nothing Then
                    dao.oleDBDA.SelectCommand.Transaction = tr
                End If
                dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manproc_id))
                dao.oleDBDA.SelectCommand.AddWithValue("@queue", DBCommon.DBValue(queue))
                dao.oleDBDA.SelectCommand.AddWithValue("@part", DBCommon.DBValue(part))
                ' A DBNull scalar means the group has no numbered lines yet, so numbering starts
                ' at 1; a scalar of 7 gives 8.
                Dim val = dao.oleDBDA.SelectCommand.ExecuteScalar
                Try
                    If IsDBNull(val) Then
                        Return 1
                    Else
                        Return CLng(val) + 1
                    End If
                Catch
                    Return 1
                End Try
            Catch ex As Exception
                Throw New BOException("Ошибка при получении следующего номера записи", ex)
            End Try
        End Function

        ''' <summary>
        ''' Fills ds with the pawns in the same procedure, queue and part as the given claim; when
        ''' the claim's parameters are not found it returns quietly and leaves ds unchanged.
        ''' </summary>
        Public Shared Sub GetListByQueue(ByVal claim_ID As Guid, ByVal ds As CreditorRegistryDS, Optional ByVal tr As IDbTransaction = Nothing)
            Dim dao As New CreditorClaimPawnDAO(DB.g_Connection)
            Try
                Dim manproc_id As Guid = Guid.Empty
                Dim queue As Long = -1
                Dim part As Long = -1
                Dim c33 As Boolean
                If Not CreditorClaimBO.GetParamsId(claim_ID, manproc_id, queue, part, c33, tr) Then Return

                dao.oleDBDA.SelectCommand = dao.SelectByQueue2Command
                If Not tr Is Nothing Then
                    dao.oleDBDA.SelectCommand.Transaction = tr
                End If
                dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manproc_id))
                dao.oleDBDA.SelectCommand.AddWithValue("@queue", DBCommon.DBValue(queue))
                dao.oleDBDA.SelectCommand.AddWithValue("@part", DBCommon.DBValue(part))
                dao.oleDBDA.Fill(ds)
            Catch ex As Exception
                Throw New BOException("Ошибка при получении списка залогов по требованию", ex)
            End Try
        End Sub

        ''' <summary>
        ''' The row gets a fresh pawn_id but is not added to the table; the caller must add it, as
        ''' Update does with AddCreditorClaimPawnRow.
        ''' </summary>
        Public Shared Function NewCreditorClaimPawnRow(ByVal ds As CreditorRegistryDS) As CreditorRegistryDS.CreditorClaimPawnRow
            Dim row As CreditorRegistryDS.CreditorClaimPawnRow
            row = ds.CreditorClaimPawn.NewCreditorClaimPawnRow()
            row.pawn_id = System.Guid.NewGuid
            Return row
        End Function

        ''' <summary>
        ''' Inserts the added rows of the whole dataset and then runs UpdateIsRootCommand in the
        ''' same ReadCommitted transaction, returning the pawn_id of the first added
        ''' CreditorClaimPawn row.
        ''' </summary>
        Public Shared Function Create(ByVal ds As CreditorRegistryDS) As Guid
            Dim dao As New CreditorClaimPawnDAO(DB.g_Connection)
            Try
                dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
                dao.oleDBDA.InsertCommand.Transaction = dao.trans
                dao.UpdateIsRootCommand.Transaction = dao.trans

                Dim row As CreditorRegistryDS.CreditorClaimPawnRow
                ' If there are no added rows, GetChanges yields Nothing and this line throws,
                ' which rolls back and becomes a BOException.
                row = ds.CreditorClaimPawn.GetChanges(DataRowState.Added).Rows(0)

                ' The adapter works on a copy from GetChanges, so rows in the caller's ds keep
                ' their Added state.
                dao.oleDBDA.Update(ds.GetChanges(DataRowState.Added))
                dao.UpdateIsRootCommand.ExecuteNonQuery()

                dao.trans.Commit()
                Return row.pawn_id
            Catch ex As Exception
                dao.trans.Rollback()
                Throw New BOException("Ошибка при создании залогового обязательства", ex)
            End Try
        End Function

        ''' <summary>
        ''' Either writes the edits in place or, when createArch is set and pawnRow is the root,
        ''' keeps the stored row as an archive entry and inserts a copy as the new root. Only the
        ''' archive path assigns the return value, the new root's pawn_id.
        ''' </summary>
        Public Shared Function Update(ByVal pawnRow As CreditorRegistryDS.CreditorClaimPawnRow, ByVal pawnRowOld As CreditorRegistryDS.CreditorClaimPawnRow, ByVal createArch As Boolean, ByVal ds As CreditorRegistryDS) As Guid
            Dim dao As New CreditorClaimPawnDAO(DB.g_Connection)
            Try
                dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
                dao.oleDBDA.UpdateCommand.Transaction = dao.trans

                'при апдейтах получаем всегда только измененные записи
                Dim dsChanged As CreditorRegistryDS = DirectCast(ds.GetChanges(DataRowState.Modified), CreditorRegistryDS)
                ' Every modified row must carry root_id. If nothing is modified, dsChanged is
                ' Nothing, the check throws, and the transaction is rolled back.
                If Not IsValidRootId(dsChanged) Then
                    Throw New Exception("root_id не может быть пустым")
                End If

                ' The plain update applies to non-root rows and to any row when no archive is
                ' requested.
                If pawnRow.pawn_id <> pawnRow.root_id OrElse Not createArch Then
                    dao.oleDBDA.Update(dsChanged)
                Else
                    ' The select, insert and root commands must join the transaction because
                    ' UpdateArch reads and writes rows that the insert has just touched.
                    dao.oleDBDA.SelectCommand.Transaction = dao.trans
                    dao.oleDBDA.InsertCommand.Transaction = dao.trans
                    dao.UpdateIsRootCommand.Transaction = dao.trans

                    ' The new row goes into the dataset that owns pawnRowOld, not into ds, so only
                    ' that dataset's added rows are inserted by the archive step.
                    Dim ds1 As CreditorRegistryDS = DirectCast(pawnRowOld.Table.DataSet, CreditorRegistryDS)
                    Dim row As CreditorRegistryDS.CreditorClaimPawnRow
                    row = CreditorClaimPawnBO.NewCreditorClaimPawnRow(ds1)

                    ' Only the data columns are copied; the chain columns are set in
                    ' UpdateRootAndArchRelation, and the note stays on the archived row.
                    CloneFieldValue(pawnRow, row)
                    ds1.CreditorClaimPawn.AddCreditorClaimPawnRow(row)

                    UpdateRootAndArchRelation(row, dao, ds1, pawnRow)

                    Update = row.pawn_id
                End If

                dao.trans.Commit()
            Catch ex As Exception
                dao.trans.Rollback()
                Throw New BOException("Ошибка при обновлении залогового обязательства", ex)
            End Try
        End Function

        ''' <summary>
        ''' Clears number_line for all pawns of a claim inside the caller's transaction; errors are
        ''' not wrapped.
        ''' </summary>
        Public Shared Sub UpdateNumberLineToNull(claim_id As Guid, tr As IDbTransaction)
            Dim dao As New CreditorClaimPawnDAO(DB.g_Connection) With {
                .trans = tr
            }
            dao.UpdateNumberLineToNullByClaimIdCommand.Transaction = tr
            dao.UpdateNumberLineToNullByClaimIdCommand.Parameters("@claim_id").Value = DBCommon.DBValue(claim_id)
            dao.UpdateNumberLineToNullByClaimIdCommand.ExecuteNonQuery()
        End Sub

        ''' <summary>
        ''' number_line is copied only when set, so a new row keeps its own default when the source
        ''' has none.
        ''' </summary>
        Private Shared Sub CloneFieldValue(ByVal rowFrom As CreditorRegistryDS.CreditorClaimPawnRow, ByVal rowTo As CreditorRegistryDS.CreditorClaimPawnRow)
            rowTo.claim_id = rowFrom.claim_id
            rowTo.date_in = rowFrom.date_in
            rowTo.contract = rowFrom.contract
            rowTo.pawn_sum = rowFrom.pawn_sum
            If Not rowFrom.Isnumber_lineNull Then
                rowTo.number_line = rowFrom.number_line
            End If
        End Sub


        ''' <summary>
        ''' An empty table counts as valid.
        ''' </summary>
        Private Shared Function IsValidRootId(ds As CreditorRegistryDS) As Boolean
            For Each row In ds.CreditorClaimPawn
                If row.Isroot_idNull Then Return False
            Next
            Return True
        End Function


        ''' <summary>
        ''' Makes the new row the head of the chain, with prev_id pointing to the old row and
        ''' next_id null, and stores it before UpdateArch so the archive rows are re-pointed at a
        ''' row already saved in this transaction.
        ''' </summary>
        Private Shared Sub UpdateRootAndArchRelation(ByVal rowRoot As CreditorRegistryDS.CreditorClaimPawnRow, ByVal dao As CreditorClaimPawnDAO, ByVal ds As CreditorRegistryDS, ByVal rowOld As CreditorRegistryDS.CreditorClaimPawnRow)
            ' rowRoot новая корневая запись
            rowRoot.Setroot_idNull()
            rowRoot.prev_id = rowOld.pawn_id
            rowRoot.Setnext_idNull()

            ' обновляем pawnNew получаем root_id
            dao.oleDBDA.Update(ds.GetChanges(DataRowState.Added))
            ' Runs the DAO's root command right after the insert, in the same transaction and in
            ' the same order as Create.
            dao.UpdateIsRootCommand.ExecuteNonQuery()
            UpdateArch(rowRoot.pawn_id, rowOld, dao)
        End Sub

        ''' <summary>
        ''' Walks backwards from the old row through prev_id, reloading each row by id and setting
        ''' its root_id to the new root. Only the first row visited, the one just replaced, also
        ''' gets next_id set to the new root and the note from rowOld. For example, with chain A
        ''' then B and a new root C, B gets root C, next C and the note, A gets root C, and the walk
        ''' stops because A has no prev_id.
        ''' </summary>
        Private Shared Sub UpdateArch(ByVal root_id As Guid, ByVal rowOld As CreditorRegistryDS.CreditorClaimPawnRow, ByVal dao As CreditorClaimPawnDAO)
            Dim pawn_id As Guid = rowOld.pawn_id
            Dim findOld As Boolean = True
            While pawn_id <> Nothing
                Dim ds As New CreditorRegistryDS
                ' Clears the @pawn_id bound in the previous pass so the default select has exactly
                ' one parameter.
                dao.oleDBDA.SelectCommand.Parameters.Clear()
                dao.oleDBDA.SelectCommand.AddWithValue("@pawn_id", DBCommon.DBValue(pawn_id))
                dao.oleDBDA.Fill(ds)
                ' Each pass fills a fresh dataset, so row 0 is the row just loaded; a missing id
                ' throws here and the caller rolls back.
                Dim rowPawn As CreditorRegistryDS.CreditorClaimPawnRow = ds.CreditorClaimPawn(0)
                rowPawn.root_id = root_id
                If findOld Then
                    rowPawn.next_id = root_id
                    If Not rowOld.IsnoteNull Then
                        rowPawn.note = rowOld.note
                    End If
                    findOld = False
                End If

                ' Only this row is written per pass, so each archive row is saved before the walk
                ' moves to its predecessor.
                dao.oleDBDA.Update(ds.GetChanges(DataRowState.Modified))

                If rowPawn.Isprev_idNull Then
                    pawn_id = Nothing
                Else
                    pawn_id = rowPawn.prev_id
                End If
            End While
        End Sub

        ''' <summary>
        ''' Deletes one pawn in its own transaction while keeping its chain consistent. A root with
        ''' history has its whole archive removed, while a non-root is unlinked from its neighbours
        ''' first.
        ''' </summary>
        Public Shared Sub Delete(ByVal pawn_id As Guid)
            Dim dao As New CreditorClaimPawnDAO(DB.g_Connection)
            Try
                dao.trans = dao.conn.BeginTransaction
                dao.DeleteCommand.Transaction = dao.trans
                dao.SelectCommand.Transaction = dao.trans
                dao.DeleteArchByRootId.Transaction = dao.trans

                Dim ds_cur As New CreditorRegistryDS
                Dim ds_prev As New CreditorRegistryDS

                CreditorClaimPawnBO.GetById(pawn_id, ds_cur, dao.trans)
                Dim row As CreditorRegistryDS.CreditorClaimPawnRow = ds_cur.CreditorClaimPawn(0)
                ' For the root, chain links are nulled by root_id, then the archive rows with that
                ' root_id are deleted, then the root row itself.
                If row.pawn_id = row.root_id Then ' корневая запись
                    If Not row.Isprev_idNull Then
                        dao.UpdatePrevNextToNullByRootId.Transaction = dao.trans
                        dao.UpdatePrevNextToNullByRootId.Parameters("root_id").Value = DBCommon.DBValue(row.root_id)
                        dao.UpdatePrevNextToNullByRootId.ExecuteNonQuery()
                        dao.DeleteArchByRootId.Parameters("root_id").Value = DBCommon.DBValue(row.root_id)
                        dao.DeleteArchByRootId.ExecuteNonQuery()
                    End If
                    DeleteExecute(dao, pawn_id)
                Else
                    ' A non-root row is spliced out. With A, B, C in order and B deleted, A's
                    ' next_id becomes C and C's prev_id becomes A. Because the next row is always
                    ' loaded, a non-root row is expected to have next_id set.
                    dao.UpdateCommand.Transaction = dao.trans
                    If Not row.Isprev_idNull Then
                        ds_prev = New CreditorRegistryDS
                        CreditorClaimPawnBO.GetById(row.prev_id, ds_prev, dao.trans)
                        ds_prev.CreditorClaimPawn(0).next_id = row.next_id
                        dao.oleDBDA.Update(ds_prev.GetChanges(DataRowState.Modified))
                    End If
                    ds_prev = New CreditorRegistryDS
                    CreditorClaimPawnBO.GetById(row.next_id, ds_prev, dao.trans)
                    ' If the deleted row was the oldest, its successor becomes the new oldest row
                    ' with a null prev_id.
                    If row.Isprev_idNull Then
                        ds_prev.CreditorClaimPawn(0).Setprev_idNull()
                    Else
                        ds_prev.CreditorClaimPawn(0).prev_id = row.prev_id
                    End If
                    dao.oleDBDA.Update(ds_prev.GetChanges(DataRowState.Modified))
                    DeleteExecute(dao, pawn_id)
                End If
                dao.trans.Commit()
            Catch ex As Exception
                dao.trans.Rollback()
                Throw New BOException("Ошибка при удалении залоговых обязательств", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Runs under whatever transaction the caller has already put on DeleteCommand, as Delete
        ''' does before calling.
        ''' </summary>
        Private Shared Sub DeleteExecute(ByVal dao As CreditorClaimPawnDAO, ByVal pawn_id As Guid)
            dao.DeleteCommand.Parameters("pawn_id").Value = DBCommon.DBValue(pawn_id)
            dao.DeleteCommand.ExecuteNonQuery()
        End Sub

        ''' <summary>
        ''' Nulls the chain columns for the claim's pawns before deleting them, both in the caller's
        ''' transaction.
        ''' </summary>
        Public Shared Sub DeleteByClaimID(ByVal claim_id As Guid, ByVal tr As IDbTransaction)
            Dim dao As New CreditorClaimPawnDAO(DB.g_Connection) With {
                .trans = tr
            }
            dao.UpdatePrevNextRootToNullByClaimId.Transaction = dao.trans
            dao.UpdatePrevNextRootToNullByClaimId.Parameters("@claim_id").Value = DBCommon.DBValue(claim_id)
            dao.UpdatePrevNextRootToNullByClaimId.ExecuteNonQuery()
            dao.DeleteByClaimId.Transaction = dao.trans
            dao.DeleteByClaimId.Parameters("@claim_id").Value = DBCommon.DBValue(claim_id)
            dao.DeleteByClaimId.ExecuteNonQuery()
        End Sub

        ''' <summary>
        ''' Reads the first column of each result row as a Guid; a procedure with no pawns gives an
        ''' empty list. The command is disposed after reading.
        ''' </summary>
        Public Shared Function GetAllIdsByManprocId(manprocId As Guid, Optional tr As IDbTransaction = Nothing) As List(Of Guid)
            Dim res As New List(Of Guid)

            Dim dao As New CreditorClaimPawnDAO(DB.g_Connection)
            Try
                Dim cmd = dao.GetAllIdsByManprocId(manprocId)
                If tr IsNot Nothing Then
                    cmd.Transaction = tr
                End If

                Using cmd
                    Using rd = cmd.ExecuteReader
                        While rd.Read
                            res.Add(rd.GetGuid(0))
                        End While
                    End Using
                End Using
                Return res
            Catch ex As Exception
                Throw New BOException("Произошла ошибка при получении списка всех идентификаторов залоговых обязательств по процедуре", ex)
            End Try
        End Function

        ''' <summary>
        ''' tr is required, because its connection builds the DAO here. The command is prepared once
        ''' and run once per id, and nothing runs when the list is empty.
        ''' </summary>
        Public Shared Sub UpdatePrevNextRootToNullByManprocId(manprocId As Guid, tr As IDbTransaction)
            Dim pawnIds As List(Of Guid) = GetAllIdsByManprocId(manprocId, tr)

            Dim cmd = New CreditorClaimPawnDAO(tr.Connection).UpdatePrevNextRootToNullByPawnId
            cmd.Transaction = tr
            cmd.Prepare()
            Using cmd
                For Each pawnId As Guid In pawnIds
                    ' Only the value changes between runs, which is what makes the single Prepare
                    ' worthwhile.
                    DirectCast(cmd.Parameters("@pawn_id"), IDbDataParameter).Value = pawnId
                    cmd.ExecuteNonQuery()
                Next
            End Using
        End Sub

        ''' <summary>
        ''' Returns Nothing at the oldest row. The lookup runs outside any transaction, and row 0
        ''' throws if the stored id is not found.
        ''' </summary>
        Public Shared Function GetPrev(ByVal pawn As CreditorRegistryDS.CreditorClaimPawnRow) As CreditorRegistryDS.CreditorClaimPawnRow
            If pawn.Isprev_idNull Then Return Nothing
            Dim ds As New CreditorRegistryDS
            GetById(pawn.prev_id, ds)
            Return ds.CreditorClaimPawn(0)
        End Function

        ''' <summary>
        ''' Returns Nothing at the head of the chain, with the same lookup rules as GetPrev.
        ''' </summary>
        Public Shared Function GetNext(ByVal pawn As CreditorRegistryDS.CreditorClaimPawnRow) As CreditorRegistryDS.CreditorClaimPawnRow
            If pawn.Isnext_idNull Then Return Nothing
            Dim ds As New CreditorRegistryDS
            GetById(pawn.next_id, ds)
            Return ds.CreditorClaimPawn(0)
        End Function

        ''' <summary>
        ''' Gives the lower date bound for a pawn version, time removed. With isArchivCreate it is
        ''' the pawn's own date_in; otherwise it is the previous version's date. Date.MinValue
        ''' stands for no bound.
        ''' </summary>
        Public Shared Function GetPrevDate(ByVal pawn As CreditorRegistryDS.CreditorClaimPawnRow, isArchivCreate As Boolean) As Date
            If isArchivCreate Then
                Return If(pawn.Isdate_inNull, Date.MinValue, pawn.date_in.Date)
            End If
            Dim prevPawn As CreditorRegistryDS.CreditorClaimPawnRow = GetPrev(pawn)
            If prevPawn Is Nothing OrElse prevPawn.Isdate_inNull Then Return Date.MinValue
            Return prevPawn.date_in.Date
        End Function

        ''' <summary>
        ''' Gives the upper bound from the next version, with Date.MaxValue when there is none;
        ''' unlike GetPrevDate, the time part is kept.
        ''' </summary>
        Public Shared Function GetNextDate(ByVal pawn As CreditorRegistryDS.CreditorClaimPawnRow) As Date
            Dim nextPawn As CreditorRegistryDS.CreditorClaimPawnRow = GetNext(pawn)
            If nextPawn Is Nothing OrElse nextPawn.Isdate_inNull Then Return Date.MaxValue
            Return nextPawn.date_in
        End Function

        ''' <summary>
        ''' Writes all pending CreditorClaimPawn changes, joining tr when one is given and otherwise
        ''' opening, committing and rolling back its own ReadCommitted transaction.
        ''' </summary>
        Public Shared Sub UpdateAll(ByVal ds As CreditorRegistryDS, Optional ByVal tr As IDbTransaction = Nothing)
            Dim dao As New CreditorClaimPawnDAO(DB.g_Connection)
            Try
                If tr Is Nothing Then
                    dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
                Else
                    dao.trans = tr
                End If
                dao.oleDBDA.InsertCommand.Transaction = dao.trans
                dao.oleDBDA.UpdateCommand.Transaction = dao.trans
                dao.oleDBDA.DeleteCommand.Transaction = dao.trans
                ' Inserts, updates and deletes run as separate passes in that order, each on a
                ' GetChanges copy, so the caller's rows keep their states. An empty change set is
                ' skipped.
                If ds.CreditorClaimPawn.GetChanges(DataRowState.Added) IsNot Nothing Then dao.oleDBDA.Update(ds.CreditorClaimPawn.GetChanges(DataRowState.Added))
                If ds.CreditorClaimPawn.GetChanges(DataRowState.Modified) IsNot Nothing Then dao.oleDBDA.Update(ds.CreditorClaimPawn.GetChanges(DataRowState.Modified))
                If ds.CreditorClaimPawn.GetChanges(DataRowState.Deleted) IsNot Nothing Then dao.oleDBDA.Update(ds.CreditorClaimPawn.GetChanges(DataRowState.Deleted))
                If tr Is Nothing Then dao.trans.Commit()
            Catch ex As Exception
                ' A caller-supplied transaction is never rolled back here; the caller decides
                ' after receiving the BOException.
                If tr Is Nothing Then dao.trans?.Rollback()
                Throw New BOException("Ошибка при обновлении залогового обязательства", ex)
            End Try
        End Sub
    End Class
End Namespace
