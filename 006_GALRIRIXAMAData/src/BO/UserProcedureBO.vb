' Manages the links between users and procedures, reading them into a UserProcedureDS and adding
' or removing them on the shared g_Connection. Each query method builds a fresh UserProcedureDAO,
' puts the needed command on its data adapter, binds the id parameters and fills a new dataset.
' Write operations come in pairs: a public overload opens a ReadCommitted transaction, commits or
' rolls back, and wraps errors in BOException. The other overload takes the caller's transaction
' so several changes can share it. Update and Create turn isassign flags in a dataset into Delete
' and Add calls.
Imports GALRIRIX.AMA.Data.DAO
Imports GALRIRIX.AMA.Data.DAO.DBCommon
Imports System.Data.OleDb
Imports log4net
Namespace BO
Public Class UserProcedureBO
	Protected Shared _log As ILog = LogManager.GetLogger("UserProcedureBO")

	Public Shared Function All() As UserProcedureDS
		Try
			Dim userprocDAO As New UserProcedureDAO(g_Connection)
			Dim userprocDS As New UserProcedureDS
			userprocDAO.oleDBDA.SelectCommand = userprocDAO.SelectAllCommand
			userprocDAO.oleDBDA.Fill(userprocDS)
			Return userprocDS
		Catch ex As Exception
			Throw New BOException("Ошибка при получении списка процедур пользователя", ex)
		End Try
	End Function

	''' <summary>
	''' Closed = True returns every linked procedure, open or closed. Closed = False keeps only rows
	''' whose m_closed is false.
	''' </summary>
	Public Shared Function AllProcedureByUser(ByVal UserID As System.Guid, Optional ByVal Closed As Boolean = True) As UserProcedureDS
		Try
			Dim userprocDAO As New UserProcedureDAO(g_Connection)
			Dim userprocDS As New UserProcedureDS
			userprocDAO.oleDBDA.SelectCommand = userprocDAO.SelectAllProcedureByUser
			userprocDAO.SelectAllProcedureByUser.AddWithValue("@user_id", DBValue(UserID))
			userprocDAO.oleDBDA.Fill(userprocDS)
			' Full names are built before the open-only filter, so the merged copy already carries
			' m_fullname.
			FillManagerFullName(userprocDS)
			If Closed Then
				Return userprocDS
			Else
				Dim userProcByOpened As New UserProcedureDS
				' DataTable.Select returns the matching rows, and Merge copies them into a new
				' dataset, so the caller gets a separate UserProcedureDS rather than a filtered
				' view.
				userProcByOpened.Merge(userprocDS.UserProcedure.Select("m_closed=false"))
				Return userProcByOpened
			End If
		Catch ex As Exception
			Throw New BOException("Ошибка при получении списка процедур пользователя", ex)
		End Try
	End Function

	''' <summary>
	''' When trans is given, the insert joins it and the caller commits or rolls back. Without it,
	''' the command runs with no transaction set here.
	''' </summary>
	Public	Shared Sub Add(ByVal ManProcID As Guid, ByVal UserID As Guid, Optional ByRef trans As IDbTransaction = Nothing)
		Dim tr As IDbTransaction = Nothing
		Try
			Dim userprocDAO As New UserProcedureDAO(g_Connection)
			If Not trans Is Nothing Then
				userprocDAO.trans = trans
				userprocDAO.InsertCommand.Transaction = trans
			End If
			userprocDAO.InsertCommand.AddWithValue("@manproc_id", DBValue(ManProcID))
			userprocDAO.InsertCommand.AddWithValue("@user_id", DBValue(UserID))
			userprocDAO.InsertCommand.ExecuteNonQuery()
		Catch ex As Exception
			If Not tr Is Nothing Then tr.Rollback()
			Throw New BOException("Ошибка при добавлении связи процедуры и пользователя", ex)
		End Try
	End Sub

	Public	Shared Sub Delete(ByVal ManProcID As Guid, ByVal UserID As Guid)
		Dim tr As IDbTransaction = g_Connection.BeginTransaction(IsolationLevel.ReadCommitted)
		Try
			Delete(ManProcID, UserID, tr)
			tr.Commit()
		Catch ex As Exception
			tr.Rollback()
			Throw New BOException("Ошибка при удалении связи процедуры и пользователя", ex)
		End Try
	End Sub

	''' <summary>
	''' Runs without its own Try, so any failure reaches the public Delete, Update or Create
	''' wrapper, which rolls back the shared transaction.
	''' </summary>
	Private	Shared Sub Delete(ByVal ManProcID As Guid, ByVal UserID As Guid, ByVal tr As IDbTransaction)

		Dim userprocDAO As New UserProcedureDAO(g_Connection)
		userprocDAO.trans = tr
		userprocDAO.DeleteCommand.Transaction = userprocDAO.trans
		userprocDAO.DeleteCommand.AddWithValue("@manproc_id", DBValue(ManProcID))
		userprocDAO.DeleteCommand.AddWithValue("@user_id", DBValue(UserID))
		userprocDAO.DeleteCommand.ExecuteNonQuery()
	End Sub

	Public	Shared Function RelatedProceduresByUser(ByVal UserID As System.Guid) As UserProcedureDS
		Try
			Dim userprocDAO As New UserProcedureDAO(g_Connection)
			Dim userprocDS As New UserProcedureDS
			userprocDAO.oleDBDA.SelectCommand = userprocDAO.SelectRelatedProcedureByUser
			userprocDAO.SelectRelatedProcedureByUser.AddWithValue("@user_id", DBValue(UserID))
			userprocDAO.oleDBDA.Fill(userprocDS)
			Return userprocDS
		Catch ex As Exception
			Throw New BOException("Ошибка при получении списка процедур пользователя", ex)
		End Try
	End Function

	Public	Shared Function UnrelatedProceduresByUser(ByVal UserID As System.Guid) As UserProcedureDS
		Try
			Dim userprocDAO As New UserProcedureDAO(g_Connection)
			Dim userprocDS As New UserProcedureDS
			userprocDAO.oleDBDA.SelectCommand = userprocDAO.SelectUnrelatedProcedureByUser
			userprocDAO.SelectUnrelatedProcedureByUser.AddWithValue("@user_id", DBValue(UserID))
			userprocDAO.oleDBDA.Fill(userprocDS)
			Return userprocDS
		Catch ex As Exception
			Throw New BOException("Ошибка при получении списка процедур пользователя", ex)
		End Try
	End Function

	Public Shared Sub Update(ByVal origds As UserProcedureDS, ByVal newds As UserProcedureDS, ByVal userid As Guid)
		Dim tr As IDbTransaction = g_Connection.BeginTransaction(IsolationLevel.ReadCommitted)
		Try
			Update(origds, newds, userid, tr)
			tr.Commit()
		Catch ex As Exception
			tr.Rollback()
			Throw New BOException("Ошибка при обновлении списка процедур пользователя", ex)
		End Try
	End Sub

	''' <summary>
	''' Each original row is matched by manproc_id against newds, and only a change in isassign
	''' counts. For example, false to true adds the link and true to false deletes it. Rows whose id
	''' is missing from newds or appears more than once there are skipped.
	''' </summary>
	Public Shared Sub Update(ByVal origds As UserProcedureDS, ByVal newds As UserProcedureDS, ByVal userid As Guid, ByVal tr As IDbTransaction)
		Dim deletedProcedures As New ArrayList
		Dim addedProcedures As New ArrayList
		For Each row As UserProcedureDS.UserProcedureRow In origds.UserProcedure
			Dim manprocid As Guid = row.manproc_id
			Dim rowArr As UserProcedureDS.UserProcedureRow()
			rowArr = newds.UserProcedure.Where(Function(r) r.manproc_id = manprocid).ToArray
			If rowArr.Length = 1 Then
				Dim newRow As UserProcedureDS.UserProcedureRow
				newRow = rowArr(0)
				If newRow.isassign <> row.isassign Then
					If newRow.isassign Then
						addedProcedures.Add(newRow.manproc_id)
					Else
						deletedProcedures.Add(newRow.manproc_id)
					End If
				End If
			End If
		Next
		' All removals run before any additions, and both run inside the same transaction tr.
		For Each manprocid As Guid In deletedProcedures
			Delete(manprocid, userid, tr)
		Next
		For Each manprocid As Guid In addedProcedures
			Add(manprocid, userid, tr)
		Next
	End Sub

	Public	Shared Sub Create(ByVal ds As UserProcedureDS, ByVal userid As Guid)
		Dim tr As IDbTransaction = g_Connection.BeginTransaction(IsolationLevel.ReadCommitted)
		Try
			Create(ds, userid, tr)
			tr.Commit()
		Catch ex As Exception
			tr.Rollback()
			Throw New BOException("Ошибка при обновлении списка процедур пользователя", ex)
		End Try
	End Sub

	''' <summary>
	''' Adds a link for every row flagged isassign and ignores the others. It does not check for
	''' existing links first.
	''' </summary>
	Public Shared Sub Create(ByVal ds As UserProcedureDS, ByVal userid As Guid, ByVal tr As IDbTransaction)
		For Each newuserproc As UserProcedureDS.UserProcedureRow In ds.UserProcedure
			If newuserproc.isassign Then
				Add(newuserproc.manproc_id, userid, tr)
			End If
		Next
	End Sub

	Public Shared Function GetAllProcedures() As UserProcedureDS
		Try
			Dim userprocDAO As New UserProcedureDAO(g_Connection)
			Dim userprocDS As New UserProcedureDS
			userprocDAO.oleDBDA.SelectCommand = userprocDAO.SelectAllProcedures
			userprocDAO.oleDBDA.Fill(userprocDS)
			' Every procedure comes back flagged as not assigned, giving a blank starting set
			' whose flags can later be turned on and passed to Create.
			SetAssign(userprocDS, False)
			Return userprocDS
		Catch ex As Exception
			Throw New BOException("Ошибка при получении списка процедур пользователя", ex)
		End Try
	End Function

    Private Shared Sub SetAssign(ByVal ds As UserProcedureDS, ByVal value As Boolean)
        For Each _row As UserProcedureDS.UserProcedureRow In ds.UserProcedure
            _row.isassign = value
        Next
    End Sub


    ''' <summary>
    ''' Проверка на наличие связки пользователя и процедуры
    ''' </summary>
    ''' <param name="userID">id пользователя</param>
    ''' <param name="manProcID">id процедуры</param>
    ''' <returns>true - если связка создана</returns>
    Public Shared Function CheckUserProcedure(ByVal userID As Guid, ByVal manProcID As Guid) As Boolean
        ' Asks the database for a count rather than loading rows. Any nonzero count, for example
        ' 1, gives True, and 0 gives False.
        Dim dao As UserProcedureDAO = Nothing
        Try
            dao = New UserProcedureDAO(g_Connection)
            dao.SelectUserProcedureCount.AddWithValue("@user_id", userID)
            dao.SelectUserProcedureCount.AddWithValue("@manproc_id", manProcID)

            'Устанавливаем команду для получения количества строк
            dao.oleDBDA.SelectCommand = dao.SelectUserProcedureCount

            'Выполняем запрос, количество строк должно возвращаться скалярно как значение первой строки первого столбца
            Return CLng(dao.oleDBDA.SelectCommand.ExecuteScalar) <> 0

        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка процедур пользователя", ex)
        End Try
    End Function

    Public Shared Function CheckUserManager(ByVal UserId As Guid, ByVal ManagerId As Guid) As Boolean

        Try
            ' Loads all procedures linked to the user and filters them in memory by manager_id.
            ' The method returns True if at least one row matches, and each call queries the
            ' database again.
            Return (RelatedProceduresByUser(UserId).UserProcedure.Select(String.Format("manager_id='{0}'", ManagerId.ToString)).Length > 0)
        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка процедур пользователя", ex)
        End Try
    End Function

    Public Shared Function CheckUserDeptor(ByVal UserId As Guid, ByVal DeptorId As Guid) As Boolean

        Try
            ' Works like CheckUserManager but filters on deptor_id. The Guid is formatted straight
            ' into the filter string.
            Return (RelatedProceduresByUser(UserId).UserProcedure.Select(String.Format("deptor_id='{0}'", DeptorId)).Length > 0)
        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка процедур пользователя", ex)
        End Try
    End Function

    ''' <summary>
    ''' Queries in the reverse direction from RelatedProceduresByUser: the rows are the users linked
    ''' to one procedure.
    ''' </summary>
    Public Shared Function RelatedUserByProcedures(ByVal ManProcID As System.Guid) As UserProcedureDS
        Try
            Dim userprocDAO As New UserProcedureDAO(g_Connection)
            Dim userprocDS As New UserProcedureDS
            userprocDAO.oleDBDA.SelectCommand = userprocDAO.SelectRelatedUserByProcedure
            userprocDAO.SelectRelatedUserByProcedure.AddWithValue("@manproc_id", DBValue(ManProcID))
            userprocDAO.oleDBDA.Fill(userprocDS)
            Return userprocDS
        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка процедур пользователя", ex)
        End Try
    End Function

    ''' <summary>
    ''' Only the middle name is checked for null. Reading a null column of a typed row throws, so an
    ''' empty string takes its place. First and last names must be non-null.
    ''' </summary>
    Public Shared Sub FillManagerFullName(ByVal ds As UserProcedureDS)
        For Each row As UserProcedureDS.UserProcedureRow In ds.UserProcedure
            If Not row.Ism_middlenameNull Then
                row.m_fullname = GALRIRIX.AMA.Common.StringUtils.FullName(row.m_firstname, row.m_middlename, row.m_lastname)
            Else
                row.m_fullname = GALRIRIX.AMA.Common.StringUtils.FullName(row.m_firstname, String.Empty, row.m_lastname)
            End If
        Next
    End Sub

End Class
End Namespace
