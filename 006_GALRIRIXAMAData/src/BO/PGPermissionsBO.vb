' Decides, on a PostgreSQL server, whether a database role may update the database. A role passes
' if it is a superuser, or if every table, view and sequence in the public schema is owned by the
' role itself or by a group that lists it as a member. HasPermissionToUpdateDB runs the private
' helpers inside one read-committed transaction, and each helper takes its connection from that
' transaction; it commits, then compares the owners in memory. IsSuperuser is a separate lighter
' check that reads only the superuser flag. Errors are rethrown as BOException with the original
' exception inside.
Namespace BO
Public Class PGPermissionsBO

	''' <summary>
	''' ExecuteScalar yields Nothing when no role has that name, and CBool turns that into False, so
	''' an unknown user counts as not a superuser just like a NULL flag does.
	''' </summary>
	Public Shared Function IsSuperuser(conn As IDbConnection, username As String, Optional tr As IDbTransaction = Nothing) As Boolean
		Dim cmdText As String = "SELECT rolsuper FROM pg_catalog.pg_roles WHERE rolname = @rolname"
		Try
			Using cmd As IDbCommand = conn.CreateCommand()
				cmd.CommandText = cmdText
				cmd.AddWithValue("@rolname", username)
				' The command joins the caller's transaction only when one is passed; otherwise it
				' runs on the connection on its own.
				If (tr IsNot Nothing) Then
					cmd.Transaction = tr
				End If
                Dim result As Object = cmd.ExecuteScalar()
                If (Not IsDBNull(result)) Then
                    Return CBool(result)
				Else
					Return False
				End If

			End Using
		Catch ex As Exception
			Throw New BOException("Произошла ошибка при получении данных является ли пользователь суперпользователем", ex)
		End Try
	End Function

	Public Shared Function HasPermissionToUpdateDB(conn As IDbConnection, username As String) As Boolean
		Dim tr As IDbTransaction = Nothing
		Try
			' One transaction covers the role, group and owner reads, so all three come from the
			' same connection and isolation level.
			tr = conn.BeginTransaction(IsolationLevel.ReadCommitted)
			Dim roleInfo As PGRoleDS.RoleRow = GetRoleInfo(username, tr)
			' A superuser needs no ownership check, so the method commits and returns before the
			' group and owner queries run.
			If (roleInfo.rolsuper) Then
				tr.Commit()
				Return True
			End If
			Dim groupsData As Dictionary(Of String, Int32()) = GetGroupsData(tr)
			Dim tableObjectsOwners As PGObjectsOwnerDS = GetTablesObjectsOwnersList(tr)
			Dim userGroups As IEnumerable(Of String) = GetUserGroups(roleInfo, groupsData)
			tr.Commit()

			' Any owner that is neither the user nor one of the user's groups fails the whole
			' check. For example, user "app" in group "admins" passes with owners {"app",
			' "admins"}, but a single table owned by "postgres" returns False. An empty public
			' schema returns True.
			For Each objectsOwner As PGObjectsOwnerDS.ObjectsOwnerRow In tableObjectsOwners.ObjectsOwner
				If Not userGroups.Contains(objectsOwner.owner) AndAlso objectsOwner.owner <> username Then
					Return False
				End If
			Next
			Return True

		Catch ex As Exception
			If (tr IsNot Nothing) Then
				tr.Rollback()
			End If
			Throw New BOException("Произошла ошибка при проверке наличия прав на обновление базы данных", ex)
		End Try
	End Function

	' Получение данных о пользователе СУБД
	Private Shared Function GetRoleInfo(username As String, tr As IDbTransaction) As PGRoleDS.RoleRow
		Dim cmdText As String = "SELECT oid, rolname, rolsuper FROM pg_catalog.pg_roles WHERE rolname = @rolname"
		Dim conn As IDbConnection = tr.Connection
		Try
			Using cmd As IDbCommand = conn.CreateCommand()
				cmd.CommandText = cmdText
				cmd.Transaction = tr
				cmd.AddWithValue("@rolname", username)
                Dim da As IDbDataAdapter = conn.GetAdapter()
                ' Fill names its first result table "Table", so this mapping sends the rows into
                ' the typed Role table of PGRoleDS.
                da.TableMappings.Add("Table", "Role")
                Dim ds As New PGRoleDS
                da.SelectCommand = cmd
                da.Fill(ds)
                ' Returns the first matching row, or Nothing when the role does not exist.
                If ds.Role.Count > 0 Then
                    Return ds.Role(0)
                Else
                    Return Nothing
                End If
            End Using
		Catch ex As Exception
			Throw New BOException("Произошла ошибка при получении данных о пользователе базы PostgreSQL", ex)
		End Try
	End Function

	' Получение информации о группах и членах групп
	Private Shared Function GetGroupsData(tr As IDbTransaction) As Dictionary(Of String, Int32())
		' pg_group gives each group name together with grolist, an array of the member role oids
		' that GetUserGroups later searches.
		Dim cmdText As String = "SELECT groname, grolist FROM pg_catalog.pg_group"
        Dim DBGroupsData As New Dictionary(Of String, Int32())
		Dim conn As IDbConnection = tr.Connection
		Try
			Using cmd As IDbCommand = conn.CreateCommand()
				cmd.CommandText = cmdText
				cmd.Transaction = tr
				Using reader As IDataReader = cmd.ExecuteReader()
					While (reader.Read())
						Dim groupName As String = reader.GetString(0)
                        Dim groupMembers As Object = reader.GetValue(1)
                        ' If a group name repeats, only its first row is kept, so Add never throws
                        ' on a duplicate key.
                        If (Not DBGroupsData.ContainsKey(groupName)) Then
                            ' A NULL member list becomes an empty array, so Contains in
                            ' GetUserGroups works on every entry without a null check.
                            If (Not IsDBNull(groupMembers)) Then
                                DBGroupsData.Add(groupName, DirectCast(groupMembers, Int32()))
                            Else
                                DBGroupsData.Add(groupName, New Int32(-1) {})
                            End If
                        End If
                    End While
					reader.Close()
				End Using
			End Using
            Return DBGroupsData
        Catch ex As Exception
			Throw New BOException("Произошла ошибка при получении данных о членах групп", ex)
		End Try
	End Function

	' Получение списка владельцев объектов текущей базы данных
    Private Shared Function GetTablesObjectsOwnersList(tr As IDbTransaction) As PGObjectsOwnerDS
        ' UNION merges the owners of tables, views and sequences into one result and also removes
        ' identical rows.
        Dim cmdText As String = "SELECT pt.tableowner as ""owner"", pt.tablename as objectname, 'table' as objecttype " &
                                "FROM pg_catalog.pg_tables pt WHERE pt.schemaname = @schemaname " &
                                "UNION " &
                                "SELECT pv.viewowner as ""owner"", pv.viewname as objectname, 'view' as objecttype " &
                                "FROM pg_catalog.pg_views pv WHERE pv.schemaname = @schemaname " &
                                "UNION " &
                                "SELECT ps.sequenceowner as ""owner"", ps.sequencename as objectname, 'sequence' as objecttype " &
                                "FROM pg_catalog.pg_sequences ps WHERE ps.schemaname = @schemaname"
        Dim conn As IDbConnection = tr.Connection
		Try
			Using cmd As IDbCommand = conn.CreateCommand()
				cmd.CommandText = cmdText
                cmd.Transaction = tr
                ' Only objects in the public schema are checked; owners in other schemas are
                ' ignored.
                cmd.AddWithValue("@schemaname", "public")
                Dim ds As New PGObjectsOwnerDS
                Dim da As IDbDataAdapter = conn.GetAdapter()
                da.SelectCommand = cmd
                da.TableMappings.Add("Table", "ObjectsOwner")
                da.Fill(ds)
                Return ds
            End Using
		Catch ex As Exception
			Throw New BOException("Произошла ошибка при получении списка владельцев объектов текущей базы данных", ex)
		End Try
	End Function

	' Получение списка групп, в которые входит пользователь
	Private Shared Function GetUserGroups(role As PGRoleDS.RoleRow, groupsData As Dictionary(Of String, Int32())) As IEnumerable(Of String)
		Dim list As New List(Of String)()
		For Each key As String In groupsData.Keys
			' Membership is matched by the role's oid. For example, oid 16384 against grolist {10,
			' 16384} adds that group.
			If (groupsData(key).Contains(role.oid)) Then
				list.Add(key)
			End If
		Next
		Return list
	End Function

End Class
End Namespace
