Namespace Global.GARTARO.Domain
    ''' <summary>A court act of a procedure (a row of CourtDocuments).</summary>
    Public Class CourtDocInfo
        Public Property ID As Guid
        Public Property ManprocId As Guid
        Public Property Name As String
        Public Property Type As Integer
        Public Property PublishDate As Date
        Public Property IncludeType As Integer
        Public Property FilePath As String
        Public Property CaseNumber As String
        Public Property InFileStorage As Boolean
        ''' <summary>The act's id in the case tracker; Guid.Empty when it has none.</summary>
        Public Property CaseBookDocId As Guid
        Public Property IsClaimsSaved As Boolean
    End Class
End Namespace
