Public Class DbTests

    <Fact>
    Public Sub ConfigSectionsGivesTheSettingOrAMessage()
        Assert.Contains("Data Source=127.0.0.1;Initial Catalog=Security;", OBSABEX.Db.configSections("Security"))
        Assert.Equal("無此資料庫", OBSABEX.Db.configSections("nowhere"))
    End Sub

End Class
