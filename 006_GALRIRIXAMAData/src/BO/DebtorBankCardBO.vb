' Business-layer operations on debtor bank card records: inserting, updating, deleting and
' changing a card's status, plus reading cards by debtor, id or account number and listing card
' numbers and measure strings. Every method builds its own DebtorBankCardDAO, attaches parameters
' to one of its commands or its data adapter, and runs it. Write methods open a ReadCommitted
' transaction on the DAO's connection, commit on success and roll back in the catch. Any failure
' is rethrown as a BOException that keeps the original exception as its inner exception.
Imports System.Collections.Generic
Imports GALRIRIX.AMA.Settings.Config
Imports GALRIRIX.AMA.Common
Imports GALRIRIX.AMA.Data.DAO
Imports log4net

Namespace BO
Public Class DebtorBankCardBO
  Private Shared _opLog As ILog = OptimizationLog.Log

  ''' <summary>
  ''' NewRow only creates a detached row with a new Guid key. The caller must fill it and add it to
  ''' the DebtorBankCard table, or Create will not see it as an added row.
  ''' </summary>
  Public Shared Function NewDebtorBankCardRow(ds As DebtorBankCardDS) As DebtorBankCardDS.DebtorBankCardRow
    Dim newRow = ds.DebtorBankCard.NewDebtorBankCardRow
    newRow.card_id = Guid.NewGuid
    Return newRow
  End Function

  Public Shared Function Create(ds As DebtorBankCardDS) As Guid
    Dim cardId As Guid
    Dim DAO As DebtorBankCardDAO = Nothing
    Try
      DAO = New DebtorBankCardDAO(DB.g_Connection)
      DAO.trans = DAO.conn.BeginTransaction(IsolationLevel.ReadCommitted)
      DAO.oleDBDA.InsertCommand.Transaction = DAO.trans
      ' Only rows in the Added state are sent, so only the adapter's InsertCommand is enlisted in
      ' the transaction. GetChanges returns Nothing when nothing was added, and cardId then keeps
      ' its default value.
      Dim dt = ds.DebtorBankCard.GetChanges(DataRowState.Added)
      If Not IsNothing(dt) Then
        DAO.oleDBDA.Update(dt)
        ' If several rows were added, all of them are inserted, but only the key of the first one
        ' is returned.
        cardId = CType(dt.Rows(0), DebtorBankCardDS.DebtorBankCardRow).card_id
      End If
      DAO.trans.Commit()
    Catch ex As Exception
      DAO.trans.Rollback()
      Throw New BOException("Ошибка при создании банковской карты предприятия", ex)
    End Try
    Return cardId
  End Function

  Public Shared Sub Update(ds As DebtorBankCardDS)
    Dim DAO As DebtorBankCardDAO = Nothing
    Try
      DAO = New DebtorBankCardDAO(DB.g_Connection)
      DAO.trans = DAO.conn.BeginTransaction(IsolationLevel.ReadCommitted)
      DAO.oleDBDA.UpdateCommand.Transaction = DAO.trans
      ' Changes are taken from the whole dataset but restricted to Modified rows. That matches
      ' enlisting only the UpdateCommand, so added or deleted rows are not written here.
      Dim changes = ds.GetChanges(DataRowState.Modified)
      If Not IsNothing(changes) Then DAO.oleDBDA.Update(changes)
      DAO.trans.Commit()
    Catch ex As Exception
      DAO.trans.Rollback()
      Throw New BOException("Ошибка при обновлении банковских карт предприятия", ex)
    End Try
  End Sub

  Public Shared Sub Delete(cardId As Guid)
    Dim DAO As DebtorBankCardDAO = Nothing
    Try
      DAO = New DebtorBankCardDAO(DB.g_Connection)
      DAO.trans = DAO.conn.BeginTransaction(IsolationLevel.ReadCommitted)
      DAO.DeleteCommand.Transaction = DAO.trans
      ' Deletes by key with the DAO's own command rather than through the adapter, so no dataset
      ' is needed.
      DAO.DeleteCommand.Parameters("card_id").Value = DBCommon.DBValue(cardId)
      DAO.DeleteCommand.ExecuteNonQuery()
      DAO.trans.Commit()
    Catch ex As Exception
      DAO.trans.Rollback()
      Throw New BOException("Ошибка при удалении банковских карт предприятия", ex)
    End Try
  End Sub

  Public Shared Function GetByDebtorId(debtorId As Guid, Optional conn As IDbConnection = Nothing) As DebtorBankCardDS
    Try
      ' A caller can pass its own connection to run the query there; otherwise the shared
      ' connection is used.
      If conn Is Nothing Then conn = DB.g_Connection
      Dim DAO As New DebtorBankCardDAO(conn)
      Dim ds As New DebtorBankCardDS
      ' The adapter's SelectCommand is swapped for the debtor query before its parameter is added,
      ' and Fill then loads the matching rows into a new dataset.
      DAO.oleDBDA.SelectCommand = DAO.SelectAllCommand
      DAO.oleDBDA.SelectCommand.AddWithValue("@debtor_id", DBCommon.DBValue(debtorId))
      DAO.oleDBDA.Fill(ds)
      Return ds
    Catch ex As Exception
      Throw New BOException("Ошибка при получении списка банковских карт предприятия", ex)
    End Try
  End Function

  Public Shared Function GetById(cardId As Guid) As DebtorBankCardDS
    ' Each call writes a warning entry to the optimization log naming the class and method, as
    ' GetByAccountNumber, GetMeasures and GetCardNums also do.
    _opLog.WarnFormat("{0} GetById", GetType(DebtorBankCardBO).Name)
    Try
      Dim DAO As New DebtorBankCardDAO(DB.g_Connection)
      Dim ds As New DebtorBankCardDS
      DAO.oleDBDA.SelectCommand = DAO.SelectCommand
      DAO.oleDBDA.SelectCommand.AddWithValue("@card_id", DBCommon.DBValue(cardId))
      DAO.oleDBDA.Fill(ds)
      Return ds
    Catch ex As Exception
      Throw New BOException("Ошибка при получении банковской карты предприятия", ex)
    End Try
  End Function

  Public Shared Sub UpdateBankCardState(cardId As Guid, cardStatus As CardStatus)
    Dim DAO As DebtorBankCardDAO = Nothing
    Try
      DAO = New DebtorBankCardDAO(DB.g_Connection)
      DAO.trans = DAO.conn.BeginTransaction(IsolationLevel.ReadCommitted)
      DAO.updateCardStateCommand.Transaction = DAO.trans
      ' Status is bound before the card id; keep this order in line with the command's parameter
      ' layout.
      DAO.updateCardStateCommand.AddWithValue("@card_status", DBCommon.DBValue(cardStatus))
      DAO.updateCardStateCommand.AddWithValue("@card_id", DBCommon.DBValue(cardId))
      DAO.updateCardStateCommand.ExecuteNonQuery()
      DAO.trans.Commit()
    Catch ex As Exception
      DAO.trans.Rollback()
      Throw New BOException("Ошибка при обновлении состояния банковской карты предприятия", ex)
    End Try
  End Sub

  Public Shared Function HasCard(cardNum As String) As Boolean
    Try
      Dim DAO As Object = New DebtorBankCardDAO(DB.g_Connection)
      ' The Using block disposes the DAO's count command once the check finishes.
      Using countByCardNumCommand As IDbCommand = DAO.countByCardNumCommand
        countByCardNumCommand.AddWithValue("@card_num", DBCommon.DBValue(cardNum))
        ' The scalar count is converted to Integer; any count above zero means a card with this
        ' number is already stored.
        Return CInt(DAO.countByCardNumCommand.ExecuteScalar()) > 0
      End Using
    Catch ex As Exception
      Throw New BOException("Ошибка при проверке наличия банковской карты", ex)
    End Try
  End Function

  Public Shared Function GetByAccountNumber(accountNumber As String, debtorId As Guid) As DebtorBankCardDS
    _opLog.WarnFormat("{0} GetByAccountNumber", GetType(DebtorBankCardBO).Name)
    Try
      Dim DAO As New DebtorBankCardDAO(DB.g_Connection)
      Dim ds As New DebtorBankCardDS
      ' Filters by both account number and debtor, so the same account under another debtor is not
      ' returned.
      DAO.oleDBDA.SelectCommand = DAO.selectByAccountCommand
      DAO.oleDBDA.SelectCommand.AddWithValue("@account_num", DBCommon.DBValue(accountNumber))
      DAO.oleDBDA.SelectCommand.AddWithValue("@debtor_id", DBCommon.DBValue(debtorId))
      DAO.oleDBDA.Fill(ds)
      Return ds
    Catch ex As Exception
      Throw New BOException("Ошибка при получении банковских карт по номеру банковского счёта должника", ex)
    End Try
  End Function

  ''' <summary>
  ''' As an iterator, the body runs only when the caller enumerates. The query, and any BOException,
  ''' happen during enumeration, not at the call. The reader stays open until enumeration ends or
  ''' the enumerator is disposed.
  ''' </summary>
  Public Shared Iterator Function GetMeasures() As IEnumerable(Of String)
    _opLog.WarnFormat("{0} GetMeasures", GetType(DebtorBankCardBO).Name)
    Try
      Dim DAO As New DebtorBankCardDAO(DB.g_Connection)
      Using cmd As IDbCommand = DAO.selectMeasuresCommand
        Using reader As IDataReader = cmd.ExecuteReader
        While reader.Read
          ' Null and blank values are skipped; for rows NULL, "  " and "x", only "x" is yielded.
          If Not reader.IsDBNull(0) AndAlso Not String.IsNullOrWhiteSpace(reader.GetString(0)) Then
            Yield reader.GetString(0)
          End If
        End While
        End Using
      End Using
    Catch ex As Exception
      Throw New BOException("Ошибка при получении предпринятых мер в отношении карты", ex)
    End Try
  End Function

  ''' <summary>
  ''' Same lazy pattern as GetMeasures, limited to one debtor's cards with null and blank numbers
  ''' skipped.
  ''' </summary>
  Public Shared Iterator Function GetCardNums(debtorId As Guid) As IEnumerable(Of String)
    _opLog.WarnFormat("{0} GetCardNums", GetType(DebtorBankCardBO).Name)
    Try
      Dim DAO As New DebtorBankCardDAO(DB.g_Connection)
      Using cmd As IDbCommand = DAO.selectCardNumsCommand
        cmd.AddWithValue("@debtor_id", DBCommon.DBValue(debtorId))
        Using reader As IDataReader = cmd.ExecuteReader
        While reader.Read
          If Not reader.IsDBNull(0) AndAlso Not String.IsNullOrWhiteSpace(reader.GetString(0)) Then
            Yield reader.GetString(0)
          End If
        End While
        End Using
      End Using
    Catch ex As Exception
      Throw New BOException("Ошибка при получении списка карт должника", ex)
    End Try
  End Function
End Class
End Namespace
