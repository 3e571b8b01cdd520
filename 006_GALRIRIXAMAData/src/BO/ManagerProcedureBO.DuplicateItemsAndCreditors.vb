' Copies one procedure's creditor data, personal property items and mail into another procedure,
' with every command bound to the caller's transaction. Registry, claim, history and pawn records
' form chains linked by root_id, prev_id and next_id. Each chain copier starts at the root (the
' row whose id equals its root_id) and walks backwards through prev_id. It inserts a new row for
' each old one, points next_id at the new row written just before it, sets root_id to the new
' root, and then runs the DAO's root and prev update commands. Old-to-new identity is carried in
' the rows' _old_id and _new_id columns and in dictionaries. DuplicatePersonalItem only remaps an
' item's claim when newRegistryDS already holds claims copied by DuplicateCreditor.
Imports GALRIRIX.AMA.Common.ProgressForm
Imports GALRIRIX.AMA.Data.DAO
Imports GALRIRIX.AMA.Domain
Imports GALRIRIX.AMA.Domain.PersonalProperty
Imports GALRIRIX.AMA.Domain.TradingOperations
Imports GALRIRIX.AMA.NameDeclension.Data.BO
Imports Newtonsoft.Json
Imports GALRIRIX.AMA.Common

Namespace BO
Partial Public Class ManagerProcedureBO

