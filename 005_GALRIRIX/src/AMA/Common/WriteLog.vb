Imports System.IO
Imports System.Text

Namespace AMA.Common
	Public Class WriteLog
		Private _fileName As String = ""

		Public Sub New()
		End Sub

		Public Sub New(FileName As String)
			_fileName = FileName
		End Sub

		Public ReadOnly Property LogFileName() As String
			Get
				Return _fileName
			End Get
		End Property

		Public Sub WriteLogText(message As String)
			' Without a name, the first write picks a file in Settings.Instance.TempFolder, and
			' later writes reuse it. GetTempFileName also creates an empty file in the system temp
			' folder.
			If _fileName = String.Empty Then
				_fileName = Path.Combine(Settings.Instance.TempFolder, Path.GetFileName(Path.GetTempFileName()))
			End If
			' OpenWrite does not truncate, so the position moves to the end to append. It moves
			' before the writer is made, so an encoding with a preamble writes it only at the start.
			Dim stream As FileStream = File.OpenWrite(_fileName)
			stream.Position = stream.Length
			Dim writer As New StreamWriter(stream, Encoding.Default)
			writer.WriteLine(message)
			writer.Close()
			writer = Nothing
		End Sub

		Public Sub WriteLogText(messages As IList)
			' Every element must be a String; any other element fails the conversion.
			For Each message As String In messages
				WriteLogText(message)
			Next
		End Sub

	End Class
End Namespace
