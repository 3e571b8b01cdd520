Imports System.Xml.Serialization
Imports System.Collections
Namespace BO
''' <summary>
''' Сведения о должнике.
''' </summary>
<Serializable()> Public Class DeptorInfo
    ''' <summary>
    ''' Наименование контрагента в виде: Ф. И. О..
    ''' </summary>
    Public Name As String
    ''' <summary>
    ''' Наименование контрагента. 
    ''' </summary>
    Public FullName As String
    ''' <summary>
    ''' Идентификатор должника.
    ''' </summary>
    Public DeptorId As Guid
    ''' <summary>
    ''' Инициализация данных должника
    ''' </summary>
    Public Sub New()
    End Sub
    ''' <summary>
    ''' Инициализация данных должника
    ''' </summary>
    ''' <param name="name">Наименование контрагента в виде: Ф. И. О..</param>
    ''' <param name="fullname">Наименование контрагента.</param>
    ''' <param name="id">Идентификатор должника.</param>
    Public Sub New(ByVal name As String, ByVal fullname As String, ByVal id As Guid)
        ' XmlSerializer builds instances through the parameterless constructor. This one is for
        ' code that has all three values.
        Me.Name = name
        Me.FullName = fullname
        Me.DeptorId = id
    End Sub
End Class
''' <summary>
''' Список должников.
''' </summary>
<Serializable()> Public Class DeptorList

    ''' <summary>
    ''' Список должников.
    ''' </summary>
    <XmlElement("list", GetType(DeptorInfo))> Public List As ArrayList
End Class
''' <summary>
''' Сортировка должников по идентификатору
''' </summary>
Public Class GuidComparer
    Implements IComparer
    ''' <summary>
    ''' Both arguments must be DeptorInfo. Any other type throws InvalidCastException, and Nothing
    ''' throws when its id is read.
    ''' </summary>
    Public Function Compare(x As Object, y As Object) As Integer Implements IComparer.Compare
        Dim deptorX As DeptorInfo = DirectCast(x, DeptorInfo)
        Dim deptorY As DeptorInfo = DirectCast(y, DeptorInfo)
        Return deptorX.DeptorId.CompareTo(deptorY.DeptorId)
    End Function
End Class
End Namespace