#Region "DuplicateProcedure"

    Private Shared Sub MoveAccountTransaction(ByVal oldManProcId As Guid,
                                          ByVal NewManProcID As Guid,
                                          ByVal dao As DAO.ManagerProcedureDAO,
                                          ByVal local_trans As IDbTransaction)
    End Sub

    ''' <summary>
    ''' Loads the old procedure's item list rows, then for each row runs moveIGItemsCommand with a
    ''' fresh item id, the new procedure id, a possibly remapped claim id and possibly rewritten
    ''' JSON, and copies the item's files. The old and new item ids are kept on each row, so the
    ''' optional newItemListDS receives that mapping through the Merge at the end.
    ''' </summary>
    Private Shared Sub DuplicatePersonalItem(ByVal oldManProcID As Guid,
                                             ByVal NewManProcID As Guid,
                                             ByVal dao As DAO.ManagerProcedureDAO,
                                             ByVal local_trans As IDbTransaction,
                                             ByVal newRegistryDS As CreditorRegistryDS,
                                             Optional ByVal newItemListDS As ItemListDS = Nothing)

        Dim itemDAO As New DAO.ItemGroupDAO(DB.g_Connection)
        Dim itemListDAO As New ItemListDAO(DB.g_Connection)
        Dim oldListItemDS As New ItemListDS

        itemListDAO.oleDBDA.SelectCommand = itemListDAO.selectByGroupForPhysicCommand
        itemListDAO.oleDBDA.SelectCommand.Transaction = local_trans
        itemListDAO.oleDBDA.SelectCommand.AddWithValue("@old_manproc_id", DBCommon.DBValue(oldManProcID))
        itemListDAO.oleDBDA.Fill(oldListItemDS)

        ' Both folder paths are resolved once, before the loop, and are shared by every item's
        ' file copy.
        Dim oldPath As String = FileStorageBO.GetPersonalPropertyFolderPath(oldManProcID, local_trans)
        Dim newPath As String = FileStorageBO.GetPersonalPropertyFolderPath(NewManProcID, local_trans)

        For Each row As ItemListDS.ItemListRow In oldListItemDS.ItemList
            dao.moveIGItemsCommand.Transaction = local_trans
            ' The command is reused for every row, so its parameters are cleared first; otherwise
            ' each execution would carry the values of earlier rows too.
            dao.moveIGItemsCommand.Parameters.Clear()
            ' The new id is stored on the row, not only sent to the database, so that the merged
            ' dataset can map old items to new ones.
            row._newItemId = Guid.NewGuid
            row._oldItemId = row.item_id
            ' Stays without a value when the item has no claim, so the claim parameter is sent
            ' empty.
            Dim newClaimId As System.Nullable(Of Guid) = New System.Nullable(Of Guid)
            Dim newJson As String = Nothing
            If Not row.IsjsonNull Then
                newJson = row.json
            End If
            If Not row.Isclaim_idNull Then
                ' Defaults to the old claim id. It is replaced only when a copied claim's _old_id
                ' matches, so an item whose claim was not copied keeps pointing at the old claim.
                ' Example: the item has claim A and newRegistryDS has a claim row with _old_id A
                ' and claim_id B, so the item gets B.
                newClaimId = row.claim_id
                For Each newCreRow As CreditorRegistryDS.CreditorClaimRow In newRegistryDS.CreditorClaim
                    If Not newCreRow.Is_old_idNull AndAlso newCreRow._old_id = row.claim_id Then
                        newClaimId = newCreRow.claim_id
                        Exit For
                    End If
                Next
                ' The JSON is rewritten only when it is non-empty and has a top-level "mortgagee"
                ' key. Otherwise the original text is sent unchanged.
                If Not row.IsjsonNull AndAlso (Not String.IsNullOrEmpty(row.json)) AndAlso newClaimId.HasValue Then
                    ' Deserializing into a dictionary keeps the other keys. The mortgagee value is
                    ' round-tripped through JSON into a typed Mortgagee so its ClaimId can be
                    ' replaced, and then the whole dictionary is serialized again.
                    Dim claimList = JsonConvert.DeserializeObject(Of Dictionary(Of String, Object))(row.json)
                    Dim nameMortgagee As String = "mortgagee"
                    If claimList.ContainsKey(nameMortgagee) Then
                        'parse itemlist
                        Dim mortgageeTmp As Domain.PersonalProperty.Mortgagee = JsonConvert.DeserializeObject(Of Domain.PersonalProperty.Mortgagee)(JsonConvert.SerializeObject(claimList.Item(nameMortgagee)))
                        mortgageeTmp.ClaimId = newClaimId.Value.ToString
                        claimList.Item(nameMortgagee) = mortgageeTmp
                        newJson = JsonConvert.SerializeObject(claimList)
                    End If
                End If
            End If
            dao.moveIGItemsCommand.AddWithValue("@new_item_id", row._newItemId)
            dao.moveIGItemsCommand.AddWithValue("@new_manproc_id", NewManProcID)
            dao.moveIGItemsCommand.AddParameterWithValue("@claim_id", DBCommon.DBValue(newClaimId), DbType.Guid)
            dao.moveIGItemsCommand.AddParameterWithValue("@new_json", DBCommon.DBValue(newJson), DbType.String)
            dao.moveIGItemsCommand.AddWithValue("@old_item_id", row._oldItemId)
            dao.moveIGItemsCommand.ExecuteNonQuery()

            'copy physical item files to new folder
            CopyPersonalPropertyFilesToNewFolder(row._oldItemId, row._newItemId, oldPath, newPath)
        Next
        ' The merged rows are the old item rows, which now also carry _oldItemId and _newItemId as
        ' set in the loop.
        If newItemListDS IsNot Nothing Then
            newItemListDS.Merge(oldListItemDS)
        End If
    End Sub

    ''' <summary>
    ''' Selects the old procedure's registries for one queue and part, and hands them to
    ''' DuplicateCreditor. It returns that call's map from old claim ids to new claim ids.
    ''' </summary>
    Private Shared Function DuplicateCreditorQueue(ByVal OldManProcID As Guid,
                                                   ByVal NewManProcID As Guid,
                                                   ByVal QueueNo As Byte,
                                                   ByVal Part As Byte,
                                                   ByVal local_trans As IDbTransaction,
                                                   Optional ByVal newRegistryDS As CreditorRegistryDS = Nothing,
                                                   Optional ByVal availabeLinkMortagagePropForNewProc As Boolean = False) _
                                                   As Dictionary(Of Guid, Guid)
        Dim ds As New CreditorRegistryDS
        Dim dao As New CreditorRegistryDAO(DB.g_Connection)

        dao.oleDBDA.SelectCommand = dao.selectByQueueCommand
        dao.oleDBDA.SelectCommand.Transaction = local_trans
        dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(OldManProcID))
        dao.oleDBDA.SelectCommand.AddWithValue("@queue", DBCommon.DBValue(QueueNo))
        dao.oleDBDA.SelectCommand.AddWithValue("@part", DBCommon.DBValue(Part))
        dao.oleDBDA.Fill(ds)

        Return DuplicateCreditor(ds, OldManProcID, NewManProcID, local_trans, newRegistryDS:=newRegistryDS, availabeLinkMortagagePropForNewProc:=availabeLinkMortagagePropForNewProc)
    End Function

    ''' <summary>
    ''' Works in three phases. First it copies every registry chain in ds. Then, for each new chain
    ''' row whose next_id is null, it copies the claims, and for every copied claim it repoints item
    ''' lists and copies the histories and pawns. Finally it gives the claims in newRegistryDS fresh
    ''' group ids and saves them.
    ''' </summary>
    Private Shared Function DuplicateCreditor(ByVal ds As CreditorRegistryDS,
                                              ByVal OldManProcID As Guid,
                                              ByVal NewManProcID As Guid,
                                              ByVal local_trans As IDbTransaction,
                                              Optional ByVal NewBuildingId As Guid = Nothing,
                                              Optional ByVal newRegistryDS As CreditorRegistryDS = Nothing,
                                              Optional ByVal availabeLinkMortagagePropForNewProc As Boolean = False) As Dictionary(Of Guid, Guid)

        ' Gets one entry per copied claim. Dictionary.Add throws if the same old claim id is
        ' reached twice.
        Dim creditorIdDictionary As New Dictionary(Of Guid, Guid)

        Dim dao As New CreditorRegistryDAO(DB.g_Connection)

        dao.InsertCommand.Transaction = local_trans
        dao.updateIsRootCommand.Transaction = local_trans
        dao.updatePrevCommand.Transaction = local_trans

        ' Copying and then clearing gives an empty dataset with the same schema, which receives
        ' the new registry rows.
        Dim dsTo As CreditorRegistryDS = ds.Copy
        dsTo.Clear()

        'У исходного кредитора получаем корневые контрагенства
        Dim registryRoot As CreditorRegistryDS.CreditorRegistryRow

        ' Maps old registry ids to new ones. CopyClaimsByRootId uses it to place a claim reached
        ' outside the loaded set under the right new registry.
        Dim registryIdDictionary As New Dictionary(Of Guid, Guid)
        ' Each root starts one chain, and every chain records its ids in the same dictionary.
        For Each registryRoot In ds.CreditorRegistry.Select("registry_id = root_id")

            'переносим каждое контрагенство по очереди
            CopyCreditorRegistriesByRootId(dao, ds, dsTo, registryRoot, NewManProcID, NewBuildingId, local_trans, 0, 0, registryIdDictionary)
        Next

        'переходим к копированию очереди
        For Each registryRoot In dsTo.CreditorRegistry.Select("next_id is null")

            ' ds is reused as scratch from here on, because the old registry rows are no longer
            ' needed. Clearing it ensures that only this registry's claims are loaded.
            ds.Clear()
            Dim newCurrentRegistryDS As CreditorRegistryDS = New CreditorRegistryDS()
            Dim claimDAO As CreditorClaimDAO = New CreditorClaimDAO(DB.g_Connection)

            claimDAO.InsertCommand.Transaction = local_trans
            claimDAO.updateIsRootCommand.Transaction = local_trans
            claimDAO.updatePrevCommand.Transaction = local_trans


            '1 через выборку по регистрам
            claimDAO.oleDBDA.SelectCommand = claimDAO.selectByRegistryIDCommand
            claimDAO.oleDBDA.SelectCommand.Transaction = local_trans
            ' The new registry has no claims yet, so claims are read under the old registry id
            ' kept on the new row.
            claimDAO.oleDBDA.SelectCommand.AddWithValue("@registry_id", DBCommon.DBValue(registryRoot._old_id))
            claimDAO.oleDBDA.Fill(ds)

            ' Claims are copied root by root in claim_ref_id order. CopyClaimsByRootId can only
            ' remap a claim_ref_id to a claim already present in newCurrentRegistryDS.
            For Each claimRoot As CreditorRegistryDS.CreditorClaimRow In ds.CreditorClaim.Select("claim_id = root_id", "claim_ref_id")
                CopyClaimsByRootId(claimDAO, ds, newCurrentRegistryDS, claimRoot, registryRoot._new_id, local_trans, registryIdDictionary,
                                   availabeLinkMortagagePropForNewProc)
            Next

            Dim newCurrentClaimRegistryDS As CreditorRegistryDS = New CreditorRegistryDS()

            ' Covers every copied claim row, including non-root chain rows, and each row brings
            ' its own _old_id for the lookups below.
            For Each caimRootNew As CreditorRegistryDS.CreditorClaimRow In newCurrentRegistryDS.CreditorClaim

                ds.Clear()
                newCurrentClaimRegistryDS.Clear()

                'Здесь перемещаем содежимое описи в плоское имущество

                Dim lDao As ItemListDAO = New ItemListDAO(DB.g_Connection)
                ' Item list rows already in the new procedure are switched from the old claim id
                ' to its copy. A fresh DAO per claim keeps the parameter list from growing.
                lDao.updateCreditorIdByManProcIdCommand.Transaction = local_trans
                lDao.updateCreditorIdByManProcIdCommand.AddWithValue("@new_claim_id", caimRootNew._new_id)
                lDao.updateCreditorIdByManProcIdCommand.AddWithValue("@old_claim_id", caimRootNew._old_id)
                lDao.updateCreditorIdByManProcIdCommand.AddWithValue("@manproc_id", NewManProcID)
                lDao.updateCreditorIdByManProcIdCommand.ExecuteNonQuery()

                'history
                Dim historyDAO As CreditorClaimHistoryDAO = New CreditorClaimHistoryDAO(DB.g_Connection)

                historyDAO.InsertCommand.Transaction = local_trans
                historyDAO.UpdateIsRootCommand.Transaction = local_trans
                historyDAO.UpdatePrevCommand.Transaction = local_trans

                historyDAO.oleDBDA.SelectCommand = historyDAO.SelectByClaimIDCommand
                historyDAO.oleDBDA.SelectCommand.Transaction = local_trans
                historyDAO.oleDBDA.SelectCommand.AddWithValue("@claim_id", DBCommon.DBValue(caimRootNew._old_id))
                ' Passes the latest possible date as @dt when loading the old claim's histories.
                historyDAO.oleDBDA.SelectCommand.AddWithValue("@dt", DBCommon.DBValue(Date.MaxValue.Date))
                historyDAO.oleDBDA.Fill(ds)

                Dim historyRoot As CreditorRegistryDS.CreditorClaimHistoryRow
                ' The scratch datasets were cleared for this claim, so the root select sees only
                ' this claim's histories.
                For Each historyRoot In ds.CreditorClaimHistory.Select("hist_id = root_id")
                    CopyHistoriesByRootId(historyDAO, ds, newCurrentClaimRegistryDS, historyRoot, caimRootNew._new_id)
                Next

                'pawn
                ds.Clear()
                newCurrentClaimRegistryDS.Clear()

                Dim pawnDAO As CreditorClaimPawnDAO = New CreditorClaimPawnDAO(DB.g_Connection)

                pawnDAO.InsertCommand.Transaction = local_trans
                pawnDAO.UpdateIsRootCommand.Transaction = local_trans
                pawnDAO.UpdatePrevCommand.Transaction = local_trans

                pawnDAO.oleDBDA.SelectCommand = pawnDAO.SelectByClaimIDCommand
                pawnDAO.oleDBDA.SelectCommand.Transaction = local_trans
                pawnDAO.oleDBDA.SelectCommand.AddWithValue("@claim_id", DBCommon.DBValue(caimRootNew._old_id))
                pawnDAO.oleDBDA.Fill(ds)


                For Each pawnRoot As CreditorRegistryDS.CreditorClaimPawnRow In ds.CreditorClaimPawn.Select("pawn_id = root_id")
                    CopyPawnsByRootId(pawnDAO, ds, newCurrentClaimRegistryDS, pawnRoot, caimRootNew._new_id)
                Next

                ' Recorded only after histories and pawns are copied, so the map lists claims
                ' whose dependents have been written.
                creditorIdDictionary.Add(caimRootNew._old_id, caimRootNew._new_id)
            Next


            ' Accumulates the claims of every registry processed here, and of any earlier calls
            ' that shared this dataset.
            If newRegistryDS IsNot Nothing Then
                newRegistryDS.Merge(newCurrentRegistryDS)
            End If

        Next

        If newRegistryDS IsNot Nothing Then
            ' Every distinct group id in newRegistryDS gets one new Guid, so copied claims stay
            ' grouped together but no longer share a group with the originals. Example: two claims
            ' in G1 and one in G2 become two claims in N1 and one in N2. Rows merged by earlier
            ' calls are regrouped as well.
            Dim dt_groupList = newRegistryDS.CreditorClaim.Where(Function(c) Not c.Isclaim_group_idNull()).Select(Function(c) c.claim_group_id).Distinct.ToList
            If dt_groupList.Count > 0 Then
                For Each idGroup As Guid In dt_groupList
                    Dim nv_NewID = Guid.NewGuid
                    For Each itemRemove As CreditorRegistryDS.CreditorClaimRow In newRegistryDS.CreditorClaim.Where(Function(c) Not c.Isclaim_group_idNull() AndAlso c.claim_group_id = idGroup)
                        itemRemove.claim_group_id = nv_NewID
                    Next
                Next
                ' Runs only when at least one group id exists, so claims without groups are not
                ' saved again here.
                CreditorClaimBO.UpdateAll(newRegistryDS, local_trans)
            End If
        End If

        Return creditorIdDictionary
    End Function


    ''' <summary>
    ''' Copies one registry chain, starting at registryRoot and following prev_id through dsFrom.
    ''' Example: R.prev=P1 and P1.prev=P2 give R', then P1' with next R' and root R', then P2' with
    ''' next P1' and root R'. The first new row becomes the chain's root.
    ''' </summary>
    Friend Shared Sub CopyCreditorRegistriesByRootId(ByVal dao As CreditorRegistryDAO,
                                                     ByVal dsFrom As CreditorRegistryDS,
                                                     ByVal dsTo As CreditorRegistryDS,
                                                     ByVal registryRoot As CreditorRegistryDS.CreditorRegistryRow,
                                                     ByVal manproc_id As Guid,
                                                     Optional ByVal building_id As Guid = Nothing,
                                                     Optional ByVal tr As IDbTransaction = Nothing,
                                                     Optional ByVal newQueue As Byte = Nothing,
                                                     Optional ByVal newPart As Byte = Nothing, _
                                                     Optional ByRef registryIdDictionary As Dictionary(Of Guid, Guid) = Nothing)
        Dim newRegistryRow As CreditorRegistryDS.CreditorRegistryRow = CreditorRegistryBO.NewCreditorRegistryRow(dsTo)
        Copy(registryRoot, newRegistryRow, manproc_id, building_id, newQueue, newPart, tr)

        dsTo.CreditorRegistry.AddCreditorRegistryRow(newRegistryRow)
        ' _new_id mirrors the generated registry_id, so later steps can read the new id together
        ' with _old_id.
        newRegistryRow._new_id = newRegistryRow.registry_id
        If registryIdDictionary IsNot Nothing Then
            ' Dictionary.Add throws if an old registry id is already mapped, so each old registry
            ' may be copied only once per dictionary.
            registryIdDictionary.Add(registryRoot.registry_id, newRegistryRow.registry_id)
        End If

        ' Update is called after each added row, so rows are written one at a time in chain order.
        ' Only pending changes are sent, because the adapter accepts each batch once it is
        ' written.
        dao.oleDBDA.Update(dsTo)

        ' Runs once, right after the root insert. updatePrevCommand runs once, after the whole
        ' chain is written.
        dao.updateIsRootCommand.ExecuteNonQuery()

        Dim currentOldRegistryRow As CreditorRegistryDS.CreditorRegistryRow = registryRoot
        Dim currentNewRegistryRow As CreditorRegistryDS.CreditorRegistryRow = newRegistryRow
        Dim root_id As Guid = newRegistryRow._new_id
        'копируем остальные контрагенства и обновляем старые
        Do Until currentOldRegistryRow.Isprev_idNull
            ' Finds the older row in dsFrom through the current row's prev_id. Only rows loaded
            ' into dsFrom can be found.
            currentOldRegistryRow = dsFrom.CreditorRegistry.Where(Function(row) (row.registry_id = currentOldRegistryRow.prev_id)).ElementAtOrDefault(0)
            newRegistryRow = CreditorRegistryBO.NewCreditorRegistryRow(dsTo)
            Copy(currentOldRegistryRow, newRegistryRow, manproc_id, building_id, newQueue, newPart, tr)
            If registryIdDictionary IsNot Nothing Then
                registryIdDictionary.Add(currentOldRegistryRow.registry_id, newRegistryRow.registry_id)
            End If

            dsTo.CreditorRegistry.AddCreditorRegistryRow(newRegistryRow)
            newRegistryRow._new_id = newRegistryRow.registry_id
            ' Each new row links forward to the new row written before it. prev_id is not set in
            ' this loop.
            newRegistryRow.next_id = currentNewRegistryRow._new_id
            newRegistryRow.root_id = root_id
            dao.oleDBDA.Update(dsTo)
            currentNewRegistryRow = newRegistryRow
        Loop
        dao.updatePrevCommand.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Copies one claim chain under registry_id. When a previous claim is not in dsFrom, it reads
    ''' that claim from the database. The copy then goes under the new version of that claim's
    ''' registry, looked up in registryIdDictionary.
    ''' </summary>
    Private Shared Sub CopyClaimsByRootId(ByVal dao As CreditorClaimDAO,
                                          ByVal dsFrom As CreditorRegistryDS,
                                          ByVal dsTo As CreditorRegistryDS,
                                          ByVal claimRoot As CreditorRegistryDS.CreditorClaimRow,
                                          ByVal registry_id As Guid,
                                          ByVal local_trans As IDbTransaction,
                                          ByVal registryIdDictionary As Dictionary(Of Guid, Guid),
                                          Optional ByVal availabeLinkMortagagePropForNewProc As Boolean = False,
                                          Optional ByVal moveToUD As Boolean = False)
        Dim newClaimRow = CreditorClaimBO.NewCreditorClaimRow(dsTo)
        Copy(claimRoot, newClaimRow, registry_id, availabeLinkMortagagePropForNewProc)

        If Not claimRoot.Isclaim_ref_idNull Then
            ' Points the reference at the copy of the referenced claim. If several copied rows
            ' share that _old_id, the last one wins, and if none does, the value stays as Copy set
            ' it.
            For Each newClaimRootRow In dsTo.CreditorClaim.Where(Function(row) row._old_id = claimRoot.claim_ref_id)
                newClaimRow.claim_ref_id = newClaimRootRow._new_id
            Next

        End If

        Dim newCurrentRegistryDS As CreditorRegistryDS = New CreditorRegistryDS()

        CreditorClaimHistoryBO.GetListByClaimID(claimRoot.claim_id, [Date].MaxValue, dsFrom, local_trans)

        dsTo.CreditorClaim.AddCreditorClaimRow(newClaimRow)
        newClaimRow._new_id = newClaimRow.claim_id
        ' The new row refers to itself as root, which marks it as the start of the new chain.
        newClaimRow.root_id = newClaimRow.claim_id
        dsTo.Merge(dsTo.CreditorClaim)

        dao.oleDBDA.Update(dsTo)
        dao.updateIsRootCommand.ExecuteNonQuery()

        Dim currentOldClaimRow As CreditorRegistryDS.CreditorClaimRow = claimRoot
        Dim currentNewClaimRow As CreditorRegistryDS.CreditorClaimRow = newClaimRow
        Dim root_id As Guid = newClaimRow._new_id
        ' The walk ends when the current claim has no prev_id, or when the previous claim is found
        ' neither in dsFrom nor in the database.
        Do While currentOldClaimRow IsNot Nothing AndAlso (Not currentOldClaimRow.Isprev_idNull)
            Dim prevClaim As CreditorRegistryDS.CreditorClaimRow = currentOldClaimRow
            currentOldClaimRow = dsFrom.CreditorClaim.Where(Function(claimRow) ((claimRow.claim_id = currentOldClaimRow.prev_id))).ElementAtOrDefault(0)
            ' The previous claim is not among the rows loaded for this registry, so it is looked
            ' up directly.
            If currentOldClaimRow Is Nothing Then
                'проверяем распоряжение выдела
                currentOldClaimRow = CreditorClaimBO.GetById(prevClaim.prev_id, local_trans)
                If Not currentOldClaimRow Is Nothing Then
                    ' If that claim's registry was not copied, no row is written, but the walk
                    ' continues from it. The next copy then links to the last row that was
                    ' written.
                    If registryIdDictionary.ContainsKey(currentOldClaimRow.registry_id) Then
                        Dim registry_id_tmp As Guid = registryIdDictionary.Item(currentOldClaimRow.registry_id)
                        newClaimRow = CreditorClaimBO.NewCreditorClaimRow(dsTo)
                        Copy(currentOldClaimRow, newClaimRow, registry_id_tmp, availabeLinkMortagagePropForNewProc)
                        dsTo.CreditorClaim.AddCreditorClaimRow(newClaimRow)
                        newClaimRow._new_id = newClaimRow.claim_id
                        newClaimRow.next_id = currentNewClaimRow._new_id
                        newClaimRow.root_id = root_id
                        dao.oleDBDA.Update(dsTo)
                        currentNewClaimRow = newClaimRow
                    End If
                Else
                    Exit Do
                End If
            Else
                ' The usual case: the previous claim is in dsFrom and is copied under the same new
                ' registry.
                newClaimRow = CreditorClaimBO.NewCreditorClaimRow(dsTo)
                Copy(currentOldClaimRow, newClaimRow, registry_id, availabeLinkMortagagePropForNewProc)
                dsTo.CreditorClaim.AddCreditorClaimRow(newClaimRow)
                newClaimRow._new_id = newClaimRow.claim_id
                newClaimRow.next_id = currentNewClaimRow._new_id
                newClaimRow.root_id = root_id
                dao.oleDBDA.Update(dsTo)
                currentNewClaimRow = newClaimRow
            End If
        Loop
        dao.updatePrevCommand.ExecuteNonQuery()
    End Sub


    ''' <summary>
    ''' Copies one history chain the same way as the registry chains. Every copied row is tied to
    ''' the new claim_id passed in, and rows are written one by one with a single root update and a
    ''' single prev update.
    ''' </summary>
    Private Shared Sub CopyHistoriesByRootId(ByVal dao As CreditorClaimHistoryDAO,
                                             ByVal dsFrom As CreditorRegistryDS,
                                             ByVal dsTo As CreditorRegistryDS,
                                             ByVal historyRoot As CreditorRegistryDS.CreditorClaimHistoryRow,
                                             ByVal claim_id As Guid)
        Dim currentOldRow As CreditorRegistryDS.CreditorClaimHistoryRow
        Dim newHistoryRow As CreditorRegistryDS.CreditorClaimHistoryRow = CreditorClaimHistoryBO.NewCreditorClaimHistoryRow(dsTo)
        Copy(historyRoot, newHistoryRow, claim_id)
        dsTo.CreditorClaimHistory.AddCreditorClaimHistoryRow(newHistoryRow)
        newHistoryRow._new_id = newHistoryRow.hist_id
        dsTo.Merge(dsTo.CreditorClaimHistory.GetChanges(DataRowState.Added))

        dao.oleDBDA.Update(dsTo)
        dao.UpdateIsRootCommand.ExecuteNonQuery()

        currentOldRow = historyRoot
        Dim currentNewRow As CreditorRegistryDS.CreditorClaimHistoryRow = newHistoryRow
        Dim root_id As Guid = newHistoryRow._new_id
        ' Each step looks up the older history row by prev_id in dsFrom, which holds only the
        ' histories loaded for the current claim.
        Do Until currentOldRow.Isprev_idNull
            currentOldRow = dsFrom.CreditorClaimHistory.Where(Function(row) (row.hist_id = currentOldRow.prev_id)).ElementAtOrDefault(0)
            newHistoryRow = CreditorClaimHistoryBO.NewCreditorClaimHistoryRow(dsTo)
            Copy(currentOldRow, newHistoryRow, claim_id)
            dsTo.CreditorClaimHistory.AddCreditorClaimHistoryRow(newHistoryRow)
            newHistoryRow._new_id = newHistoryRow.hist_id
            newHistoryRow.next_id = currentNewRow._new_id
            newHistoryRow.root_id = root_id
            dao.oleDBDA.Update(dsTo)
            currentNewRow = newHistoryRow
        Loop
        dao.UpdatePrevCommand.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Copies one pawn chain of a claim in the same pattern, with every copy attached to the new
    ''' claim_id.
    ''' </summary>
    Private Shared Sub CopyPawnsByRootId(ByVal dao As CreditorClaimPawnDAO,
                                         ByVal dsFrom As CreditorRegistryDS,
                                         ByVal dsTo As CreditorRegistryDS,
                                         ByVal pawnRoot As CreditorRegistryDS.CreditorClaimPawnRow,
                                         ByVal claim_id As Guid)
        Dim currentOldRow As CreditorRegistryDS.CreditorClaimPawnRow
        Dim newPawnRow As CreditorRegistryDS.CreditorClaimPawnRow = CreditorClaimPawnBO.NewCreditorClaimPawnRow(dsTo)
        Copy(pawnRoot, newPawnRow, claim_id)
        dsTo.CreditorClaimPawn.AddCreditorClaimPawnRow(newPawnRow)
        newPawnRow._new_id = newPawnRow.pawn_id
        dsTo.Merge(dsTo.CreditorClaimPawn)

        dao.oleDBDA.Update(dsTo)
        dao.UpdateIsRootCommand.ExecuteNonQuery()

        currentOldRow = pawnRoot
        Dim currentNewRow As CreditorRegistryDS.CreditorClaimPawnRow = newPawnRow
        Dim root_id As Guid = newPawnRow._new_id
        ' The walk continues until a pawn without prev_id is reached. New rows link forward
        ' through next_id to the previous copy and share the new root id.
        Do Until currentOldRow.Isprev_idNull
            currentOldRow = dsFrom.CreditorClaimPawn.Where(Function(row) (row.pawn_id = currentOldRow.prev_id)).ElementAtOrDefault(0)
            newPawnRow = CreditorClaimPawnBO.NewCreditorClaimPawnRow(dsTo)
            Copy(currentOldRow, newPawnRow, claim_id)
            dsTo.CreditorClaimPawn.AddCreditorClaimPawnRow(newPawnRow)
            newPawnRow._new_id = newPawnRow.pawn_id
            newPawnRow.next_id = currentNewRow._new_id
            newPawnRow.root_id = root_id
            dao.oleDBDA.Update(dsTo)
            currentNewRow = newPawnRow
        Loop
        dao.UpdatePrevCommand.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Copies incoming mail, then outgoing mail registries, then outgoing mail using the registry
    ''' id map, and collects old-to-new id maps along the way. Reply ids are repointed only after
    ''' both directions are copied, because each direction's replies refer to ids in the other
    ''' direction's map.
    ''' </summary>
    Private Shared Sub DuplicateMail(ByVal oldManProcId As Guid,
                                     ByVal newManProcId As Guid,
                                     ByVal dao As ManagerProcedureDAO,
                                     ByVal localTrans As IDbTransaction,
                                     Optional ByVal newRegistryDS As CreditorRegistryDS = Nothing)
        Dim mailInIdDictionary As New Dictionary(Of Guid, Guid)
        DuplicateMailIn(oldManProcId, newManProcId, dao, localTrans, mailInIdDictionary, newRegistryDS)

        Dim mailOutRegistryDictionary As New Dictionary(Of Guid, Guid)
        DuplicateMailOutRegistry(oldManProcId, newManProcId, dao, localTrans, mailOutRegistryDictionary)

        Dim mailOutDictionary As New Dictionary(Of Guid, Guid)
        DuplicateMailOut(oldManProcId, newManProcId, dao, localTrans, mailOutRegistryDictionary, mailOutDictionary)

        UpdateMailOutReplyId(newManProcId, localTrans, mailInIdDictionary)

        UpdateMailInReplyId(newManProcId, localTrans, mailOutDictionary)

        DuplicateMailOther(oldManProcId, newManProcId, dao, localTrans)

    End Sub

#End Region

End Class
End Namespace
