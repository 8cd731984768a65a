Imports System.Data.SqlClient
Public Class Security

    ''' <summary>
    ''' These shared fields are filled by login_inf from the first matching account row.
    ''' </summary>
    Public Shared usr_id, usr_sno, usr_idno As String
    Public Shared usr_cname As String
    Public Shared temp_table As DataSet

    Public Shared Function login_inf(ByRef sno As String) As Boolean
        Dim ds As DataSet
        Dim da As SqlDataAdapter
        Dim cnStr As String = Db.configSections("Renletra")
        Dim cnSQL As SqlConnection = New SqlConnection(cnStr)
        ' The first column keeps only the part of WA_EMail before the school domain.
        Dim sqlstr As String = "SELECT SUBSTRING(WA_EMail, 1, CHARINDEX('@school.example', WA_EMail) - 1) as WA_EMail, WA_SNo, WA_Name, WA_ID FROM dbo.WebAccount WHERE  WA_SNo= @sno"

        da = New SqlDataAdapter(sqlstr, cnSQL)
        ' A Nothing student number is sent as an empty string.
        da.SelectCommand.Parameters.AddWithValue("@sno", If(sno, ""))
        ds = New DataSet
        da.Fill(ds)
        ' No matching account returns False and leaves the shared fields unchanged.
        If ds.Tables(0).Rows.Count = 0 Then Return False

        Security.usr_id = ds.Tables(0).Rows(0).Item(0)
        Security.usr_sno = ds.Tables(0).Rows(0).Item(1)
        Security.usr_cname = ds.Tables(0).Rows(0).Item(2)
        Security.usr_idno = ds.Tables(0).Rows(0).Item(3)
        login_inf = True
    End Function

    Public Shared Function idno_chk(ByRef idno As String) As Boolean
        ' 身分證字號: a letter (A10 ... Z33, in the order below from 10), 1 or 2, then eight digits;
        ' the letter's two digits and the nine digits, weighted 1 9 8 7 6 5 4 3 2 1 1, add up to a multiple of 10.
        Dim letters As String = "ABCDEFGHJKLMNPQRSTUVXYWZIO"
        ' The pattern requires exactly ten characters, and "#" matches one digit.
        If Not idno Like "[A-Z][12]########" Then Return False
        ' Letter A maps to 10 and each later letter in the string adds one.
        Dim code As Integer = letters.IndexOf(idno.Chars(0)) + 10
        ' For example, A123456789 gives code 10, so 1 + 0×9 + 9 = 10. The loop adds
        ' 8+14+18+20+20+18+14+8 = 120, making 130, a multiple of 10, so the number is valid.
        Dim sum As Integer = code \ 10 + (code Mod 10) * 9 + Val(idno.Chars(9))
        For i As Integer = 1 To 8
            sum += Val(idno.Chars(i)) * (9 - i)
        Next
        Return sum Mod 10 = 0

    End Function

    Public Shared Function dt()
        ' Returns the current date and time in the culture's short formats, joined by a space.
        Return FormatDateTime(Now, vbShortDate) & " " & FormatDateTime(Now, vbShortTime)
    End Function

End Class
