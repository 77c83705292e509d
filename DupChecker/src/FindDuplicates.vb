' Finds groups of similar records in a loaded table and writes them to a flat text file or an
' Excel workbook, while keeping the output settings on the shared DupChecker.vl_connection object.
' The constructor and the control handlers copy the form's controls into those settings; the Find
' button saves them and starts BackgroundWorker1. Its DoWork loads and filters the rows, then runs
' three rounds of delegate calls in turn: a first pass that prepares each row, a second that
' builds a trigram index, and a main pass that collects matching groups into output_list. Every
' round splits rows among threads by interleaving and is polled to completion before the next
' round starts, with records_processed and cancel_threads shared across threads. Groups whose
' records all appear in a strictly larger group are then dropped, and the rest are written through
' add_to_resval and write_a_line_to_output.
Imports System.IO

Public Class FindDuplicates
    Dim initial_load As Boolean
    ''' <summary>
    ''' Each inner list is one group returned by process_chunk for a single record, kept only when
    ''' it holds more than one record; threads add to it under SyncLock, and DoWork clears it at the
    ''' start of each run.
    ''' </summary>
    Dim output_list As New List(Of List(Of reporting_rec))
    ''' <summary>
    ''' Rows finished in the current round, raised with Interlocked.Increment by the worker threads
    ''' and reset to 0 before each round; DoWork polls it for progress and time estimates.
    ''' </summary>
    Dim records_processed As Integer
    Dim records_in_error As Integer
    ''' <summary>
    ''' One entry per delegate call of the current round; it is cleared after each round so the next
    ''' polling loop sees only its own calls.
    ''' </summary>
    Dim thread_list As New List(Of mythreads)


    ''' <summary>
    ''' Worker loops read this flag at their rows and return when it is set; DoWork sets it when
    ''' cancellation is pending or an exception is caught, and clears it at the start of a run.
    ''' </summary>
    Public cancel_threads As Boolean
    Dim main_form As DupChecker
    ''' <summary>
    ''' The 1-based Excel column numbers that hold a compared column, which write_a_line_to_output
    ''' shades; they are offset by 2 because Group# and Approximation fill columns 1 and 2.
    ''' </summary>
    Dim color_columns As New List(Of Integer)
    ''' <summary>
    ''' Set by run_batch: the run is the batch runner's, so nobody is asked anything at its end.
    ''' </summary>
    Dim batch_mode As Boolean

    ''' <summary>
    ''' Fills the controls from the saved settings: output_to "E" selects Excel and hides the
    ''' flat-file options, and any other value selects the flat file.
    ''' </summary>
    Public Sub New(ByVal dc As DupChecker)
        main_form = dc
        ' initial_load keeps the TextChanged, delimiter and output-type handlers from storing over
        ' the saved settings, clearing the saved file name or selecting RBother while the controls
        ' are filled in.
        initial_load = True
        InitializeComponent()
        LBfileselected.Text = ""
        If DupChecker.vl_connection.output_to = "E" Then
            GBflatfileoptions.Visible = False
            RBflatfile.Checked = False
            RBexcel.Checked = True
        Else
            RBexcel.Checked = False
            RBflatfile.Checked = True
            GBflatfileoptions.Visible = True
        End If
        ' The saved delimiter checks the matching radio button: tab, comma, space or semicolon.
        Select Case DupChecker.vl_connection.output_delimiter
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
                TBother.Text = DupChecker.vl_connection.output_delimiter
        End Select
        TBother.Text = DupChecker.vl_connection.output_delimiter
        ' An unset qualifier becomes a double quote, so add_to_resval always has a character to
        ' wrap delimiter-bearing values in.
        If DupChecker.vl_connection.output_text_qualifier = Nothing Then DupChecker.vl_connection.output_text_qualifier = """"c
        ' A saved file name counts as already chosen, so the groups that follow file selection are
        ' shown straight away.
        If Not String.IsNullOrEmpty(DupChecker.vl_connection.output_file_name) Then
            LBfileselected.Text = DupChecker.vl_connection.output_file_name
            GBthree.Visible = True
            GBfive.Visible = True
        End If
        TBthreads.Text = DupChecker.vl_connection.number_of_threads.ToString
        LBtimings.Text = ""
        initial_load = False
    End Sub
    Private Sub RBtab_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBtab.CheckedChanged
        ' The delimiter goes straight into the shared settings, where add_to_resval reads it and
        ' save_settings stores it.
        If Not initial_load Then DupChecker.vl_connection.output_delimiter = ControlChars.Tab
    End Sub
    Private Sub RBcomma_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBcomma.CheckedChanged
        If Not initial_load Then DupChecker.vl_connection.output_delimiter = ","c
    End Sub
    Private Sub RBother_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBother.CheckedChanged
        ' The TBother text is trimmed, so " | " is stored as "|".
        If Not initial_load Then DupChecker.vl_connection.output_delimiter = TBother.Text.Trim
    End Sub
    Private Sub RBsemicolon_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBsemicolon.CheckedChanged
        If Not initial_load Then DupChecker.vl_connection.output_delimiter = ";"c
    End Sub
    Private Sub RBspace_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBspace.CheckedChanged
        If Not initial_load Then DupChecker.vl_connection.output_delimiter = " "c
    End Sub
    Private Sub TBother_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBother.TextChanged
        If Not initial_load Then
            ' TextChanged fires on each keystroke, so the stored delimiter follows the box, and
            ' typing in it selects RBother.
            If TBother.Text IsNot Nothing Then
                DupChecker.vl_connection.output_delimiter = TBother.Text.Trim
                RBother.Checked = True
            End If
        End If
    End Sub
    Private Sub TBtextqualifier_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBtextqualifier.TextChanged
        If Not initial_load Then
            ' Only the first character is kept, so typing "''" stores a single quote; emptying the
            ' box leaves the previous qualifier in place.
            If TBtextqualifier.Text IsNot Nothing AndAlso TBtextqualifier.Text.Length > 0 Then
                DupChecker.vl_connection.output_text_qualifier = TBtextqualifier.Text.Substring(0, 1)
            End If
        End If
    End Sub
    Private Sub GNBselectoutputfile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBselectoutputfile.Click
        ' The default extension follows the output type, "xls" for Excel and "txt" otherwise; the
        ' chosen name is handled in FileOk, not here.
        If DupChecker.vl_connection.output_to = "E" Then
            SaveFileDialog1.DefaultExt = "xls"
        Else
            SaveFileDialog1.DefaultExt = "txt"
        End If
        SaveFileDialog1.ShowDialog()
    End Sub
    Private Sub SaveFileDialog1_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles SaveFileDialog1.FileOk
        ' FileOk is raised only when the user confirms a name, so the name is stored and the next
        ' groups are shown only for a chosen file.
        LBfileselected.Text = SaveFileDialog1.FileName
        LBfileselected.BackColor = Color.AliceBlue
        DupChecker.vl_connection.output_file_name = LBfileselected.Text
        GBthree.Visible = True
        GBfive.Visible = True
    End Sub
    Private Sub BTcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBcancel.Click
        ' This only requests a stop: DoWork sees CancellationPending in its polling loops and sets
        ' cancel_threads, which the worker threads check.
        Me.BackgroundWorker1.CancelAsync()
        GNBcancel.Visible = False
    End Sub
    Private Sub TBthreads_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBthreads.TextChanged
        Dim txb As MaskedTextBox = sender
        If initial_load Then Exit Sub
        ' Non-numeric text falls back to 2 threads, so an empty box gives 2; numeric text such as
        ' "4" is converted on assignment.
        If IsNumeric(txb.Text) Then
            DupChecker.vl_connection.number_of_threads = txb.Text
        Else
            DupChecker.vl_connection.number_of_threads = 2
        End If
    End Sub

    Private Sub GNBsavesettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBsavesettings.Click
        main_form.save_settings()
    End Sub


    ''' <summary>
    ''' Runs the whole check on the worker thread: it loads and filters rows, runs the three
    ''' threaded rounds, sorts by the first column that has a positive match count, removes subset
    ''' groups and writes the output. Exceptions are logged to DupChecker.error_log, and the status
    ''' button is updated once the Try block ends.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Dim ffwriter As StreamWriter
        Dim excel As Microsoft.Office.Interop.Excel.ApplicationClass
        Dim book As Microsoft.Office.Interop.Excel.Workbook
        Dim sheet As Microsoft.Office.Interop.Excel.Worksheet
        ' The next output row, starting at 1 to match Excel's 1-based rows; write_a_line_to_output
        ' advances it ByRef after each line it writes.
        Dim rcd_rcnt As Integer = 1
        Try

            Dim total_time As Integer
            Dim minutes_elapsed As Integer
            Dim progabs As Integer
            Dim starttime As DateTime = Date.Now
            Dim itr As Integer = 1
            Dim computed_progress_max As Decimal
            Dim max_threads As Integer


            Dim n, y As Integer
            ' The record limit from TBmaxrecs is passed to get_data_array; text that isn't numeric
            ' gives 0.
            If IsNumeric(Me.TBmaxrecs.Text.Trim) Then
                y = Me.TBmaxrecs.Text.Trim
            Else
                y = 0
            End If

            Dim estimated_time As Integer
            Dim minutes_elapsing As Integer
            Dim progpct As Decimal = 0
            Dim substitutions_occurred As Integer = 0
            Dim current_thread As Integer
            Dim current_thread_from As Integer
            Dim current_thread_to As Integer
            Dim pct_divisor As Integer

            ' This counts down as each thread's result is collected, so the progress text shows
            ' how many threads are still running.
            max_threads = DupChecker.vl_connection.number_of_threads
            Dim threads_finished As Boolean = False
            Dim total_trigrams As Integer = 0
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            '''''''''''''''         START HEAVY LIFTING ROUTINE First pass on the data '''''
            Dim trigram_rec As New DataTable
            trigram_rec.CaseSensitive = True
            Dim tgram_column As New DataColumn
            tgram_column.DataType = GetType(System.String)
            tgram_column.ColumnName = "tgram"

            Dim tarray_column As New DataColumn
            tarray_column.DataType = GetType(System.Int32())
            tarray_column.ColumnName = "tArray"

            Dim tmax_column As New DataColumn
            tmax_column.DataType = GetType(System.Int32)
            tmax_column.ColumnName = "tmax"
            trigram_rec.Columns.Add(tgram_column)
            trigram_rec.Columns.Add(tarray_column)
            trigram_rec.Columns.Add(tmax_column)
            Dim pk(0) As DataColumn
            pk(0) = tgram_column
            trigram_rec.PrimaryKey = pk
            Dim vl_columns_copy_no_filters_only As New List(Of columns)
            ' Columns flagged filter_only that have no filter value are removed from the shared
            ' DupChecker.vl_columns before the copy is made. They are gathered into a list first
            ' because removing them inside the query's enumeration would change the collection
            ' being enumerated.
            For Each c As columns In (From t In DupChecker.vl_columns Where t.filter_only And String.IsNullOrEmpty(t.filter_value))
                vl_columns_copy_no_filters_only.Add(c)
            Next
            For Each c As columns In vl_columns_copy_no_filters_only
                DupChecker.vl_columns.Remove(c)
            Next

            Dim fs As New fuzzysearch
            Dim p_trigram_dvsor As Integer = 0
            Dim trigram_hits As Integer = 0
            Dim first_pass As Integer = 0
            Dim vl_columns_copy As New List(Of columns)

            Dim results_shown As Integer = 0
            If thread_list IsNot Nothing Then
                thread_list.Clear()
            End If
            vl_columns_copy = my_generic(Of columns).deepcopy(DupChecker.vl_columns)
            output_list.Clear()
            records_processed = 0
            cancel_threads = False
            Me.BackgroundWorker1.ReportProgress(0, "Initializing - loading data into memory")
            ' Row 0 of the returned array is the header row, since the header line of the output
            ' reads srcarr_orig(0, i), and data rows run from 1. An "ERROR" or "EMPTY" marker in
            ' cell (0,0) raises an exception carrying cell (0,1), which the Catch below logs.
            Dim srcarr As String(,) = data_table_to_seltevan.get_data_array(DupChecker.vl_connection, y, 2, False)
            If srcarr Is Nothing Or srcarr(0, 0) = "ERROR" Or srcarr(0, 0) = "EMPTY" Then Throw New ArgumentException(srcarr(0, 1))


            Dim remove_recs As New List(Of Integer)
            ' A data row is marked for removal when any column with a filter value has a non-empty
            ' cell that fails the Like pattern, compared trimmed and upper-cased. With filter
            ' "SM*", "smith" stays and "JONES" is removed; empty cells pass. Exit For stops at the
            ' first failing column, so each row is listed at most once.
            For n = 1 To srcarr.GetUpperBound(0)
                For Each c As columns In vl_columns_copy
                    If Not String.IsNullOrEmpty(c.filter_value) Then
                        If Not String.IsNullOrEmpty(srcarr(n, c.col_number)) Then
                            If srcarr(n, c.col_number).Contains("Sampleton") Then
                                Debug.WriteLine("i")
                            End If
                            If Not srcarr(n, c.col_number).ToString.Trim.ToUpper Like c.filter_value.Trim.ToUpper Then
                                remove_recs.Add(n)
                                Exit For
                            End If
                        End If
                    End If
                Next
            Next
            n = 0
            If remove_recs.Count > 0 Then
                ' The new upper bound is the old one minus the removed count: a bound of 10 (the
                ' header plus 10 rows) with 3 removed gives 7. Row 0 is never listed, so the
                ' header is copied to index 0 first.
                Dim new_srcarr(srcarr.GetUpperBound(0) - remove_recs.Count, srcarr.GetUpperBound(1)) As String
                Dim remove_recs_counter As Integer = -1
                For n = 0 To srcarr.GetUpperBound(0)
                    If remove_recs.IndexOf(n) < 0 Then
                        remove_recs_counter += 1
                        For i2 As Integer = 0 To srcarr.GetUpperBound(1)
                            new_srcarr(remove_recs_counter, i2) = srcarr(n, i2)
                        Next

                    End If
                Next
                ' Array.Copy walks both 2-D arrays in row-major order, and the shapes match, so
                ' every cell keeps its row and column.
                ReDim srcarr(new_srcarr.GetUpperBound(0), new_srcarr.GetUpperBound(1))
                Array.Copy(new_srcarr, srcarr, new_srcarr.Length)

                new_srcarr = Nothing
                remove_recs.Clear()
                remove_recs = Nothing


            End If
            ' trigrams holds one slot per row, with index 0 left unused. srcarr_orig is copied
            ' before the first pass hands srcarr to fix_row_arr, and only srcarr_orig is read when
            ' the output is written.
            Dim trigrams(srcarr.GetUpperBound(0))() As String
            Dim srcarr_orig(srcarr.GetUpperBound(0), srcarr.GetUpperBound(1)) As String
            Array.Copy(srcarr, srcarr_orig, srcarr.Length)
            Dim numberofrows As Integer = srcarr.GetUpperBound(0)
            Dim numberofcolumns As Integer = srcarr.GetUpperBound(1)
            Dim lastcolindex As Integer = srcarr.GetUpperBound(1)
            Dim lastrowindex As Integer = srcarr.GetUpperBound(0)

            '''''''''''''''' SUBSTITUTION OF HONORIFICS, NICKNAMES, etc
            Me.BackgroundWorker1.ReportProgress(0, "Loading honorifics, etc")
            ' The honorific, custom, article and synonym lists are stored in shared util fields
            ' and compiled with createregex once, before any worker starts.
            Dim hp As New honorific_prefix
            util.shared_honorific = hp.honorific_prefix_arr
            Dim hpc As New custom
            util.shared_custom = hpc.custom_arr
            Dim art As New articles
            util.shared_articles = art.articles_arr
            Dim ns As New synonyms
            util.nickname = ns.nickname
            util.fullname = ns.fullname
            util.createregex_synonyms()
            util.regex_shared_articles = util.createregex(util.shared_articles)
            util.regex_shared_custom = util.createregex(util.shared_custom)
            util.regex_shared_honorific = util.createregex(util.shared_honorific)

            ' This exact message tells ProgressChanged to make the value passed here, the last row
            ' index, the new maximum of the progress bar.
            Me.BackgroundWorker1.ReportProgress(lastrowindex, "File loaded, performing substitutions.")

            If lastrowindex <> 0 Then
                computed_progress_max = 100 / lastrowindex
            Else
                computed_progress_max = 100
            End If

            records_in_error = 0
            progabs = 0

            Me.BackgroundWorker1.ReportProgress(srcarr.GetUpperBound(0), "File loaded, performing substitutions.")
            threads_finished = False
            starttime = Date.Now

            records_processed = 0
            ' Round 1 starts one delegate per thread through BeginInvoke. Each thread gets its own
            ' Metaphone3, set with vowel encoding off and exact encoding on, so no encoder is
            ' shared between threads.
            For current_thread = 1 To DupChecker.vl_connection.number_of_threads
                Dim m3 As New Metaphone3
                m3.SetEncodeVowels(False)
                m3.SetEncodeExact(True)
                Dim pass1_caller = New process_first_pass_delegate(AddressOf process_first_pass)
                Dim pass1_result = pass1_caller.BeginInvoke(srcarr, trigrams, current_thread, DupChecker.vl_connection.number_of_threads, vl_columns_copy, m3, Nothing, Nothing)

                current_thread_from += pct_divisor + 1
                Dim my_thread As New mythreads
                my_thread.myIasyncresult = pass1_result
                my_thread.caller = pass1_caller
                my_thread.closedByMe = False
                thread_list.Add(my_thread)

            Next
            threads_finished = False
            starttime = Date.Now
            current_thread_from = 0
            ' The poll runs every 30 ms. Each completed call is ended once, with closedByMe
            ' guarding against a repeat, and its wait handle is closed; the loop ends on the first
            ' sweep that finds every call completed.
            While Not threads_finished
                If Me.BackgroundWorker1.CancellationPending Then
                    cancel_threads = True
                End If
                System.Threading.Thread.Sleep(30)
                threads_finished = True

                For Each r As mythreads In thread_list
                    If Not r.myIasyncresult.IsCompleted Then threads_finished = False
                    If r.myIasyncresult.IsCompleted And Not r.closedByMe Then
                        ' EndInvoke hands on what the thread threw, failing the run.
                        DirectCast(r.caller, process_first_pass_delegate).EndInvoke(srcarr, trigrams, r.myIasyncresult)
                        Try
                            r.myIasyncresult.AsyncWaitHandle.Close()
                            r.closedByMe = True
                            max_threads -= 1
                        Catch
                        End Try

                    End If
                Next

                ' Progress is reported only after more than reporting_interval rows have finished
                ' since the last report. A cancel seen here returns from DoWork at once, and the
                ' Finally block still runs.
                If records_processed - progabs > DupChecker.vl_connection.reporting_interval Then
                    progabs = records_processed
                    Me.BackgroundWorker1.ReportProgress(records_processed, "Pre pass: " & records_processed.ToString & " of " & srcarr.GetUpperBound(0).ToString)
                    If Me.BackgroundWorker1.CancellationPending Then
                        Me.BackgroundWorker1.ReportProgress(0, "Operation cancelled")
                        Exit Sub
                    End If
                End If
                If threads_finished Then
                    Exit While
                End If
            End While
            ' The list is cleared so round 2's polling loop tracks only its own calls.
            thread_list.Clear()
            util.ReleaseMemory()
            ' Only the first column with a positive match count drives a sort (Exit For). Record
            ' indices 1 to the upper bound are ordered with rectangularComparer on that column.
            ' The rows of srcarr, srcarr_orig and trigrams are then rebuilt in that order, so
            ' index i still names the same record in all three. For example, sorted indices
            ' [3,1,2] make old row 3 the new row 1.
            For Each cc As columns In vl_columns_copy
                If cc.number_of_matching_caracters > 0 Then
                    BackgroundWorker1.ReportProgress(0, "Sorting")
                    Dim rac As New rectangularComparer(srcarr, cc.col_number)
                    Dim indices As Integer() = New Integer(srcarr.GetUpperBound(0) - 1) {}


                    For i As Integer = 1 To srcarr.GetUpperBound(0)
                        indices(i - 1) = i
                    Next
                    Array.Sort(indices, rac)
                    ''''''''''''
                    Dim trigrams_new(srcarr.GetUpperBound(0))() As String
                    Dim srcarr_new(srcarr.GetUpperBound(0), srcarr.GetUpperBound(1)) As String
                    Dim srcarr_orig_new(srcarr.GetUpperBound(0), srcarr.GetUpperBound(1)) As String
                    Dim tsi As Integer
                    For i As Integer = 0 To srcarr.GetUpperBound(0)
                        ' Position 0 copies the header row from itself, and trigrams_new(0) stays
                        ' empty like the original.
                        If i = 0 Then
                            tsi = 0
                        Else
                            tsi = indices(i - 1)
                            trigrams_new(i) = trigrams(tsi)
                        End If

                        For z As Integer = 0 To srcarr.GetUpperBound(1)
                            srcarr_new(i, z) = srcarr(tsi, z)
                            srcarr_orig_new(i, z) = srcarr_orig(tsi, z)

                        Next
                    Next
                    ' The sorted rows are copied back into the existing arrays rather than
                    ' replacing the variables.
                    Array.Copy(srcarr_new, srcarr, srcarr_new.Length)

                    Array.Copy(trigrams_new, trigrams, trigrams_new.Length)
                    Array.Copy(srcarr_orig_new, srcarr_orig, srcarr_orig_new.Length)
                    Exit For
                End If
            Next


            max_threads = DupChecker.vl_connection.number_of_threads

            Me.BackgroundWorker1.ReportProgress(srcarr.GetUpperBound(0), "Starting Second Pass")
            threads_finished = False
            starttime = Date.Now
            records_processed = 0
            progabs = 0
            ' Round 2 builds the trigram index with the same interleaving of rows by thread
            ' number.
            For current_thread = 1 To DupChecker.vl_connection.number_of_threads
                Dim pass2_caller = New process_second_pass_delegate(AddressOf process_second_pass)
                Dim pass2_result = pass2_caller.BeginInvoke(trigram_rec, total_trigrams, trigrams, srcarr, current_thread, DupChecker.vl_connection.number_of_threads, Nothing, Nothing)
                current_thread_from += pct_divisor + 1

                Dim mt As New mythreads
                mt.myIasyncresult = pass2_result
                mt.caller = pass2_caller
                mt.closedByMe = False
                thread_list.Add(mt)
            Next
            threads_finished = False
            starttime = Date.Now
            current_thread_from = 0

            ' The same polling as round 1 runs here, every 40 ms, ending each finished call
            ' through EndInvoke.
            While Not threads_finished
                If Me.BackgroundWorker1.CancellationPending Then
                    cancel_threads = True
                End If
                System.Threading.Thread.Sleep(40)
                threads_finished = True

                For Each r As mythreads In thread_list
                    If Not r.myIasyncresult.IsCompleted Then threads_finished = False
                    If r.myIasyncresult.IsCompleted AndAlso Not r.closedByMe Then
                        DirectCast(r.caller, process_second_pass_delegate).EndInvoke(trigram_rec, total_trigrams, r.myIasyncresult)
                        Try
                            r.myIasyncresult.AsyncWaitHandle.Close()
                            r.closedByMe = True
                            max_threads -= 1
                        Catch
                        End Try

                    End If
                Next
                If records_processed - progabs > DupChecker.vl_connection.reporting_interval Then
                    progabs = records_processed
                    Me.BackgroundWorker1.ReportProgress(records_processed, "Pre pass (2): " & records_processed.ToString & " of " & lastrowindex.ToString)
                    If Me.BackgroundWorker1.CancellationPending Then
                        Me.BackgroundWorker1.ReportProgress(0, "Operation cancelled")
                        Exit Sub
                    End If
                End If
                If threads_finished Then
                    Exit While
                End If
            End While
            thread_list.Clear()
            Dim aDataRow As DataRow
            util.ReleaseMemory()
            Me.BackgroundWorker1.ReportProgress(0, "Sorting....")
            ' Threads append record indices in whatever order they finish, so each tArray is
            ' sorted here: {7,2,5} becomes {2,5,7} before the main pass reads the index.
            For Each aDataRow In trigram_rec.Rows
                Array.Sort(DirectCast(aDataRow(1), Integer()))
            Next

            Me.BackgroundWorker1.ReportProgress(0, "Main work starting")


            ''''''''''''''
            current_thread = 0
            current_thread_from = 0
            threads_finished = False
            max_threads = DupChecker.vl_connection.number_of_threads
            progabs = 0
            Dim reportingpct As Integer = 10


            starttime = Date.Now
            records_processed = 0
            ' Round 3 runs process_chunk, which compares each of its records against the data and
            ' adds groups of matches to output_list.
            For current_thread = 1 To DupChecker.vl_connection.number_of_threads
                If Not current_thread = DupChecker.vl_connection.number_of_threads Then
                    current_thread_to = current_thread_from + pct_divisor
                Else
                    current_thread_to = srcarr.GetUpperBound(0)
                End If
                Dim pass3_caller = New process_chunk_handler(AddressOf process_chunk)
                Dim pass3_result = pass3_caller.BeginInvoke(srcarr, vl_columns_copy, current_thread, DupChecker.vl_connection.number_of_threads, trigrams, trigram_rec, total_trigrams, DupChecker.vl_connection.trigram, Nothing, Nothing)

                current_thread_from += pct_divisor + 1
                Dim mt As New mythreads
                mt.myIasyncresult = pass3_result
                mt.caller = pass3_caller
                mt.closedByMe = False
                thread_list.Add(mt)
            Next
            threads_finished = False
            starttime = Date.Now
            current_thread_from = 0
            While Not threads_finished
                If Me.BackgroundWorker1.CancellationPending Then
                    cancel_threads = True
                End If

                System.Threading.Thread.Sleep(30)
                threads_finished = True
                For Each r As mythreads In thread_list
                    If Not r.myIasyncresult.IsCompleted Then threads_finished = False
                    If r.myIasyncresult.IsCompleted AndAlso Not r.closedByMe Then
                        DirectCast(r.caller, process_chunk_handler).EndInvoke(r.myIasyncresult)
                        Try
                            r.myIasyncresult.AsyncWaitHandle.Close()
                            r.closedByMe = True
                            max_threads -= 1
                        Catch
                        End Try
                    End If
                Next

                ' And binds tighter than Or, so progress is reported on the first record or once
                ' more than reportingpct records have finished since the last report; after the
                ' first report the step becomes 100. The remaining time is (rows left / rows done)
                ' × seconds elapsed: with 400 rows, 100 done after 20 s gives (300/100)×20 = 60 s,
                ' shown as 1 min 0 sec.
                If records_processed - progabs > reportingpct And records_processed <> 0 Or records_processed = 1 Then

                    progabs = records_processed
                    reportingpct = 100
                    total_time = DateAndTime.DateDiff(DateInterval.Second, starttime, Date.Now)
                    estimated_time = (lastrowindex - records_processed) / records_processed * total_time
                    minutes_elapsed = Math.Truncate(total_time / 60)
                    total_time = total_time Mod 60
                    minutes_elapsing = Math.Truncate(estimated_time / 60)
                    estimated_time = estimated_time Mod 60
                    ' The word "Remaining" in this text is where ProgressChanged splits it between
                    ' the status label and LBtimings.
                    Me.BackgroundWorker1.ReportProgress(records_processed, "Recs: " & records_processed.ToString & " of " & lastrowindex.ToString & _
                        "Remaining: " & minutes_elapsing.ToString & " min " & _
                        estimated_time.ToString & " sec" & _
                        " on:" & max_threads.ToString & " threads." & _
                        vbCrLf & "Start: " & starttime.ToShortTimeString & _
                        " elapsed: " & minutes_elapsed.ToString & " min " & total_time.ToString & " sec. " & _
                        vbCrLf & "Estimated arrival: " & DateAdd(DateInterval.Minute, minutes_elapsing, Date.Now).ToString)

                End If
                If threads_finished Then
                    Exit While
                End If
            End While

            thread_list.Clear()
            util.ReleaseMemory()
            ' A cancel during round 3 does not return: the groups found so far are still written.
            If Me.BackgroundWorker1.CancellationPending Then
                Me.BackgroundWorker1.ReportProgress(0, "Operation cancelled")
            End If

            ' The index and trigram lists are released before output, since only srcarr_orig and
            ' output_list are read from here on.
            trigram_rec = Nothing
            trigrams = Nothing
            util.ReleaseMemory()
            Dim resval As String = ""
            Dim cnt As Integer = 0
            Dim delimiter_count As Integer = 0
            Dim groupcount As Integer = 0
            reportingpct = 10
            color_columns.Clear()
            itr = 1
            ' Flat-file mode opens a StreamWriter that overwrites the file. Excel mode starts
            ' Excel through interop and formats every cell as text ("@"), so Excel doesn't convert
            ' values such as numbers with leading zeros.
            If DupChecker.vl_connection.output_to = "F" Then
                ffwriter = New StreamWriter(DupChecker.vl_connection.output_file_name, False)
            Else
                excel = New Microsoft.Office.Interop.Excel.ApplicationClass
                book = excel.Workbooks.Add
                sheet = book.ActiveSheet
                Dim myrange As Microsoft.Office.Interop.Excel.Range = sheet.Cells
                myrange.NumberFormat = "@"
            End If
            ' With CBoptions checked, the method, the approximation setting and the run time come
            ' before the header. The time written here is the one from the main pass's last
            ' progress report.
            If Me.CBoptions.Checked Then
                get_options(ffwriter, excel, rcd_rcnt)
                write_a_line_to_output("Approximation used:" & DupChecker.vl_connection.trackball_field.ToString, ffwriter, excel, rcd_rcnt)
                write_a_line_to_output("Completed in:" & minutes_elapsed.ToString & " min " & total_time.ToString & " sec", ffwriter, excel, rcd_rcnt)
                write_a_line_to_output("", ffwriter, excel, rcd_rcnt)

            End If
            ' The header row holds Group#, Approximation, then the displayed columns, or every
            ' header cell when none are chosen. Compared columns are recorded at itr + 2: the
            ' third column (itr = 3) lands in Excel column 5.
            resval = "Group#"
            resval = add_to_resval(resval, "Approximation")
            If DupChecker.vl_displayed_columns.Count > 0 Then
                For Each v As columns In DupChecker.vl_displayed_columns
                    resval = add_to_resval(resval, v.col_name)
                    If DupChecker.vl_columns.Any(Function(x) x.col_number = v.col_number) Then
                        color_columns.Add(itr + 2)
                    End If
                    itr += 1
                Next
            Else
                For i As Integer = 0 To srcarr_orig.GetUpperBound(1)
                    resval = add_to_resval(resval, srcarr_orig(0, i))
                    If DupChecker.vl_columns.Any(Function(p) p.col_number = i) Then
                        color_columns.Add(itr + 2)
                    End If
                    itr += 1
                Next
            End If
            write_a_line_to_output(resval, ffwriter, excel, rcd_rcnt)
            Dim is_group_max As Boolean = True
            Dim record_delimiter As Integer = 0
            ' A group is skipped when a strictly larger group holds every one of its records. cnt
            ' is the position of l1 and record_delimiter the position of l2, so a group is never
            ' compared with itself. Given {1,4} and {1,4,9}, only the second is written. The check
            ' is quadratic in the number of groups.
            If output_list.Count > 0 Then
                BackgroundWorker1.ReportProgress(output_list.Count, "Generating Display.")
                Dim sum1 As Integer = 0
                ' sum1, the total number of records across all groups, appears only in the notice
                ' text below.
                For Each l1 As List(Of reporting_rec) In output_list
                    sum1 = sum1 + l1.Count
                Next
                For Each l1 As List(Of reporting_rec) In output_list
                    delimiter_count = 0
                    record_delimiter = 0
                    For Each l2 As List(Of reporting_rec) In output_list
                        If l2.Count > l1.Count And record_delimiter <> cnt Then
                            is_group_max = True
                            For Each x As reporting_rec In l1
                                If Not l2.Any(Function(p) p.record = x.record) Then
                                    is_group_max = False
                                    Exit For
                                End If
                            Next
                            ' The jump skips writing the group but still reaches the counter, so
                            ' skipped groups count toward progress.
                            If is_group_max Then GoTo next_group
                        End If
                        record_delimiter += 1

                    Next
                    '' Display the record in rcd_arr
                    groupcount += 1
                    ' A blank line comes before a group's first record and another after the
                    ' group. In Excel mode blank lines write nothing and don't advance the row, so
                    ' groups stay adjacent.
                    For Each r As reporting_rec In l1
                        If delimiter_count = 0 Then
                            write_a_line_to_output("", ffwriter, excel, rcd_rcnt)
                        End If


                        ' Each line holds the group number, the approximation, then the displayed
                        ' columns or every column, where empty cells are written as " ".
                        resval = ""
                        resval = add_to_resval(resval, groupcount.ToString)
                        resval = add_to_resval(resval, r.approximation.ToString)

                        If DupChecker.vl_displayed_columns.Count > 0 Then
                            For Each v As columns In DupChecker.vl_displayed_columns
                                resval = add_to_resval(resval, srcarr_orig(r.record, v.col_number))
                            Next
                        Else
                            For i As Integer = 0 To srcarr_orig.GetUpperBound(1)
                                If Not String.IsNullOrEmpty(srcarr_orig(r.record, i)) Then
                                    resval = add_to_resval(resval, srcarr_orig(r.record, i))
                                Else
                                    resval = add_to_resval(resval, " ")
                                End If

                            Next
                        End If


                        delimiter_count += 1
                        write_a_line_to_output(resval, ffwriter, excel, rcd_rcnt)


                        results_shown += 1
                        ' A cancel during display writes a marker line and jumps to end_display,
                        ' so the file is still finished and saved.
                        If Me.BackgroundWorker1.CancellationPending Then
                            write_a_line_to_output("Display cancelled", ffwriter, excel, rcd_rcnt)
                            GoTo end_display
                        End If
                        ' With no registration id, output stops with a notice once
                        ' number_of_unregistered_results records have been written; a limit of 10
                        ' stops after the 10th record.
                        If DupChecker.PGregistrationid < 1 AndAlso results_shown >= DupChecker.number_of_unregistered_results Then
                            write_a_line_to_output("This is an unregistered product, only first " & DupChecker.number_of_unregistered_results.ToString & "of " & sum1.ToString & " results will be shown. Go to http://www.vendor-site.example to purchase", ffwriter, excel, rcd_rcnt)
                            GoTo end_display
                        End If
                    Next
                    write_a_line_to_output("", ffwriter, excel, rcd_rcnt)
next_group:
                    cnt += 1
                    ' reportingpct was set back to 10 before the display, so this reports every 10
                    ' groups, skipped ones included.
                    If cnt Mod reportingpct = 0 Then
                        Me.BackgroundWorker1.ReportProgress(cnt, "Display groups generated: " & cnt.ToString)
                    End If
                Next
            End If
end_display:

            ' starttime was last set when round 3 began, so this elapsed time covers the main pass
            ' and the display.
            total_time = DateAndTime.DateDiff(DateInterval.Second, starttime, Date.Now)
            minutes_elapsed = Math.Truncate(total_time / 60)
            total_time = total_time Mod 60

            If DupChecker.vl_connection.output_to = "F" Then
                ' In batch mode the answer is taken as No, so no dialog appears.
                Dim result As DialogResult = If(batch_mode, DialogResult.No, MessageBox.Show("Duplicate check completed! Open file in Notepad?", _
                                           "Open in notepad?", _
                                           MessageBoxButtons.YesNo))
                If result = DialogResult.Yes Then
                    Process.Start("Notepad.exe", DupChecker.vl_connection.output_file_name)

                End If

            Else
                ' Excel mode saves the workbook, reopens the saved file, then leaves Excel visible
                ' and under the user's control.
                book.SaveAs(DupChecker.vl_connection.output_file_name)
                excel.Workbooks.Open(DupChecker.vl_connection.output_file_name)
                excel.UserControl = True
                excel.Visible = True
            End If


            Me.BackgroundWorker1.ReportProgress(0, "Completed. Total elapsed time: " & minutes_elapsed.ToString & " min " & total_time.ToString & " sec")
            If DupChecker.vl_connection.output_to = "F" Then
                ffwriter.Close()
            End If

        Catch ex As Exception
            Me.BackgroundWorker1.ReportProgress(0, "Error")
            ' The message is kept in DupChecker.error_log, which turns the status button red and
            ' is listed by GNBstatus_Click.
            DupChecker.error_log.Add(ex.Message)
            ' The threads still running stop, and the workbook being built is dropped.
            cancel_threads = True
            If excel IsNot Nothing Then excel.Quit()
        Finally
            Try
                ' This runs on every exit, including the early returns after a cancel; errors are
                ' swallowed, for example when no writer was ever opened. Excel mode forces a
                ' garbage collection instead.
                If DupChecker.vl_connection.output_to = "F" Then
                    ffwriter.Close()
                Else
                    GC.Collect()
                End If
            Catch
            End Try
        End Try
        ' Set on the window's thread, as UpdateProgress does.
        If Me.InvokeRequired Then Me.Invoke(New MethodInvoker(AddressOf reset_status_button)) Else reset_status_button()

    End Sub
    ''' <summary>
    ''' The batch runner's way into this run: the options and record limit of its command line,
    ''' the run itself on the calling thread, and no question when it ends.
    ''' </summary>
    Public Sub run_batch(ByVal include_options As Boolean, ByVal max_records As String)
        ' batch_mode is set first so the end of DoWork asks nothing. DoWork is then called
        ' directly on the calling thread, with an empty argument, which it never reads.
        batch_mode = True
        CBoptions.Checked = include_options
        TBmaxrecs.Text = max_records
        BackgroundWorker1_DoWork(BackgroundWorker1, New System.ComponentModel.DoWorkEventArgs(Nothing))
    End Sub
    Private Sub reset_status_button()
        ' The button turns red when any error is logged and white otherwise; it is reset at the
        ' start of a run, after the log is cleared, and again at the end.
        If DupChecker.error_log.Count > 0 Then
            Me.GNBstatus.GradientHighColor = Color.Red
        Else
            Me.GNBstatus.GradientHighColor = Color.White
        End If
    End Sub
    Private Sub UpdateProgress(ByVal Message As String)
        'if we are on a worker thread, 
        If Me.InvokeRequired Then
            Dim d As New UpdateProgressDelegate(AddressOf UpdateProgress)
            Dim myinvokeargs(0) As Object
            myinvokeargs(0) = Message
            Me.Invoke(d, myinvokeargs)

        Else
            Me.ToolStripStatusLabel1.Text = Message
        End If
    End Sub
    Private Delegate Sub UpdateProgressDelegate(ByVal Message As String)
    ''' <summary>
    ''' The signature matches process_chunk, so BeginInvoke can run it on a pool thread.
    ''' </summary>
    Private Delegate Sub process_chunk_handler(ByVal srcArr As String(,), ByVal vl_columns_copy As List(Of columns), ByVal thread_number As Integer, ByVal total_threads As Integer, ByVal trigArray As String()(), ByVal trigram_rec As DataTable, ByVal max_trigrams As Long, ByVal trigMethod As Boolean)
    Private Sub BackgroundWorker1_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged
        ' These two messages set the bar's maximum to the reported value and reset it to 0. Other
        ' values are clamped to the maximum: with a maximum of 400, a report of 450 shows 400.
        If e.UserState.ToString = "File loaded, performing substitutions." Or e.UserState.ToString = "Generating Display." Then
            ToolStripProgressBar1.Maximum = e.ProgressPercentage
            ToolStripProgressBar1.Value = 0
        Else
            If e.ProgressPercentage <= ToolStripProgressBar1.Maximum Then
                ToolStripProgressBar1.Value = e.ProgressPercentage
            Else
                ToolStripProgressBar1.Value = ToolStripProgressBar1.Maximum
            End If
        End If

        ' Mid is 1-based and IndexOf is 0-based. For "Recs: 5 of 9Remaining: …", IndexOf gives 12,
        ' so Mid(s, 1, 12) is "Recs: 5 of 9" and Mid(s, 13) starts at "Remaining".
        If e.UserState.ToString.IndexOf("Remaining") < 0 Then
            LBtimings.Text = ""
            Me.ToolStripStatusLabel1.Text = e.UserState.ToString
        Else
            Me.ToolStripStatusLabel1.Text = Mid(e.UserState.ToString, 1, e.UserState.ToString.IndexOf("Remaining"))
            LBtimings.Text = Mid(e.UserState.ToString, e.UserState.ToString.IndexOf("Remaining") + 1)
        End If

    End Sub
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ' This is raised after a RunWorkerAsync run, and it restores the buttons changed when Find
        ' was clicked.
        GNBcancel.Visible = False
        GNBfindduplicates.Enabled = True
    End Sub


    ''' <summary>
    ''' The ByRef parameters let EndInvoke take trigram_rec and max_trigrams back out, as the round
    ''' 2 polling loop does.
    ''' </summary>
    Private Delegate Sub process_second_pass_delegate(ByRef trigram_rec2 As DataTable, ByRef max_trigrams As Integer, ByVal trigArray As String()(), ByVal srcArray As String(,), ByVal threadNumber As Integer, ByVal numberOFThreads As Integer)
    ''' <summary>
    ''' For each of its rows, every trigram is looked up in the shared index: a new trigram gets a
    ''' row with a one-element array, and a known one has the record index appended. If record 5
    ''' gives "smi", the row becomes smi {5}; a later record 9 with "smi" makes it {5,9}.
    ''' </summary>
    Sub process_second_pass(ByRef trigram_rec2 As DataTable, ByRef max_trigrams As Integer, ByVal trigArray As String()(), ByVal srcArray As String(,), ByVal threadNumber As Integer, ByVal numberOFThreads As Integer)
        Dim intrec As Integer
        Dim thistrigram() As String
        Dim infh As Integer
        ' trg is the next row this thread owns; all rows are visited but only rows equal to trg
        ' are worked, so with 3 threads thread 1 takes rows 1, 4, 7 and so on.
        Dim trg As Integer = threadNumber
        Dim intrecs As Integer = srcArray.GetUpperBound(0)
        Dim aggr_array() As Integer
        For intrec = 1 To intrecs
            If cancel_threads Then Exit Sub
            If intrec = trg Then
                thistrigram = trigArray(intrec)
                ' A row without a trigram list (trigram mode off) adds nothing to the index.
                infh = If(thistrigram Is Nothing, -1, thistrigram.GetUpperBound(0))
                For i As Integer = 0 To infh
                    ' The lock covers both the lookup and the add, so two threads can't both add
                    ' the same trigram and break the primary key, and none loses another's
                    ' appended index.
                    SyncLock trigram_rec2.Rows.SyncRoot
                        Dim aDataRow As DataRow = trigram_rec2.Rows.Find(thistrigram(i))
                        If aDataRow Is Nothing Then
                            'since the trigram does not exist, add the trigram and the current record index.
                            Dim filerow As DataRow = trigram_rec2.NewRow
                            filerow(0) = thistrigram(i)
                            filerow(1) = {intrec}
                            trigram_rec2.Rows.Add(filerow)


                        Else
                            aggr_array = DirectCast(aDataRow.Item(1), Integer())

                            ' ReDim Preserve makes a new array, so it must be stored back into the
                            ' row.
                            ReDim Preserve aggr_array(aggr_array.GetUpperBound(0) + 1)
                            aggr_array(aggr_array.GetUpperBound(0)) = intrec
                            aDataRow.Item(1) = aggr_array

                        End If

                    End SyncLock
                Next

                trg += numberOFThreads
                Threading.Interlocked.Increment(records_processed)

            End If
        Next
    End Sub
    Private Delegate Sub process_first_pass_delegate(ByRef srcArray As String(,), ByRef trigArray As String()(), ByVal threadNumber As Integer, ByVal numberOFThreads As Integer, ByVal vl_columns_copy As List(Of columns), ByVal m3 As Metaphone3)
    ''' <summary>
    ''' For each of its rows, the row, the column list, the trigram flag and this thread's
    ''' Metaphone3 are passed to fix_row_arr. In trigram mode the values of the columns not flagged
    ''' match_only are joined, apostrophes are removed, and trigrams of length 3 are stored:
    ''' "O'Neil" and "Bob" give "ONeilBob". Each thread writes only its own rows and slots, so
    ''' trigArray needs no lock.
    ''' </summary>
    Sub process_first_pass(ByRef srcArray As String(,), ByRef trigArray As String()(), ByVal threadNumber As Integer, ByVal numberOFThreads As Integer, ByVal vl_columns_copy As List(Of columns), ByVal m3 As Metaphone3)
        Dim fs As New fuzzysearch

        Dim intrec As Integer = 0
        Dim thistrigram As String

        Dim trg As Integer = threadNumber
        Dim intrecs As Integer = srcArray.GetUpperBound(0)
        Dim i2 As List(Of String)
        For intrec = 1 To intrecs
            If cancel_threads Then Exit Sub
            If intrec = trg Then
                thistrigram = ""


                fs.fix_row_arr(srcArray, intrec, vl_columns_copy, DupChecker.vl_connection.trigram, m3)
                If DupChecker.vl_connection.trigram Then
                    For Each c As columns In (From t In vl_columns_copy Where Not t.match_only)
                        thistrigram &= srcArray(intrec, c.col_number)
                    Next

                    i2 = fuzzysearch.trigram(Replace(thistrigram, "'", ""), 3)
                    trigArray(intrec) = i2.ToArray
                End If
                Threading.Interlocked.Increment(records_processed)
                trg += numberOFThreads

            End If
        Next
    End Sub


    '''''''''''''''''''''''''''''''''''''''''''''''''
    '''''''''''''''''' END HEAVY LIFTING ROUTINE PASS 1
    '''''''''''''''''''''''''''''''''''''''''''''''''
    '''''''''''''''''''''''''''''''''''''''''''''''''
    Private Function get_new_array_one(ByVal size As Integer) As Integer()
        ' Returns an array with size + 1 elements, since ReDim takes an upper bound: 5 gives
        ' indices 0 to 5.
        Dim a() As Integer
        ReDim a(size)
        get_new_array_one = a
    End Function
    Private Function get_new_array_two(ByVal size1 As Integer, ByVal size2 As Integer) As Integer(,)
        ' Returns a 2-D array with upper bounds size1 and size2, so (2, 1) gives 3 × 2 elements.
        Dim a(,) As Integer
        ReDim a(size1, size2)
        get_new_array_two = a
    End Function
    ''' <summary>
    ''' Handles this thread's interleaved records. For each one it fills each column's search_value,
    ''' calls returnldresult_trigram_new with the record's trigrams and the index, and keeps any
    ''' group of more than one record.
    ''' </summary>
    Public Sub process_chunk(ByVal srcArr As String(,), ByVal vl_columns As List(Of columns), ByVal thread_number As Integer, ByVal total_threads As Integer, ByVal trigArray As String()(), ByVal trigram_rec As DataTable, ByVal max_trigrams As Long, ByVal trigMethod As Boolean)

        Dim j, intrec As Integer
        Dim trg As Integer = thread_number
        Dim vlc_copy As New List(Of columns)
        ' The column list is copied from DupChecker.vl_columns on each call, not taken from the
        ' parameter, and search_value is set on this copy for each record.
        vlc_copy = my_generic(Of columns).deepcopy(DupChecker.vl_columns)

        Dim i1 As Integer
        intrec = 0
        Dim bb As New fuzzysearch
        Dim tstr2() As String
        '''''''''''''''''''''''''''
        ''''''''criteria_search_for routine
        Dim ref_arr_list As New List(Of trigram_class)
        ' ref_arr has one slot per row and is cleared before each record, then passed to
        ' returnldresult_trigram_new.
        Dim ref_arr As Integer() = New Integer(srcArr.GetUpperBound(0)) {}
        Dim ref_arr_alt As Integer(,) = New Integer(srcArr.GetUpperBound(0), 1) {}
        Dim ref_arr_freq As Integer() = New Integer(srcArr.GetUpperBound(0)) {}
        Dim ref_arr_freq_alt As Integer(,) = New Integer(srcArr.GetUpperBound(0), 1) {}
        Dim srchstring As String = ""

        Array.Clear(ref_arr_freq_alt, 0, ref_arr_alt.Length)
        Array.Clear(ref_arr_freq, 0, ref_arr.Length)
        '''''''''''''''''''''''''
        For i1 = 1 To srcArr.GetUpperBound(0)
            If i1 = trg Then
                srchstring = ""
                ' The search values come from every column not flagged filter_only, trimmed, in
                ' list order.
                For Each col As columns In (From tn In vlc_copy Where Not tn.filter_only)
                    col.search_value = srcArr(i1, col.col_number).Trim
                    srchstring &= col.search_value
                Next

                ' A row without a trigram list is skipped, but the thread still moves to its next row.
                If trigArray(i1) Is Nothing Then
                    trg += total_threads
                    Continue For
                End If
                If trigMethod Then
                    ' tstr2 is this record's own trigram list, passed alongside the full
                    ' trigArray.
                    tstr2 = trigArray(i1).ToArray
                End If
                Dim dest_result As New List(Of reporting_rec)
                Dim cur_rec As Integer = i1
                Array.Clear(ref_arr, 0, ref_arr.GetUpperBound(0) + 1)

                dest_result = bb.returnldresult_trigram_new(srcArr, _
                                                              DupChecker.vl_connection.trackball_field, _
                                                              vlc_copy, _
                                                              i1, _
                                                              trigArray, _
                                                              tstr2, _
                                                              trigram_rec, _
                                                              ref_arr, _
                                                              cancel_threads, _
                                                              cur_rec)
                ' A group of one holds only the record itself and is not a duplicate. Several
                ' threads add groups here, so the shared list is locked.
                If Not dest_result Is Nothing AndAlso dest_result.Count > 1 Then
                    SyncLock output_list
                        output_list.Add(dest_result)
                    End SyncLock
                End If

                ''''''''''''''''''''''' RETURN RECORDS
                Threading.Interlocked.Increment(records_processed)
                If records_processed > srcArr.GetUpperBound(0) Then
                    records_processed = records_processed
                End If
                ' The thread moves to its next owned row (thread_number plus a multiple of
                ' total_threads) and then checks for cancellation.
                trg += total_threads
                If cancel_threads Then Exit Sub
                dest_result = Nothing


            End If
        Next





    End Sub

    Private Sub FindDuplicates_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing is refused while the worker runs, because its threads still write to this form's
        ' state.
        If BackgroundWorker1.IsBusy Then
            MsgBox("Please CANCEL main operation before closing this window")
            e.Cancel = True
        End If
    End Sub


    ''' <summary>
    ''' Appends one value to a line. Flat-file mode puts the delimiter between values and wraps
    ''' values with the qualifier; Excel mode puts the "&lt;IGOR!&gt;" marker between values, which
    ''' write_a_line_to_output splits into cells. The first value is taken as is, so "a" then "b"
    ''' with a comma gives "a,b".
    ''' </summary>
    Function add_to_resval(ByVal inresval As String, ByVal thisresval As String) As String
        Dim rtrn As String = inresval
        If DupChecker.vl_connection.output_to = "F" Then
            If Not DBNull.Value.Equals(thisresval) AndAlso thisresval IsNot Nothing Then
                ' A value is wrapped wherever the delimiter appears in it, first character
                ' included. For example, "Smith, J" with a comma becomes "Smith, J" inside the
                ' qualifier.
                If thisresval.IndexOf(DupChecker.vl_connection.output_delimiter) >= 0 Then
                    thisresval = DupChecker.vl_connection.output_text_qualifier & thisresval & DupChecker.vl_connection.output_text_qualifier
                End If
            End If
            If String.IsNullOrEmpty(rtrn) Then
                rtrn = thisresval
            Else
                rtrn = rtrn & DupChecker.vl_connection.output_delimiter & thisresval
            End If
        Else

            If String.IsNullOrEmpty(rtrn) Then
                rtrn = thisresval
            Else
                rtrn = rtrn & "<IGOR!>" & thisresval
            End If
        End If


        Return rtrn
    End Function


    Private Sub GNBfindduplicates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBfindduplicates.Click
        ' The log is cleared and the button reset, so its color shows only this run's errors.
        DupChecker.error_log.Clear()
        reset_status_button()
        If System.IO.File.Exists(DupChecker.vl_connection.output_file_name) Then
            Dim result As DialogResult = MessageBox.Show("This file already exists. Overwrite?", _
                                           "Overwrite", _
                                           MessageBoxButtons.YesNo, _
                                            MessageBoxIcon.Question)
            ' No abandons the run. Yes deletes the file, and a failed delete is ignored.
            If result = DialogResult.No Then
                Exit Sub
            Else
                Try
                    System.IO.File.Delete(DupChecker.vl_connection.output_file_name)
                Catch ex As Exception
                End Try
            End If
        End If

        Me.GNBcancel.Visible = True
        Me.GNBfindduplicates.Enabled = False


        ' Settings are saved before the worker starts, and the run reads them from
        ' DupChecker.vl_connection.
        main_form.save_settings()
        Me.BackgroundWorker1.RunWorkerAsync()

    End Sub


    Private Sub GNBhelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GNBhelp.Click
        Call main_form.showhelp(main_form.HelpProvider1, "Find Duplicates.htm")
    End Sub


    Private Sub RBexcel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBexcel.CheckedChanged
        If Not initial_load Then
            ' Changing the output type clears the chosen file and hides the next groups, because
            ' the dialog's extension depends on the type, so a file must be chosen again.
            If RBexcel.Checked Then
                GBflatfileoptions.Visible = False
                DupChecker.vl_connection.output_to = "E"c
            Else
                GBflatfileoptions.Visible = True
            End If
            LBfileselected.Text = ""
            DupChecker.vl_connection.output_file_name = ""
            Me.GBthree.Visible = False
            GBfive.Visible = False
        End If
    End Sub

    Private Sub RBflatfile_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBflatfile.CheckedChanged
        If Not initial_load Then
            ' This mirrors the Excel handler: "F" selects flat-file output and shows its options.
            If RBflatfile.Checked Then
                GBflatfileoptions.Visible = True
                DupChecker.vl_connection.output_to = "F"c
            Else
                GBflatfileoptions.Visible = False
            End If
            LBfileselected.Text = ""
            DupChecker.vl_connection.output_file_name = ""
            Me.GBthree.Visible = False
            GBfive.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Writes "Method 2" in trigram mode and "Method 1" otherwise. It then writes one line per
    ''' column: the name, "Match" for counts of 0 or more or "NOT Matching" with the absolute value
    ''' for negative counts (-3 gives "NOT Matching: 3"), any filter value, and each cleaning flag.
    ''' Case Sensitive is the inverse of ignore_case.
    ''' </summary>
    Sub get_options(ByRef ffwriter As StreamWriter, ByRef excel As Microsoft.Office.Interop.Excel.ApplicationClass, ByRef rowindex As Integer)
        Dim option_line As String = ""

        With DupChecker.vl_connection
            If .trigram Then
                option_line = "Method 2"
            Else
                option_line = "Method 1"
            End If
        End With

        write_a_line_to_output(option_line, ffwriter, excel, rowindex)
        For Each r As columns In DupChecker.vl_columns
            option_line = ""
            option_line = r.col_name.Trim
            If r.number_of_matching_caracters >= 0 Then _
                option_line = add_to_resval(option_line, "Match: " & r.number_of_matching_caracters.ToString)
            If r.number_of_matching_caracters < 0 Then _
                option_line = add_to_resval(option_line, "NOT Matching: " & Math.Abs(r.number_of_matching_caracters).ToString)
            If Not String.IsNullOrEmpty(r.filter_value) Then _
                option_line = add_to_resval(option_line, "Match Value: " & r.filter_value)
            With r
                option_line = add_to_resval(option_line, "Remove honorifics: " & .remove_honorific_prefixes.ToString)
                option_line = add_to_resval(option_line, "Remove Articles: " & .remove_articles.ToString)
                option_line = add_to_resval(option_line, "Remove Custom: " & .remove_custom.ToString)
                option_line = add_to_resval(option_line, "Use Phonetic: " & .use_phonetic.ToString)
                option_line = add_to_resval(option_line, "Remove Blanks: " & .remove_blanks.ToString)
                option_line = add_to_resval(option_line, "Remove Punctuation: " & .remove_punctuation.ToString)
                option_line = add_to_resval(option_line, "Remove Consecutive Blanks: " & .remove_consecutive_blanks.ToString)
                option_line = add_to_resval(option_line, "Remove Digits: " & .remove_digits.ToString)
                option_line = add_to_resval(option_line, "Remove Letters: " & .remove_letters.ToString)
                option_line = add_to_resval(option_line, "Remove Synonyms: " & .remove_synonyms.ToString)
                option_line = add_to_resval(option_line, "Case Sensitive: " & (Not .ignore_case).ToString)
            End With
            write_a_line_to_output(option_line, ffwriter, excel, rowindex)
        Next

    End Sub
    ''' <summary>
    ''' A writer present means flat-file output. Otherwise the line is split on the marker into
    ''' cells 1, 2, 3… of row rowindex, and columns listed in color_columns get color index 4.
    ''' "1&lt;IGOR!&gt;0.9&lt;IGOR!&gt;Smith" fills the first three cells. Blank lines return before
    ''' rowindex is advanced.
    ''' </summary>
    Private Sub write_a_line_to_output(ByVal outline As String, ByRef ffwriter As StreamWriter, ByRef excel As Microsoft.Office.Interop.Excel.ApplicationClass, Optional ByRef rowindex As Integer = 0)
        If ffwriter IsNot Nothing Then
            ffwriter.WriteLine(outline)
        Else
            If String.IsNullOrEmpty(outline.Trim) Then Exit Sub
            Dim k As Integer = 0
            For Each s As String In Split(outline, "<IGOR!>")
                k += 1
                excel.Cells(rowindex, k) = s
                If color_columns.Any(Function(p) p = k) Then
                    CType(excel.Cells(rowindex, k), Microsoft.Office.Interop.Excel.Range).Interior.ColorIndex = 4
                End If
            Next
        End If
        ' rowindex is ByRef, so the caller's row counter moves with each line written.
        rowindex += 1
    End Sub


    Private Sub GNBstatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBstatus.Click
        ' The message lists the data path, the program's folder, then each logged error, or "No
        ' errors detected." when the log is empty.
        Dim st As String = ""
        Dim exepath As String = System.Windows.Forms.Application.ExecutablePath
        Dim fpath As String = Path.GetDirectoryName(exepath)
        st = "Current Path: " & util.get_my_path("\data\") & vbCrLf
        st &= "App Path: " & fpath & vbCrLf
        For Each p As String In DupChecker.error_log
            st &= vbCrLf & p
        Next
        If DupChecker.error_log.Count < 1 Then
            st &= "No errors detected."
        End If
        MsgBox(st)
    End Sub

End Class
