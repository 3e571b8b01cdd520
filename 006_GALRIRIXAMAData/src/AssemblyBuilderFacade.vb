' Decides which assembly representatives may vote, and supplies the building-registry data that
' assembly construction loads. FillCanvote makes two passes over a representative dataset: a
' creditor check on each row, then a selection among the rows that are flagged. GetIsCanvote
' answers the question for one representative or, when repr_id is empty, for a creditor with no
' representative in the procedure. The overridden properties load data for the assembly's
' procedure.
Imports System.Collections.Generic
Imports GALRIRIX.AMA.Common
Imports GALRIRIX.AMA.Data.BO
Imports GALRIRIX.AMA.Data.CreditorRegistryDS
Imports GALRIRIX.AMA.Data.Resource

Public Class AssemblyBuilderFacade
	Inherits AssemblyFacadeBase


	Public Sub New(ByVal _assembly As AssemblyDS.AssemblyRow, ByVal forCreditors As Boolean, Optional ByVal currentDate As DateTime = Nothing)
		MyBase.New(_assembly, forCreditors, currentDate)
	End Sub

	Public Shared Sub FillCanvote(ByVal ds As AssemblyRepresentativeDS)
		For Each repr As AssemblyRepresentativeDS.AssemblyRepresentativeRow In ds.AssemblyRepresentative
			' A null contact_id becomes Guid.Empty so that the lookup does not read a null column.
			repr._canvote = GetIsCanvoteByCreditor(repr.manproc_id, If(repr.IsNull("contact_id"), Guid.Empty, repr.contact_id), repr.status)
		Next

		' This pass reads the _canvote flags as they currently stand on the rows, so it has to run
		' after the creditor pass.
		For Each repr As AssemblyRepresentativeDS.AssemblyRepresentativeRow In ds.AssemblyRepresentative
			repr._canvote = GetIsCanvoteByRepr(ds, repr.repr_id, repr.status, repr.manproc_id, If(repr.IsNull("contact_id"), Guid.Empty, repr.contact_id))
		Next
	End Sub

	Public Shared Function GetIsCanvote(ByVal assembly_id As Guid, ByVal manproc_id As Guid, ByVal repr_id As Guid, ByVal contact_id As Guid) As Boolean
		Dim ds As AssemblyRepresentativeDS = AssemblyRepresentativeBO.GetForAssembly(assembly_id, True)
		' With a repr_id, the result comes from flags already computed for the dataset. Without
		' one, the creditor must have no representative row in the procedure and pass the
		' party_building creditor check.
		Return If(repr_id <> Guid.Empty, ds.AssemblyRepresentative.Where(Function(r) r.repr_id = repr_id And r._canvote).Count > 0, _
			   If((ds.AssemblyRepresentative.Where(Function(r) r.manproc_id = manproc_id).Count() = 0) AndAlso GetIsCanvoteByCreditor(manproc_id, contact_id, StatusRepr.party_building), True, False))
	End Function

	Private Shared Function GetIsCanvoteByRepr(ByVal ds As AssemblyRepresentativeDS, ByVal repr_id As Guid, ByVal repr_status As Long, ByVal manproc_id As Guid, ByVal contact_id As Guid) As Boolean
		If contact_id = Guid.Empty Then
			Return False
		End If

		Dim reprList As List(Of AssemblyRepresentativeDS.AssemblyRepresentativeRow) = ds.AssemblyRepresentative.Where(Function(r) r._canvote).ToList()

		If reprList.Count = 0 Then
			Return GetIsCanvoteByCreditor(manproc_id, contact_id, StatusRepr.party_building)
		End If

		' For example, if flagged rows B and C are party_building and B has the smaller repr_id,
		' only B returns True. If none is party_building, the first flagged row wins.
		Dim repr As AssemblyRepresentativeDS.AssemblyRepresentativeRow = reprList.Where(Function(r) r.status = StatusRepr.party_building).OrderBy(Function(r) r.repr_id).FirstOrDefault()

		If repr Is Nothing Then
			Return repr_id = reprList(0).repr_id
		Else
			Return repr_id = repr.repr_id
		End If
	End Function

	Private Shared Function GetIsCanvoteByCreditor(ByVal manproc_id As Guid, ByVal contact_id As Guid, ByVal repr_status As Long) As Boolean
		' Other statuses return False without querying.
		If repr_status <> StatusRepr.party_building Then
			Return False
		End If

		Return AssemblyRepresentativeBO.GetIsCanvoteByCreditorByPartyBuilding(manproc_id, contact_id)
	End Function

	#Region "Standart assembly construction filling operations "
	Protected Overrides ReadOnly Property LoadRegistryTotalsCalculator() As IRegistryTotalsCalculator
		Get
			Return New AMA.Data.RegistryBuildingTotalsCalculator(New RegistryTotalsArgs(Me.Assembly.manproc_id))
		End Get
	End Property

	Protected Overrides ReadOnly Property LoadCreditorsAll() As ContactDS
		Get
			Dim creditorsDS As ContactDS = GALRIRIX.AMA.Data.BO.CreditorBO.GetListForBuildingRegistry(Me.Assembly.manproc_id, False)
			' Merges the basic creditor list into the building-registry list, giving one dataset.
			creditorsDS.Merge(GALRIRIX.AMA.Data.BO.CreditorBO.GetListForBuildingRegistryOfBasic(Me.Assembly.manproc_id, False))
			Return creditorsDS
		End Get
	End Property

	Protected Overrides ReadOnly Property LoadListRegistry() As IList(Of CreditorRegistryRow)
		Get
			' _currentDate comes from the value passed to the constructor.
			Dim listRegistry As List(Of CreditorRegistryRow) = AssemblyBO.GetListCreditorsBuildingByDate(Me.Assembly.manproc_id, _currentDate).ToList()
			Return listRegistry
		End Get
	End Property

	#End Region

End Class
