Imports ClosedXML.Excel

''' <summary>
''' The ACL and Excel sources through the data layer.
''' </summary>
Public Class AclExcelTests
    ''' <summary>
    ''' ACL dictionary text. A ^FORMAT line maps the table file PEOPLE.FIL to the PEOPLE layout, and
    ''' each field line gives a name, type, start column counted from 1 and length. So ID is 1 to 5,
    ''' NAME is 6 to 25 and CITY is 26 to 40, which fills the 40-character record. The trailing vbLf
    ''' matters because the second test appends more lines to this text.
    ''' </summary>
    Private Shared ReadOnly dictionary As String = String.Join(vbLf, {
        "^FORMAT FIL PEOPLE TABLE PEOPLE.FIL",
        "^LAYOUT PEOPLE 40 D.T.",
        "ID ASCII 1 5",
        "NAME ASCII 6 20",
        "CITY ASCII 26 15",
        "^LAYOUT OTHER 10 D.T.",
        "X ASCII 1 10"}) & vbLf

    <Fact>
    Public Sub Acl_table_is_cut_into_the_dictionary_columns()
        ' A fresh GUID-named temp folder keeps each run's files apart.
        Dim dir As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString)).FullName
        File.WriteAllText(Path.Combine(dir, "PEOPLE.ACL"), dictionary)
        ' Two 40-character records with no line break between them. The reader must cut by record
        ' length, and the padding is trimmed from the values.
        File.WriteAllText(Path.Combine(dir, "PEOPLE.FIL"), "1    John Smith          Leeds          " & "2    Jane Doe            York           ")
        Dim con As New exisf040 With {.type = "C"c, .acl_dictionary_file_name = Path.Combine(dir, "PEOPLE.ACL"),
            .file_name = Path.Combine(dir, "PEOPLE.FIL"), .table_name = "PEOPLE.FIL"}
        Dim dt As DataTable = data_table_to_seltevan.get_data(con, 0)
        Assert.Equal({"ID", "NAME", "CITY"}, dt.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName).ToArray)
        Assert.Equal(2, dt.Rows.Count)
        Assert.Equal("Jane Doe", dt.Rows(1)("NAME"))
        ' With a limit of 1, row 0 holds the titles and row 1 the one record, so the length is 2
        ' and arr(1,2) is John Smith's CITY.
        Dim arr As String(,) = data_table_to_seltevan.get_data_array(con, 1)
        Assert.Equal(2, arr.GetLength(0))
        Assert.Equal("Leeds", arr(1, 2))
        ' A table file the dictionary does not name is reported, not read.
        con.table_name = "OTHER.FIL"
        ' OTHER has a layout but no ^FORMAT line names OTHER.FIL, so the lookup goes by table file
        ' name. The failure shows as a column named ERROR.
        Assert.Equal("ERROR", data_table_to_seltevan.get_data(con, 0).Columns(0).ColumnName)
    End Sub

    <Fact>
    Public Sub Acl_short_last_record_keeps_nothing_of_the_one_before_and_a_table_without_columns_ends()
        Dim dir As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString)).FullName
        ' Adds a table whose layout has length 0 and no field lines.
        File.WriteAllText(Path.Combine(dir, "PEOPLE.ACL"), dictionary & "^FORMAT FIL NONE TABLE NONE.FIL" & vbLf & "^LAYOUT NONE 0 D.T." & vbLf)
        ' The second record is only 7 characters long: ID "2", NAME "Jo" and no CITY at all.
        File.WriteAllText(Path.Combine(dir, "PEOPLE.FIL"), "1    John Smith          Leeds          " & "2    Jo")
        File.WriteAllText(Path.Combine(dir, "NONE.FIL"), "anything")
        Dim con As New exisf040 With {.type = "C"c, .acl_dictionary_file_name = Path.Combine(dir, "PEOPLE.ACL"),
            .file_name = Path.Combine(dir, "PEOPLE.FIL"), .table_name = "PEOPLE.FIL"}
        Dim dt As DataTable = data_table_to_seltevan.get_data(con, 0)
        ' The missing CITY must come back empty, not "Leeds" carried over from the record before.
        Assert.Equal({"2", "Jo", ""}, dt.Rows(1).ItemArray.Select(Function(v) CStr(v)).ToArray)
        ' Row 0 holds the titles, so row 2 is the short second record.
        Assert.Equal("", data_table_to_seltevan.get_data_array(con, 0)(2, 2))
        con.file_name = Path.Combine(dir, "NONE.FIL")
        con.table_name = "NONE.FIL"
        ' Each call runs in a task with a 20-second wait, so a read that never ends on the
        ' zero-length layout fails the test instead of hanging it.
        Assert.True(Threading.Tasks.Task.Run(Function() data_table_to_seltevan.get_data(con, 0)).Wait(20000))
        Assert.True(Threading.Tasks.Task.Run(Function() data_table_to_seltevan.get_data_array(con, 0)).Wait(20000))
    End Sub

    ''' <summary>
    ''' skip_first_record = True treats the first sheet row as titles. worksheet_columns is filled
    ''' from the sheet itself before the connection is used.
    ''' </summary>
    Private Shared Function excel_connection(ByVal file_name As String, ByVal sheet As String) As exisf040
        Dim con As New exisf040 With {.type = "E"c, .file_name = file_name, .worksheet = sheet, .skip_first_record = True}
        con.worksheet_columns = seltevan_excel.return_excel_columns(file_name, sheet)
        Return con
    End Function

    <Fact>
    Public Sub Xlsx_worksheet_loads_as_table_and_array()
        Dim f As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString & ".xlsx")
        Using wb As New XLWorkbook()
            wb.AddWorksheet("Other")
            Dim ws As IXLWorksheet = wb.AddWorksheet("People")
            ws.Cell(1, 1).Value = "Name" : ws.Cell(1, 2).Value = "Age"
            ws.Cell(2, 1).Value = "John Smith" : ws.Cell(2, 2).Value = 42
            ws.Cell(3, 1).Value = "Jane Doe" : ws.Cell(3, 2).Value = 37
            wb.SaveAs(f)
        End Using
        ' The sheet names come back in workbook order.
        Assert.Equal({"Other", "People"}, seltevan_excel.return_excel_workbooks(f))
        Dim con As exisf040 = excel_connection(f, "People")
        ' For this sheet's two used columns the column string is "1:2".
        Assert.Equal("1:2", con.worksheet_columns)
        Dim dt As DataTable = data_table_to_seltevan.get_data(con, 0)
        Assert.Equal({"Name", "Age"}, dt.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName).ToArray)
        Assert.Equal(2, dt.Rows.Count)
        ' The numeric cell 37 comes back as the string "37".
        Assert.Equal("37", dt.Rows(1)("Age"))
        Dim arr As String(,) = data_table_to_seltevan.get_data_array(con, 0)
        Assert.Equal("John Smith", arr(1, 0))
        ' A limit gives that many records and no empty ones after them.
        Assert.Equal(1, data_table_to_seltevan.get_data_array(con, 1).GetUpperBound(0))
        ' Without titles row 0 numbers the columns and every sheet row is a record.
        con.skip_first_record = False
        arr = data_table_to_seltevan.get_data_array(con, 0)
        ' Column titles become the numbers "1", "2" and so on, and the sheet's own title row moves
        ' down to row 1 as an ordinary record.
        Assert.Equal({"1", "Name", "John Smith", "Jane Doe"}, {arr(0, 0), arr(1, 0), arr(2, 0), arr(3, 0)})
    End Sub

    <Fact>
    Public Sub Xlsx_longer_than_one_block_keeps_its_titles_in_the_array()
        ' The sheet has one title row and 50001 data rows.
        Dim f As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString & ".xlsx")
        Using wb As New XLWorkbook()
            Dim ws As IXLWorksheet = wb.AddWorksheet("People")
            ws.Cell(1, 1).Value = "Name"
            For r As Integer = 2 To 50002
                ws.Cell(r, 1).Value = "Person " & r
            Next
            wb.SaveAs(f)
        End Using
        Dim arr As String(,) = data_table_to_seltevan.get_data_array(excel_connection(f, "People"), 0)
        Assert.Equal("Name", arr(0, 0))
        ' The last record is at index 50001 because row 0 still holds the titles.
        Assert.Equal("Person 50002", arr(50001, 0))
    End Sub

    <Fact>
    Public Sub Xls_workbook_loads_and_a_file_that_is_no_workbook_gives_the_error_table()
        ' The path is relative to the test run's working folder, and the file is in the older .xls
        ' format.
        Dim con As exisf040 = excel_connection(Path.Combine("data", "people.xls"), "People")
        Dim dt As DataTable = data_table_to_seltevan.get_data(con, 0)
        Assert.Equal(22, dt.Rows.Count)
        Assert.Equal("Mr John Smith", dt.Rows(0)("Name"))
        ' A plain text file with an .xlsx extension. Building its connection also reads its
        ' columns, and the test expects that step not to throw.
        Dim bad As exisf040 = excel_connection(FlatFileTests.write_file("not a workbook", ".xlsx"), "People")
        ' Here the error is signalled by the table name, while the ACL case checked the first
        ' column name.
        Assert.Equal("ERROR", data_table_to_seltevan.get_data(bad, 0).TableName)
    End Sub
End Class
