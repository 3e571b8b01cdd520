' Business-layer access to item groups: each static method builds a new ItemGroupDAO on
' g_Connection (or on a connection passed in), binds values to one of its prepared commands or its
' data adapter, and either fills a new ItemGroupDS or sends row changes back. Create, Update and
' Delete open a ReadCommitted transaction, attach it to the commands they run, commit on success
' and roll back on any exception. UpdateAll can instead join a caller's transaction, and then
' leaves commit and rollback to that caller. The filtered reads splice extra SQL into the text of
' SelectAllCommand at fixed text markers. GetGroupTree and MakeGroupTree renumber and indent
' groups in memory as a two-level tree. Every failure inside a Try is rethrown as a BOException
' that wraps the original exception.
Imports GALRIRIX.AMA.Data
Imports GALRIRIX.GARTARO.Domain
Imports GALRIRIX.GARTARO.Common
Imports GALRIRIX.GARTARO.Data.DAO

Namespace Global.GALRIRIX.AMA.Data.BO
''' <summary>
''' Stateless helper: every member is Shared and each call makes its own DAO, so no command or
''' parameter state carries over between calls.
''' </summary>
Public Class ItemGroupBO

    ''' <summary>
    ''' Report heading texts; the &lt;br/&gt; tags put a line break inside the caption when it is
    ''' rendered as HTML.
    ''' </summary>
    Public Const CExtrafloatingAssets As String = "I. Внеоборотные активы всего,<br/>в том числе:"
    Public Const CFloatingAssets As String = "II. Оборотные активы всего,<br/>в том числе:"
    Public Const CInSubGroup As String = ",<br/>в том числе:"
    Public Const CTotals As String = "Всего имущества"
    Public Const CReference As String = "Справочно: "
    ''' <summary>
    ''' A filter-expression fragment on group_id; GetAllParentGroup negates it to leave that one
    ''' group out of the top-level list.
    ''' </summary>
    Public Const AllItemsInList As String = "group_id = '00000001-0000-0000-0000-000000000000'"

    ''' <summary>
    ''' Only GetById writes to this log, with one warning per call.
    ''' </summary>
    Private Shared _opLog As log4net.ILog = Common.OptimizationLog.Log

    ''' <summary>
    ''' The row gets a fresh Guid key but is not added to the table; the caller must fill the other
    ''' columns and add it to ItemGroup.Rows before Create or UpdateAll will see it.
    ''' </summary>
    Public Shared Function NewItemGroupRow(ByVal dsItemGroup As ItemGroupDS) As ItemGroupDS.ItemGroupRow
        Dim row As ItemGroupDS.ItemGroupRow
        row = dsItemGroup.ItemGroup.NewItemGroupRow
        row.group_id = Guid.NewGuid
        Return row
    End Function

    Public Shared Sub Create(ByVal ds As ItemGroupDS)
        ' Declared outside Try so the Catch can roll back; the null-conditional calls cover a
        ' failure before the DAO or its transaction exists.
        Dim dao As ItemGroupDAO = Nothing
        Try
            dao = New ItemGroupDAO(g_Connection)
            dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            ' Only the insert command joins the transaction because only rows in Added state are
            ' sent below; modified or deleted rows are left for Update or UpdateAll.
            dao.oleDBDA.InsertCommand.Transaction = dao.trans
            DbCommandExtension.Update(dao.oleDBDA, ds.ItemGroup.GetChanges(DataRowState.Added))
            dao.trans.Commit()
        Catch ex As Exception
            dao?.trans?.Rollback()
            Throw New BOException("Ошибка при создании новой группы.", ex)
        End Try
    End Sub

    Public Shared Function Update(ByVal ds As ItemGroupDS) As Integer
        Dim dao As ItemGroupDAO = Nothing
        Try
            dao = New ItemGroupDAO(g_Connection)
            dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            dao.oleDBDA.UpdateCommand.Transaction = dao.trans
            ' GetChanges returns Nothing when no row is Modified, so 0 is returned without a
            ' database call. Otherwise the adapter works on that copy of the changes and returns
            ' how many rows it updated, and ds itself keeps its row states.
            Dim rowsAffected = If(ds.GetChanges(DataRowState.Modified) Is Nothing, 0, dao.oleDBDA.Update(ds.GetChanges(DataRowState.Modified)))
            dao.trans.Commit()
            Update = rowsAffected
        Catch ex As Exception
            dao?.trans?.Rollback()
            Throw New BOException("Ошибка при обновлении названия группы.", ex)
        End Try
    End Function

    ''' <summary>
    ''' SelectAllCommand uses the process id twice, so both placeholders are bound; parameters are
    ''' appended in call order.
    ''' </summary>
    Public Shared Function GetList(ByVal ManProcID As Guid, Optional ByVal conn As IDbConnection = Nothing) As ItemGroupDS
        Try
            ' Without a connection argument the shared g_Connection is used.
            If conn Is Nothing Then conn = g_Connection
            Dim dao As ItemGroupDAO = New ItemGroupDAO(conn)
            Dim ds As ItemGroupDS = New ItemGroupDS
            dao.oleDBDA.SelectCommand = dao.SelectAllCommand
            dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBValue(ManProcID))
            dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id2", DBValue(ManProcID))
            dao.oleDBDA.Fill(ds)
            Return ds
        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка групп.", ex)
        End Try
    End Function

    ''' <summary>
    ''' Same query as GetList, but the select command is enlisted in tr; the DAO is still built on
    ''' g_Connection, so tr has to belong to that connection.
    ''' </summary>
    Public Shared Function GetListInTransaction(ByVal ManProcID As Guid, ByVal tr As IDbTransaction) As ItemGroupDS
        Try
            Dim dao As ItemGroupDAO = New ItemGroupDAO(g_Connection)
            Dim ds As ItemGroupDS = New ItemGroupDS
            dao.oleDBDA.SelectCommand = dao.SelectAllCommand
            dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBValue(ManProcID))
            dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id2", DBValue(ManProcID))
            dao.oleDBDA.SelectCommand.Transaction = tr
            dao.oleDBDA.Fill(ds)
            Return ds
        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка групп.", ex)
        End Try
    End Function

    ''' <summary>
    ''' Overwrites the text of the DAO's current select command: every group of every process, with
    ''' no parameters.
    ''' </summary>
    Public Shared Function GetAllList(Optional ByVal conn As IDbConnection = Nothing) As ItemGroupDS
        Try
            If conn Is Nothing Then conn = g_Connection
            Dim dao As ItemGroupDAO = New ItemGroupDAO(conn)
            Dim ds As ItemGroupDS = New ItemGroupDS
            dao.oleDBDA.SelectCommand.CommandText = "SELECT * FROM ItemGroup"
            dao.oleDBDA.Fill(ds)
            Return ds
        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка групп.", ex)
        End Try
    End Function

    ''' <summary>
    ''' Keeps only groups where both boolean columns are true.
    ''' </summary>
    Public Shared Function GetCustomGroupForPhysicList() As ItemGroupDS
        Try
            Dim dao As ItemGroupDAO = New ItemGroupDAO(g_Connection)
            Dim ds As ItemGroupDS = New ItemGroupDS
            dao.oleDBDA.SelectCommand.CommandText = ("SELECT * FROM ItemGroup WHERE iscustom AND is_personal_property_group")
            dao.oleDBDA.Fill(ds)
            Return ds
        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка групп.", ex)
        End Try
    End Function

    ''' <summary>
    ''' Uses the DAO's group-type query and filters by group_type together with the process.
    ''' </summary>
    Public Shared Function GetList(ByVal group_type As Short, ByVal ManProcID As Guid) As ItemGroupDS
        Try
            Dim dao As ItemGroupDAO = New ItemGroupDAO(g_Connection)
            Dim ds As ItemGroupDS = New ItemGroupDS
            dao.oleDBDA.SelectCommand = dao.selectItemGroupType
            dao.oleDBDA.SelectCommand.AddWithValue("@group_type", DBValue(group_type))
            dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBValue(ManProcID))
            dao.oleDBDA.Fill(ds)
            Return ds
        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка групп.", ex)
        End Try
    End Function

    ''' <summary>
    ''' Counts groups with this name in the process and returns True when the count is above zero.
    ''' Here the parameters are looked up by name without the @ prefix.
    ''' </summary>
    Public Shared Function Exists(ByVal ManProcID As Guid, ByVal GroupName As String) As Boolean
        Try
            Dim dao As ItemGroupDAO = New ItemGroupDAO(g_Connection)
            dao.selectExistsCommand.Parameters("manproc_id").Value = DBValue(ManProcID)
            dao.selectExistsCommand.Parameters("name").Value = DBValue(GroupName)
            dao.selectExistsCommand.ExecuteScalar()
            Return (CInt(dao.selectExistsCommand.ExecuteScalar) > 0)
        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка групп.", ex)
        End Try
    End Function

    ''' <summary>
    ''' An unknown id gives an ItemGroupDS with an empty ItemGroup table, not an error.
    ''' </summary>
    Public Shared Function GetById(ByVal GroupID As Guid) As ItemGroupDS
        _opLog.WarnFormat("{0} GetById", GetType(ItemGroupBO).Name)
        Try
            Dim dao As ItemGroupDAO = New ItemGroupDAO(g_Connection)
            Dim ds As ItemGroupDS = New ItemGroupDS
            dao.oleDBDA.SelectCommand = dao.SelectCommand
            dao.oleDBDA.SelectCommand.AddWithValue("@group_id", DBValue(GroupID))
            dao.oleDBDA.Fill(ds)
            Return ds
        Catch ex As Exception
            Throw New BOException("Ошибка при получении группы.", ex)
        End Try
    End Function

    ''' <summary>
    ''' Runs DeleteCommand directly rather than through the adapter, and returns the number of rows
    ''' removed, which is 0 when the id does not exist.
    ''' </summary>
    Public Shared Function Delete(ByVal GroupID As Guid) As Integer
        Dim dao As ItemGroupDAO = Nothing
        Try
            dao = New ItemGroupDAO(g_Connection)
            dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            dao.DeleteCommand.Transaction = dao.trans
            dao.DeleteCommand.AddWithValue("@group_id", DBValue(GroupID))
            Dim rowsAffected = dao.DeleteCommand.ExecuteNonQuery
            dao.trans.Commit()
            Delete = rowsAffected
        Catch ex As Exception
            dao?.trans?.Rollback()
            Throw New BOException("Ошибка при удалении группы.", ex)
        End Try
    End Function

    ''' <summary>
    ''' The scalar is converted with CLng; the process id is bound twice, as in GetList.
    ''' </summary>
    Public Shared Function GetItemCount(ByVal ManProcID As Guid) As Long
        Try
            Dim dao As ItemGroupDAO = New ItemGroupDAO(g_Connection)
            Dim cmd As IDbCommand = dao.selectItemCountCommand
            cmd.AddWithValue("@manproc_id", DBValue(ManProcID))
            cmd.AddWithValue("@manproc_id2", DBValue(ManProcID))
            Return CLng(cmd.ExecuteScalar())
        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка групп.", ex)
        End Try
    End Function

    ' type
    ' 1 - актив балансовой стоимостью не менее 1 млн.рублей
    ' 2 - актив рыночной стоимостью не менее 1 млн.рублей
    ' 3 - актив оценочной стоимостью не менее 1 млн.рублей
    ' 4 - иное имущество
    ' 5 - Всего имущества балансовой стоимостью
    ' 6 - Всего имущества залогового 
    ' 7 - Всего имущества по оценке
    ' 8 - Всего имущества реализованного.  
    ' 9 - Всего имущества по итоговой сумме (в том числе по группам и подгруппам)  
    Public Shared Function GetItemSum(ByVal ManProcID As Guid, ByVal GroupID As Guid, ByVal type As Byte) As Double
        ' Codes 1–4 and 9 filter by both process and group. Codes 5–8 ignore GroupID and sum over
        ' the whole process. Any other code runs no command and leaves result as Nothing.
        Try
            Dim dao As ItemGroupDAO = New ItemGroupDAO(g_Connection)
            Dim result As Object = Nothing
            Select Case type
                Case 1
                    Dim cmd As IDbCommand = dao.selectItemSumCommand1
                    cmd.AddWithValue("@manproc_id", DBValue(ManProcID))
                    cmd.AddWithValue("@group_id", DBValue(GroupID))
                    result = cmd.ExecuteScalar()
                Case 2
                    Dim cmd As IDbCommand = dao.selectItemSumCommand2
                    cmd.AddWithValue("@manproc_id", DBValue(ManProcID))
                    cmd.AddWithValue("@group_id", DBValue(GroupID))
                    result = cmd.ExecuteScalar()
                Case 3
                    Dim cmd As IDbCommand = dao.selectItemSumCommand3
                    cmd.AddWithValue("@manproc_id", DBValue(ManProcID))
                    cmd.AddWithValue("@group_id", DBValue(GroupID))
                    result = cmd.ExecuteScalar()
                Case 4
                    Dim cmd As IDbCommand = dao.selectItemSumCommand4
                    cmd.AddWithValue("@manproc_id", DBValue(ManProcID))
                    cmd.AddWithValue("@group_id", DBValue(GroupID))
                    result = cmd.ExecuteScalar()
                Case 5
                    Dim cmd As IDbCommand = dao.selectAllItemsSumBalanceCommand
                    cmd.AddWithValue("@manproc_id", DBValue(ManProcID))
                    result = cmd.ExecuteScalar()
                Case 6
                    Dim cmd As IDbCommand = dao.selectAllItemsSumPermanentCommand
                    cmd.AddWithValue("@manproc_id", DBValue(ManProcID))
                    result = cmd.ExecuteScalar()
                Case 7
                    Dim cmd As IDbCommand = dao.selectAllItemsSumEstimationCommand
                    cmd.AddWithValue("@manproc_id", DBValue(ManProcID))
                    result = cmd.ExecuteScalar()
                Case 8
                    Dim cmd As IDbCommand = dao.selectAllItemsSumSoldCommand
                    cmd.AddWithValue("@manproc_id", DBValue(ManProcID))
                    result = cmd.ExecuteScalar()
                Case 9
                    Dim cmd As IDbCommand = dao.selectAllItemsSumItSumCommand
                    cmd.AddWithValue("@manproc_id", DBValue(ManProcID))
                    cmd.AddWithValue("@group_id", DBValue(GroupID))
                    result = cmd.ExecuteScalar()
            End Select
            ' A NULL sum and an unmatched code both come back as 0. For example, type 12 matches
            ' no Case, result stays Nothing, and the function returns 0.
            If IsDBNull(result) OrElse result Is Nothing Then
                GetItemSum = 0
            Else
                GetItemSum = CDbl(result)
            End If
        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка групп.", ex)
        End Try
    End Function

    ''' <summary>
    ''' Here wheretext narrows the item-count subquery, not the groups themselves. With wheretext
    ''' empty, the parameters argument is ignored.
    ''' </summary>
    Public Shared Function GetByFilter(ByVal ManProcID As Guid, ByVal wheretext As String, ByVal parameters As ArrayList) As ItemGroupDS
        Try
            Dim dao As ItemGroupDAO = New ItemGroupDAO(g_Connection)
            Dim ds As ItemGroupDS = New ItemGroupDS
            dao.oleDBDA.SelectCommand = dao.SelectAllCommand
            dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id2", DBValue(ManProcID))
            If wheretext <> String.Empty Then
                For Each param As IDbDataParameter In parameters
                    dao.oleDBDA.SelectCommand.Parameters.Add(param)
                Next
                ' Replace is case-sensitive and changes every occurrence. For example, "WHERE
                ' ItemList.kind=1" becomes "AND IL.kind=1 ", which is inserted just before ") AS
                ' item_count".
                wheretext = wheretext.Replace("WHERE", "AND")
                wheretext = wheretext.Replace("ItemList.", "IL.")
                wheretext += " "
                ' If the marker is absent, IndexOf returns -1 and Insert throws, and that surfaces
                ' as a BOException.
                dao.oleDBDA.SelectCommand.CommandText = dao.oleDBDA.SelectCommand.CommandText.Insert(dao.oleDBDA.SelectCommand.CommandText.IndexOf(") AS item_count"), wheretext)
            End If
            dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBValue(ManProcID))
            dao.oleDBDA.Fill(ds)
            ' Clearing detaches the caller's parameter objects from this command so they can be
            ' added to another command.
            dao.oleDBDA.SelectCommand.Parameters.Clear()
            Return ds
        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка групп.", ex)
        End Try
    End Function

    ''' <summary>
    ''' The condition goes through GetGroupByFilter, so kind filters the groups themselves; the enum
    ''' is passed as an Int32 parameter.
    ''' </summary>
    Public Shared Function GetList(ByVal ManProcID As Guid, ByVal Kind As DBCommon.AssetsType) As ItemGroupDS
        Dim sql As String = " AND IG.kind=@kind"
        Dim spc As New ArrayList
        Dim prm As IDbDataParameter
        prm = DbParamFactory.Create("@kind", DbType.Int32)
        prm.Value = CInt(Kind)
        spc.Add(prm)
        Return GetGroupByFilter(ManProcID, sql, spc)
    End Function

    ''' <summary>
    ''' Top-level groups only, with no parameters needed.
    ''' </summary>
    Public Shared Function GetAllParentGroup(ByVal ManProcID As Guid) As ItemGroupDS
        Dim sql As String = String.Format(" AND IG.parent_group_id Is Null AND NOT {0}", AllItemsInList)
        Return GetGroupByFilter(ManProcID, sql, New ArrayList)
    End Function

    ''' <summary>
    ''' Direct children of ParentGroupID only; grandchildren are not included.
    ''' </summary>
    Public Shared Function GetSubGroup(ByVal ManProcID As Guid, ByVal ParentGroupID As Guid) As ItemGroupDS
        Dim sql As String = " AND IG.parent_group_id = @parent_group_id"
        Dim spc As New ArrayList
        Dim prm As IDbDataParameter
        prm = DbParamFactory.Create("@parent_group_id", DbType.Guid)
        prm.Value = ParentGroupID
        spc.Add(prm)
        Return GetGroupByFilter(ManProcID, sql, spc)
    End Function

    Public Shared Function GetGroupByFilter(ByVal ManProcID As Guid, ByVal wheretext As String, ByVal parameters As ArrayList) As ItemGroupDS
        Try
            Dim dao As ItemGroupDAO = New ItemGroupDAO(g_Connection)
            Dim ds As ItemGroupDS = New ItemGroupDS
            dao.oleDBDA.SelectCommand = dao.SelectAllCommand
            dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id2", DBValue(ManProcID))
            dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBValue(ManProcID))
            If wheretext <> String.Empty Then
                For Each param As IDbDataParameter In parameters
                    dao.oleDBDA.SelectCommand.Parameters.Add(param)
                Next
                wheretext = wheretext.Replace("WHERE", "AND")
                wheretext = wheretext.Replace("ItemList.", "IL.")
                wheretext += " "
                ' Both IndexOf calls read the unmodified text, because the property is assigned
                ' only after the whole expression, so "IG.iscustom " must occur before " ORDER BY
                ' " for the "(" to land at the intended position.
                dao.oleDBDA.SelectCommand.CommandText = dao.oleDBDA.SelectCommand.CommandText.Insert(dao.oleDBDA.SelectCommand.CommandText.IndexOf(" ORDER BY "), ") " + wheretext).Insert(dao.oleDBDA.SelectCommand.CommandText.IndexOf("IG.iscustom "), "(")
            End If

            dao.oleDBDA.Fill(ds)
            dao.oleDBDA.SelectCommand.Parameters.Clear()
            Return ds
        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка групп.", ex)
        End Try
    End Function

    ''' <summary>
    ''' Each id adds " AND not IG.group_id = '…'" at the very end of the command text, so the base
    ''' query's last clause must be able to take the extra conditions. A null or empty list excludes
    ''' nothing, and a repeated id only repeats a condition.
    ''' </summary>
    Public Shared Function GetListExcludeId(ManProcID As Guid, listId As List(Of Guid)) As ItemGroupDS
        Try
            Dim dao As ItemGroupDAO = New ItemGroupDAO(g_Connection)
            Dim ds As ItemGroupDS = New ItemGroupDS
            dao.oleDBDA.SelectCommand = dao.selectItemGroupExcludeId
            If Not listId Is Nothing AndAlso listId.Count > 0 Then
                Dim sb = New Text.StringBuilder
                For Each id In listId
                    sb.AppendFormat(" AND not IG.group_id = '{0}'", Util.FormatGuid(id))
                Next
                dao.oleDBDA.SelectCommand.CommandText += sb.ToString
            End If
            dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBValue(ManProcID))
            dao.oleDBDA.Fill(ds)
            Return ds
        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка групп.", ex)
        End Try
    End Function

    ''' <summary>
    ''' RemoveAt takes the first returned row out of the collection entirely rather than marking it
    ''' Deleted, so it is never written back. An empty result would make RemoveAt(0) throw.
    ''' </summary>
    Public Shared Function GetGroupTree(ByVal ManProcID As Guid) As ItemGroupDS
        Dim Groups As ItemGroupDS = GetList(ManProcID)
        Groups.ItemGroup.Rows.RemoveAt(0)
        MakeGroupTree(Groups)
        Return Groups
    End Function

    ''' <summary>
    ''' Numbers report_order_by as a flat sequence: each top-level group (ordered by kind, then by
    ''' its old report_order_by) is followed by its children. For example, parents A and B with A's
    ''' children a1 and a2 give A=1, a1=2, a2=3, B=4. Grandchildren are neither renumbered nor
    ''' indented, and all these edits leave the rows in Modified state.
    ''' </summary>
    Public Shared Sub MakeGroupTree(ByVal Groups As ItemGroupDS)
        Dim gpos As Integer = 0
        ' Select returns an array snapshot, so changing report_order_by inside the loop does not
        ' disturb the enumeration.
        For Each group As ItemGroupDS.ItemGroupRow In Groups.ItemGroup.Select("parent_group_id is Null", "kind, report_order_by")
            gpos += 1
            group.report_order_by = gpos
            ' Format "D" yields the hyphenated form used in the filter literal. "iscustom ASC"
            ' puts non-custom children (False) before custom ones.
            Dim dr = Groups.ItemGroup.Select(String.Format("parent_group_id='{0}'", group.group_id.ToString("D")), "iscustom ASC, report_order_by")
            For Each ChildGroup As ItemGroupDS.ItemGroupRow In dr
                gpos += 1
                ChildGroup.report_order_by = gpos
                ' The four-space prefix indents child names under their parent in displayed lists.
                ChildGroup.name = New String(" "c, 4) + ChildGroup.name
            Next
        Next
    End Sub

    ''' <summary>
    ''' A custom group takes the tags of its parent. A custom row with a null parent_group_id makes
    ''' the typed getter throw.
    ''' </summary>
    Public Shared Function GetContainsTag(ByVal group As ItemGroupDS.ItemGroupRow) As DBCommon.AssetsTag()
        Dim group_id As Guid = group.group_id
        If group.iscustom Then
            group_id = group.parent_group_id
        End If
        Return GetContainsTag(group_id)
    End Function

    ''' <summary>
    ''' Select Case compares Guids by value. There are three tag sets, and every group id not listed
    ''' gets none.
    ''' </summary>
    Public Shared Function GetContainsTag(ByVal group_id As Guid) As DBCommon.AssetsTag()
        Select Case group_id
            Case DBCommon.GetGuid(DBCommon.SystemItemGroups.Buildings), _
                 DBCommon.GetGuid(DBCommon.SystemItemGroups.LandPlot), _
                 DBCommon.GetGuid(DBCommon.SystemItemGroups.InsulatedSpace)
                Return New DBCommon.AssetsTag() _
                {DBCommon.AssetsTag.None, _
                 DBCommon.AssetsTag.Houses, _
                 DBCommon.AssetsTag.SocialObject, _
                 DBCommon.AssetsTag.Other}
            Case DBCommon.GetGuid(DBCommon.SystemItemGroups.Constructions)
                Return New DBCommon.AssetsTag() _
                {DBCommon.AssetsTag.None, _
                 DBCommon.AssetsTag.SocialObject, _
                 DBCommon.AssetsTag.Other}
            Case DBCommon.GetGuid(DBCommon.SystemItemGroups.OS), _
                 DBCommon.GetGuid(DBCommon.SystemItemGroups.Transport), _
                 DBCommon.GetGuid(DBCommon.SystemItemGroups.Equipment), _
                 DBCommon.GetGuid(DBCommon.SystemItemGroups.Others), _
                 DBCommon.GetGuid(DBCommon.SystemItemGroups.Resources), _
                 DBCommon.GetGuid(DBCommon.SystemItemGroups.ExtrafloatingOthers), _
                 DBCommon.GetGuid(DBCommon.SystemItemGroups.FloatingOthers), _
                 DBCommon.GetGuid(DBCommon.SystemItemGroups.FinishedProduct)
                Return New DBCommon.AssetsTag() _
                {DBCommon.AssetsTag.None, _
                 DBCommon.AssetsTag.MoveAssest}
            Case Else
                ' The upper bound -1 declares a zero-length array, so callers receive an empty
                ' array rather than Nothing.
                Dim _defaultTags(-1) As DBCommon.AssetsTag
                Return _defaultTags
        End Select
    End Function

    Public Shared Function GetAllGroupAndSubgroupById(ByVal groupId As Guid, ByVal manProcId As Guid) As ItemGroupDS
        Try
            Dim dao = New ItemGroupDAO(g_Connection)
            Dim ds = New ItemGroupDS

            ' One query, bound to both the group and the process, fills the result.
            dao.oleDBDA.SelectCommand = dao.selectAllGroupAndSubgroupByIdCommand
            dao.oleDBDA.SelectCommand.AddWithValue("@group_id", DBValue(groupId))
            dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBValue(manProcId))
            dao.oleDBDA.Fill(ds)
            Return ds
        Catch ex As Exception
            Throw New BOException("Ошибка при получении групп и подгрупп конкурсной массы.", ex)
        End Try
    End Function

    ''' <summary>
    ''' Added, then Modified, then Deleted rows are sent in that order, each as a separate
    ''' GetChanges copy, so ds keeps its own row states. All three adapter commands get the
    ''' transaction because rows of every state may pass through.
    ''' </summary>
    Public Shared Sub UpdateAll(ByVal ds As ItemGroupDS, Optional ByVal tr As IDbTransaction = Nothing)
        ' Created outside Try, so a failure while building the DAO propagates unwrapped rather
        ' than as a BOException.
        Dim dao = New ItemGroupDAO(g_Connection)

        Try
            If tr Is Nothing Then
                dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            Else
                dao.trans = tr
            End If

            dao.oleDBDA.InsertCommand.Transaction = dao.trans
            dao.oleDBDA.UpdateCommand.Transaction = dao.trans
            dao.oleDBDA.DeleteCommand.Transaction = dao.trans

            If Not ds.ItemGroup.GetChanges(DataRowState.Added) Is Nothing Then DbCommandExtension.Update(dao.oleDBDA, ds.ItemGroup.GetChanges(DataRowState.Added))
            If Not ds.ItemGroup.GetChanges(DataRowState.Modified) Is Nothing Then DbCommandExtension.Update(dao.oleDBDA, ds.ItemGroup.GetChanges(DataRowState.Modified))
            If Not ds.ItemGroup.GetChanges(DataRowState.Deleted) Is Nothing Then DbCommandExtension.Update(dao.oleDBDA, ds.ItemGroup.GetChanges(DataRowState.Deleted))

            ' A caller-supplied transaction is left open; the caller commits it together with its
            ' other work.
            If tr Is Nothing Then
                dao.trans.Commit()
            End If
        Catch ex As Exception
            ' Only a transaction begun here is rolled back; with tr supplied, the caller receives
            ' the BOException and decides.
            If tr Is Nothing Then
                dao.trans?.Rollback()
            End If
            Throw New BOException("Ошибка при обновлении групп и подгрупп конкурсной массы", ex)
        End Try
    End Sub

End Class
End Namespace
