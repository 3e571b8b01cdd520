' Manages the items of a budget: it reads and writes BudgetItem rows through BudgetItemDAO on the
' shared DB.g_Connection, seeds a budget with the standard item types of its procedure, links item
' types to account categories and renders rows as XML nodes. PrepareSystemType drives the seeding.
' It creates missing system types via CheckingSystemTypes, reloads the items, fills an empty
' budget from the procedure's non-custom types and then attaches categories via AddingTypes.
' GetByBudgetId with PrepareDS normalizes nulls in PrepareBudgetItemDS, sums rows in CalcSumm and
' appends three computed total rows, which PrepareItemNode renders in bold. The load and save
' methods rethrow failures wrapped in BOException.
Imports System.Data.SqlClient
Imports GALRIRIX.AMA.Data.DAO
Imports GALRIRIX.AMA.Common
Imports GALRIRIX.AMA.Common.CS

Namespace BO

    Public Class BudgetItemBO

        ''' <summary>
        ''' Rewritten by every PrepareBudgetItemDS call. It ends True when no row of the last
        ''' prepared set had a stored real_expense.
        ''' </summary>
        Private Shared _DummyData As Boolean
        Private Shared _IsHideZeroRows As Boolean
        ''' <summary>
        ''' Ordered lists of DBCommon.BudgetItemType values, one per procedure kind, cast to that
        ''' enum in CheckingSystemTypes and GetEmptyItemBudget. The order of each array sets the
        ''' order in which missing types are created and template rows are added.
        ''' </summary>
        Public Shared BudgetItemN As Integer() = New Integer() {1, 2, 3, 4, 5, 6, 7, 29, 30, 31, 32}
        Public Shared BudgetItemRD As Integer() = New Integer() {1, 42, 2, 3, 5, 6, 7, 29, 30, 31, 32}
        Public Shared BudgetItemKP As Integer() = New Integer() {1, 8, 5, 2, 3, 9, 10, 11, 12, 14, 15, 16, 17, 18, 7, 6, 19, 21, 22, 23, 24, 25, 26, 27, 29, 30}
        Public Shared BudgetItemRI As Integer() = New Integer() {1, 42, 5, 2, 3, 9, 10, 11, 12, 14, 15, 16, 17, 18, 7, 6, 19, 21, 22, 23, 24, 25, 26, 27, 29, 30}
        Public Shared BudgetItemVU As Integer() = New Integer() {1, 28, 5, 2, 3, 9, 10, 11, 12, 14, 15, 16, 17, 18, 7, 6, 19, 21, 22, 23, 24, 25, 26, 27, 29, 30}
        ''' <summary>
        ''' Shared log4net logger; GetById writes a warning to it on every call, so each single-item
        ''' load leaves a trace.
        ''' </summary>
        Private Shared _opLog As log4net.ILog = OptimizationLog.Log

        Public Shared Property DummyData() As Boolean
            Get
                Return _DummyData
            End Get
            Set(ByVal Value As Boolean)
                _DummyData = Value
            End Set
        End Property

        Public Shared Property IsHideZeroRows() As Boolean
            Get
                Return _IsHideZeroRows
            End Get
            Set(ByVal Value As Boolean)
                _IsHideZeroRows = Value
            End Set
        End Property

        ''' <summary>
        ''' Inserts one item through InsertByIDCommand outside any transaction; description defaults
        ''' to an empty string. PrepareSystemType and CreateSystemType use it to add items for types
        ''' straight to the database.
        ''' </summary>
        Public Shared Sub CreateByID(ByVal budget_id As Guid, ByVal itemtype_id As Guid, Optional ByVal description As String = "")
            Try
                Dim budgetitem As New BudgetItemDAO(DB.g_Connection)
                budgetitem.oleDBDA.InsertCommand = budgetitem.InsertByIDCommand
                ' The id is generated here and not returned, so callers find the new row only by
                ' reloading the budget, as PrepareSystemType does.
                budgetitem.oleDBDA.InsertCommand.AddWithValue("@budgetitem_id", DBCommon.DBValue(Guid.NewGuid()))
                budgetitem.oleDBDA.InsertCommand.AddWithValue("@budget_id", DBCommon.DBValue(budget_id))
                budgetitem.oleDBDA.InsertCommand.AddWithValue("@itemtype_id", DBCommon.DBValue(itemtype_id))
                budgetitem.oleDBDA.InsertCommand.AddWithValue("@description", DBCommon.DBValue(description))
                budgetitem.oleDBDA.InsertCommand.ExecuteNonQuery()
            Catch ex As Exception
                Throw New BOException("Ошибка при создании статьи бюджета", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Creates a detached row whose id is made on the client. The caller fills the other
        ''' columns and adds it to the table itself, as PrepareBudgetItemWithSummDS and
        ''' GetEmptyItemBudget do.
        ''' </summary>
        Public Shared Function NewBudgetItemRow(ByVal ds As BudgetItemDS) As BudgetItemDS.BudgetItemRow
            Dim row As BudgetItemDS.BudgetItemRow = ds.BudgetItem.NewBudgetItemRow()
            row.budgetitem_id = Guid.NewGuid()
            Return row
        End Function

        ''' <summary>
        ''' Saves all Added rows of ds in one ReadCommitted transaction and returns the id of the
        ''' first of them. Because ids come from NewBudgetItemRow on the client, the id is read back
        ''' from the data set rather than from the database.
        ''' </summary>
        Public Shared Function Create(ByVal ds As BudgetItemDS) As Guid
            Dim FeeDAO As BudgetItemDAO = Nothing
            Try
                FeeDAO = New BudgetItemDAO(DB.g_Connection)

                FeeDAO.trans = FeeDAO.conn.BeginTransaction(IsolationLevel.ReadCommitted)

                FeeDAO.oleDBDA.InsertCommand.Transaction = FeeDAO.trans
                ' GetChanges returns a copy, so the rows in ds keep their Added state and the
                ' GetChanges on the next line sees the same rows again. With no added rows
                ' GetChanges returns Nothing, and the failure surfaces as BOException.
                FeeDAO.oleDBDA.Update(ds.BudgetItem.GetChanges(DataRowState.Added))
                Dim row As BudgetItemDS.BudgetItemRow = CType(ds.BudgetItem.GetChanges(DataRowState.Added).Rows(0), BudgetItemDS.BudgetItemRow)
                FeeDAO.trans.Commit()
                Create = row.budgetitem_id
            Catch ex As Exception
                If FeeDAO IsNot Nothing AndAlso FeeDAO.trans IsNot Nothing Then FeeDAO.trans.Rollback()
                Throw New BOException("Ошибка при создании статьи бюджета", ex)
            End Try
        End Function

        ''' <summary>
        ''' Writes only the Modified rows of the whole data set through the DAO's UpdateCommand
        ''' inside a ReadCommitted transaction. When nothing is modified, the transaction is opened
        ''' and committed with no work.
        ''' </summary>
        Public Shared Sub Update(ByVal ds As BudgetItemDS)
            Dim FeeDAO As BudgetItemDAO = Nothing
            Try
                FeeDAO = New BudgetItemDAO(DB.g_Connection)
                FeeDAO.trans = DB.g_Connection.BeginTransaction(IsolationLevel.ReadCommitted)

                ' The command is enlisted before the adapter runs it, because SqlClient refuses to
                ' execute a command on a connection with a pending local transaction unless the
                ' command carries that transaction.
                FeeDAO.UpdateCommand.Transaction = FeeDAO.trans
                FeeDAO.oleDBDA.UpdateCommand = FeeDAO.UpdateCommand
                If ds.HasChanges(DataRowState.Modified) Then FeeDAO.oleDBDA.Update(ds.GetChanges(DataRowState.Modified))
                FeeDAO.trans.Commit()
            Catch ex As Exception
                FeeDAO.trans.Rollback()
                Throw New BOException("Ошибка при обновлении статьи бюджета", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Deletes one item by id in its own transaction. Only the database row is touched, so a
        ''' caller holding the row in a data set must remove it there too, as PrepareBudgetItemDS
        ''' does.
        ''' </summary>
        Public Shared Sub Delete(ByVal budgetitem_id As Guid)
            Dim FeeDAO As BudgetItemDAO = Nothing
            Try
                FeeDAO = New BudgetItemDAO(DB.g_Connection)
                FeeDAO.trans = FeeDAO.conn.BeginTransaction(IsolationLevel.ReadCommitted)

                FeeDAO.DeleteCommand.Transaction = FeeDAO.trans
                FeeDAO.DeleteCommand.Parameters("budgetitem_id").Value = DBCommon.DBValue(budgetitem_id)
                FeeDAO.DeleteCommand.ExecuteNonQuery()
                FeeDAO.trans.Commit()
            Catch ex As Exception
                FeeDAO.trans.Rollback()
                Throw New BOException("Ошибка при удалении статьи бюджета", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Loads the item with the given id into a new data set; an unknown id yields an empty
        ''' BudgetItem table rather than an error.
        ''' </summary>
        Public Shared Function GetById(ByVal budgetitem_id As Guid) As BudgetItemDS
            _opLog.WarnFormat("{0} GetById", GetType(BudgetItemBO).Name)
            Try
                Dim FeeDAO As New BudgetItemDAO(DB.g_Connection)
                Dim ds As New BudgetItemDS
                FeeDAO.oleDBDA.SelectCommand = FeeDAO.SelectCommand
                FeeDAO.oleDBDA.SelectCommand.AddWithValue("@budgetitem_id", DBCommon.DBValue(budgetitem_id))
                FeeDAO.oleDBDA.Fill(ds)
                GetById = ds
            Catch ex As Exception
                Throw New BOException("Ошибка при получении статьи бюджета", ex)
            End Try
        End Function

        ''' <summary>
        ''' Loads all items of a budget. With PrepareDS the set is normalized and gets three
        ''' computed total rows appended, which exist only in memory.
        ''' </summary>
        Public Shared Function GetByBudgetId(ByVal budget_id As Guid, Optional ByVal PrepareDS As Boolean = False) As BudgetItemDS
            Try
                Dim FeeDAO As New BudgetItemDAO(DB.g_Connection)
                Dim ds As New BudgetItemDS

                FeeDAO.oleDBDA.SelectCommand = FeeDAO.SelectByBudgetID
                FeeDAO.oleDBDA.SelectCommand.AddWithValue("@budget_id", DBCommon.DBValue(budget_id))
                FeeDAO.oleDBDA.Fill(ds)

                If PrepareDS Then
                    PrepareBudgetItemWithSummDS(budget_id, ds)
                End If

                GetByBudgetId = ds

            Catch ex As Exception
                Throw New BOException("Ошибка при получении статьи бюджета", ex)
            End Try
        End Function

        Public Shared Sub PrepareSystemType(ByVal budget As BudgetDS)
            ' Expects budget to hold at least one Budget row and uses only the first; the
            ' procedure id comes from the first row of its manager procedure.
            Dim procId As Guid = ManagerProcedureBO.GetByManProcId(budget.Budget(0).manproc_id).ManagerProcedure(0).procedure_id

            Dim budgetItems = GetByBudgetId(budget.Budget(0).budget_id)

            ' CheckingSystemTypes writes new types and items straight to the database and leaves
            ' budgetItems as it was, so the items are read again right after.
            CheckingSystemTypes(procId, budget.Budget(0).budget_id, budgetItems)

            budgetItems = GetByBudgetId(budget.Budget(0).budget_id)

            Dim types = BudgetItemTypeBO.GetByProcedureId(procId).BudgetItemType

            ' After CheckingSystemTypes, items can only be absent when procId matched none of its
            ' cases, so this branch fills budgets of the other procedure kinds with one item per
            ' non-custom type.
            If budgetItems.BudgetItem.Count = 0 Then

                For Each itemType As BudgetItemTypeDS.BudgetItemTypeRow In types
                    If Not itemType.custom Then
                        CreateByID(budget.Budget(0).budget_id, itemType.itemtype_id)
                    End If
                Next
                budgetItems = GetByBudgetId(budget.Budget(0).budget_id)
            End If

            ' AddingTypes needs the reloaded items, since it links a type only when some item of
            ' this budget uses it.
            AddingTypes(types, budget.Budget(0).budget_id, budgetItems)
        End Sub

        ''' <summary>
        ''' Links item types used by the budget to account categories by fixed category name. The
        ''' debtor-debts type goes to income categories ("I"); the fee, publication, current-pay,
        ''' notary and bank-service types go to expense categories ("E"). Repeating a call with the
        ''' same arguments adds nothing, because SetCategory skips links that already exist.
        ''' </summary>
        Private Shared Sub AddingTypes(ByVal types As BudgetItemTypeDS.BudgetItemTypeDataTable, ByVal budgetId As Guid, ByVal budgetItemDS As BudgetItemDS)
            AddDeptorDeptsTypes(types, budgetItemDS, budgetId)

            AttachCategoryToType(types, budgetItemDS, budgetId, DBCommon.ItemTypeName(DBCommon.BudgetItemType.FeeN), "E",
                                 "Вознаграждение временного управляющего")

            AttachCategoryToType(types, budgetItemDS, budgetId, DBCommon.ItemTypeName(DBCommon.BudgetItemType.FeeKP), "E",
                                 "Вознаграждение конкурсного управляющего")

            AttachCategoryToType(types, budgetItemDS, budgetId, DBCommon.ItemTypeName(DBCommon.BudgetItemType.FeeFL), "E",
                                 "Вознаграждение финансового управляющего")

            AttachCategoryToType(types, budgetItemDS, budgetId, DBCommon.ItemTypeName(DBCommon.BudgetItemType.Publication),
                                 "E", "Расходы на опубликование сообщений в газетах")

            AttachCategoryToType(types, budgetItemDS, budgetId,
                                 DBCommon.ItemTypeName(DBCommon.BudgetItemType.PublicationEfrsb), "E",
                                 "Расходы на опубликование сообщений  в ЕФРСБ")

            AttachCategoryToType(types, budgetItemDS, budgetId, DBCommon.ItemTypeName(DBCommon.BudgetItemType.Publication),
                                 "E", "Расходы на опубликование сообщений в газетах")

            AttachCategoryToType(types, budgetItemDS, budgetId, DBCommon.ItemTypeName(DBCommon.BudgetItemType.Publication),
                                 "E", "Расходы на опубликование сообщений в газетах")

            AttachCategoryToType(types, budgetItemDS, budgetId, DBCommon.ItemTypeName(DBCommon.BudgetItemType.CurrentPay),
                                 "E",
                                 "Погашение требования об оплате труда лиц, работающих по трудовым договорам в процедуре конкурсного производства")

            AttachCategoryToType(types, budgetItemDS, budgetId, DBCommon.ItemTypeName(DBCommon.BudgetItemType.Notary), "E",
                                 "Услуги нотариуса")

            AttachCategoryToType(types, budgetItemDS, budgetId, DBCommon.ItemTypeName(DBCommon.BudgetItemType.BankServices),
                                 "E", "Услуги банка")
        End Sub

        ''' <summary>
        ''' Finds the type named nameType that at least one item of the budget uses, then the
        ''' category named categoryName among categories of kind accountCategoryType, and links them
        ''' through SetCategory. A missing type or category leaves the settings unchanged.
        ''' </summary>
        Private Shared Sub AttachCategoryToType(types As BudgetItemTypeDS.BudgetItemTypeDataTable,
                                                budgetItemDS As BudgetItemDS,
                                                budgetId As Guid,
                                                nameType As String,
                                                accountCategoryType As String,
                                                categoryName As String)
            ' The type must both match the name and be used by an item here, so a type defined for
            ' the procedure but absent from this budget is skipped.
            Dim curType = types.FirstOrDefault(Function(t) budgetItemDS.BudgetItem.Any(Function(r) r.itemtype_id = t.itemtype_id) AndAlso t.name = nameType)

            If Not IsNothing(curType) Then
                Dim curCategory = AccountCategoryBO.GetByType(accountCategoryType).AccountCategory.FirstOrDefault(Function(c) c.category_name = categoryName)
                SetCategory(curType, curCategory, budgetId, "E")
            End If
        End Sub

        Private Shared Sub AddDeptorDeptsTypes(ByVal types As BudgetItemTypeDS.BudgetItemTypeDataTable,
                                               ByVal budgetItemDs As BudgetItemDS, ByVal budgetId As Guid)
            Dim curType = types.FirstOrDefault(Function(t) budgetItemDs.BudgetItem.Any(Function(r) r.itemtype_id = t.itemtype_id) AndAlso t.name = DBCommon.ItemTypeName(DBCommon.BudgetItemType.DeptorDebts))
            If Not IsNothing(curType) Then
                ' Looks for an income category named exactly like the type.
                Dim curCategory = AccountCategoryBO.GetByType("I").AccountCategory.FirstOrDefault(Function(c) c.category_name = curType.name)
                If IsNothing(curCategory) Then
                    ' When that category is missing, AccountCategoryBO.Create makes it and its
                    ' result goes straight to BudgetSettingsBO.Insert, bypassing SetCategory's
                    ' duplicate check.
                    BudgetSettingsBO.Insert(curType.itemtype_id, AccountCategoryBO.Create(curType.name, "I"))
                Else
                    SetCategory(curType, curCategory, budgetId, "I")
                End If


                ' The two named receivable categories are linked too when they exist; SetCategory
                ' ignores Nothing, so a missing one is skipped without error.
                Dim categoryDeptorDebts = AccountCategoryBO.GetByType("I").AccountCategory.FirstOrDefault(
                    Function(c) c.category_name = "Поступление от взыскания дебиторской задолженности")
                Dim categoryDeptorDebtsRealized = AccountCategoryBO.GetByType("I").AccountCategory.FirstOrDefault(
                    Function(c) c.category_name = "Поступления от реализации дебиторской задолженности")


                SetCategory(curType, categoryDeptorDebts, budgetId, "I")
                SetCategory(curType, categoryDeptorDebtsRealized, budgetId, "I")
            End If
        End Sub

        ''' <summary>
        ''' Adds a type–category link unless category is Nothing or GetSettings already returns a
        ''' setting with that category for this type, budget and category kind. The insert itself
        ''' takes only the type and category ids.
        ''' </summary>
        Private Shared Sub SetCategory(type As BudgetItemTypeDS.BudgetItemTypeRow,
                                       category As AccountDS.AccountCategoryRow,
                                       budgetId As Guid, typeCategory As String)
            If Not IsNothing(category) _
                AndAlso Not BudgetSettingsBO.GetSettings(type.itemtype_id, budgetId, typeCategory, False).BudgetSettings.Any(Function(r) r.category_id = category.category_id) Then
                BudgetSettingsBO.Insert(type.itemtype_id, category.category_id)
            End If
        End Sub

        ''' <summary>
        ''' Order matters. Nulls are replaced first so that the _is_total=false filters in CalcSumm
        ''' see every ordinary row, and the sums are taken before the total rows exist so they do
        ''' not count themselves. Example: income rows with total_expense 1000 and 500 and one
        ''' outcome row with 700 give 1500 on the income sum row, 700 on the outcome sum row and 800
        ''' on the difference row.
        ''' </summary>
        Private Shared Sub PrepareBudgetItemWithSummDS(ByVal budget_id As Guid, ByVal ds As BudgetItemDS)
            PrepareBudgetItemDS(ds)

            Dim hash As Hashtable = CalcSumm(ds)

            Dim row As BudgetItemDS.BudgetItemRow = NewBudgetItemRow(ds)
            row.budget_id = budget_id
            ' Each synthetic row gets its own constant id so the three do not share one.
            row.budgetitem_id = New Guid("{00000000-0000-0000-0000-000000000001}")
            ' _expense 1 marks the income sum row, the same value CalcSumm filters on for the
            ' *_income keys.
            row._expense = 1
            row._name = DBCommon.ItemExpenseName(DBCommon.BudgetItemExpense.Summ)
            row.itemtype_id = Guid.Empty
            row.total_expense = CDec(hash("total_expense_income"))
            row.real_expense = CDec(hash("real_expense_income"))
            row.projected_expense = CDec(hash("projected_expense_income"))
            row._is_total = True
            row._custom = False

            Dim row2 As BudgetItemDS.BudgetItemRow = NewBudgetItemRow(ds)
            row2.budget_id = budget_id
            row2.budgetitem_id = New Guid("{00000000-0000-0000-0000-000000000002}")
            ' _expense 2 marks the outcome sum row, matching the *_outcome filters in CalcSumm.
            row2._expense = 2
            row2._name = DBCommon.ItemExpenseName(DBCommon.BudgetItemExpense.Summ)
            row2.itemtype_id = Guid.Empty
            row2.total_expense = CDec(hash("total_expense_outcome"))
            row2.real_expense = CDec(hash("real_expense_outcome"))
            row2.projected_expense = CDec(hash("projected_expense_outcome"))
            row2._is_total = True
            row2._custom = False

            Dim row3 As BudgetItemDS.BudgetItemRow = NewBudgetItemRow(ds)
            row3.budget_id = budget_id
            row3.budgetitem_id = New Guid("{00000000-0000-0000-0000-000000000003}")
            ' _expense 4 marks the difference row. PrepareItemNode bolds any row with this value
            ' even when _is_total is not set.
            row3._expense = 4
            row3._name = DBCommon.ItemExpenseName(DBCommon.BudgetItemExpense.Difference)
            row3.itemtype_id = Guid.Empty
            ' Each column is income minus outcome, so a negative value means outcome exceeds
            ' income.
            row3.total_expense = CDec(hash("total_expense_income")) - CDec(hash("total_expense_outcome"))
            row3.real_expense = CDec(hash("real_expense_income")) - CDec(hash("real_expense_outcome"))
            row3.projected_expense = CDec(hash("projected_expense_income")) - CDec(hash("projected_expense_outcome"))
            row3._is_total = True
            row3._custom = False

            ds.BudgetItem.AddBudgetItemRow(row)
            ds.BudgetItem.AddBudgetItemRow(row2)
            ds.BudgetItem.AddBudgetItemRow(row3)
        End Sub

        ''' <summary>
        ''' Replaces nulls in every row with zero or False and reconciles each ordinary row with its
        ''' item type. It may also write to the database, updating a type's expense code or deleting
        ''' items whose type name maps to no expense code.
        ''' </summary>
        Public Shared Sub PrepareBudgetItemDS(ByVal ds As BudgetItemDS)
            ' DummyData starts True and drops to False at the first row with a stored
            ' real_expense, so an empty table leaves it True.
            DummyData = True
            ' Select() returns an array snapshot, so removing a row inside the loop does not
            ' disturb the iteration.
            For Each row As BudgetItemDS.BudgetItemRow In ds.BudgetItem.Select()
                If row.Isreal_expenseNull Then
                    row.real_expense = Decimal.Zero
                Else
                    DummyData = False
                End If
                If row.Istotal_expenseNull Then
                    row.total_expense = Decimal.Zero
                End If
                If row.Isprojected_expenseNull Then
                    row.projected_expense = Decimal.Zero
                End If
                If row.Is_is_totalNull Then
                    row._is_total = False
                End If

                If row.Is_customNull Then
                    row._custom = False
                End If

                If Not row._custom AndAlso Not row._is_total Then
                    ' The type is loaded by the row's itemtype_id and its first row is taken
                    ' without a count check, so the type must exist.
                    Dim itemtype As BudgetItemTypeDS = BudgetItemTypeBO.GetById(row.itemtype_id)
                    Dim item As BudgetItemTypeDS.BudgetItemTypeRow = itemtype.BudgetItemType(0)
                    ' Two-step lookup: the type name is matched to a BudgetItemType code through
                    ' its description attribute, and that code is mapped to a BudgetItemExpense
                    ' value. The check below treats -1 as no mapping.
                    Dim feeId As Integer = Common.CS.DataMap.CodeAndDescriptionAttribute.GetValueByCode(GetType(DBCommon.BudgetItemExpense), Common.CS.DataMap.CodeAndDescriptionAttribute.GetCodeByDescription(item.name, GetType(DBCommon.BudgetItemType)))
                    If feeId <> -1 Then
                        ' Example: a row loaded with _expense 2 whose type name maps to 1 is set
                        ' to 1, and the type is saved with expense_type 1 so later loads agree.
                        If feeId <> row._expense Then
                            row._expense = feeId
                            item.expense_type = feeId
                            BudgetItemTypeBO.Update(itemtype)
                        End If
                    Else
                        ' Items without a mapping are removed both from the database and from ds,
                        ' so they are absent from the returned set.
                        Delete(row.budgetitem_id)
                        ds.BudgetItem.Rows.Remove(row)
                    End If
                End If
            Next
        End Sub

        'Проверка системных типов на наличие в бюджете
        Private Shared Sub CheckingSystemTypes(ByVal procId As Guid, ByVal budgetId As Guid, ByVal budgetItemDS As BudgetItemDS)
            ' Procedure kinds are grouped by the GUID DBCommon gives them, and each group selects
            ' one of the shared arrays. For each type in it, a type and item are created when no
            ' non-custom item carries that type's name; a custom item with the same name does not
            ' count. Procedures matching no case get nothing.
            Select Case procId
                Case DBCommon.GetGuid(DBCommon.ManagerProcedureType.N), DBCommon.GetGuid(DBCommon.ManagerProcedureType.NN)
                    For Each typeId As Integer In BudgetItemN
                        Dim type As DBCommon.BudgetItemType = typeId
                        If Not budgetItemDS.BudgetItem.Any(Function(item) (item._name = DBCommon.ItemTypeName(type) AndAlso Not item._custom)) Then
                            CreateSystemType(type, procId, budgetId)
                        End If
                    Next
                Case DBCommon.GetGuid(DBCommon.ManagerProcedureType.KP), DBCommon.GetGuid(DBCommon.ManagerProcedureType.KPN), DBCommon.GetGuid(DBCommon.ManagerProcedureType.OD), DBCommon.GetGuid(DBCommon.ManagerProcedureType.ODN)
                    For Each typeId As Integer In BudgetItemKP
                        Dim type As DBCommon.BudgetItemType = typeId
                        If Not budgetItemDS.BudgetItem.Any(Function(item) (item._name = DBCommon.ItemTypeName(type) AndAlso Not item._custom)) Then
                            CreateSystemType(type, procId, budgetId)
                        End If
                    Next
                Case DBCommon.GetGuid(DBCommon.ManagerProcedureType.VU), DBCommon.GetGuid(DBCommon.ManagerProcedureType.VUN)
                    For Each typeId As Integer In BudgetItemVU
                        Dim type As DBCommon.BudgetItemType = typeId
                        If Not budgetItemDS.BudgetItem.Any(Function(item) (item._name = DBCommon.ItemTypeName(type) AndAlso Not item._custom)) Then
                            CreateSystemType(type, procId, budgetId)
                        End If
                    Next
                Case DBCommon.GetGuid(DBCommon.ManagerProcedureType.RI)
                    For Each typeId As Integer In BudgetItemRI
                        Dim type As DBCommon.BudgetItemType = typeId
                        If Not budgetItemDS.BudgetItem.Any(Function(item) (item._name = DBCommon.ItemTypeName(type) AndAlso Not item._custom)) Then
                            CreateSystemType(type, procId, budgetId)
                        End If
                    Next
                Case DBCommon.GetGuid(DBCommon.ManagerProcedureType.RD)
                    For Each typeId As Integer In BudgetItemRD
                        Dim type As DBCommon.BudgetItemType = typeId
                        If Not budgetItemDS.BudgetItem.Any(Function(item) (item._name = DBCommon.ItemTypeName(type) AndAlso Not item._custom)) Then
                            CreateSystemType(type, procId, budgetId)
                        End If
                    Next
            End Select
        End Sub

        'Создание стандартных типов
        Private Shared Sub CreateSystemType(ByVal budgetItemType As DBCommon.BudgetItemType, ByVal proc_id As Guid,
                                            ByVal budget_id As Guid)
            ' Each call creates a new non-custom type for the procedure with the enum's expense
            ' code and name, then adds an item for it to the budget. It does not look for an
            ' existing type of that name first.
            Dim ds As New BudgetItemTypeDS
            Dim row As BudgetItemTypeDS.BudgetItemTypeRow = BudgetItemTypeBO.NewBudgetItemTypeRow(ds)
            row.custom = False
            row.expense_type = DBCommon.ItemExpenseCode(budgetItemType)
            row.name = DBCommon.ItemTypeName(budgetItemType)
            row.procedure_id = proc_id
            ds.BudgetItemType.AddBudgetItemTypeRow(row)
            Dim id As Guid = BudgetItemTypeBO.Create(ds)
            CreateByID(budget_id, id)
        End Sub

        ''' <summary>
        ''' Builds an unsaved template of items for a procedure. It uses the procedure's stored
        ''' non-custom types when there are any, otherwise the standard arrays.
        ''' </summary>
        Public Shared Function GetEmptyItemBudget(ByVal proc_id As Guid) As BudgetItemDS
            Dim empty_ds As New BudgetItemDS
            Dim Types As BudgetItemTypeDS = BudgetItemTypeBO.GetByProcedureId(proc_id)
            If Types.BudgetItemType.Count = 0 Then
                Dim arrStandartTypes() As Integer = Nothing
                ' Only N, KP, OD, VU, RD and RI map to an array here; any other procedure with no
                ' stored types yields an empty set.
                Select Case proc_id
                    Case DBCommon.GetGuid(DBCommon.ManagerProcedureType.N)
                        arrStandartTypes = BudgetItemN
                    Case DBCommon.GetGuid(DBCommon.ManagerProcedureType.KP), DBCommon.GetGuid(DBCommon.ManagerProcedureType.OD)
                        arrStandartTypes = BudgetItemKP
                    Case DBCommon.GetGuid(DBCommon.ManagerProcedureType.VU)
                        arrStandartTypes = BudgetItemVU
                    Case DBCommon.GetGuid(DBCommon.ManagerProcedureType.RD)
                        arrStandartTypes = BudgetItemRD
                    Case DBCommon.GetGuid(DBCommon.ManagerProcedureType.RI)
                        arrStandartTypes = BudgetItemRI
                End Select

                If Not arrStandartTypes Is Nothing Then
                    For Each itemId As Integer In arrStandartTypes
                        Dim itemType As DBCommon.BudgetItemType = itemId
                        Dim row As BudgetItemDS.BudgetItemRow = NewBudgetItemRow(empty_ds)
                        row.budget_id = Guid.Empty
                        row._expense = DBCommon.ItemExpenseCode(itemType)
                        row._name = DBCommon.ItemTypeName(itemType)
                        row.itemtype_id = Guid.Empty
                        empty_ds.BudgetItem.AddBudgetItemRow(row)
                    Next
                End If
            Else
                For Each itemType As BudgetItemTypeDS.BudgetItemTypeRow In Types.BudgetItemType
                    If Not itemType.custom Then
                        Dim row As BudgetItemDS.BudgetItemRow = NewBudgetItemRow(empty_ds)
                        row.budget_id = Guid.Empty
                        row._expense = itemType.expense_type
                        row._name = itemType.name
                        row.itemtype_id = itemType.itemtype_id
                        empty_ds.BudgetItem.AddBudgetItemRow(row)
                    End If
                Next
            End If

            Return empty_ds
        End Function

        ''' <summary>
        ''' DataTable.Compute returns DBNull when no row matches the filter, so an empty group sums
        ''' to 0.
        ''' </summary>
        Private Shared Function CheckValue(ByVal value As Object) As Double
            If value Is DBNull.Value OrElse value Is Nothing Then
                Return 0.0
            Else
                Return CDbl(value)
            End If
        End Function

        ''' <summary>
        ''' Returns six sums keyed by column and side: _expense 1 rows feed the *_income keys and
        ''' _expense 2 rows feed the *_outcome keys. Rows with other _expense values, such as 4,
        ''' fall in neither group. Rows whose _is_total is null never equal false in the filter and
        ''' are left out, which is why PrepareBudgetItemDS runs first. The sums are Double, and
        ''' callers convert them with CDec.
        ''' </summary>
        Public Shared Function CalcSumm(ByVal BudgetItems As BudgetItemDS) As Hashtable
            Return New Hashtable From {
                {"real_expense_income", CheckValue(BudgetItems.BudgetItem.Compute("SUM(real_expense)", "_expense=1 AND _is_total=false"))},
                {"projected_expense_income", CheckValue(BudgetItems.BudgetItem.Compute("SUM(projected_expense)", "_expense=1 AND _is_total=false"))},
                {"total_expense_income", CheckValue(BudgetItems.BudgetItem.Compute("SUM(total_expense)", "_expense=1 AND _is_total=false"))},
                {"real_expense_outcome", CheckValue(BudgetItems.BudgetItem.Compute("SUM(real_expense)", "_expense=2 AND _is_total=false"))},
                {"projected_expense_outcome", CheckValue(BudgetItems.BudgetItem.Compute("SUM(projected_expense)", "_expense=2 AND _is_total=false"))},
                {"total_expense_outcome", CheckValue(BudgetItems.BudgetItem.Compute("SUM(total_expense)", "_expense=2 AND _is_total=false"))}
                }
        End Function

        ''' <summary>
        ''' Renders one row as an element named nameNode (default "item") with name, real_expense,
        ''' total_expense, projected_expense and description children; a Nothing row gives Nothing.
        ''' </summary>
        Public Shared Function PrepareItemNode(ByVal row As BudgetItemDS.BudgetItemRow, ByVal xmldom As System.Xml.XmlDocument, Optional ByVal nameNode As String = "item") As System.Xml.XmlNode
            If row Is Nothing Then
                Return Nothing
            End If
            Dim item As System.Xml.XmlElement
            Dim tmpNode As System.Xml.XmlNode
            ' A row is emphasized when it is the difference row (_expense 4) or flagged as a
            ' total.
            Dim it As Boolean = row._expense = 4 OrElse (Not row.Is_is_totalNull AndAlso row._is_total)

            item = xmldom.CreateElement(nameNode)

            tmpNode = xmldom.CreateElement("name")
            ' InnerText stores the <b> tags as escaped text rather than child elements, so
            ' whatever consumes the XML must unescape or render them itself.
            tmpNode.InnerText = IIf(it,
                                    "<b>" & row._name &
                                    "</b>", row._name).ToString()
            item.AppendChild(tmpNode)

            tmpNode = xmldom.CreateElement("real_expense")
            ' Null amounts are written as the literal 0 instead of going through
            ' Util.FormatCurrency.
            If row.Isreal_expenseNull Then
                tmpNode.InnerText = IIf(it, "<b>0</b>", "0").ToString()
            Else
                tmpNode.InnerText = IIf(it,
                                        "<b>" & Util.FormatCurrency(row.real_expense) &
                                        "</b>", Util.FormatCurrency(row.real_expense)).ToString()
            End If
            item.AppendChild(tmpNode)

            tmpNode = xmldom.CreateElement("total_expense")

            If row.Istotal_expenseNull Then
                tmpNode.InnerText = IIf(it, "<b>0</b>", "0").ToString()
            Else
                tmpNode.InnerText = IIf(it,
                                        "<b>" & Util.FormatCurrency(row.total_expense) &
                                        "</b>", Util.FormatCurrency(row.total_expense)).ToString()
            End If
            item.AppendChild(tmpNode)

            tmpNode = xmldom.CreateElement("projected_expense")
            If row.Isprojected_expenseNull Then
                tmpNode.InnerText = IIf(it, "<b>0</b>", "0").ToString()
            Else
                tmpNode.InnerText = IIf(it,
                                        "<b>" & Util.FormatCurrency(row.projected_expense) &
                                        "</b>",
                                        Util.FormatCurrency(row.projected_expense)).ToString()
            End If
            item.AppendChild(tmpNode)

            tmpNode = xmldom.CreateElement("description")
            tmpNode.InnerText = IIf(it,
                                    "<b>" & row.description &
                                    "</b>", row.description).ToString()
            item.AppendChild(tmpNode)
            Return item
        End Function

    End Class

End Namespace
