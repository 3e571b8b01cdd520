' Reads and writes construction-site buildings through a new BuildingDAO on the shared
' DB.g_Connection for each call. The readers fill a typed BuildingDS through the DAO's adapter,
' and most of them then build each row's fulladdress. The writers work inside ReadCommitted
' transactions. Create and GetByManProcWithClaimsOnly can join a transaction the caller passes in,
' and in that case the caller commits or rolls back. Two numbering helpers give the next building
' number for a procedure and check whether a number is already used. Failures inside the try
' blocks are rethrown as BOException, with the original exception kept as the inner one.
Namespace BO
Public Class BuildingBO
	''' <summary>
	''' Shared logger. Only GetById writes to it, logging a warning on each call.
	''' </summary>
	Private Shared _opLog As log4net.ILog = Common.OptimizationLog.Log

#Region "Методы для работы со зданиями должника"
    ''' <summary>
    ''' Получение справочника всех зданий
    ''' </summary>
    Public Shared Function GetAll() As BuildingDS
        Try
			'0. Создание DAO
            Dim da As New Data.DAO.BuildingDAO(DB.g_Connection)
            Dim ds As New BuildingDS

			'1. Загрузка списка зданий должника
			da.oleDBDA.SelectCommand = da.SelectAllCommand
			' The adapter's select command is replaced before filling, so the same DAO type serves
			' every query in this class.
			da.oleDBDA.Fill(ds)

			'1.1 Расчет полного адреса
			FillFullAddress(ds)

			'1.2 Возврат данных
			GetAll = ds
		Catch ex As Exception
            Throw New BOException("Ошибка при получении списка зданий", ex)
        End Try
    End Function

    ''' <summary>
    ''' Получение всех зданий должника по процедуре
    ''' </summary>
    Public Shared Function GetByManProc(ByVal manproc_id As System.Guid) As BuildingDS
        Try
            '0. Создание DAO
            Dim da As New Data.DAO.BuildingDAO(DB.g_Connection)
            Dim ds As New BuildingDS

            da.oleDBDA.SelectCommand = da.SelectByManProcID
            ' The procedure id is sent through DBCommon.DBValue, like every other parameter here.
            da.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manproc_id))
            da.oleDBDA.Fill(ds)

			'1.1 Расчет полного адреса
			FillFullAddress(ds)

			'1.2 Возврат данных
			GetByManProc = ds
        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка зданий по процедуре", ex)
        End Try
    End Function


	''' <summary>
	''' Получение всех зданий должника по процедуре для которых есть требования в реестре 
	''' </summary>
	Public Shared Function GetByManProcWithClaimsOnly(ByVal manproc_id As System.Guid,
													  Optional ByVal tr As IDbTransaction = Nothing) As BuildingDS

		Dim da As Data.DAO.BuildingDAO
		Dim ds As BuildingDS
		Dim local_tr As IDbTransaction = Nothing

		Try

			'0. Создание DAO
			da = New Data.DAO.BuildingDAO(DB.g_Connection)
			' A caller's transaction is reused as it is. Otherwise one is opened here so that the
			' fill runs at ReadCommitted on the shared connection.
			If tr Is Nothing Then local_tr = DB.g_Connection.BeginTransaction(IsolationLevel.ReadCommitted) Else local_tr = tr
			ds = New BuildingDS

			da.oleDBDA.SelectCommand = da.SelectByManProcWithClaimsOnly
			da.oleDBDA.SelectCommand.Transaction = local_tr
			da.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manproc_id))
			da.oleDBDA.Fill(ds)

			If tr Is Nothing Then
				local_tr.Commit()
				' Setting local_tr to Nothing after the commit keeps the catch block from rolling
				' back a transaction that has already been committed.
				local_tr = Nothing
			End If

			'1.1 Расчет полного адреса
			FillFullAddress(ds)

			'1.2 Возврат данных
			GetByManProcWithClaimsOnly = ds
		Catch ex As Exception
			' Rollback only happens for a transaction opened here, and only if BeginTransaction
			' succeeded and it was not yet committed.
			If tr Is Nothing AndAlso local_tr IsNot Nothing Then local_tr.Rollback()
			Throw New BOException("Ошибка при получении списка зданий по процедуре", ex)
		End Try
	End Function

	''' <summary>
	''' Получение здания по записи в реестре
	''' </summary>
	Public Shared Function GetByRegistry(registry_id As Guid) As BuildingDS.BuildingRow
		Try
			'0. Создание DAO
			Dim da As New Data.DAO.BuildingDAO(DB.g_Connection)
			Dim ds As New BuildingDS

			da.oleDBDA.SelectCommand = da.SelectByRegistry
			da.oleDBDA.SelectCommand.AddWithValue("@registry_id", DBCommon.DBValue(registry_id))
			da.oleDBDA.Fill(ds)

			'1.1 Расчет полного адреса
			FillFullAddress(ds)

			'1.2 Возврат данных
			If ds.Building.Count > 0 Then
				' Only the first matching row is returned. When nothing matches, the result is
				' Nothing rather than an empty set.
				Return ds.Building(0)
			Else
				Return Nothing
			End If

		Catch ex As Exception
			Throw New BOException("Ошибка при получении списка зданий по записи кредитора", ex)
		End Try
	End Function

	Public Shared Function GetByDeptorID(ByVal deptor_id As System.Guid) As BuildingDS

		Try
			'0. Создание DAO
			Dim ds As New BuildingDS
			Dim da As New Data.DAO.BuildingDAO(DB.g_Connection)

			da.oleDBDA.SelectCommand = da.SelectByDeptorID
			da.oleDBDA.SelectCommand.AddWithValue("@deptor_id", DBCommon.DBValue(deptor_id))
			' Unlike the other readers, this one does not call FillFullAddress, so fulladdress is
			' left as loaded.
			da.oleDBDA.Fill(ds)
			GetByDeptorID = ds
		Catch ex As Exception
			Throw New BOException("Ошибка при получении списка зданий по предприятию", ex)
		End Try

	End Function

	''' <summary>
	''' Получение новой строки данных
	'''</summary>
	Public Shared Function NewBuildingRow(ByVal ds As BuildingDS) As BuildingDS.BuildingRow
		' The typed NewBuildingRow only creates a detached row, and the caller has to add it to
		' the table. The id is assigned here so that Create can return it after insertion.
		NewBuildingRow = ds.Building.NewBuildingRow()
		NewBuildingRow.building_id = System.Guid.NewGuid()
	End Function

    ''' <summary>
    ''' Создание записи об одном здании
    ''' </summary>
    Public Shared Function Create(ByVal ds As BuildingDS,
                                  Optional ByVal tr As IDbTransaction = Nothing) As Guid

        '0. Создание DAO
        Dim da As New Data.DAO.BuildingDAO(DB.g_Connection)

        Try
            '1. Запись нового здания в основной БД
            If tr Is Nothing Then
                da.trans = da.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            Else
                da.trans = tr
            End If
            ' Only the insert command is enlisted, because only Added rows are sent below.
            da.oleDBDA.InsertCommand.Transaction = da.trans

            ' GetChanges hands a copy to the adapter, so the rows in ds keep their Added state
            ' after the insert.
            da.oleDBDA.Update(ds.Building.GetChanges(DataRowState.Added))

            ' Because ds still holds the Added rows, a second GetChanges finds them again. The id
            ' returned is that of the first added row, even when several were inserted. If no row
            ' was added, GetChanges yields Nothing and the call fails into the catch block.
            Dim resultRow As BuildingDS.BuildingRow = ds.Building.GetChanges(DataRowState.Added).Rows(0)
            ' When the caller supplied tr, committing is left to the caller.
            If tr Is Nothing Then da.trans.Commit()
            Create = resultRow.building_id

        Catch ex As Exception
            If tr Is Nothing Then
                ' Rollback happens only for a transaction opened here. A caller's transaction is
                ' left for the caller to handle.
                If Not da.trans Is Nothing Then da.trans.Rollback()
            End If
            Throw New BOException("Ошибка при создании здания", ex)
        End Try
    End Function

    ''' <summary>
    ''' Обновление информации о здании
    ''' </summary>
    Public Shared Sub Update(ByVal ds As BuildingDS)
        Dim da As Data.DAO.BuildingDAO = Nothing
        Try
            da = New Data.DAO.BuildingDAO(DB.g_Connection)
            da.trans = da.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            da.oleDBDA.UpdateCommand.Transaction = da.trans
            ' Only Modified rows are written. Added or deleted rows in ds are ignored by this
            ' method.
            Dim modifiedDS As DataSet = ds.GetChanges(DataRowState.Modified)
            da.oleDBDA.Update(modifiedDS)

            da.trans.Commit()
        Catch ex As Exception
            ' da or da.trans can still be Nothing if the DAO constructor or BeginTransaction
            ' failed, so both are checked before rolling back.
            If da IsNot Nothing AndAlso da.trans IsNot Nothing Then da.trans.Rollback()
            Throw New BOException("Ошибка при обновлении здания", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Удаление информации о здании
    ''' </summary>
    ''' <param name="building_id">Здание для удаления</param>
    Public Shared Sub Delete(building_id As Guid)
        Dim da As Data.DAO.BuildingDAO = Nothing
        Try
            da = New Data.DAO.BuildingDAO(DB.g_Connection)
            da.trans = da.conn.BeginTransaction(IsolationLevel.ReadCommitted)

            ' The claims check and the delete share one transaction, so both see the same
            ' committed state. If claims exist, the exception thrown here is caught below, the
            ' transaction is rolled back, and the error is wrapped in BOException.
            If CreditorRegistryBO.ContainsBuilding(building_id, da.trans) Then
                Throw New Exception("По объекту строительства есть требования в реестре.")
            End If

            da.DeleteCommand.Transaction = da.trans
            da.DeleteCommand.Parameters("building_id").Value = DBCommon.DBValue(building_id)
            da.DeleteCommand.ExecuteNonQuery()

            da.trans.Commit()
        Catch ex As Exception
            If da IsNot Nothing AndAlso da.trans IsNot Nothing Then da.trans.Rollback()
            Throw New BOException("Ошибка при удалении здания", ex)
        End Try
    End Sub

	''' <summary>
	''' Получение здания по идентификатору
	''' </summary>
	Public Shared Function GetById(ByVal building_id As System.Guid) As BuildingDS
		' A warning is logged every time, before any database work starts.
		_opLog.WarnFormat("{0} GetById", GetType(BuildingBO).Name)
		Dim da As Data.DAO.BuildingDAO = Nothing

		Try
			'0. Создание DAO
			da = New Data.DAO.BuildingDAO(DB.g_Connection)
			Dim ds As New BuildingDS

			da.oleDBDA.SelectCommand = da.SelectCommand
			da.oleDBDA.SelectCommand.AddWithValue("@building_id", DBCommon.DBValue(building_id))
			da.oleDBDA.Fill(ds)

			'1.1 Расчет полного адреса
			FillFullAddress(ds)

			'1.2 Возврат данных
			GetById = ds

		Catch ex As Exception
			Throw New BOException("Ошибка при получении здания", ex)
		End Try
	End Function

	''' <summary>
	''' Получение здания по имени
	''' </summary>
	Public Shared Function GetByName(ByVal buildingName As String) As BuildingDS

		Try
			'0. Создание DAO
			Dim da As New Data.DAO.BuildingDAO(DB.g_Connection)
			Dim ds As New BuildingDS

			da.oleDBDA.SelectCommand = da.selectByName
			' The name is matched by the DAO's selectByName query, and every returned row gets its
			' fulladdress.
			da.oleDBDA.SelectCommand.AddWithValue("@name", DBCommon.DBValue(buildingName))
			da.oleDBDA.Fill(ds)

			'1.1 Расчет полного адреса
			FillFullAddress(ds)

			'1.2 Возврат данных
			GetByName = ds

		Catch ex As Exception
			Throw New BOException("Ошибка при получении здания по наименованию", ex)
		End Try
	End Function

	''' <summary>
	''' The address parts are joined in a fixed order: post index, province, city, then street
	''' address. For example, post_index "101000", province "", city "A" and address "B" give
	''' "101000, A, B".
	''' </summary>
	Private Shared Sub FillFullAddress(ByVal ds As BuildingDS)
		For Each row As BuildingDS.BuildingRow In ds.Building
			row.fulladdress = row.post_index
			AddAddressField(row, row.province)
			AddAddressField(row, row.city)
			AddAddressField(row, row.address)
		Next
	End Sub

	Private Shared Sub AddAddressField(ByVal row As BuildingDS.BuildingRow, field As String)
		' A separator is added only when both the new part and the text built so far are
		' non-empty. This way an empty post index or province adds no leading or doubled commas.
		' For example, post_index "" and province "P" give "P".
		If Not String.IsNullOrEmpty(field) And Not String.IsNullOrEmpty(row.fulladdress) Then
			row.fulladdress &= ", "
		End If
		row.fulladdress &= field
	End Sub

	Public Shared Function GetNextBuildingNumber(manprocID As Guid) As Long
		Try
			Dim da As New Data.DAO.BuildingDAO(DB.g_Connection)
			da.SelectMaxBuildingNumber.AddWithValue("@manproc_id", DBCommon.DBValue(manprocID))
			Dim result As Object = da.SelectMaxBuildingNumber.ExecuteScalar()
			' With no buildings in the procedure, the maximum comes back as DBNull and numbering
			' starts at 1.
			If result Is DBNull.Value Then
				Return 1
			End If
			' Otherwise the next number is one more than the current maximum. For example, a
			' maximum of 7 gives 8.
			Return CLng(result) + 1
		Catch ex As Exception
			Throw New BOException("Ошибка при получении максимального номера здания для процедуры", ex)
		End Try
	End Function

	Public Shared Function IsBuildingNumberExists(number As Long, manprocID As Guid,
												  Optional buildingID As Guid = Nothing) As Boolean
		Try
			Dim da As New Data.DAO.BuildingDAO(DB.g_Connection)
			da.SelectIsExistsBuildingNumber.AddWithValue("@number", DBCommon.DBValue(number))
			da.SelectIsExistsBuildingNumber.AddWithValue("@manproc_id", DBCommon.DBValue(manprocID))
			' buildingID defaults to the value of an unset Guid when omitted, and it is sent
			' together with the number and the procedure.
			da.SelectIsExistsBuildingNumber.AddWithValue("@building_id", DBCommon.DBValue(buildingID))

			Dim result As Object = da.SelectIsExistsBuildingNumber.ExecuteScalar()
			' Any non-zero count from the query means the number is already taken.
			Return CLng(result) <> 0
		Catch ex As Exception
			Throw New BOException("Ошибка при проверке существования номера здания", ex)
		End Try
	End Function

#End Region

	Public Shared Sub CreateBuilding(buildingDs As BuildingDS, creditorregistryDs As CreditorRegistryDS, local_trans As IDbTransaction)
		Dim buildingDao As New DAO.BuildingDAO(DB.g_Connection)
		buildingDao.InsertCommand.Transaction = local_trans
	End Sub


End Class
End Namespace
