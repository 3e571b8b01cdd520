' Turns a user's filter conditions into SQL Server predicate text, matching SqlParameters and
' readable text. A spec from FilterSpecs creates one FieldFilter subclass per column kind.
' NamedCustomDBFilter calls AppendCondition and AppendParameters on each filled condition with the
' same prefix. So each placeholder a condition writes (prefix plus "a", and "b" for dates) gets
' exactly one parameter of that name. String and number conditions choose their operator in one
' place for both SQL and description, so the text shown matches the query run.
Imports System.Data.SqlClient
Imports System.Text
Imports GALRIRIX.AMA.Common.CS.DataMap

Namespace Global.AMA.Filters.Core

    ''' <summary>
    ''' One condition of a filter. It takes part in the WHERE text only when IsFilled. Each
    ''' condition writes its own SQL with @name placeholders and the SqlParameters for them.
    ''' </summary>
    Public MustInherit Class FieldFilter
        ''' <summary>
        ''' The spec supplies the column, its SQL type and the caption; for SimpleTextFilter its
        ''' Field is Nothing.
        ''' </summary>
        Public ReadOnly Property Spec As FieldItemSpec
        ''' <summary>
        ''' Only filled conditions reach the WHERE text and the parameter list; an unfilled one
        ''' stays in the filter but is skipped.
        ''' </summary>
        Public Property IsFilled As Boolean

        Protected Sub New(spec As FieldItemSpec, isFilled As Boolean)
            Me.Spec = spec
            Me.IsFilled = isFilled
        End Sub

        Public ReadOnly Property Title As String
            Get
                Return Spec.Title
            End Get
        End Property

        ''' <summary>
        ''' Read only by subclasses whose spec has a field; SimpleTextFilter writes its condition
        ''' without it.
        ''' </summary>
        Protected ReadOnly Property Column As String
            Get
                Return Spec.Field.QualifiedName
            End Get
        End Property

        ''' <summary>Appends the condition; prefix makes the parameter names unique in the filter.</summary>
        Friend MustOverride Sub AppendCondition(sb As StringBuilder, prefix As String)
        ''' <summary>
        ''' Must add one parameter for each placeholder AppendCondition wrote with the same prefix,
        ''' and none when it wrote none, or text and parameters fall out of step.
        ''' </summary>
        Friend MustOverride Sub AppendParameters(prms As IList, prefix As String)
        Friend MustOverride Sub AppendDescription(sb As StringBuilder)

        ''' <summary>
        ''' Typed by FieldParameterType; a Nothing value is sent as DBNull, so the placeholder still
        ''' has its parameter.
        ''' </summary>
        Protected Function NewParameter(name As String, value As Object) As SqlParameter
            Dim p As New SqlParameter(name, FieldParameterType())
            p.Value = If(value, DBNull.Value)
            Return p
        End Function

        ''' <summary>
        ''' Defaults to the column's declared type; string and boolean filters override it because
        ''' their parameter value has a fixed type.
        ''' </summary>
        Protected Overridable Function FieldParameterType() As SqlDbType
            Return Spec.Field.SqlType
        End Function
    End Class

    Public Class StringFieldFilter
        Inherits FieldFilter

        Public Property Compare As CompareStringVariants
        Public Property Value As String

        Friend Sub New(spec As FieldItemSpec, compare As CompareStringVariants, value As String, isFilled As Boolean)
            MyBase.New(spec, isFilled)
            Me.Compare = compare
            Me.Value = value
        End Sub

        ''' <summary>
        ''' Pattern always yields a String, whatever the column type, so the parameter is NVarChar.
        ''' </summary>
        Protected Overrides Function FieldParameterType() As SqlDbType
            Return SqlDbType.NVarChar
        End Function

        Friend Overrides Sub AppendCondition(sb As StringBuilder, prefix As String)
            ' NotEqual compares exactly with <>; every other variant uses LIKE against the pattern
            ' Pattern builds, e.g. "col LIKE @flt0a".
            sb.Append(Column).Append(If(Compare = CompareStringVariants.NotEqual, " <> ", " LIKE ")).Append(prefix & "a")
        End Sub

        ''' <summary>The value as the LIKE pattern (or the plain text for NotEqual).</summary>
        Friend Function Pattern() As String
            ' Nothing becomes empty, so Contains on an empty value gives "%%", which matches any
            ' non-null value.
            Dim v = If(Value, String.Empty)
            Select Case Compare
                Case CompareStringVariants.NotEqual
                    Return v
                ' Start, BeginWidth and начинается_с all give a prefix match: "abc" becomes
                ' "abc%".
                Case CompareStringVariants.Start, CompareStringVariants.BeginWidth, CompareStringVariants.начинается_с
                    Return v & "%"
                Case CompareStringVariants.Likes
                    ' The user's own pattern: * and ? stand for any text and any one character;
                    ' without them the text is looked for anywhere in the value.
                    Dim p = v.Replace("*", "%").Replace("?", "_")
                    ' Example: "a*c" becomes "a%c" and is kept; "abc" has no wildcard and becomes
                    ' "%abc%".
                    If p.IndexOf("%"c) < 0 AndAlso p.IndexOf("_"c) < 0 Then p = "%" & p & "%"
                    Return p
                ' Contains, содержит and any other variant search anywhere: "abc" becomes "%abc%".
                Case Else
                    Return "%" & v & "%"
            End Select
        End Function

        Friend Overrides Sub AppendParameters(prms As IList, prefix As String)
            prms.Add(NewParameter(prefix & "a", Pattern()))
        End Sub

        ''' <summary>
        ''' The description shows the value as typed, not the built pattern, with operator words
        ''' grouped the same way as in Pattern.
        ''' </summary>
        Friend Overrides Sub AppendDescription(sb As StringBuilder)
            Dim op As String
            Select Case Compare
                Case CompareStringVariants.NotEqual : op = "не равно"
                Case CompareStringVariants.Start, CompareStringVariants.BeginWidth, CompareStringVariants.начинается_с : op = "начинается с"
                Case CompareStringVariants.Likes : op = "похоже на"
                Case Else : op = "содержит"
            End Select
            sb.AppendFormat("{0} {1} «{2}»", Title, op, Value)
        End Sub
    End Class

    Public Class NumberFieldFilter
        Inherits FieldFilter

        Public Property Compare As CompareNumberVariants
        Public Property Value As Decimal

        Friend Sub New(spec As FieldItemSpec, compare As CompareNumberVariants, value As Decimal, isFilled As Boolean)
            MyBase.New(spec, isFilled)
            Me.Compare = compare
            Me.Value = value
        End Sub

        ''' <summary>
        ''' Used for both SQL and description; Less and менее give &lt;, более gives &gt;,
        ''' GreatOrEqual &gt;=, and Equal, равно or any other variant fall back to =.
        ''' </summary>
        Friend Function Operation() As String
            Select Case Compare
                Case CompareNumberVariants.NotEqual : Return "<>"
                Case CompareNumberVariants.Less, CompareNumberVariants.менее : Return "<"
                Case CompareNumberVariants.GreatOrEqual : Return ">="
                Case CompareNumberVariants.более : Return ">"
                Case Else : Return "="
            End Select
        End Function

        Friend Overrides Sub AppendCondition(sb As StringBuilder, prefix As String)
            ' Example: Less with prefix @flt2 writes "col < @flt2a".
            sb.Append(Column).Append(" ").Append(Operation()).Append(" ").Append(prefix & "a")
        End Sub

        Friend Overrides Sub AppendParameters(prms As IList, prefix As String)
            Dim v As Object
            ' The Decimal is narrowed to the CLR type of the column's SqlType; CInt, CShort and
            ' CByte round halves to even (2.5 to 2) and throw OverflowException when out of range,
            ' e.g. 300 for TinyInt. Other types, Decimal among them, get the Decimal unchanged.
            Select Case Spec.Field.SqlType
                Case SqlDbType.Int : v = CInt(Value)
                Case SqlDbType.SmallInt : v = CShort(Value)
                Case SqlDbType.TinyInt : v = CByte(Value)
                Case SqlDbType.BigInt : v = CLng(Value)
                Case SqlDbType.Float : v = CDbl(Value)
                Case SqlDbType.Real : v = CSng(Value)
                Case Else : v = Value
            End Select
            prms.Add(NewParameter(prefix & "a", v))
        End Sub

        Friend Overrides Sub AppendDescription(sb As StringBuilder)
            sb.AppendFormat("{0} {1} {2}", Title, Operation(), Value)
        End Sub
    End Class

    Public Class DateFieldFilter
        Inherits FieldFilter

        Public Property Compare As CompareDateVariants
        Public Property DateFrom As Date
        Public Property DateTill As Date

        Friend Sub New(spec As FieldItemSpec, compare As CompareDateVariants, dateFrom As Date, dateTill As Date, isFilled As Boolean)
            MyBase.New(spec, isFilled)
            Me.Compare = compare
            Me.DateFrom = dateFrom
            Me.DateTill = dateTill
        End Sub

        ''' <summary>
        ''' Between compares the moments as given; DateBetween and Period_days take whole days,
        ''' from the start of the first day to the end of the last.
        ''' </summary>
        Friend Function Bounds() As Date()
            ' Example with DateBetween: day D at 15:00 to day E at 09:00 gives D 00:00 and E+1
            ' 00:00, so all of day E passes the strict < bound.
            If Compare = CompareDateVariants.Between Then Return {DateFrom, DateTill}
            Return {DateFrom.Date, DateTill.Date.AddDays(1)}
        End Function

        Friend Overrides Sub AppendCondition(sb As StringBuilder, prefix As String)
            ' The lower bound is always inclusive; the upper is inclusive only for Between,
            ' matching the next-midnight bound Bounds gives the whole-day variants.
            sb.Append("(").Append(Column).Append(" >= ").Append(prefix & "a").Append(" and ").Append(Column)
            sb.Append(If(Compare = CompareDateVariants.Between, " <= ", " < ")).Append(prefix & "b").Append(")")
        End Sub

        Friend Overrides Sub AppendParameters(prms As IList, prefix As String)
            ' Added a then b, the order the placeholders appear in the text.
            Dim b = Bounds()
            prms.Add(NewParameter(prefix & "a", b(0)))
            prms.Add(NewParameter(prefix & "b", b(1)))
        End Sub

        Friend Overrides Sub AppendDescription(sb As StringBuilder)
            ' Shows the dates as entered, day only, even when Between compares times as well.
            sb.AppendFormat("{0} с {1:dd.MM.yyyy} по {2:dd.MM.yyyy}", Title, DateFrom, DateTill)
        End Sub
    End Class

    Public Class BooleanFieldFilter
        Inherits FieldFilter

        Public Property ValueToCompareWith As Boolean

        Friend Sub New(spec As FieldItemSpec, value As Boolean, isFilled As Boolean)
            MyBase.New(spec, isFilled)
            Me.ValueToCompareWith = value
        End Sub

        Friend Overrides Sub AppendCondition(sb As StringBuilder, prefix As String)
            sb.Append(Column).Append(" = ").Append(prefix & "a")
        End Sub

        Friend Overrides Sub AppendParameters(prms As IList, prefix As String)
            prms.Add(NewParameter(prefix & "a", ValueToCompareWith))
        End Sub

        ''' <summary>
        ''' The parameter is Bit whatever SqlType the spec's field declares.
        ''' </summary>
        Protected Overrides Function FieldParameterType() As SqlDbType
            Return SqlDbType.Bit
        End Function

        Friend Overrides Sub AppendDescription(sb As StringBuilder)
            sb.AppendFormat("{0} {1}", Title, If(ValueToCompareWith, "да", "нет"))
        End Sub
    End Class

    ''' <summary>True: the column has a value; False: it is null.</summary>
    Public Class NotNullFieldFilter
        Inherits BooleanFieldFilter

        Friend Sub New(spec As FieldItemSpec, value As Boolean, isFilled As Boolean)
            MyBase.New(spec, value, isFilled)
        End Sub

        Friend Overrides Sub AppendCondition(sb As StringBuilder, prefix As String)
            ' No placeholder is written, so AppendParameters below adds nothing.
            sb.Append(Column).Append(If(ValueToCompareWith, " is not null", " is null"))
        End Sub

        Friend Overrides Sub AppendParameters(prms As IList, prefix As String)
        End Sub
    End Class

    ''' <summary>The fixed SQL text of its spec; when switched to False, its negation.</summary>
    Public Class SimpleTextFilter
        Inherits BooleanFieldFilter

        Friend Sub New(spec As SimpleTextFSpec, value As Boolean, isFilled As Boolean)
            MyBase.New(spec, value, isFilled)
        End Sub

        Friend Overrides Sub AppendCondition(sb As StringBuilder, prefix As String)
            ' Parentheses keep any "or" inside the text from binding with the " and " that joins
            ' conditions; False wraps it as not (...), negating the whole text.
            Dim text = DirectCast(Spec, SimpleTextFSpec).SqlText
            sb.Append(If(ValueToCompareWith, "(", "not (")).Append(text).Append(")")
        End Sub

        ''' <summary>
        ''' The fixed text has no placeholders, so no parameter is added.
        ''' </summary>
        Friend Overrides Sub AppendParameters(prms As IList, prefix As String)
        End Sub
    End Class

    Public Class EnumFieldFilter
        Inherits FieldFilter

        Public Property Value As Integer

        Friend Sub New(spec As EFISpec, value As Integer, isFilled As Boolean)
            MyBase.New(spec, isFilled)
            Me.Value = value
        End Sub

        Friend Overrides Sub AppendCondition(sb As StringBuilder, prefix As String)
            sb.Append(Column).Append(" = ").Append(prefix & "a")
        End Sub

        Friend Overrides Sub AppendParameters(prms As IList, prefix As String)
            ' Narrowed to Short or Byte for SmallInt and TinyInt columns, throwing
            ' OverflowException when out of range; other types take the Integer.
            Dim v As Object = Value
            If Spec.Field.SqlType = SqlDbType.SmallInt Then v = CShort(Value)
            If Spec.Field.SqlType = SqlDbType.TinyInt Then v = CByte(Value)
            prms.Add(NewParameter(prefix & "a", v))
        End Sub

        Friend Overrides Sub AppendDescription(sb As StringBuilder)
            Dim t = DirectCast(Spec, EFISpec).EnumType
            ' Shows the enum member's name when EnumType is set and defines the value, else the
            ' number.
            sb.AppendFormat("{0} = {1}", Title, If(t IsNot Nothing AndAlso [Enum].IsDefined(t, Value), [Enum].GetName(t, Value), Value.ToString()))
        End Sub
    End Class

End Namespace
