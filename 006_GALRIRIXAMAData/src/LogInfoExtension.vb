' Extension methods that build a row of the Logs table in LogsDS, either from a LogInfo object or
' from raw values, and append it to the table. Each AddNewLogRow creates a detached row, fills it
' through the matching FillData overload, and only then adds it, so the table never holds a
' half-filled row. Nothing here saves to the database.
Imports GALRIRIX.AMA.Domain.Logs
Public Module LogInfoExtension

    <Runtime.CompilerServices.Extension()>
    Public Sub AddNewLogRow(logDS As LogsDS, logInfo As LogInfo)
        ' NewLogsRow gives a row tied to the table's schema but not yet in its Rows collection; it
        ' joins the table only at AddLogsRow below.
        Dim logRow As LogsDS.LogsRow = logDS.Logs.NewLogsRow()
        FillData(logRow, logInfo)
        logDS.Logs.AddLogsRow(logRow)
    End Sub

    <Runtime.CompilerServices.Extension()>
    Public Sub AddNewLogRow(logDS As LogsDS, manProcId As Guid, userId As Guid, actionText As String, sectionText As String, description As String, tableName As String, Optional ByVal recordId As Guid = Nothing, Optional ByVal logId As Guid = Nothing, Optional ByVal dateChange As DateTime = Nothing, Optional ByVal filePath As String = "")
        Dim logRow As LogsDS.LogsRow = logDS.Logs.NewLogsRow()
        FillData(logRow, manProcId, userId, actionText, sectionText, description, tableName, recordId, logId, dateChange, filePath)
        logDS.Logs.AddLogsRow(logRow)
    End Sub

    <Runtime.CompilerServices.Extension()>
    Public Sub FillData(logRow As LogsDS.LogsRow, logInfo As LogInfo)
        ' Values are copied as given, with no defaults, so LogId and RecordDate must already be
        ' set on logInfo; GetLogInfo in LogsController fills them.
        logRow.logs_id = logInfo.LogId
        logRow.manproc_id = logInfo.ManProcId
        logRow.author = logInfo.UserId
        logRow.id_record = logInfo.RecordId
        logRow.date_change = logInfo.RecordDate
        ' The enums are stored as their database text from EnumExtension.GetDatabaseValue, not as
        ' numbers.
        logRow.act_event = EnumExtension.GetDatabaseValue(logInfo.ActionType)
        logRow.name_section = EnumExtension.GetDatabaseValue(logInfo.SectionType)
        logRow.description = logInfo.Description
        logRow.name_table = logInfo.TableName
        logRow.file_path = logInfo.FilePath
    End Sub

    <Runtime.CompilerServices.Extension()>
    Public Sub FillData(logRow As LogsDS.LogsRow, manProcId As Guid, userId As Guid, actionText As String, sectionText As String, description As String, tableName As String, Optional ByVal recordId As Guid = Nothing, Optional ByVal logId As Guid = Nothing, Optional ByVal dateChange As DateTime = Nothing, Optional ByVal filePath As String = "")
        ' An omitted Guid arrives as Guid.Empty, which equals Nothing, so an omitted or explicitly
        ' empty logId both get a fresh Guid.
        logRow.logs_id = If(logId = Nothing, Guid.NewGuid, logId)
        logRow.manproc_id = manProcId
        logRow.author = userId
        ' An omitted recordId is written as Guid.Empty, not as a null column value.
        logRow.id_record = recordId
        ' An omitted date arrives as DateTime.MinValue, which equals Nothing, and is replaced by
        ' the current local time.
        logRow.date_change = If(dateChange = Nothing, Date.Now, dateChange)
        logRow.act_event = actionText
        logRow.name_section = sectionText
        logRow.description = description
        logRow.name_table = tableName
        logRow.file_path = filePath
    End Sub
End Module
