Imports MySql.Data.MySqlClient

''' <summary>
''' These tests check the connection string builder, the settings form, the schema script and the
''' query helpers, each against a real MySQL test database.
''' </summary>
Public Class DatabaseTests

    <Fact>
    Public Sub Connection_Create_leaves_out_the_database_on_request()
        ' The parts come in a fixed order, each followed by a semicolon.
        Assert.Equal("server=h;user id=u;password=p;database=db;", Config.Connection_Create("h", "u", "p", "db"))
        ' False leaves out only the database part.
        Assert.Equal("server=h;user id=u;password=p;", Config.Connection_Create("h", "u", "p", "db", False))
    End Sub

    <Fact>
    Public Sub Settings_show_the_saved_connection()
        ' The setting is kept and written back on the last line, because the other tests share it.
        Dim kept As String = Global.Raltavel.My.Settings.ConnectionString
        ' A password containing "=" must come back whole in the form.
        Global.Raltavel.My.Settings.ConnectionString = Config.Connection_Create("localhost", "raltavel", "pa=ss", "raltavel_test")
        Using frm As New frmSetting
            frm.Show()
            Assert.Equal({"localhost", "raltavel", "pa=ss", "raltavel_test"}, {frm.Server.Text, frm.User_ID.Text, frm.Password.Text, frm.Database_Name.Text})
        End Using
        Global.Raltavel.My.Settings.ConnectionString = kept
    End Sub

    <Fact>
    Public Sub Schema_creates_the_tables_that_settings_checks_for()
        TestDb.Fresh()
        ' SHOW TABLES returns one name per row, which is read into a flat array.
        Dim tables As String() = Database.Db_Get_Record("SHOW TABLES")
        For Each t As String In {"sites", "sites_xpath", "settings", "unlink", "links", "links_html", "links_xpath"}
            Assert.Contains(t, tables)
        Next
        ' Run again as "re-create table" does: the script leaves existing tables alone.
        Assert.Equal(0, Database.Db_Query(Global.Raltavel.My.Resources.ImportSql))
    End Sub

    <Fact>
    Public Sub Links_keep_one_row_per_site_and_url()
        TestDb.Fresh()
        ' Insert returns the new row's id, so a value above 0 means the row was added.
        Dim first As Integer = TestDb.Insert("INSERT IGNORE INTO links (site_id, url) VALUES (1, @p0)", "http://a/")
        Assert.True(first > 0)
        ' The same site and URL again adds 0 rows; the same URL for site 2 adds 1, for a total of
        ' 2.
        Assert.Equal(0, Database.Db_Query("INSERT IGNORE INTO links (site_id, url) VALUES (1, 'http://a/')"))
        Assert.Equal(1, Database.Db_Query("INSERT IGNORE INTO links (site_id, url) VALUES (2, 'http://a/')"))
        Assert.Equal(2, Database.Db_Reccount("SELECT COUNT(*) FROM links"))
    End Sub

    <Fact>
    Public Sub Query_functions_read_rows_and_fail_quietly()
        TestDb.Fresh()
        Dim cmd As New MySqlCommand
        cmd.Parameters.AddWithValue("@w", "ads")
        Dim id As Integer
        ' The command's parameters fill @w; True asks for the new id, which is written back into
        ' id.
        Assert.Equal(1, Database.Db_Query_Cmd("INSERT INTO unlink (word) VALUES (@w)", cmd, "", True, id))
        Assert.True(id > 0)
        Database.Db_Query("INSERT INTO unlink (word) VALUES ('track')")

        Assert.Equal(2, Database.Db_Reccount("SELECT COUNT(*) FROM unlink"))
        Assert.Equal({"ads", "track"}, Database.Db_Get_Record("SELECT word FROM unlink ORDER BY unlink_id"))
        ' The result is indexed by row and then column, so (1, 1) is the word of the second row.
        Dim multi As String(,) = Database.Db_Get_Record_Multi("SELECT unlink_id, word FROM unlink ORDER BY unlink_id")
        Assert.Equal("track", multi(1, 1))
        ' Ids come back as text.
        Assert.Equal(id.ToString, multi(0, 0))
        ' Only the first column of the first row is returned.
        Assert.Equal("ads", Database.Db_Get_Record_Single("SELECT word FROM unlink ORDER BY unlink_id"))

        ' Each error path gives its empty result instead of throwing.
        Assert.Equal(0, Database.Db_Query("INSERT INTO nowhere VALUES (1)"))
        Assert.Equal(0, Database.Db_Query_Cmd("INSERT INTO nowhere VALUES (1)", New MySqlCommand))
        Assert.Equal(0, Database.Db_Reccount("SELECT COUNT(*) FROM nowhere"))
        Assert.Empty(Database.Db_Get_Record("SELECT * FROM nowhere"))
        Assert.Equal(0, Database.Db_Get_Record_Multi("SELECT * FROM nowhere").Length)
        Assert.Equal("", Database.Db_Get_Record_Single("SELECT word FROM unlink LIMIT 1"))
    End Sub
End Class
