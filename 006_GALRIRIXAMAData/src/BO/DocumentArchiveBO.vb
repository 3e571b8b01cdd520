' Stores, lists, renames and deletes archived documents per procedure and action through
' DocumentArchiveDAO on the shared DB.g_Connection. Reads bind their keys to one of the DAO's
' select commands, make it the adapter's select command and fill a fresh DocumentArchiveDS;
' GetList can also run inside a transaction the caller already holds. Insert, Rename and Delete
' each use their own ReadCommitted transaction, commit at the end and roll back on any exception.
' Delete also clears references to the removed document held by outgoing and other mail records,
' all inside the same transaction, so either everything changes or nothing does. Every failure is
' rethrown as BOException.
Imports GALRIRIX.AMA.Common
Imports System.Data.OleDb
Imports log4net

Namespace BO

    Public Class DocumentArchiveBO

        Private Shared _opLog As ILog = OptimizationLog.Log

#Region "Получение элементов списка"

        Public Shared Function GetByID(ByVal row_id As Guid) As DocumentArchiveDS
            ' Logs each call at warn level on the shared optimization log.
            _opLog.WarnFormat("{0} GetById", GetType(DocumentArchiveBO).Name)
            Try
                Dim dao As New DAO.DocumentArchiveDAO(DB.g_Connection)
                Dim ds As New DocumentArchiveDS
                ' The command is assigned before adding the parameter, so "@row_id" is bound on
                ' the DAO's SelectCommand through the adapter.
                dao.oleDBDA.SelectCommand = dao.SelectCommand
                dao.oleDBDA.SelectCommand.AddWithValue("@row_id", DBCommon.DBValue(row_id))
                dao.oleDBDA.Fill(ds)
                Return ds
            Catch ex As Exception
                Throw New BOException("Ошибка при получении документа из архива", ex)
            End Try
        End Function

        ' Получение списка файлов архива документов (Опись)
        Public Shared Function GetListByKeys(ByVal ManProcID As Guid, ByVal ActionID As Guid) As DocumentArchiveDS
            Try
                Dim dao As New DAO.DocumentArchiveDAO(DB.g_Connection)
                Dim ds As New DocumentArchiveDS
                ' Filters by both procedure and action. The parameters are added in that order.
                dao.oleDBDA.SelectCommand = dao.SelectListDocumentsCommand
                dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(ManProcID))
                dao.oleDBDA.SelectCommand.AddWithValue("@action_id", DBCommon.DBValue(ActionID))
                dao.oleDBDA.Fill(ds)
                Return ds
            Catch ex As Exception
                Throw New BOException("Ошибка при получении списка архива документов", ex)
            End Try
        End Function

        Public Shared Function GetList(ByVal ManProcID As Guid, Optional ByVal tr As IDbTransaction = Nothing) As DocumentArchiveDS
            Try
                Dim dao As New DAO.DocumentArchiveDAO(DB.g_Connection)
                Dim ds As New DocumentArchiveDS
                dao.oleDBDA.SelectCommand = dao.SelectListCommand
                ' When the caller has a transaction open on the connection, the command must be
                ' enlisted in it to run. Reading inside it also sees rows the caller has written
                ' but not yet committed.
                If tr IsNot Nothing Then
                    dao.oleDBDA.SelectCommand.Transaction = tr
                End If

                dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(ManProcID))
                dao.oleDBDA.Fill(ds)
                Return ds
            Catch ex As Exception
                Throw New BOException("Ошибка при получении списка архива документов", ex)
            End Try
        End Function

#End Region

