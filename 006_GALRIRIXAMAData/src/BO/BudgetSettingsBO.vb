' Manages the links between budget item types and categories, stored as (itemtype_id, category_id)
' pairs. Insert and Delete each have two forms: one opens and commits its own read-committed
' transaction, and the other runs inside a transaction the caller passes and neither commits nor
' rolls back. InsertWithDeleteDuplicateSettings combines the transaction-bound forms with
' GetByBudgetID to replace an item type's categories in one transaction. The Get methods fill a
' new typed dataset from a DAO select command chosen by item type, budget or category.
' GetMessageForDel turns a settings dataset into a readable list of the item types it touches.
Imports GALRIRIX.AMA.Data.DAO
Imports GALRIRIX.AMA.Data.BO
Imports System.Windows.Forms

Namespace BO
Public Class BudgetSettingsBO


#Region "Добавление"

    ''' <summary>
    ''' This form creates its own DAO and transaction, so the insert commits on its own; use the
    ''' overload that takes a transaction to group it with other changes.
    ''' </summary>
    Public Shared Sub Insert(ByVal itemtype_id As Guid, _
               ByVal category_id As Guid)
        Dim dao As BudgetSettingsDAO = Nothing
        Try

            dao = New BudgetSettingsDAO(g_Connection)
            dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)

            dao.InsertCommand.Transaction = dao.trans
            dao.InsertCommand.AddWithValue("@itemtype_id", DBCommon.DBValue(itemtype_id))
            dao.InsertCommand.AddWithValue("@category_id", DBCommon.DBValue(category_id))

            dao.InsertCommand.ExecuteNonQuery()
            dao.trans.Commit()
        Catch ex As Exception
            dao.trans.Rollback()
            Throw New BOException("Ошибка при добавлении настройки бюджета", ex)
        End Try
    End Sub

    ''' <summary>
    ''' The caller owns tr: the row is written inside it, but committing or rolling back is left to
    ''' the caller, so nothing is stored until the caller commits.
    ''' </summary>
    Public Shared Sub Insert(ByVal itemtype_id As Guid, _
                  ByVal category_id As Guid, _
                  ByVal tr As IDbTransaction)
        Dim dao As New BudgetSettingsDAO(g_Connection)

        dao.trans = tr

        dao.InsertCommand.Transaction = tr
        dao.InsertCommand.AddWithValue("@itemtype_id", DBCommon.DBValue(itemtype_id))
        dao.InsertCommand.AddWithValue("@category_id", DBCommon.DBValue(category_id))

        dao.InsertCommand.ExecuteNonQuery()
    End Sub

#End Region '"Добавление"

