' Reads and writes commitment rows through a fresh CommitmentDAO on the shared DB.g_Connection in
' each method. Reads fill a new CommitmentDS. Create, Update and Delete each run in a
' read-committed transaction, and Create can join a caller's transaction instead, leaving the
' commit to the caller. Rows meant for Create come from NewCommitmentRow, and every error is
' rethrown as a BOException.
Imports log4net
Imports GALRIRIX.AMA.Data.DAO

Namespace BO
Public Class CommitmentBO

   Public Const Commitment As String = "C"



   Private Shared _opLog As log4net.ILog = Common.OptimizationLog.Log
   Public Shared Function GetAll() As CommitmentDS
      Try
         Dim dao As New CommitmentDAO(DB.g_Connection)
         Dim ds = New CommitmentDS
         dao.oleDBDA.SelectCommand = dao.SelectAllCommand
         ' The appended ORDER BY makes the list come back sorted by commitment_name.
         dao.oleDBDA.SelectCommand.CommandText += " ORDER BY commitment_name ASC"
         dao.oleDBDA.Fill(ds)
         Return ds
      Catch ex As Exception
         Throw New BOException("Ошибка при получении списка обязательств", ex)
      End Try
   End Function

   Public Shared Function GetById(commitment_id As System.Guid) As CommitmentDS
      Dim dao As New CommitmentDAO(DB.g_Connection)
      ' Each GetById call writes a warning-level trace to the optimization log.
      _opLog.WarnFormat("{0} GetById", GetType(CommitmentBO).Name)
      Try
         Dim ds = New CommitmentDS
         dao.oleDBDA.SelectCommand = dao.SelectCommand
         dao.oleDBDA.SelectCommand.AddWithValue("@commitment_id", DBCommon.DBValue(commitment_id))
         ' When no row matches the id, the Commitment table of the returned dataset is simply
         ' empty.
         dao.oleDBDA.Fill(ds)
         Return ds
      Catch ex As Exception
         Throw New BOException("Ошибка при получении обязательства", ex)
      End Try
   End Function

   ''' <summary>
   ''' Only assigns a fresh Guid key; the row is not added to the table, so the caller must add it,
   ''' because Create sends Added rows only.
   ''' </summary>
   Public Shared Function NewCommitmentRow(ds As CommitmentDS) As CommitmentDS.CommitmentRow
      Dim dr As CommitmentDS.CommitmentRow = ds.Commitment.NewCommitmentRow
      dr.commitment_id = Guid.NewGuid
      Return dr
   End Function

   ''' <summary>
   ''' Returns the key of the first added row; when there are no added rows, GetChanges gives
   ''' Nothing and the call fails into the BOException.
   ''' </summary>
   Public Shared Function Create(ds As CommitmentDS, Optional tr As IDbTransaction = Nothing) As Guid
      Dim dao As New CommitmentDAO(DB.g_Connection)
      Dim dr As CommitmentDS.CommitmentRow
      Try
         If tr Is Nothing Then
            dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
         Else
            dao.trans = tr
         End If
         dao.oleDBDA.InsertCommand.Transaction = dao.trans
         dao.oleDBDA.Update(ds.Commitment.GetChanges(DataRowState.Added))
         ' This second GetChanges still finds the row as Added, because Update accepted changes
         ' only on the copy returned by the first call.
         dr = CType(ds.Commitment.GetChanges(DataRowState.Added).Rows(0), CommitmentDS.CommitmentRow)
         ' The commit happens only when this method opened the transaction; with a caller's
         ' transaction, committing is left to the caller.
         If tr Is Nothing Then
            dao.trans.Commit()
         End If
         Return dr.commitment_id
      Catch ex As Exception
         If tr Is Nothing Then
            dao.trans?.Rollback()
         ElseIf Not dao Is Nothing AndAlso Not dao.trans Is Nothing Then
            dao.trans.Rollback()
         End If

         Throw New BOException("Ошибка при обновлении обязательства", ex)
      End Try
   End Function

   Public Shared Sub Update(ds As CommitmentDS)
      Dim dao As CommitmentDAO = Nothing
      Try
         dao = New CommitmentDAO(DB.g_Connection)
         dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
         dao.oleDBDA.UpdateCommand.Transaction = dao.trans
         ' Only Modified rows are sent, so added or deleted rows in ds are ignored; with none
         ' modified, the empty transaction is still committed.
         Dim changes = ds.GetChanges(DataRowState.Modified)
         If changes IsNot Nothing Then
            dao.oleDBDA.Update(changes)
         End If
         dao.trans.Commit()
      Catch ex As Exception
         dao?.trans?.Rollback()
         Throw New BOException("Ошибка при обновлении обязательства", ex)
      End Try
   End Sub

   Public Shared Function IsNonVoting(commitment_id As Guid) As Boolean
      Dim dao As New CommitmentDAO(DB.g_Connection)
      Try
         dao.GetNonVotingByIdCommand.AddWithValue("@commitment_id", commitment_id)
         Dim obj = dao.GetNonVotingByIdCommand.ExecuteScalar
         ' A DBNull result counts as voting; with no matching row, ExecuteScalar gives Nothing,
         ' and CBool turns that into False as well.
         If IsDBNull(obj) Then
            Return False
         End If
         Return CBool(obj)
      Catch ex As Exception
         Throw New BOException("Ошибка при получении признака не голосующего вида обязательства", ex)
      End Try
   End Function

   Public Shared Sub Delete(commitment_id As Guid)
      Dim dao As New CommitmentDAO(DB.g_Connection)
      Try
         dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
         dao.DeleteCommand.Transaction = dao.trans
         dao.DeleteCommand.AddWithValue("@commitment_id", DBCommon.DBValue(commitment_id))
         ' An id that matches no row affects nothing, and the transaction still commits without
         ' error.
         dao.DeleteCommand.ExecuteNonQuery()
         dao.trans.Commit()
      Catch ex As Exception
         dao.trans?.Rollback()
         Throw New BOException("Ошибка при удалении обязательства", ex)
      End Try
   End Sub

End Class

End Namespace
