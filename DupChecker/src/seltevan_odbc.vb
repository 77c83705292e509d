' Reads rows and catalog lists from SQL Server through SqlClient and from other sources through
' ODBC, all driven by the settings in an exisf040 object. get_ss_connection and
' get_odbc_connection turn those settings into connection strings, and the schema and data methods
' build on them. DSN listing and the ODBC table catalog call the ODBC driver manager directly
' through Declare functions, allocating handles and freeing them in reverse order. The data
' methods open a connection, start a transaction, run one statement, and copy its rows as strings
' into a DataTable or a two-dimensional string array. They then roll back when testonly is set and
' commit otherwise, and they return failures as data instead of throwing.
Imports System.Data.odbc
Imports System.Data.SqlClient
''' <summary>
''' Every member is Shared and the class keeps no fields, so calls share no state; each data or
''' catalog method opens and closes its own connection or handles.
''' </summary>
Public Class seltevan_odbc


#Region "Get DSNs"
    ''' <summary>
    ''' Return code the loops test against: they keep going only while a call returns exactly this
    ''' value, so "no more data" and errors both end them.
    ''' </summary>
    Private Const SQL_SUCCESS As Integer = 0
    ''' <summary>
    ''' Each call with this direction returns the next data source in the driver manager's list,
    ''' starting from the first.
    ''' </summary>
    Private Const SQL_FETCH_NEXT As Integer = 1

    ''' <summary>
    ''' The driver manager writes into caller-sized string buffers and reports the real lengths
    ''' through pcbDSN and pcbDescription, so callers must fill the strings to the size they pass in
    ''' cbDSNMax and cbDescriptionMax.
    ''' </summary>
    Private Declare Function SQLDataSources Lib "ODBC32.DLL" _
            (ByVal henv As IntPtr, _
            ByVal fDirection As Int16, _
            ByVal szDSN As String, _
            ByVal cbDSNMax As Int16, _
            ByRef pcbDSN As Int16, _
            ByVal szDescription As String, _
            ByVal cbDescriptionMax As Int16, _
            ByRef pcbDescription As Int16) _
    As Int16

    ''' <summary>
    ''' Allocates an environment handle. The result is compared with -1, the ODBC SQL_ERROR code, so
    ''' any other code counts as success.
    ''' </summary>
    Private Declare Function SQLAllocEnv Lib "ODBC32.DLL" (ByRef env As IntPtr) As Int16

    ''' <summary>
    ''' Writes to the console the name and driver of each data source whose driver description
    ''' begins with "Pervasive"; it returns nothing.
    ''' </summary>
    Public Shared Sub pervasive_dsn_test()
        Dim Result As Int16
        Dim DSN As String
        Dim Desc As String
        Dim DSNLen As Int16
        Dim DescLen As Int16
        Dim henv As IntPtr

        If SQLAllocEnv(henv) <> -1 Then
            ' Result starts at 0, which is SQL_SUCCESS, so the body runs at least once. The final
            ' pass, where SQLDataSources reports no more sources, still goes through the body.
            Do Until Result <> SQL_SUCCESS
                ' Each pass refills the strings with 1024 spaces to give the driver a
                ' 1024-character buffer. Left$ then cuts them to the reported length, so a
                ' 7-character name leaves DSNLen at 7 and DSN at exactly those 7 characters.
                DSN = Space(1024)
                Desc = Space(1024)
                Result = SQLDataSources(henv, SQL_FETCH_NEXT, DSN, 1024, DSNLen, Desc, 1024, DescLen)
                DSN = Left$(DSN, DSNLen)
                Desc = Left$(Desc, DescLen)

                ' If the last call wrote nothing, the buffer is still all spaces. The cut string
                ' then equals Space(DSNLen), and the test skips that blank entry.
                If DSN <> Space(DSNLen) Then
                    ' Compares the first 9 characters of the driver description, the length of
                    ' "Pervasive"; the match is case-sensitive under the default Option Compare
                    ' Binary.
                    If Left(Desc, 9) = "Pervasive" Then
                        Console.WriteLine("DSN Name: " & DSN)
                        Console.WriteLine("Driver Name: " & Desc)

                        Console.WriteLine("")
                    End If
                End If
            Loop
            ' Handle type 1 is the environment handle allocated above.
            SQLFreeHandle(1, henv)
            Console.WriteLine()
        End If

    End Sub
    ''' <summary>
    ''' Returns the names of the data sources the driver manager lists, without repeats. The list is
    ''' empty when no environment can be allocated.
    ''' </summary>
    Public Shared Function GetUserSystemDSN() As List(Of String)
        Dim dsnList As New List(Of String)
        Dim Result As Int16
        Dim DSN As String
        Dim Desc As String
        Dim DSNLen As Int16
        Dim DescLen As Int16
        Dim henv As IntPtr

        If SQLAllocEnv(henv) <> -1 Then
            Do Until Result <> SQL_SUCCESS
                DSN = Space(1024)
                Desc = Space(1024)
                Result = SQLDataSources(henv, SQL_FETCH_NEXT, DSN, 1024, DSNLen, Desc, 1024, DescLen)
                DSN = Left$(DSN, DSNLen)
                Desc = Left$(Desc, DescLen)

                If DSN <> Space(DSNLen) Then
                    ' A name is added only if no entry, once trimmed, equals it. A name listed
                    ' twice, for example as both a user and a system source, therefore appears
                    ' once.
                    If (Not dsnList.Any(Function(p) p.Trim() = DSN)) Then dsnList.Add(DSN)
                End If
            Loop
            SQLFreeHandle(1, henv)

        End If
        Return dsnList
    End Function

    ''' <summary>
    ''' Handle-based ODBC 3 entry points used by return_odbc_catalog_tables. Each returns an Int16
    ''' code that the caller compares with SQL_SUCCESS or 1, the ODBC SQL_SUCCESS_WITH_INFO code.
    ''' </summary>
    Private Declare Function SQLAllocHandle Lib "ODBC32.DLL" (ByVal HandleType As Int16, ByVal InputHandle As IntPtr, ByRef OutputHandle As IntPtr) As Int16
    Private Declare Function SQLSetEnvAttr Lib "ODBC32.DLL" (ByVal henv As IntPtr, ByVal Attribute As Int32, ByVal Value As IntPtr, ByVal StringLength As Int32) As Int16
    ''' <summary>
    ''' hwnd is zero and fDriverCompletion is 0, the ODBC no-prompt mode, so the driver never shows
    ''' a dialog. The completed connection string it writes to szConnStrOut is not read afterwards.
    ''' </summary>
    Private Declare Function SQLDriverConnect Lib "ODBC32.DLL" (ByVal hdbc As IntPtr, ByVal hwnd As IntPtr, ByVal szConnStrIn As String, ByVal cbConnStrIn As Int16,
        ByVal szConnStrOut As Byte(), ByVal cbConnStrOutMax As Int16, ByRef pcbConnStrOut As Int16, ByVal fDriverCompletion As UInt16) As Int16
    ''' <summary>
    ''' A zero pointer with length 0 for the catalog, schema and table name places no filter on
    ''' them, so only the table-type string narrows the list.
    ''' </summary>
    Private Declare Function SQLTables Lib "ODBC32.DLL" (ByVal hstmt As IntPtr, ByVal szCatalogName As IntPtr, ByVal cbCatalogName As Int16, ByVal szSchemaName As IntPtr,
        ByVal cbSchemaName As Int16, ByVal szTableName As IntPtr, ByVal cbTableName As Int16, ByVal szTableType As String, ByVal cbTableType As Int16) As Int16
    Private Declare Function SQLFetch Lib "ODBC32.DLL" (ByVal hstmt As IntPtr) As Int16
    ''' <summary>
    ''' BufferLength and StrLen_or_Ind are pointer-sized, matching the platform width of the ODBC
    ''' length type.
    ''' </summary>
    Private Declare Function SQLGetData Lib "ODBC32.DLL" (ByVal hstmt As IntPtr, ByVal ColumnNumber As UInt16, ByVal TargetType As Int16, ByVal TargetValue As Byte(),
        ByVal BufferLength As IntPtr, ByRef StrLen_or_Ind As IntPtr) As Int16
    Private Declare Function SQLDisconnect Lib "ODBC32.DLL" (ByVal hdbc As IntPtr) As Int16
    Private Declare Function SQLFreeHandle Lib "ODBC32.DLL" (ByVal HandleType As Int16, ByVal Handle As IntPtr) As Int16

    ''' <summary>
    ''' The tables ("tables") or views (any other type) of an ODBC connection, as the catalog call
    ''' SQLTables gives them: TABLE_CAT, TABLE_SCHEM, TABLE_NAME, TABLE_TYPE and REMARKS, the
    ''' columns of OdbcConnection.GetSchema, which Mono's ODBC provider cannot answer. The string
    ''' must still hold the password, which an opened OdbcConnection drops. A failure throws, with
    ''' the driver's return code.
    ''' </summary>
    Public Shared Function return_odbc_catalog_tables(ByVal connection_string As String, ByVal tabletype As String) As DataTable
        ' The five columns are added before anything is fetched, so a source with no matching
        ' objects still returns a table with this shape and no rows.
        Dim dt As New DataTable(tabletype)
        For Each c As String In {"TABLE_CAT", "TABLE_SCHEM", "TABLE_NAME", "TABLE_TYPE", "REMARKS"}
            dt.Columns.Add(c)
        Next
        ' The handles start as IntPtr.Zero, so the Finally block frees only those that were
        ' actually allocated, whichever step failed.
        Dim henv, hdbc, hstmt As IntPtr
        Dim outlen As Int16
        Try
            ' Handle types 1 to 3 are environment, connection and statement; attribute 200 asks
            ' for ODBC 3 behaviour; -3 marks a string as null-terminated.
            If SQLAllocHandle(1, IntPtr.Zero, henv) <> SQL_SUCCESS OrElse SQLSetEnvAttr(henv, 200, New IntPtr(3), 0) <> SQL_SUCCESS OrElse
               SQLAllocHandle(2, henv, hdbc) <> SQL_SUCCESS Then Throw New InvalidOperationException("ODBC is not available")
            ' A code of 1 counts as connected, as does SQL_SUCCESS. The 1024-byte output buffer is
            ' discarded after the call.
            Dim result As Int16 = SQLDriverConnect(hdbc, IntPtr.Zero, connection_string, -3, New Byte(1023) {}, 1024, outlen, 0)
            If result <> SQL_SUCCESS AndAlso result <> 1 Then Throw New InvalidOperationException("Cannot connect to the data source (" & result & ")")
            ' The return code is not checked; SQLTables on the next line reports a failure
            ' instead.
            SQLAllocHandle(3, hdbc, hstmt)
            ' Only "tables" asks for TABLE objects. Any other tabletype, including "views", asks
            ' for VIEW.
            result = SQLTables(hstmt, IntPtr.Zero, 0, IntPtr.Zero, 0, IntPtr.Zero, 0, If(tabletype = "tables", "TABLE", "VIEW"), -3)
            If result <> SQL_SUCCESS AndAlso result <> 1 Then Throw New InvalidOperationException("The data source cannot list its " & tabletype & " (" & result & ")")
            ' One 1024-byte buffer is reused for every column of every row, because each value is
            ' decoded into a new string before the next read.
            Dim buffer(1023) As Byte
            Dim length As IntPtr
            ' Rows are read until SQLFetch returns anything but SQL_SUCCESS, which includes the
            ' end of the result set.
            While SQLFetch(hstmt) = SQL_SUCCESS
                Dim values As New List(Of String)
                ' Columns 1 to 5 are read in the same order as the five DataTable columns, so
                ' values.ToArray lines up with them.
                For c As UInt16 = 1 To 5
                    ' Type 1 reads the column as text; a negative length is a null.
                    SQLGetData(hstmt, c, 1, buffer, New IntPtr(buffer.Length), length)
                    ' length is the byte count the driver reports. It is capped at buffer.Length -
                    ' 1 because the text target keeps one byte for its terminator. A 3-byte value
                    ' such as "dbo" decodes all 3 bytes, while a 2000-byte remark decodes only the
                    ' first 1023 bytes as UTF-8.
                    values.Add(If(length.ToInt64 < 0, "", System.Text.Encoding.UTF8.GetString(buffer, 0, CInt(Math.Min(length.ToInt64, buffer.Length - 1)))))
                Next
                dt.Rows.Add(values.ToArray)
            End While
        Finally
            ' Handles are freed in reverse order of allocation: the statement, then the connection
            ' after it disconnects, then the environment.
            If hstmt <> IntPtr.Zero Then SQLFreeHandle(3, hstmt)
            ' In a single-line If, both colon-separated statements run only when hdbc was
            ' allocated.
            If hdbc <> IntPtr.Zero Then SQLDisconnect(hdbc) : SQLFreeHandle(2, hdbc)
            If henv <> IntPtr.Zero Then SQLFreeHandle(1, henv)
        End Try
        Return dt
    End Function
