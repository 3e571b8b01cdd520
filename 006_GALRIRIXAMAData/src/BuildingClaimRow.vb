' Flattens one creditor claim row and its building row into public fields ready for display in a
' building creditor registry listing. Numbers become strings prefixed with the building number,
' and sums become currency text.
Imports GALRIRIX.AMA.Common

Public Class BuildingClaimRow

    ''' <summary>
    ''' Source claim row. The read-only Claim property exposes it so callers can reach fields that
    ''' are not copied below.
    ''' </summary>
    Dim _claim As CreditorRegistryDS.CreditorClaimRow

    Public LineNumber As Long
    Public DateIn As Date
    Public CreditorNumber As String
    Public CreditorNumberStr As String
    Public Number As Long
    Public NumberStr As String
    Public Grounds As String
    Public BuildingInfo As String
    Public SumPaid As Decimal
    Public SumPaidStr As String
    Public SumRest As Decimal
    Public SumRestStr As String
    Public Reason As String
    Public ChangeGrounds As String = String.Empty
    Public Show As Boolean = True

    Public ReadOnly Property Claim As CreditorRegistryDS.CreditorClaimRow
        Get
            Return _claim
        End Get
    End Property

    Public Sub New(ByVal _claim As CreditorRegistryDS.CreditorClaimRow,
                   ByVal _building As BuildingDS.BuildingRow,
                   ByVal fillchanges As Boolean, isshow As Boolean)
        Me._claim = _claim

        LineNumber = Convert.ToInt64(_claim.number_line)
        DateIn = _claim.date_in
        If Not _claim.Is_creditor_noNull Then
            CreditorNumber = _claim._creditor_no.ToString
        End If
        ' A stored, non-empty creditor number string is used first. Otherwise one is composed from
        ' the building number and creditor number, so building 4 and creditor 12 give "4.12". If
        ' both are null, the field stays Nothing.
        If Not _claim.Is_creditor_numbersNull AndAlso Not String.IsNullOrEmpty(_claim._creditor_numbers) Then
            CreditorNumberStr = _claim._creditor_numbers
        ElseIf Not _claim.Is_creditor_noNull Then
            CreditorNumberStr = String.Format("{0}.{1}", _building.number, CreditorNumber)
        End If
        Number = _claim.claim_no
        NumberStr = String.Format("{0}.{1}", _building.number, _claim.claim_no)
        Grounds = _claim.claim
        BuildingInfo = _claim.building_info
        SumPaid = _claim.building_sum
        SumPaidStr = Util.FormatCurrency(_claim.building_sum)
        SumRest = _claim.building_rest
        SumRestStr = Util.FormatCurrency(_claim.building_rest)
        Reason = _claim.reason
        ' Change grounds are copied from the claim note only when requested; otherwise they keep
        ' their empty-string default.
        If fillchanges Then
            ChangeGrounds = _claim.note
        End If
        Me.Show = isshow
    End Sub

End Class
