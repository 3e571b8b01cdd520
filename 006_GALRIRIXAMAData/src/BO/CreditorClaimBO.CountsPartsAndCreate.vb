' Reads claim statistics for a bankruptcy procedure and creates new creditor claims together with
' their registry records. The query methods follow one pattern: build a CreditorClaimDAO on
' g_Connection, bind parameters to the DAO's prepared select command, then run ExecuteScalar or
' Fill, turning DBNull into zero and wrapping any failure in a BOException. Two counters instead
' open their own connection from configuration and run inline SQL. On the creation path, Create or
' CreateWithTransaction binds every DAO command to one transaction, inserts the registry row
' through CreditorRegistryCreate, prepares each claim row with UpdateRootAndArchRelation, inserts
' the added claims and then runs the root-link update.
Imports GALRIRIX.AMA.Data.DAO
Imports AMA.SharpUtils

Namespace BO
Partial Public Class CreditorClaimBO

    ''' <summary>
    ''' получаем количество сгруппированных требовании кредиторов по определенной очереди
    ''' </summary>
    ''' <param name="manProcId"></param>
    ''' <param name="queueNo"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetGroupClaimsCountByQueueu(ByVal manProcId As Guid, ByVal queueNo As Byte) As Integer

        ' The DAO is bound to the shared g_Connection, so the scalar query below runs on that
        ' connection outside any transaction.
        Dim dao As New CreditorClaimDAO(g_Connection)

        Try
            dao.oleDBDA.SelectCommand = dao.selectGroupClaimCountWithoutArchiveCommand
            ' The DAO's prepared select command is reused, and its parameters are added here by
            ' name: the procedure id first, then the queue number.
            dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manProcId))
            dao.oleDBDA.SelectCommand.AddWithValue("@queue", DBCommon.DBValue(queueNo))

            Dim obj As Object = dao.oleDBDA.SelectCommand.ExecuteScalar()

            ' A DBNull scalar becomes 0, so a queue with no matching claims reports a count of
            ' zero rather than failing the integer conversion.
            If IsDBNull(obj) Then Return 0

            Return CInt(obj)

        Catch ex As Exception
            Throw New BOException("Ошибка при получении количества предъявленных требований сокредиторов по процедуре", ex)
        End Try

    End Function
    ''' <summary>
    ''' Получить требование кредитора не включенном в реестр
    ''' </summary>
    ''' <param name="manProcId">идентификатор процедуры</param>
    ''' <param name="queueNo">очередь</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetNotIncludedClaimsByQueue(ByVal manProcId As Guid, ByVal queueNo As Byte) As CreditorRegistryDS
        ' A fresh, empty typed dataset is filled and returned, so the caller receives only the
        ' rows this query selects.
        Dim ds As New CreditorRegistryDS
        Dim dao As New CreditorClaimDAO(g_Connection)

        Try
            dao.oleDBDA.SelectCommand = dao.selectNotIncludedClaimsInQueueCommand
            dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manProcId))
            dao.oleDBDA.SelectCommand.AddWithValue("@queue", DBCommon.DBValue(queueNo))
            dao.oleDBDA.Fill(ds)

            Return ds
        Catch ex As Exception
            Throw New BOException("Ошибка при получении суммы требований, невключённых в реестр", ex)
        End Try
    End Function

    Public Shared Function GetTotalClaimGroupSum(ByVal ManProcId As Guid, ByVal ToDate As Date) As Double
        Dim dao As New CreditorClaimDAO(g_Connection)

        Try
            dao.oleDBDA.SelectCommand = dao.selectTotalClaimGroupIDSumCommand
            dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(ManProcId))
            ' ToDate.Date drops the time of day, so 15:30 on a given day becomes midnight of that
            ' day. The same value is bound twice, as @dt and @dt2.
            dao.oleDBDA.SelectCommand.AddWithValue("@dt", DBCommon.DBValue(ToDate.Date))
            dao.oleDBDA.SelectCommand.AddWithValue("@dt2", DBCommon.DBValue(ToDate.Date))

            Dim obj As Object = dao.oleDBDA.SelectCommand.ExecuteScalar()

            ' With no matching rows the sum comes back as DBNull and is reported as 0.0; otherwise
            ' the scalar is returned as the Double result.
            If IsDBNull(obj) Then Return 0.0

            Return obj

        Catch ex As Exception
            Throw New BOException(String.Format("Ошибка при получении суммы требований сокредиторов реестра кредиторов"), ex)
        End Try
    End Function

    Public Shared Function GetClaimSumOutRegistry(ByVal ManProcId As Guid, ByVal ToDate As Date) As Double
        Dim dao As New CreditorClaimDAO(g_Connection)

        Try
            dao.oleDBDA.SelectCommand = dao.selectClaimSumOutRegistryCommand
            dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(ManProcId))
            dao.oleDBDA.SelectCommand.AddWithValue("@dt", DBCommon.DBValue(ToDate.Date))
            dao.oleDBDA.SelectCommand.AddWithValue("@dt2", DBCommon.DBValue(ToDate.Date))

            Dim obj As Object = dao.oleDBDA.SelectCommand.ExecuteScalar()

            If IsDBNull(obj) Then Return 0.0

            Return obj

        Catch ex As Exception
            Throw New BOException("Ошибка при получении суммы требований за реестром кредиторов", ex)
        End Try
    End Function
    ''' <summary>
    ''' Follows the same pattern as GetClaimSumOutRegistry and differs only in the DAO command it
    ''' runs, which takes the same procedure id and two copies of the date.
    ''' </summary>
    Public Shared Function GetClaimSumPriorLiquidationQuota(ByVal ManProcId As Guid, ByVal ToDate As Date) As Double
        Dim dao As New CreditorClaimDAO(g_Connection)

        Try
            dao.oleDBDA.SelectCommand = dao.selectClaimSumPriorLiquidationQuotaCommand
            dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(ManProcId))
            dao.oleDBDA.SelectCommand.AddWithValue("@dt", DBCommon.DBValue(ToDate.Date))
            dao.oleDBDA.SelectCommand.AddWithValue("@dt2", DBCommon.DBValue(ToDate.Date))

            Dim obj As Object = dao.oleDBDA.SelectCommand.ExecuteScalar()

            If IsDBNull(obj) Then Return 0.0

            Return obj

        Catch ex As Exception
            Throw New BOException("Ошибка при получении суммы требований за реестром кредиторов", ex)
        End Try
    End Function

    Public Shared Function GetTotalClaimGroupSumPriorLiquidationQuota(ByVal ManProcId As Guid, ByVal ToDate As Date) As Double
        Dim dao As New CreditorClaimDAO(g_Connection)

        Try
            dao.oleDBDA.SelectCommand = dao.selectTotalClaimGroupIDSumPriorLiquidationQuotaCommand
            dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(ManProcId))
            dao.oleDBDA.SelectCommand.AddWithValue("@dt", DBCommon.DBValue(ToDate.Date))
            dao.oleDBDA.SelectCommand.AddWithValue("@dt2", DBCommon.DBValue(ToDate.Date))

            Dim obj As Object = dao.oleDBDA.SelectCommand.ExecuteScalar()

            If IsDBNull(obj) Then Return 0.0

            Return obj

        Catch ex As Exception
            Throw New BOException(String.Format("Ошибка при получении суммы требований сокредиторов реестра кредиторов"), ex)
        End Try
    End Function

    Public Shared Function GetManProcIdByClaimId(claimId As Guid) As Guid
        Dim dao As New CreditorClaimDAO(g_Connection)

        Try
            dao.oleDBDA.SelectCommand = dao.selectManProcIdByClaimIdCommand
            dao.oleDBDA.SelectCommand.AddWithValue("@claim_id", DBCommon.DBValue(claimId))

            Dim obj As Object = dao.oleDBDA.SelectCommand.ExecuteScalar()

            ' A DBNull result returns Nothing, which for the Guid structure is its default value.
            ' Callers receive that instead of an exception when the claim has no procedure.
            If IsDBNull(obj) Then Return Nothing

            ' The scalar is parsed from its string form, so the value works whether the provider
            ' returns a Guid or a string.
            Return New Guid(obj.ToString())

        Catch ex As Exception
            Throw New BOException("Ошибка при получении id процедуры", ex)
        End Try
    End Function

    Public Shared Function GetByManProcTeamId(ByVal manProcTeam_id As Guid) As CreditorRegistryDS
        Dim ds As New CreditorRegistryDS
        Dim dao As New CreditorClaimDAO(g_Connection)

        Try
            dao.oleDBDA.SelectCommand = dao.selectByManProcTeamIdCommand
            dao.oleDBDA.SelectCommand.AddWithValue("@man_proc_team_id", DBCommon.DBValue(manProcTeam_id))
            dao.oleDBDA.Fill(ds)

            Return ds
        Catch ex As Exception
            Throw New BOException("Ошибка при получении текущих требований для привлеченного специалиста", ex)
        End Try
    End Function

    ''' <summary>
    ''' The dataset created inside the Try is never filled; the count comes only from the scalar
    ''' query, which takes the procedure, queue and the day-truncated date twice.
    ''' </summary>
    Public Shared Function GetTotalCountClaimInRegistry(ByVal ManProcId As Guid, ByVal QueueNo As Byte, ByVal ToDate As Date) As Integer
        Dim dao As New CreditorClaimDAO(g_Connection)

        Try
            Dim ds As New CreditorRegistryDS

            dao.oleDBDA.SelectCommand = dao.selectTotalCountClaimInRegistryCommand
            dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(ManProcId))
            dao.oleDBDA.SelectCommand.AddWithValue("@queue", DBCommon.DBValue(QueueNo))
            dao.oleDBDA.SelectCommand.AddWithValue("@dt", DBCommon.DBValue(ToDate.Date))
            dao.oleDBDA.SelectCommand.AddWithValue("@dt2", DBCommon.DBValue(ToDate.Date))

            Dim obj As Object = dao.oleDBDA.SelectCommand.ExecuteScalar()

            If IsDBNull(obj) Then
                Return 0
            End If

            ' CType converts the provider's numeric scalar to Integer; DBNull was handled just
            ' above and becomes 0.
            Return CType(obj, Integer)
        Catch ex As Exception
            Throw New BOException("Ошибка при получении количества требований", ex)
        End Try
    End Function

    Public Shared Function GetTotalIncludeClaimCountByDate(ByVal ManProcId As Guid, ByVal ToDate As Date) As Integer
        Try
            ' Counting is delegated to RegistryTotalsCalculator for the procedure. The second
            ' constructor argument is passed as Nothing, and True is passed along with the date.
            Dim calculator = New RegistryTotalsCalculator(New RegistryTotalsArgs(ManProcId, Nothing))
            Return calculator.CountInClaims(ToDate, True)
        Catch ex As Exception
            Throw New BOException("Ошибка при получении количества требований", ex)
        End Try
    End Function

    Public Shared Function GetIncludeClaimsCount(ByVal manProcId As Guid) As Long
        ' Unlike the methods above, this opens its own connection from configuration and disposes
        ' it through Using, so it does not depend on g_Connection.
        Using conn As IDbConnection = Global.AMA.DBHelpers.DbConnectionUtils.GetAndOpenConnectionByConfig
            Using cmd As IDbCommand = conn.CreateCommand()
                ' The count is claims not in a group plus distinct claim groups. The first branch
                ' groups the ungrouped claims into one row, or none if there are no such claims.
                ' The second branch always yields one row. Example: 3 ungrouped root claims plus 5
                ' claims in 2 groups gives 3 + 2 = 5. Only current root versions count (root_id =
                ' claim_id), and they must not be archived, must have a null status, must be
                ' marked include and must sit in queues 1, 2, 3 or 10. The WHERE filter on cr
                ' drops claims whose registry row is absent.
                cmd.CommandText =
                "
