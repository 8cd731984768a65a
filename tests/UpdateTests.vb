''' <summary>
''' Runs the built updater as its own process against rows placed in prog_md5. It then checks which
''' local files were rewritten and that nanyasys was started from the same folder. Each row gives a
''' file name, the MD5 the file should have and the bytes to write. The expected outcomes are that a
''' file whose content already has that MD5 is left alone, while an outdated or missing file gets
''' the stored bytes.
''' </summary>
Public Class UpdateTests

    Private ReadOnly form As New OBSABEX.Form1

    ' Puts the rows into prog_md5 through the SQL Server stand-in, then runs OBSABEX.exe as a user
    ' does, in a fresh folder (under one more fresh folder) beside the nanyasys stand-in.
    Private Function RunUpdater(ByVal rows As String, ByVal ParamArray localFiles As String()) As String
        ' Because of the extra random folder above "program", the row "../outside.txt" would land
        ' in that folder rather than the shared temp folder, and the last check of the first test
        ' looks for it there.
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName(), "program")
        Directory.CreateDirectory(folder)
        For Each name As String In {"OBSABEX.exe", "OBSABEX.exe.config", "nanyasys.exe"}
            File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, name), Path.Combine(folder, name))
        Next
        ' localFiles holds name and content pairs, so ("same.txt", "kept") writes one file.
        For i As Integer = 0 To localFiles.Length - 1 Step 2
            File.WriteAllText(Path.Combine(folder, localFiles(i)), localFiles(i + 1))
        Next
        Assert.Equal("OK", OBSABEX.Db.sql_idu("Security", "DELETE FROM prog_md5; " & rows))
        Dim updater As Process = Process.Start(New ProcessStartInfo("mono", "OBSABEX.exe") With {.WorkingDirectory = folder, .UseShellExecute = False})
        Assert.True(updater.WaitForExit(60000))
        Dim log As String = Path.Combine(folder, "nanyasys.log")
        ' The log may appear only after the updater has exited, so this waits up to 50 × 200 ms =
        ' 10 s.
        For wait As Integer = 1 To 50
            If File.Exists(log) Then Exit For
            Threading.Thread.Sleep(200)
        Next
        Assert.Equal("started in " & folder & vbLf, File.ReadAllText(log))
        Return folder
    End Function

    <Fact>
    Public Sub DownloadsTheOutdatedFilesThenStartsNanyasys()
        Dim blob(249) As Byte
        For i As Integer = 0 To blob.Length - 1
            blob(i) = CByte(i Mod 256)
        Next
        Dim hex As String = BitConverter.ToString(blob).Replace("-", "")
        ' The two "same" files carry the MD5 of their local content but one-byte data, so they
        ' still read "kept" only if they were not downloaded; old.dll's MD5 differs, so its bytes
        ' 0 to 249 must replace "old".
        Dim folder As String = RunUpdater(
            "INSERT INTO prog_md5 VALUES ('same.txt', '" & form.getStrMd5Hash("kept") & "', X'00');" &
            "INSERT INTO prog_md5 VALUES ('old.dll', 'differs', X'" & hex & "');" &
            "INSERT INTO prog_md5 VALUES ('also same.txt', '" & form.getStrMd5Hash("kept too") & "', X'00');" &
            "INSERT INTO prog_md5 VALUES ('missing.txt', 'is missing', X'4E4557');" &
            "INSERT INTO prog_md5 VALUES ('../outside.txt', 'outside', X'4F5554');",
            "same.txt", "kept", "old.dll", "old", "also same.txt", "kept too")
        Assert.Equal("kept", File.ReadAllText(Path.Combine(folder, "same.txt")))
        Assert.Equal("kept too", File.ReadAllText(Path.Combine(folder, "also same.txt")))
        Assert.Equal(blob, File.ReadAllBytes(Path.Combine(folder, "old.dll")))
        Assert.Equal("NEW", File.ReadAllText(Path.Combine(folder, "missing.txt")))
        Assert.False(File.Exists(Path.Combine(folder, "..", "outside.txt")))
    End Sub

    <Fact>
    Public Sub WithNothingToUpdateStartsNanyasysAtOnce()
        Dim folder As String = RunUpdater("INSERT INTO prog_md5 VALUES ('same.txt', '" & form.getStrMd5Hash("kept") & "', X'00');", "same.txt", "kept")
        Assert.Equal("kept", File.ReadAllText(Path.Combine(folder, "same.txt")))
    End Sub

End Class
