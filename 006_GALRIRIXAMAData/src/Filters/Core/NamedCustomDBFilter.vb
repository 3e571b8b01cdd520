Imports System.Text

Namespace Global.AMA.Filters.Core

    ''' <summary>
    ''' A named filter: the conditions in FieldFilters joined with "and". Only filled conditions
    ''' count. PrepareWhereCondition and PrepareParameters walk the same conditions in the same
    ''' order, so the placeholders and the parameters match one to one and in text order.
    ''' </summary>
    Public Class NamedCustomDBFilter
        Public ReadOnly Property Specs As FilterItemsSpecs
        Public Property Name As String
        Public ReadOnly Property FieldFilters As New List(Of FieldFilter)

        Public Sub New(specs As FilterItemsSpecs, name As String)
            Me.Specs = specs
            Me.Name = name
        End Sub

        ''' <summary>
        ''' Placeholder names: @flt{n}a, @flt{n}b. None is a part of another, so callers may
        ''' replace them by text.
        ''' </summary>
        Private Shared Function Prefix(index As Integer) As String
            Return "@flt" & index.ToString()
        End Function

        ''' <summary>Appends the predicate (no WHERE); nothing when no condition is filled.</summary>
        Public Sub PrepareWhereCondition(context As Object, sb As StringBuilder)
            Dim first = True
            For i = 0 To FieldFilters.Count - 1
                Dim f = FieldFilters(i)
                If f Is Nothing OrElse Not f.IsFilled Then Continue For
                If Not first Then sb.Append(" and ")
                f.AppendCondition(sb, Prefix(i))
                first = False
            Next
        End Sub

        ''' <summary>Adds a System.Data.SqlClient.SqlParameter per placeholder.</summary>
        Public Sub PrepareParameters(context As Object, prms As IList)
            For i = 0 To FieldFilters.Count - 1
                Dim f = FieldFilters(i)
                If f Is Nothing OrElse Not f.IsFilled Then Continue For
                f.AppendParameters(prms, Prefix(i))
            Next
        End Sub

        ''' <summary>Appends a readable text of the filter: its name and the filled conditions.</summary>
        Public Sub PrepareDescription(sb As StringBuilder)
            sb.Append(Name)
            For Each f In FieldFilters
                If f Is Nothing OrElse Not f.IsFilled Then Continue For
                sb.Append("; ")
                f.AppendDescription(sb)
            Next
        End Sub

        Public Overrides Function ToString() As String
            Return Name
        End Function
    End Class

End Namespace
