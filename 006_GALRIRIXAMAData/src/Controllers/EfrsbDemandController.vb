' Creates and copies EFRSB demand rows tied to a creditor claim in a manager procedure, inserting
' them through EfrsbDemandDAO on the global g_Connection. For a claim that has no demand yet, two
' rows are made: one with message type 25, dated from the claim's receipt date, and one with
' message type 26, dated from its entry date. Each row's estimated date comes from counting five
' working days on the work calendar from that date. Copies keep every column of the source rows
' except the row id and the item id.
Imports GALRIRIX.AMA.Common
Imports GALRIRIX.AMA.SharpUtils.Actions
Imports EFRSB = AMA.EFRSB

Namespace Controllers
    Public Class EfrsbDemandController
        Private Const ReceivingCreditorDemand2 As Int16 = 25

        Private Const CreditorsDemandRegistered As Int16 = 26
        Private Const ArbitralDecreeTypeNone As Int16 = -1

        Private Const FIVE_WORKING_DAYS As Byte = 5

        ''' <summary>
        ''' Builds one demand row for the claim and inserts it at once; a Nothing claim inserts
        ''' nothing. isCreditorsDemandRegistered picks both the message type (26 or 25) and the
        ''' claim date used for the deadline.
        ''' </summary>
        Public Shared Sub AddNewEfrsbDemandInDB(manProcId As Guid, debtorId As Guid, claimRow As CreditorRegistryDS.CreditorClaimRow, isCreditorsDemandRegistered As Boolean)
            If claimRow Is Nothing Then Return

            Dim efrsbDemandDS As New EFRSB.DB.Datasets.EfrsbDemandDS()
            Dim efrsbDemandRow As EFRSB.DB.Datasets.EfrsbDemandDS.EfrsbDemandRow = efrsbDemandDS.EfrsbDemand.NewEfrsbDemandRow()

            efrsbDemandRow.id = Guid.NewGuid()
            efrsbDemandRow.manager_procedure_id = manProcId
            efrsbDemandRow.debtor_id = debtorId
            efrsbDemandRow.item_id = claimRow.claim_id
            efrsbDemandRow.message_type = If(isCreditorsDemandRegistered, CreditorsDemandRegistered, ReceivingCreditorDemand2)

            efrsbDemandRow.message_arbitral_decree_type = ArbitralDecreeTypeNone
            efrsbDemandRow.Setmessage_numberNull()
            efrsbDemandRow.Setmessage_dateNull()
            efrsbDemandRow.Setmessage_efrsb_identityNull()

            ' If the chosen claim date is null, the row is inserted without date_need_occurrence
            ' and date_estimated.
            SetDatesByCreditorClaim(efrsbDemandRow, claimRow, isCreditorsDemandRegistered)
            efrsbDemandRow.item_type = EFRSB.DB.Jpt.Requisition.ItemType.creditor_claim
            efrsbDemandDS.EfrsbDemand.AddEfrsbDemandRow(efrsbDemandRow)

            Dim efrsbDemandDAO As New EFRSB.DB.DAO.EfrsbDemandDAO(g_Connection)
            efrsbDemandDAO.DoInsertCommand(efrsbDemandDS, Nothing)
        End Sub

        Public Shared Sub CopyEfrsbDemandForNewItemInDB(originalData As EFRSB.DB.Datasets.EfrsbDemandDS, newItemId As Guid)
            ' Nothing is inserted when the source is Nothing or has no demand rows.
            If originalData Is Nothing OrElse originalData.EfrsbDemand.Any() = False Then Return

            Dim efrsbDemandDS As New EFRSB.DB.Datasets.EfrsbDemandDS()
            For Each originalRow As EFRSB.DB.Datasets.EfrsbDemandDS.EfrsbDemandRow In originalData.EfrsbDemand
                Dim newRow As EFRSB.DB.Datasets.EfrsbDemandDS.EfrsbDemandRow = efrsbDemandDS.EfrsbDemand.NewEfrsbDemandRow()
                ' ItemArray copies every column value, including procedure, debtor, message type
                ' and dates; id and item_id are then overwritten, so each copy gets a fresh key
                ' and points at newItemId.
                newRow.ItemArray = originalRow.ItemArray

                newRow.id = Guid.NewGuid()
                newRow.item_id = newItemId

                efrsbDemandDS.EfrsbDemand.AddEfrsbDemandRow(newRow)
            Next

            Dim efrsbDemandDAO As New EFRSB.DB.DAO.EfrsbDemandDAO(g_Connection)
            efrsbDemandDAO.DoInsertCommand(efrsbDemandDS, Nothing)
        End Sub

        Public Shared Sub CreateEfrsbDemandIfNotExist(manProcId As Guid, debtorId As Guid, claimRow As CreditorRegistryDS.CreditorClaimRow)
            ' The existence check matches the procedure, the claim id and the creditor_claim item
            ' type; if any row exists nothing is added, so a claim that has only one of the two
            ' demands does not get the other.
            Dim efrsbDemandDS As EFRSB.DB.Datasets.EfrsbDemandDS = (New EFRSB.DB.DAO.EfrsbDemandDAO(g_Connection)).DoSelectCommandByManProcIditemIdAndItemType(manProcId, claimRow.claim_id, EFRSB.DB.Jpt.Requisition.ItemType.creditor_claim, Nothing, Nothing)
            If Not efrsbDemandDS.EfrsbDemand.Any() Then
                ' The receiving demand (False) is inserted before the registered one (True), each
                ' as its own insert.
                AddNewEfrsbDemandInDB(manProcId, debtorId, claimRow, False)
                AddNewEfrsbDemandInDB(manProcId, debtorId, claimRow, True)
            End If
        End Sub

        ''' <summary>
        ''' Uses date_in for the registered message and receipt_date otherwise; a Nothing claim or a
        ''' null date returns before any date is set.
        ''' </summary>
        Private Shared Sub SetDatesByCreditorClaim(efrsbDemandRow As EFRSB.DB.Datasets.EfrsbDemandDS.EfrsbDemandRow, claimRow As CreditorRegistryDS.CreditorClaimRow, isCreditorsDemandRegistered As Boolean)
            If claimRow Is Nothing Then Return

            If isCreditorsDemandRegistered Then
                If (claimRow.Isdate_inNull()) Then Return
                efrsbDemandRow.date_need_occurrence = claimRow.date_in
            Else
                If (claimRow.Isreceipt_dateNull()) Then Return
                efrsbDemandRow.date_need_occurrence = claimRow.receipt_date
            End If

            efrsbDemandRow.date_estimated = GetEstimatedDate(efrsbDemandRow.date_need_occurrence, FIVE_WORKING_DAYS)
        End Sub

        ''' <summary>
        ''' period is a count of working days given to a WorkCalendarManager built on
        ''' Settings.Instance.AConnectedFMRoot; with FIVE_WORKING_DAYS the result is the last work
        ''' date of a five-working-day period from NeedOccurrenceDate.
        ''' </summary>
        Private Shared Function GetEstimatedDate(NeedOccurrenceDate As Date, period As Integer) As Date
            Return (New WorkCalendarManager(Settings.Instance.AConnectedFMRoot)).GetLastWorkDateForPeriod(NeedOccurrenceDate, period)
        End Function
    End Class
End Namespace
