' Fetches, edits, uploads and revokes a product registration through an asynchronous web-service
' proxy, all inside one WinForms dialog. The load button pulls the current registration and then
' the country and state lists, and fills the combo boxes and text fields from them. The upload
' button runs the field checks in a fixed order and sends the edited registration only if all
' pass. Each service call starts with a Begin method, is polled on the UI thread while a progress
' bar cycles, and finishes with the matching End method; payloads travel as encrypted serialized
' strings. The shared registration object and outmessage carry state between these steps.
Imports Microsoft.Office.Interop
Imports System.Data.OleDb
Imports System.ComponentModel
Imports System.Text.RegularExpressions
Imports System.Security.AccessControl
Imports Microsoft.Win32
Imports Ascend.Windows.Forms

Public Class Registration

    ''' <summary>
    ''' Shared, so every instance of this form sees one registration object: get_registration
    ''' replaces it, upload_registration fills and replaces it, and a successful deauthorize sets it
    ''' to Nothing.
    ''' </summary>
    Public Shared registration As New ZenvaTo.SeltevanRegistration.seltevan_product_registration
    ''' <summary>
    ''' Lookup rows kept next to the combo boxes; the combo items themselves are the objects read
    ''' back when a selection is made.
    ''' </summary>
    Private states As New List(Of ZenvaTo.SeltevanRegistration.us_state)
    Private countries As New List(Of ZenvaTo.SeltevanRegistration.world_country)

    ''' <summary>
    ''' Empty means the last load had no error. The three loaders set it on failure, and
    ''' GNBselectflatfile_Click clears it before loading and tests it afterwards to decide whether
    ''' the form is shown.
    ''' </summary>
    Private outmessage As String = ""
    ''' <summary>
    ''' Set only by the email-match check, which does not cancel the shared event args, so
    ''' BTupload_Click resets it and tests it beside ee.Cancel.
    ''' </summary>
    Private othererror As Boolean = False


    ''' <summary>
    ''' Owning DupChecker from the constructor; set_version is called on it after a successful
    ''' register or deauthorize.
    ''' </summary>
    Private mainChecker As DupChecker

    ''' <summary>
    ''' Sends the encrypted current key and stored registration id, waits for the reply and decrypts
    ''' it into the shared registration. A reply whose message contains "Error" leaves that text in
    ''' outmessage; an exception sets outmessage and shows a message box. The bar passed in is
    ''' advanced while waiting and set to zero at the end either way.
    ''' </summary>
    Public Sub get_registration(ByRef tspb As ToolStripProgressBar)
        Try
            test_and_reset_background(tspb)
            Dim lreg As New registry
            ' Begin is called with no callback and no state object, so the result is only reached
            ' by polling IsCompleted below.
            Dim asr As IAsyncResult = proxy.BeginSeltevanWS_get_product_registration(lreg.serialize_encrypt_class(DupChecker.PGexiskey, "YOUR_ENCRYPTION_KEY"), DupChecker.PGregistrationid, Nothing, Nothing)
            Me.ToolStripProgressBar1.Value = 0
            ' Blocks the UI thread in 120 ms steps; the bar climbs 10 per step and wraps from 100
            ' back to 10, so a call of about 1.5 s runs 12 steps: 10, 20 … 100, then 10, 20.
            While asr.IsCompleted = False
                System.Threading.Thread.Sleep(120)
                If tspb.Value = 100 Then tspb.Value = 0
                tspb.Value = tspb.Value + 10
            End While
            Dim pid As String
            pid = proxy.EndSeltevanWS_get_product_registration(asr)
            ' Decrypted with the same key argument used to encrypt the request; the reply becomes
            ' the shared registration even when it carries an error message.
            registration = lreg.deserialize_decrypt_class(Of ZenvaTo.SeltevanRegistration.seltevan_product_registration)(pid, "YOUR_ENCRYPTION_KEY")
            ' InStr returns a position and any nonzero value counts as True, so "Error" anywhere
            ' in the message matches; under the default binary comparison "error" in lower case
            ' does not.
            If InStr(registration.seltevan_message, "Error") Then
                outmessage = registration.seltevan_message
            End If
        Catch ex As Exception
            outmessage = "s the communication with Seltevan server was lost.  Please try restarting application."
            MsgBox(String.Format("There was an error communicating to web service. Please report to vendor {0}", ex.Message))
        End Try
        tspb.Value = 0
    End Sub
    ''' <summary>
    ''' Fetches the state list and adds the states in the order the service returns them,
    ''' preselecting the one whose abbreviation equals registration.state_code; it must run after
    ''' get_registration has filled that code.
    ''' </summary>
    Private Sub get_states()
        Try
            test_and_reset_proxy()

            Dim asr As IAsyncResult = proxy.BeginSeltevanWS_Get_us_states(Nothing, Nothing)
            Me.ToolStripProgressBar1.Value = 0
            While asr.IsCompleted = False
                System.Threading.Thread.Sleep(120)
                If ToolStripProgressBar1.Value = 100 Then ToolStripProgressBar1.Value = 0
                ToolStripProgressBar1.Value = ToolStripProgressBar1.Value + 10
            End While
            Dim tstates() As ZenvaTo.SeltevanRegistration.us_state = proxy.EndSeltevanWS_Get_us_states(asr)
            CMBstate.Items.Clear()
            For Each x As ZenvaTo.SeltevanRegistration.us_state In tstates
                states.Add(x)
                CMBstate.Items.Add(x)
                ' SelectedIndex points at the item just added, so if several states match, the
                ' last one stays selected.
                If x.state_abbrev = registration.state_code Then
                    CMBstate.SelectedIndex = CMBstate.Items.Count - 1
                End If
            Next
            ' With items, DisplayMember makes the combo show each object's state_name; with none,
            ' the combo is disabled and shows N/A.
            If CMBstate.Items.Count > 0 Then
                CMBstate.DisplayMember = "state_name"
                CMBstate.Text = "Select a state"
            Else
                CMBstate.Enabled = False
                CMBstate.Text = "N/A"
            End If
        Catch ex As Exception
            outmessage = "Error: the communication with Seltevan server was lost.  Please try restarting application."
            MsgBox(String.Format("There was an error communicating to web service. Please report to vendor {0}", ex.Message))
        End Try
        ToolStripProgressBar1.Value = 0
    End Sub
    ''' <summary>
    ''' Same fetch-and-poll pattern as get_states, but the countries list is cleared first and rows
    ''' are sorted before being added.
    ''' </summary>
    Private Sub get_countries()
        Try
            test_and_reset_proxy()
            Dim asr As IAsyncResult = proxy.BeginSeltevanWS_Get_world_countries(Nothing, Nothing)
            Me.ToolStripProgressBar1.Value = 0
            While asr.IsCompleted = False
                System.Threading.Thread.Sleep(120)
                If ToolStripProgressBar1.Value = 100 Then ToolStripProgressBar1.Value = 0
                ToolStripProgressBar1.Value = ToolStripProgressBar1.Value + 10
            End While
            Dim tcountries() As ZenvaTo.SeltevanRegistration.world_country = proxy.EndSeltevanWS_Get_world_countries(asr)
            countries.Clear()
            CMBcountry.Items.Clear()
            ' Sorted by country_name, so a row's combo index is its alphabetical position; the one
            ' matching registration.country_code is preselected.
            For Each x As ZenvaTo.SeltevanRegistration.world_country In tcountries.OrderBy(Function(t) t.country_name)
                countries.Add(x)
                CMBcountry.Items.Add(x)
                If x.country_code = registration.country_code Then
                    CMBcountry.SelectedIndex = CMBcountry.Items.Count - 1
                End If
            Next

            ' No else branch, so an empty reply leaves the combo enabled and empty.
            If CMBcountry.Items.Count > 0 Then
                CMBcountry.DisplayMember = "country_name"
                CMBcountry.Text = "Select a country"
            End If
        Catch ex As Exception
            outmessage = "Error: the communication with Seltevan server was lost.  Please try restarting application."
            MsgBox(String.Format("There was an error communicating to web service. Please report to vendor {0}", ex.Message))
        End Try
        ToolStripProgressBar1.Value = 0
    End Sub
    ''' <summary>
    ''' Copies the form into the shared registration, marks it registered with the current time and
    ''' sends it encrypted. On success it stores the returned id, key and expiry in four registry
    ''' values and in DupChecker's shared fields. It needs a selected country, since SelectedIndex
    ''' -1 makes Items.Item throw; BTupload_Click checks this first.
    ''' </summary>
    Private Sub upload_registration()
        Try
            test_and_reset_proxy()
            Dim country As ZenvaTo.SeltevanRegistration.world_country = CMBcountry.Items.Item(CMBcountry.SelectedIndex)
            Dim state As ZenvaTo.SeltevanRegistration.us_state
            ' state_code is overwritten only when a state is selected; otherwise the value already
            ' in the registration is sent.
            If CMBstate.SelectedIndex > -1 Then
                state = CMBstate.Items.Item(CMBstate.SelectedIndex)
                registration.state_code = state.state_abbrev
            End If
            With registration
                ' Company and address lines are trimmed; the remaining fields are sent as typed.
                .company_name = Me.TBcompany.Text.Trim
                .address1 = TBaddress1.Text.Trim
                .address2 = TBaddress2.Text.Trim
                .city = TBcity.Text
                .email_address = TBemail.Text
                .seltevan_key = TBexiskey.Text
                .first_name = TBfirstname.Text
                .last_name = TBlastname.Text
                .phone1 = TBphone1.Text
                .postal = TBpostal.Text
                .country_code = country.country_code
                .registered = True
                .date_read_agreement = Date.Now
                .electronic_signature = "x"
            End With
            Dim li As New registry
            ' The second argument is the same fixed product string that the deauthorize call
            ' sends.
            Dim asr As IAsyncResult = proxy.BeginSeltevanWS_register_product(li.serialize_encrypt_class(registration, "YOUR_ENCRYPTION_KEY"), "EldeDor|EldeDor64", Nothing, Nothing)
            While asr.IsCompleted = False
                Threading.Thread.Sleep(120)
                If ToolStripProgressBar1.Value = 100 Then ToolStripProgressBar1.Value = 0
                ToolStripProgressBar1.Value = ToolStripProgressBar1.Value + 10

            End While
            ToolStripProgressBar1.Value = 0
            Dim msgsresult As String
            msgsresult = proxy.EndSeltevanWS_register_product(asr)
            Dim tlic As ZenvaTo.SeltevanRegistration.seltevan_product_registration = li.deserialize_decrypt_class(Of ZenvaTo.SeltevanRegistration.seltevan_product_registration)(msgsresult, "YOUR_ENCRYPTION_KEY")
            ' Success needs both no "Error" in the message (InStr gives 0 when absent) and a
            ' positive registration id; an id of 0 with a clean message still counts as failure.
            If InStr(tlic.seltevan_message, "Error") < 1 AndAlso tlic.registration_id > 0 Then

                ToolStripStatusLabel1.Text = tlic.seltevan_message & " You may close this window!"
                ToolStripStatusLabel1.BackColor = Color.AliceBlue
                Dim lreg As New registry
                ' Four values are written: id, key, expiry as text and "0", each with True as the
                ' last argument, exactly as the deauthorize handler writes them.
                lreg.write_registry_valye(DupChecker.CNSTregistryhive, "_seltevan1", tlic.registration_id.ToString, True)
                lreg.write_registry_valye(DupChecker.CNSTregistryhive, "_seltevan2", tlic.seltevan_key, True)
                lreg.write_registry_valye(DupChecker.CNSTregistryhive, "_seltevan3", tlic.date_expires.ToString, True)
                lreg.write_registry_valye(DupChecker.CNSTregistryhive, "_seltevan4", "0", True)

                ' The shared fields mirror the registry values just written, so the rest of the
                ' program sees the new registration without rereading.
                DupChecker.PGexiskey = tlic.seltevan_key
                DupChecker.PGregistrationid = tlic.registration_id
                DupChecker.PGexpirationDate = tlic.date_expires.ToString
                GNBdeauthorize.Visible = True
                ' The server's copy replaces the local one, so a later deauthorize sends the
                ' server-assigned id.
                registration = tlic
                MsgBox(tlic.seltevan_message)
                mainChecker.set_version(lreg)
            Else
                If tlic IsNot Nothing Then
                    MsgBox(tlic.seltevan_message)
                End If
                ToolStripStatusLabel1.Text = "Registration Failure."
                ToolStripStatusLabel1.BackColor = Color.Salmon
                GNBdeauthorize.Visible = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Proceeds only on Yes and only when the shared registration has a positive id. It sends the
    ''' whole registration encrypted. Success needs a clean message and a returned id of exactly 0,
    ''' the reverse of the registration test. Then the key is blanked in the registry and shared
    ''' fields and the form closes. An exception ends the handler with no message.
    ''' </summary>
    Private Sub BTdeauthorize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBdeauthorize.Click
        Dim result As DialogResult = MessageBox.Show("This action will deauthorize this computer for EldeDor use.", "Are you sure you want to do this?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If result = Windows.Forms.DialogResult.Yes Then
            If registration.registration_id > 0 Then
                Try
                    Dim lreg As New registry
                    Dim pref As String = lreg.serialize_encrypt_class(registration, "YOUR_ENCRYPTION_KEY")
                    Dim asr As IAsyncResult = proxy.BeginSeltevanWS_deauthorize_product(pref, "EldeDor|EldeDor64", Nothing, Nothing)
                    While asr.IsCompleted = False
                        Threading.Thread.Sleep(120)
                        If ToolStripProgressBar1.Value = 100 Then ToolStripProgressBar1.Value = 0
                        ToolStripProgressBar1.Value = ToolStripProgressBar1.Value + 10
                    End While
                    ToolStripProgressBar1.Value = 0
                    Dim msgsresult As String
                    msgsresult = proxy.EndSeltevanWS_deauthorize_product(asr)
                    Dim tlic As ZenvaTo.SeltevanRegistration.seltevan_product_registration = lreg.deserialize_decrypt_class(Of ZenvaTo.SeltevanRegistration.seltevan_product_registration)(msgsresult, "YOUR_ENCRYPTION_KEY")
                    ' For example a reply with id 0 and no "Error" passes, while a reply still
                    ' carrying id 57 is treated as a failure.
                    If InStr(tlic.seltevan_message, "Error") < 1 AndAlso tlic.registration_id = 0 Then


                        ToolStripStatusLabel1.BackColor = Color.AliceBlue
                        lreg.write_registry_valye(DupChecker.CNSTregistryhive, "_seltevan1", tlic.registration_id.ToString, True)
                        lreg.write_registry_valye(DupChecker.CNSTregistryhive, "_seltevan2", "", True)
                        lreg.write_registry_valye(DupChecker.CNSTregistryhive, "_seltevan3", tlic.date_expires.ToString, True)
                        lreg.write_registry_valye(DupChecker.CNSTregistryhive, "_seltevan4", "0", True)

                        DupChecker.PGexiskey = ""
                        DupChecker.PGregistrationid = tlic.registration_id
                        DupChecker.PGexpirationDate = tlic.date_expires.ToString
                        GNBdeauthorize.Visible = False
                        ' The form closes right after; get_registration assigns a new object on
                        ' the next load.
                        registration = Nothing
                        ToolStripStatusLabel1.Text = ""
                        MsgBox(tlic.seltevan_message)
                        mainChecker.set_version(lreg)
                        Me.Close()
                    Else
                        If tlic IsNot Nothing Then
                            MsgBox(tlic.seltevan_message)
                        End If
                        ToolStripStatusLabel1.Text = "Deauthorization Failure."
                        ToolStripStatusLabel1.BackColor = Color.Salmon
                        GNBdeauthorize.Visible = False
                    End If
                Catch ex As Exception

                End Try

            End If
        End If

    End Sub
    ''' <summary>
    ''' Only a country whose trimmed code is "US" enables the state combo, so "US " also counts; any
    ''' other country disables it and shows N/A.
    ''' </summary>
    Private Sub CMBcountry_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMBcountry.SelectedIndexChanged
        If CMBcountry.SelectedIndex > -1 Then
            Dim country As ZenvaTo.SeltevanRegistration.world_country = CMBcountry.Items.Item(CMBcountry.SelectedIndex)
            If Not country.country_code.Trim = "US" Then
                LBstate2.Visible = False
                CMBstate.Text = "N/A"
                CMBstate.Enabled = False
            Else
                LBstate2.Visible = True
                CMBstate.Text = "Select a state"
                CMBstate.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Paints alternating row backgrounds inset one pixel on each side: even rows (0, 2, …) light
    ''' blue, odd rows light cyan. Controls in every column except column 1 get the same BackColor
    ''' so they blend with their row.
    ''' </summary>
    Private Sub TableMain_CellPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.TableLayoutCellPaintEventArgs) Handles TableMain.CellPaint
        Dim g As Graphics = e.Graphics
        g.DrawRectangle(Pens.Transparent, e.CellBounds.Location.X + 1, e.CellBounds.Location.Y + 1, e.CellBounds.Width - 2, e.CellBounds.Height - 2)
        If e.Row Mod 2 = 0 Then
            g.FillRectangle(Brushes.LightBlue, e.CellBounds.Location.X + 1, e.CellBounds.Location.Y + 1, e.CellBounds.Width - 2, e.CellBounds.Height - 2)
            If Not e.Column = 1 Then
                Dim c As Control = TableMain.GetControlFromPosition(e.Column, e.Row)
                If c IsNot Nothing Then c.BackColor = Color.LightBlue
            End If
        Else

            g.FillRectangle(Brushes.LightCyan, e.CellBounds.Location.X + 1, e.CellBounds.Location.Y + 1, e.CellBounds.Width - 2, e.CellBounds.Height - 2)
            If Not e.Column = 1 Then
                Dim c As Control = TableMain.GetControlFromPosition(e.Column, e.Row)
                If c IsNot Nothing Then c.BackColor = Color.LightCyan
            End If
        End If

    End Sub

    Private Sub TBexiskey_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TBexiskey.Validating
        ' The key must be non-empty and contain no space after trimming: " abcd " passes because
        ' Trim removes the outer blanks, while "ab cd" fails.
        If String.IsNullOrEmpty(TBexiskey.Text) Or InStr(TBexiskey.Text.Trim, " ") <> 0 Then
            Dim strError As String = "Please enter a valid company id (key) with no spaces (blanks)"
            e.Cancel = True
            ErrorProvider1.SetError(TBexiskey, strError)
        Else
            ' ErrorProvider1.Clear removes the error from every control, so a field that passes
            ' also wipes an error shown on an earlier field.
            ErrorProvider1.Clear()
        End If
    End Sub
    Private Sub TBcompany_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TBcompany.Validating
        If String.IsNullOrEmpty(TBcompany.Text.Trim) Then
            Dim strError As String = "Please enter a company name"
            e.Cancel = True
            ErrorProvider1.SetError(TBcompany, strError)
        Else
            ErrorProvider1.Clear()
        End If

    End Sub
    Private Sub TBaddress1_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TBaddress1.Validating
        If String.IsNullOrEmpty(TBaddress1.Text.Trim) Then
            Dim strError As String = "Please enter a valid street address"
            e.Cancel = True
            ErrorProvider1.SetError(TBaddress1, strError)
        Else
            ErrorProvider1.Clear()
        End If


    End Sub
    ''' <summary>
    ''' Runs the checks in form order on one shared CancelEventArgs; each check runs only if none
    ''' before it cancelled, so only the first failing field gets an error. The button stays
    ''' disabled until the handler returns, which includes the whole upload wait.
    ''' </summary>
    Private Sub BTupload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBupload.Click
        GNBupload.Enabled = False
        Dim ee As New System.ComponentModel.CancelEventArgs
        othererror = False
        ToolStripStatusLabel1.Text = ""
        ToolStripStatusLabel1.BackColor = Color.Gray
        Dim country As ZenvaTo.SeltevanRegistration.world_country
        TBexiskey_Validating(sender, ee)
        If ee.Cancel = False Then TBcompany_Validating(sender, ee)
        If ee.Cancel = False Then TBaddress1_Validating(sender, ee)
        If ee.Cancel = False Then
            ' Checked before the state rule below, which reads the chosen country's code.
            If CMBcountry.SelectedIndex < 0 Then
                ee.Cancel = True
                ErrorProvider1.SetError(CMBcountry, "Please select a valid country")
            Else
                ErrorProvider1.Clear()
                country = CMBcountry.Items.Item(CMBcountry.SelectedIndex)
            End If

        End If
        If ee.Cancel = False Then TBcity_Validating(sender, ee)
        If ee.Cancel = False Then
            ' State is required only when the code is exactly "US"; unlike the country handler,
            ' this comparison does not trim.
            If country.country_code = "US" And CMBstate.SelectedIndex < 0 Then
                ee.Cancel = True
                ErrorProvider1.SetError(CMBstate, "Please select a state")
            End If
        End If
        If ee.Cancel = False Then TBpostal_Validating(sender, ee)
        If ee.Cancel = False Then TBfirstname_Validating(sender, ee)
        If ee.Cancel = False Then TBlastname_Validating(sender, ee)
        If ee.Cancel = False Then TBphone1_Validating(sender, ee)
        If ee.Cancel = False Then TBemail_Validating(sender, ee)
        ' A mismatch here sets othererror instead of ee.Cancel, which is why both are tested
        ' before uploading.
        If ee.Cancel = False Then TBemail2_Validating(sender, ee)
        If Not ee.Cancel And Not othererror Then
            upload_registration()
        End If
        GNBupload.Enabled = True
    End Sub
    Private Sub TBcity_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TBcity.Validating
        If String.IsNullOrEmpty(TBcity.Text.Trim) Then
            Dim strError As String = "Please enter a valid city name"
            e.Cancel = True
            ErrorProvider1.SetError(TBcity, strError)
        Else
            ErrorProvider1.Clear()
        End If
    End Sub
    Private Sub TBpostal_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TBpostal.Validating
        If String.IsNullOrEmpty(TBpostal.Text.Trim) Then
            Dim strError As String = "Please enter a valid postal code (zip)"
            e.Cancel = True
            ErrorProvider1.SetError(TBpostal, strError)
        Else
            ErrorProvider1.Clear()
        End If
    End Sub
    Private Sub TBfirstname_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TBfirstname.Validating
        If String.IsNullOrEmpty(TBfirstname.Text.Trim) Then
            Dim strError As String = "Please enter a primary contact first name"
            e.Cancel = True
            ErrorProvider1.SetError(TBfirstname, strError)
        Else
            ErrorProvider1.Clear()
        End If
    End Sub
    Private Sub TBlastname_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TBlastname.Validating
        If String.IsNullOrEmpty(TBlastname.Text.Trim) Then
            Dim strError As String = "Please enter a primary contact last name"
            e.Cancel = True
            ErrorProvider1.SetError(TBlastname, strError)
        Else
            ErrorProvider1.Clear()
        End If
    End Sub
    Private Sub TBphone1_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TBphone1.Validating
        If String.IsNullOrEmpty(TBphone1.Text.Trim) Then
            Dim strError As String = "Please enter a primary contact telephone"
            e.Cancel = True
            ErrorProvider1.SetError(TBphone1, strError)
        Else
            ErrorProvider1.Clear()
        End If

    End Sub
    Private Sub TBemail_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TBemail.Validating
        Dim strRegex As String = "^[a-zA-Z][\w\.-]*[a-zA-Z0-9]@[a-zA-Z0-9][\w\.-]*[a-zA-Z0-9]\.[a-zA-Z][a-zA-Z\.]*[a-zA-Z]$"
        Dim reMail As New Regex(strRegex)
        Dim myMatch As Match = reMail.Match(Me.TBemail.Text.Trim)
        ' The regex runs on the trimmed text, so blank or all-space input fails through Success
        ' even though the emptiness test uses the untrimmed text.
        If String.IsNullOrEmpty(TBemail.Text) Or Not myMatch.Success Then
            Dim strError As String = "Please enter a valid email address."
            e.Cancel = True
            ErrorProvider1.SetError(TBemail, strError)
        Else
            ErrorProvider1.Clear()
        End If

    End Sub
    Private Sub TBemail2_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TBemail2.Validating
        ' Trimmed texts are compared. On a mismatch the error and focus go to TBemail, and
        ' e.Cancel is left unset, so focus can still leave this box.
        If Not TBemail2.Text.Trim = TBemail.Text.Trim Then
            Dim strError As String = "Emails do not match."
            othererror = True
            TBemail.Focus()
            ErrorProvider1.SetError(TBemail, strError)

        Else
            ErrorProvider1.Clear()
        End If
    End Sub
    Private Sub Registration_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub BTbegin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub Registration_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' The field checks stop an upload, not the window: Mono validates every field on closing.
        e.Cancel = False
    End Sub

    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs)

    End Sub

    ''' <summary>
    ''' Keeps the DupChecker used for set_version after register or deauthorize.
    ''' </summary>
    Public Sub New(ByVal dc As DupChecker)
        InitializeComponent()
        mainChecker = dc
    End Sub

    ''' <summary>
    ''' Loads in order: registration first, then countries and states, whose preselection reads the
    ''' registration's codes. Without an error the fields are filled and the table and upload button
    ''' shown; with one, only the message appears and upload stays hidden.
    ''' </summary>
    Private Sub GNBselectflatfile_Click(ByVal sender As Object, ByVal e As EventArgs) Handles GNBselectflatfile.Click
        outmessage = ""
        get_registration(Me.ToolStripProgressBar1)
        get_countries()
        get_states()
        ToolStripStatusLabel1.Text = ""
        ToolStripStatusLabel1.BackColor = Color.Gray

        If String.IsNullOrEmpty(outmessage) Then
            Try
                ' Trim on a Nothing field throws, and the empty Catch then stops copying at that
                ' field, leaving later boxes unchanged.
                With registration
                    TBcompany.Text = .company_name.Trim
                    TBaddress1.Text = .address1.Trim
                    TBaddress2.Text = .address2.Trim
                    TBcity.Text = .city.Trim
                    TBemail.Text = .email_address.Trim
                    TBemail2.Text = .email_address.Trim
                    TBexiskey.Text = .seltevan_key.Trim
                    TBfirstname.Text = .first_name.Trim
                    TBlastname.Text = .last_name.Trim
                    TBphone1.Text = .phone1.Trim
                    TBpostal.Text = .postal.Trim

                End With
            Catch

            End Try
            ' The deauthorize button appears only for an existing registration with a positive id.
            If Not registration.registration_id > 0 Then
                GNBdeauthorize.Visible = False
            Else
                GNBdeauthorize.Visible = True
            End If
            TableMain.Visible = True
            GNBupload.Visible = True
        Else
            ToolStripStatusLabel1.Text = outmessage
            GNBupload.Visible = False
        End If
    End Sub
End Class
