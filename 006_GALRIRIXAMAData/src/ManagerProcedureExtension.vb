' Turns the integer basis codes stored on a manager-procedure row into FoundationInfo records that
' carry the basis document type, its noun in nominative, genitive and instrumental forms, and the
' court name with its genitive form. The row-based getters map codes 0, 1 and 2 to Solution,
' Definition and Resolution, then call GetFoundationInfoByType, which calls
' GetFoundationTextByType once per grammatical case. A code of -1 on the appointment or deceased
' basis means it matches the opening basis, so the opening fields are reused and FoundationType is
' set to -1. The match checks read the same codes and treat UD procedures differently from all
' other types.
Imports GALRIRIX.AMA.Domain.ManagerProcedure
Imports GALRIRIX.AMA.Domain.Declension
Imports GALRIRIX.AMA.Common

Public Module ManagerProcedureExtension

#Region "Foundation info"
    ''' <summary>
    ''' Definition and Resolution each have their own noun, and every other value, Solution
    ''' included, falls to the decision noun. Only genitive and instrumental are special-cased, so
    ''' any other Padezh value passed in returns the nominative form, not just the default.
    ''' </summary>
    <Runtime.CompilerServices.Extension()> _
    Public Function GetFoundationTextByType(foundationType As DBCommon.DocumentOnInproductionProcedure, Optional padez As Padezh = GALRIRIX.AMA.Domain.Declension.Padezh.Именительный) As String
        Select Case foundationType
            Case DBCommon.DocumentOnInproductionProcedure.Definition
                Select Case padez
                    Case Domain.Declension.Padezh.Родительный
                        Return "определения"
                    Case Domain.Declension.Padezh.Творительный
                        Return "определением"
                End Select
                Return "определение"
            Case DBCommon.DocumentOnInproductionProcedure.Resolution
                Select Case padez
                    Case Domain.Declension.Padezh.Родительный
                        Return "постановления"
                    Case Domain.Declension.Padezh.Творительный
                        Return "постановлением"
                End Select
                Return "постановление"
            Case Else
                Select Case padez
                    Case Domain.Declension.Padezh.Родительный
                        Return "решения"
                    Case Domain.Declension.Padezh.Творительный
                        Return "решением"
                End Select
                Return "решение"
        End Select
    End Function

    ''' <summary>
    ''' Builds the basis noun in the instrumental case followed by the court name, which
    ''' StringUtils.GetTextToPadezh turns to genitive. Resolution always uses
    ''' alternativeFoundationCourt while the other types use mainCourtName. With withSolution False
    ''' only Resolution is told apart, so Solution and Definition both give the Определением
    ''' phrasing and the decision wording appears only when withSolution is True.
    ''' </summary>
    <Runtime.CompilerServices.Extension()> _
    Public Function GetFoundationTextForEFRSB(foundationType As DBCommon.DocumentOnInproductionProcedure,
                                              ByVal mainCourtName As String,
                                              ByVal alternativeFoundationCourt As String,
                                              Optional ByVal withSolution As Boolean = False) As String
        Dim sbStatus As New System.Text.StringBuilder()

        If withSolution Then
            Select Case foundationType
                Case DBCommon.DocumentOnInproductionProcedure.Definition
                    sbStatus.AppendFormat("Определением {0}", StringUtils.GetTextToPadezh(mainCourtName, Padezh.Родительный))
                Case DBCommon.DocumentOnInproductionProcedure.Resolution
                    sbStatus.AppendFormat("Постановлением {0}", StringUtils.GetTextToPadezh(alternativeFoundationCourt, Padezh.Родительный))
                Case Else
                    sbStatus.AppendFormat("Решением {0}", StringUtils.GetTextToPadezh(mainCourtName, Padezh.Родительный))
            End Select
        Else
            If foundationType = DBCommon.DocumentOnInproductionProcedure.Resolution Then
                sbStatus.AppendFormat("Постановлением {0}", StringUtils.GetTextToPadezh(alternativeFoundationCourt, Padezh.Родительный))
            Else
                sbStatus.AppendFormat("Определением {0}", StringUtils.GetTextToPadezh(mainCourtName, Padezh.Родительный))
            End If
        End If

        Return sbStatus.ToString()
    End Function

    ''' <summary>
    ''' Возвращает структуру с существительным падежом текстами 
    ''' </summary>
    ''' <param name="foundationType"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Runtime.CompilerServices.Extension()> _
    Public Function GetFoundationInfoByType(foundationType As DBCommon.DocumentOnInproductionProcedure) As FoundationInfo
        ' Each text comes from a separate GetFoundationTextByType call with one case;
        ' FoundationTypeTextAblative receives the instrumental (Творительный) form.
        Dim res As New FoundationInfo
        res.FoundationType = foundationType
        res.FoundationTypeTextNominative = foundationType.GetFoundationTextByType(Domain.Declension.Padezh.Именительный)
        res.FoundationTypeTextGenitive = foundationType.GetFoundationTextByType(Domain.Declension.Padezh.Родительный)
        res.FoundationTypeTextAblative = foundationType.GetFoundationTextByType(Domain.Declension.Padezh.Творительный)
        Return res
    End Function

    ''' <summary>
    ''' Заполняет сведения об основании и суде назначения процедуры 
    ''' </summary>
    ''' <param name="manProcRow"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Runtime.CompilerServices.Extension()> _
    Public Function GetBeginFoundationInfo(manProcRow As ManagerProcedureDS.ManagerProcedureRow) As FoundationInfo
        ' Starting from an empty FoundationInfo means a beginFoundation outside 0..2 leaves every
        ' text and the type unset, while the court fields below are still filled.
        Dim res As New FoundationInfo

        Select Case manProcRow.beginFoundation
            Case 0
                res = GetFoundationInfoByType(DBCommon.DocumentOnInproductionProcedure.Solution)
            Case 1
                res = GetFoundationInfoByType(DBCommon.DocumentOnInproductionProcedure.Definition)
            Case 2
                res = GetFoundationInfoByType(DBCommon.DocumentOnInproductionProcedure.Resolution)
        End Select
        res.CourtName = manProcRow.begin_foundation_court
        ' The genitive court name stays empty instead of being sent to GetTextToPadezh when the
        ' court name is null or empty.
        res.CourtNameGenitive = If(String.IsNullOrEmpty(res.CourtName), String.Empty, StringUtils.GetTextToPadezh(res.CourtName, Domain.Declension.Padezh.Родительный))
        Return res
    End Function

    ''' <summary>
    ''' Заполняет сведения об основании и суде назначения процедуры 
    ''' </summary>
    ''' <param name="manProcRow"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Runtime.CompilerServices.Extension()> _
    Public Function GetAppointFoundationInfo(manProcRow As ManagerProcedureDS.ManagerProcedureRow) As FoundationInfo
        Dim res As New FoundationInfo
        'Если основания в процедуре и назначения процедуры совпадают, то будет -1 и дополнительные сведения не выводим
        If manProcRow.appointFoundation = -1 Then
            ' Texts come from the opening basis cast straight to the document enum, and
            ' FoundationType is then overwritten with -1 so callers can tell the appointment basis
            ' was not set separately.
            res = GetFoundationInfoByType(CType(manProcRow.beginFoundation, DBCommon.DocumentOnInproductionProcedure))
            res.FoundationType = -1
            res.CourtName = manProcRow.begin_foundation_court
            res.CourtNameGenitive = If(String.IsNullOrEmpty(res.CourtName), String.Empty, StringUtils.GetTextToPadezh(res.CourtName, Domain.Declension.Padezh.Родительный))
        Else
            ' Codes outside -1..2 match no branch and keep the empty FoundationInfo from above,
            ' with only the court fields filled from appoint_foundation_court.
            Select Case manProcRow.appointFoundation
                Case 0
                    res = GetFoundationInfoByType(DBCommon.DocumentOnInproductionProcedure.Solution)
                Case 1
                    res = GetFoundationInfoByType(DBCommon.DocumentOnInproductionProcedure.Definition)
                Case 2
                    res = GetFoundationInfoByType(DBCommon.DocumentOnInproductionProcedure.Resolution)
            End Select
            res.CourtName = manProcRow.appoint_foundation_court
            res.CourtNameGenitive = If(String.IsNullOrEmpty(res.CourtName), String.Empty, StringUtils.GetTextToPadezh(res.CourtName, Domain.Declension.Padezh.Родительный))
        End If
        Return res
    End Function

    ''' <summary>
    ''' Заполняет сведения об основании признании должника умершим
    ''' </summary>
    ''' <param name="manProcRow"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Runtime.CompilerServices.Extension()> _
    Public Function GetDeceasedFoundationInfo(manProcRow As ManagerProcedureDS.ManagerProcedureRow) As FoundationInfo
        Dim res As New FoundationInfo

        ' Uses the same 0/1/2 coding as beginFoundation. A value of -1 means the basis matches the
        ' opening basis, so texts and court come from the begin fields with FoundationType -1.
        Select Case manProcRow.deceased_foundation
            Case -1
                res = GetFoundationInfoByType(CType(manProcRow.beginFoundation, DBCommon.DocumentOnInproductionProcedure))
                res.FoundationType = -1
            Case 0
                res = GetFoundationInfoByType(DBCommon.DocumentOnInproductionProcedure.Solution)
            Case 1
                res = GetFoundationInfoByType(DBCommon.DocumentOnInproductionProcedure.Definition)
            Case 2
                res = GetFoundationInfoByType(DBCommon.DocumentOnInproductionProcedure.Resolution)
        End Select
        ' The court follows the same -1 rule: -1 takes the opening court, and any other code, even
        ' one outside 0..2, takes deceased_foundation_court.
        res.CourtName = If(manProcRow.deceased_foundation = -1, manProcRow.begin_foundation_court, manProcRow.deceased_foundation_court)
        res.CourtNameGenitive = If(String.IsNullOrEmpty(res.CourtName), String.Empty, StringUtils.GetTextToPadezh(res.CourtName, Domain.Declension.Padezh.Родительный))
        Return res
    End Function

    ''' <summary>
    ''' Проверяет соответствует ли основание назначения процедуры основанию её открытия
    ''' </summary>
    ''' <param name="manProcRow"></param>
    ''' <param name="procedureType">Тип процедуры, можно предварительно получить и сохранять</param>
    ''' <returns></returns>
    ''' <remarks>Если возвращает результат 'Истина', то основание назначения процедуры можно 
    ''' считать совпадающим с основанием открытия процедуры</remarks>
    <Runtime.CompilerServices.Extension()> _
    Public Function IsAppointFondationMatchWithBeginFoundation(manProcRow As ManagerProcedureDS.ManagerProcedureRow, _
                                                               procedureType As DBCommon.ManagerProcedureType) As Boolean
        ' UD procedures count as matching when the appointment code equals the Solution value, and
        ' every other type matches only on the -1 marker. For example, a non-UD row with
        ' appointFoundation 0 gives False even though GetAppointFoundationInfo maps 0 to Solution.
        If procedureType = DBCommon.ManagerProcedureType.UD Then
            Return manProcRow.appointFoundation = DBCommon.DocumentOnInproductionProcedure.Solution
        Else
            Return manProcRow.appointFoundation = -1
        End If
    End Function

    <Runtime.CompilerServices.Extension()> _
    Public Function IsAppointFondationMatchWithBeginFoundation(manProcRow As ManagerProcedureDS.ManagerProcedureRow) As Boolean
        ' The procedure type is looked up from procedure_id on every call, so callers checking
        ' many rows can fetch it once and use the two-argument overload.
        Dim procedureType As DBCommon.ManagerProcedureType = DBCommon.GetProcedureType(manProcRow.procedure_id, Nothing)
        Return manProcRow.IsAppointFondationMatchWithBeginFoundation(procedureType)
    End Function

    ''' <summary>
    ''' Проверяет соответствует ли основание признания должника умершим основанию открытия процедуры
    ''' </summary>
    ''' <param name="manProcRow"></param>
    ''' <param name="procedureType">Тип процедуры, можно предварительно получить и сохранять</param>
    ''' <returns></returns>
    ''' <remarks>Если возвращает результат 'Истина', то основание признания должника умершим
    ''' можно считать совпадающим с основанием открытия процедуры</remarks>
    <Runtime.CompilerServices.Extension()> _
    Public Function IsDeceasedFondationMatchWithBeginFoundation(manProcRow As ManagerProcedureDS.ManagerProcedureRow, _
                                                                procedureType As DBCommon.ManagerProcedureType) As Boolean
        ' Same rule as the appointment check, applied to deceased_foundation: the Solution value
        ' for UD, -1 for every other type.
        If procedureType = DBCommon.ManagerProcedureType.UD Then
            Return manProcRow.deceased_foundation = DBCommon.DocumentOnInproductionProcedure.Solution
        Else
            Return manProcRow.deceased_foundation = -1
        End If
    End Function

    <Runtime.CompilerServices.Extension()> _
    Public Function IsDeceasedFondationMatchWithBeginFoundation(manProcRow As ManagerProcedureDS.ManagerProcedureRow) As Boolean
        ' Like the appointment overload, this resolves the procedure type again on each call.
        Dim procedureType As DBCommon.ManagerProcedureType = DBCommon.GetProcedureType(manProcRow.procedure_id, Nothing)
        Return manProcRow.IsDeceasedFondationMatchWithBeginFoundation(procedureType)
    End Function
#End Region

End Module
