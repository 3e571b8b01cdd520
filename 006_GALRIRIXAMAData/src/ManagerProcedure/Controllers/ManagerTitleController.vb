' Builds a manager's title in Russian, declined into a requested grammatical case, optionally
' prefixed with an "исполняющий обязанности" phrase and capitalised. GetTitle resolves the
' procedure type through GetProcedureType, which matches built-in type GUIDs and otherwise walks a
' custom procedure's parent_id chain via ProcedureBO. It then picks a fixed phrase for that type
' and case. The prefix comes from GetIO, and whenever a prefix is added the title words switch to
' the genitive. The row overloads only read procedure_id and is_iomanager and forward to the Guid
' and Boolean versions.
Namespace ManagerProcedure.Controllers
    Public Class ManagerTitleController
        ''' <summary>
        ''' A Nothing row returns an empty string. The prefix appears only when showIO is True and
        ''' is_iomanager is set, so showIO False drops it in every case.
        ''' </summary>
        Public Shared Function GetTitle(manProcRow As ManagerProcedureDS.ManagerProcedureRow, Optional padezh As Domain.Declension.Padezh = Domain.Declension.Padezh.ИменнойПадеж,
                                                              Optional uplow As Boolean = False, Optional isShort As Boolean = False, Optional showIO As Boolean = True) As String
            If manProcRow Is Nothing Then Return String.Empty
            Return GetTitle(manProcRow.procedure_id, showIO And manProcRow.is_iomanager, padezh, uplow, isShort)
        End Function
        ''' <summary>
        ''' isShort changes only the prefix ("и.о." versus the declined full phrase); the title
        ''' words are the same either way.
        ''' </summary>
        Public Shared Function GetTitle(procedure_id As Guid, isIOManager As Boolean,
                                                              Optional padezh As Domain.Declension.Padezh = Domain.Declension.Padezh.ИменнойПадеж,
                                                              Optional uplow As Boolean = False, Optional isShort As Boolean = False) As String
            ' The prefix is built with the caller's case before padezh is overwritten, so the
            ' prefix keeps that case and the title after it becomes genitive. Example:
            ' is_iomanager set, dative, not short, type KP gives "исполняющему обязанности "
            ' followed by "конкурсного управляющего".
            Dim io As String = GetIO(isIOManager, padezh, isShort)
            If isIOManager Then padezh = Domain.Declension.Padezh.РодительныйПадеж
            Dim procType = GetProcedureType(procedure_id)
            Dim result As String
            ' Every case uses the same groups: N/NN, VU/VUN, KP/OD/KPN/ODN, RD/RI/UD, and Case
            ' Else. Case Else also catches the 0 returned for an unresolved type and yields the
            ' financial-manager phrase. The accusative repeats the genitive phrases.
            Select Case padezh
                Case GALRIRIX.AMA.Domain.Declension.Padezh.ИменнойПадеж
                    Select Case procType
                        Case DBCommon.ManagerProcedureType.N, DBCommon.ManagerProcedureType.NN
                            result = "временный управляющий"
                        Case DBCommon.ManagerProcedureType.VU, DBCommon.ManagerProcedureType.VUN
                            result = "внешний управляющий"
                        Case DBCommon.ManagerProcedureType.KP, DBCommon.ManagerProcedureType.OD, DBCommon.ManagerProcedureType.KPN, DBCommon.ManagerProcedureType.ODN
                            result = "конкурсный управляющий"
                        Case DBCommon.ManagerProcedureType.RD, DBCommon.ManagerProcedureType.[RI], DBCommon.ManagerProcedureType.UD
                            result = "финансовый управляющий"
                        Case Else
                            result = "финансовый управляющий"
                    End Select
                Case GALRIRIX.AMA.Domain.Declension.Padezh.РодительныйПадеж
                    Select Case procType
                        Case DBCommon.ManagerProcedureType.N, DBCommon.ManagerProcedureType.NN
                            result = "временного управляющего"
                        Case DBCommon.ManagerProcedureType.VU, DBCommon.ManagerProcedureType.VUN
                            result = "внешнего управляющего"
                        Case DBCommon.ManagerProcedureType.KP, DBCommon.ManagerProcedureType.OD, DBCommon.ManagerProcedureType.KPN, DBCommon.ManagerProcedureType.ODN
                            result = "конкурсного управляющего"
                        Case DBCommon.ManagerProcedureType.RD, DBCommon.ManagerProcedureType.[RI], DBCommon.ManagerProcedureType.UD
                            result = "финансового управляющего"
                        Case Else
                            result = "финансового управляющего"
                    End Select
                Case GALRIRIX.AMA.Domain.Declension.Padezh.ДательныйПадеж
                    Select Case procType
                        Case DBCommon.ManagerProcedureType.N, DBCommon.ManagerProcedureType.NN
                            result = "временному управляющему"
                        Case DBCommon.ManagerProcedureType.VU, DBCommon.ManagerProcedureType.VUN
                            result = "внешнему управляющему"
                        Case DBCommon.ManagerProcedureType.KP, DBCommon.ManagerProcedureType.OD, DBCommon.ManagerProcedureType.KPN, DBCommon.ManagerProcedureType.ODN
                            result = "конкурсному управляющему"
                        Case DBCommon.ManagerProcedureType.RD, DBCommon.ManagerProcedureType.[RI], DBCommon.ManagerProcedureType.UD
                            result = "финансовому управляющему"
                        Case Else
                            result = "финансовому управляющему"
                    End Select
                Case GALRIRIX.AMA.Domain.Declension.Padezh.ТворительныйПадеж
                    Select Case procType
                        Case DBCommon.ManagerProcedureType.N, DBCommon.ManagerProcedureType.NN
                            result = "временным управляющим"
                        Case DBCommon.ManagerProcedureType.VU, DBCommon.ManagerProcedureType.VUN
                            result = "внешним управляющим"
                        Case DBCommon.ManagerProcedureType.KP, DBCommon.ManagerProcedureType.OD, DBCommon.ManagerProcedureType.KPN, DBCommon.ManagerProcedureType.ODN
                            result = "конкурсным управляющим"
                        Case DBCommon.ManagerProcedureType.RD, DBCommon.ManagerProcedureType.[RI], DBCommon.ManagerProcedureType.UD
                            result = "финансовым управляющим"
                        Case Else
                            result = "финансовым управляющим"
                    End Select
                Case GALRIRIX.AMA.Domain.Declension.Padezh.ВинительныйПадеж
                    Select Case procType
                        Case DBCommon.ManagerProcedureType.N, DBCommon.ManagerProcedureType.NN
                            result = "временного управляющего"
                        Case DBCommon.ManagerProcedureType.VU, DBCommon.ManagerProcedureType.VUN
                            result = "внешнего управляющего"
                        Case DBCommon.ManagerProcedureType.KP, DBCommon.ManagerProcedureType.OD, DBCommon.ManagerProcedureType.KPN, DBCommon.ManagerProcedureType.ODN
                            result = "конкурсного управляющего"
                        Case DBCommon.ManagerProcedureType.RD, DBCommon.ManagerProcedureType.[RI], DBCommon.ManagerProcedureType.UD
                            result = "финансового управляющего"
                        Case Else
                            result = "финансового управляющего"
                    End Select
                ' Any case value not listed above gets the nominative phrases.
                Case Else
                    Select Case procType
                        Case DBCommon.ManagerProcedureType.N, DBCommon.ManagerProcedureType.NN
                            result = "временный управляющий"
                        Case DBCommon.ManagerProcedureType.VU, DBCommon.ManagerProcedureType.VUN
                            result = "внешний управляющий"
                        Case DBCommon.ManagerProcedureType.KP, DBCommon.ManagerProcedureType.OD, DBCommon.ManagerProcedureType.KPN, DBCommon.ManagerProcedureType.ODN
                            result = "конкурсный управляющий"
                        Case DBCommon.ManagerProcedureType.RD, DBCommon.ManagerProcedureType.[RI], DBCommon.ManagerProcedureType.UD
                            result = "финансовый управляющий"
                        Case Else
                            result = "финансовый управляющий"
                    End Select
            End Select
            ' GetIO is called with its default space True, so a non-empty prefix already ends with
            ' a space.
            result = io & result
            ' This upper-cases the first character and lower-cases all the rest. Example: "и.о.
            ' конкурсного управляющего" becomes "И.о. конкурсного управляющего". Any capitals
            ' later in the text are lowered.
            If uplow And result.Length > 0 Then
                result = result.Substring(0, 1).ToUpper & result.Substring(1).ToLower
            End If
            Return result
        End Function
        ''' <summary>
        ''' Finds the enum member whose DBCommon.GetGuid equals procedure_id; FirstOrDefault yields
        ''' 0 when none matches. On 0 the procedure row is loaded, and if it is custom and has a
        ''' parent_id, the parent is resolved the same way, recursing up the chain with one
        ''' ProcedureBO lookup per level. A missing row, a non-custom procedure or a null parent_id
        ''' leaves 0.
        ''' </summary>
        Public Shared Function GetProcedureType(procedure_id As Guid) As DBCommon.ManagerProcedureType
            Dim res As DBCommon.ManagerProcedureType = [Enum].GetValues(GetType(DBCommon.ManagerProcedureType)).Cast(Of DBCommon.ManagerProcedureType).ToList().FirstOrDefault(Function(x) DBCommon.GetGuid(x) = procedure_id)
            If res = 0 Then
                Dim procedureRow As ProcedureDS.ProcedureRow = BO.ProcedureBO.GetById(procedure_id, Nothing, Nothing).Procedure.FirstOrDefault()
                If procedureRow IsNot Nothing Then
                    If procedureRow.custom AndAlso Not procedureRow.Isparent_idNull() Then res = GetProcedureType(procedureRow.parent_id)
                End If
            End If
            Return res
        End Function

        ''' <summary>
        ''' Reads procedure_id from the row with no Nothing check, unlike GetTitle's row overload,
        ''' so a Nothing row throws here.
        ''' </summary>
        Public Shared Function GetProcedureType(manProcRow As ManagerProcedureDS.ManagerProcedureRow) As DBCommon.ManagerProcedureType
            Return GetProcedureType(manProcRow.procedure_id)
        End Function
        ''' <summary>
        ''' Forwards is_iomanager, again with no Nothing check on the row.
        ''' </summary>
        Public Shared Function GetIO(manProcRow As ManagerProcedureDS.ManagerProcedureRow, Optional padezh As Domain.Declension.Padezh = Domain.Declension.Padezh.ИменнойПадеж, Optional shortio As Boolean = False, Optional space As Boolean = True) As String
            Return GetIO(manProcRow.is_iomanager, padezh, shortio, space)
        End Function
        ''' <summary>
        ''' Returns an empty string when isIOManager is False, whatever the other arguments.
        ''' Otherwise shortio gives "и.о." in every case, and the full phrase is declined, with the
        ''' accusative equal to the genitive and unlisted cases taking the nominative.
        ''' </summary>
        Public Shared Function GetIO(isIOManager As Boolean, Optional padezh As Domain.Declension.Padezh = Domain.Declension.Padezh.ИменнойПадеж, Optional shortio As Boolean = False, Optional space As Boolean = True) As String
            Dim result As String = String.Empty
            If isIOManager Then
                If shortio Then
                    result = "и.о."
                Else
                    Select Case padezh
                        Case GALRIRIX.AMA.Domain.Declension.Padezh.ИменнойПадеж
                            result = "исполняющий обязанности"
                        Case GALRIRIX.AMA.Domain.Declension.Padezh.РодительныйПадеж
                            result = "исполняющего обязанности"
                        Case GALRIRIX.AMA.Domain.Declension.Padezh.ДательныйПадеж
                            result = "исполняющему обязанности"
                        Case GALRIRIX.AMA.Domain.Declension.Padezh.ТворительныйПадеж
                            result = "исполняющим обязанности"
                        Case GALRIRIX.AMA.Domain.Declension.Padezh.ВинительныйПадеж
                            result = "исполняющего обязанности"
                        Case Else
                            result = "исполняющий обязанности"
                    End Select
                End If
                ' GetTitle relies on this trailing space to join the prefix to the title; callers
                ' passing space False must add their own separator.
                If space Then result &= " "
            End If
            Return result
        End Function
    End Class
End Namespace
