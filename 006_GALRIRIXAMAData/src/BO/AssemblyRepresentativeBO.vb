' Reads and writes meeting representatives for the database. Each reader builds an
' AssemblyRepresentativeDAO on the shared g_Connection, places one of the DAO's prepared queries
' into the adapter's SelectCommand, binds a parameter and fills a fresh AssemblyRepresentativeDS.
' Each writer opens a ReadCommitted transaction, attaches it to the adapter commands it uses, then
' commits or rolls back. Every failure is rethrown as BOException with a message for that
' operation. GetForAssembly can also compute voting rights through a facade chosen by meeting
' type, GetStatus inverts GetTextStatus, and GetCreditorsForRepresentatives builds creditor
' contact lists by removing one registry list's contacts from another.
Namespace BO

Public Class AssemblyRepresentativeBO

    Public Const ReprNameEmpty As String = "Участник собрания пока не известен"
    Private Shared _LockObject As New Object

    Public Shared Function GetByID(ByVal debtorRepresentativeID As System.Guid) As AssemblyRepresentativeDS
        Try
            Dim DA As New DAO.AssemblyRepresentativeDAO(g_Connection)
            Dim DS As New AssemblyRepresentativeDS
            ' The adapter runs whatever command sits in SelectCommand, so each reader assigns its
            ' own query before binding parameters and calling Fill.
            DA.oleDBDA.SelectCommand = DA.SelectCommand
            DA.oleDBDA.SelectCommand.AddWithValue("@repr_id", DBCommon.DBValue(debtorRepresentativeID))
            DA.oleDBDA.Fill(DS)
            Return DS
        Catch ex As Exception
            Throw New BOException("Ошибка при получении представителя должника", ex)
        End Try
    End Function

    ''' <summary>
    ''' With CalculateCanvote, _canvote is filled by the facade of the meeting's type, as
    ''' AssemblyFacadeBase.Instance chooses it.
    ''' </summary>
    Public Shared Function GetForAssembly(ByVal assembly_id As Guid, Optional ByVal CalculateCanvote As Boolean = True) As AssemblyRepresentativeDS
        Try
            Dim DA As New DAO.AssemblyRepresentativeDAO(g_Connection)
            Dim DS As New AssemblyRepresentativeDS
            DA.oleDBDA.SelectCommand = DA.SelectForAssembly
            DA.oleDBDA.SelectCommand.AddWithValue("@assembly_id", DBCommon.DBValue(assembly_id))
            DA.oleDBDA.Fill(DS)
            ' With False the meeting-type lookup and the facade call are skipped, and rows are
            ' returned exactly as the query loaded them.
            If CalculateCanvote Then
                ' Creditors' meetings go to AssemblyFacade; every other meeting type goes to
                ' AssemblyBuilderFacade.
                If AssemblyBO.GetAssemblyType(assembly_id) = AssemblyType.Creditors Then
                    AssemblyFacade.FillCanvote(DS)
                Else
                    AssemblyBuilderFacade.FillCanvote(DS)
                End If
            End If
            Return DS
        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка участников собрания", ex)
        End Try
    End Function

    Public Shared Function GetForProcedure(ByVal manProcID As Guid) As AssemblyRepresentativeDS
        Try
            Dim DA As New DAO.AssemblyRepresentativeDAO(g_Connection)
            Dim DS As New AssemblyRepresentativeDS
            DA.oleDBDA.SelectCommand = DA.SelectForProcedure
            DA.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manProcID))
            DA.oleDBDA.Fill(DS)
            Return DS
        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка представителей должника", ex)
        End Try
    End Function

    Private Shared Function GetForProcedureByStatus(ByVal manproc_id As Guid, ByVal status As StatusRepr) As AssemblyRepresentativeDS
        Try
            Dim DA As New DAO.AssemblyRepresentativeDAO(g_Connection)
            Dim DS As New AssemblyRepresentativeDS
            DA.oleDBDA.SelectCommand = DA.SelectForProcedureByStatus
            DA.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manproc_id))
            ' The enum is sent as a Byte; CByte throws OverflowException for any StatusRepr value
            ' outside 0 to 255.
            DA.oleDBDA.SelectCommand.AddWithValue("@status", DBCommon.DBValue(CByte(status)))
            DA.oleDBDA.Fill(DS)
            Return DS
        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка представителей должника", ex)
        End Try
    End Function

    ''' <summary>
    ''' Reads one property, chosen by its name in Field, from the first representative of the
    ''' procedure that has the given status, using reflection. It returns DefaultValue when no row
    ''' matches. If several rows match, only the first in fill order counts. Field must exactly
    ''' match a public property of AssemblyRepresentativeRow; otherwise GetProperty returns Nothing
    ''' and the call fails with NullReferenceException.
    ''' </summary>
    Public Shared Function GetForProcedureByStatusRow(ByVal manProc As ManagerProcedureDS.ManagerProcedureRow,
                                                      ByVal [status] As StatusRepr,
                                                      ByVal Field As String, ByVal DefaultValue As Object) As Object
        Dim DS As AssemblyRepresentativeDS = GetForProcedureByStatus(manProc.manproc_id, [status])
        If DS.AssemblyRepresentative.Rows.Count = 0 Then
            Return DefaultValue
        Else
            Dim row As AssemblyRepresentativeDS.AssemblyRepresentativeRow = DS.AssemblyRepresentative(0)
            Return row.GetType().GetProperty(Field).GetValue(row, Nothing)
        End If

    End Function

    ''' <summary>
    ''' The row gets a fresh Guid key but is not attached to the table, so the caller must add it
    ''' before Create can see it as Added.
    ''' </summary>
    Public Shared Function NewAssemblyRepresentativeRow(ByVal ds As AssemblyRepresentativeDS) As AssemblyRepresentativeDS.AssemblyRepresentativeRow
        Dim row As AssemblyRepresentativeDS.AssemblyRepresentativeRow = ds.AssemblyRepresentative.NewAssemblyRepresentativeRow
        row.repr_id = Guid.NewGuid()
        Return row
    End Function

    Public Shared Function Create(ByVal ds As AssemblyRepresentativeDS) As System.Guid
        Dim DA As DAO.AssemblyRepresentativeDAO = Nothing
        Try
            DA = New DAO.AssemblyRepresentativeDAO(g_Connection)
            DA.trans = DA.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            DA.oleDBDA.InsertCommand.Transaction = DA.trans
            DA.oleDBDA.UpdateCommand.Transaction = DA.trans
            DA.oleDBDA.DeleteCommand.Transaction = DA.trans

            ' GetChanges returns Nothing when no rows are Added, so the method rolls back and
            ' reports Guid.Empty instead of saving.
            Dim NewData As DataTable = ds.AssemblyRepresentative.GetChanges(DataRowState.Added)
            If NewData Is Nothing Then
                DA.trans.Rollback()
                Return Guid.Empty
            End If
            ds.Merge(NewData)

            ' Update receives the whole dataset, so modified and deleted rows pending in ds are
            ' saved too, which is why all three commands were enlisted in the transaction.
            DA.oleDBDA.Update(ds)
            ' The key is read from the copy of the added rows; with several added rows only the
            ' first one's repr_id is returned.
            Dim NewRow As AssemblyRepresentativeDS.AssemblyRepresentativeRow = CType(NewData.Rows(0), AssemblyRepresentativeDS.AssemblyRepresentativeRow)

            DA.trans.Commit()
            Return NewRow.repr_id

        Catch ex As Exception
            DA.trans.Rollback()
            Throw New BOException("Ошибка при создании представителя должника", ex)
        End Try
    End Function

    ''' <summary>
    ''' Runs the DAO's delete command directly instead of going through the adapter; the number of
    ''' affected rows is not checked.
    ''' </summary>
    Public Shared Sub Delete(ByVal reprID As System.Guid)
        Dim DA As DAO.AssemblyRepresentativeDAO = Nothing
        Try
            DA = New DAO.AssemblyRepresentativeDAO(g_Connection)
            DA.trans = DA.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            DA.DeleteCommand.Transaction = DA.trans

            ' Binding by index relies on the id being the first parameter of that command.
            DA.DeleteCommand.Parameters(0).Value = DBCommon.DBValue(reprID)
            DA.DeleteCommand.ExecuteNonQuery()

            DA.trans.Commit()
        Catch ex As Exception
            DA.trans.Rollback()
            Throw New BOException("Ошибка при удалении представителя должника", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Saves only Modified rows and enlists only UpdateCommand, so added or deleted rows in ds are
    ''' not written here. With no modifications it returns before opening a transaction. Update
    ''' works on a copy, so after success the rows in ds still show as Modified.
    ''' </summary>
    Public Shared Sub Update(ByVal ds As AssemblyRepresentativeDS)
        Dim DA As DAO.AssemblyRepresentativeDAO = Nothing
        Try

            Dim NewData As DataSet = ds.GetChanges(DataRowState.Modified)
            If NewData Is Nothing Then Exit Sub

            DA = New DAO.AssemblyRepresentativeDAO(g_Connection)
            DA.trans = DA.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            DA.oleDBDA.UpdateCommand.Transaction = DA.trans

            DA.oleDBDA.Update(NewData)

            DA.trans.Commit()

        Catch ex As Exception
            DA.trans.Rollback()
            Throw New BOException("Ошибка при обновлении представителя должника", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Saves inserts, updates and deletes in one transaction. Like Update, it works on a copy from
    ''' GetChanges, so ds keeps its pending row states after the commit.
    ''' </summary>
    Public Shared Sub UpdateAll(ByVal ds As AssemblyRepresentativeDS)
        Dim DA As DAO.AssemblyRepresentativeDAO = Nothing
        Try

            Dim NewData As DataSet = ds.GetChanges
            If Not NewData Is Nothing Then
                DA = New DAO.AssemblyRepresentativeDAO(g_Connection)
                DA.trans = DA.conn.BeginTransaction(IsolationLevel.ReadCommitted)
                DA.oleDBDA.InsertCommand.Transaction = DA.trans
                DA.oleDBDA.UpdateCommand.Transaction = DA.trans
                DA.oleDBDA.DeleteCommand.Transaction = DA.trans
                DA.oleDBDA.Update(NewData)
                DA.trans.Commit()
            End If

        Catch ex As Exception
            DA.trans.Rollback()
            Throw New BOException("Ошибка при обновлении списка участников собрания", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Maps a status to its short abbreviation. Both custom and any value not listed give the same
    ''' text, so GetStatus can only tell apart the listed statuses.
    ''' </summary>
    Public Shared Function GetTextStatus(ByVal status As StatusRepr, ByVal customStatus As String) As String
        Select Case [status]
            Case StatusRepr.competitive_creditor : Return "к.к."
            Case StatusRepr.owner_debtor : Return "п.с.д."
            Case StatusRepr.worker_debtor : Return "п.р.д."
            Case StatusRepr.party_debtor : Return "п.уч.д."
            Case StatusRepr.authorized_body : Return "уп.ор."
            Case StatusRepr.custom : Return "иной"
            Case Else : Return "иной"
        End Select
    End Function

    ''' <summary>
    ''' Walks the StatusRepr values in ascending value order and returns the first whose
    ''' abbreviation exactly equals text. Case and spaces must match. Unknown text gives custom. For
    ''' "иной", the lowest value that maps to that text wins.
    ''' </summary>
    Public Shared Function GetStatus(ByVal text As String) As StatusRepr
        For Each status As StatusRepr In [Enum].GetValues(GetType(StatusRepr))
            If GetTextStatus(status, "") = text Then Return status
        Next
        Return StatusRepr.custom
    End Function

    ''' <summary>
    ''' Returns the contact's claim sum as a fraction of all creditors' claims, rounded to 5
    ''' decimals; for example, 2500 of 10000 gives 0.25, not 25. The total is taken at the date of
    ''' the procedure's current meeting, while the contact's sum uses the assembly_id passed in. It
    ''' returns 0 when there is no current meeting or the total is zero, which also avoids dividing
    ''' by zero.
    ''' </summary>
    Public Shared Function GetReprPercent(ByVal sett As RegistryTotalsArgs,
                                    ByVal assembly_id As Guid,
                                    ByVal contact_id As Guid) As Double
        Dim Assembly As AssemblyDS.AssemblyRow = AssemblyBO.GetCurrentAssemblyWithoutType(sett.ManProcId)
        If Assembly IsNot Nothing Then

            Dim Calculator As New RegistryTotalsCalculator(sett)
            Dim SumOfAllCreditors As Double =
            Calculator.GetTotalClaimSumAllCreditor(Assembly.assembly_date)

            Dim ReprSumma As Double = AssemblyBO.GetReprSumma(sett.ManProcId, assembly_id, contact_id)

            If SumOfAllCreditors <> 0 Then Return Math.Round(ReprSumma / SumOfAllCreditors, 5)

        End If
        Return 0
    End Function

    Public Shared Function GetForProcedureByStatusPartyOwnerWorker(ByVal manproc_id As Guid) As AssemblyRepresentativeDS
        Try
            Dim DA As New DAO.AssemblyRepresentativeDAO(g_Connection)
            Dim DS As New AssemblyRepresentativeDS
            DA.oleDBDA.SelectCommand = DA.SelectForProcedureByStatusPartyOwnerWorker
            DA.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manproc_id))
            DA.oleDBDA.Fill(DS)
            Return DS
        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка представителей должника", ex)
        End Try
    End Function

    ''' <summary>
    ''' Получение списка кредиторов
    ''' </summary>
    ''' <remarks>В зависимости от выбранного режима в параметрах отчета выводим список с реестра требований или из списка участников…</remarks>
    Public Shared Function GetCreditorsForRepresentatives(ByVal IsAssemblyBuilder As Boolean, ByVal ManProcID As Guid, ByVal ds_type As Byte) As ContactDS

        Dim RegistryCreditors As ContactDS
        Dim AssemblyCreditorReps As ContactDS
        Dim AssemblyOwnerDebtors, Result As ContactDS

        ' ManagerProcedure(0) throws when the procedure id finds no row.
        Dim current_procedure As ManagerProcedureDS.ManagerProcedureRow _
            = ManagerProcedureBO.GetByManProcId(ManProcID).ManagerProcedure(0)

        'РЕЕСТР ТРЕБОВАНИЙ, отобранные кредиторы
        RegistryCreditors = CreditorBO.GetListForBuildingRegistry(current_procedure.manproc_id, False)
        ' DataSet.Copy makes an independent set, so later removals do not change
        ' RegistryCreditors.
        AssemblyCreditorReps = RegistryCreditors.Copy()

        'РЕЕСТР ТРЕБОВАНИЙ, неотобранные кредиторы
        Dim RegistryCreditorsNotSelected As ContactDS = CreditorBO.GetListForBuildingRegistry(current_procedure.manproc_id, True)

        Dim RegistryOwnerDebtors As ContactDS = CreditorBO.GetListByDeptorEx(current_procedure.manproc_id, False, DateTime.MinValue)

        ' Removes from the debtor-based list every contact that is among the creditors not
        ' selected in the registry. The inner loop repeats because one contact may occur in
        ' several rows. For example, A, B, C minus not-selected {B} leaves A, C.
        For Each contact_id As Guid In RegistryCreditorsNotSelected.Contact.Select(Function(c) c.contact_id)
            Dim row As ContactDS.ContactRow
            While True
                row = RegistryOwnerDebtors.Contact.FirstOrDefault(Function(c) c.contact_id = contact_id)
                If row Is Nothing Then Exit While
                RegistryOwnerDebtors.Contact.RemoveContactRow(row)
            End While
        Next
        ' Starts from the selected registry creditors and drops every contact still in the
        ' filtered debtor list. For example, selected {A, B, D} minus {A, C} leaves {B, D}.
        AssemblyOwnerDebtors = AssemblyCreditorReps.Copy()

        For Each contact_id As Guid In RegistryOwnerDebtors.Contact.Select(Function(c) c.contact_id)
            Dim row As ContactDS.ContactRow
            While True
                row = AssemblyOwnerDebtors.Contact.FirstOrDefault(Function(c) c.contact_id = contact_id)
                If row Is Nothing Then Exit While
                AssemblyOwnerDebtors.Contact.RemoveContactRow(row)
            End While
        Next

        ' ds_type 0 gives all selected registry creditors. 1 gives the selected creditors for a
        ' builders' meeting, or the reduced list otherwise. Any other value gives the filtered
        ' debtor list.
        Select Case ds_type
            Case 0
                Result = RegistryCreditors
            Case 1
                ' IIf returns Object, so this assignment depends on an implicit conversion back to
                ' ContactDS; both branches are already-built sets.
                Result = IIf(IsAssemblyBuilder, AssemblyCreditorReps, AssemblyOwnerDebtors)
            Case Else
                Result = RegistryOwnerDebtors
        End Select

        ' Full names are filled only for the set that is returned.
        ContactBO.FillContactFullName(Result)

        Return Result

    End Function


    ''' <summary>
    ''' A creditor votes at the builders' meeting when it stands in the registry of that meeting.
    ''' </summary>
    Public Shared Function GetIsCanvoteByCreditorByPartyBuilding(manprocId As Guid, contactId As Guid) As Boolean
        Dim ds As New CreditorRegistryDS
        CreditorRegistryBO.GetAllForBuildingAssembly(manprocId, ds, False)
        ' Matching uses contact_id alone; an empty registry gives False.
        Return ds.CreditorRegistry.Any(Function(r) r.contact_id = contactId)
    End Function
End Class

End Namespace
