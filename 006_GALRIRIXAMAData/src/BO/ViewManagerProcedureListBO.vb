' Builds procedure lists for managers by adding WHERE conditions to the DAO's base select command
' and filling a viewManagerProcedureListDS. Both methods take the connection from the caller.
' showClosed = False limits the result to open procedures, and True applies no closed filter.
Imports System.Data.OleDb
Imports System.Text
Imports GALRIRIX.AMA.Data.DAO
Imports GALRIRIX.AMA.Data.DAO.DBCommon

Namespace BO
Public Class ViewManagerProcedureListBO


	''' <summary>
	''' Получение полного списка процедур финуправляющих
	''' </summary>
	''' <param name="conn">подключение</param>
	''' <param name="showClosed">Отображать закрытые</param>
	''' <returns>Список процедур финуправляющих</returns>
	Public Shared Function GetManagerProcedureList(ByVal conn As IDbConnection,
													   ByVal showClosed As Boolean) As viewManagerProcedureListDS
		Try
			Dim dao = New ViewManagerProcedureListDAO(conn)

			' Mapping the adapter's default "Table" result onto ViewManagerProcedureList makes
			' Fill put the rows into the dataset's typed table.
			dao.oleDBDA.TableMappings.Clear()
			dao.oleDBDA.TableMappings.Add("Table", "ViewManagerProcedureList")

			dao.oleDBDA.SelectCommand = dao.selectManagerProcedureList

			If (Not showClosed) Then
				' The bound value is showClosed itself, which is False on this branch, so only
				' rows with MP.closed = false remain. The appended text assumes the base query has
				' no WHERE clause of its own.
				dao.oleDBDA.SelectCommand.CommandText += " WHERE MP.closed = @closed"
				dao.oleDBDA.SelectCommand.AddWithValue("@closed", DBValue(showClosed))
			End If

			Dim ds As New viewManagerProcedureListDS
			dao.oleDBDA.Fill(ds)
			Return ds
		Catch ex As Exception
			Throw New BOException("Произошла ошибка при получении списка процедур", ex)
		End Try
	End Function

	''' <summary>
	''' Получение списка процедур потенциального финуправляющего по его ключевому <paramref name="managerId"/>
	''' </summary>
	''' <param name="conn">Подключение</param>
	''' <param name="showClosed">Показывать закрытые</param>
	''' <param name="managerId">Идентификатор финуправляющего</param>
	Public Shared Function GetManagerProcedureListByManager(ByVal conn As IDbConnection, ByVal showClosed As Boolean, _
	                                                      ByVal managerId As Guid) As viewManagerProcedureListDS
		Try
			Dim dao = New ViewManagerProcedureListDAO(conn)

			dao.oleDBDA.SelectCommand = dao.selectManagerProcedureList
			' The manager condition is always present, so the closed check is added with AND.
			' Parameters are added in the same order as their placeholders, manager_id and then
			' closed.
			Dim whereClause As New StringBuilder(String.Empty)

			whereClause.Append(" WHERE MP.manager_id = @manager_id")
			dao.oleDBDA.SelectCommand.AddWithValue("@manager_id", DBValue(managerId))

			If (Not showClosed) Then
				whereClause.Append(" AND MP.closed = @closed")
				dao.oleDBDA.SelectCommand.AddWithValue("@closed", DBValue(showClosed))
			End If

			' The clause is appended to the command text of the command held by this DAO instance,
			' after its parameters have been bound.
			dao.oleDBDA.SelectCommand.CommandText += whereClause.ToString
			Dim ds As New viewManagerProcedureListDS
			dao.oleDBDA.Fill(ds)
			Return ds
		Catch ex As Exception
			Throw New BOException("Произошла ошибка при получении списка процедур", ex)
		End Try
	End Function
End Class
End Namespace
