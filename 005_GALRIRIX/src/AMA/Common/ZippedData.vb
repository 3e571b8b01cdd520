' Packs a byte array into a single-entry zip archive in memory, and unpacks the first entry of
' such an archive back into bytes, using SharpZipLib.
Imports System.IO
Imports ICSharpCode.SharpZipLib.Zip

Namespace AMA.Common
	Public Class ZippedData

		Public Sub New()
		End Sub

		Public Shared Function Compress(content As Byte()) As Byte()
			Dim zipStream As ZipOutputStream = Nothing
			Dim stream As Stream = Nothing
			Try
				stream = New MemoryStream()
				zipStream = New ZipOutputStream(stream)
				zipStream.SetLevel(9)
				' The entry is named from the current tick count; Extract ignores the name and
				' reads only the first entry.
				Dim entry As New ZipEntry(DateTime.Now.Ticks.ToString())
				entry.DateTime = DateTime.Now
				entry.Size = content.Length
				zipStream.PutNextEntry(entry)
				zipStream.Write(content, 0, content.Length)
				' Finish writes the archive's closing records, which must happen before the buffer
				' is rewound and copied out.
				zipStream.Finish()
				zipStream.Flush()
				stream.Seek(0, SeekOrigin.Begin)
				Return New BinaryReader(stream).ReadBytes(CInt(stream.Length))
			Finally
				zipStream.Close()
				stream.Close()
			End Try
		End Function

		Public Shared Function Extract(content As Byte()) As Byte()
			Dim stream As Stream = Nothing
			Dim zipStream As ZipInputStream = Nothing
			Dim reader As BinaryReader = Nothing
			Try
				stream = New MemoryStream(content)
				zipStream = New ZipInputStream(stream)
				Dim entry As ZipEntry = zipStream.GetNextEntry()
				reader = New BinaryReader(zipStream)
				' Size is -1 when the archive did not record it; Compress sets it before writing,
				' so its own output passes this check.
				If entry.Size <> -1 Then
					Return reader.ReadBytes(CInt(entry.Size))
				End If
				Throw New ArgumentException("Not set size zip entry")
			Finally
				If reader IsNot Nothing Then
					reader.Close()
				End If
				zipStream.Close()
				stream.Close()
			End Try
		End Function

	End Class
End Namespace
