Public Class FlatFileTests
    Private Shared Function write_file(ByVal text As String) As String
        Dim f As String = Path.GetTempFileName()
        File.WriteAllText(f, text)
        Return f
    End Function

    Private Shared Function flat_connection(ByVal file_name As String) As exisf040
        Return New exisf040 With {.type = "F"c, .file_name = file_name, .delimiter_type = ","c, .text_qualifier = """"c,
            .skip_first_record = True, .firstLineNumberInATextFile = "1"}
    End Function

    <Fact>
    Public Sub Get_data_reads_a_flat_file_with_titles_and_quoted_fields()
        Dim con As exisf040 = flat_connection(write_file("Name,City" & vbLf & """Smith, John"",Leeds" & vbLf & "Jane Doe,York" & vbLf))
        Dim dt As DataTable = data_table_to_seltevan.get_data(con, 0)
        Assert.Equal({"Name", "City"}, dt.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName).ToArray)
        Assert.Equal(2, dt.Rows.Count)
        Assert.Equal("Smith, John", dt.Rows(0)(0))
        Assert.Equal("York", dt.Rows(1)(1))
    End Sub
End Class
