''' <summary>
''' Checks the Db helpers against the databases its settings name: configSections gives a connection
''' string, or a fixed message for an unknown name; sql_idu gives "OK" or an exception text;
''' sql_select gives "True" or "Null" and leaves its rows in Security.temp_table. The tests read
''' back rows that they wrote themselves in the shared prog_md5 table.
''' </summary>
Public Class DbTests

    <Fact>
    Public Sub ConfigSectionsGivesTheSettingOrAMessage()
        Assert.Contains("Data Source=127.0.0.1;Initial Catalog=Security;", OBSABEX.Db.configSections("Security"))
        Assert.Contains("Data Source=127.0.0.1;Initial Catalog=Renletra;", OBSABEX.Db.configSections("Renletra"))
        Assert.StartsWith("Provider=", OBSABEX.Db.configSections("sky"))
        Assert.Equal("無此資料庫", OBSABEX.Db.configSections("nowhere"))
    End Sub

    <Fact>
    Public Sub SqlIduRunsAStatementOrReturnsTheException()
        Assert.Equal("OK", OBSABEX.Db.sql_idu("Security", "INSERT INTO prog_md5 (prog_name, prog_md5) VALUES ('idu.txt', 'inserted')"))
        Assert.Equal("True", OBSABEX.Db.sql_select("Security", "SELECT prog_md5 FROM prog_md5 WHERE prog_name = 'idu.txt'"))
        Assert.StartsWith("Exception(錯誤訊息)", OBSABEX.Db.sql_idu("Security", "INSERT INTO prog_md5 (prog_name) VALUES ('idu.txt')"))
    End Sub

    <Fact>
    Public Sub SqlSelectLeavesItsResultInSecurityTempTable()
        ' Clears prog_md5 in the same batch, so that rows left by other tests cannot come first in
        ' temp_table.
        OBSABEX.Db.sql_idu("Security", "DELETE FROM prog_md5; INSERT INTO prog_md5 (prog_name, prog_md5) VALUES ('select.txt', 'selected')")
        Assert.Equal("True", OBSABEX.Db.sql_select("Security", "SELECT prog_name, prog_md5 FROM prog_md5"))
        Assert.Equal("selected", OBSABEX.Security.temp_table.Tables(0).Rows(0)("prog_md5"))
        Assert.Equal("Null", OBSABEX.Db.sql_select("Security", "SELECT prog_name FROM prog_md5 WHERE prog_name = 'none'"))
        Assert.Equal(0, OBSABEX.Security.temp_table.Tables(0).Rows.Count)
        Assert.StartsWith("Exception(錯誤訊息)", OBSABEX.Db.sql_select("Security", "SELECT nothing FROM nowhere"))
    End Sub

End Class
