' Reads, numbers, edits and deletes creditor registry rows. Each call builds a CreditorRegistryDAO
' on the shared g_Connection, or on a passed connection, picks one of its commands, binds
' parameters and then either fills a CreditorRegistryDS or runs a scalar or non-query. Registry
' rows form a history chain: the current row has root_id equal to registry_id, older archive rows
' carry that root_id and link through prev_id and next_id, and Update, UpdateArch and Delete keep
' these links consistent. GetList2 builds a display list from many GetList calls plus percent
' rows, then may compute sums and row states. Methods that take an optional transaction commit
' only a transaction they opened themselves, and failures surface as BOException.
Imports GALRIRIX.AMA.Data.DAO
Imports GALRIRIX.AMA.Domain
Imports GALRIRIX.AMA.Data.BO
Imports GALRIRIX.AMA.Data.Controllers
Imports GALRIRIX.AMA.Common
Imports System.Runtime.CompilerServices
Imports System.Text.RegularExpressions

Namespace BO
''' <summary>
''' All members are Shared and keep no state between calls; each method creates its own
''' CreditorRegistryDAO before touching its commands.
''' </summary>
Public Class CreditorRegistryBO

    ''' <summary>
    ''' Assigns a fresh Guid as registry_id but does not add the row to the table; the caller adds
    ''' it, as Update does right after copying the edited values in.
    ''' </summary>
    Public Shared Function NewCreditorRegistryRow(ByVal ds As CreditorRegistryDS) As CreditorRegistryDS.CreditorRegistryRow
        Dim row As CreditorRegistryDS.CreditorRegistryRow = ds.CreditorRegistry.NewCreditorRegistryRow()
        row.registry_id = System.Guid.NewGuid()
        Return row
    End Function

    ''' <summary>
    ''' Loads the row whose registry_id matches into ds. Without a caller transaction it opens a
    ''' ReadCommitted one on g_Connection just for this read and commits it after Fill; with one, it
    ''' only enlists the command and leaves the commit to the caller. Delete, GetPrev and GetNext
    ''' rely on it to fetch chain neighbours.
    ''' </summary>
    Public Shared Sub GetById(ByVal RegistryID As Guid,
                              ByVal ds As CreditorRegistryDS,
                              Optional ByVal tr As IDbTransaction = Nothing)

        Dim dao As CreditorRegistryDAO = New CreditorRegistryDAO(g_Connection)
        Dim newTr As IDbTransaction
        If tr Is Nothing Then
            newTr = g_Connection.BeginTransaction(IsolationLevel.ReadCommitted)
        Else
            newTr = tr
        End If
        Try
            dao.oleDBDA.SelectCommand = dao.SelectCommand
            dao.oleDBDA.SelectCommand.Transaction = newTr

            ' Parameters are bound in the order the query expects. GetList rewrites filter
            ' parameter names to ? markers, which shows these commands use positional
            ' placeholders, so in every method here the order of AddWithValue calls must match the
            ' query text.
            dao.oleDBDA.SelectCommand.AddWithValue("@registry_id", DBCommon.DBValue(RegistryID))
            dao.oleDBDA.Fill(ds)

            ' Only a transaction opened above is committed here; a caller's transaction stays open
            ' for its further work.
            If (tr Is Nothing) Then
                newTr.Commit()
            End If
        Catch ex As Exception
            ' The rollback runs on newTr however it was obtained, so a failing read also rolls
            ' back a transaction passed in by the caller before the error is wrapped.
            newTr.Rollback()
            Throw New BOException("Ошибка при получении записи кредитора реестра", ex)
        Finally
        End Try

    End Sub

    ''' <summary>
    ''' Returns the first row loaded by GetById, or Nothing when no row has that id. GetById's
    ''' BOException is wrapped again here, so a database error reaches callers as two nested
    ''' BOExceptions.
    ''' </summary>
    Public Shared Function GetRegistryRowById(registryId As Guid, Optional tr As IDbTransaction = Nothing) As CreditorRegistryDS.CreditorRegistryRow
        Try
            Dim ds = New CreditorRegistryDS()
            GetById(registryId, ds, tr)

            If ds.CreditorRegistry.Count > 0 Then
                Return ds.CreditorRegistry(0)
            Else
                Return Nothing
            End If
        Catch ex As Exception
            Throw New BOException("Ошибка при получении записи кредитора в реестре", ex)
        End Try
    End Function

    ''' <summary>
    ''' Fills ds with the rows returned for the procedure. A passed connection replaces
    ''' g_Connection, and no transaction is attached to the command here.
    ''' </summary>
    Public Shared Sub GetAllByManProcId(ByVal manproc_id As Guid,
                                        ByVal ds As CreditorRegistryDS,
                                        Optional conn As IDbConnection = Nothing)
        Dim dao As CreditorRegistryDAO = Nothing
        Try
            If conn Is Nothing Then
                conn = g_Connection
            End If

            dao = New CreditorRegistryDAO(conn)
            dao.oleDBDA.SelectCommand = dao.selectAllByManProcIdCommand
            dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manproc_id))
            dao.oleDBDA.Fill(ds)
        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка кредиторов по процедуре", ex)
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' The DAO builds this command with manproc_id already inside it, so no parameter is added
    ''' here; the RTT variant below follows the same pattern with a different DAO command.
    ''' </summary>
    Public Shared Sub GetAllByManProcIdRTK(ByVal manproc_id As Guid,
                                           ByVal ds As CreditorRegistryDS)
        Dim dao As CreditorRegistryDAO = Nothing
        Try
            dao = New CreditorRegistryDAO(g_Connection)
            dao.oleDBDA.SelectCommand = dao.GetSelectAllByManProcIdRTKCommand(manproc_id)
            dao.oleDBDA.Fill(ds)
        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка кредиторов РТК по процедуре", ex)
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Same shape as GetAllByManProcIdRTK; only the DAO factory method that supplies the command
    ''' differs.
    ''' </summary>
    Public Shared Sub GetAllByManProcIdRTT(ByVal manproc_id As Guid,
                                           ByVal ds As CreditorRegistryDS)
        Dim dao As CreditorRegistryDAO = Nothing
        Try
            dao = New CreditorRegistryDAO(g_Connection)
            dao.oleDBDA.SelectCommand = dao.GetSelectAllByManProcIdRTTCommand(manproc_id)
            dao.oleDBDA.Fill(ds)
        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка кредиторов РТТ по процедуре", ex)
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Fills ds, then calls SetRegistryRowState with RegistryFilter.All, which sets _registry_state
    ''' on each row and may remove rows from ds; see that method for which states are removed under
    ''' which filter.
    ''' </summary>
    Public Shared Sub GetAllByManProcIdWithoutCurrent(ByVal manproc_id As Guid,
                                           ByVal ds As CreditorRegistryDS)
        Dim dao As CreditorRegistryDAO = Nothing
        Try
            dao = New CreditorRegistryDAO(g_Connection)
            dao.oleDBDA.SelectCommand = dao.selectAllByManProcIdWithoutCurrentCommand
            dao.oleDBDA.SelectCommand.Transaction = dao.trans
            dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manproc_id))
            dao.oleDBDA.Fill(ds)
            SetRegistryRowState(manproc_id, ds, RegistryFilter.All)
        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка кредиторов по процедуре", ex)
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Returns a new data set, never Nothing, with the rows matching procedure, contact, queue and
    ''' part; no match gives an empty table.
    ''' </summary>
    Public Shared Function GetRegistryByContactId(ByVal manproc_id As System.Guid, ByVal contact_id As System.Guid, ByVal queue As Byte, ByVal part As Byte) As CreditorRegistryDS
        Dim dao = New CreditorRegistryDAO(g_Connection)

        Dim resultDS = New CreditorRegistryDS

        Try

            dao.oleDBDA.SelectCommand = dao.selectRegistryByContactIdCommand
            dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manproc_id))
            dao.oleDBDA.SelectCommand.AddWithValue("@contact_id", DBCommon.DBValue(contact_id))
            dao.oleDBDA.SelectCommand.AddWithValue("@queue", DBCommon.DBValue(queue))
            dao.oleDBDA.SelectCommand.AddWithValue("@part", DBCommon.DBValue(part))

            dao.oleDBDA.Fill(resultDS)
            Return resultDS

        Catch ex As Exception
            Throw New BOException("Ошибка при получении записи кредитора реестра", ex)
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Like GetRegistryByContactId with an extra building condition; the building parameter is
    ''' bound between the procedure and contact ones to follow the query's placeholder order.
    ''' </summary>
    Public Shared Function GetRegistryByBuildingAndContactId(ByVal manprocId As Guid, ByVal buildingId As Guid, ByVal contactId As Guid, ByVal queue As Byte, ByVal part As Byte) As CreditorRegistryDS
        Dim dao = New CreditorRegistryDAO(g_Connection)

        Dim resultDS = New CreditorRegistryDS

        Try
            dao.oleDBDA.SelectCommand = dao.selectRegistryByBuildingAndContactIdCommand
            dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manprocId))
            dao.oleDBDA.SelectCommand.AddWithValue("@building_id", DBCommon.DBValue(buildingId))
            dao.oleDBDA.SelectCommand.AddWithValue("@contact_id", DBCommon.DBValue(contactId))
            dao.oleDBDA.SelectCommand.AddWithValue("@queue", DBCommon.DBValue(queue))
            dao.oleDBDA.SelectCommand.AddWithValue("@part", DBCommon.DBValue(part))

            dao.oleDBDA.Fill(resultDS)
            Return resultDS
        Catch ex As Exception
            Throw New BOException("Ошибка при получении записи кредитора реестра", ex)
        End Try
    End Function
    ''' <summary>
    ''' Loads registry rows for a claim group into a new data set with procedure, claim, group,
    ''' queue and part bound in exactly that order, claim before group.
    ''' </summary>
    Public Shared Function GetByClaimGroupIdWithoutCurrent(manproc_id As Guid, claim_group_id As Guid, claim_id As Guid, queue As Byte, part As Byte) As CreditorRegistryDS
        Try
            Dim daoReg = New CreditorRegistryDAO(g_Connection)

            Dim dsRegistry = New CreditorRegistryDS()

            daoReg.oleDBDA.SelectCommand = daoReg.selectByGroupIdWithoutCurrentCommand
            daoReg.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manproc_id))
            daoReg.oleDBDA.SelectCommand.AddWithValue("@claim_id", DBCommon.DBValue(claim_id))
            daoReg.oleDBDA.SelectCommand.AddWithValue("@claim_group_id", DBCommon.DBValue(claim_group_id))
            daoReg.oleDBDA.SelectCommand.AddWithValue("@queue", DBCommon.DBValue(queue))
            daoReg.oleDBDA.SelectCommand.AddWithValue("@part", DBCommon.DBValue(part))
            daoReg.oleDBDA.Fill(dsRegistry)

            Return dsRegistry

        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка связанных требований", ex)
        End Try
    End Function
    ''' <summary>
    ''' Fills ds with the creditor's rows for one building object. IsAll False appends a root-only
    ''' condition; this and every other method that appends text needs the DAO query to end in a
    ''' WHERE condition that an AND can extend.
    ''' </summary>
    Public Shared Sub GetByCreditorForBuildings(ByVal ManProcID As Guid,
                                                ByVal CreditorID As Guid,
                                                ByVal BuildingID As Guid,
                                                ByVal ds As CreditorRegistryDS,
                                                ByVal IsAll As Boolean,
                                                Optional ByVal tr As IDbTransaction = Nothing)

        Dim dao As New CreditorRegistryDAO(g_Connection)
        Try
            dao.oleDBDA.SelectCommand = dao.selectByCreditorForBuildingsCommand
            If Not IsAll Then
                ' Keeps only current rows: archive rows carry their root's id in root_id, while a
                ' root row's root_id equals its own registry_id.
                dao.oleDBDA.SelectCommand.CommandText &= " AND CR.root_id=CR.registry_id"
            End If
            ' A caller's transaction is only attached to the command; nothing is committed here.
            If Not tr Is Nothing Then
                dao.oleDBDA.SelectCommand.Transaction = tr
            End If
            dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(ManProcID))
            dao.oleDBDA.SelectCommand.AddWithValue("@contact_id", DBCommon.DBValue(CreditorID))
            dao.oleDBDA.SelectCommand.AddWithValue("@building_id", DBCommon.DBValue(BuildingID))
            dao.oleDBDA.Fill(ds)

        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка кредиторов в реестре", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Fills ds with the contact's rows in one queue and part. IsValidCreateCreditor calls it with
    ''' isAll True so that archive rows also count as an existing entry.
    ''' </summary>
    Public Shared Sub GetByCreditor(ByVal manProcId As Guid, ByVal queueNo As Byte, ByVal part As Byte, ByVal contactId As Guid, ByVal ds As CreditorRegistryDS, ByVal isAll As Boolean, Optional tr As IDbTransaction = Nothing)
        Dim dao = New CreditorRegistryDAO(g_Connection)

        Try
            dao.oleDBDA.SelectCommand = dao.selectByCreditorCommand
            If Not isAll Then
                dao.oleDBDA.SelectCommand.CommandText &= " AND CR.root_id=CR.registry_id"
            End If

            If Not tr Is Nothing Then
                dao.oleDBDA.SelectCommand.Transaction = tr
            End If

            dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manProcId))
            dao.oleDBDA.SelectCommand.AddWithValue("@queue", DBCommon.DBValue(queueNo))
            dao.oleDBDA.SelectCommand.AddWithValue("@part", DBCommon.DBValue(part))
            dao.oleDBDA.SelectCommand.AddWithValue("@contact_id", DBCommon.DBValue(contactId))
            dao.oleDBDA.Fill(ds)
        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка кредиторов в реестре", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Fills ds for one queue without a part filter, then marks rows that the group-claims query
    ''' also returns. Example: if the fill returns rows R1, R2 and R3 and the second query returns
    ''' only R2, just R2 gets _has_group_claims True and the others keep whatever value the column
    ''' already holds.
    ''' </summary>
    Public Shared Sub GetAllFirstSecondParts(ByVal ManProcID As Guid,
                                                         ByVal QueueNo As Byte,
                                                         ByVal ds As CreditorRegistryDS,
                                                         ByVal IsAll As Boolean,
                                                         Optional ByVal tr As IDbTransaction = Nothing)
        Dim dao As New CreditorRegistryDAO(g_Connection)
        Try
            dao.oleDBDA.SelectCommand = dao.selectAllFirstSecondPartsCommand
            If Not IsAll Then
                dao.oleDBDA.SelectCommand.CommandText &= " AND CR.root_id=CR.registry_id"
            End If
            If Not tr Is Nothing Then
                dao.oleDBDA.SelectCommand.Transaction = tr
            End If

            dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(ManProcID))
            dao.oleDBDA.SelectCommand.AddWithValue("@queue", DBCommon.DBValue(QueueNo))

            dao.oleDBDA.Fill(ds)
            ' The second query gets the same IsAll and transaction, so both result sets cover the
            ' same kind of rows.
            Dim lst = GetWithGroupClaimsFirstSecondParts(ManProcID, QueueNo, IsAll, tr)
            ' lst is a List, so each Contains is a linear scan and the loop costs the row count
            ' times the number of flagged ids.
            For Each cr In ds.CreditorRegistry.Where(Function(it) lst.Contains(it.registry_id))
                cr._has_group_claims = True
            Next

        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка кредиторов в реестре", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Returns just the registry_id values of the rows the group-claims query gives for the
    ''' procedure and queue: a list that may be empty but is never Nothing.
    ''' </summary>
    Private Shared Function GetWithGroupClaimsFirstSecondParts(ByVal ManProcID As Guid,
                                                         ByVal QueueNo As Byte,
                                                         ByVal IsAll As Boolean,
                                                         Optional ByVal tr As IDbTransaction = Nothing) As List(Of Guid)

        Dim dao As New CreditorRegistryDAO(g_Connection)
        Dim ds As New CreditorRegistryDS
        Try
            dao.oleDBDA.SelectCommand = dao.selectWithGroupClaimsFirstSecondPartsCommand
            If Not IsAll Then
                dao.oleDBDA.SelectCommand.CommandText &= " AND CR.root_id=CR.registry_id"
            End If
            If Not tr Is Nothing Then
                dao.oleDBDA.SelectCommand.Transaction = tr
            End If
            dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(ManProcID))
            dao.oleDBDA.SelectCommand.AddWithValue("@queue", DBCommon.DBValue(QueueNo))

            dao.oleDBDA.Fill(ds)
            Return ds.CreditorRegistry.Select(Function(cr) cr.registry_id).ToList

        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка кредиторов c совместными требованиями в реестре", ex)
        End Try
    End Function

    ''' <summary>
    ''' Same two-step pattern as GetAllFirstSecondParts for the building-assembly query: fill ds for
    ''' the procedure, then flag the rows whose ids the matching group-claims query returns.
    ''' </summary>
    Public Shared Sub GetAllForBuildingAssembly(ByVal ManProcID As Guid,
                                                         ByVal ds As CreditorRegistryDS,
                                                         ByVal IsAll As Boolean,
                                                         Optional ByVal tr As IDbTransaction = Nothing)
        Dim dao As New CreditorRegistryDAO(g_Connection)
        Try
            dao.oleDBDA.SelectCommand = dao.selectAllForBuildingAssemblyCommand
            If Not IsAll Then
                dao.oleDBDA.SelectCommand.CommandText &= " AND CR.root_id=CR.registry_id"
            End If
            If Not tr Is Nothing Then
                dao.oleDBDA.SelectCommand.Transaction = tr
            End If

            dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(ManProcID))

            dao.oleDBDA.Fill(ds)

            Dim lst = GetWithGroupClaimsForBuildingAssembly(ManProcID, IsAll, tr)
            For Each cr In ds.CreditorRegistry.Where(Function(it) lst.Contains(it.registry_id))
                cr._has_group_claims = True
            Next
        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка кредиторов в реестре", ex)
        End Try
    End Sub
    ''' <summary>
    ''' Public counterpart of GetWithGroupClaimsFirstSecondParts for building assembly. It returns
    ''' the registry ids only, with the same root-only rule when IsAll is False.
    ''' </summary>
    Public Shared Function GetWithGroupClaimsForBuildingAssembly(ByVal ManProcID As Guid,
                                                         ByVal IsAll As Boolean,
                                                         Optional ByVal tr As IDbTransaction = Nothing) As List(Of Guid)

        Dim dao As New CreditorRegistryDAO(g_Connection)
        Dim ds As New CreditorRegistryDS
        Try
            dao.oleDBDA.SelectCommand = dao.selectWithGroupClaimsForBuildingAssemblyCommand
            If Not IsAll Then
                dao.oleDBDA.SelectCommand.CommandText &= " AND CR.root_id=CR.registry_id"
            End If
            If Not tr Is Nothing Then
                dao.oleDBDA.SelectCommand.Transaction = tr
            End If

            dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(ManProcID))

            dao.oleDBDA.Fill(ds)
            Return ds.CreditorRegistry.Select(Function(cr) cr.registry_id).ToList

        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка кредиторов c совместными требованиями в реестре", ex)
        End Try
    End Function

    ''' <summary>
    ''' Always restricts to root rows, unlike the sibling readers that take IsAll. isCurrent True
    ''' narrows to the CreditorClaimDAO current-claim condition; otherwise the rows are narrowed to
    ''' basic or building claims.
    ''' </summary>
    Public Shared Sub GetByCreditorAll(ByVal ManProcID As Guid,
                                    ByVal CreditorID As Guid,
                                    ByVal ds As CreditorRegistryDS,
                                    Optional ByVal tr As IDbTransaction = Nothing, Optional isCurrent As Boolean = False)

        Dim dao As New CreditorRegistryDAO(g_Connection)
        Try

            dao.oleDBDA.SelectCommand = dao.selectByCreditorAllCommand
            dao.oleDBDA.SelectCommand.CommandText &= " AND CR.root_id=CR.registry_id"

            If Not tr Is Nothing Then
                dao.oleDBDA.SelectCommand.Transaction = tr
            End If

            dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(ManProcID))
            dao.oleDBDA.SelectCommand.AddWithValue("@contact_id", DBCommon.DBValue(CreditorID))
            If (isCurrent) Then
                dao.oleDBDA.SelectCommand.CommandText &= " AND " & CreditorClaimDAO.IsCurrent
            Else
                ' The parentheses keep the OR inside one condition. Without them the OR would bind
                ' looser than the earlier ANDs and let rows of other procedures or contacts
                ' through.
                dao.oleDBDA.SelectCommand.CommandText &= " AND (" & CreditorClaimDAO.IsBasic
                dao.oleDBDA.SelectCommand.CommandText &= " OR " & CreditorClaimDAO.IsBuildings & ")"
            End If

            dao.oleDBDA.Fill(ds)

        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка кредиторов в реестре", ex)
        End Try
    End Sub
    ''' <summary>
    ''' Returns a new data set with the rows for the procedure and contact; no root-only condition
    ''' is appended here.
    ''' </summary>
    Public Shared Function GetByManProcIdAndContactId(manProcID As Guid, contactID As Guid) As CreditorRegistryDS

        Dim resultDS = New CreditorRegistryDS

        Try
            Dim dao = New CreditorRegistryDAO(g_Connection)

            dao.oleDBDA.SelectCommand = dao.selectByManProcIdAndContactId
            dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manProcID))
            dao.oleDBDA.SelectCommand.AddWithValue("@contact_id", DBCommon.DBValue(contactID))
            dao.oleDBDA.Fill(resultDS)
            Return resultDS
        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка кредиторов в реестре", ex)
        Finally

        End Try
    End Function
    Public Shared Sub GetList(ByVal ManProcID As Guid,
                              ByVal QueueNo As Byte,
                              ByVal Part As Byte,
                              ByVal ds As CreditorRegistryDS,
                              Optional ByVal IsAll As Boolean = False,
                              Optional ByVal tr As IDbTransaction = Nothing,
                              Optional ByVal params As BaseFilterParams = Nothing)
        Dim dao As New CreditorRegistryDAO(g_Connection)
        Try
            ' The part-3 branches bind only procedure and queue, so their commands hold two
            ' placeholders before any appended filter.
            If QueueNo = 3 AndAlso Part = 3 Then
                dao.oleDBDA.SelectCommand = dao.selectWithPenaltyCommand
                If Not tr Is Nothing Then
                    dao.oleDBDA.SelectCommand.Transaction = tr
                End If

                dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(ManProcID))
                dao.oleDBDA.SelectCommand.AddWithValue("@queue", DBCommon.DBValue(QueueNo))
            ElseIf QueueNo = 10 AndAlso Part = 3 Then
                dao.oleDBDA.SelectCommand = dao.selectWithPenaltyCommand2
                If Not tr Is Nothing Then
                    dao.oleDBDA.SelectCommand.Transaction = tr
                End If

                dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(ManProcID))
                dao.oleDBDA.SelectCommand.AddWithValue("@queue", DBCommon.DBValue(QueueNo))
            ElseIf QueueNo = 43 AndAlso Part = 3 Then
                dao.oleDBDA.SelectCommand = dao.selectWithPenaltyCommandOutOfRegistryThird
                If Not tr Is Nothing Then
                    dao.oleDBDA.SelectCommand.Transaction = tr
                End If

                dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(ManProcID))
                dao.oleDBDA.SelectCommand.AddWithValue("@queue", DBCommon.DBValue(QueueNo))
            ElseIf QueueNo = 44 AndAlso Part = 3 Then
                dao.oleDBDA.SelectCommand = dao.selectWithPenaltyCommandOutOfRegistryFourth
                If Not tr Is Nothing Then
                    dao.oleDBDA.SelectCommand.Transaction = tr
                End If

                dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(ManProcID))
                dao.oleDBDA.SelectCommand.AddWithValue("@queue", DBCommon.DBValue(QueueNo))
            Else
                ' Part 0 for queue 3 or 10 selects across all parts of the queue. GetList2 never
                ' reaches this branch, because it expands a zero queue or part into its fixed list
                ' of non-zero pairs.
                If (QueueNo = 3 OrElse QueueNo = 10) AndAlso Part = 0 Then
                    dao.oleDBDA.SelectCommand = dao.selectByQueueAllCommand
                    If Not tr Is Nothing Then
                        dao.oleDBDA.SelectCommand.Transaction = tr
                    End If
                    dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(ManProcID))
                    dao.oleDBDA.SelectCommand.AddWithValue("@queue", DBCommon.DBValue(QueueNo))
                Else
                    ' Queue 50 with part 3 is tested here rather than beside the other part-3
                    ' pairs, but the outcome has the same shape: a dedicated penalty command bound
                    ' without @part.
                    If QueueNo = 50 AndAlso Part = 3 Then
                        dao.oleDBDA.SelectCommand = dao.selectWithPenaltyCommandPriorLiquidationQuota
                        If Not tr Is Nothing Then
                            dao.oleDBDA.SelectCommand.Transaction = tr
                        End If
                        dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(ManProcID))
                        dao.oleDBDA.SelectCommand.AddWithValue("@queue", DBCommon.DBValue(QueueNo))
                    Else
                        dao.oleDBDA.SelectCommand = dao.selectByQueueCommand
                        If Not tr Is Nothing Then
                            dao.oleDBDA.SelectCommand.Transaction = tr
                        End If
                        dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(ManProcID))
                        dao.oleDBDA.SelectCommand.AddWithValue("@queue", DBCommon.DBValue(QueueNo))
                        dao.oleDBDA.SelectCommand.AddWithValue("@part", DBCommon.DBValue(Part))
                    End If
                End If
            End If

            ' Appended after the branch so the root-only condition applies to whichever command
            ' was chosen; it adds no parameter, so the binding order stays intact.
            If Not IsAll Then
                dao.oleDBDA.SelectCommand.CommandText &= " AND CR.root_id=CR.registry_id"
            End If

            ' Turns a filter written against the CreditorRegistry table into one for the CR alias
            ' used by the DAO queries: the table name becomes CR, WHERE is dropped and each named
            ' parameter becomes ?. Example: WHERE CreditorRegistry.name = @name becomes CR.name =
            ' ? and is appended as AND CR.name = ?, with the value of @name bound after the base
            ' parameters.
            If Not params Is Nothing Then
                Dim fw = params.FilterWhere.Replace("CreditorRegistry", "CR").Replace("WHERE", "")
                For Each pr As IDbDataParameter In params.FilterParams
                    fw = fw.Replace(pr.ParameterName, "?")
                Next
                ' The clause is appended only if something remains once every lowercase "and" is
                ' removed, so a filter text made only of connectors adds nothing; the filter
                ' parameters are still bound in the next loop.
                If fw.Replace("and", "").Trim.Length > 0 Then
                    dao.oleDBDA.SelectCommand.CommandText &= " AND " & fw
                End If
                ' Filter values go last, in FilterParams order, matching the ? markers that now
                ' sit at the end of the command text.
                For Each pr As IDbDataParameter In params.FilterParams
                    dao.oleDBDA.SelectCommand.AddWithValue(pr.ParameterName, DBCommon.DBValue(pr.Value))
                Next
            End If
            dao.oleDBDA.Fill(ds)

        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка кредиторов в реестре", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Вычисление оставшейся суммы требований.
    ''' </summary>
    ''' <param name="ds">Набор записей для вычисления.</param>
    Private Shared Sub CalculateClaimRestSum(manproc_id As Guid, ByVal ds As CreditorRegistryDS, calculate_paid_sum As Boolean)
        'Все требования процедуры.
        Dim dsClaims As CreditorRegistryDS = CreditorClaimBO.GetAllByManProcId(manproc_id, False, Nothing)
        'Требования внутри очереди.
        Dim claims = New List(Of CreditorRegistryDS.CreditorClaimRow)
        ' Totals are rebuilt from every claim of the procedure loaded once into dsClaims;
        ' historys, like claims and dictCalcLastCreditor, is filled only when paid sums are
        ' requested and is then passed to CreditorRegistryController.SetPaidSumInCreditorRegistry.
        Dim historys = New List(Of CreditorRegistryDS.CreditorClaimHistoryRow)
        ' Despite its name this is a query of claim rows, not ids: root claims (claim_id equals
        ' root_id) that are included, have no exclude date and are not archived. It is a deferred
        ' LINQ query, so each use below runs the filter over dsClaims again.
        Dim groupIds = (From c In dsClaims.CreditorClaim
                     Where c.claim_id = c.root_id AndAlso c.include = True AndAlso c.Isexclude_dateNull AndAlso c.is_archive = False
                     Select c)
        ' Group ids of part-3 claims among those active roots; these groups decide which registry
        ' rows share claims in the percent sum below.
        Dim groupinqueue = (From c In groupIds Where c._part = 3 AndAlso Not c.Isclaim_group_idNull Select c.claim_group_id).ToList
        ' All claims of the procedure, archived or not, that belong to one of those groups; they
        ' tie a registry row to the groups its claims belong to.
        Dim coRegistryIdClaims = (From cl In dsClaims.CreditorClaim Where Not cl.Isclaim_group_idNull AndAlso groupinqueue.Contains(cl.claim_group_id)).ToList
        ' Maps each registry_id to the group ids of its claims, and a registry with two claims in
        ' one group lists that id twice. GroupBy keys are distinct, so Dictionary.Add cannot meet
        ' a duplicate key.
        Dim groupedByRegistry = coRegistryIdClaims.GroupBy(Function(c) c.registry_id, Function(c) c.claim_group_id)
        Dim groupOfRegistry = New Dictionary(Of Guid, List(Of Guid))
        For Each gr In groupedByRegistry
            Dim ids = New List(Of Guid)
            ids.AddRange(gr)
            groupOfRegistry.Add(gr.Key, ids)
        Next
        ' Stays empty unless paid sums are requested, as do claims and historys.
        Dim dictCalcLastCreditor = New Dictionary(Of Guid, Boolean)
        If calculate_paid_sum Then
            ' The active root claims become the claim list handed to the paid-sum calculation.
            claims = groupIds.ToList

            historys = CreditorClaimHistoryBO.GetHistoryByManProcId(manproc_id).CreditorClaimHistory.ToList()

            dictCalcLastCreditor = AccountTransactionBO.GetIdsAndOutcomeIsConfirmedByManprocIdAndHistories(manproc_id)
        End If

        ' For queues 3, 10, 43 and 44 with part 3, the sum is built from claims that carry a
        ' claim_ref_id. Every other row, queue 50 part 3 included, takes the plain contact, queue
        ' and part total below.
        For Each cr In ds.CreditorRegistry
            'Находим итоговую сумму по требованиям

            If cr.queue = 3 OrElse cr.queue = 10 OrElse cr.queue = 43 OrElse cr.queue = 44 Then
                If cr.part = 3 Then
                    ' Sums the contact's active root claims in this queue that have a
                    ' claim_ref_id, whatever their part. Example: claims of 100.10 and 50.20 with
                    ' claim_ref_id and one of 300 without give 150.30.
                    cr._claim_sum = groupIds.Where(Function(c) c._contact_id = cr.contact_id AndAlso c._queue = cr.queue AndAlso Not c.Isclaim_ref_idNull).Sum(Function(c) c.claim_sum)
                    ' For each group tied to this registry, adds the active root claims in the
                    ' same queue and part whose claim_ref_id equals that group id and that sit
                    ' under another registry, so the row's total also covers the group's claims
                    ' held elsewhere.
                    If groupOfRegistry.ContainsKey(cr.registry_id) Then
                            For Each regId In groupOfRegistry(cr.registry_id)
                                cr._claim_sum += groupIds.Where(Function(c) _
                                        Not c.Isclaim_ref_idNull AndAlso
                                        Not c.Isclaim_group_idNull AndAlso
                                        c.claim_ref_id = regId _
                                        AndAlso c._queue = cr.queue _
                                        AndAlso c._part = cr.part _
                                        AndAlso c.registry_id <> cr.registry_id).Sum(Function(c) c.claim_sum)
                            Next
                        End If
                        ' Skips the generic sum so the percent total built above is not
                        ' overwritten; the jump lands on the rounding step.
                        GoTo ROUND_SUM
                End If
            End If
            ' Generic total: the contact's active root claims in exactly this queue and part.
            ' Example: parts 1 and 2 of queue 3 are summed separately, each for its own row.
            cr._claim_sum = groupIds.Where(Function(c) c._contact_id = cr.contact_id AndAlso c._queue = cr.queue AndAlso c._part = cr.part).Sum(Function(c) c.claim_sum)