SELECT SUM(claims_count)
FROM (
        SELECT COUNT(*) AS claims_count
        FROM CreditorClaim AS cc
        LEFT JOIN CreditorRegistry AS cr ON cr.registry_id = cc.registry_id
        WHERE cr.queue IN (1,2,3,10) AND cr.manproc_id=@manproc_id 
        AND cc.root_id = cc.claim_id AND NOT cc.is_archive AND cc.status IS NULL AND cc.claim_group_id IS NULL AND cc.include
        GROUP BY claim_group_id
    UNION ALL
        SELECT COUNT(*) as claims_count
        FROM (
            SELECT DISTINCT claim_group_id
            FROM CreditorClaim AS cc
            LEFT JOIN CreditorRegistry AS cr ON cr.registry_id = cc.registry_id
            WHERE cr.queue IN (1,2,3,10) AND cr.manproc_id=@manproc_id
            AND cc.root_id = cc.claim_id AND NOT cc.is_archive AND cc.status IS NULL AND cc.claim_group_id IS NOT NULL AND cc.include
        ) as claim_grops
) AS t_all
"
                ' The parameter is added with an explicit Guid type. Because the second union
                ' branch always returns a row, SUM is never null here, and CLng gets a number.
                cmd.AddParameterWithValue("@manproc_id", manProcId, DbType.Guid)
                Return CLng(cmd.ExecuteScalar())
            End Using
        End Using
    End Function

    Public Shared Function GetRefuseClaimsCount(ByVal manProcId As Guid) As Long
        Using conn As IDbConnection = Global.AMA.DBHelpers.DbConnectionUtils.GetAndOpenConnectionByConfig
            Using cmd As IDbCommand = conn.CreateCommand()
                ' This uses the same union of ungrouped claims plus distinct groups as
                ' GetIncludeClaimsCount. Here it selects denied claims (is_denied) that also have
                ' no exclude_date, instead of included ones.
                cmd.CommandText =
                "
