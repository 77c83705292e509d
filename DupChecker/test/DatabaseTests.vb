''' <summary>
''' Select table and Select view on the databases that .ci/databases sets up on this machine.
''' </summary>
Public Class DatabaseTests
    Private Shared Function listed(ByVal con As ZenvaTo.exisf040, ByVal kind As String) As String()
        Global.DupChecker.DupChecker.vl_connection = con
        ' Disposed here: left to the finalizer at exit, its tool strip box fails once the display is gone.
        Using st As New SelectTable(main_window, kind)
            Return st.tbls.Rows.Cast(Of DataRow).Select(Function(r) r(1).ToString & "." & r(2).ToString).ToArray
        End Using
    End Function

    <Fact>
    Public Sub Tables_and_views_are_listed_for_PostgreSQL_and_an_ODBC_data_source()
        Dim pg As New ZenvaTo.exisf040 With {.type = "P"c, .server = "localhost", .port = "5432", .database = "crm", .user_id = "dupchecker",
            .password = "dupchecker", .dsn = "", .table_qualifier_left = """"c, .table_qualifier_right = """"c}
        Assert.Equal({"public.people"}, listed(pg, "tables"))
        Assert.Equal({"public.leeds_people"}, listed(pg, "views"))
        ' A table saved with its schema is selected again when the list opens.
        pg.table_name = "public.""people"""
        Global.DupChecker.DupChecker.vl_connection = pg
        Using st As New SelectTable(main_window, "tables")
            Assert.Equal("Set table as datasource: public.""people""", control_of(Of System.Windows.Forms.Control)(st, "GNBsavesettings").Text)
        End Using
        Dim maria As New ZenvaTo.exisf040 With {.type = "O"c, .dsn = "crm_mariadb", .user_id = "dupchecker", .password = "dupchecker",
            .table_qualifier_left = "["c, .table_qualifier_right = "]"c}
        Assert.Contains(".people", listed(maria, "tables"))
        Assert.Equal({".leeds_people"}, listed(maria, "views"))
        Assert.Contains("crm_mariadb", seltevan_odbc.GetUserSystemDSN())
    End Sub

    <Fact>
    Public Sub SQL_Server_lists_databases_tables_and_views_and_loads_them()
        ' Through the SQL Server stand-in (stubs/SqlServer), which hands on to MariaDB's crm.
        Dim ss As New ZenvaTo.exisf040 With {.type = "S"c, .server = "localhost", .database = "crm", .user_id = "dupchecker",
            .password = "dupchecker", .sql_text = "", .table_qualifier_left = "["c, .table_qualifier_right = "]"c}
        Assert.Equal({"crm"}, seltevan_odbc.return_sql_server_database_names(ss).Rows.Cast(Of DataRow).Select(Function(r) r("name").ToString).ToArray)
        Assert.Contains("crm.people", listed(ss, "tables"))
        Assert.Equal({"crm.leeds_people"}, listed(ss, "views"))
        ss.ODBC_type_selection = "T"c
        ss.table_name = "crm.[people]"
        Assert.Equal(5, ZenvaTo.data_table_to_seltevan.get_data(ss, 0).Rows.Count)
        ' A view, and a limit that cancels the reader after its rows.
        ss.ODBC_type_selection = "V"c
        ss.table_name = "crm.[leeds_people]"
        Assert.Equal("Mr John Smith", ZenvaTo.data_table_to_seltevan.get_data(ss, 1).Rows.Cast(Of DataRow).Single()("name"))
    End Sub
End Class
