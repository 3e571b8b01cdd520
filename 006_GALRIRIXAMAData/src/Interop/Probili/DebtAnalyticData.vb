Namespace Global.Interop.Probili.DebtorAnalytics.Model
    ''' <summary>The analysis of a receivable as the analytics service returns it.</summary>
    Public Class DebtAnalyticData
        Public Property Revision As Integer
        Public Property ShortDescription As String
        Public Property ProbiliPrice As String
        Public Property ProbiliUrl As String
    End Class
End Namespace
