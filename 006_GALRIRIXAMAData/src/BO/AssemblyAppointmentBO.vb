' Turns a stored assembly row into calendar appointments for the user and keeps them in step when
' the assembly changes. CreateAppointmentForAssembly finds the procedure row by manproc_id and
' parses the row's json into a Meeting to get its addresses. It then creates a registration
' appointment and, for every type except Worker, a document-acquaintance appointment; both point
' back to assembly_id through RefID. UpdateAppoinmentsByAssembly later finds those appointments by
' manproc_id and assembly_id, rewrites their dates and texts from the same format strings, and
' sets Done and TaskStatus from the meeting status. TaskHistoryHelper supplies the JSON history
' that each new appointment starts with.
Imports AMA.Domain
Imports GALRIRIX.AMA.Domain.CreditorMeetings
Imports Newtonsoft.Json

Namespace BO
Public Class AssemblyAppointmentBO
   ''' <summary>
   ''' Placeholders: {0} is the meetingTitle form of the title, {1} the procedure's d_name, {2} its
   ''' p_shortname, and {3} and {4} the short date and time of registration start; the document
   ''' format uses the meetingTitle2 form and document start instead.
   ''' </summary>
   Const MEETING_REGISTRATION_DESC_FORMAT As String = "Начало регистрации участников {0} {1} ({2}) дата: {3}, время: {4}"
   ''' <summary>
   ''' Short variants carry only the start time (and title), so the short description stays compact
   ''' next to the full Description text.
   ''' </summary>
   Const MEETING_REGISTRATION_SHORT_DESC_FORMAT As String = "В {0} начало регистрации {1}"
   Const MEETING_DOCUMENT_DESC_FORMAT As String = "Начало ознакомления с документами к {0} {1}, ({2}) дата: {3}, время: {4}"
   Const MEETING_DOCUMENT_SHORT_DESC_FORMAT As String = "В {0} начало ознакомления с документами"

   Public Shared Log As log4net.ILog = log4net.LogManager.GetLogger(GetType(AssemblyAppointmentBO))

   ''' <summary>
   ''' Reads manproc_id, json, assembly_note and both date ranges from the row, so they must be
   ''' filled before the call; appointments start with Done False and TaskStatus 1, and the same
   ''' user is both author and assignee.
   ''' </summary>
   Public Shared Sub CreateAppointmentForAssembly(assemblyRow As AssemblyDS.AssemblyRow, user As User)
      Dim meetingTitle As String = String.Empty
      Dim meetingTitle2 As String = String.Empty

      ' These checks choose the two grammatical forms of the title, and Creditors and Builders
      ' share one; a type matching none leaves both strings empty, so the generated texts then
      ' have a blank title.
      If (assemblyRow.type = AssemblyType.Creditors OrElse assemblyRow.type = AssemblyType.Builders) Then
         meetingTitle = "собрания кредиторов"
         meetingTitle2 = "собранию кредиторов"
      End If
      If (assemblyRow.type = AssemblyType.Committee) Then
         meetingTitle = "заседания комитета кредиторов"
         meetingTitle2 = "заседанию комитета кредиторов"
      End If
      If (assemblyRow.type = AssemblyType.Worker) Then
         meetingTitle = "собрания работников"
         meetingTitle2 = "собранию работников"
      End If
      If (assemblyRow.type = AssemblyType.Developers) Then
         meetingTitle = "собрания дольщиков"
         meetingTitle2 = "собранию дольщиков"
      End If

      Try
         ' FirstOrDefault yields Nothing when no procedure matches; throwing here sends that case
         ' through the Catch below, so it surfaces as a BOException like every other failure.
         Dim manprocRow = ManagerProcedureBO.GetByManProcId(assemblyRow.manproc_id).ManagerProcedure.FirstOrDefault()
         If manprocRow Is Nothing Then
            Throw New Exception("Процедура заданного собрания не найдена")
         End If
         ' Only MeetingAddress and AcquaintanceAddress of the parsed Meeting are used; when either
         ' is missing, the matching appointment gets an empty address.
         Dim meetingInfo As Meeting = JsonConvert.DeserializeObject(Of Meeting)(assemblyRow.json)


         'мероприятие - начала регистрации участников
         Dim note As String = String.Format(MEETING_REGISTRATION_DESC_FORMAT, _
                                            meetingTitle,
                                            manprocRow.d_name,
                                            manprocRow.p_shortname,
                                            assemblyRow.assembly_reg_begin.ToShortDateString,
                                            assemblyRow.assembly_reg_begin.ToShortTimeString)
         ' Notes puts the user's assembly_note and one space in front of the generated text: a
         ' note "X" gives "X " followed by the text, while an empty note leaves the generated text
         ' alone.
         Dim fullNote As String = If(String.IsNullOrEmpty(assemblyRow.assembly_note), String.Empty, assemblyRow.assembly_note & " ") & note

         Dim meetingRegistrationShortDesc As String = String.Format(MEETING_REGISTRATION_SHORT_DESC_FORMAT, _
                                            assemblyRow.assembly_reg_begin.ToShortTimeString,
                                            meetingTitle)
         Dim meetingRegistrationtAddress As String = If(meetingInfo.MeetingAddress IsNot Nothing, meetingInfo.MeetingAddress.AddressString, String.Empty)
         ' The registration appointment spans assembly_reg_begin to assembly_reg_end and is typed
         ' AdmissionMeeting, the type the update method checks to rebuild it with registration
         ' texts.
         AppointmentBO.CreateAppointment(New Appointment() With {.AuthorID = user.Id,
                                                                 .AssigneeId = user.Id,
                                                                 .TaskStatus = 1,
                                                                 .Histories = TaskHistoryHelper.CreateHistoryItem(user),
                                                                 .ManProcID = manprocRow.manproc_id,
                                                                 .DebtorID = manprocRow.deptor_id,
                                                                 .Notes = fullNote,
                                                                 .LawText = "Собрание кредиторов",
                                                                 .Done = False,
                                                                 .AppointmentDate = assemblyRow.assembly_reg_begin,
                                                                 .AppointmentEndDate = assemblyRow.assembly_reg_end,
                                                                 .RefID = assemblyRow.assembly_id,
                                                                 .Type = AppointmentBO.AppointmentType.AdmissionMeeting,
                                                                 .ShortDescription = meetingRegistrationShortDesc,
                                                                 .Description = note,
                                                                 .Address = meetingRegistrationtAddress
                                                                 }, Nothing)

         ' Worker assemblies get no acquaintance appointment; for the other types, note and
         ' fullNote are reused with the meetingTitle2 form and the document dates.
         If (assemblyRow.type <> AssemblyType.Worker) Then
            'мероприятие - ознакомление
            note = String.Format(MEETING_DOCUMENT_DESC_FORMAT, _
                                 meetingTitle2,
                                 manprocRow.d_name,
                                 manprocRow.p_shortname,
                                 assemblyRow.assembly_doc_begin.ToShortDateString,
                                 assemblyRow.assembly_doc_begin.ToShortTimeString)
            fullNote = If(String.IsNullOrEmpty(assemblyRow.assembly_note), String.Empty, assemblyRow.assembly_note & " ") & note

            Dim MeetingDocumentShortDesc As String = String.Format(MEETING_DOCUMENT_SHORT_DESC_FORMAT, _
                                                assemblyRow.assembly_doc_begin.ToShortTimeString)
            Dim meetingDocumentstAddress As String = If(meetingInfo.AcquaintanceAddress IsNot Nothing, meetingInfo.AcquaintanceAddress.AddressString, String.Empty)
            ' Typed Acquaintance and sharing RefID with the registration appointment, so one
            ' lookup by assembly_id finds both during an update.
            AppointmentBO.CreateAppointment(New Appointment() With {.AuthorID = user.Id,
                                                                 .AssigneeId = user.Id,
                                                                 .TaskStatus = 1,
                                                                 .Histories = TaskHistoryHelper.CreateHistoryItem(user),
                                                                 .ManProcID = manprocRow.manproc_id,
                                                                 .DebtorID = manprocRow.deptor_id,
                                                                 .Notes = fullNote,
                                                                 .LawText = "Собрание кредиторов",
                                                                 .Done = False,
                                                                 .AppointmentDate = assemblyRow.assembly_doc_begin,
                                                                 .AppointmentEndDate = assemblyRow.assembly_doc_end,
                                                                 .RefID = assemblyRow.assembly_id,
                                                                 .Type = AppointmentBO.AppointmentType.Acquaintance,
                                                                 .ShortDescription = MeetingDocumentShortDesc,
                                                                 .Description = note,
                                                                 .Address = meetingDocumentstAddress
                                                                 }, Nothing)

         End If
      Catch ex As Exception
         ' Wraps any failure, including the missing-procedure exception above; if the second
         ' CreateAppointment fails, the registration appointment created just before it stays in
         ' place.
         Throw New BOException("При создании мероприятия по собранию кредиторов произошла ошибка", ex)
      End Try
   End Sub

   ''' <summary>
   ''' Unlike creation there is no Try here, so lookup and json errors reach the caller unwrapped;
   ''' with no matching appointments the loop does nothing, and no appointments are created here.
   ''' </summary>
   Public Shared Sub UpdateAppoinmentsByAssembly(assemblyRow As AssemblyDS.AssemblyRow)
      Dim appoinments As List(Of Appointment) = AppointmentBO.GetAppoinmentsbyRefID(assemblyRow.manproc_id, assemblyRow.assembly_id)
      Dim meetingInfo As Meeting = JsonConvert.DeserializeObject(Of Meeting)(assemblyRow.json)
      Dim meetingTitle As String = String.Empty
      Dim meetingTitle2 As String = String.Empty
      If (assemblyRow.type = AssemblyType.Creditors OrElse assemblyRow.type = AssemblyType.Builders) Then
         meetingTitle = "собрания кредиторов"
         meetingTitle2 = "собранию кредиторов"
      End If
      If (assemblyRow.type = AssemblyType.Committee) Then
         meetingTitle = "заседания комитета кредиторов"
         meetingTitle2 = "заседанию комитета кредиторов"
      End If
      If (assemblyRow.type = AssemblyType.Worker) Then
         meetingTitle = "собрания работников"
         meetingTitle2 = "собранию работников"
      End If
      If (assemblyRow.type = AssemblyType.Developers) Then
         meetingTitle = "собрания дольщиков"
         meetingTitle2 = "собранию дольщиков"
      End If

      ' Looked up once before the loop, because every rebuilt text needs d_name and p_shortname.
      Dim manprocRow = ManagerProcedureBO.GetByManProcId(assemblyRow.manproc_id).ManagerProcedure.FirstOrDefault()
      If (manprocRow Is Nothing) Then
         Throw New Exception("Процедура заданного собрания не найдена")
      End If
      ' Each kind's texts are built lazily on the first appointment of that kind and reused for
      ' later ones, so several appointments of one type all receive identical text.
      Dim meetingRegistrationDesc As String = Nothing
      Dim meetingRegistrationFullDesc As String = Nothing
      Dim meetingRegistrationShortDesc As String = Nothing
      Dim meetingRegistrationtAddress As String = Nothing
      Dim meetingDocumentDesc As String = Nothing
      Dim meetingDocumentFullDesc As String = Nothing
      Dim meetingDocumentShortDesc As String = Nothing
      Dim meetingDocumentAddress As String = Nothing

      ' Appointments of any other type fall through the Select with texts and dates untouched, but
      ' still get Done and TaskStatus recomputed and are saved.
      For Each appoinment In appoinments
         Select Case appoinment.Type
            Case AppointmentBO.AppointmentType.Acquaintance
               If String.IsNullOrEmpty(meetingDocumentDesc) Then
                  meetingDocumentDesc = String.Format(MEETING_DOCUMENT_DESC_FORMAT, _
                                                               meetingTitle2,
                                                               manprocRow.d_name,
                                                               manprocRow.p_shortname,
                                                               assemblyRow.assembly_doc_begin.ToShortDateString,
                                                               assemblyRow.assembly_doc_begin.ToShortTimeString)
                  meetingDocumentFullDesc = If(String.IsNullOrEmpty(assemblyRow.assembly_note), String.Empty, assemblyRow.assembly_note & " ") & meetingDocumentDesc

                  meetingDocumentShortDesc = String.Format(MEETING_DOCUMENT_SHORT_DESC_FORMAT, _
                                                      assemblyRow.assembly_doc_begin.ToShortTimeString)
                  meetingDocumentAddress = If(meetingInfo.AcquaintanceAddress IsNot Nothing, meetingInfo.AcquaintanceAddress.AddressString, String.Empty)

               End If
               ' Dates are reassigned on every pass, even when the cached texts are reused, so
               ' each appointment follows the row's current document period.
               appoinment.AppointmentDate = assemblyRow.assembly_doc_begin
               appoinment.AppointmentEndDate = assemblyRow.assembly_doc_end

               appoinment.Address = meetingDocumentAddress
               appoinment.Notes = meetingDocumentFullDesc
               appoinment.ShortDescription = meetingDocumentShortDesc
               appoinment.Description = meetingDocumentDesc

            Case AppointmentBO.AppointmentType.AdmissionMeeting
               If String.IsNullOrEmpty(meetingRegistrationDesc) Then
                  meetingRegistrationDesc = String.Format(MEETING_REGISTRATION_DESC_FORMAT, _
                                                               meetingTitle,
                                                               manprocRow.d_name,
                                                               manprocRow.p_shortname,
                                                               assemblyRow.assembly_reg_begin.ToShortDateString,
                                                               assemblyRow.assembly_reg_begin.ToShortTimeString)
                  meetingRegistrationFullDesc = If(String.IsNullOrEmpty(assemblyRow.assembly_note), String.Empty, assemblyRow.assembly_note & " ") & meetingRegistrationDesc
                  meetingRegistrationShortDesc = String.Format(MEETING_REGISTRATION_SHORT_DESC_FORMAT,
                                                               assemblyRow.assembly_reg_begin.ToShortTimeString,
                                                               meetingTitle)
                  meetingRegistrationtAddress = If(meetingInfo.MeetingAddress IsNot Nothing, meetingInfo.MeetingAddress.AddressString, String.Empty)
               End If
               ' Registration dates come from assembly_reg_begin and assembly_reg_end, mirroring
               ' what creation set.
               appoinment.AppointmentDate = assemblyRow.assembly_reg_begin
               appoinment.AppointmentEndDate = assemblyRow.assembly_reg_end
               appoinment.Address = meetingRegistrationtAddress
               appoinment.Notes = meetingRegistrationFullDesc
               appoinment.ShortDescription = meetingRegistrationShortDesc
               appoinment.Description = meetingRegistrationDesc
         End Select
         ' Done is true when the meeting status reports incomplete or completed, or the row's own
         ' done flag is set; for example, a completed meeting with done False still gives Done
         ' True.
         Dim done As Boolean = (meetingInfo.Status.IsIncomplited OrElse meetingInfo.Status.IsCompleted OrElse assemblyRow.done)
         appoinment.Done = done
         If done Then
            ' Done forces status 3; otherwise only a status of 0 is raised to 1, and any other
            ' existing status, including 3 from an earlier pass, is kept.
            appoinment.TaskStatus = 3
         Else
            If appoinment.TaskStatus = 0 Then
               appoinment.TaskStatus = 1
            End If
         End If
         ' Each appointment is saved on its own call, with no shared transaction across the loop.
         AppointmentBO.UpdateAppointment(appoinment)
      Next
   End Sub

End Class

Public Class TaskHistoryHelper
   ''' <summary>
   ''' Returns a JSON array with a single entry, stamped with local DateTime.Now, holding the
   ''' task-created text and the user's FullName, or Login when FullName is empty.
   ''' </summary>
   Public Shared Function CreateHistoryItem(user As User) As String
      Dim userName As String = user.Login
      If Not String.IsNullOrEmpty(user.FullName) Then
         userName = user.FullName
      End If

      Dim item = New TaskHistoryItem With {.TaskDate = DateTime.Now, .Descr = "Создана задача", .UserName = userName}

      Return JsonConvert.SerializeObject(New List(Of TaskHistoryItem)() From {item})
   End Function

End Class
End Namespace
