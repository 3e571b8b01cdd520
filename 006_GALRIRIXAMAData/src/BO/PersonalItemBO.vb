Namespace BO
Public Class PersonalItemBO

#Region "Declarations"
    Private Shared _opLog As log4net.ILog = Common.OptimizationLog.Log
#End Region 'Declarations

#Region "Methods"

	''' <summary>
	''' Инициализация DataRow
	''' </summary>
	Public Shared Function NewPersonalItemRow(ds As PersonalItemDS, manProcId As Guid) As PersonalItemDS.PersonalItemRow
		' The row is detached and is not yet part of ds.PersonalItem.
		Dim row As PersonalItemDS.PersonalItemRow = ds.PersonalItem.NewPersonalItemRow()
		' Each call gives a new item_id and a new sync_id.
		row.item_id = Guid.NewGuid()
		row.manproc_id = manProcId
		row.sync_id = Guid.NewGuid()
		Return row
	End Function

	''' <summary>
	''' Loads every item of every procedure.
	''' </summary>
	Public Shared Function GetByAll() As PersonalItemDS

		Try
			Dim objDAO As New DAO.PersonalItemDAO(g_Connection)
			Dim ds As New PersonalItemDS
			objDAO.oleDBDA.SelectCommand = objDAO.SelectAllCommand
			objDAO.oleDBDA.Fill(ds)
			Return ds
		Catch exp As Exception
			Throw New BOException("Ошибка при получении объектов имущества гражданина", exp)
		End Try

	End Function

	''' <summary>
	''' Получение объекта имущества гражданина по ID процедуры
	''' </summary>
	''' <param name="manProcID">ID процедуры</param>
	''' <returns>Возвращает таблицу объектов имущества гражданина</returns>
	Public Shared Function GetByManProcId(manProcID As Guid) As PersonalItemDS

		Try
			Dim objDAO As New DAO.PersonalItemDAO(g_Connection)
			objDAO.oleDBDA.SelectCommand = objDAO.SelectByManProcCommand
			objDAO.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manProcID))
			Dim ds As New PersonalItemDS
			objDAO.oleDBDA.Fill(ds)
			Return ds
		Catch exp As Exception
			Throw New BOException("Ошибка при получении объектов конкурсной массы для заданной процедуры для заданной группы", exp)
		End Try

	End Function

	''' <summary>
	''' Получение объекта конкурсной массы по его ID
	''' </summary>
	''' <param name="itemID">ID объекта конкурсной массы</param>
	''' <returns>Возвращает таблицу объектов конкурсной массы</returns>
	Public Shared Function GetById(itemID As Guid) As PersonalItemDS
		' Every call is written to the optimization log at Warn level.
		_opLog.WarnFormat("{0} GetById", GetType(PersonalItemBO).Name)

		Try
			Dim objDAO As New DAO.PersonalItemDAO(g_Connection)
			Dim ds As New PersonalItemDS
			objDAO.oleDBDA.SelectCommand = objDAO.SelectCommand
			objDAO.oleDBDA.SelectCommand.AddWithValue("@item_id", DBCommon.DBValue(itemID))
			objDAO.oleDBDA.Fill(ds)
			Return ds
		Catch exp As Exception
			Throw New BOException("Ошибка при получении информации по объекту.", exp)
		End Try

	End Function

	''' <summary>
	''' Добавление в БД новой записи
	''' </summary>
	''' <param name="ds">Таблица PersonalItemTable, содержащая одну добавляемую строку</param>
	Public Shared Sub Create(ds As PersonalItemDS, Optional ByVal tr As IDbTransaction = Nothing)

		Dim objDAO As DAO.PersonalItemDAO = Nothing
		Try
			objDAO = New DAO.PersonalItemDAO(g_Connection)
			If tr Is Nothing Then
				objDAO.trans = objDAO.conn.BeginTransaction(IsolationLevel.ReadCommitted)
			Else
				objDAO.trans = tr
			End If
			' Only InsertCommand is enlisted, because only added rows reach the adapter.
			objDAO.oleDBDA.InsertCommand.Transaction = objDAO.trans
			' Only rows in Added state are sent, and GetChanges returns Nothing when the table
			' holds none. A row from NewPersonalItemRow counts only after it is added to
			' ds.PersonalItem.
			Dim changes As DataTable = ds.PersonalItem.GetChanges(DataRowState.Added)
			objDAO.oleDBDA.Update(changes)
			' A transaction passed in by the caller is left for the caller to commit or roll
			' back.
			If tr Is Nothing Then objDAO.trans.Commit()
		Catch exp As Exception
			If tr Is Nothing Then objDAO.trans.Rollback()
			Throw New BOException("Ошибка при создании нового объекта конкурсной массы", exp)
		End Try

	End Sub

	''' <summary>
	''' Зменение записи по объекту конкурсной массы
	''' </summary>
	''' <param name="ds">Таблица PersonalItemDS, содержащая одну изменяемую строку</param>
	Public Shared Sub Update(ds As PersonalItemDS, Optional ByVal tr As IDbTransaction = Nothing)

		Dim objDAO As DAO.PersonalItemDAO = Nothing
		Try
			objDAO = New DAO.PersonalItemDAO(g_Connection)
			If tr Is Nothing Then
				objDAO.trans = objDAO.conn.BeginTransaction(IsolationLevel.ReadCommitted)
			Else
				objDAO.trans = tr
			End If
			objDAO.oleDBDA.UpdateCommand.Transaction = objDAO.trans
			' Update(ds) sends every pending change in the data set, but only UpdateCommand is
			' enlisted, so ds is expected to hold modified rows only.
			objDAO.oleDBDA.Update(ds)
			If tr Is Nothing Then objDAO.trans.Commit()
		Catch exp As Exception
			If tr Is Nothing AndAlso objDAO IsNot Nothing AndAlso objDAO.trans IsNot Nothing Then objDAO.trans.Rollback()
			Throw New BOException("Ошибка при обновлении информации об объекте конкурсной массы", exp)
		End Try

	End Sub

	''' <summary>
	''' Удаление объекта конкурсной массы по его ID
	''' </summary>
	''' <param name="itemID">ID объекта конкурсной массы</param>
	''' <returns>Выполняется ли удаление записи</returns>
	Public Shared Function Delete(itemID As Guid) As Integer
		Dim objDAO As DAO.PersonalItemDAO = Nothing
		Try
			objDAO = New DAO.PersonalItemDAO(g_Connection)
			objDAO.trans = objDAO.conn.BeginTransaction(IsolationLevel.ReadCommitted)
			objDAO.DeleteCommand.Transaction = objDAO.trans
			objDAO.DeleteCommand.AddWithValue("@item_id", DBCommon.DBValue(itemID))
			' This is the number of rows removed, which is 0 when no item has this id.
			Dim res As Integer = objDAO.DeleteCommand.ExecuteNonQuery()
			objDAO.trans.Commit()
			Return res
		Catch exp As Exception
			If objDAO IsNot Nothing AndAlso objDAO.trans IsNot Nothing Then objDAO.trans.Rollback()
			Throw New BOException("Ошибка при удалении объекта конкурсной массы", exp)
		End Try
	End Function

#End Region 'Methods

End Class
End Namespace
