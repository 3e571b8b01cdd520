' Builds display data for one building's creditor registry as of a registration date. The
' constructor loads creditors, included claims and their history into one CreditorRegistryDS. It
' then fetches root claims that loaded claims refer to but that were not loaded themselves.
' GetHistoryRows, GetCreditorRows, GetClaimRows and GetSummary all read that shared dataset, and
' some results are cached in lists built on first use. A non-empty creditor id switches on extract
' mode, in which ShowClaim flags a claim as shown only when it is tied to that contact.
' GetClaimRows writes group creditor numbers onto claim rows, and GetHistoryRows reads them, so
' calling order matters.
Imports GALRIRIX.AMA.Domain
Imports GALRIRIX.AMA.Data.BO
Imports System.Linq

Public Class BuildingRegistryData
#Region "Inialized"
    Private _manProcId As Guid
    Private _registryData As CreditorRegistryDS
    Private _date As Date
    ''' <summary>
    ''' Root claims that loaded claims point to but that are absent from _registryData; filled once
    ''' by FillOutOfDateRootClaims and used by history rows and the excluded count.
    ''' </summary>
    Private _outOfDateRootClaims As List(Of CreditorRegistryDS.CreditorClaimRow) = Nothing
    ''' <summary>
    ''' Guid.Empty means no creditor filter; any other value turns on IsExtract and is matched
    ''' against contact ids in ShowClaim.
    ''' </summary>
    Private _creditorID As Guid
    Private _buildingRow As BuildingDS.BuildingRow
#End Region
#Region "Ctor"
    Public ReadOnly Property RegistryData As CreditorRegistryDS
        Get
            Return _registryData
        End Get
    End Property

    Public ReadOnly Property RegDate As Date
        Get
            Return _date
        End Get
    End Property

    Public ReadOnly Property BuildingRow As BuildingDS.BuildingRow
        Get
            Return _buildingRow
        End Get
    End Property

    Public ReadOnly Property BuildingID As Guid
        Get
            Return BuildingRow.building_id
        End Get
    End Property

    ''' <summary>
    ''' The optional transaction reaches every load in FillData and the root-claim fetches; later
    ''' on-demand loads in GetHistoryRows and ShowClaim run without it.
    ''' </summary>
    Public Sub New(ByVal building As BuildingDS.BuildingRow, ByVal regdate As Date, ByVal creditorId As Guid,
                   ByVal manprocId As Guid, Optional ByVal tr As IDbTransaction = Nothing)
        _buildingRow = building
        _registryData = New CreditorRegistryDS()
        _date = regdate
        _creditorID = creditorId
        _manProcId = manprocId
        ' Runs last because FillData reads BuildingID and _date, which the assignments above set.
        Me.FillData(tr)
    End Sub

    Private Sub FillData(Optional ByVal tr As IDbTransaction = Nothing)
        ' Creditors and claims go into the same dataset, so later lookups can join claims to
        ' creditors by registry_id in memory.
        CreditorRegistryBO.GetCreditorsByBuilding(BuildingID, _date, _registryData, tr)
        CreditorClaimBO.GetByBuildingIncluded(BuildingID, _date, _registryData, tr)
        ' History is loaded per claim, by root_id for a simple claim and by group id for a group
        ' member, so a group with several loaded members runs the group query once per member.
        For Each claim In _registryData.CreditorClaim
            If claim.Isclaim_group_idNull Then
                CreditorClaimHistoryBO.GetListByClaimDateIn(claim.root_id, _date, _registryData, tr)
            Else
                CreditorClaimHistoryBO.GetListHistoryForGroupClaimsByGroupId(claim.claim_group_id, _date, _registryData, tr)
            End If
        Next

        ' Must follow the claim loads, because it decides which roots are missing by searching the
        ' claims already in _registryData.
        Me.FillOutOfDateRootClaims(tr)
    End Sub

#End Region

