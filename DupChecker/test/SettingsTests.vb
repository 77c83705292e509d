Imports System.Windows.Forms
Imports ClosedXML.Excel

''' <summary>
''' The main window's settings: saved to the registry and restored at the next start, cleared by
''' Clear all settings, and the approximation box.
''' </summary>
Public Class SettingsTests
    Private Shared Function restart() As Global.DupChecker.DupChecker
        ' A new main window loads the saved settings. answering catches any message boxes it shows
        ' while loading.
        Return answering(Function() New Global.DupChecker.DupChecker())
    End Function

    Private Shared Function checked_source(ByVal window As Global.DupChecker.DupChecker) As String
        ' Single fails unless exactly one of the seven source buttons is checked.
        Return {"RBexcel", "RBLflatfile", "RBodbc", "RBxml", "RBpostgres", "RBaccess", "RBacl"}.Single(Function(n) control_of(Of RadioButton)(window, n).Checked)
    End Function

    <Fact>
    Public Sub Each_source_type_comes_back_after_a_restart()
        Dim workbook As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString & ".xlsx")
        ' People is the second sheet, so a restored CMBworkbook showing People proves the saved
        ' sheet was used and not the first sheet.
        Using wb As New XLWorkbook()
            wb.AddWorksheet("First")
            wb.AddWorksheet("People").Cell(1, 1).Value = "Name"
            wb.SaveAs(workbook)
        End Using
        ' Each tuple holds a connection to save, the radio button that must come back checked, and
        ' the label that must show something afterwards.
        Dim sources As New List(Of Tuple(Of ZenvaTo.exisf040, String, String)) From {
            Tuple.Create(New ZenvaTo.exisf040 With {.type = "F"c, .file_name = people_file("John Smith,Leeds"), .delimiter_type = ";"c, .skip_first_record = False, .firstLineNumberInATextFile = "3"}, "RBLflatfile", "LBflatfilename"),
            Tuple.Create(New ZenvaTo.exisf040 With {.type = "E"c, .file_name = workbook, .worksheet = "People", .skip_first_record = True}, "RBexcel", "LBexcelname"),
            Tuple.Create(New ZenvaTo.exisf040 With {.type = "X"c, .file_name = "/data/people.xml"}, "RBxml", "LBxmlfile"),
            Tuple.Create(New ZenvaTo.exisf040 With {.type = "C"c, .file_name = "/data/PEOPLE.FIL", .table_name = "PEOPLE.FIL", .acl_dictionary_file_name = "/data/PEOPLE.ACL"}, "RBacl", "LBaclfilename"),
            Tuple.Create(New ZenvaTo.exisf040 With {.type = "P"c, .server = "db.example", .port = "5433", .database = "crm", .user_id = "anna", .password = "pw", .ssl = True,
                .ODBC_type_selection = "T"c, .table_name = """people"""}, "RBpostgres", "LBpgtablename"),
            Tuple.Create(New ZenvaTo.exisf040 With {.type = "O"c, .dsn = "nosuchdsn", .user_id = "bob", .ODBC_type_selection = "S"c, .sql_text = "select 1"}, "RBodbc", "LBtablename"),
            Tuple.Create(New ZenvaTo.exisf040 With {.type = "A"c, .database = "/data/crm.accdb", .ODBC_type_selection = "V"c, .table_name = "[people]"}, "RBaccess", "LBaccesstablename")}
        For Each source In sources
            Global.DupChecker.DupChecker.vl_connection = source.Item1
            ' One column is saved with each source, so its return after the restart is checked as
            ' well.
            Global.DupChecker.DupChecker.vl_columns = New List(Of columns) From {New columns With {.col_number = 0, .col_name = "Name", .search_value = ""}}
            main_window.save_settings()
            Dim window As Global.DupChecker.DupChecker = restart()
            Dim restored = Global.DupChecker.DupChecker.vl_connection
            Assert.Equal(source.Item2, checked_source(window))
            Assert.Equal(source.Item1.type, restored.type)
            ' Nothing and an empty string are treated alike, because some sources leave these
            ' fields unset.
            Assert.Equal(If(source.Item1.file_name, ""), If(restored.file_name, ""))
            Assert.Equal(If(source.Item1.database, ""), If(restored.database, ""))
            Assert.Equal(If(source.Item1.table_name, ""), If(restored.table_name, ""))
            Assert.Equal("Name", Global.DupChecker.DupChecker.vl_columns.Single.col_name)
            Assert.NotEqual("", control_of(Of Label)(window, source.Item3).Text)
            Select Case source.Item1.type
                Case "F"c
                    Assert.Equal(";"c, restored.delimiter_type)
                    Assert.True(control_of(Of RadioButton)(window, "RBsemicolon").Checked)
                    ' The flat-file start line is restored into its text box as "3".
                    Assert.Equal("3", control_of(Of TextBox)(window, "TBflatfilestartsatline").Text)
                Case "E"c
                    Assert.Equal("People", control_of(Of ComboBox)(window, "CMBworkbook").Text)
                Case "P"c
                    ' The PostgreSQL server, port, database and user come back into their text
                    ' boxes in that order, along with the SSL tick.
                    Assert.Equal({"db.example", "5433", "crm", "anna"}, {"TBserver", "TBport", "TBdatabase", "TBusername"}.Select(Function(n) control_of(Of TextBox)(window, n).Text).ToArray)
                    Assert.True(control_of(Of CheckBox)(window, "CBpgssl").Checked)
            End Select
        Next
    End Sub

    <Fact>
    Public Sub A_setting_is_saved_under_levels_that_do_not_exist_yet()
        ' A GUID makes the hive new on each run, so none of its nested levels exists before the
        ' write.
        Dim hive As String = "Test" & Guid.NewGuid.ToString("N") & "\dupchecker\"
        Dim store As New registry
        ' The write returns an empty string here even though the nested levels had to be created.
        ' Reading back "kept" shows the value is there.
        Assert.Equal("", store.write_registry_valye(hive, "_columns", "kept"))
        Assert.Equal("kept", store.read_registry_value(hive, "_columns", "0"))
    End Sub

    <Fact>
    Public Sub Clear_all_settings_leaves_a_state_that_restores_empty()
        use_flat_file(people_file("John Smith,Leeds"))
        Global.DupChecker.DupChecker.vl_columns.Add(New columns With {.col_number = 1, .col_name = "Name", .search_value = "x"})
        main_window.save_settings()
        ' The clear button's private handler is called through reflection, after the settings
        ' above were saved.
        call_private(main_window, "BTclearallsettings_Click", main_window, EventArgs.Empty)
        restart()
        Assert.Empty(Global.DupChecker.DupChecker.vl_columns)
        Assert.True(String.IsNullOrEmpty(Global.DupChecker.DupChecker.vl_connection.file_name))
        ' After the restart, the type is the unset Char, no file is set and there are no columns.
        Assert.Equal(ChrW(0), Global.DupChecker.DupChecker.vl_connection.type)
    End Sub

    <Fact>
    Public Sub The_approximation_box_keeps_to_0_to_100_and_warns_above_15()
        Dim window As Global.DupChecker.DupChecker = main_window
        Dim box As MaskedTextBox = control_of(Of MaskedTextBox)(window, "TBvalue")
        Dim warning As Timer = CType(window.GetType.GetProperty("WarningTimer", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(window), Timer)
        ' 250 is clamped to 100 in the box, and the same value goes into trackball_field.
        box.Text = "250"
        Assert.Equal("100", box.Text)
        Assert.Equal(100, Global.DupChecker.DupChecker.vl_connection.trackball_field)
        box.Text = "20"
        ' A value of 20 is above 15, so the warning timer starts. A value of 10 stops it.
        Assert.True(warning.Enabled)
        box.Text = "10"
        Assert.False(warning.Enabled)
        ' The track bar follows the box, so it moves to 10.
        Assert.Equal(10, control_of(Of TrackBar)(window, "TrBtrackbar").Value)
    End Sub
End Class
