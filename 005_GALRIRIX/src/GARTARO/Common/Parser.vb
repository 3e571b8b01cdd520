' Extracts pieces of Russian free-text records with regular expressions: postal index, city,
' region, country, the street part of an address, phone, passport number, series and issuer, a
' date, a 20-digit account and a bank name. All members are shared and keep no state, and the
' shared pattern strings are combined inside the methods. GetAddress and GetAddressWithCountry
' first take the street-onward tail of the text. They then ask GetPostIndex, GetRegion, GetCity
' and GetCountry for their pieces and peel each one off the edges through ReplaceIfExists, which
' escapes the piece with Pattern2String. GetPhone depends on GetAddress, because it searches only
' the text after the returned address.
Imports System.Text.RegularExpressions
Imports System.Text

Namespace GARTARO.Common
Public Class Parser

    ' получение ГОРОДА из адреса

    Private Shared CityPattern As String = "(([\. ]|)([гГ][\. ]+|[гГ][оО][рР][оО][дД]\s+|[^а-яёА-ЯЁ][пП][\. ]+|[пП][оО][сС][\. ]+|[сС][\. ]+|[пП][гГ][тТ][\. ]*|[\s\,][аА][уУ][лЛ]\s|[^а-яёА-ЯЁ]д[\. ]+)[а-яёА-ЯЁ\-]{1,}(\s[^ул][а-яёА-ЯЁ]{2,})?)|([сС][еЕ][лЛ][оО]+ [а-яёА-ЯЁ]*)|([а-яёА-ЯЁ\-]{1,}\s[пП][гГ][тТ][\. ]*)\s*[\w \.\-\d\/]*"
    ' Черновский г, Красноярск г, Красноярский кр, Россия
    Private Shared CityAddressPattern As String = "[\w \.\-\d\/]*\s*(([\. ]|)([гГ][\. ]+|[гГ][оО][рР][оО][дД]\s+|[^а-яёА-ЯЁ][пП][\. ]+|[пП][оО][сС][\. ]+|[сС][\. ]+|[пП][гГ][тТ][\. ]*|\s[аА][уУ][лЛ]\s|[^а-яёА-ЯЁ]д[\. ]+)[а-яёА-ЯЁ\-]{1,}(\s[^ул][а-яёА-ЯЁ]{2,})*)\s*[\w \.\-\d\/]*"

    'для определения региона
    Private Shared RegionPattern As String = "([оО][бБ][лЛ]\.|[оО][бБ][лЛ][аА][сС][тТ][ьЬиИ]+ [а-яёА-ЯЁ]*)|" &
                                               "([кК][рР][аА][йЙяЯ]+ [а-яёА-ЯЁ]*)|" &
                                               "([рР][аА][йЙ][оО][нН]+ [а-яёА-ЯЁ]*)|" &
                                               "([рР][еЕ][сС]\.|[рР][еЕ][сС][пП][уУ][бБ][лЛ][иИ][кК][аА]+ [а-яёА-ЯЁ]*)|" &
                                               "РО([,\.]|\s+)|" &
                                               "РБ([,\.]|\s+)|" &
                                               "РТ([,\.]|\s+)|" &
                                               "ЧР([,\.]|\s+)|" &
                                               "РМЭ([,\.]|\s+)|" &
                                               "УР([,\.]|\s+)|" &
                                               "ХМАО([,\.]|\s+)|" &
                                               "РС ?\(Я\)([,\.]|\s+)|" &
                                               "ЧАО([,\.]|\s+)|" &
                                               "ЕАО([,\.]|\s+)|" &
                                               "РД([,\.]|\s+)|" &
                                               "КБР([,\.]|\s+)|" &
                                               "МО([,\.]|\s+)|" &
                                               "РА([,\.]|\s+)|" &
                                               "([а-яёА-ЯЁ]+ ([оО][бБ][лЛ]\.|[оО][бБ][лЛ]([аА][сС][тТ][ьЬиИ])?|[кК][рР][аА][яЯйЙ]|[рР][еЕ][сС][пП][\.\s]))|" &
                                               "([\[а-яёА-ЯЁ\]\s\-]*[рР][еЕ][сС][пП][уУ][бБ][лЛ][иИ][кК][аА][\[а-яёА-ЯЁ\] \-]*)|" &
                                               "([а-яёА-ЯЁ]+ ([рР]-[нН]|[рР][аА][йЙ][оО][нН][аА]?))"

    ' определить УЛИЦУ
    Private Shared AddressPattern As String = "[\w\s\.\-\d\/\\]*([^а-яёА-ЯЁ]ул[\. ]|улица|пл[\. ]|пр[\. ]|[\[а-яёА-ЯЁ\]\s\-]*(аллея|ал[\. ]|взвоз|взв[\. ]|въезд|взд[\. ]|заезд|ззд[\. ]|километр|км[\. ]|" &
                                                  "кольцо|к-цо|коса|линия|лн[\. ]|магистраль|мгстр[\. ]|переезд|пер-д|переулок|пер[\. ]|площадка|пл-ка|площадь|просек|пр-к|просека|пр-ка|" &
                                                  "проселок|пр-лок|проулок|проул[\. ]|разъезд|рзд[\. ]|ряды|ряд|сквер|с-р|спуск|с-к|съезд|сзд[\. ]|тракт|тупик|туп[\. ]|пр-т|" &
                                                  "проспект|пер-к|пер[^а-яёА-ЯЁ][\. ]?|переулок|б-р|бул[\. ]|бульв[\. ]|бульвар|ш\.|шоссе|мкр[\. ]|мкрн[\. ]|микрорайон|наб[\. ]|" &
                                                  "набережная|пр-д|проезд)|д[\. ]+\d|стр\.|корп|[^а-яёА-ЯЁ]кор|к\.|кв\.|оф\.|ком\.|каб\.|офис|к\.|а\/я).*"  ' добавляем "домовладения", "строения", "корпуса", "квартиры", "офисы", "коммуты", "офис (кабинеты)", "корпуса", "а/я"

    ''' <summary>
    ''' Has the same marker alternatives as AddressPattern but no leading run, so a match starts at
    ''' the marker itself; GetCity uses it to cut a street tail off a city match.
    ''' </summary>
    Private Shared StreetPattern As String = "([^а-яёА-ЯЁ]ул[\. ]|улица|пл[\. ]|пр[\. ]|[\[а-яёА-ЯЁ\]\s\-]*(аллея|ал[\. ]|взвоз|взв[\. ]|въезд|взд[\. ]|заезд|ззд[\. ]|километр|км[\. ]|" &
                                                          "кольцо|к-цо|коса|линия|лн[\. ]|магистраль|мгстр[\. ]|переезд|пер-д|переулок|пер[\. ]|площадка|пл-ка|площадь|просек|пр-к|просека|пр-ка|" &
                                                          "проселок|пр-лок|проулок|проул[\. ]|разъезд|рзд[\. ]|ряды|ряд|сквер|с-р|спуск|с-к|съезд|сзд[\. ]|тракт|тупик|туп[\. ]|пр-т|" &
                                                          "проспект|пер-к|пер[^а-яёА-ЯЁ][\. ]?|переулок|б-р|бул[\. ]|бульв[\. ]|бульвар|ш\.|шоссе|мкр[\. ]|мкрн[\. ]|микрорайон|наб[\. ]|" &
                                                          "набережная|пр-д|проезд)|д[\. ]+\d|стр\.|корп|[^а-яёА-ЯЁ]кор|к\.|кв\.|оф\.|ком\.|каб\.|офис|к\.|а\/я).*"    ' добавляем "домовладения", "строения", "корпуса", "квартиры", "офисы", "коммуты", "офис (кабинеты)", "корпуса", "а/я"

    ''' <summary>
    ''' Allows an optional "тел."/"тел "/"телефон " prefix, an optional 8 or +country code, an
    ''' optional bracket or dash around a 1–6 digit code, and then at least five digits, dashes or
    ''' spaces. The minimum is one digit plus five such characters, so a six-digit index like 660000
    ''' also matches ("6" + "60000").
    ''' </summary>
    Private Shared ТЕЛЕФОН As String = "((тел\.\s?)|(тел\s)|(телефон\s))?(8|\+[0-9]{1,4})?(\s+)?[\-\(]?[0-9]{1,6}[\-\)]?(\s+)?[0-9\-\s]{5,}"

    ''' <summary>
    ''' ОБЩИЙ ДЛЯ ВСЕХ
    ''' </summary>
    ''' <param name="text"></param>
    ''' <param name="patterns">regex</param>
    ''' <param name="options"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetTextEntry(text As String, patterns As String, Optional options As RegexOptions = RegexOptions.None) As String
        ' A new Regex is built on every call and only the first match is used, trimmed of commas
        ' and spaces at both ends. No match gives the empty Match, whose Value is "".
        Dim regex As Regex = New Regex(patterns, options)
        Return regex.Match(text).Value.Trim(New Char() {","c, " "c})
    End Function

    ''' <summary>
    ''' получение почтового индекса
    ''' </summary>
    ''' <param name="text"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetPostIndex(text As String) As String
        ' The pattern is not anchored, so for a longer digit run, such as a 20-digit account, it
        ' returns the run's first six digits.
        Return GetTextEntry(text, "(\d{6,6})")
    End Function

    ''' <summary>
    ''' получение ГОРОДА из адреса
    ''' </summary>
    ''' <param name="text">текст с адресом</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetCity(text As String) As String
        ' CityPattern is wrapped twice as value1 and value2 with optional commas between. Both
        ' groups must match, so text with only one settlement marker leaves both empty and falls
        ' through to the single-match search.
        Dim queryGetCity As New Regex(String.Format("(?<value1>{0}),*(?<value2>{0}),*", CityPattern))
        Dim result As String = String.Empty
        Dim value1 As String = queryGetCity.Match(text).Groups("value1").Value
        Dim value2 As String = queryGetCity.Match(text).Groups("value2").Value

        ' GetRegion returns these four names as the region, so when the first hit is one of them
        ' only the second hit is kept as the city.
        If IsMoscowSPbSebastopol(value1) Then
            result = value2
        Else
            If Not String.IsNullOrEmpty(value1) Then
                ' IIf returns Object, hence ToString. The composite match needs both groups, so a
                ' non-empty value1 comes with a value2 and the result reads "first, second".
                result = value1 & IIf(String.IsNullOrEmpty(value2), "", ", ").ToString
            End If
            result += value2
        End If

        ' A result from the double match is returned as is, without the street stripping applied
        ' below.
        If result.Length > 0 Then
            Return result
        End If

        result = GetTextEntry(text, CityPattern)

        ' A result of three characters or fewer, including no match, falls back to the wider
        ' CityAddressPattern.
        If result.Length > 3 Then
            ' StreetPattern with IgnoreCase finds the first street marker and everything after it
            ' inside the city match; Replace then removes that tail, and any other occurrence of
            ' it, from the result.
            Dim street As String = GetTextEntry(result, StreetPattern, RegexOptions.IgnoreCase)
            If Not String.IsNullOrEmpty(street) Then
                result = result.Replace(street, String.Empty).Trim()
            End If
            Return result
        Else
            result = GetTextEntry(text, CityAddressPattern)
            Dim street As String = GetTextEntry(result, StreetPattern, RegexOptions.IgnoreCase)
            If Not String.IsNullOrEmpty(street) Then
                result = result.Replace(street, String.Empty).Trim()
            End If
            Return result
        End If
    End Function

    ''' <summary>
    ''' Проверить на вхождение региона с названием Москва, Санкт-Петербург или Севастополь
    ''' </summary>
    ''' <param name="region">регион</param>
    ''' <returns></returns>
    Private Shared Function IsMoscowSPbSebastopol(region As String) As Boolean
        ' This is a case-insensitive substring test, so "г. Москва" and "Москва г" both count, and
        ' an empty value gives False.
        Dim rxMoscowSPbSebastopol As New Regex("москва|санкт-петербург|севастополь|байконур", RegexOptions.IgnoreCase)
        Return rxMoscowSPbSebastopol.IsMatch(region)
    End Function

    Public Shared Function GetRegion(text As String) As String
        ' Uses the same double pattern as GetCity, but only value1 is read. It becomes the region
        ' only when it names one of the four cities in IsMoscowSPbSebastopol, so with "г. Москва,
        ' г. Зеленоград" the region is "г. Москва".
        Dim queryGetRegion As New Regex(String.Format("(?<value1>{0}),*(?<value2>{0}),*", CityPattern))
        Dim result As String = queryGetRegion.Match(text).Groups("value1").Value

        If Not IsMoscowSPbSebastopol(result) Then
            result = String.Empty
        End If

        If result.Length > 0 Then
            Return result
        Else
            ' The boundary wrapper requires the start, whitespace or a comma before a region
            ' match, so a region form cannot begin inside a longer word.
            Dim regionPatternText As String = "(^|\s|,)(" & RegionPattern & ")(\s|,|$)"
            Dim regionRegex As New Regex(regionPatternText)

            If regionRegex.Match(text).Success Then
                ' The bare RegionPattern is rerun on each bounded match to drop the boundary
                ' characters. MatchCollection2String joins every inner hit found in that match,
                ' and the outer loop joins the matches with ", ".
                Dim innerRegex As New Regex(RegionPattern)
                Dim regionString As String = String.Empty
                Dim matches As MatchCollection = regionRegex.Matches(text)
                For Each regionMatch As Match In matches
                    Dim innerMatch As Match = innerRegex.Match(regionMatch.Value.ToString)
                    If Not String.IsNullOrEmpty(regionString) Then
                        regionString += ", "
                    End If
                    regionString += MatchCollection2String(innerMatch)
                Next
                Return regionString
            Else
                Return result
            End If
        End If
    End Function

    Public Shared Function GetCountry(text As String) As String
        ' Returns the first country name as it is written in the input, e.g. "Россия", or "" when
        ' none occurs.
        Dim regexCountry As New Regex("рф|российская федерация|россия", RegexOptions.IgnoreCase)
        Dim matchResult As Match = regexCountry.Match(text)
        Dim result As String = String.Empty
        If (Not matchResult Is Nothing) AndAlso (matchResult.Success) Then
            result = matchResult.Value
        End If
        Return result
    End Function

    ''' <summary>
    ''' вернуть адрес
    ''' </summary>
    ''' <param name="text">текст с адресом</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetAddress(text As String) As String
        Dim addressRegex As String = AddressPattern
        Dim address As String = GetTextEntry(text, addressRegex, RegexOptions.IgnoreCase)

        If Not String.IsNullOrEmpty(address) Then
            address = address.Trim()
        End If

        ' When a street part was found, phone, index, region and city are all read from that tail
        ' and peeled in that order. ReplaceIfExists removes a piece only at the start or end, so a
        ' piece in the middle stays.
        If Not String.IsNullOrEmpty(address) Then
            Dim regexPhone As New Regex(ТЕЛЕФОН)
            Dim phone As String = MatchCollection2String(regexPhone.Match(address))
            Dim index As String = GetPostIndex(address)
            Dim region As String = GetRegion(address)
            Dim city As String = GetCity(address)

            address = ReplaceIfExists(phone, address)
            address = ReplaceIfExists(index, address)
            address = ReplaceIfExists(region, address)
            address = ReplaceIfExists(city, address)
        Else
            ' With no street part the whole text is used. The index is removed before the phone
            ' search, so a six-digit index standing at an edge is no longer there for ТЕЛЕФОН to
            ' take as a phone.
            Dim index As String = GetPostIndex(text)
            Dim region As String = GetRegion(text)
            Dim city As String = GetCity(text)
            address = text
            address = ReplaceIfExists(index, address)
            Dim regexPhone As New Regex(ТЕЛЕФОН)
            Dim phone As String = MatchCollection2String(regexPhone.Match(address))

            address = ReplaceIfExists(region, address)
            address = ReplaceIfExists(city, address)
            address = ReplaceIfExists(phone, address)
        End If

        Return address
    End Function

    ''' <summary>
    ''' вернуть адрес
    ''' </summary>
    ''' <param name="text">текст с адресом</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetAddressWithCountry(text As String) As String
        ' Unlike GetAddress, this falls back to the whole text and recomputes each piece from the
        ' string reduced so far. It also removes the country between the index and the region.
        Dim addressRegex As String = AddressPattern
        Dim address As String = GetTextEntry(text, addressRegex, RegexOptions.IgnoreCase)

        If String.IsNullOrEmpty(address) Then
            address = text
        End If

        address = address.Trim()

        Dim regexPhone As New Regex(ТЕЛЕФОН)
        address = ReplaceIfExists(MatchCollection2String(regexPhone.Match(address)), address)
        address = ReplaceIfExists(GetPostIndex(address), address)
        address = ReplaceIfExists(GetCountry(address), address)
        address = ReplaceIfExists(GetRegion(address), address)
        address = ReplaceIfExists(GetCity(address), address)

        Return address
    End Function

    Private Shared Function ReplaceIfExists(pattern As String, s As String) As String
        ' Removes the literal piece only as a prefix or suffix, then strips comma runs with their
        ' whitespace from both ends. Trace: piece "660000" in "660000, ул. Ленина, 1" leaves ",
        ' ул. Ленина, 1", and the comma strip gives "ул. Ленина, 1".
        Dim regex As New Regex("^(\s*,\s*)+")
        Dim regexEnd As New Regex("(\s*,\s*)+$")
        ' An empty piece returns s untouched and untrimmed.
        If Not String.IsNullOrEmpty(pattern) Then
            Dim reg As New Regex("^" & Pattern2String(pattern))
            Dim regEnd As New Regex(Pattern2String(pattern) & "$")
            s = reg.Replace(s, "")
            s = regEnd.Replace(s, "")
            s = (regex.Replace(s, ""))
            s = (regexEnd.Replace(s, ""))
            If Not String.IsNullOrEmpty(s) Then
                Return s.Trim()
            End If
        End If
        Return s
    End Function

    Private Shared Function Pattern2String(pattern As String) As String
        ' Escapes regex metacharacters so the extracted piece is matched literally by
        ' ReplaceIfExists.
        Dim searchPattern As New StringBuilder()
        searchPattern.Append(pattern)
        ' Backslashes must be doubled first, otherwise the backslashes added by the later
        ' replacements would be doubled as well.
        searchPattern.Replace("\", "\\")
        searchPattern.Replace(Chr(171), "\" & Chr(171))
        searchPattern.Replace(Chr(187), "\" & Chr(187))
        searchPattern.Replace("/", "\/")
        searchPattern.Replace("(", "\(")
        searchPattern.Replace(")", "\)")
        searchPattern.Replace("?", "\?")
        searchPattern.Replace("""", "\""")
        searchPattern.Replace("|", "\|")
        searchPattern.Replace(":", "\:")
        searchPattern.Replace("*", "\*")
        searchPattern.Replace("$", "\$")
        searchPattern.Replace("^", "\^")
        searchPattern.Replace("+", "\+")
        searchPattern.Replace("[", "\[")
        searchPattern.Replace("]", "\]")
        searchPattern.Replace(".", "\.")

        Return searchPattern.ToString()
    End Function

    Public Shared Function GetPhone(text As String) As String
        Dim address As String = GetAddress(text)
        ' The phone is searched only after the first occurrence of the address. When GetAddress
        ' returns "", IndexOf gives 0 and the whole text is searched.
        Dim actualPhone As String = text.Remove(0, text.IndexOf(address) + address.Length)

        Dim regexPhone As New Regex(ТЕЛЕФОН)
        ' All phone-like runs after the address are joined with ", ", and the "тел"/"телефон"
        ' prefixes are then removed from the joined string.
        Dim phone As String = MatchCollection2String(regexPhone.Match(actualPhone))

        Dim regexTelephonePrefixRemove As New Regex("(тел\.\s?)|(тел\s)|(телефон\s)")
        phone = regexTelephonePrefixRemove.Replace(phone, "")

        If Not String.IsNullOrEmpty(phone) Then
            phone = phone.Trim()
        End If

        Return phone
    End Function

    ''' <summary>
    ''' Получить все совпадения в коллекции матчей в виде строки
    ''' </summary>
    ''' <param name="result">результат поиска всех совпадений</param>
    ''' <returns>Все совпадения, разделенные ", "</returns>
    Private Shared Function MatchCollection2String(result As Match) As String
        ' Walks NextMatch from the given match, appending each trimmed value and ", ". The final
        ' trim removes the trailing separator, e.g. hits "12-34-56" and "8 999 123" give
        ' "12-34-56, 8 999 123".
        Dim current As String = result.Value.ToString().Trim() & ", "

        While True
            result = result.NextMatch()
            If Not result.Success Then
                Exit While
            End If
            current += result.Value.Trim() & ", "
        End While

        Return current.Trim(New Char() {","c, " "c})
    End Function

    ''' <summary>
    ''' получение №№ спортзала
    ''' </summary>
    ''' <param name="text">текст с номером зала</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetFirstNumber(text As String) As Long
        ' Takes the first "№" followed by digits, with spaces allowed between; TryParse then turns
        ' the digits into a number.
        Dim numberRegex As String = "№\s*(?<value>\d+)"
        Dim pr As New Regex(numberRegex)
        Dim val As String = pr.Match(text).Groups.Item("value").Value.Trim()
        Dim ret As Long = -1

        ' A missing "№" number, or one too large for Long, gives -1.
        If Not Long.TryParse(val, ret) Then ret = -1

        Return ret
    End Function

    ''' <summary>
    ''' получение номера паспорта
    ''' </summary>
    ''' <param name="text">текст с номером паспорта</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetNumberPassport(text As String) As String
        ' Six digits delimited on the left by whitespace, №, a comma, a semicolon or the start,
        ' and on the right by whitespace, a comma, a semicolon or the end. Six digits inside a
        ' longer number are therefore skipped, e.g. "4510 123456, ..." gives "123456".
        Dim numberRegex As String = "((\s|№|,|;|^)(?<value>\d{6,6}?)(\s|,|;|$))"
        Dim pr As Regex = New Regex(numberRegex)
        Return pr.Match(text).Groups("value").Value.Trim()
    End Function

    ''' <summary>
    ''' получение серии паспорта
    ''' </summary>
    ''' <param name="text">текст с серией паспорта</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetSeriesPassport(text As String) As String
        ' Four digits with the same delimiters, e.g. "4510 123456" gives "4510".
        Dim seriesRegex As String = "((\s|№|,|;|^)(?<value>\d{4,4}?)(\s|,|;|$))"
        Dim pr As New Regex(seriesRegex)
        Dim result As String = pr.Match(text).Groups("value").Value.Replace(" ", "").Trim()
        Dim prBeginEnd As New Regex("^\d{4}$")
        ' No match leaves "", which fails this check, so the method returns "".
        If prBeginEnd.IsMatch(result) = True Then
            Return result
        End If

        Return System.String.Empty
    End Function

    ''' <summary>
    ''' получение выдан ... (для паспорта)
    ''' </summary>
    ''' <param name="text">текст с паспортными данными</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetGivenPassport1(text As String) As String
        ' Matches "выдан" in any letter case and returns the rest of the text after it. Since .
        ' stops at newlines and $ is the string end, the word must lie on the last line.
        Dim givenRegex As String = "((В|в)(Ы|ы)(Д|д)(А|а)(Н|н)(?<value>.*?)$)"
        Dim pr As New Regex(givenRegex)
        Return pr.Match(text).Groups("value").Value.Trim()
    End Function

    ''' <summary>
    ''' получение выдан ... (для паспорта)
    ''' </summary>
    ''' <param name="text">текст с паспортными данными</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetGivenPassport2(text As String) As String
        ' Takes the text after the first six-digit run, normally the passport number, skipping an
        ' optional comma and spaces around it; this also has to reach the last line.
        Dim regexGivenPassport As New Regex("(\d{6,6}\s*(,)?\s*(?<value>.*?)$)", RegexOptions.IgnoreCase)
        Dim givenMatch As Match = regexGivenPassport.Match(text)

        If Not givenMatch.Success Then
            Return String.Empty
        End If
        Dim result As String = givenMatch.Result("${value}")
        ' Removes the first "выдан" (5 letters) wherever it is. Trace: "4510 123456, выдан ОВД"
        ' gives value "выдан ОВД", then " ОВД", and the trim leaves "ОВД".
        Dim index As Integer = result.ToLower().IndexOf("выдан")

        If index <> -1 Then
            result = result.Remove(index, 5)
        End If

        Return result.Trim(", ;".ToCharArray())
    End Function

    ''' <summary>
    ''' получение выдан ... (для паспорта)
    ''' </summary>
    ''' <param name="text">текст с паспортными данными</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetGivenPassport(text As String) As String
        ' The explicit "выдан" form wins, and the text-after-number form is only a fallback when
        ' the first one is empty.
        Dim result1 As String = GetGivenPassport1(text)
        If result1 <> String.Empty Then
            Return result1
        End If
        Return GetGivenPassport2(text)
    End Function

    ''' <summary>
    ''' получение даты
    ''' </summary>
    ''' <param name="text">текст</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetData(text As String) As String
        ' The dots are unescaped, so the date is two digits, any character, two digits, any
        ' character and four digits; slashes or dashes also pass, and values are not
        ' range-checked.
        Return GetTextEntry(text, "(\d{2,2}.\d{2,2}.\d{4,4})")
    End Function

    ''' <summary>
    ''' получение счета
    ''' </summary>
    ''' <param name="text">текст</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetAccount(text As String) As String
        ' Takes the first 20 consecutive digits; a longer digit run gives its first 20.
        Return GetTextEntry(text, "(\d{20})")
    End Function

    ''' <summary>
    ''' получение банка
    ''' </summary>
    ''' <param name="text">текст</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetBank(text As String) As String
        ' Takes the text after "банк:" in any letter case, lazily up to the earliest of the end, a
        ' comma, "расч", "р.", "р\", "р/", "счет" or a run of 5–20 digits. For example, "Банк:
        ' Северный, р/с ..." gives "Северный".
        Dim regexBank As New Regex("(Б|б)(А|а)(Н|н)(К|к):\s*(?<bank>.*?)($|,|расч|р\.|р\\|р/|счет|\d{5,20})")
        Dim matchResult As Match = regexBank.Match(text)
        If Not matchResult.Success Then
            Return String.Empty
        End If
        Return matchResult.Result("${bank}")
    End Function
End Class
End Namespace
