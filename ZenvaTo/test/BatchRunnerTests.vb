Imports System.Diagnostics
Imports System.Xml.Serialization

''' <summary>
''' The batch runner, ZenvaTo.exe, started as the .bat starts it, from the batch folder.
''' </summary>
Public Class BatchRunnerTests
    ''' <summary>
    ''' Runs ZenvaTo.exe under mono with the given arguments, using folder as the working directory,
    ''' and returns the exit code, passing standard error back through errors. The executable's path
    ''' is made absolute against the test's own current directory before the child starts, so the
    ''' exe is looked for beside the tests, not in the batch folder.
    ''' </summary>
    Private Shared Function run(ByVal folder As String, ByVal arguments As String, ByRef errors As String) As Integer
        Dim start As New ProcessStartInfo("mono", """" & Path.GetFullPath("ZenvaTo.exe") & """ " & arguments) With {
            .WorkingDirectory = folder, .UseShellExecute = False, .RedirectStandardError = True, .RedirectStandardOutput = True}
        ' MONO_IOMAP=all has Mono map file paths that differ in case or use backslashes onto the
        ' real files.
        start.EnvironmentVariables("MONO_IOMAP") = "all"
        Using p As Process = Process.Start(start)
            errors = p.StandardError.ReadToEnd()
            ' Standard output is read only to empty the pipe; its text is not checked.
            p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return p.ExitCode
        End Using
    End Function

    <Fact>
    Public Sub Runner_finds_the_duplicates_of_an_ini_and_refuses_a_missing_one()
        Dim folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString)).FullName
        Directory.CreateDirectory(Path.Combine(folder, "results"))
        Dim data As String = Path.Combine(folder, "people.csv")
        File.WriteAllLines(data, {"Id,Name", "1,Mary Jones", "2,Peter Walker", "3,Mrs Mary Jones", "4,Susan Wright"})
        Dim con As New exisf040 With {.type = "F"c, .file_name = data, .delimiter_type = ","c, .text_qualifier = """"c, .skip_first_record = True,
            .firstLineNumberInATextFile = "1", .trigram = True, .trackball_field = 10, .reporting_interval = 100,
            .batch_output_to = "F"c, .batch_output_delimiter = ";"c, .batch_output_text_qualifier = """"c, .batch_number_of_threads = 2}
        ' col_number 1 picks the second CSV field, Name, so columns are counted from zero.
        ' Removing honorific prefixes lets record 3 compare equal to record 1.
        Dim cols As New List(Of Global.DupChecker.columns) From {
            New Global.DupChecker.columns With {.col_number = 1, .col_name = "Name", .search_value = "", .remove_honorific_prefixes = True}}
        Dim text As New StringWriter
        Call New XmlSerializer(GetType(exisf040)).Serialize(text, con)
        ' Each serialized object is folded onto one line of the ini: the settings first, then the
        ' column list, then an empty list.
        Dim lines As New List(Of String) From {text.ToString.Replace(vbCr, "").Replace(vbLf, " ")}
        For Each list As List(Of Global.DupChecker.columns) In {cols, New List(Of Global.DupChecker.columns)}
            text = New StringWriter
            Call New XmlSerializer(GetType(List(Of Global.DupChecker.columns))).Serialize(text, list)
            lines.Add(text.ToString.Replace(vbCr, "").Replace(vbLf, ""))
        Next
        File.WriteAllLines(Path.Combine(folder, "nightly.ini"), lines)

        Dim errors As String = ""
        Assert.Equal(0, run(folder, "-i nightly.ini -o False -n ALL", errors))
        Dim output As String() = File.ReadAllLines(Path.Combine(folder, "results", "nightly.txt"))
        Assert.Equal("Group#;Approximation;Id;Name", output(0))
        ' Records 1 and 3 form group 1 with approximation 0 once record 3's Mrs prefix is removed;
        ' record 2 matches nothing and is absent from the report.
        Assert.Equal({"1;0;1;Mary Jones", "1;0;3;Mrs Mary Jones"}, output.Where(Function(l) l.StartsWith("1;")).ToArray)
        Assert.DoesNotContain(output, Function(l) l.Contains("Walker"))

        ' An ini that does not exist ends the run with exit code 2 and a message on standard
        ' error.
        Assert.Equal(2, run(folder, "-i other.ini -o False -n ALL", errors))
        Assert.Contains("Cannot read the batch settings 'other.ini'", errors)
    End Sub
End Class
