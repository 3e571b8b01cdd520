Namespace AMA.Common
''' <summary> Провайдер времени </summary>
Public Interface ITimeProvider
  ''' <summary> Текущее время </summary>
  ReadOnly Property Now() As DateTime
End Interface
End Namespace
