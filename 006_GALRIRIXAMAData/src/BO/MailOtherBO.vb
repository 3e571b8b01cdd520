' Reads and writes mail records of the Other document type, and of related types, through
' MailOtherDAO on the shared DB.g_Connection. Each method builds its own DAO, points the DAO's
' data adapter at one of its prepared commands, binds parameters, and then either fills a new
' MailOtherDS or executes the command directly. Most queries pin @document_type to
' MailTypeEnum.Other; other variants take the type from the caller or skip that filter. Writes
' either join a transaction passed in by the caller or open and finish their own ReadCommitted
' one. Exceptions raised inside each Try are rethrown as BOException, with the original kept as
' the inner exception.
Imports System.Collections.Generic
Imports System.Linq
Imports GALRIRIX.AMA.Data.DAO
Imports System.Data.OleDb
Imports GALRIRIX.AMA.Common
Imports AMA.DBHelpers
Imports GALRIRIX.AMA.Data.DAO.Mail
Namespace BO
''' <summary>
''' All members are Shared, and methods share no state besides the logger and DB.g_Connection.
''' </summary>
Public Class MailOtherBO

    ''' <summary>
    ''' Shared logger taken from OptimizationLog; only GetById writes to it, at Warn level, on every
    ''' call.
    ''' </summary>
    Private Shared _opLog As log4net.ILog = OptimizationLog.Log

    ''' <summary>
    ''' Получение перечня всех входящих сообщений
    ''' </summary>
    Public Shared Function GetAll() As MailOtherDS
        Try
            Dim MailOtherDAO As New MailOtherDAO(DB.g_Connection)
            Dim dsMailOther As New MailOtherDS
            MailOtherDAO.oleDBDA.SelectCommand = MailOtherDAO.SelectAllCommand
            ' Parameters are added after the command is assigned, in the order of its
            ' placeholders, because OleDb binds them by position, not by name.
            MailOtherDAO.oleDBDA.SelectCommand.AddWithValue("@document_type", DBCommon.DBValue(CInt(DBCommon.MailTypeEnum.Other)))
            MailOtherDAO.oleDBDA.Fill(dsMailOther)
            Return dsMailOther
        Catch ex As Exception
            Throw New BOException("Ошибка при получении сообщений", ex)
        End Try
    End Function

    ''' <summary>
    ''' Получение перечня всех входящих сообщений вне зависимости от dossier_id
    ''' </summary>
    Public Shared Function GetAllForSearch() As MailOtherDS
        Try
            Dim MailOtherDAO As New MailOtherDAO(DB.g_Connection)
            Dim dsMailOther As New MailOtherDS
            ' Unlike GetAll, this binds no parameters, so rows of every document type and dossier
            ' can come back.
            MailOtherDAO.oleDBDA.SelectCommand = MailOtherDAO.SelectAllForSearch
            MailOtherDAO.oleDBDA.Fill(dsMailOther)
            Return dsMailOther
        Catch ex As Exception
            Throw New BOException("Ошибка при получении сообщений", ex)
        End Try
    End Function

    ''' <summary>
    ''' Получение инормации о нескольких сообщений по ID сообщения
    ''' </summary>
    ''' <param name="mailID"></param>
    Public Shared Function GetById(ByVal mailID As System.Guid) As MailOtherDS
        _opLog.WarnFormat("{0} GetById", GetType(MailOtherBO).Name)
        Try
            Dim oDAO As New MailOtherDAO(DB.g_Connection)
            Dim ds As New MailOtherDS
            ' GetById fixes the type to Other; GetByIdAndType runs the same SelectCommand but lets
            ' the caller choose the type.
            oDAO.oleDBDA.SelectCommand = oDAO.SelectCommand
            oDAO.oleDBDA.SelectCommand.AddWithValue("@mail_id", DBCommon.DBValue(mailID))
            oDAO.oleDBDA.SelectCommand.AddWithValue("@document_type", DBCommon.DBValue(CInt(DBCommon.MailTypeEnum.Other)))
            oDAO.oleDBDA.Fill(ds)

            Return ds
        Catch ex As Exception
            Throw New BOException("Ошибка при получении сообщений по ID", ex)
        End Try
    End Function

    ''' <summary>
    ''' Получение информации о входящем сообщении по ID сообщения
    ''' </summary>
    ''' <param name="mailID"></param>
    Public Shared Function GetByIdAndType(ByVal mailID As System.Guid, type As Integer) As MailOtherDS
        Try
            Dim oDAO As New MailOtherDAO(DB.g_Connection)
            Dim ds As New MailOtherDS
            oDAO.oleDBDA.SelectCommand = oDAO.SelectCommand
            oDAO.oleDBDA.SelectCommand.AddWithValue("@mail_id", DBCommon.DBValue(mailID))
            ' Here the caller picks the document type, for example Conclusion or Definition,
            ' instead of the fixed Other.
            oDAO.oleDBDA.SelectCommand.AddWithValue("@document_type", DBCommon.DBValue(type))
            oDAO.oleDBDA.Fill(ds)

            Return ds
        Catch ex As Exception
            Throw New BOException("Ошибка при получении сообщений по ID", ex)
        End Try
    End Function

    ''' <summary>
    ''' Получение перечня всех справок по dossier_id
    ''' </summary>
    ''' <param name="ManProcID">dossier_id</param>
    Public Shared Function GetFiltered(ByVal ManProcID As Guid, Optional ByVal FilterString As String = "") As MailOtherDS
        Try
            Dim DAO As New MailOtherDAO(DB.g_Connection)
            Dim DS As New MailOtherDS
            DAO.oleDBDA.SelectCommand = DAO.SelectFilteredCommand
            ' FilterString is appended as raw SQL before the parameters are bound; for example "x
            ' = 1" turns the text into "... AND (x = 1)", while an empty string leaves the base
            ' query unchanged.
            If FilterString <> String.Empty Then
                DAO.oleDBDA.SelectCommand.CommandText &= " AND (" & FilterString & ")"
            End If
            DAO.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(ManProcID))
            DAO.oleDBDA.SelectCommand.AddWithValue("@document_type", DBCommon.DBValue(CInt(DBCommon.MailTypeEnum.Other)))
            DAO.oleDBDA.Fill(DS)
            Return DS
        Catch ex As Exception
            Throw New BOException("Ошибка при получении сообщений по ManagerID, ProcedureID, DeptorID", ex)
        End Try
    End Function
    ''' <summary>
    ''' Runs the same query as GetFiltered without a filter, but the mail type is chosen by the
    ''' caller and defaults to Other; the DAO is built outside the Try, so a failure in its
    ''' constructor is not wrapped in BOException.
    ''' </summary>
    Public Shared Function GetAll(ByVal manProcId As Guid, Optional mailType As DBCommon.MailTypeEnum = DBCommon.MailTypeEnum.[Other]) As MailOtherDS

        Dim DAO As New MailOtherDAO(DB.g_Connection)

        Try
            Dim ds As New MailOtherDS
            DAO.oleDBDA.SelectCommand = DAO.SelectFilteredCommand
            DAO.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manProcId))
            DAO.oleDBDA.SelectCommand.AddWithValue("@document_type", DBCommon.DBValue(CInt(mailType)))
            DAO.oleDBDA.Fill(ds)
            Return ds
        Catch ex As Exception
            Throw New BOException("Ошибка при получении сообщений по ManagerID, ProcedureID, DeptorID", ex)
        End Try
    End Function
    ''' <summary>
    ''' Создание новой записи таблицы Mail
    ''' </summary>
    Public Shared Function NewMailOtherRow(ByVal ds As MailOtherDS) As MailOtherDS.MailOtherRow
        Dim rowMailOther As MailOtherDS.MailOtherRow
        ' The new row is only created, not added to ds.MailOther; the caller must fill it and add
        ' it so that Create, which sends only Added rows, sees it.
        rowMailOther = ds.MailOther.NewMailOtherRow
        rowMailOther.mail_id = Guid.NewGuid
        Return rowMailOther
    End Function

    ''' <summary>
    ''' Создание записи в таблицы Mail
    ''' </summary>
    ''' <param name="ds">Даннные сообщения</param>
    '''  <param name="tr">IDbTransaction</param>
    Public Shared Function Create(ByVal ds As MailOtherDS, Optional ByVal tr As IDbTransaction = Nothing) As Guid
        Dim otherDAO As New MailOtherDAO(DB.g_Connection)
        Try
            ' With a caller's transaction the method only joins it and never commits or rolls
            ' back; otherwise it opens its own ReadCommitted transaction on the DAO connection and
            ' ends it below.
            If Not IsNothing(tr) Then
                otherDAO.trans = tr
            Else
                otherDAO.trans = otherDAO.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            End If
            otherDAO.oleDBDA.InsertCommand.Transaction = otherDAO.trans
            ' GetChanges returns a copy, so Update marks only the copy as saved; rows in ds stay
            ' Added, which is why the second GetChanges below still finds them. With no Added rows
            ' it returns Nothing, Update throws, and the error surfaces as BOException.
            Dim mailTable As MailOtherDS.MailOtherDataTable = ds.MailOther.GetChanges(DataRowState.Added)
            otherDAO.oleDBDA.Update(mailTable)
            Dim _row As MailOtherDS.MailOtherRow
            ' The returned id is that of the first added row; when several rows are added, all are
            ' inserted but only the first id is returned.
            _row = CType(ds.MailOther.GetChanges(DataRowState.Added).Rows(0), MailOtherDS.MailOtherRow)
            Dim opName As String = String.Empty


            Dim dossier_id = _row.document_type
            Dim document_id = _row.document_type
            Dim originalDocumentId = _row.document_type

            If IsNothing(tr) Then
                otherDAO.trans.Commit()
            End If
            Return _row.mail_id
        Catch ex As Exception
            If IsNothing(tr) Then
                ' The null-conditional covers the case where BeginTransaction itself failed and
                ' trans was never set.
                otherDAO.trans?.Rollback()
            End If
            Throw New BOException("Ошибка при создании сообщения", ex)
        End Try
    End Function

    ''' <summary>
    ''' Обновление записи входящего сообщения  в базе.
    ''' </summary>
    ''' <param name="ds">Обновленные данные сообщения</param>
    Public Shared Sub Update(ByVal ds As MailOtherDS)
        Dim otherDAO As MailOtherDAO = Nothing
        Try
            otherDAO = New MailOtherDAO(DB.g_Connection)
            ' This method always owns its transaction. It relies on the DAO supplying an
            ' UpdateCommand in its adapter; UpdateHasPinnedFile replaces that command only on its
            ' own DAO instance.
            otherDAO.trans = otherDAO.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            otherDAO.oleDBDA.UpdateCommand.Transaction = otherDAO.trans
            ' Takes modified rows from every table in ds, not only MailOther; with none,
            ' GetChanges returns Nothing, the update is skipped and Commit still runs.
            Dim modifiedChanges As DataSet = ds.GetChanges(DataRowState.Modified)
            If modifiedChanges IsNot Nothing Then otherDAO.oleDBDA.Update(modifiedChanges)
            Dim conclusionRows As New List(Of DataRow)
            Dim definitionRows As New List(Of DataRow)
            Dim otherRows As New List(Of DataRow)

            Dim table As DataTable = ds.MailOther.GetChanges(DataRowState.Modified)
            If table IsNot Nothing Then
                ' Each row is tested against the three types independently; a type outside
                ' Conclusion, Definition and Other lands in no list.
                For Each row As MailOtherDS.MailOtherRow In table.Rows
                    If row.document_type = CInt(DBCommon.MailTypeEnum.Conclusion) Then
                        conclusionRows.Add(row)
                    End If

                    If row.document_type = CInt(DBCommon.MailTypeEnum.Definition) Then
                        definitionRows.Add(row)
                    End If

                    If row.document_type = CInt(DBCommon.MailTypeEnum.Other) Then
                        otherRows.Add(row)
                    End If
                Next
            End If

            otherDAO.trans.Commit()
        Catch ex As Exception
            otherDAO?.trans?.Rollback()
            Throw New BOException("Ошибка при обновлении сообщения", ex)
        End Try
    End Sub

    Public Shared Sub Delete(ByVal MailID As Guid)
        Dim MailOtherDAO As MailOtherDAO = Nothing
        Try
            MailOtherDAO = New MailOtherDAO(DB.g_Connection)
            MailOtherDAO.trans = MailOtherDAO.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            ' Runs the delete command directly, without the adapter; the affected-row count is
            ' ignored, so an unknown MailID commits without error.
            MailOtherDAO.DeleteCommand.Transaction = MailOtherDAO.trans
            MailOtherDAO.DeleteCommand.AddWithValue("@mail_id", DBCommon.DBValue(MailID))
            MailOtherDAO.DeleteCommand.ExecuteNonQuery()
            MailOtherDAO.trans.Commit()
        Catch ex As Exception
            MailOtherDAO?.trans?.Rollback()
            Throw New BOException("Ошибка при удалении записи", ex)
        End Try
    End Sub

    Public Shared Function FindDocument(ByVal OriginalDocumentID As Guid) As Guid
        Try
            Dim DAO As New MailOtherDAO(DB.g_Connection)
            Dim ds As New MailOtherDS
            DAO.oleDBDA.SelectCommand = DAO.FindDocumentCommand
            DAO.oleDBDA.SelectCommand.AddWithValue("@original_document_id", DBCommon.DBValue(OriginalDocumentID))
            DAO.oleDBDA.Fill(ds)

            ' No match yields Guid.Empty; with several matches, the first row in the command's
            ' result order wins.
            If ds.MailOther.Count = 0 Then
                Return Guid.Empty
            End If
            Return ds.MailOther(0).mail_id
        Catch ex As Exception
            Throw New BOException("Ошибка при получении сообщений по первоначальному ID документа", ex)
        End Try
    End Function
    Public Shared Function GetNextMailNumber(ByVal ManProcID As Guid) As Long
        Try
            Dim DAO As New MailOtherDAO(DB.g_Connection)
            ' ManProcID is passed as is, while the type goes through DBCommon.DBValue; the command
            ' runs without a transaction.
            DAO.SelectLastMailNumberCommand.AddWithValue("@manproc_id", ManProcID)
            DAO.SelectLastMailNumberCommand.AddWithValue("@document_type", DBCommon.DBValue(CInt(DBCommon.MailTypeEnum.Other)))
            Dim mailNumber = DAO.SelectLastMailNumberCommand.ExecuteScalar()
            ' The inner Try maps any conversion failure to 1. For example, a last number of 41
            ' returns 42 and DBNull returns 1; when there is no row, ExecuteScalar returns
            ' Nothing, CLng turns that into 0, and the result is again 1.
            Try
                If IsDBNull(mailNumber) Then Return 1
                Return CLng(mailNumber) + 1
            Catch
                Return 1
            End Try
        Catch ex As Exception
            Throw New BOException("Ошибка при получении номера сообщений", ex)
        End Try
    End Function

    Public Shared Function GetByFilter(ManProcID As Guid, where As String, parameters As ArrayList) As MailOtherDS
        Dim oDAO As MailOtherDAO
        Try
            oDAO = New MailOtherDAO(DB.g_Connection)
            Dim ds As New MailOtherDS
            oDAO.oleDBDA.SelectCommand = oDAO.SelectFilteredCommand
            oDAO.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(ManProcID))
            oDAO.oleDBDA.SelectCommand.AddWithValue("@document_type", DBCommon.DBValue(CInt(DBCommon.MailTypeEnum.Other)))
            ' The caller's parameters are appended after @manproc_id and @document_type, so their
            ' placeholders must come after the base ones. Each "WHERE" is replaced by "AND" and no
            ' space is inserted, so " WHERE mail_number > ?" becomes " AND mail_number > ?" only
            ' if the caller supplies the leading space. With an empty where, parameters are
            ' ignored.
            If where <> String.Empty Then
                For Each p As IDbDataParameter In parameters
                    oDAO.oleDBDA.SelectCommand.Parameters.Add(p)
                Next
                where = where.Replace("WHERE", "AND")
                oDAO.oleDBDA.SelectCommand.CommandText &= where
            End If
            oDAO.oleDBDA.Fill(ds)

            Return ds
        Catch ex As Exception
            Throw New BOException("Ошибка при получении сообщений по ManagerID, ProcedureID, DeptorID", ex)
        End Try
    End Function
    Public Shared Sub UpdateHasPinnedFile(ByVal mailId As Guid, ByVal hasPinnedFile As Boolean, Optional ByVal tr As IDbTransaction = Nothing)
        Dim mailOtherDAO = New MailOtherDAO(DB.g_Connection)
        Try
            If tr IsNot Nothing Then
                mailOtherDAO.trans = tr
            Else
                mailOtherDAO.trans = mailOtherDAO.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            End If
            ' Replaces the adapter's UpdateCommand with the dedicated command and executes it
            ' directly; @has_pinned_file is bound before @mail_id, an order that must match its
            ' placeholders when binding is by position.
            mailOtherDAO.oleDBDA.UpdateCommand = mailOtherDAO.UpdateHasPinnedFileCommand
            mailOtherDAO.oleDBDA.UpdateCommand.Transaction = mailOtherDAO.trans
            mailOtherDAO.oleDBDA.UpdateCommand.AddWithValue("@has_pinned_file", DBCommon.DBValue(hasPinnedFile))
            mailOtherDAO.oleDBDA.UpdateCommand.AddWithValue("@mail_id", DBCommon.DBValue(mailId))
            mailOtherDAO.oleDBDA.UpdateCommand.ExecuteNonQuery()
            ' Commits or rolls back only a transaction this method started itself, as in Create.
            If tr Is Nothing Then mailOtherDAO.trans.Commit()
        Catch ex As Exception
            If tr Is Nothing Then mailOtherDAO.trans?.Rollback()
            Throw New BOException("Ошибка при обновлении признака о наличии прикрепленных файлов", ex)
        End Try
    End Sub


End Class
End Namespace