ROUND_SUM:
            ' Math.Round on a Decimal with no mode rounds half to even, so 10.005 becomes 10.00
            ' and 10.015 becomes 10.02.
            cr._claim_sum = Math.Round(cr._claim_sum, 2)

            If calculate_paid_sum Then
                ' Runs per row after the sum is rounded, using the lists loaded once above rather
                ' than reloading them per row.
                CreditorRegistryController.SetPaidSumInCreditorRegistry(cr, claims, historys, dictCalcLastCreditor)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Проставляем хранимое значение признак категории документа (история \ дейст)
    ''' </summary>
    Private Shared Sub CalculateIsHistoryForBuilding(ds As CreditorRegistryDS)

        ' One scratch data set is reused, and Clear empties it before each row so that the claims
        ' of different rows do not mix.
        Dim tds As New CreditorRegistryDS
        For Each cr In ds.CreditorRegistry
            tds.Clear()
            ' Loads the claims of the row's root_id, so an archive row is judged by the claims
            ' registered under its chain's root.
            CreditorClaimBO.GetListByRegistryID(cr.root_id, False, tds, False, False, Date.MinValue, False)
            CreditorClaimBO.CalculateIsHistoryForBuilding(tds)

            ' A claim counts when it is included and either already historical or still in force
            ' (no exclude date); all other claims are ignored.
            Dim claims = From c In tds.CreditorClaim
                         Where c.include AndAlso (c._is_hist OrElse c.Isexclude_dateNull)

            ' _is_hist is True only when every counted claim is historical. Example: one
            ' historical and one in-force counted claim give False, and no counted claims also
            ' give False.
            If claims.Any Then
                cr._is_hist = Not claims.Any(Function(c) Not c._is_hist)
            Else
                cr._is_hist = False
            End If
        Next

    End Sub


    ''' <summary>
    ''' Builds the registry list for one queue and part, or for all of them when either value is
    ''' zero. Each loaded row gets a queue display name, and percent rows are forced to part 3.
    ''' CalculateRestSum adds rounded claim totals, plus paid sums when calculate_paid_sum is True,
    ''' and fillRegistryRowState sets _registry_state and drops rows according to filter.
    ''' </summary>
    Public Shared Sub GetList2(ByVal ManProcID As Guid,
                               ByVal ds As CreditorRegistryDS,
                               ByVal QueueNo As Byte,
                               ByVal Part As Byte,
                               Optional ByVal CalculateRestSum As Boolean = False,
                               Optional ByVal filter As RegistryFilter = RegistryFilter.ActiveOnly,
                               Optional ByVal tr As IDbTransaction = Nothing,
                               Optional ByVal fillRegistryRowState As Boolean = False,
                               Optional ByVal params As BaseFilterParams = Nothing,
                               Optional ByVal calculate_paid_sum As Boolean = True)

        ' Removing the key and its uniqueness lets one table hold several rows with the same
        ' registry_id as the GetList fills and percent ImportRow calls accumulate. With the key in
        ' place, Fill would merge such rows and ImportRow would throw on a duplicate key.
        ds.CreditorRegistry.PrimaryKey = Nothing
        ds.CreditorRegistry.registry_idColumn.Unique = False
        ' Only RegistryFilter.All keeps archive rows in the loads; every other filter value loads
        ' root rows only.
        Dim isall = filter = RegistryFilter.All

        ' A part-3 request for queue 3, 10, 43, 44 or 50 skips the plain loads and goes straight
        ' to the percent step, where the matching GetPercentForList2 call does the loading.
        If QueueNo = 3 OrElse QueueNo = 10 OrElse QueueNo = 43 OrElse QueueNo = 44 OrElse QueueNo = 50 Then
            If Part = 3 Then GoTo PERCENTS_ONLY
        End If
        ' When both values are non-zero, that single pair is loaded. Otherwise the fixed list
        ' below is loaded, so queue 3 with part 0 loads the whole list and then no percent rows,
        ' because GetPercentForList2 needs both values zero or a part-3 request.
        If QueueNo <> 0 AndAlso Part <> 0 Then
            GetList(ManProcID, QueueNo, Part, ds, isall, tr, params)
        Else
            ' Part 3 is absent from this list because percent rows are added afterwards by
            ' GetPercentForList2; the calls append to the same ds in this order.
            GetList(ManProcID, 1, 1, ds, isall, tr, params)
            GetList(ManProcID, 2, 1, ds, isall, tr, params)
            GetList(ManProcID, 10, 1, ds, isall, tr, params)
            GetList(ManProcID, 10, 2, ds, isall, tr, params)
            GetList(ManProcID, 10, 4, ds, isall, tr, params)
            GetList(ManProcID, 3, 1, ds, isall, tr, params)
            GetList(ManProcID, 3, 2, ds, isall, tr, params)
            GetList(ManProcID, 3, 4, ds, isall, tr, params) 'Для кредиторов проценты по ЗДП
            GetList(ManProcID, 41, 1, ds, isall, tr, params)
            GetList(ManProcID, 42, 1, ds, isall, tr, params)
            GetList(ManProcID, 43, 1, ds, isall, tr, params)
            GetList(ManProcID, 43, 2, ds, isall, tr, params)
            GetList(ManProcID, 43, 4, ds, isall, tr, params) 'Для кредиторов проценты по ЗДП
            GetList(ManProcID, 44, 1, ds, isall, tr, params)
            GetList(ManProcID, 44, 2, ds, isall, tr, params)
            GetList(ManProcID, 44, 4, ds, isall, tr, params) 'Для кредиторов проценты по ЗДП
            GetList(ManProcID, 50, 1, ds, isall, tr, params)
            GetList(ManProcID, 50, 2, ds, isall, tr, params)
            GetList(ManProcID, 50, 4, ds, isall, tr, params) 'Для кредиторов проценты по ЗДП
        End If
PERCENTS_ONLY:
        ' Each call acts only when both values were zero or when its queue matches a part-3
        ' request. A full list therefore gets percent rows for all five queues, and a single
        ' part-3 request gets just its own.
        GetPercentForList2(ds, QueueNo, Part, ManProcID, tr, params, 10)
        GetPercentForList2(ds, QueueNo, Part, ManProcID, tr, params, 3)
        GetPercentForList2(ds, QueueNo, Part, ManProcID, tr, params, 43)
        GetPercentForList2(ds, QueueNo, Part, ManProcID, tr, params, 44)
        GetPercentForList2(ds, QueueNo, Part, ManProcID, tr, params, 50)

        ' Reads the first procedure row; an unknown ManProcID leaves that table empty, and
        ' indexing row 0 then throws.
        Dim isBuilder = DeptorBO.IsBuilder(ManagerProcedureBO.GetByManProcId(ManProcID, tr).ManagerProcedure(0).deptor_id, tr)
        For Each cr In ds.CreditorRegistry
            ' Percent rows are labelled and stored as part 3 whatever part the percent query
            ' returned, and Continue For skips the generic label.
            If cr._isPercent Then
                cr._queueString = StringUtils.CreditorQueueName2(cr.queue, 3, isBuilder, Declension.Padezh.Imenitelniy)
                cr.part = 3
                Continue For
            End If
            cr._queueString = StringUtils.CreditorQueueName2(cr.queue, cr.part, isBuilder, Declension.Padezh.Imenitelniy)
        Next

        ' Totals are computed after the loads and labels, so every row, percent rows included,
        ' gets a _claim_sum.
        If CalculateRestSum Then
            CalculateClaimRestSum(ManProcID, ds, calculate_paid_sum)
        End If

        ' May remove rows from ds, so it runs after all other per-row work; the same filter value
        ' that chose root-only loading decides which states are dropped.
        If fillRegistryRowState Then
            SetRegistryRowState(ManProcID, ds, filter)
        End If
    End Sub

    ''' <summary>
    ''' Adds at most one part-3 row per contact for queueForSelect, and only when the request is for
    ''' everything (both values zero) or for that queue's part 3. Rows are loaded root-only whatever
    ''' the caller's filter and sorted by date_in ascending, and the first row of each contact wins.
    ''' Example: a contact with an earlier and a later row keeps only the earlier one.
    ''' </summary>
    Private Shared Sub GetPercentForList2(ByRef ds As CreditorRegistryDS, ByVal queueNo As Byte, ByVal part As Byte, manprocId As Guid,
                               ByVal tr As IDbTransaction,
                               ByVal params As BaseFilterParams, ByVal queueForSelect As Byte)

        If (queueNo = 0 AndAlso part = 0) OrElse (queueNo = queueForSelect AndAlso part = 3) Then

            Dim tmp = New CreditorRegistryDS()

            GetList(manprocId, queueForSelect, 3, tmp, False, tr, params)
            Dim psLst As New ArrayList

            ' Select with an empty filter and a sort expression returns all rows ordered by
            ' date_in. The ArrayList compares boxed Guids by value, so two rows of one contact are
            ' recognised as the same contact.
            For Each row As CreditorRegistryDS.CreditorRegistryRow In tmp.CreditorRegistry.Select("", "date_in ASC")
                If Not psLst.Contains(row.contact_id) Then
                    ' ImportRow copies the row and its values into the caller's table; GetList2
                    ' removed the primary key first, so a registry_id already present does not
                    ' clash.
                    ds.CreditorRegistry.ImportRow(row)
                    psLst.Add(row.contact_id)
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Получение записи кредитора из реестра застройщиков
    ''' </summary>
    ''' <param name="RegistryID">Идентификатор земаиси в реестре</param>
    ''' <param name="ds">Набор данных</param>
    Public Shared Sub GetByIdBuildings(ByVal RegistryID As Guid,
                              ByVal ds As CreditorRegistryDS)

        ' Fills ds with one building-registry row, binding the registry id as the command's only
        ' parameter.
        Dim dao As New CreditorRegistryDAO(g_Connection)
        Try
            dao.oleDBDA.SelectCommand = dao.selectByIdBuildingsCommand
            dao.oleDBDA.SelectCommand.AddWithValue("registry_id", DBCommon.DBValue(RegistryID))
            dao.oleDBDA.Fill(ds)

        Catch ex As Exception
            Throw New BOException("Ошибка при получении кредитора реестра застройщиков", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Fills ds with the rows for one building object in the procedure, enlisting the caller's
    ''' transaction when one is given.
    ''' </summary>
    Public Shared Sub GetListBuildingsByBuildingsId(manProcId As Guid, building_id As Guid,
                                    ds As CreditorRegistryDS, Optional tr As IDbTransaction = Nothing)
        Dim dao As CreditorRegistryDAO = New CreditorRegistryDAO(g_Connection)
        Try
            dao.oleDBDA.SelectCommand = dao.selectBuildingsByIdBuildingCommand
            If tr IsNot Nothing Then
                dao.oleDBDA.SelectCommand.Transaction = tr
            End If
            dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manProcId))
            dao.oleDBDA.SelectCommand.AddWithValue("@building_id", DBCommon.DBValue(building_id))
            dao.oleDBDA.Fill(ds)
        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка кредиторов в реестре требований о передаче жилых помещений", ex)
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Fills ds with building-registry rows, then sets each row's _is_hist from its claims by
    ''' loading every claim of the procedure into ds.CreditorClaim and linking them through a
    ''' relation. With fillRegistryRowState set, SetRegistryRowState then runs with All or
    ''' ExcludeArchive depending on IsAll.
    ''' </summary>
    Public Shared Sub GetListBuildings(ByVal ManProcID As Guid,
                                       ByVal ds As CreditorRegistryDS,
                                       Optional ByVal tr As IDbTransaction = Nothing,
                                       Optional ByVal calculatehistory As Boolean = True,
                                       Optional ByVal IsAll As Boolean = False,
                                       Optional ByVal fillRegistryRowState As Boolean = False)
        Dim dao As CreditorRegistryDAO = New CreditorRegistryDAO(g_Connection)
        Try
            dao.oleDBDA.SelectCommand = dao.selectBuildingsCommand
            If tr IsNot Nothing Then
                dao.oleDBDA.SelectCommand.Transaction = tr
            End If
            dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(ManProcID))
            ' The root-only condition is appended after @manproc_id is bound; it adds no
            ' parameter, so the binding order is unaffected.
            If Not IsAll Then
                dao.oleDBDA.SelectCommand.CommandText &= " AND CR.root_id=CR.registry_id"
            End If
            dao.oleDBDA.Fill(ds)

            'Заполняем признак истории
            Dim dsClaim As CreditorRegistryDS = CreditorClaimBO.GetAllByManProcId(ManProcID, False, Nothing)
            ' The relation must exist before GetChildRows can be used. Its name is fixed, so ds
            ' must not already hold a relation called RegistryClaims.
            ds.Relations.Add("RegistryClaims", ds.CreditorRegistry.registry_idColumn, ds.CreditorClaim.registry_idColumn)
            ' Merge brings all procedure claims into ds, and each registry row then sees its own
            ' claims as child rows through the relation.
            ds.CreditorClaim.Merge(dsClaim.CreditorClaim)

            For Each row As CreditorRegistryDS.CreditorRegistryRow In ds.CreditorRegistry
                Dim claimrows = New List(Of CreditorRegistryDS.CreditorClaimRow)(From rw As CreditorRegistryDS.CreditorClaimRow In row.GetChildRows("RegistryClaims") Select rw)

                ' _is_hist is True only when at least one included claim is historical or still in
                ' force and no child claim at all has _is_hist False. The second test covers every
                ' child, so one included historical claim plus one non-historical claim that is
                ' not included gives False.
                row._is_hist = If(claimrows.Where(Function(t) t.include AndAlso (t._is_hist OrElse t.Isexclude_dateNull)).Any,
                                  Not claimrows.Where(Function(t) t._is_hist = False).Any, False)
            Next

            If fillRegistryRowState Then
                ' IIf returns Object, so the chosen value is converted to RegistryFilter when it
                ' is passed.
                SetRegistryRowState(ManProcID, ds, IIf(IsAll, RegistryFilter.All, RegistryFilter.ExcludeArchive))
            End If

        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка кредиторов в реестре требований о передаче жилых помещений", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Same transaction handling as GetById: a ReadCommitted transaction is opened and committed
    ''' only when the caller passes none, and on failure newTr is rolled back before the error is
    ''' wrapped.
    ''' </summary>
    Public Shared Sub GetCreditorsByBuilding(ByVal buildingID As Guid, ByVal datein As Date, ByVal ds As CreditorRegistryDS, Optional ByVal tr As IDbTransaction = Nothing)
        Dim dao As CreditorRegistryDAO = New CreditorRegistryDAO(g_Connection)
        Dim newTr As IDbTransaction = Nothing

        If tr Is Nothing Then
            newTr = g_Connection.BeginTransaction(IsolationLevel.ReadCommitted)
        Else
            newTr = tr
        End If

        Try
            dao.oleDBDA.SelectCommand = dao.selectCreditorsByBuildingCommand
            dao.oleDBDA.SelectCommand.Transaction = newTr

            dao.oleDBDA.SelectCommand.AddWithValue("@building_id", DBCommon.DBValue(buildingID))
            dao.oleDBDA.SelectCommand.AddWithValue("@date_in", DBCommon.DBValue(datein))

            dao.oleDBDA.Fill(ds)
            If tr Is Nothing Then
                newTr.Commit()
            End If
        Catch ex As Exception
            newTr.Rollback()
            Throw New BOException("Ошибка при получении списка кредиторов по жилому помещению", ex)
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Fills ds for a debtor and a queue; here queue is an Integer, unlike the Byte queues of the
    ''' other readers.
    ''' </summary>
    Public Shared Sub GetCreditorsByDeptorAndQueue(ByVal deptor_id As Guid, ByVal queue As Integer, ByVal ds As CreditorRegistryDS)
        Dim dao As CreditorRegistryDAO = New CreditorRegistryDAO(g_Connection)
        Try
            dao.oleDBDA.SelectCommand = dao.selectByDeptorAndQueueAllCommand
            dao.oleDBDA.SelectCommand.AddWithValue("@deptor_id", DBCommon.DBValue(deptor_id))
            dao.oleDBDA.SelectCommand.AddWithValue("@queue", DBCommon.DBValue(queue))
            dao.oleDBDA.Fill(ds)
        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка кредиторов по предприятию и по очереди", ex)
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when the count for the contact is above zero. DBNull gives False, and an empty
    ''' result (Nothing) also gives False because CLng(Nothing) is 0.
    ''' </summary>
    Public Shared Function ContainsCreditor(ByVal CreditorID As Guid, Optional ByVal tr As IDbTransaction = Nothing) As Boolean
        Dim dao As New CreditorRegistryDAO(g_Connection)
        Try
            If tr IsNot Nothing Then
                dao.selectCountByCreditorCommand.Transaction = tr
            End If

            dao.selectCountByCreditorCommand.AddWithValue("@contact_id", CreditorID)
            Dim obj = dao.selectCountByCreditorCommand.ExecuteScalar()
            If (IsDBNull(obj)) Then
                Return False
            End If
            Return CLng(obj) > 0
        Catch ex As Exception
            Throw New BOException("Ошибка при получении данных реестра", ex)
        End Try
    End Function
    ''' <summary>
    ''' Lists where the contact appears, pairing a location kind with the text "name, short
    ''' procedure type". Queues 11 to 15 map to CurrentClaim, queue 100 to LivingQuarters and any
    ''' other queue to CreditorRegistry. Example: a row with queue 12 yields CurrentClaim.
    ''' </summary>
    Public Shared Function CreditorLocations(CreditorID As Guid, Optional tr As IDbTransaction = Nothing) As IEnumerable(Of KeyValuePair(Of CreditorLocation, String))
        Dim dao As New CreditorRegistryDAO(g_Connection)
        Dim daoManProc As New ManagerProcedureDAO(g_Connection)
        Try
            If tr IsNot Nothing Then
                dao.selectQueueByCreditorCommand.Transaction = tr
            End If

            dao.selectQueueByCreditorCommand.AddWithValue("@contact_id", CreditorID)
            ' The list is fully built inside the Using block, so the reader is closed before the
            ' caller enumerates the result.
            Using dr = dao.selectQueueByCreditorCommand.ExecuteReader
                Dim lst As New List(Of KeyValuePair(Of CreditorLocation, String))
                If IsDBNull(dr) Then Return lst
                While dr.Read
                    Dim q = Convert.ToInt32(dr("queue"))
                    ' The procedure type is resolved from procedure_id once for each returned row.
                    Dim ty = DBCommon.GetShortCurrentProcedureName(DBCommon.GetProcedureType(dr("procedure_id"), Nothing))
                    Dim na = dr("name")
                    If (q >= 11 And q <= 15) Then
                        lst.Add(New KeyValuePair(Of CreditorLocation, String)(CreditorLocation.CurrentClaim, na + ", " + ty))
                    ElseIf (q = 100) Then
                        lst.Add(New KeyValuePair(Of CreditorLocation, String)(CreditorLocation.LivingQuarters, na + ", " + ty))
                    Else
                        lst.Add(New KeyValuePair(Of CreditorLocation, String)(CreditorLocation.CreditorRegistry, na + ", " + ty))
                    End If
                End While
                Return lst
            End Using
        Catch ex As Exception
            Throw New BOException("Ошибка при получении данных реестра", ex)
        End Try
    End Function

    ''' <summary>
    ''' Получение количества кредиторов в очереди на дату заполнения очереди.
    ''' </summary>
    ''' <param name="ManProcID">Идентификатор процедуры.</param>
    ''' <param name="ToDate">Дата на которую расчитываем количество кредиторов в очереди.</param>
    Public Shared Function GetIncludedCreditorCountByDate(ByVal ManProcID As Guid, ByVal ToDate As Date) As Long
        ' Delegates the count to RegistryTotalsCalculator for the given procedure; any exception
        ' it raises is wrapped in BOException here.
        Try
            Dim rtc = New RegistryTotalsCalculator(New RegistryTotalsArgs(ManProcID, Nothing))
            Return rtc.CountCreditorsForReport(ToDate)
        Catch ex As Exception
            Throw New BOException("Ошибка при получении количества кредиторов в очереди", ex)
        End Try
    End Function

    ' Служебно-программный комментарий
    '(правило MAS-PRCR-09-1)
    ' Общая сумма требований кредиторов реестра требований кредиторов 
    ' на дату технического или естественного расторжения договора управления многоквартирным домом
    ' вычисляется согласно алгоритму MAS-PRMR-09-AR-2 "Получение итоговой суммы требования согласно реестру"
    Public Shared Function GetClaimSummByDateForReport(manproc_id As Guid, bydate As Date) As Decimal
        ' Adds four queue totals from TotalSumClaimQueue for the same date; the Queue3_2 call
        ' passes 4 as its fourth argument where the other three pass 0.
        Try
            Dim rtc = New RegistryTotalsCalculator(New RegistryTotalsArgs(manproc_id, Nothing))
            Return rtc.TotalSumClaimQueue(QueueNumberEnum.Queue1, bydate, False, 0, 0) _
                + rtc.TotalSumClaimQueue(QueueNumberEnum.Queue2, bydate, False, 0, 0) _
                + rtc.TotalSumClaimQueue(QueueNumberEnum.Queue3_2, bydate, False, 4, 0) _
                + rtc.TotalSumClaimQueue(QueueNumberEnum.Queue3_3, bydate, False, 0, 0)
        Catch ex As Exception
            Throw New BOException("Ошибка при получении суммы требований", ex)
        End Try
    End Function

    ''' <summary>
    ''' Unlike GetClaimSummByDateForReport, the first three queues use TotalSumClaimQueueForReportAU
    ''' and only Queue3_3 uses TotalSumClaimQueue, all with zero extra arguments.
    ''' </summary>
    Public Shared Function GetClaimSummByDateForReportNandRD(manproc_id As Guid, bydate As Date) As Decimal
        Try
            Dim rtc = New RegistryTotalsCalculator(New RegistryTotalsArgs(manproc_id, Nothing))
            Return rtc.TotalSumClaimQueueForReportAU(QueueNumberEnum.Queue1, bydate, False, 0, 0) _
                + rtc.TotalSumClaimQueueForReportAU(QueueNumberEnum.Queue2, bydate, False, 0, 0) _
                + rtc.TotalSumClaimQueueForReportAU(QueueNumberEnum.Queue3_2, bydate, False, 0, 0) _
                + rtc.TotalSumClaimQueue(QueueNumberEnum.Queue3_3, bydate, False, 0, 0)
        Catch ex As Exception
            Throw New BOException("Ошибка при получении суммы требований", ex)
        End Try
    End Function

    ''' <summary>
    ''' Sums the four queues Queue2_9 to Queue2_12, all through TotalSumClaimQueueForReportAU for
    ''' the same date.
    ''' </summary>
    Public Shared Function GetClaimSummByDateForRIOutOfRegistry(manproc_id As Guid, bydate As Date) As Decimal
        Try
            Dim rtc = New RegistryTotalsCalculator(New RegistryTotalsArgs(manproc_id, Nothing))
            Return rtc.TotalSumClaimQueueForReportAU(QueueNumberEnum.Queue2_9, bydate, False, 0, 0) _
                + rtc.TotalSumClaimQueueForReportAU(QueueNumberEnum.Queue2_10, bydate, False, 0, 0) _
                + rtc.TotalSumClaimQueueForReportAU(QueueNumberEnum.Queue2_11, bydate, False, 0, 0) _
                + rtc.TotalSumClaimQueueForReportAU(QueueNumberEnum.Queue2_12, bydate, False, 0, 0)
        Catch ex As Exception
            Throw New BOException("Ошибка при получении суммы требований", ex)
        End Try
    End Function

    ''' <summary>
    ''' Single-queue total for Queue3_10 through the same calculator and argument pattern.
    ''' </summary>
    Public Shared Function GetClaimSummByDateForRIQueuePriorLiquidationQuota(manproc_id As Guid, bydate As Date) As Decimal
        Try
            Dim rtc = New RegistryTotalsCalculator(New RegistryTotalsArgs(manproc_id, Nothing))
            Return rtc.TotalSumClaimQueueForReportAU(QueueNumberEnum.Queue3_10, bydate, False, 0, 0)
        Catch ex As Exception
            Throw New BOException("Ошибка при получении суммы требований", ex)
        End Try
    End Function
    ''' <summary>
    ''' Routes by queue: Queue_2_9 to Queue_2_12 use the out-of-register numbering, Queue_3_10 uses
    ''' its own numbering, and every other queue uses the main register numbering. The range test
    ''' compares the Integer queue with the enum values numerically.
    ''' </summary>
    Public Shared Function GetCreditorNumberByQueue(ByVal manProcId As Guid, ByVal creditorId As Guid, ByVal queue As Integer, Optional tr As IDbTransaction = Nothing) As Long
        Dim isOutOfRegister = queue >= QueueNumber.Queue_2_9 AndAlso queue <= QueueNumber.Queue_2_12
        Dim isForPriorLiquidationQuota As Boolean = queue = QueueNumber.Queue_3_10

        If isOutOfRegister Then Return GetCreditorNumberForOutOfRegister(manProcId, creditorId, tr)
        If isForPriorLiquidationQuota Then Return GetCreditorNumberForPriorLiquidationQuota(manProcId, creditorId, tr)
        Return GetCreditorNumber(manProcId, creditorId, tr)
    End Function

    ''' <summary>
    ''' Возвращает номер кредиторав реестре.
    ''' </summary>
    ''' <param name="ManProcID">Идентификатор процедуры.</param>
    ''' <param name="CreditorID">Идентификатор кредитора.</param>
    ''' <returns>Номер кредитора или 0, если не включенный.</returns>
    Public Shared Function GetCreditorNumber(ByVal ManProcID As Guid, ByVal CreditorID As Guid, Optional tr As IDbTransaction = Nothing) As Long
        Try
            Dim daoRegistry = New CreditorRegistryDAO(g_Connection)

            Dim selectCreditorNumberCmd = daoRegistry.selectCreditorNumberCommand

            ' The numberings differ only in the DAO command handed to the shared helper, which
            ' binds procedure and contact and interprets the scalar.
            Return GetCreditorNumberByManprocIdAndCreditor(ManProcID, CreditorID, selectCreditorNumberCmd, tr)

        Catch ex As Exception
            Throw New BOException("Ошибка при получении номера кредитора", ex)
        End Try
    End Function

    Public Shared Function GetCreditorNumberForOutOfRegister(ByVal manProcID As Guid, ByVal creditorId As Guid, Optional tr As IDbTransaction = Nothing) As Long
        Try
            Dim daoRegistry = New CreditorRegistryDAO(g_Connection)

            Dim selectCreditorNumberCmd = daoRegistry.selectCreditorNumberOutOfRegister

            Return GetCreditorNumberByManprocIdAndCreditor(manProcID, creditorId, selectCreditorNumberCmd, tr)

        Catch ex As Exception
            Throw New BOException("Ошибка при получении номера кредитора для требований за реестром", ex)
        End Try
    End Function

    Public Shared Function GetCreditorNumberForPriorLiquidationQuota(ByVal manprocId As Guid, ByVal creditorId As Guid, Optional tr As IDbTransaction = Nothing) As Long
        Try
            Dim daoRegistry = New CreditorRegistryDAO(g_Connection)
            Dim selectCreditorNumberCmd = daoRegistry.selectCreditorNumberPriorLiquidationQuota
            Return GetCreditorNumberByManprocIdAndCreditor(manprocId, creditorId, selectCreditorNumberCmd, tr)
        Catch ex As Exception
            Throw New BOException("Ошибка при получении номера кредитора для требований очереди предшествующей выплате ликвидационной квоты", ex)
        End Try
    End Function

    Private Shared Function GetCreditorNumberByManprocIdAndCreditor(ByVal ManProcID As Guid, ByVal CreditorID As Guid, selectCreditorNumberCmd As IDbCommand, tr As IDbTransaction) As Long
        If tr IsNot Nothing Then
            selectCreditorNumberCmd.Transaction = tr
        End If

        selectCreditorNumberCmd.AddWithValue("@manproc_id", ManProcID)
        selectCreditorNumberCmd.AddWithValue("@contact_id", CreditorID)

        Dim result As Object = selectCreditorNumberCmd.ExecuteScalar()

        Return CalcCreditorNumber(result)
    End Function

    ''' <summary>
    ''' Maps the scalar to a creditor number. DBNull means no number yet and gives 0, and Nothing
    ''' from an empty result also gives 0 through CType. A numeric value is converted to Long, so a
    ''' boxed Integer 7 gives 7. A value that cannot be converted gives 1 rather than an error.
    ''' </summary>
    Private Shared Function CalcCreditorNumber(result As Object) As Long
        Try
            If IsDBNull(result) Then
                Return 0
            End If
            Return CType(result, Long)
        Catch
            Return 1
        End Try
    End Function
    ''' <summary>
    ''' Building version of the lookup: it binds procedure, contact and building in that order and
    ''' applies the same 0-for-DBNull rule.
    ''' </summary>
    Public Shared Function GetCreditorNumberForBuilding(ByVal manprocId As Guid,
                                                        ByVal creditorId As Guid,
                                                        ByVal buildingId As Guid,
                                                        Optional tr As IDbTransaction = Nothing) As Long
        Try
            Dim daoRegistry = New CreditorRegistryDAO(g_Connection)
            Dim selectCreditorNumberCmd = daoRegistry.selectCreditorNumberForBuildingCommand

            If tr IsNot Nothing Then
                selectCreditorNumberCmd.Transaction = tr
            End If

            selectCreditorNumberCmd.AddWithValue("@manproc_id", manprocId)
            selectCreditorNumberCmd.AddWithValue("@contact_id", creditorId)
            selectCreditorNumberCmd.AddWithValue("@building_id", buildingId)

            Dim result As Object = selectCreditorNumberCmd.ExecuteScalar()

            Return CalcCreditorNumber(result)
        Catch ex As Exception
            Throw New BOException("Ошибка при получении номера кредитора для требований по объекту строительства", ex)
        End Try
    End Function

    ''' <summary>
    ''' Same queue routing as GetCreditorNumberByQueue, but returns the next free number of the
    ''' matching numbering.
    ''' </summary>
    Public Shared Function GetNextCreditorNumberByQueue(ByVal manprocId As Guid, ByVal queue As Integer, Optional tr As IDbTransaction = Nothing) As Long
        Dim isOutOfRegister = queue >= QueueNumber.Queue_2_9 AndAlso queue <= QueueNumber.Queue_2_12
        Dim isForPriorLiquidationQuota As Boolean = queue = QueueNumber.Queue_3_10

        If isOutOfRegister Then Return GetNextCreditorNumberForOutRegistry(manprocId, tr)
        If isForPriorLiquidationQuota Then Return GetNextCreditorNumberForPriorLiquidationQuota(manprocId, tr)
        Return GetNextCreditorNumber(manprocId, tr)
    End Function

    ''' <summary>
    ''' Возвращает номер следующего кредитора в реестре.
    ''' </summary>
    ''' <param name="manprocId">Идентификаткор процедуры.</param>
    Public Shared Function GetNextCreditorNumber(manprocId As Guid, Optional tr As IDbTransaction = Nothing) As Long
        Try
            Dim daoRegistry = New CreditorRegistryDAO(g_Connection)
            Dim selectNextNumberCmd = daoRegistry.selectNextNumberCommand

            Return GetNextAvailableCreditorNumberFromDatabase(selectNextNumberCmd, manprocId, tr)
        Catch ex As Exception
            Throw New BOException("Произошла ошибка при получении следующего номера кредитора", ex)
        End Try
    End Function

    Public Shared Function GetNextCreditorNumberForOutRegistry(manprocId As Guid, Optional tr As IDbTransaction = Nothing) As Long
        Try
            Dim daoRegistry = New CreditorRegistryDAO(g_Connection)
            Dim selectNextNumberCmd = daoRegistry.selectNextNumberForOutOfRegisterCommand

            Return GetNextAvailableCreditorNumberFromDatabase(selectNextNumberCmd, manprocId, tr)
        Catch ex As Exception
            Throw New BOException("Произошла ошибка при получении следующего номера кредитора за реестром", ex)
        End Try
    End Function

    Public Shared Function GetNextCreditorNumberForPriorLiquidationQuota(manprocId As Guid, Optional tr As IDbTransaction = Nothing) As Long
        Try
            Dim daoRegistry = New CreditorRegistryDAO(g_Connection)
            Dim selectNextNumberCmd = daoRegistry.selectNextNumberForPriorLiquidationQuotaCommand
            Return GetNextAvailableCreditorNumberFromDatabase(selectNextNumberCmd, manprocId, tr)
        Catch ex As Exception
            Throw New BOException("Произошла ошибка при получении следующего номера кредитора для требований перед распределением ликвидационной квоты", ex)
        End Try
    End Function

    ''' <summary>
    ''' Binds procedure and building, assigns the transaction even when tr is Nothing, which leaves
    ''' the command without one, and turns the scalar into the next number.
    ''' </summary>
    Public Shared Function GetNextAvailableCreditorNumberForBuilding(ByVal manprocId As Guid, ByVal buildingId As Guid, Optional tr As IDbTransaction = Nothing) As Long
        Try
            Dim daoReg = New CreditorRegistryDAO(g_Connection)
            Dim selectNextNumberCmd = daoReg.selectNextNumberForBuilding
            selectNextNumberCmd.AddWithValue("@manproc_id", manprocId)
            selectNextNumberCmd.AddWithValue("@building_id", buildingId)
            selectNextNumberCmd.Transaction = tr

            Return CalcNextNumberByResult(selectNextNumberCmd.ExecuteScalar())
        Catch ex As Exception
            Throw New BOException("Произошла ошибка при получении следующего номера кредитора для требований реестра жилых помещений", ex)
        End Try
    End Function

    Private Shared Function GetNextAvailableCreditorNumberFromDatabase(ByVal selectNextNumberCmd As IDbCommand, ByVal manprocId As Guid, ByVal tr As IDbTransaction) As Long
        selectNextNumberCmd.AddWithValue("@manproc_id", manprocId)

        selectNextNumberCmd.Transaction = tr
        Return CalcNextNumberByResult(selectNextNumberCmd.ExecuteScalar())
    End Function
    ''' <summary>
    ''' Next number from the scalar: a result of 12 gives 13. DBNull gives 1, as does Nothing
    ''' because CLng(Nothing) is 0, and a value that cannot be converted also gives 1.
    ''' </summary>
    Private Shared Function CalcNextNumberByResult(result As Object) As Long
        Try
            If IsDBNull(result) Then
                Return 1
            Else
                Return CLng(result) + 1
            End If
        Catch
            Return 1
        End Try
    End Function

    ''' <summary>
    ''' Overload taking the contact. It reuses the contact's existing number in the chosen numbering
    ''' and hands out the next free one only when the contact has none.
    ''' </summary>
    Public Shared Function GetNextCreditorNumberByQueue(ByVal manproc_id As Guid, ByVal contactId As Guid, ByVal queue As Integer, Optional tr As IDbTransaction = Nothing) As Long

        Dim isOutOfRegister = queue >= QueueNumber.Queue_2_9 AndAlso queue <= QueueNumber.Queue_2_12
        Dim isForPriorLiquidationQuota As Boolean = queue = QueueNumber.Queue_3_10

        If isOutOfRegister Then Return GetNextCreditorNumberForOutRegistry(manproc_id, contactId, tr)
        If isForPriorLiquidationQuota Then Return GetNextCreditorNumberForPriorLiquidationQuota(manproc_id, contactId, tr)
        Return GetNextCreditorNumber(manproc_id, contactId, tr)
    End Function

    ''' <summary>
    ''' Example: a contact already numbered 4 gets 4 again, while an unnumbered contact (0) gets the
    ''' next free number, such as 13 when the query returns 12.
    ''' </summary>
    Public Shared Function GetNextCreditorNumber(manproc_id As Guid, contactId As Guid, Optional tr As IDbTransaction = Nothing) As Long
        Dim creditorNumber = GetCreditorNumber(manproc_id, contactId, tr)
        If creditorNumber > 0 Then Return creditorNumber

        Return GetNextCreditorNumber(manproc_id, tr)
    End Function

    ''' <summary>
    ''' Same reuse-or-next rule for the out-of-register numbering.
    ''' </summary>
    Public Shared Function GetNextCreditorNumberForOutRegistry(manproc_id As Guid, contact_id As Guid, Optional tr As IDbTransaction = Nothing) As Long
        Dim creditorNumber = GetCreditorNumberForOutOfRegister(manproc_id, contact_id, tr)
        If creditorNumber > 0 Then
            Return creditorNumber
        End If

        Return GetNextCreditorNumberForOutRegistry(manproc_id, tr)
    End Function

    ''' <summary>
    ''' Same reuse-or-next rule for the Queue_3_10 numbering.
    ''' </summary>
    Public Shared Function GetNextCreditorNumberForPriorLiquidationQuota(manproc_id As Guid, contact_id As Guid, Optional tr As IDbTransaction = Nothing) As Long
        Dim creditorNumber = GetCreditorNumberForPriorLiquidationQuota(manproc_id, contact_id, tr)
        If creditorNumber > 0 Then
            Return creditorNumber
        End If

        Return GetNextCreditorNumberForPriorLiquidationQuota(manproc_id, tr)
    End Function

    ''' <summary>
    ''' Same rule per building object: the contact's existing number for that building, or else the
    ''' next free number for that building.
    ''' </summary>
    Public Shared Function GetNextCreditorNumberForBuilding(manproc_id As Guid, contact_id As Guid, building_id As Guid, Optional tr As IDbTransaction = Nothing) As Long
        Dim creditorNumber = GetCreditorNumberForBuilding(manproc_id, contact_id, building_id, tr)
        If creditorNumber > 0 Then
            Return creditorNumber
        End If

        Return GetNextAvailableCreditorNumberForBuilding(manproc_id, building_id, tr)
    End Function

    ''' <summary>
    ''' Next line number within a queue and part, optionally narrowed to one building. Guid.Empty,
    ''' the value of an omitted BuildingId, means no building condition. The result is the scalar
    ''' plus one, and DBNull, Nothing or a value that cannot be converted gives 1.
    ''' </summary>
    Public Shared Function GetNextNumberLine(ByVal ManProcID As Guid, ByVal QueueNo As Byte, ByVal Part As Byte, Optional ByVal BuildingId As Guid = Nothing, Optional tr As IDbTransaction = Nothing) As Long
        Dim dao As New CreditorRegistryDAO(g_Connection)
        Try
            If BuildingId <> Guid.Empty Then
                ' The building condition is appended to the text and its parameter is bound last,
                ' after queue and part, so the placeholder order matches.
                dao.selectNextNumberLineCommand.CommandText &= " AND building_id=@building_id"
            End If
            If Not tr Is Nothing Then
                dao.selectNextNumberLineCommand.Transaction = tr
            End If

            dao.selectNextNumberLineCommand.AddWithValue("@manproc_id", ManProcID)
            dao.selectNextNumberLineCommand.AddWithValue("@queue", DBCommon.DBValue(QueueNo))
            dao.selectNextNumberLineCommand.AddWithValue("@part", DBCommon.DBValue(Part))

            If BuildingId <> Guid.Empty Then
                dao.selectNextNumberLineCommand.AddWithValue("@building_id", BuildingId)
            End If

            Dim objResult = dao.selectNextNumberLineCommand.ExecuteScalar()
            Try
                If IsDBNull(objResult) Then
                    Return 1
                Else
                    Return CType(objResult, Long) + 1
                End If
            Catch
                Return 1
            End Try

        Catch ex As Exception
            Throw New BOException("Ошибка при получении следующего номера записи кредитора", ex)
        End Try
    End Function

    ''' <summary>
    ''' Checks only the first row of ds against stored rows, archive rows included (isAll True). A
    ''' building-queue row conflicts with any row of the same contact for the same building object;
    ''' any other row conflicts with any row of the same contact in the same queue and part. An
    ''' empty ds passes. The message comes back through _error, which is reset to empty first.
    ''' </summary>
    Public Shared Function IsValidCreateCreditor(ByVal ds As CreditorRegistryDS, ByVal tr As IDbTransaction, ByRef _error As String) As Boolean
        _error = String.Empty

        If ds.CreditorRegistry.Count = 0 Then
            Return True
        End If
        Dim dr As CreditorRegistryDS.CreditorRegistryRow = ds.CreditorRegistry.Item(0)
        Dim dsreg As New CreditorRegistryDS

        ' CreditorClaimBO.IsQueueBuildings decides which of the two uniqueness rules applies.
        If CreditorClaimBO.IsQueueBuildings(dr.queue) Then
            GetByCreditorForBuildings(dr.manproc_id, dr.contact_id, dr.building_id, dsreg, True, tr)
            If dsreg.CreditorRegistry.Count > 0 Then
                _error = "Уже существует запись кредитора по этому объекту строительства"
                Return False
            End If
        Else
            GetByCreditor(dr.manproc_id, dr.queue, dr.part, dr.contact_id, dsreg, True, tr)
            If dsreg.CreditorRegistry.Count > 0 Then
                _error = "Уже существует кредитор в этой очереди"
                Return False
            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' Обновление записи кредитора в реестре и создание его записи в архиве, если необходимо.
    ''' </summary>
    ''' <param name="registryRow">Измененная запись реестра.</param>
    ''' <param name="registryRowOld">Запись реестра до изменения.</param>
    ''' <param name="createArch">Признак, указывающий на необходимость создания записи в архиве.</param>
    ''' <param name="ds">Набор записей для обновления.</param>
    Public Shared Function Update(
           ByVal registryRow As CreditorRegistryDS.CreditorRegistryRow,
           ByVal registryRowOld As CreditorRegistryDS.CreditorRegistryRow,
           ByVal createArch As Boolean, ByVal ds As CreditorRegistryDS) As System.Guid

        ' Runs the transactional overload inside its own ReadCommitted transaction on
        ' g_Connection, committing on success and rolling back on any error, which is wrapped
        ' again in BOException.
        Dim tr As IDbTransaction = Nothing
        Try
            tr = g_Connection.BeginTransaction(IsolationLevel.ReadCommitted)
            Dim result = Update(registryRow, registryRowOld, createArch, ds, tr)
            tr.Commit()
            Return result
        Catch ex As Exception
            ' tr is checked because BeginTransaction itself may throw and leave it Nothing.
            If tr IsNot Nothing Then tr.Rollback()
            Throw New BOException("Ошибка при обновлении реестра кредиторов", ex)
        End Try

    End Function

    ''' <summary>
    ''' Saves an edited registry row. A non-root row, or a root saved without createArch, is written
    ''' in place and Guid.Empty is returned. A root saved with createArch becomes history: a copy
    ''' with a new id is inserted as the new root, the chain behind it is repointed to that id, and
    ''' the new id is returned.
    ''' </summary>
    Public Shared Function Update(
            ByVal registryRow As CreditorRegistryDS.CreditorRegistryRow,
            ByVal registryRowOld As CreditorRegistryDS.CreditorRegistryRow,
            ByVal createArch As Boolean, ByVal ds As CreditorRegistryDS, ByVal tr As IDbTransaction) As System.Guid

        Try
            Dim dao As New CreditorRegistryDAO(g_Connection)
            Dim daoClaim As New CreditorClaimDAO(g_Connection)

            ' Every command used below must run in the caller's transaction, so the commands of
            ' both DAOs are enlisted before any write.
            dao.trans = tr
            dao.oleDBDA.UpdateCommand.Transaction = dao.trans

            Dim errMess = String.Empty
            ' Duplicate checking runs only when the contact changes. The stored row still carries
            ' the old contact, so the check does not match the row being edited.
            If registryRow.contact_id <> registryRowOld.contact_id AndAlso Not IsValidCreateCreditor(ds, dao.trans, errMess) Then
                Throw New Exception(errMess)
            End If

            Dim newId = Guid.Empty
            ' Example: registry_id equal to root_id together with createArch True takes the
            ' archive path; any other combination updates in place.
            If registryRow.registry_id <> registryRow.root_id OrElse Not createArch Then
                If registryRow.registry_id = registryRow.root_id Then
                    ' A root row does not keep name, address, address_post, requisites, account or
                    ' director; they are cleared before saving, so only archive rows hold them.
                    SetNullFieldForRoot(registryRow)
                End If

                ' Writes every Modified row of ds, not only registryRow.
                dao.oleDBDA.Update(ds.GetChanges(DataRowState.Modified))
            Else
                dao.oleDBDA.SelectCommand.Transaction = dao.trans
                dao.oleDBDA.InsertCommand.Transaction = dao.trans
                dao.updateIsRootCommand.Transaction = dao.trans
                daoClaim.oleDBDA.UpdateCommand.Transaction = dao.trans

                ' The new root is created in the old row's data set, cast from DataSet to
                ' CreditorRegistryDS, so that set's Added rows are what UpdateRootAndArchRelation
                ' inserts.
                Dim dsRegistry As CreditorRegistryDS = registryRowOld.Table.DataSet
                Dim rowNew = NewCreditorRegistryRow(dsRegistry)
                ' Copies every column and then gives the copy its own id; root_id, prev_id and
                ' next_id are reset later in UpdateRootAndArchRelation.
                rowNew.ItemArray = registryRow.ItemArray
                rowNew.registry_id = System.Guid.NewGuid()
                dsRegistry.CreditorRegistry.AddCreditorRegistryRow(rowNew)

                SetNullFieldForRoot(rowNew)
                ' Note, save date, move note and the moved flag start empty on the new root;
                ' UpdateArch copies the edited values onto the archived row instead.
                rowNew.SetnoteNull()
                rowNew.Setsave_changed_dateNull()
                rowNew.Setmove_noteNull()
                rowNew.is_moved = False
                UpdateRootAndArchRelation(rowNew, dao, dsRegistry, registryRow, daoClaim)
                newId = rowNew.registry_id
            End If

            Return newId
        Catch ex As Exception
            Throw New BOException("Ошибка при обновлении реестра кредиторов", ex)
        End Try
    End Function

    Private Shared Sub SetNullFieldForRoot(ByVal rowRoot As CreditorRegistryDS.CreditorRegistryRow)
        rowRoot.SetnameNull()
        rowRoot.SetaddressNull()
        rowRoot.Setaddress_postNull()
        rowRoot.SetrequisitesNull()
        rowRoot.SetaccountNull()
        rowRoot.SetdirectorNull()

    End Sub

    ''' <summary>
    ''' Links the new root behind the edited row: prev_id points to it, or is null for an empty id,
    ''' and next_id and root_id are cleared. It then inserts every Added row of ds, runs
    ''' updateIsRootCommand with whatever parameters the DAO gave it, and, when there is a previous
    ''' row, has UpdateArch repoint the chain to the new id.
    ''' </summary>
    Private Shared Sub UpdateRootAndArchRelation(
                            ByVal rowRoot As CreditorRegistryDS.CreditorRegistryRow,
                            ByVal dao As CreditorRegistryDAO,
                            ByVal ds As CreditorRegistryDS, ByVal rowOld As CreditorRegistryDS.CreditorRegistryRow,
                            ByVal daoClaim As CreditorClaimDAO)

        If rowOld.registry_id = Guid.Empty Then
            rowRoot.Setprev_idNull()
        Else
            rowRoot.prev_id = rowOld.registry_id
        End If
        rowRoot.Setnext_idNull()
        rowRoot.Setroot_idNull()

        dao.oleDBDA.Update(ds.GetChanges(DataRowState.Added))
        ' Runs after the insert, so the new row already exists in the transaction when this
        ' command executes.
        dao.updateIsRootCommand.ExecuteNonQuery()

        If rowOld.registry_id <> Guid.Empty Then
            UpdateArch(rowRoot.registry_id, rowOld, dao, daoClaim)
        End If
    End Sub

    ''' <summary>
    ''' Reads the first column of each returned row as a Guid; an empty result gives an empty list.
    ''' </summary>
    Public Shared Function GetAllIdsByManprocId(ByVal manprocId As Guid, Optional tr As IDbTransaction = Nothing) As List(Of Guid)
        Dim result As New List(Of Guid)
        Try

            Dim dao = New CreditorRegistryDAO(g_Connection)
            Dim cmd = dao.GetAllIdByManprocIdCommand(manprocId)
            cmd.Transaction = tr
            Using reader As IDataReader = cmd.ExecuteReader()
                Do While reader.Read()
                    result.Add(reader.GetGuid(0))
                Loop
            End Using
            Return result
        Catch ex As Exception
            Throw New BOException("Произошла ошибка при получении идентификаторов кредитора, по процедуре.", ex)
        End Try
    End Function

    Public Shared Sub UpdatePrevNextRootBuildingIdToNullByManprocId(ByVal manprocId As Guid, ByVal tr As IDbTransaction)
        Dim allIds = GetAllIdsByManprocId(manprocId, tr)
        Try
            Dim dao = New CreditorRegistryDAO(g_Connection)

            Dim updatePrevNextRootBuildingIdToNullCmd = dao.updatePrevNextRootBuildingIdToNull
            updatePrevNextRootBuildingIdToNullCmd.Transaction = tr
            updatePrevNextRootBuildingIdToNullCmd.Prepare()

            ' Using disposes this DAO's command after the loop, so it cannot be executed again
            ' afterwards.
            Using updatePrevNextRootBuildingIdToNullCmd
                For Each row In allIds
                    ' The parameter is looked up by name in the DAO command's collection, so that
                    ' command must define @registry_id.
                    DirectCast(updatePrevNextRootBuildingIdToNullCmd.Parameters("@registry_id"), IDbDataParameter).Value = row
                    updatePrevNextRootBuildingIdToNullCmd.ExecuteNonQuery()
                Next
            End Using
        Catch ex As Exception
            Throw New BOException("Произошла ошибка при удалении идентификаторов prev_id, next_id, root_id, building_id из таблицы по кредиторам.", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Обновление архивной записи кредитора.
    ''' </summary>
    ''' <param name="root_id">Текущий кредитор.</param>
    ''' <param name="rowOld">Архивная запись которую нужно скопировать.</param>
    ''' <param name="dao">DAO.</param>
    Private Shared Sub UpdateArch(ByVal root_id As Guid, ByVal rowOld As CreditorRegistryDS.CreditorRegistryRow,
         ByVal dao As CreditorRegistryDAO, daoClaim As CreditorClaimDAO)

        ' Walks the chain backwards from rowOld through prev_id, setting each row's root_id to the
        ' new root. Only the first row visited (i = 0), the one right behind the new root, also
        ' gets next_id and the edited note and contact fields, and has its claims moved to the new
        ' root unless it is flagged as moved. Example: with rows C (prev B), B (prev A) and A, C
        ' gets next_id and the fields, then B and A get root_id, and the loop ends at A's null
        ' prev_id.
        Dim prevGuid As Guid = rowOld.registry_id
        Dim i As Integer = 0

        ' Comparing a Guid with Nothing is the same as comparing it with Guid.Empty, so the two
        ' tests agree. The chain must end in a null prev_id for the loop to stop.
        Do While prevGuid <> Nothing AndAlso prevGuid <> Guid.Empty
            Dim ds As New CreditorRegistryDS
            ' The adapter's select command is reused at every step, so its parameters are cleared
            ' before the next id is bound.
            dao.oleDBDA.SelectCommand.Parameters.Clear()
            dao.oleDBDA.SelectCommand.AddWithValue("@registry_id", DBCommon.DBValue(prevGuid))
            dao.oleDBDA.Fill(ds)

            ' Each prev_id must name an existing row, because Item(0) throws on an empty result.
            Dim row As CreditorRegistryDS.CreditorRegistryRow = ds.CreditorRegistry.Item(0)
            row.root_id = root_id
            If i = 0 Then
                row.next_id = root_id
                If Not rowOld.IsnoteNull Then
                    row.note = rowOld.note
                End If
                If Not rowOld.Issave_changed_dateNull Then
                    row.save_changed_date = rowOld.save_changed_date
                End If
                If Not rowOld.Ismove_noteNull Then
                    row.move_note = rowOld.move_note
                End If
                row.is_moved = rowOld.is_moved
                If Not rowOld.IsnameNull Then
                    row.name = rowOld.name
                End If
                If Not rowOld.IsaddressNull Then
                    row.address = rowOld.address
                End If
                If Not rowOld.Isaddress_postNull Then
                    row.address_post = rowOld.address_post
                End If
                If Not rowOld.IsrequisitesNull Then
                    row.requisites = rowOld.requisites
                End If
                If Not rowOld.IsaccountNull Then
                    row.account = rowOld.account
                End If
                If Not rowOld.IsdirectorNull Then
                    row.director = rowOld.director
                End If
                ' Claims of a moved row stay where they are; all others are reassigned so that the
                ' new root owns them.
                If Not row.is_moved Then
                    MoveClaimToRoot(row.registry_id, root_id, daoClaim, dao.trans)
                End If
            End If
            ' Saves only this step's row; the chain is written one row per iteration.
            dao.oleDBDA.Update(ds.GetChanges(DataRowState.Modified))
            If row.Isprev_idNull Then
                prevGuid = Guid.Empty
            Else
                prevGuid = row.prev_id
            End If
            i += 1
        Loop

    End Sub

    ''' <summary>
    ''' Loads every claim of the archive registry, repoints each to the root registry and saves them
    ''' through the claim DAO, whose update command Update enlisted in the transaction. With no
    ''' claims nothing is written.
    ''' </summary>
    Private Shared Sub MoveClaimToRoot(ByVal registryIdArch As Guid, ByVal registryIdRoot As Guid, ByVal dao As CreditorClaimDAO, ByVal tr As IDbTransaction)
        Dim ds As New CreditorRegistryDS
        CreditorClaimBO.GetListByRegistryIDAll(registryIdArch, ds, tr)
        If ds.CreditorClaim.Count > 0 Then
            For Each row As CreditorRegistryDS.CreditorClaimRow In ds.CreditorClaim
                row.registry_id = registryIdRoot
            Next
            dao.oleDBDA.Update(ds.GetChanges(DataRowState.Modified))
        End If
    End Sub

    ''' <summary>
    ''' Удаление кредиторов из реестра вместе с их требованиями.
    ''' </summary>
    ''' <param name="creditors">Кредиторы для удаления.</param>
    ''' <param name="okPenalty">Признак, указывающий на пренадлежность требования за реестром.</param>
    ''' <returns>Удалось ли удалить кредиторов.</returns>
    Public Shared Function Delete(ByVal creditors As IEnumerable(Of CreditorRegistryDS.CreditorRegistryRow), ByVal okPenalty As Boolean, Optional tr As IDbTransaction = Nothing,
                                  Optional OnlyClaims As Boolean = False,
                                  Optional ByRef deletedBuildingClaimSum As Decimal = 0,
                                  Optional ByRef deletedBuildingClaimSumRest As Decimal = 0) As Boolean
        ' Deletes each creditor in turn. Without a caller transaction each creditor gets its own,
        ' committed right after it, so earlier creditors stay deleted if a later one fails and
        ' only the failing creditor's transaction is rolled back. Root rows go through DeleteRoot;
        ' archive rows are unlinked from their neighbours and then deleted alone. It returns True
        ' once any creditor has been processed, and an empty list returns False.
        Dim result As Boolean = False
        Dim dao As New CreditorRegistryDAO(g_Connection)
        Dim daoClaim As New CreditorClaimDAO(g_Connection)
        Try
            For Each creditor In creditors

                If tr IsNot Nothing Then
                    dao.trans = tr
                Else
                    dao.trans = dao.conn.BeginTransaction()
                End If

                ' The registry DAO's delete and update commands and the claim DAO's
                ' delete33Command are enlisted anew for each creditor, because dao.trans may
                ' differ from one creditor to the next.
                dao.DeleteCommand.Transaction = dao.trans
                dao.UpdateCommand.Transaction = dao.trans

                daoClaim.delete33Command.Transaction = dao.trans

                If creditor.root_id = creditor.registry_id Then
                    DeleteRoot(dao, daoClaim, okPenalty, creditor, dao.trans, OnlyClaims, deletedBuildingClaimSum, deletedBuildingClaimSumRest)
                Else
                    ' Unlinks an archive row: the previous row's next_id skips to this row's next,
                    ' and the next row's prev_id skips back. Example: in A, B, C, deleting B sets
                    ' A.next_id to C and C.prev_id to A; a missing neighbour becomes null.
                    If Not creditor.Isprev_idNull Then
                        Dim dsup As New CreditorRegistryDS
                        ' GetById is given the active transaction, so it neither opens nor commits
                        ' one of its own.
                        GetById(creditor.prev_id, dsup, dao.trans)
                        If creditor.Isnext_idNull Then
                            dsup.CreditorRegistry(0).Setnext_idNull()
                        Else
                            dsup.CreditorRegistry(0).next_id = creditor.next_id
                        End If

                        dao.oleDBDA.Update(dsup.GetChanges(DataRowState.Modified))

                    End If
                    If Not creditor.Isnext_idNull Then
                        Dim dsdown As New CreditorRegistryDS
                        GetById(creditor.next_id, dsdown, dao.trans)
                        If creditor.Isprev_idNull Then
                            dsdown.CreditorRegistry(0).Setprev_idNull()
                        Else
                            dsdown.CreditorRegistry(0).prev_id = creditor.prev_id
                        End If
                        dao.oleDBDA.Update(dsdown.GetChanges(DataRowState.Modified))
                    End If
                    ' okPenalty chooses which delete command removes the row; see DeleteCommand.
                    DeleteCommand(dao, daoClaim, okPenalty, creditor.registry_id)
                End If

                result = True

                If tr Is Nothing Then
                    dao.trans.Commit()
                End If
            Next
        Catch ex As Exception
            ' Only a transaction opened here is rolled back; with a caller's transaction the
            ' rollback is left to the caller.
            If dao.trans IsNot Nothing AndAlso tr Is Nothing Then
                dao.trans.Rollback()
            End If
            result = False
            Throw New BOException("Ошибка при удалении кредиторов из реестра", ex)
        Finally
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Deletes the root's claims first, passing the two ByRef building sums through to
    ''' CreditorClaimBO.DeleteByRegistryID. Unless OnlyClaims is set, a root with history then has
    ''' every link in its chain nulled and its archive rows deleted, and the root row itself is
    ''' deleted last. With OnlyClaims only the claims go, and the row and its history remain.
    ''' </summary>
    Private Shared Sub DeleteRoot(dao As CreditorRegistryDAO, dao2 As CreditorClaimDAO, okPenalty As Boolean, registry As CreditorRegistryDS.CreditorRegistryRow, tr As IDbTransaction,
                                  Optional OnlyClaims As Boolean = False,
                                  Optional ByRef deletedBuildingClaimSum As Decimal = 0,
                                  Optional ByRef deletedBuildingClaimSumRest As Decimal = 0)
        CreditorClaimBO.DeleteByRegistryID(registry.registry_id, okPenalty, tr, deletedBuildingClaimSum, deletedBuildingClaimSumRest)

        If Not OnlyClaims Then
            dao.DeleteCommand.Transaction = tr
            If Not registry.Isprev_idNull() Then
                ' Links are cleared before the archive rows are deleted, so no row left in the
                ' chain points at a deleted one while the deletes run.
                dao.updatePrevNextToNullForAllCommand.Transaction = dao.trans
                dao.updatePrevNextToNullForAllCommand.Parameters("@root_id").Value = DBCommon.DBValue(registry.root_id)
                dao.updatePrevNextToNullForAllCommand.ExecuteNonQuery()
                dao.deleteArchByRootId.Transaction = dao.trans
                dao.deleteArchByRootId.Parameters("@root_id").Value = DBCommon.DBValue(registry.root_id)
                dao.deleteArchByRootId.ExecuteNonQuery()
            End If
        End If
        dao.DeleteCommand.Transaction = tr
        dao2.delete33Command.Transaction = tr


        If Not OnlyClaims Then
            DeleteCommand(dao, dao2, okPenalty, registry.registry_id)
        End If
    End Sub
    ''' <summary>
    ''' Loads the rows returned by the DAO's no-claim query, runs DeleteRoot on each root among
    ''' them, then runs the bulk no-claim delete. Everything runs in tr, and errors are not wrapped
    ''' in BOException here.
    ''' </summary>
    Public Shared Sub DeleteWithNoClaimCommand(tr As IDbTransaction)
        Dim ds = New CreditorRegistryDS
        Dim dao As New CreditorRegistryDAO(g_Connection)
        Dim daoClaim As New CreditorClaimDAO(g_Connection)

        dao.trans = tr
        daoClaim.trans = tr

        dao.oleDBDA.SelectCommand = dao.selectWithNoClaimCommand
        dao.oleDBDA.SelectCommand.Transaction = tr

        dao.oleDBDA.Fill(ds)
        For Each creditor In ds.CreditorRegistry
            If creditor.root_id = creditor.registry_id Then
                ' queue = 3 is passed as okPenalty, so queue-3 roots are deleted with the claim
                ' DAO's delete33Command and all others with the registry DeleteCommand.
                DeleteRoot(dao, daoClaim, creditor.queue = 3, creditor, tr)
            End If
        Next

        dao.deleteWithNoClaimCommand.Transaction = tr
        dao.deleteWithNoClaimCommand.ExecuteNonQuery()
    End Sub
    ''' <summary>
    ''' okPenalty True runs the claim DAO's delete33Command with the registry id; False runs the
    ''' registry DeleteCommand. The caller must already have enlisted both commands in the
    ''' transaction.
    ''' </summary>
    Private Shared Sub DeleteCommand(dao As CreditorRegistryDAO, dao2 As CreditorClaimDAO, okPenalty As Boolean, ByVal registry_id As Guid)
        If okPenalty Then
            dao2.delete33Command.Parameters("@registry_id").Value = DBCommon.DBValue(registry_id)
            dao2.delete33Command.ExecuteNonQuery()
        Else
            dao.DeleteCommand.Parameters("@registry_id").Value = DBCommon.DBValue(registry_id)
            dao.DeleteCommand.ExecuteNonQuery()
        End If
    End Sub

    ''' <summary>
    ''' Получение предыдущей записи в истории
    ''' </summary>
    ''' <param name="reg">Текущая запись</param>
    ''' <returns>Предыдущая запись</returns>
    Public Shared Function GetPrev(reg As CreditorRegistryDS.CreditorRegistryRow) As CreditorRegistryDS.CreditorRegistryRow
        ' Returns Nothing when there is no previous row; otherwise it reads that row through
        ' GetById with its own transaction and throws if prev_id names a missing row.
        If reg.Isprev_idNull Then Return Nothing
        Dim ds As New CreditorRegistryDS
        GetById(reg.prev_id, ds)
        Return ds.CreditorRegistry.Item(0)
    End Function

    ''' <summary>
    ''' Получение следующей записи в истории
    ''' </summary>
    ''' <param name="reg">Текущая запись</param>
    ''' <returns>Следующая запись</returns>
    Public Shared Function GetNext(reg As CreditorRegistryDS.CreditorRegistryRow) As CreditorRegistryDS.CreditorRegistryRow
        ' Mirror of GetPrev through next_id, with the same Nothing and missing-row behaviour.
        If reg.Isnext_idNull Then Return Nothing
        Dim ds As New CreditorRegistryDS
        GetById(reg.next_id, ds)
        Return ds.CreditorRegistry.Item(0)
    End Function

    ''' <summary>
    ''' With isArchivCreate the row's own date_in is used; otherwise the previous row's date_in is
    ''' used. Both paths return the date part only, and Date.MinValue when there is no date.
    ''' </summary>
    Public Shared Function GetPrevDate(reg As CreditorRegistryDS.CreditorRegistryRow, isArchivCreate As Boolean) As Date

        If isArchivCreate Then
            If reg.Isdate_inNull Then Return Date.MinValue
            Return reg.date_in.Date
        End If

        Dim regPrev As CreditorRegistryDS.CreditorRegistryRow = GetPrev(reg)
        If regPrev Is Nothing OrElse regPrev.Isdate_inNull Then Return Date.MinValue
        Return regPrev.date_in.Date
    End Function

    ''' <summary>
    ''' Date.MaxValue stands for "no later row"; unlike GetPrevDate, the time of day is kept.
    ''' </summary>
    Public Shared Function GetNextDate(reg As CreditorRegistryDS.CreditorRegistryRow) As Date
        Dim regNext As CreditorRegistryDS.CreditorRegistryRow = GetNext(reg)
        If regNext Is Nothing OrElse regNext.Isdate_inNull Then Return Date.MaxValue
        Return regNext.date_in
    End Function

    ''' <summary>
    ''' 	Суммировать  установки «Примечание» для каждой из очередей реестра и всех совместных требований этого кредитора 
    ''' </summary>
    Public Shared Function GetNote(row As CreditorRegistryDS.CreditorRegistryRow, allclaims As CreditorRegistryDS, dealNumber As String, managerFIO As String, queue As Byte, part As Byte) As String
        ' Starts from the row's note and, for moved rows, puts move_note directly in front. It
        ' then appends one fragment per claim of this registry in the given queue and part: a
        ' change-of-creditor note for claims with a next_id, or a co-creditor note for archived
        ' group claims. Fragments are joined by ConcatString.
        Dim note = String.Empty
        If Not row.IsnoteNull Then
            note = row.note
        End If

        Dim claims As IEnumerable(Of CreditorRegistryDS.CreditorClaimRow)
        ' With no claim set the loop has nothing to visit, so the helpers that read allclaims are
        ' never called with Nothing.
        If allclaims IsNot Nothing Then
            claims = From cl As CreditorRegistryDS.CreditorClaimRow In allclaims.CreditorClaim Where cl.registry_id = row.registry_id Select cl
        Else
            claims = New List(Of CreditorRegistryDS.CreditorClaimRow)

        End If


        ' move_note and note are concatenated with no separator between them.
        If (row.is_moved) Then note = row.move_note + note

        For Each cl In claims
            If cl._queue = queue AndAlso cl._part = part Then
                If Not cl.Isnext_idNull Then
                    note = ConcatString(note, GetNoteIfChangeCreditor(allclaims, row.contact_id, cl.next_id, cl.note, row))
                Else
                    If cl.is_archive AndAlso Not cl.Isclaim_group_idNull Then
                        note = ConcatString(note, GetNoteIfChangeCoCreditor(allclaims, row.contact_id, cl.claim_group_id, cl.note, row))
                    End If
                End If
            End If
        Next
        Return note
    End Function
    ''' <summary>
    ''' claimId is the successor claim's id. If that claim now belongs to another contact, the
    ''' result is "number_line; text", with the text taken from the old claim's note by the matching
    ''' regex (the building form for queue 100). Example: number_line 5 and note "№ 12; assignment"
    ''' give "№5; assignment". Otherwise the result is empty.
    ''' </summary>
    Private Shared Function GetNoteIfChangeCreditor(allclaims As CreditorRegistryDS, oldCreditorId As Guid, claimId As Guid, claimNote As String, creditorRegistryRow As CreditorRegistryDS.CreditorRegistryRow) As String
        Dim result = String.Empty

        ' True when any claim with that id has a contact other than the registry's own.
        Dim isChangeCreditor = Not (From cl As CreditorRegistryDS.CreditorClaimRow In allclaims.CreditorClaim Where cl.claim_id = claimId AndAlso cl._contact_id <> oldCreditorId Select cl).ToList.Count = 0

        If isChangeCreditor Then
            If creditorRegistryRow.queue = 100 Then
                result = String.Format("№{0}; {1}", creditorRegistryRow.number_line, CreditorRegistryBO.GetFoundationChangeCreditorBuilding(claimNote))
            Else
                result = String.Format("№{0}; {1}", creditorRegistryRow.number_line, CreditorRegistryBO.GetFoundationChangeCreditor(claimNote))
            End If
        Else
            result = String.Empty
        End If

        Return result
    End Function

    ''' <summary>
    ''' Compares the claims that replaced the group (prev_group_id equals it) with those still in
    ''' it. A note is produced only when the two counts match, the registry's contact is not among
    ''' the replacements, and exactly one replacement contact is new. Example: old group A and B,
    ''' new group B and C; for contact A the counts are 2 and 2, A is gone and only C is new, so a
    ''' note is returned.
    ''' </summary>
    Private Shared Function GetNoteIfChangeCoCreditor(allclaims As CreditorRegistryDS, oldCreditorId As Guid, claimGroupId As Guid, claimNote As String, creditorRegistryRow As CreditorRegistryDS.CreditorRegistryRow) As String
        Dim result = String.Empty

        Dim vClaims = (From cl As CreditorRegistryDS.CreditorClaimRow In allclaims.CreditorClaim Where Not cl.Isprev_group_idNull AndAlso cl.prev_group_id = claimGroupId Select cl).ToList
        If vClaims.Count > 0 Then
            Dim vClaimsOld = (From cl As CreditorRegistryDS.CreditorClaimRow In allclaims.CreditorClaim Where Not cl.Isclaim_group_idNull AndAlso cl.claim_group_id = claimGroupId Select cl).ToList
            Dim contactsOld = (From c As CreditorRegistryDS.CreditorClaimRow In vClaimsOld Select c._contact_id).ToList

            If vClaimsOld.Count = vClaims.Count Then
                If Not (From cl As CreditorRegistryDS.CreditorClaimRow In vClaims Select cl._contact_id).Contains(oldCreditorId) AndAlso (From cl As CreditorRegistryDS.CreditorClaimRow In vClaims Where Not contactsOld.Contains(cl._contact_id) Select cl).ToList.Count = 1 Then
                    If creditorRegistryRow.queue = 100 Then
                        result = String.Format("№{0}; {1}", creditorRegistryRow.number_line, CreditorRegistryBO.GetFoundationChangeCreditorBuilding(claimNote))
                    Else
                        result = String.Format("№{0}; {1}", creditorRegistryRow.number_line, CreditorRegistryBO.GetFoundationChangeCreditor(claimNote))
                    End If
                End If
            End If

        End If

        Return result
    End Function

    ''' <summary>
    ''' Captures everything after the first "№", optional spaces, digits and ";", trimmed. Example:
    ''' "№ 7; assignment" gives "assignment". Text without that prefix gives an empty string, since
    ''' a failed match has an empty group.
    ''' </summary>
    Public Shared Function GetFoundationChangeCreditor(text As String) As String
        Dim r As Regex = New Regex("№\s*\d+;(?<value>.*)")
        Return r.Match(text).Groups("value").Value.Trim
    End Function
    ''' <summary>
    ''' Building form: the number must be followed by "от" and a group of two, two and four digits
    ''' separated by dots before the ";". The rest is captured and trimmed, and text that does not
    ''' match gives an empty string.
    ''' </summary>
    Public Shared Function GetFoundationChangeCreditorBuilding(text As String) As String
        Dim r As Regex = New Regex("№\s*\d+\s*от\s*\d\d\.\d\d\.\d\d\d\d;(?<value>.*)")
        Return r.Match(text).Groups("value").Value.Trim
    End Function

    ''' <summary>
    ''' Joins with one space; an empty first string returns the second unchanged. Example: ("a",
    ''' "b") gives "a b", and ("a", "") gives "a " with a trailing space.
    ''' </summary>
    Public Shared Function ConcatString(string1 As String, string2 As String) As String
        If String.IsNullOrEmpty(string1) Then Return string2
        Return String.Format("{0} {1}", string1, string2)
    End Function

    ''' <summary>
    ''' Определяем статус записи кредитора реестра во время
    ''' редактирования (удаленная; исключенного из реестра; включенного в реестр и исключенного из реестра; включенного в реестр)
    ''' </summary>
    Private Shared Sub SetRegistryRowState(ManProcID As Guid, registry As CreditorRegistryDS, Optional filter As RegistryFilter = RegistryFilter.All)
        ' Sets _registry_state from each row's root claims. State 3 is for rows with no relevant
        ' claims and for archive rows that are not moved. State 0 means an included claim without
        ' an exclude date has a status other than 1. State 1 means no claim is included, state 2
        ' means all claims are included and each has an exclude date, and state 4 covers
        ' everything else. State-3 rows are removed when filter converts to True (is non-zero),
        ' states 1, 2 and 4 only for ActiveOnly, and state 0 is kept. An empty table returns at
        ' once.
        If registry.CreditorRegistry.Count = 0 Then
            Exit Sub
        End If

        ' Uses the claims already in the data set when there are any; otherwise it loads every
        ' claim of the procedure.
        Dim claims = If(registry.CreditorClaim.Any(), registry, CreditorClaimBO.GetAllByManProcId(ManProcID, False, Nothing))
        Dim rootClaims = RegistryFacade.GetRootClaims(claims.CreditorClaim.ToList()).ToList()

        ' Same grouping as CalculateClaimRestSum, but over the root claims from RegistryFacade:
        ' part-3 group ids, the claims in those groups, and a map from registry_id to group ids.
        Dim claimGroupIds = (From c In rootClaims
                      Where c._part = 3 AndAlso Not c.Isclaim_group_idNull
                      Select c.claim_group_id).ToList

        Dim coRegistryIdClaims = (From cl In claims.CreditorClaim Where Not cl.Isclaim_group_idNull AndAlso claimGroupIds.Contains(cl.claim_group_id)).ToList
        Dim groupedByRegistry = coRegistryIdClaims.GroupBy(Function(c) c.registry_id, Function(c) c.claim_group_id)
        Dim groupOfRegistry = New Dictionary(Of Guid, List(Of Guid))
        For Each gr In groupedByRegistry
            Dim ids = New List(Of Guid)
            ids.AddRange(gr)
            groupOfRegistry.Add(gr.Key, ids)
        Next

        Dim regRowIdToRemove As New List(Of CreditorRegistryDS.CreditorRegistryRow)

        For Each regRow As CreditorRegistryDS.CreditorRegistryRow In registry.CreditorRegistry
            Dim id As Guid = regRow.registry_id
            Dim registryClaimRows As List(Of CreditorRegistryDS.CreditorClaimRow)
            ' Only roots and moved rows are judged by their claims; any other row falls to state 3
            ' in the final Else.
            If regRow.root_id = regRow.registry_id OrElse regRow.is_moved Then
                id = regRow.registry_id

                ' Percent rows are judged by claims with a claim_ref_id plus their groups' claims
                ' held under other registries, the same set CalculateClaimRestSum sums; all other
                ' rows are judged by claims without a claim_ref_id.
                If (regRow._isPercent) Then
                    registryClaimRows = rootClaims.Where(Function(c) c.registry_id = id AndAlso Not c.Isclaim_ref_idNull).ToList ' Only percents
                    If groupOfRegistry.ContainsKey(regRow.registry_id) Then
                        For Each regIdCo In groupOfRegistry(regRow.registry_id)
                            registryClaimRows.AddRange(rootClaims.Where(Function(c) Not c.Isclaim_ref_idNull AndAlso Not c.Isclaim_group_idNull AndAlso c.claim_ref_id = regIdCo AndAlso c.registry_id <> regRow.registry_id))
                        Next
                    End If
                Else
                    registryClaimRows = rootClaims.Where(Function(c) c.registry_id = id AndAlso c.Isclaim_ref_idNull).ToList
                End If
                If registryClaimRows.Count = 0 Then
                    regRow._registry_state = 3
                    ' filter is an enum tested as a Boolean, so any non-zero value removes the
                    ' row.
                    If filter Then
                        regRowIdToRemove.Add(regRow)
                    End If

                    Continue For
                End If

                Dim hasIncluded = False
                Dim hasExcluded = False
                Dim hasNotIncluded = False
                Dim hasExcludedStatusIsNotOk = True
                ' Example: an included in-force claim with status 1 plus an included claim with an
                ' exclude date give hasIncluded True, hasNotIncluded False and the status flag
                ' False, hence state 4. Two included claims that both have exclude dates keep the
                ' flag True and give state 2.
                For Each cr In registryClaimRows
                    If cr.include Then
                        hasIncluded = True
                        If cr.Isexclude_dateNull Then
                            If cr.status <> 1 Then
                                regRow._registry_state = 0
                                hasExcluded = True
                                ' An in-force claim with a status other than 1 settles state 0 and
                                ' stops the scan; hasExcluded then skips the remaining tests for
                                ' this row.
                                Exit For
                            End If
                            hasExcludedStatusIsNotOk = False
                        End If
                    Else
                        hasNotIncluded = True
                    End If
                Next

                If hasExcluded Then Continue For
                If (Not hasIncluded) AndAlso hasNotIncluded Then
                    regRow._registry_state = 1
                    If filter = RegistryFilter.ActiveOnly Then
                        regRowIdToRemove.Add(regRow)
                    End If
                ElseIf hasIncluded AndAlso (Not hasNotIncluded) AndAlso hasExcludedStatusIsNotOk Then
                    regRow._registry_state = 2
                    If filter = RegistryFilter.ActiveOnly Then
                        regRowIdToRemove.Add(regRow)
                    End If
                Else
                    regRow._registry_state = 4
                    If filter = RegistryFilter.ActiveOnly Then
                        regRowIdToRemove.Add(regRow)
                     End If
                End If
            Else
                regRow._registry_state = 3
                If filter Then
                    regRowIdToRemove.Add(regRow)
                End If
            End If
        Next

        ' Rows are removed after the loop because removing them while enumerating the table would
        ' break the For Each. Rows.Remove drops them outright rather than marking them Deleted, so
        ' a later adapter update will not delete them in the database.
        For Each removeRow As CreditorRegistryDS.CreditorRegistryRow In regRowIdToRemove
            registry.CreditorRegistry.Rows.Remove(removeRow)
        Next

    End Sub

    ''' <summary>
    ''' Устанавливает, но не сохраняет изменения в кредиторе признак переноса с прошлой процедуры.
    ''' Признак переноса выставляется, если последнее Требование кредитора перенесено с прошлой процедуры.
    ''' </summary>
    Public Shared Sub SetCreditorStatusMoved(registryId As Guid, lastStatusIsMoved As Boolean, Optional tr As IDbTransaction = Nothing)
        ' Recomputes the moved flag from the registry's claims and writes it only when it differs
        ' from lastStatusIsMoved. The flag is True when no included claim is in force with a
        ' status other than 1, every claim is included, and at least one claim has status 1.
        ' Example: two included claims with status 1 give True, and adding a claim that is not
        ' included gives False. With no claims nothing is written.
        Dim ds = New CreditorRegistryDS
        CreditorClaimBO.GetListByRegistryID(registryId, False, ds, False, False, Date.MinValue, False)

        Dim defaultClaimStatusIsMoved = False

        If ds.CreditorClaim.Count > 0 Then
            Dim claimList = (From row As CreditorRegistryDS.CreditorClaimRow In ds.CreditorClaim
                             Select row).ToList()


            If Not claimList.Where(Function(c) c.include AndAlso c.Isexclude_dateNull AndAlso Not c.status = 1).Any Then
                If Not claimList.Exists(Function(c) Not c.include) AndAlso
                       claimList.Exists(Function(c) c.status = 1) Then

                    defaultClaimStatusIsMoved = True

                End If
            End If

            If lastStatusIsMoved <> defaultClaimStatusIsMoved Then
                Dim dao As CreditorRegistryDAO = New CreditorRegistryDAO(g_Connection)


                Try
                    ' The update runs in the caller's transaction, or in a ReadCommitted one that
                    ' is opened, committed or rolled back here.
                    If tr Is Nothing Then
                        dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
                    Else
                        dao.trans = tr
                    End If

                    dao.oleDBDA.UpdateCommand = dao.updateIsMovedCommand
                    dao.oleDBDA.UpdateCommand.Transaction = dao.trans
                    dao.oleDBDA.UpdateCommand.AddWithValue("@is_moved", DBCommon.DBValue(defaultClaimStatusIsMoved))
                    dao.oleDBDA.UpdateCommand.AddWithValue("@registry_id", DBCommon.DBValue(registryId))
                    dao.oleDBDA.UpdateCommand.ExecuteNonQuery()

                    If tr Is Nothing Then
                        dao.trans.Commit()
                    End If
                Catch ex As Exception
                    If tr Is Nothing Then
                        dao.trans.Rollback()
                    End If
                    Throw New BOException("Ошибка при обновлении признака переноса у кредитора", ex)
                End Try

            End If
        End If
    End Sub

    Public Shared Function GetListCreditorsIncluded(ByVal ManProcID As Guid,
                                                    ByVal QueueNo As Byte,
                                                    ByVal ToDate As Date) As List(Of ContactDS.ContactRow)
        ' Collects the distinct contacts of the claims GetListByDate returns for the queue and
        ' date, in order of first appearance. Each claim triggers its own ContactBO.GetById, even
        ' for a contact already listed, and contacts that are not found are skipped.
        Dim ds = New CreditorRegistryDS()
        Dim dsc As ContactDS
        Dim lst As New List(Of ContactDS.ContactRow)
        CreditorClaimBO.GetListByDate(ManProcID,
                                      QueueNo,
                                      ToDate,
                                      0, 0, ds)
        For Each cl In ds.CreditorClaim
            dsc = ContactBO.GetById(cl._contact_id, Nothing, Nothing)
            If dsc.Contact.Count > 0 Then
                Dim row = dsc.Contact(0)
                If (From r As ContactDS.ContactRow In lst Where r.contact_id = row.contact_id).Count = 0 Then
                    lst.Add(row)
                End If
            End If
        Next
        Return lst
    End Function

    ''' <summary>
    ''' Возвращает признак наличия кредиторов на указанном жилом помещении.
    ''' </summary>
    ''' <param name="BuildingID">Идентификатор жилого помещения.</param>
    ''' <returns>Значение признака наличия кредиторов на жилом помещении.</returns>
    Public Shared Function ContainsBuilding(ByVal BuildingID As Guid, Optional ByVal tr As IDbTransaction = Nothing) As Boolean
        ' Same counting rule as ContainsCreditor: a count above zero gives True, and DBNull or no
        ' result gives False.
        Dim dao As New CreditorRegistryDAO(g_Connection)
        Try

            If tr IsNot Nothing Then
                dao.selectCountByBuildingCommand.Transaction = tr
            End If

            dao.selectCountByBuildingCommand.AddWithValue("@building_id", BuildingID)
            Dim obj = dao.selectCountByBuildingCommand.ExecuteScalar()
            If (IsDBNull(obj)) Then
                Return False
            End If
            Return CLng(obj) > 0
        Catch ex As Exception
            Throw New BOException("Ошибка при получении данных реестра", ex)
        End Try
    End Function
    ''' <summary>
    ''' Получение количества требований кредитора для объекта строительства
    '''  в реестре жилых помещений для строки реестра
    ''' </summary>
    ''' <param name="BuildingId">Жилое помещение</param>
    ''' <param name="tr">Транзакция</param>
    ''' <returns>количество требований</returns>
    Public Shared Function GetCountCreditorBuilding(ByVal BuildingId As Guid, ByVal assemblyDate As Date, Optional tr As IDbTransaction = Nothing) As Integer
        ' The count command is assigned to the adapter only so that its parameters can be bound
        ' through SelectCommand; it is then executed directly as a scalar. DBNull gives 0, and any
        ' other value is converted with CInt.
        Try
            Dim daoClaim As New CreditorRegistryDAO(g_Connection)
            If tr IsNot Nothing Then
                daoClaim.selectCountIncludedForBuildingId.Transaction = tr
            End If
            daoClaim.oleDBDA.SelectCommand = daoClaim.selectCountIncludedForBuildingId
            daoClaim.oleDBDA.SelectCommand.AddWithValue("@building_id", BuildingId)
            daoClaim.oleDBDA.SelectCommand.AddWithValue("@finally_date", assemblyDate)

            Dim obj = daoClaim.selectCountIncludedForBuildingId.ExecuteScalar()
            If (IsDBNull(obj)) Then
                Return 0
            End If
            Return CInt(obj)
        Catch ex As Exception
            Throw New BOException("Ошибка при получении количества кредиторов для объекта строительства в реестре жилых помещений", ex)
        End Try
    End Function

    ''' <summary>
    ''' Remaps the adapter's default result table name "Table" to "Contact", so Fill loads the rows
    ''' into ContactDS.Contact. Parameters are added with explicit DbType values through
    ''' DbCommandExtension, in the order procedure, queue, part, date.
    ''' </summary>
    Public Shared Function GetIncludedByQueuePartAndDate(manProcID As Guid, finallyDate As Date, part As Byte, queue As Byte) As ContactDS.ContactDataTable
        Try
            Dim dao = New CreditorRegistryDAO(g_Connection)

            dao.oleDBDA.TableMappings.Clear()
            dao.oleDBDA.TableMappings.Add("Table", "Contact")

            Dim ds = New ContactDS

            dao.oleDBDA.SelectCommand = dao.selectIncludedByQueuePartAndDate
            DbCommandExtension.AddParameterWithValue(dao.oleDBDA.SelectCommand, "@manproc_id", DBCommon.DBValue(manProcID), System.Data.DbType.Guid)
            DbCommandExtension.AddParameterWithValue(dao.oleDBDA.SelectCommand, "@queue", DBCommon.DBValue(queue), System.Data.DbType.[Byte])
            DbCommandExtension.AddParameterWithValue(dao.oleDBDA.SelectCommand, "@part", DBCommon.DBValue(part), System.Data.DbType.[Byte])
            DbCommandExtension.AddParameterWithValue(dao.oleDBDA.SelectCommand, "@finally_date", finallyDate, System.Data.DbType.DateTime)
            dao.oleDBDA.Fill(ds)

            Return ds.Contact
        Catch ex As Exception
            Throw New BOException("Ошибка при получении кредиторов, включенных в реестр, по очереди, части и дате включения", ex)
        End Try
    End Function

    ''' <summary>
    ''' Counts through selectCountIncludedThirdQueueByDate up to finallyDate. A passed connection
    ''' replaces g_Connection, and DBNull gives 0.
    ''' </summary>
    Public Shared Function GetCountIncludedThirdQueueByDate(manProcID As Guid, finallyDate As Date, Optional conn As IDbConnection = Nothing) As Integer
        If conn Is Nothing Then conn = g_Connection

        Try
            Dim dao = New CreditorRegistryDAO(conn)

            dao.oleDBDA.SelectCommand = dao.selectCountIncludedThirdQueueByDate
            dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", manProcID)
            dao.oleDBDA.SelectCommand.AddWithValue("@finally_date", finallyDate)

            Dim obj = dao.selectCountIncludedThirdQueueByDate.ExecuteScalar()
            If (IsDBNull(obj)) Then
                Return 0
            End If
            Return CInt(obj)
        Catch ex As Exception
            Throw New BOException("Ошибка при получении количества кредиторов 3й очереди, включенных в реестр", ex)
        End Try
    End Function


    ''' <summary>
    ''' Все включенные в реестр эл-ты если бы сборка была на 'финальную' дату с 3,4 очередью и с РЖП
    ''' </summary>
    Public Shared Function GetCountIncludedForBuildingAssembly(manProcID As Guid, finallyDate As Date, Optional conn As IDbConnection = Nothing) As Integer
        If conn Is Nothing Then conn = g_Connection

        Try
            Dim dao = New CreditorRegistryDAO(conn)

            dao.oleDBDA.SelectCommand = dao.selectCountIncludedForBuildingAssembly
            dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", manProcID)
            dao.oleDBDA.SelectCommand.AddWithValue("@finally_date", finallyDate)

            Dim obj = dao.selectCountIncludedForBuildingAssembly.ExecuteScalar()
            If (IsDBNull(obj)) Then
                Return 0
            End If
            Return CInt(obj)
        Catch ex As Exception
            Throw New BOException("Ошибка при получении количества кредиторов 3й, 4й очереди и РЖП, включенных в реестр", ex)
        End Try
    End Function

    ''' <summary>
    ''' Fills an untyped DataSet, whose table the mapping names Contact, and copies each row into a
    ''' typed Contact table, skipping contacts already copied. The duplicate check parses contact_id
    ''' from its text and scans the new table each time, so the cost grows with the square of the
    ''' row count.
    ''' </summary>
    Public Shared Function GetIncludedBuildingByDate(manProcID As Guid, finallyDate As Date) As ContactDS.ContactDataTable
        Try
            Dim dao = New CreditorRegistryDAO(g_Connection)

            dao.oleDBDA.TableMappings.Clear()
            dao.oleDBDA.TableMappings.Add("Table", "Contact")

            dao.oleDBDA.SelectCommand = dao.selectIncludedBuildingByDate
            dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", manProcID)
            dao.oleDBDA.SelectCommand.AddWithValue("@finally_date", finallyDate)

            Dim newTable = New ContactDS.ContactDataTable

            Dim ds = New DataSet()
            dao.oleDBDA.Fill(ds)
            For Each row As DataRow In ds.Tables(0).Rows
                If Not newTable.Any(Function(x) x.contact_id = New Guid(row("contact_id").ToString())) Then
                    newTable.ImportRow(row)
                End If
            Next
            Return newTable
        Catch ex As Exception
            Throw New BOException("Ошибка при получении кредиторов из РЖП, включенных в реестр, по дате включения", ex)
        End Try
    End Function

    ''' <summary>
    ''' Обновление даты включения и номера строки.
    ''' </summary>
    '''<param name="creditorRow">Объект записи кредитора.</param>
    Public Shared Sub UpdateDateInAndNumber(ByVal creditorRow As CreditorRegistryDS.CreditorRegistryRow, Optional tr As IDbTransaction = Nothing)
        ' Writes creditor_no, number_line and date_in of the row, keyed by registry_id and bound
        ' in that order, in the caller's transaction or in a ReadCommitted one committed here.
        Dim dao As New CreditorRegistryDAO(g_Connection)
        Try
            If tr Is Nothing Then
                dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            Else
                dao.trans = tr
            End If

            dao.oleDBDA.UpdateCommand = dao.updateDateInAndNumberCommand
            dao.oleDBDA.UpdateCommand.Transaction = dao.trans
            dao.oleDBDA.UpdateCommand.AddWithValue("@creditor_no", DBCommon.DBValue(creditorRow.creditor_no))
            dao.oleDBDA.UpdateCommand.AddWithValue("@number_line", DBCommon.DBValue(creditorRow.number_line))
            dao.oleDBDA.UpdateCommand.AddWithValue("@date_in", DBCommon.DBValue(creditorRow.date_in))
            dao.oleDBDA.UpdateCommand.AddWithValue("@registry_id", DBCommon.DBValue(creditorRow.registry_id))
            dao.oleDBDA.UpdateCommand.ExecuteNonQuery()
            If tr Is Nothing Then
                dao.trans.Commit()
            End If
        Catch ex As Exception
            If tr Is Nothing Then
                dao.trans.Rollback()
            End If
            Throw New BOException("Ошибка при обновлении даты включения и номера кредитора", ex)
        End Try
    End Sub


    Public Shared Function GetNotIncludedCreditorsByQueue(manProcId As Guid, queueNo As Byte) As CreditorRegistryDS
        ' Returns a new data set holding the queue's registry rows that have not-included claims
        ' for the same contact, together with those claims. Each claim is imported only once, and
        ' _claim_sum counts only the claims first imported for that row. Example: two registry
        ' rows for one contact with claims of 100 and 50 give the first row 150 and the second 0,
        ' and both rows are imported.
        Dim ds = New CreditorRegistryDS
        Dim dao = New CreditorRegistryDAO(g_Connection)
        Try
            dao.oleDBDA.SelectCommand = dao.selectNotIncludedCreditorsInQueueCommand
            dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manProcId))
            dao.oleDBDA.SelectCommand.AddWithValue("@queue", DBCommon.DBValue(queueNo))
            dao.oleDBDA.Fill(ds)

            Dim lstClaim As List(Of CreditorRegistryDS.CreditorClaimRow) = (From row In CreditorClaimBO.GetNotIncludedClaimsByQueue(manProcId, queueNo).CreditorClaim.Cast(Of CreditorRegistryDS.CreditorClaimRow)()).ToList
            Dim resultDS = New CreditorRegistryDS
            Dim claims As List(Of CreditorRegistryDS.CreditorClaimRow)
            For Each row As CreditorRegistryDS.CreditorRegistryRow In ds.CreditorRegistry
                Dim curCreditor As Guid = row.contact_id
                claims = (From t In lstClaim Where t._contact_id = curCreditor).ToList
                If claims.Count > 0 Then
                    ' _claim_sum is set on the source row before ImportRow, so the imported copy
                    ' carries the total.
                    row._claim_sum = Decimal.Zero
                    For Each claim In claims
                        Dim curClaim As Guid = claim.claim_id
                        If Not (From t In resultDS.CreditorClaim.Cast(Of CreditorRegistryDS.CreditorClaimRow)() Where t.claim_id = curClaim).Any Then
                            row._claim_sum += claim.claim_sum
                            resultDS.CreditorClaim.ImportRow(claim)
                        End If
                    Next

                    resultDS.CreditorRegistry.ImportRow(row)
                End If
            Next
            Return resultDS
        Catch ex As Exception
            Throw New BOException("Ошибка при получении кредиторов, невключённых в реестр", ex)
        End Try
    End Function

    ''' <summary>
    ''' Inserts only the Added rows of ds.CreditorRegistry. GetChanges hands the adapter a copy, so
    ''' the rows in ds stay Added, and calling again with the same ds inserts them again unless the
    ''' caller accepts the changes.
    ''' </summary>
    Public Shared Sub CreateCreditorRegistry(ByVal ds As CreditorRegistryDS, Optional ByVal tr As IDbTransaction = Nothing)
        Dim dao As New CreditorRegistryDAO(g_Connection)
        Try
            If tr Is Nothing Then
                dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            Else
                dao.trans = tr
            End If

            dao.oleDBDA.InsertCommand.Transaction = dao.trans
            ' GetChanges returns Nothing when there are no Added rows, so the check keeps Nothing
            ' from being passed to Update.
            If (ds.CreditorRegistry.GetChanges(DataRowState.Added) IsNot Nothing) Then
                dao.oleDBDA.Update(ds.CreditorRegistry.GetChanges(DataRowState.Added))
            End If

            If tr Is Nothing Then
                dao.trans.Commit()
            End If

        Catch ex As Exception
            If tr Is Nothing Then
                ' dao.trans is checked because BeginTransaction may have thrown before it was set.
                If (dao.trans IsNot Nothing) Then
                    dao.trans.Rollback()
                End If
            End If
            Throw New BOException("Ошибка при создании кредитора", ex)
        End Try
    End Sub


    ''' <summary>
    ''' Saves the inserts, then the updates, then the deletes of ds.CreditorRegistry, each from its
    ''' own GetChanges copy, inside the caller's transaction or one opened and committed here. For
    ''' the same reason as in CreateCreditorRegistry, the rows in ds keep their states afterwards.
    ''' </summary>
    Public Shared Sub UpdateAll(ByVal ds As CreditorRegistryDS, Optional ByVal tr As IDbTransaction = Nothing)
        Dim dao As New CreditorRegistryDAO(g_Connection)
        Try
            If tr Is Nothing Then
                dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            Else
                dao.trans = tr
            End If

            dao.oleDBDA.InsertCommand.Transaction = dao.trans
            dao.oleDBDA.UpdateCommand.Transaction = dao.trans
            dao.oleDBDA.DeleteCommand.Transaction = dao.trans

            If (ds.CreditorRegistry.GetChanges(DataRowState.Added) IsNot Nothing) Then
                dao.oleDBDA.Update(ds.CreditorRegistry.GetChanges(DataRowState.Added))
            End If

            If (ds.CreditorRegistry.GetChanges(DataRowState.Modified) IsNot Nothing) Then
                dao.oleDBDA.Update(ds.CreditorRegistry.GetChanges(DataRowState.Modified))
            End If

            If (ds.CreditorRegistry.GetChanges(DataRowState.Deleted) IsNot Nothing) Then
                dao.oleDBDA.Update(ds.CreditorRegistry.GetChanges(DataRowState.Deleted))
            End If

            If tr Is Nothing Then
                dao.trans.Commit()
            End If
        Catch ex As Exception
            If tr Is Nothing Then
                If (dao.trans IsNot Nothing) Then
                    dao.trans.Rollback()
                End If
            End If
            Throw New BOException("Ошибка при обновлении кредитора", ex)
        End Try
    End Sub
End Class
End Namespace
