Imports System.IO
Imports System.Xml.Serialization
Imports DupChecker

''' <summary>
''' The batch runner: ZenvaTo.exe -i NAME.ini -o True|False -n N|ALL [-f OUTPUT]. It loads the
''' three lines of the .ini written by Batch mode (the connection, the columns and the displayed
''' columns, as XML) and runs the program's own find-duplicates run on them, with the batch
''' output options of the connection. The output goes to OUTPUT, or else to results\NAME.txt
''' (NAME.xlsx for Excel) under the folder it is started from.
''' </summary>
Module BatchRunner
    Function Main(ByVal args As String()) As Integer
        Dim ini As String = "", options As Boolean = False, records As String = "ALL", output As String = ""
        Dim i As Integer = 0
        While i < args.Length - 1
            Select Case args(i).ToLower
                Case "-i" : ini = args(i + 1)
                Case "-o" : options = String.Equals(args(i + 1), "True", StringComparison.OrdinalIgnoreCase)
                Case "-n" : records = args(i + 1)
                Case "-f"
                    ' The .bat writes the output name last, quoted; the rest is taken so that a name
                    ' with spaces typed without quotes still works.
                    output = String.Join(" ", args.Skip(i + 1))
                    Exit While
            End Select
            i += 2
        End While

        Dim connection As exisf040
        Dim cols, displayed As List(Of Global.DupChecker.columns)
        Try
            Dim lines As String() = File.ReadAllLines(ini)
            connection = DirectCast(New XmlSerializer(GetType(exisf040)).Deserialize(New StringReader(lines(0))), exisf040)
            Dim list_serializer As New XmlSerializer(GetType(List(Of Global.DupChecker.columns)))
            cols = DirectCast(list_serializer.Deserialize(New StringReader(lines(1))), List(Of Global.DupChecker.columns))
            displayed = DirectCast(list_serializer.Deserialize(New StringReader(lines(2))), List(Of Global.DupChecker.columns))
        Catch ex As Exception
            Console.Error.WriteLine("Cannot read the batch settings '" & ini & "': " & ex.Message)
            Console.Error.WriteLine("Usage: ZenvaTo.exe -i NAME.ini -o True|False -n N|ALL [-f OUTPUT]")
            Return 2
        End Try

        ' The main window restores its settings and checks the licence, as at every start of the
        ' program; the batch's own settings then replace the restored ones.
        Dim main_form As New Global.DupChecker.DupChecker()
        Global.DupChecker.DupChecker.vl_connection = connection
        Global.DupChecker.DupChecker.vl_columns = cols
        Global.DupChecker.DupChecker.vl_displayed_columns = displayed
        ' The run's window fills an unset text qualifier as it opens, so the batch choices are put
        ' in place after it.
        Dim run As New FindDuplicates(main_form)
        With connection
            .output_to = .batch_output_to
            .output_delimiter = .batch_output_delimiter
            .output_text_qualifier = .batch_output_text_qualifier
            .number_of_threads = .batch_number_of_threads
            If String.IsNullOrEmpty(output) Then
                output = Path.Combine("results", Path.GetFileNameWithoutExtension(ini) & If(.output_to = "E"c, ".xlsx", ".txt"))
            End If
            .output_file_name = Path.GetFullPath(output)
        End With
        run.run_batch(options, records)
        For Each message As String In Global.DupChecker.DupChecker.error_log
            Console.Error.WriteLine(message)
        Next
        If Global.DupChecker.DupChecker.error_log.Count > 0 Then Return 1
        Console.WriteLine("Duplicates written to " & connection.output_file_name)
        Return 0
    End Function
End Module
