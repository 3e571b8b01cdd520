' Static business-layer operations for financial-analysis header records and their per-date data
' rows, all run through DAO commands and data adapters on the shared connection DB.g_Connection.
' Most writes begin a ReadCommitted transaction, attach it to each command they run, commit on
' success, and on failure roll back and rethrow as BOException. Create inserts a header and,
' unless importing, one zero-filled data row per date. Delete removes data rows before their
' header. Clone copies the header and its rows in one transaction, then sets the author through
' GetById and Update. MoveAll copies each header under a new owner and passes its rows to
' FinanalizDataBO.MoveAll, while reads fill a fresh FinanalizDS without a transaction.
Imports GALRIRIX.AMA.Common
Imports GALRIRIX.AMA.Data.BO.FA
Imports GALRIRIX.AMA.Data.DAO
Imports GALRIRIX.AMA.Data.DAO.FA
Imports GALRIRIX.AMA.Domain

Namespace BO.FA

  Public Class FinanalizBO

    ''' <summary>
    ''' Shared optimization logger; in this class only GetById writes to it.
    ''' </summary>
    Private Shared _opLog As log4net.ILog = OptimizationLog.Log

    ''' <summary>
    ''' Returns a detached row that already has a fresh Guid key; the caller must still add it to
    ''' ds.Finanaliz, as MoveAll does with AddFinanalizRow.
    ''' </summary>
    Public Shared Function NewFinanalizRow(ByVal ds As FinanalizDS) As FinanalizDS.FinanalizRow
      Dim dr As FinanalizDS.FinanalizRow = ds.Finanaliz.NewFinanalizRow
      dr.finanaliz_id = Guid.NewGuid
      Return dr
    End Function

    ''' <summary>
    ''' Returns the key of the first added header row. With isImport set, only the header is stored.
    ''' Otherwise one data row is inserted per entry in dates, in the same transaction, so three
    ''' dates give three rows that share finanaliz_id and differ in data_id and date_pick.
    ''' </summary>
    Public Shared Function Create(ByVal ds As FinanalizDS, ByVal dates As ArrayList, Optional ByVal isImport As Boolean = False) As Guid
      Dim bizDAO As FinanalizDAO
      Dim dataDAO As FinanalizDataDAO
      Dim tr As IDbTransaction = Nothing
      Try
        bizDAO = New FinanalizDAO(DB.g_Connection)
        tr = DB.g_Connection.BeginTransaction(IsolationLevel.ReadCommitted)
        bizDAO.InsertCommand.Transaction = tr
        ' Requires at least one Added row in ds.Finanaliz; with none, GetChanges returns Nothing,
        ' this line throws, and the catch rolls back.
        Dim finanalizRow As FinanalizDS.FinanalizRow = ds.Finanaliz.GetChanges(DataRowState.Added).Rows(0)
        ' Sends every added header row, although only the first row's id is used for the data rows
        ' and the return value.
        DbCommandExtension.Update(bizDAO.oleDBDA, ds.Finanaliz.GetChanges(DataRowState.Added))

        Dim finanalizID As Guid = finanalizRow.finanaliz_id

        'Только если не импорт - расчитываем начальные данные
        If isImport Then
          tr.Commit()
          Return finanalizID
        End If

        Dim dt As Date
        ' Every numeric column of each new data row starts at 0.0.
        Const x = 0.0R
        ' With an empty dates list the loop does nothing and only the header is committed.
        For Each dt In dates
          ' A new DAO is built for each date before parameters are added, unlike Clone, which
          ' reuses one command and clears its parameters.
          dataDAO = New FinanalizDataDAO(DB.g_Connection)
          dataDAO.DirectInsertCommand.Transaction = tr

          dataDAO.DirectInsertCommand.AddWithValue("@data_id", DBCommon.DBValue(Guid.NewGuid))
          dataDAO.DirectInsertCommand.AddWithValue("@finanaliz_id", DBCommon.DBValue(finanalizRow.finanaliz_id))
          dataDAO.DirectInsertCommand.AddWithValue("@date_pick", DBCommon.DBValue(dt))
          dataDAO.DirectInsertCommand.AddWithValue("@b1110", DBCommon.DBValue(x))
          dataDAO.DirectInsertCommand.AddWithValue("@b1120", DBCommon.DBValue(x))
          dataDAO.DirectInsertCommand.AddWithValue("@b1130", DBCommon.DBValue(x))
          dataDAO.DirectInsertCommand.AddWithValue("@b1140", DBCommon.DBValue(x))
          dataDAO.DirectInsertCommand.AddWithValue("@b1150", DBCommon.DBValue(x))
          dataDAO.DirectInsertCommand.AddWithValue("@b1160", DBCommon.DBValue(x))
          dataDAO.DirectInsertCommand.AddWithValue("@b1170", DBCommon.DBValue(x))
          dataDAO.DirectInsertCommand.AddWithValue("@b1180", DBCommon.DBValue(x))
          dataDAO.DirectInsertCommand.AddWithValue("@b1190", DBCommon.DBValue(x))
          dataDAO.DirectInsertCommand.AddWithValue("@b1100", DBCommon.DBValue(x))
          dataDAO.DirectInsertCommand.AddWithValue("@b1210", DBCommon.DBValue(x))
          dataDAO.DirectInsertCommand.AddWithValue("@b1220", DBCommon.DBValue(x))
          dataDAO.DirectInsertCommand.AddWithValue("@b1230", DBCommon.DBValue(x))
          dataDAO.DirectInsertCommand.AddWithValue("@b1240", DBCommon.DBValue(x))
          dataDAO.DirectInsertCommand.AddWithValue("@b1250", DBCommon.DBValue(x))
          dataDAO.DirectInsertCommand.AddWithValue("@b1260", DBCommon.DBValue(x))
          dataDAO.DirectInsertCommand.AddWithValue("@b1200", DBCommon.DBValue(x))
          dataDAO.DirectInsertCommand.AddWithValue("@b1600", DBCommon.DBValue(x))
          dataDAO.DirectInsertCommand.AddWithValue("@b1310", DBCommon.DBValue(x))
          dataDAO.DirectInsertCommand.AddWithValue("@b1320", DBCommon.DBValue(x))
          dataDAO.DirectInsertCommand.AddWithValue("@b1340", DBCommon.DBValue(x))
          dataDAO.DirectInsertCommand.AddWithValue("@b1350", DBCommon.DBValue(x))
          dataDAO.DirectInsertCommand.AddWithValue("@b1360", DBCommon.DBValue(x))
          dataDAO.DirectInsertCommand.AddWithValue("@b1370", DBCommon.DBValue(x))
          dataDAO.DirectInsertCommand.AddWithValue("@b1300", DBCommon.DBValue(x))
          dataDAO.DirectInsertCommand.AddWithValue("@b1410", DBCommon.DBValue(x))
          dataDAO.DirectInsertCommand.AddWithValue("@b1420", DBCommon.DBValue(x))
          dataDAO.DirectInsertCommand.AddWithValue("@b1430", DBCommon.DBValue(x))
          dataDAO.DirectInsertCommand.AddWithValue("@b1450", DBCommon.DBValue(x))
          dataDAO.DirectInsertCommand.AddWithValue("@b1400", DBCommon.DBValue(x))
          dataDAO.DirectInsertCommand.AddWithValue("@b1510", DBCommon.DBValue(x))
          dataDAO.DirectInsertCommand.AddWithValue("@b1520", DBCommon.DBValue(x))
          dataDAO.DirectInsertCommand.AddWithValue("@b1530", DBCommon.DBValue(x))
          dataDAO.DirectInsertCommand.AddWithValue("@b1540", DBCommon.DBValue(x))
          dataDAO.DirectInsertCommand.AddWithValue("@b1550", DBCommon.DBValue(x))
          dataDAO.DirectInsertCommand.AddWithValue("@b1500", DBCommon.DBValue(x))
          dataDAO.DirectInsertCommand.AddWithValue("@b1700", DBCommon.DBValue(x))
          dataDAO.DirectInsertCommand.AddWithValue("@b2110", DBCommon.DBValue(x))
          dataDAO.DirectInsertCommand.AddWithValue("@b2120", DBCommon.DBValue(x))
          dataDAO.DirectInsertCommand.AddWithValue("@b2100", DBCommon.DBValue(x))
          dataDAO.DirectInsertCommand.AddWithValue("@b2210", DBCommon.DBValue(x))
          dataDAO.DirectInsertCommand.AddWithValue("@b2220", DBCommon.DBValue(x))
          dataDAO.DirectInsertCommand.AddWithValue("@b2200", DBCommon.DBValue(x))
          dataDAO.DirectInsertCommand.AddWithValue("@b2310", DBCommon.DBValue(x))
          dataDAO.DirectInsertCommand.AddWithValue("@b2320", DBCommon.DBValue(x))
          dataDAO.DirectInsertCommand.AddWithValue("@b2330", DBCommon.DBValue(x))
          dataDAO.DirectInsertCommand.AddWithValue("@b2340", DBCommon.DBValue(x))
          dataDAO.DirectInsertCommand.AddWithValue("@b2350", DBCommon.DBValue(x))
          dataDAO.DirectInsertCommand.AddWithValue("@b2300", DBCommon.DBValue(x))
          dataDAO.DirectInsertCommand.AddWithValue("@b2410", DBCommon.DBValue(x))
          dataDAO.DirectInsertCommand.AddWithValue("@b2421", DBCommon.DBValue(x))
          dataDAO.DirectInsertCommand.AddWithValue("@b2430", DBCommon.DBValue(x))
          dataDAO.DirectInsertCommand.AddWithValue("@b2450", DBCommon.DBValue(x))
          dataDAO.DirectInsertCommand.AddWithValue("@b2460", DBCommon.DBValue(x))
          dataDAO.DirectInsertCommand.AddWithValue("@b2400", DBCommon.DBValue(x))
          dataDAO.DirectInsertCommand.AddWithValue("@b2510", DBCommon.DBValue(x))
          dataDAO.DirectInsertCommand.AddWithValue("@b2520", DBCommon.DBValue(x))
          dataDAO.DirectInsertCommand.AddWithValue("@b2500", DBCommon.DBValue(x))
          dataDAO.DirectInsertCommand.AddWithValue("@b2900", DBCommon.DBValue(x))
          dataDAO.DirectInsertCommand.AddWithValue("@b2910", DBCommon.DBValue(x))
          dataDAO.DirectInsertCommand.AddWithValue("@lease", DBCommon.DBValue(x))
          dataDAO.DirectInsertCommand.AddWithValue("@cr90", DBCommon.DBValue(x))

          ' Each insert runs inside tr, so a failure on any date undoes the header and all earlier
          ' dates.
          dataDAO.DirectInsertCommand.ExecuteNonQuery()

        Next

        tr.Commit()
        Return finanalizID

      Catch ex As Exception
        tr.Rollback()
        Throw New BOException("Ошибка при создании новой записи финансового анализа.", ex)
      End Try

    End Function

    ''' <summary>
    ''' Saves only Modified rows of the whole dataset; added and deleted rows are ignored. Returns
    ''' the adapter's affected-row count, or 0 when nothing is modified.
    ''' </summary>
    Public Shared Function Update(ByVal ds As FinanalizDS) As Integer
      Dim dao As FinanalizDAO = Nothing
      Try
        dao = New FinanalizDAO(DB.g_Connection)
        dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
        dao.oleDBDA.UpdateCommand.Transaction = dao.trans
        Dim changes As DataSet = ds.GetChanges(DataRowState.Modified)
        Dim rowCount As Integer = 0
        If changes IsNot Nothing Then rowCount = dao.oleDBDA.Update(changes)
        dao.trans.Commit()
        Return rowCount
      Catch ex As Exception
        dao.trans.Rollback()
        Throw New BOException("Ошибка при обновлении записи финансового анализа.", ex)
      End Try
    End Function

    ''' <summary>
    ''' Runs UpdateActiveClearCommand with SetValue and ManProcID in its own transaction.
    ''' </summary>
    Public Shared Sub UpdateActiveClear(ByVal ManProcID As Guid, ByVal SetValue As Boolean)
      Dim dao As FinanalizDAO = Nothing
      Try
        dao = New FinanalizDAO(DB.g_Connection)
        dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
        dao.UpdateActiveClearCommand.Transaction = dao.trans
        dao.UpdateActiveClearCommand.AddWithValue("@newvalue", DBCommon.DBValue(SetValue))
        dao.UpdateActiveClearCommand.AddWithValue("@manproc_id", DBCommon.DBValue(ManProcID))
        dao.UpdateActiveClearCommand.ExecuteNonQuery()
        dao.trans.Commit()
      Catch ex As Exception
        dao.trans.Rollback()
        Throw New BOException("Ошибка при обновлении поля Active записей винанализа", ex)
      End Try
    End Sub

    ''' <summary>
    ''' Fills the dataset with the header records whose manproc_id matches.
    ''' </summary>
    Public Shared Function GetList(ByVal ManProcID As Guid) As FinanalizDS
      Try
        Dim dao As New FinanalizDAO(DB.g_Connection)
        Dim ds As New FinanalizDS
        dao.oleDBDA.SelectCommand = dao.SelectAllCommand
        dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(ManProcID))
        dao.oleDBDA.Fill(ds)
        Return ds
      Catch ex As Exception
        Throw New BOException("Ошибка при получении списка записей финансовых анализов.", ex)
      End Try
    End Function


    ''' <summary>
    ''' Uses the search select, which takes no parameters.
    ''' </summary>
    Public Shared Function GetAll() As FinanalizDS
      Try
        Dim dao As New FinanalizDAO(DB.g_Connection)
        Dim ds As New FinanalizDS
        dao.oleDBDA.SelectCommand = dao.SelectAllCommandForSearch
        dao.oleDBDA.Fill(ds)
        Return ds
      Catch ex As Exception
        Throw New BOException("Ошибка при получении списка записей финансовых анализов.", ex)
      End Try
    End Function

    ''' <summary>
    ''' Logs each call at warning level to the optimization log. If no record matches, the returned
    ''' dataset has an empty Finanaliz table.
    ''' </summary>
    Public Shared Function GetById(ByVal FinanalizID As Guid) As FinanalizDS
      _opLog.WarnFormat("{0} GetById", GetType(FinanalizBO).Name)
      Try
        Dim dao As New FinanalizDAO(DB.g_Connection)
        Dim ds As New FinanalizDS
        dao.oleDBDA.SelectCommand = dao.SelectCommand
        dao.oleDBDA.SelectCommand.AddWithValue("@finanaliz_id", DBCommon.DBValue(FinanalizID))
        dao.oleDBDA.Fill(ds)
        Return ds
      Catch ex As Exception
        Throw New BOException("Ошибка при получении записи финансового анализа.", ex)
      End Try
    End Function

    ''' <summary>
    ''' Child data rows are deleted before the header in one transaction. The result counts only
    ''' header rows removed, so an unknown id gives 0, and the data-row delete is still committed.
    ''' </summary>
    Public Shared Function Delete(ByVal FinanalizID As Guid) As Integer
      Dim dataDao As FinanalizDataDAO
      Dim dao As FinanalizDAO

      Dim tr As IDbTransaction = Nothing
      Try
        dataDao = New FinanalizDataDAO(DB.g_Connection)
        dao = New FinanalizDAO(DB.g_Connection)

        tr = DB.g_Connection.BeginTransaction(IsolationLevel.ReadCommitted)
        dataDao.DeleteAllCommand.Transaction = tr
        dataDao.DeleteAllCommand.AddWithValue("@finanaliz_id", DBCommon.DBValue(FinanalizID))
        dataDao.DeleteAllCommand.ExecuteNonQuery()

        dao.DeleteCommand.Transaction = tr
        dao.DeleteCommand.AddWithValue("@finanaliz_id", DBCommon.DBValue(FinanalizID))
        Dim rowCount As Integer = dao.DeleteCommand.ExecuteNonQuery()

        tr.Commit()
        Return rowCount
      Catch ex As Exception
        tr.Rollback()
        Throw New BOException("Ошибка при удалении записи финансовго анализа.", ex)
      End Try
    End Function

    Public Shared Function GetCount(ByVal ManProcID As Guid) As Long
      Try
        Dim dao As New FinanalizDAO(DB.g_Connection)
        dao.SelectCountCommand.AddWithValue("@manproc_id", DBCommon.DBValue(ManProcID))
        Dim obj As Object = dao.SelectCountCommand.ExecuteScalar
        ' An SQL NULL result is reported as 0.
        If IsDBNull(obj) Then Return 0%
        Return CLng(obj)
      Catch ex As Exception
        Throw New BOException("Ошибка при получении числа записей финансового анализа.", ex)
      End Try
    End Function

    ''' <summary>
    ''' The new header's name comes from FinanalizName. Its author is set afterwards, in a separate
    ''' step.
    ''' </summary>
    Public Shared Sub Clone(ByVal FinanalizID As Guid, ByVal FinanalizName As String, ByVal AuthorID As Guid)
      Dim tr As IDbTransaction = Nothing
      Try
        Dim bizDAO As New FinanalizDAO(DB.g_Connection)
        Dim dataDAO As New FinanalizDataDAO(DB.g_Connection)
        tr = DB.g_Connection.BeginTransaction(IsolationLevel.ReadCommitted)

        ' The new key is made here so the header copy and every data-row copy can refer to it.
        Dim NewID As Guid = Guid.NewGuid
        bizDAO.CloneCommand.Transaction = tr
        bizDAO.CloneCommand.AddWithValue("@new_finanaliz_id", DBCommon.DBValue(NewID))
        bizDAO.CloneCommand.AddWithValue("@name", DBCommon.DBValue(FinanalizName))
        bizDAO.CloneCommand.AddWithValue("@old_finanaliz_id", DBCommon.DBValue(FinanalizID))
        bizDAO.CloneCommand.ExecuteNonQuery()

        Dim FinDataDS As New FInanalizDataNbDS
        dataDAO.oleDBDA.SelectCommand = dataDAO.SelectAllCommand
        ' The select is enlisted in the same transaction as the header clone.
        dataDAO.oleDBDA.SelectCommand.Transaction = tr
        dataDAO.oleDBDA.SelectCommand.AddWithValue("@finanaliz_id", DBCommon.DBValue(FinanalizID))
        dataDAO.oleDBDA.Fill(FinDataDS)

        Dim dt As FInanalizDataNbDS.FinanalizDataNbRow
        For Each dt In FinDataDS.FinanalizDataNb
          dataDAO.CloneCommand.Transaction = tr
          ' The command is reused for every row, so the previous row's parameters must be cleared
          ' first.
          dataDAO.CloneCommand.Parameters.Clear()

          dataDAO.CloneCommand.AddWithValue("@new_data_id", Guid.NewGuid)
          dataDAO.CloneCommand.AddWithValue("@new_finanaliz_id", NewID)
          ' Each data row is copied from its old data_id under a fresh data_id and the new header
          ' id.
          dataDAO.CloneCommand.AddWithValue("@old_data_id", dt.data_id)
          dataDAO.CloneCommand.ExecuteNonQuery()

        Next

        tr.Commit()
        ' Clearing tr keeps the catch from rolling back a committed transaction if the author
        ' update below fails.
        tr = Nothing

        ' GetById must return the just-committed row, since index 0 is read directly.
        Dim ds As FinanalizDS = GetById(NewID)
        ds.Finanaliz(0).author = AuthorID
        ' Update runs in its own transaction. If it fails, the copy remains committed with the
        ' source's author.
        Update(ds)

      Catch ex As Exception
        If tr IsNot Nothing Then tr.Rollback()
        Throw New BOException("Ошибка при копировании записи финансового анализа.", ex)
      End Try
    End Sub

    ''' <summary>
    ''' Source records are copied, not deleted. Each header gets a new key and NewManProcID, then
    ''' its data rows are moved to the new key. Each header is committed separately, so a failure
    ''' part-way leaves earlier copies in place.
    ''' </summary>
    Public Shared Sub MoveAll(ByVal ManProcID As Guid, ByVal NewManProcID As Guid)
      Dim ds As FinanalizDS = GetList(ManProcID)
      Dim new_ds As New FinanalizDS

      For Each dr As FinanalizDS.FinanalizRow In ds.Finanaliz
        Dim drnew As FinanalizDS.FinanalizRow = NewFinanalizRow(new_ds)
        ' Copies every column by index, which assumes both rows share the same column layout.
        For i As Integer = 0 To new_ds.Finanaliz.Columns.Count - 1
          drnew.Item(i) = dr.Item(i)
          ' Set after every column copy so the source's finanaliz_id, copied by index, never
          ' survives in the new row.
          drnew.finanaliz_id = Guid.NewGuid
        Next
        drnew.manproc_id = NewManProcID
        new_ds.Finanaliz.AddFinanalizRow(drnew)

        Dim tr As IDbTransaction = Nothing
        Try
          Dim bizDAO As New FinanalizDAO(DB.g_Connection)

          tr = DB.g_Connection.BeginTransaction(IsolationLevel.ReadCommitted)
          bizDAO.InsertCommand.Transaction = tr
          ' Only rows still in Added state are sent. On each pass that is just the row added
          ' above.
          DbCommandExtension.Update(bizDAO.oleDBDA, new_ds.Finanaliz.GetChanges(DataRowState.Added))

          tr.Commit()
          ' Accepting changes marks the inserted row as unchanged, so the next pass does not
          ' insert it again.
          new_ds.AcceptChanges()
        Catch ex As Exception
          tr.Rollback()
          Throw New BOException("Ошибка при переводе записи финансового анализа.", ex)
        End Try

        ' Runs after the header commit, outside this method's transaction, so the new header key
        ' already exists when data rows are moved to it.
        FinanalizDataBO.MoveAll(dr.finanaliz_id, drnew.finanaliz_id)
      Next

    End Sub


    ''' <summary>
    ''' When tr is given, the caller owns it: this method neither commits nor rolls it back.
    ''' Otherwise it opens and ends its own transaction.
    ''' </summary>
    Public Shared Sub UpdateAll(ByVal ds As FinanalizDS, Optional ByVal tr As IDbTransaction = Nothing)
      Dim dao As New FinanalizDAO(DB.g_Connection)
      Try
        If tr Is Nothing Then
          dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
        Else
          dao.trans = tr
        End If

        dao.oleDBDA.InsertCommand.Transaction = dao.trans
        dao.oleDBDA.UpdateCommand.Transaction = dao.trans
        dao.oleDBDA.DeleteCommand.Transaction = dao.trans

        ' Saves added rows, then modified rows, then deleted rows, each group only when GetChanges
        ' finds rows of that state.
        If ds.Finanaliz.GetChanges(DataRowState.Added) IsNot Nothing Then
          DbCommandExtension.Update(dao.oleDBDA, ds.Finanaliz.GetChanges(DataRowState.Added))
        End If

        If ds.Finanaliz.GetChanges(DataRowState.Modified) IsNot Nothing Then
          DbCommandExtension.Update(dao.oleDBDA, ds.Finanaliz.GetChanges(DataRowState.Modified))
        End If

        If ds.Finanaliz.GetChanges(DataRowState.Deleted) IsNot Nothing Then
          DbCommandExtension.Update(dao.oleDBDA, ds.Finanaliz.GetChanges(DataRowState.Deleted))
        End If

        If tr Is Nothing Then dao.trans.Commit()
      Catch ex As Exception
        ' Rolls back only a transaction this method began itself.
        If tr Is Nothing Then
          If dao.trans IsNot Nothing Then dao.trans.Rollback()
        End If
        Throw New BOException("Ошибка при обновлении залогового обязательства", ex)
      End Try

    End Sub

  End Class

End Namespace
