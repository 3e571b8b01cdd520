Imports System.Data
Imports GALRIRIX.AMA.Data
Imports GALRIRIX.AMA.Data.BO
Imports GALRIRIX.AMA.Data.BO.Mail

''' <summary>Opens the data layer's shared connection from the settings, as the program does.</summary>
Friend Module PD3Db
    Friend Sub Open()
        Assert.True(DB.OpenDatabaseConnectionBySettingsConfig(False))
    End Sub
End Module

''' <summary>D6: the mail registry (other documents, orders, postal registries).</summary>
Public Class D6Tests

    Private Shared Function AddOther(manproc As Guid, number As String, type As DBCommon.MailTypeEnum) As Guid
        Dim ds As New MailOtherDS
        Dim row = MailOtherBO.NewMailOtherRow(ds)
        row("manproc_id") = manproc
        row("mail_number") = number
        row("document_name") = "Документ " & number
        row.document_type = CInt(type)
        row("send_date") = New Date(2024, 3, 1)
        ds.MailOther.Rows.Add(row)
        Return MailOtherBO.Create(ds)
    End Function

    <Fact>
    Public Sub OtherDocumentsAreKeptApartFromOrdersAndNumberedAsNumbers()
        PD3Db.Open()
        Dim mp = Guid.NewGuid()
        Assert.Equal(1L, MailOtherBO.GetNextMailNumber(mp))
        AddOther(mp, "9", DBCommon.MailTypeEnum.Other)
        Dim id12 = AddOther(mp, "12", DBCommon.MailTypeEnum.Other)
        AddOther(mp, "А-3", DBCommon.MailTypeEnum.Other)
        AddOther(mp, "40", DBCommon.MailTypeEnum.Order)

        Assert.Equal(13L, MailOtherBO.GetNextMailNumber(mp))
        Assert.Equal(41L, MailOrderBO.GetNextMailNumber(mp))
        Assert.Equal(3, MailOtherBO.GetFiltered(mp).MailOther.Count)
        Assert.Equal(1, MailOrderBO.GetFiltered(mp).MailOrder.Count)
        Assert.Equal("12", MailOtherBO.GetById(id12).MailOther(0)("mail_number"))
        Assert.Equal(0, MailOtherBO.GetByIdAndType(id12, CInt(DBCommon.MailTypeEnum.Order)).MailOther.Count)

        MailOtherBO.Delete(id12)
        Assert.Equal(2, MailOtherBO.GetFiltered(mp).MailOther.Count)
    End Sub

    Private Shared Function AddRegistry(manproc As Guid, number As String) As Guid
        Dim ds As New MailRegistryDS
        Dim row = MailRegistryBO.NewMailRegistryRow(ds)
        row.manproc_id = manproc
        row.registry_number = number
        row.registry_name = "Реестр " & number
        row.send_date = New Date(2024, 3, 4)
        row.mail_count = 0
        ds.MailRegistry.AddMailRegistryRow(row)
        Return MailRegistryBO.Create(ds)
    End Function

    <Fact>
    Public Sub PostalRegistriesAreNumberedCountedAndDeleted()
        PD3Db.Open()
        Dim mp = Guid.NewGuid()
        Assert.Equal(1L, MailRegistryBO.GetNextRegistryNumber(mp))
        AddRegistry(mp, "9")
        Dim reg = AddRegistry(mp, "10")
        Assert.Equal(11L, MailRegistryBO.GetNextRegistryNumber(mp))

        MailRegistryBO.UpdateMailCountByRegistryId(mp, reg, 3)
        Assert.Equal(3, MailRegistryBO.GetMailCountByRegistryId(mp, reg))
        Assert.Equal(0, MailRegistryBO.GetMailCountByRegistryId(Guid.NewGuid(), reg))
        Assert.Equal("Реестр 10", MailRegistryBO.GetById(mp, reg).MailRegistry(0).registry_name)

        MailRegistryBO.Delete(reg, mp)
        Assert.Equal(1, MailRegistryBO.GetByFilter(mp, String.Empty, Nothing).MailRegistry.Count)
    End Sub

    <Fact>
    Public Sub InventoryOfAValuableLetterStartsWithTheLetterItself()
        Dim ds As New MailOutDS
        Dim letter = ds.MailOut.NewMailOutRow()
        letter.sender = "ООО ""Ромашка"""
        letter.sender_address = "г. Тверь, ул. Лесная, 1"
        letter.document_name = "Уведомление о введении процедуры"
        Dim inventory As New MailInventory(letter, "Конкурсный управляющий")
        Assert.Equal("ООО ""Ромашка""", inventory.ToName)
        Assert.Equal("г. Тверь, ул. Лесная, 1", inventory.ToAddress)
        Assert.Equal({"Конкурсный управляющий"}, inventory.SenderList.Cast(Of String)().ToArray())
        Dim item = DirectCast(inventory.Items(0), GALRIRIX.PostRegisters.IInventoryItem)
        Assert.Equal("Уведомление о введении процедуры", item.Subject)
        Assert.Equal(1, inventory.Items.Count)
    End Sub

End Class
