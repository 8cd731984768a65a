''' <summary>
''' Checks that Form1 gives the known lowercase hex MD5 of "abc", both for a file holding it and for
''' the string.
''' </summary>
Public Class FormTests

    <Fact>
    Public Sub Md5OfAFileAndOfAString()
        Dim form As New OBSABEX.Form1
        Dim path As String = IO.Path.GetTempFileName()
        File.WriteAllText(path, "abc")
        Assert.Equal("900150983cd24fb0d6963f7d28e17f72", form.getFileMd5Hash(path))
        Assert.Equal("900150983cd24fb0d6963f7d28e17f72", form.getStrMd5Hash("abc"))
        File.Delete(path)
    End Sub

End Class
