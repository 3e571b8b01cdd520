' Holds the data read from EFRSB messages (the message itself, meeting and trade details) and the
' search inputs and result rows used to match claims to EFRSB publications. The two GetItems
' functions read a whole result set and build each record through ReaderValues.Value. Value takes
' columns by name and turns database nulls and mismatched column types into the property's type.
' QueryCreditorClaim can carry a ManagerProcedureInfo, the record type that the procedure search
' reader builds.
Namespace Global.GALRIRIX.AMA.Domain.Efrsb

    ''' <summary>A message of the Fedresurs (EFRSB) register stored for a debtor.</summary>
    Public Class FedresursMessageRecord
        Public Property MessageId As Integer
        Public Property MessageNumber As String
        Public Property MessageType As String
        Public Property PublishDate As Date
        Public Property Revision As Integer
        Public Property DebtorId As Guid
        Public Property Body As String
    End Class

    ''' <summary>
    ''' Kind of meeting an EFRSB message announces. CreditorsMeeting and CreditorsCommitee are the
    ''' same kinds as CreditorMeeting and CommitteeMeeting under the names other callers use.
    ''' </summary>
    Public Enum MeetingType
        None = 0
        CreditorMeeting = 1
        ''' <summary>
        ''' Aliases share numbers with CreditorMeeting and CommitteeMeeting, so they compare equal,
        ''' and ToString or a by-name save of value 1 or 3 may yield either name.
        ''' </summary>
        CreditorsMeeting = 1
        CreditorsWithVoteMeeting = 2
        CommitteeMeeting = 3
        CreditorsCommitee = 3
        OwnersMeeting = 4
        WorkersMeeting = 5
        MembersMeeting = 6
    End Enum

    ''' <summary>Meeting data read from an EFRSB message.</summary>
    Public Class MeetingInfo
        Public Property Type As MeetingType
        Public Property IsAbsentForm As Boolean
        Public Property MeetingDate As Date
        Public Property MeetingSite As String
        Public Property MessageNumber As String
        Public Property EfrsbUrl As String
        Public Property EfrsbPublishDate As Date
    End Class

    ''' <summary>Trade (auction) data read from an EFRSB message.</summary>
    Public Class TradeInfo
        Public Property TradeDate As Date
        Public Property TradeSite As String
        Public Property TradeType As String
        Public Property MessageNumber As String
        Public Property EfrsbUrl As String
        Public Property EfrsbPublishDate As Date
    End Class

End Namespace

Namespace Global.GALRIRIX.AMA.Domain.Efrsb.CreditorSelectForEfsrb

    ''' <summary>Search of procedures by debtor name (optionally of one manager).</summary>
    Public Class QueryManagerProcedure
        Public Property QueryText As String
        Public Property ManagerId As Guid?
    End Class

    ''' <summary>Search of claims by creditor name, or by receipt date when DateQuery is set.</summary>
    Public Class QueryCreditorClaim
        Public Property QueryText As String
        Public Property DateQuery As Date?
        ''' <summary>
        ''' Starts as an empty list, so a query with no exclusions can be enumerated without a null
        ''' check, unless a caller sets it to Nothing.
        ''' </summary>
        Public Property ExcludeClaimIds As IEnumerable(Of Guid) = New List(Of Guid)
        Public Property ManagerProcedureInfo As ManagerProcedureInfo
    End Class

    Friend Module ReaderValues
        Friend Function Value(Of T)(reader As IDataRecord, column As String) As T
            ' The column must be in the result set; the lookup is by name, so the column order of
            ' the query does not matter.
            Dim i = reader.GetOrdinal(column)
            ' A database NULL yields the default of T: Guid.Empty for Guid, 0 for Integer and
            ' Decimal, and Nothing for String and for nullable types such as Guid? or Date?.
            If reader.IsDBNull(i) Then Return Nothing
            Dim v = reader.GetValue(i)
            ' Convert.ChangeType cannot target Nullable(Of X), so for Guid? or Date? the
            ' conversion aims at Guid or Date, and CType then wraps the result back into T.
            Dim target = If(Nullable.GetUnderlyingType(GetType(T)), GetType(T))
            ' Guid does not implement IConvertible, so a value that comes back as text or another
            ' type is parsed from its string form. CObj lets the Guid be cast to the generic T.
            If target Is GetType(Guid) AndAlso Not TypeOf v Is Guid Then Return CType(CObj(New Guid(v.ToString())), T)
            ' Other values are converted. For example, a 64-bit count of 4 becomes the Integer 4,
            ' and a numeric sum becomes Decimal.
            Return CType(Convert.ChangeType(v, target), T)
        End Function
    End Module

    ''' <summary>A procedure found by FindByDebtorName (columns mp_manproc_id, d_name, pl_shortname).</summary>
    Public Class ManagerProcedureInfo
        Public Property ManProcId As Guid
        Public Property DebtorName As String
        Public Property ProcedureShortName As String

        ''' <summary>Reads every row of the reader; the list is complete before the reader closes.</summary>
        Public Shared Function GetItems(reader As IDataReader) As IEnumerable(Of ManagerProcedureInfo)
            ' The list is filled eagerly rather than yielded, so the caller may close the reader
            ' as soon as this returns.
            Dim result As New List(Of ManagerProcedureInfo)
            ' An empty result set gives an empty list, not Nothing.
            While reader.Read()
                result.Add(New ManagerProcedureInfo With {
                    .ManProcId = Value(Of Guid)(reader, "mp_manproc_id"),
                    .DebtorName = Value(Of String)(reader, "d_name"),
                    .ProcedureShortName = Value(Of String)(reader, "pl_shortname")})
            End While
            Return result
        End Function
    End Class

    ''' <summary>A claim not yet included in the register, found for an EFRSB message.</summary>
    Public Class CreditorSelectForEfrsbInfo
        Public Property RegistryId As Guid
        Public Property Queue As Integer
        Public Property Part As Integer
        Public Property ManProcId As Guid
        Public Property ContactTypeId As Guid
        Public Property ContactId As Guid
        Public Property Firstname As String
        Public Property Lastname As String
        Public Property Middlename As String
        Public Property Shortname As String
        Public Property INN As String
        Public Property OGRN As String
        Public Property ClaimId As Guid
        Public Property ClaimRefId As Guid?
        Public Property ClaimGroupId As Guid?
        Public Property ClaimSum As Decimal
        Public Property ReceiptDate As Date?
        Public Property Commitment As String
        Public Property Claim As String

        ''' <summary>
        ''' Reads every row into a list before returning, taking columns from the cr_, c_ and cc_
        ''' groups of the claim query. ClaimRefId, ClaimGroupId and ReceiptDate stay Nothing on
        ''' NULL, while Queue, Part and ClaimSum become 0.
        ''' </summary>
        Public Shared Function GetItems(reader As IDataReader) As IEnumerable(Of CreditorSelectForEfrsbInfo)
            Dim result As New List(Of CreditorSelectForEfrsbInfo)
            While reader.Read()
                result.Add(New CreditorSelectForEfrsbInfo With {
                    .RegistryId = Value(Of Guid)(reader, "cr_registry_id"),
                    .Queue = Value(Of Integer)(reader, "cr_queue"),
                    .Part = Value(Of Integer)(reader, "cr_part"),
                    .ManProcId = Value(Of Guid)(reader, "cr_manproc_id"),
                    .ContactTypeId = Value(Of Guid)(reader, "c_type_id"),
                    .ContactId = Value(Of Guid)(reader, "c_contact_id"),
                    .Firstname = Value(Of String)(reader, "c_firstname"),
                    .Lastname = Value(Of String)(reader, "c_lastname"),
                    .Middlename = Value(Of String)(reader, "c_middlename"),
                    .Shortname = Value(Of String)(reader, "c_shortname"),
                    .INN = Value(Of String)(reader, "c_inn"),
                    .OGRN = Value(Of String)(reader, "c_ogrn"),
                    .ClaimId = Value(Of Guid)(reader, "cc_claim_id"),
                    .ClaimRefId = Value(Of Guid?)(reader, "cc_claim_ref_id"),
                    .ClaimGroupId = Value(Of Guid?)(reader, "cc_claim_group_id"),
                    .ClaimSum = Value(Of Decimal)(reader, "cc_claim_sum"),
                    .ReceiptDate = Value(Of Date?)(reader, "cc_receipt_date"),
                    .Commitment = Value(Of String)(reader, "cc_commitment"),
                    .Claim = Value(Of String)(reader, "cc_claim")})
            End While
            Return result
        End Function
    End Class

End Namespace
