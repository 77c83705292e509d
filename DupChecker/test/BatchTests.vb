Imports System.Windows.Forms

''' <summary>
''' Batch mode: what the batch window writes for the batch runner.
''' </summary>
Public Class BatchTests
    <Fact>
    Public Sub Create_batch_writes_the_bat_the_three_line_ini_and_the_folders()
        use_flat_file(people_file("John Smith,Leeds", "Jon Smyth,Leeds"))
        Global.DupChecker.DupChecker.vl_columns.Add(New columns With {.col_number = 1, .col_name = "Name", .search_value = ""})
        Global.DupChecker.DupChecker.vl_displayed_columns.Add(New columns With {.col_number = 2, .col_name = "City"})
        ' Each run gets a fresh folder under the temp path, so files written by earlier runs
        ' cannot satisfy the existence checks below.
        Dim folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString)).FullName
        Dim batch As New FindDuplicatesBatch(main_window)
        ' A first batch takes the interactive output choices and shows them.
        Assert.True(control_of(Of RadioButton)(batch, "RBflatfile").Checked AndAlso control_of(Of RadioButton)(batch, "RBcomma").Checked)
        Assert.Equal("1", control_of(Of MaskedTextBox)(batch, "TBthreads").Text.Trim)
        control_of(Of RadioButton)(batch, "RBsemicolon").Checked = True
        control_of(Of TextBox)(batch, "TBmaxrecs").Text = "500"
        ' An output file of its own, in a folder whose name has a space.
        control_of(Of CheckBox)(batch, "CBoverridefileinbatchmode").Checked = True
        ' Sets the private batch_output_filename field directly, pointing it at a subfolder whose
        ' name contains a space.
        batch.GetType.GetField("batch_output_filename", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(batch, Path.Combine(folder, "my results", "out.txt"))
        Dim messages As New List(Of String)
        ' The helper answers the run-now question with No and gives "nightly run.bat" as the save
        ' path; messages collects every prompt text shown.
        answering(Function() call_private(batch, "GNBbatchmode_Click", batch, EventArgs.Empty), messages, DialogResult.No, Path.Combine(folder, "nightly run.bat"))

        Assert.Equal({"Do you want to execute your .bat command now?"}, messages)
        ' The space in the chosen name becomes an underscore in the written file name, and the ini
        ' name follows it.
        Dim bat As String() = File.ReadAllLines(Path.Combine(folder, "nightly_run.bat"))
        Assert.Equal("CD /D " & folder, bat(0))
        ' The third line carries the 500 typed into TBmaxrecs, and the output path is quoted
        ' because of its space.
        Assert.Equal("ZenvaTo.exe -i nightly_run.ini -o True -n 500 -f """ & Path.Combine(folder, "my results", "out.txt") & """", bat(2))
        Assert.True(File.Exists(Path.Combine(folder, "data", "synonyms.txt")) AndAlso Directory.Exists(Path.Combine(folder, "results")))
        ' The ini holds one XML document per line: settings first, then match columns, then
        ' displayed columns.
        Dim ini As String() = File.ReadAllLines(Path.Combine(folder, "nightly_run.ini"))
        Assert.Equal(3, ini.Length)
        Dim con = CType(New Xml.Serialization.XmlSerializer(GetType(ZenvaTo.exisf040)).Deserialize(New StringReader(ini(0))), ZenvaTo.exisf040)
        ' The delimiter, output target and thread count show the choices made on the form above.
        Assert.Equal(";"c, con.batch_output_delimiter)
        Assert.Equal("F"c, con.batch_output_to)
        Assert.Equal(1, con.batch_number_of_threads)
        Dim lists As New Xml.Serialization.XmlSerializer(GetType(List(Of columns)))
        Assert.Equal("Name", CType(lists.Deserialize(New StringReader(ini(1))), List(Of columns)).Single.col_name)
        Assert.Equal("City", CType(lists.Deserialize(New StringReader(ini(2))), List(Of columns)).Single.col_name)
    End Sub
End Class
