' Holds the three expense figures of a budget item row, and provides static create, update, delete
' and read operations for budget item types. Each write creates its own DAO, starts a
' read-committed transaction, runs the adapter or command inside it and commits; on error it rolls
' back and wraps the error in a BOException. Each read fills a new typed dataset through a DAO
' select command bound to one id. To create a type, a caller gets a row from NewBudgetItemTypeRow,
' adds it to the dataset and then passes that dataset to Create.
Imports GALRIRIX.AMA.Data.DAO
Namespace BO
''' <summary>
''' Fields start at zero and are overwritten only from columns that are not null, so a missing value
''' keeps whatever the object held before.
''' </summary>
Public Class ItemTotal
    Public realEx As Double
    Public projectedEx As Double
    Public totalEx As Double

    Public Sub New()
        realEx = 0.0#
        projectedEx = 0.0#
        totalEx = 0.0#
    End Sub

    Public Sub New(ByVal item As BudgetItemDS.BudgetItemRow)

       Me.New()
        ChangeExpenses(item)

    End Sub

    ''' <summary>
    ''' Copies each expense column only when it is not null. A row with real 100, projected null and
    ''' total 250 gives 100, 0, 250 on a fresh object, but keeps projected 40 on an object that
    ''' already held 40.
    ''' </summary>
    Public Sub ChangeExpenses(ByVal item As BudgetItemDS.BudgetItemRow)
        If Not item.Isreal_expenseNull() Then
            Me.realEx = CDbl(item.real_expense)
        End If

        If Not item.Isprojected_expenseNull() Then
            Me.projectedEx = CDbl(item.projected_expense)
        End If

        If Not item.Istotal_expenseNull() Then
            Me.totalEx = CDbl(item.total_expense)
        End If
    End Sub

End Class


Public Class BudgetItemTypeBO

    Private Shared _opLog As log4net.ILog = GALRIRIX.AMA.Common.OptimizationLog.Log

#Region "Новая запись"

    Public Shared Function NewBudgetItemTypeRow(ByVal ds As BudgetItemTypeDS) As BudgetItemTypeDS.BudgetItemTypeRow
        ' The row only gets a new Guid key here and is not added to the table, so the caller must
        ' add it before Create can see it as an Added change.
        Dim row As BudgetItemTypeDS.BudgetItemTypeRow = ds.BudgetItemType.NewBudgetItemTypeRow()
        row.itemtype_id = System.Guid.NewGuid()
        Return row
    End Function

#End Region '"Новая запись"

#Region "Добавление"

    Public Shared Function Create(ByVal ds As BudgetItemTypeDS) As System.Guid

        Dim itemtype_ID As System.Guid

        Dim dao As BudgetItemTypeDAO = Nothing
        Try

            dao = New BudgetItemTypeDAO(g_Connection)
            dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)

            dao.oleDBDA.InsertCommand.Transaction = dao.trans
            ' Only Added rows are sent, so this call can only insert.
            dao.oleDBDA.Update(ds.BudgetItemType.GetChanges(DataRowState.Added))

            ' GetChanges returns a new copy on each call, and the adapter accepted changes only on
            ' the earlier copy, so ds still reports the row as Added here. Only the first added
            ' row's id is returned. If nothing was added, GetChanges yields Nothing and the
            ' failure surfaces as a BOException.
            Dim itemTypeRow As BudgetItemTypeDS.BudgetItemTypeRow = ds.BudgetItemType.GetChanges(DataRowState.Added).Rows(0)

            dao.trans.Commit()
            itemtype_ID = itemTypeRow.itemtype_id
        Catch ex As Exception
            ' The guard covers failures that happen before the DAO or its transaction exist, such
            ' as a failing constructor or BeginTransaction.
            If dao IsNot Nothing AndAlso dao.trans IsNot Nothing Then dao.trans.Rollback()
            Throw New BOException("Ошибка при создании вида статьи бюджета", ex)
        End Try

        Return itemtype_ID
    End Function

#End Region '"Добавление"

#Region "Изменение"

    Public Shared Sub Update(ByVal ds As BudgetItemTypeDS)
        Dim dao As BudgetItemTypeDAO = Nothing
        Try
            dao = New BudgetItemTypeDAO(g_Connection)
            dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            dao.oleDBDA.UpdateCommand.Transaction = dao.trans

            ' Only Modified rows from every table in the dataset are passed, so added or deleted
            ' rows are not written here.
            dao.oleDBDA.Update(ds.GetChanges(DataRowState.Modified))

            dao.trans.Commit()
        Catch ex As Exception
            dao.trans.Rollback()
            Throw New BOException("Ошибка при обновлении вида статьи бюджета", ex)
        End Try
    End Sub

#End Region '"Изменение"

#Region "Удаление"

    Public Shared Sub Delete(ByVal itemtype_id As Guid)
        Dim dao As BudgetItemTypeDAO = Nothing
        Try
            dao = New BudgetItemTypeDAO(g_Connection)
            dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            dao.DeleteCommand.Transaction = dao.trans

            ' The delete runs through the DAO's own command, not through the adapter, and is keyed
            ' only by the type's id.
            dao.DeleteCommand.Parameters("itemtype_id").Value = DBCommon.DBValue(itemtype_id)
            dao.DeleteCommand.ExecuteNonQuery()

            dao.trans.Commit()
        Catch ex As Exception
            dao.trans.Rollback()
            Throw New BOException("Ошибка при удалении вида статьи бюджета", ex)
        End Try
    End Sub

#End Region '"Удаление"

#Region "Получение"

    Public Shared Function GetById(ByVal itemtype_id As Guid) As BudgetItemTypeDS
        ' Every call writes a warning-level entry with the class name to the optimization log.
        _opLog.WarnFormat("{0} GetById", GetType(BudgetItemTypeBO).Name)

        Dim result As BudgetItemTypeDS
        Try
            Dim dao As New BudgetItemTypeDAO(g_Connection)
            Dim ds As New BudgetItemTypeDS

            ' The adapter's select is replaced by the DAO's single-id query, so an unknown id
            ' gives an empty table rather than an error.
            dao.oleDBDA.SelectCommand = dao.SelectCommand
            dao.oleDBDA.SelectCommand.AddWithValue("@itemtype_id", DBCommon.DBValue(itemtype_id))
            dao.oleDBDA.Fill(ds)
            result = ds

        Catch ex As Exception
            Throw New BOException("Ошибка при получении вида статьи бюджета", ex)
        End Try

        Return result
    End Function


    ' Получение по id процедуры
    Public Shared Function GetByProcedureId(ByVal procedure_id As Guid) As BudgetItemTypeDS
        Dim result As BudgetItemTypeDS
        Try
            Dim dao As New BudgetItemTypeDAO(g_Connection)
            Dim ds As New BudgetItemTypeDS
            ' Same pattern as GetById, but it selects every type tied to one procedure, so the
            ' table can hold many rows.
            dao.oleDBDA.SelectCommand = dao.SelectByProcedureID
            dao.oleDBDA.SelectCommand.AddWithValue("@procedure_id", DBCommon.DBValue(procedure_id))
            dao.oleDBDA.Fill(ds)
            result = ds
        Catch ex As Exception
            Throw New BOException("Ошибка при получении вида статьи бюджета", ex)
        End Try
        Return result
    End Function

#End Region '"Получение"

End Class
End Namespace
