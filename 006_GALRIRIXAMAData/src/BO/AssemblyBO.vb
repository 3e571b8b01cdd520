' Business-layer access to meeting records. The query methods open an AssemblyDAO on a connection,
' which is DB.g_Connection unless one is passed in. Each one points the DAO's data adapter at one
' of its prepared commands, binds parameters, and then either fills a fresh AssemblyDS or executes
' the command directly. Create, Update, UpdateIsFirstMeeting and Delete run inside a ReadCommitted
' transaction on the DAO's connection: they commit on success, and on failure they roll back and
' rethrow as BOException with the original error as the inner exception. The current meeting of a
' procedure is found through the ManagerProcedure row, whose assembly_id, comm_assembly_id,
' worker_assembly_id and builder_assembly_id columns hold the key of the meeting of each type. The
' nested AgendaItem class carries one agenda question, GetAgendaVariants flattens its answer
' variants into one delimited string, and the last two methods cut registry rows from
' CreditorRegistryBO off at a date.
Imports log4net
Imports GALRIRIX.AMA.Common
Imports GALRIRIX.AMA.Data.DAO
Imports System.Data.OleDb
Imports GALRIRIX.AMA.Domain.CreditorMeetings.Agenda
Imports GALRIRIX.AMA.DBHelpers
Imports System.Linq

