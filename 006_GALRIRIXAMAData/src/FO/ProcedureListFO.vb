' Declares only the shared table descriptor for ProcedureList and defines no filters.
Imports AMA.Filters.Core
Imports GALRIRIX.AMA.Common.CS.DataMap
Imports GALRIRIX.AMA.Common.CS

Namespace FO
Public Class ProcedureListFO
    Inherits BaseFO

    Public Shared T As New TableDList(AMADataMap.DatabaseDescription, Nothing, "ProcedureList", "ProcedureList", "Процедуры")

End Class
End Namespace