#End Region
#Region "ODBC_connection_methods"
    ''' <summary>
    ''' Builds one "key=value" piece, or "" when the value is Nothing or empty, so a missing setting
    ''' drops out of the connection string. For example, ("Data Source=", " S ") gives "Data
    ''' Source=S". A value of only spaces is not empty and gives "Data Source=".
    ''' </summary>
    Private Shared Function CheckIfConnectionValuePairIsNull(ByVal inType As String, ByVal inVal As String) As String
        If String.IsNullOrEmpty(inVal) Then
            Return ""
        Else
            Return inType & inVal.Trim
        End If
    End Function
    ''' <summary>
    ''' Returns an unopened SqlConnection. With server S, user U, password P and database D and SQL
    ''' login, the string is "Data Source=S;uid=U;pwd=P;Connect Timeout=10;Initial Catalog=D".
    ''' ignore_database leaves out the catalog, so return_sql_server_database_names can log in
    ''' without naming a database.
    ''' </summary>
    Public Shared Function get_ss_connection(ByVal seltevan_connection As exisf040, Optional ByVal ignore_database As Boolean = False) As SqlClient.SqlConnection
        Dim ss_connection As New SqlClient.SqlConnection
        If Not seltevan_connection.integrated Then
            ss_connection.ConnectionString = CheckIfConnectionValuePairIsNull("Data Source=", seltevan_connection.server) + CheckIfConnectionValuePairIsNull(";uid=", seltevan_connection.user_id) + CheckIfConnectionValuePairIsNull(";pwd=", seltevan_connection.password) + ";Connect Timeout=10"
        Else
            ' Integrated security ignores user_id and password completely; only the server and,
            ' later, the database come from the settings.
            ss_connection.ConnectionString = CheckIfConnectionValuePairIsNull("Data Source=", seltevan_connection.server) + ";Persist Security Info=False;Integrated Security=true;Connect Timeout=10"
        End If

        ' The database is appended last. Because of the leading ";" in its key, the trimmed string
        ' above needs no trailing separator.
        If Not ignore_database Then ss_connection.ConnectionString = ss_connection.ConnectionString.Trim & CheckIfConnectionValuePairIsNull(";Initial Catalog=", seltevan_connection.database)

        Return ss_connection
    End Function
    ''' <summary>
    ''' Chooses the connection string by the type letter: "O" names a DSN, "P" uses the PostgreSQL
    ''' ANSI driver and "A" uses the Access driver. Any other letter returns an OdbcConnection with
    ''' no connection string.
    ''' </summary>
    Public Shared Function get_odbc_connection(ByVal seltevan_connection As exisf040) As Odbc.OdbcConnection
        Dim odbc_connection As New Odbc.OdbcConnection
        If seltevan_connection.type = "O" Then
            ' Uid and Pwd are appended only when both the user id and the password are non-blank,
            ' so a DSN used alone carries no credentials in the string.
            odbc_connection = New Odbc.OdbcConnection("dsn=" + seltevan_connection.dsn.Trim) : If Not String.IsNullOrEmpty(seltevan_connection.password.Trim) AndAlso Not String.IsNullOrEmpty(seltevan_connection.user_id.Trim) Then odbc_connection.ConnectionString = odbc_connection.ConnectionString.Trim + ";Uid=" + seltevan_connection.user_id.Trim + ";Pwd=" + seltevan_connection.password.Trim
        ElseIf seltevan_connection.type = "P" Then
            ' For PostgreSQL, every field is trimmed and concatenated with no null checks, so
            ' server, port, database, user_id and password must all be set.
            odbc_connection = New Odbc.OdbcConnection("Driver={PostgreSQL Ansi};Server=" + seltevan_connection.server.Trim + ";Port=" + seltevan_connection.port.Trim + ";Database=" + seltevan_connection.database.Trim + ";uid=" + seltevan_connection.user_id.Trim + ";Pwd=" + seltevan_connection.password.Trim)
            If seltevan_connection.ssl Then odbc_connection.ConnectionString = odbc_connection.ConnectionString.Trim + ";SSL=true;sslmode=require;"
        ElseIf seltevan_connection.type = "A" Then
            ' Dbq carries the database file path and the user is fixed as Admin, so only the
            ' password comes from the settings.
            odbc_connection = New Odbc.OdbcConnection("Driver={Microsoft Access Driver (*.mdb, *.accdb)};Dbq=" + seltevan_connection.database.Trim + "; Uid=Admin;Pwd=" + seltevan_connection.password.Trim + ";")
            If seltevan_connection.ssl Then odbc_connection.ConnectionString = odbc_connection.ConnectionString.Trim + ";SSL=true;sslmode=require;"
        End If

        Return odbc_connection

    End Function
