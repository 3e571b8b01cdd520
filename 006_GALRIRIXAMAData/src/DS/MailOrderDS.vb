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
            AddColumns(GetType(Guid), "mail_id")
        End Sub

        Public Function NewMailOrderRow() As MailOrderRow
            Return CType(Me.NewRow(), MailOrderRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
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
