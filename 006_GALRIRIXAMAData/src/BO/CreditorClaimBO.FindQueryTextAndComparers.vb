' Builds SQL fragments for searching and ordering creditor claims, and defines comparers that sort
' typed dataset rows. Each SQL helper checks the configured connection type: "MA" gets
' IIF/Switch/LCASE syntax with values written into the text, and any other type gets PostgreSQL
' CASE/ILIKE syntax with named parameters that the caller must bind. The comparer classes each
' pass a fixed column list to the shared CompareByField base class, which compares column by
' column until one differs.
Option Strict On

Imports AMA.Common
Imports AMA.Common.Data
Imports AMA.Dates
Imports AMA.DBHelpers
Imports AMA.Domain
Imports AMA.NameDeclension.Core
Imports AMA.Strings
Imports Npgsql


Namespace BO
    Partial Public Class CreditorClaimBO


        ''' <summary>
        ''' Joins the ids into a comma-separated list for an IN clause. For two ids the non-MA
        ''' result is 'id1', 'id2'. An empty sequence gives an empty string.
        ''' </summary>
        Private Shared Function GetExcludeClaimIdsParamValue(excludeClaimIds As IEnumerable(Of Guid)) As String
            If DbConnectionUtils.GetConnectionTypeByConfig() = "MA" Then
                'в морфе идентификаторы требований в фигурных скобках:
                Return String.Join(", ", excludeClaimIds.Select(Function(x) $"{{{x}}}"))
            Else
                Return String.Join(", ", excludeClaimIds.Select(Function(x) $"'{x}'"))
            End If
        End Function

        Private Shared Function GetWhereCreditorNameText(query As String) As String
            If DbConnectionUtils.GetConnectionTypeByConfig() = "MA" Then
                'к сожалению для морфа приходится писать условие таким дибильным образом, т.к. PrintFIO не хранится в базе:
                Dim safeQuery As String = query.ToLower().Replace("'", "''")
                ' For type 1 the name is lastname, then firstname and middlename, each preceded by
                ' a space only when it is non-empty. Lastname "L", empty firstname and middlename
                ' "M" give "L M". Other types use lastname alone.
                Return $"LCASE(
IIF(C.type_id = '1', 
C.lastname+
IIF(C.firstname IS NULL OR C.firstname='', '', ' '+C.firstname)+ 
IIF(C.middlename IS NULL OR C.middlename='', '', ' '+C.middlename) ,C.lastname) 
) LIKE '%{safeQuery}%'"
            Else
                Return "
CASE WHEN C.type_id = '00000001-0000-0000-0000-000000000000'::uuid THEN 
((C.lastname::text || 
CASE WHEN C.firstname IS NULL OR C.firstname::text = ''::text THEN 
''::text 
ELSE 
' '::text || C.firstname::text 
END 
) || 
CASE WHEN C.middlename IS NULL OR C.middlename::text = ''::text THEN 
''::text 
ELSE 
' '::text || C.middlename::text 
END 
)::character varying 
ELSE 
C.lastname 
END
ILIKE @c_fullname"
            End If
        End Function

        Private Shared Function GetWhereClaimReceiptDateText(query As String) As String
            Return "receipt_date = @cc_receipt_date"
        End Function

        ''' <summary>
        ''' Both dialects give the same ranks: queue 1→1, 2→2, 10→3, 3→4, anything else→5, so queue
        ''' 10 sorts between 2 and 3.
        ''' </summary>
        Private Shared Function GetOrderByQueueText() As String
            If DbConnectionUtils.GetConnectionTypeByConfig() = "MA" Then
                Return "Switch(
queue=1, 1,
queue=2, 2,
queue=10, 3,
queue=3, 4,
True, 5)"
            Else
                Return "CASE queue
    WHEN 1 THEN 1
    WHEN 2 THEN 2
    WHEN 10 THEN 3
    WHEN 3 THEN 4
    ELSE 5
