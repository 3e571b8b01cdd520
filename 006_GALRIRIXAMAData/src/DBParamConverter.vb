' Rewrites SqlClient-style parameters and WHERE text for other providers. ConvertSQLWhereToOdbc
' turns each named parameter in a WHERE string into a positional "?" marker. The
' ConvertSQLParameter(s) functions build OdbcParameter, OleDbParameter or NpgsqlParameter objects
' from SqlParameter objects. Each single-parameter converter creates an empty provider parameter
' and copies name, DbType, Size and Value into it through FillParameter. The list converters call
' them in list order, so the result lines up with the input.
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports System.Data.OleDb
Imports System.Text.RegularExpressions

    ''' <summary>
    ''' Класс для перевода параметров SqlParameter в тип параметров конкретного провайдера
    ''' </summary>
Public Class DBParamConverter

#Region " Where convertation"

    ''' <summary>
    ''' перевод параметров 
    ''' </summary>
    Public Shared Function ConvertSQLWhereToOdbc(ByVal where As String, ByVal sqlParams As IList) As Object
        ' Each parameter is applied in turn to the running text. For "a = @id AND b = @id2" with
        ' @id then @id2, the first pass gives "a = ? AND b = @id2" and the second gives "a = ? AND
        ' b = ?".
        Dim resultWhereText As String = where
        For Each sqlprm As SqlParameter In sqlParams
            ' The name is escaped so regex characters in it match literally. The lookahead stops
            ' "@id" from matching the start of "@id2". Every occurrence of the name becomes "?".
            resultWhereText = Regex.Replace(resultWhereText, Regex.Escape(sqlprm.ParameterName.ToString()) & "(?![\w@#$])", "?")
        Next
        Return resultWhereText
    End Function

#End Region

#Region " ConvertSQLParameter(s)"

    ''' <summary>
    ''' Преобразует SqlParameter в коллекцию OdbcParameter
    ''' </summary>
    Public Shared Function ConvertSQLParametersToOdbc(ByVal sqlparams As IList) As IList
        ' The result is an ArrayList holding the converted parameters in input order; an empty
        ' input gives an empty list.
        Dim resultParams As New ArrayList()
        For Each sqlprm As SqlParameter In sqlparams
            resultParams.Add(ConvertSQLParameterToOdbc(sqlprm))
        Next
        Return resultParams
    End Function

    Public Shared Function ConvertSQLParametersToOleDb(ByVal sqlparams As IList) As IList
        Dim resultParams As New ArrayList()
        For Each sqlprm As SqlParameter In sqlparams
            resultParams.Add(ConvertSQLParameterToOleDb(sqlprm))
        Next
        Return resultParams
    End Function

    Public Shared Function ConvertSQLParametersToNpgSql(ByVal sqlparams As IList) As IList
        Dim resultParams As New ArrayList()
        For Each sqlprm As SqlParameter In sqlparams
            resultParams.Add(ConvertSQLParameterToNpgSql(sqlprm))
        Next
        Return resultParams
    End Function

    ''' <summary>
    ''' Преобразует SqlParameter в OdbcParameter
    ''' </summary>
    Public Shared Function ConvertSQLParameterToOdbc(ByVal sqlprm As SqlParameter) As OdbcParameter
        Dim prm As New OdbcParameter()
        FillParameter(prm, sqlprm)
        Return prm
    End Function

    Public Shared Function ConvertSQLParameterToOleDb(ByVal sqlprm As SqlParameter) As OleDbParameter
        Dim prm As New OleDbParameter()
        FillParameter(prm, sqlprm)
        Return prm
    End Function

    Public Shared Function ConvertSQLParameterToNpgSql(ByVal sqlprm As SqlParameter) As Npgsql.NpgsqlParameter
        Dim prm As New Npgsql.NpgsqlParameter()
        FillParameter(prm, sqlprm)
        ' Copying the DbType may leave the parameter typed as money. It is then switched to
        ' numeric with 19 digits, 4 of them after the point, which is the same mapping
        ' SetParameterDbType in DbCommandExtension applies to Currency.
        If prm.NpgsqlDbType = NpgsqlTypes.NpgsqlDbType.Money Then
            prm.NpgsqlDbType = NpgsqlTypes.NpgsqlDbType.Numeric
            prm.Precision = 19
            prm.Scale = 4
        End If
        Return prm
    End Function

    Private Shared Sub FillParameter(ByVal resultParameter As IDbDataParameter, ByVal sqlprm As SqlParameter)
        resultParameter.ParameterName = sqlprm.ParameterName
        resultParameter.DbType = sqlprm.DbType
        resultParameter.Size = sqlprm.Size
        ' A value whose CLR type disagrees with the declared DbType is converted. For example,
        ' DbType.Decimal with the Double 1.5 stores the Decimal 1.5, and Return skips the plain
        ' copy below.
        If resultParameter.DbType = System.Data.DbType.Decimal AndAlso sqlprm.Value.GetType().Equals(GetType(Double)) Then
            resultParameter.Value = Convert.ToDecimal(sqlprm.Value)
            Return
        End If

        ' This is the mirror case: DbType.Double with a Decimal value stores it as a Double.
        If resultParameter.DbType = System.Data.DbType.Double AndAlso sqlprm.Value.GetType().Equals(GetType(Decimal)) Then
            resultParameter.Value = Convert.ToDouble(sqlprm.Value)
            Return
        End If
        ' Any other combination, including DBNull.Value, is copied unchanged.
        resultParameter.Value = sqlprm.Value
    End Sub

#End Region

End Class