Namespace BO
    Public Class AssemblyBO

        ''' <summary>
        ''' Shared log4net logger taken from OptimizationLog. Several reads write a Warn-level entry
        ''' when they start and another when they finish, so each query is bracketed by a pair of
        ''' entries in that log.
        ''' </summary>
        Private Shared _opLog As ILog = OptimizationLog.Log

#Region "CRUD"

        ''' <summary>
        ''' Builds a row with a fresh Guid key but does not add it to ds.Assembly. The caller must
        ''' fill the other columns and add the row to the table; only then is it in the Added state
        ''' that Create looks for.
        ''' </summary>
        Public Shared Function NewAssemblyDatesRow(ByVal ds As AssemblyDS) As AssemblyDS.AssemblyRow
            Dim assyRow As AssemblyDS.AssemblyRow = ds.Assembly.NewAssemblyRow
            assyRow.assembly_id = Guid.NewGuid
            Return assyRow
        End Function

        ''' <summary>
        ''' Saves the newly added meeting rows of ds and returns the first of them.
        ''' GetChanges(Added) copies only rows in the Added state and gives Nothing when there are
        ''' none; in that case the transaction is rolled back and Nothing is returned without
        ''' writing anything. Otherwise the whole dataset is passed to the adapter's Update, with
        ''' its InsertCommand enlisted in the transaction.
        ''' </summary>
        Public Shared Function Create(ByVal ds As AssemblyDS) As AssemblyDS.AssemblyRow
            Dim aDAO As AssemblyDAO = Nothing
            Try
                aDAO = New AssemblyDAO(DB.g_Connection)
                ' The transaction has to exist before it can be attached to InsertCommand. Any
                ' failure after this point is rolled back in the catch block.
                aDAO.trans = aDAO.conn.BeginTransaction(IsolationLevel.ReadCommitted)
                aDAO.oleDBDA.InsertCommand.Transaction = aDAO.trans
                Dim dt As DataTable = ds.Assembly.GetChanges(DataRowState.Added)
                If dt Is Nothing Then
                    aDAO.trans.Rollback()
                    Return Nothing
                End If
                ds.Merge(dt)
                aDAO.oleDBDA.Update(ds)
                ' The row comes from the change table dt, not from ds. When several rows were
                ' added at once, all of them are saved but only this first one is returned.
                Dim Row As AssemblyDS.AssemblyRow = dt.Rows(0)
                aDAO.trans.Commit()
                Return Row
            Catch e As Exception
                ' The rollback undoes every insert made by Update, so a partly failed batch leaves
                ' nothing written; the caller then sees a BOException wrapping the cause.
                aDAO.trans.Rollback()
                Throw New BOException("Ошибка при создании собрания", e)
            End Try
        End Function

        ''' <summary>
        ''' Sends the pending changes of ds through the adapter inside one transaction. Either every
        ''' modified row is written, or the transaction is rolled back and the error is rethrown as
        ''' BOException.
        ''' </summary>
        Public Shared Sub Update(ByVal ds As AssemblyDS)
            Dim aDAO As AssemblyDAO = Nothing
            Try
                aDAO = New AssemblyDAO(DB.g_Connection)
                aDAO.trans = aDAO.conn.BeginTransaction(IsolationLevel.ReadCommitted)
                aDAO.oleDBDA.UpdateCommand.Transaction = aDAO.trans
                aDAO.oleDBDA.Update(ds)
                aDAO.trans.Commit()
            Catch e As Exception
                aDAO.trans.Rollback()
                Throw New BOException("Ошибка при обновлении собрания", e)
            End Try
        End Sub

        ''' <summary>
        ''' Executes the DAO's updateIsFirstAssemblyCommand for one procedure inside a transaction,
        ''' bypassing the adapter's row handling.
        ''' </summary>
        Public Shared Sub UpdateIsFirstMeeting(ByVal manproc_id As Guid)
            Dim assemblyDAO As assemblyDAO = Nothing
            Try
                assemblyDAO = New assemblyDAO(DB.g_Connection)
                ' The dedicated command replaces the adapter's UpdateCommand before the
                ' transaction is attached. This ensures the transaction lands on the command that
                ' is actually executed below.
                assemblyDAO.oleDBDA.UpdateCommand = assemblyDAO.updateIsFirstAssemblyCommand
                assemblyDAO.trans = assemblyDAO.conn.BeginTransaction(IsolationLevel.ReadCommitted)
                assemblyDAO.oleDBDA.UpdateCommand.Transaction = assemblyDAO.trans
                assemblyDAO.oleDBDA.UpdateCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manproc_id))
                assemblyDAO.oleDBDA.UpdateCommand.ExecuteNonQuery()
                assemblyDAO.trans.Commit()
            Catch ex As Exception
                assemblyDAO.trans.Rollback()
                Throw New BOException("Ошибка при обновлении собрания", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Loads the single meeting with the given key into a new AssemblyDS. An unknown key yields
        ''' an empty Assembly table rather than an error. Also logs a Warn entry on each call.
        ''' </summary>
        Public Shared Function GetByID(ByVal assemblyID As Guid) As AssemblyDS
            _opLog.WarnFormat("{0} GetById", GetType(AssemblyBO).Name)
            Try
                Dim assDAO As New AssemblyDAO(DB.g_Connection)
                Dim assDS As New AssemblyDS
                assDAO.oleDBDA.SelectCommand = assDAO.selectByIDCommand
                assDAO.oleDBDA.SelectCommand.AddWithValue("@assembly_id", DBCommon.DBValue(assemblyID))
                assDAO.oleDBDA.Fill(assDS)
                Return assDS
            Catch e As Exception
                Throw New BOException("Ошибка при получении собрания по ID", e)
            End Try
        End Function

        ''' <summary>
        ''' Uses the DAO's SelectCommand, the same command as GetByID(manprocID, type), but returns
        ''' only the Assembly table instead of the whole dataset. The connection is set on the
        ''' command explicitly before the parameters are bound.
        ''' </summary>
        Public Shared Function GetAssembliesByTypeAndManProcID(manProcId As Guid, type As AssemblyType) As DataTable
            Try
                Dim assDAO As New AssemblyDAO(DB.g_Connection)
                Dim assDS As New AssemblyDS
                assDAO.SelectCommand.Connection = DB.g_Connection
                assDAO.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manProcId))
                assDAO.SelectCommand.AddWithValue("@type", DBCommon.DBValue(type))
                assDAO.oleDBDA.SelectCommand = assDAO.SelectCommand
                assDAO.oleDBDA.Fill(assDS)
                Return assDS.Assembly
            Catch e As Exception
                Throw New BOException("Ошибка при получении списка собраний", e)
            End Try
        End Function

        Public Shared Function GetAssembliesByDate(currentDate As Date, manProcId As Guid) As AssemblyDS
            Try
                Dim assemblyDAO As New AssemblyDAO(DB.g_Connection)
                Dim assDs As New AssemblyDS
                assemblyDAO.oleDBDA.SelectCommand = assemblyDAO.selectAllByDateEndCommand

                assemblyDAO.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manProcId))
                assemblyDAO.oleDBDA.SelectCommand.AddWithValue("@date_end", DBCommon.DBValue(currentDate))
                assemblyDAO.oleDBDA.Fill(assDs)
                Return assDs
            Catch e As Exception
                Throw New BOException("Ошибка при получении прошедших собраний", e)
            End Try
        End Function

        ''' <summary>
        ''' Chooses one meeting of the given type and absentee flag for the procedure, relative to
        ''' assemblyDate: the earliest one on or after that day, otherwise the latest one before it.
        ''' The type is bound as an explicit Int32 and the flag as a Boolean, not through
        ''' DBCommon.DBValue.
        ''' </summary>
        Public Shared Function GetCurrentAssemblyByType(manProcId As Guid, assemblyDate As Date, Optional assembly_type As AssemblyType = AssemblyType.Creditors, Optional isAbsentee As Boolean = False) As AssemblyDS
            _opLog.WarnFormat("{0} Начали GetCurrentAssemblyByType(manProcId, assemblyDate, assemblyType)", GetType(AssemblyBO).Name)
            Try
                Dim assemblyDAO As New AssemblyDAO(DB.g_Connection)
                Dim assDs As New AssemblyDS
                assemblyDAO.oleDBDA.SelectCommand = assemblyDAO.SelectByManProcIDByTypeByAbsentee

                assemblyDAO.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manProcId))
                assemblyDAO.oleDBDA.SelectCommand.AddParameterWithValue("@type", CInt(assembly_type), DbType.Int32)
                assemblyDAO.oleDBDA.SelectCommand.AddParameterWithValue("@is_absentee", isAbsentee, DbType.Boolean)
                assemblyDAO.oleDBDA.Fill(assDs)

                ' RetDS starts empty and is returned empty when the query brings back no rows.
                Dim RetDS As New AssemblyDS
                If assDs.Assembly.Count > 0 Then

                    ' Upcoming meetings are those dated on assemblyDate or later, compared by
                    ' date. They are sorted newest first, so LastOrDefault picks the earliest one.
                    ' For example, with meetings at day−5, day+2 and day+9, the result is
                    ' day+2. A meeting dated on that day counts as upcoming. Rows with no date are
                    ' never chosen.
                    Dim sortedAssembly = From a In assDs.Assembly.Where(Function(a) _
                    Not a.Isassembly_dateNull AndAlso a.assembly_date.Date >= assemblyDate.Date _
                    ).OrderByDescending(Function(a) a.assembly_date)

                    Dim ClosestAssembly = sortedAssembly.LastOrDefault
                    If Not ClosestAssembly Is Nothing Then
                        RetDS.Assembly.NewAssemblyRow()
                        ' The chosen row's values are copied into the separate RetDS through
                        ' ItemArray, so the result holds its own row rather than one from assDs.
                        ' AcceptChanges then marks the copy as Unchanged, so an adapter update on
                        ' RetDS would not insert it again.
                        RetDS.Assembly.Rows.Add(ClosestAssembly.ItemArray())
                        RetDS.AcceptChanges()
                    Else
                        ' Reached only when no meeting is dated on assemblyDate or later. Past meetings are
                        ' sorted oldest first, so LastOrDefault picks the latest one. With
                        ' meetings at day−10 and day−3, the result is day−3. If every row
                        ' has no date, RetDS is returned empty.
                        Dim sortedAssembly2 = From a In assDs.Assembly.Where(Function(a) _
                                    Not a.Isassembly_dateNull AndAlso a.assembly_date.Date <= assemblyDate.Date _
                                    ).OrderBy(Function(a) a.assembly_date)

                        Dim ClosestAssembly2 = sortedAssembly2.LastOrDefault
                        If ClosestAssembly2 IsNot Nothing Then
                            RetDS.Assembly.NewAssemblyRow()
                            RetDS.Assembly.Rows.Add(ClosestAssembly2.ItemArray())
                            RetDS.AcceptChanges()
                        End If
                    End If
                End If
                _opLog.WarnFormat("{0} Закончили GetCurrentAssemblyByType(manProcId, assemblyDate, assemblyType)", GetType(AssemblyBO).Name)
                Return RetDS
            Catch e As Exception
                Throw New BOException("Ошибка при получении списка собраний", e)
            End Try
        End Function


        ''' <summary>
        ''' Loads every meeting of the procedure regardless of type through
        ''' selectAssembliesForManProcId. A caller may pass its own connection; otherwise
        ''' DB.g_Connection is used. Start and end are logged with the procedure key.
        ''' </summary>
        Public Shared Function GetAssembliesByManProcID(ByVal manProcId As Guid, Optional conn As IDbConnection = Nothing) As AssemblyDS
            _opLog.WarnFormat("Начали {0}.GetAssembliesByManProcID({1})", GetType(AssemblyBO).Name, manProcId)

            Try
                If conn Is Nothing Then
                    conn = DB.g_Connection
                End If
                Dim assemblyDAO As New AssemblyDAO(conn)
                assemblyDAO.oleDBDA.SelectCommand = assemblyDAO.selectAssembliesForManProcId
                assemblyDAO.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manProcId))
                Dim assDs As New AssemblyDS
                assemblyDAO.oleDBDA.Fill(assDs)
                _opLog.WarnFormat("Закончили {0}.GetAssembliesByManProcID({1})", GetType(AssemblyBO).Name, manProcId)
                Return assDs
            Catch e As Exception
                Throw New BOException("Ошибка при получении списка собраний", e)
            End Try
        End Function

        ''' <summary>
        ''' Loads the procedure's meetings through selectByManProcCommand. Any ordering of the rows
        ''' comes from that command.
        ''' </summary>
        Public Shared Function GetByManProcIDByOrder(ByVal manProcID As Guid) As AssemblyDS
            Try
                Dim assemblyDAO As New AssemblyDAO(DB.g_Connection)
                assemblyDAO.oleDBDA.SelectCommand = assemblyDAO.selectByManProcCommand
                assemblyDAO.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manProcID))
                Dim assDS As New AssemblyDS
                assemblyDAO.oleDBDA.Fill(assDS)
                Return assDS
            Catch e As Exception
                Throw New BOException("Ошибка при получении списка собраний", e)
            End Try
        End Function

        ''' <summary>
        ''' Loads all meetings through SelectAllCommand with no parameters bound.
        ''' </summary>
        Public Shared Function GetAll() As AssemblyDS
            Try
                Dim aDAO As New AssemblyDAO(DB.g_Connection)
                Dim ds As New AssemblyDS
                aDAO.oleDBDA.SelectCommand = aDAO.SelectAllCommand
                aDAO.oleDBDA.Fill(ds)
                Return ds
            Catch e As Exception
                Throw New BOException("Ошибка при получении списка дат собраний", e)
            End Try
        End Function


        ''' <summary>
        ''' Despite sharing the name GetByID, this overload filters by procedure and type, not by
        ''' meeting key, and can return many rows. GetCurrentAssembly and GetPreviousAssemblyDates
        ''' build on it.
        ''' </summary>
        Public Shared Function GetByID(ByVal manprocID As Guid, type As AssemblyType) As AssemblyDS
            _opLog.WarnFormat("Начали {0}.GetById(manprocID, type)", GetType(AssemblyBO).Name)

            Try
                Dim assemblyDAO As New AssemblyDAO(DB.g_Connection)
                Dim assDS As New AssemblyDS
                assemblyDAO.oleDBDA.SelectCommand = assemblyDAO.SelectCommand
                assemblyDAO.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manprocID))
                assemblyDAO.oleDBDA.SelectCommand.AddWithValue("@type", DBCommon.DBValue(type))
                assemblyDAO.oleDBDA.Fill(assDS)
                _opLog.WarnFormat("Закончили {0}.GetById(manprocID, type)", GetType(AssemblyBO).Name)
                Return assDS
            Catch e As Exception
                Throw New BOException("Ошибка при получении списка собраний", e)
            End Try
        End Function

        ''' <summary>
        ''' Same two parameters as the overload above, but run through the separate
        ''' SelectByManProcIDByType command.
        ''' </summary>
        Public Shared Function GetByManProcIDByType(ByVal manprocID As Guid, type As AssemblyType) As AssemblyDS
            _opLog.WarnFormat("Начали {0}.GetByManProcIDByType(manprocID, type)", GetType(AssemblyBO).Name)
            Try
                Dim assemblyDAO As New AssemblyDAO(DB.g_Connection)
                Dim assDS As New AssemblyDS
                assemblyDAO.oleDBDA.SelectCommand = assemblyDAO.SelectByManProcIDByType
                assemblyDAO.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manprocID))
                assemblyDAO.oleDBDA.SelectCommand.AddWithValue("@type", DBCommon.DBValue(type))
                assemblyDAO.oleDBDA.Fill(assDS)
                _opLog.WarnFormat("Закончили {0}.GetByManProcIDByType(manprocID, type)", GetType(AssemblyBO).Name)
                Return assDS
            Catch e As Exception
                Throw New BOException("Ошибка при получении списка собраний по процедуре и типу", e)
            End Try
        End Function

        ''' <summary>
        ''' Meetings of all types for the procedure, as selected by selectDoneCommand.
        ''' </summary>
        Public Shared Function GetDone(ByVal manProcID As Guid) As AssemblyDS
            Try
                Dim assemblyDAO As New AssemblyDAO(DB.g_Connection)
                Dim assDS As New AssemblyDS
                assemblyDAO.oleDBDA.SelectCommand = assemblyDAO.selectDoneCommand
                assemblyDAO.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manProcID))
                assemblyDAO.oleDBDA.Fill(assDS)
                Return assDS
            Catch e As Exception
                Throw New BOException("Ошибка при получении списка завершенных собраний", e)
            End Try
        End Function

        ''' <summary>
        ''' Binds procedure and type; which row counts as the first completed one is decided inside
        ''' selectFirstDoneAssemblyCommand.
        ''' </summary>
        Public Shared Function GetFirstDoneAssembly(ByVal manProcID As Guid, type As AssemblyType) As AssemblyDS
            Try
                Dim assemblyDAO As New AssemblyDAO(DB.g_Connection)
                Dim assDS As New AssemblyDS
                assemblyDAO.oleDBDA.SelectCommand = assemblyDAO.selectFirstDoneAssemblyCommand
                assemblyDAO.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manProcID))
                assemblyDAO.oleDBDA.SelectCommand.AddWithValue("@type", DBCommon.DBValue(type))
                assemblyDAO.oleDBDA.Fill(assDS)
                Return assDS
            Catch e As Exception
                Throw New BOException("Ошибка при получении списка завершенных собраний", e)
            End Try
        End Function

        ''' <summary>
        ''' The type defaults to Creditors. The connection defaults to DB.g_Connection, so callers
        ''' that pass their own run the query on it.
        ''' </summary>
        Public Shared Function GetFirstDoneOrIncompleteAssembly(ByVal manProcID As Guid, Optional type As AssemblyType = AssemblyType.Creditors, Optional conn As IDbConnection = Nothing) As AssemblyDS
            Try
                If conn Is Nothing Then
                    conn = DB.g_Connection
                End If
                Dim assemblyDAO As New AssemblyDAO(conn)
                Dim assDS As New AssemblyDS
                assemblyDAO.oleDBDA.SelectCommand = assemblyDAO.selectfirstDoneOrIncompleteAssemblyCommand
                assemblyDAO.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manProcID))
                assemblyDAO.oleDBDA.SelectCommand.AddWithValue("@type", DBCommon.DBValue(type))
                assemblyDAO.oleDBDA.Fill(assDS)
                Return assDS
            Catch e As Exception
                Throw New BOException("Ошибка при получении первого состоявшегося или несостоявшегося собрания", e)
            End Try
        End Function


        ''' <summary>
        ''' Matches a whole calendar day by binding two bounds: the day's midnight and the next
        ''' day's midnight. For example, 14:30 on some day binds 00:00 of that day and 00:00 of the
        ''' following day, so the time part of assemblyDate never affects the result.
        ''' </summary>
        Public Shared Function GetByDate(manProcID As Guid, assemblyDate As DateTime, Optional type As AssemblyType = AssemblyType.Creditors) As AssemblyDS
            Try
                Dim assemblyDAO As New AssemblyDAO(DB.g_Connection)
                Dim assDS As New AssemblyDS
                assemblyDAO.oleDBDA.SelectCommand = assemblyDAO.selectByDateCommand
                assemblyDAO.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manProcID))
                assemblyDAO.oleDBDA.SelectCommand.AddWithValue("@type", DBCommon.DBValue(type))
                assemblyDAO.oleDBDA.SelectCommand.AddWithValue("@assembly_date", DBCommon.DBValue(assemblyDate.Date))
                assemblyDAO.oleDBDA.SelectCommand.AddWithValue("@assembly_date_next", DBCommon.DBValue(assemblyDate.Date.AddDays(1)))
                assemblyDAO.oleDBDA.Fill(assDS)
                Return assDS
            Catch e As Exception
                Throw New BOException("Ошибка при получении списка собраний", e)
            End Try
        End Function

        ''' <summary>
        ''' Returns the key of the current meeting of the given type, or Guid.Empty when none of the
        ''' procedure's meetings of that type is the one its row points to.
        ''' </summary>
        Public Shared Function GetCurrentAssemblyID(manproc_id As Guid, Optional assembly_type As AssemblyType = AssemblyType.Creditors) As Guid
            Dim assemblyRow = GetCurrentAssembly(manproc_id, assembly_type)
            If assemblyRow Is Nothing Then Return Guid.Empty

            Return assemblyRow.assembly_id

        End Function

        ''' <summary>
        ''' Runs two queries: all meetings of the type, then the procedure row. The private overload
        ''' then picks the loaded row whose key the procedure stores for that type.
        ''' </summary>
        Public Shared Function GetCurrentAssembly(manprocID As Guid, Optional assemblyType As AssemblyType = AssemblyType.Creditors) As AssemblyDS.AssemblyRow
            Dim assDS As AssemblyDS = AssemblyBO.GetByID(manProcID:=manprocID, type:=assemblyType)
            Dim procDS As ManagerProcedureDS = ManagerProcedureBO.GetByManProcId(manprocID)
            Return GetCurrentAssembly(manProcDS:=procDS, assemblyDs:=assDS, assemblyType:=assemblyType)
        End Function

        ''' <summary>
        ''' If the procedure is not found, FirstOrDefault gives Nothing and the overload below
        ''' throws ArgumentNullException.
        ''' </summary>
        Public Shared Function GetCurrentAssemblyDS(manprocID As Guid, Optional assemblyType As AssemblyType = AssemblyType.Creditors) As AssemblyDS
            Dim procDS As ManagerProcedureDS = ManagerProcedureBO.GetByManProcId(manprocID)
            Return GetCurrentAssemblyDS(procRow:=procDS.ManagerProcedure.FirstOrDefault, assemblyType:=assemblyType)
        End Function

        ''' <summary>
        ''' Loads the meeting directly by the key stored on the procedure row, without filtering on
        ''' its type column. Creditors and Builders both read assembly_id, and Developers reads
        ''' builder_assembly_id. Nothing is returned when the column is null or the type is none of
        ''' the listed cases.
        ''' </summary>
        Public Shared Function GetCurrentAssemblyDS(procRow As ManagerProcedureDS.ManagerProcedureRow, Optional assemblyType As AssemblyType = AssemblyType.Creditors) As AssemblyDS
            If procRow Is Nothing Then Throw New ArgumentNullException("procRow")
            Select Case assemblyType
                Case AssemblyType.Committee
                    If Not procRow.Iscomm_assembly_idNull Then
                        Return AssemblyBO.GetByID(procRow.comm_assembly_id)
                    End If
                Case AssemblyType.Worker
                    If Not procRow.Isworker_assembly_idNull Then
                        Return AssemblyBO.GetByID(procRow.worker_assembly_id)
                    End If
                Case AssemblyType.Developers
                    If Not procRow.Isbuilder_assembly_idNull Then
                        Return AssemblyBO.GetByID(procRow.builder_assembly_id)
                    End If
                Case AssemblyType.Creditors, AssemblyType.Builders
                    If Not procRow.Isassembly_idNull Then
                        Return AssemblyBO.GetByID(procRow.assembly_id)
                    End If
            End Select
            Return Nothing
        End Function

        ''' <summary>
        ''' Returns the first loaded meeting whose key equals the procedure's pointer for
        ''' assemblyType: comm_assembly_id for Committee, worker_assembly_id for Worker,
        ''' builder_assembly_id for Developers, and assembly_id for Builders and every other type.
        ''' Only the first procedure row is read, so manProcDS must hold a row whenever assemblyDs
        ''' has any. An empty assemblyDs returns Nothing without reading it.
        ''' </summary>
        Private Shared Function GetCurrentAssembly(ByVal manProcDS As ManagerProcedureDS, ByVal assemblyDs As AssemblyDS,
                                                   Optional assemblyType As AssemblyType = AssemblyType.Creditors) As AssemblyDS.AssemblyRow
            For Each assemblyDR As AssemblyDS.AssemblyRow In assemblyDs.Assembly
                If assemblyType = AssemblyType.Committee Then
                    If Not manProcDS.ManagerProcedure(0).Iscomm_assembly_idNull _
                        AndAlso assemblyDR.assembly_id.Equals(manProcDS.ManagerProcedure(0).comm_assembly_id) Then
                        Return assemblyDR
                    End If
                ElseIf assemblyType = AssemblyType.Worker Then
                    If Not manProcDS.ManagerProcedure(0).Isworker_assembly_idNull _
                        AndAlso assemblyDR.assembly_id.Equals(manProcDS.ManagerProcedure(0).worker_assembly_id) Then
                        Return assemblyDR
                    End If
                ElseIf assemblyType = AssemblyType.Developers Then
                    If Not manProcDS.ManagerProcedure(0).Isbuilder_assembly_idNull _
                        AndAlso assemblyDR.assembly_id.Equals(manProcDS.ManagerProcedure(0).builder_assembly_id) Then
                        Return assemblyDR
                    End If
                ElseIf assemblyType <> AssemblyType.Builders Then
                    If Not manProcDS.ManagerProcedure(0).Isassembly_idNull _
                        AndAlso assemblyDR.assembly_id.Equals(manProcDS.ManagerProcedure(0).assembly_id) Then
                        Return assemblyDR
                    End If
                ElseIf Not manProcDS.ManagerProcedure(0).Isassembly_idNull Then
                    If assemblyDR.assembly_id.Equals(manProcDS.ManagerProcedure(0).assembly_id) Then
                        Return assemblyDR
                    End If
                End If

            Next
            Return Nothing
        End Function

        ''' <summary>
        ''' Finds the current meeting of any type by loading all the procedure's meetings and
        ''' matching them against assembly_id or builder_assembly_id.
        ''' </summary>
        Public Shared Function GetCurrentAssemblyWithoutType(manproc_id As Guid) As AssemblyDS.AssemblyRow
            Dim assDS As AssemblyDS = AssemblyBO.GetAssembliesByManProcID(manproc_id)
            Dim manDS As ManagerProcedureDS = ManagerProcedureBO.GetByManProcId(manproc_id)
            Return GetCurrentAssemblyWithoutType(manDS, assDS)
        End Function


        ''' <summary>
        ''' Within each row, assembly_id is tested before builder_assembly_id, and the first row
        ''' matching either one wins. When both columns point to loaded rows, the result therefore
        ''' depends on row order. Committee and worker pointers are not considered, and manProcDS
        ''' must contain a procedure row.
        ''' </summary>
        Private Shared Function GetCurrentAssemblyWithoutType(ByVal manProcDS As ManagerProcedureDS, ByVal assemblyDS As AssemblyDS) As AssemblyDS.AssemblyRow
            For Each assemblyDR As AssemblyDS.AssemblyRow In assemblyDS.Assembly
                If Not manProcDS.ManagerProcedure(0).Isassembly_idNull _
                    AndAlso assemblyDR.assembly_id = manProcDS.ManagerProcedure(0).assembly_id Then
                    Return assemblyDR
                ElseIf Not manProcDS.ManagerProcedure(0).Isbuilder_assembly_idNull _
                    AndAlso assemblyDR.assembly_id = manProcDS.ManagerProcedure(0).builder_assembly_id Then
                    Return assemblyDR
                End If
            Next
            Return Nothing
        End Function

        ''' <summary>
        ''' Deletes the meeting identified by the row's key.
        ''' </summary>
        Public Shared Function Delete(assemblyRow As AssemblyDS.AssemblyRow, isUserProcedure As Boolean) As Boolean
            Return Delete(assemblyRow.assembly_id)
        End Function

        ''' <summary>
        ''' Runs DeleteCommand for one key inside a transaction. It returns True on success, and
        ''' every failure surfaces as BOException, so False is never returned.
        ''' </summary>
        Private Shared Function Delete(assembly_id As Guid) As Boolean
            Dim aDAO As AssemblyDAO = Nothing
            Try
                aDAO = New AssemblyDAO(DB.g_Connection)
                aDAO.trans = aDAO.conn.BeginTransaction(IsolationLevel.ReadCommitted)
                aDAO.DeleteCommand.Transaction = aDAO.trans
                aDAO.DeleteCommand.AddWithValue("@assembly_id", DBCommon.DBValue(assembly_id))
                aDAO.DeleteCommand.ExecuteNonQuery()
                aDAO.trans.Commit()
                Return True
            Catch e As Exception
                aDAO.trans.Rollback()
                Throw New BOException("Ошибка при удалении собрания", e)
            End Try
        End Function

        ''' <summary>
        ''' Collects short-date strings for meetings of the same type that precede the given
        ''' meeting. The list is empty when the procedure has no meetings of that type or assemblyId
        ''' is not among them.
        ''' </summary>
        Public Shared Function GetPreviousAssemblyDates(assemblyId As Guid, manprocId As Guid, type As AssemblyType) As IList
            Dim resultList As New ArrayList
            Dim assDS As AssemblyDS = GetByID(manProcID:=manprocId, type:=type)

            If assDS.Assembly.Count > 0 Then
                ' Finds the given meeting among those loaded; the first match is used as the
                ' reference date.
                Dim assDR() As DataRow = assDS.Assembly.Where(Function(r) r.assembly_id = assemblyId).ToArray
                If assDR.Count > 0 Then
                    Dim currentAssembly As AssemblyDS.AssemblyRow =
                        CType(assDR.GetValue(0), AssemblyDS.AssemblyRow)
                    For Each row As AssemblyDS.AssemblyRow In assDS.Assembly
                        ' A row without a date is both compared and printed as Util.MinDate. The
                        ' loop stops at the first row that is not earlier than the reference, so
                        ' only the leading run of earlier rows is collected. For example, rows
                        ' dated day 1, day 5 and day 3 with a reference of day 5 give only day 1.
                        ' Dates are formatted with the current culture's short pattern.
                        If If(row.Isassembly_dateNull, Util.MinDate, row.assembly_date) < currentAssembly.assembly_date Then
                            Dim dateStr As String
                            If Not row.Isassembly_dateNull Then
                                dateStr = row.assembly_date.ToShortDateString
                            Else
                                dateStr = Util.MinDate.ToShortDateString
                            End If
                            resultList.Add(dateStr)
                        Else
                            Exit For
                        End If
                    Next
                End If
            End If

            Return resultList
        End Function

        ''' <summary>
        ''' Возвращает все собрания конкретного типа для повестки
        ''' </summary>
        Public Shared Function GetAllByTypeForAgenda(type As AssemblyType) As AssemblyDS
            Try
                Dim aDAO As New AssemblyDAO(DB.g_Connection)
                ' The parameter is added to the DAO command before that command is handed to the
                ' adapter. The enum is bound as its Int32 value.
                aDAO.selectAllByTypeForAgenda.AddParameterWithValue("@type", CInt(type), DbType.Int32)
                Dim ds As New AssemblyDS
                aDAO.oleDBDA.SelectCommand = aDAO.selectAllByTypeForAgenda
                aDAO.oleDBDA.Fill(ds)
                Return ds
            Catch e As Exception
                Throw New BOException("Произошла ошибка при получении списка собраний по типу для повестки", e)
            End Try
        End Function

        ''' <summary>
        ''' Joins the variants with the literal "[split]" between them and no trailing delimiter.
        ''' For example, "Yes", "No", "Abstain" gives "Yes[split]No[split]Abstain"; a single variant
        ''' gives itself; an empty list gives an empty string. Each element is converted with CType
        ''' to String, and Variants must not be Nothing because Count is read.
        ''' </summary>
        Public Shared Function GetAgendaVariants(agenda As AgendaItem) As String
            Dim s As String = String.Empty
            Dim splitter As String = "[split]"

            For i = 0 To agenda.Variants.Count - 1
                If i < agenda.Variants.Count - 1 Then
                    s &= CType(agenda.Variants(i), String) & splitter
                Else
                    s &= CType(agenda.Variants(i), String)
                End If
            Next
            Return s
        End Function

        ''' <summary>
        ''' Holds one agenda question with its result text and bulletin settings. Defaults are
        ''' Guid.Empty for Id and IdBulletinUser, True for InAgenda, IsPresentCalcPercent and
        ''' IsWithSecuredCreditorVotes, and UserBulletin for BulletinType; Variants starts as
        ''' Nothing.
        ''' </summary>
        Public Class AgendaItem
            Private _Id As Guid = Guid.Empty
            Private _Title As String
            Private _Message As String
            Private _Result As String
            Private _Number As String
            Private _AdditionalQuestionNumber As String
            Private _InAgenda As Boolean = True
            Private _Variants As IList
            Private _BulletinType As BulletinTypes = BulletinTypes.UserBulletin
            Private _IdBulletinUser As Guid = Guid.Empty
            Private _isPresentCalcPercent As Boolean = True

            Public Property Id As Guid
                Get
                    Return _Id
                End Get
                Set(ByVal value As Guid)
                    _Id = value
                End Set
            End Property

            Public Property Title As String
                Get
                    Return _Title
                End Get
                Set(ByVal value As String)
                    _Title = value
                End Set
            End Property

            Public Property Message As String
                Get
                    Return _Message
                End Get
                Set(ByVal value As String)
                    _Message = value
                End Set
            End Property

            Public Property Result As String
                Get
                    Return _Result
                End Get
                Set(ByVal value As String)
                    _Result = value
                End Set
            End Property

            ''' <summary>
            ''' For AdditionalQuestionAcceptQuestion bulletins the getter returns
            ''' AdditionalQuestionNumber and ignores _Number. The setter always writes _Number, so a
            ''' value set on such an item is stored but not read back until the bulletin type
            ''' changes.
            ''' </summary>
            Public Property Number As String
                Get
                    If BulletinType = BulletinTypes.AdditionalQuestionAcceptQuestion Then
                        Return AdditionalQuestionNumber
                    End If
                    Return _Number
                End Get
                Set(ByVal value As String)
                    _Number = value
                End Set
            End Property

            Public Property AdditionalQuestionNumber As String
                Get
                    Return _AdditionalQuestionNumber
                End Get
                Set(ByVal value As String)
                    _AdditionalQuestionNumber = value
                End Set
            End Property

            ''' <summary>
            ''' Taking an item out of the agenda clears Number through its setter, which empties
            ''' only _Number. AdditionalQuestionNumber is kept, so for
            ''' AdditionalQuestionAcceptQuestion items Number still returns that value. Setting
            ''' InAgenda back to True does not restore the earlier number.
            ''' </summary>
            Public Property InAgenda As Boolean
                Get
                    Return _InAgenda
                End Get
                Set(ByVal value As Boolean)
                    _InAgenda = value
                    If Not _InAgenda Then
                        Number = String.Empty
                    End If
                End Set
            End Property

            Public Property Variants As IList
                Get
                    Return _Variants
                End Get
                Set(ByVal value As IList)
                    _Variants = value
                End Set
            End Property

            Public Property BulletinType As BulletinTypes
                Get
                    Return _BulletinType
                End Get
                Set(ByVal value As BulletinTypes)
                    _BulletinType = value
                End Set
            End Property

            Public Property IdBulletinUser As Guid
                Get
                    Return _IdBulletinUser
                End Get
                Set(ByVal value As Guid)
                    _IdBulletinUser = value
                End Set
            End Property

            Public Property IsPresentCalcPercent As Boolean
                Get
                    Return _isPresentCalcPercent
                End Get
                Set(ByVal value As Boolean)
                    _isPresentCalcPercent = value
                End Set
            End Property

            Public Property IsWithSecuredCreditorVotes As Boolean = True
        End Class

        ''' <summary>
        ''' The type column holds the enum's integer value. CType maps it back without a range
        ''' check, so an integer with no named member still becomes an AssemblyType.
        ''' </summary>
        Public Shared Function GetAssemblyType(assembly As AssemblyDS.AssemblyRow) As AssemblyType
            Return CType(assembly.type, AssemblyType)
        End Function

        ''' <summary>
        ''' The meeting is queried twice when it exists. An unknown key falls back to Creditors, so
        ''' a missing meeting cannot be told apart from a creditors' meeting by the result alone.
        ''' </summary>
        Public Shared Function GetAssemblyType(assembly_id As Guid) As AssemblyType
            If AssemblyBO.GetByID(assembly_id).Assembly.Count > 0 Then
                Return AssemblyBO.GetAssemblyType(AssemblyBO.GetByID(assembly_id).Assembly(0))
            Else
                Return AssemblyType.Creditors
            End If
        End Function

        ''' <summary>
        ''' Returns one creditor's total claim as of the date of the procedure's current meeting,
        ''' chosen as in GetCurrentAssemblyWithoutType. Returns 0 when the procedure points to no
        ''' loaded meeting.
        ''' </summary>
        Public Shared Function GetReprSumma(manProcID As Guid, assemblyID As Guid, contactID As Guid) As Double
            Dim currentAssemblyRow As AssemblyDS.AssemblyRow = GetCurrentAssemblyWithoutType(manProcID)
            If currentAssemblyRow IsNot Nothing Then
                Dim cal As New RegistryTotalsCalculator(New RegistryTotalsArgs(manProcID, Nothing))
                Return cal.GetTotalClaimSumOneCreditor(contactID, currentAssemblyRow.assembly_date)
            Else
                Return 0
            End If
        End Function

        ''' <summary>
        ''' Picks the registry count by debtor kind: building-assembly inclusion for builder
        ''' debtors, third-queue inclusion otherwise, both as of assemblyDate. conn is passed
        ''' through unchanged and may be Nothing.
        ''' </summary>
        Public Shared Function GetCountAssemblyCreditors(manProcId As Guid,
                                                         assemblyDate As DateTime,
                                                         isBuilderDebtor As Boolean,
                                                         Optional conn As IDbConnection = Nothing) As Integer
            If isBuilderDebtor Then
                Return CreditorRegistryBO.GetCountIncludedForBuildingAssembly(manProcId, assemblyDate, conn)
            Else
                Return CreditorRegistryBO.GetCountIncludedThirdQueueByDate(manProcId, assemblyDate, conn)
            End If

        End Function

        ''' <summary>
        ''' Reads one flag with ExecuteScalar. No row (Nothing) and a database NULL both map to
        ''' False. The command is disposed by the Using block.
        ''' </summary>
        Public Shared Function GetShowInManagerReportValue(assemblyId As Guid) As Boolean
            Try
                Dim assemblyDAO As New AssemblyDAO(DB.g_Connection)
                Using cmd As IDbCommand = assemblyDAO.GetCommandSelectShowInManagerReport(assemblyId)
                    Dim result As Object = cmd.ExecuteScalar()
                    If result Is Nothing OrElse IsDBNull(result) Then
                        Return False
                    Else
                        Return CType(result, Boolean)
                    End If
                End Using
            Catch ex As Exception
                Throw New BOException("Произошла ошибка при загрузке признака отображения собраний в отчёте АУ", ex)
            End Try
        End Function

        ''' <summary>
        ''' Executes the update command once with no transaction and disposes it by Using. Errors
        ''' are rethrown as BOException.
        ''' </summary>
        Public Shared Sub UpdateShowInManagerReportValue(showInManagerReport As Boolean, assemblyId As Guid)
            Try
                Dim assemblyDAO As New AssemblyDAO(DB.g_Connection)
                Using cmd As IDbCommand = assemblyDAO.GetCommandUpdateShowInManagerReport(showInManagerReport, assemblyId)
                    cmd.ExecuteNonQuery()
                End Using
            Catch ex As Exception
                Throw New BOException("Произошла ошибка при сохранении признака отображения собраний в отчёте АУ", ex)
            End Try
        End Sub
