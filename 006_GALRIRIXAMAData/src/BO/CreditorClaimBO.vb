' Loads creditor claims for a procedure into CreditorRegistryDS datasets through CreditorClaimDAO,
' then fills calculated, display-only columns on the rows. Each loader picks one of the DAO's
' select commands, binds named parameters and fills a dataset, and wraps any failure in a
' BOException that keeps the original as its inner exception. GetListCurrent is the main pipeline.
' It fetches current claims, delegating queues 11 to 15 to GetList, then adds paid and remaining
' sums from claim history, last payment dates, bank details text and marker strings. Most methods
' default to the shared DB.g_Connection and accept an optional transaction. GetById and GetList
' begin their own ReadCommitted transaction when none is supplied, commit it on success and roll
' it back on failure.
Imports System.Data.OleDb
Imports System.Guid
Imports System.Linq.Expressions
Imports Newtonsoft.Json.Linq
Imports GALRIRIX.AMA.Data.DAO
Imports GALRIRIX.AMA.Common
Imports GALRIRIX.AMA.Domain.Declension
Imports System.Data.SqlClient
Imports AMA.Domain
Imports GALRIRIX.AMA.Domain.Bank
Imports log4net

Namespace BO
    Partial Public Class CreditorClaimBO

        ''' <summary>
        ''' _opLog receives a warning on every call to the GetById overload that fills a caller's
        ''' dataset.
        ''' </summary>
        Private Shared _log As ILog = LogManager.GetLogger(GetType(CreditorClaimBO))
        Private Shared _opLog As ILog = Common.OptimizationLog.Log
        Public Const QUEUE_REGISTRY_BUILDINGS = 100

        Public Const PART_TOTAL = 0
        Public Const PART_WITH_DEBT = 1
        Public Const PART_WITHOUT_DEBT = 2
        Public Const PART_OF_PERCENT = 3
        Public Const PART_OF_PENALTIES = 4

        ''' <summary>
        ''' Uses the shared connection with no transaction and no parameters, returning a new
        ''' dataset.
        ''' </summary>
        Public Shared Function GetAllForSearch() As CreditorRegistryDS
            Try
                Dim da As New DAO.CreditorClaimDAO(DB.g_Connection)
                Dim Result As New CreditorRegistryDS
                da.oleDBDA.SelectCommand = da.selectAllForSearchCommand
                da.oleDBDA.Fill(Result)
                Return Result
            Catch ex As Exception
                Throw New BOException("Ошибка при получении списка требований кредиторов", ex)
            End Try
        End Function

        ''' <summary>
        ''' isUpdateDB switches to the DB-update variant of the select. Without a connection
        ''' argument the shared one is used.
        ''' </summary>
        Public Shared Function GetAllByManProcId(ByVal manproc_id As System.Guid, Optional ByVal isUpdateDB As Boolean = False, Optional ByVal conn As IDbConnection = Nothing) As CreditorRegistryDS
            Try
                If conn Is Nothing Then conn = DB.g_Connection
                Dim da As New DAO.CreditorClaimDAO(conn)
                Dim Result As New CreditorRegistryDS
                If isUpdateDB Then
                    da.oleDBDA.SelectCommand = da.selectAllByManProcIdForDbUpdateCommand
                Else
                    da.oleDBDA.SelectCommand = da.selectAllByManProcIdCommand
                End If

                da.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manproc_id))
                da.oleDBDA.Fill(Result)
                Return Result
            Catch ex As Exception
                Throw New BOException("Ошибка при получении списка требований кредиторов по процедуре", ex)
            End Try
        End Function

        ''' <summary>
        ''' Reads the first column of each result row as a Guid and returns an empty list when
        ''' nothing matches. The command is disposed after reading, and a supplied transaction is
        ''' attached to it first.
        ''' </summary>
        Public Shared Function GetAllIdsByManprocId(manprocId As Guid, Optional tr As System.Data.IDbTransaction = Nothing)

            Dim result As New List(Of Guid)
            Dim da As New DAO.CreditorClaimDAO(DB.g_Connection)
            Try
                Dim com = da.GetAllIdsByManprocIdCommand(manprocId)
                If (tr IsNot Nothing) Then
                    com.Transaction = tr
                End If
                Using com
                    Using rdr = com.ExecuteReader()
                        While rdr.Read()
                            result.Add(rdr.GetGuid(0))
                        End While
                    End Using
                End Using

                Return result
            Catch ex As Exception

                Throw New BOException("Произошла ошибка при получении списка идентификаторов требований по процедуре", ex)

            End Try
        End Function

        ''' <summary>
        ''' Fills the caller's dataset rather than returning a new one. The connection must already
        ''' be open, because a transaction may be started on it here.
        ''' </summary>
        Public Shared Sub GetById(ClaimID As System.Guid, ds As GALRIRIX.AMA.Data.CreditorRegistryDS, Optional tr As IDbTransaction = Nothing, Optional conn As IDbConnection = Nothing)
            _opLog.WarnFormat("{0} GetById", GetType(CreditorClaimBO).Name)
            If conn Is Nothing Then conn = DB.g_Connection
            Dim da As New DAO.CreditorClaimDAO(conn)
            Dim tr2 As IDbTransaction
            ' The transaction is owned here only when the caller passed none, and only then is it
            ' committed or rolled back.
            If tr Is Nothing Then
                tr2 = conn.BeginTransaction(IsolationLevel.ReadCommitted)
            Else
                tr2 = tr
            End If
            Try
                da.trans = tr2
                da.oleDBDA.SelectCommand.Transaction = tr2
                ' The DAO's default SelectCommand is used unchanged and is given only the
                ' @claim_id parameter.
                da.oleDBDA.SelectCommand.AddWithValue("@claim_id", DBCommon.DBValue(ClaimID))
                da.oleDBDA.Fill(ds)
                If tr Is Nothing Then tr2.Commit()
            Catch ex As Exception
                ' On failure the transaction is rolled back only when it was begun here.
                If tr Is Nothing Then tr2.Rollback()
                Throw New BOException("Ошибка при получении списка требований кредиторов", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Same default select as the overload above, but with no transaction and with the result
        ''' returned in a new dataset.
        ''' </summary>
        Public Shared Function GetById(conn As IDbConnection, claimId As Guid) As CreditorRegistryDS
            Try
                If conn Is Nothing Then conn = DB.g_Connection
                Dim da As New DAO.CreditorClaimDAO(conn)
                da.oleDBDA.SelectCommand.AddWithValue("@claim_id", DBCommon.DBValue(claimId))
                Dim result = New CreditorRegistryDS
                da.oleDBDA.Fill(result)
                Return result
            Catch ex As Exception
                Throw New BOException("Ошибка при получении списка требований кредиторов", ex)
            End Try
        End Function

        ''' <summary>
        ''' Returns the first loaded claim row, or Nothing when the id matches none. This overload
        ''' always uses the shared connection.
        ''' </summary>
        Public Shared Function GetById(ClaimID As Guid, Optional tr As IDbTransaction = Nothing) As CreditorRegistryDS.CreditorClaimRow
            Dim ds = New CreditorRegistryDS
            GetById(ClaimID, ds, tr)
            If ds.CreditorClaim.Count > 0 Then
                Return ds.CreditorClaim(0)
            End If
            Return Nothing
        End Function

        ''' <summary>
        ''' Fills into the supplied dataset alongside whatever it already holds. The transaction is
        ''' attached only when given.
        ''' </summary>
        Public Shared Sub GetByRootId(root_id As System.Guid, ds As GALRIRIX.AMA.Data.CreditorRegistryDS, Optional tr As IDbTransaction = Nothing)
            Dim da As New DAO.CreditorClaimDAO(DB.g_Connection)
            Try
                da.oleDBDA.SelectCommand = da.selectByRootIdCommand
                If (tr IsNot Nothing) Then da.oleDBDA.SelectCommand.Transaction = tr
                da.oleDBDA.SelectCommand.AddWithValue("@root_id", DBCommon.DBValue(root_id))
                da.oleDBDA.Fill(ds)
            Catch ex As Exception
                Throw New BOException("Ошибка при получении списка требований кредиторов", ex)
            End Try
        End Sub

        Public Shared Function GetByTransactionId(transactionId As System.Guid, Optional tr As IDbTransaction = Nothing) As CreditorRegistryDS
            Dim da As New DAO.CreditorClaimDAO(DB.g_Connection)
            Try
                Dim result = New CreditorRegistryDS
                da.oleDBDA.SelectCommand = da.selectByTransactionIdCommand
                If (tr IsNot Nothing) Then da.oleDBDA.SelectCommand.Transaction = tr
                da.oleDBDA.SelectCommand.AddWithValue("@transaction_id", DBCommon.DBValue(transactionId))
                da.oleDBDA.Fill(result)
                Return result
            Catch ex As Exception
                Throw New BOException("Ошибка при получении связанного требования кредиторов", ex)
            End Try
        End Function

        ''' <summary>
        ''' Builds the SQL text at run time: a base select, then an optional root/archive filter,
        ''' then the caller's filter, then an ORDER BY. Parameters are bound in the same sequence.
        ''' </summary>
        Public Shared Sub GetList(ManProcID As System.Guid, QueueNo As Byte, Part As Byte, ds As GALRIRIX.AMA.Data.CreditorRegistryDS, Optional IsAll As Boolean = False, Optional params As BaseFilterParams = Nothing)
            Dim da As New DAO.CreditorClaimDAO(DB.g_Connection)
            Dim tr = DB.g_Connection.BeginTransaction(IsolationLevel.ReadCommitted)
            Try
                da.trans = tr
                ' Example: QueueNo 3 with Part 3 (PART_OF_PERCENT) uses selectByQueuePart3Command
                ' and skips @part. QueueNo 2 with Part 1 and no params uses selectByQueue2Command.
                ' QueueNo 2 with params falls back to selectByQueueCommand.
                Dim useSelectByQueuePart3Command = ({3, QUEUE_MAIN_BUILDINGS, 43, 44, CreditorClaimBO.QUEUE_PRIOR_LIQUIDATION_QUOTA}.Contains(QueueNo) AndAlso Part = PART_OF_PERCENT)
                If (useSelectByQueuePart3Command) Then
                    da.oleDBDA.SelectCommand = da.selectByQueuePart3Command
                ElseIf (QueueNo = 2 And params Is Nothing) Then
                    da.oleDBDA.SelectCommand = da.selectByQueue2Command
                Else
                    da.oleDBDA.SelectCommand = da.selectByQueueCommand
                End If
                da.oleDBDA.SelectCommand.Transaction = tr

                ' When IsAll is False, only root claims (root_id equal to claim_id) that are not
                ' archived are kept.
                If (Not IsAll) Then da.oleDBDA.SelectCommand.CommandText += " AND CC.root_id=CC.claim_id AND CC.is_archive=False"

                If (params IsNot Nothing) Then
                    ' Rewrites the filter to the query's aliases and drops its WHERE keyword. For
                    ' example, "WHERE CreditorClaim.x = ?" becomes " CC.x = ?".
                    Dim where As String = params.FilterWhere.Replace("CreditorClaim", "CC").Replace("CreditorRegistry", "CR").Replace("WHERE", "")
                    ' Skips a filter that is empty once the lowercase word "and" is removed. This
                    ' check is case-sensitive, so "AND" is not stripped here.
                    If (where.Replace("and", "").Trim().Length > 0) Then
                        da.oleDBDA.SelectCommand.CommandText += " AND " & where
                    End If
                End If

                ' Queues below 11 are ordered by date_in and then the creditor's last name. Queue
                ' 11 and above are ordered by claim_date and then datetime_added.
                If (QueueNo < 11) Then
                    da.oleDBDA.SelectCommand.CommandText += " ORDER BY CC.date_in, C.lastname"
                Else
                    da.oleDBDA.SelectCommand.CommandText += " ORDER BY CC.claim_date, CC.datetime_added"
                End If
                da.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(ManProcID))
                da.oleDBDA.SelectCommand.AddWithValue("@queue", DBCommon.DBValue(QueueNo))
                If Not useSelectByQueuePart3Command Then da.oleDBDA.SelectCommand.AddWithValue("@part", DBCommon.DBValue(Part))

                If (params IsNot Nothing) Then
                    ' Filter parameters come after the fixed ones, matching the position of their
                    ' clause, which was appended after the fixed text.
                    For Each param As IDbDataParameter In params.FilterParams
                        da.oleDBDA.SelectCommand.AddWithValue(param.ParameterName, DBCommon.DBValue(param.Value))
                    Next
                End If
                da.oleDBDA.Fill(ds)

                ' Numbers rows 1, 2, 3… in dataset order. This counts every CreditorClaim row in
                ' ds, including any that were present before this fill.
                If (Not IsAll) Then
                    Dim number_line As Long = 1
                    For Each row As CreditorRegistryDS.CreditorClaimRow In ds.CreditorClaim
                        row.number_line = number_line
                        number_line += 1
                    Next
                End If

                ' A claim with both claim_group_id and claim_ref_id gets its _name replaced by the
                ' names of all claims in its group, read in the same transaction and joined with
                ' "; ". For example, names A and B give "A; B". An empty group leaves the name
                ' unchanged.
                If (Part = PART_OF_PERCENT) Then
                    For Each row As CreditorRegistryDS.CreditorClaimRow In ds.CreditorClaim
                        If (Not row.Isclaim_group_idNull AndAlso Not row.Isclaim_ref_idNull) Then
                            Dim innerDs = GetByClaimGroupId(row.claim_group_id, tr)
                            If (innerDs.CreditorClaim.Count > 0) Then
                                Dim name As String = String.Empty
                                For Each rcc As CreditorRegistryDS.CreditorClaimRow In innerDs.CreditorClaim
                                    If (Not String.IsNullOrEmpty(name)) Then name += "; "
                                    name += rcc._name
                                Next
                                row._name = name
                            End If
                        End If
                    Next
                End If

                tr.Commit()
            Catch ex As Exception
                tr.Rollback()
                Throw New BOException("Ошибка при получении списка требований кредиторов", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Only rows flagged _bank_is_structured get _bank_details rebuilt from their separate bank
        ''' fields through BankDetailsInfo.ToString. Other rows keep their existing text.
        ''' </summary>
        Public Shared Sub SetBankDetails(ds As CreditorRegistryDS)
            For Each row In ds.CreditorClaim
                If (row._bank_is_structured) Then
                    Dim bank = New BankDetailsInfo() With {.Name = row._bank_name, .BIK = row._bank_bik, .Branch = row._bank_branch, .PaymentAccount = row._bank_schet, .CorrespondentAccount = row._bank_korrschet}
                    row._bank_details = bank.ToString()
                End If
            Next
        End Sub

        Public Shared Sub GetListCurrent(ManProcID As System.Guid, ds As GALRIRIX.AMA.Data.CreditorRegistryDS, Optional QueueNo As Byte = 0, Optional CalculateRestSum As Boolean = True, Optional includePaidClaims As Boolean = True)
            Dim da As New DAO.CreditorClaimDAO(DB.g_Connection)
            Try
                ' QueueNo 0 means all current claims. Any other value selects by queue and binds
                ' @queue.
                If (QueueNo = 0) Then
                    da.oleDBDA.SelectCommand = da.selectCurrentCommand
                Else
                    da.oleDBDA.SelectCommand = da.selectByQueueAllCommand
                End If
                da.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(ManProcID))
                If (QueueNo > 0) Then
                    da.oleDBDA.SelectCommand.AddWithValue("@queue", DBCommon.DBValue(QueueNo))
                End If

                ' Queues 11 to 15 are loaded through GetList with PART_TOTAL, so they are filtered
                ' to non-archived root claims and numbered. Any other QueueNo, including 0, calls
                ' SetNumberCurrentClaims once for each of those five queues.
                Select Case QueueNo
                    Case 11
                        GetList(ManProcID, 11, PART_TOTAL, ds)
                    Case 12
                        GetList(ManProcID, 12, PART_TOTAL, ds)
                    Case 13
                        GetList(ManProcID, 13, PART_TOTAL, ds)
                    Case 14
                        GetList(ManProcID, 14, PART_TOTAL, ds)
                    Case 15
                        GetList(ManProcID, 15, PART_TOTAL, ds)
                    Case Else
                        SetNumberCurrentClaims(ds, 11, ManProcID)
                        SetNumberCurrentClaims(ds, 12, ManProcID)
                        SetNumberCurrentClaims(ds, 13, ManProcID)
                        SetNumberCurrentClaims(ds, 14, ManProcID)
                        SetNumberCurrentClaims(ds, 15, ManProcID)
                End Select

                ' DateTime.MaxValue is passed as the cut-off date for the sums.
                If (CalculateRestSum) Then Call GetCurrentClaimsSumPaidByManprocId(ds, ManProcID, DateTime.MaxValue)
                SetLastPaymentDates(ds, ManProcID)
                SetBankDetails(ds)
                For Each row In ds.CreditorClaim
                    ' Queue caption comes from CreditorQueueName2 with Padezh.Imenitelny.
                    row._queueString = StringUtils.CreditorQueueName2(row._queue, 0, False, Padezh.Imenitelny)
                    ' Marker letters are appended in a fixed order and separated by "/". A row
                    ' with a transaction, a counted mortgaged link and the mass-repayment
                    ' exclusion gets "Р/З/Н". A row with only the exclusion gets "Н".
                    row._additional_info = If(row.Istransaction_idNull OrElse row.transaction_id = Guid.Empty, String.Empty, "Р")
                    ' The linked-item count is queried once per row, and only for rows marked
                    ' is_mortgaged_property.
                    If (row.is_mortgaged_property AndAlso GetCountItemLinkedWitnCurClaim(row.claim_id) > 0) Then
                        If (Not String.IsNullOrEmpty(row._additional_info)) Then row._additional_info += "/"
                        row._additional_info += "З"
                    End If

                    If (row.dont_take_in_mass_repayment) Then
                        If (Not String.IsNullOrEmpty(row._additional_info)) Then row._additional_info += "/"
                        row._additional_info += "Н"
                    End If
                Next
            Catch ex As Exception
                Throw New BOException("Ошибка при получении списка текущих требований в очереди", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Loads current history rows into the caller's own dataset, so ds also gains
        ''' CreditorClaimHistory rows. The method then groups them by claim_id in memory.
        ''' </summary>
        Private Shared Sub SetLastPaymentDates(ds As CreditorRegistryDS, manProcId As Guid)

            Try
                CreditorClaimHistoryBO.GetListCurrent(manProcId, ds, Nothing)
                Dim q = (From h In ds.CreditorClaimHistory).ToList.GroupBy(Function(h) h.claim_id).ToList
                For Each row In ds.CreditorClaim
                    ' A local copy gives the lambda its own reference to the current row.
                    Dim _row = row
                    ' ReSharper disable once EnforceIfStatementBraces
                    Dim gr = q.FirstOrDefault(Function(g) g.Key = _row.claim_id)
                    If (gr IsNot Nothing)
                        ' _last_payment_date becomes the latest non-null date_paid. Claims without
                        ' history, or whose history has no paid dates, keep their existing value.
                        If (gr.Any(Function(g) Not (g.Isdate_paidNull))) Then
                            row._last_payment_date = (From g In gr Where Not (g.Isdate_paidNull) Select g.date_paid).Max
                        End If
                    End If
                Next
            Catch ex As Exception
                Throw New BOException("Ошибка при установке даты последнего погашения по требованию", ex)
            End Try

        End Sub

        ''' <summary> Вычисление сумм погашений и остаток долга для переданного идентификатора процедуры</summary>
        ''' <param name="dsClaims"></param>
        ''' <param name="manprocId"></param>
        ''' <remarks></remarks>
        Public Shared Sub GetCurrentClaimsSumPaidByManprocId(dsClaims As CreditorRegistryDS, manprocId As Guid, ToDate As DateTime)
            ' With no claim rows nothing is loaded or computed.
            If (dsClaims.CreditorClaim.Any())
                Dim dsHistories = New CreditorRegistryDS
                ' Histories go into a separate dataset, so the caller's dataset gets no history
                ' rows from this method.
                CreditorClaimHistoryBO.GetListCurrent(manprocId, dsHistories, Nothing)
                Dim outcomeIsConfirmedByIds As Dictionary(Of Guid, Boolean) = AccountTransactionBO.GetIdsAndOutcomeIsConfirmedByManprocIdAndHistories(manprocId)
                For Each row In dsHistories.CreditorClaimHistory
                    ' A history row without an outcome counts as confirmed. A row whose outcome id
                    ' is missing from the dictionary keeps its _outcome_is_confirmed value as
                    ' loaded.
                    If (row.Isoutcome_idNull()) Then
                        row._outcome_is_confirmed = True
                    Else
                        If (outcomeIsConfirmedByIds.ContainsKey(row.outcome_id)) Then
                            row._outcome_is_confirmed = outcomeIsConfirmedByIds(row.outcome_id)
                        End If
                    End If
                Next

                Try
                    For Each row In dsClaims.CreditorClaim
                        ' Paid sums are zero for a claim with no history rows, so the remaining
                        ' sum then equals claim_sum.
                        row._sum_paid = (From h In dsHistories.CreditorClaimHistory Where h.claim_id = row.claim_id Select h.sum_paid).Sum()
                        row._confirmed_sum_paid = (From h In dsHistories.CreditorClaimHistory Where (h.claim_id = row.claim_id AndAlso h._outcome_is_confirmed) Select h.sum_paid).Sum()
                        row._sum_rest = row.claim_sum - row._sum_paid
                        row._confirmed_sum_rest = row.claim_sum - row._confirmed_sum_paid
                        ' A zero claim_sum is divided by 1 instead, so the percentage is then the
                        ' paid amount times 100.
                        Dim claimSumGuarded As Decimal = If(row.claim_sum = 0, 1, row.claim_sum)
                        ' The ratio is rounded to 2 decimals before multiplying, giving whole
                        ' percents. Decimal rounding is to even by default, so 0.125 becomes 0.12.
                        ' Example: claim_sum 1000 and paid 333 give 0.333, then 0.33, so 33% paid
                        ' and 67% remaining.
                        row._paid_percent = Math.Round(row._sum_paid / claimSumGuarded, 2) * 100
                        row._rest_percent = 100 - row._paid_percent
                        row._confirmed_paid_percent = Math.Round(row._confirmed_sum_paid / claimSumGuarded, 2) * 100
                        row._confirmed_rest_percent = 100 - row._confirmed_paid_percent
                    Next
                Catch ex As Exception
                    Throw New BOException("Произошла ошибка при рассчёте сумм погашений у текущих требований, по процедуре", ex)
                End Try
            End If

            Return
        End Sub

    End Class


End Namespace
