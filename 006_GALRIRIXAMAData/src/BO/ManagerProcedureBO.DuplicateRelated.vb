' Copies everything attached to one manager procedure into another inside a single ReadCommitted
' transaction, committing only if every step succeeds and otherwise rolling back and rethrowing as
' BOException. DuplicateRelated drives the copy, and the steps run in a fixed order because later
' steps read what earlier ones produced. Most helpers follow one pattern: fill a dataset of the
' old procedure's rows through a DAO adapter bound to the transaction, then run a reusable move
' command on ManagerProcedureDAO that takes a fresh id, the new procedure id and the old row's id.
' Old-to-new id maps travel between steps in newClaimByOld, in the _newItemId/_oldItemId fields of
' rows merged into newItemListDS, and in shared CreditorRegistryDS instances.
#Region "Imports"

Imports AMA.Common
Imports System.Data.SqlClient
Imports System.Data
Imports GALRIRIX.AMA.Data.DAO
Imports AMA.Data
Imports GALRIRIX.AMA.Data.BO.FileStorage
Imports AMA.Filters
Imports AMA.Data.L4NUtils
Imports AMA.Domain
Imports AMA.DBHelpers
Imports System.Linq
Imports GALRIRIX.AMA.Data.Model
Imports AMA.EFRSB.DB
Imports AMA.EFRSB.DB.DAO
Imports AMA.EFRSB.DB.Datasets
Imports AMA.MoveProcedure


#End Region

