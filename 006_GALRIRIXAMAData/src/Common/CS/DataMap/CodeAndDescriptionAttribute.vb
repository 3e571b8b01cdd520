Imports System.Reflection

Namespace Global.GALRIRIX.AMA.Common.CS.DataMap

    ''' <summary>
    ''' Gives an enum member the code it is stored under and the text shown to the user.
    ''' </summary>
    <AttributeUsage(AttributeTargets.Field)>
    Public Class CodeAndDescriptionAttribute
        Inherits Attribute

        Public ReadOnly Property Code As String
        Public ReadOnly Property Description As String

        Public Sub New(code As String, description As String)
            Me.Code = code
            Me.Description = description
        End Sub

        Private Shared Function Members(enumType As Type) As IEnumerable(Of KeyValuePair(Of Object, CodeAndDescriptionAttribute))
            Dim result As New List(Of KeyValuePair(Of Object, CodeAndDescriptionAttribute))
            For Each fi As FieldInfo In enumType.GetFields(BindingFlags.Public Or BindingFlags.Static)
                Dim a = DirectCast(Attribute.GetCustomAttribute(fi, GetType(CodeAndDescriptionAttribute)), CodeAndDescriptionAttribute)
                If a IsNot Nothing Then result.Add(New KeyValuePair(Of Object, CodeAndDescriptionAttribute)(fi.GetValue(Nothing), a))
            Next
            Return result
        End Function

        ''' <summary>
        ''' The description of an enum value; the value's name when it carries no attribute.
        ''' </summary>
        Public Shared Function GetDescription(value As [Enum]) As String
            Dim fi = value.GetType().GetField(value.ToString())
            If fi IsNot Nothing Then
                Dim a = DirectCast(Attribute.GetCustomAttribute(fi, GetType(CodeAndDescriptionAttribute)), CodeAndDescriptionAttribute)
                If a IsNot Nothing Then Return a.Description
            End If
            Return value.ToString()
        End Function

        ''' <summary>
        ''' The description of the member whose code is given; Nothing when no member has it.
        ''' </summary>
        Public Shared Function GetDescriptionByCode(code As Object, enumType As Type) As String
            Dim c = Convert.ToString(code)
            For Each m In Members(enumType)
                If m.Value.Code = c Then Return m.Value.Description
            Next
            Return Nothing
        End Function

        ''' <summary>
        ''' The code of the member whose description is given; Nothing when no member has it.
        ''' </summary>
        Public Shared Function GetCodeByDescription(description As String, enumType As Type) As String
            For Each m In Members(enumType)
                If m.Value.Description = description Then Return m.Value.Code
            Next
            Return Nothing
        End Function

        ''' <summary>
        ''' The numeric value of the member whose code is given; -1 when no member has that code.
        ''' </summary>
        Public Shared Function GetValueByCode(enumType As Type, code As Object) As Integer
            Dim c = Convert.ToString(code)
            For Each m In Members(enumType)
                If m.Value.Code = c Then Return Convert.ToInt32(m.Key)
            Next
            Return -1
        End Function
    End Class

End Namespace
