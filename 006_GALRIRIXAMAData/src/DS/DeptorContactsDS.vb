' Defines a typed DataSet with one DeptorContacts table of three columns, whose rows are created
' as DeptorContactsRow through the NewRowFromBuilder override. The table has no typed new-row or
' add helpers, so callers use NewRow with a cast and then Rows.Add. deptor_id has no typed
' property.
Option Strict Off
Option Explicit On

'''<summary>Typed DataSet of the DeptorContacts table.</summary>
Public Class DeptorContactsDS
    Inherits DataSet

    Public Sub New()
        MyBase.New("DeptorContactsDS")
        Me.Tables.Add(New DeptorContactsDataTable())
    End Sub

    Public ReadOnly Property DeptorContacts() As DeptorContactsDataTable
        Get
            Return CType(Me.Tables("DeptorContacts"), DeptorContactsDataTable)
        End Get
    End Property

    Public Class DeptorContactsDataTable
        Inherits TypedDataTable(Of DeptorContactsRow)

        Public Sub New()
            MyBase.New("DeptorContacts")
            AddColumns(GetType(Guid), "contact_id", "deptor_id")
            AddColumns(GetType(String), "d_name")
        End Sub

        ''' <summary>
        ''' Rows the table creates itself, including through NewRow, come from this override. That
        ''' is what lets every such row be cast to DeptorContactsRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New DeptorContactsRow(builder)
        End Function
    End Class

    Public Class DeptorContactsRow
        Inherits TypedDataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property contact_id() As Guid
            Get
                Return GetValue(Of Guid)("contact_id")
            End Get
            Set(ByVal value As Guid)
                Me("contact_id") = value
            End Set
        End Property

        Public Property d_name() As String
            Get
                Return GetValue(Of String)("d_name")
            End Get
            Set(ByVal value As String)
                Me("d_name") = value
            End Set
        End Property
    End Class
End Class
