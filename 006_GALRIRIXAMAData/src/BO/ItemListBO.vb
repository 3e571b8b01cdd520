' Business-object layer for the item rows of a procedure, written as shared methods over
' ItemListDAO. Most methods create a DAO on DB.g_Connection, or on a supplied transaction's
' connection, point its adapter at one of the DAO's prepared commands, bind parameters, and then
' either fill a typed dataset or execute the command directly. Write methods share one transaction
' rule: a caller-supplied IDbTransaction is used as is and left for the caller to commit or roll
' back; otherwise a ReadCommitted transaction is begun and then committed or rolled back here.
' Before inserting added rows, Create derives any missing bidding stage, Fedresurs classification
' JSON, bidding category and region code, using the group-mapping and item-state functions further
' down; ChangeGroup also uses those functions. Most failures are rethrown as BOException, carrying
' a Russian message with the original exception as inner.
Option Explicit On
Imports GALRIRIX.AMA.Common
Imports GALRIRIX.AMA.Data.DAO
Imports System.Xml
Imports GALRIRIX.AMA.Data.BO.FA
Imports System.Data
Imports GALRIRIX.AMA.Common.OptimizationLog
Imports System.Collections.Generic
Imports System.Linq
Imports System.Runtime.CompilerServices

Namespace BO

    ''' <summary>
    ''' Every member is Shared, so the class keeps no per-instance state; the only shared field is
    ''' the log reference.
    ''' </summary>
    Public Class ItemListBO

        Public Const TEXT_NEWOBJECT As String = "Добавить объект"
        ''' <summary>
        ''' GetById, GetByClaimId and GetByManprocIdAndisPersonal write a warning-level entry with
        ''' the class name to this logger on every call.
        ''' </summary>
        Public Const FIELD_TITLE As String = "name"

        Private Shared _opLog As log4net.ILog = OptimizationLog.Log

        ''' <summary>
        ''' Creates a row with the ItemList schema but does not add it to the table. The caller
        ''' fills the remaining columns and adds the row itself; only the key is preset here.
        ''' </summary>
        Public Shared Function NewItemListRow(ByVal dsItemList As ItemListDS) As ItemListDS.ItemListRow

            Dim ItemListRow As ItemListDS.ItemListRow = dsItemList.ItemList.NewItemListRow

            ' A fresh Guid on each call means the key is assigned on the client side, before
            ' Create inserts the row.
            ItemListRow.item_id = Guid.NewGuid

            Return ItemListRow

        End Function

        ''' <summary>
        ''' Inserts the rows of ds.ItemList that are in the Added state. With tr supplied, the work
        ''' joins the caller's transaction and is neither committed nor rolled back here. With tr
        ''' omitted, a ReadCommitted transaction is begun on the DAO's connection, then committed on
        ''' success or rolled back on failure.
        ''' </summary>
        Public Shared Sub Create(ByVal ds As ItemListDS, Optional ByVal tr As IDbTransaction = Nothing)

            Dim dao As ItemListDAO = Nothing

            Try
                dao = New ItemListDAO(DB.g_Connection)
                If tr IsNot Nothing Then
                    dao.trans = tr
                Else
                    dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
                End If
                ' Only the insert command is enlisted, because only Added rows are handed to the
                ' adapter below. That command must be bound to the same transaction the DAO opened
                ' or received.
                dao.oleDBDA.InsertCommand.Transaction = dao.trans

                ' GetChanges returns a copy holding only the Added rows, or Nothing when there are
                ' none; TryCast keeps the typed table. The two fill helpers write their values
                ' into this copy, so those values are what gets inserted. The rows in ds itself
                ' keep their Added state and their original column values after this method
                ' returns.
                Dim addedItems = TryCast(ds.ItemList.GetChanges(DataRowState.Added), ItemListDS.ItemListDataTable)
                If addedItems IsNot Nothing Then
                    ' Both helpers run before the adapter Update so that the derived columns are
                    ' part of the INSERT. They receive dao.trans, so their group and debtor
                    ' lookups run inside the same transaction and can see rows the caller wrote
                    ' earlier in it.
                    FillBiddingPrepareValues(addedItems, dao.trans)
                    FillDebtorRegionValues(addedItems, dao.trans)
                    CType(dao.oleDBDA, IDataAdapter).Update(addedItems)
                End If

                ' Commits only a transaction this method began; a caller-supplied one stays open
                ' for the caller.
                If tr Is Nothing Then dao.trans.Commit()
            Catch ex As Exception
                ' Rolls back only a transaction owned here. With a caller's transaction, the
                ' exception propagates as a BOException and the caller decides what to do.
                If tr Is Nothing Then dao.trans.Rollback()
                Throw New BOException("Ошибка при создании нового объекта.", ex)
            End Try

        End Sub

        ''' <summary>
        ''' Writes back the rows of ds that are in the Modified state, using the same caller-or-own
        ''' transaction rule as Create. Unlike Create, it calls GetChanges on the whole dataset
        ''' rather than on ItemList, and it does not recompute derived columns.
        ''' </summary>
        Public Shared Sub Update(ByVal ds As ItemListDS, Optional ByVal tr As IDbTransaction = Nothing)

            Dim dao As ItemListDAO = Nothing

            Try
                dao = New ItemListDAO(DB.g_Connection)
                If tr IsNot Nothing Then
                    dao.trans = tr
                Else
                    dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
                End If
                ' Only the update command is enlisted, which matches the Modified-only set passed
                ' to the adapter.
                dao.oleDBDA.UpdateCommand.Transaction = dao.trans

                ' GetChanges builds a new copy on each call, so the test and the Update each make
                ' one. The adapter writes from the second copy, and the rows in ds stay Modified
                ' afterwards.
                If ds.GetChanges(DataRowState.Modified) IsNot Nothing Then dao.oleDBDA.Update(ds.GetChanges(DataRowState.Modified))

                If tr Is Nothing Then dao.trans.Commit()
            Catch ex As Exception
                If tr Is Nothing Then dao.trans.Rollback()
                Throw New BOException("Ошибка при обновлении информации об объекте.", ex)
            End Try

        End Sub


        ''' <summary>
        ''' Runs the DAO's cleanClaimIdByClaimIdCommand for the given procedure and claim directly,
        ''' not through adapter Update. The transaction is either supplied or begun here, and is
        ''' committed only when begun here.
        ''' </summary>
        Public Shared Sub CleanClaimIdByClaimId(ByVal manprocId As Guid, ByVal claimId As Guid, Optional ByVal tr As IDbTransaction = Nothing)
            Dim Dao As New ItemListDAO(DB.g_Connection)

            Try
                If tr Is Nothing Then
                    Dao.trans = Dao.conn.BeginTransaction(System.Data.IsolationLevel.ReadCommitted)
                Else
                    Dao.trans = tr
                End If
                ' The adapter's UpdateCommand slot holds the specialised command, which is then
                ' executed on its own, so no dataset rows are involved.
                Dao.oleDBDA.UpdateCommand = Dao.cleanClaimIdByClaimIdCommand
                Dao.oleDBDA.UpdateCommand.Transaction = Dao.trans

                Dao.oleDBDA.UpdateCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manprocId))
                Dao.oleDBDA.UpdateCommand.AddWithValue("@claim_id", DBCommon.DBValue(claimId))
                ' The affected-row count from ExecuteNonQuery is discarded; success is signalled
                ' only by the absence of an exception.
                Dao.oleDBDA.UpdateCommand.ExecuteNonQuery()

                If tr Is Nothing Then
                    Dao.trans.Commit()
                End If
            Catch ex As Exception
                Dao.trans.Rollback()
                Throw New BOException("Ошибка при очистке связей между требованиями и объектами конкурсной массы", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Runs updateCreditorClaimIdCommand with the new claim id bound first and the old one
        ''' second, under the same transaction rule as CleanClaimIdByClaimId.
        ''' </summary>
        Public Shared Sub UpdateClaimId(ByVal oldClaimId As Guid, ByVal newClaimId As Guid, Optional ByVal tr As IDbTransaction = Nothing)
            Dim Dao As New ItemListDAO(DB.g_Connection)

            Try
                If tr Is Nothing Then
                    Dao.trans = Dao.conn.BeginTransaction(System.Data.IsolationLevel.ReadCommitted)
                Else
                    Dao.trans = tr
                End If
                Dao.oleDBDA.UpdateCommand = Dao.updateCreditorClaimIdCommand
                Dao.oleDBDA.UpdateCommand.Transaction = Dao.trans

                Dao.oleDBDA.UpdateCommand.AddWithValue("@new_claim_id", DBCommon.DBValue(newClaimId))
                Dao.oleDBDA.UpdateCommand.AddWithValue("@old_claim_id", DBCommon.DBValue(oldClaimId))
                Dao.oleDBDA.UpdateCommand.ExecuteNonQuery()

                If tr Is Nothing Then
                    Dao.trans.Commit()
                End If
            Catch ex As Exception
                Dao.trans.Rollback()
                Throw New BOException("Ошибка при обновлении связей между требованиями и объектами конкурсной массы", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Sets has_pinned_file for one item through updateHasPinnedFileCommand, following the
        ''' caller-or-own transaction rule. The affected-row count is not checked, so an itemId that
        ''' matches nothing completes without error.
        ''' </summary>
        Public Shared Sub UpdateHasPinnedFile(ByVal itemId As Guid, ByVal hasPinnedFile As Boolean, Optional ByVal tr As IDbTransaction = Nothing)
            Dim Dao As New ItemListDAO(DB.g_Connection)

            Try
                If tr Is Nothing Then
                    Dao.trans = Dao.conn.BeginTransaction(System.Data.IsolationLevel.ReadCommitted)
                Else
                    Dao.trans = tr
                End If
                Dao.oleDBDA.UpdateCommand = Dao.updateHasPinnedFileCommand
                Dao.oleDBDA.UpdateCommand.Transaction = Dao.trans

                Dao.oleDBDA.UpdateCommand.AddWithValue("@has_pinned_file", DBCommon.DBValue(hasPinnedFile))
                Dao.oleDBDA.UpdateCommand.AddWithValue("@item_id", DBCommon.DBValue(itemId))
                Dao.oleDBDA.UpdateCommand.ExecuteNonQuery()

                If tr Is Nothing Then
                    Dao.trans.Commit()
                End If
            Catch ex As Exception
                Dao.trans.Rollback()
                Throw New BOException("Ошибка при обновлении признака о наличии прикрепленных файлов", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Runs updateHasPinnedFileAllToFalseCommand with has_pinned_file bound to False. It takes
        ''' no transaction parameter and always begins and commits its own.
        ''' </summary>
        Public Shared Sub UpdateHasPinnedFileAllToFalse()
            Dim Dao As New ItemListDAO(DB.g_Connection)

            Try
                Dao.trans = Dao.conn.BeginTransaction(System.Data.IsolationLevel.ReadCommitted)
                Dao.oleDBDA.UpdateCommand = Dao.updateHasPinnedFileAllToFalseCommand
                ' The parameter is added before the transaction is attached; the order of these
                ' two steps does not matter, since both happen before ExecuteNonQuery.
                Dao.oleDBDA.UpdateCommand.AddWithValue("@has_pinned_file", DBCommon.DBValue(False))
                Dao.oleDBDA.UpdateCommand.Transaction = Dao.trans
                Dao.oleDBDA.UpdateCommand.ExecuteNonQuery()
                Dao.trans.Commit()
            Catch ex As Exception
                Dao.trans.Rollback()
                Throw New BOException("Ошибка при обновлении признака о наличии прикрепленных файлов", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Moves one in-memory row to another group and recomputes the columns derived from the
        ''' group. Nothing is written to the database, so the caller must persist ds afterwards, for
        ''' example with Update, which picks up the row through its changed RowState.
        ''' </summary>
        Public Shared Sub ChangeGroup(ByVal ds As ItemListDS, ByVal ItemId As Guid, ByVal NewGroupId As Guid, ByVal NewAssestTag As DBCommon.AssetsTag)

            ' DataTable.Select filters on the Guid's string form and returns an array, and (0)
            ' takes the first match. An ItemId that is not in ds therefore throws
            ' IndexOutOfRangeException; no empty result is returned.
            Dim item As ItemListDS.ItemListRow = DirectCast(ds.ItemList.Select([String].Format("item_id='{0}'", ItemId))(0), ItemListDS.ItemListRow)

            item.group_id = NewGroupId
            ' The group row overloads give a custom group its parent group's values.
            Dim group As ItemGroupDS.ItemGroupRow = ItemGroupBO.GetById(NewGroupId).ItemGroup(0)
            ' The classification JSON and the bidding category are both recalculated from the new
            ' group, replacing whatever the row held; bidding_stage_id is left unchanged.
            item.fedresurs_class_json = GetFedresursClassJsonByGroup(group)
            item.category_id = GetBiddingCategoryByGroup(group)
            ' The tag is stored as Short, so the enum value must fit the Int16 range, or CShort
            ' throws OverflowException.
            item.tag = CShort(NewAssestTag)

        End Sub

        ''' <summary>
        ''' Loads rows through selectAllForSearchCommand with no parameters, so the result is not
        ''' limited to one procedure by anything bound here.
        ''' </summary>
        Public Shared Function GetAll() As ItemListDS

            Try
                Dim dao As New ItemListDAO(DB.g_Connection)

                Dim ds As New ItemListDS()

                dao.oleDBDA.SelectCommand = dao.selectAllForSearchCommand

                dao.oleDBDA.Fill(ds)

                Return ds

            Catch ex As Exception
                Throw New BOException("Ошибка при получении списка всех объектов по процедуре.", ex)
            End Try

        End Function


        ''' <summary>
        ''' Loads the items of one procedure with SelectAllCommand. GetByFilter starts from the same
        ''' command and splices extra conditions into it.
        ''' </summary>
        Public Shared Function GetList(ByVal ManProcID As Guid) As ItemListDS

            Try

                Dim dao As New ItemListDAO(DB.g_Connection)

                Dim ds As New ItemListDS()

                dao.oleDBDA.SelectCommand = dao.SelectAllCommand

                dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(ManProcID))

                dao.oleDBDA.Fill(ds)

                Return ds

            Catch ex As Exception
                Throw New BOException("Ошибка при получении списка всех объектов по процедуре.", ex)
            End Try

        End Function

        Public Shared Function GetListForKMAndIG(ByVal ManProcID As Guid) As ItemListDS

            Try

                Dim dao As New ItemListDAO(DB.g_Connection)

                Dim ds As New ItemListDS()

                dao.oleDBDA.SelectCommand = dao.selectAllItemForKMAndIG

                dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(ManProcID))

                dao.oleDBDA.Fill(ds)

                Return ds

            Catch ex As Exception
                Throw New BOException("Ошибка при получении списка всех объектов по процедуре.", ex)
            End Try

        End Function

        ''' <summary>
        ''' Same shape as GetList, using selectAllItemList.
        ''' </summary>
        Public Shared Function GetItemList(ByVal ManProcID As Guid) As ItemListDS

            Try

                Dim dao As New ItemListDAO(DB.g_Connection)

                Dim ds As New ItemListDS()

                dao.oleDBDA.SelectCommand = dao.selectAllItemList

                dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(ManProcID))

                dao.oleDBDA.Fill(ds)

                Return ds

            Catch ex As Exception
                Throw New BOException("Ошибка при получении списка всех объектов по процедуре.", ex)
            End Try

        End Function

        ''' <summary>
        ''' Filters by both procedure and group through selectAllByManprocIdAndGroupId; the
        ''' procedure parameter is added first, then the group.
        ''' </summary>
        Public Shared Function GetItemLisByManprocIdAndGroupId(ByVal manProcID As Guid, ByVal groupId As Guid) As ItemListDS
            Try

                Dim dao As New ItemListDAO(DB.g_Connection)

                Dim ds As New ItemListDS()

                dao.oleDBDA.SelectCommand = dao.selectAllByManprocIdAndGroupId

                dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manProcID))
                dao.oleDBDA.SelectCommand.AddWithValue("@group_id", DBCommon.DBValue(groupId))

                dao.oleDBDA.Fill(ds)

                Return ds

            Catch ex As Exception
                Throw New BOException("Ошибка при получении списка всех объектов по процедуре.", ex)
            End Try
        End Function

        ''' <summary>
        ''' Same shape as GetList, using selectAllForIGItemList.
        ''' </summary>
        Public Shared Function GetItemListForIG(ByVal ManProcID As Guid) As ItemListDS

            Try

                Dim dao As New ItemListDAO(DB.g_Connection)

                Dim ds As New ItemListDS()

                dao.oleDBDA.SelectCommand = dao.selectAllForIGItemList

                dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(ManProcID))

                dao.oleDBDA.Fill(ds)

                Return ds

            Catch ex As Exception
                Throw New BOException("Ошибка при получении списка всех объектов по процедуре.", ex)
            End Try

        End Function

        ''' <summary>
        ''' Получение списка Дебиторских задолженностей к торгам
        ''' </summary>
        ''' <param name="ManProcID"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function GetDeptorDebtsList(ByVal ManProcID As Guid) As ItemListDS

            ' Uses MergedCommand, binding the system DeptorsDebt group first and the procedure
            ' second; GetDeptorDebtsByFilter wraps the same command with filter text. The group
            ' Guid comes straight from DBCommon.GetGuid, without the DBValue call that the
            ' procedure id goes through.
            Try

                Dim dao As New ItemListDAO(DB.g_Connection)

                Dim ds As New ItemListDS()

                dao.oleDBDA.SelectCommand = dao.MergedCommand
                dao.oleDBDA.SelectCommand.AddWithValue("@group_id", DBCommon.GetGuid(DBCommon.SystemItemGroups.DeptorsDebt))
                dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(ManProcID))

                dao.oleDBDA.Fill(ds)

                Return ds

            Catch ex As Exception
                Throw New BOException("Ошибка при получении списка всех объектов по процедуре.", ex)
            End Try

        End Function

        ''' <summary>
        ''' Executes selectCountByBankCommand directly for the given contact and reports True for
        ''' any count above zero, False for zero.
        ''' </summary>
        Public Shared Function ContainsBank(ByVal contactID As Guid) As Boolean

            Try

                Dim dao As New ItemListDAO(DB.g_Connection)

                dao.selectCountByBankCommand.AddWithValue("@contact_id", DBCommon.DBValue(contactID))

                Return CInt(dao.selectCountByBankCommand.ExecuteScalar) > 0

            Catch ex As Exception
                Throw New BOException("Ошибка при получении конкурсной массы по банку", ex)
            End Try

        End Function

        ''' <summary>
        ''' Loads a single item by key with the DAO's SelectCommand; an unknown id yields an empty
        ''' ItemList rather than an error. A warning entry is logged first, on every call.
        ''' </summary>
        Public Shared Function GetById(ByVal ItemID As Guid) As ItemListDS

            _opLog.WarnFormat("{0} GetById", GetType(ItemListBO).Name)

            Try

                Dim dao As New ItemListDAO(DB.g_Connection)

                Dim ds As New ItemListDS()

                dao.oleDBDA.SelectCommand = dao.SelectCommand

                dao.oleDBDA.SelectCommand.AddWithValue("@item_id", DBCommon.DBValue(ItemID))

                dao.oleDBDA.Fill(ds)

                Return ds

            Catch ex As Exception
                Throw New BOException("Ошибка при получении информации по объекту.", ex)
            End Try

        End Function

        ''' <summary>
        ''' Loads items by claim id through selectClaimIdCommand, logging a warning on each call as
        ''' GetById does.
        ''' </summary>
        Public Shared Function GetByClaimId(ByVal ClaimId As Guid) As ItemListDS
            _opLog.WarnFormat("{0} GetByClaimId", GetType(ItemListBO).Name)
            Try

                Dim dao As New ItemListDAO(DB.g_Connection)

                Dim ds As New ItemListDS()

                dao.oleDBDA.SelectCommand = dao.selectClaimIdCommand

                dao.oleDBDA.SelectCommand.AddWithValue("@claim_id", DBCommon.DBValue(ClaimId))

                dao.oleDBDA.Fill(ds)

                Return ds

            Catch ex As Exception
                Throw New BOException("Ошибка при получении информации по объекту.", ex)
            End Try
        End Function

        Public Shared Function GetByManprocIdAndisPersonal(ByVal ManProcId As Guid) As ItemListDS
            _opLog.WarnFormat("{0} GetByManprocIdAndisPersonal", GetType(ItemListBO).Name)
            Try

                Dim dao As New ItemListDAO(DB.g_Connection)

                Dim ds As New ItemListDS()

                dao.oleDBDA.SelectCommand = dao.selectManprocIdAndIsPersonalCommand

                dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(ManProcId))

                dao.oleDBDA.Fill(ds)

                Return ds

            Catch ex As Exception
                Throw New BOException("Ошибка при получении информации по объекту.", ex)
            End Try
        End Function

        'Получение объекта по группе
        Public Shared Function GetByGroup(ByVal ManProcID As Guid, ByVal GroupID As Guid) As ItemListDS

            ' Loads one procedure's items of one group via selectGroupCommand, which
            ' GetByGroupFilter also uses as its base.
            Try

                Dim dao As New ItemListDAO(DB.g_Connection)

                Dim ds As New ItemListDS()

                dao.oleDBDA.SelectCommand = dao.selectGroupCommand

                dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(ManProcID))
                dao.oleDBDA.SelectCommand.AddWithValue("@group_id", DBCommon.DBValue(GroupID))

                dao.oleDBDA.Fill(ds)

                Return ds

            Catch ex As Exception
                Throw New BOException("Ошибка при получении списка всех объектов выбранной группы по процедуре.", ex)
            End Try

        End Function

        'Получение объекта по группе и подгруппе
        Public Shared Function GetByGroupTag(ByVal ManProcID As Guid, ByVal GroupID As Guid, ByVal Tag As Integer) As ItemListDS

            ' Adds @tag to the procedure and group filter through selectGroupTagCommand. Tag is an
            ' Integer here, while ChangeGroup stores the tag as Short.
            Try

                Dim dao As New ItemListDAO(DB.g_Connection)

                Dim ds As New ItemListDS()

                dao.oleDBDA.SelectCommand = dao.selectGroupTagCommand

                dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(ManProcID))
                dao.oleDBDA.SelectCommand.AddWithValue("@group_id", DBCommon.DBValue(GroupID))
                dao.oleDBDA.SelectCommand.AddWithValue("@tag", DBCommon.DBValue(Tag))

                dao.oleDBDA.Fill(ds)

                Return ds

            Catch ex As Exception
                Throw New BOException("Ошибка при получении списка объектов выбранной подгруппы по процедуре.", ex)
            End Try

        End Function

        'Получение объекта по группе на всех процедурах
        Public Shared Function GetAllByGroup(ByVal GroupID As Guid) As ItemListDS

            ' Group filter without a procedure: selectAllByGroupCommand is run with only @group_id
            ' bound.
            Try

                Dim dao As New ItemListDAO(DB.g_Connection)

                Dim ds As New ItemListDS()

                dao.oleDBDA.SelectCommand = dao.selectAllByGroupCommand
                dao.oleDBDA.SelectCommand.AddWithValue("@group_id", DBCommon.DBValue(GroupID))

                dao.oleDBDA.Fill(ds)

                Return ds

            Catch ex As Exception
                Throw New BOException("Ошибка при получении списка всех объектов выбранной группы по процедуре.", ex)
            End Try

        End Function

        ''' <summary>
        ''' Loads one procedure's items in the system CashAssets group that match accountId. The
        ''' group is fixed here, so callers pass only the procedure and the account.
        ''' </summary>
        Public Shared Function GetCashAssetsByAccountId(ByVal manProcId As Guid, _
                                                   ByVal accountId As Guid) As ItemListDS
            Try

                Dim dao As New ItemListDAO(DB.g_Connection)

                Dim ds As New ItemListDS()

                dao.oleDBDA.SelectCommand = dao.selectCashAssetsByAccountId

                dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manProcId))
                dao.oleDBDA.SelectCommand.AddWithValue("@group_id", DBCommon.DBValue(DBCommon.GetGuid(DBCommon.SystemItemGroups.CashAssets)))
                dao.oleDBDA.SelectCommand.AddWithValue("@account_id", DBCommon.DBValue(accountId))

                dao.oleDBDA.Fill(ds)

                Return ds

            Catch ex As Exception
                Throw New BOException("Ошибка при получении списка денежных средств процедуры по выбранному счёту", ex)
            End Try
        End Function

        ''' <summary>
        ''' Fills a dataset from selectLastItemNumberCommand for one procedure. When tr is given,
        ''' the select is enlisted in it, so rows inserted earlier in that uncommitted transaction
        ''' are visible. GetLastNumber reads the result.
        ''' </summary>
        Public Shared Function GetLastItemNumber(ByVal ManProcId As Guid, Optional ByVal tr As IDbTransaction = Nothing) As ItemListDS

            Try

                Dim dao As New ItemListDAO(DB.g_Connection)
                If tr IsNot Nothing Then
                    dao.trans = tr
                End If

                Dim ds As New ItemListDS()

                dao.oleDBDA.SelectCommand = dao.selectLastItemNumberCommand
                dao.oleDBDA.SelectCommand.Transaction = dao.trans
                dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(ManProcId))

                dao.oleDBDA.Fill(ds)

                Return ds

            Catch ex As Exception
                Throw New BOException("Ошибка при получении списка всех объектов по процедуре.", ex)
            End Try

        End Function

        ''' <summary>
        ''' Returns the item_number of the first row that GetLastItemNumber brings back. It returns
        ''' 0 when no row comes back, and also 0 when that column is null. For example, a first row
        ''' carrying item_number 17 yields 17, widened to Long.
        ''' </summary>
        Public Shared Function GetLastNumber(ByVal ManProcID As Guid, Optional ByVal tr As IDbTransaction = Nothing) As Long
            Dim ds As ItemListDS = GetLastItemNumber(ManProcID, tr)
            If ds.ItemList.Count = 0 Then
                Return 0
            Else
                Return DBCommon.IntDBValue(ds.ItemList(0), "item_number", 0)
            End If
        End Function


        ''' <summary>
        ''' Deletes one item by key in its own ReadCommitted transaction and returns the
        ''' affected-row count from ExecuteNonQuery; 0 means nothing matched.
        ''' </summary>
        Public Shared Function Delete(ByVal ItemID As Guid) As Integer

            Dim dao As ItemListDAO = Nothing

            Try
                dao = New ItemListDAO(DB.g_Connection)

                dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)

                dao.DeleteCommand.Transaction = dao.trans

                dao.DeleteCommand.AddWithValue("@item_id", DBCommon.DBValue(ItemID))

                Dim i As Integer = dao.DeleteCommand.ExecuteNonQuery

                dao.trans.Commit()

                Return i
            Catch ex As Exception
                dao.trans.Rollback()
                Throw New BOException("Ошибка при удалении объекта.", ex)
            End Try

        End Function

        ''' <summary>
        ''' Deletes every item the command selects for one procedure in its own transaction and
        ''' returns the affected-row count. It offers no way to join a caller's transaction.
        ''' </summary>
        Public Shared Function DeleteAll(ByVal ManProcID As Guid) As Integer

            Dim dao As ItemListDAO = Nothing

            Try
                dao = New ItemListDAO(DB.g_Connection)

                dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)

                dao.DeleteAllCommand.Transaction = dao.trans

                dao.DeleteAllCommand.AddWithValue("@manproc_id", DBCommon.DBValue(ManProcID))

                Dim i As Integer = dao.DeleteAllCommand.ExecuteNonQuery

                dao.trans.Commit()

                Return i
            Catch ex As Exception
                dao.trans.Rollback()
                Throw New BOException("Ошибка при удалении всех объектов по процедуре.", ex)
            End Try

        End Function

        ''' <summary>
        ''' Deletes one procedure's items of one group the same way, in its own transaction, and
        ''' returns the row count.
        ''' </summary>
        Public Shared Function DeleteByGroup(ByVal ManProcID As Guid, ByVal GroupID As Guid) As Integer

            Dim dao As ItemListDAO = Nothing

            Try
                dao = New ItemListDAO(DB.g_Connection)

                dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)

                dao.deleteGroupCommand.Transaction = dao.trans

                dao.deleteGroupCommand.AddWithValue("@manproc_id", DBCommon.DBValue(ManProcID))
                dao.deleteGroupCommand.AddWithValue("@group_id", DBCommon.DBValue(GroupID))

                Dim i As Integer = dao.deleteGroupCommand.ExecuteNonQuery

                dao.trans.Commit()

                Return i
            Catch ex As Exception
                dao.trans.Rollback()
                Throw New BOException("Ошибка при удалении всех объектов выбранной группы по процедуре.", ex)
            End Try

        End Function

        Public Shared Function CheckForSimilar(ByVal ManProcID As Guid, ByVal ItemNo As Integer, ByVal Name As String) As Boolean

            Try

                Dim dao As New ItemListDAO(DB.g_Connection)

                With dao.selectCheckForSimilarCommand.Parameters
                    .Item("@manproc_id").Value = DBCommon.DBValue(ManProcID)
                    .Item("@item_number").Value = DBCommon.DBValue(ItemNo)
                    .Item("@name").Value = DBCommon.DBValue(Name)
                End With

                Return CInt(dao.selectCheckForSimilarCommand.ExecuteScalar) > 0

            Catch ex As Exception
                Throw New BOException("Ошибка при получении списка всех объектов по процедуре.", ex)
            End Try

        End Function

        ''' <summary>
        ''' Loads one procedure's group items as GetByGroup does. It can optionally narrow them with
        ''' caller-built filter text and its parameters, which are spliced into the command text.
        ''' </summary>
        Public Shared Function GetByGroupFilter(ByVal ManProcID As Guid, ByVal GroupID As Guid _
                                                , ByVal wheretext As String _
                                                , ByVal parameters As ArrayList) As ItemListDS

            Try

                Dim dao As New ItemListDAO(DB.g_Connection)

                Dim ds As New ItemListDS()

                dao.oleDBDA.SelectCommand = dao.selectGroupCommand

                dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(ManProcID))
                dao.oleDBDA.SelectCommand.AddWithValue("@group_id", DBCommon.DBValue(GroupID))

                ' In VB a Nothing string compares equal to String.Empty, so both an empty and a
                ' Nothing wheretext skip the filter. In that case parameters is not touched and
                ' may be Nothing.
                If wheretext <> String.Empty Then
                    ' Caller parameters are appended after @manproc_id and @group_id, so their
                    ' positions in the collection follow the two fixed ones.
                    For Each parameter As IDbDataParameter In parameters
                        dao.oleDBDA.SelectCommand.Parameters.Add(parameter)
                    Next

                    ' The caller's clause is written as a standalone WHERE against ItemList. It is
                    ' turned into an AND continuation, and the table prefix is changed to the IL
                    ' alias: "WHERE ItemList.name LIKE ?" becomes "AND IL.name LIKE ? ". Replace
                    ' acts on every occurrence, including any inside the body of the clause.
                    wheretext = wheretext.Replace("WHERE", "AND")
                    wheretext = wheretext.Replace("ItemList.", "IL.")
                    wheretext += " "

                    ' The text is inserted directly before the first ORDER BY in the command text.
                    ' If the command has no ORDER BY, IndexOf returns -1 and Insert throws
                    ' ArgumentOutOfRangeException, which the method reports as a BOException.
                    dao.oleDBDA.SelectCommand.CommandText = dao.oleDBDA.SelectCommand.CommandText.Insert( _
                        dao.oleDBDA.SelectCommand.CommandText.IndexOf("ORDER BY"), wheretext)
                End If

                dao.oleDBDA.Fill(ds)
                ' Clearing after Fill removes both the fixed and the caller's parameters from the
                ' command, so the caller's parameter objects are no longer attached to it.
                dao.oleDBDA.SelectCommand.Parameters.Clear()

                Return ds

            Catch ex As Exception
                Throw New BOException("Ошибка при получении списка всех объектов выбранной группы по процедуре.", ex)
            End Try

        End Function

        ''' <summary>
        ''' Uses the same filtering scheme as GetByGroupFilter, over SelectAllCommand. An optional
        ''' connection defaults to DB.g_Connection and carries the DAO.
        ''' </summary>
        Public Shared Function GetByFilter(ByVal ManProcID As Guid _
                                           , ByVal wheretext As String _
                                           , ByVal parameters As ArrayList _
                                           , Optional ByVal conn As IDbConnection = Nothing) As ItemListDS
            Try
                If conn Is Nothing Then
                    conn = DB.g_Connection
                End If
                Dim dao As New ItemListDAO(conn)

                Dim ds As New ItemListDS()

                dao.oleDBDA.SelectCommand = dao.SelectAllCommand

                dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(ManProcID))

                If wheretext <> String.Empty Then
                    For Each parameter As IDbDataParameter In parameters
                        dao.oleDBDA.SelectCommand.Parameters.Add(parameter)
                    Next

                    wheretext = wheretext.Replace("WHERE", "AND")
                    wheretext = wheretext.Replace("ItemList.", "IL.")
                    wheretext += " "

                    ' Here the splice point is the text ") sub ORDER BY", so the condition lands
                    ' just before the closing parenthesis of the inner query named sub and filters
                    ' inside it. A command without that exact text makes Insert throw.
                    dao.oleDBDA.SelectCommand.CommandText = dao.oleDBDA.SelectCommand.CommandText.Insert( _
                        dao.oleDBDA.SelectCommand.CommandText.IndexOf(") sub ORDER BY"), wheretext)
                End If

                dao.oleDBDA.Fill(ds)
                dao.oleDBDA.SelectCommand.Parameters.Clear()

                Return ds

            Catch ex As Exception
                Throw New BOException("Ошибка при получении списка всех объектов по процедуре.", ex)
            End Try

        End Function

        ''' <summary>
        '''  Списка фильтрации Дебиторских задолженностей
        ''' </summary>
        ''' <param name="ManProcID"></param>
        ''' <param name="wheretext"></param>
        ''' <param name="parameters"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function GetDeptorDebtsByFilter(ByVal ManProcID As Guid _
                                                      , ByVal wheretext As String _
                                                      , ByVal parameters As ArrayList) As ItemListDS
            ' Filters debtor-debt rows by wrapping the whole of MergedCommand as a subquery
            ' instead of splicing into it, so the caller's WHERE clause applies to the columns of
            ' the merged result.
            Try

                Dim dao As New ItemListDAO(DB.g_Connection)

                Dim ds As New ItemListDS()

                dao.oleDBDA.SelectCommand = dao.MergedCommand
                dao.oleDBDA.SelectCommand.AddWithValue("@group_id", DBCommon.GetGuid(DBCommon.SystemItemGroups.DeptorsDebt))
                dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(ManProcID))

                If wheretext <> String.Empty Then
                    For Each parameter As IDbDataParameter In parameters
                        dao.oleDBDA.SelectCommand.Parameters.Add(parameter)
                        ' On a PostgreSQL connection, parameters declared as DbType.Double have
                        ' their value converted to Double, so a Decimal 12.5 becomes the Double
                        ' 12.5 and the runtime type matches the declared type. Other connection
                        ' types receive the values unchanged.
                        If DB.GetConnectionType(DB.g_Connection) = DB.DBConnectionType.PostgreSQL Then
                            If parameter.DbType = DbType.Double Then
                                parameter.Value = CType(parameter.Value, Double)
                            End If
                        End If
                    Next

                    ' Unlike the other filters, this one keeps the WHERE keyword and only drops
                    ' the ItemList. prefix, because the outer query addresses the subquery's
                    ' columns without an alias. For example, "WHERE ItemList.price > ?" ends up as
                    ' "SELECT * FROM ( <merged text> ) sub WHERE price > ? ".
                    wheretext = wheretext.Replace("ItemList.", "")
                    wheretext = ") sub " + wheretext
                    wheretext += " "

                    ' The prefix opens a parenthesis that the appended ") sub" closes, so the
                    ' merged text must be a complete query that can stand inside a FROM clause.
                    dao.oleDBDA.SelectCommand.CommandText = "SELECT * FROM ( " & dao.oleDBDA.SelectCommand.CommandText & wheretext
                End If

                dao.oleDBDA.Fill(ds)

                Return ds

            Catch ex As Exception
                Throw New BOException("Ошибка при получении списка всех объектов по процедуре.", ex)
            End Try

        End Function

        ''' <summary>
        ''' Builds one &lt;item&gt; element from a row, with child elements for name, year,
        ''' inventory number, currency, unit price, quantity and permanent price. The available
        ''' quantity and price are added only for rows on the balance. The ByRef arguments are
        ''' assigned, not added to, and keep their incoming value when the source column is null.
        ''' </summary>
        Public Shared Function PrepareItemListNode(ByVal row As ItemListDS.ItemListRow _
                                                   , ByVal xmldom As XmlDocument _
                                                   , ByRef permanent As Double _
                                                   , ByRef available As Double _
                                                   , ByRef p_count As Double _
                                                   , ByRef a_count As Double) As XmlNode
            Dim node As XmlNode = xmldom.CreateElement("item")

            Dim sub_node As XmlNode = xmldom.CreateElement(FIELD_TITLE)
            sub_node.InnerText = row.name
            node.AppendChild(sub_node)

            sub_node = xmldom.CreateElement("made_year")
            ' A null year is written as an empty element, so the seven leading children are
            ' present for every row; only the available pair is conditional.
            If row.Ismade_yearNull Then
                sub_node.InnerText = ""
            Else
                sub_node.InnerText = CStr(row.made_year)
            End If
            node.AppendChild(sub_node)

            sub_node = xmldom.CreateElement("inventory_number")
            sub_node.InnerText = row.inventory_number
            node.AppendChild(sub_node)

            sub_node = xmldom.CreateElement("valuta")
            sub_node.InnerText = row.valuta
            node.AppendChild(sub_node)

            sub_node = xmldom.CreateElement("price")
            ' The unit price is the balance price divided by the quantity: price_balance 1500 with
            ' quantity 3 gives 500, which Util.FormatCurrency then formats. If either value is
            ' null, the element is left empty.
            If row.Isprice_balanceNull Or row.IsquantityNull Then
                sub_node.InnerText = ""
            Else
                sub_node.InnerText = Util.FormatCurrency(row.price_balance / row.quantity)
            End If
            node.AppendChild(sub_node)

            sub_node = xmldom.CreateElement("quantity")
            If row.IsquantityNull Then
                sub_node.InnerText = ""
            Else
                sub_node.InnerText = row.quantity.ToString
                ' p_count receives the row quantity only when the quantity is not null.
                p_count = row.quantity
            End If
            node.AppendChild(sub_node)

            sub_node = xmldom.CreateElement("price_permanent")
            If row.Isprice_permanentNull Then
                sub_node.InnerText = ""
            Else
                sub_node.InnerText = Util.FormatCurrency(row.price_permanent)
                ' permanent receives the full price_permanent, not a per-unit value.
                permanent = row.price_permanent
            End If
            node.AppendChild(sub_node)

            ' The available pair is emitted only when at_balance is non-null and True. The null
            ' test comes first because the typed accessor throws on a null column.
            If Not row.Isat_balanceNull AndAlso row.at_balance Then
                sub_node = xmldom.CreateElement("quantity_avail")
                If row.IsquantityNull Then
                    sub_node.InnerText = ""
                Else
                    sub_node.InnerText = row.quantity.ToString
                    a_count = row.quantity
                End If
                node.AppendChild(sub_node)

                sub_node = xmldom.CreateElement("price_avail")
                If row.Isprice_permanentNull Then
                    sub_node.InnerText = ""
                Else
                    sub_node.InnerText = Util.FormatCurrency(row.price_permanent)
                    ' available mirrors price_permanent and a_count mirrors quantity, so for
                    ' balance rows the available figures equal the permanent ones.
                    available = row.price_permanent
                End If
                node.AppendChild(sub_node)
            End If

            Return node
        End Function

        ''' <summary>
        ''' Returns the b1600 figure from the procedure's active financial analysis, scaled when the
        ''' analysis is kept in thousands. It goes from the procedure row, to the first Finanaliz
        ''' row with Active = True, to that analysis's data rows, and then to the data row chosen
        ''' below. It returns 0 when there is no active analysis, no data rows, or no chosen row
        ''' dated before the procedure start.
        ''' </summary>
        Public Shared Function GetBalancePrice(ByVal ManProcID As Guid) As Double
            ' Rows(0) requires the procedure to exist; an unknown id throws
            ' IndexOutOfRangeException, which this method does not catch.
            Dim ManProcDS As ManagerProcedureDS = ManagerProcedureBO.GetByManProcId(ManProcID)
            Dim Manpr As ManagerProcedureDS.ManagerProcedureRow = _
                DirectCast(ManProcDS.ManagerProcedure.Rows(0), ManagerProcedureDS.ManagerProcedureRow)

            ' DirectCast to the typed row array works because Select on a typed table returns an
            ' array of that table's typed row class.
            Dim FinanalizRows As FinanalizDS.FinanalizRow() = _
                DirectCast(FinanalizBO.GetList(Manpr.manproc_id).Finanaliz.Select("Active = True"),  _
                           FinanalizDS.FinanalizRow())

            If FinanalizRows.Length > 0 Then
                Dim FinanalizRecord As FinanalizDS.FinanalizRow = FinanalizRows(0)
                Dim FinanalizDsDataDS As FInanalizDataNbDS = FA.FinanalizDataBO.GetList(FinanalizRecord.finanaliz_id)

                If FinanalizDsDataDS.FinanalizDataNb.Rows.Count = 0 Then
                    Return 0
                Else
                    Dim FinanalizDataNbRow As FInanalizDataNbDS.FinanalizDataNbRow = _
                        DirectCast(FinanalizDsDataDS.FinanalizDataNb.Rows(0), FInanalizDataNbDS.FinanalizDataNbRow)

                    ' The scan starts from the first data row. The current choice is replaced only
                    ' by a row whose date_pick is before procedure_start and later than the
                    ' current choice's date_pick.
                    For Each row As FInanalizDataNbDS.FinanalizDataNbRow In FinanalizDsDataDS.FinanalizDataNb
                        If row.date_pick < Manpr.procedure_start AndAlso row.date_pick > FinanalizDataNbRow.date_pick Then
                            FinanalizDataNbRow = row
                        End If
                    Next

                    ' If the row kept is not dated before the start, it does not qualify, and 0 is
                    ' returned.
                    If FinanalizDataNbRow.date_pick >= Manpr.procedure_start Then
                        Return 0
                    ElseIf FinanalizRecord.unit.IndexOf("тыс. руб.") <> -1 Then
                        Return FinanalizDataNbRow.b1600 * 1000.0
                    Else
                        Return FinanalizDataNbRow.b1600
                    End If
                End If
            End If

            Return 0
        End Function

        ''' <summary>
        ''' Any non-system group counts as a balance group. Every system group counts too, except
        ''' CashAssets and NDS.
        ''' </summary>
        Public Shared Function IsBalanceGroup(ByVal item As ItemListDS.ItemListRow) As Boolean
            If Not DBCommon.IsSystemGroup(item.group_id) Then Return True

            Return item.group_id <> DBCommon.GetGuid(DBCommon.SystemItemGroups.CashAssets) _
                    And item.group_id <> DBCommon.GetGuid(DBCommon.SystemItemGroups.NDS)
        End Function

        ''' <summary>
        ''' Returns an untyped DataSet from selectValutaByManprocId for one procedure, limited to
        ''' the CashAssets group. The table and columns are whatever Fill creates from the result.
        ''' </summary>
        Public Shared Function GetValutaByManprocId(ByVal manprocId As Guid) As DataSet
            Dim ds As DataSet

            Try
                Dim dao As New ItemListDAO(DB.g_Connection)

                ds = New DataSet()

                dao.oleDBDA.SelectCommand = dao.selectValutaByManprocId
                dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manprocId))
                dao.oleDBDA.SelectCommand.AddWithValue("@group_id", DBCommon.DBValue(DBCommon.GetGuid(DBCommon.SystemItemGroups.CashAssets)))

                dao.oleDBDA.Fill(ds)
            Catch ex As Exception
                Throw New BOException("Ошибка при получении списка групп.", ex)
            End Try

            Return ds
        End Function

        ''' <summary>
        ''' Проставление признака отправки на витрину данных по идентификаторам объектов конкурсной массы
        ''' </summary>
        ''' <param name="itemIdList">Список идентификаторов объектов конкурсной массы</param>
        ''' <param name="atDmForBidding"></param>
        ''' <remarks></remarks>
        Public Shared Sub UpdateAtDMForBiddingByItemId(ByVal itemIdList As IEnumerable(Of Guid), _
                                                       ByVal atDmForBidding As Boolean)
            ' Owns the transaction for the overload below. Nothing happens for a null or empty
            ' list. Otherwise one ReadCommitted transaction on DB.g_Connection wraps all batches:
            ' they are committed together, or on any failure all are rolled back and the exception
            ' from the overload is rethrown unchanged.
            If Not itemIdList Is Nothing AndAlso itemIdList.Any() Then
                Dim tr As IDbTransaction = Nothing
                Try
                    tr = DB.g_Connection.BeginTransaction(IsolationLevel.ReadCommitted)

                    UpdateAtDMForBiddingByItemId(itemIdList, atDmForBidding, tr)

                    tr.Commit()
                Catch ex As Exception
                    If Not tr Is Nothing Then tr.Rollback()

                    Throw
                End Try
            End If
        End Sub

        ''' <summary>
        ''' Проставление признака отправки на витрину данных по идентификаторам объектов конкурсной массы
        ''' </summary>
        ''' <param name="itemIdList">Список идентификаторов объектов конкурсной массы</param>
        ''' <param name="atDmForBidding"></param>
        ''' <param name="tr"></param>
        ''' <remarks></remarks>
        Public Shared Sub UpdateAtDMForBiddingByItemId(ByVal itemIdList As IEnumerable(Of Guid), _
                                                       ByVal atDmForBidding As Boolean, _
                                                       ByVal tr As IDbTransaction)
            ' Sets the flag on the given items in batches of 20 ids; each batch is a command built
            ' by GetUpdateAtDmForBiddingByItemIdCommand and enlisted in tr. The DAO is built on
            ' tr.Connection, so tr must not be Nothing once the list is non-empty. Commit and
            ' rollback are left to the caller.
            If Not itemIdList Is Nothing AndAlso itemIdList.Any() Then
                Try
                    Dim connection = tr.Connection
                    Dim dao As New ItemListDAO(connection)

                    Dim itemIds As New List(Of Guid)

                    For Each itemId As Guid In itemIdList
                        itemIds.Add(itemId)

                        ' A batch is sent as soon as 20 ids have been collected, and the list is
                        ' then cleared; with 45 ids, two full batches run inside the loop.
                        If itemIds.Count = 20 Then
                            Dim command As IDbCommand = dao.GetUpdateAtDmForBiddingByItemIdCommand(atDmForBidding, itemIds)
                            command.Transaction = tr
                            command.ExecuteNonQuery()

                            itemIds.Clear()
                        End If
                    Next

                    ' The remaining ids form a final partial batch: the 5 left over from 45 ids,
                    ' or nothing at all when the count is a multiple of 20.
                    If itemIds.Count > 0 Then
                        Dim command As IDbCommand = dao.GetUpdateAtDmForBiddingByItemIdCommand(atDmForBidding, itemIds)
                        command.Transaction = tr
                        command.ExecuteNonQuery()
                    End If
                Catch ex As Exception
                    Throw New BOException("Произошла ошибка при изменении признака ""отправлен на витрину данных для подготовки к торгам"" объектов конкурсной массы.", ex)
                End Try
            End If
        End Sub

        ''' <summary>
        ''' Fills a new ItemsForBiddingDS with the result of GetDatamartItemsForBiddingCommand for
        ''' one procedure.
        ''' </summary>
        Public Shared Function GetDatamartItemsForBidding(ByVal manprocId As Guid) As ItemsForBiddingDS
            Try
                Dim dao As New ItemListDAO(DB.g_Connection)
                ' A plain Fill names the first result table Table. Mapping Table to
                ' ItemsForBidding makes the rows land in the typed table of that name instead of a
                ' new table. Existing mappings are cleared first, so only this one applies.
                dao.oleDBDA.TableMappings.Clear()
                dao.oleDBDA.TableMappings.Add("Table", "ItemsForBidding")

                dao.oleDBDA.SelectCommand = dao.GetDatamartItemsForBiddingCommand(manprocId)

                Dim result As New ItemsForBiddingDS
                dao.oleDBDA.Fill(result)

                Return result
            Catch ex As Exception
                Throw New BOException("Произошла ошибка при получении списка объектов для отправки на витрину данных для подготовки к торгам, по процедуре", ex)
            End Try
        End Function

        ''' <summary>
        ''' Loads the recipient rows for one procedure into the ItemsRecepients table of a new
        ''' ItemsForBiddingDS and returns that table. The table stays attached to its dataset, and
        ''' UpdateRecepientsInfo reaches that dataset through dt.DataSet.
        ''' </summary>
        Public Shared Function GetRecepientsInfoByManprocId(ByVal manprocId As Guid) As ItemsForBiddingDS.ItemsRecepientsDataTable
            Try
                Dim dao As New ItemListDAO(DB.g_Connection)
                Dim cmd As IDbCommand = dao.GetLoadBiddingRecepientsCommand()
                ' The procedure id is bound with an explicit DbType.Guid through the command
                ' extension, not through DBCommon.DBValue.
                cmd.AddParameterWithValue("@manproc_id", manprocId, DbType.Guid)
                dao.oleDBDA.SelectCommand = cmd

                Dim res As New ItemsForBiddingDS
                dao.oleDBDA.TableMappings.Clear()
                dao.oleDBDA.TableMappings.Add("Table", "ItemsRecepients")


                dao.oleDBDA.Fill(res)

                Return res.ItemsRecepients
            Catch ex As Exception
                Throw New BOException("Произошла ошибка при получении списка получателей имеющих доступ к объектам конкурсной массы на витрине данных", ex)
            End Try
        End Function

        ''' <summary>
        ''' Saves modified recipient rows in its own transaction, which is opened only when dt's
        ''' dataset has Modified rows. On failure the transaction is rolled back and the exception
        ''' from the overload is rethrown unchanged.
        ''' </summary>
        Public Shared Sub UpdateRecepientsInfo(ByVal dt As ItemsForBiddingDS.ItemsRecepientsDataTable)
            Dim tr As IDbTransaction = Nothing

            Try
                ' dt must belong to a DataSet. GetChanges on the typed dataset yields a copy of
                ' the same typed class holding only Modified rows, or Nothing when there are none.
                Dim changes As ItemsForBiddingDS = DirectCast(dt.DataSet.GetChanges(DataRowState.Modified), ItemsForBiddingDS)
                If changes Is Nothing Then
                    Exit Sub
                Else
                    tr = DB.g_Connection.BeginTransaction(IsolationLevel.ReadCommitted)
                    UpdateRecepientsInfo(dt, tr)
                    tr.Commit()
                End If
            Catch ex As Exception
                If Not tr Is Nothing Then
                    tr.Rollback()
                End If

                Throw
            End Try
        End Sub

        ''' <summary>
        ''' Writes the Modified rows of dt's dataset through GetUpdateBiddingRecepientsCommand
        ''' inside tr, leaving commit and rollback to the caller. Added and Deleted rows are not
        ''' sent.
        ''' </summary>
        Public Shared Sub UpdateRecepientsInfo(ByVal dt As ItemsForBiddingDS.ItemsRecepientsDataTable, _
                                               ByVal tr As IDbTransaction)
            Try
                Dim changes As ItemsForBiddingDS = DirectCast(dt.DataSet.GetChanges(DataRowState.Modified), ItemsForBiddingDS)
                If changes Is Nothing Then
                    Exit Sub
                End If

                Dim trConnection = tr.Connection
                Dim dao As New ItemListDAO(trConnection)
                Dim cmd As IDbCommand = dao.GetUpdateBiddingRecepientsCommand()
                cmd.Transaction = tr
                dao.oleDBDA.UpdateCommand = cmd
                dao.oleDBDA.TableMappings.Clear()
                ' Update on a DataSet finds its table through the mapping of the default source
                ' name Table, so this mapping points the adapter at ItemsRecepients.
                dao.oleDBDA.TableMappings.Add("Table", "ItemsRecepients")
                ' The adapter updates the copy held in changes, so the rows in dt keep their
                ' Modified state after this call.
                dao.oleDBDA.Update(changes)
            Catch ex As Exception
                Throw New BOException("Произошла ошибка при обновлении списка получателей имеющих доступ к объектам конкурсной массы на витрине данных", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Reads pairs of item id and flag for one procedure from GetDMItemsForBiddingIdsAndStatus;
        ''' column 0 must be a Guid and column 1 a Boolean. A repeated item id makes Dictionary.Add
        ''' throw, which is reported as a BOException.
        ''' </summary>
        Public Shared Function GetDMItemsForBiddingIdsAndStatus(ByVal manprocId As Guid) As Dictionary(Of Guid, Boolean)
            Dim itemsList As New Dictionary(Of Guid, Boolean)

            Try
                Dim dao As New ItemListDAO(DB.g_Connection)
                Dim cmd As IDbCommand = dao.GetDMItemsForBiddingIdsAndStatus(manprocId)

                ' The nested Using blocks dispose the reader first and then the command, even when
                ' reading throws.
                Using cmd
                    Using dr As IDataReader = cmd.ExecuteReader
                        While dr.Read
                            Dim itemId As Guid
                            Dim status As Boolean

                            itemId = dr.GetGuid(0)
                            status = dr.GetBoolean(1)

                            itemsList.Add(itemId, status)
                        End While
                    End Using
                End Using

                Return itemsList
            Catch ex As Exception
                Throw New BOException("Произошла ошибка при получении списка идентификаторов объектов с признаком ""отправлен на витрину данных для подготовки к торгам""", ex)
            End Try
        End Function

        ''' <summary>
        ''' Builds a map from item id to a short display name of the related contact for one
        ''' procedure. Columns are read by position: 0 item id, 1 contact type, 2 name, 3 last name,
        ''' 4 surname. Null name parts become empty strings. Each item id may appear only once,
        ''' since Dictionary.Add throws on a duplicate.
        ''' </summary>
        Public Shared Function GetItemsClaimList(ByVal manprocId As Guid) As Dictionary(Of Guid, String)
            Dim result As New Dictionary(Of Guid, String)

            Try
                Dim dao As New ItemListDAO(DB.g_Connection)
                Dim contactPerson As Guid = DBCommon.GetGuid(DBCommon.ContactType.Person)

                Dim cmd As IDbCommand = dao.GetItemsClaimList(manprocId)

                Using cmd
                    Using dr As IDataReader = cmd.ExecuteReader
                        While dr.Read
                            Dim itemId, contactType As Guid
                            Dim contactName, contactLastName, contactSurname As String


                            itemId = dr.GetGuid(0)
                            contactType = dr.GetGuid(1)

                            contactName = String.Empty
                            If Not dr.IsDBNull(2) Then
                                contactName = dr.GetString(2)
                            End If

                            contactLastName = String.Empty
                            If Not dr.IsDBNull(3) Then
                                contactLastName = dr.GetString(3)
                            End If

                            contactSurname = String.Empty
                            If Not dr.IsDBNull(4) Then
                                contactSurname = dr.GetString(4)
                            End If

                            Dim contactFullName As String = String.Empty
                            ' Contacts of the Person type get StringUtils.ShortName, built from
                            ' the last name, surname and name in that order. Every other contact
                            ' type gets GetOrganizationShortName of the name column.
                            If contactType = contactPerson Then
                                contactFullName = StringUtils.ShortName(contactLastName, contactSurname, contactName)
                            Else
                                contactFullName = StringUtils.GetOrganizationShortName(contactName)
                            End If

                            result.Add(itemId, contactFullName)
                        End While
                    End Using
                End Using

                Return result
            Catch ex As Exception
                Throw New BOException("Произошла ошибка при получении списка залогодержателей по процедуре", ex)
            End Try
        End Function

        ''' <summary>
        ''' Получение идентификатора градации по идентификатору группы объекта конкурсной массы
        ''' </summary>
        ''' <param name="groupRow">Запись по группе объекта конкурсной массы</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function GetBiddingCategoryByGroup(ByVal groupRow As ItemGroupDS.ItemGroupRow) As Short
            ' A custom group is replaced by its parent group before the lookup, since the lookup
            ' compares only against system group ids. The typed parent_group_id accessor throws if
            ' a custom group's parent is null.
            Dim groupId As Guid = Guid.Empty

            If groupRow.iscustom Then
                groupId = groupRow.parent_group_id
            Else
                groupId = groupRow.group_id

            End If

            Return GetBiddingCategoryByGroup(groupId)
        End Function

        ''' <summary>
        ''' Получение идентификатора градации по идентификатору группы объекта конкурсной массы
        ''' </summary>
        ''' <param name="groupId">Идентификатор группы</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function GetBiddingCategoryByGroup(ByVal groupId As Guid) As Short
            ' Buildings, constructions, land plots, insulated spaces and incomplete construction
            ' all map to RealStates; transport maps to Vehicles, equipment to Equipment, and
            ' debtor debts to DeptorDebts. Any other id falls to OtherAssets, including custom
            ' groups and Guid.Empty. The enum value is returned as Short.
            If groupId = DBCommon.GetGuid(DBCommon.SystemItemGroups.Buildings) Then
                Return ItemListDS.BiddingCategories.RealStates
            ElseIf groupId = DBCommon.GetGuid(DBCommon.SystemItemGroups.Constructions) Then
                Return ItemListDS.BiddingCategories.RealStates
            ElseIf groupId = DBCommon.GetGuid(DBCommon.SystemItemGroups.Transport) Then
                Return ItemListDS.BiddingCategories.Vehicles
            ElseIf groupId = DBCommon.GetGuid(DBCommon.SystemItemGroups.Equipment) Then
                Return ItemListDS.BiddingCategories.Equipment
            ElseIf groupId = DBCommon.GetGuid(DBCommon.SystemItemGroups.LandPlot) Then
                Return ItemListDS.BiddingCategories.RealStates
            ElseIf groupId = DBCommon.GetGuid(DBCommon.SystemItemGroups.InsulatedSpace) Then
                Return ItemListDS.BiddingCategories.RealStates
            ElseIf groupId = DBCommon.GetGuid(DBCommon.SystemItemGroups.IncomplConstr) Then
                Return ItemListDS.BiddingCategories.RealStates
            ElseIf groupId = DBCommon.GetGuid(DBCommon.SystemItemGroups.DeptorsDebt) Then
                Return ItemListDS.BiddingCategories.DeptorDebts
            Else
                Return ItemListDS.BiddingCategories.OtherAssets
            End If
        End Function

        ''' <summary>
        ''' Получение информации об классификации в ЕФРСБ по идентификатору группы объекта конкурсной массы
        ''' </summary>
        ''' <param name="groupRow">Запись по группе объекта конкурсной массы</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function GetFedresursClassJsonByGroup(ByVal groupRow As ItemGroupDS.ItemGroupRow) As String
            ' Applies the same parent substitution for custom groups as the category lookup, so
            ' both derived columns come from one resolved group.
            Dim groupId As Guid = Guid.Empty

            If groupRow.iscustom Then
                groupId = groupRow.parent_group_id
            Else
                groupId = groupRow.group_id

            End If

            Return GetFedresursClassJsonByGroup(groupId)
        End Function

        ''' <summary>
        ''' Получение информации об классификации в ЕФРСБ по идентификатору группы объекта конкурсной массы
        ''' </summary>
        ''' <param name="groupId">Идентификатор группы объекта конкурсной массы</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function GetFedresursClassJsonByGroup(ByVal groupId As Guid) As String
            ' Maps a group id to a code and a name and returns them as a one-element JSON array.
            ' Transport yields [{"code":"0106","name":"Средства транспортные"}], and an unlisted
            ' group yields code 99 with the name Прочее. Several groups share code 0101. OS and
            ' IntangibleAssets have their own codes here, while the category lookup sends them to
            ' OtherAssets.
            Dim assetCode As String = String.Empty
            Dim assetName As String = String.Empty

            If groupId = DBCommon.GetGuid(DBCommon.SystemItemGroups.OS) Then
                assetCode = "01"
                assetName = "Материальные активы"
            ElseIf groupId = DBCommon.GetGuid(DBCommon.SystemItemGroups.Buildings) Then
                assetCode = "0101"
                assetName = "Завершенные здания и сооружения или их части"
            ElseIf groupId = DBCommon.GetGuid(DBCommon.SystemItemGroups.Constructions) Then
                assetCode = "0101"
                assetName = "Завершенные здания и сооружения или их части"
            ElseIf groupId = DBCommon.GetGuid(DBCommon.SystemItemGroups.Transport) Then
                assetCode = "0106"
                assetName = "Средства транспортные"
            ElseIf groupId = DBCommon.GetGuid(DBCommon.SystemItemGroups.Equipment) Then
                assetCode = "0104"
                assetName = "Оборудование, машины, инструмент и комплектующие"
            ElseIf groupId = DBCommon.GetGuid(DBCommon.SystemItemGroups.LandPlot) Then
                assetCode = "0108"
                assetName = "Природные активы"
            ElseIf groupId = DBCommon.GetGuid(DBCommon.SystemItemGroups.InsulatedSpace) Then
                assetCode = "0101"
                assetName = "Завершенные здания и сооружения или их части"
            ElseIf groupId = DBCommon.GetGuid(DBCommon.SystemItemGroups.IntangibleAssets) Then
                assetCode = "02"
                assetName = "Нематериальные активы"
            ElseIf groupId = DBCommon.GetGuid(DBCommon.SystemItemGroups.IncomplConstr) Then
                assetCode = "0103"
                assetName = "Незавершенное строительство - конструкции, сооружения, здания"
            ElseIf groupId = DBCommon.GetGuid(DBCommon.SystemItemGroups.DeptorsDebt) Then
                assetCode = "0301"
                assetName = "Права требования на краткосрочные долговые обязательства(дебиторская задолженность"
            Else
                assetCode = "99"
                assetName = "Прочее"
            End If

            ' Doubled braces are literal braces in String.Format. The values are inserted without
            ' JSON escaping, which holds only while the fixed names contain no quote or backslash.
            Return String.Format("[{{""code"":""{0}"",""name"":""{1}""}}]", assetCode, assetName)
        End Function

        ''' <summary>
        ''' Получение этапа включения объекта конкурсной массы в обащуюю информацию
        ''' </summary>
        ''' <param name="itemRow">Данные по объекту</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function GetBiddingStageByItemState(ByVal itemRow As ItemListDS.ItemListRow) As Short
            ' Reads the five status flags from the row and delegates to the overload. Each typed
            ' accessor throws if its column is null, so all five columns must be filled.
            Dim itemExclude As Boolean = itemRow.item_exclude
            Dim itemSold As Boolean = itemRow.item_sold
            Dim itemAvailable As Boolean = itemRow.is_available
            Dim atBalance As Boolean = itemRow.at_balance
            Dim isWriteOff As Boolean = itemRow.is_write_off

            Return GetBiddingStageByItemState(itemExclude, _
                                              itemSold, _
                                              itemAvailable, _
                                              atBalance, _
                                              isWriteOff)
        End Function

        ''' <summary>
        ''' Получение этапа включения объекта конкурсной массы в обащуюю информацию
        ''' </summary>
        ''' <param name="itemExclude">Исключение объекта из конкурсной массы</param>
        ''' <param name="itemSold">Объект конкурсной массы реализован</param>
        ''' <param name="itemAvailable">Имущество в конкурсной массе</param>
        ''' <param name="atBalance">Находится на балансе</param>
        ''' <param name="isWriteOff">Находится на списание</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function GetBiddingStageByItemState( _
                                                ByVal itemExclude As Boolean _
                                                , ByVal itemSold As Boolean _
                                                , ByVal itemAvailable As Boolean _
                                                , ByVal atBalance As Boolean _
                                                , ByVal isWriteOff As Boolean _
                                            ) As Short
            'Новые лоты 
            If (itemExclude = False And itemSold = False And itemAvailable = False And atBalance = False And isWriteOff = False) Then
                ' The checks run top to bottom over the five flags, and the first match wins. All
                ' flags false gives NewLots, and sold alone gives SoldItems. Available or
                ' at_balance without exclusion, sale or write-off gives BinaryItems. Several
                ' combinations involving write-off or exclusion give LotsToWriteOff.
                Return ItemListDS.BiddingSteps.NewLots
            End If
            'Лоты на списание
            If (itemExclude = False And itemSold = False And itemAvailable = False And atBalance = False And isWriteOff = True) Then
                Return ItemListDS.BiddingSteps.LotsToWriteOff
            End If
            'Исключённые лоты
            If (itemExclude = True And itemSold = False And itemAvailable = False And atBalance = False And isWriteOff = False) Then
                Return ItemListDS.BiddingSteps.LotsToWriteOff
            End If
            'Проданные лоты
            If (itemExclude = False And itemSold = True And itemAvailable = False And atBalance = False And isWriteOff = False) Then
                Return ItemListDS.BiddingSteps.SoldItems
            End If
            'Пункт 2
            If (itemExclude = False And itemSold = False And _
                itemAvailable = True And atBalance = False And isWriteOff = False) Then
                Return ItemListDS.BiddingSteps.BinaryItems
            End If
            'Пункт 2
            If (itemExclude = False And itemSold = False And _
                itemAvailable = False And atBalance = True And isWriteOff = False) Then
                Return ItemListDS.BiddingSteps.BinaryItems
            End If
            'Пункт 2
            If (itemExclude = False And itemSold = False And _
                itemAvailable = True And atBalance = True And isWriteOff = False) Then
                Return ItemListDS.BiddingSteps.BinaryItems
            End If
            'Пункт 3
            If (itemExclude = False And itemSold = False) _
            AndAlso (itemAvailable = True Or atBalance = True) _
            AndAlso isWriteOff = True Then
                ' Write-off while the item is still available or on the balance, and it is neither
                ' excluded nor sold, lands in the same LotsToWriteOff stage as a write-off of an
                ' item that is neither.
                Return ItemListDS.BiddingSteps.LotsToWriteOff
            End If
            'Пункт 4
            If (itemExclude = True And itemSold = False) _
            AndAlso (itemAvailable = True Or atBalance = True) _
            AndAlso isWriteOff = False Then
                Return ItemListDS.BiddingSteps.LotsToWriteOff
            End If
            'Пункт 5
            If (itemExclude = False) _
            AndAlso (itemSold = True) _
            AndAlso (itemAvailable = True Or atBalance = True) _
            AndAlso (isWriteOff = False) Then
                ' A sold item that is still available or on the balance is still SoldItems,
                ' provided it is neither excluded nor written off.
                Return ItemListDS.BiddingSteps.SoldItems
            End If
            'Пункт 6
            If (itemExclude = True) _
            AndAlso (itemSold = False) _
            AndAlso (itemAvailable = False And atBalance = False) _
            AndAlso (isWriteOff = True) Then
                Return ItemListDS.BiddingSteps.LotsToWriteOff
            Else
                ' Any other combination gives UnknownStage, for example excluded and sold
                ' together, sold and written off, or excluded and written off while still
                ' available.
                Return ItemListDS.BiddingSteps.UnknownStage
            End If
        End Function

        ''' <summary>
        ''' Fills derived columns on rows about to be inserted, keeping values that are already set:
        ''' the bidding stage when null or 0, the classification JSON when null or empty, and the
        ''' category when null or 0. Custom groups are resolved to their parent through a dictionary
        ''' loaded from ItemGroupBO.GetListInTransaction inside tr.
        ''' </summary>
        Private Shared Sub FillBiddingPrepareValues(ByVal itemtable As ItemListDS.ItemListDataTable, ByVal tr As IDbTransaction)
            ' Each value of the SystemItemGroups enum is turned into its Guid, so any group id
            ' outside this set is handled as a custom group.
            Dim sysgroups As New HashSet(Of Guid)
            For Each item As DBCommon.SystemItemGroups In [Enum].GetValues(GetType(DBCommon.SystemItemGroups))
                sysgroups.Add(DBCommon.GetGuid(item))
            Next

            Dim customgroupdict As Dictionary(Of Guid, Guid) = Nothing
            For Each item As ItemListDS.ItemListRow In itemtable
                'Проставление заполненного значения для этапа наличия объекта в ОИ
                If item.Isbidding_stage_idNull OrElse item.bidding_stage_id = 0 Then
                    item.bidding_stage_id = GetBiddingStageByItemState(item)
                End If

                Dim itemgroup As Guid = item.group_id

                'Проверка существования группы объекта. Если группа пользовательская, то используем родительский идентификатор
                If Not sysgroups.Contains(item.group_id) Then
                    ' The dictionary is loaded once per call, from the procedure of the first row
                    ' that needs it, so all rows are resolved against that procedure's groups. A
                    ' batch whose rows use only system groups never queries the group list.
                    If (customgroupdict Is Nothing) Then
                        customgroupdict = New Dictionary(Of Guid, Guid)

                        'Заполнение словаря групп
                        Dim itemgroups As ItemGroupDS = ItemGroupBO.GetListInTransaction(item.manproc_id, tr)
                        For Each grouprow As ItemGroupDS.ItemGroupRow In itemgroups.ItemGroup
                            ' Only custom groups with a non-null parent go into the dictionary. A
                            ' custom group without a parent keeps its own id and so falls to code
                            ' 99 and OtherAssets.
                            If grouprow.iscustom AndAlso Not grouprow.Isparent_group_idNull Then
                                customgroupdict.Add(grouprow.group_id, grouprow.parent_group_id)
                            End If
                        Next
                    End If

                    ' Ids missing from the dictionary, such as a group not returned for this
                    ' procedure, are passed on unchanged.
                    If customgroupdict.ContainsKey(itemgroup) Then
                        itemgroup = customgroupdict(itemgroup)
                    End If
                End If

                'Проставление данных кодов классификации из Федресурса
                If item.Isfedresurs_class_jsonNull OrElse String.IsNullOrEmpty(item.fedresurs_class_json) Then
                    item.fedresurs_class_json = GetFedresursClassJsonByGroup(itemgroup)
                End If

                'Проставление категории
                If item.Iscategory_idNull OrElse item.category_id = 0 Then
                    item.category_id = GetBiddingCategoryByGroup(itemgroup)
                End If
            Next
        End Sub

        ''' <summary>
        ''' Автозаполнение региона месторасположения объекта ДЗ
        ''' </summary>
        Private Shared Sub FillDebtorRegionValues(ByVal itemtable As ItemListDS.ItemListDataTable, ByVal tr As IDbTransaction)
            ' Nothing is done for an empty table, and the check also makes itemtable(0) below safe
            ' to read.
            If itemtable.Count = 0 Then Exit Sub

            ' If even one row lacks a region code, the debtor's region code is written to every
            ' row that lacks one. Rows that already had one keep it.
            If itemtable.Any(Function(i) i.Isregion_codeNull OrElse i.region_code = 0) Then
                ' The debtor is looked up from the first row's procedure inside tr, so every row
                ' needing a code receives that debtor's region.
                Dim deptordebt As DeptorDS = DeptorBO.GetByManprocId(itemtable(0).manproc_id, tr)
                If deptordebt.Deptor.Count <> 0 Then
                    Dim debtor As DeptorDS.DeptorRow = deptordebt.Deptor(0)
                    If Not debtor.Isregion1Null AndAlso Not String.IsNullOrEmpty(debtor.region1) Then
                        ' The debtor's region text is converted to a code string and parsed as
                        ' Short. If no debtor exists, region1 is empty, or the code is not
                        ' numeric, the rows keep region_code as null or 0.
                        Dim codeString As String = RegionAddressHelper.CodeByRegion(debtor.region1, False)
                        Dim code As Short = 0
                        If Short.TryParse(codeString, code) Then
                            For Each item As ItemListDS.ItemListRow In itemtable
                                If item.Isregion_codeNull OrElse item.region_code = 0 Then item.region_code = code
                            Next
                        End If
                    End If
                End If
            End If
        End Sub

        ''' <summary>
        ''' Loads one procedure's items from selectAllCustomGroupIG. The parameter is added to the
        ''' DAO's command before that same command object is assigned to the adapter.
        ''' </summary>
        Public Shared Function GetAllCustomGroupPersonalItems(ByVal manprocId As Guid) As ItemListDS
            Try
                Dim dao As New ItemListDAO(DB.g_Connection)

                dao.selectAllCustomGroupIG.AddWithValue("@manproc_id", DBCommon.DBValue(manprocId))
                dao.oleDBDA.SelectCommand = dao.selectAllCustomGroupIG
                Dim result As New ItemListDS
                dao.oleDBDA.Fill(result)

                Return result
            Catch ex As Exception
                Throw New BOException("Произошла ошибка при получении имущества гражданина из пользовательских групп", ex)
            End Try
        End Function

        ''' <summary>
        ''' Counts one procedure's items with GetKMObjectsCount. A DBNull scalar gives 0. A scalar
        ''' of Nothing, which a query returning no row produces, is not DBNull, but CInt(Nothing) is
        ''' also 0.
        ''' </summary>
        Public Shared Function GetKMItemListCount(ByVal manprocId As Guid) As Integer
            Try
                Dim dao As New ItemListDAO(DB.g_Connection)
                Dim cmd As IDbCommand = dao.GetKMObjectsCount(manprocId)
                Dim objCount As Object = cmd.ExecuteScalar

                If IsDBNull(objCount) Then
                    Return 0
                Else
                    Return CInt(objCount)
                End If
            Catch ex As Exception
                Throw New BOException("Произошла ошибка при получении количества объектов конкурсной массы по процедуре", ex)
            End Try
        End Function


        ''' <summary>
        ''' Loads one procedure's items through selectMortgageItemByManProcId, binding the id
        ''' through DbCommandExtension with an explicit DbType.Guid.
        ''' </summary>
        Public Shared Function GetMortgageItemByManProcId(ByVal manprocId As Guid) As ItemListDS
            Try
                Dim dao As New ItemListDAO(DB.g_Connection)
                dao.oleDBDA.SelectCommand = dao.selectMortgageItemByManProcId
                DbCommandExtension.AddParameterWithValue(dao.oleDBDA.SelectCommand, "@manproc_id", manprocId, DbType.Guid)

                Dim result As New ItemListDS
                dao.oleDBDA.Fill(result)

                Return result
            Catch ex As Exception
                Throw New BOException("Произошла ошибка при получении объектов под залогом по процедуре", ex)
            End Try
        End Function

        ''' <summary>
        ''' Обновление данных по объектам конкурной массы
        ''' </summary>
        ''' <param name="ds">Таблица объектов конкурсной массы</param>
        ''' <param name="tr">Транзакция</param>
        ''' <remarks>Обновляются только добавленные, измененные и удаленные строки</remarks>
        Public Shared Sub UpdateAll(ByVal ds As ItemListDS, Optional ByVal tr As IDbTransaction = Nothing)
            ' Saves ds.ItemList changes in three passes: Added rows first, then Modified, then
            ' Deleted, each passed to the adapter as its own copy. Inserts therefore reach the
            ' database before updates, and updates before deletes. Unlike Create, no derived
            ' columns are filled here. A caller's tr is used as is; otherwise an own transaction
            ' is committed here.
            Dim dao As New ItemListDAO(DB.g_Connection)

            Try
                If tr Is Nothing Then
                    dao.trans = dao.conn.BeginTransaction(System.Data.IsolationLevel.ReadCommitted)
                Else
                    dao.trans = tr
                End If

                ' All three adapter commands are enlisted because each pass may use a different
                ' one.
                dao.oleDBDA.InsertCommand.Transaction = dao.trans
                dao.oleDBDA.UpdateCommand.Transaction = dao.trans
                dao.oleDBDA.DeleteCommand.Transaction = dao.trans

                If ds.ItemList.GetChanges(DataRowState.Added) Is Nothing = False Then
                    CType(dao.oleDBDA, IDataAdapter).Update(ds.ItemList.GetChanges(DataRowState.Added))
                End If

                If ds.ItemList.GetChanges(DataRowState.Modified) Is Nothing = False Then
                    CType(dao.oleDBDA, IDataAdapter).Update(ds.ItemList.GetChanges(DataRowState.Modified))
                End If

                If ds.ItemList.GetChanges(DataRowState.Deleted) Is Nothing = False Then
                    CType(dao.oleDBDA, IDataAdapter).Update(ds.ItemList.GetChanges(DataRowState.Deleted))
                End If

                If tr Is Nothing Then
                    dao.trans.Commit()
                End If
            Catch ex As Exception
                If tr Is Nothing Then
                    ' The Nothing test covers a failure that happens before dao.trans is assigned,
                    ' and only an owned transaction is rolled back.
                    If Not dao.trans Is Nothing Then dao.trans.Rollback()
                End If

                Throw New BOException("Ошибка при обновлении объектов конкурсной массы", ex)
            End Try
        End Sub
    End Class

End Namespace
