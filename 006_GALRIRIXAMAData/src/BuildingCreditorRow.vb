' Builds one display row for a creditor in a building's registry from a registry row, taking name,
' requisites, addresses and account from CreditorBO.GetCreditorRegistryInfo. When a creditor id
' filter is given, Show is True if the row's contact matches it. Otherwise the code loads the
' registry's claims and checks whether any claim group of this row's contact also contains the
' filter contact.
Imports System.Collections.Generic
Imports GALRIRIX.AMA.Data.BO

Public Class BuildingCreditorRow
    ''' <summary>
    ''' LineNumber stays -1 and LineNumberStr stays empty when number_line is null.
    ''' </summary>
    Public LineNumber As Long = -1
    Public LineNumberStr As String = String.Empty
    Public DateIn As Date = Nothing
    Public Number As Long
    Public NumberStr As String = String.Empty
    Public Name As String
    Public Requisites As String = String.Empty
    Public RegAddress As String = String.Empty
    Public PostAddress As String = String.Empty
    Public BankAccount As String = String.Empty
    Public ChangeGrounds As String = String.Empty
    Public Show As Boolean = True


    Public Sub New(ByVal creditor As CreditorRegistryDS.CreditorRegistryRow,
                   ByVal building As BuildingDS.BuildingRow,
                   ByVal fillchanges As Boolean,
                   ByVal creditorId As Guid, ByVal note As String)

        Dim creditorInfo As CreditorRegistryInfo = CreditorBO.GetCreditorRegistryInfo(creditor)

        If Not creditor.Isnumber_lineNull Then
            LineNumber = Convert.ToInt64(creditor.number_line)
            LineNumberStr = CStr(creditor.number_line)
        End If
        DateIn = creditor.date_in
        Number = creditor.creditor_no
        ' Combines building and creditor numbers; for example, building number 12 and creditor_no
        ' 5 give "12.5".
        NumberStr = String.Format("{0}.{1}", building.number, creditor.creditor_no)
        Name = creditorInfo.Name

        ' Only non-person contact types with non-empty requisites get the "ОГРН: " prefix; persons
        ' keep requisites exactly as returned.
        If creditor._type <> DBCommon.GetGuid(DBCommon.ContactType.Person) AndAlso Not String.IsNullOrEmpty(creditorInfo.Requisites) Then
            Requisites = String.Format("ОГРН: {0}", creditorInfo.Requisites)
        Else
            Requisites = creditorInfo.Requisites
        End If

        RegAddress = creditorInfo.Address
        PostAddress = creditorInfo.AddressPost
        BankAccount = creditorInfo.Account
        If fillchanges Then
            ' A non-empty note argument overrides the registry row's own note; ChangeGrounds stays
            ' empty when fillchanges is False.
            If String.IsNullOrEmpty(note) Then
                ChangeGrounds = creditor.note
            Else
                ChangeGrounds = note
            End If
        End If

        'проверяем, отображать ли кредитора

        If creditorId <> Guid.Empty Then
            ' Reached only with a filter, since an empty creditorId leaves Show True.
            Show = creditor.contact_id = creditorId

            If Not Show Then

                Dim registry As New CreditorRegistryDS

                ' The second argument is True only for rows in queue 3 and part 3.
                CreditorClaimBO.GetListByRegistryID(creditor.registry_id, creditor.queue = 3 AndAlso creditor.part = 3, registry, False, False, Nothing, False)

                If registry.CreditorClaim.Count > 0 Then

                    ' Keeps only claims that belong to a claim group and whose contact is this
                    ' row's contact.
                    Dim claims As List(Of CreditorRegistryDS.CreditorClaimRow) =
                          registry.CreditorClaim.Cast(Of CreditorRegistryDS.CreditorClaimRow).Where(
                        Function(c) Not c.Isclaim_group_idNull AndAlso c._contact_id = creditor.contact_id).ToList

                    If claims.Count > 0 Then
                        For Each claim As CreditorRegistryDS.CreditorClaimRow In claims
                            ' Each group is loaded separately, and the loop stops at the first
                            ' group containing the filter contact, so Show ends False only if no
                            ' group contains it.
                            Dim claimGroup As CreditorRegistryDS = CreditorClaimBO.GetByClaimGroupId(claim.claim_group_id, Nothing)
                            Me.Show = claimGroup.CreditorClaim.Any(Function(c) c._contact_id = creditorId)
                            If Show Then Exit For
                        Next
                    End If

                End If

            End If
        End If
    End Sub
End Class
