Public Class DialogTests
    <Fact>
    Public Sub C8_FormError_opens_and_returns_send_choice()
        Using f As New FormError("Сбой", New InvalidOperationException("x", New Exception("inner")))
            Assert.Equal(DialogResult.OK, Answer(f, "btnClose"))
        End Using
    End Sub

    <Fact>
    Public Sub C8_FormMessageBox_answers_yes()
        Using f As New FormMessageBox("Вопрос", "Продолжить?")
            Assert.Equal(DialogResult.Yes, Answer(f, "btnYes"))
        End Using
    End Sub
End Class
