Imports System.Globalization
Imports System.Text.RegularExpressions

Imports GALRIRIX.GARTARO.Common

Namespace GARTARO.Common

    ''' <summary>
    ''' The module only hosts ValidationContext, so callers reach it as
    ''' Validation.ValidationContext.
    ''' </summary>
    Public Module Validation

        ''' <summary>
        ''' Use one instance per validation pass. Every MarkError is kept until the instance is
        ''' dropped, because nothing removes a control from the list, so starting over needs a fresh
        ''' context.
        ''' </summary>
        Public Class ValidationContext

            ''' <summary>
            ''' This holds the controls that failed a check, one entry per failure, so a field
            ''' failing two checks appears twice. Validated looks only at Count.
            ''' </summary>
            Protected m_Controls As ArrayList
            Protected m_ToolTip As System.Windows.Forms.ToolTip
            Protected m_ColorBad As Color
            ' Пустое поле с датой
            Public Const EMPTY_MASKED_DATE As String = "  .  ."
            ''' <summary>
            ''' Вычисляет цвет фона поля при ошибке ввода
            ''' </summary>
            Public Shared Function GetBadValueColor() As Color
                Dim ColorGood As Color = Color.FromKnownColor(KnownColor.Window)
                ' CInt makes the sum Integer. Byte + Byte stays Byte in VB and would overflow for
                ' light colours. 382.5 is half of the 765 maximum, so this branch is taken for
                ' light window backgrounds.
                If CInt(ColorGood.R) + ColorGood.G + ColorGood.B > 382.5 Then
                    ' For a light background, red is kept, green is scaled to 86.7% and blue to
                    ' 77%. A white window 255,255,255 gives 255,221,196. The Double products are
                    ' rounded to Integer on the way into FromArgb.
                    Return Color.FromArgb(ColorGood.R, ColorGood.G * 0.867, ColorGood.B * 0.77)
                Else
                    ' For a dark background, red is raised by 100 and capped at 255. For example,
                    ' 30,30,30 becomes 130,30,30.
                    Dim r As Integer = ColorGood.R + 100
                    If r > 255 Then r = 255
                    Return Color.FromArgb(r, ColorGood.G, ColorGood.B)
                End If
            End Function

            ''' <summary>
            ''' Создает контекст валидации
            ''' </summary>
            ''' <param name="tt">Экземпляр ToolTip</param>
            Public Sub New(ByVal tt As System.Windows.Forms.ToolTip)
                m_Controls = New ArrayList
                m_ToolTip = tt
                ' удаляем все подсказки
                m_ToolTip.RemoveAll()
                ' создаем цвет фона при ошибке ввода
                m_ColorBad = GetBadValueColor()
            End Sub

            ''' <summary>
            ''' Отмечает поле ввода как содержащее ошибку
            ''' </summary>
            ''' <param name="ctl">Контрол с ошибкой</param>
            ''' <param name="message">Сообщение, содержащее описание ошибки</param>
            Public Sub MarkError(ByVal ctl As Control, ByVal message As String)
                ' запоминаем контрол
                m_Controls.Add(ctl)
                ' красим его и сообщаем пользователю
                ChangeBackColor(ctl, False)
                ' SetToolTip replaces the text, so after several failures the field shows only the
                ' last message.
                m_ToolTip.SetToolTip(ctl, message)
            End Sub

            ''' <summary>
            ''' Отменяет сообщение об ошибке у контрола
            ''' </summary>
            ''' <param name="ctl"></param>
            Public Sub MarkValid(ByVal ctl As Control)
                ' Only controls not already marked in this context are repainted. A passing check
                ' therefore cannot undo an earlier failure on the same field within one pass. The
                ' tooltip is left untouched; only the constructor clears tooltips.
                If m_Controls.IndexOf(ctl) = -1 Then
                    ChangeBackColor(ctl)
                End If
            End Sub
            ''' <summary>
            ''' True, если нет полей с ошибками ввода
            ''' </summary>
            Public ReadOnly Property Validated() As Boolean
                Get
                    ' This is False after any MarkError, or any failed ValidateTreeViewSelections,
                    ' since construction.
                    Return m_Controls.Count = 0
                End Get
            End Property

            ''' <summary>
            ''' В зависимости от того, отнесено ли поле к ошибочно введённому, меняет фон его
            ''' </summary>
            ''' <param name="c">контрол</param>
            Private Sub ChangeBackColor(ByVal c As System.Windows.Forms.Control, Optional ByVal ok As Boolean = True)
                ' Если контрол выключен, то окрашиваем его в серый цвет, а если он помечен как ошибочный - в цвет ошибки
                If Not c.Enabled OrElse ((TypeOf c Is System.Windows.Forms.TextBox AndAlso DirectCast(c, System.Windows.Forms.TextBox).ReadOnly) OrElse (TypeOf c Is CurrencyTextBox AndAlso DirectCast(c, CurrencyTextBox).ReadOnly)) Then
                    ' This branch covers any disabled control, and any read-only TextBox or
                    ' CurrencyTextBox. A pass restores the grey Control colour; a failure still
                    ' shows the error colour.
                    If ok Then
                        c.BackColor = Color.FromKnownColor(KnownColor.Control)
                    Else
                        c.BackColor = m_ColorBad
                    End If
                Else
                    Dim ColorGood As Color = Color.FromKnownColor(KnownColor.Window)
                    ' Matching is by exact runtime type name, not by inheritance. An enabled
                    ' subclass with another name keeps its colour, although it is still counted as
                    ' an error.
                    Select Case c.GetType().Name

                        Case "TextBox", "CurrencyTextBox", "ComboBox", "LookupComboBox", "ListBox", "MaskedTextBox", "RichTextBox"
                            ' IIf evaluates both arguments and returns Object; the Color is
                            ' unboxed on assignment.
                            c.BackColor = IIf(ok, ColorGood, m_ColorBad)
                    End Select
                End If
            End Sub

            ' итоговая проверка

            ''' <summary>
            ''' Проверяет условие и отмечает поле ввода так, чтобы оно соответствовало выполнимости
            ''' условия.  
            ''' </summary>
            ''' <param name="ctl">Контрол</param>
            ''' <param name="isInvalid">Проверяемое условие</param>
            ''' <param name="message">Сообщение об ошибке</param>
            ''' <remarks>Если условие выполнено, то вызывается метод MarkError, иначе
            ''' вызывается MarkValid</remarks>
            Public Sub ValidateIf(ByVal ctl As Control, ByVal isInvalid As Boolean, ByVal message As String)
                ' isInvalid is the failure condition, so pass True when the value is wrong.
                If isInvalid Then
                    ' проверка не прошла, отмечаем как ошибочное
                    MarkError(ctl, message)
                Else
                    ' проверка прошла, отмечаем как правильно заполненное поле
                    MarkValid(ctl)
                End If
            End Sub


            '/////////////////////////////////////////////////////////////////////////////////////
            '/////////////////////////////////////////////////////////////////////////////////////
            ''' <summary>
            ''' Удостоверяется, что поле не пустое
            ''' </summary>
            ''' <param name="ctl">Контрол</param>
            ''' <param name="minWidth">Минимальная допустимая длина строки в поле ввода</param>
            ''' <param name="emptyIsValid">Состояние, при котором пустая строка считается корректной</param>
            ''' <returns>Поле не пустое и его длина больше или равна minWidth</returns>
            ''' <remarks></remarks>
            Public Function ValidateRequired(ByVal ctl As Control, Optional ByVal minWidth As Integer = -1, Optional ByVal emptyIsValid As Boolean = False) As Boolean
                ' Whitespace-only text counts as empty. The length check uses the untrimmed text,
                ' so surrounding spaces count towards minWidth. A minWidth of zero or less turns
                ' the check off.
                If Trim(ctl.Text) = String.Empty Then
                    If emptyIsValid Then
                        MarkValid(ctl)
                        Return True
                    Else
                        MarkError(ctl, "Поле не может быть пустым")
                        Return False
                    End If
                ElseIf minWidth > 0 AndAlso ctl.Text.Length < minWidth Then
                    MarkError(ctl, "Значение слишком мало — минимум " & minWidth & " символов")
                    Return False
                End If
                MarkValid(ctl)
                Return True
            End Function

            Public Function ValidateRequired(ByVal mtb As MaskedTextBox) As Boolean
                ' Text equal to EMPTY_MASKED_DATE is treated as empty; any other partly filled
                ' mask text passes here.
                If String.IsNullOrEmpty(mtb.Text) OrElse mtb.Text = EMPTY_MASKED_DATE Then
                    MarkError(mtb, "Поле не может быть пустым")
                    Return False
                End If
                MarkValid(mtb)
                Return True
            End Function

            Public Function ValidateRequiredSelected(ByVal comboBox As ComboBox) As Boolean
                ' Only SelectedIndex matters, so typed text that matches no item fails.
                If comboBox.SelectedIndex = -1 Then
                    MarkError(comboBox, "Необходимо выбрать значение из выпадающего списка")
                    Return False
                End If
                MarkValid(comboBox)
                Return True
            End Function

            '////////////////////////////////////////////////////////////////////////////////////////////////
            '///////////////////  Проверка для ФИО - только буквы пробелы и тире //////////////////////// ///
            '////////////////////////////////////////////////////////////////////////////////////////////////
            Public Function ValidateStringOnly(ByVal ctl As Control) As Boolean
                ' Проверяем только буквы, пробелы, тире. 
                If Not Regex.IsMatch(Trim(ctl.Text), "^[А-Яа-яёЁ\s\-]+$") Then
                    ' This is also reached for empty or whitespace-only text, since the pattern
                    ' needs at least one character. Only Cyrillic letters are allowed; Latin
                    ' letters and digits fail.
                    MarkError(ctl, "Допускаются только буквы, пробелы и тире")
                    Return False
                End If
                MarkValid(ctl)
                Return True
            End Function

            '//////////////////////////////////////////////////////////////////////////////////////////////////
            '//////////////// Проверка на значение в выпадающем списке КОГО Куда выбирать очередь //////////////
            '//////////////////////////////////////////////////////////////////////////////////////////////////

            Public Function ValidateRequiredCmbCurQueue(ByVal ctl As Control, Optional ByVal minWidth As Integer = -1, Optional ByVal emptyIsValid As Boolean = False) As Boolean
                ' This fails only on the exact placeholder text after trimming, compared
                ' case-sensitively. Empty text passes, and minWidth and emptyIsValid are not used.
                If Trim(ctl.Text) = "выбрать очередь" Then
                    MarkError(ctl, "Выберите очередь")
                    Return False
                End If
                MarkValid(ctl)
                Return True
            End Function

            '//////////////////////////////////////////////////////////////////////////////////////////////////
            '/////////////////////////////// проверка на необходимость ввести значение ////////////////////////
            '//////////////////////////////////////////////////////////////////////////////////////////////////

            Public Function ValidateRequired(ByVal ctl As Control, ByVal value As String) As Boolean
                ' The value tested need not be ctl.Text; ctl only receives the mark.
                If Trim(value) = String.Empty Then
                    MarkError(ctl, "Поле не может быть пустым")
                    Return False
                Else
                    MarkValid(ctl)
                    Return True
                End If
            End Function
            ''' <summary>
            ''' Проверяет, что введённая в поле строка ввода соответствует регулярному выражению
            ''' </summary>
            ''' <param name="ctl">Контрол</param>
            ''' <param name="pattern">Регулярное выражение</param>
            Public Sub ValidateRegEx(ByVal ctl As Control, ByVal pattern As String, ByVal message As String)
                ' Empty text is valid for every pattern check, so the wrappers below accept an
                ' empty field. Whitespace is not empty and is tested against the pattern.
                If ctl.Text = String.Empty Then
                    MarkValid(ctl)
                    Return
                End If
                ' The pattern is used as given, so without ^ and $ it matches anywhere in the
                ' text.
                Dim validator As New Regex(pattern)
                If validator.IsMatch(ctl.Text) Then MarkValid(ctl) Else MarkError(ctl, message)
            End Sub
            ''' <summary>
            ''' Проверяет, что введённая в поле строка ввода является целым числом
            ''' </summary>
            ''' <param name="ctl">Контрол</param>
            ''' <param name="minvalue">Минимальное значение для числа</param>
            ''' <param name="maxvalue">Максимальное значение для числа</param>
            Public Sub ValidateInteger(ByVal ctl As Control, Optional ByVal minvalue As Integer = Integer.MinValue, Optional ByVal maxvalue As Integer = Integer.MaxValue)
                ' пустая строка 
                If ctl.Text = String.Empty Then
                    ' Empty is valid here; pair this with ValidateRequired for mandatory fields.
                    MarkValid(ctl)
                    Return
                End If
                ' преобразуем
                Dim value As Integer
                Try
                    ' Parse follows the current culture and allows surrounding whitespace and a
                    ' sign. Values beyond the Int32 range throw OverflowException and are reported
                    ' as not a number.
                    value = Integer.Parse(ctl.Text)
                Catch ex As Exception
                    ' проверка с ошибкой
                    MarkError(ctl, "Введенное значение не является числом")
                    Return
                End Try
                ' проверяем границы
                If (minvalue <> Integer.MinValue AndAlso value < minvalue) _
                OrElse (maxvalue <> Integer.MaxValue AndAlso value > maxvalue) Then
                    ' проверка с ошибкой
                    Dim text As String = String.Empty
                    ' A bound equal to the type's extreme counts as unset, so it neither triggers
                    ' an error nor appears in the message.
                    If minvalue <> Integer.MinValue AndAlso maxvalue <> Integer.MaxValue Then
                        text = "Значение должно быть в диапазоне: " & minvalue & " .. " & maxvalue
                    ElseIf minvalue <> Integer.MinValue Then
                        text = "Неверное значение. Минимальное значение: " & minvalue
                    ElseIf maxvalue <> Integer.MaxValue Then
                        text = "Неверное значение. Максимальное значение: " & maxvalue
                    End If
                    MarkError(ctl, text)
                    Return
                End If
                MarkValid(ctl)
            End Sub
            ''' <summary>
            ''' Проверяет, что введённая в поле строка ввода является десятичным числом
            ''' </summary>
            ''' <param name="ctl">Контрол</param>
            ''' <param name="minvalue">Минимальное значение для числа</param>
            ''' <param name="maxvalue">Максимальное значение для числа</param>
            Public Sub ValidateDecimal(ByVal ctl As Control, Optional ByVal minvalue As Decimal = Decimal.MinValue, Optional ByVal maxvalue As Decimal = Decimal.MaxValue)
                ' пустая строка 
                If ctl.Text = String.Empty Then
                    MarkValid(ctl)
                    Return
                End If
                ' проверим число
                If Not IsNumeric(ctl.Text) Then
                    ' IsNumeric follows the current culture and accepts some forms that Parse does
                    ' not; those still land in the Catch below.
                    MarkError(ctl, "Введенное значение не является числом")
                    Return

                End If
                ' преобразуем
                Dim value As Decimal
                Try
                    ' The default number style takes the current culture's group and decimal
                    ' separators and a sign, but no currency symbol and no exponent.
                    value = Decimal.Parse(ctl.Text)
                Catch ex As Exception
                    ' проверка с ошибкой
                    MarkError(ctl, "Введенное значение не является числом")
                    Return
                End Try
                ' проверяем границы
                If (minvalue <> Decimal.MinValue AndAlso value < minvalue) _
                OrElse (maxvalue <> Decimal.MaxValue AndAlso value > maxvalue) Then
                    ' проверка с ошибкой
                    Dim text As String = String.Empty
                    If minvalue <> Decimal.MinValue AndAlso maxvalue <> Decimal.MaxValue Then
                        text = "Значение поля должно быть между " & minvalue & " .. " & maxvalue
                    ElseIf minvalue <> Decimal.MinValue Then
                        text = "Слишком маленькое значение. Значение должно быть больше или равно " & minvalue
                    ElseIf maxvalue <> Decimal.MaxValue Then
                        text = "Слишком большое значение. Значение должно быть меньше или равно " & maxvalue
                    End If
                    MarkError(ctl, text)
                    Return
                End If
                MarkValid(ctl)
            End Sub
            ''' <summary>
            ''' Проверяет, что введённая в поле строка является числом с плавающей запятой
            ''' </summary>
            ''' <param name="ctl">Контрол</param>
            ''' <param name="minvalue">Минимальное значение</param>
            ''' <param name="maxvalue">Максимальное значение</param>
            ''' <remarks></remarks>
            Public Sub ValidateDouble(ByVal ctl As Control, Optional ByVal minvalue As Double = Double.MinValue, Optional ByVal maxvalue As Double = Double.MaxValue)
                ' пустая строка 
                If ctl.Text = String.Empty Then
                    MarkValid(ctl)
                    Return
                End If
                ' проверим число
                If Not IsNumeric(ctl.Text) Then
                    MarkError(ctl, "Введенное значение не является числом")
                    Return

                End If
                ' преобразуем
                Dim value As Double
                Try
                    ' Double.Parse also accepts an exponent, such as 1E3.
                    value = Double.Parse(ctl.Text)
                Catch ex As Exception
                    ' проверка с ошибкой
                    MarkError(ctl, "Введенное значение не является числом")
                    Return
                End Try
                ' проверяем границы
                If (minvalue <> Double.MinValue AndAlso value < minvalue) _
                OrElse (maxvalue <> Double.MaxValue AndAlso value > maxvalue) Then
                    ' проверка с ошибкой
                    Dim text As String = String.Empty
                    If minvalue <> Double.MinValue AndAlso maxvalue <> Double.MaxValue Then
                        text = "Значение поля должно быть между " & minvalue & " .. " & maxvalue
                    ElseIf minvalue <> Double.MinValue Then
                        text = "Слишком маленькое значение. Значение должно быть больше или равно " & minvalue
                    ElseIf maxvalue <> Double.MaxValue Then
                        text = "Слишком большое значение. Значение должно быть меньше или равно " & maxvalue
                    End If
                    MarkError(ctl, text)
                    Return
                End If
                MarkValid(ctl)
            End Sub
            ''' <summary>
            ''' Проверяет, что введённая в поле строка является процентом
            ''' </summary>
            ''' <param name="ctl">Контрол</param>
            ''' <remarks>Однозначно выполняется проверка на соответствие регулярному выражению ^\d{1,4}(\,\d{1,2})?\%?$
            ''' Это значит, что в процентах можно (и нужно) убрать % в конце
            ''' </remarks>
            Public Sub ValidatePercent(ByVal ctl As Control)
                ' This allows up to four integer digits, an optional comma with one or two
                ' decimals, and an optional trailing %. "12,5%" passes and "12.5" fails, and there
                ' is no 0..100 limit. Empty text is valid.
                ValidateRegEx(ctl, "^\d{1,4}(\,\d{1,2})?\%?$", "Введенное число не является процентом")
            End Sub
            ''' <summary>
            ''' Проверяет, что введённая в поле строка является суммой
            ''' </summary>
            ''' <param name="ctl">Контрол</param>
            ''' <param name="minvalue">Минимальное значение</param>
            ''' <param name="maxvalue">Максимальное значение</param>
            ''' <remarks>Деление по разрядам больше проверять не надо</remarks>
            Public Sub ValidateCurrency(ByVal ctl As Control, Optional ByVal minvalue As Double = Double.MinValue, Optional ByVal maxvalue As Double = Double.MaxValue)
                ' пустая строка 
                If ctl.Text = String.Empty Then
                    MarkValid(ctl)
                    Return
                End If
                ' проверим число
                If Not IsNumeric(ctl.Text) Then
                    MarkError(ctl, "Введенное значение не является числом")
                    Return
                End If
                ' преобразуем
                Dim value As Double
                Try
                    ' The Currency style accepts the current culture's currency symbol, group
                    ' separators, and parentheses for negatives.
                    value = Double.Parse(ctl.Text, NumberStyles.Currency)
                Catch ex As Exception
                    ' проверка с ошибкой
                    MarkError(ctl, "Введенное значение не является числом")
                    Return
                End Try
                ' The magnitude is capped at 999 999 999 999.99, i.e. twelve integer digits and
                ' two decimals, for either sign.
                If Math.Abs(value) > 999999999999.99 Then
                    MarkError(ctl, "Введенное значение слишком мало или слишком велико")
                    Return
                End If
                ' Converting Double to Decimal keeps about 15 significant digits, which removes
                ' binary noise. 12.34 becomes exactly 12.34 rather than 12.339999….
                Dim val As Decimal = value
                ' The fraction is taken from the absolute value, so negative amounts are checked
                ' the same way. For 12.34 it is 0.34.
                Dim fract As Decimal = Math.Abs(val) - CDec(Math.Floor(CDbl(Math.Abs(val))))


                ' More than two decimals is rejected. 0.34 * 100 = 34 passes, while 12.345 gives
                ' 34.5 and fails.
                If (fract * 100 - Math.Floor(fract * 100)) > 0 Then
                    MarkError(ctl, "Введенное значение не является суммой")
                    Return
                End If
                ' проверяем границы
                If (minvalue <> Double.MinValue AndAlso value < minvalue) OrElse (maxvalue <> Double.MaxValue AndAlso value > maxvalue) Then
                    ' проверка с ошибкой
                    Dim text As String = String.Empty
                    ' This is reached only when the value is out of range. Reversed bounds get a
                    ' generic message.
                    If maxvalue < minvalue Then
                        text = "Неверное значение"
                    ElseIf minvalue <> Double.MinValue AndAlso maxvalue <> Double.MaxValue Then
                        text = "Значение поля должно быть между " & Util.FormatCurrency(minvalue) & " .. " & Util.FormatCurrency(maxvalue)
                    ElseIf minvalue <> Double.MinValue Then
                        text = "Слишком маленькое значение. Значение должно быть больше или равно " & Util.FormatCurrency(minvalue)
                    ElseIf maxvalue <> Double.MaxValue Then
                        text = "Слишком большое значение. Значение должно быть меньше или равно " & Util.FormatCurrency(maxvalue)
                    End If
                    MarkError(ctl, text)
                    Return
                End If
                MarkValid(ctl)
            End Sub
            ''' <summary>
            ''' Проверяет, что введённая в поле строка является суммой
            ''' </summary>
            ''' <param name="ctl">Котрол</param>
            ''' <returns>true - тип Currency, false - не Currency</returns>
            ''' <remarks>Ф-ция создана для того, чтобы при переходе фокуса не вылетало сообщение об ошибке.
            ''' При переходе фокуса на кнопки Cancel, Close возникает проблема, что сообщение об ошибке не дает 
            ''' выйти из формы. Поэтому необходимо вызывать проверку без показа сообщения.</remarks>
            Public Shared Function CurrencyIsValid(ByVal ctl As Control) As Boolean
                Try
                    ' Empty text returns False here, unlike ValidateCurrency, which accepts it.
                    ' Only parsing is checked: there is no magnitude cap or two-decimal rule, and
                    ' nothing is marked.
                    If String.IsNullOrEmpty(ctl.Text) Then
                        Return False
                    Else
                        Double.Parse(ctl.Text, NumberStyles.Currency)
                    End If
                Catch ex As Exception
                    ' проверка с ошибкой
                    Return False
                End Try
                Return True
            End Function
            ''' <summary>
            ''' Проверяет наличие даты дня в строки полей ctl
            ''' </summary>
            ''' <param name="ctl">контрол с полем для ввода даты</param>
            ''' <param name="notShort">если выставлен в true, то не проверяет ввод для даты в коротком формате</param>
            ''' <returns>true - тип дата, false - нет </returns>
            ''' <remarks>Ф-ция создана для того, чтобы при переходе фокуса не вылетало сообщение об ошибке.
            ''' При переходе фокуса на кнопки Cancel, Close возникает проблема, что сообщение об ошибке не дает 
            ''' выйти из формы. Поэтому необходимо вызывать проверку без показа сообщения.
            ''' Для тестирования могут пригодится 
            ''' 1. форма НаличиеДатыВСтрокеПоля.vb где реализован вид проверочного кода
            ''' 2. Файл "Тест.test" 
            ''' </remarks>
            Public Shared Function DateIsValid(ByVal ctl As Control, Optional ByVal notShort As Boolean = False) As Boolean
                Try
                    If String.IsNullOrEmpty(ctl.Text) Then
                        Return False
                    ElseIf notShort Then
                        ' Parsing uses the current culture, but the dots in the formats are
                        ' literal, so the separator must be a dot. The input must match a format
                        ' exactly, with no time part and no surrounding spaces. Only
                        ' FormatException is caught.
                        DateTime.ParseExact(ctl.Text, New String() {"d.M.yyyy"}, System.Threading.Thread.CurrentThread.CurrentCulture, Globalization.DateTimeStyles.None)
                    Else
                        ' Two-digit years are expanded by the current culture calendar's
                        ' two-digit-year rule.
                        DateTime.ParseExact(ctl.Text, New String() {"d.M.yyyy", "d.M.yy"}, System.Threading.Thread.CurrentThread.CurrentCulture, Globalization.DateTimeStyles.None)
                    End If
                Catch ex As FormatException
                    ' проверка с ошибкой
                    Return False
                End Try
                Return True
            End Function
            ''' <summary>
            ''' Проверяет наличие даты дня в строки полей mtb
            ''' </summary>
            ''' <param name="mtb">MaskedTextBox</param>
            ''' <param name="notShort">если выставлен в true, то не проверяет ввод для даты в коротком формате</param>
            ''' <returns>True: Корректная дата/ False: нет, или пустая строка</returns>
            ''' <remarks></remarks>
            Public Shared Function DateIsValid(ByVal mtb As MaskedTextBox, Optional ByVal notShort As Boolean = False) As Boolean
                ' Unlike ValidateDate, an empty mask returns False here.
                If String.IsNullOrEmpty(mtb.Text) OrElse mtb.Text = EMPTY_MASKED_DATE Then
                    Return False
                End If
                ' mtb.Text is a String, so this calls the invariant-culture overload rather than
                ' the Control one.
                Return DateIsValid(mtb.Text, notShort)
            End Function
            ''' <summary>
            ''' Проверяет наличие даты дня в строки поля ввода
            ''' </summary>
            ''' <param name="dateStr"></param>
            ''' <param name="notShort">если выставлен в true, то не проверяет ввод для даты в коротком формате</param>
            ''' <returns>true - тип дата, false - нет </returns>
            ''' <remarks>Ф-ция создана для того, чтобы независимо от того, какие выставленны настройки "региональных свойств" не 
            ''' проскакивал не подходящий нам формат ввода.</remarks>
            Public Shared Function DateIsValid(ByVal dateStr As String, Optional ByVal notShort As Boolean = False) As Boolean
                Dim arr As String()
                If notShort Then
                    arr = {"d.M.yyyy"}
                Else
                    arr = {"d.M.yyyy", "d.M.yy"}
                End If
                ' TryParseExact never throws. The parsed value is discarded and only success is
                ' returned. Invariant culture keeps the result independent of regional settings,
                ' and Nothing input gives False.
                Return DateTime.TryParseExact( _
                                                     dateStr, arr, _
                                                     System.Globalization.CultureInfo.InvariantCulture, _
                                                     Globalization.DateTimeStyles.None, _
                                                     Nothing)
            End Function
            ''' <summary>
            ''' Проверяет, что введённая в поле строка является датой
            ''' </summary>
            ''' <param name="ctl">контрол</param>
            ''' <remarks>Только даты в текущем формате кожентрола</remarks>
            Public Sub ValidateDate(ByVal ctl As Control, Optional ByVal notShort As Boolean = False)
                ' пустая строка 
                If ctl.Text = String.Empty Then
                    MarkValid(ctl)
                    Return
                End If
                ' ctl is typed Control, so the current-culture overload is used even when a
                ' MaskedTextBox is passed in as a Control.
                If DateIsValid(ctl, notShort) Then
                    MarkValid(ctl)
                Else
                    MarkError(ctl, "Неправильный формат даты — используйте формат ДД.ММ.ГГГГ или ДД.ММ.ГГ или ДД.ММ")
                End If
            End Sub

            ''' <summary>
            ''' Проверяет, что введённая в поле строка является датой
            ''' </summary>
            ''' <param name="mtb">MaskedTextBox</param>
            ''' <remarks>Только даты в текущем формате контрола</remarks>
            Public Sub ValidateDate(ByVal mtb As MaskedTextBox, Optional ByVal notShort As Boolean = False)
                If String.IsNullOrEmpty(mtb.Text) OrElse mtb.Text = EMPTY_MASKED_DATE Then
                    ' An empty mask counts as valid here.
                    MarkValid(mtb)
                    Return
                End If
                If (DateIsValid(mtb, notShort)) Then
                    MarkValid(mtb)
                Else
                    MarkError(mtb, "Неправильный формат даты — используйте формат ДД.ММ.ГГГГ или ДД.ММ.ГГ или ДД.ММ")
                End If
            End Sub

            ''' <summary>
            ''' Проверяет, что введённая в поле строка является датой и не менее чем minDateValue
            ''' </summary>
            ''' <param name="mtb">MaskedTextBox</param>
            ''' <param name="minDateValue">Минимальная дата</param>
            ''' <param name="msg">Собственное сообщение об ошибке</param>
            Public Sub ValidateDateMin(ByVal mtb As MaskedTextBox, ByVal minDateValue As DateTime, Optional ByVal msg As String = Nothing)
                ' Empty or mask-empty text fails here, so the field is mandatory, unlike in
                ' ValidateDate.
                If Not DateIsValid(mtb) Then
                    MarkError(mtb, "Неправильный формат даты — используйте формат ДД.ММ.ГГГГ или ДД.ММ.ГГ или ДД.ММ")
                    Return
                End If

                ' This uses the same formats and culture as the DateIsValid call that just
                ' succeeded, so the parse cannot throw. The parsed value is at midnight, so the
                ' same day fails when minDateValue carries a time; an equal value passes.
                If Date.ParseExact(mtb.Text, New String() {"d.M.yyyy", "d.M.yy"}, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None) < minDateValue Then
                    If msg Is Nothing Then
                        ' ToShortDateString follows the current culture.
                        msg = String.Format("Дата должна быть позже, чем {0}", minDateValue.ToShortDateString)
                    End If
                    MarkError(mtb, msg)
                    Return
                End If

                MarkValid(mtb)
            End Sub


            ''' <summary>
            ''' Проверяет, что введённая в поле строка является датой и не позже чем maxDateValue
            ''' </summary>
            ''' <param name="mtb">MaskedTextBox</param>
            ''' <param name="maxDateValue">Максимальная дата</param>
            ''' <param name="msg">Собственное сообщение об ошибке</param>
            Public Sub ValidateDateMax(ByVal mtb As MaskedTextBox, ByVal maxDateValue As DateTime, Optional ByVal msg As String = Nothing)
                If Not DateIsValid(mtb) Then
                    MarkError(mtb, "Неправильный формат даты — используйте формат ДД.ММ.ГГГГ или ДД.ММ.ГГ или ДД.ММ")
                    Return
                End If
                Dim userDate As DateTime
                If Date.TryParseExact(mtb.Text, New String() {"d.M.yyyy", "d.M.yy"}, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, userDate) Then
                    ' A value equal to maxDateValue passes.
                    If userDate > maxDateValue Then
                        If msg Is Nothing Then
                            msg = String.Format("Дата должна быть раньше, чем {0}", maxDateValue.ToShortDateString)
                        End If
                        MarkError(mtb, msg)
                        Return
                    End If
                End If

                MarkValid(mtb)
            End Sub

            ''' <summary>
            ''' Проверяет то, что даты корректны, и ctlBeginDt &lt; ctlEndDt
            ''' </summary>
            ''' <param name="ctlBeginDt">Начальная дата</param>
            ''' <param name="ctlEndDt">Конечная дата</param>
            ''' <param name="msgBeginDt">Сообщение об ошибке, если не выполняется ctlBeginDt &lt; ctlEndDt. Начальная дата</param>
            ''' <param name="msgEndDt">Сообщение об ошибке, если не выполняется ctlBeginDt &lt; ctlEndDt. Конечная дата</param>
            ''' <remarks>Только даты в текущем формате кожентрола</remarks>
            Public Sub ValidateDateRange(ByVal ctlBeginDt As Control, ByVal ctlEndDt As Control, _
                Optional ByVal msgBeginDt As String = "Начальная дата должна быть меньше чем Конечная.", _
                Optional ByVal msgEndDt As String = "Конечная дата должна быть больше чем Начальная.")
                ' если даты корректны, то проверяем ctlBeginDt < ctlEndDt
                If DateAndTimeIsValid(ctlBeginDt, ctlEndDt) AndAlso DateTime.Parse(ctlBeginDt.Text) >= DateTime.Parse(ctlEndDt.Text) Then
                    ' мы попадаем сюда если ctlBeginDt >= ctlEndDt
                    ValidateDateAndTime(ctlBeginDt, ctlEndDt, msgBeginDt, msgEndDt)
                End If
            End Sub
            ''' <summary>
            ''' Проверяет, что введённая в поле строка является датой и не позже чем dt
            ''' </summary>
            ''' <param name="ctl">контрол</param>
            ''' <param name="dt">ДатаВремя</param>
            ''' <remarks>Только даты в текущем формате кожентрола</remarks>
            Public Sub ValidateDateMax(ByVal ctl As Control, ByVal Dt As DateTime, Optional ByVal msg As String = "")
                ' пустая строка 
                If ctl.Text = String.Empty Then
                    MarkValid(ctl)
                    Return
                End If
                ' Dt = Nothing compares against DateTime.MinValue, the default, and means there is
                ' no upper limit.
                If Dt = Nothing Then
                    MarkValid(ctl)
                    Return
                End If
                If DateIsValid(ctl) Then
                    ' This uses the same formats and culture as DateIsValid(ctl), so it cannot
                    ' throw.
                    Dim value As Date = DateTime.ParseExact(ctl.Text, New String() {"d.M.yyyy", "d.M.yy"}, System.Threading.Thread.CurrentThread.CurrentCulture, Globalization.DateTimeStyles.None)
                    ' An equal value passes.
                    If value > Dt Then
                        If msg.Length = 0 Then
                            ' Dt.ToString() puts the time part into the message as well.
                            msg = String.Format("Дата должна быть меньше чем {0}", Dt.ToString())
                        End If
                        MarkError(ctl, msg)
                        Return
                    Else
                        MarkValid(ctl)
                        Return
                    End If
                Else
                    MarkError(ctl, "Неправильный формат даты — используйте формат ДД.ММ.ГГГГ или ДД.ММ.ГГ или ДД.ММ")
                    Return
                End If
            End Sub
            ''' <summary>
            ''' Проверяет то, что даты корректны, и ctlBeginDt ! > ctlEndDt
            ''' </summary>
            ''' <param name="ctlBeginDt">Начальная дата</param>
            ''' <param name="ctlEndDt">Конечная дата</param>
            ''' <param name="msgBeginDt">Сообщение об ошибке, если не выполняется ctlBeginDt ! > ctlEndDt. Начальная дата</param>
            ''' <param name="msgEndDt">Сообщение об ошибке, если не выполняется ctlBeginDt ! > ctlEndDt. Конечная дата</param>
            ''' <remarks>Только даты в текущем формате кожентрола</remarks>
            Public Sub ValidateDateRangeGT(ByVal ctlBeginDt As Control, ByVal ctlEndDt As Control, _
                Optional ByVal msgBeginDt As String = "Начальная дата должна быть не больше чем Конечная.", _
                Optional ByVal msgEndDt As String = "Конечная дата должна быть не меньше чем Начальная.")
                ' если даты корректны, то проверяем ctlBeginDt > ctlEndDt
                If DateAndTimeIsValid(ctlBeginDt, ctlEndDt) AndAlso DateTime.Parse(ctlBeginDt.Text) > DateTime.Parse(ctlEndDt.Text) Then
                    ' мы попадаем сюда если ctlBeginDt > ctlEndDt
                    ValidateDateAndTime(ctlBeginDt, ctlEndDt, msgBeginDt, msgEndDt)
                End If
            End Sub

            ''' <summary>
            ''' Проверяет то, что даты корректны, и ctlBeginDt ! > ctlEndDt
            ''' </summary>
            ''' <param name="mtbBeginDate">Начальная дата</param>
            ''' <param name="mtbEndDate">Конечная дата</param>
            ''' <param name="msgForBeginDate">Сообщение об ошибке, если не выполняется ctlBeginDt ! > ctlEndDt. Начальная дата</param>
            ''' <param name="msgForEndDate">Сообщение об ошибке, если не выполняется ctlBeginDt ! > ctlEndDt. Конечная дата</param>
            ''' <remarks>Только даты в текущем формате кожентрола</remarks>
            Public Sub ValidateDateRangeGT(ByVal mtbBeginDate As MaskedTextBox, ByVal mtbEndDate As MaskedTextBox, _
                Optional ByVal msgForBeginDate As String = "Начальная дата должна быть не больше чем Конечная.", _
                Optional ByVal msgForEndDate As String = "Конечная дата должна быть не меньше чем Начальная.")

                ' если даты корректны, то проверяем ctlBeginDt > ctlEndDt
                If DateIsValid(mtbBeginDate) AndAlso DateIsValid(mtbEndDate) AndAlso DateTime.Parse(mtbBeginDate.Text) > DateTime.Parse(mtbEndDate.Text) Then
                    ' мы попадаем сюда если ctlBeginDt > ctlEndDt
                    ValidateDateAndTime(mtbBeginDate, mtbEndDate, msgForBeginDate, msgForEndDate)
                End If
            End Sub


            ''' <summary>
            ''' Проверяет то, что даты c и d корректны
            ''' </summary>
            ''' <param name="c">Начальная дата</param>
            ''' <param name="d">Конечная дата</param>
            ''' <remarks>Только даты в текущем формате кожентрола</remarks>
            Private Function DateAndTimeIsValid(ByVal c As Control, ByVal d As Control) As Boolean
                ' IsDate follows the current culture and accepts many forms, including times, so
                ' this test is looser than DateIsValid. If either field is empty it returns False,
                ' and the range callers then mark nothing.
                If c.Text <> String.Empty AndAlso d.Text <> String.Empty AndAlso Information.IsDate(c.Text) AndAlso Information.IsDate(d.Text) Then
                    Return True
                Else
                    Return False
                End If
            End Function

            ''' <summary>
            ''' Отмечает дату/время начала/окончания как имеющую ошибку
            ''' </summary>
            ''' <param name="c">Контрол 1</param>
            ''' <param name="d">Контрол 2</param>
            ''' <param name="msg1">Ошибка 1</param>
            ''' <param name="msg2">Ошибка 2</param>
            ''' <remarks></remarks>
            Private Sub ValidateDateAndTime(ByVal c As Control, ByVal d As Control, ByVal msg1 As String, ByVal msg2 As String)
                ' Both fields are marked, adding two entries. The date range callers only add
                ' errors and never call MarkValid on success.
                MarkError(c, msg1)
                MarkError(d, msg2)
            End Sub

            ''' <summary>
            ''' Проверяет, что введённая в поле строка является временем
            ''' </summary>
            ''' <param name="ctl">Контрол</param>
            Public Sub ValidateTime(ByVal ctl As Control)
                ' пустая строка 
                If ctl.Text = String.Empty Then
                    MarkValid(ctl)
                    Return
                End If
                ' IsDate also accepts full dates, so a date-only entry passes as a time.
                If Information.IsDate(ctl.Text) Then
                    MarkValid(ctl)
                Else
                    ' The example shows the current time in the culture's short time format.
                    MarkError(ctl, "Неправильный формат времени — используйте формат " & DateAndTime.Now.ToShortTimeString & " (" & System.Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortTimePattern & ")")
                End If
            End Sub
            ''' <summary>
            ''' Проверяет то, что времена корректны в ctlBeginTime и ctlEndTime
            ''' </summary>
            ''' <param name="ctlBeginTime">Начальное время</param>
            ''' <param name="ctlEndTime">Конечное время</param>
            ''' <param name="msgBeginTime">Сообщение об ошибке, если ctlBeginTime > ctlEndTime. Начальное время</param>
            ''' <param name="msgEndTime">Сообщение об ошибке, если ctlBeginTime > ctlEndTime. Конечное время</param>
            Public Sub ValidateTimeRange(ByVal ctlBeginTime As Control, ByVal ctlEndTime As Control, _
                Optional ByVal msgBeginTime As String = "Начальное время должно быть не больше чем конечное.", _
                Optional ByVal msgEndTime As String = "Конечное время должно быть не меньше чем начальное.")
                ' If either field is empty or cannot be parsed, neither field is marked.
                If IsValidTime(ctlBeginTime, ctlEndTime) Then
                    ' если даты корректны, то проверяем ctlBeginTime > ctlEndTime
                    If DateTime.Parse(ctlBeginTime.Text) > DateTime.Parse(ctlEndTime.Text) Then
                        ' мы попадаем сюда если ctlBeginTime > ctlEndTime
                        ValidateDateAndTime(ctlBeginTime, ctlEndTime, msgBeginTime, msgEndTime)
                    Else
                        ' если все корректно, то сбрасываем ошибки
                        MarkValid(ctlBeginTime)
                        ' MarkValid skips fields already marked in this context, so an earlier
                        ' failure on either field stays.
                        MarkValid(ctlEndTime)
                    End If
                End If
            End Sub
            ''' <summary>
            ''' Проверяет, что времена корректные в c и d
            ''' </summary>
            ''' <param name="c">Начальное время</param>
            ''' <param name="d">Конечное время</param>
            Private Function IsValidTime(ByVal c As Control, ByVal d As Control) As Boolean
                ' This is the same test as DateAndTimeIsValid.
                If c.Text <> String.Empty AndAlso d.Text <> String.Empty AndAlso Information.IsDate(c.Text) AndAlso Information.IsDate(d.Text) Then
                    Return True
                Else
                    Return False
                End If
            End Function
            ''' <summary>
            ''' Проверяет, что введённая в поле строка является телефонным номером
            ''' </summary>
            ''' <param name="ctl">Контрол</param>
            Public Sub ValidatePhone(ByVal ctl As Control)
                ' пустая строка 
                If ctl.Text = String.Empty Then
                    MarkValid(ctl)
                    Return
                End If
                ' The pattern has no anchors, so it passes when any part of the text has the form
                ' 123-4567, optionally preceded by "(123) " or "123-".
                Dim validator As New Regex("((\(\d{3}\) ?)|(\d{3}-))?\d{3}-\d{4}")
                If validator.IsMatch(ctl.Text) Then
                    MarkValid(ctl)
                Else
                    MarkError(ctl, "Неправильный формат телефонного номера")
                End If
            End Sub
            ''' <summary>
            ''' Проверяет, что введённая в поле строка является телефонным номером сотового
            ''' </summary>
            ''' <param name="ctl">Контрол</param>
            Public Sub ValidateCellPhone(ByVal ctl As Control)
                ' пустая строка 
                If ctl.Text = String.Empty Then
                    MarkValid(ctl)
                    Return
                End If
                ' This expects +7(123) 456-78-90 with one whitespace after the bracket. Without
                ' anchors, surrounding text is allowed.
                Dim validator As New Regex("\+7\(\d{3}\)\s\d{3}-\d{2}-\d{2}")
                If validator.IsMatch(ctl.Text) Then
                    MarkValid(ctl)
                Else
                    MarkError(ctl, "Неправильный формат телефонного номера")
                End If
            End Sub

            ''' <summary>
            ''' Проверяет выделенность элемента(-ов) в списке
            ''' </summary>
            ''' <param name="ctrl">список</param>
            Public Function ValidateListControlSelection(ByVal ctrl As ListControl) As Boolean
                ' This fails fast on Nothing rather than inside SelectedIndex.
                If Information.IsNothing(ctrl) Then Throw New NullReferenceException("ctrl is Nothing")
                ' A disabled list always passes, whatever its selection. ListControl covers both
                ' ComboBox and ListBox.
                If ctrl.Enabled AndAlso ctrl.SelectedIndex = -1 Then
                    MarkError(ctrl, "Нужно выбрать хотя бы один элемент списка")
                    Return False
                Else
                    MarkValid(ctrl)
                    Return True
                End If
            End Function

            ''' <summary>
            ''' Проверяет выбранность элемента в TreeView, а также его наличие
            ''' </summary>
            ''' <param name="ctl">TreeView</param>
            Public Sub ValidateTreeViewSelections(ByVal ctl As TreeView)
                ' A missing selection, or a node without a Tag, adds the TreeView to the error
                ' list without colour or tooltip. Success marks nothing.
                Dim node As TreeNode = ctl.SelectedNode
                If Information.IsNothing(node) Then
                    m_Controls.Add(ctl)
                    Return
                End If
                If Information.IsNothing((node.Tag)) Then
                    m_Controls.Add(ctl)
                    Return
                End If
            End Sub

            ''' <summary>
            ''' Проверяет, что введённая в поле строка является ИНН
            ''' </summary>
            ''' <param name="ctl">Контрол</param>
            Public Sub ValidateINN(ByVal ctl As Control)
                ' пустая строка 
                If ctl.Text = String.Empty Then
                    MarkValid(ctl)
                    Return
                End If
                ' This accepts 10 digits, an uppercase F plus 10 digits, or 12 digits.
                Dim InNum As New Regex("(^\d{10}$)|(^F\d{10}$)|(^\d{12}$)")
                ' проверяем - 10 или 12 цифр
                If Not InNum.IsMatch(ctl.Text) Then
                    ' проверка не прошла
                    MarkError(ctl, "Неправильный формат ИНН - введите 10 или 12 цифр")
                    Return
                End If
                ' это правильный ИНН - проверяем контрольное число
                Dim inn As String = ctl.Text
                Dim checkSum As Integer
                ' если начинается на F - убираем букву, ИНН по-иностранному
                If inn.StartsWith("F") Then inn = Microsoft.VisualBasic.Mid(inn, 2)
                If Len(inn) = 10 Then
                    ' целое (может быть у юр. лиц)
                    Dim q() As Integer = {2, 4, 10, 3, 5, 9, 4, 6, 8}
                    Dim i As Integer
                    checkSum = 0
                    ' умножения и сложения
                    For i = 1 To 9
                        checkSum = checkSum + CInt(Microsoft.VisualBasic.Mid(inn, i, 1)) * q(i - 1)
                    Next i
                    checkSum = (checkSum Mod 11) Mod 10
                    ' сравнение контрольных чисел
                    If checkSum.ToString <> Microsoft.VisualBasic.Right(inn, 1) Then
                        MarkError(ctl, "Неправильный формат ИНН - контрольное число неверно")
                        Return
                    End If
                ElseIf Len(inn) = 12 Then
                    ' физ лицо
                    Dim q As Integer() = {7, 2, 4, 10, 3, 5, 9, 4, 6, 8}
                    Dim i As Integer
                    checkSum = 0
                    ' умножения и сложения
                    For i = 1 To 10
                        checkSum = checkSum + CInt(Microsoft.VisualBasic.Mid(inn, i, 1)) * q(i - 1)
                    Next i
                    checkSum = (checkSum Mod 11) Mod 10
                    ' сравнение первого контрольного числа
                    If checkSum.ToString <> Microsoft.VisualBasic.Mid$(inn, 11, 1) Then
                        MarkError(ctl, "Неправильный формат ИНН - контрольное число неверно")
                        Return
                    End If
                    ' сравнение второго контрольного числа
                    q = {3, 7, 2, 4, 10, 3, 5, 9, 4, 6, 8}
                    checkSum = 0
                    For i = 1 To 11
                        checkSum = checkSum + CInt(Microsoft.VisualBasic.Mid(inn, i, 1)) * q(i - 1)
                    Next i
                    checkSum = (checkSum Mod 11) Mod 10
                    If checkSum.ToString <> Microsoft.VisualBasic.Right(inn, 1) Then
                        MarkError(ctl, "Неправильный формат ИНН - контрольное число неверно")
                        Return
                    End If
                End If
                ' все ОК
                MarkValid(ctl)
            End Sub

            ''' <summary>
            ''' Проверяет, что строка ИНН корректна
            ''' </summary>
            ''' <param name="text">ИНН</param>
            ''' <returns>true - ИНН корректен, false - нет</returns>
            ''' <remarks>Ф-ция создана для того, чтобы при переходе фокуса не вылетало сообщение об ошибке.
            ''' При переходе фокуса на кнопки Cancel, Close возникает проблема, что сообщение об ошибке не дает 
            ''' выйти из форм. Поэтому необходимо вызывать проверку без показа сообщения.</remarks>
            Public Shared Function ValidateINN(ByVal text As String) As Boolean
                ' пустая строка 
                If text = String.Empty Then Return False
                ' This is the same algorithm as the instance overload, kept as a separate copy, so
                ' change both together. Unlike the instance overload, empty text returns False,
                ' and so does Nothing, which VB compares equal to "".
                Dim InNum As New Regex("(^\d{10}$)|(^F\d{10}$)|(^\d{12}$)")
                ' проверяем - 10 или 12 цифр
                If Not InNum.IsMatch(text) Then
                    ' проверка не прошла
                    Return False
                End If
                ' это правильный ИНН - проверяем контрольное число
                Dim inn As String = text
                Dim checkSum As Integer
                ' если начинается на F - убираем букву, ИНН по-иностранному
                If inn.StartsWith("F") Then
                    inn = Microsoft.VisualBasic.Mid(inn, 2)
                End If
                If Len(inn) = 10 Then
                    ' целое (может быть у юр. лиц)
                    Dim q() As Integer = {2, 4, 10, 3, 5, 9, 4, 6, 8}
                    Dim i As Integer
                    checkSum = 0
                    ' умножения и сложения
                    For i = 1 To 9
                        checkSum = checkSum + CInt(Microsoft.VisualBasic.Mid(inn, i, 1)) * q(i - 1)
                    Next i
                    checkSum = (checkSum Mod 11) Mod 10
                    ' сравнение контрольных чисел
                    If checkSum.ToString <> Microsoft.VisualBasic.Right(inn, 1) Then
                        Return False
                    End If
                ElseIf Len(inn) = 12 Then
                    ' физ лицо
                    Dim q As Integer() = {7, 2, 4, 10, 3, 5, 9, 4, 6, 8}
                    Dim i As Integer
                    checkSum = 0
                    ' умножения и сложения
                    For i = 1 To 10
                        checkSum = checkSum + CInt(Microsoft.VisualBasic.Mid(inn, i, 1)) * q(i - 1)
                    Next i
                    checkSum = (checkSum Mod 11) Mod 10
                    ' сравнение первого контрольного числа
                    If checkSum.ToString <> Microsoft.VisualBasic.Mid$(inn, 11, 1) Then
                        Return False
                    End If
                    ' сравнение второго контрольного числа
                    q = {3, 7, 2, 4, 10, 3, 5, 9, 4, 6, 8}
                    checkSum = 0
                    For i = 1 To 11
                        checkSum = checkSum + CInt(Microsoft.VisualBasic.Mid(inn, i, 1)) * q(i - 1)
                    Next i
                    checkSum = (checkSum Mod 11) Mod 10
                    If checkSum.ToString <> Microsoft.VisualBasic.Right(inn, 1) Then
                        Return False
                    End If
                End If
                ' все ОК
                Return True
            End Function
            
            ''' <summary>
            ''' Проверяет, что введённая в поле строка является ОГРН
            ''' </summary>
            ''' <param name="ctl">Контрол</param>
            Public Sub ValidateOGRN(ByVal ctl As Control)
                ' пустая строка 
                If ctl.Text = String.Empty Then
                    MarkValid(ctl)
                    Return
                End If
                ' Each alternative starts at ^ and the group ends at $, so the text must be
                ' exactly 13 or 15 digits.
                Dim OGRN As New Regex("(^\d{13}|^\d{15})$")
                ' проверяем - 13 или 15 цифр
                If Not OGRN.IsMatch(ctl.Text) Then
                    ' проверка не прошла
                    MarkError(ctl, "Неправильный формат ОГРН - введите 13 или 15 цифр")
                    Return
                End If
                If ctl.Text.Length = 13 Then
                    Dim ogrnText As String = ctl.Text
                    ' номер заканчивается последней цифрой остатка от деления 12-значного числа на 11
                    Dim checkDigit As Integer = (CLng(Microsoft.VisualBasic.Left(ogrnText, 12)) Mod 11) Mod 10
                    ' проверяем последнюю цифру
                    If CInt((Microsoft.VisualBasic.Right(ogrnText, 1))) <> checkDigit Then
                        MarkError(ctl, "Неправильный ОГРН - контрольное число неверно")
                        Return
                    End If
                Else
                    Dim ogrnText As String = ctl.Text
                    ' For fifteen digits, the first 14 are taken mod 13, then mod 10. For
                    ' 123456789012343, 12345678901234 mod 13 = 3, which matches the last digit.
                    Dim checkDigit As Integer = (CLng(Microsoft.VisualBasic.Left(ogrnText, 14)) Mod 13) Mod 10
                    If CInt((Microsoft.VisualBasic.Right(ogrnText, 1))) <> checkDigit Then
                        MarkError(ctl, "Неправильный ОГРН - контрольное число неверно")
                        Return
                    End If
                End If
                MarkValid(ctl)
            End Sub
            ''' <summary>
            ''' Проверяет, что введённая в поле строка является СНИЛС
            ''' </summary>
            ''' <param name="ctl">Контрол</param>
            ''' <remarks>Фактически проверяет "Страховой номер индивиального лицевого счёта в ПФ РФ"</remarks>
            Public Sub ValidateSNILS(ByVal ctl As Control)
                Dim snils As String = String.Empty
                ' Only the digits are kept, so separators such as spaces and hyphens are ignored.
                ValidateSNILS(ctl.Text, snils)
                ' Text with no digits at all counts as empty and is valid.
                If snils.Length = 0 Then
                    MarkValid(ctl)
                    Return
                End If
                If snils.Length <> 11 Then
                    MarkError(ctl, "Неправильный формат СНИЛС - введите 11 цифр")
                    Return
                End If
                Dim r As Integer
                For i As Integer = 0 To 8
                    ' The weights run from 9 down to 1 over the first nine digits. For 123456789
                    ' the sum is 165.
                    r += CInt(snils(i).ToString) * (9 - i)
                Next
                ' The two Mods apply left to right before the comparison. 165 mod 101 = 64, so
                ' 12345678964 passes. A sum of 100 or 101 gives 0, which matches a "00" ending.
                If r Mod 101 Mod 100 <> CInt(snils.Substring(9, 2)) Then
                    MarkError(ctl, "Неправильный СНИЛС - контрольное число неверно")
                    Return
                End If
                MarkValid(ctl)
            End Sub
            ''' <summary>
            ''' Проверяет, что введённая строка является СНИЛС
            ''' </summary>
            ''' <param name="text">Строка</param>
            ''' <param name="value">Цифры из строки</param>
            ''' <remarks>Фактически проверяет "Страховой номер индивиального лицевого счёта в ПФ РФ"</remarks>
            Public Shared Function ValidateSNILS(ByVal text As String, Optional ByRef value As String = "") As Boolean
                ' value is always reset, even when the result is False. True means exactly 11
                ' digits were found; no checksum is checked here.
                value = String.Empty
                For Each m As Match In Regex.Matches(text, "\d")
                    value += m.Value
                Next
                If value.Length <> 11 Then
                    Return False
                End If
                Return True
            End Function

            ''' <summary>
            ''' Проверяет, что введённая в поле строка является индексом
            ''' </summary>
            ''' <param name="ctl">Контрол</param>
            Public Sub ValidatePostIndex(ByVal ctl As Control)
                ' The index must be exactly six digits; empty is valid.
                ValidateRegEx(ctl, "^\d{6}$", "Введенное значение не является почтовым индексом")
            End Sub
            ''' <summary>
            ''' Проверяет, что введённая в поле строка является банковским счётом
            ''' </summary>
            ''' <param name="ctl">Контрол</param>
            Public Sub ValidateAccount(ByVal ctl As Control)
                ' The account must be exactly twenty digits; empty is valid.
                ValidateRegEx(ctl, "^\d{20}$", "Введенное значение не является номером банковского счета")
            End Sub
            ''' <summary>
            ''' Проверяет, что введённая в поле строка является номером лицевого счёта
            ''' </summary>
            ''' <param name="ctl">Контрол</param>
            Public Sub ValidateLicschet(ByVal ctl As Control)
                ' The number must be exactly 20 or 22 digits; empty is valid.
                ValidateRegEx(ctl, "(^\d{20}$)|((^\d{22}$))", "Введенное значение не является номером лицевого счета")
            End Sub
            ''' <summary>
            ''' Проверяет, что введённая в поле строка является серией паспорта
            ''' </summary>
            ''' <param name="ctl">Контрол</param>
            Public Sub ValidatePassportSeries(ByVal ctl As Control)
                ValidateRegEx(ctl, "^\d{4}$", "Введенное значение не является серией паспорта — используйте формат 1234")
            End Sub
            ''' <summary>
            ''' Проверяет, что введённая в поле строка является номером паспорта
            ''' </summary>
            ''' <param name="ctl">Контрол</param>
            Public Sub ValidatePassportNumber(ByVal ctl As Control)
                ValidateRegEx(ctl, "^\d{6}$", "Введенное значение не является номером паспорта — используйте формат 123456")
            End Sub
            ''' <summary>
            ''' Проверяет, что введённая в поле строка является адресом электронной почты
            ''' </summary>
            ''' <param name="ctl">Контрол</param>
            Public Sub ValidateEmail(ByVal ctl As Control)
                ' пустая строка 
                If ctl.Text = String.Empty Then
                    MarkValid(ctl)
                    Return
                End If
                ' The local part must start with a Latin letter or digit and may contain dots,
                ' hyphens and underscores. The domain needs at least one label followed by a dot.
                ' Other characters, including + and non-Latin letters, fail.
                Dim validator As New Regex("^[A-Za-z0-9][A-Za-z0-9\.\-_]*[A-Za-z0-9]*@([A-Za-z0-9]+([A-Za-z0-9-]*[A-Za-z0-9]+)*\.)+[A-Za-z]+$")
                If validator.IsMatch(ctl.Text) Then
                    MarkValid(ctl)
                Else
                    MarkError(ctl, "Неправильный формат email")
                End If
            End Sub

        End Class
    End Module
End Namespace
