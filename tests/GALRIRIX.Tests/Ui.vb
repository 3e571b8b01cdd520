''' <summary>Opens a dialog and presses one of its buttons once it is shown.</summary>
Module Ui
    Function Answer(ByVal form As Form, ByVal buttonName As String) As DialogResult
        AddHandler form.Shown, Sub() CType(form.Controls.Find(buttonName, True)(0), Button).PerformClick()
        Return form.ShowDialog()
    End Function
End Module
