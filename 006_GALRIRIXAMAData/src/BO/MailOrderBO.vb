' Reads and writes mail records of the MailOrder table, each call creating a fresh MailOtherDAO on
' the shared DB.g_Connection. Queries bind a document-type parameter of DocumentTypeEnum.Mail,
' except FindDocument, which binds only the original document id. Dataset reads map the adapter's
' default "Table" result onto the typed MailOrder table of a new MailOrderDS. Writes run in a
' ReadCommitted transaction that is committed on success and rolled back on failure, and every
' public method except NewMailOrderRow wraps failures in BOException. A new record is made with
' NewMailOrderRow, added to the dataset's table by the caller, then stored through Create.
Imports System.Data.OleDb
Imports GALRIRIX.AMA.Data.DAO.Mail
Imports GALRIRIX.AMA.Data.BO.DBCommon
Imports log4net

Namespace BO
    Public Class MailOrderBO
        ''' <summary>
        ''' Shared optimization log. GetById writes a warning-level entry on every call, so its call
        ''' frequency shows in that log.
        ''' </summary>
        Private Shared _opLog As ILog = GALRIRIX.AMA.Common.OptimizationLog.Log
        ''' <summary>
        ''' Возвращает всю таблицу писем
        ''' </summary>
        ''' <returns>DataSet, содержащий письма</returns>
        Public Shared Function GetAll() As MailOrderDS
            Try
                Dim dao As New MailOtherDAO(DB.g_Connection)
                Dim ds As New MailOrderDS
                ' The DAO's select-all command becomes the adapter's select command, so Fill runs
                ' it with the document-type parameter added next.
                dao.oleDBDA.SelectCommand = dao.SelectAllCommand
                dao.oleDBDA.SelectCommand.AddWithValue("@document_type", DBValue(DocumentTypeEnum.Mail))

                ' Clearing and re-adding the mapping sends the adapter's default "Table" result
                ' into the typed MailOrder table. Without it, Fill would create a separate table
                ' named "Table" and MailOrder would stay empty.
                dao.oleDBDA.TableMappings.Clear()
                dao.oleDBDA.TableMappings.Add("Table", "MailOrder")
                dao.oleDBDA.Fill(ds)

                Return ds
            Catch e As Exception
                Throw New BOException("Ошибка при получении сообщений", e)
            End Try
        End Function

        ''' <summary>
        ''' Возвращает письмо по заданному ID
        ''' </summary>
        ''' <param name="MailID">ID письма</param>
        ''' <returns>DataSet, содержащий письмо</returns>
        Public Shared Function GetById(ByVal mailID As Guid) As MailOrderDS
            _opLog.WarnFormat("{0} GetById", GetType(MailOrderBO).Name)

            Try
                Dim dao As New MailOtherDAO(DB.g_Connection)
                Dim ds As New MailOrderDS
                dao.oleDBDA.SelectCommand = dao.SelectCommand
                ' Both parameters go to the DAO's single-record select. An unknown id gives an
                ' empty MailOrder table, not an exception.
                dao.oleDBDA.SelectCommand.AddWithValue("@mail_id", DBValue(mailID))
                dao.oleDBDA.SelectCommand.AddWithValue("@document_type", DBValue(DocumentTypeEnum.Mail))

                dao.oleDBDA.TableMappings.Clear()
                dao.oleDBDA.TableMappings.Add("Table", "MailOrder")
                dao.oleDBDA.Fill(ds)

                Return ds
            Catch e As Exception
                Throw New BOException("Ошибка при получении сообщений по ID", e)
            End Try
        End Function

        ''' <summary>
        ''' Получает набор сообщений на основе фильтра
        ''' </summary>
        ''' <param name="ManProcID">ID Дела</param>
        ''' <param name="FilterString">Фильтр для записей БД</param>
        ''' <returns>DataSet, содержащий письма</returns>
        Public Shared Function GetFiltered(ByVal ManProcID As Guid, Optional ByVal FilterString As String = "") As MailOrderDS
            Try
                Dim dao As New MailOtherDAO(DB.g_Connection)
                Dim ds As New MailOrderDS
                dao.oleDBDA.SelectCommand = dao.SelectFilteredCommand
                'если задан фильтр на письма на  основании  критерия то добавляем его 
                If FilterString <> String.Empty Then
                    ' The caller's filter is appended verbatim in parentheses after the base
                    ' condition, so "is_read = 0" ends the command with " AND (is_read = 0)". An
                    ' empty or Nothing filter adds nothing.
                    dao.oleDBDA.SelectCommand.CommandText &= " AND (" & FilterString & ")"
                End If

                dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBValue(ManProcID))
                dao.oleDBDA.SelectCommand.AddWithValue("@document_type", DBValue(DocumentTypeEnum.Mail))

                dao.oleDBDA.TableMappings.Clear()
                dao.oleDBDA.TableMappings.Add("Table", "MailOrder")
                dao.oleDBDA.Fill(ds)

                Return ds
            Catch e As Exception
                Throw New BOException("Ошибка при получении сообщений по ManagerID, ProcedureID, DeptorID", e)
            End Try
        End Function

        ''' <summary>
        ''' Создает новую запись письма
        ''' </summary>
        ''' <returns>Новая строка письма</returns>
        Public Shared Function NewMailOrderRow(ByVal ds As MailOrderDS) As MailOrderDS.MailOrderRow
            ' The new row gets a fresh Guid id but is not added to ds.MailOrder. The caller must
            ' add it, because Create stores only rows in the Added state.
            Dim row As MailOrderDS.MailOrderRow
            row = ds.MailOrder.NewMailOrderRow()
            row.mail_id = Guid.NewGuid
            Return row
        End Function

        ''' <summary>
        ''' Сохраняет новую строку в Таблицу писем
        ''' </summary>
        ''' <param name="ds">Набор строк, который нужно сохранить</param>
        ''' <returns>Guid - новое ID письма</returns>
        Public Shared Function Create(ByVal ds As MailOrderDS) As Guid
            Dim MailOrderDAO As MailOtherDAO = Nothing

            Try
                MailOrderDAO = New MailOtherDAO(DB.g_Connection)
                'используем транзакции
                MailOrderDAO.trans = MailOrderDAO.conn.BeginTransaction(IsolationLevel.ReadCommitted)
                MailOrderDAO.oleDBDA.TableMappings.Clear()
                MailOrderDAO.oleDBDA.TableMappings.Add("Table", "MailOrder")
                ' Only the insert command is enlisted in the transaction, since only Added rows
                ' are passed to the adapter.
                MailOrderDAO.oleDBDA.InsertCommand.Transaction = MailOrderDAO.trans
                ' GetChanges returns a copy holding only the Added rows, so the rows in ds keep
                ' their Added state after Update. With no added rows it returns Nothing, Update
                ' throws, and the call ends in rollback and BOException.
                Dim dt As MailOrderDS.MailOrderDataTable = ds.MailOrder.GetChanges(DataRowState.Added)
                MailOrderDAO.oleDBDA.Update(dt)
                Dim row As MailOrderDS.MailOrderRow
                ' A second GetChanges call reads the id of the first added row. When several rows
                ' are added, all are inserted but only the first id is returned.
                row = ds.MailOrder.GetChanges(DataRowState.Added).Rows(0)

                MailOrderDAO.trans.Commit()

                Return row.mail_id
            Catch e As Exception
                ' Rollback runs only when the DAO and its transaction exist, so a failure in the
                ' constructor or in BeginTransaction still reaches the BOException.
                If MailOrderDAO IsNot Nothing AndAlso MailOrderDAO.trans IsNot Nothing Then MailOrderDAO.trans.Rollback()
                Throw New BOException("Ошибка при создании сообщения", e)
            End Try
        End Function

        ''' <summary>
        ''' Обновляет строку в таблице сообщений
        ''' </summary>
        ''' <param name="ds">Новое состояние строки</param>
        Public Shared Sub Update(ByVal ds As MailOrderDS)
            Dim MailOrderDAO As MailOtherDAO = Nothing

            Try
                MailOrderDAO = New MailOtherDAO(DB.g_Connection)
                'используем транзакции
                MailOrderDAO.trans = MailOrderDAO.conn.BeginTransaction(IsolationLevel.ReadCommitted)
                MailOrderDAO.oleDBDA.TableMappings.Clear()
                MailOrderDAO.oleDBDA.TableMappings.Add("Table", "MailOrder")
                MailOrderDAO.oleDBDA.UpdateCommand.Transaction = MailOrderDAO.trans
                ' Only Modified rows are sent, through the update command enlisted above, and
                ' added or deleted rows in ds are ignored. A dataset with no modified rows makes
                ' GetChanges return Nothing, which Update rejects.
                MailOrderDAO.oleDBDA.Update(ds.MailOrder.GetChanges(DataRowState.Modified))

                MailOrderDAO.trans.Commit()
            Catch e As Exception
                MailOrderDAO.trans.Rollback()
                Throw New BOException("Ошибка при обновлении сообщения", e)
            End Try
        End Sub

        ''' <summary>
        ''' Удаляет строку из таблицы MailOrder
        ''' </summary>
        ''' <param name="MailID">ID Письма</param>
        Public Shared Sub Delete(ByVal MailID As Guid)
            Dim MailOrderDAO As MailOtherDAO = Nothing
            Try
                MailOrderDAO = New MailOtherDAO(DB.g_Connection)

                MailOrderDAO.trans = MailOrderDAO.conn.BeginTransaction(IsolationLevel.ReadCommitted)

                MailOrderDAO.DeleteCommand.Transaction = MailOrderDAO.trans

                ' The delete runs directly rather than through the adapter. An id that matches no
                ' row affects nothing, and the transaction still commits without error.
                MailOrderDAO.DeleteCommand.AddWithValue("@mail_id", DBValue(MailID))

                MailOrderDAO.DeleteCommand.ExecuteNonQuery()

                MailOrderDAO.trans.Commit()
            Catch e As Exception
                MailOrderDAO.trans.Rollback()
                Throw New BOException("Ошибка при удалении записи", e)
            End Try
        End Sub

        ''' <summary>
        ''' Метод получает набор сообщений по ID первоначального документа
        ''' </summary>
        ''' <param name="OriginalDocumentID">ID первоначального документа</param>
        ''' <returns>Guid.Empty - если ничего не найдено, Guid ID в случае найденного сообщения</returns>
        Public Shared Function FindDocument(ByVal OriginalDocumentID As Guid) As Guid
            Try
                Dim dao As New MailOtherDAO(DB.g_Connection)
                Dim ds As New MailOrderDS
                dao.oleDBDA.SelectCommand = dao.FindDocumentCommand
                ' Only the original document id is bound here, with no document-type parameter.
                dao.oleDBDA.SelectCommand.AddWithValue("@original_document_id", DBValue(OriginalDocumentID))

                dao.oleDBDA.TableMappings.Clear()
                dao.oleDBDA.TableMappings.Add("Table", "MailOrder")
                dao.oleDBDA.Fill(ds)

                If ds.MailOrder.Count = 0 Then Return Guid.Empty

                ' When several records share the original document, the id of the first row filled
                ' is returned. No match gives Guid.Empty.
                Return ds.MailOrder.Item(0).mail_id
            Catch e As Exception
                Throw New BOException("Ошибка при получении сообщений по первоначальному ID документа", e)
            End Try
        End Function

        ''' <summary>
        ''' Метод определяет следующий номер сообщения
        ''' </summary>
        ''' <param name="ManProcID">ID Дела, для которого определяется номер</param>
        ''' <returns>Номер следующего сообщения</returns>
        Public Shared Function GetNextMailNumber(ByVal ManProcID As Guid) As Long
            Try
                Dim dao As New MailOtherDAO(DB.g_Connection)
                dao.SelectLastMailNumberCommand.AddWithValue("@manproc_id", ManProcID)
                dao.SelectLastMailNumberCommand.AddWithValue("@document_type", DBValue(DocumentTypeEnum.Mail))

                Try
                    Dim temp As Object = dao.SelectLastMailNumberCommand.ExecuteScalar()

                    ' DBNull from the scalar starts numbering at 1, and a Nothing result also
                    ' gives 1 because CLng(Nothing) is 0. A stored 41 gives 42.
                    If IsDBNull(temp) Then Return 1

                    Return CLng(temp) + 1
                Catch
                    Throw
                End Try
            Catch e As Exception
                Throw New BOException("Ошибка при получении номера сообщений", e)
            End Try
        End Function

        ''' <summary>
        ''' Метод извлекает сообщения в соответствии с заданными фильтрами
        ''' </summary>
        ''' <param name="ManProcID">ID Дела, для которого определяется номер</param>
        ''' <param name="where">Строка фильтра</param>
        ''' <param name="parameters">Параметры фильтров</param>
        ''' <returns>Набор сообщений, соответствующий фильтрам</returns>
        Public Shared Function GetByFilter(ByVal ManProcID As Guid, ByVal where As String, ByVal parameters As ArrayList) As MailOrderDS
            Try
                Dim dao As New MailOtherDAO(DB.g_Connection)
                Dim ds As New MailOrderDS

                dao.oleDBDA.SelectCommand = dao.SelectFilteredCommand
                dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBValue(ManProcID))
                dao.oleDBDA.SelectCommand.AddWithValue("@document_type", DBValue(DocumentTypeEnum.Mail))
                'если задано условие отбора записей
                If Not where = String.Empty Then
                    ' Caller parameters are appended after the case and document-type parameters,
                    ' so placeholders in where must follow those of the base command. With an
                    ' empty where they are not added at all.
                    For Each p As IDbDataParameter In parameters
                        dao.oleDBDA.SelectCommand.Parameters.Add(p)
                    Next
                    ' Every "WHERE" in the text, matched case-sensitively, becomes "AND" so the
                    ' clause extends the base condition. The text is appended without a separator,
                    ' so it must begin with a space: " WHERE is_read = ?" becomes " AND is_read =
                    ' ?".
                    where = where.Replace("WHERE", "AND")
                    dao.oleDBDA.SelectCommand.CommandText &= where
                End If

                dao.oleDBDA.TableMappings.Clear()
                dao.oleDBDA.TableMappings.Add("Table", "MailOrder")
                dao.oleDBDA.Fill(ds)

                Return ds
            Catch e As Exception
                Throw New BOException("Ошибка при получении сообщений по ManagerID, ProcedureID, DeptorID", e)
            End Try
        End Function

    End Class
End Namespace
