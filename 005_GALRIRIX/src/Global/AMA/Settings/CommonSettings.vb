' Gives the program one shared settings object. Its properties read app.config again each time
' they are accessed, so changes to the file can show up without rebuilding the object.
' EfirOutcomesCost chooses a fee pair from Settings according to the year of the date it is given.
Imports System.Configuration
Imports AMA.Settings.Interfaces
Imports GALRIRIX.AMA.Common

Namespace Global.AMA.Settings
    ''' <summary>Holder of the product settings object, built on first use from app.config.</summary>
    Public Class CommonSettings
        ''' <summary>
        ''' Created once when CommonSettings is first used, and returned to every caller.
        ''' </summary>
        Private Shared ReadOnly _settings As New AMAPSettings()

        Public Shared ReadOnly Property AMASettings As AMAPSettings
            Get
                Return _settings
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Product settings: app.config keys IsShowABEDO (True/False) and NewDebtorUpdateMethod (a
    ''' number, 0 when absent); EFRSB fees from the tariffs in Settings.
    ''' </summary>
    Public Class AMAPSettings
        Implements IAMAPSettings

        Public ReadOnly Property IsShowABEDO As Boolean Implements IAMAPSettings.IsShowABEDO
            Get
                Dim value As Boolean
                ' TryParse accepts "True" or "false" in any letter case. A missing key or any
                ' other text leaves the value False.
                Boolean.TryParse(ConfigurationManager.AppSettings("IsShowABEDO"), value)
                Return value
            End Get
        End Property

        Public ReadOnly Property NewDebtorUpdateMethod As Integer
            Get
                Dim value As Integer
                ' A missing key or text that is not a number leaves the value 0.
                Integer.TryParse(ConfigurationManager.AppSettings("NewDebtorUpdateMethod"), value)
                Return value
            End Get
        End Property

        Public Function EfirOutcomesCost(ByVal onDate As Date) As EfirOutcomeCost Implements IAMAPSettings.EfirOutcomesCost
            ' Years are checked from newest to oldest, so the first match wins. For 15.06.2023,
            ' the 2025 and 2024 checks fail and the 2021 pair is returned. The fee for a natural
            ' person is always the first argument.
            If onDate.Year >= 2025 Then Return New EfirOutcomeCost(GALRIRIX.AMA.Common.Settings.EfirOutcomeForPhysic2025, GALRIRIX.AMA.Common.Settings.EfirOutcome2025)
            If onDate.Year >= 2024 Then Return New EfirOutcomeCost(GALRIRIX.AMA.Common.Settings.EfirOutcomeForPhysic2024, GALRIRIX.AMA.Common.Settings.EfirOutcome2024)
            If onDate.Year >= 2021 Then Return New EfirOutcomeCost(GALRIRIX.AMA.Common.Settings.EfirOutcomeForPhysic2021, GALRIRIX.AMA.Common.Settings.EfirOutcome2021)
            If onDate.Year >= 2019 Then Return New EfirOutcomeCost(GALRIRIX.AMA.Common.Settings.EfirOutcomeForPhysic2019, GALRIRIX.AMA.Common.Settings.EfirOutcome2019)
            ' Dates before 2019 have no tariff, so callers get Nothing and must check for it.
            Return Nothing
        End Function
    End Class
End Namespace
