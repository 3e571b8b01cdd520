Public Class ParserTests
    Private Const Text As String = "Россия, 123456, Московская обл., г. Подольск, ул. Ленина, д. 1, тел. (495) 123-45-67"

    <Fact>
    Public Sub Free_text_parts_are_extracted()
        Assert.Equal("123456", Parser.GetPostIndex(Text))
        Assert.Contains("Подольск", Parser.GetCity(Text))
        Assert.Contains("Московская", Parser.GetRegion(Text))
    End Sub

    <Fact>
    Public Sub Short_avenue_and_dead_end_mark_the_street()
        Assert.Equal("пр-т Мира, д. 1", Parser.GetAddress("г. Подольск, пр-т Мира, д. 1"))
        Assert.Equal("туп. Садовый, д. 1", Parser.GetAddress("г. Подольск, туп. Садовый, д. 1"))
    End Sub

    <Fact>
    Public Sub Nothing_found_gives_empty_text()
        Assert.Equal("", Parser.GetPostIndex("без индекса"))
        Assert.Equal("", Parser.GetAccount("нет счета"))
    End Sub

    <Fact>
    Public Sub First_number_after_the_sign_or_minus_one()
        Assert.Equal(12L, Parser.GetFirstNumber("зал № 12, этаж 3"))
        Assert.Equal(-1L, Parser.GetFirstNumber("зал без номера"))
    End Sub
End Class
