' Maps region names, numeric codes and court case prefixes onto entries of
' RegionAddressDictionary.AllAddressRegion, and every lookup is a linear FirstOrDefault over that
' list by Name or Code. Name lookups lowercase both sides. They can also strip administrative
' words such as "область" or "респ." through the private RemoveRegionDescr regex, so free-form
' address text can still match list names. Debtor rows are resolved through their stored region
' fields, and procedure rows through the court prefix parsed from the case number and translated
' by GetRegionCodeByCourt. All members are Shared and keep no state.
Imports System.Text.RegularExpressions

Public Class RegionAddressHelper

    ''' <summary>
    ''' Compares names with plain =, without the lowercasing or descriptor stripping that
    ''' CodeByRegion and GetRegionInfo apply, so it can report a name missing that those methods
    ''' would still find.
    ''' </summary>
    Public Shared Function RegionInListRegion(region As String) As Boolean

        Dim reg = RegionAddressDictionary.AllAddressRegion.FirstOrDefault(Function(x) x.Name = region)

        Return reg IsNot Nothing

    End Function

    ''' <summary>
    ''' Codes in the list are two-character strings, so a single-digit input is zero-padded first: 5
    ''' becomes "05", while 77 stays "77". If no entry has that code, the result is String.Empty.
    ''' </summary>
    Public Shared Function RegionByCode(ByVal code As Integer) As String
        Dim codeString As String = String.Empty
        If code < 10 Then
            codeString = $"0{code}"
        Else
            codeString = code.ToString()
        End If
        Dim vregion As RegionInfo = RegionAddressDictionary.AllAddressRegion.FirstOrDefault(Function(x) x.Code = codeString)
        If Not vregion Is Nothing Then
            Return vregion.Name
        Else
            Return String.Empty
        End If
    End Function
    ''' <summary>
    ''' Null or empty input returns Nothing, but a failed match returns String.Empty, so callers
    ''' must handle both. A lowercase exact match is tried first. Only if it fails and
    ''' withRemoveRegionDescr is set are descriptors stripped from both sides and the names compared
    ''' again.
    ''' </summary>
    Public Shared Function CodeByRegion(region As String, Optional withRemoveRegionDescr As Boolean = False) As String

        If String.IsNullOrEmpty(region) Then
            Return Nothing
        End If


        region = region.ToLower()

        Dim vregion As RegionInfo = RegionAddressDictionary.AllAddressRegion.FirstOrDefault(Function(x) x.Name.ToLower() = region)
        If vregion Is Nothing Then
            If (withRemoveRegionDescr) Then
                region = RemoveRegionDescr(region).ToLower()
                vregion = RegionAddressDictionary.AllAddressRegion.FirstOrDefault(Function(x) RemoveRegionDescr(x.Name).ToLower() = region)
                If vregion Is Nothing Then Return String.Empty

                Return vregion.Code
            End If
            Return String.Empty
        Else
            Return vregion.Code
        End If

    End Function
    ''' <summary>
    ''' Uses only the first regex match, removes every occurrence of that matched text and trims the
    ''' rest. For "московская обл." the earliest match is " обл.", leaving "московская". For
    ''' "республика татарстан" the match at position 0 is "республика ", leaving "татарстан". With
    ''' no match, the input comes back unchanged and untrimmed.
    ''' </summary>
    Private Shared Function RemoveRegionDescr(region As String) As String
        If String.IsNullOrEmpty(region) Then Return Nothing
        Dim rgxRegionText As New Regex("(\s?республика\s?|\s?респ\.?\s?|\s(автономная\s)?область|\sобл\.?|\sа\.обл\.|область\s|обл\.\s|\sавтономный округ|\sа\.окр\.|\sкрай|\sкр.|город\s|гор\.\s|г\.?\s|г\.ф\.з\.\s)", RegexOptions.Multiline Or RegexOptions.IgnoreCase)
        Dim _rxMath = rgxRegionText.Match(region)
        If _rxMath.Success AndAlso _rxMath.Length > 0 Then
            Return region.Replace(_rxMath.Value, "").Trim()
        End If
        Return region
    End Function

    ''' <summary>
    ''' Shows a modal dialog asking the user to correct the debtor's region only when
    ''' RegionInListRegion finds no entry. Either way it returns whether the region exists.
    ''' </summary>
    Public Shared Function ShowInfoAboutRegionNotInRegionList(region As String) As Boolean

        Dim isExists = RegionInListRegion(region)

        If Not isExists Then

            Dim _message = $"Невозможно определить прожиточный минимум субъекта '{region}'." + vbNewLine +
                "Для отображения размера прожиточного минимума скорректируйте субъект РФ в адресе должника на форме Свойства гражданина"

            Dim _frm As Common.FormCustomDialog = New Common.FormCustomDialog("Субъект РФ", _message, String.Empty, "Продолжить", System.Drawing.SystemIcons.Information, 620, 0, False, False)
            _frm.ShowDialog()
            Dim dgRes = _frm.CustomDialogResult
            _frm.Dispose()

        End If


        Return isExists

    End Function

    ''' <summary>
    ''' Lowercases the input and compares it with lowercased list names. With withRemoveRegionDescr,
    ''' descriptors are stripped from the input and from each list name, and both are trimmed before
    ''' comparing. The result is assigned to the function name, so no match returns Nothing.
    ''' </summary>
    Public Shared Function GetRegionInfo(ByVal regionName As String, Optional ByVal withRemoveRegionDescr As Boolean = False) As RegionInfo
        If String.IsNullOrEmpty(regionName) Then Return Nothing

        regionName = regionName.ToLower()

        If withRemoveRegionDescr Then
            regionName = RemoveRegionDescr(regionName).Trim()
            GetRegionInfo = RegionAddressDictionary.AllAddressRegion.FirstOrDefault(Function(x) RemoveRegionDescr(x.Name).ToLower().Trim() = regionName)
        Else
            GetRegionInfo = RegionAddressDictionary.AllAddressRegion.FirstOrDefault(Function(x) x.Name.ToLower() = regionName)
        End If

    End Function

    Public Shared Function GetRegionInfo(manProcRow As ManagerProcedureDS.ManagerProcedureRow) As RegionInfo
        If manProcRow Is Nothing OrElse manProcRow.Isverdict_idNull Then Return Nothing

        ' Takes an "А" and the run of characters after it that are not '-', '|', '^' or
        ' whitespace, and a hyphen or whitespace must follow. "А40-12345/2020" yields "А40", which
        ' maps to "77". A prefix at the very end of the string does not match.
        Dim rxCourt = Text.RegularExpressions.Regex.Match(manProcRow.verdict_id, "(?=)А[^-|^\s]+(?=\-|\s)", RegexOptions.IgnoreCase)

        If rxCourt.Success Then
            ' An unlisted prefix gives String.Empty, which is then looked up as the code.
            Dim regionCode = GetRegionCodeByCourt(rxCourt.ToString())
            Return RegionAddressDictionary.AllAddressRegion.FirstOrDefault(Function(x) x.Code = regionCode)
        End If

        Return Nothing
    End Function

    ''' <summary>
    ''' Reads region1 by default, or region2 when getByRegion1 is False. Returns Nothing if the
    ''' chosen column is null, and otherwise always matches with descriptor stripping.
    ''' </summary>
    Public Shared Function GetRegionInfo(debtorRow As DeptorDS.DeptorRow, Optional getByRegion1 As Boolean = True) As RegionInfo

        If debtorRow Is Nothing Then Return Nothing

        If getByRegion1 AndAlso debtorRow.Isregion1Null() Then Return Nothing
        If Not getByRegion1 AndAlso debtorRow.Isregion2Null() Then Return Nothing

        Return GetRegionInfo(If(getByRegion1, debtorRow.region1, debtorRow.region2), True)
    End Function

    ''' <summary>
    ''' Translates a court prefix into a two-digit region code by exact string match. The table is
    ''' ordered by neither column. The suffixed variants "А05П" and "А50П" return the same codes as
    ''' "А05" and "А50". Anything unlisted returns String.Empty.
    ''' </summary>
    Public Shared Function GetRegionCodeByCourt(courtNum As String) As String

        If String.IsNullOrEmpty(courtNum) Then Return String.Empty

        Select Case courtNum
            Case "А01" : Return "01"
            Case "А07" : Return "02"
            Case "А10" : Return "03"
            Case "А02" : Return "04"
            Case "А15" : Return "05"
            Case "А18" : Return "06"
            Case "А20" : Return "07"
            Case "А22" : Return "08"
            Case "А25" : Return "09"
            Case "А26" : Return "10"
            Case "А29" : Return "11"
            Case "А38" : Return "12"
            Case "А39" : Return "13"
            Case "А58" : Return "14"
            Case "А61" : Return "15"
            Case "А65" : Return "16"
            Case "А69" : Return "17"
            Case "А71" : Return "18"
            Case "А74" : Return "19"
            Case "А77" : Return "20"
            Case "А79" : Return "21"
            Case "А03" : Return "22"

            Case "А32" : Return "23"
            Case "А33" : Return "24"
            Case "А51" : Return "25"
            Case "А63" : Return "26"
            Case "А73" : Return "27"
            Case "А04" : Return "28"
            Case "А05" : Return "29"
            Case "А06" : Return "30"
            Case "А08" : Return "31"
            Case "А09" : Return "32"
            Case "А11" : Return "33"
            Case "А12" : Return "34"
            Case "А13" : Return "35"
            Case "А14" : Return "36"
            Case "А17" : Return "37"
            Case "А19" : Return "38"
            Case "А21" : Return "39"
            Case "А23" : Return "40"
            Case "А24" : Return "41"
            Case "А27" : Return "42"
            Case "А28" : Return "43"
            Case "А31" : Return "44"
            Case "А34" : Return "45"
            Case "А35" : Return "46"
            Case "А36" : Return "48"
            Case "А37" : Return "49"

            Case "А41" : Return "50"
            Case "А42" : Return "51"
            Case "А43" : Return "52"
            Case "А44" : Return "53"
            Case "А45" : Return "54"
            Case "А46" : Return "55"
            Case "А47" : Return "56"
            Case "А48" : Return "57"
            Case "А49" : Return "58"
            Case "А50" : Return "59"
            Case "А52" : Return "60"
            Case "А53" : Return "61"
            Case "А54" : Return "62"
            Case "А55" : Return "63"
            Case "А56" : Return "78"
            Case "А57" : Return "64"
            Case "А59" : Return "65"
            Case "А60" : Return "66"
            Case "А62" : Return "67"
            Case "А64" : Return "68"
            Case "А66" : Return "69"
            Case "А67" : Return "70"
            Case "А68" : Return "71"
            Case "А70" : Return "72"
            Case "А72" : Return "73"
            Case "А76" : Return "74"
            Case "А78" : Return "75"
            Case "А82" : Return "76"
            Case "А40" : Return "77"
            Case "А16" : Return "79"

            Case "А05П" : Return "29"
            Case "А75" : Return "86"
            Case "А80" : Return "87"
            Case "А81" : Return "89"
            Case "А83" : Return "91"
            Case "А84" : Return "92"
            Case "А50П" : Return "59"

            Case Else : Return String.Empty
        End Select

    End Function

    ''' <summary>
    ''' Looks for any of the four names as a substring, ignoring case, so "г. Москва" matches too.
    ''' city must not be Nothing, because Regex.IsMatch throws ArgumentNullException for a null
    ''' input.
    ''' </summary>
    Public Shared Function IsFederalCity(city As String) As Boolean
        Return Regex.IsMatch(city, "москва|санкт-петербург|севастополь|байконур", RegexOptions.IgnoreCase)
    End Function

End Class
