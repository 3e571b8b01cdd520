Imports System.Data
Imports GALRIRIX.AMA.Data
Imports GALRIRIX.AMA.Data.BO

''' <summary>D7: the budget of a procedure.</summary>
Public Class D7Tests

    <Fact>
    Public Sub BudgetItemTypesOfAProcedureAreStoredRenamedAndDeleted()
        PD3Db.Open()
        Dim proc = Guid.NewGuid()
        Dim ds As New BudgetItemTypeDS
        Dim row = BudgetItemTypeBO.NewBudgetItemTypeRow(ds)
        row.name = "Охрана склада"
        row.custom = True
        row.expense_type = CInt(DBCommon.BudgetItemExpense.Expense)
        row.procedure_id = proc
        ds.BudgetItemType.AddBudgetItemTypeRow(row)
        Dim id = BudgetItemTypeBO.Create(ds)

        Dim stored = BudgetItemTypeBO.GetByProcedureId(proc)
        Assert.Equal(id, stored.BudgetItemType.Single().itemtype_id)
        stored.BudgetItemType(0).name = "Охрана имущества"
        BudgetItemTypeBO.Update(stored)
        Assert.Equal("Охрана имущества", BudgetItemTypeBO.GetById(id).BudgetItemType(0).name)

        BudgetItemTypeBO.Delete(id)
        Assert.Equal(0, BudgetItemTypeBO.GetByProcedureId(proc).BudgetItemType.Count)
    End Sub

End Class
