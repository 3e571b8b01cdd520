' Loads and saves suggestion rows through SuggestionDAO on the shared connection DB.g_Connection.
' Create, Update and Delete take an optional transaction: without one they open a ReadCommitted
' transaction and commit or roll back themselves, and with one they join it and leave commit and
' rollback to the caller. Every method except NewSuggestionRow wraps failures in BOException,
' keeping the original as the inner exception. NewSuggestionRow makes a row with a fresh key for
' Create to insert.
Imports GALRIRIX.AMA.Data.Suggestion

Public Class SuggestionBO

	Public Shared Sub Create(ds As SuggestionDS, Optional transaction As IDbTransaction = Nothing)
		Dim dao As New SuggestionDAO(DB.g_Connection)
		Try
			' The method owns the transaction only when none is passed in, and the same check
			' later decides whether to commit or roll back.
			If transaction Is Nothing Then
				dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
			Else
				dao.trans = transaction
			End If
			dao.oleDBDA.InsertCommand.Transaction = dao.trans
			' Only rows added to the Suggestion table are sent, so edited or deleted rows in the
			' same dataset are not written here.
			dao.oleDBDA.Update(ds.Suggestion.GetChanges(DataRowState.Added))
			If transaction Is Nothing Then dao.trans.Commit()
		Catch e As Exception
			' The null check covers a failure in BeginTransaction itself, when no transaction
			' exists yet.
			If transaction Is Nothing Then dao.trans?.Rollback()
			Throw New BOException("Ошибка при создании нового предложения ВУ", e)
		End Try
	End Sub

	Public Shared Function GetAll() As SuggestionDS
		Try
			Dim dao As New SuggestionDAO(DB.g_Connection)
			Dim result As New SuggestionDS
			dao.oleDBDA.SelectCommand = dao.SelectAllCommand
			dao.oleDBDA.Fill(result)
			Return result
		Catch e As Exception
			Throw New BOException("Ошибка при получении всех предложений ВУ", e)
		End Try
	End Function

	Public Shared Function GetById(suggestionId As Guid) As SuggestionDS
		Try
			Dim dao As New SuggestionDAO(DB.g_Connection)
			Dim result As New SuggestionDS
			dao.oleDBDA.SelectCommand = dao.SelectById
			dao.oleDBDA.SelectCommand.AddParameterWithValue("@id_suggestion", suggestionId, DbType.Guid)
			dao.oleDBDA.Fill(result)
			Return result
		Catch e As Exception
			Throw New BOException("Ошибка при получении предложения ВУ по идентификатору", e)
		End Try
	End Function

	Public Shared Sub Update(ds As SuggestionDS, Optional transaction As IDbTransaction = Nothing)
		Dim dao As New SuggestionDAO(DB.g_Connection)
		Try
			If transaction Is Nothing Then
				dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
			Else
				dao.trans = transaction
			End If
			dao.oleDBDA.UpdateCommand.Transaction = dao.trans
			' Modified rows are taken from every table of the dataset, and a dataset with no such
			' rows skips the adapter call.
			Dim changes = ds.GetChanges(DataRowState.Modified)
			If changes IsNot Nothing Then dao.oleDBDA.Update(changes)
			If transaction Is Nothing Then dao.trans.Commit()
		Catch e As Exception
			If transaction Is Nothing Then dao.trans?.Rollback()
			Throw New BOException("Ошибка при создании нового предложения ВУ", e)
		End Try
	End Sub

	Public Shared Sub Delete(suggestionId As Guid, Optional transaction As IDbTransaction = Nothing)
		Dim dao As New SuggestionDAO(DB.g_Connection)
		Try
			If transaction Is Nothing Then
				dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
			Else
				dao.trans = transaction
			End If
			dao.oleDBDA.DeleteCommand.Transaction = dao.trans
			' The delete runs as a direct command and does not go through the adapter's DataRow
			' tracking.
			dao.oleDBDA.DeleteCommand.Parameters("@id_suggestion").Value = suggestionId
			dao.oleDBDA.DeleteCommand.ExecuteNonQuery()
			If transaction Is Nothing Then dao.trans.Commit()
		Catch e As Exception
			If transaction Is Nothing Then dao.trans?.Rollback()
			Throw New BOException("", e)
		End Try
	End Sub

	Public Shared Function NewSuggestionRow(ds As SuggestionDS) As SuggestionDS.SuggestionRow
		' The row is not yet added to the table, so the caller must add it before Create will see
		' it.
		Dim dr As Object = ds.Suggestion.NewSuggestionRow
		dr.id_suggestion = Guid.NewGuid
		Return dr
	End Function

	Public Shared Function IsCustom(suggestionId As Guid) As Boolean
		Dim dao As New SuggestionDAO(DB.g_Connection)
		Try
			dao.GetCustomByIdCommand.AddParameterWithValue("@id_suggestion", suggestionId, DbType.Guid)
			Dim value = dao.GetCustomByIdCommand.ExecuteScalar
			' A NULL value reads as not custom, and so does a missing row, because CType(Nothing,
			' Boolean) gives False.
			If value Is DBNull.Value Then Return False
			Return CType(value, Boolean)
		Catch e As Exception
			Throw New BOException("Ошибка при получении признака на системное предложение ВУ", e)
		End Try
	End Function

End Class
