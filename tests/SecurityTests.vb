''' <summary>
''' Checks the Security module: dt gives the current date and time as text, login_inf fills the usr_
''' fields from a WebAccount row, and idno_chk accepts only well-formed identity numbers.
''' </summary>
Public Class SecurityTests

    <Fact>
    Public Sub DtIsTheDateAndTimeOfNow()
        Dim shown As Date = CDate(OBSABEX.Security.dt())
        ' The window reaches two minutes back and one ahead, so a value without seconds still
        ' passes.
        Assert.InRange(shown, Now.AddMinutes(-2), Now.AddMinutes(1))
    End Sub

    <Fact>
    Public Sub LoginInfReadsTheAccount()
        OBSABEX.Db.sql_idu("Renletra", "INSERT INTO WebAccount VALUES ('s1100123@school.example', '1100123', '王小明', 'A123456789')")
        Assert.True(OBSABEX.Security.login_inf("1100123"))
        ' usr_id is the part of the stored mail address before the @, not the whole address.
        Assert.Equal("s1100123", OBSABEX.Security.usr_id)
        Assert.Equal("1100123", OBSABEX.Security.usr_sno)
        Assert.Equal("王小明", OBSABEX.Security.usr_cname)
        Assert.Equal("A123456789", OBSABEX.Security.usr_idno)
        Assert.False(OBSABEX.Security.login_inf("0000000"))
    End Sub

    <Fact>
    Public Sub IdnoChkPassesOnlyAValidNumber()
        Assert.True(OBSABEX.Security.idno_chk("A123456789"))
        Assert.True(OBSABEX.Security.idno_chk("Z200000004"))
        Assert.False(OBSABEX.Security.idno_chk("A12345678"))
        Assert.False(OBSABEX.Security.idno_chk("A1234567890"))
        Assert.False(OBSABEX.Security.idno_chk("1123456789"))
        ' Besides a wrong length and a leading digit, a first digit of 3 and a changed last digit
        ' are both rejected.
        Assert.False(OBSABEX.Security.idno_chk("A323456789"))
        Assert.False(OBSABEX.Security.idno_chk("A123456788"))
    End Sub

End Class
