' Defines a typed DataSet with one DocumentParamValues table of eight columns. Its row class adds
' no properties, so every value is read and written through the name indexer, and
' NewRowFromBuilder only fixes the row type.
Option Strict Off
Option Explicit On

'''<summary>Typed DataSet of the DocumentParamValues table.</summary>
Public Class DocumentParamValuesDS
    Inherits DataSet

    Public Sub New()
        MyBase.New("DocumentParamValuesDS")
        Me.Tables.Add(New DocumentParamValuesDataTable())
    End Sub

    Public ReadOnly Property DocumentParamValues() As DocumentParamValuesDataTable
        Get
            Return CType(Me.Tables("DocumentParamValues"), DocumentParamValuesDataTable)
        End Get
    End Property

    Public Class DocumentParamValuesDataTable
        Inherits TypedDataTable(Of DocumentParamValuesRow)

        Public Sub New()
            MyBase.New("DocumentParamValues")
            AddColumns(GetType(Guid), "action_id", "document_id")
            AddColumns(GetType(DateTime), "generation_date")
            AddColumns(GetType(Guid), "manproc_id", "param_id")
            ' The names _dataname and _datasource begin with an underscore. Lookups through the
            ' row indexer must include it, or they throw ArgumentException.
            AddColumns(GetType(String), "param_value", "_dataname", "_datasource")
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New DocumentParamValuesRow(builder)
        End Function
    End Class

    Public Class DocumentParamValuesRow
        Inherits TypedDataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class
End Class
