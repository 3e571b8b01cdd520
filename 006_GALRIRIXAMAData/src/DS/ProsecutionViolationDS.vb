' Builds a DataSet with one two-column table of integer pairs, each row linking a prosecution_id
' to a violation_id.
Option Strict Off
Option Explicit On

'''<summary>DataSet of the ProsecutionViolation table.</summary>
Public Class ProsecutionViolationDS
    Inherits DataSet

    Public Sub New()
        MyBase.New("ProsecutionViolationDS")
        With Me.Tables.Add("ProsecutionViolation").Columns
            .Add("prosecution_id", GetType(Integer))
            .Add("violation_id", GetType(Integer))
        End With
    End Sub
End Class
