' Defines a DataSet holding one PersonalItem table whose rows are PersonalItemRow objects. The
' table constructor creates the Guid and string columns. The NewRowFromBuilder override makes
' every row the table creates a PersonalItemRow, whether made by NewRow or by loading, and that is
' what lets the casts in NewPersonalItemRow and the PersonalItem property succeed.
Option Strict Off
Option Explicit On

'''<summary>Typed DataSet of the PersonalItem table.</summary>
Public Class PersonalItemDS
    Inherits DataSet

    Public Sub New()
        MyBase.New("PersonalItemDS")
        Me.Tables.Add(New PersonalItemDataTable())
    End Sub

    ''' <summary>
    ''' Looks the table up by the name its constructor gives it, so changing that name alone makes
    ''' this return Nothing.
    ''' </summary>
    Public ReadOnly Property PersonalItem() As PersonalItemDataTable
        Get
            Return CType(Me.Tables("PersonalItem"), PersonalItemDataTable)
        End Get
    End Property

    Public Class PersonalItemDataTable
        Inherits TypedDataTable(Of PersonalItemRow)

        Public Sub New()
            MyBase.New("PersonalItem")
            ' author and json are read by name through the row indexer, because the row class
            ' exposes only the three id properties.
            AddColumns(GetType(Guid), "item_id", "manproc_id", "sync_id", "author")
            AddColumns(GetType(String), "json")
        End Sub

        Public Function NewPersonalItemRow() As PersonalItemRow
            Return CType(Me.NewRow(), PersonalItemRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New PersonalItemRow(builder)
        End Function
    End Class

    Public Class PersonalItemRow
        Inherits TypedDataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        ''' <summary>
        ''' Like every Guid getter here, this throws StrongTypingException while the column is
        ''' DBNull, which is the state of a fresh row from NewPersonalItemRow until the setter runs.
        ''' </summary>
        Public Property item_id() As Guid
            Get
                Return GetValue(Of Guid)("item_id")
            End Get
            Set(ByVal value As Guid)
                Me("item_id") = value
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

        Public Property sync_id() As Guid
            Get
                Return GetValue(Of Guid)("sync_id")
            End Get
            Set(ByVal value As Guid)
                Me("sync_id") = value
            End Set
        End Property
    End Class
End Class
