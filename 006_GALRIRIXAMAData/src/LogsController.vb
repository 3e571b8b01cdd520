' LogsController collects audit-log rows in a LogsDS dataset and writes them to the database as
' one batch through LogsBO.Create when SaveLogsToDB is called. The instance AddLogsToRow overloads
' take a row from some other dataset and derive the table name, record id, section text and event
' text from it, then all funnel into the base overload. Rows only accumulate in memory, so every
' Add call must be followed by SaveLogsToDB on the same instance for anything to be stored. The
' shared Record and AddInfo methods each build a new controller, add a single row and save it at
' once. GetLogInfo and the two GetXxxByDBValue functions convert between stored rows and LogInfo
' with its enums.
Imports GALRIRIX.AMA.Domain.Logs
Imports AMA.Domain
Public Class LogsController

    ''' <summary>
    ''' Holds the pending rows; everything added through this instance goes here until SaveLogsToDB
    ''' passes the whole set to LogsBO.Create.
    ''' </summary>
    Private Property _logsDs As LogsDS

    ''' <summary>
    ''' Главный контролльер LogsController
    ''' </summary>
    Public Sub New()
        ' Starts with an empty dataset, so SaveLogsToDB writes only rows added through this
        ' instance.
        _logsDs = New LogsDS
    End Sub

    ''' <summary>
    ''' Главный контролльер LogsController
    ''' </summary>
    Public Sub New(logsDs As LogsDS)
        ' Shares the caller's dataset, so rows added here sit alongside the caller's rows and the
        ' caller can save or inspect them.
        _logsDs = logsDs
    End Sub
    ''' <summary>
    ''' Создание новой строки лога в DataSet
    ''' </summary>
    Private Function GetLogsRow() As LogsDS.LogsRow
        Dim logsRow As LogsDS.LogsRow

        ' The new row is detached; it gets a fresh id and the current time here, and the caller
        ' must still fill the other columns and add it to the table.
        logsRow = _logsDs.Logs.NewLogsRow
        logsRow.logs_id = Guid.NewGuid
        logsRow.date_change = DateTime.Now

        Return logsRow
    End Function
    ''' <summary>
    ''' Запись в лог
    ''' </summary>
    ''' <param name="tableName">Название таблицы , в которой произошли изменения</param>
    ''' <param name="sectionName">Название модуля, в котором произошли изменения</param>
    ''' <param name="recordId">Код строки таблицы tableName, в которой произошли изменения</param>
    ''' <param name="description">описание события</param>
    ''' <param name="actionEvent">Тип события (Добавление/Удаление/Изменение)</param>
    ''' <param name="userId">ID пользователя, который делал изменения</param>
    ''' <param name="manprocId">манпросс</param>
    Public Sub AddLogsToRow(ByVal tableName As String, ByVal sectionName As String, ByVal recordId As Guid, ByVal description As String, ByVal actionEvent As String, ByVal userId As Guid, ByVal manprocId As Guid)
        Dim logsRow As LogsDS.LogsRow
        logsRow = GetLogsRow()
        logsRow.act_event = actionEvent
        logsRow.author = userId
        logsRow.manproc_id = manprocId
        logsRow.description = description
        logsRow.name_section = sectionName
        logsRow.id_record = recordId
        logsRow.name_table = tableName
        ' The row is only added to the in-memory table; it reaches the database when SaveLogsToDB
        ' runs.
        _logsDs.Logs.AddLogsRow(logsRow)

    End Sub
    ''' <summary>
    ''' Запись в лог о доходах и расходах
    ''' </summary>
    ''' <param name="accountTrRow">senderRow</param>
    ''' <param name="actionEvent">Тип события (Добавление/Удаление/Изменение)</param>
    ''' <param name="description">описание события</param>
    ''' <param name="userId">ID пользователя, который делал изменения</param>
    Public Sub AddLogsToRow(ByVal accountTrRow As AccountDS.AccountTransactionRow, ByVal actionEvent As String, ByVal description As String, ByVal userId As Guid, ByVal manprocId As Guid)

        ' The type label is appended with no separator, so a caller passing "Добавление " for an
        ' income row gets "Добавление Доход"; an unmapped type appends an empty string and leaves
        ' the text unchanged.
        actionEvent = actionEvent & GetAccountActionEvent(accountTrRow.transaction_type)
        AddLogsToRow(accountTrRow.Table.TableName, "Доходы/Расходы", accountTrRow.transaction_id, description, actionEvent, userId, manprocId)

    End Sub

    ''' <summary>
    ''' Same as the AccountTransactionRow overload: the section is always "Доходы/Расходы" and the
    ''' record id is transaction_id.
    ''' </summary>
    Public Sub AddLogsToRow(ByVal accountTrRow As InternalDS.AccountingSummaryRow, ByVal actionEvent As String, ByVal description As String, ByVal userId As Guid, ByVal manprocId As Guid)

        actionEvent = actionEvent & GetAccountActionEvent(accountTrRow.transaction_type)
        AddLogsToRow(accountTrRow.Table.TableName, "Доходы/Расходы", accountTrRow.transaction_id, description, actionEvent, userId, manprocId)

    End Sub
    Public Sub AddLogsToRow(ByVal accountTrRow As InternalDS.AccountingAllRow, ByVal actionEvent As String, ByVal description As String, ByVal userId As Guid, ByVal manprocId As Guid)

        actionEvent = actionEvent & GetAccountActionEvent(accountTrRow.transaction_type)
        AddLogsToRow(accountTrRow.Table.TableName, "Доходы/Расходы", accountTrRow.transaction_id, description, actionEvent, userId, manprocId)

    End Sub

    Public Sub AddLogsToRow(ByVal accountTrRow As InternalDS.AccountingOutcomeRow, ByVal actionEvent As String, ByVal description As String, ByVal userId As Guid, ByVal manprocId As Guid)

        actionEvent = actionEvent & GetAccountActionEvent(accountTrRow.transaction_type)
        AddLogsToRow(accountTrRow.Table.TableName, "Доходы/Расходы", accountTrRow.transaction_id, description, actionEvent, userId, manprocId)

    End Sub

    Public Sub AddLogsToRow(ByVal accountTrRow As InternalDS.AccountingIncomeRow, ByVal actionEvent As String, ByVal description As String, ByVal userId As Guid, ByVal manprocId As Guid)

        actionEvent = actionEvent & GetAccountActionEvent(accountTrRow.transaction_type)
        AddLogsToRow(accountTrRow.Table.TableName, "Доходы/Расходы", accountTrRow.transaction_id, description, actionEvent, userId, manprocId)

    End Sub
    ''' <summary>
    ''' Maps a transaction type to the Russian label used as a suffix in the account overloads; any
    ''' other value yields an empty string rather than an error.
    ''' </summary>
    Public Function GetAccountActionEvent(ByVal transactionType As DBCommon.AccountingTypeEnum) As String
        Dim strActionEvent As String

        Select Case transactionType
            Case DBCommon.AccountingTypeEnum.Income
                strActionEvent = "Доход"
            Case DBCommon.AccountingTypeEnum.Outcome
                strActionEvent = "Расход"
            Case DBCommon.AccountingTypeEnum.Transfer
                strActionEvent = "Перенос денежных средств"
            Case Else
                strActionEvent = String.Empty
        End Select

        Return strActionEvent

    End Function

    ''' <summary>
    ''' Запись в лог о исходящей переписке
    ''' </summary>
    ''' <param name="mailOutRow">senderRow</param>
    ''' <param name="actionEvent">Тип события (Добавление/Удаление/Изменение)</param>
    ''' <param name="description">описание события</param>
    ''' <param name="userId">ID пользователя, который делал изменения</param>
    Public Sub AddLogsToRow(ByVal mailOutRow As MailOutDS.MailOutRow, ByVal actionEvent As String, ByVal description As String, ByVal userId As Guid, ByVal manprocId As Guid)

        ' The Делопроизводство overloads below all add a fixed document-kind suffix to the
        ' caller's event text and log mail_id as the record id.
        actionEvent = actionEvent + "Исходящее"
        AddLogsToRow(mailOutRow.Table.TableName, "Делопроизводство", mailOutRow.mail_id, description, actionEvent, userId, manprocId)

    End Sub
    ''' <summary>
    ''' Запись в лог о входящей переписке
    ''' </summary>
    ''' <param name="mailInRow">senderRow</param>
    ''' <param name="actionEvent">Тип события (Добавление/Удаление/Изменение)</param>
    ''' <param name="description">Описание события</param>
    ''' <param name="userId">ID пользователя, который делал изменения</param>
    Public Sub AddLogsToRow(ByVal mailInRow As MailDS.MailInRow, ByVal actionEvent As String, ByVal description As String, ByVal userId As Guid, ByVal manprocId As Guid)

        actionEvent = actionEvent + "Входящее"
        AddLogsToRow(mailInRow.Table.TableName, "Делопроизводство", mailInRow.mail_id, description, actionEvent, userId, manprocId)

    End Sub
    ''' <summary>
    ''' Запись в лог о договорах
    ''' </summary>
    ''' <param name="mailAgreementRow">senderRow</param>
    ''' <param name="actionEvent">Тип события (Добавление/Удаление/Изменение)</param>
    ''' <param name="description">Описание события</param>
    ''' <param name="userId">ID пользователя, который делал изменения</param>
    Public Sub AddLogsToRow(ByVal mailAgreementRow As MailAgreementDS.MailAgreementRow, ByVal actionEvent As String, ByVal description As String, ByVal userId As Guid, ByVal manprocId As Guid)

        actionEvent = actionEvent + "Договор"
        AddLogsToRow(mailAgreementRow.Table.TableName, "Делопроизводство", mailAgreementRow.mail_id, description, actionEvent, userId, manprocId)

    End Sub
    ''' <summary>
    ''' Запись в лог о приказах
    ''' </summary>
    ''' <param name="mailOrderRow">senderRow</param>
    ''' <param name="actionEvent">Тип события (Добавление/Удаление/Изменение)</param>
    ''' <param name="description">Описание события</param>
    ''' <param name="userId">ID пользователя, который делал изменения</param>
    Public Sub AddLogsToRow(ByVal mailOrderRow As MailOrderDS.MailOrderRow, ByVal actionEvent As String, ByVal description As String, ByVal userId As Guid, ByVal manprocId As Guid)

        actionEvent = actionEvent + "Приказ"
        AddLogsToRow(mailOrderRow.Table.TableName, "Делопроизводство", mailOrderRow.mail_id, description, actionEvent, userId, manprocId)

    End Sub
    ''' <summary>
    ''' Запись в лог о прочих документах
    ''' </summary>
    ''' <param name="mailOtherRow">senderRow</param>
    ''' <param name="actionEvent">Тип события (Добавление/Удаление/Изменение)</param>
    ''' <param name="description">Описание события</param>
    ''' <param name="userId">ID пользователя, который делал изменения</param>
    Public Sub AddLogsToRow(ByVal mailOtherRow As MailOtherDS.MailOtherRow, ByVal actionEvent As String, ByVal description As String, ByVal userId As Guid, ByVal manprocId As Guid)

        actionEvent = actionEvent + "Прочие"
        AddLogsToRow(mailOtherRow.Table.TableName, "Делопроизводство", mailOtherRow.mail_id, description, actionEvent, userId, manprocId)

    End Sub

    ''' <summary>
    ''' Запись в лог о реестрах исходящей переписке
    ''' </summary>
    ''' <param name="mailRegistryRow">senderRow</param>
    ''' <param name="actionEvent">Тип события (Добавление/Удаление/Изменение)</param>
    ''' <param name="description">описание события</param>
    ''' <param name="userId">ID пользователя, который делал изменения</param>
    Public Sub AddLogsToRow(ByVal mailRegistryRow As MailRegistryDS.MailRegistryRow, ByVal actionEvent As String, ByVal description As String, ByVal userId As Guid, ByVal manprocId As Guid)

        actionEvent = actionEvent + "Реестр исходящих"
        ' Unlike the mail overloads, the record id here is registry_id.
        AddLogsToRow(mailRegistryRow.Table.TableName, "Делопроизводство", mailRegistryRow.registry_id, description, actionEvent, userId, manprocId)

    End Sub
    ''' <summary>
    ''' Запись в лог о контрагентах
    ''' </summary>
    ''' <param name="contactRow">contactRow</param>
    ''' <param name="actionEvent">Тип события (Добавление/Удаление/Изменение)</param>
    ''' <param name="description">описание события</param>
    ''' <param name="userId">ID пользователя, который делал изменения</param>
    Public Sub AddLogsToRow(ByVal contactRow As ContactDS.ContactRow, ByVal actionEvent As String, ByVal description As String, ByVal userId As Guid, ByVal manprocId As Guid)

        actionEvent = actionEvent + "Контрагент"
        ' Contacts are logged under the fixed section "Контрагенты" with contact_id as the record
        ' id.
        AddLogsToRow(contactRow.Table.TableName, "Контрагенты", contactRow.contact_id, description, actionEvent, userId, manprocId)

    End Sub
    ''' <summary>
    ''' Запись в лог о кредиторах
    ''' </summary>
    ''' <param name="creditorClaimRow">creditorClaimRow</param>
    ''' <param name="actionEvent">Тип события (Добавление/Удаление/Изменение)</param>
    ''' <param name="description">описание события</param>
    ''' <param name="userId">ID пользователя, который делал изменения</param>
    Public Sub AddLogsToRow(ByVal creditorClaimRow As CreditorRegistryDS.CreditorClaimRow, ByVal actionEvent As String, ByVal description As String, ByVal userId As Guid, ByVal manprocId As Guid, Optional ByVal isCurrentClaim As Boolean = False, Optional isBuildingClaim As Boolean = False)
        Dim section As String

        ' isCurrentClaim is checked first, so with both flags True the section is "Текущие
        ' требования"; with both False it is "Реестр кредиторов".
        If isCurrentClaim Then
            section = "Текущие требования"
        Else
            If isBuildingClaim Then
                section = "Реестр жилых помещений"
            Else
                section = "Реестр кредиторов"
            End If

        End If


        AddLogsToRow(creditorClaimRow.Table.TableName, section, creditorClaimRow.claim_id, description, actionEvent, userId, manprocId)

    End Sub
    ''' <summary>
    ''' Here description comes before actionEvent, the reverse of the sibling overloads, and the
    ''' user id is read from a User object, which must not be Nothing.
    ''' </summary>
    Public Sub AddLogsToRow(row As AppointmentDS.AppointmentsRow, description As String, actionEvent As String, user As User, manProcId As Guid)
        AddLogsToRow(row.Table.TableName, "Планирование", row.appointment_id, description, actionEvent, user.Id, manProcId)
    End Sub
    ''' <summary>
    ''' Passes the whole dataset, with every row added since construction, to LogsBO.Create; tr lets
    ''' the caller write the log inside its own transaction.
    ''' </summary>
    Public Sub SaveLogsToDB(Optional tr As System.Data.IDbTransaction = Nothing)

        LogsBO.Create(_logsDs, tr)

    End Sub
    Public Shared Sub AddInfoToLogAboutGenerationDocument(manProcId As Guid, userId As Guid, documentName As String, documentPath As String, Optional documentId As Guid = Nothing, Optional actionType As ActionType = ActionType.Create, Optional sectionType As SectionType = SectionType.Document, Optional tableName As String = "Document")
        ' Only documents whose file exists on disk are logged; a blank path or a missing file
        ' returns without recording anything.
        If String.IsNullOrWhiteSpace(documentPath) = True OrElse System.IO.File.Exists(documentPath) = False Then
            Exit Sub
        End If

        Dim documentLogInfo As LogInfo

        ' logId and dateChange are passed as Nothing, so GetLogInfo assigns a fresh id and the
        ' current time.
        documentLogInfo = GetLogInfo(manProcId, userId, actionType, sectionType, GetDocumentDescriptionForLog(documentName, documentPath), tableName, documentId, Nothing, Nothing, documentPath)

        Dim controller As LogsController

        ' A private controller is used, so this write is saved immediately on its own, outside any
        ' transaction and apart from rows pending on other instances.
        controller = New LogsController()
        controller.AddNewLogRow(documentLogInfo)

        controller.SaveLogsToDB()

    End Sub

    ''' <summary>
    ''' Records and saves a single entry at once; actionType and sectionType are stored as their
    ''' database text.
    ''' </summary>
    Public Shared Sub RecordNewLogInfo(manProcId As Guid, userId As Guid, actionType As ActionType, sectionType As SectionType, description As String, tableName As String, Optional ByVal recordId As Guid = Nothing, Optional ByVal logId As Guid = Nothing, Optional ByVal dateChange As DateTime = Nothing, Optional ByVal filePath As String = "")
        Dim newLogInfo As LogInfo = GetLogInfo(manProcId, userId, actionType, sectionType, description, tableName, recordId, logId, dateChange, filePath)
        Dim controller As New LogsController
        controller.AddNewLogRow(newLogInfo)

        controller.SaveLogsToDB()
    End Sub
    ''' <summary>
    ''' Text variant: actionText and sectionText are stored exactly as given, with no enum
    ''' conversion.
    ''' </summary>
    Public Shared Sub RecordNewLogInfo(manProcId As Guid, userId As Guid, actionText As String, sectionText As String, description As String, tableName As String, Optional ByVal recordId As Guid = Nothing, Optional ByVal logId As Guid = Nothing, Optional ByVal dateChange As DateTime = Nothing, Optional ByVal filePath As String = "")
        Dim controller As New LogsController

        controller.AddNewLogRow(manProcId, userId, actionText, sectionText, description, tableName, recordId, logId, dateChange, filePath)
        controller.SaveLogsToDB()
    End Sub
    ''' <summary>
    ''' Builds two sentences separated by a blank line, e.g. name "A" and path "B" give "Был
    ''' сгенерирован документ «A»." then an empty line then "Расположение документа «B».", with no
    ''' trailing newline.
    ''' </summary>
    Public Shared Function GetDocumentDescriptionForLog(documentName As String, documentPath As String) As String
        Dim description As New System.Text.StringBuilder()

        description.AppendFormat("Был сгенерирован документ «{0}».", documentName).AppendLine()
        description.AppendLine()
        description.AppendFormat("Расположение документа «{0}».", documentPath)

        Return description.ToString()
    End Function
    Public Sub AddNewLogRow(logInfo As LogInfo)
        ' Adds to this instance's dataset; call SaveLogsToDB afterwards to store it.
        LogInfoExtension.AddNewLogRow(_logsDs, logInfo)
    End Sub

    Public Sub AddNewLogRow(manProcId As Guid, userId As Guid, actionText As String, sectionText As String, description As String, tableName As String, Optional ByVal recordId As Guid = Nothing, Optional ByVal logId As Guid = Nothing, Optional ByVal dateChange As DateTime = Nothing, Optional ByVal filePath As String = "")
        LogInfoExtension.AddNewLogRow(_logsDs, manProcId, userId, actionText, sectionText, description, tableName, recordId, logId, dateChange, filePath)
    End Sub

    ''' <summary>
    ''' Declared without an As clause, so the result is typed as Object and callers convert it to
    ''' LogInfo.
    ''' </summary>
    Public Shared Function GetLogInfo(logRow As LogsDS.LogsRow)
        ' Text columns are turned back into enums; a null id_record becomes Guid.Empty, and the
        ' row's own logs_id and date_change are kept unless they are empty or MinValue.
        Return GetLogInfo(logRow.manproc_id, logRow.author, GetActionTypeByDBValue(logRow.act_event), GetSectionTypeByDBValue(logRow.name_section), logRow.description, logRow.name_table, If(logRow.Isid_recordNull() = True, Guid.Empty, logRow.id_record), logRow.logs_id, logRow.date_change, logRow.file_path)
    End Function
    Public Shared Function GetLogInfo(manprocId As Guid, userId As Guid, ActionType As ActionType, sectionType As SectionType, description As String, tableName As String, Optional ByVal recordId As Guid = Nothing, Optional ByVal logId As Guid = Nothing, Optional ByVal dateChange As DateTime = Nothing, Optional ByVal filePath As String = "") As LogInfo
        Dim newLogInfo As LogInfo

        ' Omitted or empty logId gets a new Guid, and an omitted date, which is DateTime.MinValue,
        ' becomes Date.Now; recordId and filePath pass through unchanged.
        newLogInfo = New LogInfo With {.LogId = If(logId = Nothing, Guid.NewGuid, logId),
                                    .ManProcId = manprocId,
                                    .UserId = userId,
                                    .RecordId = recordId,
                                    .RecordDate = If(dateChange = Nothing, Date.Now, dateChange),
                                    .ActionType = ActionType,
                                    .SectionType = sectionType,
                                    .Description = description,
                                    .TableName = tableName,
                                    .FilePath = filePath}

        Return newLogInfo
    End Function
    Public Shared Function GetActionTypeByDBValue(dbValue As String) As ActionType

        ' Members with no database text are skipped, then the first one whose text occurs anywhere
        ' inside dbValue wins, so stored values with suffixes such as "Доход" still match; members
        ' are tried in ascending enum value, and no match returns the enum's zero value.
        Return [Enum].GetValues(GetType(ActionType)).OfType(Of ActionType).Where(Function(x) Not String.IsNullOrEmpty(EnumExtension.GetDatabaseValue(x))).FirstOrDefault(Function(x) dbValue.Contains(EnumExtension.GetDatabaseValue(x)))
    End Function
    Public Shared Function GetSectionTypeByDBValue(dbValue As String) As SectionType

        ' Needs an exact match of the database text; with none, FirstOrDefault returns the enum's
        ' zero value.
        Return [Enum].GetValues(GetType(SectionType)).OfType(Of SectionType).FirstOrDefault(Function(x) EnumExtension.GetDatabaseValue(x) = dbValue)
    End Function
End Class
