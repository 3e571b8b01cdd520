''' <summary>
''' Holds registry totals and registry records. BaseRegistryTotalItem keeps a declared sum, a
''' cancelled sum, the remainder and their percentages, and QueueItem, ClaimItem and PartItem reuse
''' that arithmetic, with each QueueItem holding lists of its claims and parts. RegistryRecord
''' copies typed data-set rows (registry, claim, claim history or pawn rows) into flat fields; when
''' it wraps a history or pawn row, it takes queue, part and name from the parent claim row.
''' PawnComparer orders pawn rows, and RepresentativeData and CreditorData turn representative and
''' contact rows into display strings. Totals are meant to be set through SetSums, which derives the
''' remainder before computing percentages.
''' </summary>
Public Class BaseRegistryTotalItem
    Public Cancel As Double = 0.0 'сумма аннулированных
    Public Sum As Double = 0.0 'сумма заявленных
    Public Percent As Double = 0.0 'процент аннул от заявленных
    Public Rest As Double = 0.0 'Остаток от заявленных
    Public RestPercent As Double = 0.0
    ''' <summary>
    ''' A value of 1 makes CalculatePercent report Percent as 100 regardless of the sums.
    ''' </summary>
    Public Status As Integer = 0
    ''' <summary>
    ''' Stores both sums, derives Rest, then recomputes percentages; assigning Sum or Cancel
    ''' directly does not update Rest, since CalculatePercent only reads it.
    ''' </summary>
    Public Sub SetSums(SumV As Double, CancelV As Double)
        Sum = SumV
        Cancel = CancelV
        ' Example: SetSums(1000, 250) gives Rest 750, then Percent 25 and RestPercent 75; a Cancel
        ' larger than Sum gives a negative Rest and RestPercent.
        Rest = SumV - CancelV
        CalculatePercent()
    End Sub

    Public Sub CalculatePercent()
        ' Status 1 forces Percent to 100 and leaves RestPercent at whatever value it already held.
        If Status = 1 Then
            Percent = 100
        ElseIf Sum > 0 Then
            ' Results are rounded to two decimals, so Sum 3 and Cancel 1 give 33.33; Sum is
            ' already positive here, and adding Double.Epsilon (the smallest positive double) does
            ' not change the quotient for ordinary sums.
            Percent = Math.Round(Cancel / (Sum + Double.Epsilon) * 100, 2)
            RestPercent = Math.Round(Rest / (Sum + Double.Epsilon) * 100, 2)
        Else
            ' A zero or negative Sum reports nothing cancelled and the whole remainder as 100
            ' percent, whatever Cancel holds.
            Percent = 0
            RestPercent = 100
        End If
    End Sub
End Class

Public Class QueueItem : Inherits BaseRegistryTotalItem
    Public Const QUEUE_MAIN_BUILDINGS As Integer = 10
    Public Const QUEUE_PRIOR_LIQUIDATION_QUOTA As Integer = 50
    Public Number As Byte = 0
    Public Include As Byte = 0
    Public Exclude As Byte = 0
    Public Name As String = String.Empty
    Public Claims As List(Of ClaimItem) = Nothing 'requirements
    Public Parts As List(Of PartItem) = Nothing 'parts

    Public Sub New(NumberV As Byte, IncludeV As Byte, ExcludeV As Byte, NameV As String)
        Number = NumberV
        Include = IncludeV
        Exclude = ExcludeV
        Name = NameV
        ' The constructor creates both lists, so a newly built item has empty, non-null Claims and
        ' Parts.
        Claims = New List(Of ClaimItem)
        Parts = New List(Of PartItem)
    End Sub

    ''' <summary>
    ''' Builds a total row with number, include and exclude all 0; going through SetSums fills Rest
    ''' and both percentages.
    ''' </summary>
    Public Shared Function CreateTotalItem(NameV As String, SumV As Double, CancelV As Double) As QueueItem
        Dim res As QueueItem = New QueueItem(0, 0, 0, NameV)
        res.SetSums(SumV, CancelV)
        Return res
    End Function

    ''' <summary>
    ''' Copies only the four identity fields; the copy gets new empty Claims and Parts lists and
    ''' zero sums, percentages and Status.
    ''' </summary>
    Public Function Clone() As QueueItem
        Return New QueueItem(Number, Include, Exclude, Name)
    End Function
End Class

Public Class ClaimItem : Inherits BaseRegistryTotalItem
    Public Name As String = String.Empty
    Public CreditorInn As String = String.Empty
    Public Date_pawn As New List(Of Date)

    Public Sub New(NameV As String)
        Name = NameV
    End Sub

    Public Sub New(NameV As String, CreditorInn As String)
        Name = NameV
        Me.CreditorInn = CreditorInn
    End Sub
End Class

Public Class PartItem : Inherits BaseRegistryTotalItem
    Public Number As Byte

    Public Sub New(number As Byte)
        Me.Number = number
    End Sub
End Class


Public Class RegistryQueue
    Private _queue As Byte
    Private _part As Byte
    Private _name As String

    Public ReadOnly Property Queue As Byte
        Get
            Return _queue
        End Get
    End Property
    Public ReadOnly Property Part As Byte
        Get
            Return _part
        End Get
    End Property
    Public ReadOnly Property Name As String
        Get
            Return _name
        End Get
    End Property

    Public Sub New(queue As Byte, part As Byte, name As String)
        _queue = queue
        _part = part
        _name = name
    End Sub
End Class

Public Class RegistryRecord
    Public Obj As DataRow = Nothing 'CreditorClaimRow, CreditorClaimHistoryRow
    ''' <summary>
    ''' Number and NumberLine stay -1 and DateIn stays Date.MinValue when the row supplies no value.
    ''' </summary>
    Public Number As Long = -1
    Public NumberLine As Long = -1
    Public DateIn As Date = Date.MinValue
    Public PrevID As Guid = Guid.Empty
    Public RootID As Guid = Guid.Empty
    Public NextID As Guid = Guid.Empty
    Public Note As String = Nothing
    Public Id As Guid = Guid.Empty
    Public Queue As Long
    Public Part As Long
    Public QueueString As String
    Public Name As String = String.Empty
    Public ClaimGroupId As Guid = Guid.Empty
    Public PrevClaimGroupId As Guid = Guid.Empty
    Public IsArchiveClaim As Boolean = False
    Public Status As UInt16 = 0

    Public Sub New(Obj As DataRow)
        Me.Obj = Obj
        ' The row type decides which columns are read: registry rows use queue, part, name_grid
        ' and creditor_no, while claim rows use underscore-prefixed columns and claim_no. A row of
        ' any other type keeps the default Id, Queue, Part and Name but still goes through
        ' LoadFields.
        If (TypeOf Obj Is CreditorRegistryDS.CreditorRegistryRow) Then
            Id = DirectCast(Obj, CreditorRegistryDS.CreditorRegistryRow).registry_id
            Queue = DBCommon.LongDBValue(Obj, "queue", 0L)
            Part = DBCommon.LongDBValue(Obj, "part", 0L)
            QueueString = DBCommon.StringDBValue(Obj, "_queueString", DBCommon.DBTypeEnum.TypeString)
            Name = DBCommon.StringDBValue(Obj, "name_grid", DBCommon.DBTypeEnum.TypeString)
            Number = DBCommon.LongDBValue(Obj, "creditor_no", 0L)
        End If
        If (TypeOf Obj Is CreditorRegistryDS.CreditorClaimRow) Then
            Dim tmp_row As CreditorRegistryDS.CreditorClaimRow = Obj
            Id = tmp_row.claim_id
            Queue = DBCommon.LongDBValue(Obj, "_queue", 0L)
            Part = DBCommon.LongDBValue(Obj, "_part", 0L)
            QueueString = DBCommon.StringDBValue(Obj, "_queueString", DBCommon.DBTypeEnum.TypeString)
            Name = DBCommon.StringDBValue(Obj, "_name", DBCommon.DBTypeEnum.TypeString)
            Number = DBCommon.LongDBValue(Obj, "claim_no", 0L)
            ' Each nullable claim column is tested first, because the typed accessor raises on a
            ' null value; a null leaves Guid.Empty, 0 or False.
            If (Not tmp_row.Isclaim_group_idNull) Then
                ClaimGroupId = tmp_row.claim_group_id
            End If
            If (Not tmp_row.IsstatusNull) Then
                Status = tmp_row.status
            End If
            If (Not tmp_row.Isprev_group_idNull) Then
                PrevClaimGroupId = tmp_row.prev_group_id
            End If
            If (Not tmp_row.Isis_archiveNull) Then
                IsArchiveClaim = tmp_row.is_archive
            End If
        End If
        LoadFields(Obj)
    End Sub

    ''' <summary>
    ''' For history or pawn rows, Id comes from the row itself and queue, part, queue string and
    ''' name come from the parent claim, while LoadFields still reads the link and date columns from
    ''' the row.
    ''' </summary>
    Public Sub New(Obj As DataRow, claim As CreditorRegistryDS.CreditorClaimRow)
        Me.Obj = Obj
        If (TypeOf Obj Is CreditorRegistryDS.CreditorClaimHistoryRow) Then
            Id = DirectCast(Obj, CreditorRegistryDS.CreditorClaimHistoryRow).hist_id
        End If
        If (TypeOf Obj Is CreditorRegistryDS.CreditorClaimPawnRow) Then
            Id = DirectCast(Obj, CreditorRegistryDS.CreditorClaimPawnRow).pawn_id
        End If
        Queue = DBCommon.LongDBValue(claim, "_queue", 0L)
        Part = DBCommon.LongDBValue(claim, "_part", 0L)
        QueueString = DBCommon.StringDBValue(claim, "_queueString", DBCommon.DBTypeEnum.TypeString)
        If Not (claim.Isclaim_noNull) Then
            ' Example: claim_no 12 and _name "X" give "требование №12 X"; with a null claim_no the
            ' name is just the claim's _name appended to the default empty string.
            Name = String.Format("требование №{0} ", claim.claim_no)
        End If
        Name += DBCommon.StringDBValue(claim, "_name", DBCommon.DBTypeEnum.TypeString)
        LoadFields(Obj)
    End Sub

    ''' <summary>
    ''' Columns that are null leave their fields at the defaults; DataRow.IsNull by name needs every
    ''' one of these six columns to exist in the row's table.
    ''' </summary>
    Private Sub LoadFields(row As DataRow)
        If Not row.IsNull("number_line") Then
            NumberLine = DBCommon.LongDBValue(row, "number_line", 0L)
        End If
        If Not row.IsNull("date_in") Then
            DateIn = DBCommon.DateDBValue(row, "date_in")
        End If
        If Not row.IsNull("next_id") Then
            NextID = DBCommon.GuidDBValue(row, "next_id")
        End If
        If Not row.IsNull("prev_id") Then
            PrevID = DBCommon.GuidDBValue(row, "prev_id")
        End If
        If Not row.IsNull("root_id") Then
            RootID = DBCommon.GuidDBValue(row, "root_id")
        End If
        If Not row.IsNull("note") Then
            Note = DBCommon.StringDBValue(row, "note", DBCommon.DBTypeEnum.TypeString)
        End If
    End Sub

End Class

Public Class ReprCanVote
    Public Queue As Byte = 0
    Public Part As Byte = 0
    Public Status As Integer = 0
    Public ProcedureType As Guid = Guid.Empty

    Public Sub New(queue As Byte, part As Byte, status As Integer, procedureType As Guid)
        Me.Queue = queue
        Me.Part = part
        Me.Status = status
        Me.ProcedureType = procedureType
    End Sub
End Class

Public Class PawnComparer : Implements IComparer(Of CreditorRegistryDS.CreditorClaimPawnRow)
    ''' <summary>
    ''' Sorts by number_line, then date_in, then _claim_no. Nulls become -1 or Date.MinValue, so
    ''' rows missing a value sort before rows that have one.
    ''' </summary>
    Public Function Compare(x As CreditorRegistryDS.CreditorClaimPawnRow, y As CreditorRegistryDS.CreditorClaimPawnRow) As Integer Implements IComparer(Of CreditorRegistryDS.CreditorClaimPawnRow).Compare
        Dim numberLineX As Long = -1
        If Not x.Isnumber_lineNull Then : numberLineX = x.number_line : End If
        Dim numberLineY As Long = -1
        If Not y.Isnumber_lineNull Then : numberLineY = y.number_line : End If

        ' Example: two rows with number_line 3 are ordered by date_in; only if the dates also
        ' match does the claim number decide.
        If (numberLineX = numberLineY) Then
            Dim dateX As Date = Date.MinValue
            If Not x.Isdate_inNull Then : dateX = x.date_in : End If
            Dim dateY As Date = Date.MinValue
            If Not y.Isdate_inNull Then : dateY = y.date_in : End If
            If (dateX = dateY) Then
                Dim claimNoX As Long = -1
                If Not x.Is_claim_noNull Then : claimNoX = x._claim_no : End If
                Dim claimNoY As Long = -1
                If Not y.Is_claim_noNull Then : claimNoY = y._claim_no : End If
                Return claimNoX.CompareTo(claimNoY)
            Else
                Return Date.Compare(dateX, dateY)
            End If
        Else
            Return numberLineX.CompareTo(numberLineY)
        End If
    End Function
End Class

Public Class RepresentativeData
    Public Repr As AssemblyRepresentativeDS.AssemblyRepresentativeRow
    'данные представителя:
    Public Name As String = String.Empty
    Public Number As Integer
    Public NumberIncluded As Integer
    Public NumberNotIncluded As Integer
    Public Document As String
    Public Status As String 'GALRIRIX.AMA.Data.BO.StatusRepr
    Public CreditorId As Long
    Public CreditorData As CreditorData


    Public Sub New(repr As AssemblyRepresentativeDS.AssemblyRepresentativeRow)
        Me.Repr = repr
        ' The placeholder participant name is skipped, so Name stays empty for an unknown
        ' representative.
        If (Me.Repr.name <> "Участник собрания пока не известен") Then
            Me.Name = repr.name
        End If
        If Not repr.IsdocumentNull Then
            Me.Document = repr.document
        End If
        If Not repr.IsstatusNull Then
            ' The stored status code is cast to StatusRepr and combined with custom_status to
            ' produce display text.
            Me.Status = BO.AssemblyRepresentativeBO.GetTextStatus(CType(repr.status, BO.StatusRepr), repr.custom_status)
        End If
    End Sub
End Class

Public Class CreditorData
    Public CreditorRegistry As CreditorRegistryDS.CreditorRegistryRow
    Public Creditor As ContactDS.ContactRow
    Public Name As String
    Public Data As String
    Public Address As String
    Public ClaimSum As Double
    Public VotePercent As Double
    Public PresentVotePercent As Double = -1
    Public ReprsName As String
    Private _reprs As DataRow()
    Public Property Reprs As DataRow()
        Set(value As DataRow())
            _reprs = value
            ReprsName = String.Empty
            ' Each assignment rebuilds ReprsName from scratch, joining names with ", " and
            ' skipping the placeholder name; rows A, placeholder, B give "A, B".
            For Each r As AssemblyRepresentativeDS.AssemblyRepresentativeRow In _reprs
                If (r.name <> "Участник собрания пока не известен") Then
                    ReprsName += r.name + ", "
                End If
            Next
            ' Drops the separator left after the last name; when every row is the placeholder,
            ' ReprsName stays empty.
            If (ReprsName.Length > 0 AndAlso ReprsName.EndsWith(", ")) Then
                ReprsName = ReprsName.Remove(ReprsName.Length - 2, 2)
            End If
        End Set
        Get
            Return _reprs
        End Get
    End Property

    Public Sub New(creditorRegistry As CreditorRegistryDS.CreditorRegistryRow, creditor As ContactDS.ContactRow)
        Me.Creditor = creditor
        Me.CreditorRegistry = creditorRegistry
        ' Uses the registry row's name when it is non-empty and otherwise its _name column.
        Name = IIf((Me.CreditorRegistry.name.Length > 0), Me.CreditorRegistry.name, Me.CreditorRegistry._name)
        ' Element 2 of GetCreditorInfo feeds Address, and also Data for contacts that are not
        ' persons; persons get element 1 as Data.
        Address = BO.CreditorBO.GetCreditorInfo(Me.CreditorRegistry)(2)
        If (Me.Creditor.type_id <> DBCommon.GetGuid(DBCommon.ContactType.Person)) Then
            Data = BO.CreditorBO.GetCreditorInfo(Me.CreditorRegistry)(2)
        Else
            Data = BO.CreditorBO.GetCreditorInfo(Me.CreditorRegistry)(1)
        End If
    End Sub
    Public Sub New(creditor As ContactDS.ContactRow)
        Me.Creditor = creditor
        Name = BO.ContactBO.GetFullName(creditor)
        Address = BO.ContactBO.GetContactAddress(creditor.contact_id)
        If (Me.Creditor.type_id <> DBCommon.GetGuid(DBCommon.ContactType.Person)) Then
            Data = Address
        Else
            ' A person with no passport series, number or issuer gets empty Data.
            If (creditor.Ispassport_seriesNull AndAlso creditor.Ispassport_numberNull AndAlso creditor.Ispassport_givenNull) Then
                Data = String.Empty
                Return
            End If
            Data = String.Empty
            If (Not creditor.Ispassport_seriesNull) Then
                Data += "серия " + creditor.passport_series + ", "
            End If
            If (Not creditor.Ispassport_numberNull) Then
                Data += "номер " + creditor.passport_number + ", "
            End If
            If (Not creditor.Ispassport_givenNull) Then
                Data += "выдан " + creditor.passport_given + ", "
            End If
            ' Removes the trailing comma and space, so series "1234" and number "567890" give
            ' "серия 1234, номер 567890".
            Data = Data.TrimEnd(","c, " "c)
        End If
    End Sub
End Class
