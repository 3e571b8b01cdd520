' Turns mail registration numbers, held either in a DataTable's mail_number column or in a string
' array, into long values by using a mask from the manager procedure or one passed in by the
' caller. Both public overloads store the mask in _mask, and every private helper reads it from
' there, so the mask must be set before any helper runs. A mask with %ng% gives the number found
' between the mask's literal prefix and suffix. A mask with %ny% also puts a year in front of that
' number. Otherwise the digits are taken from the value directly.
Imports GALRIRIX.AMA.Data
Imports System.Text.RegularExpressions
Imports GALRIRIX.GARTARO.Common.CS

Namespace Global.GALRIRIX.AMA.Data.BO
Public Class MailNumberMaskHelper

  ''' <summary>
  ''' These are the mask placeholders: %y% is a two-digit year, %Y% a four-digit year, %ng% a
  ''' running number, and %ny% a number within a year.
  ''' </summary>
  Private _shortYearPattern As String = "%y%"
  Private _fullYearPattern As String = "%Y%"
  Private _numberGlobalPattern As String = "%ng%"
  Private _numberInYearPattern As String = "%ny%"

  ''' <summary>
  ''' Holds the mask that the current call works with; the public overloads overwrite it on every
  ''' call.
  ''' </summary>
  Private _mask As String

  Public Sub DoConvertMailNumberToLong(ByRef mailDataTable As DataTable, manProcId As Guid)

    ' Expects at least one manager procedure row for manProcId and reads only the first one.
    Dim managerProcedureRow As ManagerProcedureDS.ManagerProcedureRow = ManagerProcedureBO.GetByManProcId(manProcId).ManagerProcedure(0)
    ' Only tables named MailOut or MailIn that have a non-blank matching mask take the mask path.
    ' Any other table, or a null or blank mask, goes straight to digit stripping.
    If (mailDataTable.TableName = "MailOut" AndAlso Not managerProcedureRow.Ismask_mail_outNull() AndAlso Not String.IsNullOrEmpty(managerProcedureRow.mask_mail_out.Trim())) OrElse (mailDataTable.TableName = "MailIn" AndAlso Not managerProcedureRow.Ismask_mail_inNull() AndAlso Not String.IsNullOrEmpty(managerProcedureRow.mask_mail_in.Trim())) Then
      If mailDataTable.TableName = "MailOut" Then
        _mask = managerProcedureRow.mask_mail_out
      Else
        _mask = managerProcedureRow.mask_mail_in
      End If

      ' OrElse makes %ng% win: the %ny% path runs only when the global path was not applied. Exit
      ' Sub skips the digit-stripping fallback below.
      If (_mask.Contains(_numberGlobalPattern) AndAlso SetMailNumberForMaskGlobalType(mailDataTable)) OrElse (_mask.Contains(_numberInYearPattern) AndAlso SetMailNumberForMaskNumberInYear(mailDataTable)) Then
        Exit Sub
      End If
    End If

    For Each row As DataRow In mailDataTable.Rows
      Dim mailNumber As String = row("mail_number").ToString()
      ' Keeps every digit wherever it sits, so "A-12/3" becomes "123".
      Dim cleanedMailNumber = New String((From ch In mailNumber
                                          Where Char.IsDigit(ch)
                                          Select ch).ToArray)
      row("_mail_no") = StringUtil.CastStrToLong(cleanedMailNumber)
    Next
  End Sub

  ''' <summary>
  ''' Converts the array in place. Unlike the DataTable overload, the fallback here passes each
  ''' whole string to CastStrToLong without first removing non-digits.
  ''' </summary>
  Public Sub DoConvertMailNumberToLong(ByRef mailOutNumbers As String(), mask As String)
    _mask = mask
    If Not _mask.Contains(_numberGlobalPattern) OrElse Not SetMailNumberForMaskGlobalType(mailOutNumbers) Then
      If Not _mask.Contains(_numberInYearPattern) OrElse Not SetMailNumberForMaskNumberInYear(mailOutNumbers) Then
        For i As Integer = 0 To mailOutNumbers.Length - 1
          mailOutNumbers(i) = StringUtil.CastStrToLong(mailOutNumbers(i)).ToString
        Next
      End If
    End If
  End Sub

  Private Function SetMailNumberForMaskGlobalType(ByRef mailDataTable As DataTable) As Boolean
    ' Split with a limit of 2 cuts only at the first %ng%, so anything after it, including a year
    ' placeholder, stays in the suffix part. For example, "OUT-%ng%/%y%" gives "OUT-" and "/%y%",
    ' which become the regexes ^OUT- and /\d{2}$, so "OUT-123/24" yields "123".
    Dim resultStringArray() As String = Split(_mask, _numberGlobalPattern, 2)

    If resultStringArray.Length > 0 Then
      Dim rFirstPart As Regex = Nothing
      Dim rSecondPart As Regex = Nothing
      GetRegexPartsForSelect(rFirstPart, rSecondPart, resultStringArray)

      For Each row As DataRow In mailDataTable.Rows
        Dim mailNumberFromMask As String = GetNumberFromMask(rFirstPart, rSecondPart, row("mail_number").ToString())
        row("_mail_no") = StringUtil.CastStrToLong(mailNumberFromMask)
      Next
      Return True
    Else
      Return False
    End If
  End Function

  Private Function SetMailNumberForMaskGlobalType(ByRef mailOutNumbers As String()) As Boolean
    Dim resultStringArray() As String = Split(_mask, _numberGlobalPattern, 2)

    If resultStringArray.Length > 0 Then
      Dim rFirstPart As Regex = Nothing
      Dim rSecondPart As Regex = Nothing
      GetRegexPartsForSelect(rFirstPart, rSecondPart, resultStringArray)

      For i As Integer = 0 To mailOutNumbers.Length - 1
        Dim mailNumberFromMask As String = GetNumberFromMask(rFirstPart, rSecondPart, mailOutNumbers(i))
        ' The long result is written back into the string element in its string form.
        mailOutNumbers(i) = StringUtil.CastStrToLong(mailNumberFromMask)
      Next
      Return True
    Else
      Return False
    End If
  End Function

  Private Function SetMailNumberForMaskNumberInYear(ByRef mailDataTable As DataTable) As Boolean
    Dim resultStringArray() As String = Split(_mask, _numberInYearPattern, 2)

    If resultStringArray.Length > 0 Then
      Dim rFirstPart As Regex = Nothing
      Dim rSecondPart As Regex = Nothing
      GetRegexPartsForSelect(rFirstPart, rSecondPart, resultStringArray)

      ' Both the %y% and %Y% branches set this flag; the two year placeholders differ only in the
      ' digit width that ReplaceMaskPatternsForRegex gives them.
      Dim shortYearMask As Boolean = False
      Dim yearPatterm() As String = Nothing
      If _mask.Contains(_shortYearPattern) Then
        yearPatterm = Split(_mask, _shortYearPattern, 2)
        shortYearMask = True
      ElseIf _mask.Contains(_fullYearPattern) Then
        yearPatterm = Split(_mask, _fullYearPattern, 2)
        shortYearMask = True
      End If

      Dim rFirstPartYear As Regex = Nothing
      Dim rSecondPartYear As Regex = Nothing
      If shortYearMask Then
        GetRegexPartsForSelect(rFirstPartYear, rSecondPartYear, yearPatterm)
      End If

      For Each row As DataRow In mailDataTable.Rows
        Dim year As String
        ' With a year placeholder, the year is cut out of the mail number itself; without one, it
        ' comes from the row's dates.
        If shortYearMask Then
          year = GetNumberFromMask(rFirstPartYear, rSecondPartYear, row("mail_number").ToString())
        Else
          If row.Table.TableName = "MailIn" Then
            year = GetYearFromDate(row, "receipt_date", "send_date")
          Else
            year = GetYearFromDate(row, "send_date", "receipt_date")
          End If
        End If
        Dim number = GetNumberFromMask(rFirstPart, rSecondPart, row("mail_number").ToString())
        ' The year sits above nine decimal places. For example, with mask "%ny%/%y%" and value
        ' "45/24", the number regexes ^ and /\d{2}$ leave "45", the year regexes ^\d+/ and $ leave
        ' "24", and the result is 24000000045. Values sort by year and then number only while the
        ' number stays below 1000000000.
        row("_mail_no") = StringUtil.CastStrToLong(year) * 1000000000L + StringUtil.CastStrToLong(number)
      Next
      Return True
    Else
      Return False
    End If
  End Function

  Private Function SetMailNumberForMaskNumberInYear(ByRef mailOutNumbers As String()) As Boolean
    Dim resultStringArray() As String = Split(_mask, _numberInYearPattern, 2)

    If resultStringArray.Length > 0 Then
      Dim rFirstPart As Regex = Nothing
      Dim rSecondPart As Regex = Nothing
      GetRegexPartsForSelect(rFirstPart, rSecondPart, resultStringArray)

      Dim shortYearMask As Boolean = False
      Dim yearPatterm() As String = Nothing
      If _mask.Contains(_shortYearPattern) Then
        yearPatterm = Split(_mask, _shortYearPattern, 2)
        shortYearMask = True
      ElseIf _mask.Contains(_fullYearPattern) Then
        yearPatterm = Split(_mask, _fullYearPattern, 2)
        shortYearMask = True
      End If

      Dim rFirstPartYear As Regex = Nothing
      Dim rSecondPartYear As Regex = Nothing
      If shortYearMask Then
        GetRegexPartsForSelect(rFirstPartYear, rSecondPartYear, yearPatterm)
      End If

      For i As Integer = 0 To mailOutNumbers.Length - 1
        Dim year As String = String.Empty
        If shortYearMask Then
          year = GetNumberFromMask(rFirstPartYear, rSecondPartYear, mailOutNumbers(i))
        Else
          ' Plain strings carry no dates, so the current year is used when the mask has no year
          ' placeholder.
          year = Date.Now.Year
        End If
        Dim number As String = GetNumberFromMask(rFirstPart, rSecondPart, mailOutNumbers(i))
        mailOutNumbers(i) = StringUtil.CastStrToLong(year) * 1000000000L + StringUtil.CastStrToLong(number)
      Next
      Return True
    Else
      Return False
    End If
  End Function

  ''' <summary>
  ''' Tries the preferred date column, then the other one, and falls back to the current year when
  ''' both are DBNull. MailIn passes receipt_date first, and MailOut passes send_date first.
  ''' </summary>
  Private Function GetYearFromDate(row As DataRow, dateParamountName As String, dateSecondaryName As String) As String
    Dim year As String = Date.Now.Year
    If row(dateParamountName) Is DBNull.Value Then
      If Not row(dateSecondaryName) Is DBNull.Value Then
        year = CDate(row(dateSecondaryName)).Year
      End If
    Else
      year = CDate(row(dateParamountName)).Year
    End If
    Return year
  End Function

  ''' <summary>
  ''' With two parts, the prefix is anchored at the start and the suffix at the end. An empty part
  ''' leaves "^" or "$" on its own, so nothing is removed on that side.
  ''' </summary>
  Private Sub GetRegexPartsForSelect(ByRef rFirstPart As Regex, ByRef rSecondPart As Regex, ByVal maskSplittedParts() As String)
    Dim firstSplitPartForRegex As String = ReplaceMaskPatternsForRegex(maskSplittedParts(0))
    Dim rBeginString As New Regex("^")

    ' A single part occurs only when the split placeholder is absent from the mask.
    If maskSplittedParts.Length = 1 Then
      ' Decides whether the lone part is stripped from the start or the end, based on the length
      ' of a match of ^ in its regex text.
      If rBeginString.Match(firstSplitPartForRegex).Length > 0 Then
        rFirstPart = New Regex("^" & firstSplitPartForRegex)
        rSecondPart = New Regex("$")
      Else
        rFirstPart = rBeginString
        rSecondPart = New Regex(firstSplitPartForRegex & "$")
      End If
    Else
      Dim secondSplitPartForRegex As String = ReplaceMaskPatternsForRegex(maskSplittedParts(1))
      rFirstPart = New Regex("^" & firstSplitPartForRegex)
      rSecondPart = New Regex(secondSplitPartForRegex & "$")
    End If
  End Sub

  Private Function ReplaceMaskPatternsForRegex(textWithMask As String) As String
    ' Escaping happens before the replacement. Regex.Escape leaves % and letters as they are, so
    ' the placeholders survive while literal characters such as . or ( are escaped.
    If textWithMask.Length > 0 Then
      ' Each placeholder becomes a digit pattern. The rest of the mask text is matched
      ' literally.
      Return Regex.Escape(textWithMask).Replace(_shortYearPattern, "\d{2}").Replace(_fullYearPattern, "\d{4}").Replace(_numberGlobalPattern, "\d+").Replace(_numberInYearPattern, "\d+")
    Else
      ' An empty part is returned unchanged, so the caller's anchor stands alone.
      Return textWithMask
    End If
  End Function

  ''' <summary>
  ''' Removes the prefix match and then the suffix match. If a value does not fit the mask, the text
  ''' that is left still goes to CastStrToLong.
  ''' </summary>
  Private Function GetNumberFromMask(firstPartMaskRegex As Regex, secondPartMaskRegex As Regex, numberText As String) As String
    Dim resultString As String = numberText
    resultString = firstPartMaskRegex.Replace(resultString, String.Empty)
    resultString = secondPartMaskRegex.Replace(resultString, String.Empty)
    Return resultString
  End Function
End Class
End Namespace
