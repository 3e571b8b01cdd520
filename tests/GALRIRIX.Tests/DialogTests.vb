Imports System.Drawing

Public Class DialogTests
    <Fact>
    Public Sub Dialogs_open_and_answer_their_buttons()
        Using f As New FormError("Сбой", New InvalidOperationException("x", New Exception("inner")))
            Assert.Equal(DialogResult.OK, Answer(f, "btnClose"))
        End Using
        Using f As New FormMessageBox("Вопрос", "Продолжить?")
            Assert.Equal(DialogResult.Yes, Answer(f, "btnYes"))
        End Using
        Using f As New FormCustomDialog("Выбор", "Что сделать?", "Первое", "Второе", SystemIcons.Question)
            Answer(f, "btnText2")
            Assert.Equal(FormCustomDialog.CustomDialogResults.Button2, f.CustomDialogResult)
        End Using
        Using f As New FormDialogWithIconAndTooltip("Учесть требования?")
            Answer(f, "btnNo")
            Assert.Equal(FormDialogWithIconAndTooltip.DialogWithIconAndTooltipResults.ButtonNo, f.DialogWithIconAndTooltipResult)
        End Using
        Using f As New FormMessageboxWithLink()
            Assert.Equal(DialogResult.OK, Answer(f, "btnOk"))
        End Using
    End Sub

    <Fact>
    Public Sub Prompt_returns_trimmed_text_and_refuses_duplicates()
        OnNextDialog(Sub(f)
                         Find(Of TextBox)(f, "txtParam").Text = "  Новая папка "
                         Find(Of Button)(f, "btnOK").PerformClick()
                     End Sub)
        Assert.Equal("Новая папка", FormPromptParam.Show(Nothing, "Имя", ""))
        Dim okEnabled As Boolean = True
        OnNextDialog(Sub(f)
                         Find(Of TextBox)(f, "txtParam").Text = "ДОКУМЕНТЫ"
                         okEnabled = Find(Of Button)(f, "btnOK").Enabled
                         Find(Of Button)(f, "btnCancel").PerformClick()
                     End Sub)
        Assert.Equal("", FormPromptParam.Show(Nothing, "Имя", "", list_values:=New List(Of String) From {"Документы"}))
        Assert.False(okEnabled)
    End Sub

    <Fact>
    Public Sub Deposit_must_be_below_the_sale_price()
        Settings.InitAndSetDefaultCulture()
        Dim atPrice As Boolean = True
        Using f As New FormWithInputForDepositField(1000)
            AddHandler f.Shown, Sub()
                                    Dim box = Find(Of TextBox)(f, "tbSumm")
                                    box.Text = "1000"
                                    atPrice = Find(Of Button)(f, "btnOk").Enabled
                                    box.Text = "999,99"
                                    Find(Of Button)(f, "btnOk").PerformClick()
                                    If f.Visible Then f.Close()
                                End Sub
            Assert.Equal(DialogResult.OK, f.ShowDialog())
            Assert.False(atPrice)
            Assert.Equal(999.99, f.SummDeposit)
        End Using
    End Sub

    <Fact>
    Public Sub Log_viewer_shows_the_file_and_deletes_it_on_close()
        Dim file As String = Path.GetTempFileName()
        IO.File.WriteAllText(file, "строка журнала")
        Dim closedRaised As Boolean = False
        Using f As New FormViewLog("Журнал", file)
            AddHandler f.Closed, Sub() closedRaised = True
            AddHandler f.Shown, Sub()
                                    Assert.Equal("строка журнала", Find(Of TextBox)(f, "ctlText").Text)
                                    f.Close()
                                End Sub
            f.ShowDialog()
        End Using
        Assert.False(IO.File.Exists(file))
        Assert.True(closedRaised)
    End Sub

    <Fact>
    Public Sub Progress_closes_when_the_procedure_completes()
        Dim steps As New List(Of Integer)
        Dim proc As New Sys.ThreadProc(Sub(p)
                                           For i As Integer = 1 To 3
                                               p.Report(i, 3, "шаг " & i)
                                           Next
                                       End Sub, True)
        AddHandler proc.ProcArgs.Change, Sub(s, e) steps.Add(e.Position)
        Using f As New FormProgress("Расчёт", proc)
            AddHandler f.Shown, Sub() proc.Start()
            f.ShowDialog()
        End Using
        Assert.Equal(Sys.State.COMPLETE, proc.ProcArgs.State)
        Assert.Equal({1, 2, 3, 3}, steps)
    End Sub

    <Fact>
    Public Sub Progress_closes_when_a_procedure_without_cancel_completes()
        Dim proc As New Sys.ThreadProc(Sub(p) p.Report(1, 1, "шаг"), False)
        Dim stuck As Boolean = False
        Using f As New FormProgress("Расчёт", proc), timer As New Timer() With {.Interval = 3000}
            AddHandler timer.Tick, Sub()
                                       stuck = True
                                       Find(Of Button)(f, "ButtonCancel").Enabled = True
                                       f.Close()
                                   End Sub
            AddHandler f.Shown, Sub()
                                    proc.Start()
                                    timer.Start()
                                End Sub
            f.ShowDialog()
        End Using
        Assert.False(stuck)
    End Sub

    <Fact>
    Public Sub Error_window_shows_its_details_whole()
        Using f As New FormError("Сбой", New Exception("x"))
            Dim collapsed As Integer
            AddHandler f.Shown, Sub()
                                    collapsed = f.ClientSize.Height
                                    Find(Of CheckBox)(f, "chkDetails").Checked = True
                                    Assert.Equal(collapsed + 291, f.ClientSize.Height)
                                    Find(Of CheckBox)(f, "chkDetails").Checked = False
                                    Assert.Equal(collapsed, f.ClientSize.Height)
                                    f.Close()
                                End Sub
            f.ShowDialog()
        End Using
    End Sub

    <Fact>
    Public Sub Progress_cancel_stops_the_procedure_and_a_failure_is_kept()
        Dim proc As New Sys.ThreadProc(Sub(p)
                                           While Not p.IsCanceled
                                               Threading.Thread.Sleep(10)
                                           End While
                                       End Sub, True)
        Using f As New FormProgress("Расчёт", proc)
            AddHandler f.Shown, Sub()
                                    proc.Start()
                                    Find(Of Button)(f, "ButtonCancel").PerformClick()
                                End Sub
            f.ShowDialog()
        End Using
        Assert.Equal(Sys.State.CANCELED, proc.ProcArgs.State)

        Dim failing As New Sys.ThreadProc(Sub(p) Throw New InvalidOperationException("сбой"), False)
        Using f As New FormProgress("Расчёт", failing)
            AddHandler f.Shown, Sub() failing.Start()
            f.ShowDialog()
        End Using
        Assert.Equal(Sys.State.EXCEPTION, failing.ProcArgs.State)
        Assert.Equal("сбой", failing.ThreadException.Message)
    End Sub
End Class
