' Extends IDbCommand, IDbDataAdapter and related ADO.NET interfaces so calling code can build
' parameters, adapters and updates without naming a provider; OLE DB (MsAccess) and Npgsql
' (PostgreSQL) are supported. Provider-specific choices come either from the runtime type of the
' connection or from the connection type DB reports for DB.g_Connection. That global connection
' and the command's provider must therefore agree, or the casts inside fail. Each parameter-adding
' method creates the parameter through the command, sets its type with SetParameterDbType, adds
' it, and then passes it to FixCommandByParameter. That call rewrites the next "?" in the command
' text into the parameter's @ name, so parameters have to be added in the order their "?" markers
' appear.
Imports System.Data.Odbc

#Region "DbCommandExtension"
''' <summary> Расширение для <see cref="DbCommand"/> высволяющее функциональность подключения к х-ным бд </summary>
Public Module DbCommandExtension

#Region "Fields"

#End Region

#Region "METHODS"

    ''' <summary> Создаем адаптер заданного типа </summary>
    <Runtime.CompilerServices.Extension()>
    Public Function GetAdapter(ByVal conn As IDbConnection) As IDbDataAdapter
        ' The type comparison is exact: only OleDbConnection and NpgsqlConnection themselves are
        ' accepted, and any other connection type, derived classes included, ends in
        ' NotSupportedException. The returned adapter has no commands set.
        Dim dbAdapter As IDbDataAdapter
        Dim objClassType As Type = conn.GetType()

        If objClassType.Equals(GetType(System.Data.OleDb.OleDbConnection)) Then
            dbAdapter = New System.Data.OleDb.OleDbDataAdapter()
        ElseIf objClassType.Equals(GetType(Npgsql.NpgsqlConnection)) Then
            dbAdapter = New Npgsql.NpgsqlDataAdapter()
        Else
            Throw New NotSupportedException("Данный тип подключения к базе данных не поддерживается")
        End If

        Return dbAdapter
    End Function

    <Runtime.CompilerServices.Extension()>
    Public Sub AddParameterWithValue(ByVal command As IDbCommand, ByVal parameterName As String, ByVal parameterValue As Object, ByVal dbType As DbType)
        Dim dbParameter As IDbDataParameter = command.CreateParameter()
        dbParameter.ParameterName = parameterName
        ' The type is set before Value and before the parameter is added. The command text is
        ' rewritten only after Add, once the parameter has its final name.
        SetParameterDbType(dbParameter, dbType)

        dbParameter.Value = parameterValue
        command.Parameters.Add(dbParameter)
        FixCommandByParameter(command, dbParameter)
    End Sub

    <Runtime.CompilerServices.Extension()>
    Public Sub AddParameterWithoutValue(ByVal command As IDbCommand, ByVal parameterName As String, ByVal dbType As DbType, Optional ByVal size As Integer = 0, _
    Optional ByVal sourceColumn As String = "")

        Dim dbParameter As IDbDataParameter = command.CreateParameter()
        dbParameter.ParameterName = parameterName
        ' size defaults to 0 and sourceColumn to an empty string, so a call with only a name and
        ' type leaves the parameter unbound to any column.
        dbParameter.Size = size
        ' '' Тип
        SetParameterDbType(dbParameter, dbType)
        dbParameter.SourceColumn = sourceColumn
        command.Parameters.Add(dbParameter)
        FixCommandByParameter(command, dbParameter)
    End Sub

   <Runtime.CompilerServices.Extension()>
   Public Sub AddParameterWithoutValue(ByVal command As IDbCommand, ByVal dbType As DbType, ByVal parameterName As String, ByVal size As Integer, _
   ByVal sourceColumn As String)
        ' The argument order, with the type before the name, keeps this signature distinct from
        ' the overload with optional arguments above.
        Dim dbParameter As IDbDataParameter = command.CreateParameter()
        dbParameter.ParameterName = parameterName
        ' '' Тип
        SetParameterDbType(dbParameter, dbType)
        dbParameter.SourceColumn = sourceColumn
        command.Parameters.Add(dbParameter)
        FixCommandByParameter(command, dbParameter)
    End Sub

    <Runtime.CompilerServices.Extension()>
    Public Sub AddWithValue(ByVal command As IDbCommand, ByVal parameterName As String, ByVal parameterValue As Object)
        ' No DbType is set, so the provider infers the type from the value. The Value is assigned
        ' before the name.
        Dim dbParameter As IDbDataParameter = command.CreateParameter()
        dbParameter.Value = parameterValue
        dbParameter.ParameterName = parameterName
        command.Parameters.Add(dbParameter)
        FixCommandByParameter(command, dbParameter)
    End Sub

    <Runtime.CompilerServices.Extension()>
    Public Sub AddWithValue(ByVal command As IDbCommand, ByVal parameterName As String, ByVal dbType As DbType, ByVal size As Integer, _
    ByVal direction As ParameterDirection, ByVal nullable As Boolean, ByVal precision As Byte, ByVal scale As Byte, ByVal sourceColumn As String, _
    ByVal srcVersion As DataRowVersion, ByVal parameterValue As Object)

        Dim dbParameter As IDbDataParameter = command.CreateParameter()
        ' The type is set first, so the precision and scale passed in afterwards replace the 19
        ' and 4 that SetParameterDbType gives a Currency parameter on PostgreSQL.
        SetParameterDbType(dbParameter, dbType)
        dbParameter.ParameterName = parameterName
        dbParameter.Size = size
        dbParameter.Direction = direction
        ' SetIsNullable goes through the provider's concrete parameter class, so the parameter
        ' must be an OleDbParameter or an NpgsqlParameter matching the current connection type.
        SetIsNullable(dbParameter, nullable)
        dbParameter.Precision = precision
        dbParameter.Scale = scale
        dbParameter.SourceColumn = sourceColumn
        dbParameter.SourceVersion = srcVersion

        dbParameter.Value = parameterValue
        command.Parameters.Add(dbParameter)
        FixCommandByParameter(command, dbParameter)
    End Sub

    <Runtime.CompilerServices.Extension()>
    Public Sub AddParameterWithoutValue(ByVal command As IDbCommand, ByVal parameterName As String, ByVal dbType As DbType, _
ByVal size As Integer, ByVal direction As ParameterDirection, ByVal nullable As Boolean, ByVal precision As Byte, ByVal _
scale As Byte, ByVal sourceColumn As String, ByVal srcVersion As DataRowVersion)

        ' This takes the same arguments as the long AddWithValue overload except the value, and
        ' leaves Value unset. It suits adapter commands that take their values from SourceColumn
        ' and SourceVersion of each row.
        Dim dbParameter As IDbDataParameter = command.CreateParameter()
        SetParameterDbType(dbParameter, dbType)
        dbParameter.ParameterName = parameterName
        dbParameter.Size = size
        dbParameter.Direction = direction
        SetIsNullable(dbParameter, nullable)
        dbParameter.Precision = precision
        dbParameter.Scale = scale
        dbParameter.SourceColumn = sourceColumn
        dbParameter.SourceVersion = srcVersion
        command.Parameters.Add(dbParameter)
        FixCommandByParameter(command, dbParameter)
    End Sub

    ''' <summary>
    ''' Применяется в типизированных DataView для Update
    ''' </summary>
    <Runtime.CompilerServices.Extension()>
    Public Function Update(ByVal adapter As IDataAdapter, ByVal table As DataTable) As Integer
        ' The adapter is cast to the concrete class matching the connection type reported for
        ' DB.g_Connection. An adapter from another provider throws InvalidCastException, and any
        ' other connection type throws NotSupportedException. The result is the count of rows the
        ' adapter updated.
        Dim retValue As Integer
        Select Case DB.GetConnectionType(DB.g_Connection)
            Case DB.DBConnectionType.MsAccess
                retValue = DirectCast(adapter, System.Data.OleDb.OleDbDataAdapter).Update(table)
            Case DB.DBConnectionType.PostgreSQL
                retValue = DirectCast(adapter, Npgsql.NpgsqlDataAdapter).Update(table)
            Case Else
                Throw New NotSupportedException("Данный тип подключения к базе данных не поддерживается")
        End Select
        Return retValue
    End Function

    <Runtime.CompilerServices.Extension()>
    Public Function Update(ByVal adapter As IDataAdapter, ByVal rows As DataRow()) As Integer
        Dim retValue As Integer
        ' This uses the same dispatch as the table overload, but reads the connection type from
        ' DB.GConnectionType.
        Select Case DB.GConnectionType
            Case DB.DBConnectionType.MsAccess
                retValue = DirectCast(adapter, System.Data.OleDb.OleDbDataAdapter).Update(rows)
            Case DB.DBConnectionType.PostgreSQL
                retValue = DirectCast(adapter, Npgsql.NpgsqlDataAdapter).Update(rows)
            Case Else
                Throw New NotSupportedException("Данный тип подключения к базе данных не поддерживается")
        End Select
        Return retValue
    End Function

    <Runtime.CompilerServices.Extension()>
    Public Function Update(ByVal adapter As IDataAdapter, ByVal ds As DataSet, ByVal srcTable As String) As Integer
        Dim retValue As Integer
        ' Only the DataTable named srcTable inside ds is sent to the database, using the same
        ' provider dispatch as the other Update overloads.
        Select Case DB.GetConnectionType(DB.g_Connection)
            Case DB.DBConnectionType.MsAccess
                retValue = DirectCast(adapter, System.Data.OleDb.OleDbDataAdapter).Update(ds, srcTable)
            Case DB.DBConnectionType.PostgreSQL
                retValue = DirectCast(adapter, Npgsql.NpgsqlDataAdapter).Update(ds, srcTable)
            Case Else
                Throw New NotSupportedException("Данный тип подключения к базе данных не поддерживается")
        End Select
        Return retValue
    End Function

    ''' <summary>
    ''' Adds the mappings in order, as DataTableMappingCollection.AddRange does.
    ''' </summary>
    <Runtime.CompilerServices.Extension()>
    Public Sub AddRange(ByVal mappings As ITableMappingCollection, ByVal values As System.Data.Common.DataTableMapping())
        ' An empty array adds nothing; each mapping goes through the collection's own Add.
        For Each mapping In values
            mappings.Add(mapping)
        Next
    End Sub

    ''' <summary>
    ''' Заполняем набор данных
    ''' </summary>
    <Runtime.CompilerServices.Extension()>
    Public Sub FillDataTable(ByVal adapter As IDbDataAdapter, ByVal ds As DataSet, ByVal startRecord As Integer, ByVal maxRecord As Integer, ByVal srcTable As String)
        ' startRecord is zero-based, and a maxRecord of 0 loads every row after the start, as
        ' DbDataAdapter.Fill defines. Rows go into the table named srcTable, which Fill creates if
        ' the DataSet lacks it.
        Select Case DB.GetConnectionType(DB.g_Connection)
            Case DB.DBConnectionType.MsAccess
                DirectCast(adapter, System.Data.OleDb.OleDbDataAdapter).Fill(ds, startRecord, maxRecord, srcTable)
            Case DB.DBConnectionType.PostgreSQL
                DirectCast(adapter, Npgsql.NpgsqlDataAdapter).Fill(ds, startRecord, maxRecord, srcTable)
            Case Else
                Throw New NotSupportedException("Данный тип подключения к базе данных не поддерживается")
        End Select
    End Sub

    Private Sub SetParameterDbType(ByVal parameter As IDataParameter, ByVal prmType As DbType)
        ' Access DateTime gets OleDbType.Date rather than the usual DbType.DateTime mapping, and
        ' PostgreSQL Currency becomes numeric(19,4) rather than money. Every other combination
        ' uses plain DbType. Both special branches cast the parameter, so it must be the matching
        ' provider's class.
        If DB.GetConnectionType(DB.g_Connection) = DB.DBConnectionType.MsAccess And prmType = DbType.DateTime Then
            DirectCast(parameter, System.Data.OleDb.OleDbParameter).OleDbType = OleDb.OleDbType.Date
        ElseIf DB.GetConnectionType(DB.g_Connection) = DB.DBConnectionType.PostgreSQL And prmType = DbType.Currency Then
            With DirectCast(parameter, Npgsql.NpgsqlParameter)
                .NpgsqlDbType = NpgsqlTypes.NpgsqlDbType.Numeric
                .Precision = 19
                .Scale = 4
            End With
        Else : parameter.DbType = prmType
        End If
    End Sub

    Private Sub SetIsNullable(ByVal dbParameter As IDbDataParameter, ByVal isNullable As Boolean)
        Select Case DB.GConnectionType
            Case DB.DBConnectionType.MsAccess
                ' The parameter must be the concrete class for the current connection type; any
                ' other connection type throws NotSupportedException.
                TryCast(dbParameter, OleDb.OleDbParameter).IsNullable = isNullable
            Case DB.DBConnectionType.PostgreSQL
                TryCast(dbParameter, Npgsql.NpgsqlParameter).IsNullable = isNullable
            Case Else : Throw New NotSupportedException("Выбранный тип подключения не поддерживается")
        End Select
    End Sub

    Private Sub FixCommandByParameter(ByVal command As IDbCommand, ByVal parameter As IDataParameter)
        ' Unnamed parameters are rejected because the name is what gets written into the command
        ' text.
        If String.IsNullOrEmpty(parameter.ParameterName) Then
            Throw New Exception("Имя параметра не указано")
        ElseIf command.CommandText.IndexOf(GetParameterName(parameter.ParameterName)) <> 0 AndAlso command.CommandText.IndexOf("?") <> -1 Then
            command.CommandText = Replace(command.CommandText, "?", GetParameterName(parameter.ParameterName), 1, 1)
        End If
    End Sub

    Private Function GetParameterName(ByVal oldParameterName As String) As String
        ' Callers reach here only after the empty-name check, so reading character 0 is in range.
        ' "@id" is returned as is, and "id" becomes "@id".
        If oldParameterName.Length > 0 And oldParameterName(0) = "@" Then
            Return oldParameterName
        Else : Return "@" & oldParameterName
        End If
    End Function

#End Region

End Module
#End Region
