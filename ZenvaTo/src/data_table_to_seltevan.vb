' Picks a data reader by the connection's one-letter type code and returns what it read, either as
' a DataTable from get_data or as a two-dimensional string array from get_data_array. Both methods
' map the same codes to the same readers: O, A and P go to the ODBC reader, S to the SQL Server
' reader, E to Excel, F and X to flat-file and XML readers, and C to the ACL readers.
' background_get_data runs get_data on a pool thread and polls it until it finishes. The remaining
' helpers serialize a table to XML text, replace control characters with spaces, and gzip a
' string.
Imports System
Imports System.IO
Imports System.Data
Imports System.Data.SqlClient
Imports System.Text
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.Resources
Imports System.Data.Odbc
Imports System.Xml

Public Class data_table_to_seltevan


    Public Delegate Function async_get_database_tables(ByVal seltevan_con As exisf040) As DataTable

    Public Delegate Function async_return_odbc_schema_tables(ByVal seltevan_con As exisf040, ByVal tabletype As String) As DataTable

    Private Delegate Function get_data_background(ByVal seltevan_con As exisf040, ByVal number_of_records As Integer, _
                ByVal step_number As Integer, ByVal testonly As Boolean) As DataTable

    ''' <summary>
    ''' An unrecognized type code falls through the Select and returns the new, column-less
    ''' DataTable. step_number has no effect on the result. For C, the connection's table_name is
    ''' passed as the file name that is looked up in the ACL dictionary.
    ''' </summary>
    Public Shared Function get_data(ByVal seltevan_con As exisf040, ByVal number_of_records As Integer, Optional ByVal step_number As Integer = 2, _
    Optional ByVal testonly As Boolean = True) As DataTable
        Dim dt As New DataTable

        Select Case seltevan_con.type
            Case "E"
                dt = seltevan_excel.return_excel_data(seltevan_con.file_name, seltevan_con.worksheet, seltevan_con.worksheet_columns, _
                                          seltevan_con.skip_first_record, number_of_records)
            Case "F"
                dt = flatfile.return_ff_data(seltevan_con.file_name, seltevan_con.skip_first_record, seltevan_con.delimiter_type, _
                                          seltevan_con.text_qualifier, number_of_records, seltevan_con.firstLineNumberInATextFile)
            Case "O"
                dt = seltevan_odbc.return_odbc_data(seltevan_con, number_of_records, testonly)
            Case "A"
                dt = seltevan_odbc.return_odbc_data(seltevan_con, number_of_records, testonly)
            Case "S"
                dt = seltevan_odbc.return_sql_server(seltevan_con, number_of_records, testonly)
            Case "P"
                dt = seltevan_odbc.return_odbc_data(seltevan_con, number_of_records, testonly)
            Case "X"
                dt = flatfile.return_xml_data(seltevan_con.file_name, number_of_records)
            Case "C"
                dt = acl.return_acl_data(seltevan_con.file_name, seltevan_con.table_name, seltevan_con.acl_dictionary_file_name, number_of_records)
        End Select
        Return dt

    End Function

    ''' <summary>
    ''' Runs get_data on a pool thread while the calling thread moves the bar, and hands its table
    ''' back in dt.
    ''' </summary>
    Public Shared Sub background_get_data(ByVal seltevan_con As exisf040, ByRef TSP As ToolStripProgressBar, ByRef dt As DataTable, ByVal number_of_records As Integer, _
                ByVal step_number As Integer, ByVal testonly As Boolean)
        ' BeginInvoke is given no callback or state, so completion is found only by polling
        ' IsCompleted below.
        Dim d As New get_data_background(AddressOf get_data)
        Dim Callink As IAsyncResult = d.BeginInvoke(seltevan_con, number_of_records, step_number, testonly, Nothing, Nothing)
        TSP.Minimum = 0
        TSP.Maximum = 100
        TSP.Value = 0
        ' The calling thread is held here until the read finishes. The bar advances 10 every 120
        ' ms and wraps: after ten ticks it reaches 100, and the next tick resets it to 0 and then
        ' sets it to 10.
        While Not Callink.IsCompleted
            Threading.Thread.Sleep(120)
            If TSP.Value = 100 Then
                TSP.Value = 0
            End If
            TSP.Value = TSP.Value + 10
        End While
        TSP.Value = 0
        ' EndInvoke returns get_data's table through the ByRef dt and rethrows any exception
        ' raised on the pool thread. Closing the wait handle afterwards releases it.
        dt = d.EndInvoke(Callink)
        Callink.AsyncWaitHandle.Close()
    End Sub

    ''' <summary>
    ''' Uses the same type-code mapping as get_data, but an unknown code returns Nothing rather than
    ''' an empty table.
    ''' </summary>
    Public Shared Function get_data_array(ByVal seltevan_con As exisf040, ByVal number_of_records As Integer, Optional ByVal step_number As Integer = 2, Optional ByVal testonly As Boolean = True) As String(,)
        Select Case seltevan_con.type
            Case "E"
                Return seltevan_excel.return_excel_data_array(seltevan_con.file_name, seltevan_con.worksheet, seltevan_con.worksheet_columns, seltevan_con.skip_first_record, number_of_records)
            Case "F"
                Return flatfile.return_ff_data_array(seltevan_con.file_name, seltevan_con.skip_first_record, seltevan_con.delimiter_type, seltevan_con.text_qualifier, number_of_records, seltevan_con.firstLineNumberInATextFile)
            Case "O"
                Return seltevan_odbc.return_odbc_data_array(seltevan_con, number_of_records, testonly)
            Case "A"
                Return seltevan_odbc.return_odbc_data_array(seltevan_con, number_of_records, testonly)
            Case "S"
                Return seltevan_odbc.return_sql_server_array(seltevan_con, number_of_records, testonly)
            Case "P"
                Return seltevan_odbc.return_odbc_data_array(seltevan_con, number_of_records, testonly)
            Case "X"
                Return flatfile.return_xml_data_array(seltevan_con.file_name, number_of_records)
            Case "C"
                Return acl.return_acl_data_array(seltevan_con.file_name, seltevan_con.table_name, seltevan_con.acl_dictionary_file_name, number_of_records)
            Case Else
                Return Nothing
        End Select

    End Function

    Public Shared Function table_to_stringxml(ByVal dt As DataTable) As String
        Try
            ' The table is exported to XML format.
            Dim sampleStringWriter As StringWriter = New StringWriter
            ' WriteSchema puts the column schema ahead of the rows, so the text can be read back
            ' into a table with the same columns. If anything throws, the Catch is empty and the
            ' function ends with no Return, which yields Nothing.
            dt.WriteXml(sampleStringWriter, XmlWriteMode.WriteSchema)
            Dim str As String = sampleStringWriter.ToString
            Return str
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' The outer Trim runs only once, before any replacement. A control character at either end
    ''' therefore stays as a space: "a" &amp; vbTab &amp; "b" becomes "a b", but "a" &amp; vbTab
    ''' becomes "a ". Carriage returns and line feeds are also covered by the 0 to 31 pass.
    ''' </summary>
    Public Shared Function TrimALL(ByVal TextIN As String, ByVal NonPrints As Boolean) As String
        Dim vtemp1 As String = Microsoft.VisualBasic.Trim(TextIN)
        If NonPrints Then
            While InStr(vtemp1, vbCrLf) > 0
                vtemp1 = Replace(vtemp1, vbCrLf, " ")
            End While
            While InStr(vtemp1, vbTab) > 0
                vtemp1 = Replace(vtemp1, vbTab, " ")
            End While
            For vcount As Integer = 0 To 31
                While InStr(vtemp1, Chr(vcount)) > 0
                    vtemp1 = Replace(vtemp1, Chr(vcount), " ")
                End While
            Next
            For vcount As Integer = 127 To 255
                While InStr(vtemp1, Chr(vcount)) > 0
                    vtemp1 = Replace(vtemp1, Chr(vcount), " ")
                End While
            Next
        End If
        Return vtemp1
    End Function


    ''' <summary>
    ''' Gzips the UTF-8 bytes of the input into memory and returns the compressed bytes, or Nothing
    ''' if an exception is caught.
    ''' </summary>
    Public Shared Function compress_string(ByVal instr As String) As Byte()

        Try

            ' Input as byte array.
            Dim b_in As Byte() = System.Text.Encoding.UTF8.GetBytes(instr)
            instr = TrimALL(instr.Trim(), True)
            ' Compress.
            Dim zip As IO.Compression.GZipStream
            Dim counter1 As Integer = 0
            Dim ms As New IO.MemoryStream()

            ' With leaveOpen set to False, closing the GZipStream flushes the final block and
            ' closes the MemoryStream. zip.Close must therefore come before ms.ToArray, which
            ' still works on a closed MemoryStream.
            zip = New IO.Compression.GZipStream(ms, IO.Compression.CompressionMode.Compress, False)
            zip.Write(b_in, 0, b_in.Length)
            zip.Close()

            ' Load compressed data into byte array.
            Dim b_out As Byte() = ms.ToArray
            Return b_out
        Catch ex As Exception


        End Try
    End Function


End Class
