' Builds a DataSet with one untyped Prosecution table of five columns, whose plain DataRow rows
' are read by column name, so these names are the whole contract.
Option Strict Off
Option Explicit On

'''<summary>DataSet of the Prosecution table.</summary>
Public Class ProsecutionDS
    Inherits DataSet

    Public Sub New()
        MyBase.New("ProsecutionDS")
        With Me.Tables.Add("Prosecution").Columns
            .Add("prosecution_id", GetType(Integer))
            .Add("control_person_id", GetType(Integer))
            .Add("send_date", GetType(DateTime))
            .Add("claim_sum", GetType(Decimal))
            .Add("prosecution_result", GetType(String))
        End With
    End Sub
End Class
