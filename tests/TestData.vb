''' <summary>
''' Starts each test on a fresh copy of the shipped data folder, as the program is started
''' from its data folder. The copy's program-folder line (6) points at the copy, as an install does.
''' </summary>
Module TestData

    Public Function StartInDataCopy() As String
        Dim source As String = Path.Combine(RepoRoot(), "data")
        Dim target As String = Path.Combine(Path.GetTempPath(), "app-printing-" & Guid.NewGuid().ToString("N"))
        My.Computer.FileSystem.CopyDirectory(source, target)
        Dim driveFile As String = Path.Combine(target, "諸設定", "F01_ﾄﾞﾗｲﾌﾞ.DAT")
        Dim lines() As String = File.ReadAllLines(driveFile)
        For i As Integer = 0 To lines.Length - 1
            If lines(i).StartsWith("""(6),") Then lines(i) = """(6),ﾌﾟﾛｸﾞﾗﾑﾌｫﾙﾀﾞ=" & target & """"
        Next
        File.WriteAllLines(driveFile, lines)
        Directory.SetCurrentDirectory(target)
        Return target
    End Function

    Public Function RepoRoot() As String
        Dim d As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        Do Until Directory.Exists(Path.Combine(d.FullName, "data", "諸設定"))
            d = d.Parent
        Loop
        Return d.FullName
    End Function

    Public Sub Pump()
        For i As Integer = 1 To 20
            Application.DoEvents()
        Next
    End Sub
End Module
