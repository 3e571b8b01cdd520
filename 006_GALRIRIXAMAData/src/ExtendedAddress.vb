''' <summary>
''' Holds a postal address made of plain strings and optional named parts (subject, area, city,
''' street), each a text with an id. Equality and the hash code both use the part texts and ignore
''' ids, so two addresses equal by Equals also hash equal. ToReadblestring joins the present parts
''' into one line. ToJSONString and the string constructor turn an address into JSON and back with
''' JavaScriptSerializer, which carries the public fields, nested parts included.
''' </summary>
Public Class ExtendedAddress


#Region " Classes"
    ''' <summary>
    ''' A named address part with an id and a display text; only the text takes part in equality,
    ''' hashing and the readable string.
    ''' </summary>
    Public Class NamedParam
        Public id As String
        Public text As String
    End Class

    Public Class CityModel
        Inherits NamedParam
        ''' <summary>
        ''' Starts as True for every new CityModel, including one built by deserialization from JSON
        ''' that lacks the field.
        ''' </summary>
        Public IsCity As Boolean = True
    End Class
#End Region

#Region " Overrides"
    ''' <summary>
    ''' Nothing or an object of another type is unequal; the same reference is equal without any
    ''' field comparison.
    ''' </summary>
    Public Overrides Function Equals(ByVal obj As Object) As Boolean
        If Object.ReferenceEquals(Nothing, obj) Then
            Return False
        End If
        If Object.ReferenceEquals(Me, obj) Then
            Return True
        End If
        Dim otherAddress As ExtendedAddress = TryCast(obj, ExtendedAddress)
        If otherAddress Is Nothing Then
            Return False
        End If
        Return Equals(otherAddress)
    End Function

    Public Overloads Function Equals(ByVal other As ExtendedAddress) As Boolean
        ' Only the text of the named parts is compared; ids are ignored. And does not
        ' short-circuit, so every comparison runs. A missing Subject, Area, City or Street is
        ' compared as a Nothing text.
        Return String.Equals(PostIndex, other.PostIndex) And _
            String.Equals(PartText(Subject), PartText(other.Subject)) And _
            String.Equals(PartText(Area), PartText(other.Area)) And _
            String.Equals(PartText(City), PartText(other.City)) And _
            String.Equals(PartText(Street), PartText(other.Street)) And _
            String.Equals(House, other.House) And _
            String.Equals(Building, other.Building) And _
            String.Equals(Office, other.Office)
    End Function

    ''' <summary>
    ''' Joins the non-empty parts from post index down to office, each followed by ", " except
    ''' Office. When Office is not written, the trailing ", " is cut after checking the
    ''' second-to-last character: for post index 123456 and house 5 the builder holds "123456, 5, "
    ''' and the method returns "123456, 5".
    ''' </summary>
    Public Function ToReadblestring() As String
        Dim sb As New System.Text.StringBuilder
        If Not String.IsNullOrEmpty(PostIndex) Then
            sb.Append(PostIndex & ", ")
        End If
        If Not Subject Is Nothing AndAlso Not String.IsNullOrEmpty(Subject.text) Then
            sb.Append(Subject.text & ", ")
        End If
        If Not Area Is Nothing AndAlso Not String.IsNullOrEmpty(Area.text) Then
            sb.Append(Area.text & ", ")
        End If
        If Not City Is Nothing AndAlso Not String.IsNullOrEmpty(City.text) Then
            sb.Append(City.text & ", ")
        End If
        If Not Street Is Nothing AndAlso Not String.IsNullOrEmpty(Street.text) Then
            sb.Append(Street.text & ", ")
        End If
        If Not String.IsNullOrEmpty(House) Then
            sb.Append(House & ", ")
        End If
        If Not String.IsNullOrEmpty(Building) Then
            sb.Append(Building & ", ")
        End If
        If Not String.IsNullOrEmpty(Office) Then
            sb.Append(Office)
        End If

        Dim str = sb.ToString()
        If (str.Length > 1) Then
            Dim ch As Char = str.Chars(str.Length - 2)
            If ch.ToString() = "," Then
                str = str.Remove(str.Length - 2, 2)
            End If
        End If

        Return str
    End Function

    ''' <summary>
    ''' Serializes the public fields, so a city given as a CityModel also carries its IsCity flag.
    ''' </summary>
    Public Function ToJSONString() As String
        Dim js As New System.Web.Script.Serialization.JavaScriptSerializer
        Return js.Serialize(Me)
    End Function

#End Region

#Region " Constructors"
    Public Sub New()
    End Sub

    ''' <summary>
    ''' An empty or Nothing string leaves every field Nothing. Otherwise the fields are copied from
    ''' a deserialized instance, with named parts copied only when present.
    ''' </summary>
    Public Sub New(ByVal JSONString As String)
        If Not String.IsNullOrEmpty(JSONString) Then
            Dim other As ExtendedAddress
            Dim js As New System.Web.Script.Serialization.JavaScriptSerializer
            other = js.Deserialize(Of ExtendedAddress)(JSONString)
            If Not other.Subject Is Nothing Then
                Me.Subject = other.Subject
            End If
            If Not other.Area Is Nothing Then
                Me.Area = other.Area
            End If
            If Not other.City Is Nothing Then
                Me.City = other.City
            End If
            If Not other.Street Is Nothing Then
                Me.Street = other.Street
            End If
            Me.House = other.House
            Me.Building = other.Building
            Me.Office = other.Office
            Me.PostIndex = other.PostIndex

        End If
    End Sub

#End Region

#Region " Properties"

    Public PostIndex As String
    Public Subject As NamedParam
    Public Area As NamedParam
    Public City As CityModel
    Public Street As NamedParam
    Public House As String
    Public Building As String
    Public Office As String


#End Region

    ''' <summary>
    ''' XORs the text hashes of the same fields Equals compares, with Nothing counting as 0, so
    ''' equal addresses give equal hashes.
    ''' </summary>
    Public Overrides Function GetHashCode() As Integer
        Return TextHash(PostIndex) Xor TextHash(PartText(Subject)) Xor _
            TextHash(PartText(Area)) Xor TextHash(PartText(City)) Xor _
            TextHash(PartText(Street)) Xor TextHash(House) Xor _
            TextHash(Building) Xor TextHash(Office)
    End Function

    ''' <summary>
    ''' Maps a missing part to Nothing so that Equals and GetHashCode need no null check before
    ''' reading the text.
    ''' </summary>
    Private Shared Function PartText(ByVal part As NamedParam) As String
        If part Is Nothing Then
            Return Nothing
        End If
        Return part.text
    End Function

    Private Shared Function TextHash(ByVal s As String) As Integer
        If s Is Nothing Then
            Return 0
        End If
        Return s.GetHashCode()
    End Function
End Class
