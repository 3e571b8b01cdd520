' Reads the actions of procedure plans and keeps each procedure's per-action status rows.
' GetByProcedureId loads a procedure type's plan, and InsertActionStatuses turns each of its
' actions into an unfinished status row for one procedure. DeleteAllByProcedure removes all of
' those rows again, while GetByID and Update read and save single statuses. Each method builds its
' DAO on the transaction's connection when one is given, else on the shared one, and wraps
' failures in a BOException.
Namespace BO

    ''' <summary>The actions of the procedure plans (ActionList).</summary>
    Public Class ActionBO

        ''' <summary>
        ''' Reads one action through the shared connection; an unknown id leaves the Action table
        ''' empty.
        ''' </summary>
        Public Shared Function GetById(ByVal actionId As Guid) As ActionDS
            Try
                Dim dao As New DAO.ActionDAO(DB.g_Connection)
                Dim ds As New ActionDS
                dao.oleDBDA.SelectCommand = dao.SelectCommand
                dao.oleDBDA.SelectCommand.AddWithValue("@action_id", DBCommon.DBValue(actionId))
                dao.oleDBDA.Fill(ds)
                Return ds
            Catch ex As Exception
                Throw New BOException("Ошибка при получении мероприятия", ex)
            End Try
        End Function

        ''' <summary>The plan of a procedure type: its actions that belong to no single procedure.</summary>
        Public Shared Function GetByProcedureId(ByVal procedureId As Guid, Optional ByVal tr As IDbTransaction = Nothing) As ActionDS
            Try
                ' With no transaction the plan is read through the shared connection.
                Dim dao As New DAO.ActionDAO(If(tr IsNot Nothing, tr.Connection, DB.g_Connection))
                Dim ds As New ActionDS
                dao.oleDBDA.SelectCommand = dao.SelectByProcedureCommand
                dao.oleDBDA.SelectCommand.Transaction = tr
                dao.oleDBDA.SelectCommand.AddWithValue("@procedure_id", DBCommon.DBValue(procedureId))
                dao.oleDBDA.Fill(ds)
                Return ds
            Catch ex As Exception
                Throw New BOException("Ошибка при получении плана мероприятий", ex)
            End Try
        End Function

    End Class

    ''' <summary>Where each plan action of a procedure stands (ActionStatus).</summary>
    Public Class ActionStatusBO

        ''' <summary>
        ''' A status belongs to the pair of procedure and action, so both keys are bound.
        ''' </summary>
        Public Shared Function GetByID(ByVal manprocId As Guid, ByVal actionId As Guid) As ActionStatusDS
            Try
                Dim dao As New DAO.ActionStatusDAO(DB.g_Connection)
                Dim ds As New ActionStatusDS
                dao.oleDBDA.SelectCommand = dao.SelectCommand
                dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manprocId))
                dao.oleDBDA.SelectCommand.AddWithValue("@action_id", DBCommon.DBValue(actionId))
                dao.oleDBDA.Fill(ds)
                Return ds
            Catch ex As Exception
                Throw New BOException("Ошибка при получении состояния мероприятия", ex)
            End Try
        End Function

        ''' <summary>Saves the added, changed and deleted status rows.</summary>
        Public Shared Sub Update(ByVal ds As ActionStatusDS)
            Try
                Dim dao As New DAO.ActionStatusDAO(DB.g_Connection)
                ' The adapter applies each row by its row state (insert, update or delete), on the
                ' shared connection and with no transaction.
                DbCommandExtension.Update(dao.oleDBDA, ds.ActionStatus)
            Catch ex As Exception
                Throw New BOException("Ошибка при сохранении состояния мероприятия", ex)
            End Try
        End Sub

        ''' <summary>Gives the procedure a status row, not done, for each action of the plan.</summary>
        Public Shared Sub InsertActionStatuses(ByVal tr As IDbTransaction, ByVal actions As ActionDS, ByVal manprocId As Guid)
            Try
                Dim dao As New DAO.ActionStatusDAO(If(tr IsNot Nothing, tr.Connection, DB.g_Connection))
                Dim ds As New ActionStatusDS
                For Each action As ActionDS.ActionRow In actions.Action
                    ' NewRow is cast to the typed row so the columns can be set as properties.
                    Dim row = CType(ds.ActionStatus.NewRow(), ActionStatusDS.ActionStatusRow)
                    row.manproc_id = manprocId
                    row.action_id = action.action_id
                    ' Each new status starts not done and with its deadline not yet changed.
                    row.done_action = False
                    row.deadline_modified = False
                    ds.ActionStatus.Rows.Add(row)
                Next
                ' Only the insert command joins tr, because every row queued here is new.
                dao.oleDBDA.InsertCommand.Transaction = tr
                ' An empty plan adds no rows, so nothing is sent.
                DbCommandExtension.Update(dao.oleDBDA, ds.ActionStatus)
            Catch ex As Exception
                Throw New BOException("Ошибка при создании состояний мероприятий", ex)
            End Try
        End Sub

        Public Shared Sub DeleteAllByProcedure(ByVal manprocId As Guid, ByVal tr As IDbTransaction)
            Try
                Dim dao As New DAO.ActionStatusDAO(If(tr IsNot Nothing, tr.Connection, DB.g_Connection))
                ' The DAO's delete command is used as is; the procedure id is bound to it and run
                ' in tr.
                Dim cmd = dao.DeleteAllByManProcId
                cmd.Transaction = tr
                cmd.AddWithValue("@manproc_id", DBCommon.DBValue(manprocId))
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                Throw New BOException("Ошибка при удалении состояний мероприятий", ex)
            End Try
        End Sub

    End Class

    ''' <summary>The documents attached to plan actions.</summary>
    Public Class ActionDocumentBO

        Public Shared Function GetAll() As ActionDocumentDS
            Try
                Dim dao As New DAO.ActionDocumentDAO(DB.g_Connection)
                Dim ds As New ActionDocumentDS
                dao.oleDBDA.SelectCommand = dao.SelectAllCommand
                dao.oleDBDA.Fill(ds)
                Return ds
            Catch ex As Exception
                Throw New BOException("Ошибка при получении документов мероприятий", ex)
            End Try
        End Function

    End Class

End Namespace
