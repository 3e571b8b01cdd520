' Reads and writes property rows tied to a procedure ID through DeptorsPropertyDAO and its data
' adapter, over the shared DB.g_Connection. Each read builds a fresh DAO and dataset, binds
' "@manproc_id" or "@id" to one of the DAO's prepared commands, sets that command as the adapter's
' select command and fills the dataset. Each write opens a ReadCommitted transaction on the DAO's
' connection, attaches it to the command that runs, commits, and rolls back on any exception. Rows
' should come from NewDeptorsPropertyRow so each already has its Guid before Create sends it.
' Failures are rethrown as BOException wrapping the original exception.
Imports GALRIRIX.AMA.Common
Imports System.Data.OleDb
Imports GALRIRIX.AMA.Data.DAO
Imports log4net

Namespace BO

    Public Class DeptorsPropertyBO

        Private Shared _opLog As ILog = OptimizationLog.Log

#Region "Получение элементов списка"

        'Получение списка
        Public Shared Function GetFiltered(ByVal ManProcID As Guid, Optional ByVal FilterString As String = "") As DeptorsPropertyDS
            Try
                Dim dao As New DeptorsPropertyDAO(DB.g_Connection)
                Dim ds As New DeptorsPropertyDS
                ' A non-empty filter is joined to the command's existing condition, so "x = 1"
                ' adds " AND (x = 1)"; an empty string leaves the query as the DAO built it.
                If Not FilterString = String.Empty Then dao.SelectAllCommand.CommandText &= " AND (" & FilterString & ")"
                dao.SelectAllCommand.AddWithValue("@manproc_id", DBCommon.DBValue(ManProcID))
                dao.oleDBDA.SelectCommand = dao.SelectAllCommand
                dao.oleDBDA.Fill(ds)
                Return ds
            Catch ex As Exception
                Throw New BOException("Ошибка при получении списка имущества", ex)
            End Try
        End Function

        Public Shared Function GetByID(ByVal ID As Guid) As DeptorsPropertyDS
            ' Logs each call at warn level on the shared optimization log.
            _opLog.WarnFormat("{0} GetById", GetType(DeptorsPropertyBO).Name)
            Try
                Dim dao As New DeptorsPropertyDAO(DB.g_Connection)
                Dim ds As New DeptorsPropertyDS
                dao.SelectCommand.AddWithValue("@id", DBCommon.DBValue(ID))
                dao.oleDBDA.SelectCommand = dao.SelectCommand
                dao.oleDBDA.Fill(ds)
                Return ds
            Catch ex As Exception
                Throw New BOException("Ошибка при получении списка имущества по ID", ex)
            End Try
        End Function

        Public Shared Function NewDeptorsPropertyRow(ds As DeptorsPropertyDS) As DeptorsPropertyDS.DeptorsPropertyRow
            ' The typed row is created but not added to the table, so the caller adds it before
            ' Create. The Guid set here is what Create later returns.
            Dim row As DeptorsPropertyDS.DeptorsPropertyRow = ds.DeptorsProperty.NewDeptorsPropertyRow
            row.ID = Guid.NewGuid
            Return row
        End Function

        Public Shared Function Create(ds As DeptorsPropertyDS) As Guid
            Dim dao As DeptorsPropertyDAO = Nothing
            Try
                dao = New DeptorsPropertyDAO(DB.g_Connection)
                dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
                dao.oleDBDA.InsertCommand.Transaction = dao.trans
                ' Only Added rows go to the database, through the adapter's InsertCommand, which
                ' is the only adapter command enlisted in the transaction. With no added rows
                ' GetChanges returns Nothing, the call throws, and the error surfaces as
                ' BOException.
                dao.oleDBDA.Update(ds.DeptorsProperty.GetChanges(DataRowState.Added))
                ' GetChanges returns a new copy, and its first row's ID is read. When several rows
                ' are added, only the first row's ID is returned.
                Dim row As DeptorsPropertyDS.DeptorsPropertyRow = ds.DeptorsProperty.GetChanges(DataRowState.Added).Rows(0)
                dao.trans.Commit()
                Return row.ID
            Catch ex As Exception
                ' dao or trans may still be Nothing if the constructor or BeginTransaction failed,
                ' so rollback is guarded.
                If dao IsNot Nothing AndAlso dao.trans IsNot Nothing Then dao.trans.Rollback()
                Throw New BOException("Ошибка при создании записи об имуществе у третьих лиц", ex)
            End Try
        End Function

        Public Shared Sub Update(ds As DeptorsPropertyDS)
            Dim dao As DeptorsPropertyDAO = Nothing
            Try
                dao = New DeptorsPropertyDAO(DB.g_Connection)
                dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
                dao.oleDBDA.UpdateCommand.Transaction = dao.trans
                ' Only Modified rows anywhere in the dataset are sent. Added and deleted rows are
                ' left alone, and only UpdateCommand is enlisted in the transaction.
                dao.oleDBDA.Update(ds.GetChanges(DataRowState.Modified))
                dao.trans.Commit()
            Catch ex As Exception
                If dao IsNot Nothing AndAlso dao.trans IsNot Nothing Then dao.trans.Rollback()
                Throw New BOException("Ошибка при обновлении записи об имуществе у третьих лиц", ex)
            End Try
        End Sub

        Public Shared Sub Delete(ByVal DeptorsPropertyID As Guid)
            Dim dao As DeptorsPropertyDAO = Nothing
            Try
                dao = New DeptorsPropertyDAO(DB.g_Connection)
                dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
                ' This runs the DAO's own delete command directly, not through the adapter.
                dao.DeleteCommand.Transaction = dao.trans
                dao.DeleteCommand.AddWithValue("@id", DBCommon.DBValue(DeptorsPropertyID))
                dao.DeleteCommand.ExecuteNonQuery()
                dao.trans.Commit()
            Catch ex As Exception
                If dao IsNot Nothing AndAlso dao.trans IsNot Nothing Then dao.trans.Rollback()
                Throw New BOException("Ошибка при удалении записи об имуществе у третьих лиц", ex)
            End Try
        End Sub

        Public Shared Function GetLastNumber(ByVal ManProcID As Guid) As Long
            Try
                Dim dao As New DeptorsPropertyDAO(DB.g_Connection)
                dao.SelectLastNumberCommand.AddWithValue("@manproc_id", DBCommon.DBValue(ManProcID))
                Dim obj = dao.SelectLastNumberCommand.ExecuteScalar
                ' A DBNull result gives 0. Any other value is converted to Long by Visual Basic's
                ' implicit conversion.
                If IsDBNull(obj) Then
                    Return 0
                Else
                    Return obj
                End If
            Catch ex As Exception
                Throw New BOException("Ошибка при получении порядкового номера.", ex)
            End Try
        End Function

        Public Shared Function GetByFilter(ByVal ManProcID As Guid, wheretext As String, ByVal parameters As ArrayList) As DeptorsPropertyDS
            Try
                Dim dao As New DeptorsPropertyDAO(DB.g_Connection)
                Dim ds As New DeptorsPropertyDS
                ' The command is set on the adapter first, so parameters added through
                ' oleDBDA.SelectCommand below land on this same SelectAllCommand.
                dao.oleDBDA.SelectCommand = dao.SelectAllCommand
                dao.SelectAllCommand.AddWithValue("@manproc_id", DBCommon.DBValue(ManProcID))
                If wheretext <> String.Empty Then
                    ' The caller's parameters are added after "@manproc_id", matching their place
                    ' after the base condition. They are ignored when wheretext is empty.
                    For Each param As IDbDataParameter In parameters
                        dao.oleDBDA.SelectCommand.Parameters.Add(param)
                    Next
                    ' Every "WHERE" is replaced, so " WHERE a = ?" becomes " AND a = ?" and
                    ' extends the base condition. No space is added, so wheretext must supply its
                    ' own leading space.
                    wheretext = wheretext.Replace("WHERE", "AND")
                    dao.oleDBDA.SelectCommand.CommandText &= wheretext
                End If
                dao.oleDBDA.Fill(ds)
                Return ds
            Catch ex As Exception
                Throw New BOException("Ошибка при получении списка имущества", ex)
            End Try
        End Function

#End Region

    End Class

End Namespace
