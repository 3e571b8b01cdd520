' Defines a DataSet with one Suggestion table of a Boolean, a string and a Guid column, whose rows
' become SuggestionRow objects through the NewRowFromBuilder override. Only id_suggestion has a
' typed property, and custom and suggestion_text are read by name.
Option Strict Off
Option Explicit On

'''<summary>Typed DataSet of the Suggestion table.</summary>
Public Class SuggestionDS
    Inherits DataSet

    Public Sub New()
        MyBase.New("SuggestionDS")
        Me.Tables.Add(New SuggestionDataTable())
    End Sub

    Public ReadOnly Property Suggestion() As SuggestionDataTable
        Get
            ' The name must match the one passed to the table's base constructor, or the lookup
            ' yields Nothing.
            Return CType(Me.Tables("Suggestion"), SuggestionDataTable)
        End Get
    End Property

    Public Class SuggestionDataTable
        Inherits TypedDataTable(Of SuggestionRow)

        Public Sub New()
            MyBase.New("Suggestion")
            AddColumns(GetType(Boolean), "custom")
            AddColumns(GetType(String), "suggestion_text")
            AddColumns(GetType(Guid), "id_suggestion")
        End Sub

        Public Function NewSuggestionRow() As SuggestionRow
            Return CType(Me.NewRow(), SuggestionRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New SuggestionRow(builder)
        End Function
    End Class

    Public Class SuggestionRow
        Inherits TypedDataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property id_suggestion() As Guid
            Get
                ' Throws StrongTypingException while the column is DBNull, so set the id on a new
                ' row before reading it.
                Return GetValue(Of Guid)("id_suggestion")
            End Get
            Set(ByVal value As Guid)
                Me("id_suggestion") = value
            End Set
        End Property
    End Class
End Class
