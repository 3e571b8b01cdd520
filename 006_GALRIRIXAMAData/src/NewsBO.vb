' Business service for the news table, built on NewsDAO. Reads fill a NewsDS through the DAO's
' prepared select commands on the shared DB.g_Connection and wrap failures in BOException.
' ExistActiveVoting instead swallows every exception and returns False. Update, Delete and Create
' each open a ReadCommitted transaction, commit it themselves, and roll back on failure when one
' was started. Create may run on a connection the caller passes in.
Imports GALRIRIX.AMA.Data.DAO
Imports AMA.DBHelpers.DbCommandExtension
Imports System.Data
Imports GALRIRIX.AMA.Common
Imports AMA.DBHelpers
Imports System.Data.SqlTypes

''' <summary>
''' Бизнес-сервис доступа к таблице Новостей
''' </summary>
Public Class NewsBO

    Private Shared _opLog As log4net.ILog = OptimizationLog.Log

#Region "Function GetById"

    ''' <summary>
    ''' Процедура загрузки новости БД по заданому news_id
    ''' </summary>
    ''' <param name="news_id"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetById(ByVal news_id As Guid) As NewsDS
        ' A Warn-level trace of the call, not an error report.
        _opLog.WarnFormat("{0} GetById", GetType(NewsBO).Name)
        Try
            Dim o As NewsDAO = New NewsDAO(DB.g_Connection)
            Dim ds As New NewsDS
            'Конфигурирование команды Select
            o.oleDBDA.SelectCommand = o.SelectCommand

            o.oleDBDA.SelectCommand.AddWithValue("@news_id", DBCommon.DBValue(news_id)) 'Заполнение параметров команды Select значениями

            o.oleDBDA.Fill(ds)
            Return ds
        Catch ex As Exception
            Throw New BOException("Ошибка получения новости", ex)
        End Try
    End Function

#End Region

    ''' <summary>
    ''' True when the active-voting query yields at least one News row. A database failure also
    ''' returns False, so it cannot be told apart from having no active voting.
    ''' </summary>
    Public Shared Function ExistActiveVoting() As Boolean
        Try
            Dim o As NewsDAO = New NewsDAO(DB.g_Connection)
            Dim ds As New NewsDS

            ' Конфигурирование команды SelectActiveVoting
            o.oleDBDA.SelectCommand = o.selectActiveVoting

            o.oleDBDA.Fill(ds)
            Return ds.News.Count > 0
        Catch ex As Exception
            Return False
        End Try
    End Function

#Region "Function GetAll"

    ''' <summary>
    ''' Функция GetAll загрузки новостей БД
    ''' Выбираются все новости.
    ''' </summary>
    Public Shared Function GetAll() As NewsDS
        Try
            Dim o As NewsDAO = New NewsDAO(DB.g_Connection)
            Dim ds As New NewsDS

            'Конфигурирование команды SelectAll
            o.oleDBDA.SelectCommand = o.SelectAllCommand
            o.oleDBDA.Fill(ds)
            Return ds
        Catch ex As Exception
            Throw New BOException("Ошибка получения новости", ex)
        End Try
    End Function
#End Region

#Region "Sub Update"

    ''' <summary>
    ''' Обновление новостей
    ''' </summary>
    Public Sub Update(ByVal news As NewsDS)
        Dim o As NewsDAO = Nothing
        Try
            o = New NewsDAO(DB.g_Connection)
            o.trans = o.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            o.oleDBDA.UpdateCommand.Transaction = o.trans

            ' Only modified rows are sent. GetChanges returns Nothing when none exist, and the
            ' empty transaction still commits.
            Dim changes As DataSet = news.GetChanges(DataRowState.Modified)
            If Not changes Is Nothing Then o.oleDBDA.Update(changes)

            o.trans.Commit()
        Catch ex As Exception
            ' The trans check means a failure before BeginTransaction only rethrows, with no
            ' rollback attempted.
            If Not o Is Nothing AndAlso Not o.trans Is Nothing Then o.trans.Rollback()
            Throw New BOException("Ошибка обновления новости", ex)
        End Try
    End Sub

#End Region

#Region "Sub Delete"

    ''' <summary>
    ''' Удаление новости БД по news_id
    ''' </summary>
    ''' <param name="news_id">Ключевое поле новости</param>
    ''' <remarks></remarks>
    Public Sub Delete(ByVal news_id As Guid)
        Dim o As NewsDAO = Nothing
        Try
            o = New NewsDAO(DB.g_Connection)
            o.trans = o.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            o.DeleteCommand.Transaction = o.trans

            o.DeleteCommand.AddWithValue("@news_id", DBCommon.DBValue(news_id))
            ' The affected-row count is ignored, so deleting a missing id succeeds silently.
            o.DeleteCommand.ExecuteNonQuery()

            o.trans.Commit()
        Catch ex As Exception
            If Not o Is Nothing AndAlso Not o.trans Is Nothing Then o.trans.Rollback()
            Throw New BOException("Ошибка удаления новости", ex)
        End Try
    End Sub

#End Region

#Region "Sub Create"

    ''' <summary>
    ''' Создание новостей в БД
    ''' </summary>
    ''' <param name="ds">Сущность новости</param>
    ''' <remarks></remarks>
    Public Sub Create(ByVal ds As NewsDS, Optional ByVal conn As IDbConnection = Nothing)
        Dim o As NewsDAO = Nothing

        ' Falls back to the shared connection when the caller gives none.
        If conn Is Nothing Then
            conn = DB.g_Connection
        End If
        Try
            o = New NewsDAO(conn)
            o.trans = o.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            o.oleDBDA.InsertCommand.Transaction = o.trans
            ' Only added rows of the News table are inserted; other tables in the dataset are not
            ' touched.
            Dim newsTable As NewsDS.NewsDataTable = ds.News.GetChanges(DataRowState.Added)

            If Not newsTable Is Nothing Then o.oleDBDA.Update(newsTable)

            o.trans.Commit()
        Catch ex As Exception
            If Not o Is Nothing AndAlso Not o.trans Is Nothing Then o.trans.Rollback()
            Throw New BOException("Ошибка создания новости", ex)
        End Try
    End Sub

#End Region

End Class
