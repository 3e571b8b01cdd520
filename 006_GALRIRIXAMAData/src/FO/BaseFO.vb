' AMADataMap creates one shared DatabaseDescription on first read and hands that same instance to
' every later caller. BaseFO is the base for filter objects: it holds two named filters and two
' lists of predefined filters, which subclasses may replace by overriding the properties.
Imports AMA.Filters.Core

Namespace FO
Public Class AMADataMap
    Private Shared _DatabaseDescription As Common.CS.DataMap.DatabaseDescription

    Public Shared ReadOnly Property DatabaseDescription() As Common.CS.DataMap.DatabaseDescription
        Get
            If _DatabaseDescription Is Nothing Then
                _DatabaseDescription = New Common.CS.DataMap.DatabaseDescription
            End If
            Return AMADataMap._DatabaseDescription
        End Get
    End Property


End Class
''' <summary>
''' Base Filter Object
''' </summary>
Public MustInherit Class BaseFO
    Public AllFilter As NamedCustomDBFilter
    Public AllSecondFilter As NamedCustomDBFilter

    Protected m_PredefinedFilters As New ArrayList
    ''' <summary>
    ''' Returns the field's list itself, so callers adding to it change this object's filters.
    ''' </summary>
    Public Overridable ReadOnly Property PredefinedFilters() As ArrayList
        Get
            Return m_PredefinedFilters
        End Get
    End Property

    Protected m_SecondPredefinedFilters As New ArrayList
    Public Overridable ReadOnly Property SecondPredefinedFilters() As ArrayList
        Get
            Return m_SecondPredefinedFilters
        End Get
    End Property

End Class
End Namespace