END"
            End If

        End Function

        ''' <summary>
        ''' The first matching case wins, so part 1 with a claim_ref_id ranks 3, not 1. A
        ''' referencing claim ranks 3 unless it is part 2. Part 4 ranks 4 only without a reference,
        ''' and everything else ranks 5.
        ''' </summary>
        Private Shared Function GetOrderByPartText() As String
            If DbConnectionUtils.GetConnectionTypeByConfig() = "MA" Then
                Return "Switch(
part=1 AND claim_ref_id IS NULL, 1,
part=2, 2,
claim_ref_id IS NOT NULL, 3,
part=4, 4,
True, 5)"
            Else
                Return "CASE 
	WHEN part=1 AND claim_ref_id IS NULL THEN 1
    WHEN part=2 THEN 2
    WHEN claim_ref_id IS NOT NULL THEN 3
    WHEN part=4 THEN 4
    ELSE 5
END"
            End If

        End Function

    End Class
#Region "CompareByField"
    ''' <summary>
    ''' Orders registry rows by date_in, then number_line, then creditor_no.
    ''' </summary>
    Public Class RegistryComparer
        Inherits CompareByField
        Implements System.Collections.Generic.IComparer(Of CreditorRegistryDS.CreditorRegistryRow)

        Public Function Compare(ByVal x As CreditorRegistryDS.CreditorRegistryRow, _
                                ByVal y As CreditorRegistryDS.CreditorRegistryRow) As Integer _
                                Implements IComparer(Of CreditorRegistryDS.CreditorRegistryRow).Compare

            Return CompareByFields(x, y, New String() {"date_in", "number_line", "creditor_no"})

        End Function
    End Class

    ''' <summary>
    ''' Orders claim rows by date_in, then number_line, then claim_no.
    ''' </summary>
    Public Class ClaimComparer
        Inherits CompareByField
        Implements System.Collections.Generic.IComparer(Of CreditorRegistryDS.CreditorClaimRow)

        Public Function Compare(ByVal x As CreditorRegistryDS.CreditorClaimRow, _
                                ByVal y As CreditorRegistryDS.CreditorClaimRow) As Integer _
                                Implements IComparer(Of CreditorRegistryDS.CreditorClaimRow).Compare

            Return CompareByFields(x, y, New String() {"date_in", "number_line", "claim_no"})

        End Function
    End Class

    ''' <summary>
    ''' Orders history rows by date_paid first, then _claim_no, number_line and sum_paid.
    ''' </summary>
    Public Class HistComparer
        Inherits CompareByField
        Implements System.Collections.Generic.IComparer(Of CreditorRegistryDS.CreditorClaimHistoryRow)

        Public Function Compare(ByVal x As CreditorRegistryDS.CreditorClaimHistoryRow, _
                                ByVal y As CreditorRegistryDS.CreditorClaimHistoryRow) As Integer _
                                Implements IComparer(Of CreditorRegistryDS.CreditorClaimHistoryRow).Compare

            Return CompareByFields(x, y, New String() {"date_paid", "_claim_no", "number_line", "sum_paid"})

        End Function
    End Class

    ''' <summary>
    ''' Orders pawn rows by date_in, then _claim_no, number_line and pawn_sum.
    ''' </summary>
    Public Class PawnComparer
        Inherits CompareByField
        Implements System.Collections.Generic.IComparer(Of CreditorRegistryDS.CreditorClaimPawnRow)

        Public Function Compare(ByVal x As CreditorRegistryDS.CreditorClaimPawnRow, _
                                ByVal y As CreditorRegistryDS.CreditorClaimPawnRow) As Integer _
                                Implements IComparer(Of CreditorRegistryDS.CreditorClaimPawnRow).Compare

            Return CompareByFields(x, y, New String() {"date_in", "_claim_no", "number_line", "pawn_sum"})


        End Function
    End Class

    Public Class CompareByField
        Protected Function CompareByFields(ByVal x As DataRow, ByVal y As DataRow, ByVal field_search As String()) As Integer

            Dim result As Integer = 0

            ' Stops at the first column that differs. An empty column list, or rows equal in every
            ' listed column, return 0.
            For Each fld As String In field_search
                result = CompareSingleField(x, y, fld)
                If result <> 0 Then Exit For
            Next

            Return result
        End Function

        Protected Function CompareSingleField(ByVal x As DataRow, ByVal y As DataRow, ByVal field As String) As Integer

            Dim x_value As Object = x(field)
            ' Turning DBNull into Nothing lets Comparer.Default rank an empty cell before any
            ' value and treat two empty cells as equal.
            If TypeOf x_value Is DBNull Then x_value = Nothing

            Dim y_value As Object = y(field)
            If TypeOf y_value Is DBNull Then y_value = Nothing

            ' compute the sort result and return it
            Return Comparer.Default.Compare(x_value, y_value)
        End Function
    End Class
#End Region
End Namespace
