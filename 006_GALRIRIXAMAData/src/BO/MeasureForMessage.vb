' Plain data holder for one measure: three strings, a nullable date and a Boolean flag, with no
' logic of its own.
Namespace BO
Public Class MeasureForMessage

#Region "Properties"

	Public Property ВидМеры As String
	Public Property ПринятаяМера As String
	Public Property ДатаПринятойМеры As Date?
	Public Property Результат As String
	Public Property ИзДелопроизводства As Boolean

#End Region

End Class
End Namespace
