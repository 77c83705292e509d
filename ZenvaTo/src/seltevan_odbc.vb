' Lists the machine's ODBC data source names through the native driver manager, builds SQL Server
' (SqlClient) and ODBC connections from an exisf040 settings object, and runs schema lookups and
' queries over them. Each query method follows the same path: build and open a connection, begin a
' transaction, pick the command text from ODBC_type_selection ("T", "S" or "V"), read rows as
' strings with "N/A" for nulls, then roll back when testonly is set or commit otherwise. Results
' come back as a DataTable or a 2-D string array, and a failure is returned in the same shape as
' an ERROR result instead of being thrown. The two connection builders are the shared entry point
' for every other data method.
Imports System.Data.Odbc

Public Class seltevan_odbc


#Region "ODBC stuff"
  ''' <summary>
  ''' Native call that returns one data source per call: it writes the name and description into
  ''' caller-supplied string buffers and reports the real lengths through pcbDSN and pcbDescription,
  ''' so the buffers must be filled beforehand and trimmed afterwards.
  ''' </summary>
  Private Declare Function SQLDataSources Lib "ODBC32.DLL" (ByVal henv As Int32, ByVal fDirection As Int16,
                 ByVal szDSN As String, ByVal cbDSNMax As Int16,
                 ByRef pcbDSN As Int16, ByVal szDescription As String,
                 ByVal cbDescriptionMax As Int16,
                                                           ByRef pcbDescription As Int16) As Int16
  ''' <summary>
  ''' Allocates an ODBC environment handle into env; -1 is the standard ODBC error return that
  ''' callers test for.
  ''' </summary>
  Private Declare Function SQLAllocEnv Lib "ODBC32.DLL" (ByRef env As Int32) As Int16
  ''' <summary>
  ''' Releases the handle from SQLAllocEnv; both enumeration methods call it once after their loop
  ''' ends.
  ''' </summary>
  Private Declare Function SQLFreeEnv Lib "ODBC32.DLL" (ByVal env As Int32) As Int16

  ''' <summary>
  ''' Each enumeration loop runs while the last call returned this value; any other return, such as
  ''' the no-data code after the last entry, ends it.
  ''' </summary>
  Const SQL_SUCCESS As Integer = 0
  ''' <summary>
  ''' Asks the driver manager for the entry after the previous one on the same handle.
  ''' </summary>
  Const SQL_FETCH_NEXT As Integer = 1

  ''' <summary>
  ''' Prints to the console each data source whose description starts with the nine-character
  ''' "Pervasive" prefix, as a name line, a driver line and a blank line.
  ''' </summary>
  Public Shared Sub pervasive_dsn_test()
    Dim henv As Int32
    Dim szDSN As String
    Dim cbDSN As Int16
    Dim szDesc As String
    Dim cbDesc As Int16 ' count of char bytes avail at szDesc
    ' i starts at 0, which equals SQL_SUCCESS, so the loop below runs at least once.
    Dim i As Int16

    'allocate a handle to environment variable
    If SQLAllocEnv(henv) = -1 Then
      'error allocating handle
      Exit Sub
    End If

    'loop through the datasources

    While i = SQL_SUCCESS

      'Initialize variables to be passed
      szDSN = Space(1024)
      ' Buffers are padded to 1024 characters to match the 1024 maximum passed with them, because
      ' the native call writes into the string's memory.
      szDesc = Space(1024)

      'passing dsn and description
      i = SQLDataSources(henv, SQL_FETCH_NEXT, szDSN, 1024, cbDSN, szDesc,
      1024, cbDesc)

      'cleanup left over garbage
      szDSN = Left(szDSN, cbDSN)
      ' Cuts both strings to the lengths reported by the call, dropping the unused padding.
      szDesc = Left(szDesc, cbDesc)

      'display DSN name on the console
      If szDSN <> Space(cbDSN) AndAlso
      Left(szDesc, 9) = "Pervasive" Then

        ' A name made only of spaces, as an untouched buffer would be, is not printed.
        Console.WriteLine("DSN Name: " & szDSN)
        Console.WriteLine("Driver Name: " & szDesc)
        Console.WriteLine("")
      End If
    End While
    ' Frees the handle once the loop has stopped on a non-success return.
    SQLFreeEnv(henv)
    Console.WriteLine()
  End Sub
  ''' <summary>
  ''' Returns each distinct data source name the driver manager reports, in the order reported; if
  ''' the handle cannot be allocated the list comes back empty.
  ''' </summary>
  Public Shared Function GetUserSystemDSN() As List(Of String)
    Dim ds As New List(Of String)
    'Following variables are used to get DSN name
    Dim henv As Int32
    Dim szDSN As String
    Dim cbDSN As Int16
    Dim szDesc As String
    Dim cbDesc As Int16 ' count of char bytes avail at szDesc
    ' i defaults to 0 (SQL_SUCCESS), so the first fetch always runs.
    Dim i As Int16

    'allocate a handle to environment variable
    If SQLAllocEnv(henv) = -1 Then
      'error allocating handle
      Return ds
    End If

    'loop through the datasources
    While i = SQL_SUCCESS

      'Initialize variables to be passed
      szDSN = Space(1024)
      ' Same 1024-character buffer sizing as the console method, matching the maximum lengths
      ' passed below.
      szDesc = Space(1024)

      'passing dsn and description
      i = SQLDataSources(henv, SQL_FETCH_NEXT, szDSN, 1024, cbDSN, szDesc,
      1024, cbDesc)


      'cleanup left over garbage
      szDSN = Left(szDSN, cbDSN)
      ' Trimmed to the reported lengths so list entries carry no padding.
      szDesc = Left(szDesc, cbDesc)

      'Check if DSN name is empty
      If szDSN <> Space(cbDSN) Then
        'add to list
        If Not ds.Any(Function(p) p.Trim = szDSN) Then
          ' Added only when no existing entry, trimmed, equals this name, so each name appears
          ' once.
          ds.Add(szDSN)
        End If

      End If
    End While
    ' The handle is freed before returning, whatever the number of names found.
    SQLFreeEnv(henv)
    Return ds
  End Function
  ''' <summary>
  ''' Builds an unopened SQL Server connection: user id and password when integrated is false,
  ''' Windows integrated security when true, a 10-second connect timeout, and trimmed field values.
  ''' Example: server "SRV " with integrated set and database "db" gives "Data Source=SRV;Persist
  ''' Security Info=False;Integrated Security=true;Connect Timeout=10;Initial Catalog=db".
  ''' </summary>
  Public Shared Function get_ss_connection(ByVal seltevan_connection As exisf040,
                                  Optional ByVal ignore_database As Boolean = False) As SqlClient.SqlConnection
    Dim ss_connection As New SqlClient.SqlConnection
    If Not seltevan_connection.integrated Then
      ss_connection.ConnectionString = "Data Source=" & seltevan_connection.server.Trim & ";uid=" & seltevan_connection.user_id.Trim & ";pwd=" & seltevan_connection.password.Trim & ";Connect Timeout=10"
    Else
      ss_connection.ConnectionString = "Data Source=" & seltevan_connection.server.Trim & ";Persist Security Info=False;Integrated Security=true;Connect Timeout=10"
    End If
    ' ignore_database leaves out Initial Catalog, so the login's default database is used.
    If Not ignore_database Then ss_connection.ConnectionString &= ";Initial Catalog=" & seltevan_connection.database.Trim


    Return ss_connection

  End Function
  ''' <summary>
  ''' Builds an unopened ODBC connection chosen by type. "O" uses the named data source and adds Uid
  ''' and Pwd only when both are non-blank. "P" uses a driver string with server, port, database and
  ''' credentials. "A" treats database as the file path with the fixed user Admin. Any other type
  ''' returns the empty connection created first, with no connection string.
  ''' </summary>
  Public Shared Function get_odbc_connection(ByVal seltevan_connection As exisf040) As OdbcConnection
    Dim odbc_connection As New OdbcConnection
    If seltevan_connection.type = "O" Then
      odbc_connection = New OdbcConnection("dsn=" & seltevan_connection.dsn.Trim)
      If Not String.IsNullOrEmpty(seltevan_connection.password.Trim) AndAlso Not String.IsNullOrEmpty(seltevan_connection.user_id.Trim) Then
        odbc_connection.ConnectionString = odbc_connection.ConnectionString.Trim & ";Uid=" & seltevan_connection.user_id.Trim & ";Pwd=" & seltevan_connection.password.Trim
      End If
    ElseIf seltevan_connection.type = "P" Then
      odbc_connection = New OdbcConnection("Driver={PostgreSQL Unicode};Server=" & seltevan_connection.server.Trim & ";Port=" + seltevan_connection.port.Trim + ";Database=" & seltevan_connection.database.Trim & ";uid=" & seltevan_connection.user_id.Trim & ";Pwd=" & seltevan_connection.password.Trim)
      ' SSL options are appended after the base string, so they come last in the connection
      ' string.
      If seltevan_connection.ssl Then
        odbc_connection.ConnectionString = odbc_connection.ConnectionString.Trim & ";SSL=true;sslmode=require;"
      End If
    ElseIf seltevan_connection.type = "A" Then
      odbc_connection = New OdbcConnection("Driver={Microsoft Access Driver (*.mdb, *.accdb)};Dbq=" & seltevan_connection.database.Trim & "; Uid=Admin;Pwd=" & seltevan_connection.password.Trim & ";")

      If seltevan_connection.ssl Then
        odbc_connection.ConnectionString = odbc_connection.ConnectionString.Trim & ";SSL=true;sslmode=require;"
      End If
    End If
    Return odbc_connection
  End Function

  ''' <summary>
  ''' Returns the ODBC schema collection named by tabletype, such as the driver's tables collection.
  ''' Any failure, including failing to open, is swallowed and an empty DataTable is returned.
  ''' </summary>
  Public Shared Function return_odbc_schema_tables(ByVal seltevan_connection As exisf040, ByVal tabletype As String) As DataTable
    Dim odbc_connection As OdbcConnection
    Dim myDT As New DataTable
    Try
      odbc_connection = get_odbc_connection(seltevan_connection)
      ' A long login timeout in seconds for slow data sources; it must be set before Open to take
      ' effect.
      odbc_connection.ConnectionTimeout = 999
      odbc_connection.Open()

      myDT = odbc_connection.GetSchema(tabletype)
      odbc_connection.Close()
      odbc_connection = Nothing
    Catch ex As Exception
      odbc_connection = Nothing
    End Try
    Return myDT
  End Function
  ''' <summary>
  ''' Lists SQL Server tables or views from INFORMATION_SCHEMA.TABLES. The friendly names "tables"
  ''' and "views" are mapped to the TABLE_TYPE values; any other text is upper-cased and matched as
  ''' given. Errors yield an empty DataTable.
  ''' </summary>
  Public Shared Function return_ss_schema_tables(ByVal seltevan_connection As exisf040, ByVal tabletype As String) As DataTable
    Dim mySA As SqlClient.SqlDataAdapter
    Dim ss_connection As SqlClient.SqlConnection
    Dim myDT As New DataTable
    Try
      ss_connection = get_ss_connection(seltevan_connection)
      If tabletype = "tables" Then tabletype = "BASE TABLE"
      If tabletype = "views" Then tabletype = "VIEW"

      ss_connection.Open()
      ' The table type goes in as a parameter, and NOLOCK reads the catalog without waiting on
      ' shared locks.
      mySA = New SqlClient.SqlDataAdapter("select  * from    INFORMATION_SCHEMA.TABLES   WITH (NOLOCK)  WHERE TABLE_TYPE = @table_type", ss_connection)
      mySA.SelectCommand.Parameters.AddWithValue("@table_type", tabletype.ToUpper)
      ' A timeout of 0 lets the catalog query run without a time limit.
      mySA.SelectCommand.CommandTimeout = 0
      mySA.Fill(myDT)
      ss_connection.Close()
      ss_connection = Nothing
    Catch ex As Exception
      ss_connection = Nothing
    End Try
    Return myDT
  End Function
  ''' <summary>
  ''' Same steps as return_odbc_schema_tables: GetSchema on an ODBC connection, with an empty table
  ''' on any failure.
  ''' </summary>
  Public Shared Function return_access_schema_tables(ByVal seltevan_connection As exisf040, ByVal tabletype As String) As DataTable
    Dim odbc_connection As OdbcConnection
    Dim myDT As New DataTable
    Try
      odbc_connection = get_odbc_connection(seltevan_connection)
      odbc_connection.ConnectionTimeout = 999
      odbc_connection.Open()
      myDT = odbc_connection.GetSchema(tabletype)
      odbc_connection.Close()
      odbc_connection = Nothing
    Catch ex As Exception
      odbc_connection = Nothing
    End Try
    Return myDT
  End Function
  ''' <summary>
  ''' Runs the configured table, view or SQL text on SQL Server and returns every value as text.
  ''' Column names come from the reader's schema, and rows are capped by number_of_rows, where 0
  ''' means no cap. The transaction is rolled back when testonly is true and committed otherwise.
  ''' </summary>
  Public Shared Function return_sql_server(ByVal seltevan_connection As exisf040,
                                           ByVal number_of_rows As Integer,
                                           ByVal testonly As Boolean) As DataTable
    Dim mydt As New DataTable("odbc")
    Dim ss_connection As SqlClient.SqlConnection
    Dim trans As SqlClient.SqlTransaction
    Try
      ss_connection = get_ss_connection(seltevan_connection)
      ss_connection.Open()

      ' Every statement, including updates in "S" text, runs inside this transaction, so testonly
      ' can undo its effects.
      trans = ss_connection.BeginTransaction
      'excecute sql now

      If seltevan_connection.ODBC_type_selection <> "T" Or (Not String.IsNullOrEmpty(seltevan_connection.table_name) Or Not String.IsNullOrEmpty(seltevan_connection.sql_text)) Then
        Dim counter As Integer
        Dim tmp_column_name As String
        Dim s_mycommand As New SqlClient.SqlCommand
        s_mycommand.CommandTimeout = 0
        ' A selection other than "T", "S" or "V" leaves CommandText empty, and the check below
        ' then skips execution.
        Select Case seltevan_connection.ODBC_type_selection
          Case "T"
            s_mycommand.Connection = ss_connection
            ' Only the table case adds NOLOCK; the view case builds the same select without it.
            s_mycommand.CommandText = "SELECT * from " & seltevan_connection.table_name.Trim & " WITH (NOLOCK)"
          Case "S"
            s_mycommand.Connection = ss_connection
            s_mycommand.CommandText = seltevan_connection.sql_text
          Case "V"
            s_mycommand.Connection = ss_connection
            s_mycommand.CommandText = "SELECT * from " & seltevan_connection.table_name.Trim
        End Select
        If Not String.IsNullOrEmpty(s_mycommand.CommandText.Trim) Then
          'excecute sql now
          s_mycommand.Transaction = trans
          Dim srdr As SqlClient.SqlDataReader = s_mycommand.ExecuteReader()
          Dim schemadatatable As New DataTable
          schemadatatable = srdr.GetSchemaTable
          ' A statement with no result set, such as an update, has no schema table: no columns.
          If schemadatatable Is Nothing Then schemadatatable = New DataTable
          ' Column names are taken from the first schema column. Repeats get a numbered suffix:
          ' two "id" columns become "id" and "id-1", and a third becomes "id-1-2", because the
          ' suffix is added to the name already changed.
          For i = 0 To schemadatatable.Rows.Count - 1
            tmp_column_name = schemadatatable.Rows(i).Item(0).ToString
            counter = 1
            While mydt.Columns(tmp_column_name) IsNot Nothing
              tmp_column_name = tmp_column_name.Trim & "-" & counter.ToString.Trim
              counter += 1
            End While
            Dim col As New DataColumn(tmp_column_name)
            mydt.Columns.Add(col)
          Next


          'loop per record return in number set in GUI
          Dim record_counter As Integer = 1
          While srdr.Read()
            ' With number_of_rows 5, rows 1 to 5 are added; the sixth Read succeeds and then
            ' exits, so that row is read but not kept.
            If number_of_rows <> 0 And record_counter > number_of_rows Then Exit While
            Dim values As New List(Of String)
            For c = 0 To srdr.FieldCount - 1
              Dim tmp_value As String
              ' Values are stored as strings, with database nulls as the text "N/A", so every
              ' column is text.
              If Not IsDBNull(srdr.GetValue(c)) Then
                tmp_value = srdr.GetValue(c).ToString
                values.Add(tmp_value)
              Else
                values.Add("N/A")
              End If
            Next

            mydt.Rows.Add(values.ToArray)
            record_counter += 1
          End While
          'stop processing right here
          If number_of_rows <> 0 Then
            ' Cancels the command after an early stop so closing the reader need not drain the
            ' rows left on the server.
            s_mycommand.Cancel()
          End If
          srdr.Close()

        End If
      End If
    Catch ex As Exception
      ' Errors come back as data, not as an exception: a table named ERROR with one ERROR column
      ' holding the message. Closing the connection rolls back its open transaction.
      If ss_connection IsNot Nothing Then ss_connection.Close()
      Dim error_message As New DataTable("ERROR")
      error_message.Columns.Add("ERROR")
      Dim values As New List(Of String)
      values.Add(ex.Message.ToString)
      error_message.Rows.Add(values.ToArray)
      Return error_message
    End Try
    If mydt Is Nothing Then
      mydt.Columns.Add("Success!")
      Dim values As New List(Of String)
      values.Add("Your command ran successfully!".ToString)
      mydt.Rows.Add(values.ToArray)
    ElseIf mydt.Columns.Count = 0 Then
      ' When no columns were produced, for example after an update, the caller gets a one-cell
      ' table headed "Success!".
      mydt.Columns.Add("Success!")
      Dim values As New List(Of String)
      values.Add("Your command ran successfully!".ToString)
      mydt.Rows.Add(values.ToArray)
    End If
    ' With testonly the statement has already run, and rollback undoes it. Rollback or commit
    ' errors show in a message box, and the table is still returned.
    If testonly Then
      Try
        trans.Rollback()

      Catch ex As Exception
        MsgBox(ex.Message)
      End Try

    Else
      Try
        trans.Commit()
      Catch ex As Exception
        MsgBox(ex.Message)
      End Try

    End If
    ss_connection.Close()
    ss_connection = Nothing
    Return mydt
  End Function


  ''' <summary>
  ''' Delegate whose signature matches return_sql_server_database_names.
  ''' </summary>
  Private Delegate Function delegate_return_sql_server_database_names(seltevan_connection As exisf040) As DataTable
  ''' <summary>
  ''' ODBC counterpart of return_sql_server with the same flow and result shapes. It uses a
  ''' 99-second login timeout, no command timeout setting, no NOLOCK hint and no empty-command
  ''' check.
  ''' </summary>
  Public Shared Function return_odbc_data(ByVal seltevan_connection As exisf040,
                                          ByVal number_of_rows As Integer,
                                          ByVal testonly As Boolean) As DataTable
    Dim mydt As New DataTable("odbc")
    Dim odbc_connection As OdbcConnection
    Dim trans As OdbcTransaction
    Try
      odbc_connection = get_odbc_connection(seltevan_connection)
      odbc_connection.ConnectionTimeout = 99
      odbc_connection.Open()

      trans = odbc_connection.BeginTransaction
      'excecute sql now
      If Not (String.IsNullOrEmpty(seltevan_connection.table_name) And seltevan_connection.ODBC_type_selection = "T") Or Not (String.IsNullOrEmpty(seltevan_connection.sql_text.Trim) And seltevan_connection.ODBC_type_selection = "T") Then
        Dim counter As Integer

        Dim tmp_column_name As String
        Dim record_counter As Integer = 1
        Dim s_mycommand As New OdbcCommand
        Select Case seltevan_connection.ODBC_type_selection
          Case "T"
            s_mycommand.Connection = odbc_connection
            s_mycommand.CommandText = "SELECT * from " & seltevan_connection.table_name.Trim
          Case "S"
            s_mycommand.Connection = odbc_connection
            s_mycommand.CommandText = seltevan_connection.sql_text
          Case "V"
            s_mycommand.Connection = odbc_connection
            s_mycommand.CommandText = "SELECT * from " & seltevan_connection.table_name.Trim
        End Select

        'excecute sql now
        s_mycommand.Transaction = trans
        Dim srdr As OdbcDataReader = s_mycommand.ExecuteReader()


        Dim schemadatatable As New DataTable
        schemadatatable = srdr.GetSchemaTable
        ' A statement with no result set, such as an update, has no schema table: no columns.
        If schemadatatable Is Nothing Then schemadatatable = New DataTable
        For i = 0 To schemadatatable.Rows.Count - 1
          tmp_column_name = schemadatatable.Rows(i).Item(0).ToString
          counter = 1
          ' Same duplicate-name numbering as the SQL Server version: "id", then "id-1", then
          ' "id-1-2".
          While mydt.Columns(tmp_column_name) IsNot Nothing
            tmp_column_name = tmp_column_name.Trim & "-" & counter.ToString.Trim
            counter += 1
          End While
          Dim col As New DataColumn(tmp_column_name)
          mydt.Columns.Add(col)
        Next


        'loop per record return in number set in GUI
        While srdr.Read()
          ' number_of_rows 0 reads everything; otherwise the row after the cap is read and
          ' discarded before exiting.
          If (number_of_rows <> 0 And record_counter > number_of_rows) Then Exit While
          Dim values As New List(Of String)
          For c = 0 To srdr.FieldCount - 1
            Dim tmp_value As String
            If Not IsDBNull(srdr.GetValue(c)) Then
              tmp_value = srdr.GetValue(c).ToString
              values.Add(tmp_value)
            Else
              values.Add("N/A")
            End If
          Next

          mydt.Rows.Add(values.ToArray)
          record_counter += 1
        End While
        'stop processing right here
        If number_of_rows <> 0 Then
          ' Cancel stops the remaining results once rows were capped.
          s_mycommand.Cancel()
        End If
        srdr.Close()

      End If
    Catch ex As Exception
      ' Errors are returned as an ERROR table holding the message. Closing the connection discards
      ' its open transaction.
      If odbc_connection IsNot Nothing Then odbc_connection.Close()
      Dim error_message As New DataTable("ERROR")
      error_message.Columns.Add("ERROR")
      Dim values As New List(Of String)
      values.Add(ex.Message.ToString)
      error_message.Rows.Add(values.ToArray)
      Return error_message
    End Try
    ' No columns, such as after a statement without a result set, gives the one-cell "Success!"
    ' table.
    If mydt.Columns.Count = 0 Then
      mydt.Columns.Add("Success!")
      Dim values As New List(Of String)
      values.Add("Your command ran successfully!".ToString)
      mydt.Rows.Add(values.ToArray)
    End If
    ' Rollback under testonly or commit otherwise; failures are only shown in a message box.
    If testonly Then
      Try
        trans.Rollback()

      Catch ex As Exception
        MsgBox(ex.Message)
      End Try

    Else
      Try
        trans.Commit()
      Catch ex As Exception
        MsgBox(ex.Message)
      End Try

    End If
    odbc_connection.Close()
    odbc_connection = Nothing

    Return mydt
  End Function
  ''' <summary>
  ''' SQL Server query like return_sql_server, but returns a 2-D string array: the first list row
  ''' holds the column names and each later row one record. The rows are turned into the array by
  ''' util.listToArray. Errors come back as one row: "ERROR" followed by the message.
  ''' </summary>
  Public Shared Function return_sql_server_array(ByVal seltevan_connection As exisf040,
                                           ByVal number_of_rows As Integer,
                                           ByVal testonly As Boolean) As String(,)
    Dim str(,) As String
    Dim ss_connection As SqlClient.SqlConnection
    Dim trans As SqlClient.SqlTransaction
    Try
      ss_connection = get_ss_connection(seltevan_connection)
      ss_connection.Open()
      Dim mylist2D = New List(Of List(Of String))
      trans = ss_connection.BeginTransaction
      'excecute sql now
      If Not (String.IsNullOrEmpty(seltevan_connection.table_name) And seltevan_connection.ODBC_type_selection = "T") Or Not (String.IsNullOrEmpty(seltevan_connection.sql_text.Trim) And seltevan_connection.ODBC_type_selection = "T") Then

        Dim tmp_column_name As String

        Dim s_mycommand As New SqlClient.SqlCommand
        s_mycommand.CommandTimeout = 0
        Select Case seltevan_connection.ODBC_type_selection
          Case "T"
            s_mycommand.Connection = ss_connection
            s_mycommand.CommandText = "SELECT * from " & seltevan_connection.table_name.Trim & " WITH (NOLOCK)"
          Case "S"
            s_mycommand.Connection = ss_connection
            s_mycommand.CommandText = seltevan_connection.sql_text
          Case "V"
            s_mycommand.Connection = ss_connection
            s_mycommand.CommandText = "SELECT * from " & seltevan_connection.table_name.Trim
        End Select
        If Not String.IsNullOrEmpty(s_mycommand.CommandText.Trim) Then
          'excecute sql now
          s_mycommand.Transaction = trans
          Dim srdr As SqlClient.SqlDataReader = s_mycommand.ExecuteReader()
          Dim schemadatatable As New DataTable
          schemadatatable = srdr.GetSchemaTable
          ' A statement with no result set, such as an update, has no schema table: no columns.
          If schemadatatable Is Nothing Then schemadatatable = New DataTable
          Dim column_names As New List(Of String)
          ' Sizes str as one row with a slot per column; it is replaced by the converted list once
          ' reading ends.
          ReDim str(0, schemadatatable.Rows.Count - 1)
          For i = 0 To schemadatatable.Rows.Count - 1
            tmp_column_name = schemadatatable.Rows(i).Item(0).ToString
            column_names.Add(tmp_column_name)
          Next
          ' Column names go in first, so row 0 of the result is the header and data starts at row
          ' 1.
          mylist2D.Add(column_names)

          'loop per record return in number set in GUI
          Dim record_counter As Integer = 1
          While srdr.Read()
            ' number_of_rows 0 means no cap; otherwise the loop stops after that many data rows.
            If (number_of_rows <> 0 And record_counter > number_of_rows) Then Exit While
            Dim values As New List(Of String)
            For c = 0 To srdr.FieldCount - 1
              Dim tmp_value As String
              If Not IsDBNull(srdr.GetValue(c)) Then
                tmp_value = srdr.GetValue(c).ToString
                str(str.GetUpperBound(0), c) = tmp_value
                values.Add(tmp_value)
              Else
                values.Add("N/A")
              End If
            Next

            mylist2D.Add(values)
            record_counter += 1
          End While
          'stop processing right here
          If number_of_rows <> 0 Then
            ' After a capped read the command is cancelled before the reader closes.
            s_mycommand.Cancel()
          End If
          srdr.Close()

          str = util.listToArray(mylist2D)
          mylist2D.Clear()
          mylist2D = Nothing

        End If
      End If
    Catch ex As Exception
      If ss_connection IsNot Nothing Then ss_connection.Close()
      ' The error result is one row of two cells: "ERROR", then the exception message.
      ReDim str(0, 1)
      str(0, 0) = "ERROR"
      str(0, 1) = ex.Message
      Return str
    End Try
    ' Rollback under testonly, commit otherwise, with failures shown in a message box and the
    ' array still returned.
    If testonly Then
      Try
        trans.Rollback()

      Catch ex As Exception
        MsgBox(ex.Message)
      End Try

    Else
      Try
        trans.Commit()
      Catch ex As Exception
        MsgBox(ex.Message)
      End Try

    End If
    ss_connection.Close()
    ss_connection = Nothing
    Return str
  End Function
  ''' <summary>
  ''' ODBC counterpart of return_sql_server_array: a header row of column names, then data rows with
  ''' "N/A" for nulls, converted by util.listToArray, and errors as an "ERROR" and message row.
  ''' </summary>
  Public Shared Function return_odbc_data_array(ByVal seltevan_connection As exisf040,
                                          ByVal number_of_rows As Integer,
                                          ByVal testonly As Boolean) As String(,)
    Dim str(,) As String
    Dim odbc_connection As OdbcConnection
    Dim trans As OdbcTransaction
    Try
      odbc_connection = get_odbc_connection(seltevan_connection)
      odbc_connection.ConnectionTimeout = 99
      odbc_connection.Open()

      Dim mylist2D = New List(Of List(Of String))
      trans = odbc_connection.BeginTransaction
      'excecute sql now
      If Not (String.IsNullOrEmpty(seltevan_connection.table_name) And seltevan_connection.ODBC_type_selection = "T") Or Not (String.IsNullOrEmpty(seltevan_connection.sql_text.Trim) And seltevan_connection.ODBC_type_selection = "T") Then

        Dim tmp_column_name As String
        Dim record_counter As Integer = 1
        Dim s_mycommand As New OdbcCommand
        Select Case seltevan_connection.ODBC_type_selection
          Case "T"
            s_mycommand.Connection = odbc_connection
            s_mycommand.CommandText = "SELECT * from " & seltevan_connection.table_name.Trim
          Case "S"
            s_mycommand.Connection = odbc_connection
            s_mycommand.CommandText = seltevan_connection.sql_text
          Case "V"
            s_mycommand.Connection = odbc_connection
            s_mycommand.CommandText = "SELECT * from " & seltevan_connection.table_name.Trim
        End Select

        'excecute sql now
        s_mycommand.Transaction = trans
        Dim srdr As OdbcDataReader = s_mycommand.ExecuteReader()


        Dim schemadatatable As New DataTable
        schemadatatable = srdr.GetSchemaTable
        ' A statement with no result set, such as an update, has no schema table: no columns.
        If schemadatatable Is Nothing Then schemadatatable = New DataTable
        Dim column_names As New List(Of String)

        ReDim str(0, schemadatatable.Rows.Count - 1)
        For i = 0 To schemadatatable.Rows.Count - 1
          tmp_column_name = schemadatatable.Rows(i).Item(0).ToString
          column_names.Add(tmp_column_name)

        Next
        mylist2D.Add(column_names)
        'loop per record return in number set in GUI

        While srdr.Read()
          ' The cap counts data rows only; the header row added above is not counted.
          If (number_of_rows <> 0 And record_counter > number_of_rows) Then Exit While
          Dim values As New List(Of String)
          For c = 0 To srdr.FieldCount - 1
            Dim tmp_value As String
            If Not IsDBNull(srdr.GetValue(c)) Then
              tmp_value = srdr.GetValue(c).ToString
              str(str.GetUpperBound(0), c) = tmp_value
              values.Add(tmp_value)
            Else
              values.Add("N/A")
            End If
          Next

          mylist2D.Add(values)
          record_counter += 1
        End While
        'stop processing right here
        If number_of_rows <> 0 Then
          ' Stops the remaining results once the row cap was reached.
          s_mycommand.Cancel()
        End If
        srdr.Close()

        str = util.listToArray(mylist2D)
        mylist2D.Clear()
        mylist2D = Nothing

      End If
    Catch ex As Exception
      If odbc_connection IsNot Nothing Then odbc_connection.Close()
      ' The error array has one row and two columns, read as "ERROR" and the message.
      ReDim str(0, 1)
      str(0, 0) = "ERROR"
      str(0, 1) = ex.Message
      Return str
    End Try
    ' No query run (no grid), or a statement with no result set (no columns), gives the single
    ' SUCCESS! cell.
    If str Is Nothing OrElse str.GetUpperBound(1) < 0 Then
      ReDim str(0, 0)
      str(0, 0) = "SUCCESS!"
    End If
    ' testonly rolls back whatever the statement changed; otherwise it is committed, and failures
    ' only raise a message box.
    If testonly Then
      Try
        trans.Rollback()

      Catch ex As Exception
        MsgBox(ex.Message)
      End Try

    Else
      Try
        trans.Commit()
      Catch ex As Exception
        MsgBox(ex.Message)
      End Try

    End If
    odbc_connection.Close()
    odbc_connection = Nothing
    Return str
  End Function

  ''' <summary>
  ''' Lists database names on a server for selection. It connects without Initial Catalog
  ''' (ignore_database set), so no database has to be chosen yet, and it returns the rows whose dbid
  ''' is above 6.
  ''' </summary>
  Public Shared Function return_sql_server_database_names(ByVal seltevan_connection As exisf040) As DataTable
    Dim dt As New DataTable("names")
    Dim mySA As SqlClient.SqlDataAdapter
    Try
      Dim ss_connection As SqlClient.SqlConnection = get_ss_connection(seltevan_connection, True)
      ss_connection.Open()
      mySA = New SqlClient.SqlDataAdapter("SELECT [name] FROM master.dbo.sysdatabases WHERE dbid > 6 ", ss_connection)
      mySA.Fill(dt)
      ss_connection.Close()
      Return dt
    Catch ex As Exception
      ' On failure the message is shown and the table gets the same single "name" column as on
      ' success, holding one "ERROR: check server name" row, so callers can list it like a real
      ' result.
      MsgBox(ex.Message)
      dt.Columns.Add("name")
      Dim values As New List(Of String)
      values.Add("ERROR: check server name")
      dt.Rows.Add(values.ToArray)
      Return dt
    End Try

  End Function
#End Region
End Class
