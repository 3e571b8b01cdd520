' Holds flat rows that join action fields (a_name, a_priority, action_id, custom) with document
' and procedure fields, keyed by action_id, document_id and procedure_id side by side. The DataSet
' constructor adds the one table, and the table's NewRowFromBuilder override makes each of its
' rows an ActionDocumentRow. Every typed property here is paired with an Is...Null check, because
' Guid, Integer and Boolean cannot carry DBNull.
Option Strict Off
Option Explicit On

'''<summary>Typed DataSet of the ActionDocument table.</summary>
Public Class ActionDocumentDS
    Inherits DataSet

    Public Sub New()
        MyBase.New("ActionDocumentDS")
        Me.Tables.Add(New ActionDocumentDataTable())
    End Sub

    Public ReadOnly Property ActionDocument() As ActionDocumentDataTable
        Get
            Return CType(Me.Tables("ActionDocument"), ActionDocumentDataTable)
        End Get
    End Property

    Public Class ActionDocumentDataTable
        Inherits TypedDataTable(Of ActionDocumentRow)

        ''' <summary>
        ''' d_documentgroup_id, d_name, document_id, p_name and p_shortname have no typed property;
        ''' read them through the row indexer by column name.
        ''' </summary>
        Public Sub New()
            MyBase.New("ActionDocument")
            AddColumns(GetType(String), "a_name")
            AddColumns(GetType(Integer), "a_priority")
            AddColumns(GetType(Guid), "action_id")
            AddColumns(GetType(Boolean), "custom")
            AddColumns(GetType(Guid), "d_documentgroup_id")
            AddColumns(GetType(String), "d_name")
            AddColumns(GetType(Guid), "document_id")
            AddColumns(GetType(String), "p_name", "p_shortname")
            AddColumns(GetType(Guid), "procedure_id")
        End Sub

        ''' <summary>
        ''' Makes NewRow and data loading produce ActionDocumentRow, which the typed accessors
        ''' depend on.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New ActionDocumentRow(builder)
        End Function
    End Class

    Public Class ActionDocumentRow
        Inherits TypedDataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property a_name() As String
            Get
                Return GetValue(Of String)("a_name")
            End Get
            Set(ByVal value As String)
                Me("a_name") = value
            End Set
        End Property

        Public Property a_priority() As Integer
            Get
                Return GetValue(Of Integer)("a_priority")
            End Get
            Set(ByVal value As Integer)
                Me("a_priority") = value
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
        ''' Because a Boolean has no null state, a DBNull in custom can only be detected through
        ''' IscustomNull, not through this getter's return value.
        ''' </summary>
        Public Property custom() As Boolean
            Get
                Return GetValue(Of Boolean)("custom")
            End Get
            Set(ByVal value As Boolean)
                Me("custom") = value
            End Set
        End Property

        Public Property procedure_id() As Guid
            Get
                Return GetValue(Of Guid)("procedure_id")
            End Get
            Set(ByVal value As Guid)
                Me("procedure_id") = value
            End Set
        End Property

        ''' <summary>
        ''' Each of the five typed properties has its own check here; DataRow.IsNull is True when
        ''' the stored value is DBNull, and it throws if the column name is unknown.
        ''' </summary>
        Public Function Isa_nameNull() As Boolean
            Return Me.IsNull("a_name")
        End Function

        Public Function Isa_priorityNull() As Boolean
            Return Me.IsNull("a_priority")
        End Function

        Public Function Isaction_idNull() As Boolean
            Return Me.IsNull("action_id")
        End Function

        Public Function IscustomNull() As Boolean
            Return Me.IsNull("custom")
        End Function

        Public Function Isprocedure_idNull() As Boolean
            Return Me.IsNull("procedure_id")
        End Function
    End Class
End Class
