Imports Newtonsoft.Json

Namespace Global.AMA.ServerLicense.Models

    ''' <summary>The licence as the licence server returns it (JSON); dates are text.</summary>
    Public Class license_unpacked
        Public Property trial_date_start As String
        Public Property tech_support As String
        Public Property debtors_count As Integer
        Public Property manager_count As Integer
        Public Property terminal_count As Integer
    End Class

    ''' <summary>A session file next to the Access database: who has it open.</summary>
    Public Class session_access_db
        Public Property pc_name As String
        Public Property user_name As String
    End Class

    ''' <summary>JSON reading and writing of the licence models.</summary>
    Public NotInheritable Class JsonFunctions
        Private Sub New()
        End Sub

        Public Shared Function ReadFromString(Of T)(json As String) As T
            Return JsonConvert.DeserializeObject(Of T)(json)
        End Function

        Public Shared Function WriteToString(value As Object) As String
            Return JsonConvert.SerializeObject(value)
        End Function
    End Class

End Namespace