#Region "HistoryRows"

    ''' <summary>
    ''' Keeps each creditor whose root_id equals the registry_id of at least one loaded claim, in
    ''' the CreditorRegistry table's order.
    ''' </summary>
    Private Function GetCreditorsWithIncludedClaims() As List(Of CreditorRegistryDS.CreditorRegistryRow)
        Dim list = New List(Of CreditorRegistryDS.CreditorRegistryRow)

        For Each creditor As CreditorRegistryDS.CreditorRegistryRow In _registryData.CreditorRegistry
            If _registryData.CreditorClaim.Where(Function(c) c.registry_id = creditor.root_id).Count > 0 Then
                list.Add(creditor)
            End If
        Next

        Return list.ToList
    End Function

    ''' <summary>
    ''' Filled on first read and never reset, so later changes to _registryData are not reflected
    ''' here.
    ''' </summary>
    Dim _CreditorsWithIncludedClaims As List(Of CreditorRegistryDS.CreditorRegistryRow)
    Private ReadOnly Property CreditorsWithIncludedClaims As List(Of CreditorRegistryDS.CreditorRegistryRow)
        Get
            If _CreditorsWithIncludedClaims Is Nothing Then
                _CreditorsWithIncludedClaims = GetCreditorsWithIncludedClaims()
            End If
            Return _CreditorsWithIncludedClaims
        End Get
    End Property

    Private ReadOnly Property RootCreditorCount As Integer
        Get
            Return GetRootCreditorCount()
        End Get
    End Property

    ''' <summary>
    ''' A creditor counts if it is its own root (root_id = registry_id), or if no creditor in the
    ''' cached list has the registry_id named by its next_id. Example: a root creditor always
    ''' counts, whatever its next_id says.
    ''' </summary>
    Private Function GetRootCreditorCount() As Integer
        Dim count As Integer = 0

        For Each creditor In CreditorsWithIncludedClaims
            If creditor.root_id = creditor.registry_id OrElse
                CreditorsWithIncludedClaims.Where(Function(c) c.registry_id = creditor.next_id).Count = 0 Then
                count += 1
            End If
        Next


        Return count
    End Function

    Private ReadOnly Property RootClaimCount As Integer
        Get
            Return RootClaims.Count
        End Get
    End Property

    Dim _RootClaims As List(Of CreditorRegistryDS.CreditorClaimRow) = Nothing
    Private ReadOnly Property RootClaims As List(Of CreditorRegistryDS.CreditorClaimRow)
        Get
            If _RootClaims Is Nothing Then
                _RootClaims = GetRootClaims()
            End If
            Return _RootClaims
        End Get
    End Property

    ''' <summary>
    ''' A simple claim is kept if it is its own root or if no loaded claim has its next_id as
    ''' claim_id. A group contributes its first non-archived member in table order, and later
    ''' members of that group are skipped through groupClaimIds.
    ''' </summary>
    Private Function GetRootClaims() As List(Of CreditorRegistryDS.CreditorClaimRow)
        Dim claimList = New List(Of CreditorRegistryDS.CreditorClaimRow)
        Dim groupClaimIds = New List(Of Guid)

        For Each claim As CreditorRegistryDS.CreditorClaimRow In _registryData.CreditorClaim
            If claim.Isclaim_group_idNull Then       ' for simple claim

                ' A null next_id is compared as Guid.Empty instead of reading the null column.
                Dim next_id As Guid = Guid.Empty
                If Not claim.Isnext_idNull Then
                    next_id = claim.next_id
                End If

                If claim.root_id = claim.claim_id OrElse
                    _registryData.CreditorClaim.Where(Function(c) c.claim_id = next_id).Count = 0 Then
                    claimList.Add(claim)
                End If

            Else        ' for group claim
                If Not groupClaimIds.Contains(claim.claim_group_id) AndAlso Not claim.is_archive Then
                    claimList.Add(claim)
                    groupClaimIds.Add(claim.claim_group_id)
                End If
            End If

        Next
        Return claimList
    End Function


    ''' <summary>
    ''' Fetches each missing root claim once: the FirstOrDefault check on _outOfDateRootClaims stops
    ''' a second fetch when several loaded versions share the same absent root.
    ''' </summary>
    Private Sub FillOutOfDateRootClaims(Optional ByVal tr As IDbTransaction = Nothing)
        _outOfDateRootClaims = New List(Of CreditorRegistryDS.CreditorClaimRow)
        Dim groupRootIds = New List(Of Guid)
        For Each claim As CreditorRegistryDS.CreditorClaimRow In _registryData.CreditorClaim
            ' Copied into a local so the lambdas below compare against this claim's root.
            Dim root_id As Guid = claim.root_id

            If claim.Isclaim_group_idNull Then
                If claim.root_id <> claim.claim_id AndAlso
                    _outOfDateRootClaims.FirstOrDefault(Function(c) c.claim_id = root_id) Is Nothing AndAlso
                    _registryData.CreditorClaim.Where(Function(c) c.claim_id = root_id).Count = 0 Then

                    Dim root_data As New CreditorRegistryDS()
                    CreditorClaimBO.GetById(claim.root_id, root_data, tr, Nothing)
                    _outOfDateRootClaims.Add(root_data.CreditorClaim(0))
                End If
            Else
                ' Copied into a local so the lambda below compares against this claim's group.
                Dim claim_group_id As Guid = claim.claim_group_id
                If claim.is_archive AndAlso
                    Not groupRootIds.Contains(claim.claim_group_id) AndAlso
                    _outOfDateRootClaims.FirstOrDefault(Function(c) c.claim_id = root_id) Is Nothing AndAlso
                    _registryData.CreditorClaim.Where(Function(c) Not c.Isclaim_group_idNull AndAlso c.claim_group_id = claim_group_id).Count = 0 Then

                    Dim root_data As New CreditorRegistryDS()
                    CreditorClaimBO.GetById(claim.claim_id, root_data, tr, Nothing)
                    _outOfDateRootClaims.Add(root_data.CreditorClaim(0))
                    groupRootIds.Add(claim.claim_group_id)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Turns each loaded history row into a display row, adds exclude data, numbers the new exclude
    ''' rows, then sorts. The flag passed to ClaimHistoryBuildingRow is true when the claim has a
    ''' latest history row (see GetLastHistoryRow) and it is a different row from this one.
    ''' </summary>
    Public Function GetHistoryRows() As List(Of ClaimHistoryBuildingRow)
        Dim result As New List(Of ClaimHistoryBuildingRow)

        Dim groupHistIds = New List(Of Guid)
        For Each claim_hist In _registryData.CreditorClaimHistory
            Dim is_group As Boolean = Not claim_hist.Is_claim_group_idNull
            Dim claim_id As Guid = claim_hist.claim_id
            ' Left as an empty Guid for simple histories; only read when is_group is true.
            Dim claim_group_id As New Guid()
            If is_group Then
                claim_group_id = claim_hist._claim_group_id
            End If

            ' find claim by claim_id or claim_group_id
            Dim claim As CreditorRegistryDS.CreditorClaimRow
            claim = _registryData.CreditorClaim.FirstOrDefault(Function(c) c.claim_id = claim_id)
            If claim Is Nothing Then
                ' Falls back to the fetched out-of-date roots, matching group history by group id
                ' as well, since the root of a group may not share this history's claim_id.
                claim = _outOfDateRootClaims.FirstOrDefault(Function(c) c.claim_id = claim_id OrElse
                                                                        is_group AndAlso Not c.Isclaim_group_idNull AndAlso c.claim_group_id = claim_group_id)
            End If

            If is_group Then
                ' The same hist_id can appear more than once in the history table, so groupHistIds
                ' makes sure each group history yields a single row.
                If Not groupHistIds.Contains(claim_hist.hist_id) Then
                    ' create string of creditor_numbers
                    Dim groupClaims = _registryData.CreditorClaim.Where(Function(c) Not c.Isclaim_group_idNull AndAlso c.claim_group_id = claim_group_id).OrderBy(Function(c) c.claim_group_id).ThenBy(Function(c) c._creditor_no).ToList
                    Dim numbers As String = String.Empty
                    For Each groupClaim In groupClaims
                        If Not String.IsNullOrEmpty(numbers) Then
                            numbers &= "; "
                        End If
                        ' Example: building number 5 with member creditor numbers 2 and 7 gives
                        ' "5.2; 5.7", ordered by creditor number.
                        numbers &= String.Format("{0}.{1}", _buildingRow.number, groupClaim._creditor_no)
                    Next
                    claim_hist._group_creditor_numbers = numbers

                    ' set claim Nr.
                    If claim Is Nothing Then
                        ' Last fallback: loads the claim from the store with no transaction.
                        claim = CreditorClaimBO.GetById(claim_hist.claim_id)
                    End If
                    claim_hist._claim_no = claim.claim_no

                    Dim last_option As CreditorRegistryDS.CreditorClaimHistoryRow = Me.GetLastHistoryRow(claim_hist.claim_id)
                    result.Add(New ClaimHistoryBuildingRow(claim_hist, Not last_option Is Nothing AndAlso last_option.hist_id <> claim_hist.hist_id, ShowClaim(claim)))
                    groupHistIds.Add(claim_hist.hist_id)
                End If
            Else
                ' set creditor_no
                claim_hist._creditor_no = claim._creditor_no
                claim_hist._claim_no = claim.claim_no

                Dim last_option As CreditorRegistryDS.CreditorClaimHistoryRow = Me.GetLastHistoryRow(claim_hist.claim_id)
                result.Add(New ClaimHistoryBuildingRow(claim_hist, Not last_option Is Nothing AndAlso last_option.hist_id <> claim_hist.hist_id, ShowClaim(claim)))
            End If
        Next

        'rows for excludes
        For Each claim In _registryData.CreditorClaim
            Me.PrepareExclude(claim, result)
        Next

        For Each claim In Me._outOfDateRootClaims
            Me.PrepareExclude(claim, result)
        Next

        ' Must run before the sort, since new exclude rows keep LineNumber -1 until renumbered.
        Me.RenumberExcludes(result)

        ' Within one line number, rows sort by date, and an exclude row comes after a history row
        ' on the same date because False sorts before True.
        Return result.OrderBy(Function(r) r.LineNumber).ThenBy(Function(r) r.RowDate).ThenBy(Function(r) r.IsExclude).ToList
    End Function

    ''' <summary>
    ''' Acts only on claims excluded on or before the registration date. A group claim is handled
    ''' only if _creditor_numbers is set, which GetClaimRows does for one member per group, so group
    ''' excludes appear only after GetClaimRows has run.
    ''' </summary>
    Private Sub PrepareExclude(ByVal claim As CreditorRegistryDS.CreditorClaimRow,
                               ByVal rows As List(Of ClaimHistoryBuildingRow))

        If Not claim.Isexclude_dateNull AndAlso claim.exclude_date <= Me._date Then
            Dim history_row As CreditorRegistryDS.CreditorClaimHistoryRow

            Dim id As Guid = claim.claim_id
            history_row = GetLastHistoryRow(id)

            If claim.Isclaim_group_idNull OrElse Not claim.Is_creditor_numbersNull Then
                If Not history_row Is Nothing Then
                    ' When the claim has history, the exclude is merged into the result row of its
                    ' latest history entry instead of adding a separate row.
                    rows.Where(Function(r) r.HistoryId = history_row.hist_id).First().FillExclude(claim)
                Else
                    rows.Add(New ClaimHistoryBuildingRow(claim, Me.ShowClaim(claim)))
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Ignores history rows with a null number_line. Of the rest, the one with the highest
    ''' number_line wins, then the latest date_in; returns Nothing when the claim has none.
    ''' </summary>
    Private Function GetLastHistoryRow(ByVal claim_id As Guid) As CreditorRegistryDS.CreditorClaimHistoryRow
        Return _registryData.CreditorClaimHistory.Where(Function(c) Not c.Isnumber_lineNull).OrderByDescending(Function(c) c.number_line).ThenByDescending(Function(c) c.date_in).
            FirstOrDefault(Function(c) c.claim_id = claim_id)
    End Function

    Private Sub RenumberExcludes(ByVal rows As List(Of ClaimHistoryBuildingRow))

        ' now has history LineNumber such order: new, new, 1, 2, 3, new, ...
        ' and date such order: ..., 01.02, 01.02, 08.11, ..., 20.11 (During clear exclude), 01.02, ...
        ' this algorithm Renumber new LineNumber so: ..., fix, fix, 01.02, ..., 20.11 (1), 01.02 (2), ...

        Dim row_for_renumber = rows.Where(Function(h) h.LineNumber = -1).OrderBy(Function(h) h.RowDate).ToList

        For Each row As ClaimHistoryBuildingRow In row_for_renumber
            Dim rowDate = row.RowDate

            Dim history_rows = rows.Where(Function(h) h.LineNumber <> -1).OrderBy(Function(h) h.LineNumber).ToList
            ' The highest-numbered row dated on or before the exclude date, because history_rows
            ' is ordered by LineNumber.
            Dim before = history_rows.LastOrDefault(Function(h) h.RowDate <= rowDate)
            ' No earlier-dated row means the exclude goes to the first line.
            If before Is Nothing Then
                row.LineNumber = 1
            Else
                Dim before_line = before.LineNumber

                Dim after = history_rows.FirstOrDefault(Function(h) h.RowDate > rowDate)
                If after Is Nothing Then
                    row.LineNumber = before_line + 1
                Else
                    Dim after_line = after.LineNumber

                    ' When the surrounding rows are out of numeric order, the exclude shares
                    ' before's line and the final date sort places it.
                    If before_line >= after_line Then
                        row.LineNumber = before_line
                    Else
                        row.LineNumber = before_line + 1
                    End If
                End If
            End If
        Next
    End Sub

