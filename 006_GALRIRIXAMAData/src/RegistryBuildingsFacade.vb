' Builds, when constructed, an ordered list of per-building registry data for the given manProcId
' and date, keeps only buildings whose summary shows creditors or claims, and lets callers look
' one up by building ID.
Imports GALRIRIX.AMA.Domain

Public Class RegistryBuildingsFacade

    Private _manProcId As Guid
    Private _date As Date

    Private _buildingDS As BuildingDS
    Private _creditorId As Guid

    Private _buildingsRegistryData As List(Of BuildingRegistryData)
    Public ReadOnly Property BuildingsRegistryData As List(Of BuildingRegistryData)
        Get
            Return _buildingsRegistryData
        End Get
    End Property


    ''' <summary>
    ''' All loading happens here through FillData, so the list is complete once construction
    ''' returns; an omitted creditorId arrives as Guid.Empty.
    ''' </summary>
    Public Sub New(manprocId As Guid, regdate As Date, Optional creditorId As Guid = Nothing, Optional tr As IDbTransaction = Nothing)
        _manProcId = manprocId
        _date = regdate
        _creditorId = creditorId ' Если не nothing, то создаем набор данных зданий только с учетом данного кредитора
        FillData(tr)
    End Sub

    Public Function GetBuildingData(buildingID As Guid) As BuildingRegistryData
        ' Returns Nothing when no kept building has that ID, which includes buildings FillData
        ' left out.
        Return _buildingsRegistryData.FirstOrDefault(Function(d) d.BuildingID = buildingID)
    End Function


    Private Sub FillData(Optional tr As IDbTransaction = Nothing)
        _buildingsRegistryData = New List(Of BuildingRegistryData)()

        '   Получаем здания участвующие в процедуре
        _buildingDS = BO.BuildingBO.GetByManProcWithClaimsOnly(_manProcId, tr)
        ' An empty filter selects every row, and this sort sets the order of the resulting list.
        Dim rows = _buildingDS.Building.Select("", "number ASC, name ASC")
        For Each Row As BuildingDS.BuildingRow In rows
            Dim bstuff As New BuildingRegistryData(Row, _date, _creditorId, _manProcId, tr)
            Dim summary = bstuff.GetSummary()
            ' Buildings whose summary has neither creditors nor claims are left out.
            If summary.CreditorCount <> 0 Or summary.ClaimCount <> 0 Then
                _buildingsRegistryData.Add(bstuff)
            End If
        Next
    End Sub

End Class
