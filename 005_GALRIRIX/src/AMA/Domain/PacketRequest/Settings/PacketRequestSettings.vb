Namespace AMA.Domain.PacketRequest.Settings
    ''' <summary>Options of the packet of requests (debtor's spouse, bank) kept in the settings.</summary>
    Public Class PacketRequestSettings
        Public Property IsHighlightData As Boolean
        Public Property IsAttachMarrigeDivorceCertificate As Boolean
        Public Property IsAttachSpousesPassportData As Boolean
        Public Property IsAttachChildPassportData As Boolean
        Public Property IsAttachChildCertificate As Boolean
        Public Property IsAttachCourtAct As Boolean
        Public Property IsAttachDebtorPassport As Boolean
        Public Property IsAttachManagerSign As Boolean
        Public Property FontFamily As String
        Public Property FontSize As Short
        Public Property UseJuridicalAddress As Boolean
        Public Property UsePostAddress As Boolean
        Public Property AddPostAddressToRequest As Boolean
        Public Property IsAttachManagerPassportCopy As Boolean
        Public Property IsAttachDebtorPassportCopy As Boolean
        Public Property IsAttachSpousesPassportCopy As Boolean
    End Class
End Namespace
