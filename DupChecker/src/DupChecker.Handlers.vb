' Event handlers for the main form, which is split across partial files. Most handlers copy an
' edit from a connection control into the shared vl_connection object, but only once initial_load
' is cleared. Changing the DSN or the header-row setting also empties vl_columns and
' vl_displayed_columns. When BackgroundWorker1 completes without a cancel or an error,
' show_manual_result reads the matches in global_res and the source rows in src2 and builds a
' separate results window from them. The approximation value is kept in step between TBvalue,
' TrBtrackbar and vl_connection.trackball_field, and a flashing warning button appears above 15.
Partial Public Class DupChecker
    Inherits System.Windows.Forms.Form

#Region "Delegates"
    ''' <summary>
    ''' UpdateProgress below has the same signature, so it can be passed through this delegate, for
    ''' example to Invoke from another thread.
    ''' </summary>
    Public Delegate Sub UpdateProgressDelegate(ByVal Message As String)
    Private Delegate Function delegate_show_columns_selector() As SelectColumns
    Private Delegate Function delegate_show_tables_selector(ByVal tabletype As String) As SelectTable
#End Region

    ''' <summary>
    ''' Declared WithEvents so the Handles clauses on GNBWarning_Click and the timer code can bind
    ''' to it. TBvalue_TextChanged shows and hides it.
    ''' </summary>
    Private WithEvents GNBWarning As Ascend.Windows.Forms.GradientNavigationButton

    ' Subs
    Private Sub show_manual_result()
        Dim newtable As DataTable

        Dim row As DataRow


        ' util.shared_honorific is refreshed from a new honorific_prefix before the result rows
        ' are built.
        Dim shared_honorific As New honorific_prefix
        util.shared_honorific = shared_honorific.honorific_prefix_arr

        fill_selected_search_values()


        Dim fc As New Form
        Dim l1 As New Label
        l1.Location = New Point(30, 5)
        l1.AutoSize = True

        ' Total number of matched records across all groups in global_res. It is used only in the
        ' notice text, so the notice shows the full count even when the grid is capped.
        Dim num_of_records As Integer
        For Each rc As List(Of reporting_rec) In global_res
            num_of_records += rc.Count
        Next

        ' A registration id below 1 (trial, or -1 unverified) is treated as unregistered. In that
        ' case the notice and link are added and the row cap applies.
        If PGregistrationid < 1 Then
            l1.BackColor = Color.Salmon

            Dim l2 As New Label
            l2.AutoSize = True
            l2.Text = "This is an unregistered product, it will only show first " + number_of_unregistered_results.ToString + " of avaiable " + num_of_records.ToString + " results."
            l2.Location = New Point(30, 25)
            l2.BackColor = Color.Salmon

            Dim l3 As New Label
            l3.AutoSize = True
            l3.Location = New Point(30, 45)
            l3.Text = "To purchase, goto: "
            l3.BackColor = Color.Salmon

            Dim link1 As New LinkLabel
            link1.Location = New Point(140, 45)
            link1.AutoSize = True
            link1.Text = "http://www.dedupe-product.example"
            AddHandler link1.LinkClicked, AddressOf gotoeldedor

            fc.Controls.Add(l2)
            fc.Controls.Add(l3)
            fc.Controls.Add(link1)

        Else
            l1.BackColor = Color.AliceBlue
        End If


        Dim newDataG As New DataGridView
        newDataG.Location = New Point(20, 70)
        newDataG.AllowUserToAddRows = False

        Dim ra As New BindingSource

        ' The label text depends on the connection type character. Any other type leaves the label
        ' text empty.
        Select Case vl_connection.type
            Case "O"c
                l1.Text = "ODBC connection for: " + vl_connection.dsn.Trim
            Case "X"c
                l1.Text = "XML"
            Case "F"c
                l1.Text = "Flat FIle"
            Case "E"c
                l1.Text = "EXCEL" + vl_connection.file_name.Trim
        End Select

        fc.Controls.Add(l1)
        newtable = New DataTable


        Dim fz As New fuzzysearch
        ' Column 0 of newtable receives the approximation value and column i+1 receives column i
        ' of src2. This requires newtable to have at least one more column than src2 after
        ' copy_columns.
        fz.copy_columns(src, newtable)
        Dim local_counter As Integer = 0

        For Each reccontainer As List(Of reporting_rec) In global_res
            For Each v_reccontainer As reporting_rec In reccontainer
                local_counter += 1
                ' Exit For leaves only the inner loop, but local_counter keeps rising, so each
                ' later group exits at its first record. Example with a cap of 10 and groups of 6
                ' and 8: 6 rows are added, then 4 more, and the 11th record exits. Any further
                ' group only increments the counter and exits.
                If PGregistrationid < 1 _
                    And local_counter > number_of_unregistered_results Then _
                    Exit For
                row = newtable.NewRow
                For i As Integer = 0 To src2.Columns.Count - 1
                    ' v_reccontainer.record is used as a row index into src2, so it must point at
                    ' a row that exists there.
                    row(i + 1) = src2.Rows(v_reccontainer.record)(i)
                Next

                row(0) = v_reccontainer.approximation
                newtable.Rows.Add(row)


            Next v_reccontainer
        Next reccontainer


        'remove unwanted columns
        If vl_displayed_columns.Count > 0 Then
            Dim ls As New List(Of DataColumn)
            ' local_counter is reused as a column index starting at 1, so the approximation column
            ' 0 is never tested and always stays. A column is kept only if some displayed entry
            ' has the same name as the trimmed column name and a col_number equal to the column's
            ' position minus one. Example: column 3 named "City" needs an entry with col_name
            ' "City" and col_number 2.
            For local_counter = 1 To newtable.Columns.Count - 1
                If Not vl_displayed_columns.Any(Function(p As columns) p.col_name.ToString = newtable.Columns(local_counter).ColumnName.Trim _
                               And p.col_number = local_counter - 1) Then ls.Add(newtable.Columns(local_counter))
            Next

            ' Columns are collected first and removed afterwards, because removing inside the
            ' index loop would shift the later positions.
            For Each dtc As DataColumn In ls
                newtable.Columns.Remove(dtc)
            Next
        Else
            ' When no displayed columns were chosen, only the last column of newtable is dropped
            ' and every other column stays.
            newtable.Columns.Remove(newtable.Columns(newtable.Columns.Count - 1))

        End If


        ToolStripProgressBar1.Value = 0

        ra.DataSource = newtable
        newDataG.DataSource = ra
        newDataG.ReadOnly = True
        newDataG.AutoSize = True

        newDataG.Invalidate()
        newDataG.Name = "DGodbc"
        newDataG.Anchor = (AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Bottom _
                Or AnchorStyles.Right)
        newDataG.AutoResizeColumns()
        newDataG.AutoResizeRows()

        ' The title uses file_name for every connection type, including ODBC.
        fc.Text = "Show layout for: " & vl_connection.file_name
        fc.Icon = Me.Icon

        fc.Controls.Add(newDataG)
        ' With GrowOnly and AutoSize, the form can grow to fit the grid but does not shrink below
        ' the 800 by 400 set here.
        fc.AutoSizeMode = AutoSizeMode.GrowOnly

        fc.Width = 800
        fc.Height = 400
        fc.AutoScroll = True
        fc.AutoSize = True

        ' The window is shown modelessly, so each completed run opens another results window.
        fc.Show()

    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ' CancelAsync only sets CancellationPending, so a cancelled run still reaches this
        ' handler. Results are shown only when no cancel was requested (Mono clears the pending
        ' flag before this handler, so the run's own cancel is read too) and the run did not fail,
        ' and the cancel button is hidden in every case.
        If Not BackgroundWorker1.CancellationPending And Not e.Cancelled And e.Error Is Nothing Then
            'create datagrid and fill results here
            show_manual_result()
        End If

        GBcancel.Visible = False
    End Sub

    Private Sub CMBdsn_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMBdsn.SelectedIndexChanged
        ' A selected DSN shows the credentials and table/SQL groups, and clearing the selection
        ' hides them.
        If CMBdsn.SelectedIndex > -1 Then
            Me.GBcredentials.Visible = True
            Me.GBtableorsql.Visible = True

            vl_connection.dsn = CMBdsn.Items(CMBdsn.SelectedIndex)

            ' After startup, a new DSN invalidates the earlier column choices and table. The lists
            ' are cleared, table mode "T" is restored, the table name is blanked and the column
            ' descriptions are reset.
            If Not initial_load Then
                vl_columns.Clear()
                vl_displayed_columns.Clear()

                vl_connection.ODBC_type_selection = "T"c
                vl_connection.table_name = ""

                reset_columns_description()
            End If
        Else
            Me.GBcredentials.Visible = False
            Me.GBtableorsql.Visible = False
        End If
    End Sub

    Public Sub UpdateProgress(ByVal Message As String)
        Me.ToolStripStatusLabel1.Text = Message
    End Sub

    Private Sub BTclearallsettings_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GNBclear.Click
        ' Clears everything by replacing vl_connection with a fresh exisf040 and emptying both
        ' column lists. The cleared state is saved before initialize_settings runs, and the other
        ' forms are closed last.
        Dim newconnection As New exisf040

        ' Failures while clearing the combo boxes are swallowed, so the reset still goes on.
        Try
            Me.CMBdatabasenames.Items.Clear()
            Me.CMBdatabasenames.Text = ""
        Catch ex As Exception

        End Try

        Try
            Me.CMBworkbook.Items.Clear()
            Me.CMBworkbook.Text = ""
        Catch ex As Exception

        End Try


        vl_connection = newconnection
        vl_columns.Clear()
        vl_displayed_columns.Clear()

        save_settings()
        initialize_settings()
        close_forms()
    End Sub

    '' EVENT HANDLERS 

    Private Sub BTselectbefore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTselectbefore.Click
        ' Each click opens a new modeless EnterSQL window tied to this form. The three other SQL
        ' buttons below do the same.
        Dim qform As New EnterSQL(Me)
        qform.Show()
    End Sub


    Private Sub TBuserid_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBuserid.TextChanged
        ' While initial_load is set, changes are ignored, so filling controls from saved settings
        ' does not write back. Several text boxes on different panels write the same fields
        ' (user_id, password, server). Whichever was edited last wins.
        If Not initial_load Then
            vl_connection.user_id = TBuserid.Text
        End If
    End Sub

    Private Sub TBpassword_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBpassword.TextChanged
        If Not initial_load Then
            vl_connection.password = TBpassword.Text
        End If
    End Sub

    Private Sub GBcancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GBcancel.Click
        ' CancelAsync only requests a stop. RunWorkerCompleted still fires and skips the results
        ' then.
        BackgroundWorker1.CancelAsync()
        GBcancel.Visible = False
    End Sub

    Private Sub TBusername_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBusername.TextChanged
        If Not initial_load Then
            vl_connection.user_id = TBusername.Text
        End If
    End Sub

    Private Sub TBpgpassword_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBpgpassword.TextChanged
        If Not initial_load Then
            vl_connection.password = TBpgpassword.Text
        End If
    End Sub

    Private Sub TBserver_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBserver.TextChanged
        If Not initial_load Then
            vl_connection.server = TBserver.Text
        End If
    End Sub

    Private Sub TBdatabase_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBdatabase.TextChanged
        If Not initial_load Then
            vl_connection.database = TBdatabase.Text
        End If
    End Sub

    Private Sub TBport_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBport.TextChanged
        If Not initial_load Then
            vl_connection.port = TBport.Text
        End If
    End Sub

    Private Sub CBpgssl_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBpgssl.CheckedChanged
        If Not initial_load Then
            vl_connection.ssl = CBpgssl.Checked
        End If
    End Sub

    Private Sub GNBtestpostgresconnection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBtestpostgresconnection.Click
        ' The test uses the current connection type, not a type fixed to this panel, as do the
        ' other test buttons.
        test_connection(vl_connection.type)
    End Sub

    Private Sub GradientNavigationButton2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GradientNavigationButton2.Click
        ' Reuses the table-selection handler with the same sender and arguments.
        selecttable_Click(sender, e)
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim qform As New EnterSQL(Me)
        qform.Show()
    End Sub

    Private Sub BTsssql_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTsssql.Click
        Dim qform As New EnterSQL(Me)
        qform.Show()
    End Sub

    Private Sub BTaccesssql_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTaccesssql.Click
        Dim qform As New EnterSQL(Me)
        qform.Show()
    End Sub

    Private Sub GNBsstestconnection_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GNBsstestconnection.Click
        test_connection(vl_connection.type)
    End Sub

    Private Sub TBssserver_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBssserver.TextChanged
        If Not initial_load Then
            vl_connection.server = TBssserver.Text
        End If
    End Sub

    Private Sub TBssusername_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBssusername.TextChanged
        If Not initial_load Then
            vl_connection.user_id = TBssusername.Text
        End If
    End Sub

    Private Sub TBsspassword_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBsspassword.TextChanged
        If Not initial_load Then
            vl_connection.password = TBsspassword.Text
        End If
    End Sub

    Private Sub RBtab_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RBtab.CheckedChanged
        ' Each delimiter radio handler writes its delimiter without reading the Checked state. A
        ' handler runs whenever its button's state changes.
        If Not initial_load Then
            vl_connection.delimiter_type = vbTab
        End If
    End Sub

    Private Sub RBsemicolon_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RBsemicolon.CheckedChanged
        If Not initial_load Then
            vl_connection.delimiter_type = ";"
        End If
    End Sub

    Private Sub RBcomma_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RBcomma.CheckedChanged
        If Not initial_load Then
            vl_connection.delimiter_type = ","
        End If
    End Sub

    Private Sub RBspace_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RBspace.CheckedChanged
        If Not initial_load Then
            vl_connection.delimiter_type = " "
        End If
    End Sub

    Private Sub TBother_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBother.TextChanged
        If Not initial_load Then
            ' With the custom delimiter, both typing in TBother and choosing RBother store
            ' TBother's current text.
            vl_connection.delimiter_type = TBother.Text
        End If
    End Sub

    Private Sub RBother_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RBother.CheckedChanged
        If Not initial_load Then
            vl_connection.delimiter_type = TBother.Text
        End If
    End Sub

    Private Sub CBexceltitles_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBexceltitles.CheckedChanged
        ' The column lists are cleared because they were built under the previous header setting.
        If Not initial_load Then
            vl_connection.skip_first_record = CBexceltitles.Checked
            vl_columns.Clear()
            vl_displayed_columns.Clear()

            reset_columns_description()
        End If
    End Sub

    Private Sub CBflatfiletitles_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBflatfiletitles.CheckedChanged
        If Not initial_load Then
            vl_connection.skip_first_record = CBflatfiletitles.Checked
            vl_columns.Clear()
            vl_displayed_columns.Clear()
            reset_columns_description()

        End If
    End Sub

    Private Sub TBtextqualifier_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBtextqualifier.TextChanged
        If Not initial_load Then
            vl_connection.text_qualifier = TBtextqualifier.Text
        End If
    End Sub

    Private Sub FileStartsAtLineNumberTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBflatfilestartsatline.TextChanged
        If Not initial_load Then
            ' Numeric or empty text is stored as typed. IsNumeric also accepts values like "2.5"
            ' or "-3". Other text is replaced by "1", which raises this handler again, and "1" is
            ' then stored through the numeric branch.
            If Microsoft.VisualBasic.IsNumeric(TBflatfilestartsatline.Text) _
                        Or String.IsNullOrEmpty(TBflatfilestartsatline.Text) Then
                vl_connection.firstLineNumberInATextFile = TBflatfilestartsatline.Text
            Else
                TBflatfilestartsatline.Text = CStr(1)
            End If
        End If
    End Sub

    Private Sub TBaccess_password_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBaccess_password.TextChanged
        If Not initial_load Then
            vl_connection.password = TBaccess_password.Text
        End If
    End Sub
    Private Sub GNBactivate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GNBactivate.Click
        Dim x As Ascend.Windows.Forms.GradientNavigationButton
        ' The sender must be a GradientNavigationButton, because the cast sits outside any Try.
        ' Its caption chooses the action: "Verify" calls set_version with a new registry, and any
        ' other caption opens Registration modally.
        x = CType(sender, Ascend.Windows.Forms.GradientNavigationButton)

        If x.Text = "Verify" Then
            Dim g As New registry
            set_version(g)
        Else
            Dim rform As New Registration(Me)
            rform.ShowDialog()
        End If
    End Sub

    Private Sub gotoeldedor(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Dim link1 As LinkLabel

        ' The sender must be a LinkLabel. Its visible Text, not its link data, is the target that
        ' is opened.
        link1 = CType(sender, LinkLabel)

        ' Process.Start opens the link text with the system's default handler, which is the
        ' browser for a web address. Where none opens it, the failure is reported.
        Try
            Process.Start(link1.Text)
        Catch ex As Exception
            MessageBox.Show("Error opening " + link1.Text + ": " + ex.Message)
        End Try
    End Sub

#Region "help files"
    Sub showhelp(ByVal helpprovider1 As HelpProvider, ByVal topic As String)
        Dim helptext As String
        ' The path is built from the executable's folder, whatever the current directory. Each
        ' Replace removes "\Debug", "\bin" or "\Release" wherever it occurs in the path, not only
        ' as a trailing folder. Example: C:\app\bin\Debug becomes C:\app, and the help file is
        ' looked up under C:\app\help.
        helptext = System.Windows.Forms.Application.StartupPath
        helptext = Replace(helptext, "\Debug", "")
        helptext = Replace(helptext, "\bin", "")
        helptext = Replace(helptext, "\Release", "")
        helptext = helptext + "\help\EldeDorHelp.chm"

        ' With a topic, the keyword is also set on the provider for this form before the topic
        ' page opens. An empty or Nothing topic opens the table of contents instead.
        If Not String.IsNullOrEmpty(topic) Then
            helpprovider1.SetHelpNavigator(Me, HelpNavigator.KeywordIndex)
            helpprovider1.SetHelpKeyword(Me, topic)


            Help.ShowHelp(Me, helptext, HelpNavigator.Topic, topic)

        Else
            Help.ShowHelp(Me, helptext, HelpNavigator.TableOfContents)
        End If

    End Sub

    ''' <summary>
    ''' The help buttons below each pass a fixed page name from the help file to showhelp.
    ''' </summary>
    Private Sub GradientNavigationButton7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GradientNavigationButton7.Click
        showhelp(Me.HelpProvider1, "Excel Data Souce.htm")
    End Sub

    Private Sub GradientNavigationButton8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GradientNavigationButton8.Click
        showhelp(Me.HelpProvider1, "Data Sources Delimited Flat file.htm")
    End Sub

    Private Sub GradientNavigationButton10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GradientNavigationButton10.Click
        showhelp(Me.HelpProvider1, "ODBC.htm")
    End Sub

    Private Sub GNBhelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GNBhelp.Click
        showhelp(Me.HelpProvider1, "Data Sources XML.htm")
    End Sub

    Private Sub GradientNavigationButton9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GradientNavigationButton9.Click
        showhelp(Me.HelpProvider1, "Postgres ODBC.htm")
    End Sub

    Private Sub GradientNavigationButton11_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GradientNavigationButton11.Click
        showhelp(Me.HelpProvider1, "Data Sources Microsoft SQL Server.htm")
    End Sub

    Private Sub GradientNavigationButton12_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GradientNavigationButton12.Click
        showhelp(Me.HelpProvider1, "Getting Started With EldeDor.htm")
    End Sub

    Private Sub GradientNavigationButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GradientNavigationButton1.Click
        showhelp(Me.HelpProvider1, "Select Columns.htm")
    End Sub

    Private Sub GradientNavigationButton4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GradientNavigationButton4.Click
        showhelp(Me.HelpProvider1, "Advanced Options.htm")
    End Sub

    Private Sub GradientNavigationButton5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GradientNavigationButton5.Click
        showhelp(Me.HelpProvider1, "Find Duplicates.htm")
    End Sub

    Private Sub GradientNavigationButton6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GradientNavigationButton6.Click
        showhelp(Me.HelpProvider1, "Manual Search.htm")
    End Sub

    Private Sub GradientNavigationButton13_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GradientNavigationButton13.Click
        showhelp(Me.HelpProvider1, "Activating and Deactivating.htm")
    End Sub

#End Region

    Private Sub CBaccess_passwordprotected_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBaccess_passwordprotected.CheckedChanged
        ' Only the visibility of the credentials group changes here. Nothing is written to
        ' vl_connection.
        If CBaccess_passwordprotected.Checked Then
            Me.GBaccess_credentials.Visible = True
        Else
            Me.GBaccess_credentials.Visible = False
        End If
    End Sub

    Private Sub GradientNavigationButton14_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GradientNavigationButton14.Click
        showhelp(Me.HelpProvider1, "Data Sources ACL (audit exchange).htm")
    End Sub

    Private Sub GNBaccesshelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GNBaccesshelp.Click
        showhelp(Me.HelpProvider1, "Data Sources Microsoft Access Database.htm")
    End Sub

    Private Sub GradientNavigationButton15_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GradientNavigationButton15.Click
        test_connection(vl_connection.type)
    End Sub

    Private Sub CBintegrated_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBintegrated.CheckedChanged
        ' Visibility is toggled even during initial load, so a loaded setting shows the right
        ' group. The value is stored only after loading.
        If CBintegrated.Checked Then
            Me.GBmssecurity.Visible = False
        Else
            Me.GBmssecurity.Visible = True
        End If
        If Not initial_load Then
            vl_connection.integrated = CBintegrated.Checked
        End If
    End Sub

    Private Sub GNBexitapp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GNBexitapp.Click
        ' Application.Exit closes every open form of the application, not just this one.
        Application.Exit()
    End Sub

    Private Sub LLacl_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LLacl.LinkClicked
        ' Opens the link as the other web links do, reporting a failure.
        gotoeldedor(sender, e)
    End Sub

    Private Sub GNBplusten_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GNBplusten.Click
        ' The value moves only when it stays within 0 to 100, with no clamping. Example: 95 plus
        ' 10 is 105, so nothing changes. Writing TBvalue triggers TBvalue_TextChanged, which
        ' stores the value and updates the warning.
        If Me.TrBtrackbar.Value + 10 <= 100 Then
            Me.TrBtrackbar.Value = Me.TrBtrackbar.Value + 10
            TBvalue.Text = Me.TrBtrackbar.Value.ToString
        End If
    End Sub

    Private Sub GNBminus10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBminus10.Click
        If Me.TrBtrackbar.Value - 10 >= 0 Then
            Me.TrBtrackbar.Value = Me.TrBtrackbar.Value - 10
            TBvalue.Text = Me.TrBtrackbar.Value.ToString
        End If
    End Sub

    Private Sub GNBBatchMode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GNBBatchMode.Click
        ' Settings are saved before the batch form is reached. A new FindDuplicatesBatch opens
        ' only when activate_form returns False.
        save_settings()

        If Not activate_form("FindDuplicatesBatch") Then
            Dim showresult As New FindDuplicatesBatch(Me)
            showresult.Show()
        End If

    End Sub

    Private Sub GradientNavigationButton17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GradientNavigationButton17.Click
        Me.showhelp(Me.HelpProvider1, "FindDuplicatesBatchMode.htm")

    End Sub

    Private Sub CMBdatabasenames_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMBdatabasenames.Click
        ' Clicking the combo box refreshes its list using the database currently stored in
        ' vl_connection.
        update_cmb_database_names(vl_connection.database)
    End Sub

    Private Sub CMBdatabasenames_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMBdatabasenames.SelectedIndexChanged
        ' A cleared selection (Nothing) leaves the stored database unchanged.
        If Not IsNothing(CMBdatabasenames.SelectedItem) Then
            vl_connection.database = CMBdatabasenames.SelectedItem
        End If
    End Sub

    Private Sub TBvalue_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBvalue.TextChanged

        TrBtrackbar.SuspendLayout()

        ' Non-numeric text becomes "0" and anything above 100 becomes "100". Each replacement
        ' raises this handler again before the rest of this call runs. Example: "abc" becomes "0",
        ' and the value 0 is then stored. CInt rounds, so "2.5" gives 2.
        If Not IsNumeric(TBvalue.Text) Then TBvalue.Text = "0"
        If CInt(TBvalue.Text) > 100 Then TBvalue.Text = "100"

        TrBtrackbar.Value = CInt(TBvalue.Text)
        ' The trackbar value is stored even during initial load, unlike most other settings.
        vl_connection.trackball_field = TrBtrackbar.Value

        TrBtrackbar.Refresh()
        TrBtrackbar.ResumeLayout()

        If Not initial_load Then

            Try
                ' Above 15, the warning button appears and the timer starts. At 15 or below, the
                ' button is hidden and the timer stops. A conversion error is swallowed and leaves
                ' the warning as it was.
                If CInt(TBvalue.Text.Trim) > 15 Then
                    GNBWarning.Visible = True
                    WarningTimer.Start()
                Else
                    GNBWarning.Visible = False
                    WarningTimer.Stop()
                End If
            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub GNBWarning_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GNBWarning.Click
        MsgBox("WARNING: setting the approximation value too high may result in unwanted number of matches.  Seltevan recommends a value below 15.")
    End Sub

    Private Sub WarningTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WarningTimer.Tick
        ' Each tick swaps the gradient colour between red and blue while the button is visible,
        ' which makes it flash. The timer is stopped only from TBvalue_TextChanged.
        If GNBWarning.Visible Then
            If GNBWarning.GradientHighColor = Color.Red Then
                GNBWarning.GradientHighColor = Color.Blue
            Else
                GNBWarning.GradientHighColor = Color.Red
            End If
        End If
    End Sub


End Class
