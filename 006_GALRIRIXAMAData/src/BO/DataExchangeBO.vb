' Creates, reads and updates the data exchange settings rows for each procedure through
' DataExchangeDAO, configuring its adapter or prepared commands before running them. Most methods
' default to the shared DB.g_Connection, and some accept a caller's connection or transaction so
' they can join a larger unit of work. A write either opens its own ReadCommitted transaction and
' commits or rolls it back, or uses a transaction passed in and leaves commit and rollback to the
' caller. Errors raised inside the try blocks are rethrown as BOException with the original
' exception as the inner cause.
Imports System.Text
Imports AMA.Domain
Imports GALRIRIX.AMA.Data.DAO
Imports GALRIRIX.AMA.Data.DAO.DataExchange
Namespace BO
Public Class DataExchangeBO

#Region " Поля "
	Protected Shared ReadOnly Log As log4net.ILog = log4net.LogManager.GetLogger(GetType(DataExchangeBO))
#End Region

	''' <summary>
	''' Only builds a detached row from the table schema; it joins the table when the caller passes
	''' it to AddDataExchangeRow.
	''' </summary>
	Public Shared Function NewDataExchangeRow(ByVal ds As DataExchangeDS) As DataExchangeDS.DataExchangeRow
		Return ds.DataExchange.NewDataExchangeRow
	End Function

	'Создание записи
	Public Shared Sub CreateNew(ByVal manProcId As Guid, Optional ByVal tr As IDbTransaction = Nothing)

		' Declared outside Try so the Catch block can reach its transaction. When tr is given, the
		' insert runs inside it and this method neither commits nor rolls back; otherwise the
		' method owns a new transaction on the shared connection.
		Dim m_DAO As DataExchangeDAO = Nothing

		Try
			m_DAO = New DataExchangeDAO(DB.g_Connection)
			If tr Is Nothing Then
				m_DAO.trans = DB.g_Connection.BeginTransaction(IsolationLevel.ReadCommitted)
			Else
				m_DAO.trans = tr
			End If
			' A new row starts with every exchange flag off, the outcome source undefined and no
			' data mart hash, so a new procedure exchanges nothing until its settings are changed.
			Dim ds = New DataExchangeDS
			Dim row = NewDataExchangeRow(ds)
			row.manproc_id = manProcId
			row.is_use_access_available = False
			row.is_use_data_mart = False
			row.is_use_data_mart_report = False
			row.is_use_data_mart_km = False
			row.is_use_data_mart_rtt = False
			row.send_km_for_bidding = False
			row.outcome_source_type = OutcomeSourceType.UnidefinedInfo
			row.Setdata_mart_xml_hashNull()
			' Enlists the insert command in the transaction before Update, so the insert belongs
			' to the unit of work that is committed or rolled back below.
			m_DAO.oleDBDA.InsertCommand.Transaction = m_DAO.trans
			ds.DataExchange.AddDataExchangeRow(row)
			' GetChanges(Added) holds exactly the one row added just above.
			m_DAO.oleDBDA.Update(ds.GetChanges(DataRowState.Added))
			If tr Is Nothing Then
				m_DAO.trans.Commit()
			End If
		Catch ex As Exception
			' A transaction passed in by the caller is never rolled back here; the exception goes
			' up so the caller decides.
			If tr Is Nothing AndAlso m_DAO IsNot Nothing Then
				m_DAO.trans?.Rollback()
			End If
			Throw New BOException("Ошибка при создании данных о согласии с публичными офертами для процедуры", ex)
		End Try

	End Sub

	'Выбор всех записей
	Public Shared Function GetAll() As DataExchangeDS

		' Fills the dataset with every row the DAO's select-all command returns, with no filter.
		Try
			Dim m_DAO As DataExchangeDAO = New DataExchangeDAO(DB.g_Connection)
			Dim ds As DataExchangeDS = New DataExchangeDS

			m_DAO.oleDBDA.SelectCommand = m_DAO.SelectAllCommand
			m_DAO.oleDBDA.Fill(ds)

			Return ds

		Catch ex As Exception
			Throw New BOException("Ошибка при получении данных о согласии всех АУ в БД с публичными офертами", ex)
		End Try

	End Function

	''' <summary>
	''' When conn is Nothing the shared connection is used; the manager id is bound as the parameter
	''' of the procedure list query.
	''' </summary>
	Public Shared Function GetProcedureListByManagerId(ByVal managerId As Guid, Optional conn As IDbConnection = Nothing) As DataExchangeDS
		If conn Is Nothing Then
			conn = DB.g_Connection
		End If

		Try
			Dim m_DAO As DataExchangeDAO = New DataExchangeDAO(conn)
			Dim ds As DataExchangeDS = New DataExchangeDS

			m_DAO.oleDBDA.SelectCommand = m_DAO.selectProcedureListByManagerCommand
			m_DAO.oleDBDA.SelectCommand.AddWithValue("@manager_id", DBCommon.DBValue(managerId))
			m_DAO.oleDBDA.Fill(ds)

			Return ds

		Catch ex As Exception
			Throw New BOException("Ошибка при получении данных о согласии АУ с публичными офертами", ex)
		End Try

	End Function

	''' <summary>
	''' Pages the query text of GetProcedureListByManagerId by appending LIMIT and OFFSET, ten rows
	''' per page with a zero-based index: pageIndex 0 gives OFFSET 0 (rows 1 to 10), and pageIndex 2
	''' gives OFFSET 20 (rows 21 to 30).
	''' </summary>
	Public Shared Function GetProcedureListByManagerIdAndPagePG(ByVal managerId As Guid, ByVal pageIndex As Integer, Optional ByVal conn As IDbConnection = Nothing) As DataExchangeDS
		If conn Is Nothing Then
			conn = DB.g_Connection
		End If
		Dim m_DAO As DataExchangeDAO = New DataExchangeDAO(conn)

		Dim sql As New StringBuilder(m_DAO.selectProcedureListByManagerCommand.CommandText)
		Try
			Dim ds = New DataExchangeDS

			sql.AppendLine($" LIMIT 10 OFFSET {pageIndex * 10}")

			' The combined text is written into the adapter's current select command, which then
			' receives the manager id parameter.
			m_DAO.oleDBDA.SelectCommand.CommandText = sql.ToString()
			m_DAO.oleDBDA.SelectCommand.AddWithValue("@manager_id", DBCommon.DBValue(managerId))
			m_DAO.oleDBDA.Fill(ds)

			Return ds

		Catch ex As Exception
			Throw New BOException("Ошибка при получении данных о согласии АУ с публичными офертами по странице", ex)
		End Try

	End Function

	''' <summary>
	''' Получение списка идентификаторов процедур АУ, которые отправляются на витрину общедоступных процедур.
	''' </summary>
	''' <param name="managerId">Id арбитражного управляющего</param>
	Public Shared Function GetDatamartProceduresGuids(ByVal managerId As Guid, Optional conn As IDbConnection = Nothing) As List(Of Guid)
		' Reads ids straight from a data reader instead of filling a dataset. Only the first
		' column of each row is read, and it must hold a Guid; no matching rows gives an empty
		' list.
		If conn Is Nothing Then
			conn = DB.g_Connection
		End If

		Dim m_DAO = New DataExchangeDAO(conn)

		Try
			Dim res = New List(Of Guid)

			m_DAO.oleDBDA.SelectCommand = m_DAO.selectDatamartProceduresGuids
			m_DAO.oleDBDA.SelectCommand.AddWithValue("@manager_id", DBCommon.DBValue(managerId))

			Using reader = m_DAO.oleDBDA.SelectCommand.ExecuteReader()
				While reader.Read()
					Dim manprocId = reader.GetGuid(0)
					res.Add(manprocId)
				End While
			End Using

			Return res

		Catch ex As Exception
			Throw New BOException("Ошибка при получении идентификаторов процедур отправляемых на витрину", ex)
		End Try
	End Function

	'Выбор списка процедур по признаку разрешения на обмен с ИС Bankro.TECH
	Public Shared Function GetManprocIdListByManagerAndBankrotech(managerId As Guid, Optional conn As IDbConnection = Nothing, Optional tr As IDbTransaction = Nothing) As List(Of Guid)
		' DBCommon.GetConnectionByArgs chooses the connection from conn and tr. The command is
		' bound to tr, which may be Nothing, so the read can run inside the caller's transaction.
		Dim connection As IDbConnection = DBCommon.GetConnectionByArgs(conn, tr)

		Try
			Dim res = New List(Of Guid)
			Dim m_DAO = New DataExchangeDAO(connection)
			' The Using blocks dispose the command and the reader even when reading fails.
			Using selectCmnd As IDbCommand = m_DAO.GetManProcIdListByManagerAndBankrotechCommand(managerId)
				selectCmnd.Transaction = tr
				Using reader = selectCmnd.ExecuteReader()
					While reader.Read()
						res.Add(reader.GetGuid(0))
					End While
				End Using
			End Using
			Return res

		Catch ex As Exception
			Throw New BOException($"Произошла ошибка при получении идентификаторов процедур, для отключения загрузки информации с ИС Bankro.TECH (ID: {managerId}).", ex)
		End Try
	End Function

	'Выбор записи
	Public Shared Function GetByManprocId(ByVal manProcId As Guid) As DataExchangeDS
		Try
			Dim m_DAO As DataExchangeDAO = New DataExchangeDAO(DB.g_Connection)
			Dim ds As DataExchangeDS = New DataExchangeDS
			' Fills the dataset with the rows the DAO's select command returns for the given
			' procedure id.
			m_DAO.oleDBDA.SelectCommand = m_DAO.SelectCommand
			m_DAO.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manProcId))
			m_DAO.oleDBDA.Fill(ds)
			Return ds
		Catch ex As Exception
			Throw New BOException("Ошибка при получении данных о согласии АУ с публичными офертами по процедуре", ex)
		End Try
	End Function

	''' <summary>
	''' Follows the same pattern as GetProcedureListByManagerId but runs the DAO's data exchange
	''' procedures query.
	''' </summary>
	Public Shared Function GetProceduresWithDataExchangeByManager(ByVal managerId As Guid, Optional conn As IDbConnection = Nothing) As DataExchangeDS
		If conn Is Nothing Then
			conn = DB.g_Connection
		End If

		Try
			Dim m_DAO As DataExchangeDAO = New DataExchangeDAO(conn)
			Dim ds As DataExchangeDS = New DataExchangeDS
			m_DAO.oleDBDA.SelectCommand = m_DAO.selectProceduresForDataExchange
			m_DAO.oleDBDA.SelectCommand.AddWithValue("@manager_id", DBCommon.DBValue(managerId))
			m_DAO.oleDBDA.Fill(ds)
			Return ds
		Catch ex As Exception
			Throw New BOException("Ошибка при получении данных о согласии АУ с публичными офертами по процедуре", ex)
		End Try
	End Function

	''' <summary>
	''' Returns the stored outcome source as a plain Integer. A database NULL becomes
	''' OutcomeSourceType.UnidefinedInfo, the same default that CreateNew writes.
	''' </summary>
	Public Shared Function GetOutcomeSourceTypeByManprocID(manprocID As Guid) As Integer
		Try
			Dim m_DAO As DataExchangeDAO = New DataExchangeDAO(DB.g_Connection)
			m_DAO.selectOutcomeSource.AddWithValue("@manproc_id", manprocID)
			Dim val = m_DAO.selectOutcomeSource.ExecuteScalar()
			If Not IsDBNull(val) Then
				Return CInt(val)
			Else
				Return OutcomeSourceType.UnidefinedInfo
			End If
		Catch ex As Exception
			Throw New BOException("Произошла ошибка при получении признака источника оплаты расхода на ЕФРСБ", ex)
		End Try
	End Function

	''' <summary>
	''' Saves only rows in the Modified state; added or deleted rows in ds are not sent. When no row
	''' is modified, GetChanges returns Nothing, Update is skipped and the empty transaction is
	''' still committed.
	''' </summary>
	Public Shared Sub UpdateManagerProcedure(ds As DataExchangeDS)

		Dim m_DAO As DataExchangeDAO = Nothing

		Try

			m_DAO = New DataExchangeDAO(DB.g_Connection)
			m_DAO.trans = m_DAO.conn.BeginTransaction(IsolationLevel.ReadCommitted)
			m_DAO.oleDBDA.UpdateCommand.Transaction = m_DAO.trans

			m_DAO.oleDBDA.UpdateCommand = m_DAO.UpdateCommand
			Dim changes = ds.GetChanges(DataRowState.Modified)
			If changes IsNot Nothing Then
				m_DAO.oleDBDA.Update(changes)
			End If
			m_DAO.trans.Commit()

		Catch ex As Exception
			If m_DAO IsNot Nothing AndAlso m_DAO.trans IsNot Nothing Then
				m_DAO.trans.Rollback()
			End If
			Throw New BOException("Ошибка при обновлении данных о согласии АУ с публичными офертами по процедурам", ex)
		End Try

	End Sub

	''' <summary>
	''' Runs the DAO's hash update command directly instead of through adapter Update. It binds the
	''' hash first and the procedure id second, inside a transaction this method commits or rolls
	''' back.
	''' </summary>
	Public Shared Sub UpdateDataMartFileHash(ByVal hash As String, ByVal manProcId As Guid)

		Dim m_DAO As DataExchangeDAO = Nothing

		Try
			m_DAO = New DataExchangeDAO(DB.g_Connection)
			m_DAO.trans = m_DAO.conn.BeginTransaction(IsolationLevel.ReadCommitted)
			m_DAO.oleDBDA.UpdateCommand = m_DAO.updateDataExchangeHash
			m_DAO.oleDBDA.UpdateCommand.Transaction = m_DAO.trans
			m_DAO.oleDBDA.UpdateCommand.AddWithValue("@data_mart_xml_hash", DBCommon.DBValue(hash))
			m_DAO.oleDBDA.UpdateCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manProcId))
			m_DAO.oleDBDA.UpdateCommand.ExecuteNonQuery()
			m_DAO.trans.Commit()
		Catch ex As Exception
			If m_DAO IsNot Nothing AndAlso m_DAO.trans IsNot Nothing Then
				m_DAO.trans.Rollback()
			End If
			Throw New BOException("Ошибка при сохранении хеша содержимого XML для витрины", ex)
		End Try

	End Sub

	''' <summary>
	''' Creates the finish time parameter typed as DateTime and then sets its value. The transaction
	''' starts only after the parameters are ready, and commit and rollback stay within this method.
	''' </summary>
	Public Shared Sub UpdateDataExchangeFinishTime(ByVal finishTime As DateTime, ByVal manprocId As Guid)
		Dim m_DAO As DataExchangeDAO = Nothing
		Try
			m_DAO = New DataExchangeDAO(DB.g_Connection)
			m_DAO.updateFinishTime.AddParameterWithoutValue("@date_exchange_finish", DbType.DateTime, 0, "date_exchange_finish")
			m_DAO.updateFinishTime.Parameters.Item("@date_exchange_finish").Value = finishTime
			m_DAO.updateFinishTime.AddWithValue("@manproc_id", manprocId)
			m_DAO.trans = m_DAO.conn.BeginTransaction(IsolationLevel.ReadCommitted)
			m_DAO.updateFinishTime.Transaction = m_DAO.trans
			m_DAO.updateFinishTime.ExecuteNonQuery()
			m_DAO.trans.Commit()
		Catch ex As Exception
			If m_DAO.trans IsNot Nothing Then
				m_DAO.trans.Rollback()
			End If
			Throw New BOException("Произошла ошибка при обновлении времени завершения обмена данных для процедуры", ex)
		End Try
	End Sub


	''' <summary>
	''' Отключить Bankro.TECH для процедуры
	''' </summary>
	Public Shared Sub SetFalseBankrotech(manprocId As Guid, Optional conn As IDbConnection = Nothing, Optional tr As IDbTransaction = Nothing)
		' Runs the prepared command under tr when one is given and does not commit, so the change
		' becomes durable only when the caller commits tr.
		Dim connection As IDbConnection = DBCommon.GetConnectionByArgs(conn, tr)

		Try
			Dim m_DAO As DataExchangeDAO = New DataExchangeDAO(connection)
			Dim cmd As IDbCommand = m_DAO.SetFalseBankrotechCommand(manprocId)
			cmd.Transaction = tr
			cmd.ExecuteNonQuery()
		Catch ex As Exception
			Throw New BOException($"Произошла ошибка при снятии согласия на взаимодействие с ИС Bankro.TECH (ID: {manprocId})", ex)
		End Try
	End Sub


End Class
End Namespace
