' Collects string lists for one contact, one list per category. Any and LinksCount find these
' lists by reflection over public instance fields whose type is exactly List(Of String). A newly
' added list field is therefore picked up by both methods with no further change, while
' ContactName and fields of any other type are ignored.
Imports System.Reflection

Namespace Model
Public Class CantDeleteInfoModel

    Public ContactName As String
    Public CreditorRegistry As List(Of String) = New List(Of String)
    Public Declarants As List(Of String) = New List(Of String)
    Public ProcedureLinks As List(Of String) = New List(Of String)
    Public CurrentClaim As List(Of String) = New List(Of String)
    Public LivingQuarters As List(Of String) = New List(Of String)
    Public Debitors As List(Of String) = New List(Of String)
    Public Newspapers As List(Of String) = New List(Of String)
    Public Workers As List(Of String) = New List(Of String)
    Public ControlPersons As List(Of String) = New List(Of String)
    Public Mails As List(Of String) = New List(Of String)
    Public RosReestr As List(Of String) = New List(Of String)
    Public RegistryOwners As List(Of String) = New List(Of String)
    Public Ifns As List(Of String) = New List(Of String)
    Public LawCourts As List(Of String) = New List(Of String)
    Public DeptorAccount As List(Of String) = New List(Of String)
    Public Sub New(contactName As String)
        Me.ContactName = contactName
    End Sub

    Public Function Any() As Boolean
        ' Returns True as soon as one list has an item, and False when every list is empty.
        Dim lists = Me.GetType().GetFields(BindingFlags.Instance Or BindingFlags.Public).Where(Function(t) t.FieldType Is GetType(List(Of String))).ToArray()
        Return lists.Any(Function(t) DirectCast(t.GetValue(Me), List(Of String)).Any())
    End Function

    Public Function LinksCount() As Integer
        Dim complitedValue As Integer = 0
        ' Sums the item counts of all the lists, so two entries in Declarants and one in Mails
        ' give 3.
        Dim fields = Me.GetType().GetFields(BindingFlags.Instance Or BindingFlags.Public).Where(Function(t) t.FieldType Is GetType(List(Of String))).ToList()
        fields.ForEach(Sub(t)
                           complitedValue = CType(t.GetValue(Me), List(Of String)).Count + complitedValue
                       End Sub)
        Return complitedValue
    End Function
End Class
End Namespace
