' Loads a table or view list for the user to pick from, builds the manual search grid from the
' chosen columns, and runs a fuzzy search over the loaded rows on a background worker. The select
' buttons call show_tables_selector through a delegate's BeginInvoke. While that runs, the UI
' thread polls, animates the progress bar and pumps events, and then shows the returned
' SelectTable. reset_columns_description writes one numbered text box per searchable column, and
' fill_selected_search_values reads them back using the same numbering. The manual search click
' saves settings and starts BackgroundWorker1, whose DoWork reloads and prepares src only when
' needed, scores rows with fuzzysearch.check_row into global_res, and feeds ProgressChanged.
Imports Ascend.Windows.Forms
Imports Ascend
Imports System.Data
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices

Partial Public Class DupChecker
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Made visible when a manual search starts.
    ''' </summary>
    Private WithEvents GBcancel As Ascend.Windows.Forms.GradientNavigationButton

    ''' <summary>
    ''' Runs show_tables_selector for "views" on another thread while this handler keeps the form
    ''' responsive, then shows the selector form it returns.
    ''' </summary>
    Private Sub GNBselectview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBselectview.Click

        ' The polling loop reads this counter while the call runs, so it starts at zero and the
        ' label shows only this load's count.
        number_of_tables = 0
        Dim caller As New delegate_show_tables_selector(AddressOf show_tables_selector)
        Dim result As IAsyncResult = caller.BeginInvoke("views", Nothing, Nothing)
        Me.ToolStripProgressBar1.Value = 0
        Me.ToolStripProgressBar1.Maximum = 100
        Me.ToolStripStatusLabel1.Text = "Loading views..."
        My.Application.DoEvents()
        Dim last_reported As Integer = 0
        ' Polls every 120 ms. The bar steps 10, 20 … 100, then drops to 0 and climbs again, so it
        ' signals activity rather than real progress.
        Do While Not result.IsCompleted
            System.Threading.Thread.Sleep(120)
            If Me.ToolStripProgressBar1.Value = 100 Then
                Me.ToolStripProgressBar1.Value = 0
            End If
            Me.ToolStripProgressBar1.Value = Me.ToolStripProgressBar1.Value + 10
            ' After a count is shown, last_reported becomes count + 100, so the label changes
            ' again only past that mark: shown at 5, next update once the count exceeds 105.
            If number_of_tables > 0 AndAlso last_reported < number_of_tables Then
                Me.ToolStripStatusLabel1.Text = "Number of views loaded: " & number_of_tables.ToString
                last_reported = number_of_tables + 100
            End If
            My.Application.DoEvents()
        Loop
        Me.ToolStripProgressBar1.Value = 0
        ' EndInvoke hands back the SelectTable built on the other thread and rethrows any
        ' exception the call raised there.
        Dim res As SelectTable = caller.EndInvoke(result)
        result.AsyncWaitHandle.Close()
        Me.ToolStripStatusLabel1.Text = ""
        ' TopMost keeps the non-modal selector above the main form.
        res.TopMost = True
        res.Show()

    End Sub

    ''' <summary>
    ''' Shares the table selection behaviour of selecttable_Click.
    ''' </summary>
    Private Sub GNBssselecttable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBssselecttable.Click

        selecttable_Click(sender, e)

    End Sub

    ''' <summary>
    ''' Shares the table selection behaviour of selecttable_Click.
    ''' </summary>
    Private Sub GradientNavigationButton16_Click(sender As Object, e As EventArgs) Handles GradientNavigationButton16.Click

        selecttable_Click(sender, e)

    End Sub

    ''' <summary>
    ''' Same flow as the view handler, but asks show_tables_selector for "tables".
    ''' </summary>
    Private Sub selecttable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBselecttable.Click

        number_of_tables = 0
        Dim caller As New delegate_show_tables_selector(AddressOf show_tables_selector)
        Dim result As IAsyncResult = caller.BeginInvoke("tables", Nothing, Nothing)
        Me.ToolStripProgressBar1.Value = 0
        Me.ToolStripProgressBar1.Maximum = 100
        Me.ToolStripStatusLabel1.Text = "Loading tables..."
        Dim last_reported As Integer = 0
        My.Application.DoEvents()
        Do While Not result.IsCompleted
            System.Threading.Thread.Sleep(120)
            If Me.ToolStripProgressBar1.Value = 100 Then
                Me.ToolStripProgressBar1.Value = 0
            End If
            Me.ToolStripProgressBar1.Value = Me.ToolStripProgressBar1.Value + 10
            If number_of_tables > 0 AndAlso last_reported < number_of_tables Then
                Me.ToolStripStatusLabel1.Text = "Number of tables loaded: " & number_of_tables.ToString
                last_reported = number_of_tables + 100
            End If
            ' Unlike the throttled update above, this rewrites the label with the current count on
            ' every tick once it is above zero.
            If number_of_tables > 0 Then
                Me.ToolStripStatusLabel1.Text = "Number of tables loaded: " & number_of_tables.ToString
            End If
            My.Application.DoEvents()
        Loop
        Me.ToolStripProgressBar1.Value = 0
        Dim res As SelectTable = caller.EndInvoke(result)
        result.AsyncWaitHandle.Close()
        Me.ToolStripStatusLabel1.Text = ""
        res.TopMost = True
        res.Show()

    End Sub

    ''' <summary>
    ''' Tests the connection using the type stored in vl_connection.
    ''' </summary>
    Private Sub BTtestodbc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBtestodbc.Click

        test_connection(vl_connection.type)

    End Sub

    ''' <summary>
    ''' Header check box handler: copies its state to the check box of each grid row. Row controls
    ''' are found by name: the label "&lt;row&gt;columnname" and the check box
    ''' "&lt;row&gt;;&lt;label text&gt;", so every row from 0 to RowCount - 1 must carry both.
    ''' </summary>
    Public Sub select_deselect_all_displayed_columns(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim res As CheckBox = CType(sender, CheckBox)
        vl_displayed_columns.Clear()

        Dim t As TableLayoutPanel = CType(res.Parent, TableLayoutPanel)
        For i = 0 To t.RowCount - 1
            Dim l As Label = CType(t.Controls(i.ToString + "columnname"), Label)
            Dim tr As TextBox = CType(t.Controls(i.ToString + "match"), TextBox)
            Dim cb As CheckBox = CType(t.Controls(i.ToString + ";" + l.Text), CheckBox)
            cb.Checked = res.Checked
        Next

    End Sub

    ''' <summary>
    ''' Walks up from the button through the TableLayoutPanel and Panel to the Form, so the button
    ''' must sit in exactly that nesting. It then saves settings before closing that form.
    ''' </summary>
    Private Sub BTsavecolumnsandcontinue(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim button As Button = CType(sender, Button)
        Dim table As TableLayoutPanel = CType(button.Parent, TableLayoutPanel)
        Dim panel As Panel = CType(table.Parent, Panel)
        Dim form As Form = CType(panel.Parent, Form)

        save_settings()
        form.Close()

    End Sub

    ''' <summary>
    ''' Rebuilds TLPselect with a header row and one label/text box row per column that is not
    ''' filter_only. It also rebuilds LBselectedcolumns as a readable summary of all columns, and
    ''' resizes the form to fit.
    ''' </summary>
    Public Sub reset_columns_description()

        ' With no columns, the search group boxes are hidden and the summary is emptied.
        If vl_columns.Count > 0 Then
            Me.LBselectedcolumns.Text = ""
            Me.TLPselect.Visible = False
            ' Layout is suspended while controls are replaced and done once at ResumeLayout.
            Me.TLPselect.SuspendLayout()
            Me.TLPselect.RowStyles.Clear()
            Me.TLPselect.Controls.Clear()
            Me.TLPselect.ColumnCount = 2
            Me.TLPselect.RowCount = vl_columns.Count
            ' Removed first, so repeated calls leave one handler.
            RemoveHandler Me.TLPselect.CellPaint, AddressOf Me.TableMain_CellPaint
            AddHandler Me.TLPselect.CellPaint, New System.Windows.Forms.TableLayoutCellPaintEventHandler(AddressOf Me.TableMain_CellPaint)
            Dim l1 As New Label
            l1.Text = "Column Name"
            l1.AutoSize = True
            l1.Anchor = AnchorStyles.Left
            l1.Dock = DockStyle.None
            l1.BackColor = Color.Transparent
            Dim f As Font = New Font("Microsoft Sans Serif", 6, FontStyle.Bold)
            Dim f2 As Font = New Font("Microsoft Sans Serif", 8, FontStyle.Bold)
            l1.Font = f2
            Dim l2 As New Label
            l2.BackColor = Color.Transparent
            l2.Text = "Manual Search text"
            l2.AutoSize = True
            l2.Anchor = AnchorStyles.Left
            l2.Dock = DockStyle.None
            l2.Font = f2

            Me.TLPselect.Controls.Add(l1, 0, 0)
            Me.TLPselect.Controls.Add(l2, 1, 0)
            ' Row 0 is the header. Each searchable column takes the next row and a text box named
            ' "<row>TBselect", the numbering fill_selected_search_values relies on.
            Dim ctr As Integer = 1
            Dim desc As String = ""
            Me.Height = defaultHeight
            ' Example: Name with filter 'A*', City plain, Zip match_only gives "Name MATCHES 'A*'
            ' AND SEARCH City AND MATCH Zip ONLY".
            For Each c As columns In vl_columns
                ' A filter_only column with no filter value adds nothing to the description.
                desc = ""
                If Not String.IsNullOrEmpty(c.filter_value) Then
                    desc = String.Format("{0} MATCHES '{1}'", c.col_name, c.filter_value)
                Else
                    If Not c.filter_only Then
                        If Not c.match_only Then
                            desc = String.Format("SEARCH {0}", c.col_name)
                        Else
                            desc = String.Format("MATCH {0} ONLY", c.col_name.ToString.Trim)
                        End If
                    End If
                End If
                ' The separator is added only between two non-empty parts, so skipped columns
                ' leave no dangling " AND ".
                If Not String.IsNullOrEmpty(Me.LBselectedcolumns.Text) And desc <> "" Then
                    Me.LBselectedcolumns.Text = Me.LBselectedcolumns.Text + " AND "
                End If
                Me.LBselectedcolumns.Text = Me.LBselectedcolumns.Text + desc
                ' filter_only columns appear in the summary only; they get no grid row or text
                ' box.
                If Not c.filter_only Then
                    Me.LBselectedcolumns.BackColor = Color.Transparent
                    Dim l As New Label
                    l.Text = c.col_name
                    l.BackColor = Color.Transparent
                    Me.TLPselect.Controls.Add(l, 0, ctr)
                    l.Anchor = AnchorStyles.Left
                    l.Dock = DockStyle.None
                    l.AutoSize = True

                    Dim t As New TextBox
                    t.Anchor = AnchorStyles.Left
                    t.Name = (ctr).ToString + "TBselect"
                    t.Width = 250

                    Me.TLPselect.Controls.Add(t, 1, ctr)
                    t.Text = c.search_value
                    ctr = ctr + 1
                End If
            Next

            Me.TLPselect.ResumeLayout(True)
            Me.TLPselect.Visible = True
            ' After the loop, ctr equals the number of rows including the header. Rows beyond
            ' three each add about one row height, e.g. ctr 5 with a 150 px grid adds 150 / 5 * 2
            ' = 60 px to defaultHeight.
            If ctr > 3 Then
                Try
                    Me.Height = Me.Height + Convert.ToInt32(TLPselect.Height / ctr * (ctr - 3))
                Catch
                End Try
            Else
                Me.Height = defaultHeight
            End If
            Me.GBthree.Visible = True
            Me.GBfour.Visible = True

        Else
            GBthree.Visible = False
            GBfour.Visible = False
            Me.LBselectedcolumns.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Storing the new threshold marks every column changed, which makes the next DoWork reload and
    ''' re-prepare src.
    ''' </summary>
    Private Sub TrBtrackbar_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrBtrackbar.Scroll

        TBvalue.Text = TrBtrackbar.Value.ToString
        vl_connection.trackball_field = TrBtrackbar.Value
        For Each c As columns In vl_columns
            c.changed = True
        Next

    End Sub

    ''' <summary>
    ''' Copies each text box back into search_value of its column, walking the columns that are not
    ''' filter_only in the same order reset_columns_description numbered them.
    ''' </summary>
    Public Sub fill_selected_search_values()

        Dim ctr As Integer = 1

        ' reset_columns_description numbers the boxes over the columns that are not filter_only.
        For Each c As columns In vl_columns.Where(Function(t) Not t.filter_only)
            ' A missing box leaves that column's old value, but ctr still advances so later
            ' columns stay aligned.
            Try
                Dim match As TextBox = CType(Me.TLPselect.Controls(ctr.ToString + "TBselect"), TextBox)
                c.search_value = match.Text
            Catch ex As Exception

            End Try
            ctr += 1
        Next

    End Sub

    ''' <summary>
    ''' Shades the grid in alternating rows, inset one pixel: even rows, header included, beige and
    ''' odd rows white.
    ''' </summary>
    Private Sub TableMain_CellPaint(ByVal sender As Object, ByVal e As TableLayoutCellPaintEventArgs)
        Dim t As TableLayoutPanel = CType(sender, TableLayoutPanel)
        Dim g As Graphics = e.Graphics
        g.DrawRectangle(Pens.Transparent, e.CellBounds.Location.X + 1, e.CellBounds.Location.Y + 1, e.CellBounds.Width - 2, e.CellBounds.Height - 2)
        If e.Row Mod 2 = 0 Then
            g.FillRectangle(Brushes.Beige, e.CellBounds.Location.X + 1, e.CellBounds.Location.Y + 1, e.CellBounds.Width - 2, e.CellBounds.Height - 2)
        Else
            g.FillRectangle(Brushes.White, e.CellBounds.Location.X + 1, e.CellBounds.Location.Y + 1, e.CellBounds.Width - 2, e.CellBounds.Height - 2)
        End If
    End Sub

    ''' <summary>
    ''' Restores and focuses the first open form whose Name matches and returns True. False tells
    ''' the caller to create one, so each of these windows opens once.
    ''' </summary>
    Private Function activate_form(ByVal formname As String) As Boolean

        For Each frm As Form In My.Application.OpenForms
            If frm.Name = formname Then
                frm.WindowState = FormWindowState.Normal
                frm.Activate()
                Return True
            End If
        Next

        Return False

    End Function

    ''' <summary>
    ''' Walks backwards because closing removes forms from OpenForms and would shift forward
    ''' indices. Index 0 is never visited, and forms named Splashscreen or DupChecker are kept.
    ''' </summary>
    Private Sub close_forms()

        For i = My.Application.OpenForms.Count - 1 To 1 Step -1
            If My.Application.OpenForms.Item(i).Name <> "Splashscreen" And My.Application.OpenForms.Item(i).Name <> "DupChecker" Then
                My.Application.OpenForms.Item(i).Close()
            End If
        Next

    End Sub

    Private Sub BTadvancedoptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBadvancedoptions.Click

        If Not activate_form("AdvancedOptions") Then
            Dim fad As New AdvancedOptions(Me)
            fad.Show()
        End If

        Exit Sub

    End Sub

    ''' <summary>
    ''' Settings are saved before the FindDuplicates form is found or created.
    ''' </summary>
    Private Sub GBfindduplicates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GBfindduplicates.Click

        save_settings()
        If Not activate_form("FindDuplicates") Then
            Dim fad As New FindDuplicates(Me)
            fad.Show()
        End If

        Exit Sub

    End Sub

    ''' <summary>
    ''' Saves settings, warns if search values are missing, clears previous results and starts the
    ''' background search.
    ''' </summary>
    Private Sub GBmanualsearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GBmanualsearch.Click

        ' A click while a search runs is ignored: that search keeps its results.
        If Me.BackgroundWorker1.IsBusy Then Exit Sub
        save_settings()
        ' Ends True if any searchable column has an empty value (the loop stops there), or if
        ' there are no searchable columns. Values "a", "", "b" stop at the second.
        Dim empty_search As Boolean = True

        For Each r As columns In vl_columns.Where(Function(t) Not t.filter_only)
            If String.IsNullOrEmpty(r.search_value) Then
                empty_search = True
                Exit For
            Else
                empty_search = False
            End If
        Next

        If empty_search Then
            Dim dr As DialogResult = MessageBox.Show("This option uses manually entered search values. You have not entered any, are you sure you want to continue?", "Continue", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If dr = System.Windows.Forms.DialogResult.No Then Exit Sub
        End If

        Me.GBcancel.Visible = True
        global_res.Clear()
        Me.BackgroundWorker1.RunWorkerAsync()

    End Sub


    ''' <summary>
    ''' Runs on the worker thread. It reloads and prepares src only when needed, normalises the
    ''' search values, then scores every row of the view and stores the result list in global_res.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork

        Try
            Dim cols_to_remove As New List(Of columns)
            Dim fs As New fuzzysearch
            Dim started As DateTime = DateTime.Now
            Dim elapsed As Integer = 0
            Dim last_reported As Boolean = False
            Dim load_time_est As Integer = 0
            Dim ctr As Integer = 0
            Dim bad_rows As New List(Of DataRow)
            Dim honorific As New honorific_prefix
            Dim customs As New custom
            Dim tgcol As New DataColumn
            Dim tgcols As New List(Of columns)
            Dim sgcol As New DataColumn
            Dim articles As New articles
            Dim synonyms As New synonyms

            ' Used for progress text when src is reused without reloading.
            Dim source_element_count As Integer = src.Rows.Count
            Dim search_text As String = ""
            Dim trigram_text As String = ""
            ' we remove here all filter_only columns with an empty filter value
            For Each c As columns In vl_columns.Where(Function(t) t.filter_only And String.IsNullOrEmpty(t.filter_value))
                cols_to_remove.Add(c)
            Next
            ' Removal is a separate pass because removing from vl_columns while enumerating a
            ' Where over it would throw.
            For Each c As columns In cols_to_remove
                vl_columns.Remove(c)
            Next

            Me.BackgroundWorker1.ReportProgress(0, "Initializing - loading data into memory")
            global_res.Clear()
            ' tgcols is the list the rest of the run reads for filters, trigram columns and
            ' normalised search values.
            tgcols = my_generic(Of columns).deepcopy(vl_columns)
            ' The costly load and preparation run only when a column changed or src is empty;
            ' otherwise the prepared src from the last run is reused.
            If vl_columns.Exists(Function(p) p.changed = True) Or src.Rows.Count = 0 Then
                For Each c As columns In vl_columns
                    c.changed = False
                Next

                src.Clear()
                src.Columns.Clear()
                src2.Clear()
                src2.Columns.Clear()
                src = data_table_to_seltevan.get_data(vl_connection, 0, 2, True)

                ' We remove here items based on their filter values.
                ' However, first they have to changed to dataviews to be manipulated like this
                For ctr = 0 To src.Rows.Count - 1
                    For Each c As columns In tgcols
                        If Not String.IsNullOrEmpty(c.filter_value) Then
                            ' Case-insensitive Like against the trimmed cell: filter "sm*" becomes
                            ' "SM*" and keeps "Smith". One failing filter is enough to drop the
                            ' row.
                            If Not CStr(src.Rows(ctr).Item(c.col_number)).Trim.ToUpper Like c.filter_value.ToUpper Then
                                bad_rows.Add(src.Rows.Item(ctr))
                                Exit For
                            End If
                        End If
                    Next
                Next

                ' Rows are removed after the scan so removal does not shift the indices being
                ' walked.
                For Each r As DataRow In bad_rows
                    src.Rows.Remove(r)
                Next

                ' Count after filtering, used for progress messages and time estimates.
                source_element_count = src.Rows.Count

                ' src2 is copied before the helper columns are added, so it holds only data
                ' columns.
                src2 = src.Copy
                sGUID = Guid.NewGuid.ToString

                ' The GUID-named integer column records each row's position before sorting, which
                ' check_row receives as the row index. A GUID name cannot clash with a data
                ' column.
                tgcol.ColumnName = sGUID
                tgcol.DataType = GetType(Integer)
                src.Columns.Add(tgcol)
                For ctr = 0 To src.Rows.Count - 1
                    src.Rows(ctr).Item(sGUID) = ctr
                Next

                If vl_connection.trigram Then
                    trigGUID = Guid.NewGuid.ToString
                End If
                sgcol.ColumnName = trigGUID
                sgcol.DataType = GetType(List(Of String))
                ' This list column holds each row's trigrams for the comparison in check_row.
                src.Columns.Add(sgcol)

                Me.BackgroundWorker1.ReportProgress(0, "Loading honorifics, etc")
                ctr = 0
                ' The shared word lists and their regexes are set in util before the substitution
                ' pass over the rows.
                util.shared_honorific = honorific.honorific_prefix_arr
                util.shared_custom = customs.custom_arr
                util.shared_articles = articles.articles_arr
                util.nickname = synonyms.nickname
                util.fullname = synonyms.fullname
                util.createregex_synonyms()
                util.regex_shared_articles = util.createregex(util.shared_articles)
                util.regex_shared_custom = util.createregex(util.shared_custom)
                util.regex_shared_honorific = util.createregex(util.shared_honorific)

                ' Here we initialize all values in memory to reduce substitution time later
                Dim [step] As Decimal
                If src.Rows.Count <> 0 Then
                    [step] = 100 / src.Rows.Count
                Else
                    [step] = 100
                End If
                ' Sends the row count as progress; ProgressChanged recognises this exact text and
                ' makes it the bar maximum.
                BackgroundWorker1.ReportProgress(src.Rows.Count, "File loaded, performing substitutions.")
                For Each r As DataRow In src.Rows
                    fs.fix_row(r, vl_columns, vl_connection.trigram, m3global)

                    ' Process trigram
                    If vl_connection.trigram Then
                        trigram_text = ""
                        For Each c As columns In tgcols.Where(Function(t) Not t.filter_only And Not t.match_only)
                            trigram_text &= r.ItemArray(c.col_number).ToString
                        Next
                        If vl_connection.trigram Then
                            ' Quotes are stripped, then the concatenated columns that are neither
                            ' filter_only nor match_only (as on the search side below) are split
                            ' into trigrams of length 3.
                            r(trigGUID) = fuzzysearch.trigram(Replace(trigram_text, "'", ""), 3)
                        End If
                    End If
                    ctr += 1
                    ' Progress and cancellation are checked only every reporting_interval rows.
                    If ctr Mod vl_connection.reporting_interval = 0 Then
                        Me.BackgroundWorker1.ReportProgress(ctr, "Pre pass: " + ctr.ToString + " of " & source_element_count.ToString)
                        If Me.BackgroundWorker1.CancellationPending Then
                            Me.BackgroundWorker1.ReportProgress(0, "Operation cancelled")
                            e.Cancel = True
                            ' Half-built rows must not be reused: the next run reloads.
                            src.Clear()
                            Exit Sub
                        End If
                    End If
                Next
            End If

            ' Search values of the same columns, in the same order as the row side, are normalised
            ' with fix_value and joined, so the search trigrams line up with row trigrams.
            trigram_text = ""
            For Each c As columns In tgcols.Where(Function(t) Not t.filter_only And Not t.match_only)
                c.search_value = fs.fix_value(c.search_value, c, vl_connection.trigram, m3global)
                trigram_text &= c.search_value
            Next
            search_text = trigram_text

            Dim dv As New DataView(src)
            Dim pattern As New List(Of String)

            ' Each column with number_of_matching_caracters above 0 sets the sort, so the last
            ' such column decides the order. With none, dv stays an unsorted view of src.
            For Each c As columns In vl_columns
                If c.number_of_matching_caracters > 0 Then
                    BackgroundWorker1.ReportProgress(0, "Sorting")
                    src.DefaultView.Sort = "[" & src.Columns.Item(c.col_number).ColumnName & "]"
                    dv = src.DefaultView
                End If
            Next

            If vl_connection.trigram Then
                pattern = fuzzysearch.trigram(Replace(search_text, "'", ""), 3)
            End If

            Dim res As New List(Of reporting_rec)
            ctr = 0
            ' When last_reported is True after check_row, the scan ends early.
            For Each r As DataRowView In dv
                fs.check_row(res, r.Row, src.Columns.Count - 1, vl_connection.trackball_field, tgcols, CType(r.Row(sGUID), Integer), last_reported, trigGUID, pattern)
                If last_reported Then
                    Exit For
                End If
                ctr += 1
                If ctr Mod vl_connection.reporting_interval = 0 Then
                    ' Estimate example: 1000 of 5000 rows after 50 s gives 4000 / 1000 * 50 = 200
                    ' s, reported as 3 min 20 sec.
                    elapsed = DateDiff(DateInterval.Second, started, DateTime.Now)
                    load_time_est = CInt((source_element_count - ctr) / ctr * elapsed)
                    Dim elapsed_min As Integer = Int(elapsed / 60)
                    elapsed = elapsed Mod 60
                    Dim est_min As Integer = Int(load_time_est / 60)
                    load_time_est = load_time_est Mod 60
                    BackgroundWorker1.ReportProgress(ctr, "Records processed: " + ctr.ToString + " of " & source_element_count.ToString + " started: " & started.ToString & " elapsed: " & elapsed_min.ToString + " min " & elapsed.ToString + " sec. Estimated completion in " & est_min.ToString + " min " & load_time_est.ToString + " sec")
                    If Me.BackgroundWorker1.CancellationPending Then
                        Me.BackgroundWorker1.ReportProgress(0, "Operation cancelled")
                        e.Cancel = True
                        Exit Sub
                    End If
                End If
            Next

            ' Results reach global_res only when the scan finishes; a cancelled run leaves it
            ' empty.
            global_res.Add(res)
            elapsed = DateDiff(DateInterval.Second, started, DateTime.Now)
            Dim fin_min As Integer = Int(elapsed / 60)
            elapsed = elapsed Mod 60
            Me.BackgroundWorker1.ReportProgress(0, "Completed. Total elapsed time: " + fin_min.ToString + " min " & elapsed.ToString + " sec")
        Catch ex As Exception
            Me.BackgroundWorker1.ReportProgress(0, "Error")
            MessageBox.Show("Error: " + ex.Message)
            ' Rows the failed run may have left half-built are not reused: the next run reloads.
            src.Clear()
            ' Handed on, so the completed handler sees the run failed and shows no results.
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Runs on the UI thread. The load message sets the bar maximum to the row count, and other
    ''' reports are capped at that maximum, e.g. 2500 against a maximum of 2000 shows 2000.
    ''' </summary>
    Private Sub BackgroundWorker1_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged

        If e.UserState.ToString = "File loaded, performing substitutions." Then
            Me.ToolStripProgressBar1.Maximum = e.ProgressPercentage
            If e.ProgressPercentage > 0 Then
                Me.ToolStripProgressBar1.Value = 1
            End If
        Else
            If e.ProgressPercentage <= Me.ToolStripProgressBar1.Maximum Then
                Me.ToolStripProgressBar1.Value = e.ProgressPercentage
            Else
                Me.ToolStripProgressBar1.Value = Me.ToolStripProgressBar1.Maximum
            End If
        End If
        Me.ToolStripStatusLabel1.Text = e.UserState.ToString

    End Sub

End Class
