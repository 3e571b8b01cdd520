' Defines the FinanalizData DataSet: one table of data_id and finanaliz_id Guids, a date_pick
' DateTime, and a long run of Double columns named b… and r…, plus lease and cr90. Only the two
' ids have typed row properties. The Double values and date_pick are reached by column name. Three
' table properties hand out the DataColumn objects for data_id, date_pick and finanaliz_id, for
' code that works with columns rather than values.
Option Strict Off
Option Explicit On

'''<summary>Typed DataSet of the FinanalizData table.</summary>
Public Class FinanalizDataDS
    Inherits DataSet

    Public Sub New()
        MyBase.New("FinanalizDataDS")
        Me.Tables.Add(New FinanalizDataDataTable())
    End Sub

    Public ReadOnly Property FinanalizData() As FinanalizDataDataTable
        Get
            Return CType(Me.Tables("FinanalizData"), FinanalizDataDataTable)
        End Get
    End Property

    Public Class FinanalizDataDataTable
        Inherits TypedDataTable(Of FinanalizDataRow)

        Public Sub New()
            MyBase.New("FinanalizData")
            AddColumns(GetType(Guid), "data_id", "finanaliz_id")
            AddColumns(GetType(DateTime), "date_pick")
            ' All of these figure columns share the Double type and have no typed properties. A
            ' misspelt name here therefore shows up only when a caller reads or writes that column
            ' by its string.
            AddColumns(GetType(Double), "b110", "b120", "b130", "b135", "b140", "b145", "b150", "b190", "b210", "b211", "b212", "b213", "b214", "b215", "b216", "b217", "b220", "b230", "b231", "b240", "b241", "b250", "b260", "b270", "b290", "b300", "b410", "b411", "b420", "b430", "b431", "b432", "b470", "b490", "b510", "b515", "b520", "b590", "b610", "b620", "b621", "b622", "b623", "b624", "b625", "b630", "b640", "b650", "b660", "b690", "b700", "b940", "b960", "r010", "r020", "r029", "r030", "r040", "r050", "r060", "r070", "r080", "r090", "r100", "r120", "r130", "r140", "r141", "r142", "r150", "r190", "r200", "lease", "cr90")
        End Sub

        Public ReadOnly Property data_idColumn() As DataColumn
            Get
                ' DataColumnCollection returns Nothing for an unknown name, so these getters
                ' return Nothing if the names in the constructor change.
                Return Me.Columns("data_id")
            End Get
        End Property

        Public ReadOnly Property date_pickColumn() As DataColumn
            Get
                Return Me.Columns("date_pick")
            End Get
        End Property

        Public ReadOnly Property finanaliz_idColumn() As DataColumn
            Get
                Return Me.Columns("finanaliz_id")
            End Get
        End Property

        Public Function NewFinanalizDataRow() As FinanalizDataRow
            Return CType(Me.NewRow(), FinanalizDataRow)
        End Function

        Public Sub AddFinanalizDataRow(ByVal row As FinanalizDataRow)
            ' Rows.Add throws if the row already belongs to a table, so create it with
            ' NewFinanalizDataRow on this table and add it once.
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' NewRow goes through this override, so the CType in NewFinanalizDataRow always
            ' receives a FinanalizDataRow.
            Return New FinanalizDataRow(builder)
        End Function
    End Class

    Public Class FinanalizDataRow
        Inherits TypedDataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property data_id() As Guid
            Get
                Return GetValue(Of Guid)("data_id")
            End Get
            Set(ByVal value As Guid)
                Me("data_id") = value
            End Set
        End Property

        Public Property finanaliz_id() As Guid
            Get
                Return GetValue(Of Guid)("finanaliz_id")
            End Get
            Set(ByVal value As Guid)
                Me("finanaliz_id") = value
            End Set
        End Property
    End Class
End Class