Namespace BO
Partial Public Class ManagerProcedureBO
  ''' <summary>
  ''' Entry point for the copy. The optional newManProcRow switches on the steps that need the new
  ''' procedure's own row: creating and copying EFRSB demands, and copying prosecution data.
  ''' </summary>
  Public Shared Sub DuplicateRelated(ByVal OldManProcId As Guid, ByVal NewManProcId As Guid, Optional ByVal newManProcRow As ManagerProcedureDS.ManagerProcedureRow = Nothing)
    Dim dao As DAO.ManagerProcedureDAO
    Dim tr As IDbTransaction = Nothing
    Try
      dao = New DAO.ManagerProcedureDAO(DB.g_Connection)

      ' Every helper gets this transaction, and each command is bound to it, so a failure at any
      ' step leaves no partly copied procedure behind.
      tr = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
      ' Checked against the new procedure before anything is copied; the result is passed only to
      ' queues 11, 13, 14 and 15 further down, while queue 12 always gets False.
      Dim availableForThisProcedure = ItemListCreditorClaim.Controllers.ItemListCreditorClaimController.CheckAvailableForThisProcedureByManProcId(NewManProcId, tr)

      ' Runs before DuplicateKMObjects, and both select the old procedure's DeptorsProperty rows
      ' with SelectAllCommand, so each property row goes through two different move commands.
      DuplicateDeptorProperty(OldManProcId, NewManProcId, dao, tr)
      Dim newItemListDS = New ItemListDS()
      ' Besides copying debts, groups, items and property, this fills newItemListDS with the old
      ' system-group item rows (which carry their new ids) and the old groups;
      ' DuplicatePersonalItem and DuplicateItemListCreditorClaim both use it later.
      DuplicateKMObjects(OldManProcId, NewManProcId, dao, tr, newItemListDS)

      Dim man_proc_ds As ManagerProcedureDS
      ' Read inside the transaction; its first row decides both the RD personal-item step and,
      ' when newManProcRow is given, the prosecution step.
      man_proc_ds = GetByManProcId(OldManProcId, tr)

      ' Collects the old-claim-id to new-claim-id pairs returned by the queue copies below;
      ' CopyEfrsbDemand uses it to point copied demands at the new claims.
      Dim newClaimByOld = New Dictionary(Of Guid, Guid)
      Dim newRegistryForCreditorQueue As CreditorRegistryDS = New CreditorRegistryDS

      ' Each call copies one combination of the two numeric arguments, passes False as the last
      ' flag and appends the new registry rows to the shared newRegistryForCreditorQueue, which
      ' later feeds the personal-item, building and mail steps.
      newClaimByOld.AddRange(DuplicateCreditorQueue(OldManProcId, NewManProcId, 1, 1, tr, newRegistryForCreditorQueue, False))
      newClaimByOld.AddRange(DuplicateCreditorQueue(OldManProcId, NewManProcId, 2, 1, tr, newRegistryForCreditorQueue, False))
      newClaimByOld.AddRange(DuplicateCreditorQueue(OldManProcId, NewManProcId, 10, 1, tr, newRegistryForCreditorQueue, False))
      newClaimByOld.AddRange(DuplicateCreditorQueue(OldManProcId, NewManProcId, 10, 2, tr, newRegistryForCreditorQueue, False))
      newClaimByOld.AddRange(DuplicateCreditorQueue(OldManProcId, NewManProcId, 10, 4, tr, newRegistryForCreditorQueue, False))
      newClaimByOld.AddRange(DuplicateCreditorQueue(OldManProcId, NewManProcId, 3, 1, tr, newRegistryForCreditorQueue, False))
      newClaimByOld.AddRange(DuplicateCreditorQueue(OldManProcId, NewManProcId, 3, 2, tr, newRegistryForCreditorQueue, False))
      newClaimByOld.AddRange(DuplicateCreditorQueue(OldManProcId, NewManProcId, 3, 4, tr, newRegistryForCreditorQueue, False))
      newClaimByOld.AddRange(DuplicateCreditorQueue(OldManProcId, NewManProcId, 41, 1, tr, newRegistryForCreditorQueue, False))
      newClaimByOld.AddRange(DuplicateCreditorQueue(OldManProcId, NewManProcId, 42, 1, tr, newRegistryForCreditorQueue, False))
      newClaimByOld.AddRange(DuplicateCreditorQueue(OldManProcId, NewManProcId, 43, 1, tr, newRegistryForCreditorQueue, False))
      newClaimByOld.AddRange(DuplicateCreditorQueue(OldManProcId, NewManProcId, 43, 2, tr, newRegistryForCreditorQueue, False))
      newClaimByOld.AddRange(DuplicateCreditorQueue(OldManProcId, NewManProcId, 43, 3, tr, newRegistryForCreditorQueue, False))
      newClaimByOld.AddRange(DuplicateCreditorQueue(OldManProcId, NewManProcId, 43, 4, tr, newRegistryForCreditorQueue, False))
      newClaimByOld.AddRange(DuplicateCreditorQueue(OldManProcId, NewManProcId, 44, 1, tr, newRegistryForCreditorQueue, False))
      newClaimByOld.AddRange(DuplicateCreditorQueue(OldManProcId, NewManProcId, 44, 2, tr, newRegistryForCreditorQueue, False))
      newClaimByOld.AddRange(DuplicateCreditorQueue(OldManProcId, NewManProcId, 44, 3, tr, newRegistryForCreditorQueue, False))
      newClaimByOld.AddRange(DuplicateCreditorQueue(OldManProcId, NewManProcId, 44, 4, tr, newRegistryForCreditorQueue, False))

      ' Named local for queue 50, copied with second arguments 1 through 4 like the queues above,
      ' and its maps also go into newClaimByOld.
      Dim noRegCreditors As Byte = 50
      newClaimByOld.AddRange(DuplicateCreditorQueue(OldManProcId, NewManProcId, noRegCreditors, 1, tr, newRegistryForCreditorQueue, False))
      newClaimByOld.AddRange(DuplicateCreditorQueue(OldManProcId, NewManProcId, noRegCreditors, 2, tr, newRegistryForCreditorQueue, False))
      newClaimByOld.AddRange(DuplicateCreditorQueue(OldManProcId, NewManProcId, noRegCreditors, 3, tr, newRegistryForCreditorQueue, False))
      newClaimByOld.AddRange(DuplicateCreditorQueue(OldManProcId, NewManProcId, noRegCreditors, 4, tr, newRegistryForCreditorQueue, False))

      ' If the old procedure row is not found, the RD personal-item step is skipped without error.
      If man_proc_ds.ManagerProcedure.Count > 0 Then
        Dim man_proc_row As ManagerProcedureDS.ManagerProcedureRow = man_proc_ds.ManagerProcedure.Item(0)
        ' Matches a procedure whose type is RD or whose non-null parent is RD; a null p_parent_id
        ' is tested first so the parent comparison never reads a null field.
        If man_proc_row.procedure_id = DBCommon.GetGuid(DBCommon.ManagerProcedureType.RD) OrElse (Not man_proc_row.Isp_parent_idNull() AndAlso man_proc_row.p_parent_id = DBCommon.GetGuid(DBCommon.ManagerProcedureType.RD)) Then
          DuplicatePersonalItem(OldManProcId, NewManProcId, dao, tr, newRegistryForCreditorQueue, newItemListDS)
        End If
      End If

      ' Queues 11 to 15 use their own registry dataset and their returned maps are dropped, so
      ' EFRSB demands tied to claims in these queues are not carried over by CopyEfrsbDemand; the
      ' dataset is handed to DuplicateItemListCreditorClaim at the end.
      Dim newRegistryDS As CreditorRegistryDS
      newRegistryDS = New CreditorRegistryDS
      DuplicateCreditorQueue(OldManProcId, NewManProcId, 11, 0, tr, newRegistryDS, availableForThisProcedure)
      DuplicateCreditorQueue(OldManProcId, NewManProcId, 12, 0, tr, newRegistryDS, False)
      DuplicateCreditorQueue(OldManProcId, NewManProcId, 13, 0, tr, newRegistryDS, availableForThisProcedure)
      DuplicateCreditorQueue(OldManProcId, NewManProcId, 14, 0, tr, newRegistryDS, availableForThisProcedure)
      DuplicateCreditorQueue(OldManProcId, NewManProcId, 15, 0, tr, newRegistryDS, availableForThisProcedure)

      ' Building creditors are appended to newRegistryForCreditorQueue, the same dataset filled by
      ' the first group of queues.
      DuplicateBuildingCreditor(OldManProcId, NewManProcId, dao, tr, newRegistryForCreditorQueue)
      ' DuplicateTeam looks up claims already present in the new procedure, so it has to run after
      ' all claim copies above.
      DuplicateTeam(OldManProcId, NewManProcId, dao, tr)
      DuplicateRepresentative(OldManProcId, NewManProcId, dao, tr)

      DuplicateMail(OldManProcId, NewManProcId, dao, tr, newRegistryForCreditorQueue)
      DuplicateAppointments(OldManProcId, NewManProcId, dao, tr)
      ItemListCreditorClaim.Controllers.ItemListCreditorClaimController.DuplicateItemListCreditorClaim(OldManProcId, NewManProcId, dao, tr, newItemListDS, newRegistryDS)

      ' Creates the new procedure's own demand first, then clones the old procedure's demands with
      ' remapped claim ids.
      If newManProcRow IsNot Nothing Then
        CreateNewEfrsbDemand(newManProcRow, tr)
        CopyEfrsbDemand(OldManProcId, NewManProcId, newClaimByOld, tr)
      End If

      ' Runs whether or not newManProcRow is supplied, and receives the connection taken from the
      ' transaction itself.
      AllProcedureTypes.BO.ACAPStatementBO.CopyToAnotherProcedure(OldManProcId, NewManProcId, tr.Connection, tr)

      If newManProcRow IsNot Nothing Then
        ' Unlike the earlier Count check, this indexes row 0 directly, so an empty old dataset
        ' raises here and the whole copy is rolled back. The transaction argument is Nothing here,
        ' while CreateNewEfrsbDemand passes tr.
        Dim procType As DBCommon.ManagerProcedureType = DBCommon.GetProcedureType(man_proc_ds.ManagerProcedure(0).procedure_id, Nothing)
        If procType = DBCommon.ManagerProcedureType.KDL OrElse
            procType = DBCommon.ManagerProcedureType.KDP OrElse
            procType = DBCommon.ManagerProcedureType.KDV OrElse
            procType = DBCommon.ManagerProcedureType.KDLNK Then
          ' Constructed for the old procedure, then told to copy into the new one within the same
          ' transaction; only the four listed procedure types take this step.
          Dim prosecutionBO = New Global.AMA.Subsidiary.Data.BO.ProsecutionBO(DB.g_Connection, OldManProcId)
          prosecutionBO.CopyToNewProcedure(NewManProcId, tr)
        End If
      End If

      ' Reached only after every step above; any exception skips it.
      tr.Commit()
    Catch ex As Exception
      ' tr is still Nothing if the failure happened before BeginTransaction, so there is nothing
      ' to roll back in that case.
      If tr IsNot Nothing Then tr.Rollback()
      Throw New BOException("Ошибка при переносе процедуры", ex)
    End Try
  End Sub

  ''' <summary>
  ''' Deletes the procedure's demands with message_type 1 except those whose decree type is -1.
  ''' Since SQL's &lt;&gt; yields unknown for NULL, rows with a NULL decree type are kept as well.
  ''' </summary>
  Private Shared Sub DoDeleteOldEfrsbDemandInDB(manProcId As Guid, tr As IDbTransaction)
    Using cmd = DB.g_Connection.CreateCommand()
      cmd.CommandText = "DELETE FROM EfrsbDemand WHERE manager_procedure_id=@manager_procedure_id AND message_type=@message_type AND message_arbitral_decree_type<>@message_arbitral_decree_type"
      cmd.Transaction = tr
      cmd.AddParameterWithValue("@manager_procedure_id", manProcId, DbType.Guid)
      cmd.AddParameterWithValue("@message_type", CShort(1), DbType.Int16)
      cmd.AddParameterWithValue("@message_arbitral_decree_type", CShort(-1), DbType.Int16)
      cmd.ExecuteNonQuery()
    End Using
  End Sub

  ''' <summary>
  ''' The procedure type is resolved inside the transaction and, together with the new row,
  ''' determines the single demand row built by EfrsbDemandRowForMoveProcedure and inserted.
  ''' </summary>
  Private Shared Sub CreateNewEfrsbDemand(newManProcRow As ManagerProcedureDS.ManagerProcedureRow, tr As IDbTransaction)
    Dim procType As DBCommon.ManagerProcedureType = DBCommon.GetProcedureType(newManProcRow.procedure_id, tr)
    Dim newEfrsbDemandDS = New EfrsbDemandRowForMoveProcedure(newManProcRow, procType)
    DoInsertNewEfrsbDemandInDB(newEfrsbDemandDS, tr)
  End Sub

  ''' <summary>
  ''' Clones each demand of the old procedure with a new id and the new procedure id. A demand
  ''' without item_id is copied as is; one with item_id is copied only when newClaimByOld maps it.
  ''' For example, with map {A→B}, a demand on A becomes a demand on B and a demand on C is dropped.
  ''' </summary>
  Private Shared Sub CopyEfrsbDemand(oldManProcId As Guid, newManProcId As Guid, newClaimByOld As Dictionary(Of Guid, Guid), tr As IDbTransaction)
    Dim efrsbDao = New EfrsbDemandDAO(DB.g_Connection)
    Dim oldManProcEfrsbDemandDs = efrsbDao.DoSelectByManProcId(oldManProcId, Nothing, tr)
    If oldManProcEfrsbDemandDs.EfrsbDemand.Any Then
      Dim newManProcEfrsbDemandDs = New EfrsbDemandDS()
      For Each oldManProcEfrsbDemandRow In oldManProcEfrsbDemandDs.EfrsbDemand
        Dim newManProcEfrsbDemandRow = newManProcEfrsbDemandDs.EfrsbDemand.NewEfrsbDemandRow()
        ' Copies every column, including the old id and procedure id, which the next two lines
        ' overwrite.
        newManProcEfrsbDemandRow.ItemArray = oldManProcEfrsbDemandRow.ItemArray
        newManProcEfrsbDemandRow.id = Guid.NewGuid()
        newManProcEfrsbDemandRow.manager_procedure_id = newManProcId

        If Not newManProcEfrsbDemandRow.Isitem_idNull() Then
          ' Skipping here, before AddEfrsbDemandRow, leaves the unmapped row detached, so it never
          ' reaches the insert.
          If Not newClaimByOld.ContainsKey(newManProcEfrsbDemandRow.item_id) Then Continue For
          newManProcEfrsbDemandRow.item_id = newClaimByOld(newManProcEfrsbDemandRow.item_id)
        End If

        newManProcEfrsbDemandDs.EfrsbDemand.AddEfrsbDemandRow(newManProcEfrsbDemandRow)
      Next
      ' Avoids calling the insert when every demand was skipped.
      If newManProcEfrsbDemandDs.EfrsbDemand.Any Then
        efrsbDao.DoInsertCommand(newManProcEfrsbDemandDs, tr)
      End If
    End If
  End Sub

  ''' <summary>
  ''' Writes only these eight columns; any other EfrsbDemand column gets whatever the database
  ''' supplies for omitted columns.
  ''' </summary>
  Private Shared Sub DoInsertNewEfrsbDemandInDB(newManProcRow As EfrsbDemandRowForMoveProcedure, tr As IDbTransaction)
    Using cmd = DB.g_Connection.CreateCommand()
      cmd.CommandText = "INSERT INTO EfrsbDemand (id, manager_procedure_id, debtor_id, message_type, message_arbitral_decree_type, date_need_occurrence, date_estimated, item_type) " +
                        "VALUES (@id, @manager_procedure_id, @debtor_id, @message_type, @message_arbitral_decree_type, @date_need_occurrence, @date_estimated, @item_type)"
      cmd.Transaction = tr
      cmd.AddParameterWithValue("@id", newManProcRow.Id, DbType.Guid)
      cmd.AddParameterWithValue("@manager_procedure_id", newManProcRow.ManagerProcedureId, DbType.Guid)
      cmd.AddParameterWithValue("@debtor_id", newManProcRow.DebtorId, DbType.Guid)
      cmd.AddParameterWithValue("@message_type", newManProcRow.MessageType, DbType.Int16)
      cmd.AddParameterWithValue("@message_arbitral_decree_type", newManProcRow.MessageArbitralDecreeType, DbType.Int16)
      cmd.AddParameterWithValue("@date_need_occurrence", newManProcRow.DateNeedOccurrence, DbType.Date)
      cmd.AddParameterWithValue("@date_estimated", newManProcRow.DateEstimated, DbType.Date)
      cmd.AddParameterWithValue("@item_type", newManProcRow.ItemType, DbType.Int16)
      cmd.ExecuteNonQuery()
    End Using
  End Sub

  ''' <summary>
  ''' Copies each team link under a new team id, then reassigns the new procedure's claims that
  ''' still carry the old team id to the new one. This only finds claims once the creditor queues
  ''' and buildings have been copied, which DuplicateRelated ensures by calling it afterwards.
  ''' </summary>
  Private Shared Sub DuplicateTeam(ByVal OldManProcID As Guid, ByVal NewManProcID As Guid, ByVal dao As DAO.ManagerProcedureDAO, ByVal local_trans As IDbTransaction)
    Dim team_dao As New DAO.ManagerProcedureTeamDAO(DB.g_Connection)
    Dim team_ds As New ManagerProcedureTeamDS
    team_dao.oleDBDA.SelectCommand = team_dao.SelectByProcedure
    team_dao.oleDBDA.SelectCommand.Transaction = local_trans
    team_dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(OldManProcID))
    team_dao.oleDBDA.Fill(team_ds)

    For Each man_proc_team_row As ManagerProcedureTeamDS.ManagerProcedureTeamRow In team_ds.ManagerProcedureTeam
      Dim new_team_id As Guid = Guid.NewGuid
      dao.moveTeamCommand.Transaction = local_trans
      ' The move command lives on the shared DAO and is reused on every iteration and by other
      ' helpers, so its parameters are cleared each time; without this they would pile up across
      ' executions.
      dao.moveTeamCommand.Parameters.Clear()
      dao.moveTeamCommand.AddWithValue("@new_team_id", new_team_id)
      dao.moveTeamCommand.AddWithValue("@new_manproc_id", NewManProcID)
      dao.moveTeamCommand.AddWithValue("@old_team_id", man_proc_team_row.team_id)
      dao.moveTeamCommand.ExecuteNonQuery()

      ' Queried by the new procedure id and the old team id, that is, claims copied earlier whose
      ' team field still points at the old team.
      Dim CreditorRegistryDS As CreditorRegistryDS = CreditorClaimBO.GetByManProcIdAndTeamId(NewManProcID, man_proc_team_row.team_id, local_trans)
      Dim newCreditorRegistryDS As CreditorRegistryDS = CreditorRegistryDS.Copy()
      For Each CreditorClaimRow As CreditorRegistryDS.CreditorClaimRow In CreditorRegistryDS.CreditorClaim
        Dim old_row As CreditorRegistryDS.CreditorClaimRow = CreditorClaimRow
        CreditorClaimRow.man_proc_team_id = new_team_id
        CreditorClaimBO.Update(CreditorClaimRow, old_row, False, CreditorRegistryDS, local_trans, False)
      Next
    Next

  End Sub

  Private Shared Sub DuplicateDeptorProperty(ByVal OldManProcID As Guid, ByVal NewManProcID As Guid, ByVal dao As DAO.ManagerProcedureDAO, ByVal local_trans As IDbTransaction)
    Dim dept_property_dao As New DAO.DeptorsPropertyDAO(DB.g_Connection)
    Dim dept_property_ds As New DeptorsPropertyDS
    dept_property_dao.oleDBDA.SelectCommand = dept_property_dao.SelectAllCommand  'команда выборки объектов на ГЗ
    dept_property_dao.oleDBDA.SelectCommand.Transaction = local_trans
    dept_property_dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(OldManProcID))
    dept_property_dao.oleDBDA.Fill(dept_property_ds)

    For Each dept_property_row As DeptorsPropertyDS.DeptorsPropertyRow In dept_property_ds.DeptorsProperty
      dao.moveTeamCommand.Transaction = local_trans
      dao.moveTeamCommand.Parameters.Clear()
      dao.moveTeamCommand.AddWithValue("@new_team_id", DBCommon.DBValue(Guid.NewGuid))
      dao.moveTeamCommand.AddWithValue("@new_manproc_id", NewManProcID)
      dao.moveTeamCommand.AddWithValue("@old_team_id", dept_property_row.ID)
      dao.moveTeamCommand.ExecuteNonQuery()
    Next

  End Sub

  ''' <summary>
  ''' Copies each assembly representative of the old procedure under a fresh repr_id; no old-to-new
  ''' map is returned, so later steps cannot refer to the new representatives.
  ''' </summary>
  Private Shared Sub DuplicateRepresentative(ByVal OldManProcID As Guid, ByVal NewManProcID As Guid, ByVal dao As DAO.ManagerProcedureDAO, ByVal local_trans As IDbTransaction)
    Dim assembly_representative_dao As New DAO.AssemblyRepresentativeDAO(DB.g_Connection)
    Dim representative_ds As New AssemblyRepresentativeDS
    assembly_representative_dao.oleDBDA.SelectCommand = assembly_representative_dao.SelectForProcedure
    assembly_representative_dao.oleDBDA.SelectCommand.Transaction = local_trans
    assembly_representative_dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(OldManProcID))
    assembly_representative_dao.oleDBDA.Fill(representative_ds)

    For Each representative_row As AssemblyRepresentativeDS.AssemblyRepresentativeRow In representative_ds.AssemblyRepresentative
      dao.moveRepresentativeCommand.Transaction = local_trans
      dao.moveRepresentativeCommand.Parameters.Clear()
      dao.moveRepresentativeCommand.AddWithValue("@repr_id", DBCommon.DBValue(Guid.NewGuid))
      dao.moveRepresentativeCommand.AddWithValue("@new_manproc_id", NewManProcID)
      dao.moveRepresentativeCommand.AddWithValue("@old_repr_id", representative_row.repr_id)
      dao.moveRepresentativeCommand.ExecuteNonQuery()
    Next

  End Sub


  ''' <summary>
  ''' For each building: copies the building under a new id, loads the old procedure's registry rows
  ''' tied to that building, and hands them to DuplicateCreditor with the new building id so the
  ''' copied claims attach to the copied building. New claims are appended to newRegistryDS.
  ''' </summary>
  Private Shared Sub DuplicateBuildingCreditor(ByVal OldManProcID As Guid, ByVal NewManProcID As Guid, ByVal dao As DAO.ManagerProcedureDAO, ByVal local_trans As IDbTransaction,
                                               Optional ByVal newRegistryDS As CreditorRegistryDS = Nothing)
    Dim building_dao As New DAO.BuildingDAO(DB.g_Connection)
    Dim building_ds As New BuildingDS
    building_dao.oleDBDA.SelectCommand = building_dao.SelectByManProcID
    building_dao.oleDBDA.SelectCommand.Transaction = local_trans
    building_dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(OldManProcID))
    building_dao.oleDBDA.Fill(building_ds)

    For Each building_row As BuildingDS.BuildingRow In building_ds.Building
      Dim old_building_id As Guid = building_row.building_id
      Dim new_building_id As Guid = Guid.NewGuid
      dao.moveBuildingCommand.Transaction = local_trans
      dao.moveBuildingCommand.Parameters.Clear()
      dao.moveBuildingCommand.AddWithValue("@new_building_id", new_building_id)
      dao.moveBuildingCommand.AddWithValue("@new_manproc_id", NewManProcID)
      dao.moveBuildingCommand.AddWithValue("@old_building_id", old_building_id)
      dao.moveBuildingCommand.ExecuteNonQuery()

      ' A fresh dataset and DAO per building keep one building's claims from being passed again
      ' with the next building.
      Dim oldRegistryDS As New CreditorRegistryDS
      Dim creditor_registry_dao As New DAO.CreditorRegistryDAO(DB.g_Connection)
      creditor_registry_dao.oleDBDA.SelectCommand = creditor_registry_dao.selectBuildingsByIdBuildingCommand
      creditor_registry_dao.oleDBDA.SelectCommand.Transaction = local_trans
      creditor_registry_dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(OldManProcID))
      creditor_registry_dao.oleDBDA.SelectCommand.AddWithValue("@building_id", DBCommon.DBValue(old_building_id))
      creditor_registry_dao.oleDBDA.Fill(oldRegistryDS)

      DuplicateCreditor(oldRegistryDS, OldManProcID, NewManProcID, local_trans, new_building_id, newRegistryDS, False)
    Next

  End Sub

  ''' <summary>
  ''' Copies in four stages: debts, system-group items, custom groups with their items, and debtor
  ''' property. Custom groups come before their items because each item move needs the new group id.
  ''' </summary>
  Private Shared Sub DuplicateKMObjects(ByVal OldManProcID As Guid, ByVal NewManProcID As Guid, ByVal dao As DAO.ManagerProcedureDAO, ByVal local_trans As IDbTransaction, Optional ByVal newItemListDS As ItemListDS = Nothing)
    Dim item_group_dao As DAO.ItemGroupDAO = New DAO.ItemGroupDAO(DB.g_Connection)
    Dim deptors_debt_dao As DeptorsDebtDAO = New DAO.DeptorsDebtDAO(DB.g_Connection)

    'делаем дублирование долговых обязательств ---------------------------------
    Dim deptors_debt_ds As New DeptorsDebtDS
    deptors_debt_dao.oleDBDA.SelectCommand = deptors_debt_dao.SelectAllCommand
    deptors_debt_dao.oleDBDA.SelectCommand.Transaction = local_trans
    deptors_debt_dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(OldManProcID))
    deptors_debt_dao.oleDBDA.Fill(deptors_debt_ds)

    For Each debtor_debt_row As DeptorsDebtDS.DeptorsDebtRow In deptors_debt_ds.DeptorsDebt
      Dim new_debtor_debt_id As Guid = Guid.NewGuid
      Dim old_debtor_debt_id As Guid = debtor_debt_row.ID
      dao.moveDebtsCommand.Transaction = local_trans
      dao.moveDebtsCommand.Parameters.Clear()
      dao.moveDebtsCommand.AddWithValue("@new_ID", new_debtor_debt_id)
      dao.moveDebtsCommand.AddWithValue("@new_manproc_id", NewManProcID)
      dao.moveDebtsCommand.AddWithValue("@old_ID", old_debtor_debt_id)
      dao.moveDebtsCommand.ExecuteNonQuery()
    Next

    'делаем дублирование системных групп ---------------------------------------
    Dim item_list_dao As DAO.ItemListDAO =
        New DAO.ItemListDAO(DB.g_Connection)
    Dim item_list_ds As New ItemListDS
    item_list_dao.oleDBDA.SelectCommand = item_list_dao.selectBySystemGroupCommand
    item_list_dao.oleDBDA.SelectCommand.Transaction = local_trans
    item_list_dao.oleDBDA.SelectCommand.AddWithValue("@old_manproc_id",
                                                     DBCommon.DBValue(OldManProcID))
    item_list_dao.oleDBDA.Fill(item_list_ds)

    For Each item_list_row As ItemListDS.ItemListRow In item_list_ds.ItemList
      ' The old and new item ids are stored on the row itself; once the rows are merged into
      ' newItemListDS at the end, later steps can translate old item ids through them.
      item_list_row._newItemId = Guid.NewGuid
      item_list_row._oldItemId = item_list_row.item_id
      dao.moveItemsCommand.Transaction = local_trans
      dao.moveItemsCommand.Parameters.Clear()
      dao.moveItemsCommand.AddWithValue("@new_item_id", item_list_row._newItemId)
      dao.moveItemsCommand.AddWithValue("@new_manproc_id", NewManProcID)
      dao.moveItemsCommand.AddWithValue("@old_item_id", item_list_row._oldItemId)
      dao.moveItemsCommand.ExecuteNonQuery()
    Next

    'делаем дублирование пользовательских групп ---------------------------------------
    Dim item_group_ds As New ItemGroupDS
    item_group_dao.oleDBDA.SelectCommand = item_group_dao.SelectAllCommand
    item_group_dao.oleDBDA.SelectCommand.Transaction = local_trans
    item_group_dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(OldManProcID))
    ' The same old procedure id is bound under two parameter names that the select command
    ' expects.
    item_group_dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id2", DBCommon.DBValue(OldManProcID))
    item_group_dao.oleDBDA.Fill(item_group_ds)

    ' Keeps only groups whose iscustom is non-null and non-zero; for example, iscustom 1 is copied
    ' here, while 0 or NULL is not.
    Dim rows As DataRow() = item_group_ds.ItemGroup.Select("iscustom<>0 AND Not iscustom is null")

    For i = 0 To rows.Length - 1
      Dim old_group_id As Guid = DirectCast(rows(i), ItemGroupDS.ItemGroupRow).group_id
      dao.moveCustomGroupCommand.Transaction = local_trans
      dao.moveCustomGroupCommand.Parameters.Clear()
      Dim new_group_id As Guid = Guid.NewGuid
      dao.moveCustomGroupCommand.AddWithValue("@new_group_id", new_group_id)
      dao.moveCustomGroupCommand.AddWithValue("@new_manproc_id", DBCommon.DBValue(NewManProcID))
      dao.moveCustomGroupCommand.AddWithValue("@old_group_id", old_group_id)
      dao.moveCustomGroupCommand.ExecuteNonQuery()

      ' Declared As Object, so the later item_list.ItemList access is late-bound and depends on
      ' Option Strict being off.
      Dim item_list As Object = New ItemListDS()
      item_list_dao = New DAO.ItemListDAO(DB.g_Connection)
      item_list_dao.oleDBDA.SelectCommand = item_list_dao.selectGroupCommand
      item_list_dao.oleDBDA.SelectCommand.Transaction = local_trans
      item_list_dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", OldManProcID)
      item_list_dao.oleDBDA.SelectCommand.AddWithValue("@group_id", old_group_id)
      item_list_dao.oleDBDA.Fill(item_list)


      ' The new ids of custom-group items are not stored, unlike system-group items, so they are
      ' not part of the map handed back to the caller.
      For Each item_list_row As ItemListDS.ItemListRow In item_list.ItemList
        Dim new_item_id As Guid = Guid.NewGuid
        Dim old_item_id = item_list_row.item_id
        dao.moveCustomItemsCommand.Transaction = local_trans
        dao.moveCustomItemsCommand.Parameters.Clear()
        dao.moveCustomItemsCommand.AddWithValue("@new_item_id", new_item_id)
        dao.moveCustomItemsCommand.AddWithValue("@new_manproc_id", NewManProcID)
        dao.moveCustomItemsCommand.AddWithValue("@new_group_id", new_group_id)
        dao.moveCustomItemsCommand.AddWithValue("@old_item_id", old_item_id)
        dao.moveCustomItemsCommand.AddWithValue("@old_group_id", old_group_id)
        dao.moveCustomItemsCommand.ExecuteNonQuery()
      Next
    Next
    ' дублирование имущества должников
    Dim property_dao As DAO.DeptorsPropertyDAO = New DAO.DeptorsPropertyDAO(DB.g_Connection)
    ' Selects the same rows as DuplicateDeptorProperty but moves them with movePropertyCommand
    ' under new ids.
    Dim property_ds As New DeptorsPropertyDS
    property_dao.oleDBDA.SelectCommand = property_dao.SelectAllCommand 'команда выборки объектов на ГЗ
    property_dao.oleDBDA.SelectCommand.Transaction = local_trans
    property_dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(OldManProcID))
    property_dao.oleDBDA.Fill(property_ds)

    For Each property_row As DeptorsPropertyDS.DeptorsPropertyRow In property_ds.DeptorsProperty
      Dim new_property_id As Guid = Guid.NewGuid
      Dim old_property_id As Guid = property_row.ID
      dao.movePropertyCommand.Transaction = local_trans
      dao.movePropertyCommand.Parameters.Clear()
      dao.movePropertyCommand.AddWithValue("@new_ID", new_property_id)
      dao.movePropertyCommand.AddWithValue("@new_manproc_id", NewManProcID)
      dao.movePropertyCommand.AddWithValue("@old_ID", old_property_id)
      dao.movePropertyCommand.ExecuteNonQuery()
    Next

    ' Only system-group item rows (with their id pairs) and the groups fetched for the old
    ' procedure are merged; custom-group items stay in the per-group local dataset.
    If Not newItemListDS Is Nothing Then
      newItemListDS.Merge(item_list_ds)
      newItemListDS.Merge(item_group_ds)
    End If
  End Sub

    Private Shared Sub MoveAccountTransactionWithItem(ByVal accountTransactionDS As AccountDS, ByVal newItemId As Guid, ByVal NewManProcID As Guid, ByVal dao As DAO.ManagerProcedureDAO, ByVal local_trans As IDbTransaction, Optional ByVal isDebtorDebtKM As Boolean = False)
    End Sub


End Class

End Namespace
