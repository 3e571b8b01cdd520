' Holds the on/off choices for what data and attachments go into the packet of requests, plus its
' font and address options. Each property starts at its default as soon as an instance is created,
' so a new object already carries the full set of defaults.
Namespace AMA.Domain.PacketRequest.Settings
    ''' <summary>Options of the packet of requests (debtor's spouse, bank) kept in the settings;
    ''' the defaults are those Settings reads when the registry holds none.</summary>
    Public Class PacketRequestSettings
        Public Property IsHighlightData As Boolean = True
        Public Property IsAttachMarrigeDivorceCertificate As Boolean = True
        Public Property IsAttachSpousesPassportData As Boolean = False
        Public Property IsAttachChildPassportData As Boolean = False
        Public Property IsAttachChildCertificate As Boolean = True
        Public Property IsAttachCourtAct As Boolean = True
        Public Property IsAttachDebtorPassport As Boolean = False
        Public Property IsAttachManagerSign As Boolean = True
        ''' <summary>
        ''' The value is a CSS-style font list: a quoted family name followed by fallback families.
        ''' </summary>
        Public Property FontFamily As String = """Times New Roman"", Times, serif"
        Public Property FontSize As Short = 10
        ''' <summary>
        ''' UseJuridicalAddress and UsePostAddress are separate flags; nothing here stops both from
        ''' being True.
        ''' </summary>
        Public Property UseJuridicalAddress As Boolean = True
        Public Property UsePostAddress As Boolean = False
        Public Property AddPostAddressToRequest As Boolean = False
        Public Property IsAttachManagerPassportCopy As Boolean = True
        Public Property IsAttachDebtorPassportCopy As Boolean = False
        Public Property IsAttachSpousesPassportCopy As Boolean = False
    End Class
End Namespace
