' Manages financial-analysis header records and the dated data rows under each one, using
' FinanalizDAO and FinanalizDataDAO on the single shared DBCommon.g_Connection. Each write opens a
' ReadCommitted transaction on that connection and enlists its commands in it. It commits at the
' end, or on any exception rolls back and rethrows a BOException that wraps the cause. Reads put
' the needed command into the adapter's SelectCommand and fill a new FinanalizDS. Create, Update
' and Delete notify LuceneObserver.Instance only after the commit succeeds, so the observer never
' hears of a change that was rolled back.
Imports GALRIRIX.AMA.Data
Imports System.Data.OleDb
Imports GALRIRIX.GARTARO.Data.DAO

Namespace Global.GALRIRIX.AMA.Data.BO
    ''' <summary>
    ''' Every member is Shared and builds its own DAO objects on each call, so the only state shared
    ''' between calls is DBCommon.g_Connection and any transaction open on it.
    ''' </summary>
    Public Class FinanalizBO

        ''' <summary>
        ''' Returns a detached row whose key is already set, so callers can read finanaliz_id before
        ''' the insert. The row is not in the table until the caller adds it, as MoveAll does with
        ''' AddFinanalizRow.
        ''' </summary>
        Public Shared Function NewFinanalizRow(ByVal ds As FinanalizDS) As FinanalizDS.FinanalizRow
            Dim dr As FinanalizDS.FinanalizRow

            dr = ds.Finanaliz.NewFinanalizRow

            ' The key is generated on the client rather than by the database, which lets Create
            ' and MoveAll know the new id without querying it back.
            dr.finanaliz_id = Guid.NewGuid

            Return dr
        End Function

        ''' <summary>
        ''' Inserts the added header row from ds, then one data row per entry in dates, all in one
        ''' transaction, and returns the header id. For example, three dates give one header insert
        ''' and three data inserts. An empty list inserts only the header.
        ''' </summary>
        Public Shared Function Create(ByVal ds As FinanalizDS, ByVal dates As ArrayList) As Guid
            Dim trans As OleDbTransaction = Nothing

            Try
                Dim dao As New FinanalizDAO(DBCommon.g_Connection)
                ' BeginTransaction needs the shared connection to be open already. Every command
                ' that runs later in this method is given this transaction.
                trans = DBCommon.g_Connection.BeginTransaction(IsolationLevel.ReadCommitted)

                dao.insertCommand.Transaction = trans
                ' Only the first added row is used for the returned id and the data rows. If ds
                ' has no added rows, GetChanges returns Nothing, this line throws, and the catch
                ' block rolls back.
                Dim dr As FinanalizDS.FinanalizRow = ds.Finanaliz.GetChanges(DataRowState.Added).Rows(0)
                ' Update works on a copy from GetChanges, so the rows inside ds itself stay marked
                ' Added after this call.
                dao.oleDBDA.Update(ds.Finanaliz.GetChanges(DataRowState.Added))
                Dim finanaliz_id As Guid = dr.finanaliz_id

                Dim dateVal As DateTime
                Dim val As Double = 0
                ' Each element of dates is converted to DateTime. An element that cannot be
                ' converted throws InvalidCastException and rolls back the header insert too.
                For Each dateVal In dates
                    ' A new DAO is built for each date, so each insert starts from a freshly built
                    ' command instead of adding more parameters to the previous one.
                    Dim da As New FinanalizDataDAO(DBCommon.g_Connection)

                    da.directInsertCommand.Transaction = trans
                    ' OleDb binds parameters by position, not by name, so these AddWithValue calls
                    ' must stay in the same order as the placeholders in directInsertCommand.
                    ' Every numeric field after the three keys gets val, which is 0, so each date
                    ' starts as an all-zero row.
                    da.directInsertCommand.Parameters.AddWithValue("@data_id", DBCommon.DBValue(Guid.NewGuid))
                    da.directInsertCommand.Parameters.AddWithValue("@finanaliz_id", DBCommon.DBValue(dr.finanaliz_id))
                    da.directInsertCommand.Parameters.AddWithValue("@date_pick", DBCommon.DBValue(dateVal))
                    da.directInsertCommand.Parameters.AddWithValue("@b110", DBCommon.DBValue(val))
                    da.directInsertCommand.Parameters.AddWithValue("@b120", DBCommon.DBValue(val))
                    da.directInsertCommand.Parameters.AddWithValue("@b130", DBCommon.DBValue(val))
                    da.directInsertCommand.Parameters.AddWithValue("@b135", DBCommon.DBValue(val))
                    da.directInsertCommand.Parameters.AddWithValue("@b140", DBCommon.DBValue(val))
                    da.directInsertCommand.Parameters.AddWithValue("@b145", DBCommon.DBValue(val))
                    da.directInsertCommand.Parameters.AddWithValue("@b150", DBCommon.DBValue(val))
                    da.directInsertCommand.Parameters.AddWithValue("@b190", DBCommon.DBValue(val))

                    da.directInsertCommand.Parameters.AddWithValue("@b210", DBCommon.DBValue(val))
                    da.directInsertCommand.Parameters.AddWithValue("@b211", DBCommon.DBValue(val))
                    da.directInsertCommand.Parameters.AddWithValue("@b212", DBCommon.DBValue(val))
                    da.directInsertCommand.Parameters.AddWithValue("@b213", DBCommon.DBValue(val))
                    da.directInsertCommand.Parameters.AddWithValue("@b214", DBCommon.DBValue(val))
                    da.directInsertCommand.Parameters.AddWithValue("@b215", DBCommon.DBValue(val))
                    da.directInsertCommand.Parameters.AddWithValue("@b216", DBCommon.DBValue(val))
                    da.directInsertCommand.Parameters.AddWithValue("@b217", DBCommon.DBValue(val))

                    da.directInsertCommand.Parameters.AddWithValue("@b220", DBCommon.DBValue(val))

                    da.directInsertCommand.Parameters.AddWithValue("@b230", DBCommon.DBValue(val))
                    da.directInsertCommand.Parameters.AddWithValue("@b231", DBCommon.DBValue(val))

                    da.directInsertCommand.Parameters.AddWithValue("@b240", DBCommon.DBValue(val))
                    da.directInsertCommand.Parameters.AddWithValue("@b241", DBCommon.DBValue(val))

                    da.directInsertCommand.Parameters.AddWithValue("@b250", DBCommon.DBValue(val))
                    da.directInsertCommand.Parameters.AddWithValue("@b260", DBCommon.DBValue(val))
                    da.directInsertCommand.Parameters.AddWithValue("@b270", DBCommon.DBValue(val))
                    da.directInsertCommand.Parameters.AddWithValue("@b290", DBCommon.DBValue(val))

                    da.directInsertCommand.Parameters.AddWithValue("@b300", DBCommon.DBValue(val))

                    da.directInsertCommand.Parameters.AddWithValue("@b410", DBCommon.DBValue(val))
                    da.directInsertCommand.Parameters.AddWithValue("@b411", DBCommon.DBValue(val))
                    da.directInsertCommand.Parameters.AddWithValue("@b420", DBCommon.DBValue(val))
                    da.directInsertCommand.Parameters.AddWithValue("@b430", DBCommon.DBValue(val))
                    da.directInsertCommand.Parameters.AddWithValue("@b431", DBCommon.DBValue(val))
                    da.directInsertCommand.Parameters.AddWithValue("@b432", DBCommon.DBValue(val))
                    da.directInsertCommand.Parameters.AddWithValue("@b470", DBCommon.DBValue(val))
                    da.directInsertCommand.Parameters.AddWithValue("@b490", DBCommon.DBValue(val))

                    da.directInsertCommand.Parameters.AddWithValue("@b510", DBCommon.DBValue(val))
                    da.directInsertCommand.Parameters.AddWithValue("@b515", DBCommon.DBValue(val))
                    da.directInsertCommand.Parameters.AddWithValue("@b520", DBCommon.DBValue(val))
                    da.directInsertCommand.Parameters.AddWithValue("@b590", DBCommon.DBValue(val))

                    da.directInsertCommand.Parameters.AddWithValue("@b610", DBCommon.DBValue(val))

                    da.directInsertCommand.Parameters.AddWithValue("@b620", DBCommon.DBValue(val))
                    da.directInsertCommand.Parameters.AddWithValue("@b621", DBCommon.DBValue(val))
                    da.directInsertCommand.Parameters.AddWithValue("@b622", DBCommon.DBValue(val))
                    da.directInsertCommand.Parameters.AddWithValue("@b623", DBCommon.DBValue(val))
                    da.directInsertCommand.Parameters.AddWithValue("@b624", DBCommon.DBValue(val))
                    da.directInsertCommand.Parameters.AddWithValue("@b625", DBCommon.DBValue(val))
                    da.directInsertCommand.Parameters.AddWithValue("@b630", DBCommon.DBValue(val))
                    da.directInsertCommand.Parameters.AddWithValue("@b640", DBCommon.DBValue(val))
                    da.directInsertCommand.Parameters.AddWithValue("@b650", DBCommon.DBValue(val))
                    da.directInsertCommand.Parameters.AddWithValue("@b660", DBCommon.DBValue(val))
                    da.directInsertCommand.Parameters.AddWithValue("@b690", DBCommon.DBValue(val))
                    da.directInsertCommand.Parameters.AddWithValue("@b700", DBCommon.DBValue(val))

                    da.directInsertCommand.Parameters.AddWithValue("@b940", DBCommon.DBValue(val))
                    da.directInsertCommand.Parameters.AddWithValue("@b960", DBCommon.DBValue(val))

                    da.directInsertCommand.Parameters.AddWithValue("@r010", DBCommon.DBValue(val))
                    da.directInsertCommand.Parameters.AddWithValue("@r020", DBCommon.DBValue(val))
                    da.directInsertCommand.Parameters.AddWithValue("@r029", DBCommon.DBValue(val))
                    da.directInsertCommand.Parameters.AddWithValue("@r030", DBCommon.DBValue(val))
                    da.directInsertCommand.Parameters.AddWithValue("@r040", DBCommon.DBValue(val))
                    da.directInsertCommand.Parameters.AddWithValue("@r050", DBCommon.DBValue(val))
                    da.directInsertCommand.Parameters.AddWithValue("@r060", DBCommon.DBValue(val))
                    da.directInsertCommand.Parameters.AddWithValue("@r070", DBCommon.DBValue(val))
                    da.directInsertCommand.Parameters.AddWithValue("@r080", DBCommon.DBValue(val))
                    da.directInsertCommand.Parameters.AddWithValue("@r090", DBCommon.DBValue(val))
                    da.directInsertCommand.Parameters.AddWithValue("@r100", DBCommon.DBValue(val))
                    da.directInsertCommand.Parameters.AddWithValue("@r120", DBCommon.DBValue(val))
                    da.directInsertCommand.Parameters.AddWithValue("@r130", DBCommon.DBValue(val))
                    da.directInsertCommand.Parameters.AddWithValue("@r140", DBCommon.DBValue(val))
                    da.directInsertCommand.Parameters.AddWithValue("@r141", DBCommon.DBValue(val))
                    da.directInsertCommand.Parameters.AddWithValue("@r142", DBCommon.DBValue(val))
                    da.directInsertCommand.Parameters.AddWithValue("@r150", DBCommon.DBValue(val))
                    da.directInsertCommand.Parameters.AddWithValue("@r190", DBCommon.DBValue(val))
                    da.directInsertCommand.Parameters.AddWithValue("@r200", DBCommon.DBValue(val))
                    da.directInsertCommand.Parameters.AddWithValue("@lease", DBCommon.DBValue(val))

                    da.directInsertCommand.Parameters.AddWithValue("@cr90", DBCommon.DBValue(val))
                    ' Runs once per date inside the loop. A failure on any date rolls back the
                    ' header and every earlier date.
                    da.directInsertCommand.ExecuteNonQuery()
                Next

                trans.Commit()
                ' Called after Commit, so if it throws, the data is already stored but the caller
                ' still gets a BOException.
                LuceneObserver.Instance.Update(dr, "finanalize")

                Return finanaliz_id

            Catch ex As Exception

                ' Any failure from BeginTransaction onward lands here, and the cause is kept as
                ' the inner exception.
                trans.Rollback()

                Throw New BOException("Ошибка при создании новой записи финансового анализа.", ex)
            End Try
        End Function

        ''' <summary>
        ''' Saves only the modified rows of ds and returns the number of rows the adapter updated.
        ''' If nothing is modified it returns 0, but it still opens and commits an empty
        ''' transaction.
        ''' </summary>
        Public Shared Function Update(ByVal ds As FinanalizDS) As Integer
            Dim dao As FinanalizDAO = Nothing
            Try
                Dim res As Integer = 0

                dao = New FinanalizDAO(DBCommon.g_Connection)

                dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
                ' Only UpdateCommand is enlisted. That is enough because the change set passed
                ' below contains only Modified rows, so the adapter never calls its insert or
                ' delete commands.
                dao.oleDBDA.UpdateCommand.Transaction = dao.trans

                If ds.HasChanges(DataRowState.Modified) Then
                    res = dao.oleDBDA.Update(ds.GetChanges(DataRowState.Modified))
                    ' The observer gets the modified rows of the Finanaliz table only, in the same
                    ' state they were saved from.
                    LuceneObserver.Instance.Update(ds.Finanaliz.GetChanges(DataRowState.Modified), "finanalize")
                End If
                dao.trans.Commit()

                Return res

            Catch ex As Exception

                dao.trans.Rollback()

                Throw New BOException("Ошибка при обновлении записи финансового анализа.", ex)
            End Try

        End Function

        ''' <summary>
        ''' Writes SetValue through updateActiveClearCommand for the records selected by ManProcID,
        ''' in its own transaction.
        ''' </summary>
        Public Shared Sub UpdateActiveClear(ByVal ManProcID As Guid, ByVal SetValue As Boolean)
            Dim dao As FinanalizDAO = Nothing

            Try
                dao = New FinanalizDAO(DBCommon.g_Connection)

                dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
                dao.updateActiveClearCommand.Transaction = dao.trans

                ' The parameters are positional, so @newvalue must stay before @manproc_id to
                ' match the command text.
                dao.updateActiveClearCommand.Parameters.AddWithValue("@newvalue", DBCommon.DBValue(SetValue))
                dao.updateActiveClearCommand.Parameters.AddWithValue("@manproc_id", DBCommon.DBValue(ManProcID))
                dao.updateActiveClearCommand.ExecuteNonQuery()

                dao.trans.Commit()

            Catch ex As Exception

                dao.trans.Rollback()

                Throw New BOException("Ошибка при обновлении поля Active записей винанализа", ex)
            End Try

        End Sub

        ''' <summary>
        ''' Returns the records for one ManProcID. If none match, the dataset comes back empty
        ''' rather than Nothing.
        ''' </summary>
        Public Shared Function GetList(ByVal ManProcID As Guid) As FinanalizDS
            Try
                Dim dao As New FinanalizDAO(DBCommon.g_Connection)
                Dim ds As New FinanalizDS
                Dim rowCnt As Integer

                ' The adapter's SelectCommand is swapped for each query type, and the parameter is
                ' added to that chosen command.
                dao.oleDBDA.SelectCommand = dao.selectAllCommand
                dao.oleDBDA.SelectCommand.Parameters.AddWithValue("@manproc_id", DBCommon.DBValue(ManProcID))
                rowCnt = dao.oleDBDA.Fill(ds)

                Return ds

            Catch ex As Exception
                Throw New BOException("Ошибка при получении списка записей финансовых анализов.", ex)
            End Try
        End Function

        ''' <summary>
        ''' Same fill pattern as GetList but with no filter parameter, using
        ''' selectAllCommandForSearch.
        ''' </summary>
        Public Shared Function GetAll() As FinanalizDS
            Try
                Dim dao As New FinanalizDAO(DBCommon.g_Connection)
                Dim ds As New FinanalizDS
                Dim rowCnt As Integer

                dao.oleDBDA.SelectCommand = dao.selectAllCommandForSearch
                rowCnt = dao.oleDBDA.Fill(ds)

                Return ds

            Catch ex As Exception
                Throw New BOException("Ошибка при получении списка записей финансовых анализов.", ex)
            End Try
        End Function

        ''' <summary>
        ''' Looks a record up by key and returns the whole dataset, so callers must check for an
        ''' empty result when the id does not exist.
        ''' </summary>
        Public Shared Function GetById(ByVal FinanalizID As Guid) As FinanalizDS
            Try
                Dim dao As New FinanalizDAO(DBCommon.g_Connection)
                Dim ds As New FinanalizDS
                Dim rowCnt As Integer

                dao.oleDBDA.SelectCommand = dao.selectCommand
                dao.oleDBDA.SelectCommand.Parameters.AddWithValue("@finanaliz_id", DBCommon.DBValue(FinanalizID))
                rowCnt = dao.oleDBDA.Fill(ds)

                Return ds

            Catch ex As Exception
                Throw New BOException("Ошибка при получении записи финансового анализа.", ex)
            End Try
        End Function

        ''' <summary>
        ''' Deletes a header and all its data rows atomically and returns the number of header rows
        ''' deleted. An unknown id returns 0 and changes nothing.
        ''' </summary>
        Public Shared Function Delete(ByVal FinanalizID As Guid) As Integer
            Dim trans As OleDbTransaction = Nothing

            Try
                Dim res As Integer = 0

                Dim daData As New FinanalizDataDAO(DBCommon.g_Connection)
                Dim dao As New FinanalizDAO(DBCommon.g_Connection)

                trans = DBCommon.g_Connection.BeginTransaction(IsolationLevel.ReadCommitted)

                ' Data rows go first, so no data row is left pointing at a header that has already
                ' been deleted.
                daData.deleteAllCommand.Transaction = trans
                daData.deleteAllCommand.Parameters.AddWithValue("@finanaliz_id", DBCommon.DBValue(FinanalizID))
                daData.deleteAllCommand.ExecuteNonQuery()

                dao.deleteCommand.Transaction = trans
                dao.deleteCommand.Parameters.AddWithValue("@finanaliz_id", DBCommon.DBValue(FinanalizID))
                ' Only this count is returned. The number of data rows deleted is not reported.
                res = dao.deleteCommand.ExecuteNonQuery()

                trans.Commit()
                ' Passes the id rather than a row, since the row no longer exists after the
                ' commit.
                LuceneObserver.Instance.Delete(FinanalizID, "finanalize")

                Return res
            Catch ex As Exception

                trans.Rollback()

                Throw New BOException("Ошибка при удалении записи финансовго анализа.", ex)
            End Try
        End Function

        ''' <summary>
        ''' Returns the number of records for ManProcID as reported by selectCountCommand. This
        ''' command runs outside any transaction.
        ''' </summary>
        Public Shared Function GetCount(ByVal ManProcID As Guid) As Long
            Try
                Dim obj As Object
                Dim res As Long
                Dim dao As New FinanalizDAO(DBCommon.g_Connection)
                dao.selectCountCommand.Parameters.AddWithValue("@manproc_id", DBCommon.DBValue(ManProcID))
                obj = dao.selectCountCommand.ExecuteScalar()
                ' A DBNull result becomes 0. If ExecuteScalar returns Nothing because there are no
                ' result rows, IsDBNull is False and CLng(Nothing) is also 0, so both empty cases
                ' give 0.
                If IsDBNull(obj) Then
                    res = 0
                Else
                    res = CLng(obj)
                End If
                Return res

            Catch ex As Exception
                Throw New BOException("Ошибка при получении числа записей финансового анализа.", ex)
            End Try
        End Function

        ''' <summary>
        ''' Copies a header under a new id and the given name, then copies each of its data rows
        ''' under new data ids, all in one transaction. For example, a header with four data rows
        ''' gives one new header and four new data rows, all pointing at newFinanalizID.
        ''' </summary>
        Public Shared Sub Clone(ByVal FinanalizID As Guid, ByVal FinanalizName As String)
            Dim trans As OleDbTransaction = Nothing

            Try
                Dim daFinanaliz As New FinanalizDAO(DBCommon.g_Connection)
                Dim daData As New FinanalizDataDAO(DBCommon.g_Connection)
                Dim ds As FinanalizDataDS
                Dim drData As FinanalizDataDS.FinanalizDataRow
                Dim newFinanalizID As Guid

                ' Открытие новой транзакции 
                trans = DBCommon.g_Connection.BeginTransaction(IsolationLevel.ReadCommitted)

                ' Клонирование заголовка 
                newFinanalizID = Guid.NewGuid
                ' The header is copied by the database itself. cloneCommand receives the new id,
                ' the new name and the source id, in that positional order.
                daFinanaliz.cloneCommand.Transaction = trans
                daFinanaliz.cloneCommand.Parameters.AddWithValue("@new_finanaliz_id", DBCommon.DBValue(newFinanalizID))
                daFinanaliz.cloneCommand.Parameters.AddWithValue("@name", DBCommon.DBValue(FinanalizName))
                daFinanaliz.cloneCommand.Parameters.AddWithValue("@old_finanaliz_id", DBCommon.DBValue(FinanalizID))
                daFinanaliz.cloneCommand.ExecuteNonQuery()

                ' Выборка данных для клонирования 
                ds = New FinanalizDataDS
                daData.oleDBDA.SelectCommand = daData.selectAllCommand
                ' The select must join the transaction too, because OleDb refuses to run a command
                ' without one while its connection has a local transaction pending.
                daData.oleDBDA.SelectCommand.Transaction = trans
                daData.oleDBDA.SelectCommand.Parameters.AddWithValue("@finanaliz_id", DBCommon.DBValue(FinanalizID))
                ' The rows are read into memory first, so the loop below does not read and write
                ' the data table through the same connection at the same time.
                daData.oleDBDA.Fill(ds)

                ' Клонирование данных 
                For Each drData In ds.FinanalizData
                    ' One command object is reused for every row. Clear is required so each run
                    ' binds only its own three values, because stale parameters from the previous
                    ' row would shift the positional binding.
                    daData.cloneCommand.Transaction = trans
                    daData.cloneCommand.Parameters.Clear()
                    ' Each copied data row gets a fresh key, while the database copies the
                    ' remaining fields from the row identified by @old_data_id.
                    daData.cloneCommand.Parameters.AddWithValue("@new_data_id", Guid.NewGuid)
                    daData.cloneCommand.Parameters.AddWithValue("@new_finanaliz_id", newFinanalizID)
                    daData.cloneCommand.Parameters.AddWithValue("@old_data_id", drData.data_id)
                    daData.cloneCommand.ExecuteNonQuery()
                Next

                ' Закрытие транзакции 
                trans.Commit()

            Catch ex As Exception

                trans.Rollback()

                Throw New BOException("Ошибка при копировании записи финансового анализа.", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Copies every record of ManProcID to NewManProcID with new ids, then copies each record's
        ''' data rows through FinanalizDataBO.MoveAll. The source records are only read here, never
        ''' deleted.
        ''' </summary>
        Public Shared Sub MoveAll(ByVal ManProcID As Guid, ByVal NewManProcID As Guid)
            ' The source list is read before any insert, outside every transaction below.
            Dim ds As FinanalizDS = FinanalizBO.GetList(ManProcID)
            Dim dsNew As New FinanalizDS
            Dim dr As FinanalizDS.FinanalizRow
            Dim row As FinanalizDS.FinanalizRow
            ' Each record is inserted in its own transaction, and FinanalizDataBO.MoveAll then
            ' runs for it outside that transaction. A failure partway through keeps the records
            ' already copied.
            For Each row In ds.Finanaliz
                dr = FinanalizBO.NewFinanalizRow(dsNew)
                Dim i As Integer
                ' Both rows belong to the FinanalizDS type, so their column indexes line up one to
                ' one.
                For i = 0 To dsNew.Finanaliz.Columns.Count - 1
                    dr(i) = row(i)
                    ' This overwrites the copied source key on every pass, so after the loop the
                    ' row carries a new id instead of the source id.
                    dr.finanaliz_id = Guid.NewGuid
                Next
                ' The only field changed from the source row besides the key.
                dr.manproc_id = NewManProcID
                dsNew.Finanaliz.AddFinanalizRow(dr)

                Dim trans As OleDbTransaction = Nothing
                Try
                    Dim dao As New FinanalizDAO(DBCommon.g_Connection)
                    trans = DBCommon.g_Connection.BeginTransaction(IsolationLevel.ReadCommitted)

                    dao.insertCommand.Transaction = trans
                    ' Only rows in the Added state reach the insert command. Because of the
                    ' AcceptChanges call below, that is just the row added in this pass.
                    dao.oleDBDA.Update(dsNew.Finanaliz.GetChanges(DataRowState.Added))
                    trans.Commit()
                    ' Without this, the next pass would find earlier rows still marked Added and
                    ' insert them again under the same keys.
                    dsNew.AcceptChanges()
                Catch ex As Exception
                    trans.Rollback()
                    Throw New BOException("Ошибка при переводе записи финансового анализа.", ex)
                End Try

                ' Copy Data
                FinanalizDataBO.MoveAll(row.finanaliz_id, dr.finanaliz_id)
            Next
        End Sub

    End Class
End Namespace
