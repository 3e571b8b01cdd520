' Holds stored filters as a DataSet with one FilterStorage table: a byte-array filter_data column
' and a Guid filter_id column. The constructor registers the table, and the FilterStorage property
' finds it again by name, so the two names must stay the same. The table's NewRow goes through
' NewRowFromBuilder, so it returns a FilterStorageRow. That row stays detached until
' AddFilterStorageRow puts it into Rows.
Option Strict Off
Option Explicit On

'''<summary>Typed DataSet of the FilterStorage table.</summary>
Public Class FilterStorageDS
    Inherits DataSet

    Public Sub New()
        MyBase.New("FilterStorageDS")
        Me.Tables.Add(New FilterStorageDataTable())
    End Sub

    Public ReadOnly Property FilterStorage() As FilterStorageDataTable
        Get
            ' Tables with a string returns Nothing for an unknown name, so renaming the table in
            ' its constructor without changing this string makes the property return Nothing.
            Return CType(Me.Tables("FilterStorage"), FilterStorageDataTable)
        End Get
    End Property

    Public Class FilterStorageDataTable
        Inherits TypedDataTable(Of FilterStorageRow)

        Public Sub New()
            MyBase.New("FilterStorage")
            ' filter_data holds the whole filter as one binary value, and it is the only column
            ' here with a null helper on the row.
            AddColumns(GetType(Byte()), "filter_data")
            AddColumns(GetType(Guid), "filter_id")
        End Sub

        Public Function NewFilterStorageRow() As FilterStorageRow
            Return CType(Me.NewRow(), FilterStorageRow)
        End Function

        Public Sub AddFilterStorageRow(ByVal row As FilterStorageRow)
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New FilterStorageRow(builder)
        End Function
    End Class

    Public Class FilterStorageRow
        Inherits TypedDataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property filter_data() As Byte()
            Get
                Return GetValue(Of Byte())("filter_data")
            End Get
            Set(ByVal value As Byte())
                Me("filter_data") = value
            End Set
        End Property

        Public Property filter_id() As Guid
            Get
                Return GetValue(Of Guid)("filter_id")
            End Get
            Set(ByVal value As Guid)
                Me("filter_id") = value
            End Set
        End Property

        Public Function Isfilter_dataNull() As Boolean
            Return Me.IsNull("filter_data")
        End Function

        Public Sub Setfilter_dataNull()
            ' DBNull is how a DataRow stores a missing value, and Isfilter_dataNull reports it
            ' afterwards; assigning Nothing through the typed setter is a separate path from this
            ' one.
            Me("filter_data") = Global.System.Convert.DBNull
        End Sub
    End Class
End Class
