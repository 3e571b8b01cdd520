Imports System.Reflection
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Namespace Global.GALRIRIX.AMA.Domain.Logs

    ''' <summary>The text an enum member is stored under in the database.</summary>
    <AttributeUsage(AttributeTargets.Field)>
    Public Class DatabaseValueAttribute
        Inherits Attribute
        Public ReadOnly Property Value As String
        Public Sub New(value As String)
            Me.Value = value
        End Sub
    End Class

    Public Module EnumExtension
        ''' <summary>The stored text of an enum member; empty when it has none.</summary>
        Public Function GetDatabaseValue(value As [Enum]) As String
            Dim fi = value.GetType().GetField(value.ToString())
            If fi Is Nothing Then Return String.Empty
            Dim a = DirectCast(Attribute.GetCustomAttribute(fi, GetType(DatabaseValueAttribute)), DatabaseValueAttribute)
            Return If(a Is Nothing, String.Empty, a.Value)
        End Function
    End Module

    ''' <summary>What a user did (act_event of the user-action log).</summary>
    Public Enum ActionType
        None = 0
        <DatabaseValue("Создание")> Create
        <DatabaseValue("Изменение")> Update
        <DatabaseValue("Удаление")> Delete
    End Enum

    ''' <summary>Where it was done (name_section of the user-action log).</summary>
    Public Enum SectionType
        None = 0
        <DatabaseValue("Документы")> Document
    End Enum

    ''' <summary>One entry of the user-action log.</summary>
    Public Class LogInfo
        Public Property LogId As Guid
        Public Property ManProcId As Guid
        Public Property UserId As Guid
        Public Property TableName As String
        Public Property RecordId As Guid
        Public Property RecordDate As Date
        Public Property SectionType As SectionType
        Public Property ActionType As ActionType
        Public Property Description As String
        Public Property FilePath As String
    End Class

End Namespace

Namespace Global.GALRIRIX.AMA.Domain.CreditorMeetings

    Public Class MeetingAddress
        Public Property AddressString As String
    End Class

    Public Class MeetingStatus
        Public Property IsCompleted As Boolean
        Public Property IsIncomplited As Boolean
    End Class

    ''' <summary>Meeting details kept as JSON on the Assembly row.</summary>
    Public Class Meeting
        Public Property MeetingAddress As MeetingAddress
        Public Property AcquaintanceAddress As MeetingAddress
        Public Property Status As New MeetingStatus
    End Class

End Namespace

Namespace Global.GALRIRIX.AMA.Domain.CreditorMeetings.Agenda
    ''' <summary>Kind of voting bulletin of an agenda question.</summary>
    Public Enum BulletinTypes
        UserBulletin = 0
        AdditionalQuestionAcceptQuestion = 1
    End Enum
End Namespace

Namespace Global.GALRIRIX.AMA.Domain.MassReport

    ''' <summary>Where a periodic report stands; stored by member name.</summary>
    Public Enum ReportStatus
        None = 0
        Stored
        Ready
        Approved
        Sent
    End Enum

    ''' <summary>A periodic report of a procedure (a row of Report).</summary>
    Public Class Report
        Public Property ReportId As Integer
        Public Property ManProcId As Guid
        Public Property ProcedureId As Guid
        Public Property ManagerId As Guid
        Public Property ProcedureShortName As String
        Public Property DebtorName As String
        Public Property INN As String
        Public Property PeriodStartDate As Date
        Public Property PeriodEndDate As Date
        Public Property ReportDate As Date
        Public Property Status As ReportStatus
        Public Property StoredDate As Date?
        Public Property ReadyDate As Date?
        Public Property ApproveDate As Date?
        Public Property SentDate As Date?
        Public Property FileName As String
        Public Property Author As String
        Public Property AttachmentsJson As String
        Public Property IsAddedInBackgroundTask As Boolean
        ''' <summary>The report period has not reached its deadline yet.</summary>
        Public Property IsTooEarly As Boolean
    End Class

End Namespace

