Namespace Global.GALRIRIX.AMA.Common.CS.DataMap

    ''' <summary>
    ''' Describes the database the filters are written for: the tables registered on it.
    ''' </summary>
    Public Class DatabaseDescription
        Public ReadOnly Property Tables As New List(Of TableDList)
    End Class

    ''' <summary>
    ''' A table (or view) of the database: the alias its columns are qualified with in SQL, its name
    ''' and the caption shown to the user.
    ''' </summary>
    Public Class TableDList
        Public ReadOnly Property Database As DatabaseDescription
        Public ReadOnly Property Owner As Object
        Public ReadOnly Property TableAlias As String
        Public ReadOnly Property TableName As String
        Public ReadOnly Property Caption As String
        Public ReadOnly Property Fields As New List(Of UFieldD)

        Public Sub New(db As DatabaseDescription, owner As Object, tableAlias As String, tableName As String, caption As String)
            Me.Database = db
            Me.Owner = owner
            Me.TableAlias = If(String.IsNullOrEmpty(tableAlias), tableName, tableAlias)
            Me.TableName = tableName
            Me.Caption = caption
            If db IsNot Nothing Then db.Tables.Add(Me)
        End Sub
    End Class

    ''' <summary>
    ''' A column of a table with its SQL type and size.
    ''' </summary>
    Public Class UFieldD
        Public ReadOnly Property Table As TableDList
        Public ReadOnly Property ColumnName As String
        Public ReadOnly Property SqlType As SqlDbType
        Public ReadOnly Property Size As Integer

        Public Sub New(table As TableDList, columnName As String, sqlType As SqlDbType, Optional size As Integer = 0)
            Me.Table = table
            Me.ColumnName = columnName
            Me.SqlType = sqlType
            Me.Size = size
            If table IsNot Nothing Then table.Fields.Add(Me)
        End Sub

        ''' <summary>
        ''' The column as written in SQL: alias.column.
        ''' </summary>
        Public ReadOnly Property QualifiedName As String
            Get
                If Table Is Nothing Then Return ColumnName
                Return Table.TableAlias & "." & ColumnName
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The Guid primary key column of a table.
    ''' </summary>
    Public Class PKGuidFieldD
        Inherits UFieldD

        Public Sub New(table As TableDList, columnName As String)
            MyBase.New(table, columnName, SqlDbType.UniqueIdentifier, 16)
        End Sub
    End Class

    ''' <summary>
    ''' A Guid column that refers to the key of another table.
    ''' </summary>
    Public Class FKGuidFieldD
        Inherits UFieldD

        Public ReadOnly Property TargetTable As TableDList
        Public ReadOnly Property Caption As String

        Public Sub New(table As TableDList, columnName As String, targetTable As TableDList, caption As String)
            MyBase.New(table, columnName, SqlDbType.UniqueIdentifier, 16)
            Me.TargetTable = targetTable
            Me.Caption = caption
        End Sub
    End Class

End Namespace
