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

End Class
