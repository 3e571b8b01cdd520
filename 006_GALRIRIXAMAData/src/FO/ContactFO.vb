Imports GALRIRIX.AMA.Common.CS.DataMap

Namespace FO
    ''' <summary>
    ''' The Contact (counterparty) table and its filter specs, which ContactTypeFO hangs under and
    ''' ItemListFO refers to.
    ''' </summary>
    Public Class ContactFO
        Inherits BaseFO

        Public Shared T As New TableDList(AMADataMap.DatabaseDescription, Nothing, "Contact", "Contact", "Контрагенты")
        Public Shared F As New Global.AMA.Filters.Core.FilterItemsSpecs(T)
    End Class
End Namespace
