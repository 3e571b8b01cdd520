' Turns a named filter into a SQL WHERE fragment plus provider-specific parameters that callers
' can append to their own queries, and wraps a display text and Guid pair for list controls.
' BaseFilterParams does all its work in the constructor: the filter writes its condition and
' parameters, the parameters are converted for the active connection type, and the results land in
' FilterWhere and FilterParams.
Imports System.Text
Imports AMA.Filters.Core
Imports GALRIRIX.AMA.Common.CS

Public Class BaseFilterParams

    ''' <summary>
    ''' Stays empty when no filter is passed or the filter yields no condition.
    ''' </summary>
    Public FilterWhere As String = String.Empty
    Public FilterParams As New ArrayList
    Public ApplyFilter As Boolean = True
    ''' <summary>
    ''' prefix is glued straight onto the condition text, so it must carry its own surrounding
    ''' spaces, as the default " WHERE " does.
    ''' </summary>
    Sub New(ByVal filter As NamedCustomDBFilter, Optional ByVal prefix As String = " WHERE ")
        If Not filter Is Nothing Then
            'получаем where-условие по фильтру
            Dim sb As New StringBuilder
            filter.PrepareWhereCondition(Nothing, sb)

            Dim prms As New ArrayList()
            filter.PrepareParameters(Nothing, prms)
            Dim predicate = prefix & sb.ToString
            'реальные фильтры и их параметры
            Dim applyFilterParams As ArrayList = Nothing
            Dim stringFilterParams As String = Nothing

            ' Only MS Access and PostgreSQL connections are handled; any other type throws
            ' NotSupportedException before either field is assigned.
            Select Case DB.GetConnectionType(DB.g_Connection)
                Case DB.DBConnectionType.MsAccess
                    applyFilterParams = DBParamConverter.ConvertSQLParametersToOleDb(prms)
                Case DB.DBConnectionType.PostgreSQL
                    applyFilterParams = DBParamConverter.ConvertSQLParametersToNpgSql(prms)
                Case Else
                    Throw New System.NotSupportedException("Данный тип базы данных не поддерживается")
            End Select

            stringFilterParams = String.Empty
            For Each parameter As IDbDataParameter In applyFilterParams
                ' String values are replaced in place by the DisableSystemCharsInSelectText
                ' result, so FilterParams holds the altered values.
                If parameter.DbType = DbType.String Then
                    parameter.Value = DBCommon.DisableSystemCharsInSelectText(parameter.Value.ToString)
                End If
                stringFilterParams = stringFilterParams & parameter.ParameterName & " = " & parameter.Value.ToString & System.Environment.NewLine
            Next

            Dim d = New Text.StringBuilder

            filter.PrepareDescription(d)

            ' An empty condition leaves predicate equal to the bare prefix, e.g. " WHERE " alone;
            ' clearing it keeps callers from appending a dangling keyword.
            If predicate = prefix Then
                predicate = String.Empty
            End If

            Me.FilterWhere = predicate
            Me.FilterParams = applyFilterParams
        End If
    End Sub
End Class

Public Class ItemList
    Private _Description As String
    Private _Value As System.Guid

    Sub New(ByVal ItemDescription As String, ByVal ItemValue As System.Guid)
        _Description = ItemDescription
        _Value = ItemValue
    End Sub

    Public ReadOnly Property Description() As String
        Get
            Dim result As String = _Description

            Return result
        End Get
    End Property

    Public ReadOnly Property Value() As System.Guid
        Get
            Dim result As System.Guid = _Value

            Return result
        End Get
    End Property

    ''' <summary>
    ''' Lets list controls display the description text.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return Description
    End Function
End Class