#End Region

#Region "Creditor Rows"

    ''' <summary>
    ''' Loads the manager procedure, all of its claims (not just this building's) and the manager
    ''' name, because GetNote needs the whole procedure's data. A creditor row is marked included if
    ''' it is a root, if its next version is also among the cached creditors, or if it has a
    ''' non-empty note.
    ''' </summary>
    Public Function GetCreditorRows() As List(Of BuildingCreditorRow)
        Dim result = New List(Of BuildingCreditorRow)

        ' For set next and next_verd, part, queue
        Dim manproc = ManagerProcedureBO.GetByManProcId(_manProcId).ManagerProcedure(0)
        Dim data As CreditorRegistryDS = CreditorClaimBO.GetAllByManProcId(_manProcId, False, Nothing)
        Dim manager = ManagerBO.GetManagerName(manproc.manager_id, True, Nothing, False, Nothing)

        For Each row In CreditorsWithIncludedClaims
            Dim note As String = CreditorRegistryBO.GetNote(row, data, manproc.verdict_def_id, manager, row.queue, row.part)
            Dim included As Boolean = (row.root_id = row.registry_id) OrElse (CreditorsWithIncludedClaims.Where(Function(c) c.registry_id = row.next_id).Count <> 0) OrElse
                Not String.IsNullOrEmpty(note)

            result.Add(New BuildingCreditorRow(row, Me._buildingRow, included, Me._creditorID, note))
        Next

        Return result.OrderBy(Function(c) c.LineNumber).ToList
    End Function

#End Region

#Region "Claim Rows"

    Private Function GetCreditorClaims() As DataRow()
        ' An empty filter selects every claim row, sorted by number_line ascending.
        Return _registryData.CreditorClaim.Select("", "number_line ASC")
    End Function

    ''' <summary>
    ''' Gives one row per simple claim, plus one row per claim group represented by its lowest
    ''' creditor_no member. As a side effect, it sets _creditor_numbers on those representative
    ''' rows, which PrepareExclude and later calls rely on.
    ''' </summary>
    Public Function GetClaimRows() As List(Of BuildingClaimRow)
        Dim result As New List(Of BuildingClaimRow)

        Dim simple_claims As List(Of CreditorRegistryDS.CreditorClaimRow) = GetCreditorClaims.Cast(Of CreditorRegistryDS.CreditorClaimRow).Where(Function(c As CreditorRegistryDS.CreditorClaimRow) c.Isclaim_group_idNull).ToList
        For Each simple_claim As CreditorRegistryDS.CreditorClaimRow In simple_claims
            Dim next_id As Guid = Guid.Empty
            If Not simple_claim.Isnext_idNull Then
                next_id = simple_claim.next_id
            End If

            ' Flag is true for a root claim or when the claim its next_id names is also loaded.
            Dim isout As Boolean = simple_claim.root_id = simple_claim.claim_id OrElse
                _registryData.CreditorClaim.Where(Function(c) c.claim_id = next_id).Count <> 0
            result.Add(New BuildingClaimRow(simple_claim, Me._buildingRow, isout, ShowClaim(simple_claim)))
        Next

        ' for group claims
        Dim sorted_claims = GetCreditorClaims.Cast(Of CreditorRegistryDS.CreditorClaimRow)().Where(Function(c As CreditorRegistryDS.CreditorClaimRow) Not c.Isclaim_group_idNull).
                                                    OrderBy(Function(c) c.claim_group_id).ThenBy(Function(c) c._creditor_no).ToList

        ' Walks members sorted by group, building the number string; when the group id changes,
        ' the finished group is emitted and the next one starts.
        If sorted_claims.Count > 0 Then
            Dim current_claim_group_id As Guid = sorted_claims(0).claim_group_id
            Dim current_group_claim = sorted_claims(0)
            Dim creditor_numbers = String.Empty

            For Each claim As CreditorRegistryDS.CreditorClaimRow In sorted_claims
                If claim.claim_group_id <> current_claim_group_id Then
                    current_group_claim._creditor_numbers = creditor_numbers
                    ' A group row's flag comes from is_archive of its representative member.
                    result.Add(New BuildingClaimRow(current_group_claim, Me._buildingRow, current_group_claim.is_archive, ShowClaim(current_group_claim)))
                    current_claim_group_id = claim.claim_group_id
                    current_group_claim = claim
                    creditor_numbers = String.Empty
                End If
                If Not String.IsNullOrEmpty(creditor_numbers) Then
                    creditor_numbers &= "; "
                End If
                creditor_numbers &= String.Format("{0}.{1}", _buildingRow.number, claim._creditor_no)
            Next
            ' Flushes the last group, which the loop never emits because no group id change
            ' follows it.
            current_group_claim._creditor_numbers = creditor_numbers
            result.Add(New BuildingClaimRow(current_group_claim, Me._buildingRow, current_group_claim.is_archive, ShowClaim(current_group_claim)))
        End If

        Return result.OrderBy(Function(row) row.LineNumber).ToList()
    End Function

#End Region

#Region "Is display the claim"

    ''' <summary>
    ''' Always true outside extract mode. In extract mode the claim's creditor is looked up, or
    ''' loaded without a transaction if absent. A simple claim is shown only if that creditor's
    ''' contact matches. A group claim is also shown if any claim in the group, loaded by group id,
    ''' has the matching contact.
    ''' </summary>
    Private Function ShowClaim(ByVal claim As CreditorRegistryDS.CreditorClaimRow) As Boolean
        Dim result As Boolean = True
        If IsExtract Then
            Dim registry = _registryData.CreditorRegistry.FirstOrDefault(Function(c) c.registry_id = claim.registry_id)
            If registry Is Nothing Then
                Dim data = New CreditorRegistryDS()
                CreditorRegistryBO.GetById(claim.registry_id, data, Nothing)
                registry = data.CreditorRegistry(0)

            End If

            If claim.Isclaim_group_idNull Then
                result = registry.contact_id = Me._creditorID
            Else
                If registry.contact_id = Me._creditorID Then
                    result = True
                Else
                    Dim data = CreditorClaimBO.GetByClaimGroupId(claim.claim_group_id, Nothing)
                    result = data.CreditorClaim.FirstOrDefault(Function(c) c._contact_id = Me._creditorID) IsNot Nothing
                End If

            End If
        End If
        Return result
    End Function

#End Region

#Region "RegistrySummary"
    ''' <summary>
    ''' Sums building_sum over root claims not excluded as of the registration date.
    ''' </summary>
    Private Function GetCreditorSumPaid() As Decimal
        Return NotExludedClaims.Sum(Function(claim) claim.building_sum)
    End Function

    ''' <summary>
    ''' claims, which is not exclude, but they have been on date
    ''' </summary>
    Dim _NotExcludedClaims As List(Of CreditorRegistryDS.CreditorClaimRow)
    ''' <summary>
    ''' A claim excluded exactly on _date is left out here, matching the &lt;= test that
    ''' PrepareExclude uses for excludes.
    ''' </summary>
    Private ReadOnly Property NotExludedClaims As List(Of CreditorRegistryDS.CreditorClaimRow)
        Get
            If _NotExcludedClaims Is Nothing Then
                _NotExcludedClaims = Me.RootClaims.Where(Function(claim) claim.Isexclude_dateNull OrElse claim.exclude_date > _date).ToList
            End If
            Return _NotExcludedClaims
        End Get
    End Property

    ''' <summary>
    ''' Sums building_rest over the same non-excluded root claims.
    ''' </summary>
    Private Function GetCreditorSumRest() As Decimal
        Return NotExludedClaims.Sum(Function(claim) claim.building_rest)
    End Function

    ''' <summary>
    ''' Counts claims excluded on or before RegDate across loaded claims and fetched roots. Each
    ''' simple claim counts once, and each group counts once because group_ids is shared by both
    ''' loops.
    ''' </summary>
    Private Function GetExcludedClaimCount() As Integer
        Dim count As Integer = 0
        Dim group_ids = New List(Of Guid)
        For Each claim In _registryData.CreditorClaim
            If Not claim.Isexclude_dateNull AndAlso claim.exclude_date <= RegDate Then
                If claim.Isclaim_group_idNull Then
                    count += 1
                ElseIf group_ids.Contains(claim.claim_group_id) = False Then
                    group_ids.Add(claim.claim_group_id)
                    count += 1
                End If
            End If
        Next

        For Each claim In _outOfDateRootClaims
            If Not claim.Isexclude_dateNull AndAlso claim.exclude_date <= RegDate Then
                If claim.Isclaim_group_idNull Then
                    count += 1
                ElseIf group_ids.Contains(claim.claim_group_id) = False Then
                    group_ids.Add(claim.claim_group_id)
                    count += 1
                End If
            End If
        Next

        Return count
    End Function

    ''' <summary>
    ''' Counts the history rows from RegistryFacade.GetRootHistories whose claim_id is among the
    ''' distinct root_id values of the claims from RegistryFacade.GetRootClaims.
    ''' </summary>
    Private Function GetPaidOffClaimCount() As Integer
        Dim histories = RegistryFacade.GetRootHistories(_registryData.CreditorClaimHistory)
        Dim claims = RegistryFacade.GetRootClaims(_registryData.CreditorClaim)
        Dim claim_ids As Generic.IEnumerable(Of Guid) = claims.Select(Function(c) c.root_id).Distinct

        Return histories.Where(Function(h) claim_ids.Contains(h.claim_id)).Count
    End Function


    ''' <summary>
    ''' Creditor and claim counts and the sums reuse the cached lists; the excluded and paid-off
    ''' counts are recomputed on each call.
    ''' </summary>
    Public Function GetSummary() As BuildingRegistrySummary
        Return New BuildingRegistrySummary With {
            .CreditorCount = Me.RootCreditorCount,
            .ClaimCount = Me.RootClaimCount,
            .SumPaid = Me.GetCreditorSumPaid,
            .SumRest = Me.GetCreditorSumRest,
            .ExcludedClaimCount = Me.GetExcludedClaimCount,
            .PaidOffClaimCount = Me.GetPaidOffClaimCount
       }
    End Function

#End Region

#Region "ForExtract"

    Private ReadOnly Property IsExtract As Boolean
        Get
            Return _creditorID <> Guid.Empty
        End Get
    End Property

#End Region
End Class
