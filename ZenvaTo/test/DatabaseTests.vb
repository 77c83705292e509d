''' <summary>
''' Database sources through the data layer, against the PostgreSQL and MariaDB databases that
''' .ci/databases sets up on this machine, and the ODBC connection strings the data layer builds.
''' </summary>
Public Class DatabaseTests
    ''' <summary>
    ''' Builds a PostgreSQL table source for the crm database on localhost; the password can be
    ''' overridden to provoke a login failure.
    ''' </summary>
    Private Shared Function postgres(Optional ByVal password As String = "dupchecker") As exisf040
        Return New exisf040 With {.type = "P"c, .server = "localhost", .port = "5432", .database = "crm", .user_id = "dupchecker",
            .password = password, .dsn = "", .sql_text = "", .ODBC_type_selection = "T"c, .table_name = "public.""people"""}
    End Function

    <Fact>
    Public Sub PostgreSQL_table_and_sql_text_load_as_table_and_array()
        Dim con As exisf040 = postgres()
        ' The second argument caps the rows: 0 loads all five, and 3 loads three.
        Dim dt As DataTable = data_table_to_seltevan.get_data(con, 0)
        Assert.Equal({"id", "name", "city"}, dt.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName).ToArray)
        Assert.Equal(5, dt.Rows.Count)
        Assert.Equal(3, data_table_to_seltevan.get_data(con, 3).Rows.Count)
        con.ODBC_type_selection = "S"c
        con.sql_text = "select name, city from people where city = 'York' order by id"
        ' The array keeps the column names in row 0 and the records from row 1, so two York rows
        ' give an upper bound of 2.
        Dim arr As String(,) = data_table_to_seltevan.get_data_array(con, 0)
        Assert.Equal({"name", "Mary Jones", "Mrs Mary Jones"}, {arr(0, 0), arr(1, 0), arr(2, 0)})
        Assert.Equal(2, arr.GetUpperBound(0))
    End Sub

    <Fact>
    Public Sub Sql_text_that_updates_is_committed_and_a_one_column_result_is_kept()
        Dim ss As New exisf040 With {.type = "S"c, .server = "localhost", .database = "crm", .user_id = "dupchecker", .password = "dupchecker",
            .ODBC_type_selection = "S"c, .table_name = ""}
        ' The same update and read-back run against both the PostgreSQL source and the type S
        ' source.
        For Each con As exisf040 In {postgres(), ss}
            con.ODBC_type_selection = "S"c
            Try
                con.sql_text = "update people set city = 'Ely' where id = 5"
                ' A statement that returns no rows yields a table whose only column is named
                ' Success!; the change is then read back through a select.
                Assert.Equal("Success!", data_table_to_seltevan.get_data(con, 0, 2, False).Columns(0).ColumnName)
                con.sql_text = "select city from people where id = 5"
                Dim arr As String(,) = data_table_to_seltevan.get_data_array(con, 0)
                Assert.Equal({"city", "Ely"}, {arr(0, 0), arr(1, 0)})
            Finally
                con.sql_text = "update people set city = 'Crewe' where id = 5"
                data_table_to_seltevan.get_data(con, 0, 2, False)
            End Try
        Next
    End Sub

    <Fact>
    Public Sub A_wrong_password_or_database_gives_the_error_table()
        ' A failed connection does not throw: the table comes back named ERROR, with the error
        ' text in its first cell.
        Assert.Equal("ERROR", data_table_to_seltevan.get_data(postgres("wrong"), 0).TableName)
        Dim con As exisf040 = postgres()
        con.database = "nosuchdb"
        Assert.Contains("nosuchdb", CStr(data_table_to_seltevan.get_data(con, 0).Rows(0)(0)))
        Dim ss As New exisf040 With {.type = "S"c, .server = "localhost", .database = "crm", .user_id = "dupchecker", .password = "wrong",
            .sql_text = "", .ODBC_type_selection = "T"c, .table_name = "[people]"}
        Assert.Contains("Access denied for user 'dupchecker'", CStr(data_table_to_seltevan.get_data(ss, 0).Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub MariaDB_data_source_loads_with_the_credentials_given()
        ' Type O connects through the named ODBC data source, here with a user and password
        ' supplied.
        Dim con As New exisf040 With {.type = "O"c, .dsn = "crm_mariadb", .user_id = "dupchecker", .password = "dupchecker", .sql_text = "",
            .ODBC_type_selection = "T"c, .table_name = "[people]"}
        Assert.Equal(5, data_table_to_seltevan.get_data(con, 0).Rows.Count)
    End Sub

    <Fact>
    Public Sub Connection_strings_follow_the_source_type_and_the_fields_given()
        Dim con As exisf040 = postgres()
        ' Type P builds a driver string from the server, port, database, user and password.
        Assert.Equal("Driver={PostgreSQL Unicode};Server=localhost;Port=5432;Database=crm;uid=dupchecker;Pwd=dupchecker", seltevan_odbc.get_odbc_connection(con).ConnectionString)
        con.ssl = True
        ' With ssl set, SSL=true;sslmode=require; is appended.
        Assert.EndsWith(";SSL=true;sslmode=require;", seltevan_odbc.get_odbc_connection(con).ConnectionString)
        Dim dsn As New exisf040 With {.type = "O"c, .dsn = " crm_mariadb ", .user_id = "anna", .password = "secret"}
        ' The DSN is trimmed of its surrounding spaces before use.
        Assert.Equal("dsn=crm_mariadb;Uid=anna;Pwd=secret", seltevan_odbc.get_odbc_connection(dsn).ConnectionString)
        ' Without a user (or without a password) the data source's own settings apply.
        dsn.user_id = ""
        Assert.Equal("dsn=crm_mariadb", seltevan_odbc.get_odbc_connection(dsn).ConnectionString)
    End Sub
End Class
