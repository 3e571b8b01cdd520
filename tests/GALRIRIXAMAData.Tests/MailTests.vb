Imports System.Data
Imports GALRIRIX.AMA.Data
Imports GALRIRIX.AMA.Data.BO
Imports GALRIRIX.AMA.Data.BO.Mail

''' <summary>Setup shared by the mail, budget, estate, bank card and EFRSB message tests.</summary>
Friend Module PD3Db
    ''' <summary>A procedure row of the given kind (setup data only), with the manager and debtor rows its reads join.</summary>
    Friend Function NewProcedure(kind As DBCommon.ManagerProcedureType, Optional mailInMask As String = Nothing) As Guid
        Dim id = Guid.NewGuid()
        Pd4Db.Exec("INSERT INTO manager (manager_id, lastname, firstname, middlename, inn) VALUES (@p0, 'Иванов', 'Иван', 'Иванович', @p1); " &
            "INSERT INTO deptor (deptor_id, name, is_receive_living_wage, transfer_living_wage_kind, living_wage_account_group) VALUES (@p0, 'ООО Ромашка', false, 0, 1); " &
            "INSERT INTO managerprocedure (manproc_id, manager_id, deptor_id, procedure_id, procedure_start, procedure_finish, mask_mail_in) VALUES (@p0, @p0, @p0, @p2, @p3, @p4, @p5)",
            id, "77" & (id.GetHashCode() And &H7FFFFFFF).ToString("D10"), DBCommon.GetGuid(kind), New Date(2024, 1, 10), New Date(2024, 7, 10), mailInMask)
        Return id
    End Function
End Module

