' Works out totals over a creditor registry: counts of included and excluded claims and of
' creditors, claim and repayment sums per queue and part, a payment's share of the claimed total,
' the balance left after a payment, a pledge's share of its secured claim, and a grand total of
' voting claims. Instance methods read rows through one RegistryFacade built from the constructor
' arguments. Per-pair methods do the work, and aggregate methods call them over fixed lists of
' queue and part numbers and add the results. Shared methods work only on rows passed to them and
' write pledge percentages back into the pledge row. Several methods rethrow any failure wrapped
' in a BOException.
Imports GALRIRIX.AMA.Common
Imports GALRIRIX.AMA.Common.CS
Imports GALRIRIX.AMA.Data.BO
Imports log4net

Public Class RegistryTotalsCalculator
    Implements IRegistryTotalsCalculator

    ''' <summary>
    ''' Built once in the constructor from the same arguments and used by the instance queries, so
    ''' totals from one calculator read through one facade, including its cached claim and history
    ''' lookups.
    ''' </summary>
    Private _regFacade As RegistryFacade = Nothing
    ''' <summary>
    ''' Kept for GetTotalClaimSumAllCreditor, which reads its ManagerId, ProcedureId and DeptorId to
    ''' locate the buildings registry.
    ''' </summary>
    Private _args As RegistryTotalsArgs

    ''' <summary>
    ''' One logger shared by all instances and by the shared methods; the start and finish of
    ''' calculations are written at Warn level.
    ''' </summary>
    Shared _opLog As ILog = OptimizationLog.Log

    ''' <summary>
    ''' Both fields are set here and not reassigned anywhere in the class, so the arguments fix the
    ''' calculator's data source for its lifetime.
    ''' </summary>
    Public Sub New(ByVal args As RegistryTotalsArgs)
        _args = args
        _regFacade = New RegistryFacade(args)
    End Sub

    ''' <summary>
    ''' Counts claims in one queue and part up to ToDate, taking all root claims when isAll is set
    ''' and only included ones otherwise. A claim without a group counts once; claims sharing a
    ''' claim_group_id count once per group, so co-creditors of one claim add one, not one each.
    ''' </summary>
    Public Function CountInClaims(ByVal QueueNo As Byte, ByVal Part As Byte,
                                  ByVal ToDate As DateTime, ByVal isAll As Boolean) As Integer
        Try
            _opLog.Warn("Начали подсчитывать количество включённых требований CountInClaims")
            Dim claims As IList(Of CreditorRegistryDS.CreditorClaimRow)
            Dim GroupClaimIds = New List(Of Guid)
            Dim result As Integer = 0
            Dim archivedGroupCount As Integer = 0
            If isAll Then
                claims = _regFacade.GetAllClaimsRoot(QueueNo, Part, ToDate)
            Else
                claims = _regFacade.GetIncludeClaimsRoot(QueueNo, Part, ToDate)
            End If
            For Each row In claims
                If Not row.Isclaim_group_idNull Then
                    ' With isAll, a group is counted only from a row that is not archived and has
                    ' a null or empty note; without isAll any grouped row qualifies. The FindIndex
                    ' check keeps the group list free of duplicates, and a group whose rows all
                    ' fail the test adds nothing. Example: isAll with rows A (no group), B and C
                    ' in group g1, and D alone in archived group g2 gives 1 + 1 = 2.
                    If (Not isAll OrElse (Not row.is_archive AndAlso (row.IsnoteNull OrElse String.IsNullOrEmpty(row.note)))) AndAlso GroupClaimIds.FindIndex(Function(c as Guid) c =row.claim_group_id) = -1 Then GroupClaimIds.Add(row.claim_group_id)
                Else
                    ' Ungrouped rows are counted with no archive or note test, in both modes.
                    result += 1
                End If
            Next
            archivedGroupCount = GroupClaimIds.Count
            _opLog.Warn("Закончили подсчитывать количество включённых требований CountInClaims")
            ' Ungrouped rows plus distinct qualifying groups; the group list is local, so a group
            ' appearing in two queue/part calls is counted once in each.
            Return result + archivedGroupCount
        Catch ex As Exception
            ' Any failure from the facade or the row accessors surfaces as a BOException with the
            ' original as inner exception.
            Throw New BOException("Ошибка при получении количества требований", ex)
        End Try
    End Function

    ''' <summary>
    ''' Total over the ten queue/part pairs (1,1), (2,1), (3,1–4) and (10,1–4); queues 41–44 and 50
    ''' are not part of it. Each call is independent, so group deduplication does not reach across
    ''' pairs.
    ''' </summary>
    Public Function CountInClaims(ByVal ToDate As DateTime, ByVal isAll As Boolean) As Integer
        Dim result As Integer
        result += CountInClaims(1, 1, ToDate, isAll)
        result += CountInClaims(2, 1, ToDate, isAll)
        result += CountInClaims(3, 1, ToDate, isAll)
        result += CountInClaims(3, 2, ToDate, isAll)
        result += CountInClaims(3, 3, ToDate, isAll)
        result += CountInClaims(3, 4, ToDate, isAll)
        result += CountInClaims(10, 1, ToDate, isAll)
        result += CountInClaims(10, 2, ToDate, isAll)
        result += CountInClaims(10, 3, ToDate, isAll)
        result += CountInClaims(10, 4, ToDate, isAll)
        Return result
    End Function

    ''' <summary>
    ''' Counts excluded claims for one queue and part after RegistryFacade.GetRootClaims has reduced
    ''' them, so only root rows are counted.
    ''' </summary>
    Public Function CountExClaims(ByVal QueueNo As Byte, ByVal Part As Byte,
                                  ByVal ToDate As DateTime) As Long
        Try
            _opLog.Warn("Начали подсчитывать количество исключённых требований CountExClaims")
            Dim result = RegistryFacade.GetRootClaims(_regFacade.GetExcluded(QueueNo, Part, ToDate, True)).Count()
            _opLog.Warn("Закончили подсчитывать количество исключённых требований CountExClaims")
            Return result
        Catch ex As Exception
            Throw New BOException("Ошибка при получении количества исключенных требований", ex)
        End Try
    End Function

    ''' <summary>
    ''' Counts creditor rows for one queue and part, skipping rows that carry a note and rows marked
    ''' is_moved. It counts rows rather than distinct contacts, and unlike the claim counters it
    ''' does not wrap errors in BOException.
    ''' </summary>
    Public Function CountCreditors(ByVal QueueNo As Byte, ByVal Part As Byte,
                                   ByVal ToDate As DateTime, ByVal isAll As Boolean) As Long
        _opLog.Warn("Начали подсчитывать количество кредиторов CountCreditors")
        Dim list = _regFacade.GetCreditors(QueueNo, Part, ToDate, isAll)
        Dim result = list.Where(Function(cr) (cr.IsnoteNull OrElse [String].IsNullOrEmpty(cr.note)) AndAlso
                                                         Not cr.is_moved).Count()
        _opLog.Warn("Закончили подсчитывать количество кредиторов CountCreditors")
        Return result
    End Function

    ''' <summary>
    ''' Counts distinct creditors across sixteen queue/part pairs: (1,1), (2,1), (3,1–4), (41,1),
    ''' (42,1), (43,1–4) and (44,1–4). Unlike the per-pair overload, no note or is_moved filter is
    ''' applied here.
    ''' </summary>
    Public Function CountCreditors(ByVal ToDate As DateTime, ByVal isAll As Boolean) As Long
        Dim list = New List(Of CreditorRegistryDS.CreditorRegistryRow)
        list.AddRange(_regFacade.GetCreditors(1, 1, ToDate, isAll))
        list.AddRange(_regFacade.GetCreditors(2, 1, ToDate, isAll))
        list.AddRange(_regFacade.GetCreditors(3, 1, ToDate, isAll))
        list.AddRange(_regFacade.GetCreditors(3, 2, ToDate, isAll))
        list.AddRange(_regFacade.GetCreditors(3, 3, ToDate, isAll))
        list.AddRange(_regFacade.GetCreditors(3, 4, ToDate, isAll))
        list.AddRange(_regFacade.GetCreditors(41, 1, ToDate, isAll))
        list.AddRange(_regFacade.GetCreditors(42, 1, ToDate, isAll))
        list.AddRange(_regFacade.GetCreditors(43, 1, ToDate, isAll))
        list.AddRange(_regFacade.GetCreditors(43, 2, ToDate, isAll))
        list.AddRange(_regFacade.GetCreditors(43, 3, ToDate, isAll))
        list.AddRange(_regFacade.GetCreditors(43, 4, ToDate, isAll))
        list.AddRange(_regFacade.GetCreditors(44, 1, ToDate, isAll))
        list.AddRange(_regFacade.GetCreditors(44, 2, ToDate, isAll))
        list.AddRange(_regFacade.GetCreditors(44, 3, ToDate, isAll))
        list.AddRange(_regFacade.GetCreditors(44, 4, ToDate, isAll))
        ' Deduplicating the combined list by contact_id is what makes the count per creditor:
        ' three rows for one contact in queues 1, 3 and 43 give 1.
        Return list.Select(Function(row) row.contact_id).Distinct().Count
    End Function

    ''' <summary>
    ''' Same distinct-contact count as the aggregate CountCreditors, but over queue 10 parts 1–4 in
    ''' place of queues 41–44, and always with isAll False.
    ''' </summary>
    Public Function CountCreditorsForReport(ByVal ToDate As DateTime) As Long
        Dim list = New List(Of CreditorRegistryDS.CreditorRegistryRow)
        list.AddRange(_regFacade.GetCreditors(1, 1, ToDate, False))
        list.AddRange(_regFacade.GetCreditors(2, 1, ToDate, False))
        list.AddRange(_regFacade.GetCreditors(3, 1, ToDate, False))
        list.AddRange(_regFacade.GetCreditors(3, 2, ToDate, False))
        list.AddRange(_regFacade.GetCreditors(3, 3, ToDate, False))
        list.AddRange(_regFacade.GetCreditors(3, 4, ToDate, False))
        list.AddRange(_regFacade.GetCreditors(10, 1, ToDate, False))
        list.AddRange(_regFacade.GetCreditors(10, 2, ToDate, False))
        list.AddRange(_regFacade.GetCreditors(10, 3, ToDate, False))
        list.AddRange(_regFacade.GetCreditors(10, 4, ToDate, False))
        Return list.Select(Function(row) row.contact_id).Distinct().Count
    End Function

    ''' <summary>
    ''' Sums claims for one queue and part up to ToDate. Each counted root claim adds either its
    ''' claim_sum or, when its status is 1, the amount from CreditorClaimHistoryBO.GetSumPaid, which
    ''' is asked for the current time rather than ToDate. Grouped claims add once per group.
    ''' </summary>
    Public Function TotalSumClaim(ByVal QueueNo As Byte, ByVal Part As Byte,
                                  ByVal ToDate As DateTime, ByVal isAll As Boolean) As Decimal
        Try
            _opLog.WarnFormat("{4}Начали подсчитывать сумму требований TotalSumClaim({0},{1},{2},{3})", QueueNo, Part, ToDate, isAll, vbTab)
            Dim result As Decimal = 0
            ' Shared by the lambda across rows: Sum enumerates the claims in order, so the first
            ' non-archived row of a group adds its amount and later rows of that group add zero.
            Dim SumGroups As New List(Of Guid)
            If isAll Then
                result = _regFacade.GetAllClaimsRoot(QueueNo, Part, ToDate).
                    Sum(Function(row As CreditorRegistryDS.CreditorClaimRow) As Decimal
                            If Not row.Isclaim_group_idNull Then
                                ' An archived grouped row returns 0 without registering its group,
                                ' so a later non-archived row of the same group can still be
                                ' counted. Example: rows g1 100, g1 100 and an ungrouped 50 sum to
                                ' 150.
                                If SumGroups.FindIndex(Function(c As Guid) c = row.claim_group_id) = -1 AndAlso Not row.is_archive Then
                                    SumGroups.Add(row.claim_group_id)
                                Else
                                    Return 0
                                End If
                            End If
                            ' Rows passing the group test, and all ungrouped rows, reach here; a
                            ' null status is treated like any status other than 1.
                            If Not row.IsstatusNull AndAlso row.status = 1 Then
                                Return CreditorClaimHistoryBO.GetSumPaid(row.claim_id, Date.Now, row.root_id, True)
                            Else
                                Return row.claim_sum
                            End If
                        End Function)
            Else
                ' Same lambda as the isAll branch; only the source differs, GetIncludeClaimsRoot
                ' instead of GetAllClaimsRoot.
                result = _regFacade.GetIncludeClaimsRoot(QueueNo, Part, ToDate).
                    Sum(Function(row As CreditorRegistryDS.CreditorClaimRow) As Decimal
                            If Not row.Isclaim_group_idNull Then
                                If SumGroups.FindIndex(Function(c As Guid) c = row.claim_group_id) = -1 AndAlso Not row.is_archive Then
                                    SumGroups.Add(row.claim_group_id)
                                Else
                                    Return 0
                                End If
                            End If
                            If Not row.IsstatusNull AndAlso row.status = 1 Then
                                Return CreditorClaimHistoryBO.GetSumPaid(row.claim_id, Date.Now, row.root_id, True)
                            Else
                                Return row.claim_sum
                            End If
                        End Function)
            End If
            _opLog.WarnFormat("{4}Закончили подсчитывать сумму требований TotalSumClaim({0},{1},{2},{3})", QueueNo, Part, ToDate, isAll, vbTab)
            Return result
        Catch ex As Exception
            Throw New BOException("Ошибка при получении суммы требований", ex)
        End Try
    End Function

    ''' <summary>
    ''' Variant of TotalSumClaim used by TotalSumClaimQueueForReportAU. The isAll branch is
    ''' identical; in the included branch a row that is not status 1 adds its claim_sum only when
    ''' its date_in is not after ToDate and it is its own root, otherwise zero. Its log messages
    ''' carry the TotalSumClaim name.
    ''' </summary>
    Public Function TotalSumClaimForReportAU(ByVal QueueNo As Byte, ByVal Part As Byte,
        ByVal ToDate As DateTime, ByVal isAll As Boolean) As Decimal
        Try
            _opLog.WarnFormat("{4}Начали подсчитывать сумму требований TotalSumClaim({0},{1},{2},{3})", QueueNo, Part, ToDate, isAll, vbTab)
            Dim result As Decimal = 0
            Dim SumGroups As New List(Of Guid)
            If isAll Then
                result = _regFacade.GetAllClaimsRoot(QueueNo, Part, ToDate).
                    Sum(Function(row As CreditorRegistryDS.CreditorClaimRow) As Decimal
                            If Not row.Isclaim_group_idNull Then
                                If SumGroups.FindIndex(Function(c As Guid) c = row.claim_group_id) = -1 AndAlso
                                    Not row.is_archive Then
                                    SumGroups.Add(row.claim_group_id)
                                Else
                                    Return 0
                                End If
                            End If
                            If Not row.IsstatusNull AndAlso row.status = 1 Then
                                Return CreditorClaimHistoryBO.GetSumPaid(row.claim_id, Date.Now, row.root_id, True)
                            Else
                                Return row.claim_sum
                            End If
                        End Function)
            Else
                result = _regFacade.GetIncludeClaimsRoot(QueueNo, Part, ToDate).
                    Sum(Function(row As CreditorRegistryDS.CreditorClaimRow) As Decimal
                            If Not row.Isclaim_group_idNull Then
                                If SumGroups.FindIndex(Function(c As Guid) c = row.claim_group_id) = -1 AndAlso Not row.is_archive Then
                                    SumGroups.Add(row.claim_group_id)
                                Else
                                    Return 0
                                End If
                            End If
                            If Not row.IsstatusNull AndAlso row.status = 1 Then
                                Return CreditorClaimHistoryBO.GetSumPaid(row.claim_id, Date.Now, row.root_id, True)
                            ElseIf row.date_in <= ToDate AndAlso row.claim_id = row.root_id Then
                                Return row.claim_sum
                            Else
                                Return 0
                            End If
                        End Function)
            End If
            _opLog.WarnFormat("{4}Закончили подсчитывать сумму требований TotalSumClaim({0},{1},{2},{3})", QueueNo, Part, ToDate, isAll, vbTab)
            Return result
        Catch ex As Exception
            Throw New BOException("Ошибка при получении суммы требований", ex)
        End Try
    End Function

    ''' <summary>
    ''' Sums repayments for one queue and part up to ToDate from root payment histories. Only roots
    ''' that head a claim in the same queue/part selection are kept, so payments whose claims sit in
    ''' other queues are left out, as the note below explains.
    ''' </summary>
    Public Function TotalSumPaid(ByVal QueueNo As Byte, ByVal Part As Byte,
                                 ByVal ToDate As DateTime, ByVal isAll As Boolean) As Double
        Try
            _opLog.WarnFormat("{4}Начали подсчитывать сумму погашений TotalSumPaid({0},{1},{2},{3}", QueueNo, Part, ToDate.ToString("dd.MM.yyyy"), isAll, vbTab)

            ' The part is converted with CreditorClaimBO.ConvertClaimPart before the cache lookup;
            ' the Boolean argument is True only for queue 3, part 3.
            Dim historiesByQueue = _regFacade.GetClaimHistoriesFromCache(QueueNo,
                            CreditorClaimBO.ConvertClaimPart(QueueNo, Part),
                            QueueNo = 3 And Part = 3, ToDate)
            ' Only root history rows are carried into the matching and the sum.
            Dim roots = RegistryFacade.GetRootHistories(historiesByQueue)

            Dim rootsOut = New List(Of CreditorRegistryDS.CreditorClaimHistoryRow)

            ' With no root histories the claim lookup is skipped, rootsOut stays empty and the
            ' result is zero.
            If roots.Count > 0 Then
                ' NOTE: Досчитываем корни, в вала присутствуют требования из других очередей, у которых тоже указыаны
                ' корни с более низкими очередями. Эти суммы не должны учитываться.
                Dim allClaims As IList(Of CreditorRegistryDS.CreditorClaimRow)
                ' Claims are chosen as in CountInClaims and TotalSumClaim, all or included by
                ' isAll, so the paid total follows the same set of claims.
                If isAll Then
                    allClaims = _regFacade.GetAllClaimsRoot(QueueNo, Part, ToDate)
                Else
                    allClaims = _regFacade.GetIncludeClaimsRoot(QueueNo, Part, ToDate)
                End If
                For Each row In roots
                    Dim hist As CreditorRegistryDS.CreditorClaimHistoryRow = row
                    ' A root history is kept when at least one selected claim has a root_id equal
                    ' to the history's claim_id. Example: a history for claim X is kept only if
                    ' some claim in this queue and part names X as its root.
                    Dim rootRows = allClaims.Where(Function(c) c.root_id = hist.claim_id)
                    If rootRows.Count > 0 Then rootsOut.Add(row)
                Next
            End If

            Dim roots2 As List(Of CreditorRegistryDS.CreditorClaimHistoryRow) = rootsOut.ToList()

            ' The kept roots' sum_paid values are added and returned as a Double.
            Dim result = roots2.Sum(Function(row) row.sum_paid)

            _opLog.WarnFormat("{4}Закончили подсчитывать сумму погашений TotalSumPaid({0},{1},{2},{3}", QueueNo, Part, ToDate.ToString("dd.MM.yyyy"), isAll, vbTab)

            Return result
        Catch ex As Exception
            Throw New BOException("Ошибка при получении суммы погашений", ex)
        End Try
    End Function

    ''' <summary>
    ''' Sums TotalSumClaim across the parts of one queue. A positive IncludePart replaces the part
    ''' list with that single part; otherwise queues 1, 2, 41 and 42 use part 1, queues 3, 10, 43,
    ''' 44 and 50 use parts 1–4, queue 4 is the sum of queues 41–44, and any other queue gives zero.
    ''' A positive ExcludePart is then subtracted.
    ''' </summary>
    Public Function TotalSumClaimQueue(ByVal QueueNo As Byte, ByVal ToDate As DateTime, ByVal isAll As Boolean,
                                       Optional ByVal ExcludePart As Byte = 0, Optional ByVal IncludePart As Byte = 0) As Decimal
        Try
            Dim result As Decimal = 0
            _opLog.Warn("Начали подсчитывать сумму требований по очереди TotalSumClaimQueue")
            If IncludePart > 0 Then
                result += TotalSumClaim(QueueNo, IncludePart, ToDate, isAll)
            Else
                Select Case QueueNo
                    Case 1, 2, 41, 42
                        result += TotalSumClaim(QueueNo, 1, ToDate, isAll)
                    Case 3, 10, 43, 44
                        result += TotalSumClaim(QueueNo, 1, ToDate, isAll)
                        result += TotalSumClaim(QueueNo, 2, ToDate, isAll)
                        result += TotalSumClaim(QueueNo, 3, ToDate, isAll)
                        result += TotalSumClaim(QueueNo, 4, ToDate, isAll)
                    Case 4 '4-я очередь включает в себя 41, 42, 43, 44
                        result += TotalSumClaim(41, 1, ToDate, isAll)
                        result += TotalSumClaim(42, 1, ToDate, isAll)
                        result += TotalSumClaim(43, 1, ToDate, isAll)
                        result += TotalSumClaim(43, 2, ToDate, isAll)
                        result += TotalSumClaim(43, 3, ToDate, isAll)
                        result += TotalSumClaim(43, 4, ToDate, isAll)
                        result += TotalSumClaim(44, 1, ToDate, isAll)
                        result += TotalSumClaim(44, 2, ToDate, isAll)
                        result += TotalSumClaim(44, 3, ToDate, isAll)
                        result += TotalSumClaim(44, 4, ToDate, isAll)
                    Case 50
                        result += TotalSumClaim(QueueNo, 1, ToDate, isAll)
                        result += TotalSumClaim(QueueNo, 2, ToDate, isAll)
                        result += TotalSumClaim(QueueNo, 3, ToDate, isAll)
                        result += TotalSumClaim(QueueNo, 4, ToDate, isAll)
                End Select
            End If

            ' The subtraction queries QueueNo as passed, so for queue 4 it asks about queue 4
            ' itself, not 41–44. Example: QueueNo 3 with ExcludePart 2 gives parts 1 + 2 + 3 + 4 −
            ' 2; IncludePart 2 with ExcludePart 2 gives zero.
            If ExcludePart > 0 Then
                result -= TotalSumClaim(QueueNo, ExcludePart, ToDate, isAll)
            End If
            _opLog.Warn("Закончили подсчитывать сумму требований по очереди TotalSumClaimQueue")
            Return result
        Catch ex As Exception
            Throw New BOException("Ошибка при получении суммы требований", ex)
        End Try
    End Function

    ''' <summary>
    ''' Same part selection and subtraction as TotalSumClaimQueue, applied to
    ''' TotalSumClaimForReportAU; it logs under the TotalSumClaimQueue name.
    ''' </summary>
    Public Function TotalSumClaimQueueForReportAU(ByVal QueueNo As Byte, ByVal ToDate As DateTime, ByVal isAll As Boolean,
        Optional ByVal ExcludePart As Byte = 0, Optional ByVal IncludePart As Byte = 0) As Decimal
        Try
            Dim result As Decimal = 0
            _opLog.Warn("Начали подсчитывать сумму требований по очереди TotalSumClaimQueue")
            If IncludePart > 0 Then
                result += TotalSumClaimForReportAU(QueueNo, IncludePart, ToDate, isAll)
            Else
                Select Case QueueNo
                    Case 1, 2, 41, 42
                        result += TotalSumClaimForReportAU(QueueNo, 1, ToDate, isAll)
                    Case 3, 10, 43, 44
                        result += TotalSumClaimForReportAU(QueueNo, 1, ToDate, isAll)
                        result += TotalSumClaimForReportAU(QueueNo, 2, ToDate, isAll)
                        result += TotalSumClaimForReportAU(QueueNo, 3, ToDate, isAll)
                        result += TotalSumClaimForReportAU(QueueNo, 4, ToDate, isAll)
                    Case 4 '4-я очередь включает в себя 41, 42, 43, 44
                        result += TotalSumClaimForReportAU(41, 1, ToDate, isAll)
                        result += TotalSumClaimForReportAU(42, 1, ToDate, isAll)
                        result += TotalSumClaimForReportAU(43, 1, ToDate, isAll)
                        result += TotalSumClaimForReportAU(43, 2, ToDate, isAll)
                        result += TotalSumClaimForReportAU(43, 3, ToDate, isAll)
                        result += TotalSumClaimForReportAU(43, 4, ToDate, isAll)
                        result += TotalSumClaimForReportAU(44, 1, ToDate, isAll)
                        result += TotalSumClaimForReportAU(44, 2, ToDate, isAll)
                        result += TotalSumClaimForReportAU(44, 3, ToDate, isAll)
                        result += TotalSumClaimForReportAU(44, 4, ToDate, isAll)
                    Case 50
                        result += TotalSumClaimForReportAU(QueueNo, 1, ToDate, isAll)
                        result += TotalSumClaimForReportAU(QueueNo, 2, ToDate, isAll)
                        result += TotalSumClaimForReportAU(QueueNo, 3, ToDate, isAll)
                        result += TotalSumClaimForReportAU(QueueNo, 4, ToDate, isAll)
                End Select
            End If

            If ExcludePart > 0 Then
                result -= TotalSumClaimForReportAU(QueueNo, ExcludePart, ToDate, isAll)
            End If
            _opLog.Warn("Закончили подсчитывать сумму требований по очереди TotalSumClaimQueue")
            Return result
        Catch ex As Exception
            Throw New BOException("Ошибка при получении суммы требований", ex)
        End Try
    End Function

    ''' <summary>
    ''' Sums TotalSumPaid across the parts of one queue, with IncludePart and ExcludePart handled as
    ''' in TotalSumClaimQueue, but with both parts required and isAll last. Queues 41–44 are not
    ''' listed on their own and give zero unless IncludePart is set, while queue 4 still sums them.
    ''' </summary>
    Public Function TotalSumPaidQueue(ByVal QueueNo As Byte, ByVal ToDate As DateTime,
                                       ByVal ExcludePart As Byte, ByVal IncludePart As Byte, ByVal isAll As Boolean) As Double
        Try

            Dim result As Double = 0
            _opLog.Warn("Начали подсчитывать сумму погашений по очереди TotalSumPaidQueue")

            If IncludePart > 0 Then
                result += TotalSumPaid(QueueNo, IncludePart, ToDate, isAll)
            Else
                Select Case QueueNo
                    Case 1, 2
                        result += TotalSumPaid(QueueNo, 1, ToDate, isAll)
                    Case 3, 10
                        result += TotalSumPaid(QueueNo, 1, ToDate, isAll)
                        result += TotalSumPaid(QueueNo, 2, ToDate, isAll)
                        result += TotalSumPaid(QueueNo, 3, ToDate, isAll)
                        result += TotalSumPaid(QueueNo, 4, ToDate, isAll)
                    Case 4 '4-я очередь включает в себя 41, 42, 43, 44
                        result += TotalSumPaid(41, 1, ToDate, isAll)
                        result += TotalSumPaid(42, 1, ToDate, isAll)
                        result += TotalSumPaid(43, 1, ToDate, isAll)
                        result += TotalSumPaid(43, 2, ToDate, isAll)
                        result += TotalSumPaid(43, 3, ToDate, isAll)
                        result += TotalSumPaid(43, 4, ToDate, isAll)
                        result += TotalSumPaid(44, 1, ToDate, isAll)
                        result += TotalSumPaid(44, 2, ToDate, isAll)
                        result += TotalSumPaid(44, 3, ToDate, isAll)
                        result += TotalSumPaid(44, 4, ToDate, isAll)
                    Case 50
                        result += TotalSumPaid(QueueNo, 1, ToDate, isAll)
                        result += TotalSumPaid(QueueNo, 2, ToDate, isAll)
                        result += TotalSumPaid(QueueNo, 3, ToDate, isAll)
                        result += TotalSumPaid(QueueNo, 4, ToDate, isAll)
                End Select
            End If

            If ExcludePart > 0 Then
                result -= TotalSumPaid(QueueNo, ExcludePart, ToDate, isAll)
            End If
            _opLog.Warn("Закончили подсчитывать сумму погашений по очереди TotalSumPaidQueue")
            Return result
        Catch ex As Exception
            Throw New BOException("Ошибка при получении суммы погашений", ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns a payment's share: computed afresh for a history that is its own root (root_id
    ''' equals hist_id), otherwise the stored percent column. A null root_id takes the stored value
    ''' here, whereas GetHistorySumRest computes in that case.
    ''' </summary>
    Public Function GetHistoryPercent(ByVal history As CreditorRegistryDS.CreditorClaimHistoryRow,
                                      ByVal queue As Byte, ByVal part As Byte) As Decimal
        Dim result As Decimal = decimal.Zero
        _opLog.Warn("Начали подсчитывать проценты по погашениям GetHistoryPercent")
        If Not history.Isroot_idNull AndAlso history.root_id = history.hist_id Then
            result = CalcHistoryPercent(history, queue, part)
        Else
            result = history.percent
        End If
        _opLog.Warn("Закончили подсчитывать проценты по погашениям GetHistoryPercent")
        Return result
    End Function

    ''' <summary>
    ''' Returns the balance left after a payment: computed by GetRestSumByHistoryId for a history
    ''' with no root or that is its own root, otherwise the stored sum_rest. The histories, claims,
    ''' dates and isCurrentQueue are passed through unchanged.
    ''' </summary>
    Public Function GetHistorySumRest(ByVal history As CreditorRegistryDS.CreditorClaimHistoryRow,
                                      ByVal histories As IEnumerable(Of CreditorRegistryDS.CreditorClaimHistoryRow),
                                      ByVal claimsByRootId As IEnumerable(Of CreditorRegistryDS.CreditorClaimRow),
                                      ByVal dateIn As Date, ByVal datePaid As Date,
                                      Optional ByVal isCurrentQueue As Boolean = False) As Decimal
        Dim result As Decimal = decimal.Zero
        _opLog.Warn("Начали подсчитывать сумму остатка по погашениям GetHistorySumRest")
        If history.Isroot_idNull OrElse history.root_id = history.hist_id Then
            result = GetRestSumByHistoryId(histories, claimsByRootId, dateIn, datePaid, history.hist_id, isCurrentQueue)
        Else
            result = history.sum_rest
        End If
        _opLog.Warn("Закончили подсчитывать сумму остатка по погашениям GetHistorySumRest")
        Return result
    End Function

    ''' <summary>
    ''' Divides the payment's sum_paid by the included-claims total as of the payment's date_in,
    ''' giving a fraction rather than a number out of 100. Queues 3, 10, 43, 44 and 50 use the sum
    ''' over parts 1–4 whatever part is passed; other queues use only the given part. Example:
    ''' sum_paid 250 against part totals 600 and 400 gives 0.25.
    ''' </summary>
    Public Function CalcHistoryPercent(ByVal history As CreditorRegistryDS.CreditorClaimHistoryRow,
                                       ByVal queue As Byte, ByVal part As Byte) As Decimal
        Dim result As Decimal = decimal.Zero
        _opLog.Warn("Начали подсчитывать проценты CalcHistoryPercent")
        Try
            Dim total As Decimal = decimal.Zero
            Select Case queue
                Case 3, 10, 43, 44, 50
                    total += TotalSumClaim(queue, 1, history.date_in, False)
                    total += TotalSumClaim(queue, 2, history.date_in, False)
                    total += TotalSumClaim(queue, 3, history.date_in, False)
                    total += TotalSumClaim(queue, 4, history.date_in, False)
                    result = history.sum_paid / total
                Case Else
                    result = history.sum_paid / TotalSumClaim(queue, part, history.date_in, False)
            End Select
        Catch
            result = decimal.Zero
        End Try
        _opLog.Warn("Закончили подсчитывать проценты CalcHistoryPercent")
        Return result
    End Function

    ''' <summary>
    ''' Returns a root claim's claim_sum less the sum_paid of root histories with date_in up to
    ''' dateIn and date_paid up to datePaid, or zero when no root claim survives the filter.
    ''' Example: claim_sum 1000 with qualifying payments 200 and 300 gives 500.
    ''' </summary>
    Public Shared Function CalcHistoryRestSum(ByVal histories As IEnumerable(Of CreditorRegistryDS.CreditorClaimHistoryRow),
                                              ByVal claimsByRootId As IEnumerable(Of CreditorRegistryDS.CreditorClaimRow),
                                              ByVal dateIn As Date, ByVal datePaid As Date) As Decimal
        _opLog.Warn("Начали подсчитывать оставшуюся сумму погашений CalcHistoryRestSum")
        ' Only the first claim decides the filter: if it is not included every claim is used; if
        ' its queue is current per CreditorClaimBO.IsQueueCurrent, claims are cut by claim_date;
        ' otherwise by date_in.
        Dim claims As IEnumerable(Of CreditorRegistryDS.CreditorClaimRow) = Nothing
        ' Same claim selection as GetRestSumByHistoryId, rows with null date_in included.
        If claimsByRootId.Count > 0 AndAlso claimsByRootId(0).include = False Then
            claims = claimsByRootId
        ElseIf claimsByRootId.Count > 0 AndAlso (CreditorClaimBO.IsQueueCurrent(claimsByRootId(0)._queue)) Then
            claims = claimsByRootId.Where(Function(c) c.claim_date <= dateIn)
        Else
            claims = claimsByRootId.Where(Function(c) c.Isdate_inNull OrElse c.date_in <= dateIn)
        End If
        ' When several roots remain, only the first is used.
        Dim allRoots As List(Of CreditorRegistryDS.CreditorClaimRow) = RegistryFacade.GetRootClaims(claims).ToList()
        Dim claim As CreditorRegistryDS.CreditorClaimRow = allRoots.ElementAtOrDefault(0)

        If claim Is Nothing Then Return decimal.Zero
        Dim result As Decimal = claim.claim_sum
        ' Every qualifying root payment is subtracted, in whatever order the rows come; no single
        ' payment is singled out as in GetRestSumByHistoryId.
        Dim histories2 = histories.Where(Function(h) h.date_in <= dateIn AndAlso h.date_paid <= datePaid)
        histories2 = RegistryFacade.GetRootHistories(histories2)
        For Each history In histories2
            result -= history.sum_paid
        Next
        _opLog.Warn("Закончили подсчитывать оставшуюся сумму погашений CalcHistoryRestSum")
        Return result
    End Function

    ''' <summary>
    ''' Returns the balance remaining right after payment historyId: starting from the root claim's
    ''' claim_sum, root payments are subtracted in date_in order until that payment has been taken
    ''' off. Claims are selected as in CalcHistoryRestSum, and zero is returned when no root claim
    ''' remains.
    ''' </summary>
    Public Shared Function GetRestSumByHistoryId(ByVal histories As IEnumerable(Of CreditorRegistryDS.CreditorClaimHistoryRow),
                                                 ByVal claimsByRootId As IEnumerable(Of CreditorRegistryDS.CreditorClaimRow),
                                                 ByVal dateIn As Date, ByVal datePaid As Date, ByVal historyId As Guid,
                                                 Optional ByVal isCurrentQueue As Boolean = False) As Decimal
        _opLog.Warn("Начали подсчитывать оставшуюся сумму по погашениям по ID GetRestSumByHistoryId")
        Dim claims As IEnumerable(Of CreditorRegistryDS.CreditorClaimRow) = Nothing
        If claimsByRootId.Count > 0 AndAlso claimsByRootId(0).include = False Then
            claims = claimsByRootId
        ElseIf claimsByRootId.Count > 0 AndAlso (CreditorClaimBO.IsQueueCurrent(claimsByRootId(0)._queue)) Then
            claims = claimsByRootId.Where(Function(c) c.claim_date <= dateIn)
        Else
            claims = claimsByRootId.Where(Function(c) c.Isdate_inNull OrElse c.date_in <= dateIn)
        End If

        Dim allRoots As List(Of CreditorRegistryDS.CreditorClaimRow) = RegistryFacade.GetRootClaims(claims).ToList()
        Dim claim As CreditorRegistryDS.CreditorClaimRow = allRoots.ElementAtOrDefault(0)

        If claim Is Nothing Then Return decimal.Zero
        Dim result As Decimal = claim.claim_sum
        ' isCurrentQueue drops the date_in bound, leaving only date_paid up to datePaid.
        Dim histories2 = histories.Where(Function(h) If(isCurrentQueue, True, h.date_in <= dateIn) AndAlso h.date_paid <= datePaid)
        ' The order matters because the running balance depends on which payments precede
        ' historyId. Example: claim 1000 with payments by date of 200, 300 (historyId) and 100
        ' gives 500.
        histories2 = RegistryFacade.GetRootHistories(histories2).OrderBy(Function(h) h.date_in)
        For Each history In histories2
            result -= history.sum_paid
            ' Returns as soon as the payment is found, so later payments and the closing log line
            ' are skipped; if historyId is absent, the balance after all qualifying payments is
            ' returned.
            If history.hist_id = historyId Then
                Return result
            End If
        Next
        _opLog.Warn("Закончили подсчитывать оставшуюся сумму по погашениям по ID GetRestSumByHistoryId")
        Return result
    End Function

    ''' <summary>
    ''' Sets the pledge row's percent to pawn_sum divided by the claim_sum of the claim it secures,
    ''' as a fraction; an empty claim list sets it to null.
    ''' </summary>
    Public Shared Sub CalcPawnPercent(ByVal pawn As CreditorRegistryDS.CreditorClaimPawnRow,
                                      ByVal claimRootId As Guid,
                                      ByVal allClaims As IEnumerable(Of CreditorRegistryDS.CreditorClaimRow))
        _opLog.Warn("Начали подсчитывать залоговые проценты CalcPawnPercent")
        If Not allClaims.Any Then
            pawn.Set_percentNull()
            Return
        End If
        ' The claim is chosen in order: the root claim itself (claim_id and root_id both equal
        ' claimRootId), then an excluded claim under that root, then the first row of the
        ' non-empty list.
        Dim claim As CreditorRegistryDS.CreditorClaimRow = _
            allClaims.FirstOrDefault(Function(c) c.claim_id = claimRootId AndAlso c.root_id = claimRootId)
        If claim Is Nothing Then
            claim = allClaims.FirstOrDefault(Function(c) c.root_id = claimRootId AndAlso c.include = False)
            If claim Is Nothing Then claim = allClaims.ElementAtOrDefault(0)
        End If
        Dim percent = 0.0
        Try
            ' Example: pawn_sum 300 against claim_sum 1200 gives 0.25. A division that throws
            ' leaves 0 stored; a result that is infinite or NaN clears the column instead.
            percent = CDbl(pawn.pawn_sum / claim.claim_sum)
        Catch
            percent = 0.0
        End Try
        If Double.IsInfinity(percent) OrElse Double.IsNaN(percent) Then
            pawn.Set_percentNull()
        Else
            pawn._percent = percent
        End If
        _opLog.Warn("Закончили подсчитывать залоговые проценты CalcPawnPercent")
    End Sub

    ''' <summary>
    ''' Same calculation as CalcPawnPercent, but the claim is the first root claim among the rows of
    ''' co-creditor group claimGroupId.
    ''' </summary>
    Public Shared Sub CalcPawnPercentForCoCreditors(ByVal pawn As CreditorRegistryDS.CreditorClaimPawnRow,
                                                    ByVal claimGroupId As Guid,
                                                    ByVal allClaims As IEnumerable(Of CreditorRegistryDS.CreditorClaimRow))
        _opLog.Warn("Начали подсчитывать залоговые проценты по сокредиторам CalcPawnPercentForCoCreditors")
        Dim includeBound = pawn.date_in
        ' Only rows whose claim_group_id is set and equals claimGroupId; rows with a null group
        ' never match.
        Dim claims = allClaims.Where(Function(c) Not c.Isclaim_group_idNull AndAlso c.claim_group_id = claimGroupId)
        ' When the group's first claim is included, only claims with date_in up to the pledge's
        ' date_in, or with none, are considered, so a later co-creditor entry does not change an
        ' earlier pledge's share.
        If claims.Count > 0 AndAlso claims(0).include = True Then
            claims = claims.Where(Function(c) c.Isdate_inNull OrElse c.date_in <= includeBound)
        End If
        ' With no matching rows the claim is Nothing, the division throws inside the Try, and the
        ' percent is stored as 0 rather than null.
        Dim claim As CreditorRegistryDS.CreditorClaimRow = RegistryFacade.GetRootClaims(claims).ElementAtOrDefault(0)
        Dim percent = 0.0
        Try
            percent = CDbl(pawn.pawn_sum / claim.claim_sum)
        Catch
            percent = 0.0
        End Try
        If Double.IsInfinity(percent) OrElse Double.IsNaN(percent) Then
            pawn.Set_percentNull()
        Else
            pawn._percent = percent
        End If
        _opLog.Warn("Закончили подсчитывать залоговые проценты по сокредиторам CalcPawnPercentForCoCreditors")
    End Sub

    ''' <summary>
    ''' Total voting-claim sum for one creditor, delegating to the private overload with CreditorId
    ''' as the filter.
    ''' </summary>
    Public Function GetTotalClaimSumOneCreditor(ByVal CreditorId As Guid,
                                                ByVal ToDate As DateTime, Optional ByVal repr_status As Long = -1) As Double _
        Implements IRegistryTotalsCalculator.GetTotalClaimSumOneCreditor

        _opLog.Warn("Начали подсчитывать общую сумму требований для одного кредитора GetTotalClaimSumOneCreditor")

        Dim result = GetTotalClaimSumAllCreditor(ToDate, CreditorId)

        _opLog.Warn("Закончили подсчитывать общую сумму требований для одного кредитора GetTotalClaimSumOneCreditor")

        Return result
    End Function

    ''' <summary>
    ''' Total over all creditors; Guid.Empty is the private overload's signal for no creditor
    ''' filter.
    ''' </summary>
    Public Function GetTotalClaimSumAllCreditor(ByVal ToDate As DateTime, Optional ByVal repr_status As Long = -1) As Double Implements _
        IRegistryTotalsCalculator.GetTotalClaimSumAllCreditor
        Return GetTotalClaimSumAllCreditor(ToDate, Guid.Empty)
    End Function

    Private Function GetTotalClaimSumAllCreditor(ByVal ToDate As DateTime,
                                                 ByVal CreditorId As Guid) As Double
        _opLog.Warn("Начали подсчитывать общую сумму требований по всем кредиторам GetTotalClaimSumAllCreditor")

        Dim creditorsId As Guid() = Nothing
        ' A non-empty id becomes a one-element filter; Guid.Empty leaves creditorsId Nothing,
        ' which is passed to RegistryFacade.CalculateSumClaims as the filter argument.
        If CreditorId <> Guid.Empty Then
            creditorsId = New Guid() {CreditorId}
        End If
        Dim result As Double = 0
        ' Parts are converted with CreditorClaimBO.ConvertClaimPart here because GetSumClaims
        ' hands its part to the cache as given. The pairs covered are (1,1), (2,1), (3,1–4),
        ' (10,1–4), (41,1), (42,1), (43,1–4), (44,1–4) and (50,1–4), twenty-four in all.
        result += GetSumClaims(ToDate, 1, CreditorClaimBO.ConvertClaimPart(1, 1), creditorsId)
        result += GetSumClaims(ToDate, 2, CreditorClaimBO.ConvertClaimPart(2, 1), creditorsId)

        result += GetSumClaims(ToDate, 3, CreditorClaimBO.ConvertClaimPart(3, 1), creditorsId)
        result += GetSumClaims(ToDate, 3, CreditorClaimBO.ConvertClaimPart(3, 2), creditorsId)
        result += GetSumClaims(ToDate, 3, CreditorClaimBO.ConvertClaimPart(3, 3), creditorsId)
        result += GetSumClaims(ToDate, 3, CreditorClaimBO.ConvertClaimPart(3, 4), creditorsId)

        result += GetSumClaims(ToDate, 10, CreditorClaimBO.ConvertClaimPart(10, 1), creditorsId)
        result += GetSumClaims(ToDate, 10, CreditorClaimBO.ConvertClaimPart(10, 2), creditorsId)
        result += GetSumClaims(ToDate, 10, CreditorClaimBO.ConvertClaimPart(10, 3), creditorsId)
        result += GetSumClaims(ToDate, 10, CreditorClaimBO.ConvertClaimPart(10, 4), creditorsId)

        result += GetSumClaims(ToDate, 41, CreditorClaimBO.ConvertClaimPart(41, 1), creditorsId)
        result += GetSumClaims(ToDate, 42, CreditorClaimBO.ConvertClaimPart(42, 1), creditorsId)
        result += GetSumClaims(ToDate, 43, CreditorClaimBO.ConvertClaimPart(43, 1), creditorsId)
        result += GetSumClaims(ToDate, 43, CreditorClaimBO.ConvertClaimPart(43, 2), creditorsId)
        result += GetSumClaims(ToDate, 43, CreditorClaimBO.ConvertClaimPart(43, 3), creditorsId)
        result += GetSumClaims(ToDate, 43, CreditorClaimBO.ConvertClaimPart(43, 4), creditorsId)
        result += GetSumClaims(ToDate, 44, CreditorClaimBO.ConvertClaimPart(44, 1), creditorsId)
        result += GetSumClaims(ToDate, 44, CreditorClaimBO.ConvertClaimPart(44, 2), creditorsId)
        result += GetSumClaims(ToDate, 44, CreditorClaimBO.ConvertClaimPart(44, 3), creditorsId)
        result += GetSumClaims(ToDate, 44, CreditorClaimBO.ConvertClaimPart(44, 4), creditorsId)

        Dim queue_50 As Byte = 50
        result += GetSumClaims(ToDate, queue_50, CreditorClaimBO.ConvertClaimPart(queue_50, 1), creditorsId)
        result += GetSumClaims(ToDate, queue_50, CreditorClaimBO.ConvertClaimPart(queue_50, 2), creditorsId)
        result += GetSumClaims(ToDate, queue_50, CreditorClaimBO.ConvertClaimPart(queue_50, 3), creditorsId)
        result += GetSumClaims(ToDate, queue_50, CreditorClaimBO.ConvertClaimPart(queue_50, 4), creditorsId)

        ' The buildings registry is located through a manager-procedure id derived from the
        ' constructor arguments and read as of the same ToDate; its claims are added on top of the
        ' queue sums.
        Dim manProcId = ManagerProcedureBO.GetManProcID(_args.ManagerId, _args.ProcedureId, _args.DeptorId, Nothing)
        Dim regFacade = New RegistryBuildingsFacade(manProcId, ToDate, Guid.Empty, Nothing)
        ' Each building data block is summed separately with the same creditor filter.
        result += regFacade.BuildingsRegistryData.Sum(
                           Function(d As BuildingRegistryData) GetSumClaimsByBuildings(d, creditorsId))

        _opLog.Warn("Закончили подсчитывать общую сумму требований по всем кредиторам GetTotalClaimSumAllCreditor")

        Return result
    End Function

    ''' <summary>
    ''' Sums claims that can vote (canvote) for one queue and already-converted part, together with
    ''' their histories, through RegistryFacade.CalculateSumClaims in Creditors mode.
    ''' </summary>
    Private Function GetSumClaims(ByVal bydate As DateTime, ByVal queue As Byte,
                                  ByVal part As Byte, Optional ByVal creditorsId As IEnumerable(Of Guid) = Nothing) As Double
        _opLog.Warn("Начали подсчитывать сумму требований GetSumClaims")
        Dim claimsByQueue As IEnumerable(Of CreditorRegistryDS.CreditorClaimRow) = _
            _regFacade.GetClaimsFromCache(queue, part, bydate)
        claimsByQueue = claimsByQueue.Where(Function(c) c.canvote)
        ' The history lookup passes False for the flag that TotalSumPaid sets only for queue 3,
        ' part 3.
        Dim historiesByQueue As IEnumerable(Of CreditorRegistryDS.CreditorClaimHistoryRow) = _
            _regFacade.GetClaimHistoriesFromCache(queue, part, False, bydate)
        Dim res = RegistryFacade.CalculateSumClaims(AssemblyType.Creditors, claimsByQueue, historiesByQueue, creditorsId)
        _opLog.Warn("Закончили подсчитывать сумму требований GetSumClaims")
        Return res
    End Function

    ''' <summary>
    ''' Sums one building data block through CalculateSumClaims in Builders mode: claim and history
    ''' rows are unwrapped from their building rows, and claims are filtered by include rather than
    ''' canvote.
    ''' </summary>
    Private Function GetSumClaimsByBuildings(ByVal data As BuildingRegistryData,
                                             Optional ByVal creditorsId As IEnumerable(Of Guid) = Nothing) As Double

        _opLog.Warn("Начали подсчитывать сумму требований по застройщикам GetSumClaimsByBuildings")
        Dim claims As List(Of BuildingClaimRow) = data.GetClaimRows()
        Dim claimsByQueue As IEnumerable(Of CreditorRegistryDS.CreditorClaimRow) = _
            From c As BuildingClaimRow In claims Select c.Claim
        claimsByQueue = claimsByQueue.Where(Function(c) c.include)
        Dim histories As List(Of ClaimHistoryBuildingRow) = data.GetHistoryRows()
        Dim historiesByQueue As List(Of CreditorRegistryDS.CreditorClaimHistoryRow) = _
            (From h As ClaimHistoryBuildingRow In histories Select h.History).ToList()

        Dim res = RegistryFacade.CalculateSumClaims(
            AssemblyType.Builders, claimsByQueue, historiesByQueue, creditorsId)
        _opLog.Warn("Закончили подсчитывать сумму требований по застройщикам GetSumClaimsByBuildings")
        Return res
    End Function
End Class
