Imports GALRIRIX.AMA.Domain.Declension

Public Class StringTests
    Public Sub New()
        Settings.InitAndSetDefaultCulture()
    End Sub

    <Fact>
    Public Sub Names_addresses_queues_and_organisation_forms()
        Assert.Equal("Иванов И.П.", StringUtils.ShortName("Иван", "Петрович", "Иванов"))
        Assert.Equal("Иванов Иван Петрович", StringUtils.FullName("Иван", "Петрович", "Иванов"))
        Assert.Equal("123456, Московская обл., г. Подольск, ул. Ленина, д. 1", StringUtils.Address("123456", "Московская обл.", "г. Подольск", "ул. Ленина, д. 1"))
        Assert.Equal("ООО «Ромашка»", StringUtils.GetOrganizationShortName("Общество с ограниченной ответственностью «Ромашка»"))
        Assert.Contains("3", StringUtils.CreditorQueueName2(3, 1))
    End Sub

    <Fact>
    Public Sub Court_names_are_declined_whole()
        Assert.Equal("Арбитражного суда Московской области", StringUtils.GetTextToPadezh("Арбитражный суд Московской области", Padezh.Genitive))
        Assert.Equal("Девятому арбитражному апелляционному суду", StringUtils.GetTextToPadezh("Девятый арбитражный апелляционный суд", Padezh.ДательныйПадеж))
        Assert.Equal("Верховным судом", StringUtils.GetTextToPadezh("Верховный суд", Padezh.Творительный))
        Assert.Equal("АС города Москвы", StringUtils.GetTextToPadezh("АС города Москвы", Padezh.Rodit))
    End Sub

    <Fact>
    Public Sub Court_name_inside_a_text_is_declined_and_quoted_names_kept()
        Assert.Equal("решение Арбитражного суда города Москвы", StringUtils.GetTextToPadezh("решение Арбитражного суда города Москвы", Padezh.Genitive))
        Assert.Equal("ООО ""Высший суд""", StringUtils.GetTextToPadezh("ООО ""Высший суд""", Padezh.Genitive))
        Assert.Equal("иск ООО ""Альфа"" в Арбитражный суд города Москвы", StringUtils.GetTextToPadezh("иск ООО ""Альфа"" в Арбитражный суд города Москвы", Padezh.Accusative))
        Assert.Equal("жалоба ООО ""Альфа"" на решение Арбитражного суда города Москвы", StringUtils.GetTextToPadezh("жалоба ООО ""Альфа"" на решение Арбитражного суда города Москвы", Padezh.Nominative))
    End Sub

    <Fact>
    Public Sub Numbers_amounts_dates_and_text()
        Assert.Equal("1 234 руб. 50 коп.", StringUtils.FormatCurrencyRubKop(1234.5D))
        Assert.Equal("1 234,50", StringUtils.FormatCurrency(1234.5D))
        Assert.Equal("XIV", StringUtils.ToRomanNumber(14))
        Assert.Equal(New Date(2024, 3, 5), StringUtils.GetDateFromString("05.03.2024"))
        Assert.Equal("112-233-445 95", StringUtils.FormatSnils("11223344595"))
        Assert.Equal("11223344595", StringUtils.ClearSnilsFormat("112-233-445 95"))
    End Sub

    <Fact>
    Public Sub Gender_is_guessed_from_the_middle_name()
        Dim male, female As Boolean
        StringUtils.CheckGenderByMiddleName("Петровна", male, female)
        Assert.True(female)
        Assert.False(male)
    End Sub

    <Theory>
    <InlineData(12, 5, "12 часов 05 минут")>
    <InlineData(1, 21, "01 час 21 минута")>
    <InlineData(22, 3, "22 часа 03 минуты")>
    <InlineData(0, 0, "___ часов ___ минут")>
    Public Sub Hours_and_minutes_agree_with_their_words(ByVal h As Integer, ByVal m As Integer, ByVal expected As String)
        Assert.Equal(expected, StringUtils.HoursMinutes(New Date(2024, 1, 1, h, m, 0)))
    End Sub

    <Theory>
    <InlineData("ООО «Ромашка»", "Общество с ограниченной ответственностью «Ромашка»")>
    <InlineData("МИФНС России № 1", "МИФНС России № 1")>
    <InlineData("НАО «Ромашка»", "НАО «Ромашка»")>
    <InlineData("Трудовой КПК", "Трудовой Кредитный Потребительский Кооператив")>
    Public Sub Organisation_abbreviations_expand_as_whole_words(ByVal shortName As String, ByVal fullName As String)
        Assert.Equal(fullName, StringUtils.GetOrganizationFullName(shortName))
    End Sub

    <Fact>
    Public Sub Envelope_address_in_both_forms_keeps_the_house()
        Dim s As Settings = Settings.Instance
        Dim form As Boolean = s.ANewPostAddressForm
        Try
            s.ANewPostAddressForm = True
            Assert.Equal("ул. Ленина, д. 1, корп. 2, кв. 3, г. Подольск, Московская обл.",
                         StringUtils.GetFullSROAddressForEnvelope("142100", "Россия", "Московская обл.", "г. Подольск", "ул. Ленина", "д. 1", "корп. 2", "кв. 3"))
            Assert.Equal("Х", StringUtils.GetFullSROAddressForEnvelope("", "", "", "Х", "", "", "", ""))
            s.ANewPostAddressForm = False
            Assert.Equal("Россия, Московская обл., г. Подольск, ул. Ленина, д. 1, корп. 2, кв. 3",
                         StringUtils.GetFullSROAddressForEnvelope("142100", "Россия", "Московская обл.", "г. Подольск", "ул. Ленина", "д. 1", "корп. 2", "кв. 3"))
        Finally
            s.ANewPostAddressForm = form
        End Try
    End Sub
End Class
