' Loads rows that link a manager, a procedure, a debtor and an action into a typed
' ViewMngProcActionDS, and turns the action settings into due-date and deadline-text strings. Each
' loader creates a new ViewMngProcActionDAO on the shared g_Connection, puts one of its select
' commands on the data adapter, binds the key parameters, fills a new dataset and wraps any
' failure in a BOException. GetActionDeadline chooses a date by deadline mode, either the stored
' planned date or the date computed by GetDeadlineAuto. It also fills a ByRef description from the
' action's catalogue row through GetActionDescription, which returns stored text or builds a
' Russian phrase with the right plural endings.
Imports GALRIRIX.AMA.Common

Namespace BO
    Public Class ViewMngProcActionBO
        ''' <summary>
        ''' Shared by all calls, but only GetById writes to it: one warning per call.
        ''' </summary>
        Private Shared _opLog As log4net.ILog = Common.OptimizationLog.Log
        ''' <summary>
        ''' Built once for the type from the configured root folder and reused by every
        ''' GetDeadlineAuto call that counts working days.
        ''' </summary>
        Private Shared WorkCalendar As New GALRIRIX.AMA.SharpUtils.Actions.WorkCalendarManager(GALRIRIX.AMA.Common.Settings.Instance.AConnectedFMRoot)
        ''' <summary>
        ''' Runs SelectAllCommand with no parameters, so every row the command returns ends up in
        ''' the dataset.
        ''' </summary>
        Public Shared Function GetAll() As ViewMngProcActionDS
            Try
                Dim ProcAction As New DAO.ViewMngProcActionDAO(g_Connection)
                Dim dsAction As New ViewMngProcActionDS
                ProcAction.oleDBDA.SelectCommand = ProcAction.SelectAllCommand
                ProcAction.oleDBDA.Fill(dsAction)
                Return dsAction
            Catch ex As Exception
                Throw New BOException("Ошибка при получении списка процедур управляющего", ex)
            End Try
        End Function
        Public Shared Function GetByManagerId(ByVal ManagerID As Guid) As ViewMngProcActionDS
            Try
                Dim ProcAction As New DAO.ViewMngProcActionDAO(g_Connection)
                Dim dsAction As New ViewMngProcActionDS
                ProcAction.oleDBDA.SelectCommand = ProcAction.SelectByManagerIDCommand
                ProcAction.oleDBDA.SelectCommand.AddWithValue("@manager_id", DBCommon.DBValue(ManagerID))
                ProcAction.oleDBDA.Fill(dsAction)
                Return dsAction
            Catch ex As Exception
                Throw New BOException("Ошибка при получении контрагента", ex)
            End Try
        End Function
        ''' <summary>
        ''' Narrows by manager, procedure and debtor, so the result can hold one row for each action
        ''' of that procedure.
        ''' </summary>
        Public Shared Function GetById(ByVal managerID As Guid, ByVal procedureID As Guid, ByVal deptorID As Guid) As ViewMngProcActionDS
            _opLog.WarnFormat("{0} GetById", GetType(ViewMngProcActionBO).Name)
            Try
                Dim mngProcAction As New DAO.ViewMngProcActionDAO(g_Connection)
                Dim ds As New ViewMngProcActionDS
                mngProcAction.oleDBDA.SelectCommand = mngProcAction.SelectCommand
                mngProcAction.oleDBDA.SelectCommand.AddWithValue("@manager_id", DBCommon.DBValue(managerID))
                mngProcAction.oleDBDA.SelectCommand.AddWithValue("@procedure_id", DBCommon.DBValue(procedureID))
                mngProcAction.oleDBDA.SelectCommand.AddWithValue("@deptor_id", DBCommon.DBValue(deptorID))
                mngProcAction.oleDBDA.Fill(ds)
                Return ds
            Catch ex As Exception
                Throw New BOException("Ошибка при получении процедуры управляющего", ex)
            End Try
        End Function
        Public Shared Function GetOneById(ByVal managerID As Guid, ByVal procedureID As Guid, ByVal deptorID As Guid, ByVal actionID As Guid) As ViewMngProcActionDS
            Try
                Dim mngProcAction As New DAO.ViewMngProcActionDAO(g_Connection)
                Dim ds As New ViewMngProcActionDS
                mngProcAction.oleDBDA.SelectCommand = mngProcAction.SelectOneCommand
                mngProcAction.oleDBDA.SelectCommand.AddWithValue("@manager_id", DBCommon.DBValue(managerID))
                mngProcAction.oleDBDA.SelectCommand.AddWithValue("@procedure_id", DBCommon.DBValue(procedureID))
                mngProcAction.oleDBDA.SelectCommand.AddWithValue("@deptor_id", DBCommon.DBValue(deptorID))
                mngProcAction.oleDBDA.SelectCommand.AddWithValue("@action_id", DBCommon.DBValue(actionID))
                mngProcAction.oleDBDA.Fill(ds)
                Return ds
            Catch ex As Exception
                Throw New BOException("Ошибка при получении процедуры управляющего", ex)
            End Try
        End Function
        ''' <summary>
        ''' Returns the computed due date as a short-date string, or an empty string when no base
        ''' date or no working date is found.
        ''' </summary>
        Public Shared Function GetDeadlineAuto(action As ViewMngProcActionDS.ViewMngProcActionRow, manproc As ManagerProcedureDS.ManagerProcedureRow) As String
            Dim res As String = String.Empty
            ' a_from_date holds the name of a column in the procedure row; without it there is no
            ' base date.
            If Not action.Isa_from_dateNull AndAlso Not String.IsNullOrEmpty(action.a_from_date) Then
                ' The column is looked up by name outside any Try, so a name that manproc lacks
                ' raises an error in the caller.
                Dim hasFieldValue As Boolean = Not IsDBNull(manproc.Item(action.a_from_date))
                ' Date.MinValue marks a missing base date, and the year check further down turns
                ' it into an empty result.
                Dim dtFrom As Date = If(hasFieldValue, CDate(manproc.Item(action.a_from_date).ToString), Date.MinValue)
                ' proc_start_resolute is allowed through even when its column is null, because the
                ' branch below can fall back to procedure_start.
                If hasFieldValue OrElse (action.a_from_date = "proc_start_resolute") Then 'если в поле даты есть значение или основание для расчёта "с даты введения процедуры в действие", то ищем срок
                    ' The typed procedure_start value replaces the parsed one only when it is
                    ' later than Util.MinDate.
                    If (action.a_from_date = "procedure_start") AndAlso Not manproc.Isprocedure_startNull AndAlso manproc.procedure_start > GALRIRIX.AMA.Common.Util.MinDate Then
                        dtFrom = manproc.procedure_start
                    End If
                    If (action.a_from_date = "proc_start_resolute") Then
                        ' Prefers the resolution date; if that is unset, falls back to the
                        ' procedure start date; if both are unset, dtFrom keeps its earlier value.
                        If Not manproc.Isproc_start_resoluteNull AndAlso manproc.proc_start_resolute > GALRIRIX.AMA.Common.Util.MinDate Then ' если задана дата из событий, то берём её
                            dtFrom = manproc.proc_start_resolute
                        ElseIf Not manproc.Isprocedure_startNull AndAlso manproc.procedure_start > GALRIRIX.AMA.Common.Util.MinDate Then ' иначе от даты введения процедуры в действие
                            dtFrom = manproc.procedure_start
                        End If
                    End If
                    ' For this basis the base date comes from assigned_manager_resolute, not from
                    ' the column the name refers to, whenever that date is set.
                    If (action.a_from_date = "assigned_manager_date") AndAlso Not manproc.Isassigned_manager_resoluteNull AndAlso manproc.assigned_manager_resolute > GALRIRIX.AMA.Common.Util.MinDate Then 'от даты поступления собрания кредиторов о назначении управляющего
                        dtFrom = manproc.assigned_manager_resolute
                    End If
                    ' Rejects Date.MinValue and any placeholder date from 1950 or earlier, which
                    ' leaves the result empty.
                    If dtFrom.Year > 1950 Then
                        Dim sign = 1
                        ' The preposition "За" makes the period count backwards, so months and
                        ' days are subtracted.
                        If Not action.Isa_preposition_of_timeNull AndAlso action.a_preposition_of_time = "За" Then ' при определении интервала в прошлом
                            sign = -1
                        End If
                        If action.a_skip_months > 0 Then
                            ' Months are applied before days; a_skip_months = 2 with sign -1 moves
                            ' the base date two months earlier.
                            dtFrom = dtFrom.AddMonths(action.a_skip_months * sign)
                        End If
                        If action.a_work_days Then
                            ' Backward counts call GetFirstWorkDateForPeriod with a negative
                            ' count, and forward counts call GetLastWorkDateForPeriod with the
                            ' positive count.
                            Dim dt = If(sign < 0, WorkCalendar.GetFirstWorkDateForPeriod(dtFrom, action.a_skip_days * sign), WorkCalendar.GetLastWorkDateForPeriod(dtFrom, action.a_skip_days))
                            ' A calendar result of Date.MinValue leaves res empty instead of
                            ' printing that date.
                            If dt <> Date.MinValue Then
                                res = dt.ToString("d")
                            End If

                        Else
                            ' Calendar days: a_skip_days = 10 with sign -1 gives the date ten days
                            ' before dtFrom.
                            res = dtFrom.AddDays(action.a_skip_days * sign).ToString("d")
                        End If
                    End If
                End If
            End If
            Return res
        End Function

        ''' <summary>
        ''' The description parameter changes only when the catalogue holds the action; otherwise
        ''' the caller's value is kept.
        ''' </summary>
        Public Shared Function GetActionDeadline(action As ViewMngProcActionDS.ViewMngProcActionRow, manproc As ManagerProcedureDS.ManagerProcedureRow, ByRef description As String) As String
            Dim res As String = String.Empty
            ' Looks up the catalogue action by action_id to read its deadline wording.
            Dim dt = ActionBO.GetById(action.action_id).Action
            If dt.Rows.Count > 0 Then
                description = GetActionDescription(dt(0))
            End If
            If action.a_deadline = 1 Then 'Разовое мероприятие с плавающим сроком 
                ' A floating deadline that was edited by hand uses the stored planned date, not a
                ' recomputed one.
                If action.a_deadline_modified Then ' Если в мероприятии срок был изменен, то берем срок связи
                    ' Ищем срок
                    If Not action.Isa_planned_dateNull Then
                        res = action.a_planned_date.ToString("d")
                    End If
                Else
                    res = GetDeadlineAuto(action, manproc)
                End If
            ElseIf action.a_deadline = 2 Then ' Фиксированный срок
                If Not action.Isa_planned_dateNull Then
                    res = action.a_planned_date.ToString("d")
                End If

            Else ' Не периодическое меропритие с фиксированным сроком берет плановую дату из мероприятия процедуры, детей с динамическим сроком в этом отчете не должно быть в принципе
                If Not action.Isa_planned_dateNull Then
                    res = action.a_planned_date.ToString("d")
                End If
            End If

            Return res
        End Function

        ''' <summary>
        ''' Mode 1 prefers stored deadline_desc text and builds the text only when from_date is set;
        ''' mode 2 returns the stored text; every other case returns an empty string.
        ''' </summary>
        Public Shared Function GetActionDescription(action As ActionDS.ActionRow) As String
            If action.deadline = 1 Then 'Разовое мероприятие с плавающим сроком      
                If Not action.Isdeadline_descNull AndAlso Not String.IsNullOrEmpty(action.deadline_desc) Then
                    Return action.deadline_desc
                ElseIf Not action.Isfrom_dateNull Then
                    Return GetAutoActionDescription(action)
                End If
            ElseIf action.deadline = 2 Then ' Фиксированный срок
                Return If(action.Isdeadline_descNull, String.Empty, action.deadline_desc)
            End If
            Return String.Empty
        End Function

        ''' <summary>
        ''' Builds the phrase from the catalogue row: the day part, the month part, then the base
        ''' date in the genitive case.
        ''' </summary>
        Private Shared Function GetAutoActionDescription(action As ActionDS.ActionRow) As String
            ' Ищем срок
            Dim datestr As String = String.Empty
            If action.skip_days > 0 Then
                ' The word " рабочих" is inserted only for working-day periods, e.g. "5 рабочих".
                datestr = action.skip_days.ToString + IIf(action.work_days, " рабочих", String.Empty).ToString
                ' Numbers ending in 11 to 19 always take " дней": 12 gives "12 дней", while 21
                ' ends in 1 and goes to the Select.
                If action.skip_days Mod 100 > 10 AndAlso action.skip_days Mod 100 < 20 Then
                    datestr += " дней"
                Else
                    Select Case action.skip_days Mod 10
                        Case 1
                            ' Last digit 1 gives " день" after "За" and " дня" otherwise; last
                            ' digit 2 to 4 gives " дня" or " дней"; any other digit gives " дней".
                            datestr += IIf(Not action.Ispreposition_of_timeNull AndAlso action.preposition_of_time = "За", " день", " дня").ToString
                        Case 2, 3, 4
                            datestr += IIf(Not action.Ispreposition_of_timeNull AndAlso action.preposition_of_time = "За", " дня", " дней").ToString
                        Case Else
                            datestr += " дней"
                    End Select
                End If
            End If
            Dim monthstr As String = String.Empty
            If (action.skip_months > 0) Then
                If action.skip_months Mod 100 > 10 AndAlso action.skip_months Mod 100 < 20 Then
                    monthstr = action.skip_months.ToString + " месяцев"
                Else
                    ' Month words follow the same plural rule only when counting back with "За"
                    ' and no day part exists.
                    If Not action.Ispreposition_of_timeNull AndAlso action.preposition_of_time = "За" AndAlso String.IsNullOrEmpty(datestr) Then
                        Select Case action.skip_months Mod 10
                            Case 1
                                monthstr = action.skip_months.ToString + " месяц"
                            Case 2, 3, 4
                                monthstr = action.skip_months.ToString + " месяца"
                            Case Else
                                monthstr = action.skip_months.ToString + " месяцев"
                        End Select

                    Else
                        ' With days present, months are joined as an expiry clause: 10 days and 2
                        ' months give "10 дней с момента истечения 2 месяцев".
                        monthstr = IIf(String.IsNullOrEmpty(datestr), "", " с момента истечения ").ToString + action.skip_months.ToString + IIf(action.skip_months Mod 10 = 1, " месяца", " месяцев").ToString
                    End If
                End If
            End If

            ' Turns the from_date code into the description text of the matching DeadlineDates
            ' value.
            Dim from_date = Common.CS.DataMap.CodeAndDescriptionAttribute.GetDescriptionByCode(action.from_date, GetType(DBCommon.DeadlineDates))

            ' Without a preposition, the phrase is only the base-date description followed by a
            ' full stop.
            If action.Ispreposition_of_timeNull OrElse String.IsNullOrEmpty(action.preposition_of_time) Then
                Return from_date + "."
            Else
                ' End-of-procedure bases use the fixed form "В течение {days}, с {date}", which
                ' drops the months and the stored preposition.
                If Common.CS.DataMap.CodeAndDescriptionAttribute.GetValueByCode(GetType(DBCommon.DeadlineDates), action.from_date) = DBCommon.DeadlineDates.dlEndOfProcedure Then
                    ' The first letter is lowercased before the text is put into the genitive,
                    ' because it sits mid-sentence.
                    Return String.Format("В течение {0}, с {1}.", datestr, StringUtils.GetTextToPadezh(from_date.Substring(0, 1).ToLower + from_date.Substring(1), GALRIRIX.AMA.Domain.Declension.Padezh.Roditelny))
                Else
                    ' "В течение" and "Не позднее" count from the base date (" от "); any other
                    ' preposition counts up to it (" до ").
                    Dim temppreposition = IIf(action.preposition_of_time = "В течение" OrElse
                                              action.preposition_of_time = "Не позднее", " от ", " до ").ToString
                    Return action.preposition_of_time + " " + datestr + monthstr + temppreposition + StringUtils.GetTextToPadezh(from_date.Substring(0, 1).ToLower + from_date.Substring(1), GALRIRIX.AMA.Domain.Declension.Padezh.Roditelny) + "."
                End If
            End If

        End Function

        Public Shared Function GetByUser(ByVal UserID As Guid) As ViewMngProcActionDS
            Try
                Dim ac As New DAO.ViewMngProcActionDAO(g_Connection)
                Dim ds As New ViewMngProcActionDS
                ac.oleDBDA.SelectCommand = ac.SelectByUserCommand
                ac.oleDBDA.SelectCommand.AddWithValue("@user_id", DBCommon.DBValue(UserID))
                ac.oleDBDA.Fill(ds)
                Return ds
            Catch ex As Exception
                Throw New BOException("Ошибка при получении списка мероприятий", ex)
            End Try
        End Function

    End Class
End Namespace
