#Region "Imports"

Imports System
Imports System.IO
Imports System.Data
Imports System.Data.SqlClient
Imports System.Text
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.Resources
Imports System.Data.Odbc
#End Region


Public Class acl

    Private Delegate Function return_acl_table_names_delegate(ByVal acl_dict_file_name As String) As List(Of acl_class)


    ''' <summary>
    ''' Scans the dictionary for the "^" line containing LAYOUT whose second field equals tablename,
    ''' then collects one column from each following line with numeric third and fourth fields. If
    ''' the table is not found, an empty list is returned.
    ''' </summary>
    Public Shared Function return_acl_columns(ByVal tablename As String, ByVal dictionary As String) As List(Of acl_column_class)

        'this function reads the columns from dictionary for a given tablename

        Dim lst_acl_columns = New List(Of acl_column_class)
        Dim dictionary_reader As StreamReader
        Dim tmp As String
        Dim record_counter = 0
        Dim layout_found As Boolean

        dictionary_reader = New StreamReader(dictionary)

        layout_found = False
        record_counter = 0
        ' Blank lines are skipped before anything else, so they never end a layout.
        Do Until dictionary_reader.EndOfStream
            tmp = dictionary_reader.ReadLine
            If String.IsNullOrEmpty(tmp) Then
                Continue Do
            End If

            record_counter = record_counter + 1
            If layout_found = True Then
                'remove_consecutive_blanks function first removes all consecutive blanks
                'then removes one blank from the beginning of the line if exists
                'then does an LTRIM and RTRIM on the line
                tmp = util.remove_consecutive_blanks(tmp)
                'now build an array by breaking the string with blank
                Dim als = Split(tmp, " ")
                'there will be minimum 4 elements ...
                'if _layout_data. table will be ... 
                'column-name columndescription  number1  number2 
                'else 
                'column-name number1 number2
                'if there are less than 4 element then just skip this line
                Dim number_of_elements As Integer = als.Count
                ' A line with fewer than four fields ends the whole scan, not just this line, so
                ' no later columns are read.
                If number_of_elements < 4 Then
                    Exit Do
                End If
                'if it is _layout_ data then the starting and ending positions are in 3 and 4 elements
                'which are als(2) and als(3)

                If IsNumeric(als(2)) = True And _
                        IsNumeric(als(3)) = True Then
                    ' A line whose third or fourth field is not numeric is passed over without
                    ' ending the scan.
                    Dim tmp_acl_column As New acl_column_class

                    tmp_acl_column.acl_column_name = als(0)
                    tmp_acl_column.acl_starting_position = CInt(als(2))
                    ' return_acl_data adds this value to the record width and reads this many
                    ' characters for the column, so it acts as the field length.
                    tmp_acl_column.acl_ending_position = CInt(als(3))
                    lst_acl_columns.Add(tmp_acl_column)
                End If
            End If
            ' This check runs before the LAYOUT test below. On the table's own header line
            ' layout_found is still False, so the scan carries on, and the next "^" line ends it.
            If (tmp.Substring(0, 1) = "^" And layout_found = True) Then
                'that was the last line for the required table in the dictionary
                Exit Do
            End If

            If tmp.Contains("LAYOUT") And tmp.Substring(0, 1) = "^" Then
                'this is the first line of the schema for the required table
                If layout_found = True Then
                    'second layout of the required table.. exit
                    Exit Do
                End If
                tmp = util.remove_consecutive_blanks(tmp)
                Dim als = util.mySplit(tmp, " ", """", True)
                ' This is an exact, case-sensitive match on the trimmed second field, and
                ' tablename is compared as given.
                If als(1).Trim = tablename Then
                    layout_found = True
                End If
            End If

        Loop
        dictionary_reader.Close()
        Return lst_acl_columns
    End Function

    ''' <summary>
    ''' Collects every "^" line containing FORMAT that has more than four fields. Duplicates are all
    ''' kept, and callers use the first entry whose file name matches.
    ''' </summary>
    Public Shared Function return_acl_table_names(ByVal acl_dict_file_name As String) As List(Of acl_class)


        ''' <summary>
        '''this function takes ACL dictinary name as the input 
        ''' and returns list acl data structure with table_names and table_file_names
        ''' Each line in the aCL dictionary may or many not contain FORMAT_DATA
        ''' if the line contains FORMAT_DATA, then the line splitted by blank will have
        ''' minimum 5 elements. If format_data then the tuoch 
        '''1 is format_data
        '''2 is file name (fil)
        '''3 is keyword <for>
        '''4 is table_name (in quotation)
        '''5 is keyword <table>
        '''6 is file name of the table (in quotation)
        ''' </summary>
        Dim dictionary_reader As New StreamReader(acl_dict_file_name)
        Dim tmp As String
        Dim lst_tables As New List(Of acl_class)

        Do Until dictionary_reader.EndOfStream
            tmp = dictionary_reader.ReadLine
            If String.IsNullOrEmpty(tmp) Then
                Continue Do
            End If
            ' Blanks are collapsed before the "^" test, as in return_acl_columns.
            tmp = util.remove_consecutive_blanks(tmp)


            If tmp.Contains("FORMAT") And tmp.Substring(0, 1) = "^" Then
                Dim als = util.mySplit(tmp, " ", """", True)
                If als.Count > 4 Then
                    Dim new_in_name As New acl_class
                    ' The third field is taken as the table name and the fifth as the file name.
                    new_in_name.table_name = als(2)
                    new_in_name.table_file_name = als(4)
                    lst_tables.Add(new_in_name)
                End If

            End If
        Loop

        dictionary_reader.Close()

        Return lst_tables

    End Function


    ''' <summary>
    ''' Reads a fixed-width file with no record separators. Each record is the sum of the column
    ''' widths, read straight after the previous one, so a line break in the file is read as data.
    ''' </summary>
    Public Shared Function return_acl_data(ByVal filname_with_dir As String, ByVal filename As String, ByVal acl_dictionary As String, ByVal number_of_records As Integer) As DataTable
        'returns the data as data table for a given fil or in file 
        Dim dt As New DataTable
        Dim lst_acl_columns As List(Of acl_column_class)
        Dim lst_acl_tables As List(Of acl_class)
        Dim entry As String
        Dim fil_reader As StreamReader
        Dim record_buffer As Char()
        Dim starting_position As Integer
        Dim acl_table_name As String
        Dim record_counter As Integer

        Try
            Dim row As DataRow

            lst_acl_tables = return_acl_table_names(acl_dictionary)
            ' Both names are trimmed before comparing. An unknown file gives a one-column ERROR
            ' table rather than an exception.
            If Not lst_acl_tables.Any(Function(p) p.table_file_name.Trim = filename.Trim) Then
                dt = return_error_table("ERROR: This .fil - " & filename.Trim & " is not defined in the ACL dictionary")
                GoTo go_back
            End If

            starting_position = 1
            ' The Any check above guarantees a match, so FirstOrDefault is not Nothing here. With
            ' duplicate entries the first one wins.
            acl_table_name = lst_acl_tables.FirstOrDefault(Function(p) p.table_file_name.Trim = filename.Trim).table_name.Trim
            lst_acl_columns = return_acl_columns(acl_table_name, acl_dictionary)


            'The code below calculates the length of the record and creates columns in datatable
            Dim length_of_each_record As Integer = 0
            ' For example, columns of width 5 and 10 give 15 characters per record.
            For Each acl_col In lst_acl_columns
                Dim datcol As New DataColumn(acl_col.acl_column_name)
                dt.Columns.Add(datcol)
                length_of_each_record += acl_col.acl_ending_position
            Next


            fil_reader = New StreamReader(filname_with_dir)
            ' ReDim with an upper bound allocates one extra element, which Read never fills.
            ReDim record_buffer(length_of_each_record)
            record_counter = 0
            Dim record_text As String
            Dim char_index As Integer
            While Not fil_reader.EndOfStream
                ' Cleared first, so a short last record keeps nothing of the one before it. With
                ' no columns the width is 0, nothing is read and the loop ends.
                Array.Clear(record_buffer, 0, record_buffer.Length)
                If fil_reader.Read(record_buffer, 0, length_of_each_record) = 0 Then Exit While

                record_text = New String(record_buffer)
                record_text = Encoding.ASCII.GetString(Encoding.Unicode.GetBytes(record_buffer))

                Dim lst As New List(Of String)
                starting_position = 1
                For Each acl_col In lst_acl_columns
                    entry = ""
                    For char_index = starting_position - 1 To starting_position - 1 + acl_col.acl_ending_position - 1
                        ' Characters with code 0 are left out, so unfilled buffer slots add
                        ' nothing to the value.
                        If Asc(record_buffer(char_index)) > 0 Then
                            entry = entry & record_buffer(char_index)
                        End If
                    Next
                    lst.Add(entry.Trim)
                    ' With widths 5 and 10, the first field covers indices 0 to 4 and the second
                    ' covers 5 to 14.
                    starting_position = starting_position + acl_col.acl_ending_position
                Next

                row = dt.Rows.Add(lst.ToArray)
                record_counter = record_counter + 1

                lst.Clear()
                lst = Nothing
                ' A full collection is forced every 10,000 records.
                If record_counter Mod 10000 = 0 Then
                    GC.Collect()
                    GC.WaitForPendingFinalizers()
                End If

                ' Zero means no limit. The check follows the add, so exactly number_of_records
                ' rows are kept.
                If record_counter = number_of_records And number_of_records <> 0 Then
                    Exit While
                End If
            End While

            fil_reader.Close()
           
        Catch ex As Exception
            ' Any failure discards the rows read so far and returns the one-column ERROR table.
            If fil_reader IsNot Nothing Then fil_reader.Close()
            dt = return_error_table(ex.Message)
        End Try
go_back:

        Return dt

    End Function

    ''' <summary>
    ''' Reads the same way as return_acl_data, but the first row of the result holds the column
    ''' names and each later row holds one record. The array has one more row than records read.
    ''' </summary>
    Public Shared Function return_acl_data_array(ByVal filname_with_dir As String, ByVal filename As String, ByVal acl_dictionary As String, ByVal number_of_records As Integer) As String(,)
        'returns the data as a string array for a given fil or in file 
        Dim str_array As String(,)
        Dim lst_acl_columns As List(Of acl_column_class)
        Dim lst_acl_tables As List(Of acl_class)
        Dim entry As String
        Dim fil_reader As StreamReader
        Dim record_buffer As Char()
        Dim starting_position As Integer
        Dim acl_table_name As String
        Dim record_counter As Integer
        Dim namearray = New List(Of List(Of String))
        Dim number_of_acl_columns As Integer
        Dim number_of_acl_rows As Integer
        Try

            lst_acl_tables = return_acl_table_names(acl_dictionary)
            Dim list_of_column_names = New List(Of String)
            If Not lst_acl_tables.Any(Function(p) p.table_file_name.Trim = filename.Trim) Then
                ' This has the same shape as return_error_array: one row with "ERROR" and then the
                ' message.
                ReDim str_array(0, 1)
                str_array(0, 0) = "ERROR"
                str_array(0, 1) = "ERROR: This .fil - " & filename.Trim & " is not defined in the ACL dictionary"
                Return str_array
            End If

            Dim row_id As Integer
            starting_position = 1
            row_id = 1
            acl_table_name = lst_acl_tables.FirstOrDefault(Function(p) p.table_file_name.Trim = filename.Trim).table_name.Trim
            lst_acl_columns = return_acl_columns(acl_table_name, acl_dictionary)

            Dim length_of_each_record As Integer = 0
            number_of_acl_columns = 0
            For Each acl_col In lst_acl_columns
                list_of_column_names.Add(acl_col.acl_column_name)
                number_of_acl_columns = number_of_acl_columns + 1
                length_of_each_record += acl_col.acl_ending_position
            Next
            ' The header row goes in first, and its length sets the array's column count below.
            namearray.Add(list_of_column_names)

            fil_reader = New StreamReader(filname_with_dir)
            ReDim record_buffer(length_of_each_record)
            record_counter = 0
            number_of_acl_columns = 1
            While Not fil_reader.EndOfStream
                ' As in return_acl_data: no stale characters, and no endless loop at width 0.
                Array.Clear(record_buffer, 0, record_buffer.Length)
                If fil_reader.Read(record_buffer, 0, length_of_each_record) = 0 Then Exit While
                starting_position = 1
                number_of_acl_columns = 0
                Dim lst As New List(Of String)
                For Each acl_col In lst_acl_columns
                    entry = ""
                    For char_index = starting_position - 1 To starting_position - 1 + acl_col.acl_ending_position - 1
                        If Asc(record_buffer(char_index)) > 0 Then
                            entry = entry & record_buffer(char_index)
                        End If
                    Next
                    lst.Add(entry.Trim)
                    starting_position = starting_position + acl_col.acl_ending_position
                    number_of_acl_columns = number_of_acl_columns + 1

                Next

                namearray.Add(lst)
                record_counter = record_counter + 1
                If record_counter Mod 10000 = 0 Then
                    GC.Collect()
                    GC.WaitForPendingFinalizers()
                End If

                If record_counter = number_of_records And number_of_records <> 0 Then
                    Exit While
                End If
                number_of_acl_rows = number_of_acl_rows + 1

            End While
            If namearray.Count = 0 Then
                ReDim str_array(0, 0)
                str_array(0, 0) = "EMPTY"
                Return str_array
            End If

            ' Every data row was built from the same column list as the header, so all rows fit
            ' this width.
            ReDim str_array(0 To namearray.Count - 1, 0 To namearray.FirstOrDefault.Count - 1)
            number_of_acl_rows = 0
            For Each lst In namearray
                number_of_acl_columns = 0
                For Each cname In lst
                    If String.IsNullOrEmpty(cname) Then cname = ""
                    str_array(number_of_acl_rows, number_of_acl_columns) = cname

                    number_of_acl_columns = number_of_acl_columns + 1
                Next
                number_of_acl_rows = number_of_acl_rows + 1
            Next

            namearray.Clear()
            namearray = Nothing

            fil_reader.Close()

        Catch ex As Exception
            ' On failure the rows read are dropped and the 1-by-2 error array is returned.
            If fil_reader IsNot Nothing Then fil_reader.Close()
            str_array = return_error_array(ex.Message)
        End Try

        Return str_array
    End Function

    ''' <summary>
    ''' Returns one row of two cells: the marker "ERROR", then the message.
    ''' </summary>
    Public Shared Function return_error_array(ByVal errorstring As String) As String(,)
        Dim str_array As String(,)

        ReDim str_array(0, 1)
        str_array(0, 0) = "ERROR"
        str_array(0, 1) = errorstring

        Return str_array
    End Function

    ''' <summary>
    ''' Returns one column named ERROR, holding the message in a single row.
    ''' </summary>
    Public Shared Function return_error_table(ByVal errorstring As String) As DataTable
        Dim dt As New DataTable
        Dim new_col As DataColumn
        Dim row As DataRow
        Dim lst = New List(Of String)

        new_col = New DataColumn("ERROR")
        dt.Columns.Add(new_col)
        lst.Add(errorstring)
        row = dt.Rows.Add(lst.ToArray)
        Return dt

    End Function

End Class
