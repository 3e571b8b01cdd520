' Holds Action rows in a one-table DataSet: each row describes an action with its deadline, its
' scheduling offsets (skip_days, skip_months, work_days), its priority and its links to a
' procedure. The DataSet constructor builds the table, and the table constructor declares every
' column. The table's NewRowFromBuilder override makes each row it creates an ActionRow, so the
' typed properties read and write the columns by name. With Option Strict Off, implicit narrowing
' compiles here; for example, deadline = 40000 builds but throws OverflowException at run time,
' because the value must fit in a Short.
Option Strict Off
Option Explicit On

'''<summary>Typed DataSet of the Action table.</summary>
Public Class ActionDS
    Inherits DataSet

    ''' <summary>
    ''' Sets DataSetName to "ActionDS" and adds the table at once, so the Action property finds it
    ''' from construction on; Tables.Add would throw DuplicateNameException if a second table named
    ''' "Action" were added.
    ''' </summary>
    Public Sub New()
        MyBase.New("ActionDS")
        Me.Tables.Add(New ActionDataTable())
    End Sub

    Public ReadOnly Property Action() As ActionDataTable
        Get
            ' Looks the table up by the name handed to its base constructor; if that name were
            ' changed or the table removed, the lookup would return Nothing.
            Return CType(Me.Tables("Action"), ActionDataTable)
        End Get
    End Property

    Public Class ActionDataTable
        Inherits TypedDataTable(Of ActionRow)

        ''' <summary>
        ''' Columns are declared in groups of one type; manproc_id, procedure_id and custom have no
        ''' typed property on ActionRow and are read through the row indexer by name.
        ''' </summary>
        Public Sub New()
            MyBase.New("Action")
            AddColumns(GetType(Guid), "action_id")
            ' Int16 holds only -32768..32767, so a deadline outside that range cannot be stored in
            ' this column.
            AddColumns(GetType(Short), "deadline")
            AddColumns(GetType(String), "deadline_desc", "description", "from_date")
            AddColumns(GetType(Guid), "manproc_id")
            AddColumns(GetType(String), "name", "preposition_of_time")
            AddColumns(GetType(Guid), "procedure_id")
            AddColumns(GetType(String), "recommendations")
            AddColumns(GetType(Boolean), "custom")
            AddColumns(GetType(Integer), "priority", "skip_days", "skip_months")
            AddColumns(GetType(Boolean), "work_days")
        End Sub

        ''' <summary>
        ''' DataTable.NewRow calls this, so rows made by NewRow, by Rows.Add(values) or while
        ''' loading data are all ActionRow instances; without it, casts to ActionRow would fail.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New ActionRow(builder)
        End Function
    End Class

    Public Class ActionRow
        Inherits TypedDataRow

        ''' <summary>
        ''' Friend, because a DataRowBuilder comes only from a DataTable; code outside the assembly
        ''' gets rows through the table.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property action_id() As Guid
            Get
                Return GetValue(Of Guid)("action_id")
            End Get
            Set(ByVal value As Guid)
                ' The DataRow indexer converts the value to the column type and, on an Unchanged
                ' row, turns RowState to Modified while the original value stays in the Original
                ' version.
                Me("action_id") = value
            End Set
        End Property

        Public Property deadline() As Short
            Get
                Return GetValue(Of Short)("deadline")
            End Get
            Set(ByVal value As Short)
                Me("deadline") = value
            End Set
        End Property

        Public Property deadline_desc() As String
            Get
                Return GetValue(Of String)("deadline_desc")
            End Get
            Set(ByVal value As String)
                Me("deadline_desc") = value
            End Set
        End Property

        Public Property description() As String
            Get
                Return GetValue(Of String)("description")
            End Get
            Set(ByVal value As String)
                Me("description") = value
            End Set
        End Property

        Public Property from_date() As String
            Get
                Return GetValue(Of String)("from_date")
            End Get
            Set(ByVal value As String)
                Me("from_date") = value
            End Set
        End Property

        Public Property name() As String
            Get
                Return GetValue(Of String)("name")
            End Get
            Set(ByVal value As String)
                Me("name") = value
            End Set
        End Property

        Public Property preposition_of_time() As String
            Get
                Return GetValue(Of String)("preposition_of_time")
            End Get
            Set(ByVal value As String)
                Me("preposition_of_time") = value
            End Set
        End Property

        Public Property priority() As Integer
            Get
                Return GetValue(Of Integer)("priority")
            End Get
            Set(ByVal value As Integer)
                Me("priority") = value
            End Set
        End Property

        Public Property recommendations() As String
            Get
                Return GetValue(Of String)("recommendations")
            End Get
            Set(ByVal value As String)
                Me("recommendations") = value
            End Set
        End Property

        Public Property skip_days() As Integer
            Get
                Return GetValue(Of Integer)("skip_days")
            End Get
            Set(ByVal value As Integer)
                Me("skip_days") = value
            End Set
        End Property

        Public Property skip_months() As Integer
            Get
                Return GetValue(Of Integer)("skip_months")
            End Get
            Set(ByVal value As Integer)
                Me("skip_months") = value
            End Set
        End Property

        Public Property work_days() As Boolean
            Get
                Return GetValue(Of Boolean)("work_days")
            End Get
            Set(ByVal value As Boolean)
                Me("work_days") = value
            End Set
        End Property

        ''' <summary>
        ''' Only deadline_desc, from_date and preposition_of_time offer a null check; call it before
        ''' trusting the matching getter when the column may hold DBNull.
        ''' </summary>
        Public Function Isdeadline_descNull() As Boolean
            Return Me.IsNull("deadline_desc")
        End Function

        Public Function Isfrom_dateNull() As Boolean
            Return Me.IsNull("from_date")
        End Function

        Public Function Ispreposition_of_timeNull() As Boolean
            Return Me.IsNull("preposition_of_time")
        End Function
    End Class
End Class
