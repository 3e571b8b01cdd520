Imports GALRIRIX.AMA.Data
Namespace Global.GALRIRIX.AMA.Data.BO

    Public Class CreditorClaimHistoryBO

        ''' <summary>
        ''' Loads one history row by id using the DAO's default select command, which is never
        ''' swapped here. Fill appends to or merges into whatever the caller's dataset already
        ''' holds; it does not clear it. Delete, GetPrev and GetNext rely on this method, passing
        ''' the transaction so that rows changed earlier in the same transaction are visible.
        ''' </summary>
        Public Shared Sub GetById(ByVal HistoryID As Guid, ByVal ds As CreditorRegistryDS, Optional ByVal tr As IDbTransaction = Nothing)
            Dim dao As New DAO.CreditorClaimHistoryDAO(g_Connection)
            Try
                If Not tr Is Nothing Then
                    dao.oleDBDA.SelectCommand.Transaction = tr
                End If
                dao.oleDBDA.SelectCommand.AddWithValue("@history_id", DBCommon.DBValue(HistoryID))
                dao.oleDBDA.Fill(ds)
            Catch ex As Exception
                Throw New BOException("Ошибка при получении данных по погашению", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Loads the history rows of one claim up to the given day; only the date part of dt is
        ''' bound. GetPrevHistory and IsValidCreateHistory pass DateTime.MaxValue so that every row
        ''' of the claim is returned.
        ''' </summary>
        Public Shared Sub GetListByClaimID(ByVal ClaimID As Guid, ByVal dt As DateTime, ByVal ds As CreditorRegistryDS, Optional ByVal tr As IDbTransaction = Nothing)
            Dim dao As New DAO.CreditorClaimHistoryDAO(g_Connection)
            Try
                dao.oleDBDA.SelectCommand = dao.SelectByClaimIDCommand

                If Not tr Is Nothing Then
                    dao.oleDBDA.SelectCommand.Transaction = tr
                End If

                dao.oleDBDA.SelectCommand.AddWithValue("@claim_id", DBCommon.DBValue(ClaimID))
                dao.oleDBDA.SelectCommand.AddWithValue("@dt", DBCommon.DBValue(dt.Date))

                dao.oleDBDA.Fill(ds)
            Catch ex As Exception
                Throw New BOException("Ошибка при получении списка погашений по требованию", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Loads histories of joint (group) claims up to the given day for all groups. GetSumPaid
        ''' uses the result to add repayments recorded against other members of a claim's group.
        ''' </summary>
        Public Shared Sub GetListHistoryForGroupClaims(ByVal dt As DateTime, ByVal ds As CreditorRegistryDS, Optional ByVal tr As IDbTransaction = Nothing)
            Dim dao As New DAO.CreditorClaimHistoryDAO(g_Connection)
            Try
                dao.oleDBDA.SelectCommand = dao.SelectHistoryForGroupClaimsCommand

                If Not tr Is Nothing Then
                    dao.oleDBDA.SelectCommand.Transaction = tr
                End If

                dao.oleDBDA.SelectCommand.AddWithValue("@dt", DBCommon.DBValue(dt.Date))

                dao.oleDBDA.Fill(ds)
            Catch ex As Exception
                Throw New BOException("Ошибка при получении списка погашений по совместным требованиям", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Same as the previous method but limited to one claim group. IsValidCreateHistory uses it
        ''' to see whether any member of the group has already been repaid.
        ''' </summary>
        Public Shared Sub GetListHistoryForGroupClaimsByGroupId(ByVal claimGroupId As Guid, ByVal dt As DateTime, ByVal ds As CreditorRegistryDS, Optional ByVal tr As IDbTransaction = Nothing)
            Dim dao As New DAO.CreditorClaimHistoryDAO(g_Connection)
            Try
                dao.oleDBDA.SelectCommand = dao.SelectHistoryForGroupClaimsByGroupIdCommand

                If Not tr Is Nothing Then
                    dao.oleDBDA.SelectCommand.Transaction = tr
                End If

                dao.oleDBDA.SelectCommand.AddWithValue("@claim_group_id", DBCommon.DBValue(claimGroupId))
                dao.oleDBDA.SelectCommand.AddWithValue("@dt", DBCommon.DBValue(dt.Date))

                dao.oleDBDA.Fill(ds)
            Catch ex As Exception
                Throw New BOException("Ошибка при получении списка погашений по совместному требованию", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Reads through the select-with-building command and never takes a transaction, so it sees
        ''' only committed data unless the connection itself holds one.
        ''' </summary>
        Public Shared Sub GetListByManprocId(ByVal ds As CreditorRegistryDS, ByVal manproc_id As Guid)
            Dim dao As New DAO.CreditorClaimHistoryDAO(g_Connection)
            Try
                dao.oleDBDA.SelectCommand = dao.SelectListWithBuildingByManprocIdCommand
                dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manproc_id))

                dao.oleDBDA.Fill(ds)
            Catch ex As Exception
                Throw New BOException("Ошибка при получении списка погашений по процедуре", ex)
            End Try
        End Sub


        ''' <summary>
        ''' Возвращает список 1 элемент которого признается погашением следующего требования.
        ''' </summary>
        Public Shared Sub GetListByClaimDateIn(ByVal ClaimID As Guid, ByVal dt As DateTime, ByVal ds As CreditorRegistryDS, Optional ByVal tr As IDbTransaction = Nothing)
            Dim dao As New DAO.CreditorClaimHistoryDAO(g_Connection)
            Try
                dao.oleDBDA.SelectCommand = dao.SelectByClaimDateInCommand

                If Not tr Is Nothing Then
                    dao.oleDBDA.SelectCommand.Transaction = tr
                End If

                dao.oleDBDA.SelectCommand.AddWithValue("@claim_id", DBCommon.DBValue(ClaimID))
                dao.oleDBDA.SelectCommand.AddWithValue("@dt", DBCommon.DBValue(dt.Date))

                dao.oleDBDA.Fill(ds)
            Catch ex As Exception
                Throw New BOException("Ошибка при получении списка погашений по требованию", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Loads every history in the claim's queue and part rather than only the claim's own rows.
        ''' If CreditorClaimBO.GetParamsId cannot resolve the claim, the method returns quietly and
        ''' ds is left unchanged.
        ''' </summary>
        Public Shared Sub GetListByQueue(ByVal claim_ID As Guid, ByVal ds As CreditorRegistryDS, Optional ByVal tr As IDbTransaction = Nothing)
            Dim dao As New DAO.CreditorClaimHistoryDAO(g_Connection)
            Try
                Dim manProcId As Guid = Guid.Empty
                Dim queue As Long = -1
                Dim части As Long = -1
                Dim subsidiaryInMainQueue As Boolean

                ' GetParamsId fills manProcId, queue, части and subsidiaryInMainQueue through
                ' ByRef arguments, so they keep their initial -1 and Empty values only when it
                ' returns False.
                If Not CreditorClaimBO.GetParamsId(claim_ID, manProcId, queue, части, subsidiaryInMainQueue, tr, Nothing) Then
                    Return
                End If
                dao.oleDBDA.SelectCommand = dao.SelectByQueueCommand
                ' The claim_ref_id filter is appended to the command text, so the base query must
                ' end in a WHERE clause that can take another AND. Subsidiary claims counted in
                ' the main queue have a claim_ref_id; ordinary ones do not.
                If subsidiaryInMainQueue Then
                    dao.oleDBDA.SelectCommand.CommandText &= " AND NOT CC.claim_ref_id IS NULL"
                Else
                    dao.oleDBDA.SelectCommand.CommandText &= " AND CC.claim_ref_id IS NULL"
                End If

                If Not tr Is Nothing Then
                    dao.oleDBDA.SelectCommand.Transaction = tr
                End If

                ' The three parameters are bound after the text is changed, in the order the
                ' command expects.
                dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manProcId))
                dao.oleDBDA.SelectCommand.AddWithValue("@queue", DBCommon.DBValue(queue))
                dao.oleDBDA.SelectCommand.AddWithValue("@part", DBCommon.DBValue(части))
                dao.oleDBDA.Fill(ds)
            Catch ex As Exception
                Throw New BOException("Ошибка при получении списка погашений по требованию", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Whole register of one procedure. When tr is Nothing, a ReadCommitted transaction is
        ''' opened only so the fill runs inside one, and it is committed at once; a supplied
        ''' transaction is used as is and never committed or rolled back here.
        ''' </summary>
        Public Shared Sub GetList(ByVal ManProcID As Guid, ByVal ds As CreditorRegistryDS, Optional ByVal tr As IDbTransaction = Nothing)
            Dim dao As New DAO.CreditorClaimHistoryDAO(g_Connection)
            Dim trans As IDbTransaction
            If tr Is Nothing Then
                trans = g_Connection.BeginTransaction(IsolationLevel.ReadCommitted)
            Else
                trans = tr
            End If
            Try
                dao.trans = trans
                dao.oleDBDA.SelectCommand = dao.SelectListCommand
                dao.oleDBDA.SelectCommand.Transaction = trans
                dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(ManProcID))
                dao.oleDBDA.Fill(ds)
                If tr Is Nothing Then trans.Commit()
            Catch ex As Exception
                ' Only a transaction opened by this method is rolled back; a caller's transaction
                ' is left for the caller to end.
                If tr Is Nothing Then trans.Rollback()
                Throw New BOException("Ошибка при получении списка погашений по реестру", ex)
            End Try
        End Sub


        ''' <summary>
        ''' Same transaction handling as GetList, but it reads the register of current claims
        ''' through selectCurrentListCommand.
        ''' </summary>
        Public Shared Sub GetListCurrent(ByVal manProcId As Guid, ByVal ds As CreditorRegistryDS, Optional ByVal tr As IDbTransaction = Nothing)
            Dim dao As New DAO.CreditorClaimHistoryDAO(g_Connection)
            ' Initialised to Nothing because it is assigned inside the Try. If BeginTransaction
            ' fails, the rollback in the Catch runs on Nothing and raises a NullReferenceException
            ' that takes the place of the BOException.
            Dim trans As IDbTransaction = Nothing
            Try
                If tr Is Nothing Then
                    trans = g_Connection.BeginTransaction(IsolationLevel.ReadCommitted)
                Else
                    trans = tr
                End If

                dao.trans = trans
                dao.oleDBDA.SelectCommand = dao.selectCurrentListCommand
                dao.oleDBDA.SelectCommand.Transaction = trans
                dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manProcId))
                dao.oleDBDA.Fill(ds)

                If tr Is Nothing Then trans.Commit()
            Catch ex As Exception
                If tr Is Nothing Then trans.Rollback()
                Throw New BOException("Ошибка при получении списка погашений по реестру текущих требований", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Returns a new dataset rather than filling one passed in. It takes no transaction.
        ''' </summary>
        Public Shared Function GetRootClaimHistoriesByClaimId(claimId As Guid) As CreditorRegistryDS
            Dim dao As New DAO.CreditorClaimHistoryDAO(g_Connection)
            Try
                Dim ds As New CreditorRegistryDS()
                dao.oleDBDA.SelectCommand = dao.selectRootsByClaimId
                dao.oleDBDA.SelectCommand.AddWithValue("@claim_id", DBCommon.DBValue(claimId))
                dao.oleDBDA.Fill(ds)

                Return ds
            Catch ex As Exception
                Throw New BOException("Ошибка при получении погашений по идентификатору требования", ex)
            End Try
        End Function

        ''' <summary>
        ''' Streams only the first column of each row as a Guid into a list.
        ''' UpdatePrevNextRootToNullByManprocId calls it inside its transaction before clearing
        ''' links row by row. An empty procedure gives an empty list.
        ''' </summary>
        Public Shared Function GetAllIdsByManprocId(manprocId As Guid, Optional tr As IDbTransaction = Nothing) As List(Of Guid)
            Dim ids As New List(Of Guid)
            Dim dao As New DAO.CreditorClaimHistoryDAO(g_Connection)
            Try
                ' Both the command and the reader are disposed by Using blocks, even when reading
                ' fails part way.
                Using cmd As IDbCommand = dao.GetAllIdsByManprocIdCommand(manprocId)
                    If tr IsNot Nothing Then cmd.Transaction = tr
                    Using reader As IDataReader = cmd.ExecuteReader()
                        While reader.Read()
                            ids.Add(reader.GetGuid(0))
                        End While
                    End Using
                End Using

                Return ids
            Catch ex As Exception
                Throw New BOException("Произошла ошибка при получении идентификаторов всех погашений по процедуре", ex)
            End Try
        End Function

        ''' <summary>
        ''' Allows another connection to be used; when conn is Nothing, the shared g_Connection is
        ''' used instead.
        ''' </summary>
        Public Shared Function GetAllByManProcId(ByVal ManProcID As Guid, Optional conn As IDbConnection = Nothing) As CreditorRegistryDS
            If conn Is Nothing Then conn = g_Connection
            Dim dao As New DAO.CreditorClaimHistoryDAO(conn)
            Try
                Dim ds As New CreditorRegistryDS()
                dao.oleDBDA.SelectCommand = dao.SelectAllByManProcIdCommand
                dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(ManProcID))
                dao.oleDBDA.Fill(ds)

                Return ds
            Catch ex As Exception
                Throw New BOException("Ошибка при получении списка погашений по реестру в процедуре", ex)
            End Try
        End Function

        ''' <summary>
        ''' Convenience overload for one claim. It loads the claim, runs the dataset overload with
        ''' isUpdateDB False so group repayments are counted, and returns the computed _sum_paid of
        ''' the first claim row. If no claim row was loaded, indexing row 0 throws.
        ''' </summary>
        Public Shared Function GetSumPaid(ByVal ClaimID As Guid, ByVal ToDate As DateTime, ByVal root_id As Guid, Optional ByVal IncludeByDate As Boolean = False) As Decimal
            Dim ds_claim As New CreditorRegistryDS
            CreditorClaimBO.GetById(ClaimID, ds_claim, Nothing, Nothing)
            GetSumPaid(ds_claim, ToDate, root_id, IncludeByDate, False)
            Return ds_claim.CreditorClaim(0)._sum_paid
        End Function


        'Назначение: Процедура подсчета суммы погашения по каждому требованию
        Public Shared Sub GetSumPaid(ByVal ds_claims As CreditorRegistryDS, ByVal ToDate As DateTime, ByVal root_id As Guid, Optional ByVal IncludeByDate As Boolean = False, Optional ByVal isUpdateDB As Boolean = False)
            Dim dao As New DAO.CreditorClaimHistoryDAO(g_Connection)
            Try

                dao.oleDBDA.SelectCommand = dao.SelectAllCommand
                ' With IncludeByDate False, repayments strictly before ToDate count. With True,
                ' those on ToDate also count, but rows whose root_id equals root_id are left out,
                ' which lets the caller exclude one version chain, such as the one being edited.
                If Not IncludeByDate Then
                    dao.oleDBDA.SelectCommand.CommandText &= " WHERE date_paid<?"
                Else
                    dao.oleDBDA.SelectCommand.CommandText &= " WHERE date_paid<=? AND root_id<>?"
                End If
                ' Parameters bind by position to the ? placeholders appended above: first the
                ' date, then root_id.
                dao.oleDBDA.SelectCommand.AddWithValue("@date_paid", DBCommon.DBValue(ToDate))
                dao.oleDBDA.SelectCommand.AddWithValue("@root_id", DBCommon.DBValue(root_id))

                Dim ds As CreditorRegistryDS = New CreditorRegistryDS
                dao.oleDBDA.Fill(ds)

                Dim dsh = New CreditorRegistryDS
                ' When isUpdateDB is True, the group histories are not loaded, so dsh stays empty
                ' and the joint-claim addition below adds zero.
                If Not isUpdateDB Then GetListHistoryForGroupClaims(ToDate, dsh, Nothing)

                ' Only root rows (current versions) are summed, so archived versions of the same
                ' repayment are not counted twice.
                Dim rootHistories = RegistryFacade.GetRootHistories(ds.CreditorClaimHistory).ToList()

                For Each claim In ds_claims.CreditorClaim
                    ' Matches histories on claim.root_id rather than claim_id, so every claim
                    ' sharing a root gets the same total.
                    claim._sum_paid = rootHistories.Where(Function(h) h.claim_id = claim.root_id).
                        Sum(Function(row) row.sum_paid)

                    'Сумма погашения по основному совместному
                    If Not claim.Isclaim_group_idNull Then
                        ' Adds the current (next_id Null) histories of other claims in the same
                        ' group whose claim_id differs from this claim's root_id. For example, a
                        ' group of two claims where the partner claim was repaid 300 adds 300 to
                        ' this claim's own total.
                        claim._sum_paid += dsh.CreditorClaimHistory.Where(Function(h) h.Isnext_idNull AndAlso
                                    h._claim_group_id = claim.claim_group_id AndAlso
                                    h.claim_id <> claim.root_id).Sum(Function(h) h.sum_paid)
                    End If

                    ' Example: claim_sum 1000 and _sum_paid 250 give _sum_rest 750, _paid_percent
                    ' 25.00 and _rest_percent 75.00, each rounded to two decimals.
                    claim._sum_rest = claim.claim_sum - claim._sum_paid
                    ' A zero or negative claim_sum skips the percentages, which avoids a division
                    ' by zero and leaves those columns as they were.
                    If claim.claim_sum > 0 Then
                        claim._paid_percent = Math.Round(claim._sum_paid / claim.claim_sum * 100, 2)
                        claim._rest_percent = Math.Round(claim._sum_rest / claim.claim_sum * 100, 2)
                    End If
                Next

            Catch ex As Exception
                Throw New BOException("Ошибка при получении общей суммы погашения", ex)
            End Try
        End Sub


        ''' <summary>
        ''' Получения суммы погашений по требованию оп кредитору
        ''' </summary>
        Public Shared Function GetTotalPaidSumByCreditorID(ByVal ManProcID As Guid, ByVal CreditorId As Guid, ByVal QueueNo As Byte, ByVal ToDate As DateTime, ByVal ExcludePart As Byte, ByVal IncludePart As Byte) As Double
            Dim dao As New DAO.CreditorClaimHistoryDAO(g_Connection)
            Try
                Dim part As Byte = 0
                ' ExcludePart takes priority: for example, ExcludePart 2 with IncludePart 3 runs
                ' the exclude command with part 2. With both at zero, the unfiltered command still
                ' gets part 0 bound in the fifth position.
                If ExcludePart > 0 Then
                    dao.oleDBDA.SelectCommand = dao.SelectTotalSumPaidByCreditorExcludeCommand
                    part = ExcludePart
                Else
                    If IncludePart > 0 Then
                        dao.oleDBDA.SelectCommand = dao.SelectTotalSumPaidByCreditorIncludeCommand
                        part = IncludePart
                    Else
                        dao.oleDBDA.SelectCommand = dao.SelectTotalSumPaidByCreditorCommand
                    End If
                End If


                dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(ManProcID))
                dao.oleDBDA.SelectCommand.AddWithValue("@contact_id", DBCommon.DBValue(CreditorId))
                dao.oleDBDA.SelectCommand.AddWithValue("@queue", DBCommon.DBValue(QueueNo))
                dao.oleDBDA.SelectCommand.AddWithValue("@dt", DBCommon.DBValue(ToDate.Date))
                dao.oleDBDA.SelectCommand.AddWithValue("@part", DBCommon.DBValue(part))
                Dim res As Object = dao.oleDBDA.SelectCommand.ExecuteScalar()

                ' A SUM over no rows comes back as DBNull and is reported as 0. Otherwise the
                ' Object is converted implicitly to Double.
                If IsDBNull(res) Then
                    Return 0
                Else
                    Return res
                End If

            Catch ex As Exception
                Throw New BOException("Ошибка при получении суммы погашений", ex)
            End Try
        End Function

        Public Shared Function GetTotalPaidSumByCreditorIDByPart(ByVal ManProcID As Guid, ByVal CreditorId As Guid, ByVal QueueNo As Byte, ByVal ToDate As DateTime, ByVal Part As Byte) As Double
            Dim dao As New DAO.CreditorClaimHistoryDAO(g_Connection)
            Try
                ' Queues 3 and 10 with part 3 use a dedicated command; every other queue and part
                ' pair uses the general part command. For example, queue 10 with part 3 takes the
                ' first branch, while queue 4 with part 3 takes the second.
                If (QueueNo = 3 Or QueueNo = 10) AndAlso Part = 3 Then
                    dao.oleDBDA.SelectCommand = dao.SelectTotalSumPaidByCreditorPart3Command
                Else
                    dao.oleDBDA.SelectCommand = dao.SelectTotalSumPaidByCreditorPartCommand
                End If


                dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(ManProcID))
                dao.oleDBDA.SelectCommand.AddWithValue("@contact_id", DBCommon.DBValue(CreditorId))
                dao.oleDBDA.SelectCommand.AddWithValue("@queue", DBCommon.DBValue(QueueNo))
                dao.oleDBDA.SelectCommand.AddWithValue("@dt", DBCommon.DBValue(ToDate.Date))
                dao.oleDBDA.SelectCommand.AddWithValue("@part", DBCommon.DBValue(Part))
                Dim res As Object = dao.oleDBDA.SelectCommand.ExecuteScalar()

                If IsDBNull(res) Then
                    Return 0
                Else
                    Return res
                End If

            Catch ex As Exception
                Throw New BOException("Ошибка при получении суммы погашений", ex)
            End Try
        End Function

        ''' <summary>
        ''' Получение погашений по процедуре.
        ''' </summary>
        ''' <param name="manProcId">Идентификатор процедуры</param>
        Public Shared Function GetHistoryByManProcId(ByVal manProcId As Guid) As CreditorRegistryDS
            ' Binds the procedure id as a typed Guid parameter through AddParameterWithValue
            ' rather than through DBCommon.DBValue.
            Dim dao As New DAO.CreditorClaimHistoryDAO(g_Connection)
            Try
                Dim ds As New CreditorRegistryDS()
                dao.oleDBDA.SelectCommand = dao.SelectAllHistoriesByManProcId
                dao.oleDBDA.SelectCommand.AddParameterWithValue("@manproc_id", manProcId, DbType.Guid)
                dao.oleDBDA.Fill(ds)

                Return ds
            Catch ex As Exception
                Throw New BOException("Ошибка при получении погашений по процедуре", ex)
            End Try
        End Function


        ''' <summary>
        ''' Получение суммы погашений по совместному требованию в процентах
        ''' </summary>
        Public Shared Function GetPaidSumByRegistryForGroupPercent(ByVal ManProcID As Guid, ByVal RegistryId As Guid, ByVal QueueNo As Byte, ByVal ToDate As DateTime) As Double
            ' The registry id is bound twice, second and fourth, because positional parameters
            ' must be supplied once per placeholder in the order manproc, registry, queue,
            ' registry, date.
            Dim dao As New DAO.CreditorClaimHistoryDAO(g_Connection)
            Try
                dao.oleDBDA.SelectCommand = dao.SelectPercentSumPaidByGroupIdCommand

                dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(ManProcID))
                dao.oleDBDA.SelectCommand.AddWithValue("@registry_id", DBCommon.DBValue(RegistryId))
                dao.oleDBDA.SelectCommand.AddWithValue("@queue", DBCommon.DBValue(QueueNo))
                dao.oleDBDA.SelectCommand.AddWithValue("@registry_id1", DBCommon.DBValue(RegistryId))
                dao.oleDBDA.SelectCommand.AddWithValue("@dt", DBCommon.DBValue(ToDate.Date))
                Dim res As Object = dao.oleDBDA.SelectCommand.ExecuteScalar()

                If IsDBNull(res) Then
                    Return 0
                Else
                    Return res
                End If

            Catch ex As Exception
                Throw New BOException("Ошибка при получении суммы погашений процентных совместных требований", ex)
            End Try
        End Function


        ''' <summary>
        ''' Суммы погашений по очереди с учетом неисключенных частей
        ''' </summary>
        Public Shared Function GetTotalSumPaidByDateAndPartIncluded(ByVal ManProcID As Guid, ByVal QueueNo As Byte, ByVal ToDate As DateTime) As Double
            ' The day of ToDate is bound three times because positional parameters must be
            ' supplied once per placeholder, after the procedure and queue.
            Dim dao As New DAO.CreditorClaimHistoryDAO(g_Connection)
            Try
                dao.oleDBDA.SelectCommand = dao.SelectTotalSumPaidByDateIncludedNoExcludeCommand
                dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(ManProcID))
                dao.oleDBDA.SelectCommand.AddWithValue("@queue", DBCommon.DBValue(QueueNo))
                dao.oleDBDA.SelectCommand.AddWithValue("@dt", DBCommon.DBValue(ToDate.Date))
                dao.oleDBDA.SelectCommand.AddWithValue("@dt", DBCommon.DBValue(ToDate.Date))
                dao.oleDBDA.SelectCommand.AddWithValue("@dt", DBCommon.DBValue(ToDate.Date))
                Dim res As Object = dao.oleDBDA.SelectCommand.ExecuteScalar()

                If IsDBNull(res) Then
                    Return 0
                Else
                    Return res
                End If
            Catch ex As Exception
                Throw New BOException("Ошибка при получении суммы погашений", ex)
            End Try
        End Function

        ''' <summary>
        ''' Суммы погашений которые были включены в РТК после закрытия реестра
        ''' </summary>
        Public Shared Function GetSumPaidIncludedOutRegistry(ByVal ManProcID As Guid, ByVal ToDate As DateTime) As Double
            ' Same positional pattern: the procedure id followed by the day of ToDate three times.
            ' A DBNull sum gives 0.
            Dim dao As New DAO.CreditorClaimHistoryDAO(g_Connection)
            Try
                dao.oleDBDA.SelectCommand = dao.SelectSumPaidIncludedOutRegistryCommand
                dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(ManProcID))
                dao.oleDBDA.SelectCommand.AddWithValue("@dt", DBCommon.DBValue(ToDate.Date))
                dao.oleDBDA.SelectCommand.AddWithValue("@dt", DBCommon.DBValue(ToDate.Date))
                dao.oleDBDA.SelectCommand.AddWithValue("@dt", DBCommon.DBValue(ToDate.Date))

                Dim res As Object = dao.oleDBDA.SelectCommand.ExecuteScalar()

                If IsDBNull(res) Then
                    Return 0
                Else
                    Return res
                End If
            Catch ex As Exception
                Throw New BOException("Ошибка при получении суммы погашений требований за реестром", ex)
            End Try
        End Function

        ''' <summary>
        ''' Суммы погашений которые были включены в РТК после закрытия реестра очереди (во всех очередях)
        ''' </summary>
        Public Shared Function GetSumPaidIncludedPriorLiquidationQuota(ByVal ManProcID As Guid, ByVal ToDate As DateTime) As Double
            ' Identical binding to GetSumPaidIncludedOutRegistry; only the prepared command
            ' differs.
            Dim dao As New DAO.CreditorClaimHistoryDAO(g_Connection)
            Try
                dao.oleDBDA.SelectCommand = dao.SelectSumPaidIncludedPriorLiquidationQuotaCommand
                dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(ManProcID))
                dao.oleDBDA.SelectCommand.AddWithValue("@dt", DBCommon.DBValue(ToDate.Date))
                dao.oleDBDA.SelectCommand.AddWithValue("@dt", DBCommon.DBValue(ToDate.Date))
                dao.oleDBDA.SelectCommand.AddWithValue("@dt", DBCommon.DBValue(ToDate.Date))

                Dim res As Object = dao.oleDBDA.SelectCommand.ExecuteScalar()

                If IsDBNull(res) Then
                    Return 0
                Else
                    Return res
                End If
            Catch ex As Exception
                Throw New BOException("Ошибка при получении суммы погашений требований за реестром", ex)
            End Try
        End Function


        ''' <summary>
        ''' Works purely in memory on the row's own table. It takes the rows of the same claim,
        ''' orders them with HistComparer, and returns the one just after the given row, or Nothing
        ''' when the row is last or absent.
        ''' </summary>
        Public Shared Function GetNextByClaim(ByVal row As CreditorRegistryDS.CreditorClaimHistoryRow) As CreditorRegistryDS.CreditorClaimHistoryRow
            '1. Получаем список записей истории таким образом, чтобы предыдущие имели меньший индекс в списке чем последующие
            Dim res As New List(Of CreditorRegistryDS.CreditorClaimHistoryRow)(row.Table.Rows.Cast(Of CreditorRegistryDS.CreditorClaimHistoryRow)().Where(
                            Function(r) r.claim_id = row.claim_id
                            )
            )

            ' The sort order is whatever HistComparer defines; "next" means next in that order,
            ' not next by next_id.
            res.Sort(New HistComparer)

            '2. Получаем индекс текущей записи
            Dim i As Integer = res.IndexOf(row)

            '3. Если текущая запись найдена и не последняя в списке, то у нее есть последующая запись
            If (i <> -1) AndAlso (i + 1 < res.Count) Then
                Return res(i + 1)
            End If


            Return Nothing
        End Function


        ''' <summary>
        ''' Next free register line in the claim's queue and part: the highest stored line plus one,
        ''' or 1 when there is none. It returns -1 when the claim cannot be resolved.
        ''' </summary>
        Private Shared Function GetNextNumberLine(ByVal claim_ID As Guid, Optional ByVal tr As IDbTransaction = Nothing) As Long
            Dim dao As New DAO.CreditorClaimHistoryDAO(g_Connection)
            Try
                Dim manProcId As Guid = Guid.Empty
                Dim queue As Long = -1
                Dim part As Long = -1
                Dim subsidiaryInMainQueue As Boolean
                If Not CreditorClaimBO.GetParamsId(claim_ID, manProcId, queue, part, subsidiaryInMainQueue, tr, Nothing) Then
                    Return -1
                End If
                ' Subsidiary claims counted in the main queue are numbered by their own command.
                If subsidiaryInMainQueue Then
                    dao.oleDBDA.SelectCommand = dao.SelectNextNumberLine33Command
                Else
                    dao.oleDBDA.SelectCommand = dao.SelectNextNumberLineCommand
                End If

                If Not tr Is Nothing Then
                    dao.oleDBDA.SelectCommand.Transaction = tr
                End If
                dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manProcId))
                dao.oleDBDA.SelectCommand.AddWithValue("@queue", DBCommon.DBValue(queue))
                dao.oleDBDA.SelectCommand.AddWithValue("@part", DBCommon.DBValue(part))
                Dim res As Object = dao.oleDBDA.SelectCommand.ExecuteScalar()
                ' An empty result gives 1; any value that cannot be converted to Long also falls
                ' back to 1 instead of failing.
                Try
                    If IsDBNull(res) Then
                        Return 1
                    Else
                        Return CLng(res) + 1
                    End If
                Catch ex As Exception
                    Return 1
                End Try

            Catch ex As Exception
                Throw New BOException("Ошибка при получении следующего номера записи", ex)
            End Try
        End Function

        ''' <summary>
        ''' Chooses the line number a new repayment of claim_ID dated date_in should take, reusing a
        ''' line when the previous entry is an exclusion of the same claim or one not yet in force.
        ''' It returns -1 when the claim cannot be resolved.
        ''' </summary>
        Public Shared Function GetNextNumberLineAndExclude(ByVal date_in As Date,
                                                           ByVal claim_ID As Guid,
                                                           Optional ByVal tr As IDbTransaction = Nothing) As Long
            Dim manProcId As Guid = Guid.Empty
            Dim queue As Long = -1
            Dim part As Long = -1
            Dim claimRootId As Guid = Guid.Empty
            Dim subsidiaryInMainQueue As Boolean
            If Not CreditorClaimBO.GetParamsId(claim_ID, manProcId, queue, part, subsidiaryInMainQueue, tr, claimRootId) Then
                Return -1
            End If

            ' Current-queue claims are numbered simply as the maximum plus one by
            ' GetNextNumberLine.
            If CreditorClaimBO.IsQueueCurrent(queue) Then
                Return GetNextNumberLine(claim_ID, tr)
            Else
                If CreditorClaimBO.IsQueueBuildings(queue) Then
                    Dim manProc = ManagerProcedureBO.GetByManProcId(manProcId, tr).ManagerProcedure(0).manproc_id
                    ' Builds the whole buildings register up to DateTime.MaxValue within tr, then
                    ' picks the building whose BuildingID equals the claim's root id; First throws
                    ' if none matches, and the failure reaches the caller unwrapped because this
                    ' method has no Try.
                    Dim registryData = (New RegistryBuildingsFacade(manProc, DateTime.MaxValue, Nothing, tr))

                    Dim buildingRegistryData = registryData.BuildingsRegistryData.First(Function(b) b.BuildingID = claimRootId)
                    Dim lastClaimHistoryBuildingRow = buildingRegistryData.GetHistoryRows().LastOrDefault()


                    If lastClaimHistoryBuildingRow Is Nothing Then
                        Return 1
                    End If

                    If lastClaimHistoryBuildingRow.IsExclude _
                        And (lastClaimHistoryBuildingRow.ClaimId = claim_ID OrElse date_in <= lastClaimHistoryBuildingRow.ExcludeDate) Then
                        Return lastClaimHistoryBuildingRow.LineNumber
                    Else
                        Return lastClaimHistoryBuildingRow.LineNumber + 1
                    End If
                End If

                ' Subsidiary claims counted in the main queue are always looked up in part 3.
                If subsidiaryInMainQueue Then
                    part = 3
                End If

                Dim registryHistories =
                    RegistryFacade.GetCreditorClaimHistoryListByQueue(
                        New RegistryTotalsArgs(manProcId, tr),
                        CType(queue, Byte),
                        CreditorClaimBO.ConvertClaimPart(queue, part),
                        subsidiaryInMainQueue,
                        DateTime.MaxValue,
                        False,
                        tr)

                ' Scans from the highest line downwards and stops at the first row that decides
                ' the answer.
                registryHistories =
                    registryHistories.OrderByDescending(Function(h) h.number_line).ToList()

                For Each history As CreditorRegistryDS.CreditorClaimHistoryRow In registryHistories
                    If history.hist_id <> Guid.Empty Then
                        'запись о погашении. Значит следующий номер строки на единицу больше
                        Return history.number_line + 1

                    ElseIf history.claim_id = claim_ID Then
                        'запись о погашении текущего требования. Значит значение следующего номера строки
                        'равно номеру строки данной записи о погашении
                        Return history.number_line

                    ElseIf Not history.Is_exclude_dateNull AndAlso history._exclude_date.Date < date_in.Date Then
                        'требование исключено до указанной даты. Значит следующий номер строки на единицу больше
                        Return history.number_line + 1
                    End If
                Next

                Return 1
            End If
        End Function

        ''' <summary>
        ''' Returns the latest current-version history of the claim dated on or before date_in, or
        ''' Nothing. Create uses it to find the entry whose link_to_next should point at the new
        ''' one.
        ''' </summary>
        Public Shared Function GetPrevHistory(claim_id As Guid, date_in As Date, Optional tr As IDbTransaction = Nothing) As CreditorRegistryDS.CreditorClaimHistoryRow
            Dim ds As New CreditorRegistryDS()
            GetListByClaimID(claim_id, DateTime.MaxValue, ds, tr)

            ' The date is formatted with an English culture so that the #...# literal in the
            ' DataTable filter parses independently of the user's locale. hist_id=root_id keeps
            ' only current versions, and SortHists orders them so that the last element is the
            ' latest.
            Dim hists = CreditorClaimBO.SortHists(ds.CreditorClaimHistory.Select(String.Format("date_in<=#{0}# AND hist_id=root_id", date_in.ToString(Globalization.CultureInfo.CreateSpecificCulture("en-EN")))))
            If hists.Count = 0 Then Return Nothing
            Return hists(hists.Count - 1)
        End Function

        ''' <summary>
        ''' Возвращает true, если в данной очереди по требованию есть погашения с датой больше чем указанная.
        ''' </summary>
        Public Shared Function HasHistoryAfterDateByQueue(ByVal manprocId As Guid, ByVal queue As Byte, ByVal part As Byte, ByVal datePaid As DateTime) As Boolean
            ' Returns True when at least one repayment in the queue and part is dated after the
            ' given day; a DBNull count is treated as none.
            Dim dao As New DAO.CreditorClaimHistoryDAO(g_Connection)
            Try
                dao.oleDBDA.SelectCommand = dao.SelectCountHistoryAfterDateByQueueComand
                dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manprocId))
                dao.oleDBDA.SelectCommand.AddWithValue("@queue", DBCommon.DBValue(queue))
                dao.oleDBDA.SelectCommand.AddWithValue("@part", DBCommon.DBValue(part))
                dao.oleDBDA.SelectCommand.AddWithValue("@date_paid", DBCommon.DBValue(datePaid.Date))

                Dim res As Object = dao.oleDBDA.SelectCommand.ExecuteScalar()

                If IsDBNull(res) Then
                    Return False
                Else
                    Return CInt(res) > 0
                End If
            Catch ex As Exception
                Throw New BOException("Ошибка при получении количества погашений требований позже указанной даты", ex)
            End Try
        End Function

        ''' <summary>
        ''' Возвращает true, если у требования есть изменения после указаной даты.
        ''' </summary>
        Public Shared Function HasChangedAfter(ByVal ClaimID As Guid, ByVal FromDate As DateTime) As Boolean
            ' Counts the claim's history changes after the day of FromDate; any positive count
            ' gives True.
            Dim dao As New DAO.CreditorClaimHistoryDAO(g_Connection)
            Try
                dao.oleDBDA.SelectCommand = dao.SelectHasChangedAfterCommand
                dao.oleDBDA.SelectCommand.AddWithValue("@claim_id", DBCommon.DBValue(ClaimID))
                dao.oleDBDA.SelectCommand.AddWithValue("@dt", DBCommon.DBValue(FromDate.Date))

                Dim res As Object = dao.oleDBDA.SelectCommand.ExecuteScalar()

                If IsDBNull(res) Then
                    Return False
                Else
                    Return CInt(res) > 0
                End If
            Catch ex As Exception
                Throw New BOException("Ошибка при получении суммы погашений", ex)
            End Try
        End Function


#Region " Запись "

        ''' <summary>
        ''' Creates a typed row with a fresh hist_id but does not add it to the table; the caller
        ''' must add it, as Update does before saving.
        ''' </summary>
        Public Shared Function NewCreditorClaimHistoryRow(ByVal ds As CreditorRegistryDS) As CreditorRegistryDS.CreditorClaimHistoryRow
            Dim row As CreditorRegistryDS.CreditorClaimHistoryRow
            row = ds.CreditorClaimHistory.NewCreditorClaimHistoryRow
            row.hist_id = Guid.NewGuid
            Return row
        End Function

        ''' <summary>
        ''' Inserts the first history row of ds, marks it as its own root and, when the previous
        ''' current entry has no link text yet, writes "№&lt;line&gt; от &lt;date&gt;" into it. It
        ''' returns the new hist_id, and all steps share one transaction.
        ''' </summary>
        Public Shared Function Create(ByVal ds As CreditorRegistryDS, Optional ByVal tr As IDbTransaction = Nothing) As Guid
            Dim dao As New DAO.CreditorClaimHistoryDAO(g_Connection)
            Try
                If tr Is Nothing Then
                    dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
                Else
                    dao.trans = tr
                End If
                dao.oleDBDA.InsertCommand.Transaction = dao.trans
                dao.oleDBDA.UpdateCommand.Transaction = dao.trans
                ' All three commands must join the same transaction, or their changes would not
                ' commit or roll back together.
                dao.UpdateIsRootCommand.Transaction = dao.trans

                Dim history = ds.CreditorClaimHistory(0)

                ' For building-transfer claims only one repayment may exist, counting repayments
                ' of the claim's group as well; IsValidCreateHistory returns True for any other
                ' queue.
                If Not IsValidCreateHistory(history.claim_id, dao.trans) Then
                    Throw New Exception("Нельзя создавать больше одного погашения по требованию о передаче жилого помещения")
                End If

                Dim rowPrev As CreditorRegistryDS.CreditorClaimHistoryRow

                ' Looked up before the insert, so the new row cannot be found as its own
                ' predecessor.
                rowPrev = GetPrevHistory(history.claim_id, history.date_in, dao.trans)

                Dim historyNumberLine As String = String.Empty
                If Not history.Isnumber_lineNull() Then historyNumberLine = history.number_line.ToString()
                ' For example, number_line 7 gives "№7 от " followed by the short date of date_in;
                ' a Null number_line leaves the number empty. The new row itself starts with no
                ' link, because nothing follows it yet.
                Dim historyLinkToNext = String.Format("№{0} от {1}", historyNumberLine, history.date_in.ToShortDateString())
                history.Setlink_to_nextNull()

                'Вставляем запись о погашении
                dao.oleDBDA.Update(ds.GetChanges(DataRowState.Added))

                'Делаем запись root ссылающуюся на себя
                dao.UpdateIsRootCommand.ExecuteNonQuery()

                'Обновляем сведения предыдущей записи о погашении
                If Not rowPrev Is Nothing Then
                    ' An existing link is never overwritten; only a Null or blank link_to_next is
                    ' filled.
                    If rowPrev.Islink_to_nextNull OrElse (rowPrev.link_to_next.ToString().Trim().Length = 0) Then
                        rowPrev.link_to_next = historyLinkToNext
                        GetPrevHistory(history.claim_id, history.date_in, dao.trans)
                        ' Saves only the modified rows of the dataset that holds rowPrev, which is
                        ' the one GetPrevHistory built.
                        dao.oleDBDA.Update(rowPrev.Table.DataSet.GetChanges(DataRowState.Modified))
                    End If
                End If
                ' The adapter received a GetChanges copy, so the rows in ds are still in the Added
                ' state and can be read here to get the new id.
                Dim id = CType(ds.CreditorClaimHistory.GetChanges(DataRowState.Added).Rows(0), CreditorRegistryDS.CreditorClaimHistoryRow).hist_id

                If tr Is Nothing Then dao.trans.Commit()
                Return id
            Catch ex As Exception
                ' The null-conditional call avoids a second exception when BeginTransaction itself
                ' failed and no transaction exists.
                If tr Is Nothing Then dao.trans?.Rollback()
                Throw New BOException("Ошибка при создании записи о погашении", ex)
            End Try
        End Function

        ''' <summary>
        ''' Saves only the modified history rows of ds, then passes the same rows to LuceneObserver
        ''' under "creditorclaimhistory". The index update happens before the commit.
        ''' </summary>
        Public Shared Sub Update(ByVal ds As CreditorRegistryDS, Optional ByVal tr As IDbTransaction = Nothing)
            Dim dao As DAO.CreditorClaimHistoryDAO = Nothing
            Try
                dao = New DAO.CreditorClaimHistoryDAO(g_Connection)
                If tr Is Nothing Then
                    dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
                Else
                    dao.trans = tr
                End If
                dao.oleDBDA.UpdateCommand.Transaction = dao.trans

                dao.oleDBDA.Update(ds.GetChanges(DataRowState.Modified))

                LuceneObserver.Instance.Update(ds.CreditorClaimHistory.GetChanges(DataRowState.Modified), "creditorclaimhistory")

                If tr Is Nothing Then dao.trans.Commit()
            Catch ex As Exception

                If tr Is Nothing Then dao.trans?.Rollback()
                Throw New BOException("Ошибка при обновлении погашений", ex)
            End Try
        End Sub


        'Назначение: Процедура обновления записи о погашении
        Public Shared Function Update(ByVal historyRow As CreditorRegistryDS.CreditorClaimHistoryRow, ByVal historyRowOld As CreditorRegistryDS.CreditorClaimHistoryRow, ByVal createArch As Boolean, ds As CreditorRegistryDS) As Guid
            Dim dao As New DAO.CreditorClaimHistoryDAO(g_Connection)
            Try
                dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
                dao.oleDBDA.UpdateCommand.Transaction = dao.trans
                ' If ds holds no modified rows, GetChanges returns Nothing and the check below
                ' throws; the transaction is then rolled back and a BOException is raised.
                Dim dsRegistry As CreditorRegistryDS = ds.GetChanges(DataRowState.Modified)

                ' Проверка на root_id не на пустоту
                If Not IsValidRootId(dsRegistry) Then Throw New Exception("root_id не может быть пустым")


                ' Archive rows, and roots edited without archiving, are updated in place; a root
                ' also loses percent and sum_rest, which are only kept on archived versions.
                If (historyRow.hist_id <> historyRow.root_id) OrElse (Not createArch) Then
                    'В случае redact, update
                    If historyRow.hist_id = historyRow.root_id Then SetNullFieldForRoot(historyRow)
                    dao.oleDBDA.Update(dsRegistry)
                Else
                    dao.oleDBDA.SelectCommand.Transaction = dao.trans
                    dao.oleDBDA.InsertCommand.Transaction = dao.trans
                    dao.UpdateIsRootCommand.Transaction = dao.trans

                    ' В случае архив, insert
                    Dim dsHist As CreditorRegistryDS = historyRowOld.Table.DataSet

                    ' The new root is created in the old row's dataset so that a single adapter
                    ' Update call sees both the added and the modified rows.
                    Dim hist = NewCreditorClaimHistoryRow(dsHist)
                    CloneFieldValue(historyRow, hist)

                    ' The outcome link is removed from the old version; CloneFieldValue has
                    ' already copied it to the new version when it was not empty.
                    historyRowOld.Setoutcome_idNull()

                    dsHist.CreditorClaimHistory.AddCreditorClaimHistoryRow(hist)

                    SetNullFieldForRoot(hist)
                    UpdateRootAndArchRelation(hist, dao, dsHist, historyRow)
                    Update = hist.hist_id
                End If

                dao.trans.Commit()
            Catch ex As Exception
                dao.trans.Rollback()
                Throw New BOException("Ошибка при обновлении записи о погашении", ex)
            End Try
        End Function

        ''' <summary>
        ''' Makes rowRoot the new head of the chain: no root or next yet, and prev_id set to the
        ''' version it replaces. It then inserts it, saves the other pending changes, runs
        ''' UpdateIsRootCommand so that the new row becomes its own root, and repoints the older
        ''' versions.
        ''' </summary>
        Private Shared Sub UpdateRootAndArchRelation(ByVal rowRoot As CreditorRegistryDS.CreditorClaimHistoryRow, ByVal dao As DAO.CreditorClaimHistoryDAO, ByVal ds As CreditorRegistryDS, ByVal rowOld As CreditorRegistryDS.CreditorClaimHistoryRow)


            rowRoot.Setroot_idNull()
            rowRoot.prev_id = rowOld.hist_id
            rowRoot.Setnext_idNull()
            dao.oleDBDA.Update(ds.GetChanges(DataRowState.Added))

            ' GetChanges returns Nothing when nothing was modified, so this update is guarded.
            If ds.GetChanges(DataRowState.Modified) IsNot Nothing Then
                dao.oleDBDA.Update(ds.GetChanges(DataRowState.Modified))
            End If
            dao.UpdateIsRootCommand.ExecuteNonQuery()
            UpdateArch(rowRoot.hist_id, rowOld, dao)
        End Sub

        ''' <summary>
        ''' Walks the chain backwards through prev_id from rowOld, setting each version's root_id to
        ''' the new root. Only the first one visited, rowOld itself, gets next_id set to the new
        ''' root and takes over note, percent and sum_rest. For example, chain A←B with new root C
        ''' gives B.next=C, and A and B both get root C.
        ''' </summary>
        Private Shared Sub UpdateArch(ByVal root_id As Guid, ByVal rowOld As CreditorRegistryDS.CreditorClaimHistoryRow, ByVal dao As DAO.CreditorClaimHistoryDAO)
            Dim hist_id As Guid = rowOld.hist_id
            Dim first As Boolean = True
            While hist_id <> Guid.Empty
                Dim ds As New CreditorRegistryDS
                ' The default select command is reused on every pass, so the parameter list is
                ' cleared before @hist_id is bound again.
                dao.oleDBDA.SelectCommand.Parameters.Clear()
                dao.oleDBDA.SelectCommand.AddWithValue("@hist_id", DBCommon.DBValue(hist_id))
                dao.oleDBDA.Fill(ds)

                Dim row As CreditorRegistryDS.CreditorClaimHistoryRow
                row = ds.CreditorClaimHistory(0)
                row.root_id = root_id

                If first Then
                    row.next_id = root_id
                    If Not rowOld.IsnoteNull Then row.note = rowOld.note
                    row.percent = rowOld.percent
                    row.sum_rest = rowOld.sum_rest

                    first = False
                End If
                dao.oleDBDA.Update(ds.GetChanges(DataRowState.Modified))
                ' A Null prev_id marks the oldest version and ends the loop.
                If row.Isprev_idNull Then hist_id = Guid.Empty Else hist_id = row.prev_id
            End While
        End Sub

        ''' <summary>
        ''' Has no transaction of its own and no Try, so tr must be supplied and any database error
        ''' reaches the caller unwrapped.
        ''' </summary>
        Public Shared Sub UpdateNumberLineToNull(claim_id As Guid, tr As IDbTransaction)
            Dim dao As New DAO.CreditorClaimHistoryDAO(g_Connection)
            dao.trans = tr
            dao.UpdateNumberLineToNullByClaimIdCommand.Transaction = tr
            dao.UpdateNumberLineToNullByClaimIdCommand.Parameters("@claim_id").Value = DBCommon.DBValue(claim_id)
            dao.UpdateNumberLineToNullByClaimIdCommand.ExecuteNonQuery()
        End Sub

        ''' <summary>
        ''' Удаление связей в таблице погашений prev_id, next_id, root_id по идентификатору процедуры
        ''' </summary>
        ''' <param name="manprocId">Идентификатор процедуры</param>
        ''' <param name="tr">Транзакция, не может быть Null</param>
        Public Shared Sub UpdatePrevNextRootToNullByManprocId(manprocId As Guid, tr As IDbTransaction)
            ' The ids are read inside tr before the Try, so a failure there propagates as the
            ' BOException raised by GetAllIdsByManprocId.
            Dim histIds As List(Of Guid) = GetAllIdsByManprocId(manprocId, tr)
            Try
                Dim cmd As IDbCommand = (New DAO.CreditorClaimHistoryDAO(g_Connection)).UpdatePrevNextRootToNullByHistId
                cmd.Transaction = tr
                ' The command is prepared once and then executed once per id, with only @hist_id
                ' changed each time.
                cmd.Prepare()

                Using cmd
                    For Each histId In histIds
                        cmd.Parameters("@hist_id").Value = histId
                        Try
                            cmd.ExecuteNonQuery()
                        Catch ex As Exception
                            Throw
                        End Try
                    Next
                End Using
            Catch ex As Exception
                Throw New BOException("Произошла ошибка при удалении идентификаторов prev_id, next_id и root_id в таблице погашений.", ex)
            End Try
        End Sub


        ''' <summary>
        ''' Получение погашения по идентификатору расхода.
        ''' </summary>
        ''' <param name="outcomeId">Идентификатор расхода на погашение.</param>
        Public Shared Sub GetByOutcomeId(ByVal outcomeId As Guid, ByVal ds As CreditorRegistryDS)
            ' Finds the repayment linked to an expense record. A merged transfer, that is more
            ' than one account transaction with a merge_id on the first, is looked up by its first
            ' two transaction ids; anything else is looked up by the outcome id.
            Try
                Dim dao As New DAO.CreditorClaimHistoryDAO(g_Connection)

                Dim accountData As AccountDS = AccountTransactionBO.GetById(outcomeId, Nothing)

                If (accountData.AccountTransaction.Count > 1) AndAlso
                    (Not accountData.AccountTransaction(0).Ismerge_idNull) Then
                    dao.oleDBDA.SelectCommand = dao.selectByTransferAccountTransactions
                    dao.oleDBDA.SelectCommand.AddWithValue("@transaction_id1", DBCommon.DBValue(accountData.AccountTransaction(0).transaction_id))
                    dao.oleDBDA.SelectCommand.AddWithValue("@transaction_id2", DBCommon.DBValue(accountData.AccountTransaction(1).transaction_id))
                Else
                    dao.oleDBDA.SelectCommand = dao.selectByOutcomeId
                    dao.oleDBDA.SelectCommand.AddWithValue("@outcome_id", DBCommon.DBValue(outcomeId))
                End If

                dao.oleDBDA.Fill(ds)
            Catch ex As Exception
                Throw New BOException("Произошла ошибка при получении погашения, связанного с записью движения средств", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Удаление идентификаторов расходов на погашения
        ''' </summary>
        ''' <param name="outcomeId">Идентификатор расхода.</param>
        Public Shared Sub ClearOutcomeId(ByVal outcomeId As Guid, Optional ByVal tr As IDbTransaction = Nothing)
            ' Removes the link between repayments and the given outcome without deleting the
            ' repayments themselves.
            Dim dao As New DAO.CreditorClaimHistoryDAO(g_Connection)
            Try
                If tr Is Nothing Then
                    dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
                Else
                    dao.trans = tr
                End If
                dao.clearOutcomeId.Transaction = dao.trans
                dao.clearOutcomeId.Parameters("@outcome_id").Value = DBCommon.DBValue(outcomeId)

                dao.clearOutcomeId.ExecuteNonQuery()
                If tr Is Nothing Then dao.trans.Commit()
            Catch ex As Exception
                If tr Is Nothing Then dao.trans?.Rollback()
                Throw New BOException("Ошибка при удалении связей погашений текущих требований с расходами", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Удаление погашений, связанных с расходом.
        ''' </summary>
        ''' <param name="outcomeId">Идентификатор расхода</param>
        ''' <param name="tr">Транзакция</param>
        Public Shared Sub DeleteByOutcomeId(ByVal outcomeId As Guid, Optional ByVal tr As IDbTransaction = Nothing)
            ' Deletes the repayments tied to the given outcome, inside the supplied transaction or
            ' a ReadCommitted one of its own.
            Dim dao As New DAO.CreditorClaimHistoryDAO(g_Connection)
            Try
                If tr Is Nothing Then
                    dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
                Else
                    dao.trans = tr
                End If
                dao.deleteByOutcomeId.Transaction = dao.trans
                dao.deleteByOutcomeId.Parameters("@outcome_id").Value = DBCommon.DBValue(outcomeId)

                dao.deleteByOutcomeId.ExecuteNonQuery()
                If tr Is Nothing Then dao.trans.Commit()
            Catch ex As Exception
                If tr Is Nothing Then dao.trans?.Rollback()
                Throw New BOException("Ошибка при удалении связанных погашений текущих требований", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Обновление идентификтора расхода на погашение в записи в истории требования.
        ''' </summary>
        Public Shared Sub UpdateOutcomeIdByHistId(ByVal outcomeId As Guid, ByVal histId As Guid)

            Dim trans As IDbTransaction = Nothing
            Try
                Dim dao As New DAO.CreditorClaimHistoryDAO(g_Connection)

                dao.updateOutcomeIdByHistId.AddWithValue("@outcome_id", outcomeId)
                dao.updateOutcomeIdByHistId.AddWithValue("@hist_id", histId)
                trans = g_Connection.BeginTransaction(IsolationLevel.ReadCommitted)
                dao.updateOutcomeIdByHistId.Transaction = trans

                dao.updateOutcomeIdByHistId.ExecuteNonQuery()

                trans.Commit()

            Catch ex As Exception
                If Not trans Is Nothing Then trans.Rollback()
                Throw New BOException("Произошла ошибка при редактировании идентификатора расхода в погашении", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Обновление идентификтора расхода на погашение в записи в истории требования.
        ''' </summary>
        ''' <param name="ds">Датасет с изменёнными записьями типа погашение.</param>
        Public Shared Sub UpdateOutcomeIdInHistoryDS(ByVal ds As CreditorRegistryDS)
            Dim trans As IDbTransaction = Nothing
            Try
                Dim dao As New DAO.CreditorClaimHistoryDAO(g_Connection)

                trans = g_Connection.BeginTransaction(IsolationLevel.ReadCommitted)
                dao.updateOutcomeIdByHistId.Transaction = trans

                dao.updateOutcomeIdByHistId.AddParameterWithoutValue(
                    "@outcome_id", DbType.Guid, Nothing, "outcome_id")
                dao.updateOutcomeIdByHistId.AddParameterWithoutValue("@hist_id", DbType.Guid, Nothing, "hist_id")

                dao.oleDBDA.UpdateCommand = dao.updateOutcomeIdByHistId
                dao.oleDBDA.InsertCommand = dao.updateOutcomeIdByHistId

                dao.oleDBDA.Update(ds)

                trans.Commit()
            Catch ex As Exception
                If Not trans Is Nothing Then trans.Rollback()
                Throw New BOException("Произошла ошибка при редактировании идентификатора расхода в погашении", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Overload that wraps the transactional version in a ReadCommitted transaction of its own.
        ''' </summary>
        Public Shared Sub UpdateHistoryDateByOutcomeInfo(ByVal outcomeId As Guid, ByVal outcomePaidDate As DateTime)
            Dim trans As IDbTransaction = Nothing
            Try
                trans = g_Connection.BeginTransaction(IsolationLevel.ReadCommitted)
                UpdateHistoryDateByOutcomeInfo(outcomeId, outcomePaidDate, trans)
                trans.Commit()
            Catch ex As Exception
                If Not trans Is Nothing Then trans.Rollback()
                Throw New BOException("Произошла ошибка при обновлении дат погашений по информации о расходе на погашение", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Sets the payment dates of the repayments linked to outcomeId to outcomePaidDate within
        ''' the caller's transaction; it never commits or rolls back.
        ''' </summary>
        Public Shared Sub UpdateHistoryDateByOutcomeInfo(ByVal outcomeId As Guid, ByVal outcomePaidDate As DateTime, ByVal tr As IDbTransaction)
            Try
                Dim dao As New DAO.CreditorClaimHistoryDAO(g_Connection)

                dao.updateDatePaidByOutcomeIdInfo.AddWithValue("@outcome_date_paid", outcomePaidDate)
                dao.updateDatePaidByOutcomeIdInfo.AddWithValue("@outcome_id", outcomeId)

                dao.updateDatePaidByOutcomeIdInfo.Transaction = tr

                dao.updateDatePaidByOutcomeIdInfo.ExecuteNonQuery()

            Catch ex As Exception
                Throw New BOException("Произошла ошибка при обновлении дат погашений по информации о расходе на погашение", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Изменение суммы погашения
        ''' </summary>
        ''' <param name="histId">Идентификатор погашения</param>
        ''' <param name="sumPaid">Новая сумма погашения</param>
        Public Shared Sub UpdateSumPaidByHistId(histId As Guid, sumPaid As Double)
            Dim dao As DAO.CreditorClaimHistoryDAO = Nothing
            Try
                dao = New DAO.CreditorClaimHistoryDAO(g_Connection)
                dao.trans = g_Connection.BeginTransaction(IsolationLevel.ReadCommitted)

                dao.updateSumPaidByHistId.AddWithValue("@sum_paid", sumPaid)
                dao.updateSumPaidByHistId.AddWithValue("@hist_id", histId)
                dao.updateSumPaidByHistId.Transaction = dao.trans

                dao.updateSumPaidByHistId.ExecuteNonQuery()

                dao.trans.Commit()
            Catch ex As Exception
                If dao IsNot Nothing Then dao.trans.Rollback()
                Throw New BOException("Произошла ошибка при обновлении суммы погашения", ex)
            End Try
        End Sub

        ' Проверка на root_id не на пустоту
        Private Shared Function IsValidRootId(ByVal ds As CreditorRegistryDS) As Boolean
            For Each row As CreditorRegistryDS.CreditorClaimHistoryRow In ds.CreditorClaimHistory
                If row.Isroot_idNull Then Return False
            Next
            Return True
        End Function

        ''' <summary>
        ''' Returns False only for a building-transfer claim that already has a current-version
        ''' repayment, either its own or one recorded for another claim in its group; every other
        ''' claim passes.
        ''' </summary>
        Public Shared Function IsValidCreateHistory(claim_id As Guid, Optional tr As IDbTransaction = Nothing) As Boolean
            Dim ds As New CreditorRegistryDS
            CreditorClaimBO.GetById(claim_id, ds, tr, Nothing)
            Dim claim = ds.CreditorClaim(0)

            If claim Is Nothing Then Return True
            If CreditorClaimBO.IsQueueBuildings(claim._queue) Then
                GetListByClaimID(claim.claim_id, DateTime.MaxValue.Date, ds, tr)
                ' Only root rows count, so archived versions of the same repayment do not block
                ' creation.
                Dim hists As List(Of CreditorRegistryDS.CreditorClaimHistoryRow) =
                    ds.CreditorClaimHistory.Where(Function(h) h.root_id = h.hist_id).
                        ToList()

                'Если требование связано с совместным требованием, необходимо проверить на наличие погашений их совм. требования
                If Not claim.Isclaim_group_idNull Then
                    Dim dsh As New CreditorRegistryDS

                    GetListHistoryForGroupClaimsByGroupId(claim.claim_group_id, DateTime.MaxValue.Date, dsh, tr)
                    hists.AddRange(dsh.CreditorClaimHistory.Where(
                                        Function(h) h._claim_group_id = claim.claim_group_id AndAlso
                                        h.claim_id <> claim_id))
                End If

                ' Any repayment found makes the creation invalid.
                Return hists.Count = 0
            End If

            Return True
        End Function

        ' Назначение: Скопировать поля записи
        Private Shared Sub CloneFieldValue(ByVal rowFrom As CreditorRegistryDS.CreditorClaimHistoryRow, ByVal rowTo As CreditorRegistryDS.CreditorClaimHistoryRow)
            rowTo.claim_id = rowFrom.claim_id
            rowTo.date_in = rowFrom.date_in
            rowTo.date_paid = rowFrom.date_paid
            rowTo.comment = rowFrom.comment
            rowTo.sum_paid = rowFrom.sum_paid
            If Not rowFrom.Isnumber_lineNull Then rowTo.number_line = rowFrom.number_line
            If Not rowFrom.Isoutcome_idNull AndAlso rowFrom.outcome_id <> Guid.Empty Then rowTo.outcome_id = rowFrom.outcome_id
        End Sub

        ''' <summary>
        ''' Root versions keep percent and sum_rest Null; UpdateArch moves these values onto the
        ''' archived version instead.
        ''' </summary>
        Private Shared Sub SetNullFieldForRoot(ByVal rowRoot As CreditorRegistryDS.CreditorClaimHistoryRow)
            rowRoot.SetpercentNull()
            rowRoot.Setsum_restNull()
        End Sub

        ''' <summary>
        ''' Deletes one history row in a transaction of its own, using the provider's default
        ''' isolation level. Deleting a root removes its whole archive; deleting an archive entry
        ''' splices its neighbours together first.
        ''' </summary>
        Public Shared Sub Delete(ByVal hist_id As Guid)
            Dim dao As New DAO.CreditorClaimHistoryDAO(g_Connection)
            Try
                dao.trans = dao.conn.BeginTransaction
                dao.DeleteCommand.Transaction = dao.trans
                dao.SelectCommand.Transaction = dao.trans

                dao.DeleteArchByRootId.Transaction = dao.trans
                Dim ds As New CreditorRegistryDS
                Dim ds_prev As New CreditorRegistryDS
                GetById(hist_id, ds, dao.trans)

                Dim row As CreditorRegistryDS.CreditorClaimHistoryRow
                row = ds.CreditorClaimHistory(0)
                ' A root with a prev_id has archived versions. Their prev and next links are
                ' cleared first, then every row with this root_id is deleted, then the root
                ' itself.
                If row.hist_id = row.root_id Then
                    If Not row.Isprev_idNull Then
                        dao.UpdatePrevNextToNullByRootId.Transaction = dao.trans
                        dao.UpdatePrevNextToNullByRootId.Parameters("root_id").Value = DBCommon.DBValue(row.root_id)
                        dao.UpdatePrevNextToNullByRootId.ExecuteNonQuery()

                        dao.DeleteArchByRootId.Parameters("root_id").Value = DBCommon.DBValue(row.root_id)
                        dao.DeleteArchByRootId.ExecuteNonQuery()
                    End If
                    DeleteExecute(dao, hist_id)
                Else
                    dao.UpdateCommand.Transaction = dao.trans

                    ' An archive entry is removed from the middle of the chain: for example A→B→C
                    ' becomes A→C, with A.next=C and C.prev=A.
                    If Not row.Isprev_idNull Then
                        ds_prev = New CreditorRegistryDS()
                        GetById(row.prev_id, ds_prev, dao.trans)
                        ds_prev.CreditorClaimHistory(0).next_id = row.next_id
                        dao.oleDBDA.Update(ds_prev.GetChanges(DataRowState.Modified))

                    End If
                    ' Archive entries always have a next_id after UpdateArch, so the following row
                    ' is always loaded and repointed.
                    ds_prev = New CreditorRegistryDS()
                    GetById(row.next_id, ds_prev, dao.trans)
                    If row.Isprev_idNull Then
                        ds_prev.CreditorClaimHistory(0).Setprev_idNull()
                    Else
                        ds_prev.CreditorClaimHistory(0).prev_id = row.prev_id
                    End If
                    dao.oleDBDA.Update(ds_prev.GetChanges(DataRowState.Modified))

                    DeleteExecute(dao, hist_id)
                End If
                dao.trans.Commit()

            Catch ex As Exception
                dao.trans.Rollback()
                Throw New BOException("Ошибка при удалении записей о погашении", ex)
            End Try
        End Sub

        ''' <summary>
        ''' The DeleteCommand parameter is addressed as "hist_id", without the @ prefix.
        ''' </summary>
        Private Shared Sub DeleteExecute(ByVal dao As DAO.CreditorClaimHistoryDAO, ByVal hist_id As Guid)
            dao.DeleteCommand.Parameters("hist_id").Value = DBCommon.DBValue(hist_id)
            dao.DeleteCommand.ExecuteNonQuery()
        End Sub

        ''' <summary>
        ''' Clears prev, next and root links for all of the claim's rows before deleting them, so no
        ''' row still refers to a deleted one during the delete.
        ''' </summary>
        Public Shared Sub DeleteByClaimID(ByVal claimId As Guid, Optional ByVal tr As IDbTransaction = Nothing)
            Dim dao As New DAO.CreditorClaimHistoryDAO(g_Connection)
            Try
                If tr Is Nothing Then
                    dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
                Else
                    dao.trans = tr
                End If


                dao.UpdatePrevNextRootToNullByClaimId.Transaction = dao.trans
                dao.UpdatePrevNextRootToNullByClaimId.Parameters("@claim_id").Value = DBCommon.DBValue(claimId)
                dao.UpdatePrevNextRootToNullByClaimId.ExecuteNonQuery()

                dao.DeleteByClaimId.Transaction = dao.trans
                dao.DeleteByClaimId.Parameters("@claim_id").Value = DBCommon.DBValue(claimId)
                dao.DeleteByClaimId.ExecuteNonQuery()

                If tr Is Nothing Then dao.trans.Commit()
            Catch ex As Exception
                If tr Is Nothing Then dao.trans?.Rollback()
                Throw New BOException("Ошибка при удалении погашений текущего требования", ex)
            End Try
        End Sub

        'prev_id from db
        Public Shared Function GetPrev(ByVal hist As CreditorRegistryDS.CreditorClaimHistoryRow) As CreditorRegistryDS.CreditorClaimHistoryRow
            If hist.Isprev_idNull Then Return Nothing

            Dim ds As New CreditorRegistryDS
            GetById(hist.prev_id, ds, Nothing)
            Return ds.CreditorClaimHistory(0)
        End Function

        'next_id from db
        Public Shared Function GetNext(ByVal hist As CreditorRegistryDS.CreditorClaimHistoryRow) As CreditorRegistryDS.CreditorClaimHistoryRow
            If hist.Isnext_idNull Then Return Nothing

            Dim ds As New CreditorRegistryDS
            GetById(hist.next_id, ds, Nothing)
            Return ds.CreditorClaimHistory(0)
        End Function

        ''' <summary>
        ''' Lower date bound for editing a history. When an archive is being created, the row's own
        ''' date_in is used, because it becomes the previous version; otherwise the stored previous
        ''' version's date is used. Both drop the time part, and a missing date gives
        ''' DateTime.MinValue.
        ''' </summary>
        Public Shared Function GetPrevDate(ByVal hist As CreditorRegistryDS.CreditorClaimHistoryRow, ByVal isArchivCreate As Boolean) As DateTime
            If isArchivCreate Then
                If hist.Isdate_inNull Then
                    Return DateTime.MinValue
                End If
                Return hist.date_in.Date
            Else
                Dim prev = GetPrev(hist)
                If prev Is Nothing OrElse prev.Isdate_inNull Then Return DateTime.MinValue
                Return prev.date_in.Date
            End If
        End Function

        ''' <summary>
        ''' Upper date bound: the next version's date_in, including its time part, or
        ''' DateTime.MaxValue when there is no next version or it has no date.
        ''' </summary>
        Public Shared Function GetNextDate(ByVal hist As CreditorRegistryDS.CreditorClaimHistoryRow) As DateTime
            Dim next_ = GetNext(hist)
            If next_ Is Nothing OrElse next_.Isdate_inNull Then Return DateTime.MaxValue
            Return next_.date_in
        End Function

        'Назначение: Обновление всех записей истории выплат
        Public Shared Sub UpdateAll(ByVal ds As CreditorRegistryDS, Optional ByVal tr As IDbTransaction = Nothing)
            Dim dao As New DAO.CreditorClaimHistoryDAO(g_Connection)
            Try
                If tr Is Nothing Then
                    dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
                Else
                    dao.trans = tr
                End If

                dao.oleDBDA.InsertCommand.Transaction = dao.trans
                dao.oleDBDA.UpdateCommand.Transaction = dao.trans
                dao.oleDBDA.DeleteCommand.Transaction = dao.trans


                If Not ds.CreditorClaimHistory.GetChanges(DataRowState.Added) Is Nothing Then _
                   dao.oleDBDA.Update(ds.CreditorClaimHistory.GetChanges(DataRowState.Added))

                If Not ds.CreditorClaimHistory.GetChanges(DataRowState.Modified) Is Nothing Then _
                   dao.oleDBDA.Update(ds.CreditorClaimHistory.GetChanges(DataRowState.Modified))

                If Not ds.CreditorClaimHistory.GetChanges(DataRowState.Deleted) Is Nothing Then _
                   dao.oleDBDA.Update(ds.CreditorClaimHistory.GetChanges(DataRowState.Deleted))

                If tr Is Nothing Then dao.trans.Commit()

            Catch ex As Exception
                If tr Is Nothing Then dao.trans?.Rollback()
                Throw New BOException("Ошибка при обновлении погашений требования", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Заполнения поля "выплата подтверждена"
        ''' </summary>
        ''' <param name="ds">DataSet с записями погашений</param>
        Public Shared Sub FillOutcomeIsConfirmed(ds As CreditorRegistryDS)
            ' A Nothing dataset or an empty history table leaves nothing to fill.
            If ds Is Nothing OrElse Not ds.CreditorClaimHistory.Any() Then Exit Sub

            For Each history As CreditorRegistryDS.CreditorClaimHistoryRow In ds.CreditorClaimHistory
                ' A repayment without an outcome, or whose outcome has no account transaction,
                ' counts as confirmed; otherwise the flag of the first account transaction is
                ' used. One lookup is made per row.
                If history.Isoutcome_idNull Then
                    history._outcome_is_confirmed = True
                Else
                    Dim accountData = AccountTransactionBO.GetById(history.outcome_id, Nothing)

                    If accountData.AccountTransaction.Any() Then
                        history._outcome_is_confirmed = accountData.AccountTransaction(0).outcome_is_confirmed
                    Else
                        history._outcome_is_confirmed = True
                    End If
                End If
            Next
        End Sub

        ''' <summary>
        ''' Наличие погашений, связанных с неподтверждёнными расходами.
        ''' </summary>
        ''' <param name="manprocId">Идентификатор процедуры.</param>
        ''' <returns>True - при наличии.</returns>
        Public Shared Function HasAnyNotConfirmedClaimHistory(manprocId As Guid) As Boolean
            Try
                Dim dao As New DAO.CreditorClaimHistoryDAO(g_Connection)
                Using cmd As IDbCommand = dao.GetCountCreditorClaimHistoryWithNoConfirmedOutcomeCommand(manprocId)
                    Dim res As Object = cmd.ExecuteScalar

                    If (res IsNot Nothing) AndAlso
                        (Not res Is DBNull.Value) Then

                        Return CInt(res) > 0
                    Else
                        Return False
                    End If
                End Using

            Catch ex As Exception
                Throw New BOException("Произошла ошибка при определении наличия погашений связанных с неподтверждёнными расходами.", ex)
            End Try
        End Function


#End Region

    End Class

End Namespace