#Region "Удаление"
    ''' <summary>
    ''' Removes one item type–category pair in its own committed transaction.
    ''' </summary>
    Public Shared Sub Delete(ByVal itemtype_id As Guid, ByVal category_id As Guid)
        Dim dao As BudgetSettingsDAO = Nothing
        Try

            dao = New BudgetSettingsDAO(g_Connection)
            dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)

            dao.DeleteCommand.Transaction = dao.trans
            dao.DeleteCommand.AddWithValue("@itemtype_id", DBCommon.DBValue(itemtype_id))
            dao.DeleteCommand.AddWithValue("@category_id", DBCommon.DBValue(category_id))
            dao.DeleteCommand.ExecuteNonQuery()
            dao.trans.Commit()
        Catch ex As Exception
            dao.trans.Rollback()
            Throw New BOException("Ошибка при удалении настройки бюджета", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Transaction-bound form of Delete. InsertWithDeleteDuplicateSettings uses it so that all
    ''' removals and inserts succeed or fail together.
    ''' </summary>
    Public Shared Sub Delete(ByVal itemtype_id As Guid, ByVal category_id As Guid, ByVal tr As IDbTransaction)
        Dim dao As New BudgetSettingsDAO(g_Connection)
        dao = New BudgetSettingsDAO(g_Connection)

        dao.trans = tr

        dao.DeleteCommand.Transaction = tr
        dao.DeleteCommand.AddWithValue("@itemtype_id", DBCommon.DBValue(itemtype_id))
        dao.DeleteCommand.AddWithValue("@category_id", DBCommon.DBValue(category_id))
        dao.DeleteCommand.ExecuteNonQuery()
    End Sub

#End Region '"Удаление"

#Region "Получение"
    ''' <summary>
    ''' Returns every settings row linked to one item type.
    ''' </summary>
    Public Shared Function GetByBudgetItemId(ByVal itemtype_id As Guid) As BudgetSettingsDS
        Dim result As BudgetSettingsDS
        Try
            Dim dao As New BudgetSettingsDAO(g_Connection)
            Dim ds As New BudgetSettingsDS

            dao.oleDBDA.SelectCommand = dao.SelectByItemTypeId
            dao.oleDBDA.SelectCommand.AddWithValue("@itemtype_id", itemtype_id)
            dao.oleDBDA.Fill(ds)
            result = ds

        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка настроек бюджета", ex)
        End Try

        Return result
    End Function

    ''' <summary>
    ''' typeCategory chooses between the expense ("E") and income ("I") queries. GetNotBinding
    ''' switches to the budget-wide not-binding queries, which take only budget_id and ignore
    ''' itemtype_id. No branch assigns a select command for any other typeCategory value.
    ''' </summary>
    Public Shared Function GetSettings(ByVal itemtype_id As Guid, _
                                       ByVal budget_id As Guid, _
                                       ByVal typeCategory As String, _
                                       Optional ByVal GetNotBinding As Boolean = False) As BudgetSettingsDS
        Dim result As BudgetSettingsDS
        Try
            Dim dao As New BudgetSettingsDAO(g_Connection)
            Dim ds As New BudgetSettingsDS

            If (GetNotBinding) Then
                Select Case typeCategory
                    Case "E"
                        dao.oleDBDA.SelectCommand = dao.SelectExpenseNotBindingSettings
                        dao.oleDBDA.SelectCommand.AddWithValue("@budget_id", budget_id)
                    Case "I"
                        dao.oleDBDA.SelectCommand = dao.SelectIncomeNotBindingSettings
                        dao.oleDBDA.SelectCommand.AddWithValue("@budget_id", budget_id)
                End Select
            Else
                Select Case typeCategory
                    Case "E"
                        dao.oleDBDA.SelectCommand = dao.SelectExpenseSettingsByItemType
                        dao.oleDBDA.SelectCommand.AddWithValue("@budget_id", budget_id)
                        dao.oleDBDA.SelectCommand.AddWithValue("@itemtype_id", itemtype_id)
                    Case "I"
                        dao.oleDBDA.SelectCommand = dao.SelectIncomeSettingsByItemType
                        dao.oleDBDA.SelectCommand.AddWithValue("@budget_id", budget_id)
                        dao.oleDBDA.SelectCommand.AddWithValue("@itemtype_id", itemtype_id)
                End Select
            End If

            dao.oleDBDA.Fill(ds)

            result = ds

        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка настроек бюджета", ex)
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Counts the rows for the pair; any count above zero means the link exists. The query runs
    ''' outside any transaction.
    ''' </summary>
    Public Shared Function IsExist(ByVal itemtype_id As Guid, ByVal category_id As Guid) As Boolean
        Try
            Dim dao As New BudgetSettingsDAO(g_Connection)
            dao.SelectCountCommand.AddWithValue("@itemtype_id", itemtype_id)
            dao.SelectCountCommand.AddWithValue("@category_id", category_id)

            Return CLng(dao.SelectCountCommand.ExecuteScalar) > 0
        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка настроек бюджета", ex)
        End Try
    End Function

    ''' <summary>
    ''' Replaces the categories of one item type within a budget in a single transaction. Example:
    ''' old {A,B} and new {B,C} with isDeleteOld. A is deleted, and B is dropped from the new list
    ''' because it already exists. C is then removed from any other item type in the budget, and
    ''' only C is inserted. listNewCatID is changed in place, so the caller sees the shortened list
    ''' afterwards.
    ''' </summary>
    Public Shared Sub InsertWithDeleteDuplicateSettings(ByVal itemtype_id As Guid, _
                                                        ByVal listNewCatID As List(Of Guid), _
                                                        ByVal listOldCatID As List(Of Guid), _
                                                        ByVal budget_id As Guid, _
                                                        ByVal isDeleteOld As Boolean)
        Dim tr As IDbTransaction
        Dim bdgSettDS As BudgetSettingsDS
        Try
            ' One transaction on the shared connection is passed to every step below. If
            ' BeginTransaction itself fails, tr stays Nothing, which the rollback guard checks.
            tr = g_Connection.BeginTransaction(IsolationLevel.ReadCommitted)

            '  Если признак, что нужно удалить старые записи равен true
            '  то удаляем записи начиная с первого цикла
            If (isDeleteOld) Then
                For Each catID As Guid In listOldCatID
                    If Not listNewCatID.Contains(catID) Then
                        Delete(itemtype_id, catID, tr)
                    Else
                        ' The category is already linked, so it is taken out of the insert list
                        ' instead of being deleted and inserted again.
                        listNewCatID.Remove(catID)
                    End If
                Next
            End If

            ' The read passes tr so that it sees the deletions just made in this transaction.
            bdgSettDS = GetByBudgetID(budget_id, tr)
            '  получаем настройки по бюджету
            Dim bdgSettRow As BudgetSettingsDS.BudgetSettingsRow
            '  удаляем те строки для которых нужна вставка в дальнейшем
            For Each bdgSettRow In bdgSettDS.BudgetSettings
                ' Rows of the item type being edited are skipped. Only other item types lose a
                ' category that is about to be assigned here, so after commit the budget's
                ' settings tie each new category to this item type alone.
                If Not (bdgSettRow.itemtype_id = itemtype_id) Then
                    If listNewCatID.Contains(bdgSettRow.category_id) Then
                        Delete(bdgSettRow.itemtype_id, bdgSettRow.category_id, tr)
                    End If
                End If
            Next

            '  Вставляем новые записи
            For Each newCatID As Guid In listNewCatID
                Insert(itemtype_id, newCatID, tr)
            Next
            ' The commit comes only after every delete and insert has succeeded; any failure rolls
            ' back the whole set.
            tr.Commit()
        Catch ex As Exception
            If tr IsNot Nothing Then tr.Rollback()
            Throw New BOException("Ошибка при сохранении настроек бюджета", ex)
        End Try
    End Sub

    ' Получение по id бюджета
    Public Shared Function GetByBudgetID(ByVal budget_id As Guid, Optional ByVal tr As IDbTransaction = Nothing) As BudgetSettingsDS
        Dim result As BudgetSettingsDS
        Try
            Dim dao As New BudgetSettingsDAO(g_Connection)
            Dim ds As New BudgetSettingsDS

            dao.oleDBDA.SelectCommand = dao.SelectSettings
            If Not (tr Is Nothing) Then dao.oleDBDA.SelectCommand.Transaction = tr

            dao.oleDBDA.SelectCommand.AddWithValue("@budget_id", budget_id)
            dao.oleDBDA.Fill(ds)
            result = ds

        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка настроек бюджета", ex)
        End Try

        Return result
    End Function

