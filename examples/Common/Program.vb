Imports System.Diagnostics
Imports System.Drawing
Imports GALRIRIX.AMA.Domain.Declension

''' <summary>Goes once through each of the common library's jobs, as a host program would.</summary>
Module Program
    ''' <summary>Presses a button of the next dialog the library opens (Nothing: closes it), as the user would.</summary>
    Sub PressOnNextDialog(ByVal buttonName As String)
        Dim timer As New Timer() With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   Dim f As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault()
                                   If f Is Nothing Then Return
                                   timer.Dispose()
                                   If buttonName Is Nothing Then f.Close() Else CType(f.Controls.Find(buttonName, True)(0), Button).PerformClick()
                               End Sub
        timer.Start()
    End Sub

    Sub Main()
        Settings.InitAndSetDefaultCulture()

        ' Settings (registry, settings file, command line) and the database they name.
        Dim s As Settings = Settings.Instance
        If s.DBConnectionType <> "PG" Then
            s.SetDBType("PG")
            s.SetDBServer("127.0.0.1")
        End If
        s.Save()
        Console.WriteLine("C1  start mode {0}, settings file {1}", s.AStartUpMode, AMASettingsProvider.SettingsFileName)
        Console.WriteLine("C2  DB {0} at {1}:{2}/{3}; temp folder {4}", s.DBConnectionType, s.PGDBServer, s.PGDBPort, s.PGDBName, s.TempFolder)

        ' Names, declension, numbers and dates.
        Console.WriteLine("C3  {0}; {1}; {2}", StringUtils.ShortName("Иван", "Петрович", "Иванов"),
                          StringUtils.Address("123456", "Московская обл.", "г. Подольск", "ул. Ленина, д. 1"),
                          StringUtils.GetOrganizationShortName("Общество с ограниченной ответственностью «Ромашка»"))
        Console.WriteLine("C4  {0}", StringUtils.GetTextToPadezh("Арбитражный суд Московской области", Padezh.Genitive))
        Console.WriteLine("C5  {0}; {1}; {2}", StringUtils.FormatCurrencyRubKop(1234.5D), StringUtils.ToRomanNumber(14), StringUtils.GetDayOfWeekName(DayOfWeek.Friday))

        ' Field validation and free-text parsing.
        Using tip As New ToolTip(), inn As New TextBox() With {.Text = "7707083894"}
            Dim context As New Validation.ValidationContext(tip)
            context.ValidateINN(inn)
            Console.WriteLine("C6  INN {0}: {1} ({2})", inn.Text, If(context.Validated, "valid", "invalid"), tip.GetToolTip(inn))
        End Using
        Dim text As String = "123456, Московская обл., г. Подольск, ул. Ленина, д. 1"
        Console.WriteLine("C7  index {0}, city {1}", Parser.GetPostIndex(text), Parser.GetCity(text))

        ' A dialog answered by its button; a control on a form.
        Using dialog As New FormCustomDialog("Реестр", "Перенести требование?", "Перенести", "Оставить", SystemIcons.Question)
            PressOnNextDialog("btnText1")
            dialog.ShowDialog()
            Console.WriteLine("C8  dialog answered {0}", dialog.CustomDialogResult)
        End Using
        Using form As New Form(), money As New CurrencyTextBox()
            form.Controls.Add(money)
            form.Show()
            money.Text = "1234,5"
            money.Focus()
            form.SelectNextControl(money, True, True, True, True)
            Console.WriteLine("C9  currency box shows {0}", money.Text)
        End Using

        ' Logs and zipped data.
        OptimizationLog.Log.Info("example run")
        Dim log As New WriteLog()
        log.WriteLogText("C10 example")
        Console.WriteLine("C10 log file {0}", log.LogFileName)
        Dim data As Byte() = System.Text.Encoding.UTF8.GetBytes(String.Concat(Enumerable.Repeat("конкурсная масса ", 100)))
        Console.WriteLine("C11 {0} bytes zipped to {1}, back {2}", data.Length, ZippedData.Compress(data).Length, ZippedData.Extract(ZippedData.Compress(data)).Length)

        ' Windows helpers (native stand-ins) and the help system.
        Console.WriteLine("C12 temp folder has subfolders: {0}", WinAPIWrapper.HasSubfolders(Path.GetTempPath()))
        PressOnNextDialog(Nothing)
        HelpSystem.ShowDocBase(HelpNavigator.TableOfContents)
        Console.WriteLine("C13 help file {0} present: {1}", s.DocBaseFilePath, File.Exists(s.DocBaseFilePath))

        ' EGRUL extract from the analytics service stand-in named by the ProbiliUrl setting.
        Dim server As Process = Process.Start(New ProcessStartInfo("python3", "stubs/Analytics/analytics_server.py examples/Common/data/analytics.json 8766") With {.UseShellExecute = False})
        Threading.Thread.Sleep(1000)
        Dim folder As String = Path.Combine(Path.GetTempPath(), "common-example")
        Try
            ExtractFromEGRUL.GenerateExtract("7707083893", "", folder, "ООО Ромашка")
        Catch ex As Exception
            Console.WriteLine("C14 {0}", ex.Message)
        Finally
            server.Kill()
        End Try
        Console.WriteLine("C14 saved {0}", String.Join(", ", Directory.GetFiles(Path.Combine(folder, "Выписки из ЕГРЮЛ")).Select(AddressOf Path.GetFileName)))

        ' Images.
        Using circle As Image = ImageHelper.DrawCirle("#2E8B57"), photo As New Bitmap(800, 600), small As Image = New ImageResizer(200, 200).Resize(photo)
            Console.WriteLine("C15 circle {0}x{1}, 800x600 resized to {2}x{3}", circle.Width, circle.Height, small.Width, small.Height)
        End Using
    End Sub
End Module
