' Shared string helpers used when building documents: money and percentage text, person names and
' addresses, creditor queue captions, Russian plural endings and grammatical cases, СНИЛС cleanup,
' splitting text into lines by character count or by rendered width, and Roman numerals. The class
' cannot be instantiated, and all of its members are Shared. Most methods stand alone. A few call
' each other: HoursMinutes uses GetWordEnding, the gender checks use CheckEndWords, FormatSnils
' uses ClearSnilsFormat, DivideStringByWidth uses GetTextWidth, and CreditorQueueName2 falls back
' to CreditorQueueName. The only mutable shared state is the lazily filled list of queue captions.
Imports Slepov.Russian.Morpher
Imports System.Text.RegularExpressions
Imports GALRIRIX.AMA.Settings
Imports GALRIRIX.AMA.Domain
Imports System.Globalization
Imports System.Text
Imports AMA.NameDeclension.Core.Controllers
Imports AMA.Domain.NameDeclension.VerbsDictionary


Namespace AMA.Common
    ''' <summary>
    ''' Класс StringUtils - служебный класс для работы со строковыми переменными.
    ''' Содержит функции работы со строками.
    ''' </summary>
    Public NotInheritable Class StringUtils

        ''' <summary>
        ''' Logger for the whole class. GetTextToPadezh writes to it when the declension analyzer
        ''' throws.
        ''' </summary>
        Private Shared ReadOnly log As log4net.ILog = log4net.LogManager.GetLogger(GetType(StringUtils))

        ''' <summary>
        ''' The private constructor blocks instantiation, because every member is Shared.
        ''' </summary>
        Private Sub New()
        End Sub

        ''' <summary>
        ''' Форматирование денег для Бух. баланса (с разделением через 3 десятичных знака)
        ''' формат 1 000 000 000.00
        ''' </summary>
        ''' <param name="value">Число для форматирования</param>
        ''' <returns>Строка значения с отформатированой десятичной точкой</returns>
        Public Shared Function FormatCurrency(ByVal value As Double) As String
            ' The custom pattern always gives two decimals and at least one integer digit, with
            ' group separators every three digits. String.Format takes both separators from the
            ' current culture. Under the invariant culture, 1234567.5 becomes "1,234,567.50" and 0
            ' becomes "0.00".
            Return String.Format("{0:#,###,###,###,##0.00}", value)
        End Function

        ''' <summary>
        ''' Same pattern for Decimal, so the amount is formatted from its exact decimal value rather
        ''' than a binary Double.
        ''' </summary>
        Public Shared Function FormatCurrency(ByVal value As Decimal) As String
            Return String.Format("{0:#,###,###,###,##0.00}", value)
        End Function

        ''' <summary>
        ''' Заменяет пробелом недопустимый в XML символ вертикальной табуляции (0x0B)
        ''' </summary>
        ''' <param name="strInput">Строка для проверки</param>
        ''' <returns>Строка с замененным символом</returns>
        Public Shared Function CleanInvalidXmlChars(ByVal strInput As String) As String
            Dim result As String
            ' If we have a null or empty string, then return that string (could be String.Empty, too)
            If (String.IsNullOrEmpty(strInput)) Then
                result = strInput
            Else
                ' Account for a common (yet disallowed) control char (vertical tab)
                result = strInput.Replace(vbVerticalTab, " ")
            End If

            Return result
        End Function

        ''' <summary>
        ''' Builds "Last F.M.": the trimmed last name, then a space, the first letter of the first
        ''' name and a dot, then the first letter of the middle name and a dot. For example, first
        ''' "Иван", middle "Петрович", last "Сидоров" gives "Сидоров И.П.". Blank or Nothing first
        ''' and middle names are skipped. LastName is trimmed without a check, so it must not be
        ''' Nothing.
        ''' </summary>
        Public Shared Function ShortName(ByVal FirstName As String, _
                                         ByVal MiddleName As String, _
                                         ByVal LastName As String) As String

            Dim s As New System.Text.StringBuilder
            s.AppendFormat("{0}", LastName.Trim)

            If Not FirstName Is Nothing AndAlso FirstName.Trim() <> String.Empty Then
                s.Append(" ").Append(FirstName.Trim.Substring(0, 1)).Append(".")
            End If

            If Not MiddleName Is Nothing AndAlso MiddleName.Trim() <> String.Empty Then
                s.Append(MiddleName.Trim.Substring(0, 1)).Append(".")
            End If

            Return s.ToString
        End Function

        ''' <summary>
        ''' Nothing arguments are first replaced with empty strings, so no Trim call can throw. The
        ''' result is "Last First", followed by " Middle" when a middle name is present. For
        ''' example, ("Иван", "Петрович", "Сидоров") gives "Сидоров Иван Петрович". Because the
        ''' format always puts a space between last and first name, an empty last name leaves a
        ''' leading space, as in " Иван".
        ''' </summary>
        Public Shared Function FullName(ByVal firstName As String, ByVal middleName As String, ByVal lastName As String) As String
            Dim s As New Text.StringBuilder

            If firstName Is Nothing Then
                firstName = String.Empty
            End If

            If middleName Is Nothing Then
                middleName = String.Empty
            End If

            If lastName Is Nothing Then
                lastName = String.Empty
            End If

            s.AppendFormat("{0} {1}", lastName.Trim(), firstName.Trim())

            If Not middleName Is Nothing AndAlso middleName <> String.Empty Then
                s.AppendFormat(" {0}", middleName.Trim())
            End If
            Return s.ToString
        End Function

        ''' <summary>
        ''' "Last, First" form. For example, ("Иван", "Сидоров") gives "Сидоров, Иван". A Nothing or
        ''' empty first name gives the trimmed last name alone. lastName is trimmed without a check,
        ''' so it must not be Nothing.
        ''' </summary>
        Public Shared Function FullName2(ByVal firstName As String, ByVal lastName As String) As String
            Dim s As New Text.StringBuilder()

            s.Append(lastName.Trim())

            If Not firstName Is Nothing AndAlso firstName <> String.Empty Then
                s.AppendFormat(", {0}", firstName.Trim())
            End If
            Return s.ToString
        End Function

        ''' <summary>
        ''' Address layout selectors. enFull is declared as Full, so the two names share one
        ''' underlying value and compare equal.
        ''' </summary>
        Public Enum AddressForm
            NewForm
            OldForm
            GlobalSettings
            Full
            [Short]
            enFull = Full
        End Enum

        ''' <summary>
        ''' Joins the non-empty parts with ", " in the order index, region, city, street. VB string
        ''' comparison treats Nothing as equal to String.Empty, so Nothing parts are skipped just
        ''' like empty ones. For example, ("123456", "Область", "Город", "ул. Садовая") gives
        ''' "123456, Область, Город, ул. Садовая".
        ''' </summary>
        Public Shared Function Address(ByVal PostIndex As String, _
                                       ByVal Region As String, _
                                       ByVal City As String, _
                                       ByVal AAddress As String, Optional ByVal AType As AddressForm = AddressForm.GlobalSettings) As String

            Dim s As New System.Text.StringBuilder

            If PostIndex <> String.Empty Then
                s.Append(PostIndex)
            End If

            If Region <> String.Empty Then
                ' A region beginning with "город " (any case) names a city. It is written only
                ' when City is empty or does not already contain it, comparing lowercased text
                ' with the region trimmed. For example, region "Город Москва" with city "город
                ' Москва" is dropped, giving "123456, город Москва". With city "Москва" the region
                ' is kept, because "москва" does not contain "город москва".
                If Not Region.ToLower().StartsWith("город ") Then
                    If s.Length > 0 Then s.Append(", ")
                    s.Append(Region)
                Else
                    If String.IsNullOrEmpty(City) OrElse Not City.ToLower.Contains(Region.ToLower.Trim) Then
                        If s.Length > 0 Then s.Append(", ")
                        s.Append(Region)
                    End If
                End If
            End If

            If City <> String.Empty Then
                If s.Length > 0 Then s.Append(", ")
                s.Append(City)
            End If

            If AAddress <> String.Empty Then
                If s.Length > 0 Then s.Append(", ")
                s.Append(AAddress)
            End If

            Return s.ToString
        End Function

        ''' <summary>
        ''' Same joining rules as the overload above, plus a country part after the index. Parts are
        ''' tested with IsNullOrEmpty instead of VB comparison. When checkFederalCity is True and
        ''' the region matches IsFederalCity, the city is left out because the region already names
        ''' it. For example, ("123456", "Россия", "г. Москва", "Москва", "ул. Садовая", True) gives
        ''' "123456, Россия, г. Москва, ул. Садовая". With False it gives "..., г. Москва, Москва,
        ''' ...".
        ''' </summary>
        Public Shared Function Address(postIndex As String, country As String, region As String, city As String, aaddress As String, Optional checkFederalCity As Boolean = False) As String
            Dim s As New System.Text.StringBuilder

            If Not String.IsNullOrEmpty(postIndex) Then
                s.Append(postIndex)
            End If

            If Not String.IsNullOrEmpty(country) Then
                If s.Length > 0 Then s.Append(", ")
                s.Append(country)
            End If

            If Not String.IsNullOrEmpty(region) Then
                If Not region.ToLower().StartsWith("город ") Then
                    If s.Length > 0 Then s.Append(", ")
                    s.Append(region)
                Else
                    If String.IsNullOrEmpty(city) OrElse Not city.ToLower.Contains(region.ToLower.Trim) Then
                        If s.Length > 0 Then s.Append(", ")
                        s.Append(region)
                    End If
                End If
            End If

            If Not String.IsNullOrEmpty(city) Then
                ' The city is written when the federal check is off, when there is no region to
                ' compare, or when the region is not one of the four listed cities. The
                ' empty-region test also keeps Nothing away from IsFederalCity.
                If Not checkFederalCity OrElse String.IsNullOrEmpty(region) OrElse Not IsFederalCity(region) Then
                    If s.Length > 0 Then s.Append(", ")
                    s.Append(city)
                End If
            End If

            If Not String.IsNullOrEmpty(aaddress) Then
                If s.Length > 0 Then s.Append(", ")
                s.Append(aaddress)
            End If

            Return s.ToString()
        End Function

        Public Shared Function IsFederalCity(region As String) As Boolean
            ' Case-insensitive match of any of the four names anywhere in the text, so "г.
            ' Санкт-Петербург" and "Москва" both match. A Nothing input makes Regex.IsMatch throw
            ' ArgumentNullException, so callers check for empty first.
            Return Regex.IsMatch(region, "москва|санкт-петербург|севастополь|байконур", RegexOptions.IgnoreCase)
        End Function

        ''' <summary>
        ''' Возвращает расшифровку текущей очереди строк реестра
        ''' </summary>
        ''' <param name="QueueNo">Номер очереди (1-N)</param>
        ''' <param name="Part">Номер подочереди (1-3)</param>
        ''' <remarks>
        ''' GRIEF: Дефект: Метод 'CreditorQueueName' в строке 1410, параметре 'Part' - Строковый литерал (в
        ''' состояниях case) должен соответствовать константе перечисления: 'Part'
        ''' Дефект в заголовке: Метод 'CreditorQueueName' - параметр Part - имеет тип byte, проверьте на
        ''' верность
        ''' </remarks>
        Public Shared Function CreditorQueueName(ByVal QueueNo As Byte, ByVal Part As Byte, Optional ByVal isBuilder As Boolean = False, Optional Padezh As Domain.Declension.Padezh = Domain.Declension.Padezh.Nominative) As String
            ' Only Genitive gets the "N-й очереди" wording. Every other case value falls to the
            ' nominative branch below. Codes 1/11 and 2/12 share captions. Codes 3 and 10 give the
            ' third queue, but code 3 with isBuilder gives the fourth. Codes 43 and 44 are the
            ' third and fourth queues "за реестром". Code 50 is the liquidation-quota stage. For
            ' these multi-part codes, Part 0 gives the bare caption and Parts 1–4 add the
            ' collateral, moratorium or penalty subdivision. For example, code 43 with Part 1
            ' gives "1-й части 3-й очереди за реестром (обеспеченные залогом)".
            If Padezh = Domain.Declension.Padezh.Genitive Then
                Select Case QueueNo
                    Case 1, 11
                        Return "1-й очереди"
                    Case 2, 12
                        Return "2-й очереди"
                    Case 3, 10, 43, 44
                        ' pattern starts as a format string and is then overwritten with the
                        ' finished queue caption that the Part cases build on.
                        Dim pattern = "{0}-й очереди"
                        If QueueNo = 3 OrElse QueueNo = 10 Then
                            ' isBuilder moves code 3 to the fourth queue. Code 10 always stays in
                            ' the third queue, whatever isBuilder says.
                            If isBuilder AndAlso Not QueueNo = 10 Then
                                pattern = String.Format(pattern, "4")
                            Else
                                pattern = String.Format(pattern, "3")
                            End If
                        Else

                            ' Only 43 and 44 reach this arm, so 43 gives the third queue and 44
                            ' the fourth.
                            pattern = String.Format("{0}-й очереди за реестром", If(QueueNo = 43, "3", "4"))
                        End If
                        ' A Part outside 0–4 matches none of these cases, leaves the Select, and
                        ' ends at the final "Неизвестно" return.
                        Select Case Part
                            Case 1
                                Return "1-й части " & pattern & " (обеспеченные залогом)"
                            Case 2
                                Return "2-й части " & pattern & " (не обеспеченные залогом)"
                            Case 3
                                Return "3-й части " & pattern & " (мораторные проценты)"
                            Case 4
                                Return "4-й части " & pattern & " (штрафные санкции)"
                            Case 0
                                Return pattern
                        End Select
                    Case 41
                        Return "1-й очереди за реестром"
                    Case 42
                        Return "2-й очереди за реестром"
                    Case 13
                        Return "3-й очереди"
                    Case 14
                        Return "4-й очереди"
                    Case 15
                        Return "5-й очереди (с октября 2015г.)"
                    Case 50
                        ' Code 50 has no queue number. Parts 1–4 append "(N-я часть)" in
                        ' parentheses, and Part 0 returns the plain stage text.
                        Dim pattern = "Перед распределением ликвидационной квоты"
                        Select Case Part
                            Case 1
                                Return String.Format("{0} {1}", pattern, "(1-я часть)")
                            Case 2
                                Return String.Format("{0} {1}", pattern, "(2-я часть)")
                            Case 3
                                Return String.Format("{0} {1}", pattern, "(3-я часть)")
                            Case 4
                                Return String.Format("{0} {1}", pattern, "(4-я часть)")
                            Case 0
                                Return pattern
                        End Select
                    ' Any code not listed here, such as 4 or 16, gives "Неизвестно".
                    Case Else
                        Return "Неизвестно"
                End Select
            Else
                ' Nominative wording mirrors the genitive branch. Here the subdivision follows
                ' after a comma, and over-register queues begin with "За реестром,". For example,
                ' code 3 with Part 2 gives "3-я очередь, не обеспеченные залогом", or "4-я
                ' очередь, не обеспеченные залогом" when isBuilder is True.
                Select Case QueueNo
                    Case 1, 11
                        Return "1-я очередь"
                    Case 2, 12
                        Return "2-я очередь"
                    Case 3, 10, 43, 44
                        Dim pattern = "{0}-я очередь"
                        If QueueNo = 3 OrElse QueueNo = 10 Then
                            If isBuilder AndAlso Not QueueNo = 10 Then
                                pattern = String.Format(pattern, "4")
                            Else
                                pattern = String.Format(pattern, "3")
                            End If
                        Else
                            ' 43 gives "За реестром, 3-я очередь" and 44 gives "За реестром, 4-я
                            ' очередь".
                            pattern = String.Format("За реестром, {0}-я очередь", If(QueueNo = 43, "3", "4"))
                        End If
                        Select Case Part
                            Case 1
                                Return pattern & ", обеспеченные залогом"
                            Case 2
                                Return pattern & ", не обеспеченные залогом"
                            Case 3
                                Return pattern & ", мораторные проценты"
                            Case 4
                                Return pattern & ", штрафные санкции"
                            Case 0
                                Return pattern
                        End Select
                    Case 41
                        Return "За реестром, 1-я очередь"
                    Case 42
                        Return "За реестром, 2-я очередь"
                    Case 13
                        Return "3-я очередь"
                    Case 14
                        Return "4-я очередь"
                    Case 15
                        Return "5-я очередь (с октября 2015г.)"
                    Case 50
                        Dim pattern = "Перед распределением ликвидационной квоты"
                        Select Case Part
                            Case 1
                                Return String.Format("{0} {1}", pattern, "(1-я часть)")
                            Case 2
                                Return String.Format("{0} {1}", pattern, "(2-я часть)")
                            Case 3
                                Return String.Format("{0} {1}", pattern, "(3-я часть)")
                            Case 4
                                Return String.Format("{0} {1}", pattern, "(4-я часть)")
                            Case 0
                                Return pattern
                        End Select
                    Case Else
                        Return "Неизвестно"
                End Select
            End If
            ' Reached only when an inner Select on Part matched nothing, so an unknown Part reads
            ' the same as an unknown code.
            Return "Неизвестно"

        End Function

        ''' <summary>
        ''' Возвращает расшифровку текущей очереди строк реестра для новой редакции реестра кредиторов.
        ''' </summary>
        ''' <param name="QueueNo">Номер очереди (1-N)</param>
        ''' <param name="Part">Номер подочереди (1-3)</param>
        ''' <remarks>
        ''' Основана на методе 'CreditorQueueName'.
        ''' </remarks>
        Public Shared Function CreditorQueueName2(ByVal QueueNo As Byte, ByVal Part As Byte, Optional ByVal isBuilder As Boolean = False, Optional Padezh As Domain.Declension.Padezh = Domain.Declension.Padezh.Nominative) As String
            ' Codes 4 through 9 get the over-register wording built here. Every other code goes to
            ' CreditorQueueName with the same arguments. Genitive only lowers the first letter of
            ' "за реестром"; the rest of the caption stays in the nominative. Part 0 returns just
            ' the prefix, and a Part outside 0–4 returns "Неизвестно".
            If QueueNo >= 4 AndAlso QueueNo < 10 Then
                Dim pattern = (If(Padezh = Domain.Declension.Padezh.Genitive, "за реестром", "За реестром")).ToString
                Select Case Part
                    Case 1
                        If QueueNo = 41 Then
                            Return pattern & ", " & "1-я очередь"
                        End If
                        If QueueNo = 42 Then
                            Return pattern & ", " & "2-я очередь"
                        End If

                        Return pattern & ", " & (If(QueueNo = 43, "3", "4")).ToString & "-я очередь, обеспеченные залогом"
                    Case 2
                        Return pattern & ", " & (If(QueueNo = 43, "3", "4")).ToString & "-я очередь, не обеспеченные залогом"
                    Case 3
                        Return pattern & ", " & (If(QueueNo = 43, "3", "4")).ToString & "-я очередь, мораторные проценты"
                    Case 4
                        Return pattern & ", " & (If(QueueNo = 43, "3", "4")).ToString & "-я очередь, штрафные санкции"
                    Case 0
                        Return pattern
                End Select
                Return "Неизвестно"
            Else
                Return CreditorQueueName(QueueNo, Part, isBuilder, Padezh)
            End If

        End Function

        ''' <summary>
        ''' Lazily built caption list shared by all callers. ListCreditorQueueCur hands out this
        ''' same ArrayList instance every time, so any change a caller makes is seen by later
        ''' callers.
        ''' </summary>
        Private Shared creditorQueueNames As ArrayList
        ''' <summary>
        ''' Filled on first call with the Part 0 nominative captions for codes 11 through 16, in
        ''' that order. Codes 11–15 pass through CreditorQueueName2 into CreditorQueueName, giving
        ''' "1-я очередь" through "4-я очередь" and the fifth-queue caption.
        ''' </summary>
        Public Shared Function ListCreditorQueueCur() As ArrayList
            If creditorQueueNames Is Nothing Then
                creditorQueueNames = New ArrayList
                creditorQueueNames.Add(CreditorQueueName2(11, 0))
                creditorQueueNames.Add(CreditorQueueName2(12, 0))
                creditorQueueNames.Add(CreditorQueueName2(13, 0))
                creditorQueueNames.Add(CreditorQueueName2(14, 0))
                creditorQueueNames.Add(CreditorQueueName2(15, 0))
                creditorQueueNames.Add(CreditorQueueName2(16, 0))
            End If
            Return creditorQueueNames
        End Function

        ''' <summary>
        ''' Приводит текст к одной длине (при необходимости добавив пробелы)
        ''' </summary>
        ''' <param name="text">Текст для обработки</param>
        ''' <param name="size">Длина, к которой необходимо привести строку</param>
        Public Shared Function FixedSizeText(ByVal [text] As String, ByVal size As Integer) As String
            ' Pads with trailing spaces up to size and never truncates, so longer text is returned
            ' whole. For example, ("ab", 5) gives "ab" plus three spaces, and ("abcdef", 3) gives
            ' "abcdef". Empty text, and Nothing (which VB compares equal to String.Empty), gives
            ' size spaces. In that branch a negative size makes Append throw
            ' ArgumentOutOfRangeException.
            Dim s As New System.Text.StringBuilder()
            If [text] = String.Empty Then
                s.Append(" "c, size)
            Else
                s.Append([text])
                If size - [text].Length > 0 Then
                    s.Append(" "c, size - [text].Length)
                End If
            End If

            Return s.ToString
        End Function

        ''' <summary>
        ''' Заменяет все вхождения строки orig на другую строку repl в строке str
        ''' </summary>
        ''' <param name="str">строка, в которой требуется произвести замену</param>
        ''' <param name="orig">строка, которую требуется заменить</param>
        ''' <param name="repl">строка на которую необходимо заменить</param>
        Public Shared Function ReplaceAll(ByVal str As String, ByVal orig As String, ByVal repl As String) As String
            ' Calls Replace again until orig no longer occurs, so replacements that create new
            ' occurrences are also collapsed. For example, "a" plus three spaces plus "b",
            ' replacing two spaces with one: the first pass leaves two spaces, the second leaves
            ' one. When repl contains orig the loop would never end, so the string is returned
            ' unchanged. The same happens for an empty orig, because IndexOf("") is 0. Empty or
            ' Nothing str is also returned as is.
            If Not String.IsNullOrEmpty(str) AndAlso repl.IndexOf(orig) = -1 Then
                Do While str.IndexOf(orig) <> -1
                    str = str.Replace(orig, repl)
                Loop
            End If
            Return str
        End Function

        ''' <summary>
        ''' Удаляет двойные пробелы в строке
        ''' </summary>
        ''' <param name="str">строка</param>
        Public Shared Function DeleteSpaces(ByVal str As String) As String
            ' Runs of spaces are collapsed first so that only one space can stand before a line
            ' break. The second step then joins any line whose break follows a space. For example,
            ' "a", two spaces, a newline, "b" becomes "a", one space, newline, "b", and then "a
            ' b".
            str = ReplaceAll(str, "  ", " ")

            str = ReplaceAll(str, " " & System.Environment.NewLine, " ")
            Return str
        End Function

        Public Shared Function RemoveWhitespaces(str As String) As String
            ' Removes only the ordinary space character. Tabs, line breaks and non-breaking spaces
            ' stay. Nothing or empty input gives String.Empty, never Nothing.
            If (Not String.IsNullOrEmpty(str)) Then
                Return str.Replace(" ", String.Empty)
            Else
                Return String.Empty
            End If
        End Function

        ''' <summary>
        ''' Удаляет из строке спец символы: мягкий перенос
        ''' </summary>
        ''' <param name="str">Строковое выражение из которого требуется удалить мягкий перенос</param>
        ''' <returns>Очищенное от специаль. символов строковое выражение</returns>
        Public Shared Function RemoveSpecialCharacters(ByVal str As String) As String
            ' Nothing and empty input come back as they are, so Nothing stays Nothing.
            If String.IsNullOrEmpty(str) Then Return str
            ' Code point 173 is the soft hyphen (U+00AD), the only character this method removes.
            Dim specialChars As Char() = {ChrW(173), ChrW(173)}
            Dim res As New System.Text.StringBuilder()
            For Each c As Char In str
                If Not specialChars.Contains(c) Then
                    res.Append(c)
                End If
            Next
            Return res.ToString
        End Function

        ''' <summary>
        ''' Возвращает строку с часами и минутами.
        ''' </summary>
        ''' <param name="datearg">дата, из которой требуется получить строку с часами и минутами</param>
        ''' <returns>Строка вида "XX часов XX минут" или "___ часов ___ минут" в случае 0 часов и 0 минут 
        ''' </returns>
        Public Shared Function HoursMinutes(ByVal datearg As Date) As String
            ' Exactly 00:00 prints the blank form, so a real midnight is never shown as a time.
            ' The words agree with the numbers: 9:05 gives "09 часов 05 минут", 1:21 "01 час 21 минута".
            If datearg.Hour = 0 AndAlso datearg.Minute = 0 Then
                Return EmtpyHoursMinutes()
            Else
                Return String.Format("{0:00} {1} {2:00} {3}", datearg.Hour, GetWordEnding(datearg.Hour, "час", "часа", "часов"),
                                     datearg.Minute, GetWordEnding(datearg.Minute, "минута", "минуты", "минут"))
            End If
        End Function

        ''' <summary>
        ''' Возвращает пустую строку с часами и минутами.
        ''' </summary>
        Public Shared Function EmtpyHoursMinutes() As String
            Return "___ часов ___ минут"
        End Function

        ''' <summary>
        ''' Склоняет слово в зависимости от введенного падежа исп. морфер
        ''' </summary>
        ''' <param name="text">Текст для приведения в нужный падеж</param>
        ''' <param name="p">Падеж (Именительный, Родительный, Дательный, Винительный, Творительный, Предложный без предлога)</param>
        ''' <returns>Строка после перевода в нужный падеж</returns>
        Public Shared Function GetTextToPadezh(ByVal text As String, ByVal p As Domain.Declension.Padezh) As String

            ' The original input is kept because ВыделитьСлова rewrites text by reference, and
            ' both the error path and the final court correction need the unmodified phrase.
            Dim txtOriginal = text
            Dim words As New List(Of String)

            ' Text that matches the court patterns is declined entirely by the controller's
            ' full-text path and skips the analyzer.
            If CourtDeclensionController.CheckTextByPatterns(text, RegexOptions.IgnoreCase) Then
                Return CourtDeclensionController.GetTextByFullText(text, p)
            End If

            ' Mid takes the first three characters. Short court names from GetFullAndShortCourt
            ' begin with "АС " and are returned undeclined in every case.
            If Mid(text, 1, 3) = "АС " Then
                Return text
            End If

            ВыделитьСлова(text, words)

            ' At this point text holds {n} placeholders where quoted phrases and indeclinable
            ' words stood. CourtExceptionsProcessing receives that text and the empty list, and
            ' whatever it adds to exceptions is later put back with String.Format.
            Dim exceptions As New List(Of String)
            CourtDeclensionController.CourtExceptionsProcessing(text, exceptions)

            ' The analyzer receives the placeholder text, not the original words. A Nothing result
            ' leaves resultText empty and leads to the fallback below.
            Dim Сущ As IСклоняемое = New Склонятель().Проанализировать(text)
            Dim resultText As String = String.Empty

            Try
                If Сущ IsNot Nothing Then
                    ' Only these six cases set resultText. Any other Padezh value leaves it empty,
                    ' and the undeclined text is returned with its placeholders filled back in.
                    Select Case p
                        Case Domain.Declension.Padezh.Nominative
                            resultText = Сущ.Именительный
                        Case Domain.Declension.Padezh.Dative
                            resultText = Сущ.Дательный
                        Case Domain.Declension.Padezh.Genitive
                            resultText = Сущ.Родительный
                        Case Domain.Declension.Padezh.Instrumental
                            resultText = Сущ.Творительный
                        Case Domain.Declension.Padezh.AblativeWithoutPreposition
                            resultText = Сущ.ПредложныйБезПредлога
                        Case Domain.Declension.Padezh.Accusative
                            resultText = Сущ.Винительный
                    End Select
                End If
            Catch ex As Exception
                ' If the analyzer throws while producing a form, the error is logged and the
                ' untouched original input is returned, not the placeholder text.
                log.ErrorFormat("Ошибка при склонении слова \""{0}\"", необходимо дополнить словарь исключений", [text])
                Return txtOriginal
            End Try

            ' Fallback for an empty declension. The placeholder text gets the exception fragments
            ' and then the protected words substituted back, so the caller receives the input
            ' phrase rather than "{0}" markers.
            If String.IsNullOrEmpty(resultText) Then
                If exceptions.Any Then
                    [text] = String.Format([text], exceptions.ToArray())
                End If

                If words.Count = 0 Then
                    Return [text]
                ElseIf words.Count > 0 Then
                    Return String.Format([text], words.ToArray)
                End If
            End If

            ' Same substitution on the declined text: exception fragments first, then the
            ' protected words in the order ВыделитьСлова numbered them.
            If exceptions.Any Then
                resultText = String.Format(resultText, exceptions.ToArray())
            End If

            If words.Count = 0 Then
                [text] = resultText
            End If

            If words.Count > 0 Then
                [text] = String.Format(resultText, words.ToArray)
            End If

            ' The final correction pass gets the original input, the declined text and the
            ' requested case, and its result becomes the return value.
            [text] = CourtDeclensionController.CourtCorrectionProcessing(txtOriginal, [text], p)

            Try
                If [text].IndexOf(""""c) > -1 OrElse [text].IndexOf("«") > -1 OrElse [text].IndexOf("»") > -1 Then
                    Return [text]
                End If
            Catch ex As Exception
                log.ErrorFormat("Ошибка при склонении слова \""{0}\"", необходимо дополнить словарь исключений", [text])
                Return [text]
            End Try

            Return [text]
        End Function

        ''' <summary>
        ''' Выделяет слова в фразах в кавычках
        ''' </summary>
        ''' <param name="text">Текст, в котором выделяются слова</param>
        ''' <param name="words">Список выделенных слов, не требующих склонения</param>
        Private Shared Sub ВыделитьСлова(ByRef text As String, ByRef words As List(Of String))
            ' The regex matches a run in straight double quotes, a run in «» quotes, or a word
            ' that starts with a Cyrillic letter. At any position the quoted alternatives are
            ' tried first, so a quoted phrase is taken whole. The first loop replaces each match,
            ' in order, with {i}, one occurrence at a time. The second loop puts back ordinary
            ' words that are not in the indeclinable dictionary. Protected items are renumbered
            ' densely and added to words. For example, 'должник "Альфа"' becomes "{0} {1}", then
            ' "должник {0}", with words holding '"Альфа"'.
            Dim did As New DictionaryIndeclinableWords()
            Const pattern As String = "(?:"").*?(?>"")|(?:«).*?(?>»)|\b[А-ЯЁа-яё]\w*\b"
            Dim matches As MatchCollection = Regex.Matches(text, pattern)

            For i As Integer = 0 To matches.Count - 1
                ' VB Replace with Start 1 and Count 1 changes only the first remaining occurrence.
                ' Each repeat of the same word therefore gets its own index, which matches its own
                ' MatchCollection entry.
                text = Replace(text, matches(i).Value, "{" & i.ToString() & "}", 1, 1)
            Next
            Dim newi As Integer = 0
            Dim [item] As String = Nothing
            For i As Integer = 0 To matches.Count - 1
                [item] = matches(i).Value

                ' Only straight double quotes count as quoted here. A «…» phrase goes through the
                ' dictionary test like a plain word.
                If Not [item].Contains("""") Then
                    ' The dictionary comparison ignores case by lowercasing both sides. Any word
                    ' found there is kept out of declension.
                    If Not did.indeclinableWords.Any(Function(ss) [item].ToLower() = ss.ToLower()) Then
                        ' слово, требующее склонения, вставляем без изменений
                        text = Replace(text, "{" & i.ToString() & "}", [item])
                        Continue For
                    End If
                End If
                ' Protected items are renumbered from zero with no gaps, so String.Format can
                ' later fill them from words.ToArray in the same order.
                text = Replace(text, "{" & i.ToString() & "}", "{" & newi.ToString() & "}")
                words.Add([item])
                newi += 1
            Next
        End Sub

        ''' <summary>
        ''' Получаем полную и укороченную арб. суда
        ''' </summary>
        ''' <param name="courtName">Имя арб. суда</param>
        ''' <param name="fullCourt">Полное имя арб. суда</param>
        ''' <param name="shortCourt">Укороченное имя арб. суда</param>
        Public Shared Sub GetFullAndShortCourt(ByVal courtName As String, ByRef fullCourt As String, ByRef shortCourt As String)
            ' Matches "арбитражн…" and "суд" plus at most one more Cyrillic letter, separated by
            ' whitespace and followed by a whitespace character. For example, "Арбитражный суд
            ' города Москвы" gives fullCourt "Арбитражный суд " (with its trailing space) and
            ' shortCourt "АС города Москвы". Without a match, fullCourt is empty and shortCourt
            ' equals courtName. A name that ends right after "суд" does not match, because of the
            ' required trailing whitespace.
            Dim pattern As String = "арбитражн[А-ЯЁа-яё]+\s+суд[А-ЯЁа-яё]?\s"
            fullCourt = Regex.Match(courtName, pattern, RegexOptions.IgnoreCase).Value.ToString()
            shortCourt = Regex.Replace(courtName, pattern, "АС ", RegexOptions.IgnoreCase)
        End Sub

        ''' <summary>
        ''' Возвращает полный адрес для заявления нового образца
        ''' </summary>
        ''' <param name="PostIndex">индекс</param>
        ''' <param name="region">Область</param>
        ''' <param name="city">город</param>
        ''' <param name="street">улица</param>
        ''' <returns>строку вида Индекс, область, город улица</returns>
        Public Shared Function GetFullAddress(ByVal PostIndex As String, ByVal region As String, ByVal city As String, ByVal street As String) As String
            ' Every non-empty part is appended with a trailing ", ", and the final separator is
            ' stripped afterwards. VB comparison treats Nothing parts as empty. For example,
            ' ("123456", "", "Город", "ул. Садовая") gives "123456, Город, ул. Садовая", and
            ' all-empty input gives "".
            Dim s As New System.Text.StringBuilder
            If PostIndex <> String.Empty Then
                s.Append(PostIndex & ", ")
            End If
            If region <> String.Empty Then
                s.Append(region & ", ")
            End If

            If city <> String.Empty Then
                s.Append(city & ", ")
            End If

            If street <> String.Empty Then
                s.Append(street & ", ")
            End If

            Dim res As String = s.ToString
            If res.Length > 1 Then
                ' Strips the trailing ", " only when the next-to-last character is a comma, which
                ' is what the appends leave whenever any part was added.
                If res(res.Length - 2).ToString = "," Then
                    res = res.Remove(res.Length - 2, 2)
                End If
            End If
            Return res
        End Function

        ''' <summary>
        ''' Возвращает признак ИП type=0, фамилию type=1, имя type=2, отчество type=3
        ''' </summary>
        ''' <param name="FIO">ФИО</param>
        ''' <returns>массив с обособленными значениями ФИО</returns>
        Public Shared Function GetFioAndType(ByVal FIO As String) As String()
            ' Splits on single spaces and sorts each word by suffix into a four-slot array (VB Dim
            ' res(3) gives indexes 0–3): 0 is the "ИП" marker, 1 the last name, 2 the first name,
            ' 3 the patronymic. Suffix tests run in a fixed order, and a word that matches none
            ' becomes the first name. A later word overwrites an earlier one in the same slot, and
            ' unfilled slots stay Nothing. For example, "ИП Петров Иван Сергеевич" gives {"ИП",
            ' "Петров", "Иван", "Сергеевич"}.
            Dim fios() As String = FIO.Split(" "c)

            Dim res(3) As String
            Dim strEnd As String = String.Empty
            Dim strEndSh As String = String.Empty
            Dim strEnd4 As String = String.Empty
            Dim strEndSh4 As String = String.Empty

            For Each name As String In fios
                strEnd = String.Empty
                strEndSh = String.Empty
                strEnd4 = String.Empty
                strEndSh4 = String.Empty
                If name = "ИП" Then
                    res(0) = "ИП"
                    Continue For
                End If

                ' Each length test requires the word to be strictly longer than the suffix, so a
                ' bare "ов" or "ич" falls through to the first-name slot.
                If name.Length - 2 > 0 Then
                    strEnd = name.Substring(name.Length - 2)
                    If strEnd = "ич" Then
                        res(3) = name
                        Continue For
                    End If

                    If strEnd = "ев" Or strEnd = "ов" Then
                        res(1) = name
                        Continue For
                    End If
                End If

                ' Catches feminine last names such as "Петрова", whose two-letter ending "ва"
                ' missed the test above.
                If name.Length - 3 > 0 Then
                    If name.Substring(name.Length - 3) = "ова" Then
                        res(1) = name
                        Continue For
                    End If
                End If

                ' A four-letter patronymic ending such as "евна" in "Сергеевна" is caught here,
                ' because its shorter endings did not match "ич", "ев", "ов" or "ова".
                If name.Length - 4 > 0 Then
                    strEnd4 = name.Substring(name.Length - 4)
                    If strEnd4 = "ович" Or strEnd4 = "овна" Or strEnd4 = "евич" Or strEnd4 = "евна" Or strEnd4 = "ична" Then
                        res(3) = name
                        Continue For
                    End If
                    If strEnd4 = "ских" Or strEnd4 = "ский" Then
                        res(1) = name
                        Continue For
                    End If
                End If

                ' "инична" covers feminine patronymics such as "Ильинична". The shorter "ична"
                ' test above already catches them, so this test only matters for words that reach
                ' it.
                If name.Length - 6 > 0 Then
                    If name.Substring(name.Length - 6) = "инична" Then
                        res(3) = name
                        Continue For
                    End If
                End If

                res(2) = name
            Next
            Return res
        End Function

        ''' <summary>
        ''' Метод возвращает полный адрес СРО для конверта
        ''' </summary>
        Public Shared Function GetFullSROAddressForEnvelope(PostIndex As String, subject As String, region As String, _
                                                            city As String, street As String, home As String, housing As String, apartment As String) As String
            ' Reads Settings.Instance.ANewPostAddressForm on every call, so a settings change
            ' applies to the next envelope. The new form adds ", " only between parts that exist,
            ' using IsNullOrEmpty. The old form appends ", " after each part, compares with VB <>
            ' so Nothing counts as empty, and relies on the trim below.
            Dim s As New System.Text.StringBuilder
            ' The new form lists the parts from street up to region and leaves out subject. The old
            ' form goes from subject down to apartment.
            If Settings.Instance.ANewPostAddressForm Then
                If Not String.IsNullOrEmpty(street) Then
                    s.Append(street)
                End If

                If Not String.IsNullOrEmpty(home) Then
                    If Not String.IsNullOrEmpty(s.ToString()) Then
                        s.Append(", ")
                    End If
                    s.Append(home)
                End If

                If Not String.IsNullOrEmpty(housing) Then
                    If Not String.IsNullOrEmpty(s.ToString()) Then
                        s.Append(", ")
                    End If
                    s.Append(housing)
                End If

                If Not String.IsNullOrEmpty(apartment) Then
                    If Not String.IsNullOrEmpty(s.ToString()) Then
                        s.Append(", ")
                    End If
                    s.Append(apartment)
                End If

                If Not String.IsNullOrEmpty(city) Then
                    If Not String.IsNullOrEmpty(s.ToString()) Then
                        s.Append(", ")
                    End If
                    s.Append(city)
                End If

                If Not String.IsNullOrEmpty(region) Then
                    If Not String.IsNullOrEmpty(s.ToString()) Then
                        s.Append(", ")
                    End If
                    s.Append(region)
                End If
            Else

                If subject <> String.Empty Then
                    s.Append(subject & ", ")
                End If
                If region <> String.Empty Then
                    s.Append(region & ", ")
                End If

                If city <> String.Empty Then
                    s.Append(city & ", ")
                End If

                If street <> String.Empty Then
                    s.Append(street & ", ")
                End If
                If home <> String.Empty Then
                    s.Append(home & ", ")
                End If

                If housing <> String.Empty Then
                    s.Append(housing & ", ")
                End If

                If apartment <> String.Empty Then
                    s.Append(apartment & ", ")
                End If
            End If

            ' Removes the ", " that the old form leaves after its last part. Strings of length 0
            ' or 1 are returned unchanged.
            Dim res As String = s.ToString
            If res.Length > 1 Then
                If res(res.Length - 2).ToString = "," Then
                    res = res.Remove(res.Length - 2, 2)
                End If
            End If
            Return res
        End Function

        ''' <summary>
        ''' Проверка окончания слова по допустимым шаблонам
        ''' </summary>
        Private Shared Function CheckEndWords(ByVal text As String, ByVal endWords As String()) As Boolean
            ' Each entry is a regular expression anchored at the end and matched without regard to
            ' case. Entries are patterns, not literal text, and a new Regex is built for each
            ' entry on every call. Returns True at the first match and False when none match or
            ' the array is empty.
            For i As Integer = 0 To endWords.Length - 1
                Dim re As New Regex(endWords(i) & "$", RegexOptions.IgnoreCase)
                If re.Match(text).Success Then Return True
            Next
            Return False
        End Function

        ''' <summary>
        ''' Возвращает признак принадлежности одного из массивов ФИО (отчеств) к списку мужского (женского) рода.
        ''' </summary>
        ''' <param name="middleName">отчество</param>
        ''' <returns>True, если отчество пустое или соответствует одному из шаблонов мужского или женского рода, 
        ''' иначе False</returns>
        Public Shared Function CheckGenderByMiddleName(ByVal middleName As String, ByRef isMale As Boolean, ByRef isFemale As Boolean) As Boolean

            ' Empty or Nothing returns True without touching isMale or isFemale, so they keep
            ' whatever the caller passed in. Otherwise both flags are set from the endings. For
            ' example, "Сергеевич" gives isMale True and isFemale False and returns True. An
            ' unrecognised patronymic sets both flags False and returns False.
            Dim maleEnds() As String = {"вич", "ич", "ьич", "оглы"}
            Dim femaleEnds() As String = {"вна", "чна", "кызы", "кзы"}

            If String.IsNullOrEmpty(middleName) Then Return True

            isMale = CheckEndWords(middleName, maleEnds)
            isFemale = CheckEndWords(middleName, femaleEnds)

            If isMale Or isFemale Then Return True Else Return False

        End Function
        ''' <summary>
        ''' Возвращает признак принадлежности одного из массивов ФИО (отчество) к списку мужского (женского) рода.
        ''' </summary>
        ''' <param name="middleName">отчество</param>
        ''' <returns>True, если отчество пустое или не соответствует ни одному из шаблонов женского рода, 
        ''' иначе False</returns>
        Public Shared Function GetGenderByMiddleName(ByVal middleName As String) As Boolean

            ' True means the patronymic is not recognised as female, which also covers empty and
            ' unknown values. For example, "Ивановна" gives False, while "Петрович" and "" give
            ' True.
            Dim femaleEnds() As String = {"вна", "чна", "кызы", "гызы", "кзы"}

            If String.IsNullOrEmpty(middleName) Then Return True

            Return Not CheckEndWords(middleName, femaleEnds)

        End Function

        ''' <summary>
        ''' Russian plural choice. Last two digits 11–19 always take the "many" form. Otherwise last
        ''' digit 1 takes "one", 2–4 take "few", and the rest take "many". For example, 12 gives
        ''' "часов", 22 gives "часа" and 111 gives "часов". VB Mod keeps the sign, so negative
        ''' numbers give negative remainders and always get "many".
        ''' </summary>
        Public Shared Function GetWordEnding(ByVal num As Integer, ByVal one As String, ByVal few As String, ByVal many As String) As String
            Dim lastdigits As Integer
            lastdigits = num Mod 100
            If lastdigits >= 11 And lastdigits <= 19 Then
                Return many
            End If
            lastdigits = num Mod 10
            Select Case lastdigits
                Case 1 : Return one
                Case 2, 3, 4 : Return few
                Case Else : Return many
            End Select
        End Function

        ''' <summary>
        ''' Получение русского названия дня недели
        ''' </summary>
        ''' <param name="dayOfWeek">день недели</param>
        ''' <returns>название дня недели на русском языке</returns>
        Public Shared Function GetDayOfWeekName(ByVal dayOfWeek As DayOfWeek) As String
            ' Values outside the seven named days, such as a cast integer, give String.Empty.
            Select Case dayOfWeek
                Case DayOfWeek.Sunday
                    Return "Воскресенье"
                Case DayOfWeek.Monday
                    Return "Понедельник"
                Case DayOfWeek.Tuesday
                    Return "Вторник"
                Case DayOfWeek.Wednesday
                    Return "Среда"
                Case DayOfWeek.Thursday
                    Return "Четверг"
                Case DayOfWeek.Friday
                    Return "Пятница"
                Case DayOfWeek.Saturday
                    Return "Суббота"
                Case Else
                    Return String.Empty
            End Select
        End Function

        ''' <summary>
        ''' Возвращает сокращенное наименование организации.
        ''' </summary>
        ''' <param name="fullOrganizationName">Полное наименование организации</param>
        ''' <returns>Сокращенное наименование организации.</returns>
        Public Shared Function GetOrganizationShortName(ByVal fullOrganizationName As String) As String
            ' Searches a lowercased copy, so the match ignores case, then edits the original at
            ' the same index. Only the first key found is replaced, and its first occurrence only.
            ' Longer phrases are added to the dictionary before the shorter ones they contain,
            ' such as "публичное акционерное общество" before "акционерное общество". For example,
            ' 'Общество с ограниченной ответственностью "Альфа"' becomes 'ООО "Альфа"'. A name
            ' with no known phrase comes back unchanged. A Nothing name throws on ToLower.
            Dim curFullName = fullOrganizationName.ToLower
            Dim abbreviations As New Dictionary(Of String, String)
            abbreviations.Add("общество с ограниченной ответственностью", "ООО")
            abbreviations.Add("открытое акционерное общество", "ОАО")
            abbreviations.Add("индивидуальное частное предприятие", "ИЧП")
            abbreviations.Add("индивидуальный частный предприниматель", "ИЧП")
            abbreviations.Add("товарищество с ограниченной ответственностью", "ТОО")
            abbreviations.Add("индивидуальный предприниматель", "ИП")
            abbreviations.Add("публичное акционерное общество", "ПАО")
            abbreviations.Add("закрытое акционерное общество", "ЗАО")
            abbreviations.Add("акционерное общество", "АО")
            abbreviations.Add("управление федеральной налоговой службы", "УФНС")
            abbreviations.Add("инспекция федеральной налоговой службы россии", "ИФНС")
            abbreviations.Add("инспекция федеральной налоговой службы", "ИФНС")
            abbreviations.Add("государственное казенное учреждение", "ГКУ")
            abbreviations.Add("управляющая компания", "УК")
            abbreviations.Add("кредитный потребительский кооператив граждан", "КПКГ")
            abbreviations.Add("кредитный потребительский кооператив", "КПК")

            For Each singleAbbreviation In abbreviations.Keys
                Dim startIndex = curFullName.IndexOf(singleAbbreviation)
                If startIndex <> -1 Then
                    fullOrganizationName = fullOrganizationName.Remove(startIndex, singleAbbreviation.Length)
                    fullOrganizationName = fullOrganizationName.Insert(startIndex, abbreviations(singleAbbreviation))
                    Exit For
                End If
            Next

            Return fullOrganizationName
        End Function

        ''' <summary>
        ''' Возвращает полное наименование организации.
        ''' </summary>
        ''' <param name="shortOrganizationName">Сокращённое наименование организации.</param>
        ''' <returns>Полное наименование организации.</returns>
        Public Shared Function GetOrganizationFullName(ByVal shortOrganizationName As String) As String
            Dim abbreviations As New Dictionary(Of String, String)
            abbreviations.Add("ООО ", "Общество с ограниченной ответственностью ")
            abbreviations.Add("ОАО ", "Открытое акционерное общество ")
            abbreviations.Add("ИЧП ", "Индивидуальное частное предприятие ")
            abbreviations.Add("ТОО ", "Товарищество с ограниченной ответственностью ")
            abbreviations.Add("ИП ", "Индивидуальный предприниматель ")
            abbreviations.Add("ПАО ", "Публичное акционерное общество ")
            abbreviations.Add("ЗАО ", "Закрытое акционерное общество ")
            abbreviations.Add("АО ", "Акционерное общество ")
            abbreviations.Add("УФНС ", "Управление федеральной налоговой службы ")
            abbreviations.Add("ИФНС ", "Инспекция федеральной налоговой службы ")
            abbreviations.Add("ГКУ ", "Государственное казенное учреждение ")
            abbreviations.Add("УК", "Управляющая Компания")
            abbreviations.Add("КПКГ", "Кредитный Потребительский Кооператив Граждан")
            abbreviations.Add("КПК", "Кредитный Потребительский Кооператив")

            ' The match is case-sensitive and takes whole words only. Keys ending in a space match
            ' only an abbreviation followed by a space. "ОАО ", "ПАО " and "ЗАО " come before "АО ",
            ' and "КПКГ" comes before "КПК".
            For Each abbreviation In abbreviations.Keys
                Dim found As Match = Regex.Match(shortOrganizationName, "(?<!\w)" & Regex.Escape(abbreviation) & If(abbreviation.EndsWith(" "), "", "(?!\w)"))
                Dim startIndex = If(found.Success, found.Index, -1)
                If startIndex <> -1 Then
                    ' Uses Remove and Insert at the match index instead of String.Replace, so only
                    ' the matched occurrence changes and the rest of the name keeps its original
                    ' text. For example, "ООО Альфа" becomes "Общество с ограниченной
                    ' ответственностью Альфа", and "ПАО Бета" expands through "ПАО " before "АО "
                    ' is tried.
                    shortOrganizationName = shortOrganizationName.Remove(startIndex, abbreviation.Length)
                    shortOrganizationName = shortOrganizationName.Insert(startIndex, abbreviations(abbreviation))
                    Exit For
                End If
            Next

            Return shortOrganizationName
        End Function

        ''' <summary>
        ''' Возвращает признак принадлежности одного из массивов ФИО к списку мужского (женского) рода.
        ''' </summary>
        ''' <param name="lastName">фамилия</param>
        ''' <returns>True, если фамилия пустая или соответствует одному из шаблонов мужского или женского рода, 
        ''' иначе False. При соответствии шаблону мужского рода isMale = True, женского - isFemale = True</returns>
        Public Shared Function CheckGenderByLastName(ByVal lastName As String, ByRef isMale As Boolean, ByRef isFemale As Boolean) As Boolean

            ' Same contract as CheckGenderByMiddleName, applied to last-name endings. For example,
            ' "Иванов" sets isMale, "Петрова" sets isFemale (it ends in "ва", not "ов"), and
            ' "Шевчук" clears both flags and returns False. Empty or Nothing returns True and
            ' leaves both flags as the caller passed them.
            Dim maleEnds() As String = {"кий", "ов", "ин", "ев"}
            Dim femaleEnds() As String = {"кая", "ова", "ина", "ева"}

            If String.IsNullOrEmpty(lastName) Then Return True

            isMale = CheckEndWords(lastName, maleEnds)
            isFemale = CheckEndWords(lastName, femaleEnds)

            If isMale Or isFemale Then Return True Else Return False

        End Function

        ''' <summary>
        ''' Возвращает строку СНИЛС без форматирования
        ''' </summary>
        ''' <param name="formattedSnils">форматированный вариант снилса</param>
        ''' <returns>сниилс без форматирования</returns>
        Public Shared Function ClearSnilsFormat(ByVal formattedSnils As String) As String
            ' Keeps only the ASCII digits 0–9, so "123-456-789 01" becomes "12345678901". Nothing
            ' gives String.Empty.
            If Not formattedSnils Is Nothing Then
                Return System.Text.RegularExpressions.Regex.Replace(formattedSnils, "[^0-9]", "")
            Else
                Return String.Empty
            End If

        End Function

        ''' <summary>
        ''' Форматирует СНИЛС по схеме 999-999-999 99
        ''' </summary>
        ''' <param name="snils">снилс</param>
        ''' <returns>форматированный снилс</returns>
        Public Shared Function FormatSnils(ByVal snils As String) As String
            ' Each group is filled only when enough digits exist, while the separators are always
            ' written, and digits past the eleventh are dropped. For example, "12345678901" gives
            ' "123-456-789 01". "12345" gives "123--" followed by a space. Nothing gives "--"
            ' followed by a space.
            Dim clearSnils As String = ClearSnilsFormat(snils)
            Dim s() As String = {"", "", "", ""}

            If clearSnils.Length >= 3 Then s(0) = clearSnils.Substring(0, 3)
            If clearSnils.Length >= 6 Then s(1) = clearSnils.Substring(3, 3)
            If clearSnils.Length >= 9 Then s(2) = clearSnils.Substring(6, 3)
            If clearSnils.Length >= 11 Then s(3) = clearSnils.Substring(9, 2)

            Return String.Format("{0}-{1}-{2} {3}", s(0), s(1), s(2), s(3))
        End Function

        ''' <summary>
        ''' Same plural rule as GetWordEnding, with the endings taken from the array: index 0 is
        ''' "one", 1 is "few", 2 is "many". The array needs at least three entries. Negative numbers
        ''' give negative remainders and land on index 2.
        ''' </summary>
        Public Shared Function GetNumEnding(num As Integer, endingsArray As String()) As String
            Dim result As String = String.Empty
            Dim lastNumbers = num Mod 100
            If lastNumbers >= 11 AndAlso lastNumbers <= 19 Then
                result = endingsArray(2)
            Else
                Select Case lastNumbers Mod 10
                    Case 1
                        result = endingsArray(0)
                    Case 2
                        result = endingsArray(1)
                    Case 3
                        result = endingsArray(1)
                    Case 4
                        result = endingsArray(1)
                    Case Else
                        result = endingsArray(2)
                End Select
            End If

            Return result
        End Function

        ''' <summary>
        ''' Decimal Mod keeps the fraction. 21.5 Mod 100 is 21.5 and Mod 10 is 1.5, which matches no
        ''' case and takes index 2. So only whole values reach the "one" and "few" endings.
        ''' </summary>
        Public Shared Function GetNumEnding(num As Decimal, endingsArray As String()) As String
            Dim result As String = String.Empty
            Dim lastNumbers = num Mod 100
            If lastNumbers >= 11 AndAlso lastNumbers <= 19 Then
                result = endingsArray(2)
            Else
                Select Case lastNumbers Mod 10
                    Case 1
                        result = endingsArray(0)
                    Case 2
                        result = endingsArray(1)
                    Case 3
                        result = endingsArray(1)
                    Case 4
                        result = endingsArray(1)
                    Case Else
                        result = endingsArray(2)
                End Select
            End If

            Return result
        End Function

        ''' <summary>
        ''' Метод переводит строку в DateTime
        ''' </summary>
        ''' <param name="value">строковое выражение даты</param>
        ''' <returns>дату</returns>
        ''' <remarks>Дата в строке dd.MM.yyyy</remarks>
        Public Shared Function GetDateFromString(ByVal value As String) As Date
            ' Accepts exactly two-digit day, two-digit month and four-digit year separated by
            ' dots. "5.3.2020"-style input without leading zeros does not parse. On failure
            ' TryParseExact leaves dt at the default Date value (Date.MinValue), which is returned
            ' instead of Nothing.
            Dim dt As Date = Nothing
            Date.TryParseExact(value, "dd.MM.yyyy", CultureInfo.InvariantCulture, DateTimeStyles.None, dt)
            Return dt
        End Function

        ''' <summary>
        ''' Форматирует текст, в котором есть длинное слово, которое не переносится и выходит за 
        ''' границы ячейки
        ''' </summary>
        ''' <param name="text">текст для форматирования</param>
        ''' <param name="maxLength">максимально допустимая длина слова в тексте</param>
        ''' <returns>текст с отформатированным словом</returns>
        Public Shared Function FormatTextWithLongWord(ByVal text As String, ByVal maxLength As Integer) As String
            ' Splitting drops empty entries, so runs of spaces come back as single spaces after
            ' the join. Long words get spaces inserted every maxLength characters, and the extra j
            ' += 1 steps past each inserted space. Trace for "abcdefgh" with maxLength 3: the For
            ' bound is fixed at 8; j=3 gives "abc defgh", then j becomes 4 and steps to 7; j=7
            ' gives "abc def gh"; the next j is 11, past the bound.
            Dim strs = text.Split(" ".ToCharArray(), StringSplitOptions.RemoveEmptyEntries).ToList()

            For i = 0 To strs.Count - 1
                Dim str = strs(i)
                If str.Length > maxLength Then
                    For j = maxLength To str.Length Step maxLength
                        str = str.Insert(j, " ")
                        j += 1
                    Next
                    strs(i) = str
                End If
            Next

            Return String.Join(" ", strs)
        End Function

        ''' <summary>
        ''' Форматирование строки для вывода суммы в рублях и копейках
        ''' </summary>
        ''' <param name="sum">сумма</param>
        ''' <returns>строка форматированной суммы в рублях и копейках</returns>
        Public Shared Function FormatCurrencyRubKop(ByVal sum As Decimal) As String
            ' "N2" formats with the current culture's number separators. Any group separator other
            ' than a plain space becomes a space, the decimal separator becomes " руб. ", and "
            ' коп." is appended. With a culture using "," for groups and "." for decimals, 1234.5
            ' gives "1,234.50", then "1 234.50", then "1 234 руб. 50 коп.".
            Dim decSh = Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator
            Dim groupSh = Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyGroupSeparator

            Dim res = sum.ToString("N2")
            If groupSh <> " " Then
                res = res.Replace(groupSh, " ")
            End If

            res = res.Replace(decSh, " руб. ")
            res = res.Insert(res.Length, " коп.")
            Return res
        End Function

        ''' <summary>
        ''' Форматирование строки для вывода суммы в рублях и копейках
        ''' </summary>
        ''' <param name="sum">сумма</param>
        ''' <returns>строка форматированной суммы в рублях и копейках</returns>
        Public Shared Function FormatCurrencyRubKop(ByVal sum As Double) As String
            ' Double version of the method above. It reads the Number separators, the same ones
            ' that "N2" uses. For example, 0 gives "0 руб. 00 коп.".
            Dim decSh = Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator
            Dim groupSh = Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberGroupSeparator

            Dim res = sum.ToString("N2")
            If groupSh <> " " Then
                res = res.Replace(groupSh, " ")
            End If

            res = res.Replace(decSh, " руб. ")
            res = res.Insert(res.Length, " коп.")
            Return res
        End Function

        ''' <summary>
        ''' Убирает символы-команды из строки
        ''' </summary>
        Public Shared Sub ClearControlCharInString(ByRef text As String)
            ' Drops every character for which Char.IsControl is True, which includes tab, carriage
            ' return and line feed. The caller's variable is replaced through ByRef. A Nothing
            ' string throws when the query enumerates it.
            text = New String((From [char] In text Where Not Char.IsControl([char])).ToArray())
        End Sub

        ''' <summary>
        ''' Убирает символы-команды из строки
        ''' </summary>
        ''' <param name="text">Текст, в котором необходимо удалить символы</param>
        Public Shared Function GetStringWithoutControlChar(text As String) As String
            ' Same filter as ClearControlCharInString, but it returns the result and leaves the
            ' argument as it was.
            Return New String((From [char] In text Where Not Char.IsControl([char])).ToArray())
        End Function

        ''' <summary>
        ''' Возвращает количество значимых разрядов числа
        ''' </summary>
        ''' <param name="value">число </param>
        Public Shared Function GetSignsCount(value As Decimal) As Integer
            ' Returns how many decimal places are needed for a small value to show as non-zero: at
            ' least 2 and at most 9. Zero and values above 1 return 2. For example, 0.004 rounds
            ' to 0 at two places and to 0.004 at three, so the result is 3. Math.Round rounds half
            ' to even, so 0.005 rounds to 0.00 at two places and also gives 3. Values still zero
            ' at nine places, such as 0.0000000001, give 2.
            If value = 0 OrElse value > 1 Then Return 2

            Dim counter As Integer = 2
            While Math.Round(value, counter) = 0
                If counter = 9 Then Return 2

                counter += 1
            End While

            Return counter
        End Function

        ''' <summary>
        ''' Returns a one-element list when the whole string fits, including empty input. Otherwise
        ''' words are packed into lines while text.Length + word.Length &lt; maxStrLen, so a joined
        ''' line with its single space never exceeds maxStrLen. For example, "aa bb cc" with 5 gives
        ''' "aa bb" (2+2 &lt; 5) and "cc" (5+2 is not &lt; 5). Splitting on spaces drops empty
        ''' entries, so runs of spaces do not survive.
        ''' </summary>
        Public Shared Function DivideStringByLength(str As String, maxStrLen As Integer) As System.Collections.Generic.List(Of String)
            Dim result As New List(Of String)

            If str.Length <= maxStrLen Then
                result.Add(str)

                Return result
            End If

            Dim text = String.Empty

            Dim strWords As List(Of String) = str.Split(" ".ToCharArray(), StringSplitOptions.RemoveEmptyEntries).ToList

            For Each singleWord In strWords
                If (text.Length + singleWord.Length) < maxStrLen Then
                    If text.Length = 0 Then
                        text = singleWord
                    Else
                        text = $"{text} {singleWord}"
                    End If
                Else
                    ' When a word does not fit, the current line is closed. A word that starts a
                    ' new line is first cut to maxStrLen characters. Whatever is still longer than
                    ' maxStrLen is then chopped into full-length pieces, and the leftover piece
                    ' starts the next line.
                    Dim restWord = singleWord
                    If text.Length = 0 Then
                        text = New String(restWord.Take(maxStrLen).ToArray())
                        restWord = New String(restWord.Skip(maxStrLen).ToArray())
                    End If

                    result.Add(text)
                    text = String.Empty

                    While restWord.Length > maxStrLen
                        result.Add(New String(restWord.Take(maxStrLen).ToArray()))
                        restWord = New String(restWord.Skip(maxStrLen).ToArray())
                    End While

                    text = restWord
                End If
            Next

            If Not String.IsNullOrEmpty(text) Then
                result.Add(text)
            End If

            Return result
        End Function

        ''' <summary>
        ''' Same packing as DivideStringByLength, but it measures rendered pixel width with
        ''' GetTextWidth for the given font instead of counting characters. Each candidate line is
        ''' measured with its joining space. A word wider than the limit is shortened one character
        ''' at a time from its end until it fits, and the removed tail is treated the same way. So
        ''' the cost grows with the number of characters trimmed, one MeasureText call each.
        ''' </summary>
        Public Shared Function DivideStringByWidth(str As String, maxStrWidth As Integer, font As Drawing.Font) As System.Collections.Generic.List(Of String)
            Dim result As New List(Of String)
            Dim textWidth = GetTextWidth(str, font)

            If textWidth <= maxStrWidth Then
                result.Add(str)

                Return result
            End If

            Dim text = String.Empty

            Dim strWords As List(Of String) = str.Split(" ".ToCharArray(), StringSplitOptions.RemoveEmptyEntries).ToList

            For Each singleWord In strWords
                If text.Length = 0 Then
                    textWidth = GetTextWidth(singleWord, font)
                Else
                    textWidth = GetTextWidth($"{text} {singleWord}", font)
                End If

                If textWidth <= maxStrWidth Then
                    If text.Length = 0 Then
                        text = singleWord
                    Else
                        text = $"{text} {singleWord}"
                    End If
                Else
                    Dim restWord = singleWord
                    If text.Length = 0 Then
                        text = restWord
                        ' Finds the longest prefix of the word that fits by trimming from the end.
                        ' Skip then moves past exactly that many characters, so no character is
                        ' lost or repeated.
                        While GetTextWidth(text, font) > maxStrWidth
                            text = text.Substring(0, text.Length - 1)
                        End While

                        restWord = New String(restWord.Skip(text.Length).ToArray())
                    End If

                    result.Add(text)
                    text = String.Empty

                    ' Splits the leftover into prefixes that each fit the width, until what
                    ' remains fits on its own line and becomes the next text.
                    While GetTextWidth(restWord, font) > maxStrWidth
                        text = restWord
                        While GetTextWidth(text, font) > maxStrWidth
                            text = text.Substring(0, text.Length - 1)
                        End While

                        restWord = New String(restWord.Skip(text.Length).ToArray())
                        result.Add(text)
                    End While

                    text = restWord
                End If
            Next

            If Not String.IsNullOrEmpty(text) Then
                result.Add(text)
            End If

            Return result
        End Function

        Public Shared Function GetTextWidth(str As String, font As Drawing.Font) As Integer
            ' Width in pixels that TextRenderer measures for the string in this font.
            Return System.Windows.Forms.TextRenderer.MeasureText(str, font).Width
        End Function

        Public Shared Function GetPercentString(percent As Decimal) As String
            If percent = 0 OrElse percent = 100 Then
                ' 0 and 100 use the default Decimal formatting, which keeps the stored scale:
                ' 100.00 gives "100.00%" and 0 gives "0%".
                Return $"{percent}%"
            End If

            ' Other values get at most two decimals, with trailing zeros dropped, using the
            ' current culture's decimal separator. For example, 12.5 gives "12.5%", 33.333 gives
            ' "33.33%" and 7 gives "7%".
            Return $"{percent:0.##}%"
        End Function

        Public Shared Function GetPercent(totalSum As Decimal, sumForPercent As Decimal) As Decimal
            ' Returns sumForPercent as a percentage of totalSum, truncated toward zero to two
            ' decimals rather than rounded. For example, total 300 and part 100 give one percent =
            ' 3, then 100 / 3 = 33.333…, then Floor(3333.33) = 3333, so the result is 33.33. A
            ' part of -100 gives -33.33. A zero part returns 0 even when the total is 0. A zero
            ' total with a non-zero part throws DivideByZeroException.
            If sumForPercent = 0 Then Return 0

            Dim onePercentSum = totalSum / 100
            Dim percentForSum = sumForPercent / onePercentSum

            Return (Math.Sign(percentForSum) * Math.Floor(Math.Abs(percentForSum) * 100)) / 100
        End Function

        Public Shared Function StringToNullableDateTime(dateStr As String) As Nullable(Of DateTime)
            Dim res As Date = Nothing

            ' Parses with the current culture's date formats. Unlike GetDateFromString, a failed
            ' or empty parse gives a Nullable with no value instead of a default date.
            If (Date.TryParse(dateStr, res)) Then
                Return res
            End If

            Return Nothing
        End Function

        Public Shared Function ToRomanNumber(number As Integer) As String
            ' Builds the numeral by greedy subtraction of the largest value, including the
            ' subtractive pairs CM, CD, XC, XL, IX and IV, and recurses on the remainder. 0 gives
            ' an empty string, and values outside 0–3999 throw. For example, 1994 becomes "M" +
            ' 994, then "CM" + 94, then "XC" + 4, then "IV", giving "MCMXCIV". Recursion depth is
            ' one call per letter, at most 15 for 3888.
            If number < 0 OrElse number > 3999 Then
                Throw New ArgumentOutOfRangeException("number", "Укажите число в диапазоне [0 — 3999].")
            End If

            If number < 1 Then
                Return String.Empty
            End If
            If number >= 1000 Then
                Return "M" & ToRomanNumber(number - 1000)
            End If
            If number >= 900 Then
                Return "CM" & ToRomanNumber(number - 900)
            End If
            If number >= 500 Then
                Return "D" & ToRomanNumber(number - 500)
            End If
            If number >= 400 Then
                Return "CD" & ToRomanNumber(number - 400)
            End If
            If number >= 100 Then
                Return "C" & ToRomanNumber(number - 100)
            End If
            If number >= 90 Then
                Return "XC" & ToRomanNumber(number - 90)
            End If
            If number >= 50 Then
                Return "L" & ToRomanNumber(number - 50)
            End If
            If number >= 40 Then
                Return "XL" & ToRomanNumber(number - 40)
            End If
            If number >= 10 Then
                Return "X" & ToRomanNumber(number - 10)
            End If
            If number >= 9 Then
                Return "IX" & ToRomanNumber(number - 9)
            End If
            If number >= 5 Then
                Return "V" & ToRomanNumber(number - 5)
            End If
            If number >= 4 Then
                Return "IV" & ToRomanNumber(number - 4)
            End If
            If number >= 1 Then
                Return "I" & ToRomanNumber(number - 1)
            End If

            Throw New NotSupportedException("Конвертация числа к римскому - не поддерживаемое состояние достигнуто.")
        End Function

    End Class
End Namespace
