' Copies the links between pledged items and creditor claims from one manager procedure to its
' duplicate, translating old ids to new ones. The copy runs only when both procedures pass the
' availability check. That check first looks up the procedure record for the manager procedure id,
' then tests its procedure type against an allowed list. All reads and inserts go through the
' caller's transaction `tr`.
Namespace ItemListCreditorClaim.Controllers
    Public Class ItemListCreditorClaimController

        ''' <summary>
        ''' Both datasets must already hold the copied rows with their old-to-new id pairs. Links
        ''' are inserted one at a time within `tr`.
        ''' </summary>
        Public Shared Sub DuplicateItemListCreditorClaim(ByVal oldManProcID As Guid,
                                                         ByVal newManProcID As Guid,
                                                         ByVal dao As GALRIRIX.AMA.Data.DAO.ManagerProcedureDAO,
                                                         ByVal tr As IDbTransaction,
                                                         ByVal newItemListDS As ItemListDS,
                                                         ByVal newCurRegistryDS As CreditorRegistryDS)

            ' If no items or no claims were copied, no link can be mapped, so the database is
            ' never read.
            If Not newItemListDS.ItemList.Any Then
                Exit Sub
            End If
            If Not newCurRegistryDS.CreditorClaim.Any Then
                Exit Sub
            End If

            ' If either procedure fails the check, no link is copied at all.
            If Not CheckAvailableForThisProcedureByManProcId(oldManProcID, tr) OrElse Not CheckAvailableForThisProcedureByManProcId(newManProcID, tr) Then
                Exit Sub
            End If

            Dim oldItemListCreditorClaimDS = BO.ItemListCreditorClaimBO.GetAllByManProcId(oldManProcID, tr)

            For Each claimTin In oldItemListCreditorClaimDS.ItemListCreditorClaimTable
                ' For example, an old link (item A, claim C), a new item row with `_oldItemId` A
                ' and `_newItemId` A2, and a claim row with `_old_id` C and `_new_id` C2 give the
                ' insert (C2, A2). FirstOrDefault uses the first match.
                Dim newItem = newItemListDS.ItemList.FirstOrDefault(Function(x) x._oldItemId = claimTin.item_id)
                If newItem Is Nothing Then Continue For

                Dim newClaim = newCurRegistryDS.CreditorClaim.FirstOrDefault(Function(x) x._old_id = claimTin.claim_id)
                If newClaim Is Nothing Then Continue For

                BO.ItemListCreditorClaimBO.CreateNewLinkBetweenClaimAndItem(newClaim._new_id, newItem._newItemId, tr)
            Next
        End Sub
        ''' <summary>
        ''' Проверка доступности работы с залогами для данной процедуры
        ''' </summary>
        ''' <param name="procedureId">Uid процедуры</param>
        ''' <param name="tr">Транзакция. Необязательный параметр</param>
        ''' <returns>Возвращает true, если можно</returns>
        Public Shared Function CheckAvailableForThisProcedure(ByVal procedureId As Guid,
                                                              Optional ByVal tr As IDbTransaction = Nothing) As Boolean
            ' An empty id returns false without querying the procedure type.
            If procedureId = Guid.Empty Then
                Return False
            End If

            Select Case DBCommon.GetProcedureType(procedureId, tr)
                Case DBCommon.ManagerProcedureType.KP, DBCommon.ManagerProcedureType.OD, DBCommon.ManagerProcedureType.KPN, DBCommon.ManagerProcedureType.ODN, DBCommon.ManagerProcedureType.RI,
                DBCommon.ManagerProcedureType.UD
                    Return True

                Case Else
                    Return False
            End Select
        End Function
        ''' <summary>
        ''' Проверка доступности работы с залогами для данной процедуры
        ''' </summary>
        ''' <param name="manProcId">Uid ручной процедуры</param>
        ''' <param name="tr">Транзакция. Необязательный параметр</param>
        ''' <returns>Возвращает true, если можно</returns>
        Public Shared Function CheckAvailableForThisProcedureByManProcId(ByVal manProcId As Guid, ByVal tr As IDbTransaction) As Boolean
            If manProcId = Guid.Empty Then
                Return False
            End If

            ' Only the first returned row is checked; if no row is found, the result is false.
            Dim manProcDs = GALRIRIX.AMA.Data.BO.ManagerProcedureBO.GetByManProcId(manProcId, tr)
            If manProcDs.ManagerProcedure.Any Then
                Return CheckAvailableForThisProcedure(manProcDs.ManagerProcedure(0).procedure_id, tr)
            Else
                Return False
            End If
        End Function

    End Class
End Namespace
