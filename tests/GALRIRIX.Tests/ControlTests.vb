Public Class ControlTests
    <Fact>
    Public Sub Controls_show_and_hold_their_values()
        Using f As New Form()
            Dim phone As New PhonePicker() With {.PhoneCode = "495", .Phone = "123-45-67"}
            Dim money As New CurrencyTextBox()
            Dim link As New LinkDatePicker()
            Dim picker As New DatePicker()
            Dim point As New PointValidate()
            f.Controls.AddRange({phone, money, link, picker, point})
            f.Show()
            Dim changed As Boolean = False
            AddHandler phone.ContentChanged, Sub() changed = True
            phone.Email = "a@b.ru"
            Assert.True(changed)
            Assert.Equal("495", phone.PhoneCode)
            link.DateTimeVal = New Date(2024, 3, 5)
            Assert.Contains("05.03.2024", link.Text)
            point.ValidMessage = "Ошибка"
            point.ControlValidate(False)
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Link_date_keeps_its_date_when_the_text_holds_none()
        Using link As New LinkDatePicker()
            link.DateTimeVal = New Date(2024, 3, 5)
            link.Text = "не дата"
            Assert.Equal(New Date(2024, 3, 5), link.DateTimeVal)
        End Using
    End Sub
End Class
