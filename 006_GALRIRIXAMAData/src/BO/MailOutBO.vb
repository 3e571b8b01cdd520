' Wraps outgoing mail records in shared methods. Each builds a new MailOutDAO on a connection
' (DB.g_Connection unless one is passed), points the DAO's adapter at one prebuilt command, binds
' named parameters, and then fills a fresh MailOutDS or executes the command. Writing methods open
' a ReadCommitted transaction unless the caller supplies one, commit only a transaction they
' opened, and wrap failures in BOException. A next mail number is either the stored maximum plus
' one or a procedure mask filled with the year and with counters. Those counters are recovered by
' parsing existing numbers through regexes built from the same mask. SetReplyForMailOut and
' FillRegistyMailCount enrich already loaded rows in memory.
Imports System.Collections.Generic
Imports System.Data
Imports AMA.Domain
Imports AMA.Domain.Entities.Mail
Imports GALRIRIX.AMA.Common
Imports GALRIRIX.AMA.Data.DAO

Namespace BO
    ''' <summary>
    ''' Класс бизнес-объекта "Исходящие письма"
    ''' </summary>
    Public Class MailOutBO

#Region "Константы"

        ''' <summary>
        ''' Placeholders recognised inside a procedure's outgoing-mail mask. GetNextMailNumberByMask
        ''' replaces them with values and ReplaceMaskPatternsForRegex replaces them with regex
        ''' fragments, so both sides must use the same four tokens. This one is the running number
        ''' across all of the procedure's outgoing mail, which GetCountMail recovers.
        ''' </summary>
        Const LINE_ORDER As String = "%ng%"  'номер по порядку по процедуре
        ''' <summary>
        ''' Running number within the current year. GetCountMailInYear recovers it only from mails
        ''' whose send_date falls on or after January 1 of the provider's current year, so it starts
        ''' again at 1 when the year changes.
        ''' </summary>
        Const YEAR_ORDER As String = "%ny%"  'номер по порядку за год
        ''' <summary>
        ''' Replaced by the full year string and matched back by \d{4}. String.Replace is
        ''' case-sensitive, so this token never collides with the lowercase two-digit token below.
        ''' </summary>
        Const FULL_YEAR As String = "%Y%" 'полный год
        ''' <summary>
        ''' Replaced by the two characters the year string has from index 2 (Substring(2, 2)), and
        ''' matched back by \d{2}.
        ''' </summary>
        Const SHORT_YEAR As String = "%y%" 'укороченный год

