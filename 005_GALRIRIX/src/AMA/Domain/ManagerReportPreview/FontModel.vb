Namespace AMA.Domain.ManagerReportPreview
    ''' <summary>Font of the manager report preview, kept in the settings as JSON.</summary>
    Public Class FontModel
    End Class
End Namespace
