Namespace AMA.Common
''' <summary>
''' Режим запуска приложения
''' </summary>
Public Enum StartUpMode

  ''' <summary> Приложение запущено как обычно </summary>
  Main

  ''' <summary> Приложение для администрирования лицензий </summary>
  LicenceManager

  ''' <summary> Приложение для администрирования базы данных </summary>
  DbAdmin

End Enum
End Namespace
