' Reads and saves mail agreement records through a MailAgreementDAO built on the shared
' DBCommon.g_Connection, filling a new MailAgreementDS on each query. Create, Update and Delete
' each run inside a ReadCommitted transaction and report the change to LuceneObserver.Instance
' under the "agreement" category before committing, so an error from the index call rolls back the
' database change as well. Two query variants extend the prepared filtered select with
' caller-supplied SQL. Mail numbers come from a separate MailOtherDAO query, which runs outside
' any transaction.
Option Explicit On
Imports System.Data.OleDb

Namespace BO
    Public Class MailAgreementBO

        Public Shared Function GetAll() As MailAgreementDS
            Try
                Dim dataDao As New DAO.MailAgreementDAO(DBCommon.g_Connection)
                Dim ds As New MailAgreementDS
                dataDao.oleDBDA.SelectCommand = dataDao.selectAllCommand
                dataDao.oleDBDA.Fill(ds)
                GetAll = ds
            Catch ex As Exception
                Throw New BOException("Ошибка при получении списка сообщений", ex)
            End Try
        End Function

        Public Shared Function GetById(ByVal mailID As Guid) As MailAgreementDS
            Try
                Dim dataDao As New DAO.MailAgreementDAO(DBCommon.g_Connection)
                Dim ds As New MailAgreementDS
                dataDao.oleDBDA.SelectCommand = dataDao.selectCommand
                dataDao.oleDBDA.SelectCommand.Parameters.AddWithValue("@mail_id", DBValue(mailID))
                dataDao.oleDBDA.Fill(ds)
                GetById = ds
            Catch ex As Exception
                Throw New BOException("Ошибка при получении сообщений по ID", ex)
            End Try
        End Function

        Public Shared Function GetFiltered(ByVal ManProcID As Guid, Optional ByVal FilterString As String = "") As MailAgreementDS
            Dim ds As MailAgreementDS
            Try
                Dim dataDao As New DAO.MailAgreementDAO(DBCommon.g_Connection)
                ds = New MailAgreementDS

                dataDao.oleDBDA.SelectCommand = dataDao.selectFiltered
                ' The filter text is appended unchanged inside "AND (...)", so the prepared
                ' selectFiltered text must end in a WHERE clause that can be extended. Only
                ' @manproc_id is bound afterwards, so the filter cannot carry placeholders of its
                ' own.
                If Not FilterString = String.Empty Then
                    dataDao.oleDBDA.SelectCommand.CommandText &= " AND (" & FilterString & ")"
                End If
                dataDao.oleDBDA.SelectCommand.Parameters.AddWithValue("@manproc_id", DBValue(ManProcID))
                dataDao.oleDBDA.Fill(ds)
                GetFiltered = ds
            Catch ex As Exception
                Throw New BOException("Ошибка при получении сообщений по ManProcID", ex)
            End Try
        End Function

        Public Shared Function NewMailAgreementRow(ByVal ds As MailAgreementDS) As MailAgreementDS.MailAgreementRow
            Dim row As MailAgreementDS.MailAgreementRow = ds.MailAgreement.NewMailAgreementRow
            ' The Guid key is created on the client, so Create can return it without reading it
            ' back from the database.
            row.mail_id = Guid.NewGuid()

            NewMailAgreementRow = row
        End Function

        Public Shared Function Create(ByVal ds As MailAgreementDS) As Guid
            Dim dataDao As DAO.MailAgreementDAO = Nothing
            Try
                dataDao = New DAO.MailAgreementDAO(DBCommon.g_Connection)
                dataDao.trans = dataDao.conn.BeginTransaction(IsolationLevel.ReadCommitted)

                dataDao.oleDBDA.InsertCommand.Transaction = dataDao.trans
                dataDao.oleDBDA.Update(ds.MailAgreement.GetChanges(DataRowState.Added))

                ' GetChanges is called again and returns a fresh copy; only its first added row is
                ' indexed and its id returned, so when several rows are added, all are inserted
                ' but only the first is reported.
                Dim mailRow As MailAgreementDS.MailAgreementRow = ds.MailAgreement.GetChanges(DataRowState.Added).Rows(0)
                LuceneObserver.Instance.Update(mailRow, "agreement")
                dataDao.trans.Commit()
                Return mailRow.mail_id
            Catch ex As Exception
                dataDao.trans.Rollback()
                Throw New BOException("Ошибка при создании сообщения", ex)
            End Try

        End Function

        Public Shared Sub Update(ByVal ds As MailAgreementDS)
            Dim dataDao As DAO.MailAgreementDAO = Nothing
            Try
                dataDao = New DAO.MailAgreementDAO(DBCommon.g_Connection)

                dataDao.trans = dataDao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
                dataDao.oleDBDA.UpdateCommand.Transaction = dataDao.trans

                ' Only modified rows are saved and re-indexed here; added or deleted rows in the
                ' dataset are ignored, because only the UpdateCommand is enlisted.
                dataDao.oleDBDA.Update(ds.GetChanges(DataRowState.Modified))

                LuceneObserver.Instance.Update(ds.MailAgreement.GetChanges(DataRowState.Modified), "agreement")

                dataDao.trans.Commit()
            Catch ex As Exception
                dataDao.trans.Rollback()
                Throw New BOException("Ошибка при обновлении сообщения", ex)
            End Try
        End Sub

        Public Shared Sub Delete(ByVal MailID As Guid)
            Dim dataDao As DAO.MailAgreementDAO = Nothing
            Try
                dataDao = New DAO.MailAgreementDAO(DBCommon.g_Connection)

                dataDao.trans = dataDao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
                dataDao.deleteCommand.Transaction = dataDao.trans
                dataDao.deleteCommand.Parameters.AddWithValue("@mail_id", DBValue(MailID))

                dataDao.deleteCommand.ExecuteNonQuery()

                ' The index entry is removed after the database delete and before the commit, so a
                ' failure in either step leaves the row in place.
                LuceneObserver.Instance.Delete(MailID, "agreement")

                dataDao.trans.Commit()
            Catch ex As Exception
                dataDao.trans.Rollback()
                Throw New BOException("Ошибка при удалении записи", ex)
            End Try
        End Sub

        Public Shared Function GetNextMailNumber(ByVal ManProcID As Guid) As Int64
            Dim dataDao As DAO.MailOtherDAO
            Try
                dataDao = New DAO.MailOtherDAO(DBCommon.g_Connection)
                ' ManProcID is bound directly while the document type goes through DBValue; the
                ' document type value 3 selects which numbering sequence is read.
                dataDao.selectLastMailNumberCommand.Parameters.AddWithValue("@manproc_id", ManProcID)
                dataDao.selectLastMailNumberCommand.Parameters.AddWithValue("@document_type", DBValue(3))

                Try
                    Dim val As Object = dataDao.selectLastMailNumberCommand.ExecuteScalar()
                    ' DBNull means no numbered message exists yet, so numbering starts at 1;
                    ' otherwise the last number plus one is returned, for example 41 gives 42.
                    If IsDBNull(val) Then Return 1
                    Return CLng(val) + 1
                Catch
                    ' Rethrows unchanged, so the outer handler is the one that wraps the error.
                    Throw
                End Try
            Catch ex As Exception
                Throw New BOException("Ошибка при получении номера сообщений", ex)
            End Try
        End Function

        Public Shared Function GetByFilter(ByVal ManProcID As Guid, ByVal where As String, ByVal parameters As ArrayList) As MailAgreementDS
            Try
                Dim dataDao As New DAO.MailAgreementDAO(DBCommon.g_Connection)
                Dim ds As New MailAgreementDS
                dataDao.oleDBDA.SelectCommand = dataDao.selectFiltered

                ' The manproc parameter is added first, and OleDb binds parameters by position, so
                ' placeholders in the extra clause must come after the manproc placeholder in the
                ' command text.
                dataDao.oleDBDA.SelectCommand.Parameters.AddWithValue("@manproc_id", DBValue(ManProcID))

                ' An empty clause returns every message for the process and ignores the parameter
                ' list.
                If Not where = String.Empty Then
                    For Each oParam As OleDbParameter In parameters
                        dataDao.oleDBDA.SelectCommand.Parameters.Add(oParam)
                    Next
                    ' Every "WHERE" in the clause (case-sensitive) becomes "AND", so it extends
                    ' the prepared condition. The clause is appended without a separator, so it
                    ' must start with a space, as in " WHERE subject LIKE ?".
                    where = where.Replace("WHERE", "AND")
                    dataDao.oleDBDA.SelectCommand.CommandText = dataDao.oleDBDA.SelectCommand.CommandText + where
                End If
                dataDao.oleDBDA.Fill(ds)
                Return ds

            Catch ex As Exception
                Throw New BOException("Ошибка при получении сообщений по ManProcID", ex)
            End Try
        End Function

    End Class
End Namespace
