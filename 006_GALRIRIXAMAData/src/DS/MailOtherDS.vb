' Describes the MailOther table of twelve columns, in which document_type tells kinds of document
' apart. MailOrderDS declares the same column set. MailOtherRow adds typed access only to
' document_type and mail_id. The author, names, notes, dates, summ and the has_pinned_file and
' original_document_id columns are read through the indexer. New rows come from NewMailOtherRow
' and are added with Rows.Add.
Option Strict Off
Option Explicit On

'''<summary>Typed DataSet of the MailOther table.</summary>
Public Class MailOtherDS
    Inherits DataSet

    Public Sub New()
        MyBase.New("MailOtherDS")
        Me.Tables.Add(New MailOtherDataTable())
    End Sub

    Public ReadOnly Property MailOther() As MailOtherDataTable
        Get
            Return CType(Me.Tables("MailOther"), MailOtherDataTable)
        End Get
    End Property

    Public Class MailOtherDataTable
        Inherits TypedDataTable(Of MailOtherRow)

        Public Sub New()
            MyBase.New("MailOther")
            AddColumns(GetType(Guid), "author")
            AddColumns(GetType(String), "contact_name", "document_name")
            ' document_type is stored as a 64-bit Long, and this set gives none of its values a
            ' name.
            AddColumns(GetType(Long), "document_type")
            AddColumns(GetType(Boolean), "has_pinned_file")
            AddColumns(GetType(Guid), "mail_id")
            AddColumns(GetType(String), "mail_number")
            AddColumns(GetType(Guid), "manproc_id")
            AddColumns(GetType(String), "notes")
            ' original_document_id has no typed property or null helper, so test IsNull by name
            ' when a document has no original set.
            AddColumns(GetType(Guid), "original_document_id")
            AddColumns(GetType(DateTime), "send_date")
            AddColumns(GetType(Double), "summ")
        End Sub

        Public Function NewMailOtherRow() As MailOtherRow
            Return CType(Me.NewRow(), MailOtherRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' DataTable.NewRow calls this, which is why the CType in NewMailOtherRow always
            ' receives a MailOtherRow.
            Return New MailOtherRow(builder)
        End Function
    End Class

    Public Class MailOtherRow
        Inherits TypedDataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property document_type() As Long
            Get
                Return GetValue(Of Long)("document_type")
            End Get
            Set(ByVal value As Long)
                ' An Integer or Short passed in widens to Long before boxing, so the stored value
                ' already has the column's type.
                Me("document_type") = value
            End Set
        End Property

        Public Property mail_id() As Guid
            Get
                Return GetValue(Of Guid)("mail_id")
            End Get
            Set(ByVal value As Guid)
                Me("mail_id") = value
            End Set
        End Property
    End Class
End Class
