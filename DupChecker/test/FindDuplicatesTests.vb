Imports System.Windows.Forms

''' <summary>
''' Find duplicates: FindDuplicates' own run, as the batch runner starts it, to a flat file, and
''' the rules under it.
''' </summary>
Public Class FindDuplicatesTests
    ' Two planted groups among people who are all different; a trial run writes at most five
    ' records, so the two groups fit.
    Private Shared ReadOnly people As String() = {"Alice Abbott,Hull", "Mr John Smith,Leeds", "Brian Barker,York", "Catherine Hargreaves,Bath",
        "Derek Dawson,Ely", "Jon Smyth,Leeds", "Emma Ellison,Crewe", "Kathryn Hargreaves,Bath", "Frank Fletcher,Stoke", "Grace Garrison,Poole"}

    ''' <summary>Runs find duplicates on Name and returns the groups written, as sorted name lists.</summary>
    Private Shared Function groups_found(ByVal file_name As String, ByVal threads As Integer, Optional ByVal max_records As String = "ALL",
                                         Optional ByVal city_filter As String = "") As List(Of String)
        ' use_flat_file puts a fresh connection for the file in vl_connection. The lines that
        ' follow change fields on that shared object.
        use_flat_file(file_name)
        Dim con = Global.DupChecker.DupChecker.vl_connection
        con.number_of_threads = threads
        ' This is the same approximation limit that the settings tests tie to the TBvalue box.
        con.trackball_field = 10
        ' GetTempFileName creates an empty file with a unique name. The run writes its groups into
        ' that file.
        con.output_file_name = Path.GetTempFileName()
        ' The planted pairs differ only in the ways these options smooth away. "Mr" goes with
        ' honorific removal, and the spelling differences go with phonetic coding, which the
        ' search tests show gives Catherine and Kathryn the same code.
        Global.DupChecker.DupChecker.vl_columns.Add(New columns With {.col_number = 1, .col_name = "Name", .search_value = "", .ignore_case = True,
            .remove_honorific_prefixes = True, .remove_punctuation = True, .remove_synonyms = True, .use_phonetic = True})
        ' The filter-only City column is added only when a pattern is given. With no pattern,
        ' every record is read.
        If city_filter <> "" Then Global.DupChecker.DupChecker.vl_columns.Add(New columns With {.col_number = 2, .col_name = "City", .filter_only = True, .filter_value = city_filter})
        Global.DupChecker.DupChecker.vl_displayed_columns.Add(New columns With {.col_number = 1, .col_name = "Name"})
        Dim run As New FindDuplicates(main_window)
        run.run_batch(False, max_records)
        ' Lines are "group,approximation,name"; groups are separated by blank lines.
        Dim lines = File.ReadAllLines(con.output_file_name).Skip(1).Where(Function(l) l.Contains(",")).Select(Function(l) l.Split(","c))
        ' Names are sorted inside each group and the groups are sorted too, so the result does not
        ' depend on thread order. For example, group "1" holding Mr John Smith and Jon Smyth gives
        ' "Jon Smyth|Mr John Smith".
        Return lines.GroupBy(Function(f) f(0)).Select(Function(g) String.Join("|", g.Select(Function(f) f(2)).OrderBy(Function(n) n))).OrderBy(Function(g) g).ToList
    End Function

    <Fact>
    Public Sub Planted_near_duplicates_come_out_grouped_whatever_the_threads()
        Dim f As String = people_file(people)
        Dim expected As String() = {"Catherine Hargreaves|Kathryn Hargreaves", "Jon Smyth|Mr John Smith"}
        Assert.Equal(expected, groups_found(f, 1))
        ' Splitting the same ten records over four threads must give exactly the groups found by
        ' one thread.
        Assert.Equal(expected, groups_found(f, 4))
    End Sub

    <Fact>
    Public Sub Filters_and_the_record_limit_narrow_what_is_read()
        Dim f As String = people_file(people)
        ' Of the ten cities, only Leeds matches L*. That leaves the two Smiths and drops the Bath
        ' pair.
        Assert.Equal({"Jon Smyth|Mr John Smith"}, groups_found(f, 2, city_filter:="L*"))
        ' Only the first six records are read: the second Hargreaves is left out.
        Assert.Equal({"Jon Smyth|Mr John Smith"}, groups_found(f, 2, max_records:="6"))
    End Sub

    <Fact>
    Public Sub A_column_past_the_end_of_the_rows_fails_the_run_with_its_error()
        use_flat_file(people_file(people))
        Global.DupChecker.DupChecker.vl_connection.output_file_name = Path.GetTempFileName()
        ' The rows hold three fields, indices 0 to 2, so column 5 is out of range for every row.
        Global.DupChecker.DupChecker.vl_columns.Add(New columns With {.col_number = 5, .col_name = "Phone", .search_value = ""})
        ' The shared log is cleared first, so anything in it afterwards comes from this run.
        Global.DupChecker.DupChecker.error_log.Clear()
        Call New FindDuplicates(main_window).run_batch(False, "ALL")
        ' The run does not throw out of run_batch. Its failure is found only in error_log.
        Assert.NotEmpty(Global.DupChecker.DupChecker.error_log)
    End Sub

    <Fact>
    Public Sub Excel_output_holds_the_options_the_groups_and_green_matching_columns()
        use_flat_file(people_file(people))
        Dim con = Global.DupChecker.DupChecker.vl_connection
        ' Setting output_to to "E" sends the groups to a workbook instead of the delimited text
        ' read by groups_found.
        con.output_to = "E"c
        con.trackball_field = 10
        con.output_file_name = Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString & ".xls")
        Global.DupChecker.DupChecker.vl_columns.Add(New columns With {.col_number = 1, .col_name = "Name", .search_value = "", .ignore_case = True,
            .remove_honorific_prefixes = True, .remove_synonyms = True, .use_phonetic = True})
        Global.DupChecker.DupChecker.vl_displayed_columns.Add(New columns With {.col_number = 1, .col_name = "Name"})
        Global.DupChecker.DupChecker.vl_displayed_columns.Add(New columns With {.col_number = 2, .col_name = "City"})
        Dim run As New FindDuplicates(main_window)
        run.run_batch(True, "ALL")
        Using book As New ClosedXML.Excel.XLWorkbook(New FileStream(con.output_file_name, FileMode.Open, FileAccess.Read))
            Dim sheet = book.Worksheet(1)
            Assert.Equal("Method 2", sheet.Cell(1, 1).GetString())
            ' The option lines come first in the sheet. The header row is found by "Group#" in its
            ' first cell, and everything below it is group data.
            Dim header = sheet.RowsUsed().First(Function(r) r.Cell(1).GetString() = "Group#")
            Dim rows = sheet.RowsUsed().Where(Function(r) r.RowNumber > header.RowNumber).ToList
            ' Column 3 holds Name. The four planted names appear and no others.
            Assert.Equal({"Catherine Hargreaves", "Jon Smyth", "Kathryn Hargreaves", "Mr John Smith"}, rows.Select(Function(r) r.Cell(3).GetString()).OrderBy(Function(n) n).ToArray)
            Assert.Equal(2, rows.Select(Function(r) r.Cell(1).GetString()).Distinct.Count)
            Dim green As ClosedXML.Excel.XLColor = ClosedXML.Excel.XLColor.FromArgb(0, 255, 0)
            ' Only the searched column, Name, is filled green. City is displayed but not searched,
            ' so its cells are not.
            Assert.True(rows.All(Function(r) r.Cell(3).Style.Fill.BackgroundColor.Equals(green) AndAlso Not r.Cell(4).Style.Fill.BackgroundColor.Equals(green)))
        End Using
    End Sub

    <Fact>
    Public Sub The_window_shows_the_saved_output_choices_and_saves_them_back()
        use_flat_file(people_file("John Smith,Leeds"))
        Global.DupChecker.DupChecker.vl_connection.output_delimiter = " "c
        ' These values are set before the window opens, so the window must show them. TBthreads is
        ' a masked box, so its text is trimmed of padding.
        Global.DupChecker.DupChecker.vl_connection.number_of_threads = 1
        Dim window As New FindDuplicates(main_window)
        Assert.True(control_of(Of RadioButton)(window, "RBspace").Checked)
        Assert.Equal("1", control_of(Of MaskedTextBox)(window, "TBthreads").Text.Trim)
        ' The save button's private handler is called through reflection. The restart that follows
        ' reloads what it wrote.
        call_private(window, "GNBsavesettings_Click", window, EventArgs.Empty)
        answering(Function() New Global.DupChecker.DupChecker())
        Assert.Equal(" "c, Global.DupChecker.DupChecker.vl_connection.output_delimiter)
        Assert.Equal(1, Global.DupChecker.DupChecker.vl_connection.number_of_threads)
        ' A delimiter never saved starts as Tab, the one the window shows.
        Global.DupChecker.DupChecker.vl_connection.output_delimiter = ChrW(0)
        main_window.save_settings()
        answering(Function() New Global.DupChecker.DupChecker())
        Assert.True(control_of(Of RadioButton)(New FindDuplicates(main_window), "RBtab").Checked)
        Assert.Equal(ControlChars.Tab, Global.DupChecker.DupChecker.vl_connection.output_delimiter)
    End Sub

    <Fact>
    Public Sub Rows_are_ordered_by_one_column_ignoring_case_and_keeping_equal_rows_in_order()
        Dim rows As String(,) = {{"Name"}, {"smith"}, {"Adams"}, {"Smith"}, {"baker"}}
        Dim indices As Integer() = {1, 2, 3, 4}
        ' The comparer orders row indices by column 0 of the array. Row 0, the header, is not
        ' among the indices. Without case, Adams (2) and baker (4) come before smith (1) and Smith
        ' (3), and the equal pair keeps the order 1 then 3.
        Array.Sort(indices, New rectangularComparer(rows, 0))
        Assert.Equal({2, 4, 1, 3}, indices)
    End Sub
End Class
