Imports GALRIRIX.GARTARO.Common.Validation

Public Class ValidationTests
    Private Shared Function Check(ByVal text As String, ByVal validate As Action(Of ValidationContext, Control)) As Boolean
        Using tip As New ToolTip(), box As New TextBox()
            box.Text = text
            Dim context As New ValidationContext(tip)
            validate(context, box)
            Return context.Validated
        End Using
    End Function

    <Fact>
    Public Sub Form_fields_are_validated_and_marked()
        Using tip As New ToolTip(), inn As New TextBox(), index As New TextBox()
            inn.Text = "7707083893"
            index.Text = "12345"
            Dim context As New ValidationContext(tip)
            context.ValidateINN(inn)
            context.ValidatePostIndex(index)
            Assert.False(context.Validated)
            Assert.Equal(ValidationContext.GetBadValueColor(), index.BackColor)
            Assert.NotEqual(ValidationContext.GetBadValueColor(), inn.BackColor)
            Assert.Equal("Введенное значение не является почтовым индексом", tip.GetToolTip(index))
        End Using
    End Sub

    <Theory>
    <InlineData("7707083893", True)>
    <InlineData("7707083894", False)>
    <InlineData("500100732259", True)>
    <InlineData("500100732250", False)>
    <InlineData("F7707083893", True)>
    <InlineData("77070838", False)>
    <InlineData("", False)>
    Public Sub INN_checksums(ByVal inn As String, ByVal valid As Boolean)
        Assert.Equal(valid, ValidationContext.ValidateINN(inn))
        If inn <> "" Then Assert.Equal(valid, Check(inn, Sub(c, b) c.ValidateINN(b)))
    End Sub

    <Theory>
    <InlineData("1027700132195", True)>
    <InlineData("1027700132196", False)>
    <InlineData("304500116000157", True)>
    <InlineData("304500116000158", False)>
    <InlineData("10277001321", False)>
    Public Sub OGRN_and_OGRNIP_checksums(ByVal ogrn As String, ByVal valid As Boolean)
        Assert.Equal(valid, Check(ogrn, Sub(c, b) c.ValidateOGRN(b)))
    End Sub

    <Theory>
    <InlineData("112-233-445 95", True)>
    <InlineData("11223344596", False)>
    <InlineData("112-233-445", False)>
    Public Sub SNILS_checksum_ignores_separators(ByVal snils As String, ByVal valid As Boolean)
        Assert.Equal(valid, Check(snils, Sub(c, b) c.ValidateSNILS(b)))
        Dim digits As String = Nothing
        Assert.Equal(snils.Count(AddressOf Char.IsDigit) = 11, ValidationContext.ValidateSNILS(snils, digits))
        Assert.Equal(New String(snils.Where(AddressOf Char.IsDigit).ToArray()), digits)
    End Sub

    <Theory>
    <InlineData("40702810938000000001", True)>
    <InlineData("4070281093800000000", False)>
    <InlineData("4070281093800000000A", False)>
    Public Sub Bank_account_is_twenty_digits(ByVal account As String, ByVal valid As Boolean)
        Assert.Equal(valid, Check(account, Sub(c, b) c.ValidateAccount(b)))
    End Sub

    <Theory>
    <InlineData("ivanov@mail.ru", True)>
    <InlineData("a@b.", False)>
    <InlineData("иван@mail.ru", False)>
    <InlineData("no-at.ru", False)>
    Public Sub Email_needs_a_domain_with_a_top_level_name(ByVal email As String, ByVal valid As Boolean)
        Assert.Equal(valid, Check(email, Sub(c, b) c.ValidateEmail(b)))
    End Sub

    <Fact>
    Public Sub Empty_optional_fields_pass_and_required_ones_fail()
        Assert.True(Check("", Sub(c, b) c.ValidateINN(b)))
        Assert.True(Check("", Sub(c, b) c.ValidateEmail(b)))
        Assert.False(Check("", Sub(c, b) c.ValidateRequired(b)))
    End Sub

    <Theory>
    <InlineData("5", 1, 10, True)>
    <InlineData("11", 1, 10, False)>
    <InlineData("abc", 1, 10, False)>
    Public Sub Integer_range(ByVal text As String, ByVal min As Integer, ByVal max As Integer, ByVal valid As Boolean)
        Assert.Equal(valid, Check(text, Sub(c, b) c.ValidateInteger(b, min, max)))
    End Sub

    <Theory>
    <InlineData("31.12.2020", True)>
    <InlineData("31.02.2020", False)>
    <InlineData("1.2.20", True)>
    Public Sub Dates(ByVal text As String, ByVal valid As Boolean)
        Assert.Equal(valid, ValidationContext.DateIsValid(text))
    End Sub

    <Theory>
    <InlineData("01.01.1989", True)>
    <InlineData("01.01.1991", False)>
    <InlineData("01.01.99", False)>
    <InlineData("01.01.89", True)>
    Public Sub Latest_date_holds_for_both_year_forms(ByVal text As String, ByVal valid As Boolean)
        Using tip As New ToolTip(), box As New MaskedTextBox()
            box.Text = text
            Dim context As New ValidationContext(tip)
            context.ValidateDateMax(box, New Date(1990, 1, 1))
            Assert.Equal(valid, context.Validated)
        End Using
    End Sub
End Class
