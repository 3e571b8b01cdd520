Imports System.Xml.Serialization
Imports System.IO
Imports System.Text
Imports log4net
Imports System.Configuration

''' <summary>
''' Manager settings kept under short string keys. ToString and FromString turn them into one Base64
''' string for storage.
''' </summary>
<Serializable> _
Public Class ManagerProperties
  Inherits DictionaryBase

#Region " Свойства управляющего "

  ''' <summary>
  ''' номер контракта с <b>ON</b>
  ''' </summary>
  Public Property ContractNumber() As String
    Get
      ' A key that was never set reads as Nothing, and CStr(Nothing) stays Nothing.
      Return CStr(Dictionary("_ON_"))
    End Get
    Set(ByVal value As String)
      Dictionary("_ON_") = value
    End Set
  End Property

  ''' <summary>
  ''' номер регистрации в ЕФРСБ
  ''' </summary>
  Public Property EfirNumber() As String
    Get
      Return CStr(Dictionary("_EF_"))
    End Get
    Set(ByVal value As String)
      Dictionary("_EF_") = value
    End Set
  End Property

#Region "Имя управляющего"

  ''' <summary>
  ''' Имя 
  ''' </summary>
  Public Property FirstName() As String
    Get
      Return CStr(Dictionary("_FN_"))
    End Get
    Set(ByVal value As String)
      Dictionary("_FN_") = value
    End Set
  End Property

  ''' <summary>
  ''' Фамилия
  ''' </summary>
  Public Property LastName() As String
    Get
      Return CStr(Dictionary("_LN_"))
    End Get
    Set(ByVal value As String)
      Dictionary("_LN_") = value
    End Set
  End Property

  ''' <summary>
  ''' Отчество
  ''' </summary>
  Public Property MiddleName() As String
    Get
      Return CStr(Dictionary("_MN_"))
    End Get
    Set(ByVal value As String)
      Dictionary("_MN_") = value
    End Set
  End Property

  ''' <summary>
  ''' полное имя арбитражного управляющего: для отчета 1 формы 
  ''' </summary>
  Public ReadOnly Property RegistrarName() As String
    Get
      ' ManagerSet uses this as the manager's identity. Unset parts leave spaces, e.g. last "A",
      ' first "B", no middle name gives "A B ".
      Return String.Format("{0} {1} {2}", LastName, FirstName, MiddleName)
    End Get
  End Property

#End Region

  ''' <summary>
  ''' Дата начала управления или дата регистрации в ЕФРСБ
  ''' </summary>
  Public Property InitDate() As Date
    Get
      ' 1900-01-01 stands for "not set" in every date property here.
      If (Dictionary("_ID_") Is Nothing) Then Return #01/01/1900#
      Return CDate(Dictionary("_ID_"))
    End Get
    Set(ByVal value As Date)
      Dictionary("_ID_") = value
    End Set
  End Property

  ''' <summary>
  ''' Ограничение на количество должников по контракту 
  ''' </summary>
  Public Property MaxDeptors() As Int32
    Get
      If (Dictionary("_MD_") Is Nothing) Then Return 0
      Return CInt(Dictionary("_MD_"))
    End Get
    Set(ByVal value As Int32)
      Dictionary("_MD_") = value
    End Set
  End Property

  ''' <summary>
  ''' количество лицензированных терминалов
  ''' </summary>
  Public Property TerminalCount() As Int32
    Get
      If (Dictionary("_TC_") Is Nothing) Then Return 0
      Return CInt(Dictionary("_TC_"))
    End Get
    Set(ByVal value As Int32)
      Dictionary("_TC_") = value
    End Set
  End Property

  ''' <summary>
  ''' лицензионный ключ
  ''' </summary>
  Public Property KeyDate() As Date
    Get
      If (Dictionary("_KD_") Is Nothing) Then Return #01/01/1900#
      Return CDate(Dictionary("_KD_"))
    End Get
    Set(ByVal value As Date)
      Dictionary("_KD_") = value
    End Set
  End Property

  ''' <summary>
  ''' Пакет новых условий для разработки
  ''' </summary>
  Public Property DeveloperPackage() As String
    Get
      Return CStr(Dictionary("_DP_"))
    End Get
    Set(ByVal value As String)
      Dictionary("_DP_") = value
    End Set
  End Property

  ''' <summary>
  ''' Уровень сбора данных о ПО.
  ''' </summary>
  ''' <remarks> 
  ''' 0 - сбор данных о ПО и ОС запрещен.<br/> 
  ''' 1 - собираются данные из объектов WMI "Win32_OperatingSystem", "Win32_BIOS";<br/> 
  ''' 2 - сбор дополнительно "Win32_DiskDrive"
  ''' </remarks>
  Public Property MachineInfoLevel() As Int32
    Get
      ' Contains gives the same answer as the Is Nothing checks for a missing key. A stored
      ' Nothing still converts to 0.
      If Not Dictionary.Contains("_MIL_") Then Return 0
      Return CInt(Dictionary("_MIL_"))
    End Get
    Set(ByVal value As Int32)
      Dictionary("_MIL_") = value
    End Set
  End Property

  ''' <summary>
  ''' Дата окончания обслуживания лицензии пользователей АПК Арбитражный Управляющий
  ''' </summary>
  Public Property SupportKeyDate() As Date
    Get
      If (Dictionary("_SD_") Is Nothing) Then Return #01/01/1900#
      Return CDate(Dictionary("_SD_"))
    End Get
    Set(ByVal value As Date)
      Dictionary("_SD_") = value
    End Set
  End Property

