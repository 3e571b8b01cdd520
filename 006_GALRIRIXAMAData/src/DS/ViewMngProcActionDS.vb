' Defines a DataSet with one table named viewMngProcAction, whose rows become ViewMngProcActionRow
' objects through the NewRowFromBuilder override, with a typed property for each of its nine
' columns. Reading a non-string property while its column is DBNull throws StrongTypingException,
' and the string properties return String.Empty instead. The Is...Null functions are how callers
' detect a missing value before reading it.
Option Strict Off
Option Explicit On

'''<summary>Typed DataSet of the ViewMngProcAction table.</summary>
Public Class ViewMngProcActionDS
    Inherits DataSet

    Public Sub New()
        MyBase.New("ViewMngProcActionDS")
        Me.Tables.Add(New ViewMngProcActionDataTable())
    End Sub

    Public ReadOnly Property ViewMngProcAction() As ViewMngProcActionDataTable
        Get
            ' Must match the name given in the table constructor; changing that name without
            ' changing this string makes the lookup return Nothing.
            Return CType(Me.Tables("viewMngProcAction"), ViewMngProcActionDataTable)
        End Get
    End Property

    Public Class ViewMngProcActionDataTable
        Inherits TypedDataTable(Of ViewMngProcActionRow)

        Public Sub New()
            MyBase.New("viewMngProcAction")
            AddColumns(GetType(Short), "a_deadline")
            AddColumns(GetType(Boolean), "a_deadline_modified")
            ' a_from_date is text while a_planned_date is a DateTime, so the two read differently:
            ' a null a_from_date gives String.Empty, while a null a_planned_date throws.
            AddColumns(GetType(String), "a_from_date")
            AddColumns(GetType(DateTime), "a_planned_date")
            AddColumns(GetType(String), "a_preposition_of_time")
            AddColumns(GetType(Integer), "a_skip_days", "a_skip_months")
            AddColumns(GetType(Boolean), "a_work_days")
            AddColumns(GetType(Guid), "action_id")
        End Sub

        ''' <summary>
        ''' New rows come from the inherited NewRow cast to ViewMngProcActionRow, and that cast
        ''' succeeds only because this override builds that row type.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New ViewMngProcActionRow(builder)
        End Function
    End Class

    Public Class ViewMngProcActionRow
        Inherits TypedDataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        ''' <summary>
        ''' A Short column; the getter throws StrongTypingException when a_deadline is DBNull, so
        ''' check the row's IsNull("a_deadline") first when it may be empty.
        ''' </summary>
        Public Property a_deadline() As Short
            Get
                Return GetValue(Of Short)("a_deadline")
            End Get
            Set(ByVal value As Short)
                Me("a_deadline") = value
            End Set
        End Property

        Public Property a_deadline_modified() As Boolean
            Get
                Return GetValue(Of Boolean)("a_deadline_modified")
            End Get
            Set(ByVal value As Boolean)
                Me("a_deadline_modified") = value
            End Set
        End Property

        Public Property a_from_date() As String
            Get
                Return GetValue(Of String)("a_from_date")
            End Get
            Set(ByVal value As String)
                Me("a_from_date") = value
            End Set
        End Property

        ''' <summary>
        ''' Check Isa_planned_dateNull first, because a row without a planned date throws
        ''' StrongTypingException here rather than returning a default date.
        ''' </summary>
        Public Property a_planned_date() As DateTime
            Get
                Return GetValue(Of DateTime)("a_planned_date")
            End Get
            Set(ByVal value As DateTime)
                Me("a_planned_date") = value
            End Set
        End Property

        Public Property a_preposition_of_time() As String
            Get
                Return GetValue(Of String)("a_preposition_of_time")
            End Get
            Set(ByVal value As String)
                Me("a_preposition_of_time") = value
            End Set
        End Property

        Public Property a_skip_days() As Integer
            Get
                Return GetValue(Of Integer)("a_skip_days")
            End Get
            Set(ByVal value As Integer)
                Me("a_skip_days") = value
            End Set
        End Property

        Public Property a_skip_months() As Integer
            Get
                Return GetValue(Of Integer)("a_skip_months")
            End Get
            Set(ByVal value As Integer)
                Me("a_skip_months") = value
            End Set
        End Property

        Public Property a_work_days() As Boolean
            Get
                Return GetValue(Of Boolean)("a_work_days")
            End Get
            Set(ByVal value As Boolean)
                Me("a_work_days") = value
            End Set
        End Property

        Public Property action_id() As Guid
            Get
                Return GetValue(Of Guid)("action_id")
            End Get
            Set(ByVal value As Guid)
                Me("action_id") = value
            End Set
        End Property

        ''' <summary>
        ''' Needed because the a_from_date getter maps DBNull to String.Empty, so only this check
        ''' tells a null apart from a stored empty string.
        ''' </summary>
        Public Function Isa_from_dateNull() As Boolean
            Return Me.IsNull("a_from_date")
        End Function

        Public Function Isa_planned_dateNull() As Boolean
            Return Me.IsNull("a_planned_date")
        End Function

        ''' <summary>
        ''' Same reason as Isa_from_dateNull: a_preposition_of_time reads as String.Empty when it is
        ''' null.
        ''' </summary>
        Public Function Isa_preposition_of_timeNull() As Boolean
            Return Me.IsNull("a_preposition_of_time")
        End Function
    End Class
End Class
