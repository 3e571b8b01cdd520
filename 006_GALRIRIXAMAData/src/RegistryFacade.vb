' Builds creditor-registry summaries for one managed procedure: per-queue totals and per-creditor
' claim lines for a report table, plus filtered lists of registry rows, claims, claim histories
' and pledges. The BO layer fills CreditorRegistryDS datasets; their rows are sorted through
' DataViews, cut down to rows that no other row in the list supersedes by next_id (the GetRoot
' helpers), and filtered by exclusion date against the report date. For the report, GetQueueTable
' calls FillSummParts and GetClaimsForQueueTable, which load data through AddData and the
' Get...ListByQueue functions. Instance members hold the procedure arguments, a string-keyed cache
' of queue lists and a snapshot of all claims, which GetExcluded and GetCreditors read.
Imports GALRIRIX.AMA.CommonLibrary
Imports GALRIRIX.EFRSB.Data.DS
Imports GALRIRIX.AMA.Data.Common
Imports GALRIRIX.AMA.Data.DS.RegistryTotalsDSTableAdapters
Imports GALRIRIX.AMA.Data.BO

''' <summary>
''' Shared members need only a RegistryTotalsArgs per call. Instance members depend on the
''' constructor having loaded _claims and on _args for every cache fill.
''' </summary>
Public Class RegistryFacade

#Region "Fields"
    ''' <summary>
    ''' Supplies ManProcId and ProcedureId to every cache fill and to ProcedureType.
    ''' </summary>
    Private _args As RegistryTotalsArgs
    ''' <summary>
    ''' Maps keys built by GetHashName to lists already loaded. Entries are added once and never
    ''' replaced for the life of the instance.
    ''' </summary>
    Private _cache As New Hashtable
    ''' <summary>
    ''' Every claim row of the procedure, loaded once in the constructor. GetExcluded looks up root
    ''' claims here by claim_id.
    ''' </summary>
    Private _claims As New List(Of CreditorRegistryDS.CreditorClaimRow)
    ''' <summary>
    ''' Guid.Empty means the procedure type has not been resolved yet.
    ''' </summary>
    Private _procedureType As Guid = Guid.Empty
    Protected Shared _log As log4net.ILog = log4net.LogManager.GetLogger(GetType(RegistryFacade))

#End Region

#Region "Public Properties"
    ''' <summary>
    ''' Row definitions for a debtor that is not a builder. GetQueueTable walks them in array order,
    ''' so this order is the output order. Rows for queues 4 and 50 are emitted only when
    ''' RegistryOff is set.
    ''' </summary>
    Public Shared QueueDataSimple As QueueItem() = {
        New QueueItem(1, 0, 0, "Первая очередь всего, в том числе:"),
        New QueueItem(2, 0, 0, "Вторая очередь всего, в том числе:"),
        New QueueItem(3, 0, 0, "Третья очередь всего, в том числе:"),
        New QueueItem(3, 1, 0, "Третья очередь: требования, обеспеченные залогом, всего, в том числе:"),
        New QueueItem(3, 2, 0, "Третья очередь: требования, не обеспеченные залогом, всего, в том числе:"),
        New QueueItem(3, 3, 0, "Третья очередь: проценты"),
        New QueueItem(3, 4, 0, "Третья очередь: штрафы, пени"),
        New QueueItem(4, 0, 0, "Справочно: требования, учитываемые за реестром:"),
        New QueueItem(50, 0, 0, "Справочно: требования очередности предшествующей распределению ликвидационной квоты")
        }

    ''' <summary>
    ''' Definitions for a builder debtor. Queue 10 carries the rows labelled as the third queue, and
    ''' queue 3 carries the rows labelled as the fourth.
    ''' </summary>
    Public Shared QueueDataBuilder As QueueItem() = {
        New QueueItem(1, 0, 0, "Первая очередь всего, в том числе:"),
        New QueueItem(2, 0, 0, "Вторая очередь всего, в том числе:"),
        New QueueItem(10, 0, 0, "Третья очередь всего, в том числе:"),
        New QueueItem(10, 1, 0, "Третья очередь: требования, обеспеченные залогом, всего, в том числе:"),
        New QueueItem(10, 2, 0, "Третья очередь: требования, не обеспеченные залогом, всего, в том числе:"),
        New QueueItem(10, 3, 0, "Третья очередь: проценты"),
        New QueueItem(10, 4, 0, "Третья очередь: штрафы, пени"),
        New QueueItem(3, 0, 0, "Четвертая очередь всего, в том числе:"),
        New QueueItem(3, 1, 0, "Четвертая очередь: требования, обеспеченные залогом, всего, в том числе:"),
        New QueueItem(3, 2, 0, "Четвертая очередь: требования, не обеспеченные залогом, всего, в том числе:"),
        New QueueItem(3, 3, 0, "Четвертая очередь: проценты"),
        New QueueItem(3, 4, 0, "Четвертая очередь: штрафы, пени"),
        New QueueItem(4, 0, 0, "Справочно: требования, учитываемые за реестром:"),
        New QueueItem(50, 0, 0, "Справочно: требования очередности предшествующей распределению ликвидационной квоты")
        }

    ''' <summary>
    ''' Chooses the builder table when DeptorBO.IsBuilder is true for the debtor. The BO check runs
    ''' on every access.
    ''' </summary>
    Private Shared ReadOnly Property QueueData(deptorId As Guid) As QueueItem()
        Get
            If BO.DeptorBO.IsBuilder(deptorId) Then
                Return QueueDataBuilder
            Else
                Return QueueDataSimple
            End If
        End Get
    End Property
    Public Shared ReprCanVoteData As ReprCanVote() = {
        New ReprCanVote(3, 2, -1, Guid.Empty),
        New ReprCanVote(3, 1, -1, GetGuid(ManagerProcedureType.N)),
        New ReprCanVote(10, 2, -1, Guid.Empty),
        New ReprCanVote(10, 1, -1, GetGuid(ManagerProcedureType.N)),
        New ReprCanVote(2, 1, 2, Guid.Empty)
        }

#End Region

#Region "Properties"
    ''' <summary>
    ''' Fills the cache on first request for this queue, part and day. Later calls return the same
    ''' list object.
    ''' </summary>
    Private ReadOnly Property GetCreditorsFromCache(queue As Byte, part As Byte, bydate As Date) As IList(Of CreditorRegistryDS.CreditorRegistryRow)
        Get
            Dim name = GetHashName("GetCreditorRegistryListByQueue", queue, part, bydate)
            If Not _cache.Contains(name) Then
                _cache.Add(name, GetCreditorRegistryListByQueue(_args, queue, part, bydate))
            End If
            Return _cache(name)
        End Get
    End Property

    ''' <summary>
    ''' The cache key leaves out isPercentPart, so whichever flag is passed first fixes the cached
    ''' list for that queue, part and day.
    ''' </summary>
    Protected Friend ReadOnly Property GetClaimHistoriesFromCache(queue As Byte, part As Byte, isPercentPart As Boolean, bydate As Date) As IList(Of CreditorRegistryDS.CreditorClaimHistoryRow)
        Get
            Dim name = GetHashName("GetCreditorClaimHistoryListByQueue", queue, part, bydate)
            If Not _cache.Contains(name) Then
                _cache.Add(name, GetCreditorClaimHistoryListByQueue(_args, queue, part, isPercentPart, bydate, False))
            End If

            Return _cache(name)
        End Get
    End Property

    ''' <summary>
    ''' Queries with the part exactly as given. GetAllClaims converts it with ConvertClaimPart
    ''' before calling here.
    ''' </summary>
    Protected Friend ReadOnly Property GetClaimsFromCache(queue As Byte, part As Byte, bydate As Date) As IList(Of CreditorRegistryDS.CreditorClaimRow)
        Get
            Dim name = GetHashName("GetCreditorClaimListByQueue", queue, part, bydate)
            If Not _cache.Contains(name) Then
                _cache.Add(name, GetCreditorClaimListByQueue(_args, queue, part, bydate))
            End If
            Return _cache(name)
        End Get
    End Property

    ''' <summary>
    ''' Resolves the parent procedure of ProcedureId and falls back to ProcedureId itself when no
    ''' parent is found. Guid.Empty is the "not loaded" marker, so an all-empty result is looked up
    ''' again on each read.
    ''' </summary>
    Protected Friend ReadOnly Property ProcedureType As Guid
        Get
            If _procedureType = Guid.Empty Then
                _procedureType = BO.ManagerProcedureBO.DefineParentId(_args.ProcedureId)
                If _procedureType = Guid.Empty Then _procedureType = _args.ProcedureId
            End If

            Return _procedureType
        End Get
    End Property