#End Region


        ''' <summary>
        ''' Registry rows of the creditors' meeting (queue 3, parts 1 and 2, root rows) dated on or before toDate.
        ''' </summary>
        Public Shared Function GetListCreditorsByDate(manProcId As Guid, toDate As Date) As IList(Of CreditorRegistryDS.CreditorRegistryRow)
            ' Rows without date_in are always kept. Dated rows are compared as full date-time
            ' values, so when toDate is midnight of a day, a row entered later that same day is
            ' dropped.
            Dim ds As New CreditorRegistryDS
            CreditorRegistryBO.GetAllFirstSecondParts(manProcId, 3, ds, False)
            Return ds.CreditorRegistry.Where(Function(r) r.Isdate_inNull OrElse r.date_in <= toDate).ToList()
        End Function

        ''' <summary>
        ''' Registry rows of the builders' meeting (queues 3 and 10 parts 1 and 2, queue 100, root rows) dated on or before toDate.
        ''' </summary>
        Public Shared Function GetListCreditorsBuildingByDate(manProcId As Guid, toDate As Date) As IList(Of CreditorRegistryDS.CreditorRegistryRow)
            ' Applies the same date cut as GetListCreditorsByDate, including keeping rows with no
            ' date_in, to the building-assembly row set.
            Dim ds As New CreditorRegistryDS
            CreditorRegistryBO.GetAllForBuildingAssembly(manProcId, ds, False)
            Return ds.CreditorRegistry.Where(Function(r) r.Isdate_inNull OrElse r.date_in <= toDate).ToList()
        End Function
    End Class
End Namespace
