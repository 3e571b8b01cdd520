' Provides shared business operations for the FinanalizData table of a typed dataset: reading,
' inserting, updating, deleting, copying and averaging rows through a FinanalizDataDAOold built on
' DB.g_Connection. Each write method opens a ReadCommitted transaction, attaches it to the adapter
' commands it uses, sends one kind of change and commits. On any failure it rolls back and
' rethrows the error wrapped in BOException. Each read method sets one DAO command as the
' adapter's SelectCommand, adds a single id parameter and fills a new dataset. CopyRows and
' InterpolateRowData only edit rows in memory, and MoveAll combines GetList with a batch insert.
Imports GALRIRIX.AMA.Data.DAO

Namespace BO.FA
Public Class FinanalizDataBOold
    Private Shared _opLog As log4net.ILog = common.OptimizationLog.Log

    ''' <summary>
    ''' The row comes back detached, with only a fresh data_id set, so it is not saved until the
    ''' caller adds it to the table (MoveAll does this with AddFinanalizDataRow).
    ''' </summary>
    Public Shared Function NewFinanalizRow(ByVal ds As FinanalizDataDS) As FinanalizDataDS.FinanalizDataRow
        Dim row As FinanalizDataDS.FinanalizDataRow
        row = ds.FinanalizData.NewFinanalizDataRow
        row.data_id = Guid.NewGuid
        Return row

    End Function
    Public Shared Sub Create(ByVal ds As FinanalizDataDS)
        Dim m_FinanalizDataDAO As FinanalizDataDAOold = Nothing
        Try
            m_FinanalizDataDAO = New FinanalizDataDAOold(DB.g_Connection)
            ' In ADO.NET a command run on a connection that has a pending transaction must carry
            ' that transaction, which is why the insert command is enlisted next.
            m_FinanalizDataDAO.trans = m_FinanalizDataDAO.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            m_FinanalizDataDAO.oleDBDA.InsertCommand.Transaction = m_FinanalizDataDAO.trans
            ' Only Added rows are sent, so modified or deleted rows in ds are ignored here. The
            ' adapter works on the copy from GetChanges, so the rows in ds keep their Added state
            ' after the save.
            Dim changes As DataTable = ds.FinanalizData.GetChanges(DataRowState.Added)
            If changes IsNot Nothing Then m_FinanalizDataDAO.oleDBDA.Update(changes)
            m_FinanalizDataDAO.trans.Commit()
        Catch ex As Exception
            ' The null checks cover a failure in the DAO constructor or in BeginTransaction, where
            ' there is no transaction to roll back.
            If m_FinanalizDataDAO IsNot Nothing AndAlso m_FinanalizDataDAO.trans IsNot Nothing Then m_FinanalizDataDAO.trans.Rollback()
            Throw New BOException("Ошибка при создании новой записи баланса и отчета.", ex)
        End Try
    End Sub

    Public Shared Sub Update(ByVal ds As FinanalizDataDS)
        Dim m_FinanalizDataDAO As FinanalizDataDAOold = Nothing
        Try
            m_FinanalizDataDAO = New FinanalizDataDAOold(DB.g_Connection)
            m_FinanalizDataDAO.trans = m_FinanalizDataDAO.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            m_FinanalizDataDAO.oleDBDA.UpdateCommand.Transaction = m_FinanalizDataDAO.trans
            ' All three commands are enlisted because ds.GetChanges can hold added, modified and
            ' deleted rows from every table in the dataset.
            m_FinanalizDataDAO.oleDBDA.InsertCommand.Transaction = m_FinanalizDataDAO.trans
            m_FinanalizDataDAO.oleDBDA.DeleteCommand.Transaction = m_FinanalizDataDAO.trans
            Dim changes As DataSet = ds.GetChanges
            If changes IsNot Nothing Then m_FinanalizDataDAO.oleDBDA.Update(changes)
            m_FinanalizDataDAO.trans.Commit()
        Catch ex As Exception
            If m_FinanalizDataDAO IsNot Nothing AndAlso m_FinanalizDataDAO.trans IsNot Nothing Then m_FinanalizDataDAO.trans.Rollback()
            Throw New BOException("Ошибка при обновлении записи баланса и отчета.", ex)
        End Try
    End Sub

    Public Shared Function UpdateAll(ByVal ds As FinanalizDataDS) As Integer
        Dim res As Integer
        Dim m_FinanalizDataDAO As FinanalizDataDAOold = Nothing
        Try
            m_FinanalizDataDAO = New FinanalizDataDAOold(DB.g_Connection)
            m_FinanalizDataDAO.trans = m_FinanalizDataDAO.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            m_FinanalizDataDAO.oleDBDA.UpdateCommand.Transaction = m_FinanalizDataDAO.trans
            m_FinanalizDataDAO.oleDBDA.InsertCommand.Transaction = m_FinanalizDataDAO.trans
            m_FinanalizDataDAO.oleDBDA.DeleteCommand.Transaction = m_FinanalizDataDAO.trans
            ' Only Modified rows are sent. res is the adapter's count of affected rows and stays 0
            ' when nothing was modified.
            Dim changes As DataTable = ds.FinanalizData.GetChanges(DataRowState.Modified)
            If changes IsNot Nothing Then res = m_FinanalizDataDAO.oleDBDA.Update(changes)
            m_FinanalizDataDAO.trans.Commit()
        Catch ex As Exception
            m_FinanalizDataDAO.trans.Rollback()
            Throw New BOException("Ошибка при обновлении записи баланса и отчета.", ex)
        End Try
        Return res
    End Function

    Public Shared Function GetList(ByVal FinanalizID As Guid) As FinanalizDataDS
        Try
            Dim m_FinanalizDataDAO As FinanalizDataDAOold = New FinanalizDataDAOold(DB.g_Connection)
            Dim ds As FinanalizDataDS = New FinanalizDataDS
            ' The adapter's SelectCommand is replaced with the DAO's select-all command, and it is
            ' filtered by the finanaliz id added below. No transaction is opened, because this is
            ' a read.
            m_FinanalizDataDAO.oleDBDA.SelectCommand = m_FinanalizDataDAO.SelectAllCommand
            m_FinanalizDataDAO.oleDBDA.SelectCommand.AddWithValue("@finanaliz_id", DBCommon.DBValue(FinanalizID))
            m_FinanalizDataDAO.oleDBDA.Fill(ds)
            Return ds
        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка записей баланса и отчета.", ex)
        End Try
    End Function


    Public Shared Function GetById(ByVal DataID As Guid) As FinanalizDataDS
        ' Every call writes a warning to the optimization log, which lets callers of this
        ' single-row lookup be traced.
        _opLog.WarnFormat("{0} GetById", GetType(FinanalizDataBOold).Name)
        Try
            Dim m_FinanalizDataDAO As FinanalizDataDAOold = New FinanalizDataDAOold(DB.g_Connection)
            Dim ds As FinanalizDataDS = New FinanalizDataDS
            m_FinanalizDataDAO.oleDBDA.SelectCommand = m_FinanalizDataDAO.SelectCommand
            m_FinanalizDataDAO.oleDBDA.SelectCommand.AddWithValue("@data_id", DBCommon.DBValue(DataID))
            m_FinanalizDataDAO.oleDBDA.Fill(ds)
            Return ds
        Catch ex As Exception
            Throw New BOException("Ошибка при получении записи баланса и отчета.", ex)
        End Try
    End Function

    Public Shared Function GetActive(ByVal ManprocID As Guid) As FinanalizDataDS
        Try
            Dim m_FinanalizDataDAO As FinanalizDataDAOold = New FinanalizDataDAOold(DB.g_Connection)
            Dim ds As FinanalizDataDS = New FinanalizDataDS
            ' The active-row query is keyed by the manproc id, not by a finanaliz or data id.
            m_FinanalizDataDAO.oleDBDA.SelectCommand = m_FinanalizDataDAO.selectActiveCommand
            m_FinanalizDataDAO.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(ManprocID))
            m_FinanalizDataDAO.oleDBDA.Fill(ds)
            Return ds
        Catch ex As Exception
            Throw New BOException("Ошибка при получении записи баланса и отчета.", ex)
        End Try
    End Function

    Public Shared Function Delete(ByVal DataID As Guid) As Integer
        Dim res As Integer
        Dim m_FinanalizDataDAO As FinanalizDataDAOold = Nothing
        Try
            m_FinanalizDataDAO = New FinanalizDataDAOold(DB.g_Connection)
            m_FinanalizDataDAO.trans = m_FinanalizDataDAO.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            ' Delete runs the DAO's own DeleteCommand directly instead of going through the
            ' adapter, so no dataset is involved.
            m_FinanalizDataDAO.DeleteCommand.Transaction = m_FinanalizDataDAO.trans
            ' The first parameter of the delete command receives the data id.
            m_FinanalizDataDAO.DeleteCommand.Parameters.Item(0).Value = DBCommon.DBValue(DataID)
            ' res is the number of rows removed, which is 0 when no row has that id.
            res = m_FinanalizDataDAO.DeleteCommand.ExecuteNonQuery()
            m_FinanalizDataDAO.trans.Commit()
        Catch ex As Exception
            m_FinanalizDataDAO.trans.Rollback()
            Throw New BOException("Ошибка при удалении записи баланса и отчета.", ex)
        End Try
        Return res
    End Function


    ''' <summary>
    ''' Rows are chosen by their position in the table. An index out of range throws, and the error
    ''' comes back wrapped in BOException.
    ''' </summary>
    Public Shared Sub CopyRows(ByVal ds As FinanalizDataDS, ByVal iFrom As Integer, ByVal iTo As Integer)
        Try
            With ds.FinanalizData
                Dim rFrom As FinanalizDataDS.FinanalizDataRow = .Item(iFrom)
                Dim rTo As FinanalizDataDS.FinanalizDataRow = .Item(iTo)

                ' When iFrom equals iTo nothing is copied. Otherwise, with iFrom=0 and iTo=2, row
                ' 2 takes every value from row 0, including finanaliz_id, but keeps its own
                ' data_id and date_pick.
                If (iFrom <> iTo) Then
                    For Each col As DataColumn In .Columns
                        ' Columns are matched by Caption, which defaults to the column name unless
                        ' the dataset sets it.
                        If col.Caption <> .data_idColumn.Caption Then
                            If col.Caption <> .date_pickColumn.Caption Then rTo.Item(col) = rFrom.Item(col)
                        End If
                    Next
                End If

            End With
        Catch ex As Exception
            Throw New BOException("Ошибка при копировании записи баланса и отчета.", ex)
        End Try

    End Sub


    ''' <summary>
    ''' Row index takes the mean of the rows just before and after it, so index must be at least 1
    ''' and below the last position. Row 0 or the last row makes .Item throw, and the error is
    ''' wrapped.
    ''' </summary>
    Public Shared Sub InterpolateRowData(ByVal ds As FinanalizDataDS, ByVal index As Integer)
        Try
            With ds.FinanalizData
                Dim rPrevious As FinanalizDataDS.FinanalizDataRow = .Item(index - 1)
                Dim rNext As FinanalizDataDS.FinanalizDataRow = .Item(index + 1)
                Dim rData As FinanalizDataDS.FinanalizDataRow = .Item(index)

                For Each col As DataColumn In .Columns
                    ' Key and date columns are skipped, as is any column where either neighbour is
                    ' DBNull; those values stay as they were.
                    If col.Caption <> .data_idColumn.Caption _
                    AndAlso col.Caption <> .finanaliz_idColumn.Caption _
                    AndAlso col.Caption <> .date_pickColumn.Caption _
                    AndAlso Not rPrevious(col) Is System.DBNull.Value And Not rNext(col) Is System.DBNull.Value Then
                        ' With 100 before and 140 after, the row gets (100 + 140) * 0.5 = 120. A
                        ' value that CDbl cannot convert aborts the loop, and columns already
                        ' processed keep their new values.
                        rData(col) = (CDbl(rPrevious(col)) + CDbl(rNext(col))) * 0.5
                    End If
                Next

            End With

        Catch ex As Exception
            Throw New BOException("Ошибка при расчете средних (оценочных) данных баланса и отчета.", ex)
        End Try
    End Sub

    Public Shared Sub MoveAll(ByVal FinanalizID As Guid, ByVal NewFinanalizID As Guid)
        ' The source rows are read before any transaction starts, and this method leaves them
        ' unchanged.
        Dim ds As FinanalizDataDS = GetList(FinanalizID)

        Dim ds2 As FinanalizDataDS
        ds2 = New FinanalizDataDS
        For Each r As FinanalizDataDS.FinanalizDataRow In ds.FinanalizData
            Dim newr As FinanalizDataDS.FinanalizDataRow
            newr = NewFinanalizRow(ds2)
            ' ItemArray copies every value, including the old data_id and finanaliz_id, which the
            ' next two lines overwrite.
            newr.ItemArray = r.ItemArray
            newr.data_id = Guid.NewGuid()
            newr.finanaliz_id = NewFinanalizID
            Call ds2.FinanalizData.AddFinanalizDataRow(newr)
        Next

        Dim m_FinanalizDataDAO As FinanalizDataDAOold = Nothing
        Dim trans As IDbTransaction = Nothing
        Try
            m_FinanalizDataDAO = New FinanalizDataDAOold(DB.g_Connection)
            ' Only the insert command is enlisted, because every row in ds2 was just added and is
            ' in the Added state.
            trans = DB.g_Connection.BeginTransaction(IsolationLevel.ReadCommitted)
            m_FinanalizDataDAO.InsertCommand.Transaction = trans
            Dim changes As DataTable = ds2.FinanalizData.GetChanges(DataRowState.Added)
            If changes IsNot Nothing Then m_FinanalizDataDAO.oleDBDA.Update(changes)
            trans.Commit()
        Catch ex As Exception
            ' trans is still Nothing if the DAO constructor or BeginTransaction failed.
            If trans IsNot Nothing Then trans.Rollback()
            Throw New BOException("Ошибка при переводе данных финансового анализа.", ex)
        End Try

    End Sub

End Class
End Namespace