#End Region

#Region "Ctor..."

    ''' <summary>
    ''' Loads every claim of the procedure into a local dataset and copies its rows into _claims, so
    ''' later calls to GetExcluded need no query.
    ''' </summary>
    Protected Friend Sub New(args As RegistryTotalsArgs)
        _args = args
        Dim ds As CreditorRegistryDS = New CreditorRegistryDS
        CreditorClaimBO.GetList2(args.ManProcId, ds, 0, 0, False, False, True)
        Dim crRoot As New List(Of Guid)
        For Each claim As CreditorRegistryDS.CreditorClaimRow In ds.CreditorClaim
            _claims.Add(claim)
        Next
    End Sub

#End Region

#Region "GetQueueTable"


    ''' <summary>
    ''' Produces the report table for the debtor's queue layout. Each definition is cloned and given
    ''' claimed (Sum) and paid (Cancel) totals from one calculator, divided by 1000 when IsThousand
    ''' is set. Its share is then computed, and parts and per-claim lines are added as the settings
    ''' allow. Running totals become "Итого:" and "Всего:" rows. Example: a claim total of 1,250,000
    ''' with IsThousand gives Sum = 1250.
    ''' </summary>
    Public Shared Function GetQueueTable(ByVal sett As RegistryTotalsArgs,
                                         ByVal bydate As Date,
                                         ByVal IsThousand As Boolean,
                                         ByVal deptorId As Guid,
                                         Optional ByVal printQueue3 As Boolean = False) As List(Of QueueItem)

        Dim totalSumClaim As Double = 0, totalSumPaid As Double = 0
        ' IIf yields an Object, so CInt is needed. div is 1000 or 1, so dividing never fails.
        Dim div = CInt(IIf(IsThousand, 1000, 1))
        Dim result As New List(Of QueueItem)


        ' One calculator serves every row and, through FillSummParts, every part, so its inputs
        ' are fixed for the whole table.
        Dim regTotals = New RegistryTotalsCalculator(sett)
        Dim items = QueueData(deptorId)
        For Each queueDef As QueueItem In items
            ' Cloning keeps the shared static definition arrays unchanged between calls.
            Dim item As QueueItem = queueDef.Clone


            Dim exclude As Byte = queueDef.Exclude

            item.Cancel = regTotals.TotalSumPaidQueue(queueDef.Number, bydate, exclude, queueDef.Include, False) / div

            item.Sum = regTotals.TotalSumClaimQueue(queueDef.Number, bydate, False, exclude, queueDef.Include) / div
            item.CalculatePercent()

            ' Only whole-queue rows (Include = 0) add to the running totals. The addition comes
            ' before the queue 4 and 50 skip below, so those queues still count towards "Всего:".
            If queueDef.Include = 0 Then
                totalSumClaim += item.Sum
                totalSumPaid += item.Cancel
            End If

            ' Queue 4, queues 41 to 44 and queue 50 are left out entirely, with no row, parts or
            ' claims, unless RegistryOff is set.
            If (queueDef.Number = 4 OrElse (queueDef.Number >= 41 AndAlso queueDef.Number <= 44) OrElse queueDef.Number = 50) AndAlso Not sett.RegistryOff Then
                Continue For
            Else
                ' When AdvancedQueue3 or AdvancedQueue10 is off, only the whole-queue row of queue
                ' 3 or 10 is dropped. Its sub-part rows (Include > 0) are still added.
                If Not ((queueDef.Number = 3 AndAlso sett.AdvancedQueue3 = False) OrElse (queueDef.Number = 10 AndAlso sett.AdvancedQueue10 = False)) OrElse queueDef.Include > 0 Then
                    result.Add(item)
                End If
                ' The item is already in the result list, so filling its parts here still reaches
                ' the output. Only whole-queue rows get parts.
                If item.Include = 0 Then
                    FillSummParts(regTotals, item, bydate)
                End If
                ' Queues 1 and 2 list their claims under the whole-queue row. Queues 3 and 10 list
                ' claims only under sub-part rows, and only when both the matching advanced flag
                ' and printQueue3 are set.
                If ((queueDef.Number = 1 AndAlso sett.AdvancedQueue1) OrElse
                                            (queueDef.Number = 2 AndAlso sett.AdvancedQueue2) OrElse
                                            (queueDef.Number = 10 AndAlso sett.AdvancedQueue10 AndAlso queueDef.Include > 0 AndAlso printQueue3 = True) OrElse
                                            (queueDef.Number = 3 AndAlso sett.AdvancedQueue3 AndAlso queueDef.Include > 0 AndAlso printQueue3 = True)) Then
                    item.Claims.AddRange(GetClaimsForQueueTable(sett, bydate, queueDef.Number, queueDef.Include, div))
                End If

                ' "Итого:" follows the last sub-part row of queue 3. In the builder table that row
                ' comes after queue 10's rows, so the subtotal covers queues 1, 2, 10 and 3.
                If queueDef.Number = 3 AndAlso queueDef.Include = 4 Then
                    result.Add(QueueItem.CreateTotalItem("Итого:", totalSumClaim, totalSumPaid))
                End If
            End If
        Next
        ' The grand total appears under the same condition that lets queues 4 and 50 into the
        ' table.
        If sett.RegistryOff Then
            result.Add(QueueItem.CreateTotalItem("Всего:", totalSumClaim, totalSumPaid))
        End If
        Return result
    End Function

#End Region

#Region "Вспомогательные функции для вывода очередей"
    ''' <summary>
    ''' Rebuilds the part breakdown from scratch. Queue 4 is spread over sub-queues 41 to 44. Any
    ''' queue number not listed leaves Parts empty.
    ''' </summary>
    Public Shared Sub FillSummParts(regTotals As RegistryTotalsCalculator, queue As QueueItem, bydate As Date)
        queue.Parts.Clear()
        Select Case queue.Number
            Case 1, 2
                queue.Parts.Add(FillSummPart(regTotals, queue.Number, 1, bydate))

            Case 3, 10
                queue.Parts.Add(FillSummPart(regTotals, queue.Number, 1, bydate))
                queue.Parts.Add(FillSummPart(regTotals, queue.Number, 2, bydate))
                queue.Parts.Add(FillSummPart(regTotals, queue.Number, 3, bydate))
                queue.Parts.Add(FillSummPart(regTotals, queue.Number, 4, bydate))
            Case 4
                queue.Parts.Add(FillSummPart(regTotals, 41, 1, bydate))
                queue.Parts.Add(FillSummPart(regTotals, 42, 1, bydate))
                queue.Parts.Add(FillSummPart(regTotals, 43, 1, bydate))
                queue.Parts.Add(FillSummPart(regTotals, 43, 2, bydate))
                queue.Parts.Add(FillSummPart(regTotals, 43, 3, bydate))
                queue.Parts.Add(FillSummPart(regTotals, 43, 4, bydate))
                queue.Parts.Add(FillSummPart(regTotals, 44, 1, bydate))
                queue.Parts.Add(FillSummPart(regTotals, 44, 2, bydate))
                queue.Parts.Add(FillSummPart(regTotals, 44, 3, bydate))
                queue.Parts.Add(FillSummPart(regTotals, 44, 4, bydate))
            Case 50
                queue.Parts.Add(FillSummPart(regTotals, queue.Number, 1, bydate))
                queue.Parts.Add(FillSummPart(regTotals, queue.Number, 2, bydate))
                queue.Parts.Add(FillSummPart(regTotals, queue.Number, 3, bydate))
                queue.Parts.Add(FillSummPart(regTotals, queue.Number, 4, bydate))
        End Select
    End Sub

    ''' <summary>
    ''' For sub-queues 41 to 44 the part number shown is remapped, while the totals are still
    ''' computed with the original part. Example: (43, 2) creates PartItem(32) filled from
    ''' TotalSumClaim(43, 2).
    ''' </summary>
    Private Shared Function FillSummPart(regTotals As RegistryTotalsCalculator, num_queue As Byte, num_part As Byte, bydate As Date) As PartItem
        Dim part = num_part
        If num_queue >= 41 AndAlso num_queue <= 44 Then part = SetPartOutOfRegistry(num_queue, num_part)
        Dim newPart = New PartItem(part)
        newPart.Cancel = regTotals.TotalSumPaid(num_queue, num_part, bydate, False)
        newPart.Sum = regTotals.TotalSumClaim(num_queue, num_part, bydate, False)
        newPart.CalculatePercent()
        Return newPart
    End Function

    ''' <summary>
    ''' Maps 41 to 11 and 42 to 21 whatever the part. 43 adds 30 to the part, and any other queue
    ''' adds 40. Example: (44, 3) returns 43.
    ''' </summary>
    Public Shared Function SetPartOutOfRegistry(queue As Byte, part As Byte) As Byte
        Select Case queue
            Case 41 : Return 11
            Case 42 : Return 21
            Case 43
                Return CType(30 + part, Byte)
            Case Else
                Return CType(40 + part, Byte)
        End Select
    End Function

    ''' <summary>
    ''' Returns one ClaimItem per claim still in force at bydate, or one per claim group. Each item
    ''' carries the creditor name, the status, sums divided by division and the list of payment
    ''' dates. Group lines join the member names and total the group's payment history. Single-claim
    ''' lines take their name and INN from the registry rows and total the root claim's payments.
    ''' </summary>
    Public Shared Function GetClaimsForQueueTable(ByVal sett As RegistryTotalsArgs,
                                                  ByVal bydate As Date,
                                                  ByVal queue As Byte,
                                                  ByVal part As Byte,
                                                  ByVal division As Integer,
                                                  Optional ByVal queueName As String = "") As List(Of ClaimItem)
        Dim result As New List(Of ClaimItem)
        Dim claimsForAdd As New List(Of CreditorRegistryDS.CreditorClaimRow)
        Dim allClaims As New List(Of CreditorRegistryDS.CreditorClaimRow)
        Dim registry As New List(Of CreditorRegistryDS.CreditorRegistryRow)
        Dim histories As New List(Of CreditorRegistryDS.CreditorClaimHistoryRow)
        ' For part 3 of queues 3, 10, 43 and 44 the claim list that AddData built is replaced by a
        ' direct fetch, not reduced by GetRootClaims. The registry, full-claim and history lists
        ' from AddData are kept.
        If part = 3 AndAlso (queue = 3 OrElse queue = 10 OrElse queue = 43 OrElse queue = 44) Then
            AddData(sett, queue, part, bydate, claimsForAdd, allClaims, registry, histories)
            Dim creditorRegistryDataset As New CreditorRegistryDS
            CreditorClaimBO.GetListByQueue(sett.ManProcId, queue, CreditorClaimBO.ConvertClaimPart(queue, part), bydate, creditorRegistryDataset, False, False)
            claimsForAdd = creditorRegistryDataset.CreditorClaim.ToList()
        Else
            AddData(sett, queue, part, bydate, claimsForAdd, allClaims, registry, histories)
        End If
        ' Group ids already written, so each claim group yields a single line.
        Dim groups As New List(Of Guid)
        For Each claim In claimsForAdd
            ' A claim is in force when it has no exclusion date or is excluded after bydate. A
            ' later version is also skipped when its root claim was excluded by bydate.
            If claim.Isexclude_dateNull() OrElse claim.exclude_date > bydate Then
                Dim rootClaimId = claim.root_id
                If claim.claim_id <> claim.root_id Then
                    ' allClaims was loaded up to Date.MaxValue, so the root is found even if it
                    ' was entered after bydate.
                    Dim root = allClaims.FirstOrDefault(Function(c) c.claim_id = rootClaimId)
                    If Not root Is Nothing AndAlso Not root.Isexclude_dateNull() AndAlso root.exclude_date <= bydate Then
                        Continue For
                    End If
                End If

                ' Queue and part are fixed for the call, so in these cases every claim takes this
                ' branch. Claims without a claim_ref_id are dropped, and histories is reloaded
                ' with only this claim's history up to bydate.
                If part = 3 AndAlso (queue = 3 OrElse queue = 10 OrElse queue = 43 OrElse queue = 44 OrElse queue = 50) Then
                    If claim.Isclaim_ref_idNull() Then
                        Continue For
                    End If
                    Dim ds As New CreditorRegistryDS
                    CreditorClaimHistoryBO.GetListByClaimID(claim.claim_id, bydate, ds)
                    histories = ds.CreditorClaimHistory.ToList()
                End If

                Dim creditorName = String.Empty
                ' The first member met builds the line for its whole group. Later members of the
                ' same group add nothing.
                If Not claim.Isclaim_group_idNull() Then
                    Dim claimGroupId = claim.claim_group_id
                    If groups.FindIndex(Function(g) g = claimGroupId) = -1 Then
                        Dim registryId = claim.registry_id
                        groups.Add(claimGroupId)
                        ' Collects the group members from claimsForAdd. Their names are joined
                        ' with ", ", for example "A, B".
                        Dim grRows As List(Of CreditorRegistryDS.CreditorClaimRow) = claimsForAdd.FindAll(Function(rowClaims As CreditorRegistryDS.CreditorClaimRow) As Boolean
                                                                                                              If Not rowClaims.Isclaim_group_idNull() Then
                                                                                                                  Return rowClaims.claim_group_id.Equals(claim.claim_group_id)
                                                                                                              End If
                                                                                                              Return False
                                                                                                          End Function)
                        For Each cl In grRows
                            If Not creditorName.Equals(String.Empty) Then
                                creditorName += ", "
                            End If
                            creditorName += cl._name
                        Next
                        Dim registryRow = registry.FirstOrDefault(Function(rr) rr.root_id = registryId)
                        ' The registry name is used only when no member name was collected. A
                        ' non-empty registryRow.name wins over _name.
                        If Not registryRow Is Nothing AndAlso creditorName.Equals(String.Empty) Then
                            creditorName = IIf(registryRow.name.Length > 0, registryRow.name, registryRow._name)
                        End If

                        Dim claimItem = New ClaimItem(creditorName)
                        Dim dsH = New CreditorRegistryDS
                        ' The group's payment history is read with no date limit, so its paid sum
                        ' and dates ignore bydate. The claimed sum comes from the member claim
                        ' that opened the group line.
                        CreditorClaimHistoryBO.GetListHistoryForGroupClaimsByGroupId(claimGroupId, Date.MaxValue, dsH)
                        Dim sumPaid = dsH.CreditorClaimHistory.ToList().Where(Function(h) Not h.Issum_paidNull()).Sum(Function(h) h.sum_paid)
                        For Each rowHist In dsH.CreditorClaimHistory
                            claimItem.Date_pawn.Add(rowHist.date_paid)
                        Next
                        If Not claim.IsstatusNull() Then
                            claimItem.Status = claim.status
                        End If
                        ' Example: claim_sum 1,500,000 with division 1000 gives 1500.
                        claimItem.SetSums(CDbl(claim.claim_sum / division), CDbl(sumPaid / division))
                        result.Add(claimItem)

                    End If
                Else
                    ' Starts from the claim's own name. A registry row whose root_id equals the
                    ' claim's registry_id replaces it with that row's name, or with _name when
                    ' name is empty.
                    Dim registryId = claim.registry_id
                    creditorName = creditorName + claim._name
                    Dim registryRow = registry.FirstOrDefault(Function(rr) rr.root_id = registryId)
                    If Not registryRow Is Nothing Then
                        creditorName = IIf(registryRow.name.Length > 0, registryRow.name, registryRow._name)
                    End If
                    Dim creditorINN As String = String.Empty
                    ' The INN lookup matches registry_id itself, not root_id as the name lookup
                    ' does, so the two can read different rows.
                    Dim registryRowWithINN = registry.FirstOrDefault(Function(rr) rr.registry_id = registryId)
                    If Not registryRowWithINN Is Nothing Then
                        If Not registryRowWithINN.Is_innNull() Then
                            creditorINN = registryRowWithINN._inn
                        End If
                    End If
                    Dim claimItem = New ClaimItem(creditorName, creditorINN)
                    ' Payments are matched on the root claim id. Rows with a null sum_paid are
                    ' left out of both the sum and the date list.
                    Dim histForCred As List(Of CreditorRegistryDS.CreditorClaimHistoryRow) = histories.Where(Function(h) h.claim_id = rootClaimId AndAlso Not h.Issum_paidNull()).ToList()
                    Dim paid = histForCred.Sum(Function(h) h.sum_paid)

                    For Each rowHist In histForCred
                        claimItem.Date_pawn.Add(rowHist.date_paid)
                    Next
                    If Not claim.IsstatusNull() Then
                        claimItem.Status = claim.status
                    End If
                    claimItem.SetSums(CDbl(claim.claim_sum / division), CDbl(paid / division))
                    result.Add(claimItem)
                End If
            End If
        Next
        Return result
    End Function

    ''' <summary>
    ''' Appends to the four lists that the caller passes. Parts are converted first: part 4 maps to
    ''' claim part 2, parts 1 to 3 go through ConvertClaimPart, and 0 stays 0. The registry query
    ''' uses the unconverted part.
    ''' </summary>
    Private Shared Sub AddData(args As RegistryTotalsArgs,
                                             queue As Byte,
                                             part As Byte,
                                             bydate As Date,
                                             claims As List(Of CreditorRegistryDS.CreditorClaimRow),
                                             allClaims As List(Of CreditorRegistryDS.CreditorClaimRow),
                                             registry As List(Of CreditorRegistryDS.CreditorRegistryRow),
                                             allHistories As List(Of CreditorRegistryDS.CreditorClaimHistoryRow))
        Dim claimPart As Byte
        If part = 4 Then
            claimPart = 2
        ElseIf part > 0 Then
            claimPart = CreditorClaimBO.ConvertClaimPart(queue, part)
        End If
        ' Claims as of bydate are reduced to rows without a successor. allClaims is loaded up to
        ' Date.MaxValue and not reduced, so root lookups by claim_id can find older versions.
        Dim tempClaim = GetCreditorClaimListByQueue(args, queue, claimPart, bydate)
        claims.AddRange(GetRootClaims(tempClaim))

        allClaims.AddRange(GetCreditorClaimListByQueue(args, queue, claimPart, Date.MaxValue))

        Dim tempReg = GetCreditorRegistryListByQueue(args, queue, part, bydate)
        registry.AddRange(GetRootCreditors(tempReg))

        ' fillAllRegistryFields is False, so no reference text or percents are computed for these
        ' histories.
        Dim tempH = GetCreditorClaimHistoryListByQueue(args, queue, claimPart, False, bydate, False)
        allHistories.AddRange(GetRootHistories(tempH))
    End Sub

    ''' <summary>
    ''' Returns registry rows sorted by line, entry date and creditor number. A row whose next_id
    ''' points outside the result has its note cleared on the row object itself.
    ''' </summary>
    Public Shared Function GetCreditorRegistryListByQueue(sett As RegistryTotalsArgs, queue As Byte, part As Byte, bydate As Date) As IList(Of CreditorRegistryDS.CreditorRegistryRow)
        Dim res As New List(Of CreditorRegistryDS.CreditorRegistryRow)
        Dim ds As New CreditorRegistryDS
        CreditorBO.GetListByQueue(sett.ManProcId, queue, part, bydate, ds, True)

        Dim dv As DataView = ds.CreditorRegistry.DefaultView
        dv.Sort = "number_line ASC, date_in ASC, creditor_no ASC"
        For Each drv As DataRowView In dv
            res.Add(CType(drv.Row(), CreditorRegistryDS.CreditorRegistryRow))
        Next

        For Each row In res
            If Not row.Isnext_idNull() Then
                Dim nextId = row.next_id
                If Not res.Exists(Function(r) r.registry_id = nextId) Then
                    row.SetnoteNull()
                End If
            End If
        Next

        Return res
    End Function

    ''' <summary>
    ''' Same pattern as the registry list: sorted by line and entry date, and the note is cleared
    ''' when next_id points outside the list. The optional transaction is passed through to the BO
    ''' call.
    ''' </summary>
    Public Shared Function GetCreditorClaimListByQueue(sett As RegistryTotalsArgs, queue As Byte, part As Byte, bydate As Date, Optional tr As System.Data.IDbTransaction = Nothing) As IList(Of CreditorRegistryDS.CreditorClaimRow)
        Dim res As New List(Of CreditorRegistryDS.CreditorClaimRow)
        Dim ds As New CreditorRegistryDS
        CreditorClaimBO.GetListByQueue(sett.ManProcId, queue, part, bydate, ds, True, False, tr)

        Dim dv As DataView = ds.CreditorClaim.DefaultView
        dv.Sort = "number_line ASC,date_in ASC"
        For Each drv As DataRowView In dv
            res.Add(CType(drv.Row(), CreditorRegistryDS.CreditorClaimRow))
        Next

        For Each row In res
            If Not row.Isnext_idNull() Then
                Dim parentId = row.next_id
                If Not res.Exists(Function(claim) claim.claim_id = parentId) Then
                    row.SetnoteNull()
                End If
            End If
        Next

        Return res
    End Function

    ''' <summary>
    ''' Builds the history lines of each live claim in a queue part up to bydate. Each row is tagged
    ''' with claim, creditor and reference data. Percents go on chain-start rows, and rest sums go
    ''' on rows without a successor. Exclusion data is attached to the last row of each claim. A
    ''' placeholder row is made for an excluded claim that has no history. Rows lacking a
    ''' number_line are then given one.
    ''' </summary>
    Public Shared Function GetCreditorClaimHistoryListByQueue(sett As RegistryTotalsArgs, queue As Byte, part As Byte, isPercentPart As Boolean, bydate As Date, Optional fillAllRegistryFields As Boolean = True, Optional tr As System.Data.IDbTransaction = Nothing) As List(Of CreditorRegistryDS.CreditorClaimHistoryRow)
        Dim result As New List(Of CreditorRegistryDS.CreditorClaimHistoryRow)
        ' The full claim list up to Date.MaxValue is kept for FillExcludeData. Only the view
        ' filtered by date_in supplies the claims to report.
        Dim claims As List(Of CreditorRegistryDS.CreditorClaimRow) = GetCreditorClaimListByQueue(sett, queue, part, Date.MaxValue, tr).ToList()
        Dim claimsHistory As IEnumerable(Of CreditorRegistryDS.CreditorClaimRow) = claims.Where(Function(c) c.date_in <= bydate)
        Dim allClaims = GetRootClaims(claimsHistory)

        Dim dsC As New CreditorRegistryDS
        ' Loads every history row of the procedure once. Per-claim selection below happens in
        ' memory.
        CreditorClaimHistoryBO.GetList(sett.ManProcId, dsC, tr)

        If allClaims.Count > 0 Then
            Dim isBuilder As Boolean = DeptorBO.IsBuilder(sett.DeptorId, tr)
            For Each claimRow As CreditorRegistryDS.CreditorClaimRow In allClaims
                Dim dsH = New CreditorRegistryDS
                ' Rows are matched to the root claim id, and both the payment date and the entry
                ' date must be on or before bydate.
                Dim claimHistoriesListByClaimId As List(Of CreditorRegistryDS.CreditorClaimHistoryRow) = dsC.CreditorClaimHistory.Where(Function(h) h.claim_id = claimRow.root_id AndAlso h.date_paid <= bydate AndAlso h.date_in <= bydate).ToList()

                Dim rootClaimPaid As String = String.Empty
                ' The creditor reference text is built only for percent parts when all fields are
                ' requested. It is shared by every row of this claim.
                If fillAllRegistryFields AndAlso isPercentPart Then
                    rootClaimPaid = GetCreditorRef(claimRow.claim_ref_id, isBuilder, Not claimRow.Isclaim_group_idNull())
                End If
                Dim countByClaim As Integer = 0
                For Each histRow In claimHistoriesListByClaimId
                    If Not histRow.Isnext_idNull() Then
                        Dim nextId = histRow.next_id
                        If Not claimHistoriesListByClaimId.Exists(Function(r) r.hist_id = nextId) Then
                            histRow.SetnoteNull()
                        End If
                    End If
                    histRow._contact_id = claimRow._contact_id
                    If Not claimRow.Is_creditor_noNull() Then
                        histRow._creditor_no = claimRow._creditor_no
                    End If

                    histRow._claim_no = claimRow.claim_no
                    If rootClaimPaid <> String.Empty Then
                        histRow._creditor_ref = rootClaimPaid
                    End If

                    ' A percent is computed only for chain-start rows (root_id = hist_id). A new
                    ' calculator is built for each such row.
                    If fillAllRegistryFields AndAlso histRow.root_id = histRow.hist_id Then
                        histRow.percent = New RegistryTotalsCalculator(sett).CalcHistoryPercent(histRow, queue, BO.CreditorClaimBO.RevertClaimPart(queue, part))
                    End If

                    ' Exclusion data goes only onto the last matched row, in the order the rows
                    ' came from the dataset.
                    If countByClaim = claimHistoriesListByClaimId.Count - 1 Then
                        FillExcludeData(histRow, dsH, bydate, claimRow.root_id, claims)
                    End If

                    result.Add(histRow)
                    countByClaim += 1
                Next

                ' Re-reads this claim's rows from result so the rest-sum calculation sees the
                ' enriched rows.
                claimHistoriesListByClaimId = result.Where(Function(h) h.claim_id = claimRow.root_id).ToList()
                Dim claimsInThisHistory = claimsHistory.Where(Function(ch) ch.root_id = claimRow.root_id)
                Dim rootHistories = GetRootHistories(claimHistoriesListByClaimId).OrderBy(Function(h) h.date_in).ToList()
                If rootHistories.Count > 0 Then
                    For Each historyRowInClaim In rootHistories
                        ' The last argument is True only for queues 11 to 15.
                        historyRowInClaim.sum_rest = RegistryTotalsCalculator.GetRestSumByHistoryId(claimHistoriesListByClaimId, claimsInThisHistory, historyRowInClaim.date_in, historyRowInClaim.date_paid, historyRowInClaim.hist_id, queue >= 11 AndAlso queue <= 15)
                    Next
                End If
                ' A claim with no history up to bydate gets a row only when it is excluded by
                ' then. The row is dated on the exclusion date so numbering places it there.
                If countByClaim <= 0 Then
                    Dim historyRow As CreditorRegistryDS.CreditorClaimHistoryRow = Nothing
                    If FillExcludeData(historyRow, dsH, bydate, claimRow.root_id, claims) Then
                        historyRow.hist_id = Guid.Empty
                        historyRow.claim_id = claimRow.root_id
                        historyRow.date_in = historyRow._exclude_date
                        historyRow.date_paid = historyRow._exclude_date
                        historyRow._contact_id = claimRow._contact_id
                        If Not claimRow.Is_creditor_noNull() Then
                            historyRow._creditor_no = claimRow._creditor_no
                        End If
                        historyRow._claim_no = claimRow.claim_no
                        If rootClaimPaid <> String.Empty Then
                            historyRow._creditor_ref = rootClaimPaid
                        End If
                        result.Add(historyRow)
                    End If
                End If
            Next
        End If
        ' Placeholder rows and any others lacking number_line are numbered after every claim has
        ' been processed.
        SetNumberLineForExcludedRows(result)
        Return result
    End Function


    ''' <summary>
    ''' Takes the part-4 claims of the queue as of bydate, keeps those without a successor, and
    ''' gathers each one's pledge rows entered by bydate. Notes with a dangling next_id are cleared,
    ''' a percent is computed per pledge, and the rows are finally ordered by PawnComparer.
    ''' </summary>
    Public Shared Function GetCreditorClaimPawnListByQueue(sett As RegistryTotalsArgs, bydate As Date, queue As Byte) As List(Of CreditorRegistryDS.CreditorClaimPawnRow)
        Dim claims As IEnumerable(Of CreditorRegistryDS.CreditorClaimRow) = GetCreditorClaimListByQueue(sett, queue, 4, bydate)

        Dim rootClaims As IEnumerable(Of CreditorRegistryDS.CreditorClaimRow) = GetRootClaims(claims)

        Dim result As New List(Of CreditorRegistryDS.CreditorClaimPawnRow)

        For Each claimRow As CreditorRegistryDS.CreditorClaimRow In rootClaims
            Dim claimId = claimRow.root_id
            Dim dsC = New CreditorRegistryDS
            CreditorClaimPawnBO.GetListByClaimID(claimId, dsC)
            For Each pawnRow As CreditorRegistryDS.CreditorClaimPawnRow In dsC.CreditorClaimPawn
                If pawnRow.date_in <= bydate Then
                    result.Add(pawnRow)
                End If
            Next


            ' Only the pledges of the current claim are checked, so a next_id pointing at another
            ' claim's pledge counts as dangling.
            Dim current = result.Where(Function(p) p.claim_id = claimId).ToList()
            For Each pawnRow As CreditorRegistryDS.CreditorClaimPawnRow In current
                If Not pawnRow.Isnext_idNull() Then
                    Dim nextId = pawnRow.next_id
                    If Not current.Exists(Function(p) p.pawn_id = nextId) Then
                        pawnRow.SetnoteNull()
                    End If
                End If
                RegistryTotalsCalculator.CalcPawnPercent(pawnRow, claimId, claims)
            Next
        Next

        Return result.OrderBy(Function(p) p, New PawnComparer()).ToList()
    End Function

    ''' <summary>
    ''' Keeps a row when its next_id is null or names no claim in the input. Archived rows survive
    ''' only if they belong to a group that no row's prev_group_id names. Example: A (next_id = B,
    ''' not archived) and B (next_id null) leave only B.
    ''' </summary>
    Public Shared Function GetRootClaims(lstFrom As IEnumerable(Of CreditorRegistryDS.CreditorClaimRow)) As IEnumerable(Of CreditorRegistryDS.CreditorClaimRow)
        Dim ids = lstFrom.Select(Function(c) c.claim_id).ToList()
        Dim nextIds As IEnumerable(Of Guid) = lstFrom.Where(Function(c) Not c.Isprev_group_idNull()).Select(Function(c) c.prev_group_id).ToList()

        Return lstFrom.Where(Function(c) (c.Isnext_idNull OrElse Not ids.Contains(c.next_id)) _
                                            AndAlso (Not c.is_archive OrElse (Not c.Isclaim_group_idNull AndAlso Not nextIds.Contains(c.claim_group_id))))
    End Function

    ''' <summary>
    ''' Same successor rule as GetRootClaims, applied to hist_id, with no archive check. ids is a
    ''' lazy query that is re-scanned for each row.
    ''' </summary>
    Public Shared Function GetRootHistories(lstFrom As IEnumerable(Of CreditorRegistryDS.CreditorClaimHistoryRow)) As List(Of CreditorRegistryDS.CreditorClaimHistoryRow)
        Dim ids As IEnumerable(Of Guid) = lstFrom.Select(Function(c) c.hist_id)
        Return lstFrom.Where(Function(c) c.Isnext_idNull OrElse Not ids.Contains(c.next_id)).ToList()
    End Function

    ''' <summary>
    ''' Same successor rule, applied to registry_id.
    ''' </summary>
    Public Shared Function GetRootCreditors(lstFrom As IEnumerable(Of CreditorRegistryDS.CreditorRegistryRow)) As IList(Of CreditorRegistryDS.CreditorRegistryRow)
        Dim ids As IEnumerable(Of Guid) = lstFrom.Select(Function(row) row.registry_id)
        Return lstFrom.Where(Function(row) row.Isnext_idNull OrElse Not ids.Contains(row.next_id)).ToList()
    End Function

    ''' <summary>
    ''' Builds the reference text for a claim or a claim group: a "№&lt;creditor_no&gt;К, " prefix
    ''' for each row found, then a suffix chosen by the first row's queue. Example: creditor_no 7,
    ''' queue 10, part 2 gives "№7К, №3Р, №2Ч". A builder's queue 3 is shown as 4Р, and queue 50 has
    ''' no Р element. An empty string is returned when nothing is found.
    ''' </summary>
    Public Shared Function GetCreditorRef(claim_ref_id As Guid, isBuilder As Boolean, Optional ByVal isGroupPercent As Boolean = False) As String

        Dim ds As New CreditorRegistryDS
        If isGroupPercent Then
            ds = CreditorClaimBO.GetByClaimGroupId(claim_ref_id)
        Else
            CreditorClaimBO.GetById(claim_ref_id, ds)
        End If
        If ds.CreditorClaim.Count > 0 Then
            Dim row = ds.CreditorClaim(0)
            Dim creditorNo = String.Empty
            creditorNo = String.Concat(ds.CreditorClaim.Select(Function(c) "№" & c._creditor_no.ToString & "К, ").ToArray)
            If row._queue = 10 Then
                Return creditorNo & "№3Р, №" & row._part & "Ч"
            ElseIf row._queue = 3 AndAlso isBuilder = True Then
                Return creditorNo & "№4Р, №" & row._part & "Ч"
            ElseIf row._queue = 50 Then
                Return creditorNo & "№" & row._part & "Ч"
            Else
                Return creditorNo & "№" & row._queue & "Р, №" & row._part & "Ч"
            End If
        Else
            Return String.Empty
        End If
    End Function

    ''' <summary>
    ''' Looks up the root claim by id in the given list. When it is excluded on or before bydate,
    ''' the exclusion date and reason are copied onto historyRow. A new row is created in ds when
    ''' historyRow is Nothing, which is why the parameter is ByRef. Returns whether the claim is
    ''' excluded.
    ''' </summary>
    Public Shared Function FillExcludeData(ByRef historyRow As CreditorRegistryDS.CreditorClaimHistoryRow, ds As CreditorRegistryDS, bydate As Date,
                                            claim_root_id As Guid, allClaims As List(Of CreditorRegistryDS.CreditorClaimRow)) As Boolean
        Dim claim As CreditorRegistryDS.CreditorClaimRow = allClaims.FirstOrDefault(Function(c) c.claim_id = claim_root_id)
        Dim excluded As Boolean = claim IsNot Nothing AndAlso claim.Isexclude_dateNull = False AndAlso claim.exclude_date <= bydate
        If excluded Then
            If historyRow Is Nothing Then
                historyRow = CreditorClaimHistoryBO.NewCreditorClaimHistoryRow(ds)
            End If
            historyRow._exclude_date = claim.exclude_date
            historyRow._exclude_reason = claim.exclude_reason
        End If
        Return excluded
    End Function


    Public Shared Sub SetNumberLineForExcludedRows(allHistories As IEnumerable(Of CreditorRegistryDS.CreditorClaimHistoryRow))
        Dim excluded = allHistories.Where(Function(h) h.Isnumber_lineNull()).OrderBy(Function(h) h.date_in)
        For Each row As CreditorRegistryDS.CreditorClaimHistoryRow In excluded
            Dim inBydate As Date = row.date_in
            ' Rebuilt on each pass, so rows numbered in earlier passes are counted for later ones.
            Dim processed = allHistories.Where(Function(h) Not h.Isnumber_lineNull()).OrderBy(Function(h) h.number_line).ToList()
            Dim lastHistory = processed.LastOrDefault(Function(h) h.date_in <= inBydate)
            If lastHistory Is Nothing Then
                row.number_line = 1
            Else
                Dim numberLine = lastHistory.number_line
                lastHistory = processed.FirstOrDefault(Function(h) h.date_in > inBydate)
                If lastHistory Is Nothing Then
                    row.number_line = numberLine + 1
                Else
                    Dim nexLine As Long = lastHistory.number_line
                    If numberLine >= nexLine Then
                        row.number_line = numberLine
                    Else
                        row.number_line = numberLine + 1
                    End If
                End If
            End If
        Next
    End Sub

