''' <summary>Answers dialogs the way a user would, once they are shown.</summary>
Module Ui
    Function Find(Of T As Control)(ByVal form As Form, ByVal name As String) As T
        Return CType(form.Controls.Find(name, True)(0), T)
    End Function

    Function Answer(ByVal form As Form, ByVal buttonName As String) As DialogResult
        AddHandler form.Shown, Sub() Find(Of Button)(form, buttonName).PerformClick()
        Return form.ShowDialog()
    End Function

    ''' <summary>Runs act on the next dialog that opens (one a library call shows itself).</summary>
    Sub OnNextDialog(ByVal act As Action(Of Form))
        Dim timer As New Timer() With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim f As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault()
                                   If f Is Nothing OrElse Not f.Visible Then Return
                                   timer.Stop()
                                   act(f)
                                   timer.Dispose()
                               End Sub
        timer.Start()
    End Sub
End Module
