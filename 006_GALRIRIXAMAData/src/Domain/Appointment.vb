Namespace Global.GALRIRIX.AMA.Domain

    ''' <summary>Task status of a calendar entry (task_status column).</summary>
    Public Enum TaskStatus
        None = 0
        Todo = 1
        InProgress = 2
        Done = 3
    End Enum

    ''' <summary>
    ''' A calendar entry or task of a procedure (a row of Appointments). Type and TaskStatus hold the
    ''' stored integer codes; Histories holds the JSON list of TaskHistoryItem.
    ''' </summary>
    Public Class Appointment
        Public Property ID As Guid
        Public Property ManProcID As Guid?
        Public Property RefID As Guid
        Public Property DebtorID As Guid
        Public Property Debtor As String
        Public Property Type As Integer
        Public Property Description As String
        Public Property ShortDescription As String
        Public Property Notes As String
        Public Property LawText As String
        Public Property AppointmentDate As Date
        Public Property AppointmentEndDate As Date
        Public Property Done As Boolean
        Public Property TaskStatus As Integer
        Public Property Priority As Integer
        Public Property AuthorID As Guid
        Public Property AssigneeId As Guid
        Public Property HearingPlace As String
        Public Property Address As String
        Public Property Casenumber As String
        Public Property Url As String
        Public Property Histories As String
        Public Property SendToGoogleCalendar As Boolean
        Public Property GoogleEventId As String
        Public Property IsUnread As Boolean
        Public Property UpdatedDate As Date
        Public Property Tag As String
        Public Property ProcedureType As String
    End Class

    ''' <summary>One line of a task's history.</summary>
    Public Class TaskHistoryItem
        Public Property TaskDate As Date
        Public Property Descr As String
        Public Property UserName As String
    End Class

End Namespace
