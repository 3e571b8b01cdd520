' Static business methods over document parameter values, each building a DocumentParamValuesDAO
' on the shared DB.g_Connection. Writes open a ReadCommitted transaction on the DAO's connection
' and attach it to the adapter command that will run. They then push only the rows in the matching
' state and commit, rolling back on any failure. Reads point the adapter's SelectCommand at one of
' the DAO's prepared commands, add the key parameters and fill a DocumentParamValuesDS. Every
' failure surfaces as a BOException carrying the original exception.
Imports GALRIRIX.AMA.Common

Namespace BO
	Public Class DocumentParamValuesBO
		Public Shared Sub Create(ByVal ds As DocumentParamValuesDS)
			Dim dao As GALRIRIX.AMA.Data.DAO.DocumentParamValuesDAO = Nothing
			Try
				dao = New DAO.DocumentParamValuesDAO(DB.g_Connection)
				dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
				dao.oleDBDA.InsertCommand.Transaction = dao.trans
				' GetChanges returns a copy holding only the Added rows, so ds itself keeps those
				' rows in the Added state after the commit. With no added rows it returns Nothing,
				' the Update call fails, and control reaches the rollback path.
				dao.oleDBDA.Update(ds.DocumentParamValues.GetChanges(DataRowState.Added))
				dao.trans.Commit()
			Catch ex As Exception
				' The guard covers a failure that happens before the DAO or its transaction
				' exists, when there is nothing to roll back.
				If dao IsNot Nothing AndAlso dao.trans IsNot Nothing Then dao.trans.Rollback()
				Throw New BOException("Ошибка при создании параметра документа", ex)
			End Try
		End Sub

		Public Shared Sub Update(ByVal ds As DocumentParamValuesDS)
			Dim dao As GALRIRIX.AMA.Data.DAO.DocumentParamValuesDAO = Nothing
			Try
				dao = New DAO.DocumentParamValuesDAO(DB.g_Connection)
				dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
				' Only UpdateCommand joins the transaction, which matches the Modified-only change
				' set pushed next.
				dao.oleDBDA.UpdateCommand.Transaction = dao.trans
				dao.oleDBDA.Update(ds.DocumentParamValues.GetChanges(DataRowState.Modified))
				dao.trans.Commit()
			Catch ex As Exception
				If dao IsNot Nothing AndAlso dao.trans IsNot Nothing Then dao.trans.Rollback()
				Throw New BOException("Ошибка при создании параметра документа", ex)
			End Try
		End Sub

		Public Shared Function GetAll() As DocumentParamValuesDS
			Try
				Dim dao As New DAO.DocumentParamValuesDAO(DB.g_Connection)
				Dim ds As New DocumentParamValuesDS
				dao.oleDBDA.SelectCommand = dao.SelectAllCommand

				dao.oleDBDA.Fill(ds)
				Return ds
			Catch ex As Exception
				Throw New BOException("Ошибка при получении параметров документов", ex)
			End Try
		End Function

		Public Shared Function GetByAction(ByVal manproc_id As Guid, ByVal action_id As Guid) As DocumentParamValuesDS
			Try
				Dim dao As New DAO.DocumentParamValuesDAO(DB.g_Connection)
				Dim ds As New DocumentParamValuesDS
				dao.oleDBDA.SelectCommand = dao.SelectCommand
				dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manproc_id))
				dao.oleDBDA.SelectCommand.AddWithValue("@action_id", DBCommon.DBValue(action_id))

				dao.oleDBDA.Fill(ds)
				Return ds
			Catch ex As Exception
				Throw New BOException("Ошибка при получении параметров документов", ex)
			End Try
		End Function

		''' <summary>
		''' Unlike the other readers, this fills the caller's dataset and returns nothing, so
		''' fetched rows are added to whatever ds already holds.
		''' </summary>
		Public Shared Sub GetByParam(ByVal manproc_id As Guid, ByVal action_id As Guid, ByVal document_id As Guid, ByVal param_id As Guid, ByVal ds As DocumentParamValuesDS)
			Try
				Dim dao As New DAO.DocumentParamValuesDAO(DB.g_Connection)
				dao.oleDBDA.SelectCommand = dao.SelectByParamCommand
				dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manproc_id))
				dao.oleDBDA.SelectCommand.AddWithValue("@action_id", DBCommon.DBValue(action_id))
				dao.oleDBDA.SelectCommand.AddWithValue("@document_id", DBCommon.DBValue(document_id))
				dao.oleDBDA.SelectCommand.AddWithValue("@param_id", DBCommon.DBValue(param_id))
				dao.oleDBDA.Fill(ds)
			Catch ex As Exception
				Throw New BOException("Ошибка при получении параметров документов", ex)
			End Try
		End Sub

		Public Shared Function GetByDocument(manproc_id As Guid, action_id As Guid, document_id As Guid) As DocumentParamValuesDS
			Try
				Dim dao As New DAO.DocumentParamValuesDAO(DB.g_Connection)
				Dim ds As New DocumentParamValuesDS
				dao.oleDBDA.SelectCommand = dao.SelectByDocumentCommand
				dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manproc_id))
				dao.oleDBDA.SelectCommand.AddWithValue("@action_id", DBCommon.DBValue(action_id))
				dao.oleDBDA.SelectCommand.AddWithValue("@document_id", DBCommon.DBValue(document_id))
				dao.oleDBDA.Fill(ds)
				Return ds
			Catch ex As Exception
				Throw New BOException("Ошибка при получении параметров документов", ex)
			End Try
		End Function

	End Class

End Namespace
