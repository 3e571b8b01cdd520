' Provides static persistence and in-memory editing helpers for rows of a FinanalizDataDS table,
' each call building its own DAO over the shared DBCommon.g_Connection. Writes follow one pattern:
' open a ReadCommitted transaction, attach it to the adapter commands that will run, push rows
' through the data adapter, then commit, or roll back and wrap the error in a BOException. Reads
' point the adapter's SelectCommand at a prepared query, bind one key, and fill a new dataset.
' CopyRows and InterpolateRowData only change rows in memory, so one of the save methods must run
' afterwards. MoveAll combines GetList with an insert batch.
Option Strict Off
Option Explicit On
Imports System.Data.OleDb

Namespace BO
    Public Class FinanalizDataBO

        ''' <summary>
        ''' Builds a detached row with a client-generated Guid key; the caller must still add it to
        ''' the table before it is saved.
        ''' </summary>
        Public Shared Function NewFinanalizRow(ByVal ds As FinanalizDataDS) As FinanalizDataDS.FinanalizDataRow
            Dim newRow As FinanalizDataDS.FinanalizDataRow = ds.FinanalizData.NewFinanalizDataRow()
            newRow.data_id = Guid.NewGuid()
            NewFinanalizRow = newRow
        End Function

        Public Shared Sub Create(ByVal ds As FinanalizDataDS)
            Dim dataDao As DAO.FinanalizDataDAO = Nothing

            Try
                dataDao = New DAO.FinanalizDataDAO(DBCommon.g_Connection)

                ' Only the InsertCommand is enlisted, so only rows in the Added state are sent to
                ' the database here.
                dataDao.trans = dataDao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
                dataDao.oleDBDA.InsertCommand.Transaction = dataDao.trans
                dataDao.oleDBDA.Update(ds.FinanalizData.GetChanges(DataRowState.Added))

                dataDao.trans.Commit()
            Catch ex As Exception
                dataDao.trans.Rollback()
                Throw New BOException("Ошибка при создании новой записи баланса и отчета.", ex)
            End Try
        End Sub

        Public Shared Sub Update(ByVal ds As FinanalizDataDS)
            Dim dataDao As DAO.FinanalizDataDAO = Nothing

            Try
                dataDao = New DAO.FinanalizDataDAO(DBCommon.g_Connection)

                dataDao.trans = dataDao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
                dataDao.oleDBDA.UpdateCommand.Transaction = dataDao.trans
                dataDao.oleDBDA.InsertCommand.Transaction = dataDao.trans
                dataDao.oleDBDA.DeleteCommand.Transaction = dataDao.trans
                ' GetChanges returns a copy holding every added, modified and deleted row, so all
                ' three adapter commands are enlisted above; Nothing means there is nothing to
                ' save, and the commit still runs. The caller's own rows keep their change state
                ' afterwards, because the adapter accepts changes only on the copy.
                Dim changes As DataSet = ds.GetChanges()
                If changes IsNot Nothing Then dataDao.oleDBDA.Update(changes)

                dataDao.trans.Commit()
            Catch ex As Exception
                dataDao.trans.Rollback()
                Throw New BOException("Ошибка при обновлении записи баланса и отчета.", ex)
            End Try
        End Sub

        Public Shared Function UpdateAll(ByVal ds As FinanalizDataDS) As Integer
            Dim dataDao As DAO.FinanalizDataDAO = Nothing
            Try
                Dim result As Integer = 0
                dataDao = New DAO.FinanalizDataDAO(DBCommon.g_Connection)

                dataDao.trans = dataDao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
                dataDao.oleDBDA.UpdateCommand.Transaction = dataDao.trans
                dataDao.oleDBDA.InsertCommand.Transaction = dataDao.trans
                dataDao.oleDBDA.DeleteCommand.Transaction = dataDao.trans
                ' Passing the table itself, not a copy, lets the adapter accept changes on the
                ' caller's rows; the result is the number of rows the adapter reports as affected.
                result = dataDao.oleDBDA.Update(ds.FinanalizData)

                dataDao.trans.Commit()
                Return result
            Catch ex As Exception
                dataDao.trans.Rollback()
                Throw New BOException("Ошибка при обновлении записи баланса и отчета.", ex)
            End Try
        End Function

        Public Shared Function GetList(ByVal FinanalizID As Guid) As FinanalizDataDS
            Try
                Dim dataDao As New DAO.FinanalizDataDAO(DBCommon.g_Connection)
                Dim ds As New FinanalizDataDS
                dataDao.oleDBDA.SelectCommand = dataDao.selectAllCommand
                ' Binds the analysis id for the select-all query, so only rows of that analysis
                ' are loaded.
                dataDao.oleDBDA.SelectCommand.Parameters.AddWithValue("@finanaliz_id", DBValue(FinanalizID))
                dataDao.oleDBDA.Fill(ds)

                GetList = ds
            Catch ex As Exception
                Throw New BOException("Ошибка при получении списка записей баланса и отчета.", ex)
            End Try

        End Function

        Public Shared Function GetById(ByVal DataID As Guid) As FinanalizDataDS
            Try
                Dim dataDao As New DAO.FinanalizDataDAO(DBCommon.g_Connection)
                Dim ds As New FinanalizDataDS
                dataDao.oleDBDA.SelectCommand = dataDao.selectCommand

                dataDao.oleDBDA.SelectCommand.Parameters.AddWithValue("@data_id", DBValue(DataID))
                dataDao.oleDBDA.Fill(ds)
                GetById = ds
            Catch ex As Exception
                Throw New BOException("Ошибка при получении записи баланса и отчета.", ex)
            End Try
        End Function

        Public Shared Function GetActive(ByVal ManprocID As Guid) As FinanalizDataDS
            Try
                Dim dataDao As New DAO.FinanalizDataDAO(DBCommon.g_Connection)
                Dim ds As New FinanalizDataDS
                dataDao.oleDBDA.SelectCommand = dataDao.selectActiveCommand

                dataDao.oleDBDA.SelectCommand.Parameters.AddWithValue("@manproc_id", DBValue(ManprocID))
                dataDao.oleDBDA.Fill(ds)
                GetActive = ds
            Catch ex As Exception
                Throw New BOException("Ошибка при получении записи баланса и отчета.", ex)
            End Try
        End Function

        Public Shared Function Delete(ByVal DataID As Guid) As Integer
            Dim dataDao As DAO.FinanalizDataDAO = Nothing
            Try
                Dim result As Integer = 0
                dataDao = New DAO.FinanalizDataDAO(DBCommon.g_Connection)

                dataDao.trans = dataDao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
                dataDao.deleteCommand.Transaction = dataDao.trans
                ' The id is set by position, so the first parameter of the delete command must be
                ' the data_id key; a result of 0 means no row matched.
                dataDao.deleteCommand.Parameters(0).Value = DBValue(DataID)
                result = dataDao.deleteCommand.ExecuteNonQuery()

                dataDao.trans.Commit()

                Return result
            Catch ex As Exception
                dataDao.trans.Rollback()
                Throw New BOException("Ошибка при удалении записи баланса и отчета.", ex)
            End Try
        End Function

        Public Shared Sub CopyRows(ByVal ds As FinanalizDataDS, ByVal iFrom As Integer, ByVal iTo As Integer)
            Try
                Dim dtData As FinanalizDataDS.FinanalizDataDataTable = ds.FinanalizData
                ' Both rows are looked up before the equality check, so an out-of-range index
                ' throws and is wrapped even when iFrom equals iTo.
                Dim fromRow As FinanalizDataDS.FinanalizDataRow = dtData.Item(iFrom)
                Dim toRow As FinanalizDataDS.FinanalizDataRow = dtData.Item(iTo)

                If iFrom = iTo Then Exit Sub

                Dim col As DataColumn
                For Each col In dtData.Columns
                    ' Every other column, finanaliz_id included, is overwritten, so the target row
                    ' keeps only its own key and date. For example, CopyRows(ds, 2, 5) makes row 5
                    ' a copy of row 2 apart from data_id and date_pick. Columns are matched by
                    ' caption.
                    If Not col.Caption = dtData.data_idColumn.Caption _
                       AndAlso Not col.Caption = dtData.date_pickColumn.Caption Then
                        toRow(col) = fromRow(col)
                    End If
                Next col
            Catch ex As Exception
                Throw New BOException("Ошибка при копировании записи баланса и отчета.", ex)
            End Try
        End Sub

        Public Shared Sub InterpolateRowData(ByVal ds As FinanalizDataDS, ByVal index As Integer)
            Try
                Dim dtData As FinanalizDataDS.FinanalizDataDataTable = ds.FinanalizData
                ' Needs neighbours on both sides, so index must run from 1 to Count - 2; index 0
                ' or the last row makes Item throw, and the error is wrapped.
                Dim fromRow1 As FinanalizDataDS.FinanalizDataRow = dtData.Item(index - 1)
                Dim fromRow2 As FinanalizDataDS.FinanalizDataRow = dtData.Item(index + 1)
                Dim toRow As FinanalizDataDS.FinanalizDataRow = dtData.Item(index)

                Dim col As DataColumn
                For Each col In dtData.Columns
                    ' Key and date columns are skipped. A column where either neighbour is DBNull
                    ' keeps its current value, and every other column must convert to Double.
                    If Not col.Caption = dtData.data_idColumn.Caption _
                       AndAlso Not col.Caption = dtData.finanaliz_idColumn.Caption _
                       AndAlso Not col.Caption = dtData.date_pickColumn.Caption _
                       AndAlso (Not fromRow1(col) Is DBNull.Value) And (Not fromRow2(col) Is DBNull.Value) _
                       Then
                        ' Sets the row to the midpoint of its neighbours: values of 100 and 140
                        ' give 120.
                        toRow(col) = 0.5 * (CDbl(fromRow1(col)) + CDbl(fromRow2(col)))
                    End If
                Next col
            Catch ex As Exception
                Throw New BOException("Ошибка при расчете средних (оценочных) данных баланса и отчета.", ex)
            End Try
        End Sub

        Public Shared Sub MoveAll(ByVal FinanalizID As Guid, ByVal NewFinanalizID As Guid)
            ' The read runs outside the Try, so a failure here comes out as the BOException from
            ' GetList rather than this method's message.
            Dim dsOld As FinanalizDataDS = GetList(FinanalizID)
            Dim dsNew As New FinanalizDataDS
            Dim currRow As FinanalizDataDS.FinanalizDataRow
            Dim newRow As FinanalizDataDS.FinanalizDataRow
            For Each currRow In dsOld.FinanalizData
                newRow = NewFinanalizRow(dsNew)
                ' Copying ItemArray also copies the source row's data_id, which is why a fresh key
                ' is assigned again just below.
                newRow.ItemArray = currRow.ItemArray
                newRow.data_id = Guid.NewGuid()
                ' Re-parents the copy to the target analysis; the source rows are read only and
                ' are not deleted here.
                newRow.finanaliz_id = NewFinanalizID
                dsNew.FinanalizData.AddFinanalizDataRow(newRow)
            Next

            Dim tras As OleDbTransaction = Nothing

            Try
                Dim dataDao As New DAO.FinanalizDataDAO(DBCommon.g_Connection)

                tras = DBCommon.g_Connection.BeginTransaction(IsolationLevel.ReadCommitted)
                dataDao.insertCommand.Transaction = tras
                ' All copied rows are in the Added state; Nothing is returned when the source
                ' analysis had no rows, and then only the empty transaction is committed.
                Dim added As DataTable = dsNew.FinanalizData.GetChanges(DataRowState.Added)
                If added IsNot Nothing Then dataDao.oleDBDA.Update(added)

                tras.Commit()
            Catch ex As Exception
                tras.Rollback()
                Throw New BOException("Ошибка при переводе данных финансового анализа.", ex)
            End Try

        End Sub

    End Class
End Namespace
