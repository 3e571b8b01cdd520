Imports GALRIRIX.AMA.Data.BO
Imports GALRIRIX.AMA.Data.Model

Public Class RegistryBuildingTotalsCalculator
    Implements IRegistryTotalsCalculator

    Private _args As RegistryTotalsArgs = Nothing
    Private _regFacade As RegistryFacade = Nothing

    Public Sub New(ByVal args As RegistryTotalsArgs)
        _args = args

        _regFacade = New RegistryFacade(args)

    End Sub

    ''' <summary>
    ''' Расчитать сумму итого по требованиям одного кредитора.
    ''' </summary>
    ''' <param name="CreditorId">Требования какого кредитора считать.</param>
    ''' <param name="ToDate">На какую дату.</param>
    ''' <returns>Сумма всего.</returns>
    Public Function GetTotalClaimSumOneCreditor(ByVal CreditorId As Guid, ByVal ToDate As Date, Optional ByVal repr_status As Long = -1) As Double Implements IRegistryTotalsCalculator.GetTotalClaimSumOneCreditor
        ' Passes the single creditor to the three-argument overload, which wraps it in a
        ' one-element filter.
        Return GetTotalClaimSumAllCreditor(ToDate, CreditorId, repr_status)
    End Function

    ''' <summary>
    ''' Расчитать сумму итого по всем требованиям
    ''' </summary>
    Public Function GetTotalClaimSumAllCreditor(ByVal ToDate As Date, Optional ByVal repr_status As Long = -1) As Double Implements IRegistryTotalsCalculator.GetTotalClaimSumAllCreditor
        ' Guid.Empty makes the three-argument overload pass Nothing as the filter, so every
        ' creditor is summed.
        Return GetTotalClaimSumAllCreditor(ToDate, Guid.Empty, repr_status)
    End Function

    ''' <summary>
    ''' Расчитать сумму итого по требованиям всех кредиторов
    ''' </summary>
    ''' <param name="CreditorId">ID кредитора, может быть пустым.</param>
    ''' <returns>Сумма в рублях</returns>
    Public Function GetTotalClaimSumAllCreditor(ByVal ToDate As Date, ByVal CreditorId As Guid, ByVal repr_status As Long) As Double
        ' Nothing here means no creditor filter; any other id restricts every partial sum to that
        ' creditor.
        Dim arrCredId As Guid() = Nothing
        If CreditorId <> Guid.Empty Then
            arrCredId = {CreditorId}
        End If

        Dim manProcId As Guid = ManagerProcedureBO.GetManProcID(_args.ManagerId, _args.ProcedureId, _args.DeptorId, Nothing)

        Dim buildFacade As RegistryBuildingsFacade = New RegistryBuildingsFacade(manProcId, ToDate, Nothing)
        ' Each building's claims are summed separately, and those building totals are added
        ' together.
        Dim sum As Double = Aggregate data As BuildingRegistryData In buildFacade.BuildingsRegistryData Into buildingsSum = Sum(GetSumClaimsByBuildings(data, arrCredId))

        ' Only queues 3 and 10, parts 1 and 2, are added, and within them only claims tied to a
        ' building (building_id set).
        sum += GetSumClaimsByCreditors(ToDate, 3, 1, arrCredId)
        sum += GetSumClaimsByCreditors(ToDate, 3, 2, arrCredId)
        sum += GetSumClaimsByCreditors(ToDate, 10, 1, arrCredId)
        sum += GetSumClaimsByCreditors(ToDate, 10, 2, arrCredId)

        Return sum
    End Function

    ''' <summary>
    ''' Рассчитать суммы требований кредиторов в одном здании
    ''' </summary>
    ''' <param name="creditorsId">ID кредиторов. Если null то всех кредиторов.</param>
    ''' <returns>Сумма требований всех кредиторов по зданию и по помещениям в нем.</returns>
    Private Function GetSumClaimsByBuildings(ByVal data As BuildingRegistryData, Optional ByVal creditorsId As IEnumerable(Of Guid) = Nothing) As Double
        Dim claimRows As List(Of BuildingClaimRow) = data.GetClaimRows()

        ' Claims with include unset are dropped before summing, while history rows are passed
        ' unfiltered.
        Dim claimDatas = (From c In claimRows Select c.Claim).ToList().Where(Function(c) c.include)
        Dim claimHistoryDatas = (From h In data.GetHistoryRows Select h.History).ToList()

        Return RegistryFacade.CalculateSumClaims(AssemblyType.Builders, claimDatas, claimHistoryDatas, creditorsId)
    End Function

    ''' <summary>
    ''' Рассчитать сумму требований кредиторов по очереди и части.
    ''' </summary>
    ''' <param name="bydate">Актуальные на дату.</param>
    ''' <param name="queue">Очередь</param>
    ''' <param name="part">Часть.</param>
    ''' <param name="creditorsId">По кредиторам. Это null для подсчета требований всех кредиторов.</param>
    ''' <returns>Сумма.</returns>
    Private Function GetSumClaimsByCreditors(ByVal bydate As Date, ByVal queue As Byte, ByVal part As Byte, Optional ByVal creditorsId As IEnumerable(Of Guid) = Nothing) As Double

        ' Получим список требований кредиторов.
        Dim claimRows = _regFacade.GetClaimsFromCache(queue, part, bydate)
        ' Только те требования, которые относятся к зданиям.
        claimRows = claimRows.Where(Function(c) Not c.Isbuilding_idNull).ToList()

        ' Получим изменения требований кредиторов.
        Dim claimHistoryRows = _regFacade.GetClaimHistoriesFromCache(queue, part, False, bydate)

        ' Queue claims are summed as AssemblyType.Creditors, while building claims use
        ' AssemblyType.Builders.
        Return RegistryFacade.CalculateSumClaims(AssemblyType.Creditors, claimRows, claimHistoryRows, creditorsId)

    End Function

End Class
