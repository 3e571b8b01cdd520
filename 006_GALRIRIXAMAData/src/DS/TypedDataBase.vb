Option Strict Off
Option Explicit On

'''<summary>
'''Shared base of the compact typed DataSets in DS/: a typed table (TypedTableBase) with the designer's
'''default Item, Count and row type, whose columns are made in the constructor. Tables and columns are
'''looked up by name, so GetChanges/Clone/Copy copies (built through the parameterless constructors and
'''then reset) stay typed without re-binding fields.
'''</summary>
Public MustInherit Class TypedDataTable(Of TRow As DataRow)
    Inherits TypedTableBase(Of TRow)

    Protected Sub New(ByVal name As String)
        MyBase.New()
        Me.TableName = name
    End Sub

    '''<summary>Adds columns of one type, in the given order.</summary>
    Protected Sub AddColumns(ByVal type As Type, ByVal ParamArray names() As String)
        For Each n As String In names
            Me.Columns.Add(n, type)
        Next
    End Sub

    <Global.System.ComponentModel.Browsable(False)>
    Public ReadOnly Property Count() As Integer
        Get
            Return Me.Rows.Count
        End Get
    End Property

    Default Public ReadOnly Property Item(ByVal index As Integer) As TRow
        Get
            Return CType(Me.Rows(index), TRow)
        End Get
    End Property

    Protected Overrides Function GetRowType() As Type
        Return GetType(TRow)
    End Function
End Class

'''<summary>
'''Shared base of the typed rows in DS/. Getters follow the designer: a DBNull string reads as
'''String.Empty, any other DBNull throws StrongTypingException.
'''</summary>
Public MustInherit Class TypedDataRow
    Inherits DataRow

    Protected Sub New(ByVal rb As DataRowBuilder)
        MyBase.New(rb)
    End Sub

    Protected Function GetValue(Of T)(ByVal column As String) As T
        Dim v As Object = Me(column)
        If TypeOf v Is DBNull Then
            If GetType(T) Is GetType(String) Then Return CType(CObj(String.Empty), T)
            Throw New StrongTypingException("The value for column '" & column & "' in table '" & Me.Table.TableName & "' is DBNull.", Nothing)
        End If
        Return CType(v, T)
    End Function
End Class
