Imports System.Text
Imports System.Security.Cryptography
Imports System.IO
Imports System.Data.SqlClient


Public Class Form1

    ''' <summary>
    ''' Prefix joined directly to each relative file name from column 0, so a non-empty value needs
    ''' its own trailing separator; IsUnderBaseDir treats an empty value as the current directory.
    ''' </summary>
    Private LocalDir As String = ""
    ''' <summary>
    ''' GetMD5 uses this class-level field as its loop counter.
    ''' </summary>
    Private i As Integer = 0
    ''' <summary>
    ''' Number of rows still in the grid after up-to-date files are removed; it is also the progress
    ''' bar maximum.
    ''' </summary>
    Private total_num As Integer = 0

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        StartPosition = FormStartPosition.Manual
        ' Centers the form on the primary monitor. For example, a 1920-wide screen and an 800-wide
        ' form give Left = 560.
        Left = CInt((SystemInformation.PrimaryMonitorSize.Width - Width) / 2)
        Top = CInt((SystemInformation.PrimaryMonitorSize.Height - Height) / 2)      'Load 後視窗置中
    End Sub

    Private Sub GetMD5()
        ' Timer2 is switched off first so the check runs once and its Tick cannot call GetMD5
        ' again.
        Timer2.Enabled = False
        Prog_md5TableAdapter.Fill(SecurityDataSet.prog_md5) '取資料

        ' The new column takes index 2, where each file's local hash is written beside the stored
        ' hash in column 1.
        DataGridView2.Columns.Add("local_md5", "本機MD5碼") '增加欄位

        If DataGridView2.Rows.Count <> 0 Then
            Dim sourcepath As String
            For i = 0 To DataGridView2.Rows.Count - 1
                sourcepath = LocalDir & DataGridView2.Rows(i).Cells(0).Value()
                Try
                    DataGridView2.Rows(i).Cells(2).Value() = getFileMd5Hash(sourcepath)  '取本機檔案的MD5並寫入欄位
                Catch ex As Exception
                    ' An unreadable or missing file gets a value that matches no 32-character hex
                    ' hash, so the file stays in the list and is downloaded.
                    DataGridView2.Rows(i).Cells(2).Value() = "000000"
                End Try
            Next
        End If
        cnt_download_num()
    End Sub


    Private Sub cnt_download_num()
        Dim x, y As Integer
        Dim cn As SqlConnection
        Dim cmd As SqlCommand
        Dim dr As SqlDataReader
        Dim sql As String
        x = 0
        y = 0

        cn = New SqlConnection(My.Settings.SecurityConnectionString)

        ' The loop walks backwards because RemoveAt shifts later rows up, and a forward loop would
        ' skip the row after each removal.
        For x = DataGridView2.Rows.Count - 1 To 0 Step -1
            ' A row whose stored and local hashes match is already current and is dropped from the
            ' download list.
            If (Trim(DataGridView2.Rows(x).Cells(1).Value) = Trim(DataGridView2.Rows(x).Cells(2).Value)) Then
                Progmd5BindingSource.RemoveAt(x)
            End If
        Next
        total_num = DataGridView2.Rows.Count

        ' With nothing to download, the program launches at once.
        If total_num = 0 Then
            Timer1.Stop()
            Call_Process()
            Exit Sub
        End If

        ProgressBar1.Maximum = total_num  ' 設定進度條最大值為行數
        Timer1.Interval = 1000 ' 設定時間為 1 秒
        Timer1.Start() ' 開始計時


        If ProgressBar1.Value < total_num Then

            For y = 0 To total_num - 1
                Dim getstr As String = DataGridView2.Rows(y).Cells(0).Value()
                ' A name that resolves outside LocalDir is not written, but it still advances the
                ' progress bar so the count reaches its maximum.
                If Not IsUnderBaseDir(LocalDir, getstr) Then
                    ProgressBar1.Value = ProgressBar1.Value + 1
                    Continue For
                End If
                ' FileMode.Create overwrites any existing local copy.
                Dim fs As New FileStream(LocalDir & getstr, FileMode.Create)
                Dim w As New BinaryWriter(fs)
                Dim Len As Integer
                Dim FileBuf As Byte()
                Len = 100
                ReDim FileBuf(Len - 1)

                Dim startPos As Long = 0
                Dim retLen As Long
                sql = "Select prog_file From prog_md5 Where prog_name = @prog_name"
                cmd = New SqlCommand(sql, cn)
                cmd.Parameters.AddWithValue("@prog_name", getstr)
                Try
                    cn.Open()
                    ' SequentialAccess streams the prog_file column, so GetBytes reads it in
                    ' 100-byte pieces at increasing offsets.
                    dr = cmd.ExecuteReader(CommandBehavior.SequentialAccess)
                    dr.Read()
                    retLen = dr.GetBytes(0, startPos, FileBuf, 0, Len)
                    ' Full chunks repeat until a short read. A 250-byte file writes 100 and 100,
                    ' then the last 50 bytes. A 200-byte file ends with retLen 0, so it writes
                    ' nothing more.
                    Do While retLen = Len
                        w.Write(FileBuf)
                        w.Flush()
                        startPos = startPos + Len
                        retLen = dr.GetBytes(0, startPos, FileBuf, 0, Len)
                    Loop
                    w.Write(FileBuf, 0, CInt(retLen))
                    w.Flush()
                Finally
                    w.Close()
                    fs.Close()
                    If dr IsNot Nothing Then dr.Close()
                    cn.Close()
                End Try
                download_name.Text = getstr '下載動作
                ProgressBar1.Value = ProgressBar1.Value + 1 ' 進度進行
                Label_countdata_num.Text = (y + 1).ToString + " / " + total_num.ToString
                ' The loop runs on the UI thread, so labels are repainted explicitly to show
                ' progress.
                Label_countdata_num.Update()
                download_name.Update()
            Next
            Call_Process()
        Else
            Timer1.Stop()
            Call_Process()
        End If
    End Sub

    Private Function IsUnderBaseDir(ByVal baseDir As String, ByVal relPath As String) As Boolean
        ' Both paths are made absolute. A trailing separator on root stops a sibling folder such
        ' as "app2" from matching a base of "app". For example, base "C:\app\" with "..\x.exe"
        ' resolves to "C:\x.exe" and returns False.
        Dim root As String = Path.GetFullPath(If(baseDir = "", ".", baseDir))
        If Not root.EndsWith(Path.DirectorySeparatorChar.ToString()) Then
            root &= Path.DirectorySeparatorChar
        End If
        Dim full As String = Path.GetFullPath(baseDir & relPath)
        Return full.StartsWith(root, StringComparison.OrdinalIgnoreCase)
    End Function

    Private Sub Call_Process()
        ' Starts the program from LocalDir, then Environment.Exit ends this process with its
        ' current exit code.
        Process.Start(LocalDir & "nanyasys.exe")
        System.Environment.Exit(System.Environment.ExitCode)
        Application.Exit()
    End Sub

  
    ' Hash a file and return the result as a string.
    Function getFileMd5Hash(ByVal filePath As String) As String
        ' Hash the input.
        Dim MD5 As MD5 = MD5.Create()
        ' The whole file is read into memory before hashing.
        Dim filebytes As Byte() = My.Computer.FileSystem.ReadAllBytes(filePath)
        Dim bytehash As Byte() = MD5.ComputeHash(filebytes)

        ' Loop through each byte of the hash and format each one as a hexadecimal string.
        Dim buffer As New StringBuilder()
        Dim i As Integer
        For i = 0 To bytehash.Length - 1
            ' "x2" gives two lowercase hex digits per byte, so the 16-byte hash becomes 32
            ' characters for the comparison in cnt_download_num.
            buffer.Append(bytehash(i).ToString("x2"))
        Next i

        ' Return the hexadecimal string.
        Return buffer.ToString()
    End Function

    ' Hash an input string and return the hash as
    ' a 32 character hexadecimal string.
    Function getStrMd5Hash(ByVal input As String) As String

        ' Create a new instance of the MD5 object.
        Dim MD5 As MD5 = MD5.Create()

        ' Convert the input string to a byte array and compute the hash.
        Dim data As Byte() = MD5.ComputeHash(Encoding.Default.GetBytes(input))

        ' Create a new Stringbuilder to collect the bytes
        ' and create a string.
        Dim sBuilder As New StringBuilder()

        ' Loop through each byte of the hashed data 
        ' and format each one as a hexadecimal string.
        Dim i As Integer
        For i = 0 To data.Length - 1
            sBuilder.Append(data(i).ToString("x2"))
        Next i

        ' Return the hexadecimal string.
        Return sBuilder.ToString()

    End Function


    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        ' Each tick starts the full check, download and launch sequence.
        GetMD5()
    End Sub
End Class