#End Region

    ''' <summary>
    ''' Takes the cached claims for the queue part and keeps only rows without a successor.
    ''' </summary>
    Protected Friend Function GetAllClaimsRoot(ByVal QueueNo As Byte,
                                               ByVal Part As Byte,
                                               ByVal ToDate As Date) As IList(Of CreditorRegistryDS.CreditorClaimRow)
        Return GetRootClaims(GetAllClaims(QueueNo, Part, ToDate)).ToList()
    End Function

    ''' <summary>
    ''' Converts the part with ConvertClaimPart before the cache lookup, so the cache key holds the
    ''' converted part.
    ''' </summary>
    Private Function GetAllClaims(ByVal QueueNo As Byte,
                                  ByVal Part As Byte,
                                  ByVal ToDate As Date) As IList(Of CreditorRegistryDS.CreditorClaimRow)
        Return GetClaimsFromCache(
                                QueueNo,
                                CreditorClaimBO.ConvertClaimPart(QueueNo, Part),
                                ToDate)
    End Function

    ''' <summary>
    ''' Splits the cached claims by the state of their root claim in _claims at ToDate. With
    ''' getExluded it returns the excluded ones, otherwise those still in force. AndAlso binds
    ''' tighter than OrElse, so exactly one branch matches. Rows whose root is missing from _claims
    ''' are returned in neither mode.
    ''' </summary>
    Protected Friend Function GetExcluded(ByVal QueueNo As Byte,
                                 ByVal Part As Byte,
                                 ByVal ToDate As Date, ByVal getExluded As Boolean) As IList(Of CreditorRegistryDS.CreditorClaimRow)
        Dim res As IList(Of CreditorRegistryDS.CreditorClaimRow) = GetAllClaims(QueueNo, Part, ToDate)
        Dim res_no_exl As New List(Of CreditorRegistryDS.CreditorClaimRow)

        For Each row As CreditorRegistryDS.CreditorClaimRow In res
            Dim rootId As Guid = row.root_id
            Dim rootClaim = _claims.FirstOrDefault(Function(c) c.claim_id = rootId)
            If Not rootClaim Is Nothing Then
                Dim included As Boolean = rootClaim.Isexclude_dateNull OrElse rootClaim.exclude_date > ToDate
                If getExluded AndAlso Not included OrElse
                    Not getExluded AndAlso included Then
                    res_no_exl.Add(row)
                End If
            End If
        Next
        Return res_no_exl
    End Function

    ''' <summary>
    ''' Claims still in force at ToDate, reduced to rows without a successor.
    ''' </summary>
    Protected Friend Function GetIncludeClaimsRoot(ByVal QueueNo As Byte,
                                                    ByVal Part As Byte,
                                                    ByVal ToDate As Date) As IList(Of CreditorRegistryDS.CreditorClaimRow)
        Return GetRootClaims(GetExcluded(QueueNo, Part, ToDate, False)).ToList()
    End Function


    ''' <summary>
    ''' Returns registry rows, without successors, that have at least one matching claim: all claims
    ''' when isAll is set, otherwise only those in force. A creditor qualifies through a root claim
    ''' whose status is not 1, or through a status-1 claim whose paid sum up to now is positive.
    ''' </summary>
    Protected Friend Function GetCreditors(ByVal QueueNo As Byte,
                                           ByVal Part As Byte,
                                           ByVal ToDate As Date, ByVal isAll As Boolean) As List(Of CreditorRegistryDS.CreditorRegistryRow)
        Try

            Dim creditors As IList(Of CreditorRegistryDS.CreditorRegistryRow) = GetRootCreditors(GetCreditorsFromCache(QueueNo, Part, ToDate))
            Dim claims As IList(Of CreditorRegistryDS.CreditorClaimRow)
            If isAll Then
                claims = GetAllClaims(QueueNo, Part, ToDate)
            Else
                claims = GetExcluded(QueueNo, Part, ToDate, False)
            End If

            Dim resList As New List(Of CreditorRegistryDS.CreditorRegistryRow)
            For Each creditor_row As CreditorRegistryDS.CreditorRegistryRow In creditors
                Dim rootRegistryId As Guid = creditor_row.root_id
                If claims.Where(Function(row) row.registry_id = rootRegistryId).Count > 0 Then

                    If claims.Any(Function(c) c.registry_id = rootRegistryId AndAlso c.claim_id = c.root_id AndAlso (c.IsstatusNull() OrElse c.status <> 1)) Then
                        resList.Add(creditor_row)
                    ElseIf claims.Any(Function(c) c.registry_id = rootRegistryId AndAlso Not c.IsstatusNull() AndAlso c.status = 1 AndAlso CreditorClaimHistoryBO.GetSumPaid(c.claim_id, Date.Now, c.root_id, True) > 0) Then
                        resList.Add(creditor_row)
                    End If
                End If
            Next

            Return resList
        Catch ex As Exception
            ' Any failure is rethrown as BOException with the cause kept as the inner exception.
            Throw New BOException("Ошибка при получении количества кредиторов в очереди", ex)
        End Try
    End Function

    ''' <summary>
    ''' The key combines the list name, queue, part and the short date string. Time of day is
    ''' dropped, and the date text follows the current culture.
    ''' </summary>
    Private Function GetHashName(ByVal name As String, ByVal QueueNo As Byte, ByVal Part As Byte, ByVal ToDate As Date) As String
        Return String.Format("{0}-{1}-{2}-{3}", name, QueueNo, Part, ToDate.ToShortDateString)
    End Function
    ''' <summary>
    ''' For a creditors' meeting, the result is the claimed sum minus the paid sum over root claims.
    ''' For other meetings it is building_sum over claims that are not history copies. Both use
    ''' only root claims. A claim is treated as excluded when any of the given history rows
    ''' carries an exclusion date.
    ''' </summary>
    Public Shared Function CalculateSumClaims(type As AssemblyType, claims As IEnumerable(Of CreditorRegistryDS.CreditorClaimRow), hists As IEnumerable(Of CreditorRegistryDS.CreditorClaimHistoryRow), Optional creditorsId As IEnumerable(Of Guid) = Nothing) As Double
        claims = GetRootClaims(claims)
        ' With creditorsId given, only claims whose _contact_id is in it are kept. Nothing means
        ' all creditors.
        If Not creditorsId Is Nothing Then claims = claims.Where(Function(c) creditorsId.Contains(c._contact_id))
        ' Lazy query: it is re-evaluated each time the claim filter below is enumerated.
        Dim excludedClaimIds = hists.Where(Function(h) Not h.Is_exclude_dateNull()).Select(Function(h) h.claim_id)
        claims = claims.Where(Function(c) Not excludedClaimIds.Contains(c.root_id))
        ' Keeps history rows without a successor that belong to claims remaining after the
        ' filters.
        hists = GetRootHistories(hists).Where(Function(h) claims.Select(Function(c) c.root_id).Contains(h.claim_id))

        If type = AssemblyType.Creditors Then
            ' Example: remaining claims of 1000 and 500 with history payments of 300 give 1200.
            Return CDbl(claims.Sum(Function(c) c.claim_sum) - hists.Sum(Function(h) h.sum_paid))
        Else
            Return CDbl(claims.Where(Function(c) Not c._is_hist).Sum(Function(c) c.building_sum))
        End If
    End Function

End Class
