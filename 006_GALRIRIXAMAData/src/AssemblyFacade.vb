Imports System
Imports System.Collections.Generic
Imports System.ComponentModel
Imports Galririx.AMA.Common
Imports GALRIRIX.AMA.Data.BO

''' <summary>
''' Facade for Creditors-type assemblies. Totals and lists come from the registry of the procedure
''' Assembly.manproc_id.
''' </summary>
Public Class AssemblyFacade
  Inherits AssemblyFacadeBase

#Region " Construction "
  Public Sub New(ByVal _assembly As AssemblyDS.AssemblyRow, ByVal forCreditors As Boolean, Optional ByVal currentDate As Date = Nothing)
    MyBase.New(_assembly, forCreditors, currentDate)
  End Sub
#End Region

  Protected Overrides ReadOnly Property LoadRegistryTotalsCalculator() As IRegistryTotalsCalculator
    Get
      Return New RegistryTotalsCalculator(New RegistryTotalsArgs(Assembly.manproc_id))
    End Get
  End Property

  Protected Overrides ReadOnly Property LoadCreditorsAll() As ContactDS
    Get
      ' Both creditor lists are merged into one ContactDS. Whether a contact found in both
      ' collapses into one row depends on the table's primary key.
      Dim result = CreditorBO.GetListByDeptorEx(Assembly.manproc_id, False, Date.MinValue)
      result.Merge(CreditorBO.GetListForBuildingRegistry(Assembly.manproc_id, False))
      Return result
    End Get
  End Property

  Protected Overrides ReadOnly Property LoadListRegistry() As IList(Of CreditorRegistryDS.CreditorRegistryRow)
    Get
      ' The registry is taken as of _currentDate, which the base constructor assigns before
      ' reading this property.
      Return AssemblyBO.GetListCreditorsByDate(Assembly.manproc_id, _currentDate)
    End Get
  End Property

  ''' <summary>
  ''' A representative votes for its creditor when the creditor's claims in the register carry a
  ''' vote (canvote) as of the date of the representative's meeting. Of one creditor's
  ''' representatives only one votes.
  ''' </summary>
  Public Shared Sub FillCanvote(ByVal ds As AssemblyRepresentativeDS)
    ' The meeting is read once, and one calculator (with its register cache) serves all its representatives.
    For Each meeting In ds.AssemblyRepresentative.GroupBy(Function(r) CType(r("assembly_id"), Guid))
      Dim assembly As AssemblyDS.AssemblyRow = AssemblyBO.GetByID(meeting.Key).Assembly(0)
      Dim calculator As New RegistryTotalsCalculator(New RegistryTotalsArgs(assembly.manproc_id))
      For Each repr As AssemblyRepresentativeDS.AssemblyRepresentativeRow In meeting
        repr._canvote = Not repr.IsNull("contact_id") AndAlso GetIsCanvoteByCreditor(calculator, repr.contact_id, repr.status, assembly.assembly_date)
      Next
    Next

    For Each repr As AssemblyRepresentativeDS.AssemblyRepresentativeRow In ds.AssemblyRepresentative.Where(Function(r) r._canvote).ToList()
      repr._canvote = GetIsCanvoteByRepr(ds, repr.repr_id, repr.status, repr.manproc_id, repr.contact_id)
    Next
  End Sub


  Public Shared Function GetIsCanvote(ByVal assembly_id As Guid, _
       ByVal manproc_id As Guid, _
       ByVal repr_id As Guid, _
       ByVal repr_status As Long, _
       ByVal contact_id As Guid) As Boolean
    Dim ds As AssemblyRepresentativeDS = AssemblyRepresentativeBO.GetForAssembly(assembly_id, True)
    ' With a repr_id the answer is that row's _canvote flag; without one, the creditor votes
    ' itself only when none of its representatives at this meeting votes.
    If repr_id <> Guid.Empty Then Return ds.AssemblyRepresentative.Any(Function(r) r.repr_id = repr_id AndAlso r._canvote)
    Return Not ds.AssemblyRepresentative.Any(Function(r) r._canvote AndAlso r.contact_id = contact_id) AndAlso _
      GetIsCanvoteByCreditor(New RegistryTotalsCalculator(New RegistryTotalsArgs(manproc_id)), contact_id, repr_status, AssemblyBO.GetByID(assembly_id).Assembly(0).assembly_date)
  End Function

  Private Shared Function GetIsCanvoteByRepr(ByVal ds As AssemblyRepresentativeDS, ByVal repr_id As Guid, ByVal repr_status As Long, ByVal manproc_id As Guid, ByVal contact_id As Guid) As Boolean
    ' Among the creditor's flagged representatives the lowest repr_id votes.
    Dim repr As AssemblyRepresentativeDS.AssemblyRepresentativeRow = ds.AssemblyRepresentative.Where(Function(r) r._canvote AndAlso r.contact_id = contact_id).OrderBy(Function(r) r.repr_id).FirstOrDefault()
    Return repr IsNot Nothing AndAlso repr.repr_id = repr_id
  End Function

  Private Shared Function GetIsCanvoteByCreditor(ByVal calculator As RegistryTotalsCalculator, ByVal contact_id As Guid, ByVal repr_status As Long, ByVal assemblyDate As Date) As Boolean
    ' Only a competitive creditor or the authorized body votes; other participants take part
    ' without a vote.
    If repr_status <> StatusRepr.competitive_creditor AndAlso repr_status <> StatusRepr.authorized_body Then
      Return False
    End If

    Return calculator.GetTotalClaimSumOneCreditor(contact_id, assemblyDate) > 0
  End Function

End Class
