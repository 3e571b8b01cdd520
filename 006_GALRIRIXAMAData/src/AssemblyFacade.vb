' Provides the facade for creditor-type assemblies. It supplies the three data sources that the
' base constructor loads: a registry totals calculator scoped to the assembly's proceeding, the
' full creditor contact set, and the registry rows as of the facade's working date. All three read
' Assembly.manproc_id. The base constructor sets Assembly before it reads any of them.
Imports System
Imports System.Collections.Generic
Imports System.ComponentModel
Imports Galririx.AMA.Common
Imports GALRIRIX.AMA.Data.BO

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
      Dim result = CreditorBO.GetListByDeptorEx(Assembly.manproc_id, False, Date.MinValue)
      ' The registry-building list is merged into the by-debtor list to form one ContactDS.
      ' LoadCreditors in the base then walks every Contact row of this merged set.
      result.Merge(CreditorBO.GetListForBuildingRegistry(Assembly.manproc_id, False))
      Return result
    End Get
  End Property

  Protected Overrides ReadOnly Property LoadListRegistry() As IList(Of CreditorRegistryDS.CreditorRegistryRow)
    Get
      ' By now the base constructor has resolved _currentDate, using the assembly date when the
      ' caller gave none, so the registry rows match the date used for every claim sum.
      Return AssemblyBO.GetListCreditorsByDate(Assembly.manproc_id, _currentDate)
    End Get
  End Property

  Public Shared Sub FillCanvote(ByVal ds As AssemblyRepresentativeDS)
    Throw New NotSupportedException
  End Sub


  Public Shared Function GetIsCanvote(ByVal assembly_id As Guid, _
       ByVal manproc_id As Guid, _
       ByVal repr_id As Guid, _
       ByVal repr_status As Long, _
       ByVal contact_id As Guid) As Boolean
    Throw New NotSupportedException
  End Function

  Private Shared Function GetIsCanvoteByRepr(ByVal ds As AssemblyRepresentativeDS, ByVal repr_id As Guid, ByVal repr_status As Long, ByVal manproc_id As Guid, ByVal contact_id As Guid) As Boolean
    Throw New NotSupportedException
  End Function

End Class
