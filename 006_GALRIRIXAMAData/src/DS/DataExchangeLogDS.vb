' Builds an untyped DataSet holding one DataExchangeLog table, so its rows are plain DataRow
' objects read and written by column name.
Option Strict Off
Option Explicit On

'''<summary>DataSet of the DataExchangeLog table.</summary>
Public Class DataExchangeLogDS
    Inherits DataSet

    Public Sub New()
        MyBase.New("DataExchangeLogDS")
        ' Tables.Add(name) creates the table and returns it, and the With block adds each column
        ' to that table.
        With Me.Tables.Add("DataExchangeLog").Columns
            .Add("data_exchange_log_id", GetType(Guid))
            .Add("user_id", GetType(Guid))
            .Add("start_date", GetType(DateTime))
            .Add("finish_date", GetType(DateTime))
            .Add("is_started_by_timer", GetType(Boolean))
            .Add("filepath", GetType(String))
            .Add("description", GetType(String))
        End With
    End Sub
End Class
