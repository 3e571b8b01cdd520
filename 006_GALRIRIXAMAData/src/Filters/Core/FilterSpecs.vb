' Declares what a user can filter on and how conditions are created from it. Each FieldItemSpec
' subclass wraps one column, or for SimpleTextFSpec a fixed SQL text. Each registers itself in the
' FilterItemsSpecs it is given, so a table's spec list fills in construction order. Its
' CreateField methods make the matching FieldFilter, which writes the SQL. The compare enums pick
' the operator those filters use.
Imports System.Text
Imports GALRIRIX.AMA.Common.CS.DataMap

Namespace Global.AMA.Filters.Core

    ''' <summary>
    ''' Start, BeginWidth and начинается_с behave alike, as do Contains and содержит; Likes takes
    ''' the user's * and ? pattern; NotEqual is an exact &lt;&gt;.
    ''' </summary>
    Public Enum CompareStringVariants
        Contains
        Likes
        Start
        BeginWidth
        NotEqual
        содержит
        начинается_с
    End Enum

    ''' <summary>
    ''' Equal and равно give =, Less and менее &lt;, более &gt;, GreatOrEqual &gt;=, NotEqual
    ''' &lt;&gt;.
    ''' </summary>
    Public Enum CompareNumberVariants
        Equal
        NotEqual
        Less
        GreatOrEqual
        более
        менее
        равно
    End Enum

    ''' <summary>
    ''' Between compares exact moments, both ends inclusive; DateBetween and Period_days behave
    ''' alike, widening to whole days.
    ''' </summary>
    Public Enum CompareDateVariants
        Between
        DateBetween
        Period_days
    End Enum

    ''' <summary>
    ''' The set of field specs a filter object offers for one table (and, through parent, for the
    ''' table it hangs under). Specs add themselves here when they are made.
    ''' </summary>
    Public Class FilterItemsSpecs
        Public ReadOnly Property Table As TableDList
        Public ReadOnly Property Parent As FilterItemsSpecs
        Public ReadOnly Property Caption As String
        ''' <summary>
        ''' Filled only by the FieldItemSpec constructor, in the order the specs are created.
        ''' </summary>
        Public ReadOnly Property Specs As New List(Of FieldItemSpec)

        Public Sub New(table As TableDList)
            ' The caption comes from the table and is empty when table is Nothing; there is no
            ' parent.
            Me.New(table, Nothing, If(table Is Nothing, String.Empty, table.Caption))
        End Sub

        Public Sub New(table As TableDList, parent As FilterItemsSpecs, caption As String)
            Me.Table = table
            Me.Parent = parent
            Me.Caption = caption
        End Sub
    End Class

    ''' <summary>
    ''' What a user may filter on: a column (or a fixed SQL condition) with its caption.
    ''' </summary>
    Public MustInherit Class FieldItemSpec
        Public ReadOnly Property Specs As FilterItemsSpecs
        Public ReadOnly Property Field As UFieldD
        Public ReadOnly Property Title As String

        Protected Sub New(specs As FilterItemsSpecs, field As UFieldD, title As String)
            Me.Specs = specs
            Me.Field = field
            Me.Title = title
            ' Every spec made with a non-null specs joins its list, so building a spec twice lists
            ' it twice; with Nothing it stays unregistered.
            If specs IsNot Nothing Then specs.Specs.Add(Me)
        End Sub
    End Class

    ''' <summary>String column.</summary>
    Public Class SFISpec
        Inherits FieldItemSpec

        Public Sub New(specs As FilterItemsSpecs, field As UFieldD, title As String)
            MyBase.New(specs, field, title)
        End Sub

        ''' <summary>A condition with no value yet, not applied until the user fills it.</summary>
        Public Function CreateField(compare As CompareStringVariants) As StringFieldFilter
            ' With an empty value and IsFilled False, PrepareWhereCondition skips the condition
            ' until IsFilled is set.
            Return New StringFieldFilter(Me, compare, String.Empty, False)
        End Function

        Public Function CreateField(compare As CompareStringVariants, value As String, isFilled As Boolean) As StringFieldFilter
            Return New StringFieldFilter(Me, compare, value, isFilled)
        End Function
    End Class

    ''' <summary>Numeric column; the sub-format says how its values are shown.</summary>
    Public Class NFISpec
        Inherits FieldItemSpec

        Public Enum NFISubFormat
            None
            Money
            Int
            Price
            Numerator
            Currency
        End Enum

        Public ReadOnly Property SubFormat As NFISubFormat

        Public Sub New(specs As FilterItemsSpecs, field As UFieldD, title As String)
            Me.New(specs, field, title, NFISubFormat.None)
        End Sub

        Public Sub New(specs As FilterItemsSpecs, field As UFieldD, title As String, subFormat As NFISubFormat)
            MyBase.New(specs, field, title)
            Me.SubFormat = subFormat
        End Sub

        ''' <summary>
        ''' Unlike the single-argument string overload, number and date conditions are filled by
        ''' default and apply at once.
        ''' </summary>
        Public Function CreateField(compare As CompareNumberVariants, value As Decimal, Optional isFilled As Boolean = True) As NumberFieldFilter
            Return New NumberFieldFilter(Me, compare, value, isFilled)
        End Function
    End Class

    ''' <summary>Date column.</summary>
    Public Class DFISpec
        Inherits FieldItemSpec

        Public Sub New(specs As FilterItemsSpecs, field As UFieldD, title As String)
            MyBase.New(specs, field, title)
        End Sub

        Public Function CreateField(compare As CompareDateVariants, dateFrom As Date, dateTill As Date, Optional isFilled As Boolean = True) As DateFieldFilter
            Return New DateFieldFilter(Me, compare, dateFrom, dateTill, isFilled)
        End Function
    End Class

    ''' <summary>Boolean column.</summary>
    Public Class BFISpec
        Inherits FieldItemSpec

        Public Sub New(specs As FilterItemsSpecs, field As UFieldD, title As String)
            MyBase.New(specs, field, title)
        End Sub

        Public Function CreateField(value As Boolean, isFilled As Boolean) As BooleanFieldFilter
            Return New BooleanFieldFilter(Me, value, isFilled)
        End Function
    End Class

    ''' <summary>"Has a value?" on a nullable column: True is IS NOT NULL, False is IS NULL.</summary>
    Public Class BFNotNullISpec
        Inherits FieldItemSpec

        Public Sub New(specs As FilterItemsSpecs, field As UFieldD, title As String)
            MyBase.New(specs, field, title)
        End Sub

        Public Function CreateField(value As Boolean) As NotNullFieldFilter
            ' Always filled, so the condition applies as soon as it is made.
            Return New NotNullFieldFilter(Me, value, True)
        End Function
    End Class

    ''' <summary>Column holding the numeric value of an enum.</summary>
    Public Class EFISpec
        Inherits FieldItemSpec

        ''' <summary>
        ''' Read only for the description; Nothing makes it show the bare number.
        ''' </summary>
        Public ReadOnly Property EnumType As Type

        Public Sub New(specs As FilterItemsSpecs, field As UFieldD, title As String, enumType As Type)
            MyBase.New(specs, field, title)
            Me.EnumType = enumType
        End Sub

        Public Function CreateField(value As Integer, isFilled As Boolean) As EnumFieldFilter
            Return New EnumFieldFilter(Me, value, isFilled)
        End Function
    End Class

    ''' <summary>A fixed SQL condition offered under a caption (on/off).</summary>
    Public Class SimpleTextFSpec
        Inherits FieldItemSpec

        Public ReadOnly Property SqlText As String

        Public Sub New(specs As FilterItemsSpecs, title As String, sqlText As String)
            ' Field is Nothing; the condition is built from SqlText alone.
            MyBase.New(specs, Nothing, title)
            Me.SqlText = sqlText
        End Sub

        Public Function CreateField() As SimpleTextFilter
            ' Made on and filled; setting ValueToCompareWith to False negates the text.
            Return New SimpleTextFilter(Me, True, True)
        End Function
    End Class

End Namespace
