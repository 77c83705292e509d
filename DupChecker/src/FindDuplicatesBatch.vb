' Provides the form for setting up batch runs of duplicate checking. It reads and writes the batch
' settings held in the shared DupChecker.vl_connection, seeding them from the interactive
' settings. It also generates a .bat file plus a matching .ini file so the check can run from the
' command line. process_chunk_one lets several worker threads split a DataTable by row index,
' cleaning each row and optionally attaching trigrams. Errors go to the shared
' DupChecker.error_log, and the status button turns red whenever that log is not empty.
Imports System.IO

Public Class FindDuplicatesBatch
    ''' <summary>
    ''' Stays True until the constructor ends, so CheckedChanged and TextChanged events raised while
    ''' the controls are being filled do not write back into the batch settings.
    ''' </summary>
    Private initial_load As Boolean = True
    Private output_list As New List(Of List(Of reporting_rec))
    ''' <summary>
    ''' Shared row counter for all worker threads; it is only incremented through Interlocked.
    ''' </summary>
    Private records_processed As Integer
    Private thread_list As New List(Of mythreads)
    ''' <summary>
    ''' Polled by process_chunk_one after each row it handles; setting it True makes every worker
    ''' leave its loop.
    ''' </summary>
    Public cancel_threads As Boolean


    Private dup_checker As DupChecker
    Dim color_columns As New List(Of Integer)
    ''' <summary>
    ''' Set only when the save dialog is confirmed; cleared when the output type changes and after a
    ''' batch file is generated.
    ''' </summary>
    Dim batch_output_filename As String = ""




    ''' <summary>
    ''' Fills unset batch values with the interactive run's values or with defaults, then loads
    ''' the batch settings into the controls.
    ''' </summary>
    Public Sub New(ByVal dc As DupChecker)
        '
        ' This call is required by the Windows Form Designer.
        '
        InitializeComponent()

        LBfileselected.Text = ""

        ' A batch value equal to Nothing inherits the interactive value, so the first batch setup
        ' starts from the current interactive run.
        If DupChecker.vl_connection.batch_output_to = Nothing Then DupChecker.vl_connection.batch_output_to = DupChecker.vl_connection.output_to
        If DupChecker.vl_connection.batch_number_of_threads = Nothing Then DupChecker.vl_connection.batch_number_of_threads = DupChecker.vl_connection.number_of_threads
        If DupChecker.vl_connection.batch_output_delimiter = Nothing Then DupChecker.vl_connection.batch_output_delimiter = DupChecker.vl_connection.output_delimiter
        If DupChecker.vl_connection.batch_output_text_qualifier = Nothing Then DupChecker.vl_connection.batch_output_text_qualifier = DupChecker.vl_connection.output_text_qualifier


        If DupChecker.vl_connection.override_file_in_batch_mode Then
            CBoverridefileinbatchmode.Checked = True
            GNBselectoutputfile.Enabled = True
            LBfileselected.Visible = True
        Else
            CBoverridefileinbatchmode.Checked = False
            GNBselectoutputfile.Enabled = False
            LBfileselected.Visible = False
        End If

        If DupChecker.vl_connection.batch_output_to = "E" Then
            GBflatfileoptions.Visible = False
            RBflatfile.Checked = False
            RBexcel.Checked = True
        Else
            RBexcel.Checked = False
            RBflatfile.Checked = True
            GBflatfileoptions.Visible = True
        End If




        ' Any other delimiter leaves Tab checked and shows the value in the Other box.
        Select Case DupChecker.vl_connection.batch_output_delimiter
            Case ControlChars.Tab
                RBtab.Checked = True
            Case ","c
                RBcomma.Checked = True
            Case " "c
                RBspace.Checked = True
            Case ";"c
                RBsemicolon.Checked = True
            Case Else
                RBtab.Checked = True
                TBother.Text = DupChecker.vl_connection.batch_output_delimiter
        End Select

        ' Runs after the Select Case, so the Other box shows the stored delimiter whichever button
        ' was checked.
        TBother.Text = DupChecker.vl_connection.batch_output_delimiter


        If DupChecker.vl_connection.batch_output_text_qualifier = Nothing Then DupChecker.vl_connection.batch_output_text_qualifier = """"c

        If DupChecker.vl_connection.batch_number_of_threads = Nothing Then DupChecker.vl_connection.batch_number_of_threads = 2
        ' Zero or a negative count falls back to 2; for example, -3 is stored as 2.
        If DupChecker.vl_connection.batch_number_of_threads < 1 Then DupChecker.vl_connection.batch_number_of_threads = 2

        TBthreads.Text = DupChecker.vl_connection.batch_number_of_threads.ToString

        dup_checker = dc

        ' Cleared last, so the handlers fired above by setting Checked and Text were ignored.
        initial_load = False

    End Sub

    Private Sub CBoverridefileinbatchmode_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBoverridefileinbatchmode.CheckedChanged
        ' Opening the file picker and showing the chosen path are only possible while the override
        ' is on.
        If CBoverridefileinbatchmode.Checked Then
            GNBselectoutputfile.Enabled = True
            LBfileselected.Visible = True
        Else
            GNBselectoutputfile.Enabled = False
            LBfileselected.Visible = False
        End If
    End Sub

    Private Sub RBtab_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBtab.CheckedChanged
        If Not initial_load Then DupChecker.vl_connection.batch_output_delimiter = vbTab
    End Sub


    Private Sub RBcomma_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBcomma.CheckedChanged
        If Not initial_load Then DupChecker.vl_connection.batch_output_delimiter = ","
    End Sub

    Private Sub RBother_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBother.CheckedChanged
        If Not initial_load Then DupChecker.vl_connection.batch_output_delimiter = TBother.Text.Trim
    End Sub

    Private Sub RBsemicolon_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBsemicolon.CheckedChanged
        If Not initial_load Then DupChecker.vl_connection.batch_output_delimiter = ";"c
    End Sub

    Private Sub RBspace_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBspace.CheckedChanged
        If Not initial_load Then DupChecker.vl_connection.batch_output_delimiter = " "
    End Sub

    Private Sub TBother_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBother.TextChanged
        If Not initial_load Then
            DupChecker.vl_connection.batch_output_delimiter = TBother.Text.Trim
            ' Typing in the Other box also selects the Other button, which writes the same trimmed
            ' text again.
            RBother.Checked = True
        End If
    End Sub

    Private Sub TBtextqualifier_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBtextqualifier.TextChanged
        If Not initial_load Then DupChecker.vl_connection.batch_output_text_qualifier = TBtextqualifier.Text
    End Sub

    Private Sub GNBselectoutputfile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBselectoutputfile.Click
        ' The suggested extension follows the current batch output type, "E" giving xls and
        ' anything else txt.
        If DupChecker.vl_connection.batch_output_to = "E" Then
            SaveFileDialog1.DefaultExt = "xls"
        Else
            SaveFileDialog1.DefaultExt = "txt"
        End If
        SaveFileDialog1.ShowDialog()
    End Sub

    Private Sub SaveFileDialog1_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles SaveFileDialog1.FileOk
        LBfileselected.Text = SaveFileDialog1.FileName
        LBfileselected.BackColor = Color.AliceBlue
        batch_output_filename = LBfileselected.Text
    End Sub


    Private Sub TBthreads_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBthreads.TextChanged
        Dim txb As MaskedTextBox = CType(sender, MaskedTextBox)
        If initial_load Then Exit Sub
        ' Any non-numeric text, such as "abc", stores 2; numeric text is converted by CInt, which
        ' rounds "3.6" to 4.
        If IsNumeric(txb.Text) Then

            DupChecker.vl_connection.batch_number_of_threads = CInt(txb.Text)
        Else
            DupChecker.vl_connection.batch_number_of_threads = 2
        End If
    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Hands the save to the main form, which owns the persisted settings.
        dup_checker.save_settings()
    End Sub

    Private Sub UpdateProgress(ByVal Message As String)
        ' When called from a worker thread, the call is re-run on the UI thread through Invoke,
        ' because the status label may only be touched there.
        If Me.InvokeRequired Then
            Dim d As New UpdateProgressDelegate(AddressOf UpdateProgress)
            Me.Invoke(d, Message)
        Else
            ToolStripStatusLabel1.Text = Message
        End If
    End Sub
    Private Delegate Sub UpdateProgressDelegate(ByVal Message As String)


    ''' <summary>
    ''' Handles one interleaved share of the rows: this thread takes row indices thread_number-1,
    ''' thread_number-1+total_threads, and so on. For example, thread 2 of 3 processes rows 1, 4, 7.
    ''' Rows are changed in place.
    ''' </summary>
    Public Sub process_chunk_one(ByRef src As DataTable, ByVal vl_columns_copy As List(Of columns), ByVal thread_number As Integer, ByVal total_threads As Integer, ByVal sGUID As String, ByVal trigGUID As String, ByVal trigram_rec As DataTable, ByVal max_trigrams As Long, ByVal m3 As Metaphone3)
        Dim i As Integer
        Dim j As Integer = thread_number
        Dim trigram As Boolean
        Dim output As String = ""

        Dim trigramlist As New List(Of String)

        If String.IsNullOrEmpty(trigGUID) Then
            trigram = False
        Else
            trigram = True
        End If

        i = 0

        Dim fuzzy As New fuzzysearch

        For Each row As DataRow In src.Rows

            ' j is 1-based while i is 0-based, hence the minus one.
            If i = j - 1 Then
                ' Reset for each row, so a row's trigram text holds only its own column values.
                output = ""

                ' Every thread locks on the same Type object, so row cleaning and trigram building
                ' run one row at a time across all workers.
                SyncLock (GetType(process_chunk_handler_one))
                    fuzzy.fix_row(row, vl_columns_copy, trigram, m3)

                    If DupChecker.vl_connection.trigram Then
                        For Each vl_col As columns In vl_columns_copy
                            ' Column values are appended with no separator, in the order of
                            ' vl_columns_copy.
                            output = output & row.ItemArray(vl_col.col_number).ToString
                        Next
                        ' Apostrophes are removed before splitting the text into trigrams of
                        ' length 3; the list is stored in the trigGUID column of the row.
                        trigramlist = fuzzysearch.trigram(Replace(output, "'", ""), 3)
                        row(trigGUID) = trigramlist
                    End If

                End SyncLock

                j = j + total_threads
                ' Cancellation is checked only after a row is finished, so a row is never left
                ' half-processed; the cancelled row is not counted.
                If cancel_threads Then
                    Exit For
                End If
                Threading.Interlocked.Increment(records_processed)
                If records_processed > src.Rows.Count Then
                    records_processed = records_processed
                End If

            End If
            i = i + 1


        Next


    End Sub

    Private Delegate Sub process_chunk_handler_one(ByRef src As DataTable, ByVal vl_columns_copy As List(Of columns), ByVal thread_number As Integer, ByVal total_threads As Integer, ByVal sGUID As String, ByVal trigGUID As String, ByVal trigram_rec As DataTable, ByVal max_trigrams As Long, ByVal m3 As Metaphone3)


    Private Sub FindDuplicatesBatch_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing is refused while the background job runs, so the user must cancel it first.
        If BackgroundWorker1.IsBusy Then
            MsgBox("Please CANCEL main operation before closing this window")
            e.Cancel = True
        End If
    End Sub


    Private Sub GNBbatchmode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBbatchmode.Click
        ' Cleared so the status button reflects only errors from this generation run.
        DupChecker.error_log.Clear()

        Dim SW As System.IO.StreamWriter
        Dim SW_Data As System.IO.StreamWriter
        Dim filename As String
        Dim myPath As String
        Dim myDataPath As String
        Dim myResultsPath As String
        Dim path_to_datafiles As String

        Try
            dup_checker.save_settings()
            SaveFileDialog2.FileName = ""
            SaveFileDialog2.Filter = "Bat files (*.bat)|*.bat"
            SaveFileDialog2.AddExtension = True
            SaveFileDialog2.SupportMultiDottedExtensions = True
            SaveFileDialog2.ValidateNames = True
            If SaveFileDialog2.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                ' Spaces in the file name become underscores, but the folder part is kept; for
                ' example, "my batch.bat" becomes "my_batch.bat", and the ini becomes
                ' "my_batch.ini".
                filename = Replace(Path.GetFileName(SaveFileDialog2.FileName), " ", "_")
                SaveFileDialog2.FileName = Path.GetDirectoryName(SaveFileDialog2.FileName) & "\" & filename

                myPath = Path.GetDirectoryName(SaveFileDialog2.FileName)
                ' The data and results folders are created beside the .bat file when absent.
                myDataPath = myPath & "\" & "data" & "\"
                myResultsPath = myPath & "\" & "results" & "\"
                If Not Directory.Exists(myDataPath) Then
                    Dim di As DirectoryInfo = Directory.CreateDirectory(myDataPath)
                End If

                If Not Directory.Exists(myResultsPath) Then
                    Dim di As DirectoryInfo = Directory.CreateDirectory(myResultsPath)
                End If


                Dim myCurrentdir As String = util.get_my_path("")
                path_to_datafiles = util.get_my_path("\data")

                ' Each lookup file is copied only if missing, so earlier edits in the batch data
                ' folder are kept; a copy failure is logged and generation continues.
                Try
                    If Not File.Exists(myDataPath & "articles.txt") Then File.Copy(path_to_datafiles & "\articles.txt", myDataPath & "articles.txt", True)
                    If Not File.Exists(myDataPath & "custom.txt") Then File.Copy(path_to_datafiles & "\custom.txt", myDataPath & "custom.txt", True)
                    If Not File.Exists(myDataPath & "honorific.txt") Then File.Copy(path_to_datafiles & "\honorific.txt", myDataPath & "honorific.txt", True)
                    If Not File.Exists(myDataPath & "synonyms.txt") Then File.Copy(path_to_datafiles & "\synonyms.txt", myDataPath & "synonyms.txt", True)
                Catch ex As Exception
                    DupChecker.error_log.Add(ex.Message)
                End Try


                SW = New System.IO.StreamWriter(SaveFileDialog2.FileName, False)

                Dim batch_filename As String = ""

                If CBoverridefileinbatchmode.Checked Then
                    If Not String.IsNullOrEmpty(batch_output_filename) Then
                        ' Quoted, so a path with spaces stays one argument.
                        batch_filename = " -f """ & batch_output_filename & """"
                    End If

                End If


                ' CD /D switches drive and folder, so the relative .ini name in the command
                ' resolves next to the .bat; PATH gains the application's data folder.
                SW.WriteLine("CD /D " & myPath)
                SW.WriteLine("SET PATH=%PATH%;" & path_to_datafiles)

                ' The command passes the ini name, the options checkbox as "True" or "False", the
                ' trimmed max-records text, and an optional quoted output-file override.
                SW.WriteLine("ZenvaTo.exe -i " & Path.GetFileNameWithoutExtension(SaveFileDialog2.FileName) & ".ini -o " & CBoptions.Checked.ToString & " -n " & TBmaxrecs.Text.Trim & batch_filename)

                SW.Close()
                SW_Data = New System.IO.StreamWriter(myPath & "\" & Path.GetFileNameWithoutExtension(SaveFileDialog2.FileName) & ".ini", False)

                Dim sw_writer_header As New StringWriter()
                Dim xml_serializer_header As New Xml.Serialization.XmlSerializer(GetType(exisf040))
                xml_serializer_header.Serialize(sw_writer_header, DupChecker.vl_connection)
                ' Line breaks in the serialized connection settings become spaces, so the whole
                ' XML document takes exactly one line of the ini.
                SW_Data.WriteLine(Replace(Replace(Replace(sw_writer_header.ToString, vbCrLf, " "), vbCr, " "), vbLf, " "))


                Dim xml_serializer_body As New Xml.Serialization.XmlSerializer(GetType(List(Of columns)))
                Dim sw_writer_body As New StringWriter()
                xml_serializer_body.Serialize(sw_writer_body, DupChecker.vl_columns)
                ' The column list comes next, with its line breaks removed, so it occupies the
                ' second line.
                SW_Data.WriteLine(Replace(Replace(sw_writer_body.ToString, vbCrLf, ""), vbLf, ""))

                Dim xml_serializer_body2 As New Xml.Serialization.XmlSerializer(GetType(List(Of columns)))
                Dim sw_writer_body2 As New StringWriter()
                xml_serializer_body.Serialize(sw_writer_body2, DupChecker.vl_displayed_columns)
                ' The displayed-column list goes on the third line; the ini therefore holds three
                ' XML documents, one per line, in this order.
                SW_Data.WriteLine(Replace(Replace(sw_writer_body2.ToString, vbCrLf, ""), vbLf, ""))

                SW_Data.Close()

                Dim msg As MsgBoxResult
                msg = MsgBox("Do you want to execute your .bat command now?", MsgBoxStyle.YesNo)

                If msg = MsgBoxResult.Yes Then
                    Dim myProcess As New Process()
                    myProcess.StartInfo.FileName = SaveFileDialog2.FileName
                    ' Starting the .bat path lets the system run it with its default handler for
                    ' batch files.
                    myProcess.Start()
                End If

            End If
            ' Runs whether or not the dialog was confirmed; unchecking the override also fires its
            ' handler, which disables the file picker.
            batch_output_filename = ""
            CBoverridefileinbatchmode.Checked = False
        Catch ex As Exception
            DupChecker.error_log.Add(ex.Message)
        End Try


        ' Runs after success or failure, so any error logged above turns the status button red.
        reset_status_button()

    End Sub

    Private Sub reset_status_button()
        ' Red while any error is logged, white otherwise.
        If DupChecker.error_log.Count > 0 Then
            GNBstatus.GradientHighColor = Color.Red
        Else
            GNBstatus.GradientHighColor = Color.White
        End If
    End Sub

    Private Sub GNBhelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBhelp.Click
        dup_checker.showhelp(dup_checker.HelpProvider1, "FindDuplicatesBatchMode.htm")
    End Sub


    Private Sub RBexcel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBexcel.CheckedChanged
        If Not initial_load Then
            If RBexcel.Checked Then
                GBflatfileoptions.Visible = False
                ' Only the newly checked button stores a type; unchecking does nothing to the
                ' setting, because the paired flat-file handler stores "F".
                DupChecker.vl_connection.batch_output_to = "E"
            Else
                GBflatfileoptions.Visible = True
            End If
            ' The chosen file is cleared because its extension was picked for the previous output
            ' type.
            LBfileselected.Text = ""
            batch_output_filename = ""
        End If

    End Sub


    Private Sub RBflatfile_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBflatfile.CheckedChanged
        If Not initial_load Then
            If RBflatfile.Checked Then
                GBflatfileoptions.Visible = True
                ' Mirrors the Excel handler: storing "F" is left to the button that becomes
                ' checked.
                DupChecker.vl_connection.batch_output_to = "F"
            Else
                GBflatfileoptions.Visible = False
            End If
            LBfileselected.Text = ""
            batch_output_filename = ""
        End If

    End Sub


    Private Sub GNBstatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim msgbox_text As String = ""
        Dim myExePath As String = System.Windows.Forms.Application.ExecutablePath
        Dim myAppPath As String = System.IO.Path.GetDirectoryName(myExePath)
        ' The message lists the data folder, the application folder, then each logged error on its
        ' own line, or "No errors detected." when the log is empty.
        msgbox_text = "Current Path: " & util.get_my_path("\data\") & vbCrLf
        msgbox_text = msgbox_text & "App Path: " & myAppPath & vbCrLf
        For Each x As String In DupChecker.error_log
            msgbox_text = msgbox_text & vbCrLf & x
        Next
        If DupChecker.error_log.Count < 1 Then msgbox_text = msgbox_text & "No errors detected."
        MsgBox(msgbox_text)

    End Sub


    Private Sub GNBstatus_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBstatus.Click
        Dim msgbox_text As String = ""
        Dim myExePath As String = System.Windows.Forms.Application.ExecutablePath
        Dim myAppPath As String = System.IO.Path.GetDirectoryName(myExePath)
        ' Builds the same report as GNBstatus_Click; this is the handler bound to the status
        ' button.
        msgbox_text = "Current Path: " & util.get_my_path("\data\") & vbCrLf
        msgbox_text = msgbox_text & "App Path: " & myAppPath & vbCrLf
        For Each x As String In DupChecker.error_log
            msgbox_text = msgbox_text & vbCrLf & x
        Next
        If DupChecker.error_log.Count < 1 Then msgbox_text = msgbox_text & "No errors detected."
        MsgBox(msgbox_text)


    End Sub

    Private Sub GradientNavigationButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GradientNavigationButton1.Click
        ' Opens the same help topic as GNBhelp.
        Me.dup_checker.showhelp(Me.dup_checker.HelpProvider1, "FindDuplicatesBatchMode.htm")
    End Sub
End Class