#End Region

#Region " Doors and properties "

  ''' <summary>
  ''' Raw access to the same store as the typed properties. Values must be types XmlSerializer can
  ''' write as ArrayList items.
  ''' </summary>
  Default Public Property Item(ByVal Key As Object) As Object
    Get
      Return Dictionary(Key)
    End Get
    Set(ByVal Value As Object)
      Dictionary(Key) = Value
    End Set
  End Property

  Public Sub Add(ByVal Key As Object, ByVal Value As Object)
    ' Unlike the Item setter, Add throws if the key already exists.
    Dictionary.Add(Key, Value)
  End Sub

  Public Sub Remove(ByVal Key As Object)
    Dictionary.Remove(Key)
  End Sub

  Public Function Contains(ByVal Key As Object) As Boolean
    Return Dictionary.Contains(Key)
  End Function

#End Region

#Region " Serialization/Deserialization routine for DatabaseProperties "

  ''' <summary>
  ''' Keys and values alternate in one list, so pair n sits at positions 2n and 2n+1. For example,
  ''' {"_TC_": 3} becomes ["_TC_", 3]. Any failure yields String.Empty.
  ''' </summary>
  Public Overrides Function ToString() As String
    Dim result As String

    Try
      Dim al As New ArrayList

      For Each de As DictionaryEntry In Dictionary
        al.Add(de.Key)
        al.Add(de.Value)
      Next

      Dim xmls As New XmlSerializer(GetType(ArrayList))
      Dim sw As New StringWriter

      Try
        xmls.Serialize(sw, al)
      Finally
        ' Closing the StringWriter keeps its buffer, so sw.ToString below still returns the XML.
        sw.Close()
      End Try

      ' Base64 keeps the XML free of markup, so ManagerSet can store it as plain element text.
      result = Convert.ToBase64String(Encoding.UTF8.GetBytes(sw.ToString))
    Catch ex As Exception           ' Перехватываем все, 
      result = String.Empty         ' возвращаем пустую строку.
    End Try

    Return result
  End Function

  ''' <summary>
  ''' Преобразует строку сериализованного представления свойств менеджера БД в свойства менеджера
  ''' </summary>
  Public Shared Function FromString(s As String) As ManagerProperties

    Try
      Dim xmls As New XmlSerializer(GetType(ArrayList))
      Dim sr As New StringReader(Encoding.UTF8.GetString(Convert.FromBase64String(s)))
      Dim al As ArrayList

      Try
        al = CType(xmls.Deserialize(sr), ArrayList)
      Finally
        sr.Close()
      End Try

      Dim mp As New ManagerProperties

      ' An odd item count fails on al(i + 1), and the result is Nothing.
      For i As Int32 = 0 To al.Count - 1 Step 2
        ' A duplicate key makes Add throw, so the whole entry becomes Nothing.
        mp.Add(al(i), al(i + 1))
      Next

      Return mp
    Catch ex As Exception
      ' Configuration errors propagate. Bad Base64 or XML returns Nothing instead.
      If TypeOf (ex) Is ConfigurationErrorsException Then
        Throw ex
      End If
      Return Nothing
    End Try

  End Function

#End Region

End Class
