' Static business-object methods for mail agreement records. Most methods build a fresh
' MailAgreementDAO on the shared DB.g_Connection, point its data adapter at one of the DAO's
' commands, and then either fill a new MailAgreementDS or push a dataset's pending changes.
' Create, Update and Delete each open a ReadCommitted transaction on the DAO's connection, attach
' it to the command that will run, commit on success and roll back on any exception. Data-access
' failures are rethrown as BOException with the original exception inside. Rows meant for Create
' should come from NewMailAgreementRow, so that each one already carries its mail_id.
Option Explicit On
Option Strict On
Imports GALRIRIX.AMA.Data.DAO
Imports GALRIRIX.AMA.Common
Imports log4net

Namespace BO.Mail
Public Class MailAgreementBO

    ''' <summary>
    ''' Shared optimization logger; in this class only GetById writes to it, at Warn level, naming
    ''' the class and method.
    ''' </summary>
    Private Shared _opLog As log4net.ILog = OptimizationLog.Log

    Public Shared Function GetAll() As MailAgreementDS
        Try
            Dim dao As New DAO.MailAgreementDAO(DB.g_Connection)
            Dim ds As New MailAgreementDS
            ' SelectAllCommand replaces the adapter's default select, so Fill loads every row into
            ' the new dataset.
            dao.oleDBDA.SelectCommand = dao.SelectAllCommand
            dao.oleDBDA.Fill(ds)
            Return ds
        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка сообщений", ex)
        End Try
    End Function

    Public Shared Function GetById(ByVal mailID As Guid) As MailAgreementDS
        _opLog.WarnFormat("{0} GetById", GetType(MailAgreementBO).Name)
        Try
            Dim dao As New DAO.MailAgreementDAO(DB.g_Connection)
            Dim ds As New MailAgreementDS
            dao.oleDBDA.SelectCommand = dao.SelectCommand
            dao.oleDBDA.SelectCommand.AddWithValue("@mail_id", DBCommon.DBValue(mailID))
            dao.oleDBDA.Fill(ds)
            Return ds
        Catch ex As Exception
            Throw New BOException("Ошибка при получении сообщений по ID", ex)
        End Try
    End Function

    Public Shared Function GetFiltered(ByVal ManProcID As Guid, Optional ByVal FilterString As String = "") As MailAgreementDS
        Try
            Dim dao As New DAO.MailAgreementDAO(DB.g_Connection)
            Dim ds As New MailAgreementDS
            dao.oleDBDA.SelectCommand = dao.SelectFiltered
            ' FilterString is appended verbatim inside " AND (...)", so the SelectFiltered text
            ' must end where one more AND condition is valid. For example, "x = 1" becomes "...
            ' AND (x = 1)". The default empty string leaves the query unchanged.
            If FilterString <> String.Empty Then
                dao.oleDBDA.SelectCommand.CommandText += " AND (" & FilterString & ")"
            End If
            ' The parameter is added after the text edit; changing CommandText leaves the
            ' Parameters collection as it was.
            dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(ManProcID))
            dao.oleDBDA.Fill(ds)
            Return ds
        Catch ex As Exception
            Throw New BOException("Ошибка при получении сообщений по ManProcID", ex)
        End Try
    End Function

    Public Shared Function NewMailAgreementRow(ByVal ds As MailAgreementDS) As MailAgreementDS.MailAgreementRow
        Dim mailRow As MailAgreementDS.MailAgreementRow = ds.MailAgreement.NewMailAgreementRow
        ' The new row gets its key here but is not yet in the table; the caller must still add it
        ' to ds.MailAgreement before calling Create.
        mailRow.mail_id = Guid.NewGuid
        Return mailRow
    End Function

    Public Shared Function Create(ByVal ds As MailAgreementDS) As Guid
        Dim dao As DAO.MailAgreementDAO = Nothing
        Try
            dao = New DAO.MailAgreementDAO(DB.g_Connection)
            dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            ' Only InsertCommand is enlisted, because only rows in the Added state are passed to
            ' Update below.
            dao.oleDBDA.InsertCommand.Transaction = dao.trans

            ' GetChanges returns a copy, and Update marks only that copy as accepted. The rows in
            ' ds stay Added, and the read below depends on that.
            Dim mailDT As MailAgreementDS.MailAgreementDataTable = CType(ds.MailAgreement.GetChanges(DataRowState.Added), MailAgreementDS.MailAgreementDataTable)
            Dim dsTemp As New MailAgreementDS
            dao.oleDBDA.Update(mailDT)

            ' Only the first added row's mail_id is returned. If two rows were added, the ID of
            ' the row added first comes back.
            Dim mailRow As MailAgreementDS.MailAgreementRow = CType(ds.MailAgreement.GetChanges(DataRowState.Added).Rows(0), MailAgreementDS.MailAgreementRow)

            dao.trans.Commit()

            Return mailRow.mail_id
        Catch ex As Exception
            ' Rollback runs only when a transaction was begun; dao stays Nothing if its
            ' constructor threw.
            If dao IsNot Nothing AndAlso dao.trans IsNot Nothing Then dao.trans.Rollback()
            Throw New BOException("Ошибка при создании сообщения", ex)
        End Try
    End Function

    Public Shared Sub Update(ByVal ds As MailAgreementDS)
        Dim dao As DAO.MailAgreementDAO = Nothing
        Try
            dao = New DAO.MailAgreementDAO(DB.g_Connection)
            dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            dao.oleDBDA.UpdateCommand.Transaction = dao.trans

            Dim changes As DataSet = ds.GetChanges(DataRowState.Modified)
            ' GetChanges returns Nothing when no row is Modified, and then an empty transaction is
            ' committed. Added and deleted rows are not sent here.
            If changes IsNot Nothing Then dao.oleDBDA.Update(changes)

            dao.trans.Commit()
        Catch ex As Exception
            If dao IsNot Nothing AndAlso dao.trans IsNot Nothing Then dao.trans.Rollback()
            Throw New BOException("Ошибка при обновлении сообщения", ex)
        End Try
    End Sub

    Public Shared Sub Delete(ByVal MailID As Guid)
        Dim dao As DAO.MailAgreementDAO = Nothing
        Try
            dao = New DAO.MailAgreementDAO(DB.g_Connection)
            dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            ' The DAO's own DeleteCommand is executed directly rather than through the adapter.
            dao.DeleteCommand.Transaction = dao.trans

            dao.DeleteCommand.AddWithValue("@mail_id", DBCommon.DBValue(MailID))

            dao.DeleteCommand.ExecuteNonQuery()

            dao.trans.Commit()
        Catch ex As Exception
            If dao IsNot Nothing AndAlso dao.trans IsNot Nothing Then dao.trans.Rollback()
            Throw New BOException("Ошибка при удалении записи", ex)
        End Try
    End Sub

    ''' <summary>
    ''' The result is the last stored mail number for this procedure and document type 3, plus one;
    ''' a DBNull result yields 1. For example, a last number of 41 gives 42.
    ''' </summary>
    Public Shared Function GetNextMailNumber(ManProcID As Guid) As Long
        Try
            Dim DAO As New DAO.Mail.MailOtherDAO(DB.g_Connection)

            DAO.SelectLastMailNumberCommand.AddWithValue("@manproc_id", ManProcID)
            DAO.SelectLastMailNumberCommand.AddWithValue("@document_type", DBCommon.DBValue(3))

            Try
                Dim val As Object = DAO.SelectLastMailNumberCommand.ExecuteScalar()
                If IsDBNull(val) Then
                    Return 1
                Else
                    Return CLng(val) + 1
                End If
            Catch
                ' The bare rethrow keeps conversion errors unchanged, so the outer handler wraps
                ' them in BOException.
                Throw
            End Try
        Catch ex As Exception
            Throw New BOException("Ошибка при получении номера сообщений", ex)
        End Try
    End Function

    Public Shared Function GetByFilter(ManProcID As Guid, ByVal where As String, ByVal parameters As ArrayList) As MailAgreementDS
        Try
            Dim DAO As New DAO.MailAgreementDAO(DB.g_Connection)
            Dim ds As New MailAgreementDS
            DAO.oleDBDA.SelectCommand = DAO.SelectFiltered
            DAO.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(ManProcID))

            If where <> String.Empty Then
                For Each p As IDbDataParameter In parameters
                    DAO.oleDBDA.SelectCommand.Parameters.Add(p)
                Next

                where = where.Replace("WHERE", "AND")
                DAO.oleDBDA.SelectCommand.CommandText += where
            End If
            DAO.oleDBDA.Fill(ds)
            Return ds
        Catch ex As Exception
            Throw New BOException("Ошибка при получении сообщений по ManProcID", ex)
        End Try
    End Function

End Class
End Namespace
