' Declares the descriptor for table Manager; the constructor registers no predefined filters of
' its own.
Imports System
Imports GALRIRIX.AMA.Settings
Imports GALRIRIX.AMA.Common.CS.DataMap
Imports GALRIRIX.AMA.Common.CS.DataTypeMap
Imports GALRIRIX.AMA.Filters.Core.Filters
Imports GALRIRIX.AMA.Common.CS
Imports GALRIRIX.AMA.Domain

Namespace FO

    Public Class ManagerFO
       Inherits BaseFO

        Public Shared T As TableDList = New TableDList(AMADataMap.DatabaseDescription, Nothing, "Manager", "Manager", "Арбитражный управляющий")

        Public Sub New()

        End Sub
    End Class

End Namespace