Namespace Global.GALRIRIX.AMA.Domain.ControlPerson

    ''' <summary>One period of control read from the change log text.</summary>
    Public Class ControlPersonChangeLogInfo
        Public Property StartControlDate As Date
        Public Property FinishControlDate As Date?
        Public Property ControlTypeName As String
        Public Property ControlTypeNameTP As String
    End Class

    Public Class ПакетЗапросовАдрес
        Public Property индекс As String
        Public Property регион As String
        Public Property город As String
        Public Property внутреннийАдрес As String
        Public Property полныйАдрес As String
        Public Property кодРегиона As Integer?
    End Class

    Public Class ПакетЗапросовСвВидКонтроля
        Public Property датаНачалаПериода As String
        Public Property датаОкончанияПериода As String
        Public Property видКонтроля As String
        Public Property видКонтроляТворитПадеж As String
    End Class

    ''' <summary>A controlling person laid out for the request package documents.</summary>
    Public Class ПакетЗапросовДанныеОКДЛ
        Public Property id As Integer
        Public Property фамилия As String
        Public Property имя As String
        Public Property отчество As String
        Public Property полноеИмя As String
        Public Property сокрИмя As String
        Public Property сокрИмяРодПадеж As String
        Public Property сокрИмяДатПадеж As String
        Public Property датаНачалаКонтроля As String
        Public Property датаОкончанияКонтроля As String
        Public Property физЛицо As Boolean
        Public Property датаРождения As String
        Public Property паспортСерия As String
        Public Property паспортНомер As String
        Public Property паспортВыдан As String
        Public Property паспортДатаВыдачи As String
        Public Property видКонтроля As String
        Public Property видКонтроляТворитПадеж As String
        Public Property инн As String
        Public Property снилс As String
        Public Property огрн As String
        Public Property пол As Boolean
        Public Property адрес As New ПакетЗапросовАдрес
        Public Property адресПочтовыхУведомлений As New ПакетЗапросовАдрес
        Public Property списокВидовКонтроля As List(Of ПакетЗапросовСвВидКонтроля)
    End Class

End Namespace

Namespace Global.GALRIRIX.AMA.Domain.PersonalProperty
    ''' <summary>
    ''' The mortgagee entry of a property item's JSON. Only ClaimId is read here; the other keys
    ''' are kept as they came and written back unchanged.
    ''' </summary>
    Public Class Mortgagee
        Public Property ClaimId As String
        <JsonExtensionData>
        Public Property OtherValues As IDictionary(Of String, JToken)
    End Class
End Namespace

Namespace Global.GALRIRIX.AMA.Domain.FA.PhysBanruptcyDoc
    ''' <summary>An incoming reply to a request of the citizen-bankruptcy document package.</summary>
    Public Class RequestItemModel
        Public Property Title As String
        Public Property RequestType As Short
        Public Property Sender As String
    End Class
End Namespace

Namespace Global.GALRIRIX.AMA.Domain.Bank
    ''' <summary>Bank details of a creditor, written out as one line.</summary>
    Public Class BankDetailsInfo
        Public Property Name As String
        Public Property BIK As String
        Public Property Branch As String
        Public Property PaymentAccount As String
        Public Property CorrespondentAccount As String

        Public Overrides Function ToString() As String
            Dim parts As New List(Of String)
            If Not String.IsNullOrEmpty(PaymentAccount) Then parts.Add("р/с " & PaymentAccount)
            Dim bank = String.Join(" ", {Name, Branch}.Where(Function(s) Not String.IsNullOrEmpty(s)))
            If bank.Length > 0 Then parts.Add(bank)
            If Not String.IsNullOrEmpty(CorrespondentAccount) Then parts.Add("к/с " & CorrespondentAccount)
            If Not String.IsNullOrEmpty(BIK) Then parts.Add("БИК " & BIK)
            Return String.Join(", ", parts)
        End Function
    End Class
End Namespace

Namespace Global.GALRIRIX.AMA.Domain.Claims
    ''' <summary>A creditor's claim as read from the court case file.</summary>
    Public Class CourtCreditorClaim
        Public Property ManProcId As Guid
        Public Property QueueNumber As Integer
        Public Property Part As Integer
        Public Property CreditorName As String
        Public Property CreditorShortName As String
        Public Property CreditorAdress As String
        Public Property CreditorINN As String
        Public Property CreditorOGRN As String
    End Class
End Namespace

Namespace Global.GALRIRIX.AMA.Domain.Debtor
    ''' <summary>A (previous) full name of a debtor.</summary>
    Public Class DebtorFIO
        Public Property Lastname As String
        Public Property Firstname As String
        Public Property Middlename As String

        Public Overrides Function ToString() As String
            Return String.Join(" ", {Lastname, Firstname, Middlename}.Where(Function(s) Not String.IsNullOrEmpty(s)))
        End Function
    End Class
End Namespace

Namespace Global.GALRIRIX.AMA.Domain.Mails
End Namespace
