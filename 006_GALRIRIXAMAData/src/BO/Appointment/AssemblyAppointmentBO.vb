' Turns creditors' meeting (assembly) rows into calendar appointments and keeps them in step with
' later changes to the assembly. CreateAppointmentForAssembly reloads the procedure and builds two
' appointments, one for the start of registration (type 18) and one for the start of document
' review (type 17). It saves each through AppointmentBO. CreateAppointmentForAssemblyList builds
' one type 1 appointment per assembly and saves them in a single batch.
' UpdateAppoinmentsByAssembly finds appointments through RefID, which all three methods set to
' assembly_id, and either deletes or reschedules the type 17 and 18 ones.
Imports GALRIRIX.AMA.Domain
Imports GALRIRIX.AMA.Domain.Appointments
Imports GALRIRIX.AMA.Data.DAO.Appointments
Imports GALRIRIX.AMA.Domain.Actions

Namespace BO.Appointment

    Public Class AssemblyAppointmentBO

        Public Shared Log As log4net.ILog = log4net.LogManager.GetLogger(GetType(AssemblyAppointmentBO))

        ''' <summary>
        ''' Создает мероприятие по Собранию кредиторов.
        ''' </summary>
        ''' <remarks>
        ''' <history>
        ''' 23.10.08
        ''' </history>
        ''' </remarks>
        Public Shared Sub CreateAppointmentForAssembly(ByVal manProcRow As ManagerProcedureDS.ManagerProcedureRow, ByVal assemblyRow As AssemblyDS.AssemblyRow)

            ' Every step up to both saves sits inside the Try, so a missing procedure row, a null
            ' typed-row column or a failed save all reach the caller as one BOException, with the
            ' original kept as InnerException.
            Try

                ' The procedure is reloaded by the assembly's own manproc_id rather than taken
                ' from the manProcRow argument. Row 0 is read directly, so an empty result throws
                ' an index error, which the Catch wraps.
                Dim manProcDS As ManagerProcedureDS = ManagerProcedureBO.GetByManProcId(assemblyRow.manproc_id, Nothing)
                Dim manProc As ManagerProcedureDS.ManagerProcedureRow = manProcDS.ManagerProcedure(0)


                ' Two separate objects are built: appointment1 marks the start of document review
                ' (type 17, assembly_doc_begin) and assemblyRegAppointment marks the start of
                ' registration (type 18, assembly_reg_begin).
                Dim appointment1 As New GALRIRIX.AMA.Domain.Appointments.Appointment
                Dim assemblyRegAppointment As New GALRIRIX.AMA.Domain.Appointments.Appointment
                assemblyRegAppointment.AuthorID = Guid.Empty

                assemblyRegAppointment.ManProcID = manProc.manproc_id
                assemblyRegAppointment.DebtorID = manProc.deptor_id
                ' Notes is the assembly note, then a space, then the same text as Description, so
                ' an empty note still leaves a leading space.
                assemblyRegAppointment.Notes = assemblyRow.assembly_note & (" " & String.Format("Начало регистрации участников собрания кредиторов {0} ({1}) дата: {2}, время: {3}", manProc.d_name, manProc.p_shortname, assemblyRow.assembly_reg_begin.ToShortDateString, assemblyRow.assembly_reg_begin.ToShortTimeString()))
                assemblyRegAppointment.LawText = "Собрание кредиторов"
                assemblyRegAppointment.Done = False
                assemblyRegAppointment.AppointmentDate = assemblyRow.assembly_reg_begin
                ' RefID ties the appointment to the assembly, and UpdateAppoinmentsByAssembly
                ' finds it again through manproc_id plus this id.
                assemblyRegAppointment.RefID = assemblyRow.assembly_id
                ' UpdateAppoinmentsByAssembly picks this appointment out by type 18 and resets its
                ' date from assembly_reg_begin, so the type and the date source must stay paired.
                assemblyRegAppointment.Type = 18
                ' The short text carries only the time, formatted by ToShortTimeString in the
                ' current culture; the date itself lives in AppointmentDate.
                assemblyRegAppointment.ShortDescription = String.Format("В {0} начало регистрации участников собрания", assemblyRow.assembly_reg_begin.ToShortTimeString)
                assemblyRegAppointment.Description = String.Format("Начало регистрации участников собрания кредиторов {0} ({1}) дата: {2}, время: {3}", manProc.d_name, manProc.p_shortname, assemblyRow.assembly_reg_begin.ToShortDateString, assemblyRow.assembly_reg_begin.ToShortTimeString())


                appointment1.AuthorID = Guid.Empty
                appointment1.Description = String.Format("{0},{1} - собрание кредиторов, ознакомление с документами", manProc.d_name, manProc.p_shortname)
                appointment1.ManProcID = manProc.manproc_id
                appointment1.DebtorID = manProc.deptor_id
                appointment1.Notes = assemblyRow.assembly_note & (" " & String.Format("Начало ознакомления с документами к собранию кредиторов {0}, ({1}) дата: {2}, время: {3}", manProc.d_name, manProc.p_shortname, assemblyRow.assembly_doc_begin.ToShortDateString, assemblyRow.assembly_doc_begin.ToShortTimeString()))
                appointment1.LawText = "Собрание кредиторов"
                appointment1.Done = False
                appointment1.AppointmentDate = assemblyRow.assembly_doc_begin
                appointment1.RefID = assemblyRow.assembly_id
                ' Type 17 is the value the update method looks for when it moves this appointment
                ' to a new assembly_doc_begin or deletes it.
                appointment1.Type = 17
                appointment1.ShortDescription = String.Format("В {0} начало ознакомления с документами", assemblyRow.assembly_doc_begin.ToShortTimeString)

                appointment1.Description = String.Format("Начало ознакомления с документами к собранию кредиторов {0}, ({1}) дата: {2}, время: {3})", manProc.d_name, manProc.p_shortname, assemblyRow.assembly_doc_begin.ToShortDateString, assemblyRow.assembly_doc_begin.ToShortTimeString)

                ' The appointments are saved one at a time, registration first. If the second call
                ' throws, the first has already returned, and the caller sees only the wrapped
                ' error.
                AppointmentBO.CreateAppointment(assemblyRegAppointment, Nothing)
                AppointmentBO.CreateAppointment(appointment1, Nothing)
            Catch ex As Exception
                Throw New BOException("При создании мероприятия по собранию кредиторов произошла ошибка", ex)
            End Try
        End Sub


        ''' <summary>
        ''' Cоздает список мероприятий по собраниям кредиторов из
        ''' списка собраний кредиторов
        ''' </summary>
        ''' <remarks>
        ''' <history>
        ''' 23.10.08
        ''' </history>
        ''' </remarks>
        Public Shared Sub CreateAppointmentForAssemblyList(ByVal manProcRow As ManagerProcedureDS.ManagerProcedureRow, ByVal assemblyList As List(Of AssemblyDS.AssemblyRow))

            Try
                Dim appointments As New List(Of GALRIRIX.AMA.Domain.Appointments.Appointment)
                ' Each row becomes one appointment. An empty list still reaches
                ' CreateAppointments, with no items.
                For Each assemblyRow As AssemblyDS.AssemblyRow In assemblyList
                    Dim appointment As New GALRIRIX.AMA.Domain.Appointments.Appointment
                    appointment.AuthorID = Guid.Empty
                    appointment.Description = "Собрание кредиторов"
                    appointment.ShortDescription = "Собрание кредиторов"
                    ' Unlike the single-assembly method, the procedure and debtor ids here come
                    ' from the manProcRow argument, not from each row's manproc_id.
                    appointment.ManProcID = manProcRow.manproc_id
                    appointment.DebtorID = manProcRow.deptor_id
                    appointment.Notes = assemblyRow.assembly_note
                    appointment.LawText = "Собрание кредиторов"
                    appointment.Done = False
                    ' Type 1 differs from 17 and 18, so UpdateAppoinmentsByAssembly leaves these
                    ' appointments untouched even though their RefID points at the assembly.
                    appointment.Type = 1
                    appointment.AppointmentDate = assemblyRow.assembly_reg_begin
                    appointment.RefID = assemblyRow.assembly_id
                    appointments.Add(appointment)
                Next
                ' All appointments go out in one call after the loop, so a failure while building
                ' any row means this method saves none of them.
                AppointmentBO.CreateAppointments(appointments)
            Catch ex As Exception
                Throw New BOException("При создании мероприятия по списку собраний кредиторов произошла ошибка", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Изменение мероприятий в собрании кредиторов
        ''' </summary>
        ''' <param name="assemblyRow">Собрание кредиторов</param>
        ''' <param name="assemblyStatus">Статус собрания(-1 если если не сторнировано</param>
        Public Shared Sub UpdateAppoinmentsByAssembly(ByVal assemblyRow As AssemblyDS.AssemblyRow, Optional ByVal assemblyStatus As Integer = -1)
            ' Appointments are fetched by procedure and by the assembly id stored as RefID. This
            ' method has no Try, so its errors reach the caller unwrapped.
            Dim appointments As List(Of GALRIRIX.AMA.Domain.Appointments.Appointment) = AppointmentBO.GetAppoinmentsbyRefID(assemblyRow.manproc_id, assemblyRow.assembly_id)
            If appointments.Count = 0 Then Exit Sub

            ' Only the first type 17 match is changed; any further appointments of the same type
            ' are left as they are.
            If appointments.Where(Function(item) item.Type = 17).Count > 0 Then
                Dim assemblyDocAppointment As GALRIRIX.AMA.Domain.Appointments.Appointment = appointments.Where(Function(item) item.Type = 17).FirstOrDefault
                ' VB gives AndAlso higher precedence than OrElse, so this reads as (done is set
                ' and True) OrElse status = 3. For example, done True with status -1 deletes, done
                ' null with status 3 deletes, and done False with status 2 updates.
                If Not assemblyRow.IsdoneNull AndAlso assemblyRow.done OrElse assemblyStatus = 3 Then
                    AppointmentBO.DeleteByID(assemblyRow.manproc_id, assemblyDocAppointment.ID, Nothing)
                Else
                    assemblyDocAppointment.AppointmentDate = assemblyRow.assembly_doc_begin
                    ' This branch runs only when the condition above failed, so done is null or
                    ' False here and this line always stores False.
                    assemblyDocAppointment.Done = Not assemblyRow.IsdoneNull AndAlso assemblyRow.done
                    AppointmentBO.UpdateAppointment(assemblyDocAppointment)
                End If

            End If

            ' The same rule applies to the registration appointment (type 18), whose date follows
            ' assembly_reg_begin instead.
            If appointments.Where(Function(item) item.Type = 18).Count > 0 Then
                Dim assemblyDocAppointment As GALRIRIX.AMA.Domain.Appointments.Appointment = appointments.Where(Function(item) item.Type = 18).FirstOrDefault
                If Not assemblyRow.IsdoneNull AndAlso assemblyRow.done OrElse assemblyStatus = 3 Then
                    AppointmentBO.DeleteByID(assemblyRow.manproc_id, assemblyDocAppointment.ID, Nothing)
                Else
                    assemblyDocAppointment.AppointmentDate = assemblyRow.assembly_reg_begin
                    assemblyDocAppointment.Done = Not assemblyRow.IsdoneNull AndAlso assemblyRow.done
                    AppointmentBO.UpdateAppointment(assemblyDocAppointment)
                End If
            End If
        End Sub

    End Class

End Namespace
