Imports GALRIRIX.AMA.Data

Public Class D17Tests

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

End Class
