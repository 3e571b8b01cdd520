' Holds a structured postal address whose region, district, city and street are id/text pairs, and
' converts it to a comma-separated display string and to and from JSON through
' JavaScriptSerializer. Equality and hashing look only at the plain strings and the text of each
' pair, ignoring ids and the city flag, so addresses with different ids but the same texts are
' equal.
Imports System.Web.Script.Serialization
Imports System.Linq

Namespace Model

Public Class ExtendedAddress
    Public индекс As String
    Public субъект As NamedParam
    Public район As NamedParam
    Public город As CityModel
    Public улица As NamedParam
    Public дом As String
    Public корпус As String
    Public квартира As String

    ''' <summary>
    ''' Nothing or an object of another type is never equal.
    ''' </summary>
    Public Overrides Function Equals(ByVal obj As Object) As Boolean
        If Not TypeOf obj Is ExtendedAddress Then Return False
        If ReferenceEquals(Me, obj) Then Return True
        Return Equals(CType(obj, ExtendedAddress))
    End Function

    ''' <summary>
    ''' Shared String.Equals compares ordinally and treats Nothing as equal only to Nothing, so a
    ''' null field and an empty one differ.
    ''' </summary>
    Public Overloads Function Equals(other As ExtendedAddress) As Boolean
        Return String.Equals(индекс, other.индекс) And
            String.Equals(TextOf(субъект), TextOf(other.субъект)) And
            String.Equals(TextOf(район), TextOf(other.район)) And
            String.Equals(TextOf(город), TextOf(other.город)) And
            String.Equals(TextOf(улица), TextOf(other.улица)) And
            String.Equals(дом, other.дом) And
            String.Equals(корпус, other.корпус) And
            String.Equals(квартира, other.квартира)
    End Function

    ''' <summary>
    ''' A missing pair and a pair whose text is Nothing both yield Nothing, so Equals and
    ''' GetHashCode treat them alike.
    ''' </summary>
    Private Shared Function TextOf(p As NamedParam) As String
        If p Is Nothing Then Return Nothing
        Return p.text
    End Function

    Public Function ToReadblestring() As String
        Dim s As New System.Text.StringBuilder
        If Not String.IsNullOrEmpty(индекс) Then s.Append(индекс & ", ")
        If субъект IsNot Nothing AndAlso Not String.IsNullOrEmpty(субъект.text) Then s.Append(субъект.text & ", ")
        If район IsNot Nothing AndAlso Not String.IsNullOrEmpty(район.text) Then s.Append(район.text & ", ")
        If город IsNot Nothing AndAlso Not String.IsNullOrEmpty(город.text) Then s.Append(город.text & ", ")
        If улица IsNot Nothing AndAlso Not String.IsNullOrEmpty(улица.text) Then s.Append(улица.text & ", ")
        If Not String.IsNullOrEmpty(дом) Then s.Append(дом & ", ")
        If Not String.IsNullOrEmpty(корпус) Then s.Append(корпус & ", ")
        If Not String.IsNullOrEmpty(квартира) Then s.Append(квартира)

        Dim res = s.ToString()
        ' Every present part except the apartment is followed by ", ", so without an apartment a
        ' trailing separator is left and stripped here. For example, index 123456 and house 5 give
        ' "123456, 5, ", which becomes "123456, 5". The Length > 1 test keeps an empty result from
        ' being indexed.
        If res.Length > 1 AndAlso res.Chars(res.Length - 2).ToString() = "," Then
            res = res.Remove(res.Length - 2, 2)
        End If

        Return res
    End Function


    ''' <summary>
    ''' Serializes the public fields, nested pairs included, in the same shape the string
    ''' constructor reads back.
    ''' </summary>
    Public Function ToJSONString() As String
        Dim sr As New JavaScriptSerializer()
        Return sr.Serialize(Me)
    End Function

    Public Sub New()

    End Sub

    Public Sub New(JSONString As String)
        ' A null or empty string leaves every field Nothing; otherwise pairs are copied only when
        ' present, while the four plain strings are copied as they are.
        If Not String.IsNullOrEmpty(JSONString) Then
            Dim o As ExtendedAddress = New JavaScriptSerializer().Deserialize(Of ExtendedAddress)(JSONString)
            If o.субъект IsNot Nothing Then Me.субъект = o.субъект
            If o.район IsNot Nothing Then Me.район = o.район
            If o.город IsNot Nothing Then Me.город = o.город
            If o.улица IsNot Nothing Then Me.улица = o.улица
            Me.дом = o.дом
            Me.корпус = o.корпус
            Me.квартира = o.квартира
            Me.индекс = o.индекс
        End If
    End Sub

    ''' <summary>
    ''' XOR over the same values that Equals compares keeps equal addresses on equal hashes; null
    ''' parts are skipped, so an all-empty address hashes to 17.
    ''' </summary>
    Public Overrides Function GetHashCode() As Integer
        Dim parts() As String = {индекс, TextOf(субъект), TextOf(район), TextOf(город), TextOf(улица), дом, корпус, квартира}
        Dim h As Integer = 17
        For Each p As String In parts
            If p IsNot Nothing Then h = h Xor p.GetHashCode()
        Next
        Return h
    End Function

    Public Class NamedParam
        Public id As String
        Public text As String
    End Class

    Public Class CityModel
        Inherits NamedParam

        ''' <summary>
        ''' Defaults to True and takes no part in equality, hashing or the display string.
        ''' </summary>
        Public IsCity As Boolean = True
    End Class

End Class
End Namespace