#End Region

        ''' <summary>
        ''' Shared logger taken from OptimizationLog; within this class only GetById writes to it.
        ''' </summary>
        Private Shared _opLog As log4net.ILog = OptimizationLog.Log

#Region "Методы"

        ''' <summary>
        ''' Получить все сообщения
        ''' </summary>
        ''' <returns>DataSet</returns>
        Public Shared Function GetAll(Optional ByVal conn As IDbConnection = Nothing) As MailOutDS
            ' Reads every outgoing mail row through SelectAllCommand. FillRegistyMailCount calls
            ' it without arguments to count children across the whole table, so its cost grows
            ' with the table rather than with one procedure.
            Try

                ' A caller's connection lets the read run in that caller's own session; otherwise
                ' the shared connection is used.
                If conn Is Nothing Then conn = DB.g_Connection
                Dim DAO As New DAO.Mail.MailOutDAO(conn)
                Dim ds As New MailOutDS
                DAO.oleDBDA.SelectCommand = DAO.SelectAllCommand
                DAO.oleDBDA.Fill(ds)
                Return ds
            Catch ex As Exception
                Throw New BOException("Ошибка при получении сообщений", ex)
            End Try
        End Function

        ''' <summary>
        ''' Получить сообщение по ID
        ''' </summary>
        ''' <returns>DataSet</returns>
        Public Shared Function GetById(ByVal mailID As Guid) As MailOutDS
            ' Logged at Warn level on every call with the class name, so the optimization log
            ' shows how often single mails are loaded.
            _opLog.WarnFormat("{0} GetById", GetType(MailOutBO).Name)
            Try
                Dim DAO As New DAO.Mail.MailOutDAO(DB.g_Connection)
                Dim ds As New MailOutDS
                DAO.oleDBDA.SelectCommand = DAO.SelectCommand
                ' DBCommon.DBValue converts the Guid for the provider. When no row has this
                ' mail_id, Fill leaves the table empty instead of raising an error.
                DAO.oleDBDA.SelectCommand.AddWithValue("@mail_id", DBCommon.DBValue(mailID))
                DAO.oleDBDA.Fill(ds)
                Return ds
            Catch ex As Exception
                Throw New BOException("Ошибка при получении сообщений по ID", ex)
            End Try
        End Function

        ''' <summary>
        ''' Получить названий процедур, в которых есть исходящие сообщения по контрагенту
        ''' </summary>
        ''' <returns>Коллекция названий процедур</returns>
        Public Shared Function GetProcedureNames(contactId As Guid) As IEnumerable(Of String)
            ' The derived table MP joins each procedure to its Deptor row with a LEFT JOIN, so
            ' procedures without such a row are kept. The INNER JOIN then drops outgoing mail
            ' whose manproc_id matches no procedure. There is no DISTINCT, so a procedure with
            ' three mails for the contact yields three rows and three identical strings.
            Dim query = "SELECT MP.name AS name, " & _
                        "MP.procedure_id AS procedure_id " & _
                        "FROM MailOut M " & _
                            "INNER JOIN (SELECT * " & _
                                        "FROM ManagerProcedure MP " & _
                                            "LEFT JOIN Deptor D ON MP.deptor_id = D.deptor_id) MP ON M.manproc_id = MP.manproc_id " & _
                        "WHERE M.contact_id=@contact_id"

            ' Assigned only once the reader is open. Any earlier failure ends in the BOException
            ' below, so the returned list is never Nothing.
            Dim procNames As List(Of String)

            Try
                Using command = DB.g_Connection.CreateCommand()
                    With command
                        .CommandText = query
                        ' The Guid is bound as it is, without DBCommon.DBValue, unlike most other
                        ' parameters in this class.
                        .AddWithValue("@contact_id", contactId)

                        Using reader = .ExecuteReader()
                            procNames = New List(Of String)
                            While (reader.Read())
                                ' For each row the procedure type is looked up separately by
                                ' procedure_id, one extra lookup per row, and then turned into its
                                ' short name. The cast requires procedure_id to hold a Guid, not
                                ' DBNull.
                                Dim code = DBCommon.GetShortCurrentProcedureName(DBCommon.GetProcedureType(CType(reader("procedure_id"), Guid), Nothing))
                                Dim name = reader("name")
                                ' reader("name") is an Object, so + joins the parts as strings; a
                                ' row named N with short code C gives "N, C".
                                procNames.Add(name + ", " + code)
                            End While
                        End Using

                    End With
                End Using
            Catch ex As Exception
                Throw New BOException("Произошла ошибка при получении имён процедур, в которых есть исходящие сообщения по контрагенту", ex)
            End Try

            Return procNames
        End Function

        ''' <summary>
        ''' Получить отфильтрованные сообщения
        ''' </summary>
        ''' <param name="filterString">Условия фильтрации</param>
        ''' <returns>DataSet</returns>
        Public Shared Function GetFiltered(ManProcID As Guid, filterString As String, isRegistry As Boolean) As MailOutDS
            ' The filter is pasted verbatim into the SQL after the conditions of
            ' SelectFilteredCommand. It must therefore be a complete boolean expression over that
            ' query's columns. It must also not contain parameter placeholders, because only
            ' @manproc_id and @is_list are bound.
            Try
                Dim DAO As New DAO.Mail.MailOutDAO(DB.g_Connection)
                Dim ds As New MailOutDS
                DAO.oleDBDA.SelectCommand = DAO.SelectFilteredCommand

                ' In Visual Basic a Nothing string compares equal to String.Empty, so both Nothing
                ' and "" skip the extra condition.
                If Not filterString = String.Empty Then
                    DAO.oleDBDA.SelectCommand.CommandText &= " AND (" & filterString & ")"
                End If

                DAO.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(ManProcID))
                ' isRegistry is sent as @is_list. GetCountMail calls this overload with an empty
                ' filter and False to load all of a procedure's mail.
                DAO.oleDBDA.SelectCommand.AddWithValue("@is_list", DBCommon.DBValue(isRegistry))
                DAO.oleDBDA.Fill(ds)

                Return ds
            Catch ex As Exception
                Throw New BOException("Ошибка при получении сообщений по ManProcID", ex)
            End Try
        End Function

        ''' <summary>
        ''' Получить отфильтрованные сообщения по ManagerID, ProcedureID, DeptorID
        ''' </summary>
        ''' <param name="filterString">Условия фильтрации</param>
        ''' <returns>DataSet</returns>
        Public Shared Function GetFiltered(ManProcID As Guid, filterString As String) As MailOutDS
            ' Same filtering as the overload above but without @is_list. GetByFilter and
            ' GetCountMailInYear also bind only @manproc_id for SelectFilteredCommand.
            Try
                Dim DAO As New DAO.Mail.MailOutDAO(DB.g_Connection)
                Dim ds As New MailOutDS
                DAO.oleDBDA.SelectCommand = DAO.SelectFilteredCommand

                If Not filterString = String.Empty Then
                    DAO.oleDBDA.SelectCommand.CommandText &= " AND (" & filterString & ")"
                End If

                DAO.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(ManProcID))
                DAO.oleDBDA.Fill(ds)

                Return ds
            Catch ex As Exception
                Throw New BOException("Ошибка при получении сообщений по ManagerID, ProcedureID, DeptorID", ex)
            End Try
        End Function

        ''' <summary>
        ''' Получить отфильтрованные сообщения по идентификатору процедуры, периоду дат и признаку включения в отчёт
        ''' </summary>
        ''' <param name="manprocId">Идентификатор процедуры</param>
        ''' <param name="startDate">Начальная дата периода</param>
        ''' <param name="endDate">Конечная дата периода</param>
        ''' <param name="includeReport">Признак включения в отчёт</param>
        ''' <returns>Отфильтрованные сообщения</returns>
        Public Shared Function GetByManProcIdAndDatePeriodAndIncludeReport(manprocId As Guid,
                                                                           startDate As DateTime,
                                                                           endDate As DateTime,
                                                                           includeReport As Boolean) As MailOutDS

            ' Declared before Try like the other DAO locals. Nothing here opens a transaction, so
            ' the Catch only wraps the error.
            Dim DAO As GALRIRIX.AMA.Data.DAO.Mail.MailOutDAO = Nothing

            Try
                DAO = New DAO.Mail.MailOutDAO(DB.g_Connection)

                Dim ds As New MailOutDS

                DAO.oleDBDA.SelectCommand = DAO.SelectBetweenDatesAndManProcId

                DAO.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manprocId))

                ' Each date parameter is created with an explicit DbType.DateTime and the
                ' send_date source column, and only then given its value, so the provider sends a
                ' typed date-time instead of inferring a type. The values skip DBCommon.DBValue.
                DAO.oleDBDA.SelectCommand.AddParameterWithoutValue("@begin_date", DbType.DateTime, 0, "send_date")
                DAO.oleDBDA.SelectCommand.Parameters("@begin_date").Value = startDate

                DAO.oleDBDA.SelectCommand.AddParameterWithoutValue("@end_date", DbType.DateTime, 0, "send_date")
                DAO.oleDBDA.SelectCommand.Parameters("@end_date").Value = endDate

                ' The Boolean goes in directly, so callers choose whether to get mails with the
                ' report flag set or cleared.
                DAO.oleDBDA.SelectCommand.AddWithValue("@include_report", includeReport)

                DAO.oleDBDA.Fill(ds)

                Return ds

            Catch ex As Exception
                Throw New BOException("Произошла ошибка при получении исходящих по процедуре, периоду дат и признаку включения в отчёт", ex)
            End Try

        End Function

        ''' <summary>
        ''' Получить исходящие отчёта, включаемые в другие сведения
        ''' </summary>
        ''' <param name="manProcId">Идентификатор процедуры</param>
        ''' <returns>Коллекция исходящих</returns>
        Public Shared Function GetByManProcIdAndIncludeOtherData(manProcId As Guid) As MailOutDS
            ' The @include_report_other_data flag is fixed to True, so only mails of the procedure
            ' that carry this flag are returned.
            Try
                Dim DAO As New DAO.Mail.MailOutDAO(DB.g_Connection)

                DAO.oleDBDA.SelectCommand = DAO.SelectIncludeInOtherData

                DAO.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manProcId))
                DAO.oleDBDA.SelectCommand.AddWithValue("@include_report_other_data", DBCommon.DBValue(True))

                Dim ds As New MailOutDS

                DAO.oleDBDA.Fill(ds)

                Return ds

            Catch ex As Exception
                Throw New BOException("Произошла ошибка при получении исходящих по процедуре, периоду дат и признаку включения в отчёт в иные сведения", ex)
            End Try
        End Function

        ''' <summary>
        ''' Loads a procedure's outgoing mails filtered by the include_report_applications value the
        ''' caller supplies. The dataset is created before Try, but every failure still ends in
        ''' BOException rather than returning it.
        ''' </summary>
        Public Shared Function GetByManProcIdAndIncludeReportApplications(manProcId As Guid,
                                                                          includeReportApplications As Boolean) As MailOutDS

            Dim DAO As GALRIRIX.AMA.Data.DAO.Mail.MailOutDAO = Nothing
            Dim dataSet As New MailOutDS()

            Try
                DAO = New DAO.Mail.MailOutDAO(DB.g_Connection)
                DAO.oleDBDA.SelectCommand = DAO.SelectByManProcIdAndIncludeReportApplications

                DAO.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manProcId))
                DAO.oleDBDA.SelectCommand.AddWithValue("@include_report_applications", DBCommon.DBValue(includeReportApplications))

                DAO.oleDBDA.Fill(dataSet)

                Return dataSet

            Catch ex As Exception
                Throw New BOException("Ошибка при получении исходящих сообщений по manproc_id и include_report_applications", ex)
            End Try

        End Function

        ''' <summary>
        ''' Получить сообщения по идентификатору процедуры
        ''' </summary>
        ''' <param name="manProcId">Идентификатор процедуры</param>
        ''' <returns>Коллекция сообщений</returns>
        Public Shared Function GetByManProcId(manProcId As Guid, Optional conn As IDbConnection = Nothing) As MailOutDS
            ' The optional connection lets a caller run this read on a connection of its own;
            ' otherwise DB.g_Connection is used.
            Dim DAO As GALRIRIX.AMA.Data.DAO.Mail.MailOutDAO = Nothing

            Try
                If conn Is Nothing Then
                    conn = DB.g_Connection
                End If
                DAO = New DAO.Mail.MailOutDAO(conn)

                Dim ds As New MailOutDS

                DAO.oleDBDA.SelectCommand = DAO.SelectMailByManProcId
                DAO.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manProcId))
                DAO.oleDBDA.Fill(ds)
                Return ds
            Catch ex As Exception
                Throw New BOException("Ошибка при получении сообщений по идентификатору процедуры", ex)
            End Try
        End Function

        ''' <summary>
        ''' No return type is declared, so the function returns Object and callers must cast to
        ''' reach the MailOutDS. The procedure and both send dates are bound for
        ''' SelectIncludeReportMailByManProcIdAndSendDatesPeriod.
        ''' </summary>
        Public Shared Function GetByManProcIdAndSendDatesPeriod(manProcId As Guid, beginDate As Date, endDate As Date)
            Dim DAO As GALRIRIX.AMA.Data.DAO.Mail.MailOutDAO = Nothing
            Try
                DAO = New DAO.Mail.MailOutDAO(DB.g_Connection)
                Dim ds As New MailOutDS
                DAO.oleDBDA.SelectCommand = DAO.SelectIncludeReportMailByManProcIdAndSendDatesPeriod
                DAO.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manProcId))
                DAO.oleDBDA.SelectCommand.AddWithValue("@begin_date", DBCommon.DBValue(beginDate))
                DAO.oleDBDA.SelectCommand.AddWithValue("@end_date", DBCommon.DBValue(endDate))
                DAO.oleDBDA.Fill(ds)
                Return ds
            Catch ex As Exception
                Throw New BOException("Ошибка при получении сообщений по идентификатору процедуры и периоду дат отправки", ex)
            End Try
        End Function

        ''' <summary>
        ''' Получить сообщения по идентификатору процедуры и идентификатору сообщения
        ''' </summary>
        ''' <param name="manProcId">Идентификатор процедуры</param>
        ''' <param name="mailId">Идентификатор сообщения</param>
        ''' <returns>Исходящее по процедуре</returns>
        ''' <remarks></remarks>
        Public Shared Function GetByManProcIdAndMailId(manProcId As Guid, mailId As Guid) As MailOutDS
            Dim DAO As GALRIRIX.AMA.Data.DAO.Mail.MailOutDAO = Nothing
            Try
                DAO = New DAO.Mail.MailOutDAO(DB.g_Connection)
                Dim ds As New MailOutDS
                ' Both ids are bound, so an empty table results when the mail exists but belongs
                ' to another procedure.
                DAO.oleDBDA.SelectCommand = DAO.SelectMailByManProcIdAndMailId
                DAO.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manProcId))
                DAO.oleDBDA.SelectCommand.AddWithValue("@mail_id", DBCommon.DBValue(mailId))
                DAO.oleDBDA.Fill(ds)
                Return ds
            Catch ex As Exception
                Throw New BOException("Ошибка при получении сообщений по идентификатору процедуры и идентификатору сообщения", ex)
            End Try
        End Function

        ''' <summary>
        ''' Получить сообщения по идентификатору процедуры и дате отправки
        ''' </summary>
        ''' <param name="manProcId">Идентификатор процедуры</param>
        ''' <param name="sendDate">Дата отправки</param>
        ''' <returns>Исходящее по процедуре</returns>
        ''' <remarks></remarks>
        Public Shared Function GetByManProcIdAndSendDate(manProcId As Guid, sendDate As Date) As MailOutDS
            Dim DAO As GALRIRIX.AMA.Data.DAO.Mail.MailOutDAO = Nothing
            Try
                DAO = New DAO.Mail.MailOutDAO(DB.g_Connection)
                Dim ds As New MailOutDS
                ' Matching against sendDate is done entirely by SelectMailByManProcIdAndSendDate;
                ' an empty table means no mail of the procedure matched.
                DAO.oleDBDA.SelectCommand = DAO.SelectMailByManProcIdAndSendDate
                DAO.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manProcId))
                DAO.oleDBDA.SelectCommand.AddWithValue("@send_date", DBCommon.DBValue(sendDate))
                DAO.oleDBDA.Fill(ds)
                Return ds
            Catch ex As Exception
                Throw New BOException("Ошибка при получении сообщений по идентификатору процедуры и дате отправки", ex)
            End Try
        End Function

        ''' <summary>
        ''' Получить сообщения по идентификатору процедуры, дате отправки и идентификатору сообщения
        ''' </summary>
        ''' <param name="manProcId">Идентификатор процедуры</param>
        ''' <param name="sendDate">Дата отправки</param>
        ''' <param name="mailId">Идентификатор письма</param>
        ''' <returns>Исходящее по процедуре</returns>
        ''' <remarks></remarks>
        Public Shared Function GetByManProcIdAndSendDateOrMailId(manProcId As Guid,
                                                                 sendDate As Date,
                                                                 mailId As Guid) As MailOutDS
            Dim DAO As GALRIRIX.AMA.Data.DAO.Mail.MailOutDAO = Nothing
            Try
                DAO = New DAO.Mail.MailOutDAO(DB.g_Connection)
                Dim ds As New MailOutDS
                DAO.oleDBDA.SelectCommand = DAO.SelectMailByManProcIdAndSendDateOrMailId
                ' Unlike its sibling methods, this one binds manProcId directly rather than
                ' through DBCommon.DBValue. The command receives both a send date and a mail id,
                ' and its SQL decides how they combine.
                DAO.oleDBDA.SelectCommand.AddWithValue("@manproc_id", manProcId)
                DAO.oleDBDA.SelectCommand.AddWithValue("@send_date", DBCommon.DBValue(sendDate))
                DAO.oleDBDA.SelectCommand.AddWithValue("@mail_id", DBCommon.DBValue(mailId))
                DAO.oleDBDA.Fill(ds)
                Return ds
            Catch ex As Exception
                Throw New BOException("Ошибка при получении сообщений по идентификатору процедуры, дате отправки и идентификатору сообщения", ex)
            End Try
        End Function

        ''' <summary>
        ''' Получить сообщения без ответа по идентификатору процедуры и идентификатору сообщения
        ''' </summary>
        ''' <param name="manProcId">Идентификатор процедуры</param>
        ''' <param name="mailId">Идентификатор сообщения</param>
        ''' <returns>Исходящее по процедуре</returns>
        ''' <remarks></remarks>
        Public Shared Function GetWithoutReplyByManProcIdAndMailId(manProcId As Guid, mailId As Guid) As MailOutDS
            Dim DAO As GALRIRIX.AMA.Data.DAO.Mail.MailOutDAO = Nothing
            Try
                DAO = New DAO.Mail.MailOutDAO(DB.g_Connection)
                Dim ds As New MailOutDS
                ' Same binding as GetByManProcIdAndMailId, but runs through
                ' SelectWithoutReplyAndMailIdCommand.
                DAO.oleDBDA.SelectCommand = DAO.SelectWithoutReplyAndMailIdCommand
                DAO.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manProcId))
                DAO.oleDBDA.SelectCommand.AddWithValue("@mail_id", DBCommon.DBValue(mailId))
                DAO.oleDBDA.Fill(ds)
                Return ds
            Catch ex As Exception
                Throw New BOException("Ошибка при получении сообщений без ответа по идентификатору процедуры и идентификатору сообщения", ex)
            End Try
        End Function

        ''' <summary>
        ''' Получить сообщения без ответа по идентификатору процедуры и дате отправки
        ''' </summary>
        ''' <param name="manProcId">Идентификатор процедуры</param>
        ''' <param name="sendDate">Дата отправки</param>
        ''' <returns>Исходящее по процедуре</returns>
        ''' <remarks></remarks>
        Public Shared Function GetWithoutReplyByManProcIdAndSendDate(manProcId As Guid, sendDate As Date) As MailOutDS
            Dim DAO As GALRIRIX.AMA.Data.DAO.Mail.MailOutDAO = Nothing
            Try
                DAO = New DAO.Mail.MailOutDAO(DB.g_Connection)
                Dim ds As New MailOutDS
                ' Same binding as GetByManProcIdAndSendDate, but runs through
                ' SelectWithoutReplyAndSendDateCommand.
                DAO.oleDBDA.SelectCommand = DAO.SelectWithoutReplyAndSendDateCommand
                DAO.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manProcId))
                DAO.oleDBDA.SelectCommand.AddWithValue("@send_date", DBCommon.DBValue(sendDate))
                DAO.oleDBDA.Fill(ds)
                Return ds
            Catch ex As Exception
                Throw New BOException("Ошибка при получении сообщений без ответа по идентификатору процедуры и дате отправки", ex)
            End Try
        End Function

        ''' <summary>
        ''' Получить сообщения без ответа по идентификатору процедуры, дате отправки и идентификатору сообщения
        ''' </summary>
        ''' <param name="manProcId">Идентификатор процедуры</param>
        ''' <param name="sendDate">Дата отправки</param>
        ''' <param name="mailId">Идентификатор письма</param>
        ''' <returns>Исходящее по процедуре</returns>
        ''' <remarks></remarks>
        Public Shared Function GetWithoutReplyByManProcIdAndSendDateOrMailId(manProcId As Guid, sendDate As Date, mailId As Guid) As MailOutDS
            Dim DAO As GALRIRIX.AMA.Data.DAO.Mail.MailOutDAO = Nothing
            Try
                DAO = New DAO.Mail.MailOutDAO(DB.g_Connection)
                Dim ds As New MailOutDS
                DAO.oleDBDA.SelectCommand = DAO.SelectWithoutReplyAndSendDateOrMailIdCommand
                ' As in GetByManProcIdAndSendDateOrMailId, manProcId is bound directly and the
                ' other two values go through DBCommon.DBValue.
                DAO.oleDBDA.SelectCommand.AddWithValue("@manproc_id", manProcId)
                DAO.oleDBDA.SelectCommand.AddWithValue("@send_date", DBCommon.DBValue(sendDate))
                DAO.oleDBDA.SelectCommand.AddWithValue("@mail_id", DBCommon.DBValue(mailId))
                DAO.oleDBDA.Fill(ds)
                Return ds
            Catch ex As Exception
                Throw New BOException("Ошибка при получении сообщений без ответа по идентификатору процедуры, дате отправки и идентификатору сообщения", ex)
            End Try
        End Function

        ''' <summary>
        ''' Получить сообщения с ответом по идентификатору процедуры и идентификатору ответа
        ''' </summary>
        ''' <param name="manProcId">Идентификатор процедуры</param>
        ''' <param name="replyId">Идентификатор ответа</param>
        ''' <returns>Исходящее с ответом по процедуре</returns>
        ''' <remarks></remarks>
        Public Shared Function GetByManProcIdAndReplyId(manProcID As Guid, replyId As Guid) As MailOutDS
            Dim DAO As GALRIRIX.AMA.Data.DAO.Mail.MailOutDAO = Nothing
            Try
                DAO = New DAO.Mail.MailOutDAO(DB.g_Connection)
                Dim ds As New MailOutDS
                DAO.oleDBDA.SelectCommand = DAO.SelectMailByManProcIdAndReplyId
                ' Both Guids are bound directly, without DBCommon.DBValue.
                DAO.oleDBDA.SelectCommand.AddWithValue("@manproc_id", manProcID)
                DAO.oleDBDA.SelectCommand.AddWithValue("@reply_id", replyId)
                DAO.oleDBDA.Fill(ds)
                Return ds
            Catch ex As Exception
                Throw New BOException("Ошибка при получении сообщений с ответом по идентификатору процедуры и идентификатору ответа", ex)
            End Try
        End Function

        ''' <summary>
        ''' Fills the in-memory _reply column of the passed outgoing rows with the incoming mails
        ''' that answer them, changing those rows in place. Nothing is written to the database. The
        ''' incoming mails are read on a separate connection built from configuration, which is
        ''' opened here and closed when the Using block ends.
        ''' </summary>
        Public Shared Sub SetReplyForMailOut(manProcID As Guid, ByRef mailOutDs As MailOutDS)
            Try
                Using conn = DB.GetConnectionByConfig()
                    conn.Open()
                    Dim mailInDs = Mail.MailInBO.SelectWithReply(manProcID, conn)
                    ' ToDictionary throws if two rows share a mail_id, and that surfaces as
                    ' BOException. The map gives a direct lookup for each incoming mail instead of
                    ' a scan of the table.
                    Dim repoMap As Dictionary(Of Guid, MailOutDS.MailOutRow) = mailOutDs.MailOut.ToDictionary(Function(m) m.mail_id, Function(m) m)
                    For Each mailInRow In mailInDs.MailIn
                        Dim mailOutRow As MailOutDS.MailOutRow = Nothing
                        ' TryGetValue leaves mailOutRow as Nothing when the incoming mail answers
                        ' an outgoing mail that is not in mailOutDs; such replies are skipped.
                        repoMap.TryGetValue(mailInRow.reply_id, mailOutRow)
                        If mailOutRow Is Nothing Then
                            Continue For
                        End If
                        ' Each reply renders as "№ " plus its mail_number, followed by " от " and
                        ' the short date when a receipt date exists. For example, number 15
                        ' without a date gives "№ 15".
                        Dim replyString = "№ " + mailInRow.mail_number
                        If Not mailInRow.Isreceipt_dateNull Then
                            replyString &= " от " + mailInRow.receipt_date.ToShortDateString()
                        End If
                        ' The first reply replaces a null or empty value, and later ones are
                        ' appended after "; ". An outgoing mail answered by incoming 15 and 16
                        ' without dates ends as "№ 15; № 16". Existing text is kept, so a second
                        ' call on the same rows appends the same replies again.
                        If mailOutRow.Is_replyNull OrElse String.IsNullOrEmpty(mailOutRow._reply) Then
                            mailOutRow._reply = replyString
                        Else
                            mailOutRow._reply &= "; " + replyString
                        End If
                    Next
                End Using
            Catch ex As Exception
                Throw New BOException("Ошибка при заполнении поля ""ответ"" для исходящих сообщений", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Получение списка исходящих писем с ответом
        ''' </summary>
        ''' <param name="manProcID">Идентификатор процедуры с ответом</param>
        Public Shared Function SelectWithReply(manProcID As Guid, Optional conn As IDbConnection = Nothing) As MailOutDS
            ' Returns the procedure's outgoing mails selected by SelectWithReplyCommand. A
            ' caller's connection can be passed so the read runs in its session.
            If conn Is Nothing Then
                conn = DB.g_Connection
            End If
            Try
                Dim dao = New DAO.Mail.MailOutDAO(conn)
                Dim dataSet = New MailOutDS()
                dao.oleDBDA.SelectCommand = dao.SelectWithReplyCommand
                dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manProcID))
                dao.oleDBDA.Fill(dataSet)
                Return dataSet
            Catch ex As Exception
                Throw New BOException("Ошибка при получении списка исходящих с ответом", ex)
            End Try
        End Function

        ''' <summary>
        ''' Возвращает коллекцию исходящих по указанной процедуре, вошедших в почтовый реестр
        ''' </summary>
        ''' <param name="manProcID"></param>
        ''' <param name="mailRegistryID"></param>
        ''' <returns></returns>
        Public Shared Function GetMailByMailRegistryID(manProcID As Guid, mailRegistryID As Guid) As MailOutDS
            ' Both the procedure and the registry id are bound for SelectByMailRegistryIDCommand;
            ' an empty table means no matching mail.
            Try
                Dim DAO As New DAO.Mail.MailOutDAO(DB.g_Connection)
                Dim ds As New MailOutDS
                DAO.oleDBDA.SelectCommand = DAO.SelectByMailRegistryIDCommand
                DAO.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manProcID))
                DAO.oleDBDA.SelectCommand.AddWithValue("@mail_registry_id", DBCommon.DBValue(mailRegistryID))
                DAO.oleDBDA.Fill(ds)
                Return ds
            Catch ex As Exception
                Throw New BOException("Ошибка при получении исходящих, включенных в почтовый реестр", ex)
            End Try
        End Function

        ''' <summary>
        ''' Метод обновляет поле russian_post_id к указанному сообщению
        ''' </summary>
        ''' <param name="russian_post_id">Значение поля russian_post_id. Если число, то обернутое в кавычки</param>
        ''' <param name="mail_id">Идентификатор исходящего сообщения</param>
        ''' <returns>Исходящее сообщение, с обновленным полем russian_post_id</returns>
        Public Shared Function UpdateRussianPostIdByMailId(russian_post_id As String, mail_id As Guid) As MailOutDS
            ' The update command is run as the adapter's SelectCommand, so Fill both executes the
            ' change and loads into ds whatever rows the statement returns. No transaction is
            ' opened here.
            Try
                Dim DAO As New DAO.Mail.MailOutDAO(DB.g_Connection)
                Dim ds As New MailOutDS
                DAO.oleDBDA.SelectCommand = DAO.UpdateRussianPostIdByMailId
                ' The id is passed as a string. Per the parameter description, numeric values must
                ' already arrive wrapped in quotes.
                DAO.oleDBDA.SelectCommand.AddWithValue("@russian_post_id", DBCommon.DBValue(russian_post_id))
                DAO.oleDBDA.SelectCommand.AddWithValue("@mail_id", DBCommon.DBValue(mail_id))
                DAO.oleDBDA.Fill(ds)
                Return ds
            Catch ex As Exception
                Throw New BOException("Ошибка при обновлении поля russian_post_id", ex)
            End Try
        End Function

        ''' <summary>
        ''' Метод обновляет информацию о заказном письма по заданному идентификатору russian_post_id
        ''' </summary>
        ''' <param name="post_track_number">Новое значение post_track_number</param>
        ''' <param name="russian_post_shipment_amount">Новое значение russian_post_shipment_amount</param>
        ''' <param name="russian_post_id">Искомое значение russian_post_id</param>
        ''' <returns>Набор данных исходящих</returns>
        Public Shared Function UpdateRussianPostInfoByRussianPostId(post_track_number As String,
                                                                    russian_post_shipment_amount As Double,
                                                                    russian_post_id As String) As MailOutDS
            ' Same Fill-as-execute pattern as UpdateRussianPostIdByMailId: the rows matched by
            ' russian_post_id get the new track number and shipment amount, and any rows the
            ' statement returns land in ds.
            Try
                Dim DAO As New DAO.Mail.MailOutDAO(DB.g_Connection)
                Dim ds As New MailOutDS
                DAO.oleDBDA.SelectCommand = DAO.UpdateRussianPostInfoByRussianPostId
                DAO.oleDBDA.SelectCommand.AddWithValue("@post_track_number", DBCommon.DBValue(post_track_number))
                DAO.oleDBDA.SelectCommand.AddWithValue("@russian_post_shipment_amount", DBCommon.DBValue(russian_post_shipment_amount))
                DAO.oleDBDA.SelectCommand.AddWithValue("@russian_post_id", DBCommon.DBValue(russian_post_id))
                DAO.oleDBDA.Fill(ds)
                Return ds
            Catch ex As Exception
                Throw New BOException("Ошибка при обновлении поля post_track_number", ex)
            End Try
        End Function

        ''' <summary>
        ''' Create
        ''' </summary>
        ''' <param name="ds">DataSet</param>
        ''' <returns>Новая строка исходящего с новым идентификатором</returns>
        Public Overloads Shared Function NewMailOutRow(ByVal ds As MailOutDS) As MailOutDS.MailOutRow
            ' The new row gets a fresh Guid but is not added to ds.MailOut. The caller must fill
            ' it and add it to the table, for example through Rows.Add, so that Create sees it as
            ' Added.
            Dim row As MailOutDS.MailOutRow = ds.MailOut.NewMailOutRow
            row.mail_id = Guid.NewGuid
            Return row
        End Function

        ''' <summary>
        ''' Create
        ''' </summary>
        ''' <param name="ds">DataSet</param>
        ''' <returns>ID созданного сообщения</returns>
        Public Overloads Shared Function Create(ByVal ds As MailOutDS) As Guid
            ' Inserts the Added rows of ds.MailOut inside its own transaction and returns the
            ' mail_id of the first of them. With several added rows, all are inserted but only one
            ' id comes back. Because GetChanges works on a copy, the rows in ds stay Added
            ' afterwards, so a second call inserts them again.
            Dim DAO As DAO.Mail.MailOutDAO = Nothing
            Try
                DAO = New DAO.Mail.MailOutDAO(DB.g_Connection)
                ' BeginTransaction needs DAO.conn to be open already. The insert command has to be
                ' enlisted explicitly, since ADO.NET providers refuse to run a command on a
                ' connection with a pending transaction unless the command is attached to it.
                DAO.trans = DAO.conn.BeginTransaction(IsolationLevel.ReadCommitted)
                DAO.oleDBDA.InsertCommand.Transaction = DAO.trans
                ' When ds has no added rows, GetChanges returns Nothing and Update throws. Create
                ' then fails with BOException rather than returning Guid.Empty.
                Dim addData = DirectCast(ds.MailOut.GetChanges(DataRowState.Added), MailOutDS.MailOutDataTable)
                DAO.oleDBDA.Update(addData)
                Dim data = DirectCast(addData.Rows(0), MailOutDS.MailOutRow)
                DAO.trans.Commit()
                Return data.mail_id
            Catch ex As Exception
                ' Rolls back only if a transaction was actually started, so a failure in the DAO
                ' constructor or in BeginTransaction goes straight to the wrapper.
                If DAO IsNot Nothing AndAlso DAO.trans IsNot Nothing Then DAO.trans.Rollback()
                Throw New BOException("Ошибка при создании сообщения", ex)
            End Try
        End Function

        ''' <summary>
        ''' Удаление письма или ответа из почтового реестра
        ''' </summary>
        ''' <param name="ds">DataSet</param>
        ''' <param name="mailRegistryID">идентификатор реестра</param>
        Public Overloads Shared Sub RemoveFromMailRegistry(ByVal ds As MailOutDS, manProcID As Guid, mailRegistryID As Guid)
            ' Sends the Deleted rows of ds to DeleteMailOutFromMailRegistryCommand instead of the
            ' DAO's normal delete command, all within one transaction.
            Dim DAO As DAO.Mail.MailOutDAO = Nothing
            Try
                DAO = New DAO.Mail.MailOutDAO(DB.g_Connection)
                DAO.trans = DAO.conn.BeginTransaction(IsolationLevel.ReadCommitted)
                DAO.oleDBDA.DeleteCommand = DAO.DeleteMailOutFromMailRegistryCommand
                DAO.oleDBDA.DeleteCommand.Transaction = DAO.trans
                ' @manproc_id is fixed for the whole batch, while @mail_id is bound per row
                ' through its source column. For deleted rows the adapter reads the original
                ' version of mail_id.
                DAO.oleDBDA.DeleteCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manProcID))
                DAO.oleDBDA.DeleteCommand.AddParameterWithoutValue("@mail_id", DbType.Guid, 0, "mail_id")
                ' Only deleted rows are sent. Added or modified rows in ds are left untouched and
                ' stay pending.
                DAO.oleDBDA.Update(ds.GetChanges(DataRowState.Deleted))
                DAO.trans.Commit()
            Catch ex As Exception
                DAO.trans.Rollback()
                Throw New BOException("Ошибка при удалении исходящих из почтового реестра", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Update
        ''' </summary>
        ''' <param name="ds">DataSet</param>
        Public Overloads Shared Sub Update(ByVal ds As MailOutDS,
                                           Optional ByVal tr As IDbTransaction = Nothing,
                                           Optional conn As IDbConnection = Nothing)
            ' Writes only the Modified rows of ds. Without tr, a ReadCommitted transaction is
            ' opened, committed, and rolled back on failure. With tr, the caller owns the
            ' transaction: it is neither committed nor rolled back here, and it must belong to the
            ' connection used, either conn or DB.g_Connection.
            Dim DAO As DAO.Mail.MailOutDAO = Nothing
            Try
                If conn Is Nothing Then
                    conn = DB.g_Connection
                End If

                DAO = New DAO.Mail.MailOutDAO(conn)
                If tr Is Nothing Then
                    DAO.trans = DAO.conn.BeginTransaction(IsolationLevel.ReadCommitted)
                Else
                    DAO.trans = tr
                End If

                DAO.oleDBDA.UpdateCommand.Transaction = DAO.trans
                ' With no modified rows, GetChanges returns Nothing and the adapter throws, so
                ' calling this on an unchanged dataset ends in BOException. Rows in ds keep their
                ' Modified state because only a copy is saved.
                DAO.oleDBDA.Update(ds.GetChanges(DataRowState.Modified))
                If tr Is Nothing Then
                    DAO.trans.Commit()
                End If
            Catch ex As Exception
                ' A caller's transaction is left for the caller to roll back.
                If tr Is Nothing AndAlso DAO IsNot Nothing AndAlso DAO.trans IsNot Nothing Then
                    DAO.trans.Rollback()
                End If
                Throw New BOException("Ошибка при обновлении исходящего сообщения", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Writes the modified rows through Update396_3991Command, which sets only part of the columns.
        ''' </summary>
        ''' <param name="ds">DataSet</param>
        Public Overloads Shared Sub Update396_3991(ByVal ds As MailOutDS, Optional ByVal tr As IDbTransaction = Nothing)
            ' Follows the same transaction rules as Update but always runs on DB.g_Connection, so
            ' a supplied tr must have been started on that connection.
            Dim DAO As DAO.Mail.MailOutDAO = Nothing
            Try
                DAO = New DAO.Mail.MailOutDAO(DB.g_Connection)
                If tr Is Nothing Then
                    DAO.trans = DAO.conn.BeginTransaction(IsolationLevel.ReadCommitted)
                Else
                    DAO.trans = tr
                End If

                DAO.oleDBDA.UpdateCommand = DAO.Update396_3991Command
                DAO.oleDBDA.UpdateCommand.Transaction = DAO.trans
                DAO.oleDBDA.Update(ds.GetChanges(DataRowState.Modified))
                If tr Is Nothing Then
                    DAO.trans.Commit()
                End If
            Catch ex As Exception
                If tr Is Nothing Then DAO.trans.Rollback()
                Throw New BOException("Ошибка при обновлении исходящего сообщения", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Устанавливает поле HasPinnedFile, предоставляющее информацию о том, содержит ли исходящее прикрепленные
        ''' файлы или нет
        ''' </summary>
        ''' <param name="mailId">Идентификатор исходящего</param>
        ''' <param name="hasPinnedFile">Содержит ли исходящее прикрепленные файлы или нет</param>
        ''' <param name="tr">Транзакция</param>
        Public Shared Sub UpdateHasPinnedFile(mailId As Guid, hasPinnedFile As Boolean,
                                              Optional tr As IDbTransaction = Nothing)
            ' Runs a single UPDATE directly rather than through Fill or the adapter. The DAO is
            ' created before Try, so a failure in its constructor reaches the caller unwrapped.
            Dim DAO As New DAO.Mail.MailOutDAO(DB.g_Connection)

            Try
                If tr Is Nothing Then
                    DAO.trans = DAO.conn.BeginTransaction(IsolationLevel.ReadCommitted)
                Else
                    DAO.trans = tr
                End If

                DAO.oleDBDA.UpdateCommand = DAO.UpdateHasPinnedFileCommand
                DAO.oleDBDA.UpdateCommand.Transaction = DAO.trans
                DAO.oleDBDA.UpdateCommand.AddWithValue("@has_pinned_file", DBCommon.DBValue(hasPinnedFile))
                DAO.oleDBDA.UpdateCommand.AddWithValue("@mail_id", DBCommon.DBValue(mailId))
                DAO.oleDBDA.UpdateCommand.ExecuteNonQuery()

                If tr Is Nothing Then DAO.trans.Commit()
            Catch ex As Exception
                ' A socket failure is detected even when nested inside other exceptions. It is
                ' rethrown as the bare SocketException, skipping both the rollback and the
                ' BOException wrapper; throwing it again here starts a new stack trace for it.
                Dim baseException = ex.GetBaseException()
                If TypeOf baseException Is System.Net.Sockets.SocketException Then
                    Throw CType(baseException, System.Net.Sockets.SocketException)
                End If

                ' Unlike in Update, this rollback also runs when the caller passed tr, so a
                ' failure here undoes the caller's whole transaction.
                DAO.trans.Rollback()
                Throw New BOException("Ошибка при обновлении признака о наличии прикрепленных файлов", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Удаляет ссылку на входящее сообщение из исходящих сообщений с указанным идентификатором
        ''' </summary>
        ''' <param name="replyId">Идентификатор входящего сообщения</param>
        ''' <remarks></remarks>
        Public Overloads Shared Sub CleanReplyId(ByVal replyId As Guid)
            ' Runs CleanReplyIdCommand for replyId in a transaction of its own. The DAO's command
            ' is executed directly instead of through the adapter, and the number of affected rows
            ' is not checked.
            Dim DAO As DAO.Mail.MailOutDAO = Nothing

            Try
                DAO = New DAO.Mail.MailOutDAO(DB.g_Connection)
                DAO.trans = DAO.conn.BeginTransaction(IsolationLevel.ReadCommitted)

                DAO.CleanReplyIdCommand.Transaction = DAO.trans
                DAO.CleanReplyIdCommand.AddWithValue("@reply_id", DBCommon.DBValue(replyId))

                DAO.CleanReplyIdCommand.ExecuteNonQuery()

                DAO.trans.Commit()

            Catch ex As Exception
                DAO.trans.Rollback()

                Throw New BOException("Ошибка при удалении ссылки на входящее сообщение", ex)
            End Try
        End Sub

        ''' <summary>
        ''' "Добавление исходящего в почтовый реестр"
        ''' </summary>
        ''' <param name="mailRegisrtyID"></param>
        ''' <param name="mailID"></param>
        Public Overloads Shared Sub AddMailOutMailRegistry(mailRegisrtyID As Guid, mailID As Guid)
            ' Links one outgoing mail to a registry through AddMailToMailRegistryCommand, in a
            ' transaction that is committed before the method returns.
            Dim DAO As DAO.Mail.MailOutDAO = Nothing

            Try
                DAO = New DAO.Mail.MailOutDAO(DB.g_Connection)
                DAO.trans = DAO.conn.BeginTransaction(IsolationLevel.ReadCommitted)

                DAO.AddMailToMailRegistryCommand.Transaction = DAO.trans
                DAO.AddMailToMailRegistryCommand.AddWithValue("@mail_registry_id", DBCommon.DBValue(mailRegisrtyID))
                DAO.AddMailToMailRegistryCommand.AddWithValue("@mail_id", DBCommon.DBValue(mailID))

                DAO.AddMailToMailRegistryCommand.ExecuteNonQuery()

                DAO.trans.Commit()

            Catch ex As Exception
                DAO.trans.Rollback()

                Throw New BOException("Ошибка при добавлении исходящего письма в реестр", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Delete
        ''' </summary>
        ''' <param name="mailID">ID сообщения</param>
        Public Overloads Shared Sub Delete(ByVal mailID As Guid)
            ' Deletes by mail_id in its own transaction. An id that does not exist affects no rows
            ' and goes unreported, since the count returned by ExecuteNonQuery is ignored.
            Dim DAO As DAO.Mail.MailOutDAO = Nothing
            Try
                DAO = New DAO.Mail.MailOutDAO(DB.g_Connection)
                DAO.trans = DAO.conn.BeginTransaction(IsolationLevel.ReadCommitted)
                DAO.DeleteCommand.Transaction = DAO.trans
                DAO.DeleteCommand.AddWithValue("@mail_id", DBCommon.DBValue(mailID))
                DAO.DeleteCommand.ExecuteNonQuery()
                DAO.trans.Commit()
            Catch ex As Exception
                DAO.trans.Rollback()
                Throw New BOException("Ошибка при удалении записи", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Удаление из реестра
        ''' </summary>
        ''' <param name="mailRegistryID">ID реестра</param>
        ''' <param name="manProcID">ID ДП</param>
        Public Overloads Shared Sub DeleteFromMailRegistry(ByVal mailRegistryID As Guid, manProcID As Guid)
            Dim DAO As DAO.Mail.MailOutDAO = Nothing
            Try
                DAO = New DAO.Mail.MailOutDAO(DB.g_Connection)
                DAO.trans = DAO.conn.BeginTransaction(IsolationLevel.ReadCommitted)
                ' DeleteFromMailRegistryCommand replaces the DAO's DeleteCommand only on this DAO
                ' instance, which is built fresh for each call, and is bound with the registry and
                ' the procedure.
                DAO.DeleteCommand = DAO.DeleteFromMailRegistryCommand
                DAO.DeleteCommand.Transaction = DAO.trans
                DAO.DeleteCommand.AddWithValue("@mail_registry_id", DBCommon.DBValue(mailRegistryID))
                DAO.DeleteCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manProcID))
                DAO.DeleteCommand.ExecuteNonQuery()
                DAO.trans.Commit()
            Catch ex As Exception
                DAO.trans.Rollback()
                Throw New BOException("Ошибка при удалении записи", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Поиск письма по ID оригинала документа
        ''' </summary>
        ''' <param name="originalDocumentID">ID оригинала документа</param>
        ''' <returns>ID найденного письма или guid.Empty, если письмо не найдено</returns>
        Public Overloads Shared Function FindDocument(ByVal originalDocumentID As Guid) As Guid
            ' Returns the first row's mail_id, or Guid.Empty when nothing matches. If several
            ' mails share the original document, the command's row order decides which one is
            ' returned.
            Try
                Dim DAO As New DAO.Mail.MailOutDAO(DB.g_Connection)
                Dim ds As New MailOutDS
                DAO.oleDBDA.SelectCommand = DAO.SelectByOriginalDocumentCommand
                DAO.oleDBDA.SelectCommand.AddWithValue("@original_document_id", DBCommon.DBValue(originalDocumentID))
                DAO.oleDBDA.Fill(ds)
                If ds.MailOut.Count = 0 Then
                    Return Guid.Empty
                Else
                    Return ds.MailOut(0).mail_id
                End If
            Catch ex As Exception
                Throw New BOException("Ошибка при получении сообщений первоначальному ID документа", ex)
            End Try
        End Function

        ''' <summary>
        ''' Общий метод получения номера сообщения
        ''' </summary>
        ''' <param name="manProcID">ID процедуры</param>
        ''' <returns>Возвращает номер сообщения</returns>
        Public Overloads Shared Function GetNextMailNumberSimply(manProcID As Guid) As Long
            ' Takes the value from SelectLastMailNumberCommand and adds one. The first mail of a
            ' procedure therefore gets 1, and a last number of 41 gives 42.
            Try
                Dim DAO As New DAO.Mail.MailOutDAO(DB.g_Connection)
                DAO.SelectLastMailNumberCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manProcID))
                Try
                    Dim res = DAO.SelectLastMailNumberCommand.ExecuteScalar()
                    ' DBNull covers a NULL maximum. When the query returns no row, ExecuteScalar
                    ' yields Nothing, CLng(Nothing) is 0, and the result is still 1. A value that
                    ' cannot convert to Long throws and ends in BOException.
                    If IsDBNull(res) Then
                        Return 1
                    Else
                        Return CLng(res) + 1
                    End If
                Catch
                    ' The inner handler rethrows unchanged, so every failure reaches the outer
                    ' handler and is wrapped there.
                    Throw
                End Try

            Catch ex As Exception
                Throw New BOException("Ошибка при получении номера сообщений", ex)
            End Try
        End Function

        ''' <summary>
        ''' Получение всех отправленных писем по ДП
        ''' </summary>
        ''' <param name="manProcID">ID процедуры</param>
        ''' <returns>выборка писем</returns>
        Public Overloads Shared Function GetByFilter(ByVal manProcID As Guid, ByVal isRegistry As Boolean, _
            where As String, parameters As ArrayList) As MailOutDS
            ' Unlike GetFiltered, the extra condition arrives with its own parameter objects.
            ' These are attached to the select command after @manproc_id, and only when where is
            ' not empty.
            Try
                Dim DAO As New DAO.Mail.MailOutDAO(DB.g_Connection)
                Dim ds As New MailOutDS
                DAO.oleDBDA.SelectCommand = DAO.SelectFilteredCommand
                DAO.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manProcID))
                If Not where = String.Empty Then
                    For Each parameter As IDbDataParameter In parameters
                        DAO.oleDBDA.SelectCommand.Parameters.Add(parameter)
                    Next

                    ' Every occurrence of the uppercase word WHERE becomes AND. No space is
                    ' inserted before appending, so where must supply its own leading whitespace:
                    ' " WHERE mail_number = @n" becomes " AND mail_number = @n".
                    where = where.Replace("WHERE", "AND")
                    DAO.oleDBDA.SelectCommand.CommandText &= where
                End If
                DAO.oleDBDA.Fill(ds)
                ' In registry mode, each returned row also gets its mailcount from
                ' FillRegistyMailCount.
                If isRegistry Then
                    FillRegistyMailCount(ds)
                End If
                Return ds
            Catch ex As Exception
                Throw New BOException("Ошибка при получении сообщений по ManagerID, ProcedureID, DeptorID", ex)
            End Try
        End Function

        ''' <summary>
        ''' Sets mailcount on each row of ds to the number of outgoing mails whose parent_id equals
        ''' that row's mail_id; a row with three child mails gets 3. The whole outgoing table is
        ''' loaded once through GetAll and then filtered in memory per row with DataTable.Select.
        ''' There is no Try here, so errors arrive unwrapped.
        ''' </summary>
        Public Shared Sub FillRegistyMailCount(ByVal ds As MailOutDS)
            Dim allMails = GetAll()
            For Each row As MailOutDS.MailOutRow In ds.MailOut.Rows
                ' The mail_id is written into the filter as a quoted string. A row without
                ' children gets an empty array and a mailcount of 0.
                Dim res = allMails.MailOut.Select(String.Format("parent_id='{0}'", row.mail_id.ToString()))
                row.mailcount = res.Length
            Next
        End Sub

        ''' <summary>
        ''' Получение общего количества исходящих по процедуре
        ''' </summary>
        ''' <param name="manProcID">ID процедуры</param>
        ''' <returns>максимальный номер исходящего по процедуре</returns>
        Public Overloads Shared Function GetCountMail(ByVal manProcID As Guid) As Long
            ' Despite its name, returns the largest line-order value (%ng%) parsed out of the
            ' procedure's existing mail numbers, or 0 when there are none; GetNextMailNumberByMask
            ' adds 1 to it. With mask "%ng%-%ny%" and numbers "7-1" and "12-3", the parsed values
            ' are 7 and 12, so it returns 12.
            Try
                Dim mails = GetFiltered(manProcID, "", False).MailOut
                Dim numbers = (From mailOutRow In mails Select mailOutRow.mail_number).ToList()
                ' The early return avoids calling Max on an empty sequence, which would throw.
                If numbers.Count = 0 Then Return 0
                ' If the procedure is missing, ManagerProcedure(0) throws, and a DBNull mask
                ' throws when mask_mail_out is read; both end in BOException. Numbers that fail to
                ' parse count as 0 and never raise the maximum.
                Dim manProc = ManagerProcedureBO.GetByManProcId(manProcID).ManagerProcedure(0)
                Return GetUnmaskedNumbers(numbers.ToArray(), manProc.mask_mail_out, LINE_ORDER).Max()
            Catch ex As Exception
                Throw New BOException("Ошибка при получении количества сообщений", ex)
            End Try
        End Function

        ''' <summary>
        ''' Получение количества исходящих по процедуре за год
        ''' </summary>
        ''' <param name="manProcID">ID процедуры</param>
        ''' <returns>количество исходящих по процедурев году</returns>
        Public Overloads Shared Function GetCountMailInYear(ByVal manProcID As Guid, time As ITimeProvider) As Long
            ' Works like GetCountMail but only over mails sent on or after January 1 of the
            ' provider's current year, and it parses the year-order token (%ny%). With mask
            ' "%ng%-%ny%" and this year's numbers "12-3" and "13-4", it returns 4.
            Dim DAO As DAO.Mail.MailOutDAO = Nothing
            Try
                DAO = New DAO.Mail.MailOutDAO(DB.g_Connection)
                ' Taking the year from the ITimeProvider lets a fixed provider decide which year
                ' is counted.
                Dim yearBegin = New Date(time.Now.Year, 1, 1)
                'need where send_date>= yearBegin
                DAO.oleDBDA.SelectCommand = DAO.SelectFilteredCommand
                ' The date condition is appended to the filtered select's text. Rows whose
                ' send_date is NULL do not satisfy >= and are left out.
                DAO.oleDBDA.SelectCommand.CommandText &= " AND send_date >= @begin_date"
                DAO.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manProcID))
                DAO.oleDBDA.SelectCommand.AddWithValue("@begin_date", DBCommon.DBValue(yearBegin))
                Dim ds = New MailOutDS()
                DAO.oleDBDA.Fill(ds)
                Dim mails = ds.MailOut
                Dim numbers = (From mailOutRow In mails Select mailOutRow.mail_number).ToList()
                If numbers.Count = 0 Then Return 0
                Dim manProc = ManagerProcedureBO.GetByManProcId(manProcID).ManagerProcedure(0)
                Return GetUnmaskedNumbers(numbers.ToArray(), manProc.mask_mail_out, YEAR_ORDER).Max()
            Catch ex As Exception
                Throw New BOException("Ошибка при получении количества сообщений за год", ex)
            End Try
        End Function

        ''' <summary>
        ''' Получение номера сообщения с помощью маски
        ''' </summary>
        ''' <param name="manProcID">ID процедуры</param>
        ''' <param name="mask">Входящая маска</param>
        ''' <returns></returns>
        Private Overloads Shared Function GetNextMailNumberByMask(ByVal manProcID As Guid, mask As String, Optional time As ITimeProvider = Nothing) As String
            ' Fills the mask: SHORT_YEAR becomes two digits of the year, FULL_YEAR the whole year,
            ' LINE_ORDER the overall maximum plus one, and YEAR_ORDER the yearly maximum plus one.
            ' With mask "%ng%-%ny%", an overall maximum of 12 and a yearly maximum of 3, the
            ' result is "13-4".
            Try
                ' Without a provider, SimpleTimeProvider is used. The same provider feeds both the
                ' yearly count and the year placeholders, so they agree on the year.
                If time Is Nothing Then time = New SimpleTimeProvider()
                ' Both counters are recomputed from stored mail on every call, each with its own
                ' database reads.
                Dim countMail As Long = GetCountMail(manProcID)
                Dim countMailYear As Long = GetCountMailInYear(manProcID, time)
                Dim y = time.Now.Year.ToString()
                Return mask.Replace(SHORT_YEAR, y.Substring(2, 2)).Replace(FULL_YEAR, y).Replace(LINE_ORDER, (countMail + 1).ToString()).Replace(YEAR_ORDER, (countMailYear + 1).ToString())
            Catch ex As Exception
                Throw New BOException("Ошибка при получении номера сообщений по маске", ex)
            End Try
        End Function

        ''' <summary>
        ''' Получение номера сообщения                 
        ''' </summary>
        ''' <param name="manProcID">ID процедуры</param>
        ''' <returns>номер сообщения</returns>
        Public Overloads Shared Function GetNextMailNumber(ByVal manProcID As Guid, Optional time As ITimeProvider = Nothing) As String
            ' Uses the plain running number when the procedure has no mask or only whitespace, and
            ' the mask otherwise. The Long from GetNextMailNumberSimply is converted to its
            ' decimal string, so 42 becomes "42".
            Try
                Dim manProc = ManagerProcedureBO.GetByManProcId(manProcID).ManagerProcedure(0)
                ' OrElse matters here: Trim is reached only when the column is not DBNull, because
                ' reading mask_mail_out on a DBNull row throws.
                If manProc.Ismask_mail_outNull OrElse String.IsNullOrEmpty(manProc.mask_mail_out.Trim()) Then
                    Return GetNextMailNumberSimply(manProcID)
                Else
                    Return GetNextMailNumberByMask(manProcID, manProc.mask_mail_out, time)
                End If
            Catch ex As Exception
                Throw New BOException("Ошибка при получении номера сообщений", ex)
            End Try
        End Function

        ''' <summary>
        ''' Возвращает массив чисел из массива строк по маске.
        ''' Если маска не задана, то возвращает сам массив в несмещённом виде
        ''' </summary>
        ''' <param name="mailList">Массив строк</param>
        ''' <param name="mask">Маска</param>
        ''' <param name="maskPattern">Шаблон в маске, в котором содержится искомое число</param>
        ''' <returns>Массив чисел</returns>
        Private Overloads Shared Function GetUnmaskedNumbers(ByVal mailList As String(),
                                                             ByVal mask As String,
                                                             ByVal maskPattern As String) As Integer()
            ' Each input string yields exactly one output number, in the same order; strings that
            ' fail to parse add 0.
            Dim res As New List(Of Integer)
            ' TryParse sets temp to 0 when it fails, so a failed parse never repeats the previous
            ' number.
            Dim temp As Integer = 0

            ' Если маска не задана, парсим строки в целые числа и добавляем в выходной список
            If String.IsNullOrEmpty(mask) Then
                For Each mailNumber As String In mailList
                    ' Если строка содержит нечисловые символы, метод парса вернёт ноль.
                    Integer.TryParse(mailNumber, temp)
                    res.Add(temp)
                Next

            Else
                ' Нужно экранировать символ, иначе он будет разобран при вызове Replace() как escape-символ
                mask = mask.Replace("\", "\\")

                ' Генерируем регулярные выражения для парса исходной строки
                ' На выходе должно быть два регэкспа с начальным и конечным условием
                Dim maskSplitterResult = Split(mask, maskPattern, 2) ' Первый элемент будет строкой с начальным условием
                ' а второй - соответственно конечным
                Dim regexes = GetRegexPartsForSelect(maskSplitterResult) ' Получаем регэкспы с условиями

                ' Итерируемся по массиву строк, применяя к нему регэкспы и кидаем числовой результат на выход
                For Each mailNumber As String In mailList
                    Dim numString = mailNumber
                    If Not String.IsNullOrEmpty(mask) Then
                        ' Последовательно удаляем символы, не вошедшие в условия
                        ' Если мы наложем конечный регэксп первым, то символы после maskPattern тоже будут затерты
                        numString = regexes(0).Replace(mailNumber, String.Empty) ' Начальное условие
                        ' Worked through for mask "%ng%/%Y%" and pattern %ng%: the prefix regex is
                        ' "^" and the suffix regex is "/\d{4}$". A number made of "15/" and four
                        ' digits is therefore reduced to "15".
                        numString = regexes(1).Replace(numString, String.Empty) ' Конечное условие
                    End If
                    ' Only backslashes are escaped, so other regex characters in the mask, such as
                    ' "." or "(", keep their regex meaning. When a prefix or suffix does not
                    ' match, that text stays in place and TryParse yields 0.
                    Integer.TryParse(numString, temp)
                    res.Add(temp)
                Next
            End If

            ' The callers take Max of this array; an empty mailList gives an empty array.
            Return res.ToArray()
        End Function

        ''' <summary>
        ''' Возвращает массив, содержащий два регэкспа, составленные из двух элементов переданного массива
        ''' </summary>
        ''' <param name="maskSplitted">Результат вызова странного метода частичного разбора строк</param>
        ''' <returns>Список регэкспов</returns>
        Private Overloads Shared Function GetRegexPartsForSelect(ByVal maskSplitted As String()) As List(Of System.Text.RegularExpressions.Regex)
            ' Builds a prefix regex anchored at ^ and a suffix regex anchored at $ from the text
            ' before and after the first occurrence of the pattern. Split with a limit of 2 leaves
            ' any later occurrence inside the suffix text.
            Dim res As New List(Of System.Text.RegularExpressions.Regex)

            Dim partOne = ReplaceMaskPatternsForRegex(maskSplitted(0))
            ' A single element means the pattern is absent from the mask. Regex "^" matches zero
            ' characters, so the else path builds the suffix regex from the whole mask. With mask
            ' "%ng%-%y%" and pattern %ny%, "\d+-\d{2}$" strips an entire number such as "7-24",
            ' and the empty remainder parses to 0.
            If maskSplitted.Length = 1 Then
                Dim regex As New System.Text.RegularExpressions.Regex("^")
                If regex.Match(partOne).Length > 0 Then
                    res.Add(New System.Text.RegularExpressions.Regex("^" & partOne))
                    res.Add(New System.Text.RegularExpressions.Regex("$"))
                Else
                    res.Add(regex)
                    res.Add(New System.Text.RegularExpressions.Regex(partOne & "$"))
                End If
                Return res
            End If
            ' A pattern at the very start or end of the mask leaves partOne or partTwo empty, and
            ' that regex is then a bare anchor that removes nothing.
            Dim partTwo = ReplaceMaskPatternsForRegex(maskSplitted(1))

            res.Add(New System.Text.RegularExpressions.Regex("^" & partOne))
            res.Add(New System.Text.RegularExpressions.Regex(partTwo & "$"))

            Return res
        End Function

        ''' <summary>
        ''' Заменчет шаблоны маски на сочетания, подходящие для использования совместно с классом регулярных выражений
        ''' </summary>
        ''' <param name="textWithMask"></param>
        ''' <returns></returns>
        Private Overloads Shared Function ReplaceMaskPatternsForRegex(ByVal textWithMask As String) As String
            ' Empty prefixes or suffixes come back unchanged.
            If textWithMask.Length <= 0 Then
                Return textWithMask
            End If
            ' Both counters become \d+, and the years become fixed-width digit runs; for example,
            ' "N%ng%/%y%" becomes "N\d+/\d{2}".
            Return textWithMask.Replace(SHORT_YEAR, "\d{2}").Replace(FULL_YEAR, "\d{4}").Replace(LINE_ORDER, "\d+").Replace(YEAR_ORDER, "\d+")
        End Function

        ''' <summary>
        ''' Получение исходящих документом за период времени
        ''' </summary>
        ''' <param name="manProcId">ID процедуры</param>
        ''' <param name="startDate">Начало периода</param>
        ''' <param name="finishDate">Окончание периода</param>
        ''' <returns>набор данных</returns>
        Public Shared Function GetByManProcIdForPeriod(ByVal manProcId As Guid, startDate As DateTime, finishDate As DateTime) As MailOutDS
            ' The start and finish of the period are bound for SelectByManProcIdForPeriodCommand,
            ' which decides whether the ends are inclusive.
            Try
                Dim DAO As New DAO.Mail.MailOutDAO(DB.g_Connection)
                Dim ds As New MailOutDS
                DAO.oleDBDA.SelectCommand = DAO.SelectByManProcIdForPeriodCommand
                DAO.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manProcId))
                DAO.oleDBDA.SelectCommand.AddWithValue("@start_date", DBCommon.DBValue(startDate))
                DAO.oleDBDA.SelectCommand.AddWithValue("@finish_date", DBCommon.DBValue(finishDate))
                DAO.oleDBDA.Fill(ds)
                Return ds
            Catch ex As Exception
                Throw New BOException("Ошибка при получении исходящих сообщений по идентификатору процедуры за период", ex)
            End Try
        End Function

        ''' <summary>
        ''' Сохранение
        ''' </summary>
        ''' <param name="ds">Выборка исходящих (возможно со списком вложений)</param>
        ''' <remarks>Еще раз подумайте, стоит ли применять этот метод</remarks>
        Public Overloads Shared Sub UpdateAll(ByVal ds As MailOutDS, Optional ByVal tr As IDbTransaction = Nothing)
            ' Saves the added, modified and deleted rows of ds.MailOut in that order, each batch
            ' only when it exists, all under one transaction. If the caller passes tr, that
            ' transaction is neither committed nor rolled back here. Only the MailOut table is
            ' written, and the DAO is built before Try, so a constructor failure arrives
            ' unwrapped.
            Dim DAO = New DAO.Mail.MailOutDAO(DB.g_Connection)
            Try
                If tr Is Nothing Then
                    DAO.trans = DAO.conn.BeginTransaction(IsolationLevel.ReadCommitted)
                Else
                    DAO.trans = tr
                End If
                ' All three adapter commands are enlisted because any of the three batches may
                ' run.
                DAO.oleDBDA.InsertCommand.Transaction = DAO.trans
                DAO.oleDBDA.UpdateCommand.Transaction = DAO.trans
                DAO.oleDBDA.DeleteCommand.Transaction = DAO.trans
                ' GetChanges is called twice per state, once for the test and once for the save,
                ' building two copies. The rows of ds keep their states after a successful save
                ' because only copies are sent.
                If Not ds.MailOut.GetChanges(DataRowState.Added) Is Nothing Then
                    DAO.oleDBDA.Update(ds.MailOut.GetChanges(DataRowState.Added))
                End If
                If Not ds.MailOut.GetChanges(DataRowState.Modified) Is Nothing Then
                    DAO.oleDBDA.Update(ds.MailOut.GetChanges(DataRowState.Modified))
                End If
                If Not ds.MailOut.GetChanges(DataRowState.Deleted) Is Nothing Then
                    DAO.oleDBDA.Update(ds.MailOut.GetChanges(DataRowState.Deleted))
                End If
                If tr Is Nothing Then DAO.trans.Commit()
            Catch ex As Exception
                ' Only a transaction opened here is rolled back; a caller's transaction is left
                ' for the caller to resolve.
                If tr Is Nothing Then
                    If Not DAO.trans Is Nothing Then
                        DAO.trans.Rollback()
                    End If
                End If
                Throw New BOException("Ошибка при обновлении исходящего", ex)
            End Try
        End Sub

#End Region

    End Class
End Namespace
