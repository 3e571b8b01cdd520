' Builds a stand-alone parameter whose provider is chosen by DB.GConnectionType: OleDbParameter
' when it is MsAccess, and NpgsqlParameter for every other value. Unlike the DbCommandExtension
' helpers, these parameters are not added to a command, and no "?" in CommandText is rewritten.
Imports Npgsql
Imports System.Data.SqlClient
Imports System.Data.OleDb

Public Class DbParamFactory
    ''' <summary>
    '''   Create new DB parameter by type.
    ''' </summary>
    Public Shared Function Create(ByVal name As String, ByVal value As Object) As IDbDataParameter
        Dim prm As IDbDataParameter
        If DB.GConnectionType = DB.DBConnectionType.MsAccess Then
            prm = CreateMAParameter()
        Else
            prm = CreatePGParameter()
        End If
        prm.ParameterName = name
        ' No DbType is set here, so the provider infers it from the value.
        prm.Value = value
        Return prm
    End Function

    ''' <summary>
    '''   Create new DB parameter by type.
    ''' </summary>
    Public Shared Function Create(ByVal name As String, ByVal dbType As DbType) As IDbDataParameter
        Dim prm As IDbDataParameter
        If DB.GConnectionType = DB.DBConnectionType.MsAccess Then
            prm = CreateMAParameter()
        Else
            prm = CreatePGParameter()
        End If
        prm.ParameterName = name
        prm.DbType = dbType
        Return prm
    End Function

    Public Shared Function Create(ByVal name As String, ByVal dbType As DbType, ByVal size As Integer) As IDbDataParameter
        ' Size is set after the two-argument overload has chosen the provider and type.
        Dim retValue As IDbDataParameter = DbParamFactory.Create(name, dbType)
        retValue.Size = size
        Return retValue
    End Function

    Private Shared Function CreateMAParameter() As OleDbParameter
        Return New OleDbParameter()
    End Function

    Private Shared Function CreatePGParameter() As NpgsqlParameter
        Return New NpgsqlParameter
    End Function

End Class