#End Region
#Region "Return Schema tables_views"
    ''' <summary>
    ''' The connection opened here only proves the source can be reached, with ConnectionTimeout
    ''' raised to 999 seconds. The catalog is read with a freshly built string from the same
    ''' settings. Any failure, whether connecting or in the catalog call, returns an empty DataTable
    ''' with no columns.
    ''' </summary>
    Public Shared Function return_odbc_schema_tables(ByVal seltevan_connection As exisf040, ByVal tabletype As String) As DataTable
        Dim return_table As New DataTable
        Dim af_odbc_connection1 As Odbc.OdbcConnection
        Try
            af_odbc_connection1 = get_odbc_connection(seltevan_connection)
            af_odbc_connection1.ConnectionTimeout = 999
            af_odbc_connection1.Open()
            return_table = return_odbc_catalog_tables(get_odbc_connection(seltevan_connection).ConnectionString, tabletype)
            af_odbc_connection1.Close()
            af_odbc_connection1 = Nothing
        Catch ex As Exception
            If af_odbc_connection1 IsNot Nothing Then af_odbc_connection1.Close()
            af_odbc_connection1 = Nothing
            Return return_table
        End Try
        Return return_table
    End Function
    ''' <summary>
    ''' Lists SQL Server tables or views from INFORMATION_SCHEMA.TABLES. "tables" maps to "BASE
    ''' TABLE" and "views" to "VIEW", and any other value is passed through uppercased. The type
    ''' goes in as a parameter, not as concatenated text. CommandTimeout 0 waits without a limit,
    ''' and any failure returns an empty DataTable.
    ''' </summary>
    Public Shared Function return_ss_schema_tables(ByVal seltevan_connection As exisf040, ByVal tabletype As String) As DataTable
        Dim return_table As New DataTable
        Dim af_ss_connection1 As SqlClient.SqlConnection
        Try
            af_ss_connection1 = get_ss_connection(seltevan_connection)
            If tabletype = "tables" Then tabletype = "BASE TABLE"
            If tabletype = "views" Then tabletype = "VIEW"

            af_ss_connection1.Open()
            ' The NOLOCK hint reads the catalog view without waiting on other sessions' locks.
            Dim af_ss_data_adapter As New SqlDataAdapter("select  * from    INFORMATION_SCHEMA.TABLES   WITH (NOLOCK)  WHERE TABLE_TYPE = @table_type", af_ss_connection1)
            af_ss_data_adapter.SelectCommand.Parameters.AddWithValue("@table_type", tabletype.ToUpper)
            af_ss_data_adapter.SelectCommand.CommandTimeout = 0
            af_ss_data_adapter.Fill(return_table)

            af_ss_connection1.Close()
            af_ss_connection1 = Nothing
        Catch ex As Exception
            If af_ss_connection1 IsNot Nothing Then af_ss_connection1.Close()
            af_ss_connection1 = Nothing
            Return return_table
        End Try
        Return return_table
    End Function
    ''' <summary>
    ''' Follows the same steps as return_odbc_schema_tables; the Access connection string comes from
    ''' get_odbc_connection through the settings' type letter.
    ''' </summary>
    Public Shared Function return_access_schema_tables(ByVal seltevan_connection As exisf040, ByVal tabletype As String) As DataTable
        Dim return_table As New DataTable
        Dim af_odbc_connection1 As Odbc.OdbcConnection
        Try
            af_odbc_connection1 = get_odbc_connection(seltevan_connection)
            af_odbc_connection1.ConnectionTimeout = 999
            af_odbc_connection1.Open()
            return_table = return_odbc_catalog_tables(get_odbc_connection(seltevan_connection).ConnectionString, tabletype)
            af_odbc_connection1.Close()
            af_odbc_connection1 = Nothing
        Catch ex As Exception
            If af_odbc_connection1 IsNot Nothing Then af_odbc_connection1.Close()
            af_odbc_connection1 = Nothing
            Return return_table
        End Try
        Return return_table
    End Function