#Region "Удаление документа из архива"

        'Удаление документа в архиве
        Public Shared Sub Delete(ByVal row_id As Guid)
            Dim dao As DAO.DocumentArchiveDAO = Nothing
            ' The transaction is held here rather than in dao.trans because it spans three DAOs
            ' and is started on DB.g_Connection directly.
            Dim tr As IDbTransaction = Nothing
            Try
                dao = New DAO.DocumentArchiveDAO(DB.g_Connection)
                Dim dao_mailOut As New DAO.Mail.MailOutDAO(DB.g_Connection)
                Dim dao_mailOther As New DAO.Mail.MailOtherDAO(DB.g_Connection)
                ' All three commands share one transaction, so the delete and both unlinks commit
                ' or roll back together.
                tr = DB.g_Connection.BeginTransaction(IsolationLevel.ReadCommitted)
                dao.DeleteCommand.Transaction = tr
                dao_mailOut.UnlinkOriginalDocumentCommand.Transaction = tr
                dao_mailOther.UnlinkOriginalDocumentCommand.Transaction = tr

                dao.DeleteCommand.AddWithValue("@row_id", DBCommon.DBValue(row_id))
                ' The archive row is deleted before the mail links are cleared. If either unlink
                ' fails, the rollback restores the row.
                dao.DeleteCommand.ExecuteNonQuery()

                ' Отвязка документа от почтовых приложений
                dao_mailOut.UnlinkOriginalDocumentCommand.AddWithValue("@original_document_id", DBCommon.DBValue(row_id))
                ' Both mail DAOs match "@original_document_id" against the archive's row ID, so
                ' that ID is the key mail attachments point to.
                dao_mailOut.UnlinkOriginalDocumentCommand.ExecuteNonQuery()
                dao_mailOther.UnlinkOriginalDocumentCommand.AddWithValue("@original_document_id", DBCommon.DBValue(row_id))
                dao_mailOther.UnlinkOriginalDocumentCommand.ExecuteNonQuery()


                tr.Commit()
            Catch ex As Exception
                ' tr is still Nothing if a DAO constructor failed before BeginTransaction, so
                ' rollback is guarded.
                If tr IsNot Nothing Then tr.Rollback()
                Throw New BOException("Ошибка при удалении документа в архиве", ex)
            End Try
        End Sub

        'Переименование документа в архиве
        Public Shared Sub Rename(ByVal row_id As Guid, ByVal name As String)
            Dim dao As DAO.DocumentArchiveDAO = Nothing
            Try
                dao = New DAO.DocumentArchiveDAO(DB.g_Connection)
                dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
                dao.RenameDocumentCommand.Transaction = dao.trans

                ' The new name is bound before the row ID.
                dao.RenameDocumentCommand.AddWithValue("@doc_name", DBCommon.DBValue(name))
                dao.RenameDocumentCommand.AddWithValue("@row_id", DBCommon.DBValue(row_id))
                dao.RenameDocumentCommand.ExecuteNonQuery()
                dao.trans.Commit()
            Catch ex As Exception
                If dao IsNot Nothing AndAlso dao.trans IsNot Nothing Then dao.trans.Rollback()
                Throw New BOException("Ошибка при переименовании документа в архиве", ex)
            End Try
        End Sub

#End Region

#Region "Добавление документа в архив"

        ''' <summary>
        ''' Document and Params are stored exactly as passed. zipped_data only records a flag and
        ''' compresses nothing here.
        ''' </summary>
        Public Shared Function Insert(ByVal ManProcID As Guid, ByVal ActionID As Guid, ByVal DocumentID As Guid, ByVal DateCreated As Date, ByVal LastUpdated As Date, ByVal DocumentName As String, ByVal Type As Long, ByVal Document As Byte(), ByVal Params As Byte(), ByVal zipped_data As Boolean) As Guid
            Dim dao As DAO.DocumentArchiveDAO = Nothing
            Try
                ' The key is generated in code, so the caller gets the new row's ID without
                ' querying again.
                Dim row_id As Guid = Guid.NewGuid
                dao = New DAO.DocumentArchiveDAO(DB.g_Connection)
                dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
                dao.InsertCommand.Transaction = dao.trans

                dao.InsertCommand.AddWithValue("@row_id", row_id)
                dao.InsertCommand.AddWithValue("@manproc_id", DBCommon.DBValue(ManProcID))
                dao.InsertCommand.AddWithValue("@action_id", DBCommon.DBValue(ActionID))
                dao.InsertCommand.AddWithValue("@document_id", DBCommon.DBValue(DocumentID))
                dao.InsertCommand.AddWithValue("@date_created", DBCommon.DBValue(DateCreated))
                dao.InsertCommand.AddWithValue("@last_updated", DBCommon.DBValue(LastUpdated))
                dao.InsertCommand.AddWithValue("@document_name", DBCommon.DBValue(DocumentName))
                dao.InsertCommand.AddWithValue("@type", DBCommon.DBValue(Type))
                dao.InsertCommand.AddWithValue("@document", DBCommon.DBValue(Document))
                dao.InsertCommand.AddWithValue("@params", DBCommon.DBValue(Params))
                dao.InsertCommand.AddWithValue("@zipped_data", DBCommon.DBValue(zipped_data))
                dao.InsertCommand.ExecuteNonQuery()
                dao.trans.Commit()
                ' The ID is returned only after the commit succeeds; any failure before then rolls
                ' back and throws instead.
                Return row_id
            Catch ex As Exception
                ' dao.trans is Nothing if the failure came before BeginTransaction, so only an
                ' opened transaction is rolled back.
                If dao IsNot Nothing AndAlso dao.trans IsNot Nothing Then dao.trans.Rollback()
                Throw New BOException("Ошибка при добавлении документа в архив", ex)
            End Try
        End Function

#End Region

    End Class

End Namespace
