' Builds a DataSet with one untyped Violation table of eight columns: integer ids and line number,
' start and finish dates, a decimal damage sum, a description and a procedure Guid.
Option Strict Off
Option Explicit On

'''<summary>DataSet of the Violation table.</summary>
Public Class ViolationDS
    Inherits DataSet

    Public Sub New()
        MyBase.New("ViolationDS")
        With Me.Tables.Add("Violation").Columns
            .Add("violation_id", GetType(Integer))
            .Add("violation_type_id", GetType(Integer))
            .Add("start_date", GetType(DateTime))
            .Add("finish_date", GetType(DateTime))
            .Add("damage_sum", GetType(Decimal))
            .Add("description", GetType(String))
            .Add("manproc_id", GetType(Guid))
            .Add("number_line", GetType(Integer))
        End With
    End Sub
End Class
