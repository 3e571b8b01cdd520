' Represents one entry in a claim's building history listing. An entry is built either from a live
' claim, as an exclusion entry, or from an existing history row, as a retainment entry. The claim
' constructor records the exclusion fields and creates a matching history row, so History is set
' for both kinds. RowDate returns the exclusion date for exclusion entries and the entry date
' otherwise.
Imports GALRIRIX.AMA.Data.BO

Public Class ClaimHistoryBuildingRow
    Public LineNumber As Long = -1
    Public CreditorNumber As Long
    Public GroupCreditorNumbers As String
    Public ClaimNumber As Long
    Public IsExclude As Boolean
    Public RetainmentGrounds As String = ""
    Public DateIn As Date
    Public RetainmentDate As Date
    Public ExcludeGrounds As String = ""
    Public ChangeGrounds As String = ""
    Public ExcludeDate As Date = Nothing
    Public HistoryId As Guid
    Public ClaimId As Guid
    Public Show As Boolean = True

    Private _history As CreditorRegistryDS.CreditorClaimHistoryRow

    Public ReadOnly Property RowDate As Date
        Get
            ' IIf evaluates both dates and returns Object, hence the CDate. For exclusion entries
            ' DateIn is never assigned, so ExcludeDate is the value used.
            Return CDate(IIf(IsExclude, ExcludeDate, DateIn))
        End Get

    End Property

    ReadOnly Property History As CreditorRegistryDS.CreditorClaimHistoryRow
        Get
            Return _history
        End Get
    End Property

    ''' <summary>
    ''' Exclusion entry: LineNumber stays -1 and the retainment fields keep their empty defaults.
    ''' ClaimId takes claim_id here.
    ''' </summary>
    Public Sub New(ByVal claim As CreditorRegistryDS.CreditorClaimRow, isshow As Boolean)

        If Not claim.Is_creditor_noNull Then CreditorNumber = claim._creditor_no
        If Not claim.Is_creditor_numbersNull Then GroupCreditorNumbers = claim._creditor_numbers
        ClaimNumber = claim.claim_no
        ClaimId = claim.claim_id

        FillExclude(claim)

        IsExclude = True

        Me.Show = isshow

        CreateExcludeHistory(claim)
    End Sub

    ''' <summary>
    ''' Retainment entry: the grounds come from the history comment, and the retainment date comes
    ''' from date_paid.
    ''' </summary>
    Public Sub New(ByVal history As CreditorRegistryDS.CreditorClaimHistoryRow, fillchanges As Boolean, isshow As Boolean)
        _history = history

        If Not history.Isnumber_lineNull Then LineNumber = history.number_line
        If Not history.Is_creditor_noNull Then CreditorNumber = history._creditor_no
        If Not history.Is_group_creditor_numbersNull Then GroupCreditorNumbers = history._group_creditor_numbers
        ClaimNumber = history._claim_no
        RetainmentGrounds = history.comment
        RetainmentDate = history.date_paid
        DateIn = history.date_in
        HistoryId = history.hist_id
        If fillchanges Then
            ChangeGrounds = history.note
        End If
        IsExclude = False
        ClaimId = history.claim_id
        Me.Show = isshow
    End Sub

    Public Sub FillExclude(ByVal claim As CreditorRegistryDS.CreditorClaimRow)
        ExcludeDate = claim.exclude_date
        ExcludeGrounds = claim.exclude_reason
    End Sub


    ''' <summary>
    ''' Creates a history row in a new, separate dataset that mirrors the exclusion. It uses
    ''' Guid.Empty as hist_id and the exclusion date as the entry, paid and exclude dates. Its claim
    ''' reference is the claim's root_id rather than claim_id.
    ''' </summary>
    Private Sub CreateExcludeHistory(ByVal claim As CreditorRegistryDS.CreditorClaimRow)
        Dim ds As New CreditorRegistryDS
        _history = CreditorClaimHistoryBO.NewCreditorClaimHistoryRow(ds)
        _history.hist_id = Guid.Empty
        _history._exclude_date = claim.exclude_date
        _history._exclude_reason = claim.exclude_reason
        _history.claim_id = claim.root_id
        _history.date_in = claim.exclude_date
        _history.date_paid = claim.exclude_date
        _history._contact_id = claim._contact_id
        If Not claim.Is_creditor_noNull Then _history._creditor_no = claim._creditor_no
        _history._claim_no = claim.claim_no
    End Sub

End Class
