' Stores named settings as text and turns them into one Base64 string and back. Each FlagItem
' keeps a name and a string value, and its typed properties parse or format that string, so one
' field serves booleans, numbers and dates. FlagSet is a typed CollectionBase of FlagItems,
' searched by name with a linear scan. FlagSet.ToString serializes the whole set to XML, then
' UTF-8 bytes, then Base64. FromString reverses those steps and returns an empty set on any
' failure, so callers always get a usable collection.
Imports System.Xml.Serialization
Imports System.IO
Imports System.Text
Imports log4net

''' <summary>
''' One named setting; each typed view reads and writes the same text field.
''' </summary>
Public Class FlagItem

    Private _Name As String = String.Empty
    ''' <summary>
    ''' Holds every value as text, so a value written through one typed property can be read back
    ''' through any other, with that property's parsing rules.
    ''' </summary>
    Private _Value As String = String.Empty

    Public Sub New()
    End Sub

    Public Sub New(ByVal AName As String, ByVal AValue As String)
        _Name = AName
        AsString = AValue
    End Sub

    Public Sub New(ByVal AName As String, ByVal AValue As Boolean)
        _Name = AName
        AsBoolean = AValue
    End Sub

    Public Sub New(ByVal AName As String, ByVal AValue As Integer)
        _Name = AName
        AsInteger = AValue
    End Sub

    Public Sub New(ByVal AName As String, ByVal AValue As Double)
        _Name = AName
        AsDouble = AValue
    End Sub

    Public Sub New(ByVal AName As String, ByVal AValue As Date)
        _Name = AName
        AsDateTime = AValue
    End Sub

    Public Property Name() As String
        Get
            Return Me._Name
        End Get
        Set(ByVal Value As String)
            Me._Name = Value
        End Set
    End Property

    ''' <summary>
    ''' Of the value properties, only this one is not XmlIgnore, so the XML form holds just Name and
    ''' this text.
    ''' </summary>
    Public Property AsString() As String
        Get
            Return Me._Value
        End Get
        Set(ByVal Value As String)
            Me._Value = Value
        End Set
    End Property

    ''' <summary>
    ''' Boolean.Parse accepts "True" or "False" in any case; anything else, including the initial
    ''' empty string, reads as False.
    ''' </summary>
    <XmlIgnore()> Public Property AsBoolean() As Boolean
        Get
            Try
                Return Boolean.Parse(Me._Value)
            Catch
                Return False
            End Try
        End Get
        Set(ByVal Value As Boolean)
            Me._Value = Value.ToString()
        End Set
    End Property

    ''' <summary>
    ''' Text that is not a whole number, or that overflows Integer (for example "3000000000"), reads
    ''' as 0.
    ''' </summary>
    <XmlIgnore()> Public Property AsInteger() As Integer
        Get
            Try
                Return Integer.Parse(Me._Value)
            Catch
                Return 0
            End Try
        End Get
        Set(ByVal Value As Integer)
            Me._Value = Value.ToString()
        End Set
    End Property

    ''' <summary>
    ''' Double.Parse and ToString both use the current culture, so text stays readable only under a
    ''' culture with the same decimal separator.
    ''' </summary>
    <XmlIgnore()> Public Property AsDouble() As Double
        Get
            Try
                Return Double.Parse(Me._Value)
            Catch
                Return 0.0
            End Try
        End Get
        Set(ByVal Value As Double)
            Me._Value = Value.ToString()
        End Set
    End Property

    ''' <summary>
    ''' A fixed pattern is used in both directions: 5 March 2024 14:07:09 is stored as "20240305
    ''' 14:07:09". Missing or malformed text reads as the current time, so two reads can return
    ''' different values.
    ''' </summary>
    <XmlIgnore()> Public Property AsDateTime() As Date
        Get
            Try
                Return Date.ParseExact(Me._Value, "yyyyMMdd HH:mm:ss", Nothing)
            Catch
                Return Date.Now()
            End Try
        End Get
        Set(ByVal Value As Date)
            Me._Value = Value.ToString("yyyyMMdd HH:mm:ss")
        End Set
    End Property

    ''' <summary>
    ''' Two-line text for display or logging; it is not the serialized form.
    ''' </summary>
    Public Overrides Function ToString() As String
        Dim sb As New StringBuilder
        sb.Append("Name:   ").Append(Me._Name).Append(vbNewLine)
        sb.Append("Value: ").Append(Me._Value)
        Return sb.ToString
    End Function
End Class


''' <summary>
''' Typed collection of FlagItem; names are not forced to be unique, and lookups by name return the
''' first match.
''' </summary>
Public Class FlagSet
    Inherits CollectionBase
    Private Shared log As ILog = log4net.LogManager.GetLogger(GetType(FlagItem))

    Default Public Property Item(ByVal index As Integer) As FlagItem
        Get
            Return CType(Me.List(index), FlagItem)
        End Get
        Set(ByVal Value As FlagItem)
            Me.List(index) = Value
        End Set
    End Property

    ''' <summary>
    ''' Linear search by exact, case-sensitive name; returns Nothing when no item matches, so
    ''' callers check Contains first.
    ''' </summary>
    Default Public Property Item(ByVal AName As String) As FlagItem
        Get
            Dim FlagItem As FlagItem
            For Each FlagItem In Me.List
                If FlagItem.Name = AName Then
                    Return FlagItem
                End If
            Next
            Return Nothing
        End Get
        Set(ByVal Value As FlagItem)
            ' Assigning Nothing is rejected. Otherwise the first item with the same name is
            ' replaced in place, and if there is none the value is appended: upsert semantics.
            If Value Is Nothing Then
                Throw New System.NullReferenceException()
            Else
                For i As Integer = 0 To Me.List.Count - 1
                    If CType(Me.List(i), FlagItem).Name = Value.Name Then
                        Me.List(i) = Value
                        Return
                    End If
                Next i
                Me.List.Add(Value)
            End If

        End Set
    End Property

    ''' <summary>
    ''' Unlike the name setter, Add does not check names, so a duplicate goes in after the existing
    ''' one and stays hidden from name lookups.
    ''' </summary>
    Public Function Add(ByVal item As FlagItem) As Integer
        Return Me.List.Add(item)
    End Function

    Public Function IndexOf(ByVal value As FlagItem) As Integer
        Return Me.List.IndexOf(value)
    End Function

    Public Sub Insert(ByVal index As Integer, ByVal value As FlagItem)
        Me.List.Insert(index, value)
    End Sub

    Public Sub Remove(ByVal value As FlagItem)
        Me.List.Remove(value)
    End Sub

    ''' <summary>
    ''' Same scan as the name indexer; lets callers avoid receiving Nothing.
    ''' </summary>
    Public Function Contains(ByVal AName As String) As Boolean
        Dim FlagItem As FlagItem
        For Each FlagItem In Me.List
            If FlagItem.Name = AName Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' These CollectionBase hooks reject anything that is not a FlagItem, including items added
    ''' through the untyped IList interface.
    ''' </summary>
    Protected Overrides Sub OnInsert(ByVal index As Integer, ByVal value As Object)
        If Not TypeOf value Is FlagItem Then
            Throw New ArgumentException("value must be of type FlagItem.", "value")
        End If
    End Sub

    Protected Overrides Sub OnRemove(ByVal index As Integer, ByVal value As Object)
        If Not TypeOf value Is FlagItem Then
            Throw New ArgumentException("value must be of type FlagItem.", "value")
        End If
    End Sub

    Protected Overrides Sub OnSet(ByVal index As Integer, ByVal oldValue As Object, ByVal newValue As Object)
        If Not TypeOf newValue Is FlagItem Then
            Throw New ArgumentException("newValue must be of type FlagItem.", "newValue")
        End If
    End Sub

    ''' <summary>
    ''' CollectionBase calls OnValidate before inserts, removes and sets, so this covers every
    ''' change path.
    ''' </summary>
    Protected Overrides Sub OnValidate(ByVal value As Object)
        If Not TypeOf value Is FlagItem Then
            Throw New ArgumentException("value must be of type FlagItem.")
        End If
    End Sub

    ''' <summary>
    ''' Encoding chain: XmlSerializer to a string, then UTF-8 bytes, then Base64. The result is
    ''' plain ASCII text. On any exception the error is logged and Nothing is returned.
    ''' </summary>
    Public Overrides Function ToString() As String
        Try
            Dim x As New XmlSerializer(GetType(FlagSet))
            Dim sw As New StringWriter()
            Try
                x.Serialize(sw, Me)
            Finally
                ' StringWriter keeps its buffer after Close, so sw.ToString below still returns
                ' the XML.
                sw.Close()
            End Try
            Return Convert.ToBase64String(Encoding.UTF8.GetBytes(sw.ToString()))
        Catch ex As Exception
            log.Error("Error", ex)
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Reverses ToString. Invalid Base64, invalid XML or a Nothing argument all fall into the Catch
    ''' and give a new empty FlagSet instead of an error.
    ''' </summary>
    Public Shared Function FromString(ByVal Storage As String) As FlagSet
        Try
            Dim x As New XmlSerializer(GetType(FlagSet))
            Dim sr As New StringReader(Encoding.UTF8.GetString(Convert.FromBase64String(Storage)))
            Try
                Return CType(x.Deserialize(sr), FlagSet)
            Finally
                sr.Close()
            End Try
        Catch
            Return New FlagSet
        End Try
    End Function

End Class
