' Holds mail orders in one table whose twelve columns match MailOtherDataTable's in name, type and
' declaration order. Only mail_id is typed on MailOrderRow. document_type, which MailOtherRow
' exposes as a Long property, is read here through the indexer. NewMailOrderRow returns a detached
' row, and callers add it with Rows.Add, since no Add helper exists.
Option Strict Off
Option Explicit On

'''<summary>Typed DataSet of the MailOrder table.</summary>
Public Class MailOrderDS
    Inherits DataSet

    Public Sub New()
        MyBase.New("MailOrderDS")
        Me.Tables.Add(New MailOrderDataTable())
    End Sub

    Public ReadOnly Property MailOrder() As MailOrderDataTable
        Get
            Return CType(Me.Tables("MailOrder"), MailOrderDataTable)
        End Get
    End Property

    Public Class MailOrderDataTable
        Inherits TypedDataTable(Of MailOrderRow)

        Public Sub New()
            MyBase.New("MailOrder")
            ' Orders are rows of the MailOther table (document_type Order), so they carry its columns.
            AddColumns(GetType(Guid), "author")
            AddColumns(GetType(String), "contact_name", "document_name")
            ' Kept as Long to match the MailOther table. Changing the type in one table without
            ' the other breaks moving values between the two.
            AddColumns(GetType(Long), "document_type")
            AddColumns(GetType(Boolean), "has_pinned_file")
            AddColumns(GetType(Guid), "mail_id")
            AddColumns(GetType(String), "mail_number")
            AddColumns(GetType(Guid), "manproc_id")
            AddColumns(GetType(String), "notes")
            ' original_document_id has no typed property, so read it by name and test IsNull when
            ' it may be unset.
            AddColumns(GetType(Guid), "original_document_id")
            AddColumns(GetType(DateTime), "send_date")
            AddColumns(GetType(Double), "summ")
        End Sub

        Public Function NewMailOrderRow() As MailOrderRow
            Return CType(Me.NewRow(), MailOrderRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' NewRow is routed through this override, so the CType in NewMailOrderRow always
            ' receives a MailOrderRow.
            Return New MailOrderRow(builder)
        End Function
    End Class

    Public Class MailOrderRow
        Inherits TypedDataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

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