''' <summary>The mail registry (incoming, outgoing, other documents, orders, agreements, postal registries).</summary>
Public Class MailTests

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
        Pd4Db.Conn()
        Dim mp = Guid.NewGuid()
        Assert.Equal(1L, MailOtherBO.GetNextMailNumber(mp))
        AddOther(mp, "9", DBCommon.MailTypeEnum.Other)
        Dim id12 = AddOther(mp, "12", DBCommon.MailTypeEnum.Other)
        AddOther(mp, "А-3", DBCommon.MailTypeEnum.Other)
        Dim order As New MailOrderDS
        Dim o = MailOrderBO.NewMailOrderRow(order)
        o("manproc_id") = mp : o("mail_number") = "40" : o("document_type") = CLng(DBCommon.MailTypeEnum.Order)
        order.MailOrder.Rows.Add(o)
        MailOrderBO.Create(order)
        Dim agreement As New MailAgreementDS
        Dim a = MailAgreementBO.NewMailAgreementRow(agreement)
        a("manproc_id") = mp : a("mail_number") = "7" : a("document_name") = "Договор хранения"
        agreement.MailAgreement.Rows.Add(a)
        MailAgreementBO.Create(agreement)

        Assert.Equal(13L, MailOtherBO.GetNextMailNumber(mp))
        Assert.Equal(41L, MailOrderBO.GetNextMailNumber(mp))
        Assert.Equal(8L, MailAgreementBO.GetNextMailNumber(mp))
        Assert.Equal("Договор хранения", MailAgreementBO.GetFiltered(mp).MailAgreement.Single()("document_name"))
        Assert.Equal(3, MailOtherBO.GetFiltered(mp).MailOther.Count)
        Assert.Equal(1, MailOrderBO.GetFiltered(mp).MailOrder.Count)
        Assert.Equal("12", MailOtherBO.GetById(id12).MailOther(0)("mail_number"))
        Assert.Equal(0, MailOtherBO.GetByIdAndType(id12, CInt(DBCommon.MailTypeEnum.Order)).MailOther.Count)

        MailOtherBO.Delete(id12)
        Assert.Equal(2, MailOtherBO.GetFiltered(mp).MailOther.Count)
    End Sub

    Private Class Year2024
        Implements GALRIRIX.AMA.Common.ITimeProvider
        Public ReadOnly Property Now As Date Implements GALRIRIX.AMA.Common.ITimeProvider.Now
            Get
                Return New Date(2024, 5, 6)
            End Get
        End Property
    End Class

    Private Shared Function AddMailIn(mp As Guid, number As String, received As Date) As Guid
        Dim ds As New MailDS
        Dim row = MailInBO.NewMailInRow(ds)
        row.manproc_id = mp
        row.mail_number = number
        row.sender = "ФНС России"
        row.receipt_date = received
        ds.MailIn.AddMailInRow(row)
        Return MailInBO.Create(ds)
    End Function

    <Fact>
    Public Sub IncomingLettersAreNumberedByTheMaskAndGetTheirReplies()
        Pd4Db.Conn()
        Dim mp = PD3Db.NewProcedure(DBCommon.ManagerProcedureType.KP, "ВХ-%ng%/%ny%-%y%")
        Dim time As New Year2024
        Assert.Equal("ВХ-1/1-24", MailInBO.GetNextMailInNumber(mp, time))
        AddMailIn(mp, "ВХ-7/2-23", New Date(2023, 12, 20))
        Dim first = AddMailIn(mp, MailInBO.GetNextMailInNumber(mp, time), New Date(2024, 2, 1))
        Assert.Equal("ВХ-8/1-24", NumberOf(mp, first))
        Assert.Equal("ВХ-9/2-24", MailInBO.GetNextMailInNumber(mp, time))

        ' An outgoing letter answers the first one.
        Dim outDs As New MailOutDS
        Dim answer = outDs.MailOut.NewMailOutRow()
        answer.mail_id = Guid.NewGuid()
        answer.manproc_id = mp
        answer.mail_number = "15"
        answer.reply_id = first
        answer.send_date = New Date(2024, 2, 5)
        outDs.MailOut.AddMailOutRow(answer)
        MailOutBO.Create(outDs)

        Dim mails = MailInBO.GetByManProcId(mp)
        ' Lists sort by the running number read back through the mask.
        Dim mailTable As DataTable = mails.MailIn
        Call New MailNumberMaskHelper().DoConvertMailNumberToLong(mailTable, mp)
        Assert.Equal({7L, 8L}, mails.MailIn.Select(Function(r) CLng(r("_mail_no"))).OrderBy(Function(x) x).ToArray())
        MailInBO.SetReplyForMailIn(mp, mails)
        Assert.Equal("№ 15 от " & New Date(2024, 2, 5).ToShortDateString(), mails.MailIn.FindBymail_id(first)._reply)

        MailInBO.Delete(first)
        Assert.Single(MailInBO.GetByManProcId(mp).MailIn)
    End Sub

    Private Shared Function AddMailOut(mp As Guid, number As String, Optional parent As Guid = Nothing, Optional isList As Boolean = False) As Guid
        Dim ds As New MailOutDS
        Dim row = ds.MailOut.NewMailOutRow()
        row.mail_id = Guid.NewGuid()
        row.manproc_id = mp
        row.mail_number = number
        row.send_date = New Date(2024, 3, 4)
        If parent <> Guid.Empty Then row.parent_id = parent
        ds.MailOut.AddMailOutRow(row)
        Dim id = MailOutBO.Create(ds)
        If isList Then                                   ' a letter becomes a mailing list on edit
            Dim stored = MailOutBO.GetById(id)
            stored.MailOut(0).is_list = True
            MailOutBO.Update(stored)
        End If
        Return id
    End Function

    <Fact>
    Public Sub OutgoingLettersAreNumberedPutIntoARegistryAndDetachedWithIt()
        Pd4Db.Conn()
        Dim mp = PD3Db.NewProcedure(DBCommon.ManagerProcedureType.KP)
        Assert.Equal("1", MailOutBO.GetNextMailNumber(mp))
        Dim list = AddMailOut(mp, "50", isList:=True)       ' a mailing list does not take a number
        Dim a = AddMailOut(mp, "9", list)
        Dim b = AddMailOut(mp, "12", list)
        Assert.Equal("13", MailOutBO.GetNextMailNumber(mp))

        Dim lists = MailOutBO.GetById(list)
        MailOutBO.FillRegistyMailCount(lists)
        Assert.Equal(2, lists.MailOut(0).mailcount)

        Dim reg = AddRegistry(mp, "1")
        MailOutBO.AddMailOutMailRegistry(reg, a)
        MailOutBO.AddMailOutMailRegistry(reg, b)
        Assert.Equal(2, MailOutBO.GetMailByMailRegistryID(mp, reg).MailOut.Count)
        MailRegistryBO.Delete(reg, mp)
        Assert.Equal(0, MailOutBO.GetMailByMailRegistryID(mp, reg).MailOut.Count)
        Assert.Equal(3, MailOutBO.GetByManProcId(mp).MailOut.Count)
    End Sub

    Private Shared Function NumberOf(mp As Guid, id As Guid) As String
        Return MailInBO.GetById(id).MailIn(0).mail_number
    End Function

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
        Pd4Db.Conn()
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

    <Fact>
    Public Sub ProcedureNamesOfAContactCoverACloneAndFreeTheConnection()
        Pd4Db.Conn()
        Dim mp = PD3Db.NewProcedure(DBCommon.ManagerProcedureType.KP)
        Dim clone = ProcedureBO.Clone(DBCommon.GetGuid(DBCommon.ManagerProcedureType.KP), "КП упрощённое", "КПу")
        Pd4Db.Exec("UPDATE managerprocedure SET procedure_id = @p1 WHERE manproc_id = @p0", mp, clone)    ' a procedure of the clone (setup)
        Dim sender = Guid.NewGuid()
        Dim ds As New MailDS
        Dim row = MailInBO.NewMailInRow(ds)
        row.manproc_id = mp : row.mail_number = "1" : row.contact_id = sender
        ds.MailIn.AddMailInRow(row)
        MailInBO.Create(ds)

        Assert.Equal({"ООО Ромашка, КП"}, MailInBO.GetProcedureNames(sender).ToArray())
        Assert.Single(MailInBO.GetByManProcId(mp).MailIn)     ' the shared connection is free again
    End Sub

    <Fact>
    Public Sub RepliesAreReadOnTheCallersConnection()
        Pd4Db.Conn()
        Dim mp = Guid.NewGuid()
        Using conn = DB.GetConnectionByConfig()
            conn.Open()
            Using tr = conn.BeginTransaction()
                Using cmd = conn.CreateCommand()       ' a letter written in the caller's transaction, not yet committed
                    cmd.CommandText = "INSERT INTO mailin (mail_id, manproc_id, mail_number, reply_id) VALUES (@id, @mp, '1', @id)"
                    cmd.AddWithValue("@id", Guid.NewGuid())
                    cmd.AddWithValue("@mp", mp)
                    cmd.ExecuteNonQuery()
                End Using
                Assert.Single(MailInBO.SelectWithReply(mp, conn).MailIn)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub MaskWithBracketsAroundTheNumberReadsTheNumber()
        Dim numbers = {"(12)"}
        Call New MailNumberMaskHelper().DoConvertMailNumberToLong(numbers, "(%ng%)")
        Assert.Equal("12", numbers(0))
    End Sub

End Class
