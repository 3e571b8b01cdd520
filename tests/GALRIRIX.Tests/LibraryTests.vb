Imports System.Drawing

Public Class LibraryTests
    <Fact>
    Public Sub Zipped_data_round_trip()
        Dim data As Byte() = System.Text.Encoding.UTF8.GetBytes(String.Concat(Enumerable.Repeat("Конкурсная масса; ", 200)))
        Dim packed As Byte() = ZippedData.Compress(data)
        Assert.True(packed.Length < data.Length)
        Assert.Equal(data, ZippedData.Extract(packed))
    End Sub

    <Fact>
    Public Sub Write_log_appends_lines()
        Dim file As String = Path.GetTempFileName()
        Dim log As New WriteLog(file)
        log.WriteLogText("первая")
        log.WriteLogText(New List(Of String) From {"вторая", "третья"})
        Assert.Equal({"первая", "вторая", "третья"}, IO.File.ReadAllLines(file))
        IO.File.Delete(file)
    End Sub

    <Fact>
    Public Sub Windows_helpers_work_through_the_native_stand_ins()
        Dim folder As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        IO.File.WriteAllText(Path.Combine(folder, "a.txt"), "x")
        Assert.False(WinAPIWrapper.HasSubfolders(folder))
        Directory.CreateDirectory(Path.Combine(folder, "sub"))
        Assert.True(WinAPIWrapper.HasSubfolders(folder))
        Assert.False(WinAPIWrapper.HasSubfolders(Path.Combine(folder, "missing")))
        Assert.False(WinAPIWrapper.IsUACVirtualized(IntPtr.Zero))
        Assert.False(WinAPIWrapper.EnableUACVirtualized())
        Assert.NotNull(WinAPIWrapper.GetSystemIcon(MessageBoxIcon.Warning))
        Directory.Delete(folder, True)
    End Sub

    <Fact>
    Public Sub Delete_to_recycle_bin_moves_the_file_away()
        Dim file As String = Path.GetTempFileName()
        Assert.True(WinAPIWrapper.DeleteToRecycleBin(file))
        Assert.False(IO.File.Exists(file))
        Assert.False(WinAPIWrapper.DeleteToRecycleBin(file))
        ' Cyrillic names of several lengths: what lies behind the marshalled name differs.
        For n As Integer = 1 To 40
            file = Path.Combine(Path.GetTempPath(), New String("Ж"c, n))
            IO.File.WriteAllText(file, "x")
            Assert.True(WinAPIWrapper.DeleteToRecycleBin(file))
        Next
    End Sub

    <Fact>
    Public Sub Images_are_drawn_and_resized()
        Using circle As Image = ImageHelper.DrawCirle("#FF0000", 8)
            Assert.Equal(New Size(16, 16), circle.Size)
            Using big As New Bitmap(400, 200), small As Image = New ImageResizer(100, 100).Resize(big)
                Assert.Equal(New Size(100, 50), small.Size)
            End Using
        End Using
    End Sub
End Class
