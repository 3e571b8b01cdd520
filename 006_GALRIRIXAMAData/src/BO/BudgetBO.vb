' Stores and loads the budget records of a procedure through BudgetDAO on the shared g_Connection.
' NewBudgetRow issues a keyed detached row, and CreateByManProcID fills its dates and saves it
' through Create. Writers run in a ReadCommitted transaction and roll back only when one was
' actually opened, and every failure is rethrown as BOException. GetById also writes a warning to
' the optimization log on each call.
Namespace BO

Public Class BudgetBO
    Private Shared _opLog As log4net.ILog = Common.OptimizationLog.Log

    ''' <summary>
    ''' Returns a detached row with a new Guid key; it must be added to ds.Budget before Create will
    ''' find it.
    ''' </summary>
    Public Shared Function NewBudgetRow(ByVal ds As BudgetDS) As BudgetDS.BudgetRow
        Dim row As BudgetDS.BudgetRow = ds.Budget.NewBudgetRow

        row.budget_id = Guid.NewGuid()

        Return row

    End Function

    Public Shared Function Create(ByVal ds As BudgetDS) As Guid
        Dim DA As DAO.BudgetDAO = Nothing
        Try
            DA = New DAO.BudgetDAO(g_Connection)
            DA.trans = DA.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            DA.oleDBDA.InsertCommand.Transaction = DA.trans

            ' Only Added rows of the Budget table are sent, and only InsertCommand is enlisted.
            ' With no added rows, GetChanges returns Nothing and the update fails, ending in
            ' BOException.
            DA.oleDBDA.Update(ds.Budget.GetChanges(DataRowState.Added))

            ' Update worked on a copy, so the rows in ds are still Added, and this second
            ' GetChanges call can still find the new row to read its key.
            Dim row As BudgetDS.BudgetRow = CType(ds.Budget.GetChanges(DataRowState.Added).Rows(0), BudgetDS.BudgetRow)

            DA.trans.Commit()
            Return row.budget_id

        Catch ex As Exception
            ' The checks also cover a failure while building the DAO or starting the transaction.
            If DA IsNot Nothing AndAlso DA.trans IsNot Nothing Then DA.trans.Rollback()
            Throw New BOException("Ошибка при создании бюджета", ex)
        End Try
    End Function

    Public Shared Function CreateByManProcID(ByVal ManProcID As Guid) As Guid
        Dim ds As New BudgetDS
        Dim row As BudgetDS.BudgetRow = NewBudgetRow(ds)

        ' Composition and modification dates are today's date with no time part; the planned date
        ' comes from the procedure.
        row.date_composition = DateTime.Now.Date
        row.manproc_id = ManProcID
        row.date_modification = DateTime.Now.Date

        Dim ManProc As ManagerProcedureDS = ManagerProcedureBO.GetByManProcId(ManProcID)
        row.date_planned = ManagerProcedureBO.GetDataForBudget(ManProc)

        ds.Budget.AddBudgetRow(row)
        Return Create(ds)
    End Function

    Public Shared Sub Update(ByVal ds As BudgetDS)
        Dim DA As DAO.BudgetDAO = Nothing
        Try
            DA = New DAO.BudgetDAO(g_Connection)
            DA.trans = DA.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            DA.oleDBDA.UpdateCommand.Transaction = DA.trans

            ' The transaction is opened before changes are checked, so with nothing modified it
            ' commits an empty transaction.
            Dim changes = ds.GetChanges(DataRowState.Modified)
            If Not IsNothing(changes) Then DA.oleDBDA.Update(changes)

            DA.trans.Commit()

        Catch ex As Exception
            If DA IsNot Nothing AndAlso DA.trans IsNot Nothing Then DA.trans.Rollback()
            Throw New BOException("Ошибка при обновлении бюджета", ex)
        End Try
    End Sub

    Public Shared Sub Delete(ByVal budget_id As Guid)
        Dim DA As DAO.BudgetDAO = Nothing
        Try
            DA = New DAO.BudgetDAO(g_Connection)
            DA.trans = DA.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            DA.DeleteCommand.Transaction = DA.trans

            ' The parameter is found by the name budget_id, not by position.
            DA.DeleteCommand.Parameters.Item("budget_id").Value = DBCommon.DBValue(budget_id)
            DA.DeleteCommand.ExecuteNonQuery()

            DA.trans.Commit()

        Catch ex As Exception
            If DA IsNot Nothing AndAlso DA.trans IsNot Nothing Then DA.trans.Rollback()
            Throw New BOException("Ошибка при удалении бюджета", ex)
        End Try
    End Sub

    Public Shared Function GetById(ByVal budget_id As Guid) As BudgetDS
        ' Writes a warning with the class and method name on every call.
        _opLog.WarnFormat("{0} GetById", GetType(BudgetBO).Name)
        Try
            Dim DA As New DAO.BudgetDAO(g_Connection)
            Dim DS As New BudgetDS

            DA.oleDBDA.SelectCommand = DA.SelectCommand
            DA.oleDBDA.SelectCommand.AddWithValue("@budget_id", DBCommon.DBValue(budget_id))
            DA.oleDBDA.Fill(DS)

            ' Assigning to the function name sets the return value, and control then falls through
            ' to End Function.
            GetById = DS

        Catch ex As Exception
            Throw New BOException("Ошибка при получении бюджета", ex)
        End Try
    End Function

    Public Shared Function GetByManProcId(ByVal manproc_id As Guid) As BudgetDS
        Try
            Dim DA As New DAO.BudgetDAO(g_Connection)
            Dim DS As New BudgetDS

            DA.oleDBDA.SelectCommand = DA.SelectByManProcID
            DA.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manproc_id))
            DA.oleDBDA.Fill(DS)

            GetByManProcId = DS

        Catch ex As Exception
            Throw New BOException("Ошибка при получении бюджета", ex)
        End Try
    End Function

End Class

End Namespace
