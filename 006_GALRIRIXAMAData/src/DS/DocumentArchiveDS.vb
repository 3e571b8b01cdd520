' Defines a typed DataSet with one DocumentArchive table of eight columns whose rows are
' DocumentArchiveRow objects, giving typed access to row_id only. There are no typed new-row or
' add helpers, so rows are made with NewRow and a cast, then attached with Rows.Add.
Option Strict Off
Option Explicit On

'''<summary>Typed DataSet of the DocumentArchive table.</summary>
Public Class DocumentArchiveDS
    Inherits DataSet

    Public Sub New()
        MyBase.New("DocumentArchiveDS")
        Me.Tables.Add(New DocumentArchiveDataTable())
    End Sub

    Public ReadOnly Property DocumentArchive() As DocumentArchiveDataTable
        Get
            Return CType(Me.Tables("DocumentArchive"), DocumentArchiveDataTable)
        End Get
    End Property

    Public Class DocumentArchiveDataTable
        Inherits TypedDataTable(Of DocumentArchiveRow)

        Public Sub New()
            MyBase.New("DocumentArchive")
            AddColumns(GetType(Guid), "action_id")
            AddColumns(GetType(String), "d_name")
            AddColumns(GetType(DateTime), "date_created")
            AddColumns(GetType(Guid), "document_id")
            AddColumns(GetType(String), "document_name")
            AddColumns(GetType(DateTime), "last_updated")
            AddColumns(GetType(Guid), "manproc_id", "row_id")
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New DocumentArchiveRow(builder)
        End Function
    End Class

    Public Class DocumentArchiveRow
        Inherits TypedDataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property row_id() As Guid
            Get
                ' row_id shares its AddColumns call with manproc_id, yet only row_id gets a typed
                ' accessor. Every other column, including both date columns, is read with the name
                ' indexer.
                Return GetValue(Of Guid)("row_id")
            End Get
            Set(ByVal value As Guid)
                Me("row_id") = value
            End Set
        End Property
    End Class
End Class
