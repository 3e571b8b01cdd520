' Holds mail agreements in one table of nine columns: author, contact and document names, mail_id,
' mail_number, manproc_id, notes, send_date and summ. Unlike MailOther and MailOrder, it has no
' document_type, has_pinned_file or original_document_id. Only mail_id has a typed property, so
' everything else goes through the row indexer by name. NewMailAgreementRow returns a detached
' row, and there is no Add helper.
Option Strict Off
Option Explicit On

'''<summary>Typed DataSet of the MailAgreement table.</summary>
Public Class MailAgreementDS
    Inherits DataSet

    Public Sub New()
        MyBase.New("MailAgreementDS")
        Me.Tables.Add(New MailAgreementDataTable())
    End Sub

    Public ReadOnly Property MailAgreement() As MailAgreementDataTable
        Get
            Return CType(Me.Tables("MailAgreement"), MailAgreementDataTable)
        End Get
    End Property

    Public Class MailAgreementDataTable
        Inherits TypedDataTable(Of MailAgreementRow)

        Public Sub New()
            MyBase.New("MailAgreement")
            AddColumns(GetType(Guid), "author")
            AddColumns(GetType(String), "contact_name", "document_name")
            AddColumns(GetType(Guid), "mail_id")
            AddColumns(GetType(String), "mail_number")
            AddColumns(GetType(Guid), "manproc_id")
            AddColumns(GetType(String), "notes")
            AddColumns(GetType(DateTime), "send_date")
            ' summ is a Double, so amounts are binary floating point and may not hold decimal
            ' fractions exactly.
            AddColumns(GetType(Double), "summ")
        End Sub

        Public Function NewMailAgreementRow() As MailAgreementRow
            Return CType(Me.NewRow(), MailAgreementRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' NewRow goes through this override, so the CType in NewMailAgreementRow always gets a
            ' MailAgreementRow.
            Return New MailAgreementRow(builder)
        End Function
    End Class

    Public Class MailAgreementRow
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
