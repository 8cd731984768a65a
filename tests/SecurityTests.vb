Public Class SecurityTests

    <Fact>
    Public Sub DtIsTheDateAndTimeOfNow()
        Dim shown As Date = CDate(OBSABEX.Security.dt())
        Assert.InRange(shown, Now.AddMinutes(-2), Now.AddMinutes(1))
    End Sub

End Class
