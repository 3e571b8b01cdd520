Imports System.Data
Imports GALRIRIX.AMA.Data
Imports GALRIRIX.AMA.Data.BO

''' <summary>The budget of a procedure.</summary>
Public Class BudgetTests

    <Fact>
    Public Sub BudgetOfObservationGetsSystemItemsAndIncomeExpenseTotals()
        Pd4Db.Conn()
        Dim mp = PD3Db.NewProcedure(DBCommon.ManagerProcedureType.N)
        Dim budgetId = BudgetBO.CreateByManProcID(mp)
        Dim budget = BudgetBO.GetByManProcId(mp)
        Assert.Equal(New Date(2024, 7, 10), budget.Budget(0).date_planned)
        BudgetBO.Update(budget)                                 ' saving an unchanged budget is no error

        BudgetItemBO.PrepareSystemType(budget)
        Dim items = BudgetItemBO.GetByBudgetId(budgetId)
        Assert.Equal(BudgetItemBO.BudgetItemN.Length, items.BudgetItem.Count)
        ' The receivables item gets an income category of its own name to collect the payments from.
        Dim debtsName = DBCommon.ItemTypeName(DBCommon.BudgetItemType.DeptorDebts)
        Dim debtsType = BudgetItemTypeBO.GetByProcedureId(DBCommon.GetGuid(DBCommon.ManagerProcedureType.N)).BudgetItemType.First(Function(t) t.name = debtsName)
        Assert.Contains(debtsName, BudgetSettingsBO.GetByBudgetItemId(debtsType.itemtype_id).BudgetSettings.Select(Function(r) CStr(r("category_name"))))
        Assert.Contains(debtsName, AccountCategoryBO.GetByType("I").AccountCategory.Select(Function(c) c.category_name))

        ' Fee 1000 planned, 400 paid; receivables collected 1500.
        For Each it As BudgetItemDS.BudgetItemRow In items.BudgetItem
            Dim type = BudgetItemTypeBO.GetById(it.itemtype_id).BudgetItemType(0)
            If type.name = DBCommon.ItemTypeName(DBCommon.BudgetItemType.FeeN) Then
                it.projected_expense = 1000 : it.real_expense = 400 : it.total_expense = 1000
            ElseIf type.name = DBCommon.ItemTypeName(DBCommon.BudgetItemType.DeptorDebts) Then
                it.projected_expense = 2000 : it.real_expense = 1500 : it.total_expense = 1500
            End If
        Next
        BudgetItemBO.Update(items)

        Dim withTotals = BudgetItemBO.GetByBudgetId(budgetId, True)
        Dim totals = withTotals.BudgetItem.Where(Function(r) r._is_total).ToList()
        Assert.Equal(3, totals.Count)
        Assert.Equal(1500D, totals.Single(Function(r) r._expense = 1).real_expense)
        Assert.Equal(400D, totals.Single(Function(r) r._expense = 2).real_expense)
        Assert.Equal(1100D, totals.Single(Function(r) r._expense = 4).real_expense)
        Assert.Equal(1000D, totals.Single(Function(r) r._expense = 4).projected_expense)
        ' Loading with totals keeps the stored items.
        Assert.Equal(BudgetItemBO.BudgetItemN.Length, BudgetItemBO.GetByBudgetId(budgetId).BudgetItem.Count)
    End Sub

    <Fact>
    Public Sub PlannedManagerFeeRunsFromTheStartToThePlannedEnd()
        Pd4Db.Conn()
        Dim mp = PD3Db.NewProcedure(DBCommon.ManagerProcedureType.KP)   ' 10.01.2024 - 10.07.2024
        Pd4Db.Exec("UPDATE managerprocedure SET managerfee = 30000, managerfee_date = @p0 WHERE manproc_id = @p1", New Date(2024, 1, 10), mp)
        Dim fee As New PlannedManagerFeeCalculator(ManagerProcedureBO.GetByManProcId(mp).ManagerProcedure(0))
        Assert.Equal(30000D, fee.CalcTotalAtDate(New Date(2024, 2, 9)))          ' 30 days of a 30-day month
        Assert.Equal(15000D, fee.CalcTotalAtDate(New Date(2024, 1, 25)))
        Assert.Equal(182000D, fee.CalcTotalAtDate(New Date(2025, 1, 1)))         ' stops at the planned end
        Assert.Equal(91000D, fee.CalcTotalAtDate(New Date(2025, 1, 1), New Date(2024, 4, 10)))
        Assert.Equal(0D, fee.CalcTotalAtDate(New Date(2023, 12, 1)))
    End Sub

End Class
