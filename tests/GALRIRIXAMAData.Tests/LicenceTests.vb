Imports GALRIRIX.AMA.Data

Public Class LicenceTests

    Private Const Last As String = "Лицензов", Middle As String = "Петрович", First As String = "Иван"

    Public Sub New()
        ' The host's part: the licence server stand-in refuses every manager, and every list
        ' it is asked to complete comes back as it was.
        LicenceContext.ValidateManagerInfoOnline = Function(l, m, f) False
        LicenceContext.GetLicenceOnlineList = Function(list) list
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(PrivateDataStorage.StorageFileName))
    End Sub

    <Fact>
    Public Sub CustomerPackageIsMadeAndVendorPackageIsRefused()
        Dim request = LicenceContext.CreateManagerInfo(Last, Middle, First, "00042")
        Try
            Assert.True(LicenceContext.IsValidateManagerInfo(Last, Middle, First))
            Dim info = LicenceContext.GetLicenceList().Cast(Of LicenceInfo)().Single()
            Assert.Equal("ожидание ключа", info.KeyState)

            ' The customer package for the vendor: this machine's data and the request, encrypted.
            Dim package = DeveloperSink.CreateCustomerPackage(request)
            Assert.Equal(0, Convert.FromBase64String(package).Length Mod 8)
            Assert.Equal(package, DeveloperSink.CreateCustomerPackage(request))

            ' A package not made with the vendor's key does not open.
            Dim forged = Convert.ToBase64String(Text.Encoding.UTF8.GetBytes("<d-pkg><v>8</v></d-pkg>"))
            Assert.ThrowsAny(Of Exception)(Function() LicenceContext.ApplyDeveloperPackage(forged))
            Assert.False(LicenceContext.HasValidLicence())
        Finally
            LicenceContext.DeleteManagerInfo(request.RegistrarName)
        End Try
        Assert.False(LicenceContext.IsValidateManagerInfo(Last, Middle, First))
    End Sub

    <Fact>
    Public Sub TrialKeyRunsFortyFiveDaysAndZeroDebtorsMeansNoLimit()
        Dim expired As New LicenceInfo(Last, Middle, First, "x", Date.Today.AddDays(-46), True, 0, LicenceInfo.Never, 0, "", "")
        Assert.True(expired.IsTrial)
        Assert.True(expired.IsExpired)

        Dim running As New LicenceInfo(Last, Middle, First, "x", Date.Today.AddDays(-44), True, 5, LicenceInfo.Never, 0, "", "")
        Assert.False(running.IsExpired)
        Assert.Equal(String.Format("ключ регистрации годен до {0:d}, число предприятий 5", Date.Today.AddDays(1)), running.KeyState)

        Dim permanent As New LicenceInfo(Last, Middle, First, "x", LicenceInfo.Forever, True, 0, LicenceInfo.Never, 2, "", "")
        Assert.False(permanent.IsTrial)
        Assert.Equal("зарегистрирован, поддержка не активирована, число предприятий НЕОГРАНИЧЕНО , число одновременно запущеных копий на терминальном сервере 2", permanent.KeyState)
        Assert.Equal("ожидание ключа", New LicenceInfo(Last, Middle, First, "x", LicenceInfo.Forever, False, 0, LicenceInfo.Never, 0, "", "").KeyState)
    End Sub

    Private Shared Sub StoreUsageDate(value As Date)
        Dim pds As New PrivateDataStorage
        If pds.Flags.Contains("__UD__") Then pds.Flags("__UD__").AsDateTime = value Else pds.Flags.Add(New FlagItem("__UD__", value))
        pds.WriteStorage()
    End Sub

    <Fact>
    Public Sub ClockMovedBackFailsTheDateCheck()
        Dim file = PrivateDataStorage.StorageFileName
        Dim kept As Byte() = If(IO.File.Exists(file), IO.File.ReadAllBytes(file), Nothing)
        Try
            StoreUsageDate(Date.Now.AddDays(1))
            Assert.False(LicenceContext.CheckDateOfLicense())
            Assert.True(LicenceContext.UsageDate() > Date.Now)
        Finally
            If kept Is Nothing Then IO.File.Delete(file) Else IO.File.WriteAllBytes(file, kept)
        End Try
    End Sub

End Class