#End Region
#Region "Return_ODBC_Data"
    ''' <summary>
    ''' Delegate type that lets return_sql_server_database_names run on a thread-pool thread through
    ''' BeginInvoke and EndInvoke.
    ''' </summary>
    Private Delegate Function delegate_return_sql_server_database_names(ByVal seltevan_connection As exisf040) As DataTable

    ''' <summary>
    ''' Starts the database-name query in the background and blocks the calling thread until it
    ''' finishes. Meanwhile it steps the progress bar by 10 every 120 ms, wrapping from 100 back to
    ''' 10, and then resets the bar to 0. The result comes back through the ByRef dt.
    ''' </summary>
    Public Shared Sub background_return_sql_server_database_names(ByVal seltevan_con As exisf040, ByRef TSP As ToolStripProgressBar, ByRef dt As DataTable)
        Dim d As New delegate_return_sql_server_database_names(AddressOf return_sql_server_database_names)
        Dim i As IAsyncResult = d.BeginInvoke(seltevan_con, Nothing, Nothing)
        TSP.Value = 0
        TSP.Minimum = 0
        TSP.Maximum = 100
        Do Until i.IsCompleted
            System.Threading.Thread.Sleep(120)
            If TSP.Value = 100 Then TSP.Value = 0
            TSP.Value = TSP.Value + 10
        Loop
        TSP.Value = 0
        ' EndInvoke returns the function's DataTable. Because that function catches its own
        ' exceptions, the result is either the names or the one-row error table.
        dt = d.EndInvoke(i)
        ' Releases the wait handle that BeginInvoke created for this call.
        i.AsyncWaitHandle.Close()
    End Sub
    ''' <summary>
    ''' Lists database names on the server, logging in without a catalog. database_id &gt; 4 leaves
    ''' out the four system databases, which hold ids 1 to 4. On failure it shows the message and
    ''' returns a "name" column holding one error row, so the caller still gets a row to display.
    ''' </summary>
    Public Shared Function return_sql_server_database_names(ByVal seltevan_connection As exisf040) As DataTable
        Dim dt As New DataTable("names")
        Dim ss_connection As SqlClient.SqlConnection = Nothing
        Try
            ss_connection = get_ss_connection(seltevan_connection, True)
            ss_connection.Open()
            Dim da As New SqlDataAdapter("SELECT [name] FROM sys.databases where database_id > 4", ss_connection)
            da.Fill(dt)
            ss_connection.Close()
            Return dt
        Catch ex As Exception
            If ss_connection IsNot Nothing Then ss_connection.Close()
            MsgBox(ex.Message)
            dt.Columns.Add("name")
            Dim ls As New List(Of String)
            ls.Add("ERROR: check server name")
            dt.Rows.Add(ls.ToArray)
            Return dt
        End Try

    End Function
    ''' <summary>
    ''' Runs one table read, view read or free SQL statement ("T", "V" or "S") inside a transaction
    ''' and copies the result as strings into a DataTable named "odbc". number_of_rows 0 means all
    ''' rows. Database nulls become "N/A", and every value is turned into a string, so the column
    ''' types are lost.
    ''' </summary>
    Public Shared Function return_sql_server(ByVal seltevan_connection As exisf040, ByVal number_of_rows As Integer, ByVal testonly As Boolean) As DataTable

        Dim returndt As New DataTable("odbc")
        Dim ss_transaction As SqlClient.SqlTransaction
        Dim ss_connection As SqlClient.SqlConnection
        Try
            ss_connection = get_ss_connection(seltevan_connection, False)
            ss_connection.Open()
            ss_transaction = ss_connection.BeginTransaction
            If Not (String.IsNullOrEmpty(seltevan_connection.table_name) And CBool(seltevan_connection.ODBC_type_selection = "T")) Or Not (String.IsNullOrEmpty(seltevan_connection.sql_text.Trim) And CBool(seltevan_connection.ODBC_type_selection = "T")) Then
                Dim col_name As String
                Dim col_num As Integer
                Dim return_query As New SqlClient.SqlCommand
                return_query.CommandTimeout = 0
                Select Case seltevan_connection.ODBC_type_selection
                    Case "T"
                        return_query.Connection = ss_connection
                        ' A table read adds the NOLOCK hint; the "V" case below reads the view
                        ' without it, and "S" runs sql_text exactly as given.
                        return_query.CommandText = "SELECT * from " & seltevan_connection.table_name.Trim & " WITH (NOLOCK)"
                    Case "S"
                        return_query.Connection = ss_connection
                        return_query.CommandText = seltevan_connection.sql_text
                    Case "V"
                        return_query.Connection = ss_connection
                        return_query.CommandText = "SELECT * from " & seltevan_connection.table_name.Trim
                End Select
                If Not String.IsNullOrEmpty(return_query.CommandText.Trim) Then
                    ' SqlClient requires a command on a connection with a pending transaction to
                    ' name that transaction, or ExecuteReader throws.
                    return_query.Transaction = ss_transaction
                    Dim odbcDataReader As SqlClient.SqlDataReader = return_query.ExecuteReader()

                    Dim dt As New DataTable
                    dt = odbcDataReader.GetSchemaTable
                    ' A statement with no result set, such as an update, has no schema table: no columns.
                    If dt Is Nothing Then dt = New DataTable

                    'Find out how many columns there are
                    For rows = 0 To dt.Rows.Count - 1
                        ' Field 0 of each schema-table row is the column name. A repeat gets "-n"
                        ' suffixes until it is unique: three columns named id become "id", "id-1"
                        ' and then "id-1-2", because the third tries "id", then "id-1", then
                        ' "id-1-2".
                        col_name = dt.Rows(rows)(0).ToString
                        col_num = 1
                        Do While returndt.Columns(col_name) IsNot Nothing
                            col_name = col_name.Trim & "-" & col_num.ToString.Trim
                            col_num = col_num + 1
                        Loop
                        Dim dc As New DataColumn(col_name)
                        returndt.Columns.Add(dc)
                    Next
                    Dim row_number As Integer = 1
                    Do While odbcDataReader.Read()
                        ' row_number starts at 1 and the limit is checked after each Read. With
                        ' number_of_rows 5, rows 1 to 5 are copied, and the loop exits on the
                        ' sixth read without copying that row.
                        If number_of_rows <> 0 And row_number > number_of_rows Then Exit Do

                        Dim dt2 As New List(Of String)
                        For i = 0 To odbcDataReader.FieldCount - 1
                            ' Each value is read twice, once for the null test and once for its
                            ' text. Nulls are stored as the literal "N/A", so a real "N/A" value
                            ' cannot be told apart from a null.
                            If Not IsDBNull(odbcDataReader.GetValue(i)) Then
                                dt2.Add(odbcDataReader.GetValue(i).ToString)
                            Else
                                dt2.Add("N/A")
                            End If
                        Next
                        returndt.Rows.Add(dt2.ToArray)
                        row_number = row_number + 1
                    Loop
                    ' Cancelling before Close, only when the loop may have stopped early, spares
                    ' the reader from reading through the rows that were left.
                    If number_of_rows <> 0 Then return_query.Cancel() 'only do this in that case
                    odbcDataReader.Close()
                End If
            End If
        Catch ex As Exception
            ' Errors return as data, a one-cell table named ERROR, rather than as an exception.
            ' Callers tell failure by the table name or its column. Closing the connection rolls
            ' back its open transaction.
            If ss_connection IsNot Nothing Then ss_connection.Close()
            ' A one-cell table named ERROR, with the exception message, stands in for any failure
            ' from connecting to reading.
            Dim ErrorDt As New DataTable("ERROR")
            ErrorDt.Columns.Add("ERROR")
            Dim ls As New List(Of String)
            ls.Add(ex.Message.ToString)
            ErrorDt.Rows.Add(ls.ToArray)
            Return (ErrorDt)

        End Try

        ' A statement that returns no columns, such as an update, ends with a one-cell "Success!"
        ' table, so callers always get at least one column to show.
        If returndt Is Nothing Then
            returndt.Columns.Add("Success!")
            Dim ls As New List(Of String)
            ls.Add("Your command ran successfully!".ToString)
            returndt.Rows.Add(ls.ToArray)
        ElseIf returndt.Columns.Count = 0 Then
            returndt.Columns.Add("Success!")
            Dim ls As New List(Of String)
            ls.Add("Your command ran successfully!".ToString)
            returndt.Rows.Add(ls.ToArray)
        End If

        ' testonly rolls back whatever the statement changed, so an update can be tried and its
        ' output seen without keeping it. Otherwise the transaction is committed. A failure in
        ' either is shown in a message box, and the table is still returned.
        If testonly Then
            Try
                ss_transaction.Rollback() 'always do rollback on testonly Because if user specfied test only then obviously they don't want an update done
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        Else
            Try
                ss_transaction.Commit()
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try

        End If
        ss_connection.Close()
        ss_connection = Nothing
        Return returndt
    End Function
    ''' <summary>
    ''' ODBC version of return_sql_server with the same transaction, row limit, "N/A" and
    ''' duplicate-column rules. Here the connection timeout is 99 seconds, no command timeout or
    ''' NOLOCK hint is set, and an empty ODBC_type_selection leaves the command text empty. In that
    ''' case no query runs and the "Success!" table comes back.
    ''' </summary>
    Public Shared Function return_odbc_data(ByVal seltevan_connection As exisf040, ByVal number_of_rows As Integer, ByVal testonly As Boolean) As DataTable

        Dim returndt As New DataTable("odbc")
        Dim af_odbc_transaction As Odbc.OdbcTransaction
        Dim af_odbc_connection1 As Odbc.OdbcConnection
        Try
            af_odbc_connection1 = get_odbc_connection(seltevan_connection)
            af_odbc_connection1.ConnectionTimeout = 99
            af_odbc_connection1.Open()
            ' With a pending transaction, OdbcCommand also needs its Transaction set before it
            ' runs.
            af_odbc_transaction = af_odbc_connection1.BeginTransaction
            Dim col_name As String
            Dim col_num As Integer

            Dim return_query As New Odbc.OdbcCommand
            If Not String.IsNullOrEmpty(seltevan_connection.ODBC_type_selection) Then
                Select Case seltevan_connection.ODBC_type_selection
                    Case "T"
                        return_query.Connection = af_odbc_connection1
                        return_query.CommandText = "SELECT * from " & seltevan_connection.table_name.Trim
                    Case "S"
                        return_query.Connection = af_odbc_connection1
                        return_query.CommandText = seltevan_connection.sql_text
                    Case "V"
                        return_query.Connection = af_odbc_connection1
                        return_query.CommandText = "SELECT * from " & seltevan_connection.table_name.Trim
                End Select
            End If

            ' CommandText stays empty when the selection is blank or not T, S or V, so nothing
            ' runs and the transaction commits or rolls back with no changes.
            If Not String.IsNullOrEmpty(return_query.CommandText) Then

                return_query.Transaction = af_odbc_transaction
                Dim odbcDataReader As Odbc.OdbcDataReader = return_query.ExecuteReader()
                Dim row_number As Integer = 1
                Dim dt As New DataTable
                dt = odbcDataReader.GetSchemaTable
                ' A statement with no result set, such as an update, has no schema table: no columns.
                If dt Is Nothing Then dt = New DataTable
                'Find out how many columns there are
                For rows = 0 To dt.Rows.Count - 1
                    ' Uses the same renaming rule as return_sql_server: a repeated column name
                    ' gets "-1", "-2" and so on appended until it is unique.
                    col_name = dt.Rows(rows)(0).ToString
                    col_num = 1
                    Do While returndt.Columns(col_name) IsNot Nothing
                        col_name = col_name.Trim & "-" & col_num.ToString.Trim
                        col_num = col_num + 1
                    Loop
                    Dim dc As New DataColumn(col_name)
                    returndt.Columns.Add(dc)
                Next

                Do While odbcDataReader.Read()
                    If number_of_rows <> 0 And row_number > number_of_rows Then Exit Do

                    Dim dt2 As New List(Of String)
                    For i = 0 To odbcDataReader.FieldCount - 1
                        If Not IsDBNull(odbcDataReader.GetValue(i)) Then
                            dt2.Add(odbcDataReader.GetValue(i).ToString)
                        Else
                            dt2.Add("N/A")
                        End If
                    Next
                    returndt.Rows.Add(dt2.ToArray)
                    row_number = row_number + 1
                Loop
                If number_of_rows <> 0 Then return_query.Cancel() 'only do this in that case
                odbcDataReader.Close()
            End If
        Catch ex As Exception
            If af_odbc_connection1 IsNot Nothing Then af_odbc_connection1.Close()
            Dim ErrorDt As New DataTable("ERROR")
            ErrorDt.Columns.Add("ERROR")
            Dim ls As New List(Of String)
            ls.Add(ex.Message.ToString)
            ErrorDt.Rows.Add(ls.ToArray)
            Return (ErrorDt)
        End Try
        ' No columns means no result set or no query run, so a one-cell "Success!" table replaces
        ' the empty one.
        If returndt.Columns.Count = 0 Then
            returndt.Columns.Add("Success!")
            Dim ls As New List(Of String)
            ls.Add("Your command ran successfully!".ToString)
            returndt.Rows.Add(ls.ToArray)
        End If
        If testonly Then
            Try
                af_odbc_transaction.Rollback()
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        Else
            Try
                af_odbc_transaction.Commit()
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try

        End If
        af_odbc_connection1.Close()
        af_odbc_connection1 = Nothing
        Return returndt
    End Function
    ''' <summary>
    ''' Array version of return_sql_server. It collects a header row, then one list per data row,
    ''' and turns the lists into the returned array through util.listToArray. Header names here are
    ''' not de-duplicated. A failure returns a 1-by-2 array holding "ERROR" and the message.
    ''' </summary>
    Public Shared Function return_sql_server_array(ByVal seltevan_connection As exisf040, ByVal number_of_rows As Integer, ByVal testonly As Boolean) As String(,)
        Dim returnarr(,) As String
        Dim s_sqlTransaction As SqlClient.SqlTransaction 'transation object for updates

        ' Row 0 of dataList holds the column names and each later entry holds one data row, so the
        ' data rows start at index 1.
        Dim dataList As List(Of List(Of String)) = New List(Of List(Of String))()
        Dim s_sqlConnection As SqlClient.SqlConnection
        Try
            s_sqlConnection = get_ss_connection(seltevan_connection, False)
            s_sqlConnection.Open()
            s_sqlTransaction = s_sqlConnection.BeginTransaction

            If Not (String.IsNullOrEmpty(seltevan_connection.table_name) And CBool(seltevan_connection.ODBC_type_selection = "T")) Or Not (String.IsNullOrEmpty(seltevan_connection.sql_text.Trim) And CBool(seltevan_connection.ODBC_type_selection = "T")) Then

                Dim return_query As New SqlClient.SqlCommand
                return_query.CommandTimeout = 0
                Select Case seltevan_connection.ODBC_type_selection
                    Case "T"
                        return_query.Connection = s_sqlConnection
                        return_query.CommandText = "SELECT * from " & seltevan_connection.table_name.Trim & " WITH (NOLOCK)"
                    Case "S"
                        return_query.Connection = s_sqlConnection
                        return_query.CommandText = seltevan_connection.sql_text
                    Case "V"
                        return_query.Connection = s_sqlConnection
                        return_query.CommandText = "SELECT * from " & seltevan_connection.table_name.Trim
                End Select
                If Not String.IsNullOrEmpty(return_query.CommandText.Trim) Then
                    return_query.Transaction = s_sqlTransaction
                    Dim sqlDataReader As SqlClient.SqlDataReader = return_query.ExecuteReader()
                    Dim dt As New DataTable
                    dt = sqlDataReader.GetSchemaTable
                    ' A statement with no result set, such as an update, has no schema table: no columns.
                    If dt Is Nothing Then dt = New DataTable
                    Dim listOfHeaders As New List(Of String)
                    ReDim returnarr(0, dt.Rows.Count - 1)
                    'Find out how many columns there are
                    For rows = 0 To dt.Rows.Count - 1
                        Dim col_name As String
                        col_name = dt.Rows(rows)(0).ToString
                        listOfHeaders.Add(col_name)
                    Next
                    dataList.Add(listOfHeaders)
                    Dim row_number As Integer = 1
                    Do While sqlDataReader.Read()
                        ' Applies the same limit as return_sql_server: number_of_rows 0 reads
                        ' everything, and otherwise at most number_of_rows rows are kept.
                        If number_of_rows <> 0 And row_number > number_of_rows Then Exit Do
                        Dim rowList As New List(Of String)
                        For i = 0 To sqlDataReader.FieldCount - 1
                            If Not IsDBNull(sqlDataReader.GetValue(i)) Then
                                returnarr(returnarr.GetUpperBound(0), i) = sqlDataReader.GetValue(i).ToString
                                rowList.Add(sqlDataReader.GetValue(i).ToString)
                            Else
                                ' Nulls go into the row list as "N/A", keeping every row as long
                                ' as the header row.
                                rowList.Add("N/A")
                            End If
                        Next

                        dataList.Add(rowList)
                        row_number = row_number + 1
                    Loop
                    If number_of_rows <> 0 Then return_query.Cancel()
                    sqlDataReader.Close()
                    ' The collected lists become the array that is returned, and dataList is then
                    ' emptied and released.
                    returnarr = util.listToArray(dataList)
                    dataList.Clear()
                    dataList = Nothing
                End If
            End If

        Catch ex As Exception
            If s_sqlConnection IsNot Nothing Then s_sqlConnection.Close()
            ' A 1-by-2 array, "ERROR" then the message, is the error shape callers get back from
            ' this method.
            ReDim returnarr(0, 1)
            returnarr(0, 0) = "ERROR"
            returnarr(0, 1) = ex.Message
            Return returnarr
        End Try
        ' The transaction ends the same way as in return_sql_server: rollback for testonly and
        ' commit otherwise, with failures shown in a message box.
        If testonly Then
            Try
                s_sqlTransaction.Rollback()
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        Else
            Try
                s_sqlTransaction.Commit()
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try

        End If
        s_sqlConnection.Close()
        s_sqlConnection = Nothing

        Return returnarr
    End Function


    ''' <summary>
    ''' ODBC array version. It has the same header-row layout, row limit, "N/A" rule and error array
    ''' as return_sql_server_array, and the connection waits up to 99 seconds to open.
    ''' </summary>
    Public Shared Function return_odbc_data_array(ByVal seltevan_connection As exisf040, ByVal number_of_rows As Integer, ByVal testonly As Boolean) As String(,)
        Dim returnarr(,) As String
        Dim af_odbc_transaction As Odbc.OdbcTransaction
        Dim dataList As List(Of List(Of String)) = New List(Of List(Of String)) _
        ()
        Dim af_odbc_connection1 As Odbc.OdbcConnection
        Try
            af_odbc_connection1 = get_odbc_connection(seltevan_connection)
            af_odbc_connection1.ConnectionTimeout = 99
            af_odbc_connection1.Open()
            af_odbc_transaction = af_odbc_connection1.BeginTransaction

            If Not (String.IsNullOrEmpty(seltevan_connection.table_name) And CBool(seltevan_connection.ODBC_type_selection = "T")) Or Not (String.IsNullOrEmpty(seltevan_connection.sql_text.Trim) And CBool(seltevan_connection.ODBC_type_selection = "T")) Then
                Dim return_query As New Odbc.OdbcCommand
                ' A table read and a view read build the same SELECT here; only "S" runs sql_text
                ' as given.
                Select Case seltevan_connection.ODBC_type_selection
                    Case "T"
                        return_query.Connection = af_odbc_connection1
                        return_query.CommandText = "SELECT * from " & seltevan_connection.table_name.Trim
                    Case "S"
                        return_query.Connection = af_odbc_connection1
                        return_query.CommandText = seltevan_connection.sql_text
                    Case "V"
                        return_query.Connection = af_odbc_connection1
                        return_query.CommandText = "SELECT * from " & seltevan_connection.table_name.Trim
                End Select

                return_query.Transaction = af_odbc_transaction
                Dim odbcDataReader As Odbc.OdbcDataReader = return_query.ExecuteReader()
                Dim row_number As Integer = 1
                Dim dt As New DataTable
                ' Each row of the schema table describes one result column, and its field 0 gives
                ' the header text.
                dt = odbcDataReader.GetSchemaTable
                ' A statement with no result set, such as an update, has no schema table: no columns.
                If dt Is Nothing Then dt = New DataTable
                Dim listOfHeaders As New List(Of String)

                ReDim returnarr(0, dt.Rows.Count - 1)

                'Find out how many columns there are
                For rows = 0 To dt.Rows.Count - 1
                    Dim col_name As String
                    col_name = dt.Rows(rows)(0).ToString
                    listOfHeaders.Add(col_name)
                Next
                dataList.Add(listOfHeaders)

                Do While odbcDataReader.Read()
                    ' Stops once number_of_rows rows are kept, unless the limit is 0.
                    If number_of_rows <> 0 And row_number > number_of_rows Then Exit Do

                    Dim rowList As New List(Of String)
                    For i = 0 To odbcDataReader.FieldCount - 1
                        If Not IsDBNull(odbcDataReader.GetValue(i)) Then
                            returnarr(returnarr.GetUpperBound(0), i) = odbcDataReader.GetValue(i).ToString
                            rowList.Add(odbcDataReader.GetValue(i).ToString)

                        Else
                            rowList.Add("N/A")
                        End If
                    Next
                    dataList.Add(rowList)
                    row_number = row_number + 1
                Loop
                If number_of_rows <> 0 Then return_query.Cancel()
                odbcDataReader.Close()
                ' The header row plus every kept row become the returned array, and the list is
                ' then released.
                returnarr = util.listToArray(dataList)
                dataList.Clear()
                dataList = Nothing
            End If
        Catch ex As Exception
            If af_odbc_connection1 IsNot Nothing Then af_odbc_connection1.Close()
            ReDim returnarr(0, 1)
            returnarr(0, 0) = "ERROR"
            returnarr(0, 1) = ex.Message
            Return returnarr
        End Try
        ' No query run (no grid), or a statement with no result set (no columns), gives a single
        ' SUCCESS cell.
        If returnarr Is Nothing OrElse returnarr.GetUpperBound(1) < 0 Then
            ReDim returnarr(0, 0)
            returnarr(0, 0) = "SUCCESS!"
        End If

        ' testonly rolls back and otherwise the transaction commits, so an array preview of an
        ' update leaves the data unchanged.
        If testonly Then
            Try
                af_odbc_transaction.Rollback()
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        Else
            Try
                af_odbc_transaction.Commit()
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If

        ' The connection is closed only after the transaction ends, since the rollback or commit
        ' needs it open.
        af_odbc_connection1.Close()
        af_odbc_connection1 = Nothing

        Return returnarr
    End Function

#End Region

End Class
