''' <summary>
''' The flat-file and XML sources, read through the data layer as the program reads them, and the
''' rules the flat-file reader rests on.
''' </summary>
Public Class FlatFileTests
    ''' <summary>
    ''' Writes the text to a new, uniquely named file in the temp folder and returns its path; the
    ''' file is left behind after the test.
    ''' </summary>
    Friend Shared Function write_file(ByVal text As String, Optional ByVal extension As String = ".txt") As String
        Dim f As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString & extension)
        File.WriteAllText(f, text)
        Return f
    End Function

    ''' <summary>
    ''' Builds a comma-separated source with a double-quote qualifier. titles says whether the first
    ''' line read holds column names, and start_line is the line that reading starts at, given as
    ''' text.
    ''' </summary>
    Private Shared Function flat_connection(ByVal file_name As String, Optional ByVal titles As Boolean = True, Optional ByVal start_line As String = "1") As exisf040
        Return New exisf040 With {.type = "F"c, .file_name = file_name, .delimiter_type = ","c, .text_qualifier = """"c,
            .skip_first_record = titles, .firstLineNumberInATextFile = start_line}
    End Function

    ''' <summary>
    ''' Lines end in LF alone, and the first record's name is quoted because it contains the
    ''' delimiter.
    ''' </summary>
    Private Const people As String = "Name,City" & vbLf & """Smith, John"",Leeds" & vbLf & "Jane Doe,York" & vbLf

    <Fact>
    Public Sub Flat_file_loads_as_table_and_array_with_quoted_fields_whole()
        Dim con As exisf040 = flat_connection(write_file(people))
        Dim dt As DataTable = data_table_to_seltevan.get_data(con, 0)
        Assert.Equal({"Name", "City"}, dt.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName).ToArray)
        Assert.Equal(2, dt.Rows.Count)
        Assert.Equal("Smith, John", dt.Rows(0)(0))
        ' Row 0 of the array holds the titles, so two records give three rows; arr(2, 1) is the
        ' second record's City.
        Dim arr As String(,) = data_table_to_seltevan.get_data_array(con, 0)
        Assert.Equal(3, arr.GetLength(0))
        Assert.Equal("Name", arr(0, 0))
        Assert.Equal("Smith, John", arr(1, 0))
        Assert.Equal("York", arr(2, 1))
    End Sub

    <Fact>
    Public Sub Start_line_and_titles_decide_where_the_data_begins()
        Dim f As String = write_file("exported 2026" & vbLf & "by nobody" & vbLf & people)
        Dim titled As DataTable = data_table_to_seltevan.get_data(flat_connection(f, True, "3"), 0)
        Assert.Equal("Name", titled.Columns(0).ColumnName)
        Assert.Equal(2, titled.Rows.Count)
        ' Without titles the columns are numbered and the title line is a record.
        Dim untitled As DataTable = data_table_to_seltevan.get_data(flat_connection(f, False, "3"), 0)
        ' The first column is then named 1.
        Assert.Equal("1", untitled.Columns(0).ColumnName)
        Assert.Equal(3, untitled.Rows.Count)
        Assert.Equal("Name", untitled.Rows(0)(0))
    End Sub

    <Fact>
    Public Sub Rows_shorter_than_the_title_line_are_left_out_and_a_limit_caps_the_rows()
        Dim f As String = write_file("Name,City,Phone" & vbLf & "A,Leeds,1" & vbLf & "B,York" & vbLf & "C,Hull,3" & vbLf & "D,Bath,4" & vbLf)
        Dim con As exisf040 = flat_connection(f)
        Dim dt As DataTable = data_table_to_seltevan.get_data(con, 0)
        ' The line B,York has two fields against three titles, so it is dropped and A, C and D
        ' remain. The array adds its title row for an upper bound of 3, and a limit of 2 keeps two
        ' records.
        Assert.Equal({"A", "C", "D"}, dt.Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray)
        Assert.Equal(3, data_table_to_seltevan.get_data_array(con, 0).GetUpperBound(0))
        Assert.Equal(2, data_table_to_seltevan.get_data(con, 2).Rows.Count)
    End Sub

    <Fact>
    Public Sub Without_a_qualifier_an_empty_last_field_is_kept_and_a_failed_load_frees_the_file()
        Dim f As String = write_file("Name,City" & vbLf & "Anne Hall," & vbLf & "Jane Doe,York" & vbLf)
        Dim con As exisf040 = flat_connection(f)
        ' A Char set to Nothing is ChrW(0), so no field is qualified. The first data line's
        ' trailing comma still yields two fields, an empty City included, so that row is not
        ' dropped as short.
        con.text_qualifier = Nothing
        Assert.Equal({"Anne Hall", "Jane Doe"}, data_table_to_seltevan.get_data(con, 0).Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray)
        Assert.Equal(2, data_table_to_seltevan.get_data_array(con, 0).GetUpperBound(0))
        ' A repeated title fails the load, and the file can be written again at once.
        File.WriteAllText(f, "Name,Name" & vbLf & "A,B" & vbLf)
        Assert.Equal("ERROR", data_table_to_seltevan.get_data(con, 0).TableName)
        ' This write succeeds only if the failed load released its hold on the file.
        File.WriteAllText(f, "Name,City" & vbLf)
    End Sub

    <Fact>
    Public Sub MySplit_keeps_qualified_delimiters_and_drops_the_qualifiers()
        ' Quotes keep b,c as one field and are removed; with an empty qualifier, the line is split
        ' at every delimiter.
        Assert.Equal({"a", "b,c", "d"}, util.mySplit("a,""b,c"",d", ",", """", True))
        Assert.Equal({"a", "b", "c"}, util.mySplit("a;b;c", ";", "", True))
        ' A trailing delimiter gives no empty last item here, unlike the unqualified flat-file
        ' read above, which keeps the empty field.
        Assert.Equal({"x", "y"}, util.mySplit("x,y,", ",", """", True))
    End Sub

    <Fact>
    Public Sub Xml_written_by_a_DataTable_loads_as_table_and_array()
        Dim source As New DataTable("people")
        source.Columns.Add("Name")
        source.Columns.Add("City")
        source.Rows.Add("John Smith", "Leeds")
        source.Rows.Add("Jane Doe", "York")
        Dim f As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString & ".xml")
        source.WriteXml(f)
        Dim con As New exisf040 With {.type = "X"c, .file_name = f}
        Dim dt As DataTable = data_table_to_seltevan.get_data(con, 0)
        Assert.Equal(2, dt.Rows.Count)
        Assert.Equal("York", dt.Rows(1)("City"))
        Dim arr As String(,) = data_table_to_seltevan.get_data_array(con, 0)
        Assert.Equal("Name", arr(0, 0))
        Assert.Equal("Jane Doe", arr(2, 0))
        ' A limit gives that many records, and no empty ones past the end of the file.
        Assert.Equal(1, data_table_to_seltevan.get_data(con, 1).Rows.Count)
        ' Asking for 5 with only two records still gives an upper bound of 2: the titles plus two
        ' rows.
        Assert.Equal(2, data_table_to_seltevan.get_data_array(con, 5).GetUpperBound(0))
    End Sub
End Class
