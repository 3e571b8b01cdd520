' Describes a Finanaliz DataSet with one typed table whose constructor declares its columns in
' groups of one type: flags, author and id Guids, three dates, name and unit strings,
' refinancing_rate and step. FinanalizRow gives typed properties only for author, finanaliz_id,
' manproc_id and unit. Every other column is read and written through the row's string indexer.
' New rows come from NewFinanalizRow, which casts the result of NewRow, and they join the table
' only through AddFinanalizRow.
Option Strict Off
Option Explicit On

'''<summary>Typed DataSet of the Finanaliz table.</summary>
Public Class FinanalizDS
    Inherits DataSet

    Public Sub New()
        MyBase.New("FinanalizDS")
        Me.Tables.Add(New FinanalizDataTable())
    End Sub

    Public ReadOnly Property Finanaliz() As FinanalizDataTable
        Get
            Return CType(Me.Tables("Finanaliz"), FinanalizDataTable)
        End Get
    End Property

    Public Class FinanalizDataTable
        Inherits TypedDataTable(Of FinanalizRow)

        Public Sub New()
            MyBase.New("Finanaliz")
            AddColumns(GetType(Boolean), "active")
            AddColumns(GetType(Guid), "author")
            AddColumns(GetType(Boolean), "autocompute")
            ' Each name passed in one call gets the same type, so date_created, date_finish and
            ' date_start are all DateTime columns.
            AddColumns(GetType(DateTime), "date_created", "date_finish", "date_start")
            AddColumns(GetType(Guid), "finanaliz_id", "manproc_id")
            AddColumns(GetType(String), "name", "unit")
            AddColumns(GetType(Double), "refinancing_rate")
            AddColumns(GetType(Integer), "step")
        End Sub

        Public Function NewFinanalizRow() As FinanalizRow
            Return CType(Me.NewRow(), FinanalizRow)
        End Function

        Public Sub AddFinanalizRow(ByVal row As FinanalizRow)
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' DataTable.NewRow builds its rows through this override, which is why the CType in
            ' NewFinanalizRow always receives a FinanalizRow and never a plain DataRow.
            Return New FinanalizRow(builder)
        End Function
    End Class

    Public Class FinanalizRow
        Inherits TypedDataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property author() As Guid
            Get
                Return GetValue(Of Guid)("author")
            End Get
            Set(ByVal value As Guid)
                ' The row indexer checks the column name and converts the boxed value to the
                ' column's type, and it throws when either check fails.
                Me("author") = value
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

        Public Property manproc_id() As Guid
            Get
                Return GetValue(Of Guid)("manproc_id")
            End Get
            Set(ByVal value As Guid)
                Me("manproc_id") = value
            End Set
        End Property

        Public Property unit() As String
            Get
                Return GetValue(Of String)("unit")
            End Get
            Set(ByVal value As String)
                Me("unit") = value
            End Set
        End Property
    End Class
End Class
