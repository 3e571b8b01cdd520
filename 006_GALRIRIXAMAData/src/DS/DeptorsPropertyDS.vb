' Defines a typed DataSet with one DeptorsProperty table of ten columns: Guid keys, text, an
' Integer and three Double price columns. Rows are built detached by NewDeptorsPropertyRow. With
' no typed add helper, they are attached by calling Rows.Add directly.
Option Strict Off
Option Explicit On

'''<summary>Typed DataSet of the DeptorsProperty table.</summary>
Public Class DeptorsPropertyDS
    Inherits DataSet

    Public Sub New()
        MyBase.New("DeptorsPropertyDS")
        Me.Tables.Add(New DeptorsPropertyDataTable())
    End Sub

    Public ReadOnly Property DeptorsProperty() As DeptorsPropertyDataTable
        Get
            Return CType(Me.Tables("DeptorsProperty"), DeptorsPropertyDataTable)
        End Get
    End Property

    Public Class DeptorsPropertyDataTable
        Inherits TypedDataTable(Of DeptorsPropertyRow)

        Public Sub New()
            MyBase.New("DeptorsProperty")
            AddColumns(GetType(Guid), "ID")
            AddColumns(GetType(String), "PropName", "PropNote")
            AddColumns(GetType(Integer), "PropNumber")
            AddColumns(GetType(String), "PropOwner")
            AddColumns(GetType(Double), "PropPriceBalance", "PropPriceEstimation", "PropPricePermanent")
            AddColumns(GetType(Guid), "author", "manproc_id")
        End Sub

        Public Function NewDeptorsPropertyRow() As DeptorsPropertyRow
            ' The cast holds because NewRow goes through the override below. The row stays
            ' detached until Rows.Add is called.
            Return CType(Me.NewRow(), DeptorsPropertyRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New DeptorsPropertyRow(builder)
        End Function
    End Class

    Public Class DeptorsPropertyRow
        Inherits TypedDataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property ID() As Guid
            Get
                ' ID is the only typed property. PropName, the price columns and the rest go
                ' through the string indexer, where a misspelt column name throws
                ' ArgumentException at run time.
                Return GetValue(Of Guid)("ID")
            End Get
            Set(ByVal value As Guid)
                Me("ID") = value
            End Set
        End Property
    End Class
End Class
