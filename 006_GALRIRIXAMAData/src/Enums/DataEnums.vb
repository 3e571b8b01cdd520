''' <summary>Queues of the claims register by the article they come from (queue column values).</summary>
Public Enum QueueNumber As Byte
    Queue_2_9 = 41
    Queue_2_10 = 42
    Queue_2_11 = 43
    Queue_2_12 = 44
    Queue_3_10 = 50
End Enum

''' <summary>
''' Queues of the register: 1, 2, 3 (3_2), builders' 10 (3_3), out of register 41–44 (2_9–2_12)
''' and before the liquidation quota 50 (3_10).
''' </summary>
Public Enum QueueNumberEnum As Byte
    Queue1 = 1
    Queue2 = 2
    Queue3_2 = 3
    Queue3_3 = 10
    Queue2_9 = 41
    Queue2_10 = 42
    Queue2_11 = 43
    Queue2_12 = 44
    Queue3_10 = 50
End Enum

''' <summary>Accounting group of an account (Account.account_group); 1 is the main account.</summary>
Public Enum AccountingGroupsEnum
    NotDefined = -1
    NotChosen = 0
    Current = 1
    Makings = 2
    Mortgage = 3
    Cash = 4
    SelfMeans = 5
    SelfMeansAu = 6
End Enum

''' <summary>Purpose of a debtor's bank account (DeptorAccount.account_type).</summary>
Public Enum DeptorAccountTypeEnum
    Main = 1
End Enum

''' <summary>Kind of an account transaction (AccountTransaction.transaction_type).</summary>
Public Enum TransactionOrOutcomeTypeEnum
    Income = 1
    Outcome = 2
    Transfer = 3
End Enum

''' <summary>Where the outcomes of a procedure's data exchange come from.</summary>
Public Enum OutcomeSourceType
    UnidefinedInfo = 0
End Enum

''' <summary>
''' Kind of a document kept in MailOther (document_type); Mail is the manager's orders, the same
''' code as DBCommon.MailTypeEnum.Order.
''' </summary>
Public Enum DocumentTypeEnum
    Mail = 4
End Enum

''' <summary>The court act a procedure was opened by (beginFoundation).</summary>
Public Enum BeginFoundation
    solution = 0
    definition = 1
    resolution = 2
End Enum

Namespace BO
    Partial Public Class AppointmentBO
        ''' <summary>Kind of a calendar entry (Appointments.type).</summary>
        Public Enum AppointmentType
            Task = 0
            AdmissionMeeting = 1
            Acquaintance = 2
            EfrsbTrade = 3
            EfrsbCreditorsMeeting = 4
            EfrsbWorkersMeeting = 5
            EfrsbCompanyWorkersMeeting = 6
            EfrsbMemberMeeting = 7
        End Enum
    End Class
End Namespace
