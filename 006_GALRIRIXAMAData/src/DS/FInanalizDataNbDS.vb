' Defines a typed DataSet with one table of two Guid keys, a date and sixty-two Double columns. It
' provides DataColumn accessors for the key and date columns, create-and-attach helpers, and a row
' class with typed access to four columns. The DataSet name is spelled FInanalizDataNbDS while the
' table and its accessor use FinanalizDataNb. The property finds the table by the table name, so
' the set's spelling does not affect the lookup.
Option Strict Off
Option Explicit On

'''<summary>Typed DataSet of the FInanalizDataNb table.</summary>
Public Class FInanalizDataNbDS
    Inherits DataSet

    Public Sub New()
        MyBase.New("FInanalizDataNbDS")
        Me.Tables.Add(New FinanalizDataNbDataTable())
    End Sub

    Public ReadOnly Property FinanalizDataNb() As FinanalizDataNbDataTable
        Get
            Return CType(Me.Tables("FinanalizDataNb"), FinanalizDataNbDataTable)
        End Get
    End Property

    Public Class FinanalizDataNbDataTable
        Inherits TypedDataTable(Of FinanalizDataNbRow)

        Public Sub New()
            MyBase.New("FinanalizDataNb")
            AddColumns(GetType(Guid), "data_id", "finanaliz_id")
            AddColumns(GetType(DateTime), "date_pick")
            ' All sixty-two numeric columns are added as Double by this one call. Only b1600 has a
            ' typed property, and a mistyped name in an indexer lookup throws ArgumentException at
            ' run time.
            AddColumns(GetType(Double), "b1110", "b1120", "b1130", "b1140", "b1150", "b1160", "b1170", "b1180", "b1190", "b1100", "b1210", "b1220", "b1230", "b1240", "b1250", "b1260", "b1200", "b1600", "b1310", "b1320", "b1340", "b1350", "b1360", "b1370", "b1300", "b1410", "b1420", "b1430", "b1450", "b1400", "b1510", "b1520", "b1530", "b1540", "b1550", "b1500", "b1700", "b2110", "b2120", "b2100", "b2210", "b2220", "b2200", "b2310", "b2320", "b2330", "b2340", "b2350", "b2300", "b2410", "b2421", "b2430", "b2450", "b2460", "b2400", "b2510", "b2520", "b2500", "b2900", "b2910", "lease", "cr90")
        End Sub

        Public ReadOnly Property data_idColumn() As DataColumn
            Get
                ' These accessors return the DataColumn objects themselves, for use where a column
                ' object rather than a name is expected. DataColumnCollection returns Nothing for
                ' a missing name.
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

        Public Function NewFinanalizDataNbRow() As FinanalizDataNbRow
            ' NewRow builds the row through the override below, so the cast holds. The row is
            ' detached until AddFinanalizDataNbRow.
            Return CType(Me.NewRow(), FinanalizDataNbRow)
        End Function

        Public Sub AddFinanalizDataNbRow(ByVal row As FinanalizDataNbRow)
            ' Rows.Add applies constraints and throws if the row is already attached to a table.
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New FinanalizDataNbRow(builder)
        End Function
    End Class

    Public Class FinanalizDataNbRow
        Inherits TypedDataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property b1600() As Double
            Get
                ' b1600 is the only numeric column with a typed property. The other sixty-one
                ' Double columns are read and written by name.
                Return GetValue(Of Double)("b1600")
            End Get
            Set(ByVal value As Double)
                Me("b1600") = value
            End Set
        End Property

        Public Property data_id() As Guid
            Get
                Return GetValue(Of Guid)("data_id")
            End Get
            Set(ByVal value As Guid)
                Me("data_id") = value
            End Set
        End Property

        Public Property date_pick() As DateTime
            Get
                Return GetValue(Of DateTime)("date_pick")
            End Get
            Set(ByVal value As DateTime)
                Me("date_pick") = value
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
