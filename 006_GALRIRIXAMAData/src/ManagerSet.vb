' Holds one ManagerProperties entry per registrar, with lookup by RegistrarName, and converts the
' whole set to and from an XML string. Name lookups scan the list in order, and the first entry
' with that name is the one used. ToString writes an "ms" element with one "mp" child for each
' entry, holding that entry's own ToString text, and FromString reads that shape back through
' ManagerProperties.FromString. The CollectionBase hooks reject any value that is not a
' ManagerProperties.
Imports System.Xml.Serialization
Imports System.Configuration
Imports System.Xml
Imports System.IO

''' <summary>
''' Множество свойств управляющих по всем БД пользователя
''' </summary>
<Serializable> _
Public Class ManagerSet
  Inherits CollectionBase

#Region " Методы доступа к элементам коллекции "

  Default Public Property Item(ByVal index As Int32) As ManagerProperties
    Get
      ' An index outside 0 to Count-1 raises the underlying list's out-of-range exception.
      Return DirectCast(List(index), ManagerProperties)
    End Get
    Set(ByVal value As ManagerProperties)
      List(index) = value
    End Set
  End Property

  ''' <summary>
  ''' позволяет задать настройки управляющего 
  ''' </summary>
  Default Public Property Item(ByVal Name As String) As ManagerProperties
    Get
      ' Add does not check names, so duplicates can exist, and only the first one with a matching
      ' name is returned.
      For Each mp As ManagerProperties In List
        If (mp.RegistrarName = Name) Then Return mp
      Next

      ' A missing name raises an exception rather than returning Nothing, so callers should check
      ' Contains first.
      Throw New ManagerNotFoundException
    End Get
    Set(ByVal value As ManagerProperties)
      If (value Is Nothing) Then
        Throw New NullReferenceException()
      End If

      ' The setter replaces the first entry with the same RegistrarName, or appends if none
      ' exists. For example, setting "A" on the list A, B replaces index 0 and Count stays 2.
      For i As Int32 = 0 To List.Count - 1
        If (DirectCast(List(i), ManagerProperties).RegistrarName = value.RegistrarName) Then
          List(i) = value
          Exit Property
        End If
      Next

      List.Add(value)
    End Set
  End Property

#End Region

  ''' <summary>
  ''' Добавляет настройки управляющего в коллекцию
  ''' </summary>
  Public Function Add(item As ManagerProperties) As Int32
    ' Returns the new entry's index. OnValidate rejects a value of the wrong type before it is
    ' stored.
    Return List.Add(item)
  End Function


  Public Function IndexOf(ByVal value As ManagerProperties) As Integer
    Return List.IndexOf(value)
  End Function

  Public Sub Insert(ByVal index As Integer, ByVal value As ManagerProperties)
    List.Insert(index, value)
  End Sub

  Public Sub Remove(ByVal value As ManagerProperties)
    List.Remove(value)
  End Sub

  Public Function Contains(ByVal Name As String) As Boolean
    For Each mp As ManagerProperties In List
      If (mp.RegistrarName = Name) Then
        Return True
      End If
    Next

    Return False
  End Function

  Public Function Contains(ByVal name As String, ByVal efirRegNum As String) As Boolean
    For Each mp As ManagerProperties In List
      ' Both the name and the number must match the same entry. And evaluates both comparisons.
      If (mp.RegistrarName = name) And (mp.EfirNumber = efirRegNum) Then
        Return True
      End If
    Next

    Return False
  End Function

#Region " событийные обработчики "

  ' определить явно тип элемента списка value 
  Protected Overrides Sub OnInsert(ByVal index As Integer, ByVal value As Object)
    ' CollectionBase runs OnValidate for inserts, removals and sets, so these type checks repeat
    ' it.
    If Not TypeOf value Is ManagerProperties Then
      Throw New ArgumentException("value must be of type ManagerProperties.", _
          "value")
    End If
  End Sub

  ' определить явно тип элемента списка value 
  Protected Overrides Sub OnRemove(ByVal index As Integer, ByVal value As Object)
    If Not TypeOf value Is ManagerProperties Then
      Throw New ArgumentException("value must be of type ManagerProperties.", _
          "value")
    End If
  End Sub

  ' определить явно тип элемента списка newValue 
  Protected Overrides Sub OnSet(ByVal index As Integer, ByVal oldValue As Object, _
         ByVal newValue As Object)
    If Not TypeOf newValue Is ManagerProperties Then
      Throw New ArgumentException("newValue must be of type ManagerProperties.", _
          "newValue")
    End If
  End Sub

  ' определить явно тип элемента списка value 
  Protected Overrides Sub OnValidate(ByVal value As Object)
    If Not TypeOf value Is ManagerProperties Then
      Throw New ArgumentException("value must be of type ManagerProperties.")
    End If
  End Sub

#End Region

  ''' <summary>
  ''' Сериализует список настроек управляющих в Xml-строку
  ''' </summary>
  Public Overrides Function ToString() As String
    Try
      Dim sw As New StringWriter
      Dim xtw As New XmlTextWriter(sw)

      xtw.WriteStartElement("ms")

      For Each mp As ManagerProperties In List
        ' Each entry's string is written as escaped text content, so any XML it contains survives
        ' as plain text.
        xtw.WriteElementString("mp", mp.ToString)
      Next

      xtw.WriteEndElement()
      xtw.Close()

      Return sw.ToString
    Catch ex As Exception
      ' Any failure shows an error box and gives an empty string instead of raising the exception.
      DBCommon.ShowErrorBox(ex)

      Return String.Empty         ' Перехватываем все, 
                                  ' возвращаем пустую строку.
    End Try
  End Function

  ''' <summary>
  ''' Восстанавливает множество свойств управляющих по строке
  ''' </summary>
  ''' <remarks>
  ''' не будет прерываться на первой же ошибке,  
  ''' попробует восстановить хоть что-нибудь.
  ''' </remarks>
  Public Shared Function FromString(s As String) As ManagerSet
    Try
      Dim ms As New ManagerSet
      ' This constructor parses s as an XML fragment.
      Dim xtr As New XmlTextReader(s, XmlNodeType.Element, Nothing)

      xtr.ReadStartElement("ms")

      While True
        Try
          ' When the next node is not an "mp" element, such as the closing "ms" tag,
          ' ReadElementString throws XmlException, which ends the loop. An entry parsed as Nothing
          ' is skipped.
          Dim mp As ManagerProperties = ManagerProperties.FromString(xtr.ReadElementString("mp"))
          If mp IsNot Nothing Then ms.Add(mp)
        Catch ex As XmlException
          Exit While
        End Try
      End While

      xtr.ReadEndElement()
      xtr.Close()

      Return ms
    Catch ex As Exception
      ' Configuration errors reach the caller. Any other error returns an empty set and drops the
      ' entries read so far.
      If TypeOf (ex) Is ConfigurationErrorsException Then
        Throw ex
      End If

      Return New ManagerSet
    End Try

  End Function

End Class