SELECT sum(claims_count)
FROM (
        SELECT COUNT(*) AS claims_count
        FROM CreditorClaim AS cc
        LEFT JOIN CreditorRegistry AS cr ON cr.registry_id = cc.registry_id
        WHERE cr.queue IN (1,2,3,10) AND cr.manproc_id=@manproc_id
        AND cc.root_id = cc.claim_id AND NOT cc.is_archive AND cc.status IS NULL AND cc.exclude_date IS NULL AND cc.claim_group_id IS NULL AND cc.is_denied
        GROUP BY claim_group_id
    UNION ALL
        SELECT COUNT(*) as claims_count
        FROM (
            SELECT DISTINCT claim_group_id
            FROM CreditorClaim AS cc
            LEFT JOIN CreditorRegistry AS cr ON cr.registry_id = cc.registry_id
            WHERE cr.queue IN (1,2,3,10) AND cr.manproc_id=@manproc_id
            AND cc.root_id = cc.claim_id AND NOT cc.is_archive AND cc.status IS NULL AND cc.exclude_date IS NULL AND cc.claim_group_id IS NOT NULL AND cc.is_denied
        ) as claim_grops
) AS t_all
"
                cmd.AddParameterWithValue("@manproc_id", manProcId, DbType.Guid)
                Return CLng(cmd.ExecuteScalar())
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Maps a part number to a stored part code for queues 3, 10, 43, 44 and 50 only: 1→4, 2→5, 3→7
    ''' and 4→6. Any other queue or part yields 0. Example: queue 43 with part 3 returns 7, while
    ''' queue 2 with part 3 returns 0.
    ''' </summary>
    Public Shared Function ConvertClaimPart(ByVal queue As Long, ByVal part As Long) As Byte
        ' Each flag is a Boolean comparison. The four checks below repeat the same queue test and
        ' differ only in the part number they match.
        Dim is3or10reg = queue = 3 Or queue = 10
        Dim is43or44reg = queue = 43 Or queue = 44
        Dim is50reg = queue = 50

        'Часть 1
        If is3or10reg Or is43or44reg Or is50reg Then
            If part = 1 Then Return 4
        End If

        'Часть 1а
        If is3or10reg Or is43or44reg Or is50reg Then
            If part = 2 Then Return 5
        End If

        'Часть 1в
        If is3or10reg Or is43or44reg Or is50reg Then
            If part = 3 Then Return 7
        End If

        'Часть 2
        If is3or10reg Or is43or44reg Or is50reg Then
            If part = 4 Then Return 6
        End If

        ' A return of 0 means the queue or part was not recognised, so callers must treat 0 as no
        ' mapping.
        Return 0
    End Function

    ''' <summary>
    ''' Inverts ConvertClaimPart: 4→1, 5→2, 7→3 and 6→4. The queue argument is not consulted, so a
    ''' code converts back the same way for every queue.
    ''' </summary>
    Public Shared Function RevertClaimPart(ByVal queue As Long, ByVal part As Long) As Byte
        'Часть 1   4->1
        If part = 4 Then Return 1
        'Часть 1а   5->2
        If part = 5 Then Return 2
        'Часть 1в  7->3
        If part = 7 Then Return 3
        'Часть 2   6->4
        If part = 6 Then Return 4

        ' Any code outside the four mapped values, including the 0 that ConvertClaimPart returns
        ' for unknown input, reverts to part 1.
        Return 1
    End Function

    ''' <summary>
    ''' Создание нового пустого требования во входном датасете
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function NewCreditorClaimRow(ds As CreditorRegistryDS) As CreditorRegistryDS.CreditorClaimRow
        ' The typed NewCreditorClaimRow creates a detached row and does not add it to the table.
        ' The caller must add it to ds.CreditorClaim before the save methods will see it as an
        ' added row.
        Dim row As CreditorRegistryDS.CreditorClaimRow = ds.CreditorClaim.NewCreditorClaimRow
        row.claim_id = Guid.NewGuid()
        Return row
    End Function

    ''' <summary>
    ''' <para>отличия от метода BusinessObjectBase.Create:
    ''' 1. не удаляет приоритеты и не обновляет номера строк
    ''' 2. устанавливает корректный parent_id для отставленных на уточнение кредиторов
    ''' 3. ищет текущее требование и увеличивает очередь</para>
    ''' </summary>
    ''' <param name="ds"></param>
    ''' <remarks></remarks>
    Public Shared Sub CreateWithTransaction(ds As CreditorRegistryDS, Optional note As String = "", Optional tr As IDbTransaction = Nothing)
        ' All three DAOs share g_Connection; the transaction started or supplied below is attached
        ' to each command they will run.
        Dim dao As New CreditorClaimDAO(g_Connection)
        Dim daoHistory As New CreditorClaimHistoryDAO(g_Connection)
        Dim daoPawn As New CreditorClaimPawnDAO(g_Connection)
        Dim new_registry_id As Guid

        Try
            ' With no caller transaction, one is opened here and owned by this method. With a
            ' supplied one, commit and rollback are left to the caller.
            If tr Is Nothing Then
                dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            Else
                dao.trans = tr
            End If

            ' Each command used in the save path is enlisted in the same transaction, so the
            ' registry insert, claim insert and root-link update succeed or fail together.
            dao.oleDBDA.InsertCommand.Transaction = dao.trans
            dao.oleDBDA.UpdateCommand.Transaction = dao.trans
            dao.updateIsRootCommand.Transaction = dao.trans
            dao.oleDBDA.SelectCommand.Transaction = dao.trans
            daoHistory.oleDBDA.UpdateCommand.Transaction = dao.trans
            daoPawn.oleDBDA.UpdateCommand.Transaction = dao.trans

            '1. Создание реестра наверху
            new_registry_id = CreditorRegistryCreate(ds, dao)

            '2. Обновляем все записи таблицы CreditorClaim
            For Each rowRoot As CreditorRegistryDS.CreditorClaimRow In ds.CreditorClaim
                ' Passing Guid.Empty as prev_id means each claim only gets the new registry id,
                ' with prev, next and root ids cleared. The database write and archive link inside
                ' UpdateRootAndArchRelation are skipped for these calls.
                Call UpdateRootAndArchRelation(rowRoot, dao, ds, Guid.Empty, new_registry_id, note, daoHistory, daoPawn)
            Next

            '3. вставка записей в таблицу CreditorClaim
            dao.oleDBDA.Update(ds.GetChanges(DataRowState.Added))
            '4. обновление связей
            dao.updateIsRootCommand.ExecuteNonQuery()

            ' Only a transaction opened here is committed; an external one stays open for the
            ' caller.
            If tr Is Nothing Then
                dao.trans.Commit()
            End If
        Catch ex As Exception
            ' Rollback also applies only to a transaction this method opened. The null-conditional
            ' call handles a failure that occurs before BeginTransaction returned.
            If tr Is Nothing Then
                dao.trans?.Rollback()
            End If
            Throw New BOException("Ошибка при создании требования кредитора", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Исходный код метода взят из BusinessObjectBase.Create
    ''' </summary>
    ''' <param name="ds"></param>
    ''' <remarks></remarks>
    Public Shared Function Create(ds As CreditorRegistryDS, Optional note As String = "", Optional tr As IDbTransaction = Nothing) As Guid
        ' Follows the same steps as CreateWithTransaction and also returns the new claim's id.
        ' Commit and rollback below run on dao.trans whether it was opened here or passed in.
        Dim dao As New CreditorClaimDAO(g_Connection)
        Dim daoHistory As New CreditorClaimHistoryDAO(g_Connection)
        Dim daoPawn As New CreditorClaimPawnDAO(g_Connection)
        Dim new_registry_id As Guid
        Dim row_new_claim As CreditorRegistryDS.CreditorClaimRow

        Try
            If tr Is Nothing Then
                dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            Else
                dao.trans = tr
            End If

            dao.oleDBDA.InsertCommand.Transaction = dao.trans
            dao.oleDBDA.UpdateCommand.Transaction = dao.trans
            dao.updateIsRootCommand.Transaction = dao.trans
            dao.oleDBDA.SelectCommand.Transaction = dao.trans
            daoHistory.oleDBDA.UpdateCommand.Transaction = dao.trans
            daoPawn.oleDBDA.UpdateCommand.Transaction = dao.trans

            '1. Создание реестра наверху
            new_registry_id = CreditorRegistryCreate(ds, dao)

            '2. Обновляем все записи таблицы CreditorClaim
            For Each rowRoot As CreditorRegistryDS.CreditorClaimRow In ds.CreditorClaim
                Call UpdateRootAndArchRelation(rowRoot, dao, ds, Guid.Empty, new_registry_id, note, daoHistory, daoPawn)
            Next

            '3. вставка записей в таблицу CreditorClaim
            dao.oleDBDA.Update(ds.GetChanges(DataRowState.Added))
            '4. обновление связей
            dao.updateIsRootCommand.ExecuteNonQuery()

            ' The adapter wrote a copy produced by GetChanges, so the rows in ds keep their Added
            ' state. This therefore picks the first added claim. With several added claims only
            ' the first id is returned.
            row_new_claim = ds.CreditorClaim.GetChanges(DataRowState.Added).Rows(0)

            dao.trans.Commit()

            Return row_new_claim.claim_id
        Catch ex As Exception
            dao.trans?.Rollback()
            Throw New BOException("Ошибка при создании требования кредитора", ex)
        End Try
    End Function

    ''' <summary>
    ''' <para>Создание реестра</para>
    ''' </summary>
    ''' <param name="ds"></param>
    ''' <param name="dao"></param>
    ''' <returns>Id созданного реестра</returns>
    ''' <remarks></remarks>
    Private Shared Function CreditorRegistryCreate(ds As CreditorRegistryDS, dao As CreditorClaimDAO) As Guid
        ' The registry DAO is bound to the caller's transaction so that the registry insert
        ' commits or rolls back with the claim insert.
        Dim daoRegistry As New CreditorRegistryDAO(g_Connection)
        Dim dsRegistry As CreditorRegistryDS
        Dim new_registry_id As Guid

        daoRegistry.oleDBDA.InsertCommand.Transaction = dao.trans
        daoRegistry.updateIsRootCommand.Transaction = dao.trans

        ' GetChanges returns a copy holding only added rows across all tables, so the validations
        ' see new claims and new registry rows together.
        dsRegistry = ds.GetChanges(DataRowState.Added)

        ' With nothing added there is nothing to insert, and Guid.Empty tells the caller that no
        ' registry id should be assigned to the claims.
        If dsRegistry Is Nothing Then Return Guid.Empty

        Dim msg = String.Empty
        ' The creditor-level validation fills msg on failure. Throwing here aborts the caller's
        ' transaction through its catch block.
        If Not CreditorRegistryBO.IsValidCreateCreditor(dsRegistry, dao.trans, msg) Then
            Throw New Exception(msg)
        End If

        ' This rejects a claim whose registry is not the root version, in the dataset or in the
        ' database; see IsValidCreateClaim.
        If Not IsValidCreateClaim(dsRegistry, dao.trans) Then
            Throw New Exception("Нельзя создать требование для архивной записи кредитора")
        End If

        '1.3. вставка записи в  таблицу CreditorRegistry
        Dim dsi As CreditorRegistryDS.CreditorRegistryRow

        If dsRegistry.CreditorRegistry.Count > 0 Then
            daoRegistry.oleDBDA.Update(ds.GetChanges(DataRowState.Added))
            'Получаем строку новой записи в реестре
            dsi = ds.CreditorRegistry.GetChanges(DataRowState.Added).Rows(0)
            ' The root-link update runs after the insert, inside the same transaction, so it can
            ' see the new registry row.
            daoRegistry.updateIsRootCommand.ExecuteNonQuery()
            Return dsi.registry_id
        End If

        ' Claims attached to an existing registry add no registry row. They reach this point, and
        ' their registry_id is left unchanged later.
        Return Guid.Empty
    End Function

    ''' <summary>
    ''' Moves every current claim that refers to claimRow into claimRow's registry, giving each a
    ''' fresh line number and an annotated note, and saves it through CreditorClaimBO.Update with
    ''' the given archive flag.
    ''' </summary>
    Private Shared Sub ChangeRegistryIdByClaimRef(ByVal claimRow As CreditorRegistryDS.CreditorClaimRow, ByVal createArch As Boolean, ByVal tr As IDbTransaction, ByVal change_note As String)
        Dim dsClaim As New CreditorRegistryDS
        CreditorClaimBO.GetListByClaimRefID(claimRow.claim_id, dsClaim, tr)

        If dsClaim.CreditorClaim.Count > 0 Then
            For Each rowClaim As CreditorRegistryDS.CreditorClaimRow In dsClaim.CreditorClaim
                ' Only claims with no next_id, meaning the latest version in their chain, are
                ' moved; older versions are left alone.
                If rowClaim.Isnext_idNull Then
                    Dim dsClaimFix As New CreditorRegistryDS
                    Dim dsClaimFixOld As New CreditorRegistryDS

                    ' The claim is loaded twice, so one copy can be edited while the other keeps
                    ' the original values passed to Update for comparison.
                    CreditorClaimBO.GetById(rowClaim.claim_id, dsClaimFix, tr, Nothing)
                    CreditorClaimBO.GetById(rowClaim.claim_id, dsClaimFixOld, tr, Nothing)
                    With dsClaimFix.CreditorClaim(0)
                        .registry_id = claimRow.registry_id
                        Dim building_id As Guid = Guid.Empty
                        If Not .Isbuilding_idNull Then
                            building_id = .building_id
                        End If
                        ' The line number is the next free one for the claim's own procedure,
                        ' queue, part and building. An empty Guid stands for no building.
                        .number_line = CreditorClaimBO.GetNextNumberLine(.manproc_id, ._queue, ._part, building_id, tr)
                        .note = CreditorRegistryBO.ConcatString(.note, $"№{ .number_line }; {CreditorRegistryBO.GetFoundationChangeCreditor(change_note)}")
                        CreditorClaimBO.Update(dsClaimFix.CreditorClaim(0), dsClaimFixOld.CreditorClaim(0), createArch, dsClaimFix, tr, False)
                    End With
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Returns True for an empty dataset, for a claim with no registry, for a registry row with no
    ''' root_id, or for a registry not found in the database. It also returns True when the registry
    ''' is its own root, and False when it points to another root. Only the first claim is checked.
    ''' </summary>
    Public Shared Function IsValidCreateClaim(ds As CreditorRegistryDS, tr As IDbTransaction) As Boolean
        'Пустой dataset - все ок
        If ds.CreditorClaim.Count = 0 Then
            Return True
        Else
            Dim row As CreditorRegistryDS.CreditorClaimRow = ds.CreditorClaim(0)
            'Если имеет незаархивированный реестр - все ок
            If row.Isregistry_idNull Then
                Return True
            Else
                'Если в dataset-е есть реестр - главный?
                If ds.CreditorRegistry.Count > 0 Then
                    ' A registry row present in the dataset is trusted over the database; it
                    ' counts as root when root_id is null or equals registry_id.
                    If ds.CreditorRegistry(0).Isroot_idNull Then
                        Return True
                    Else
                        Return (ds.CreditorRegistry(0).registry_id = ds.CreditorRegistry(0).root_id)
                    End If
                Else 'иначе проверяем в базе, что это главный реестр
                    ' With no registry row in the dataset, the claim's registry is read within the
                    ' given transaction so that uncommitted inserts are visible.
                    Dim ds2 As New CreditorRegistryDS
                    CreditorRegistryBO.GetById(row.registry_id, ds2, tr)
                    If ds2.CreditorRegistry.Count = 0 Then
                        Return True
                    Else
                        If ds2.CreditorRegistry(0).Isroot_idNull Then
                            Return True
                        Else
                            Return (ds2.CreditorRegistry(0).registry_id = ds2.CreditorRegistry(0).root_id)
                        End If
                    End If
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Prepares one claim row for insertion. It sets registry_id when one is given and sets prev_id
    ''' or clears it. It always clears next_id and root_id so that the root-link command can
    ''' recompute them.
    ''' </summary>
    Private Shared Sub UpdateRootAndArchRelation(rowRoot As CreditorRegistryDS.CreditorClaimRow, dao As CreditorClaimDAO, ds As CreditorRegistryDS,
                                                  prev_id As Guid, registry_id As Guid, note As String, daoHistory As CreditorClaimHistoryDAO, daoPawn As CreditorClaimPawnDAO)
        'проверка на null наследника объекта строки
        If Not (registry_id = Nothing OrElse registry_id = Guid.Empty) Then
            ' A Guid compared with Nothing equals Guid.Empty, so with no new registry the row
            ' keeps the registry_id it already had.
            rowRoot.registry_id = registry_id
        End If
        'проверка на null предка объекта строки
        If prev_id = Guid.Empty Then
            rowRoot.Setprev_idNull()
        Else
            rowRoot.prev_id = prev_id
        End If
        rowRoot.Setnext_idNull()
        rowRoot.Setroot_idNull()

        If Not prev_id = Guid.Empty Then
            '1. Обновляем данные в БД
            dao.oleDBDA.Update(ds.GetChanges(DataRowState.Added))

            '3. Устанавливаем root - id
            dao.updateIsRootCommand.ExecuteNonQuery()

            ' When a previous version exists, the added rows are written and root ids are set
            ' first. Only then is the new claim linked to prev_id through UpdateArch, within the
            ' DAO's transaction.
            Call CreditorClaimBO.UpdateArch(rowRoot, rowRoot.claim_id, prev_id, dao, note, daoHistory, daoPawn)
        End If
    End Sub

End Class
End Namespace
