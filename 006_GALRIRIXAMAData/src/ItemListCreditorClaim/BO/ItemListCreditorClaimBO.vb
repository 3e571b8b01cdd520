' Reads and writes the links between creditor claims and pledged items through
' ItemListCreditorClaimDAO. Every method builds a fresh DAO on the shared DB.g_Connection; write
' methods either join the caller's transaction or open their own ReadCommitted one, committing or
' rolling back only that own transaction, and wrap any failure in BOException. Reads fill an
' ItemListCreditorClaimDS that callers edit and then pass to Delete or UpdateAll, which push only
' Added or Deleted rows through the adapter.
Imports System
Imports System.Data
Imports log4net
Imports GALRIRIX.AMA.Settings
Imports GALRIRIX.AMA.Data.ItemListCreditorClaim.DAO
Imports GALRIRIX.AMA.Domain.Debtors

Namespace ItemListCreditorClaim.BO
    Public Class ItemListCreditorClaimBO
        ''' <summary>
        ''' Shared logger; only the read path logs before rethrowing.
        ''' </summary>
        Private Shared ReadOnly _log As log4net.ILog = log4net.LogManager.GetLogger(GetType(ItemListCreditorClaimBO))

        Public Sub New()

        End Sub

        ''' <summary>
        ''' Получение Данных из  ItemListCreditorClaim  по  manprocId
        ''' </summary>
        ''' <param name="manProcId">Идентификатор конкурсного производства</param>
        ''' <param name="tr">транзакция</param>
        Public Shared Function GetAllByManProcId(ByVal manProcId As Guid, Optional ByVal tr As IDbTransaction = Nothing) As ItemListCreditorClaimDS
            Dim dao As ItemListCreditorClaimDAO = New ItemListCreditorClaimDAO(DB.g_Connection)
            Try
                Dim ds As ItemListCreditorClaimDS = New ItemListCreditorClaimDS()
                ' The adapter's SelectCommand is replaced with the per-proceeding query before
                ' Fill, so the table holds only rows for manProcId.
                dao.oleDBDA.SelectCommand = dao.SelectAllByManProcIdCommand
                If tr IsNot Nothing Then
                    dao.oleDBDA.SelectCommand.Transaction = tr
                End If
                dao.oleDBDA.SelectCommand.AddParameterWithValue("@manproc_id", manProcId, DbType.Guid)
                dao.oleDBDA.Fill(ds)
                Return ds
            Catch ex As Exception
                _log.Error("Произошла ошибка при получении залогового имущества по требованию", ex)
                Throw New BOException("Произошла ошибка при получении залогового имущества по требованию", ex)
            End Try
        End Function

        ''' <summary>
        ''' Создание новой связки между требованием и имуществом
        ''' ! Без пересоздания связей  методы передназначен, для связки реестровых требований
        ''' </summary>
        ''' <param name="claimId">Идентификатор требования</param>
        ''' <param name="itemId">Идентификатор имущества</param>
        ''' <param name="tr">транзакция</param>
        Public Shared Sub CreateNewLinkBetweenClaimAndItem(ByVal claimId As Guid, ByVal itemId As Guid, Optional ByVal tr As IDbTransaction = Nothing)
            Dim dao As ItemListCreditorClaimDAO = New ItemListCreditorClaimDAO(DB.g_Connection)
            Try
                ' Without a caller transaction this call opens its own on the DAO's connection and
                ' becomes responsible for committing or rolling it back.
                If tr Is Nothing Then
                    dao.trans = dao.conn.BeginTransaction(System.Data.IsolationLevel.ReadCommitted)
                Else
                    dao.trans = tr
                End If
                dao.oleDBDA.InsertCommand = dao.InsertByClaimIdAndItemIdCommand
                dao.oleDBDA.InsertCommand.Transaction = dao.trans
                dao.oleDBDA.InsertCommand.AddParameterWithValue("@claim_id", claimId, DbType.Guid)
                dao.oleDBDA.InsertCommand.AddParameterWithValue("@item_id", itemId, DbType.Guid)
                ' Runs the insert directly instead of through Update, so no dataset is involved.
                dao.oleDBDA.InsertCommand.ExecuteNonQuery()
                ' A caller-supplied transaction is left open; committing it is up to the caller.
                If tr Is Nothing Then dao.trans.Commit()
            Catch ex As Exception
                ' The null-conditional call covers a failure in BeginTransaction itself, when
                ' trans is still Nothing.
                If tr Is Nothing Then dao.trans?.Rollback()
                Throw New BOException("Ошибка при создании связи между требованием и залоговым имуществом", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Удаление новой связки между требованием и имуществом
        ''' ! Без удаления имущества!
        ''' </summary>
        ''' <param name="ds">Датасет данных</param>
        ''' <param name="tr">транзакция</param>
        Public Shared Sub Delete(ByVal ds As ItemListCreditorClaimDS, Optional ByVal tr As IDbTransaction = Nothing)
            Dim dao As ItemListCreditorClaimDAO = New ItemListCreditorClaimDAO(DB.g_Connection)
            Try
                If tr Is Nothing Then
                    dao.trans = dao.conn.BeginTransaction(System.Data.IsolationLevel.ReadCommitted)
                Else
                    dao.trans = tr
                End If
                ' Only DeleteCommand is enlisted, matching the fact that just Deleted rows are
                ' sent below.
                dao.oleDBDA.DeleteCommand.Transaction = dao.trans
                ' GetChanges returns Nothing when no row is in that state, so an unchanged dataset
                ' goes straight to commit; it also returns a copy, so Update accepts changes on
                ' the copy and ds keeps its row states.
                If (ds.ItemListCreditorClaimTable.GetChanges(DataRowState.Deleted) IsNot Nothing) Then
                    dao.oleDBDA.Update(ds.ItemListCreditorClaimTable.GetChanges(DataRowState.Deleted))
                End If
                If tr Is Nothing Then dao.trans.Commit()
            Catch ex As Exception
                If tr Is Nothing Then dao.trans?.Rollback()
                Throw New BOException("Ошибка при удалении связи между залоговым имуществом и требованием", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Обновление всех залоговых обязательств
        ''' </summary>
        ''' <param name="ds">Датасет объектов залогового обязательства </param>
        ''' <param name="tr">транзакция</param>
        Public Shared Sub UpdateAll(ByVal ds As ItemListCreditorClaimDS, Optional ByVal tr As IDbTransaction = Nothing)
            Dim dao As ItemListCreditorClaimDAO = New ItemListCreditorClaimDAO(DB.g_Connection)
            Try
                If tr Is Nothing Then
                    dao.trans = dao.conn.BeginTransaction(System.Data.IsolationLevel.ReadCommitted)
                Else
                    dao.trans = tr
                End If
                dao.oleDBDA.InsertCommand.Transaction = dao.trans
                dao.oleDBDA.DeleteCommand.Transaction = dao.trans
                ' Insertions go first, then deletions; modified rows are never sent, since only
                ' Added and Deleted changes are passed and UpdateCommand is not enlisted.
                If (ds.ItemListCreditorClaimTable.GetChanges(DataRowState.Added) IsNot Nothing) Then
                    dao.oleDBDA.Update(ds.ItemListCreditorClaimTable.GetChanges(DataRowState.Added))
                End If

                If (ds.ItemListCreditorClaimTable.GetChanges(DataRowState.Deleted) IsNot Nothing) Then
                    dao.oleDBDA.Update(ds.ItemListCreditorClaimTable.GetChanges(DataRowState.Deleted))
                End If
                If tr Is Nothing Then dao.trans.Commit()
            Catch ex As Exception
                If tr Is Nothing Then dao.trans?.Rollback()
                Throw New BOException("Ошибка при обновлении залогового обязательства", ex)
            End Try
        End Sub
    End Class
End Namespace
