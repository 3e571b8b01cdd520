' Manages ManagerProcedure rows. Create inserts a row along with its action statuses and
' appointments, and in g_IsProPlus mode a manager–debtor link. Several methods update parts of a
' row, set assembly ids and dates or a court document id. Delete and CascadeDelete remove a
' procedure, and GetAll loads every row. Methods that touch the database build a new
' ManagerProcedureDAO on the shared DB.g_Connection, then attach a transaction to the adapter
' command or single command they run. Where a method accepts an optional transaction it joins the
' caller's, otherwise it opens its own at ReadCommitted and commits or rolls back only that one.
' Failures are rethrown as BOException with the original exception inside. The private Delete
' overload is the shared core that both public deletes call inside the transaction they hold.
Imports log4net
Imports AMA.Domain
Imports GALRIRIX.AMA.Data.DAO
Imports GALRIRIX.AMA.Data.DAO.ManagerProcedure
Imports Newtonsoft.Json
Imports System.Data
Imports GALRIRIX.AMA.Domain.ManagerProcedure

Namespace BO
    Partial Public Class ManagerProcedureBO

        ''' <summary>
        ''' Used by the private Delete to record every procedure it removes.
        ''' </summary>
        Public Shared _log As ILog = LogManager.GetLogger(GetType(ManagerProcedureBO))
        Private Shared _opLog As ILog = Common.OptimizationLog.Log
        Private Shared _lockThis As New Object

        ''' <summary>
        ''' Creates a detached row in ds's ManagerProcedure table with a freshly generated
        ''' manproc_id. The caller fills the remaining columns and adds the row to the table before
        ''' calling Create. Create reads the first row and the first Added row, so the new row
        ''' should be the only one there.
        ''' </summary>
        Public Shared Function NewManagerProcedureRow(ds As ManagerProcedureDS) As ManagerProcedureDS.ManagerProcedureRow
            Dim row As ManagerProcedureDS.ManagerProcedureRow = ds.ManagerProcedure.NewManagerProcedureRow
            row.manproc_id = Guid.NewGuid
            Return row
        End Function

        ''' <summary>
        ''' Inserts the Added ManagerProcedure row and everything that depends on it as one unit,
        ''' then returns the new manproc_id. If ds holds no Added row, GetChanges yields Nothing and
        ''' indexing it fails. That failure is rolled back and rethrown as BOException.
        ''' </summary>
        Public Shared Function Create(ds As ManagerProcedureDS, user As User, Optional ByVal tr As IDbTransaction = Nothing) As Guid
            Dim dao As ManagerProcedureDAO = New ManagerProcedureDAO(DB.g_Connection)
            Dim manager_procedure_id As Guid
            Try
                Dim manproc As ManagerProcedureDS.ManagerProcedureRow = ds.ManagerProcedure(0)
                ' Valid actions for the procedure type are loaded before this method opens its own
                ' transaction. When the caller passed none, this query runs with tr still Nothing.
                ' The same set feeds both the action statuses and the appointments below.
                Dim validActions As ActionDS = ActionBO.GetByProcedureId(manproc.procedure_id, tr)
                If tr Is Nothing Then
                    ' A transaction opened here is one this method owns, and only an owned
                    ' transaction is committed or rolled back below.
                    dao.trans = DB.g_Connection.BeginTransaction(IsolationLevel.ReadCommitted)
                Else
                    dao.trans = tr
                End If
                ' Only the insert command is enlisted, because this path exists to write the new
                ' row.
                dao.oleDBDA.InsertCommand.Transaction = dao.trans
                ' The Added rows are copied out before the adapter runs. Update accepts the
                ' changes, after which the rows are no longer in the Added state.
                Dim added_ds As ManagerProcedureDS.ManagerProcedureDataTable = ds.ManagerProcedure.GetChanges(DataRowState.Added)
                Dim added_row As ManagerProcedureDS.ManagerProcedureRow = added_ds(0)
                dao.oleDBDA.Update(ds)
                ' The id comes from the copied row, which carries the key assigned by
                ' NewManagerProcedureRow.
                manager_procedure_id = added_row.manproc_id
                ' Statuses are keyed by the first row's manproc_id. This matches added_row when
                ' the new row is the table's only or first row.
                ActionStatusBO.InsertActionStatuses(dao.trans, validActions, manproc.manproc_id)
                If Common.Common.g_IsProPlus Then
                    ' The link is created only when missing, so a second procedure for the same
                    ' manager and debtor reuses the existing ManagerDeptor row.
                    If Not ManagerDeptorBO.IsExist(added_row.manager_id, added_row.deptor_id, dao.trans) Then
                        ManagerDeptorBO.Create(dao.trans, added_ds)
                    End If
                End If

                ' Appointments are generated from the same validActions set, inside the same
                ' transaction, so a failure here also undoes the insert above.
                AppointmentBO.CreateAppointmentsByManProc(added_row, validActions, user, dao.trans)

                If tr Is Nothing Then
                    dao.trans.Commit()
                End If

                Return manager_procedure_id
            Catch ex As Exception
                ' The Nothing check covers a failure before BeginTransaction, for example in
                ' ActionBO.GetByProcedureId, when no transaction exists yet.
                If tr Is Nothing AndAlso dao.trans IsNot Nothing Then
                    dao.trans.Rollback()
                End If
                Throw New BOException("Ошибка при создании процедуры", ex)
            End Try
        End Function

        ''' <summary>
        ''' Writes only rows in the Modified state through the adapter's UpdateCommand. In
        ''' g_IsProPlus mode that command is swapped for updateCommandEnterprise. Added and Deleted
        ''' rows in ds are ignored.
        ''' </summary>
        Public Shared Sub Update(ds As ManagerProcedureDS, Optional ByVal transaction As IDbTransaction = Nothing)
            Dim dao As ManagerProcedureDAO = Nothing
            Try
                dao = New ManagerProcedureDAO(DB.g_Connection)
                If transaction IsNot Nothing Then
                    dao.trans = transaction
                Else
                    dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
                End If

                If Common.Common.g_IsProPlus Then
                    dao.oleDBDA.UpdateCommand = dao.updateCommandEnterprise
                End If
                dao.oleDBDA.UpdateCommand.Transaction = dao.trans

                Dim changes As DataSet = ds.GetChanges(DataRowState.Modified)
                ' GetChanges returns Nothing when nothing was modified. In that case the adapter
                ' is skipped, and an owned transaction is still committed, empty.
                If changes IsNot Nothing Then
                    dao.oleDBDA.Update(changes)
                End If
                If transaction Is Nothing Then
                    dao.trans.Commit()
                End If
            Catch ex As Exception
                If transaction Is Nothing Then
                    dao.trans.Rollback()
                End If
                Throw New BOException("Ошибка при обновлении процедуры", ex)
            End Try
        End Sub

        Public Shared Sub UpdateMassMediaInfo(manProcId As Guid, newspaperNum As String, posterNum As String, publicationDate As Date?, contactId As Guid, _
                                              Optional ByVal transaction As IDbTransaction = Nothing)
            Dim dao As ManagerProcedureDAO = Nothing
            Try
                dao = New ManagerProcedureDAO(DB.g_Connection)
                If transaction Is Nothing Then
                    dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
                Else
                    dao.trans = transaction
                End If

                dao.updateMassMediaCommand.Transaction = dao.trans
                dao.updateMassMediaCommand.AddParameterWithValue("@newspaper", newspaperNum, DbType.String)
                dao.updateMassMediaCommand.AddParameterWithValue("@poster", posterNum, DbType.String)
                ' CObj gives both branches of If a common Object type, because Date? and DBNull
                ' have none.
                dao.updateMassMediaCommand.AddParameterWithValue("@date", If(publicationDate.HasValue, CObj(publicationDate), DBNull.Value), DbType.DateTime)
                dao.updateMassMediaCommand.AddParameterWithValue("@newspaper_id", contactId, DbType.Guid)
                dao.updateMassMediaCommand.AddParameterWithValue("@id", manProcId, DbType.Guid)
                dao.updateMassMediaCommand.ExecuteNonQuery()

                If transaction Is Nothing Then
                    dao.trans.Commit()
                End If
            Catch ex As Exception
                If transaction Is Nothing Then
                    ' The null-conditional call covers a failure raised before the transaction was
                    ' opened.
                    dao.trans?.Rollback()
                End If
                Throw New BOException("Ошибка при обновлении данных о публикации в процедуре", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Builds and runs an UPDATE for the first row of ds only, matched by its manproc_id. Other
        ''' rows in the table are not written.
        ''' </summary>
        Public Shared Sub UpdateByManProcId(ds As ManagerProcedureDS, Optional ByVal transaction As IDbTransaction = Nothing)
            Dim dao As ManagerProcedureDAO = Nothing
            Try
                dao = New ManagerProcedureDAO(DB.g_Connection)
                dao.oleDBDA.UpdateCommand = dao.conn.CreateCommand
                If transaction Is Nothing Then
                    dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
                Else
                    dao.trans = transaction
                End If
                dao.oleDBDA.UpdateCommand.Transaction = dao.trans

                ' Each SET clause is appended together with its parameter. Parameters therefore
                ' sit in the same order as their placeholders, which holds whether the provider
                ' binds them by name or by position.
                Dim sb As New Text.StringBuilder
                sb.Append("UPDATE ManagerProcedure SET ")
                sb.Append("procedure_start = @procedure_start, ")
                dao.oleDBDA.UpdateCommand.AddWithValue("@procedure_start", ds.ManagerProcedure(0).procedure_start)
                sb.Append("procedure_finish = @procedure_finish, ")
                dao.oleDBDA.UpdateCommand.AddWithValue("@procedure_finish", ds.ManagerProcedure(0).procedure_finish)
                sb.Append("contact_id = @contact_id, ")
                dao.oleDBDA.UpdateCommand.AddWithValue("@contact_id", ds.ManagerProcedure(0).contact_id)
                sb.Append("assigned_manager_date = @assigned_manager_date, ")
                dao.oleDBDA.UpdateCommand.AddWithValue("@assigned_manager_date", ds.ManagerProcedure(0).assigned_manager_date)
                sb.Append("sync_id = @sync_id, ")
                dao.oleDBDA.UpdateCommand.AddWithValue("@sync_id", ds.ManagerProcedure(0).sync_id)
                sb.Append("verdict_def_id = @verdict_def_id, ")
                dao.oleDBDA.UpdateCommand.AddWithValue("@verdict_def_id", ds.ManagerProcedure(0).verdict_def_id)
                sb.Append("verdict_id = @verdict_id, ")
                dao.oleDBDA.UpdateCommand.AddWithValue("@verdict_id", ds.ManagerProcedure(0).verdict_id)
                sb.Append("judge_name = @judge_name, ")
                dao.oleDBDA.UpdateCommand.AddWithValue("@judge_name", ds.ManagerProcedure(0).judge_name)
                sb.Append("next_session_date = @next_session_date, ")
                dao.oleDBDA.UpdateCommand.AddWithValue("@next_session_date", ds.ManagerProcedure(0).next_session_date)
                ' Four columns are written only when the row has a value for them:
                ' proc_start_resolute, assigned_manager_resolute, beginFoundation and
                ' appointFoundation. A null in the DataSet leaves the stored value unchanged
                ' instead of clearing it.
                If Not ds.ManagerProcedure(0).Isproc_start_resoluteNull Then
                    sb.Append("proc_start_resolute = @proc_start_resolute, ")
                    dao.oleDBDA.UpdateCommand.AddWithValue("@proc_start_resolute", ds.ManagerProcedure(0).proc_start_resolute)
                End If
                If Not ds.ManagerProcedure(0).Isassigned_manager_resoluteNull Then
                    sb.Append("assigned_manager_resolute = @assigned_manager_resolute, ")
                    dao.oleDBDA.UpdateCommand.AddWithValue("@assigned_manager_resolute", ds.ManagerProcedure(0).assigned_manager_resolute)
                End If
                sb.Append("managerfee = @managerfee, ")
                dao.oleDBDA.UpdateCommand.AddWithValue("@managerfee", ds.ManagerProcedure(0).managerfee)
                sb.Append("managerfee_date = @managerfee_date, ")
                dao.oleDBDA.UpdateCommand.AddWithValue("@managerfee_date", ds.ManagerProcedure(0).managerfee_date)
                If Not ds.ManagerProcedure(0).IsbeginFoundationNull Then
                    sb.Append("beginFoundation = @beginFoundation, ")
                    dao.oleDBDA.UpdateCommand.AddWithValue("@beginFoundation", ds.ManagerProcedure(0).beginFoundation)
                End If
                If Not ds.ManagerProcedure(0).IsappointFoundationNull Then
                    sb.Append("appointFoundation = @appointFoundation, ")
                    dao.oleDBDA.UpdateCommand.AddWithValue("@appointFoundation", ds.ManagerProcedure(0).appointFoundation)
                End If
                sb.Append("manager_id = @manager_id, ")
                dao.oleDBDA.UpdateCommand.AddWithValue("@manager_id", ds.ManagerProcedure(0).manager_id)
                sb.Append("procedure_id = @procedure_id, ")
                dao.oleDBDA.UpdateCommand.AddWithValue("@procedure_id", ds.ManagerProcedure(0).procedure_id)
                ' deptor_id is the last SET clause and has no trailing comma. A column appended
                ' after it needs a comma added here.
                sb.Append("deptor_id = @deptor_id ")
                dao.oleDBDA.UpdateCommand.AddWithValue("@deptor_id", ds.ManagerProcedure(0).deptor_id)
                sb.Append("WHERE (manproc_id = @manproc_id)")
                ' The text is complete at this point. @manproc_id is added afterwards, which still
                ' places it last, matching its position in the WHERE clause.
                dao.oleDBDA.UpdateCommand.CommandText = sb.ToString
                dao.oleDBDA.UpdateCommand.AddWithValue("@manproc_id", ds.ManagerProcedure(0).manproc_id)
                dao.oleDBDA.UpdateCommand.ExecuteNonQuery()
                If transaction Is Nothing Then
                    dao.trans.Commit()
                End If
            Catch ex As Exception
                If transaction Is Nothing Then
                    dao.trans?.Rollback()
                End If
                Throw New BOException("Ошибка при обновлении процедуры", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Writes Modified rows through one of the update DAO's commands: Update394Auction, or
        ''' Update394AuctionEnterpriseCommand in g_IsProPlus mode. The GetChanges result goes
        ''' straight to the adapter without a Nothing check, so ds is expected to carry at least one
        ''' Modified row.
        ''' </summary>
        Public Shared Sub Update394(ds As ManagerProcedureDS, Optional ByVal transaction As IDbTransaction = Nothing)
            Dim dao As ManagerProcedureUpdateDAO = Nothing
            Try
                dao = New ManagerProcedureUpdateDAO(DB.g_Connection)
                If transaction IsNot Nothing Then
                    dao.trans = transaction
                Else
                    dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
                End If

                dao.oleDBDA.UpdateCommand = dao.Update394Auction
                If Common.Common.g_IsProPlus Then
                    dao.oleDBDA.UpdateCommand = dao.Update394AuctionEnterpriseCommand
                End If
                dao.oleDBDA.UpdateCommand.Transaction = dao.trans

                dao.oleDBDA.Update(ds.GetChanges(DataRowState.Modified))
                If transaction Is Nothing Then
                    dao.trans.Commit()
                End If
            Catch ex As Exception
                If transaction Is Nothing Then
                    dao.trans.Rollback()
                End If
                Throw New BOException("Ошибка при обновлении данных по торгам в процедуре", ex)
            End Try

        End Sub
        ''' <summary>
        ''' Replaces the registry_report_data text of one procedure, identified by manproc_id. The
        ''' value is passed as given, so Nothing binds whatever the provider makes of it.
        ''' </summary>
        Public Shared Sub UpdateRegistryReportInfo(manproc_id As Guid, registryReportData As String, Optional ByVal transaction As IDbTransaction = Nothing)
            Dim dao As ManagerProcedureDAO = Nothing
            Try
                dao = New ManagerProcedureDAO(DB.g_Connection)
                dao.oleDBDA.UpdateCommand = dao.conn.CreateCommand
                If transaction Is Nothing Then
                    dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
                Else
                    dao.trans = transaction
                End If
                dao.oleDBDA.UpdateCommand.Transaction = dao.trans

                Dim sb As New Text.StringBuilder
                sb.Append("UPDATE ManagerProcedure SET ")
                sb.Append("registry_report_data = @registry_report_data ")
                dao.oleDBDA.UpdateCommand.AddWithValue("@registry_report_data", registryReportData)
                sb.Append("WHERE (manproc_id = @manproc_id)")
                dao.oleDBDA.UpdateCommand.CommandText = sb.ToString
                dao.oleDBDA.UpdateCommand.AddWithValue("@manproc_id", manproc_id)
                dao.oleDBDA.UpdateCommand.ExecuteNonQuery()
                If transaction Is Nothing Then
                    dao.trans.Commit()
                End If
            Catch ex As Exception
                If transaction Is Nothing Then
                    dao.trans?.Rollback()
                End If
                Throw New BOException("Ошибка при обновлении процедуры", ex)
            End Try
        End Sub
        ''' <summary>
        ''' Stores infoAboutDeposit as a JSON string and copies its IsDepositActionsFinished into a
        ''' separate column. Example: an object with IsDepositActionsFinished = True writes its JSON
        ''' and True, while Nothing writes NULL and False. This method never begins, commits or
        ''' rolls back a transaction. Its write stands or falls with whatever transaction the caller
        ''' passes.
        ''' </summary>
        Public Shared Sub UpdateInfoAboutDeposit(manproc_id As Guid, infoAboutDeposit As InfoAboutDeposit, Optional ByVal transaction As IDbTransaction = Nothing)
            Dim dao As ManagerProcedureDAO = Nothing
            Try
                dao = New ManagerProcedureDAO(DB.g_Connection)
                dao.oleDBDA.UpdateCommand = dao.conn.CreateCommand
                ' The caller's transaction, possibly Nothing, is assigned as is.
                dao.oleDBDA.UpdateCommand.Transaction = transaction
                Dim sb As New Text.StringBuilder
                sb.Append("UPDATE ManagerProcedure SET ")
                sb.Append("info_about_deposit = @info_about_deposit, ")
                If infoAboutDeposit IsNot Nothing Then
                    dao.oleDBDA.UpdateCommand.AddParameterWithValue("@info_about_deposit", JsonConvert.SerializeObject(infoAboutDeposit), DbType.String)
                Else
                    dao.oleDBDA.UpdateCommand.AddParameterWithValue("@info_about_deposit", DBNull.Value, DbType.String)
                End If
                sb.Append("is_deposit_actions_finished = @is_deposit_actions_finished ")
                dao.oleDBDA.UpdateCommand.AddParameterWithValue("@is_deposit_actions_finished", If(infoAboutDeposit IsNot Nothing, infoAboutDeposit.IsDepositActionsFinished, False), DbType.Boolean)
                sb.Append("WHERE manproc_id = @manproc_id")
                dao.oleDBDA.UpdateCommand.CommandText = sb.ToString
                dao.oleDBDA.UpdateCommand.AddParameterWithValue("@manproc_id", manproc_id, DbType.Guid)
                dao.oleDBDA.UpdateCommand.ExecuteNonQuery()
            Catch ex As Exception
                Throw New BOException("Ошибка при обновлении процедуры", ex)
            End Try
        End Sub
        ''' <summary>
        ''' Stores assemblyID in the column matching type, for the procedure identified by the
        ''' manager, procedure and debtor triple. Each call runs in its own transaction, which is
        ''' committed here.
        ''' </summary>
        Public Shared Sub SetCurrentAssemblyIdByType(managerID As Guid, procedureID As Guid, deptorID As Guid, assemblyID As Guid, type As AssemblyType)
            Dim dao As ManagerProcedureDAO = Nothing
            Try
                dao = New ManagerProcedureDAO(DB.g_Connection)
                dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
                Dim cmd As IDbCommand = dao.setCurrentAssemblyIdCommand

                Select Case type
                    ' Creditors and Builders share the general assembly command. Developers maps
                    ' to setCurrentBuilderAssemblyIdCommand. Committee and Worker each have their
                    ' own command.
                    Case AssemblyType.Creditors, AssemblyType.Builders
                        cmd = dao.setCurrentAssemblyIdCommand
                        cmd.AddWithValue("assembly_id", DBValue(assemblyID))
                    Case AssemblyType.Committee
                        cmd = dao.setCurrentCommAssemblyIdCommand
                        cmd.AddWithValue("comm_assembly_id", DBValue(assemblyID))
                    Case AssemblyType.Worker
                        cmd = dao.setCurrentWorkerAssemblyIdCommand
                        cmd.AddWithValue("worker_assembly_id", DBValue(assemblyID))
                    Case AssemblyType.Developers
                        cmd = dao.setCurrentBuilderAssemblyIdCommand
                        cmd.AddWithValue("builder_assembly_id", DBValue(assemblyID))
                End Select

                ' The transaction and key parameters are attached after the Select Case, so they
                ' land on whichever command was chosen.
                cmd.Transaction = dao.trans
                cmd.AddWithValue("@manager_id", DBValue(managerID))
                cmd.AddWithValue("@procedure_id", DBValue(procedureID))
                cmd.AddWithValue("@deptor_id", DBValue(deptorID))
                cmd.ExecuteNonQuery()

                dao.trans.Commit()
            Catch ex As Exception
                dao.trans.Rollback()
                Throw New BOException("Ошибка при обновлении процедуры.", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Sets the current assembly date for the procedure identified by the manager, procedure
        ''' and debtor triple. isBuilder picks the builder-specific column's command. Each call runs
        ''' in its own transaction.
        ''' </summary>
        Public Shared Sub SetCurrentAssemblyDate(managerID As Guid, procedureID As Guid, deptorID As Guid, assemblyDate As Date, Optional isBuilder As Boolean = False)
            Dim dao As ManagerProcedureDAO = Nothing
            Try
                dao = New ManagerProcedureDAO(DB.g_Connection)
                dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)

                Dim cmd As IDbCommand
                If isBuilder Then
                    cmd = dao.setCurrentAssemblyBuilderDateCommand
                Else
                    cmd = dao.setCurrentAssemblyDateCommand
                End If
                cmd.Transaction = dao.trans
                ' The comparison uses the year only. Any date whose year is at or before
                ' Common.Util.MinDate's year is stored as NULL, which makes an unset Date clear
                ' the column.
                If assemblyDate.Year <= Common.Util.MinDate.Year Then
                    cmd.AddWithValue("@assembly_date", Convert.DBNull)
                Else
                    ' .Date drops the time part, so 15 March 14:30 is stored as 15 March 00:00.
                    cmd.AddWithValue("@assembly_date", DBValue(assemblyDate.Date))
                End If

                cmd.AddWithValue("@manager_id", DBValue(managerID))
                cmd.AddWithValue("@procedure_id", DBValue(procedureID))
                cmd.AddWithValue("@deptor_id", DBValue(deptorID))
                cmd.ExecuteNonQuery()

                dao.trans.Commit()
            Catch ex As Exception
                dao.trans.Rollback()
                Throw New BOException("Ошибка при обновлении процедуры.", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Sets open_proc_court_doc_id on the procedure identified by manProcId, in a transaction
        ''' opened and committed here.
        ''' </summary>
        Public Shared Sub SetOpenProcCourtDocID(manProcId As Guid, openProcCourtDocId As Guid)
            Dim dao As ManagerProcedureDAO = Nothing
            Try
                dao = New ManagerProcedureDAO(DB.g_Connection)
                dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)

                Dim cmd As IDbCommand = dao.setOpenProcCourtDocIdCommand
                cmd.Transaction = dao.trans
                cmd.AddWithValue("@open_proc_court_doc_id", DBValue(openProcCourtDocId))
                cmd.AddWithValue("@manproc_id", DBValue(manProcId))
                cmd.ExecuteNonQuery()

                dao.trans.Commit()
            Catch ex As Exception
                dao.trans.Rollback()
                Throw New BOException("Ошибка при обновлении процедуры", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Writes the Modified rows of ds through updateLastRegistryDatesCommand, in a transaction
        ''' owned by this method.
        ''' </summary>
        Public Shared Sub UpdateLastRegistryDates(ds As ManagerProcedureDS)
            Dim dao As ManagerProcedureDAO = Nothing
            Try
                dao = New ManagerProcedureDAO(DB.g_Connection)
                dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)

                dao.oleDBDA.UpdateCommand = dao.updateLastRegistryDatesCommand
                dao.oleDBDA.UpdateCommand.Transaction = dao.trans
                dao.oleDBDA.Update(ds.GetChanges(DataRowState.Modified))
                dao.trans.Commit()
            Catch ex As Exception
                dao.trans.Rollback()
                Throw New BOException("Ошибка при обновлении процедуры", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Public entry for deleting one procedure. It opens a transaction, runs the private Delete
        ''' overload inside it and commits, or rolls back everything that overload did.
        ''' </summary>
        Public Shared Sub Delete(managerID As Guid, procedureID As Guid, deptorID As Guid)
            Dim tr As IDbTransaction = Nothing
            Try
                tr = DB.g_Connection.BeginTransaction(IsolationLevel.ReadCommitted)
                Dim dao As New ManagerProcedureDAO(DB.g_Connection)
                Delete(managerID, procedureID, deptorID, tr, dao)
                tr.Commit()
            Catch ex As Exception
                tr.Rollback()
                Throw New BOException("Ошибка при удалении процедуры.", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Counts ManagerProcedure rows still left for a manager–debtor pair. The count runs inside
        ''' the given transaction, so the row that transaction just deleted is not counted. CLng
        ''' converts the scalar returned by the provider.
        ''' </summary>
        Private Shared Function ManagerDeptorCount(managerID As Guid, deptorID As Guid, tr As IDbTransaction, dao As ManagerProcedureDAO) As Long
            Try
                dao.selectManagerDeptorCountCommand.Transaction = tr
                dao.selectManagerDeptorCountCommand.AddWithValue("@manager_id", managerID)
                dao.selectManagerDeptorCountCommand.AddWithValue("@deptor_id", deptorID)
                Return CLng(dao.selectManagerDeptorCountCommand.ExecuteScalar())
            Catch ex As Exception
                Throw New BOException("Ошибка при получении списка процедур предприятия", ex)
            End Try
        End Function

        ''' <summary>
        ''' Deletes one procedure identified by the manager, procedure and debtor triple, inside a
        ''' transaction the caller owns. manProcID is resolved before the row is deleted, because
        ''' afterwards the triple no longer finds it.
        ''' </summary>
        Private Shared Sub Delete(managerID As Guid, procedureID As Guid, deptorID As Guid, tr As IDbTransaction, dao As ManagerProcedureDAO)
            Dim msgDeptorName As String = DeptorBO.GetDeptorName(deptorID, Nothing, tr)
            Dim procedureName As String = ProcedureBO.GetProcedureName(procedureID, tr)
            Dim manProcID As Guid = GetManProcID(managerID, procedureID, deptorID, tr)
            ' The previous, next and root link columns in claim, claim history, pawn and registry
            ' building rows are set to NULL before the procedure row itself is deleted.
            CreditorClaimPawnBO.UpdatePrevNextRootToNullByManprocId(manProcID, tr)
            CreditorClaimHistoryBO.UpdatePrevNextRootToNullByManprocId(manProcID, tr)
            CreditorClaimBO.UpdatePrevNextRootToNullByManprocId(manProcID, tr)
            CreditorRegistryBO.UpdatePrevNextRootBuildingIdToNullByManprocId(manProcID, tr)

            ACAPStatementDAO.DeleteByManProcId(manProcID, tr.Connection, tr)

            dao.DeleteCommand.Transaction = tr
            dao.DeleteCommand.AddWithValue("@manager_id", DBValue(managerID))
            dao.DeleteCommand.AddWithValue("@procedure_id", DBValue(procedureID))
            dao.DeleteCommand.AddWithValue("@deptor_id", DBValue(deptorID))
            dao.DeleteCommand.ExecuteNonQuery()

            ' Mirrors Create: the ManagerDeptor link is removed only when no procedure remains for
            ' the pair. Example: with two procedures for one debtor, deleting the first leaves a
            ' count of 1 and keeps the link. Deleting the second leaves 0 and removes it.
            If Common.Common.g_IsProPlus Then
                If ManagerDeptorCount(managerID, deptorID, tr, dao) = 0 Then
                    ManagerDeptorBO.Delete(managerID, deptorID, tr)
                End If
            End If

            ' This line is written once every step has succeeded. The caller may still roll back
            ' afterwards, so the entry does not prove the deletion was committed.
            _log.InfoFormat("Delete procedure: {0}, {1}, manproc_id: {2}", msgDeptorName, procedureName, manProcID)
        End Sub

        ''' <summary>
        ''' Deletes a procedure together with data the plain Delete leaves behind: outgoing and
        ''' other mail tied to its archived documents, custom item groups, its folder on disk and,
        ''' when it is the debtor's last procedure, the EfirMessages outcome flag. It joins tr or
        ''' owns a new transaction. The folder removal happens on disk and is not undone if the
        ''' transaction is rolled back later.
        ''' </summary>
        Public Shared Sub CascadeDelete(managerID As Guid, procedureTypeId As Guid, deptorID As Guid, _
                                        Optional ByVal tr As IDbTransaction = Nothing)
            Dim transaction As IDbTransaction = Nothing
            Try
                Dim dao As New ManagerProcedureDAO(DB.g_Connection)
                Dim mailOutDAO As New Data.DAO.Mail.MailOutDAO(DB.g_Connection)
                Dim mailOtherDAO As New Data.DAO.Mail.MailOtherDAO(DB.g_Connection)
                If tr Is Nothing Then
                    transaction = DB.g_Connection.BeginTransaction(IsolationLevel.ReadCommitted)
                Else
                    transaction = tr
                End If
                Dim manProcId As Guid = GetManProcID(managerID, procedureTypeId, deptorID, transaction)

                Dim historyFiles As DocumentArchiveDS = DocumentArchiveBO.GetList(manProcId, transaction)
                mailOutDAO.DeleteByOriginalDocumentCommand.Transaction = transaction
                mailOtherDAO.DeleteByOriginalDocumentCommand.Transaction = transaction
                For Each historyFile As DocumentArchiveDS.DocumentArchiveRow In historyFiles.DocumentArchive
                    ' The same command object is reused for every archived document. Clearing its
                    ' parameters prevents each pass from adding a second @original_document_id.
                    mailOutDAO.DeleteByOriginalDocumentCommand.Parameters.Clear()
                    mailOutDAO.DeleteByOriginalDocumentCommand.AddWithValue("@original_document_id", DBValue(historyFile.row_id))
                    mailOutDAO.DeleteByOriginalDocumentCommand.ExecuteNonQuery()

                    mailOtherDAO.DeleteByOriginalDocumentCommand.Parameters.Clear()
                    mailOtherDAO.DeleteByOriginalDocumentCommand.AddWithValue("@original_document_id", DBValue(historyFile.row_id))
                    mailOtherDAO.DeleteByOriginalDocumentCommand.ExecuteNonQuery()
                Next

                dao.deleteCustomItemGroupsCommand.Transaction = transaction
                dao.deleteCustomItemGroupsCommand.AddWithValue("@manproc_id", DBValue(manProcId))
                dao.deleteCustomItemGroupsCommand.ExecuteNonQuery()

                Dim procedureFolderPath As String = FileStorageBO.GetProcedureFolderPath(managerID, deptorID, procedureTypeId, transaction)
                If System.IO.Directory.Exists(procedureFolderPath) Then
                    ' Attributes are reset to Normal first, because Directory.Delete fails on
                    ' read-only files in the tree.
                    For Each fileInfo As IO.FileInfo In New IO.DirectoryInfo(procedureFolderPath).GetFiles("*", IO.SearchOption.AllDirectories)
                        fileInfo.Attributes = IO.FileAttributes.Normal
                    Next
                    IO.Directory.Delete(procedureFolderPath, True)
                End If

                ' This check runs before Delete, while the procedure still exists. Example: a
                ' debtor with procedures A and B returns two rows when A is deleted, so the flag
                ' is left alone. Deleting the last one returns one row with this manproc_id, so
                ' the flag is reset to False.
                Dim manProcDS As ManagerProcedureDS = GetByDeptorId(deptorID, transaction, Nothing)
                If manProcDS.ManagerProcedure.Count = 1 AndAlso manProcDS.ManagerProcedure(0).manproc_id = manProcId Then
                    EfirMessagesBO.UpdateIsAddedOutcomeByDeptorId(deptorID, False, transaction)
                End If

                Delete(managerID, procedureTypeId, deptorID, transaction, dao)
                If tr Is Nothing Then
                    transaction.Commit()
                End If
            Catch exIO As System.IO.IOException
                If tr Is Nothing Then
                    transaction.Rollback()
                End If
                Throw exIO
            Catch ex As Exception
                If tr Is Nothing Then
                    transaction.Rollback()
                End If
                Throw New BOException("Ошибка при каскадном удалении процедуры.", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Loads every ManagerProcedure row over conn, or over the shared connection when conn is
        ''' Nothing, without a transaction. It then passes the filled set to FillManagerShortName
        ''' before returning it.
        ''' </summary>
        Public Shared Function GetAll(Optional ByVal conn As IDbConnection = Nothing) As ManagerProcedureDS
            If conn Is Nothing Then
                conn = DB.g_Connection
            End If
            Try
                Dim dao As New ManagerProcedureDAO(conn)
                Dim ds As New ManagerProcedureDS
                dao.oleDBDA.SelectCommand = dao.SelectAllCommand
                dao.oleDBDA.Fill(ds)
                FillManagerShortName(ds)
                Return ds
            Catch ex As Exception
                Throw New BOException("Ошибка при получении списка процедур", ex)
            End Try
        End Function

    End Class

End Namespace
