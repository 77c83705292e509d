Imports System.Windows.Forms

''' <summary>
''' Step two and the advanced options: the SelectColumns and AdvancedOptions windows as the main
''' window opens them, saved through their own saving paths.
''' </summary>
Public Class ColumnsTests
    ''' <summary>
    ''' Setting Checked raises CheckedChanged just as a click would, so the window's own handlers
    ''' run on each tick. The handlers that keep the options apart depend on this.
    ''' </summary>
    Private Shared Sub tick(ByVal form As Form, ByVal name As String)
        control_of(Of CheckBox)(form, name).Checked = True
    End Sub

    <Fact>
    Public Sub Saving_the_chosen_columns_fills_the_lists_and_the_main_window()
        ' The window's controls are named by column index and then role: "i" followed by
        ' "columnname", "search", "filteronly" or "match". The display box is named "i;header".
        use_flat_file(people_file("John Smith,Leeds", "Jane Doe,York"))
        Dim main As Global.DupChecker.DupChecker = main_window
        Dim sc As New SelectColumns(main)
        ' The expected headers show that the file from people_file has an Id column before the two
        ' given fields. That puts Name at column 1 and City at column 2.
        Assert.Equal({"Id", "Name", "City"}, {0, 1, 2}.Select(Function(i) control_of(Of Label)(sc, i & "columnname").Text).ToArray)
        tick(sc, "1search")
        tick(sc, "2filteronly")
        control_of(Of TextBox)(sc, "2match").Text = "L*"
        tick(sc, "1;Name")
        ' save_columns writes the choice to three places: the shared vl_columns, the shared
        ' vl_displayed_columns and the main window's LBselectedcolumns label.
        sc.save_columns()

        Dim cols = Global.DupChecker.DupChecker.vl_columns
        ' Only columns with a role are kept. Id, column 0, had nothing ticked, so it is absent.
        ' The saved list follows column order.
        Assert.Equal({"Name", "City"}, cols.Select(Function(c) c.col_name).ToArray)
        Assert.Equal({1, 2}, cols.Select(Function(c) c.col_number).ToArray)
        ' cols(1) is City, the filter-only column with its pattern. Every saved column carries
        ' changed.
        Assert.True(cols(1).filter_only AndAlso cols(1).filter_value = "L*" AndAlso cols.All(Function(c) c.changed))
        Assert.Equal("Name", Global.DupChecker.DupChecker.vl_displayed_columns.Single.col_name)
        ' Searched columns follow SEARCH. Each filter column is added as "AND name MATCHES
        ' 'pattern'".
        Assert.Equal("SEARCH Name AND City MATCHES 'L*'", control_of(Of Label)(main, "LBselectedcolumns").Text)
        ' Opened again, the window shows the choice; the box ticks every displayed column.
        Dim again As New SelectColumns(main)
        ' A new window reads the saved choice back from the shared lists.
        Assert.True(control_of(Of CheckBox)(again, "1search").Checked AndAlso control_of(Of CheckBox)(again, "2filteronly").Checked)
        tick(again, "CBalldisplayed")
        ' The all-displayed box ticks each "i;header" box, including Id, which was never chosen.
        Assert.True({0, 1, 2}.All(Function(i) control_of(Of CheckBox)(again, i & ";" & control_of(Of Label)(again, i & "columnname").Text).Checked))
    End Sub

    <Fact>
    Public Sub Search_match_only_and_filter_only_exclude_each_other()
        use_flat_file(people_file("John Smith,Leeds"))
        Dim sc As New SelectColumns(main_window)
        tick(sc, "1search")
        ' Ticking match-only clears search on the same column. Ticking filter-only then clears
        ' match-only.
        tick(sc, "1matchonly")
        Assert.False(control_of(Of CheckBox)(sc, "1search").Checked)
        tick(sc, "1filteronly")
        Assert.False(control_of(Of CheckBox)(sc, "1matchonly").Checked)
    End Sub

    <Fact>
    Public Sub Saving_advanced_options_writes_them_to_the_column_and_keeps_them_in_the_settings()
        use_flat_file(people_file("John Smith,Leeds"))
        ' AdvancedOptions builds its rows from vl_columns when it opens, so the column must be in
        ' the list first. Its controls are named by row index 0 and then the option name.
        Global.DupChecker.DupChecker.vl_columns.Add(New columns With {.col_number = 1, .col_name = "Name", .search_value = "", .changed = False})
        Dim main As Global.DupChecker.DupChecker = main_window
        Dim ao As New AdvancedOptions(main)
        tick(ao, "0remove_punctuation")
        tick(ao, "0use_phonetic")
        ' The NumericUpDown accepts -2, so its minimum reaches at least that low. A value below
        ' the minimum would throw.
        control_of(Of NumericUpDown)(ao, "0number_of_matching_caracters").Value = -2
        ' Only the ticked options become True. remove_digits stays False, and the column is marked
        ' changed.
        ao.save_options()
        Dim saved As columns = Global.DupChecker.DupChecker.vl_columns.Single
        Assert.True(saved.remove_punctuation AndAlso saved.use_phonetic AndAlso saved.changed)
        Assert.False(saved.remove_digits)
        Assert.Equal(-2, saved.number_of_matching_caracters)
        ' What was saved comes back at the next start.
        Global.DupChecker.DupChecker.vl_columns = New List(Of columns)
        answering(Function() New Global.DupChecker.DupChecker())
        Assert.True(Global.DupChecker.DupChecker.vl_columns.Single.use_phonetic)
    End Sub

    <Fact>
    Public Sub Advanced_options_without_columns_says_so()
        use_flat_file(people_file("John Smith,Leeds"))
        ' use_flat_file leaves vl_columns empty here. The window therefore shows only the notice
        ' and creates no option rows.
        Dim ao As New AdvancedOptions(main_window)
        Assert.StartsWith("No columns are selected", control_of(Of Label)(ao, "LBinfo").Text)
        Assert.Empty(control_of(Of TableLayoutPanel)(ao, "TLPoptions").Controls)
    End Sub
End Class
