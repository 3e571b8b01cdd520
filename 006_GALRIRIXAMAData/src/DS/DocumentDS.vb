' Defines a typed DataSet for document records: one DocumentDataTable of nineteen columns, helpers
' to create a detached DocumentRow and attach it, and a row class with ten typed properties. A row
' goes from NewDocumentRow, where NewRowFromBuilder fixes its type, through setters that write by
' column name, to AddDocumentRow. The row class offers no IsNull checks, so DBNull handling for
' any column rests on GetValue or on DataRow.IsNull called directly.
Option Strict Off
Option Explicit On

'''<summary>Typed DataSet of the Document table.</summary>
Public Class DocumentDS
    Inherits DataSet

    Public Sub New()
        MyBase.New("DocumentDS")
        Me.Tables.Add(New DocumentDataTable())
    End Sub

    Public ReadOnly Property Document() As DocumentDataTable
        Get
            Return CType(Me.Tables("Document"), DocumentDataTable)
        End Get
    End Property

    Public Class DocumentDataTable
        Inherits TypedDataTable(Of DocumentRow)

        Public Sub New()
            MyBase.New("Document")
            AddColumns(GetType(Boolean), "add_reports")
            AddColumns(GetType(Guid), "blank_id")
            AddColumns(GetType(String), "checksumm")
            ' copy_file, like add_reports and excluded, is a Boolean column without a typed
            ' property. Only custom and onblank among the Boolean columns are exposed as
            ' properties.
            AddColumns(GetType(Boolean), "copy_file", "custom")
            AddColumns(GetType(String), "description")
            AddColumns(GetType(Guid), "document_id")
            AddColumns(GetType(String), "elems")
            AddColumns(GetType(Boolean), "excluded")
            AddColumns(GetType(String), "extend", "fields")
            AddColumns(GetType(Integer), "mail_type")
            AddColumns(GetType(String), "name")
            AddColumns(GetType(Boolean), "onblank")
            ' r_addr, r_name and ref_document_id are all Guid columns, and none has a typed
            ' property. They are set through the indexer with Guid values.
            AddColumns(GetType(Guid), "r_addr", "r_name", "ref_document_id")
            AddColumns(GetType(String), "template")
            AddColumns(GetType(Integer), "type")
        End Sub

        Public Function NewDocumentRow() As DocumentRow
            ' NewRow routes through the NewRowFromBuilder override, so the cast to DocumentRow
            ' holds. Set the columns before calling AddDocumentRow.
            Return CType(Me.NewRow(), DocumentRow)
        End Function

        Public Sub AddDocumentRow(ByVal row As DocumentRow)
            ' Rows.Add applies the table's constraints and throws if this row is already attached
            ' to a table.
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New DocumentRow(builder)
        End Function
    End Class

    Public Class DocumentRow
        Inherits TypedDataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property blank_id() As Guid
            Get
                Return GetValue(Of Guid)("blank_id")
            End Get
            Set(ByVal value As Guid)
                Me("blank_id") = value
            End Set
        End Property

        Public Property custom() As Boolean
            Get
                Return GetValue(Of Boolean)("custom")
            End Get
            Set(ByVal value As Boolean)
                Me("custom") = value
            End Set
        End Property

        Public Property description() As String
            Get
                ' String getters such as description, extend, name and template go through
                ' GetValue(Of String). How a DBNull value comes back is decided by that base
                ' method.
                Return GetValue(Of String)("description")
            End Get
            Set(ByVal value As String)
                Me("description") = value
            End Set
        End Property

        Public Property document_id() As Guid
            Get
                Return GetValue(Of Guid)("document_id")
            End Get
            Set(ByVal value As Guid)
                Me("document_id") = value
            End Set
        End Property

        Public Property extend() As String
            Get
                Return GetValue(Of String)("extend")
            End Get
            Set(ByVal value As String)
                Me("extend") = value
            End Set
        End Property

        Public Property mail_type() As Integer
            Get
                ' mail_type and type are plain Integer columns. Their typed properties pass values
                ' straight through, with no range check here.
                Return GetValue(Of Integer)("mail_type")
            End Get
            Set(ByVal value As Integer)
                Me("mail_type") = value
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

        Public Property onblank() As Boolean
            Get
                Return GetValue(Of Boolean)("onblank")
            End Get
            Set(ByVal value As Boolean)
                Me("onblank") = value
            End Set
        End Property

        Public Property template() As String
            Get
                Return GetValue(Of String)("template")
            End Get
            Set(ByVal value As String)
                Me("template") = value
            End Set
        End Property

        Public Property type() As Integer
            Get
                Return GetValue(Of Integer)("type")
            End Get
            Set(ByVal value As Integer)
                Me("type") = value
            End Set
        End Property
    End Class
End Class
