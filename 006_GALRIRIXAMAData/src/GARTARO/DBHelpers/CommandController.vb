' Builds parameterised INSERT and UPDATE commands for a data adapter on any IDbConnection. Each
' column becomes an @name parameter whose SourceColumn ties it to that column of the row being
' saved. The adapter can therefore fill the values row by row. DbTypeOf picks each parameter's
' DbType from the column's .NET type.
Namespace Global.GARTARO.DBHelpers.Controllers

    ''' <summary>
    ''' Builds the insert and update commands of a table from its DataColumns, for a data adapter:
    ''' one @column parameter per column, bound to that column of the row, added in text order
    ''' (OleDb binds by position, Npgsql by name).
    ''' </summary>
    Public NotInheritable Class CommandController
        Private Sub New()
        End Sub

        Private Shared Function DbTypeOf(column As DataColumn) As DbType
            ' TypeCode goes first; Guid and Byte() report TypeCode.Object, so they are checked
            ' after, and anything else, e.g. Char, becomes DbType.Object.
            Select Case Type.GetTypeCode(column.DataType)
                Case TypeCode.Boolean : Return DbType.Boolean
                Case TypeCode.Byte : Return DbType.Byte
                Case TypeCode.Int16 : Return DbType.Int16
                Case TypeCode.Int32 : Return DbType.Int32
                Case TypeCode.Int64 : Return DbType.Int64
                Case TypeCode.Decimal : Return DbType.Decimal
                Case TypeCode.Double : Return DbType.Double
                Case TypeCode.Single : Return DbType.Single
                Case TypeCode.DateTime : Return DbType.DateTime
                Case TypeCode.String : Return DbType.String
            End Select
            If column.DataType Is GetType(Guid) Then Return DbType.Guid
            If column.DataType Is GetType(Byte()) Then Return DbType.Binary
            Return DbType.Object
        End Function

        Private Shared Sub AddParameter(cmd As IDbCommand, column As DataColumn)
            Dim p = cmd.CreateParameter()
            p.ParameterName = "@" & column.ColumnName
            p.DbType = DbTypeOf(column)
            p.SourceColumn = column.ColumnName
            ' Current version: the row's present values go into both SET and WHERE.
            p.SourceVersion = DataRowVersion.Current
            cmd.Parameters.Add(p)
        End Sub

        Public Shared Function GetInsertCommand(conn As IDbConnection, tableName As String, columns As DataColumn()) As IDbCommand
            Dim cmd = conn.CreateCommand()
            ' Example: columns id, name on table T give "INSERT INTO T (id, name) VALUES (@id,
            ' @name)", parameters @id then @name.
            cmd.CommandText = "INSERT INTO " & tableName & " (" & String.Join(", ", columns.Select(Function(c) c.ColumnName)) &
                              ") VALUES (" & String.Join(", ", columns.Select(Function(c) "@" & c.ColumnName)) & ")"
            For Each c In columns
                AddParameter(cmd, c)
            Next
            Return cmd
        End Function

        Public Shared Function GetUpdateCommand(conn As IDbConnection, tableName As String, columns As DataColumn(), keyColumns As DataColumn()) As IDbCommand
            Dim keys = keyColumns.Select(Function(k) k.ColumnName).ToList()
            ' Keys are matched by ColumnName and left out of SET, so they are never rewritten.
            Dim values = columns.Where(Function(c) Not keys.Contains(c.ColumnName)).ToArray()
            Dim cmd = conn.CreateCommand()
            cmd.CommandText = "UPDATE " & tableName & " SET " & String.Join(", ", values.Select(Function(c) c.ColumnName & " = @" & c.ColumnName)) &
                              " WHERE " & String.Join(" AND ", keys.Select(Function(k) k & " = @" & k))
            ' SET parameters go before the keys, as SET precedes WHERE; key id with columns id,
            ' name gives "UPDATE T SET name = @name WHERE id = @id", parameters @name, @id.
            For Each c In values
                AddParameter(cmd, c)
            Next
            For Each k In keyColumns
                AddParameter(cmd, k)
            Next
            Return cmd
        End Function
    End Class

End Namespace
