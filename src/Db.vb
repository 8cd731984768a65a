' Looks up a connection string from settings by database name and runs SQL through it, reporting
' outcomes as return values instead of throwing. sql_idu runs a non-query and returns "OK" or the
' exception text. sql_select loads rows into TEMP_TABLE and returns "True", "Null" or the
' exception text. SkyOledbText tests the sky database with an OleDb company query.
Imports OBSABEX.Security
Public Class Db

    ''' <summary>
    ''' An unknown name returns a fixed message string, not Nothing, so callers then use that text
    ''' as a connection string.
    ''' </summary>
    Public Shared Function configSections(ByVal Dbname As String)
        Select Case Dbname
            Case "Security"
                Return My.Settings.SecurityConnectionString
            Case "Renletra"
                Return My.Settings.RenletraConnectionString
            Case "sky"
                Return My.Settings.skyConnectionString
            Case Else
                Return "無此資料庫"
        End Select
    End Function

    Public Shared Function SkyOledbText()
        Dim strconn As String = configSections("sky")
        Dim strskymas As String = "select cmp_name from s99_company"
        Dim cnnskylink As OleDb.OleDbConnection = New OleDb.OleDbConnection(strconn) '連結skylink資料庫
        Dim strcmd As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter(strskymas, cnnskylink) '建object用以執行查詢員工資料的SQL
        Dim ObjDs As DataSet = New DataSet '建ObjDs用以存放讀取進來的record
        Try

            ' Fill opens and closes the connection itself; only InvalidOperationException becomes
            ' False, and other exceptions propagate.
            strcmd.Fill(ObjDs)  '將程式執行的結果存入變數ObjDs

        Catch exc As InvalidOperationException
            Return False
        End Try

        Return True
    End Function

    Public Shared Function sql_idu(ByVal Dbname As String, ByVal Sql As String)
        Dim connectToSql As New SqlClient.SqlConnection
        connectToSql.ConnectionString = configSections(Dbname)
        Dim myCommand As New SqlClient.SqlCommand(Sql, connectToSql)
        Try
            connectToSql.Open()
            myCommand.ExecuteNonQuery()
            Return "OK"
        Catch ex As Exception
            Return "Exception(錯誤訊息)----   " & ex.ToString
        Finally
            myCommand.Cancel()
            ' Close and Dispose run only when Open succeeded.
            If connectToSql.State = ConnectionState.Open Then
                connectToSql.Close()
                connectToSql.Dispose()
            End If
        End Try
    End Function

    Public Shared Function sql_select(ByVal Dbname As String, ByVal Sql As String)
        Dim connectToSql As New SqlClient.SqlConnection(configSections(Dbname))
        Dim daSql As New SqlClient.SqlDataAdapter(Sql, connectToSql)
        ' Each call replaces TEMP_TABLE, so earlier results are dropped even when this query
        ' fails.
        TEMP_TABLE = New DataSet
        Try
            daSql.Fill(TEMP_TABLE)
            ' Zero returned rows gives "Null"; one or more gives "True".
            If TEMP_TABLE.Tables(0).Rows.Count >= 1 Then
                Return "True"
            Else
                Return "Null"
            End If
        Catch ex As Exception
            Return "Exception(錯誤訊息)----   " & ex.ToString
        End Try
    End Function
End Class
