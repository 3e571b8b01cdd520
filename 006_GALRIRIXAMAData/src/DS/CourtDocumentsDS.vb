' Holds court documents in a one-table DataSet, one row per document, with its case number, file
' path, two flags, two Integer codes and a publish date. The CourtDocuments table declares eleven
' columns. NewCourtDocumentsRow creates a detached CourtDocumentsRow through the NewRowFromBuilder
' override, and AddCourtDocumentsRow attaches it. Every column has a typed property. Only
' casebook_doc_id also has helpers that test for DBNull and write it, because its Guid type cannot
' be left unset through the setter.
Option Strict Off
Option Explicit On

'''<summary>Typed DataSet of the CourtDocuments table.</summary>
Public Class CourtDocumentsDS
    Inherits DataSet

    Public Sub New()
        MyBase.New("CourtDocumentsDS")
        Me.Tables.Add(New CourtDocumentsDataTable())
    End Sub

    Public ReadOnly Property CourtDocuments() As CourtDocumentsDataTable
        Get
            Return CType(Me.Tables("CourtDocuments"), CourtDocumentsDataTable)
        End Get
    End Property

    Public Class CourtDocumentsDataTable
        Inherits TypedDataTable(Of CourtDocumentsRow)

        Public Sub New()
            MyBase.New("CourtDocuments")
            AddColumns(GetType(String), "case_number")
            AddColumns(GetType(Guid), "casebook_doc_id")
            AddColumns(GetType(String), "file_path")
            AddColumns(GetType(Guid), "id")
            AddColumns(GetType(Boolean), "in_file_storage")
            AddColumns(GetType(Integer), "include_type")
            AddColumns(GetType(Boolean), "is_claims_saved")
            AddColumns(GetType(Guid), "manproc_id")
            AddColumns(GetType(String), "name")
            AddColumns(GetType(DateTime), "publish_date")
            ' No primary key is declared, so duplicate id values are accepted on Add and Rows.Find
            ' throws MissingPrimaryKeyException. type and include_type are plain Integers with no
            ' range check in this table.
            AddColumns(GetType(Integer), "type")
        End Sub

        Public Function NewCourtDocumentsRow() As CourtDocumentsRow
            ' The cast succeeds because NewRowFromBuilder below builds a CourtDocumentsRow. The
            ' row is detached until AddCourtDocumentsRow or Rows.Add is called.
            Return CType(Me.NewRow(), CourtDocumentsRow)
        End Function

        Public Sub AddCourtDocumentsRow(ByVal row As CourtDocumentsRow)
            ' Rows.Add is where the column checks run and the row enters the Added state. A row
            ' already belonging to this or another table makes it throw ArgumentException.
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' Rows made by NewRow, Fill or Load all pass through here, so the table holds only
            ' CourtDocumentsRow instances.
            Return New CourtDocumentsRow(builder)
        End Function
    End Class

    Public Class CourtDocumentsRow
        Inherits TypedDataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property case_number() As String
            Get
                Return GetValue(Of String)("case_number")
            End Get
            Set(ByVal value As String)
                Me("case_number") = value
            End Set
        End Property

        Public Property casebook_doc_id() As Guid
            Get
                Return GetValue(Of Guid)("casebook_doc_id")
            End Get
            Set(ByVal value As Guid)
                ' The Guid setter can only store a Guid value. To leave the reference unset, use
                ' Setcasebook_doc_idNull below.
                Me("casebook_doc_id") = value
            End Set
        End Property

        Public Property file_path() As String
            Get
                Return GetValue(Of String)("file_path")
            End Get
            Set(ByVal value As String)
                Me("file_path") = value
            End Set
        End Property

        Public Property id() As Guid
            Get
                Return GetValue(Of Guid)("id")
            End Get
            Set(ByVal value As Guid)
                Me("id") = value
            End Set
        End Property

        Public Property in_file_storage() As Boolean
            Get
                Return GetValue(Of Boolean)("in_file_storage")
            End Get
            Set(ByVal value As Boolean)
                ' Boolean cannot carry null, so this setter always writes True or False. DBNull in
                ' in_file_storage comes only from a load or an indexer write.
                Me("in_file_storage") = value
            End Set
        End Property

        Public Property include_type() As Integer
            Get
                Return GetValue(Of Integer)("include_type")
            End Get
            Set(ByVal value As Integer)
                Me("include_type") = value
            End Set
        End Property

        Public Property is_claims_saved() As Boolean
            Get
                Return GetValue(Of Boolean)("is_claims_saved")
            End Get
            Set(ByVal value As Boolean)
                Me("is_claims_saved") = value
            End Set
        End Property

        Public Property manproc_id() As Guid
            Get
                Return GetValue(Of Guid)("manproc_id")
            End Get
            Set(ByVal value As Guid)
                Me("manproc_id") = value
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

        Public Property publish_date() As DateTime
            Get
                Return GetValue(Of DateTime)("publish_date")
            End Get
            Set(ByVal value As DateTime)
                ' DateTime is a value type, so clearing publish_date needs a DBNull written
                ' through the row indexer.
                Me("publish_date") = value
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

        Public Function Iscasebook_doc_idNull() As Boolean
            ' Returns True for a row loaded with NULL or cleared by Setcasebook_doc_idNull, so
            ' callers can branch before using the Guid getter.
            Return Me.IsNull("casebook_doc_id")
        End Function

        Public Sub Setcasebook_doc_idNull()
            ' Convert.DBNull is the same object as DBNull.Value. The row indexer accepts it where
            ' the typed setter, which takes a Guid, cannot.
            Me("casebook_doc_id") = Global.System.Convert.DBNull
        End Sub
    End Class
End Class