#End Region '"Получение"

#Region "Получение по category_id"

    ''' <summary>
    ''' Returns every settings row for one category, whatever the item type.
    ''' </summary>
    Public Shared Function GetByCategoryID(ByVal category_id As Guid) As BudgetSettingsDS
        Dim result As BudgetSettingsDS
        Try
            Dim dao As New BudgetSettingsDAO(g_Connection)
            Dim ds As New BudgetSettingsDS
            dao.oleDBDA.SelectCommand = dao.SelectByCategoryID
            dao.oleDBDA.SelectCommand.AddWithValue("@category_id", DBCommon.DBValue(category_id))
            dao.oleDBDA.Fill(ds)
            result = ds
        Catch ex As Exception
            Throw New BOException("Ошибка при получении настроек бюджета", ex)
        End Try
        Return result
    End Function

#End Region '"Получение по category_id"

#Region "Получение сообщения о статьях бюджета зависимых от общей настройки категории бюджета"

    ''' <summary>
    ''' Builds one numbered line per settings row in the form "n. item type name (procedure short
    ''' name)", running two lookups per row. An empty dataset gives an empty string. Each row's item
    ''' type and its procedure must exist, because the first row of each lookup is read directly.
    ''' </summary>
    Public Shared Function GetMessageForDel(ByVal ds As BudgetSettingsDS) As String
        Dim result As String = String.Empty
        Dim nCount As Integer = 1
        Dim pds As ProcedureDS
        For Each row As BudgetSettingsDS.BudgetSettingsRow In ds.BudgetSettings
            Dim itemDS As BudgetItemTypeDS = BudgetItemTypeBO.GetById(row.itemtype_id)
            Dim itemRow As BudgetItemTypeDS.BudgetItemTypeRow = itemDS.BudgetItemType(0)
            result &= nCount & ". " & itemRow.name
            pds = ProcedureBO.GetById(itemRow.procedure_id, Nothing, Nothing)
            result &= " (" & pds.Procedure(0).shortname & ")" & vbNewLine
            nCount += 1
        Next
        GetMessageForDel = result
    End Function

#End Region '"Получение сообщения о статьях бюджета зависимых от общей настройки категории бюджета"
End Class
End Namespace
