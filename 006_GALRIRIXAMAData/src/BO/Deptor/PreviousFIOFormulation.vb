' Builds Russian phrases that name a debtor's previously assigned names. Each public entry either
' takes a DeptorDS.DeptorRow, reading the current name columns and deserializing the JSON list in
' previous_fio_list, or takes the current DebtorFIO and the list directly. PreparePFIOList then
' trims every name part, drops duplicates and entries equal to the current name, and fills missing
' first or middle names. EstimateShowingFullFio decides whether whole names or only surnames are
' shown. The begin text, chosen by count, and the end text, the names joined with ", ", are both
' built from that prepared list. Trimming and filling change the DebtorFIO objects that were
' passed in.
Imports System.Web.Script.Serialization

Namespace BO.Deptor
    Public Class PreviousFIOFormulation

        Public Shared Function GetFormulationBegin(deptorRow As DeptorDS.DeptorRow) As String
            Dim debtorCurrentFIO = GetCurrentDeptorFIO(deptorRow)
            Dim previousFIOList = GetPreviousFIOList(deptorRow)
            Return GetFormulationBegin(debtorCurrentFIO, previousFIOList)
        End Function

        ''' <summary>
        ''' Passing showFullFIO True forces whole names and the fuller fill. With False, the short
        ''' fill runs first and the mode is then estimated from the filled list. Example: one
        ''' previous entry has a different surname and empty first and middle names. The current
        ''' first and middle names are copied into it, so no difference remains and the singular
        ''' surname phrase is chosen.
        ''' </summary>
        Public Shared Function GetFormulationBegin(debtorCurrentFIO As Domain.Debtor.DebtorFIO,
                                             previousFIOList As List(Of Domain.Debtor.DebtorFIO),
                                             Optional showFullFIO As Boolean = False) As String
            PreparePFIOList(debtorCurrentFIO, previousFIOList, showFullFIO)
            If showFullFIO = False Then
                showFullFIO = EstimateShowingFullFio(debtorCurrentFIO, previousFIOList)
            End If
            Return GetFormulationBeginText(previousFIOList.Count, showFullFIO)
        End Function

        ''' <summary>
        ''' Maps count and mode to one of four phrases: plural or singular, with "ФИО" when whole
        ''' names are shown and "фамилия"/"фамилии" when only surnames are. A count of 0 gives an
        ''' empty string.
        ''' </summary>
        Private Shared Function GetFormulationBeginText(previousFIOCount As Integer, showFullFIO As Boolean) As String
            Dim beginText As String = String.Empty
            If previousFIOCount > 0 Then
                If previousFIOCount > 1 Then
                    If showFullFIO Then
                        beginText = "ранее присвоенные ФИО"
                    End If
                End If
                If previousFIOCount > 1 AndAlso showFullFIO = False Then
                    beginText = "ранее присвоенные фамилии"
                End If
                If previousFIOCount = 1 Then
                    If showFullFIO Then
                        beginText = "ранее присвоенное ФИО"
                    End If
                End If
                If previousFIOCount = 1 AndAlso showFullFIO = False Then
                    beginText = "ранее присвоенная фамилия"
                End If
            End If
            Return beginText
        End Function

        Public Shared Function GetFormulationEndToPadezh(deptorRow As DeptorDS.DeptorRow,
                                                            padezh As AMA.Domain.Declension.Padezh) As String
            ' Always asks for whole names, then declines each comma-separated name separately.
            Dim endWithoutDeclension = GetFormulationEnd(deptorRow, True)
            Dim result = String.Empty
            If String.IsNullOrEmpty(endWithoutDeclension) = False Then
                Dim fioList = endWithoutDeclension.Split(","c)
                ' The row's sex flag is inverted here, so False is treated as male for declension.
                Dim isMan = Not deptorRow.sex
                For Each fio As String In fioList
                    ' Each split piece keeps the space left by the ", " join. Only the declined
                    ' result is trimmed before being rejoined with ", ".
                    Dim itemDecl = Global.AMA.NameDeclension.Core.MorpherDeclension.ExclusionWordsName.GetFIOToPadezh(fio, padezh, isMan)

                    If String.IsNullOrEmpty(result) = False Then
                        result = result & ", "
                    End If

                    result = result & itemDecl.Trim()
                Next
            End If
            Return result
        End Function

        Public Shared Function GetFormulationEnd(deptorRow As DeptorDS.DeptorRow,
                                                 Optional showFullFIO As Boolean = False) As String
            Dim debtorCurrentFIO = GetCurrentDeptorFIO(deptorRow)
            Dim previousFIOList = GetPreviousFIOList(deptorRow)
            Return GetFormulationEnd(debtorCurrentFIO, previousFIOList, showFullFIO)
        End Function

        Public Shared Function GetFormulationEnd(debtorCurrentFIO As Domain.Debtor.DebtorFIO,
                                                 previousFIOList As List(Of Domain.Debtor.DebtorFIO),
                                                 Optional showFullFIO As Boolean = False) As String
            PreparePFIOList(debtorCurrentFIO, previousFIOList, showFullFIO)
            If showFullFIO = False Then
                showFullFIO = EstimateShowingFullFio(debtorCurrentFIO, previousFIOList)
            End If
            Return GetFormulationEndText(previousFIOList, showFullFIO)
        End Function

        Private Shared Function GetFormulationEndText(previousFIOList As List(Of Domain.Debtor.DebtorFIO),
                                                      showFullFIO As Boolean) As String

            Dim formulationEnd As String
            ' Whole names use DebtorFIO.ToString(); otherwise only Lastname is listed, in list
            ' order. An empty list gives an empty string.
            If showFullFIO Then
                formulationEnd = String.Join(", ", (From pf In previousFIOList
                                                    Select fioText = pf.ToString()).ToArray())
            Else
                formulationEnd = String.Join(", ", (From pf In previousFIOList
                                                    Select pf.Lastname).ToArray())
            End If
            Return formulationEnd
        End Function

        Public Shared Function GetFullFormulation(deptorRow As DeptorDS.DeptorRow,
                                                  Optional showFullFIO As Boolean = False) As String
            Dim debtorCurrentFIO = GetCurrentDeptorFIO(deptorRow)
            Dim previousFIOList = GetPreviousFIOList(deptorRow)
            Return GetFullFormulation(debtorCurrentFIO, previousFIOList, showFullFIO)
        End Function

        Public Shared Function GetFullFormulation(debtorCurrentFIO As Domain.Debtor.DebtorFIO,
                                                  previousFIOList As List(Of Domain.Debtor.DebtorFIO),
                                                  Optional showFullFIO As Boolean = False) As String
            PreparePFIOList(debtorCurrentFIO, previousFIOList, showFullFIO)
            If showFullFIO = False Then
                showFullFIO = EstimateShowingFullFio(debtorCurrentFIO, previousFIOList)
            End If
            Dim formulationEndText = GetFormulationEndText(previousFIOList, showFullFIO)
            Dim formulationBeginText = GetFormulationBeginText(previousFIOList.Count, showFullFIO)
            Dim fullFormulation As String
            ' Returns "<begin> - <end>" only when both parts have text. An empty list, or short
            ' mode where every surname is empty, yields an empty string.
            If (String.IsNullOrEmpty(formulationBeginText) = False) AndAlso
               (String.IsNullOrEmpty(formulationEndText) = False) Then
                fullFormulation = $"{formulationBeginText} - {formulationEndText}"
            Else
                fullFormulation = String.Empty
            End If
            Return fullFormulation
        End Function

        Private Shared Function EstimateShowingFullFio(debtorCurrentFIO As Domain.Debtor.DebtorFIO,
                                                       previousFIOList As List(Of Domain.Debtor.DebtorFIO)) As Boolean
            ' Whole names are needed as soon as any previous entry differs from the current name
            ' in first or middle name. Differences in surname alone keep the shorter surname form.
            ' VB string comparison treats Nothing and an empty string as equal here.
            For Each pf In previousFIOList
                If debtorCurrentFIO.Firstname <> pf.Firstname OrElse _
                    debtorCurrentFIO.Middlename <> pf.Middlename Then
                    Return True
                End If
            Next
            Return False
        End Function

        Private Shared Function GetCurrentDeptorFIO(deptorRow As DeptorDS.DeptorRow) As Domain.Debtor.DebtorFIO
            Return New Domain.Debtor.DebtorFIO With {
                        .Lastname = deptorRow.last_name,
                        .Middlename = deptorRow.middle_name,
                        .Firstname = deptorRow.first_name
                    }
        End Function

        Private Shared Function GetPreviousFIOList(
                                       deptorRow As DeptorDS.DeptorRow) As List(Of Domain.Debtor.DebtorFIO)
            Dim listExists = New List(Of Domain.Debtor.DebtorFIO)
            ' A NULL or empty column gives an empty list. Otherwise the text must be a JSON array
            ' of DebtorFIO objects; invalid JSON makes JavaScriptSerializer throw, and that is not
            ' caught here.
            If deptorRow.Isprevious_fio_listNull() = False AndAlso
                    String.IsNullOrEmpty(deptorRow.previous_fio_list) = False Then
                listExists = New JavaScriptSerializer().Deserialize(Of List(Of Domain.Debtor.DebtorFIO))(deptorRow.previous_fio_list)
            End If
            Return listExists
        End Function

        Private Shared Function DeleteEquals(currentFIO As Domain.Debtor.DebtorFIO,
                               previousFIOList As List(Of Domain.Debtor.DebtorFIO)) As List(Of Domain.Debtor.DebtorFIO)
            ' Distinct uses DebtorFIO's own equality, while the current name is removed by
            ' comparing ToString() output. The result is a new list holding the same DebtorFIO
            ' objects.
            Return previousFIOList.Distinct() _
                .Where(Function(pf) pf.ToString() <> currentFIO.ToString()).ToList()
        End Function

        Private Shared Function FillPreviousFIOForShortFormulation(currentFIO As Domain.Debtor.DebtorFIO,
                               previousFIOList As List(Of Domain.Debtor.DebtorFIO)) As List(Of Domain.Debtor.DebtorFIO)
            ' Walks in list order, so an entry can borrow from an earlier one already filled in
            ' this pass.
            For pfIndex As Integer = 0 To previousFIOList.Count - 1
                Dim pf = previousFIOList(pfIndex)
                If String.IsNullOrEmpty(pf.Firstname) OrElse
                   String.IsNullOrEmpty(pf.Middlename) Then
                    If pfIndex > 0 Then
                        'Ищем заполненные данные ниже текущей записи
                        For looksIndex As Integer = pfIndex - 1 To 0 Step -1
                            ' The check is on the entry's own first name, so the nearest earlier
                            ' entry with a non-empty first name supplies both first and middle
                            ' name together, even an empty middle name. After that, later
                            ' iterations assign nothing. An entry that has a first name but no
                            ' middle name is left unchanged by this short fill.
                            If String.IsNullOrEmpty(pf.Firstname) Then
                                pf.Firstname = previousFIOList(looksIndex).Firstname
                                pf.Middlename = previousFIOList(looksIndex).Middlename
                            End If
                        Next
                        'Если ничего не нашли - берем текущие ФИО
                        If String.IsNullOrEmpty(pf.Firstname) Then
                            pf.Firstname = currentFIO.Firstname
                            pf.Middlename = currentFIO.Middlename
                        End If
                    Else 'first item
                        ' The first entry has no earlier entries, so it can only borrow from the
                        ' current name, and only when its own first name is empty.
                        If String.IsNullOrEmpty(pf.Firstname) Then
                            pf.Firstname = currentFIO.Firstname
                            pf.Middlename = currentFIO.Middlename
                        End If
                    End If

                End If

            Next
            Return previousFIOList
        End Function


        Private Shared Function FillPreviousFIOForFullFormulation(currentFIO As Domain.Debtor.DebtorFIO,
                               previousFIOList As List(Of Domain.Debtor.DebtorFIO)) As List(Of Domain.Debtor.DebtorFIO)
            For pfIndex As Integer = 0 To previousFIOList.Count - 1
                Dim pf = previousFIOList(pfIndex)
                If String.IsNullOrEmpty(pf.Firstname) OrElse
                   String.IsNullOrEmpty(pf.Middlename) Then
                    If pfIndex > 0 Then
                        'Ищем заполненные данные ниже текущей записи
                        For looksIndex As Integer = pfIndex - 1 To 0 Step -1
                            ' Unlike the short fill, first and middle names are filled
                            ' independently, each from the nearest earlier entry that has it, so a
                            ' missing middle name is filled too.
                            If String.IsNullOrEmpty(pf.Firstname) Then
                                pf.Firstname = previousFIOList(looksIndex).Firstname
                            End If
                            If String.IsNullOrEmpty(pf.Middlename) Then
                                pf.Middlename = previousFIOList(looksIndex).Middlename
                            End If
                        Next
                        'Если ничего не нашли - берем текущие ФИО
                        If String.IsNullOrEmpty(pf.Firstname) Then
                            pf.Firstname = currentFIO.Firstname
                        End If
                        If String.IsNullOrEmpty(pf.Middlename) Then
                            pf.Middlename = currentFIO.Middlename
                        End If
                    Else 'first item
                        ' The same rule applies to the first entry: each empty part is taken from
                        ' the current name on its own.
                        If String.IsNullOrEmpty(pf.Firstname) Then
                            pf.Firstname = currentFIO.Firstname
                        End If
                        If String.IsNullOrEmpty(pf.Middlename) Then
                            pf.Middlename = currentFIO.Middlename
                        End If
                    End If

                End If

            Next
            Return previousFIOList
        End Function

        ''' <summary>
        ''' Nothing entries are skipped and only non-empty parts are trimmed, so parts that are
        ''' Nothing stay Nothing.
        ''' </summary>
        Private Shared Sub TrimFIO(fio As Domain.Debtor.DebtorFIO)
            If fio IsNot Nothing Then
                If String.IsNullOrEmpty(fio.Lastname) = False Then
                    fio.Lastname = fio.Lastname.Trim()
                End If
                If String.IsNullOrEmpty(fio.Firstname) = False Then
                    fio.Firstname = fio.Firstname.Trim()
                End If
                If String.IsNullOrEmpty(fio.Middlename) = False Then
                    fio.Middlename = fio.Middlename.Trim()
                End If
            End If
        End Sub

        ''' <summary>
        ''' ByRef lets the deduplicated list replace the caller's variable, so the calling method's
        ''' later count and text use the prepared list. Trimming runs before DeleteEquals so that
        ''' entries differing only by surrounding spaces compare equal.
        ''' </summary>
        Private Shared Sub PreparePFIOList(debtorCurrentFIO As Domain.Debtor.DebtorFIO,
                                                 ByRef previousFIOList As List(Of Domain.Debtor.DebtorFIO),
                                                 Optional showFullFIO As Boolean = False)
            TrimFIO(debtorCurrentFIO)
            ' The list must not be Nothing, because it is enumerated here before the IsNot Nothing
            ' check below.
            For Each pf In previousFIOList
                TrimFIO(pf)
            Next
            If previousFIOList IsNot Nothing AndAlso previousFIOList.Count > 0 Then
                previousFIOList = DeleteEquals(debtorCurrentFIO, previousFIOList)
            End If
            If showFullFIO Then
                previousFIOList = FillPreviousFIOForFullFormulation(debtorCurrentFIO, previousFIOList)
            Else
                previousFIOList = FillPreviousFIOForShortFormulation(debtorCurrentFIO, previousFIOList)
            End If
        End Sub

    End Class
End Namespace
