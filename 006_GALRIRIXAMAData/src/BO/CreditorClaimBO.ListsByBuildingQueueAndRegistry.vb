' Loads creditor claims into a CreditorRegistryDS for one managed procedure, building, queue and
' part, or registry, and renumbers the claims of a queue. Each reader takes a prepared
' CreditorClaimDAO command, binds its parameters, adds or removes filter text, then fills the
' dataset. Several readers open their own ReadCommitted transaction when the caller passes none
' and commit only that one; otherwise they run inside the caller's. After filling, rows get
' computed values: history flags, names built from claim groups, bank details, rest sums and queue
' labels. GetList2 routes to GetList or GetAllRegistryClaims, then applies the shared
' post-processing.
Imports GALRIRIX.AMA.Domain
Imports GALRIRIX.AMA.Data.DAO
Imports System.Data
Imports GALRIRIX.AMA.Data.DAO.Interfaces

Imports GALRIRIX.AMA.Common
Imports GALRIRIX.AMA.Common.Documents

Imports GALRIRIX.AMA.Common.StringUtils
Imports GALRIRIX.AMA.DBHelpers


Namespace BO

    Partial Public Class CreditorClaimBO


        '------- для большей ясности , а то для суммы просроченных Лишь 5-7 очередей: надо подставить 50 
        Public Const QUEUE_PRIOR_LIQUIDATION_QUOTA As Integer = 50


        ' Federal law 296-FZ of 30.12.2008, in force from 31.12.2008, set the order of current claims.
        Private Shared ReadOnly dtFR_LAW As Date = New Date(2008, 12, 31)

        ''' <summary>
        ''' Loads the queue's claims through GetList (part 0, IsAll True), then numbers the included
        ''' rows: first those dated before dtFR_LAW in claim_date order, then the rest. The counter
        ''' carries over, so two older included claims and one newer one get 1, 2 and 3. Rows with
        ''' include False keep whatever number_line they had and use up no number.
        ''' </summary>
        Private Shared Sub SetNumberCurrentClaims(ByRef ds As CreditorRegistryDS, _
                                                  ByVal queue As Byte, _
                                                  ByVal manProcId As Guid)

            Dim number_line As Integer = 0

            GetList(manProcId, queue, 0, ds, True, Nothing)

            ' The numbering walks every row in ds, not only the ones GetList just added, so rows
            ' already in ds are renumbered as well.
            For Each row As CreditorRegistryDS.CreditorClaimRow In (From x In ds.CreditorClaim Where x.claim_date < dtFR_LAW).OrderBy(Function(x) x.claim_date)
                If row.include Then
                    number_line += 1
                    row.number_line = number_line
                End If
            Next

            ' This loop has no OrderBy, so claims on or after the law date are numbered in the
            ' order they sit in the table.
            For Each row As CreditorRegistryDS.CreditorClaimRow In (From x In ds.CreditorClaim Where x.claim_date >= dtFR_LAW)
                If row.include Then
                    number_line += 1
                    row.number_line = number_line
                End If
            Next
        End Sub


        ''' <summary>
        ''' Unless IsAll is set, only root, non-archived claims are loaded. Each row is then flagged
        ''' if it has history. A root row with a stored exclude date gets it copied into
        ''' _exclude_date. Finally the history flag is spread to every claim in the same claim
        ''' group.
        ''' </summary>
        Public Shared Sub GetListBuildings(ByVal ManProcID As Guid, _
                                           ByVal ds As CreditorRegistryDS, _
                                           Optional ByVal tr As IDbTransaction = Nothing, _
                                           Optional ByVal IsAll As Boolean = False)
            Try
                Dim DAO As New CreditorClaimDAO(g_Connection)
                DAO.oleDBDA.SelectCommand = DAO.selectBuildingsCommand
                DAO.oleDBDA.SelectCommand.Transaction = tr

                DAO.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBValue(ManProcID))
                If (Not IsAll) Then
                    ' Appended after the prepared text, so that text must end where an extra AND
                    ' condition is valid.
                    DAO.oleDBDA.SelectCommand.CommandText += " AND CC.root_id=CC.claim_id AND CC.is_archive=False"
                End If
                ' ORDER BY goes last because the optional filter above has to come before it.
                DAO.oleDBDA.SelectCommand.CommandText += " ORDER BY CC.date_in, C.lastname"

                DAO.oleDBDA.Fill(ds)

                Dim historyids As HashSet(Of Guid) = GetClaimIdsWithHistoryByManprocId(ManProcID, tr)
                For Each item In ds.CreditorClaim
                    If historyids.Contains(item.claim_id) Then
                        item._is_hist = True
                    End If
                    If (item.claim_id = item.root_id) AndAlso Not item.Isexclude_dateNull Then
                        item._exclude_date = item.exclude_date
                    End If
                Next
                ' Accepting changes here stops the computed-field edits from leaving rows marked
                ' Modified for a later update through the same dataset.
                ds.CreditorClaim.AcceptChanges()

                ' If any claim in a group has history, every claim with that claim_group_id is
                ' flagged too. Rows without a group are left out of both loops.
                For Each group_id In From t In ds.CreditorClaim Where t._is_hist AndAlso Not t.Isclaim_group_idNull Select t.claim_group_id
                    For Each item In From t In ds.CreditorClaim Where Not t.Isclaim_group_idNull AndAlso t.claim_group_id = group_id
                        item._is_hist = True
                    Next
                Next


            Catch ex As Exception
                Throw New BOException("Ошибка при получении списка требований о передаче жилых помещений", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Joins the caller's transaction only when one is given; otherwise the fill runs without
        ''' an explicit transaction.
        ''' </summary>
        Public Shared Sub GetByBuilding(ByVal BuildingID As Guid, _
                                        ByVal ds As CreditorRegistryDS, _
                                        Optional ByVal tr As IDbTransaction = Nothing)
            Dim DAO As New CreditorClaimDAO(g_Connection)
            Try
                DAO.oleDBDA.SelectCommand = DAO.selectByBuildingCommand
                If Not tr Is Nothing Then
                    DAO.oleDBDA.SelectCommand.Transaction = tr
                End If
                DAO.oleDBDA.SelectCommand.AddWithValue("@building_id", DBValue(BuildingID))
                DAO.oleDBDA.Fill(ds)
            Catch ex As Exception
                Throw New BOException("Ошибка при получении списка требований по объекту строительства", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Runs in a new ReadCommitted transaction unless the caller passes one.
        ''' CalculateIsHistoryForBuilding then uses that same transaction after the fill. Only a
        ''' transaction opened here is committed.
        ''' </summary>
        Public Shared Sub GetByBuildingIncluded(ByVal BuildingID As Guid, ByVal datein As Date, ByVal ds As CreditorRegistryDS, _
                                                Optional ByVal tr As IDbTransaction = Nothing)
            Dim DAO As New CreditorClaimDAO(g_Connection)
            Dim nTran As System.Data.IDbTransaction = Nothing
            Try
                If tr Is Nothing Then
                    nTran = g_Connection.BeginTransaction(IsolationLevel.ReadCommitted)
                Else
                    nTran = tr
                End If

                DAO.oleDBDA.SelectCommand = DAO.selectByBuildingIncludedCommand
                DAO.oleDBDA.SelectCommand.Transaction = nTran
                DAO.oleDBDA.SelectCommand.AddWithValue("@building_id", DBValue(BuildingID))
                DAO.oleDBDA.SelectCommand.AddWithValue("@date_in", DBValue(datein))
                DAO.oleDBDA.Fill(ds)
                CalculateIsHistoryForBuilding(ds, datein, False, nTran)

                If (tr Is Nothing) Then
                    nTran.Commit()
                End If
            Catch ex As Exception
                nTran.Rollback()
                Throw New BOException("Ошибка при получении списка требований по объекту строительства", ex)
            End Try
        End Sub

        ''' <summary>
        ''' If QueueNo and Part are both non-zero, only that queue and part are loaded through
        ''' GetList. Otherwise the whole registry is loaded and IsAll has no effect. After that come
        ''' rest sums (date DateTime.MinValue), optional creditor addresses, bank details and a
        ''' queue label for each row.
        ''' </summary>
        Public Shared Sub GetList2(ByVal ManProcID As Guid, _
                                   ByVal ds As CreditorRegistryDS, _
                                   ByVal QueueNo As Byte, _
                                   ByVal Part As Byte, _
                                   Optional ByVal CalculateRestSum As Boolean = False, _
                                   Optional ByVal RetrieveCreditorAddress As Boolean = False,
                                   Optional ByVal IsAll As Boolean = False,
                                   Optional ByVal params As BaseFilterParams = Nothing)

            _opLog.WarnFormat("CreditorClaimBO.GetList2({0},{1},....)", _
                              ManProcID, _
                              QueueNo)

            If QueueNo <> 0 AndAlso Part <> 0 Then
                GetList(ManProcID, QueueNo, Part, ds, IsAll, params)
            Else
                GetAllRegistryClaims(ManProcID, ds, params)
            End If

            CalculateClaimRestSum(CalculateRestSum, ds, DateTime.MinValue, False)
            If RetrieveCreditorAddress Then
                RetrieveCreditorAddressesToClaimsDS(ds)
            End If


            SetBankDetails(ds)

            If ds.CreditorClaim.Count > 0 Then
                ' The debtor's builder status is read once per call, and only when there are rows.
                ' It decides how CreditorQueueName2 names each queue.
                Dim isBuilder As Boolean = DeptorBO.IsBuilder(ManagerProcedureBO.GetByManProcId(ManProcID).ManagerProcedure(0).deptor_id, Nothing)
                For Each c In ds.CreditorClaim
                    ' The label is built from the row's _queue and _part in the grammatical case
                    ' given by the Declension argument.
                    c._queueString = CreditorQueueName2(c._queue, c._part, isBuilder, Domain.Declension.Padezh.VoprosIsportitelj)

                Next
            End If
        End Sub
        ''' <summary>
        ''' Fills a separate dataset inside its own ReadCommitted transaction, applying the optional
        ''' filter. It marks reference claims, names them after their claim group, adds bank details
        ''' and commits. Afterwards it sorts the rows and imports them into ds, after any rows ds
        ''' already holds.
        ''' </summary>
        Public Shared Sub GetAllRegistryClaims(manprocId As Guid,
                                               ds As CreditorRegistryDS,
                                               Optional params As BaseFilterParams = Nothing)
            Dim DAO As CreditorClaimDAO = Nothing
            Dim transaction As IDbTransaction = Nothing
            Dim dsTmp = New CreditorRegistryDS
            Try
                DAO = New CreditorClaimDAO(g_Connection)
                transaction = DAO.conn.BeginTransaction(IsolationLevel.ReadCommitted)
                DAO.oleDBDA.SelectCommand = DAO.selectAllRegistryByManprocId
                DAO.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBValue(manprocId))
                DAO.oleDBDA.SelectCommand.Transaction = transaction

                If params IsNot Nothing Then
                    ' The filter is written against full table names, so it is rewritten to the
                    ' query's CC/CR aliases and its WHERE keyword is removed. That lets it be
                    ' appended after AND. For example, "WHERE CreditorClaim.x = @p" becomes " CC.x
                    ' = @p".
                    Dim filterWhere = params.FilterWhere.Replace("CreditorClaim", "CC").Replace("CreditorRegistry", "CR").Replace("WHERE", "")

                    ' The removal of "and" only serves this emptiness check. A filter such as "
                    ' and " adds nothing, while the original filterWhere is what gets appended.
                    If filterWhere.Replace("and", "").Trim.Length > 0 Then
                        DAO.oleDBDA.SelectCommand.CommandText &= " AND " & filterWhere
                    End If
                End If

                If params IsNot Nothing Then
                    ' Filter parameters are added after @manproc_id, in the same order their
                    ' filter text was appended after the base query.
                    For Each param1 As IDbDataParameter In params.FilterParams
                        DAO.oleDBDA.SelectCommand.AddWithValue(param1.ParameterName, DBValue(param1.Value))
                    Next
                End If

                DAO.oleDBDA.Fill(dsTmp)

                For Each c In dsTmp.CreditorClaim
                    c._have_group_id = Not c.Isclaim_group_idNull

                    If Not c.Isclaim_ref_idNull Then
                        ' Any claim with a claim_ref_id is forced to part 3, whatever part it was
                        ' loaded with. The next loop and the final sort rely on that value.
                        c._part = 3
                    End If
                Next
                For Each claimRef As CreditorRegistryDS.CreditorClaimRow In dsTmp.CreditorClaim.Where(Function(c) c._part = 3)
                    If Not claimRef.Isclaim_group_idNull AndAlso Not claimRef.Isclaim_ref_idNull Then
                        ' Reads the group under the same transaction and joins its _name values
                        ' with "; ". For example, group rows A and B give "A; B". An empty group
                        ' leaves the row's name unchanged.
                        Dim dsTmp2 = GetByClaimGroupId(claimRef.claim_group_id, transaction)
                        If dsTmp2.CreditorClaim.Count > 0 Then
                            Dim name = String.Empty
                            For Each item In dsTmp2.CreditorClaim
                                If Not String.IsNullOrEmpty(name) Then name &= "; "
                                name &= item._name
                            Next
                            claimRef._name = name
                        End If
                    End If
                Next

                SetBankDetails(dsTmp)

                transaction.Commit()
            Catch ex As Exception
                If transaction IsNot Nothing Then transaction.Rollback()
                Throw New BOException("Произошла ошибка при получении всех требований реестра кредиторов", ex)
            End Try
            ' Sorting runs after the commit and outside the Try, so errors here reach the caller
            ' without a BOException wrapper. Rows are ordered by real queue, then part, then
            ' date_in (missing dates first, as DateTime.MinValue), then name.
            If dsTmp.CreditorClaim.Count > 0 Then
                Dim isBuilder As Boolean = DeptorBO.IsBuilder(ManagerProcedureBO.GetByManProcId(manprocId).ManagerProcedure(0).deptor_id, Nothing)
                Dim rows As IEnumerable(Of CreditorRegistryDS.CreditorClaimRow) =
                    dsTmp.CreditorClaim.OrderBy(Function(p) ConvertRegistryDbQueueToRealQueue(p._queue, isBuilder)) _
                                       .ThenBy(Function(p) p._part) _
                                       .ThenBy(Function(d) If(d.Isdate_inNull,
                                                              DateTime.MinValue,
                                                              d.date_in)) _
                                       .ThenBy(Function(c) c._name)

                ' OrderBy is lazy, so ConvertRegistryDbQueueToRealQueue runs only as this loop
                ' enumerates. An unknown queue code throws its ArgumentException here.
                For Each row In rows
                    ds.CreditorClaim.ImportRow(row)
                Next
            End If
        End Sub


        ''' <summary>
        ''' Maps the stored queue code to its position in the sort. Code 10 sorts as 3. Code 3 sorts
        ''' as 4 for a builder debtor, which places it after code 10. Codes 1, 2, 41–44 and 50 keep
        ''' their own value, and any other code throws.
        ''' </summary>
        Private Shared Function ConvertRegistryDbQueueToRealQueue(dbQueue As Integer, isBuilder As Boolean) As Integer
            Select Case dbQueue
                Case 1 : Return 1
                Case 2 : Return 2
                Case 3 : Return If(isBuilder, 4, 3)
                Case 10 : Return 3
                Case 41 : Return 41
                Case 42 : Return 42
                Case 43 : Return 43
                Case 44 : Return 44
                Case 50 : Return CreditorClaimBO.QUEUE_PRIOR_LIQUIDATION_QUOTA
                Case Else : Throw New ArgumentException("Неверный номер очереди РТК")
            End Select
        End Function


        ''' <summary>
        ''' Sets ManProcID, QueueNo and Part to Guid.Empty, -1 and -1 first. It returns False, with
        ''' those values left in place, when the claim is missing or not included. Otherwise it
        ''' copies the values from the claim's registry row and returns True. IsClaimRef and
        ''' BuildingId are set only on that path, and BuildingId only when the registry has one.
        ''' </summary>
        Public Shared Function GetParamsId(ByVal claim_ID As Guid, _
                                           ByRef ManProcID As Guid, _
                                           ByRef QueueNo As Long, _
                                           ByRef Part As Long, _
                                           ByRef IsClaimRef As Boolean, _
                                           ByVal tr As IDbTransaction, _
                                           Optional ByRef BuildingId As Guid = Nothing) As Boolean
            Dim ds As New CreditorRegistryDS
            ManProcID = Guid.Empty
            QueueNo = -1
            Part = -1

            GetById(claim_ID, ds, tr, Nothing)

            If (ds.CreditorClaim.Count > 0) Then

                If Not ds.CreditorClaim(0).include Then
                    Return False
                End If

                ' The registry is loaded into the same new dataset, so CreditorRegistry(0) is that
                ' claim's registry.
                CreditorRegistryBO.GetById(ds.CreditorClaim(0).registry_id, ds, tr)

                Dim drRegistry As CreditorRegistryDS.CreditorRegistryRow = ds.CreditorRegistry(0)
                ManProcID = drRegistry.manproc_id
                QueueNo = drRegistry.queue
                Part = drRegistry.part
                IsClaimRef = Not ds.CreditorClaim(0).Isclaim_ref_idNull()

                If Not drRegistry.Isbuilding_idNull() Then
                    BuildingId = drRegistry.building_id
                End If

                Return True

            Else
                Return False
            End If
        End Function

        Public Shared Sub GetListByQueue _
        (ByVal ManProcID As Guid, _
         ByVal QueueNo As Byte, ByVal part As Integer, _
         ByVal dt As Date, _
         ByVal ds As CreditorRegistryDS, _
         Optional ByVal IsAll As Boolean = False, _
         Optional ByVal CalculateRestSum As Boolean = False, _
         Optional ByVal tr As IDbTransaction = Nothing)

            '------- есть очередь, а по ней требования,  включенные в реестр по  ЭТОЙ очереди   
            Dim DAO As New CreditorClaimDAO(g_Connection)

            Dim nTran As IDbTransaction
            If tr Is Nothing Then
                nTran = g_Connection.BeginTransaction(IsolationLevel.ReadCommitted)
            Else
                nTran = tr
            End If

            Try
                DAO.trans = nTran
                ' Part values outside 0–7 match no Case, so the DAO's SelectCommand is not
                ' replaced here.
                Select Case part
                    Case 0
                        DAO.oleDBDA.SelectCommand = DAO.selectByQueueCommandNoPart
                    Case 1
                        DAO.oleDBDA.SelectCommand = DAO.selectByQueueCommandPart3Or10
                    Case 2
                        DAO.oleDBDA.SelectCommand = DAO.selectByQueueCommandPart3Shtraf
                    Case 3
                        DAO.oleDBDA.SelectCommand = DAO.selectByQueueCommandPart3Total
                    Case 4, 5, 6
                        DAO.oleDBDA.SelectCommand = DAO.selectByQueueCommand3Or10PartAny
                    Case 7
                        DAO.oleDBDA.SelectCommand = DAO.selectByQueueCommand3Or10Part3
                End Select
                DAO.oleDBDA.SelectCommand.Transaction = nTran
                '-------- если выводим исключенные, убираем в запросе условие со статусом
                If IsAll Then
                    ' Removing the filter only works if the prepared query contains exactly this
                    ' text, spacing included.
                    DAO.oleDBDA.SelectCommand.CommandText = DAO.oleDBDA.SelectCommand.CommandText.Replace("AND CC.root_id=CC.claim_id AND CC.is_archive=False", "")
                End If
                DAO.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBValue(ManProcID))
                DAO.oleDBDA.SelectCommand.AddWithValue("@queue", DBValue(QueueNo))
                If part = 4 Then
                    DAO.oleDBDA.SelectCommand.AddWithValue("@part", DBValue(1))
                End If
                If part = 5 Then
                    DAO.oleDBDA.SelectCommand.AddWithValue("@part", DBValue(2))
                End If
                If part = 6 Then
                    DAO.oleDBDA.SelectCommand.AddWithValue("@part", DBValue(4))
                End If


                ' Only the date part of dt is bound, so any time of day has no effect on the
                ' query.
                DAO.oleDBDA.SelectCommand.AddParameterWithValue("@dt", dt.Date, DbType.DateTime)

                DAO.oleDBDA.Fill(ds)

                If tr Is Nothing Then
                    nTran.Commit()
                    ' Clearing nTran stops the Catch block from rolling back a transaction that is
                    ' already committed.
                    nTran = Nothing
                End If

                If CalculateRestSum Then
                    ' Runs after the commit, so the rest-sum calculation is outside the
                    ' transaction opened here.
                    CalculateClaimRestSum(CalculateRestSum, ds, dt, False)
                End If

            Catch ex As Exception
                If nTran IsNot Nothing Then nTran.Rollback()

                Throw New BOException("Ошибка при получении списка требований кредиторов", ex)
            End Try


        End Sub


        ''' <summary>
        ''' Uses only the caller's transaction and opens none of its own. When one is passed, this
        ''' method commits it on success and rolls it back on error, so the caller cannot go on
        ''' using it afterwards.
        ''' </summary>
        Public Shared Sub GetListByQueueCurClaim _
        (ByVal ManProcID As Guid, _
         ByVal QueueNo As Byte, _
         ByVal dt As Date, _
         ByVal ds As CreditorRegistryDS, _
         Optional ByVal IsAll As Boolean = False, _
         Optional ByVal tr As IDbTransaction = Nothing)

            '------- есть очередь, а по ней требования,  включенные в реестр по  ЭТОЙ очереди   
            Dim DAO As New CreditorClaimDAO(g_Connection)
            Try
                DAO.trans = tr
                DAO.oleDBDA.SelectCommand = DAO.selectByQueueCurClaimCommandNoPart
                DAO.oleDBDA.SelectCommand.Transaction = tr

                '-------- если выводим исключенные, убираем в запросе условие со статусом
                If IsAll Then
                    DAO.oleDBDA.SelectCommand.CommandText = DAO.oleDBDA.SelectCommand.CommandText.Replace("AND CC.root_id=CC.claim_id AND CC.is_archive=False", "")
                End If

                DAO.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBValue(ManProcID))
                DAO.oleDBDA.SelectCommand.AddWithValue("@queue", DBValue(QueueNo))

                ' @dt is declared with source column claim_date, then given only the date part of
                ' dt.
                DAO.oleDBDA.SelectCommand.AddParameterWithoutValue("@dt", DbType.DateTime, 0, "claim_date")
                DAO.oleDBDA.SelectCommand.Parameters("@dt").Value = dt.Date

                DAO.oleDBDA.Fill(ds)
                If tr IsNot Nothing Then
                    tr.Commit()
                End If
            Catch ex As Exception
                If tr IsNot Nothing Then
                    tr.Rollback()
                End If
                Throw New BOException("Ошибка при получении списка требований кредиторов", ex)
            End Try
        End Sub

        ''' <param name="isUpdateDB">Скорее всего - требуется при выполнении БД-обновления когда работа идет "в пачках. </param>
        Public Shared Sub GetListByRegistryID _
            (ByVal RegistryID As Guid, _
             ByVal Penalty As Boolean, _
             ByVal ds As CreditorRegistryDS, _
             Optional ByVal CalculateRestSum As Boolean = False, _
             Optional ByVal IsAll As Boolean = False, _
             Optional ByVal CalculateRestDate As Date = Nothing, _
             Optional ByVal isUpdateDB As Boolean = False)

            ' If isUpdateDB is set, the update query wins even when Penalty is also set. Without
            ' Penalty, reference claims (those with claim_ref_id) are left out. Unless IsAll is
            ' set, only root claims are loaded, and the archive condition is added only outside
            ' update mode.
            Dim DAO As New CreditorClaimDAO(g_Connection)

            Try
                If isUpdateDB Then
                    DAO.oleDBDA.SelectCommand = DAO.selectByRegistryIDForDbUpdateCommand
                ElseIf Penalty Then
                    DAO.oleDBDA.SelectCommand = DAO.selectPercentByRegistryIDCommand
                Else
                    DAO.oleDBDA.SelectCommand = DAO.selectByRegistryIDCommand
                End If

                If Not Penalty Then
                    DAO.oleDBDA.SelectCommand.CommandText += " AND claim_ref_id IS NULL"
                End If


                If Not IsAll Then
                    If isUpdateDB Then
                        DAO.oleDBDA.SelectCommand.CommandText += " AND CC.root_id=CC.claim_id"
                    Else
                        DAO.oleDBDA.SelectCommand.CommandText += " AND CC.root_id=CC.claim_id AND CC.is_archive=False"
                    End If
                End If

                DAO.oleDBDA.SelectCommand.AddWithValue("@registry_id", DBValue(RegistryID))

                DAO.oleDBDA.Fill(ds)

                If CalculateRestSum Then
                    ' When no CalculateRestDate is passed, it stays at the Date default value,
                    ' which is handed on as it is.
                    CalculateClaimRestSum(CalculateRestSum, ds, CalculateRestDate, isUpdateDB)
                End If
            Catch ex As Exception
                Throw New BOException("Ошибка при получении списка данных кредитора", ex)
            End Try

        End Sub
    End Class

End Namespace
