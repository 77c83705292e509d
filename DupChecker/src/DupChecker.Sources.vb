' Handles licence status and the choice of data source for the main form. set_version reads the
' stored registration values from the registry and checks them against a remote service. It then
' updates the attempt counter and the expiry, and sets the welcome banner and which source types
' are enabled. Each source radio button selects its parameter tab and sets a type letter in the
' shared vl_connection. Outside the initial load it also clears the previous source's settings and
' the column lists. File dialogs are set up in button handlers, and their FileOk handlers copy the
' chosen path into vl_connection before the set_* helpers and reset_screen refresh which group
' boxes show.
Option Strict Off
Imports System.Threading
Imports System.Reflection

Partial Public Class DupChecker
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Leaves PGregistrationid meaning -1 for unverified, 0 for trial and above 0 for activated,
    ''' and sets the banner and enabled sources to match. pg is the registry helper used for every
    ''' read and write here.
    ''' </summary>
    Public Sub set_version(ByVal pg As registry)
        ' The machine fingerprint, the program constants and the running assembly version go to
        ' the remote service. Its answer is kept in _MachineProductUsage, which may be Nothing.
        Dim fingerprinting As String = FingerPrint.Value()
        _MachineProductUsage = SeltevanWCFclass.test_and_reset_proxy_and_get_latest_version_with_machine(fingerprinting, CNSTprogname, CNSTkey, Assembly.GetExecutingAssembly().GetName().Version.ToString, pg)
        ' The four registry values are the registration id (default "0"), a key (default empty),
        ' the expiration date text (default "NONE") and the failed-verification count (default
        ' "20").
        PGregistrationid = Convert.ToInt32(pg.read_registry_value(CNSTregistryhive, "_seltevan1", "0", True))
        PGexiskey = pg.read_registry_value(CNSTregistryhive, "_seltevan2", "", True)
        PGexpirationDate = pg.read_registry_value(CNSTregistryhive, "_seltevan3", "NONE", True)
        ' When no expiry has been stored yet ("NONE" is the default for a missing value, or
        ' "NOREG"), one is chosen and written back. That way later runs compare against a fixed
        ' date rather than picking a new one.
        If PGexpirationDate = "NONE" Or PGexpirationDate = "NOREG" Then
            ' The date from the remote answer wins when it has one. Otherwise the trial runs 14
            ' days from now, e.g. a first start on the 1st stores an expiry on the 15th.
            If _MachineProductUsage IsNot Nothing AndAlso _MachineProductUsage.expirationDate.HasValue Then
                pg.write_registry_valye(CNSTregistryhive, "_seltevan3", _MachineProductUsage.expirationDate.ToString, True)
                PGexpirationDate = _MachineProductUsage.expirationDate.ToString
            Else
                'pick up default
                pg.write_registry_valye(CNSTregistryhive, "_seltevan3", DateTime.Now.AddDays(14).ToString, True)
                PGexpirationDate = DateTime.Now.AddDays(14).ToString
            End If
        End If
        PGattempts = Convert.ToInt32(pg.read_registry_value(CNSTregistryhive, "_seltevan4", "20", True))
        'validate against WCF on the net
        If Not (PGregistrationid = 0) And (PGexpirationDate > DateTime.Now) Then
            ' The Registration form is created just to run get_registration. The outcome is read
            ' back through the shared Registration.registration rather than from the instance.
            Dim r As New Registration(Me)
            r.get_registration(r.ToolStripProgressBar1)
            ' No expiry date in the result means the check did not succeed, so one more failed
            ' attempt is counted.
            If Registration.registration.date_expires Is Nothing Then
                PGattempts = PGattempts + 1
                ' The counter is saved only while it stays within the allowance. For example, with
                ' an allowance of 20 and a stored 18, this failure makes 19, the message reports 1
                ' try left, and 19 is written.
                If PGattempts <= CNSTattemtsAllowed Then
                    MsgBox("Unable to verify software: please make sure you have a valid internet connection.  You have: " + (CNSTattemtsAllowed - PGattempts).ToString + " tries remaining of 20.  This software will be deactivated after that.")
                    pg.write_registry_valye(CNSTregistryhive, "_seltevan4", PGattempts.ToString, True)
                End If
                ' Once over the allowance, the copy is marked unverified (-1) with an expiry of
                ' yesterday. These two values are kept only in memory for this run.
                If PGattempts > CNSTattemtsAllowed Then
                    PGregistrationid = -1
                    PGexpirationDate = DateTime.Now.AddDays(-1).ToString
                    MsgBox("Unable to verify software.  Please connect to the internet and try again.  Contact Seltevan for help at www.vendor-site.example")
                End If
            Else
                ' A successful check whose expiry is already past returns the copy to trial mode.
                ' Both the id "0" and that expiry are stored, so the next start treats it as
                ' unregistered.
                If Registration.registration.date_expires < DateTime.Now Then
                    MsgBox("This product key has been expired by Seltevan.  Please contact us at www.vendor-site.example for help")
                    PGregistrationid = 0
                    PGexpirationDate = (Registration.registration.date_expires).ToString
                    pg.write_registry_valye(CNSTregistryhive, "_seltevan1", "0", True)
                    pg.write_registry_valye(CNSTregistryhive, "_seltevan3", PGexpirationDate, True)
                End If
                ' Any successful reply, expired or not, resets the failed-attempt count to zero in
                ' memory and in the registry.
                PGattempts = 0
                pg.write_registry_valye(CNSTregistryhive, "_seltevan4", PGattempts.ToString, True)
            End If
        End If

        ' This catches a registered copy whose stored expiry has passed without a successful
        ' online check. It drops the copy to trial mode for this run only, since nothing is
        ' written.
        If PGregistrationid > 0 AndAlso DateTime.Now > PGexpirationDate Then
            MsgBox("This product has expired")
            PGregistrationid = 0
        End If
        '0 = no registration, 1-1000 ON WCF REGISTRATION
        GPwelcome.Text = ""
        ' The banner text, button caption and colour follow the three registration states. Only
        ' the activated branch enables the flat file, ODBC, XML and Excel choices; the other two
        ' branches leave those controls as they are.
        If PGregistrationid = -1 Then
            GNBactivate.Text = "Verify"
            LBwelcome.Text = "EldeDor 32 bit UNVERIFIED.  Please connect to internet and click ""VERIFY"" below."
            GPwelcome.GradientHighColor = Color.Salmon
        ElseIf PGregistrationid = 0 Then
            GNBactivate.Text = "Activate"
            LBwelcome.Text = "Welcome to EldeDor 32 bit. This is a TRIAL version, to purchase go to:"
            GPwelcome.GradientHighColor = Color.Salmon
        Else 'IF PGregistrationid > 0
            GNBactivate.Text = "Deactivate"
            GPwelcome.GradientHighColor = SystemColors.GradientActiveCaption
            LBwelcome.Text = "Welcome to EldeDor 32 bit. This is an activated version. For more info see:"
            Me.RBLflatfile.Enabled = True
            Me.RBodbc.Enabled = True
            Me.RBxml.Enabled = True
            Me.GNBselectexcel.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Each source handler follows the same pattern. It selects its tab in TBparams and stores its
    ''' type letter, here "E" on tab 0. When initial_load is False, it also wipes the fields of the
    ''' old source and the column lists, so restoring saved settings at start-up keeps them intact.
    ''' </summary>
    Private Sub RBexcel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBexcel.CheckedChanged
        If RBexcel.Checked = True Then
            TBparams.SelectedTab = TBparams.TabPages.Item(0)
            vl_connection.type = "E"
            If (initial_load = False) Then
                vl_connection.file_name = ""
                vl_connection.worksheet = ""
                set_excel()
                vl_columns.Clear()
                vl_displayed_columns.Clear()
                ' Set before reset_columns_description, which may change visibility again.
                GBtwo.Visible = False
                reset_columns_description()
            End If
        End If
    End Sub

    ''' <summary>
    ''' XML uses type "X" and tab 3. Only the file name is cleared before set_xml redraws the XML
    ''' panel.
    ''' </summary>
    Private Sub RBxml_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBxml.CheckedChanged
        If RBxml.Checked = True Then
            Me.TBparams.SelectedTab = TBparams.TabPages.Item(3)
            vl_connection.type = "X"
            If (initial_load = False) Then
                vl_connection.file_name = ""
                set_xml()
                vl_columns.Clear()
                vl_displayed_columns.Clear()
                reset_columns_description()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Flat files use type "F" and tab 1. The delimiter, text qualifier and header flag are not
    ''' reset, so set_flatfile shows the previous values.
    ''' </summary>
    Private Sub RBLflatfile_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBLflatfile.CheckedChanged
        If RBLflatfile.Checked = True Then
            TBparams.SelectedTab = Me.TBparams.TabPages.Item(1)
            vl_connection.type = "F"
            If (initial_load = False) Then
                vl_connection.file_name = ""
                set_flatfile()

                vl_columns.Clear()
                vl_displayed_columns.Clear()
                reset_columns_description()
            End If
        End If
    End Sub

    ''' <summary>
    ''' SQL Server uses type "S" and tab 6. Object names are wrapped in square brackets, as with
    ''' ODBC and Access.
    ''' </summary>
    Private Sub RBsqlserver_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBsqlserver.CheckedChanged
        If RBsqlserver.Checked = True Then
            TBparams.SelectedTab = Me.TBparams.TabPages.Item(6)
            vl_connection.type = "S"
            vl_connection.table_qualifier_left = "["
            vl_connection.table_qualifier_right = "]"

            'integrated is a special key used only in sql server
            If initial_load = False Then
                Me.LBtablename.Text = ""
                vl_connection.user_id = ""
                vl_connection.password = ""
                vl_connection.table_name = ""
                vl_connection.sql_text = ""
                ' Resetting to integrated login clears the user and password both in vl_connection
                ' and in the text boxes. The server box gets "localhost" as a starting value.
                vl_connection.integrated = True

                Me.CBintegrated.Checked = True
                Me.LBsstablename.Text = ""
                Me.TBssusername.Text = ""
                Me.TBsspassword.Text = ""
                CMBdatabasenames.Items.Clear()
                Me.TBssserver.Text = "localhost"
                ' set_odbc loads the DSN list only for type "O", so for SQL Server it just hides
                ' the later group boxes and refreshes the table-name labels.
                set_odbc()
                vl_columns.Clear()
                vl_displayed_columns.Clear()
                reset_columns_description()
            End If
        End If

    End Sub

    ''' <summary>
    ''' ACL uses type "C" and tab 8. It keeps both a table file (.FIL) and a separate dictionary
    ''' file, and both are cleared when switching here.
    ''' </summary>
    Private Sub RBacl_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBacl.CheckedChanged
        If RBacl.Checked = True Then
            TBparams.SelectedTab = Me.TBparams.TabPages.Item(8)
            vl_connection.type = "C"


            If initial_load = False Then

                vl_connection.file_name = ""
                vl_connection.table_name = ""
                vl_connection.acl_dictionary_file_name = ""

                set_acl()
                vl_columns.Clear()
                vl_displayed_columns.Clear()
                reset_columns_description()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Derives the ACL panel from vl_connection. The parameters group appears once a dictionary is
    ''' chosen, and the test button and GBtwo appear once a table file is chosen. Both start hidden
    ''' when the names are empty.
    ''' </summary>
    Private Sub set_acl()
        Me.GBtwo.Visible = False
        Me.GBthree.Visible = False
        Me.GBfour.Visible = False
        LBacldictionaryfilename.Text = vl_connection.acl_dictionary_file_name
        LBaclfilename.Text = vl_connection.file_name
        If Not String.IsNullOrEmpty(vl_connection.acl_dictionary_file_name) Then
            GBaclparameters.Visible = True


        Else
            GBaclparameters.Visible = False
        End If
        If Not String.IsNullOrEmpty(vl_connection.file_name) Then
            Me.GBtwo.Visible = True
            GNBacltest.Visible = True
        Else
            GNBacltest.Visible = False
            GBtwo.Visible = False
        End If
    End Sub


    ''' <summary>
    ''' Postgres uses type "P" and tab 5. Names are quoted with double quotes instead of brackets.
    ''' </summary>
    Private Sub RBpostgres_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBpostgres.CheckedChanged
        If RBpostgres.Checked = True Then
            TBparams.SelectedTab = Me.TBparams.TabPages.Item(5)
            vl_connection.type = "P"
            vl_connection.table_qualifier_left = """"
            vl_connection.table_qualifier_right = """"
            ' Turns a Nothing DSN into an empty string so later string calls on it, such as Trim
            ' in test_connection, have a value to work on.
            If String.IsNullOrEmpty(vl_connection.dsn) Then vl_connection.dsn = String.Empty

            If initial_load = False Then
                vl_connection.user_id = ""
                vl_connection.password = ""
                vl_connection.sql_text = ""
                vl_connection.dsn = ""
                LBpgtablename.Text = ""
                TBpgpassword.Text = ""
                TBusername.Text = ""
                set_odbc()
                vl_columns.Clear()
                vl_displayed_columns.Clear()
                reset_columns_description()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Access uses type "A" and tab 7. The database path is kept in vl_connection.database rather
    ''' than file_name.
    ''' </summary>
    Private Sub RBaccess_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBaccess.CheckedChanged
        If RBaccess.Checked = True Then
            TBparams.SelectedTab = Me.TBparams.TabPages.Item(7)
            vl_connection.type = "A"
            vl_connection.table_qualifier_left = "["
            vl_connection.table_qualifier_right = "]"
            If String.IsNullOrEmpty(vl_connection.dsn) Then vl_connection.dsn = String.Empty

            If initial_load = False Then
                vl_connection.user_id = ""
                vl_connection.password = ""
                vl_connection.table_name = ""
                vl_connection.sql_text = ""
                vl_connection.database = ""
                LBaccess.Text = ""
                LBaccesstablename.Text = ""
                TBuserid.Text = ""
                TBpassword.Text = ""
                CBaccess_passwordprotected.Checked = False
                set_odbc()
                ' Both Access groups stay hidden until a database file is picked; set_access then
                ' shows the table-or-SQL group.
                GBaccess_credentials.Visible = False
                GBaccesstableorsql.Visible = False
                vl_columns.Clear()
                vl_displayed_columns.Clear()
                reset_columns_description()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Generic ODBC uses type "O" and tab 2. It is the only type for which set_odbc reloads the DSN
    ''' list.
    ''' </summary>
    Private Sub RBodbc_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBodbc.CheckedChanged
        If RBodbc.Checked = True Then
            TBparams.SelectedTab = Me.TBparams.TabPages.Item(2)
            vl_connection.type = "O"
            vl_connection.table_qualifier_left = "["
            vl_connection.table_qualifier_right = "]"

            If String.IsNullOrEmpty(vl_connection.dsn) Then vl_connection.dsn = String.Empty

            If initial_load = False Then
                Me.LBtablename.Text = ""
                vl_connection.user_id = ""
                vl_connection.password = ""
                vl_connection.table_name = ""
                vl_connection.sql_text = ""
                Me.LBtablename.Text = ""
                Me.TBuserid.Text = ""
                Me.TBpassword.Text = ""

                set_odbc()
                vl_columns.Clear()
                vl_displayed_columns.Clear()
                reset_columns_description()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each select button only prepares and opens its dialog, starting at the currently stored
    ''' path. The matching FileOk handler does the real work, so cancelling the dialog leaves
    ''' vl_connection untouched.
    ''' </summary>
    Private Sub GNBaclselectdictionary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBaclselectdictionary.Click
        Me.OFDacldictionary.CheckFileExists = True
        Me.OFDacldictionary.Title = "Search for an ACL dictionary file with an ACL extension"
        Me.OFDacldictionary.Filter = ".ACL (*.ACL;*.acl;)|*.acl;*.ACL"
        Me.OFDacldictionary.FileName = vl_connection.acl_dictionary_file_name
        Me.OFDacldictionary.ShowDialog()
    End Sub

    Private Sub GNBaclselectfilename_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBaclselectfilename.Click
        Me.OFDaclfilename.CheckFileExists = True
        Me.OFDaclfilename.Title = "Search for an ACL table with a .FIL extension"
        Me.OFDaclfilename.Filter = ".FIL (*.FIL;*.fil;)|*.fil;*.FIL"
        Me.OFDaclfilename.FileName = vl_connection.file_name
        Me.OFDaclfilename.ShowDialog()
    End Sub

    Private Sub GNBselectflatfile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBselectflatfile.Click
        Me.OFDflatfile.CheckFileExists = True
        Me.OFDflatfile.Title = "Search for a flat file to be loaded into EldeDor"
        Me.OFDflatfile.Filter = "Excel (*.txt;*.csv;*.CSV;*.TXT)|*.txt;*.csv;*.CSV;*.TXT"
        Me.OFDflatfile.FileName = vl_connection.file_name
        Me.OFDflatfile.ShowDialog()
    End Sub

    ''' <summary>
    ''' The handler name differs from the control it handles, GNBselectexcel.
    ''' </summary>
    Private Sub BTselectexcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBselectexcel.Click
        Me.OFPexcelfile.CheckFileExists = True
        Me.OFPexcelfile.Title = "Search for an existing EXCEL file to be loaded into EldeDor"
        Me.OFPexcelfile.Filter = "Excel (*.xls;*.xlsx)|*.xls;*.xlsx"
        Me.OFPexcelfile.FileName = vl_connection.file_name

        Me.OFPexcelfile.ShowDialog()

    End Sub

    Private Sub GNBselectaccessdatabase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBselectaccessdatabase.Click
        Me.OFDaccess.CheckFileExists = True
        Me.OFDaccess.Title = "Search for your access database"
        Me.OFDaccess.Filter = "Access (*.accdb;*.mdb)|*.accdb;*.mdb"
        ' Access starts the dialog from vl_connection.database, the field its FileOk handler
        ' fills.
        Me.OFDaccess.FileName = vl_connection.database

        Me.OFDaccess.ShowDialog()
    End Sub

    ''' <summary>
    ''' A new flat file always starts with comma as the delimiter and the first record skipped as
    ''' titles. set_flatfile then reflects those defaults in the controls.
    ''' </summary>
    Private Sub OFDflat_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OFDflatfile.FileOk

        vl_connection.file_name = OFDflatfile.FileName
        vl_connection.delimiter_type = ","
        vl_connection.skip_first_record = True
        set_flatfile()
        reset_screen()


    End Sub

    Private Sub OFDacldictionary_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OFDacldictionary.FileOk
        vl_connection.acl_dictionary_file_name = OFDacldictionary.FileName
        set_acl()
        reset_screen()
    End Sub

    Private Sub OFDaclfile_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OFDaclfilename.FileOk
        vl_connection.file_name = OFDaclfilename.FileName
        ' The table name is the chosen file's name without its folder, while file_name keeps the
        ' full path.
        vl_connection.table_name = OFDaclfilename.SafeFileName
        set_acl()
        reset_screen()
    End Sub

    Private Sub OFPexcelfile_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OFPexcelfile.FileOk
        vl_connection.file_name = OFPexcelfile.FileName
        ' A newly chosen workbook is assumed to have a title row. set_excel copies that flag into
        ' CBexceltitles and fills the worksheet list.
        vl_connection.skip_first_record = True
        set_excel()
        reset_screen()
    End Sub

    Private Sub OFDaccess_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OFDaccess.FileOk
        vl_connection.database = OFDaccess.FileName
        ' A different database invalidates any previously chosen table, so the name is cleared
        ' before set_access redraws the labels.
        vl_connection.table_name = ""
        set_access()
        reset_screen()
    End Sub

    ' 'END ACCESS select database methods
    Private Sub GNBselectxml_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBselectxml.Click
        Me.OFDxml.CheckFileExists = True
        Me.OFDxml.Title = "Search for an existing XML file to be loaded into EldeDor"
        Me.OFDxml.FileName = vl_connection.file_name
        Me.OFDxml.ShowDialog()

    End Sub

    ''' <summary>
    ''' reset_screen follows every FileOk handler so that columns picked for the previous file are
    ''' dropped.
    ''' </summary>
    Private Sub OFDxml_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OFDxml.FileOk
        vl_connection.file_name = OFDxml.FileName
        set_xml()
        reset_screen()

    End Sub

    ''' <summary>
    ''' Shows the XML test group, GBtwo and the file label only when a file name is set. Groups
    ''' three and four are always hidden first.
    ''' </summary>
    Private Sub set_xml()
        GBtwo.Visible = False
        GBthree.Visible = False
        GBfour.Visible = False
        LBxmlfile.Text = vl_connection.file_name
        If Not String.IsNullOrEmpty(vl_connection.file_name) Then
            GBxmltest.Visible = True
            GBtwo.Visible = True
            LBxmlfile.Visible = True
        Else
            GBxmltest.Visible = False
            GBtwo.Visible = False
            LBxmlfile.Visible = False
        End If
    End Sub

    Private Sub set_flatfile()
        Try
            GBtwo.Visible = False
            GBthree.Visible = False
            LBflatfilename.Text = vl_connection.file_name
            CBflatfiletitles.Checked = vl_connection.skip_first_record
            TBtextqualifier.Text = vl_connection.text_qualifier
            ' A tab, semicolon, comma or space delimiter ticks its own radio button. Any other
            ' value, including an empty one, ticks "other" and copies the value into TBother.
            Select Case vl_connection.delimiter_type

                Case vbTab
                    RBtab.Checked = True
                Case ";"
                    RBsemicolon.Checked = True
                Case ","
                    RBcomma.Checked = True
                Case " "
                    RBspace.Checked = True

                Case Else
                    RBother.Checked = True
                    Me.TBother.Text = vl_connection.delimiter_type

            End Select

            If Not String.IsNullOrEmpty(vl_connection.file_name) Then
                GBflatfileparameters.Visible = True
                GBtwo.Visible = True
            Else
                GBflatfileparameters.Visible = False
                GBtwo.Visible = False
            End If
            LBflatfilename.Visible = True
        Catch ex As Exception
            ToolStripStatusLabel1.Text = ex.Message
        End Try

    End Sub

    Private Sub set_excel()

        Try
            Me.GBtwo.Visible = False
            Me.GBthree.Visible = False
            Me.GBfour.Visible = False
            Me.LBexcelname.Text = vl_connection.file_name
            If Not String.IsNullOrEmpty(vl_connection.file_name) Then

                ' Turns a Nothing worksheet into an empty string before it is passed to
                ' Updatecmb_worksheet.
                If String.IsNullOrEmpty(vl_connection.worksheet) Then vl_connection.worksheet = ""

                Me.CBexceltitles.Checked = vl_connection.skip_first_record
                ' Fills the worksheet combo for this workbook. Choosing an entry there raises
                ' CMBworkbook_SelectedIndexChanged, which stores the sheet and shows the test
                ' button.
                Updatecmb_worksheet(vl_connection.file_name, vl_connection.worksheet)
                GBexcel.Visible = True
                LBexcelname.Visible = True
            Else
                GBexcel.Visible = False
                LBexcelname.Visible = False
            End If
        Catch ex As Exception
            ToolStripStatusLabel1.Text = ex.Message
        End Try

    End Sub

    ''' <summary>
    ''' Hides the later steps. For generic ODBC ("O") it also hides credentials and table choice and
    ''' reloads the DSN list, reporting any failure in the status bar. Every type then refreshes the
    ''' table-name labels.
    ''' </summary>
    Private Sub set_odbc()
        GBtwo.Visible = False
        GBthree.Visible = False
        GBfour.Visible = False
        If vl_connection.type = "O" Then
            GBcredentials.Visible = False
            GBtableorsql.Visible = False
            Try
                update_cmb_dsn(vl_connection.dsn)
            Catch ex As Exception
                ToolStripStatusLabel1.Text = ex.Message
            End Try
        End If
        set_odbc_table_name()

    End Sub

    ''' <summary>
    ''' Shows the Access file and table labels and the table-or-SQL group, then shares the label
    ''' logic with the other database sources.
    ''' </summary>
    Private Sub set_access()
        GBtwo.Visible = False
        GBthree.Visible = False
        GBfour.Visible = False
        GBaccesstableorsql.Visible = True
        LBaccess.Text = vl_connection.database
        LBaccesstablename.Text = vl_connection.table_name
        Me.set_odbc_table_name()
    End Sub

    ''' <summary>
    ''' ODBC_type_selection says whether a view ("V"), a table ("T") or free SQL ("S") was chosen.
    ''' Each case needs its matching text to be non-empty, and each writes the same caption to the
    ''' label of every database tab. Only when initial_load is False does it also reset the column
    ''' descriptions.
    ''' </summary>
    Sub set_odbc_table_name()
        If vl_connection.ODBC_type_selection = "V" AndAlso Not String.IsNullOrEmpty(vl_connection.table_name) Then
            Me.LBtablename.Text = "View: " + vl_connection.table_name
            Me.LBpgtablename.Text = "View: " + vl_connection.table_name
            Me.LBsstablename.Text = "View: " + vl_connection.table_name
            Me.LBaccesstablename.Text = "View: " + vl_connection.table_name
            GBtwo.Visible = True
            If (initial_load = False) Then reset_columns_description()


        ElseIf vl_connection.ODBC_type_selection = "T" AndAlso Not String.IsNullOrEmpty(vl_connection.table_name) Then
            Me.LBtablename.Text = "Table: " + vl_connection.table_name
            Me.LBpgtablename.Text = "Table: " + vl_connection.table_name
            Me.LBsstablename.Text = "Table: " + vl_connection.table_name
            Me.LBaccesstablename.Text = "Table: " + vl_connection.table_name
            GBtwo.Visible = True
            If (initial_load = False) Then reset_columns_description()
        ElseIf vl_connection.ODBC_type_selection = "S" AndAlso Not String.IsNullOrEmpty(vl_connection.sql_text) Then
            ' Line breaks and tabs are removed, not replaced by spaces, and "..." is always added.
            ' For example, "SELECT a" + vbCrLf + "FROM t" shows as "SELECT aFROM t...". The ODBC
            ' and Access labels keep 65 characters and the Postgres and SQL Server labels keep
            ' 100.
            Me.LBtablename.Text = Strings.Left(vl_connection.sql_text.Trim.Replace(vbCrLf, "").Replace(vbCr, "").Replace(vbTab, "").Replace(vbLf, ""), 65) + "..."
            Me.LBaccesstablename.Text = Strings.Left(vl_connection.sql_text.Trim.Replace(vbCrLf, "").Replace(vbCr, "").Replace(vbTab, "").Replace(vbLf, ""), 65) + "..."
            Me.LBpgtablename.Text = Strings.Left(vl_connection.sql_text.Trim.Replace(vbCrLf, "").Replace(vbCr, "").Replace(vbTab, "").Replace(vbLf, ""), 100) + "..."
            Me.LBsstablename.Text = Strings.Left(vl_connection.sql_text.Trim.Replace(vbCrLf, "").Replace(vbCr, "").Replace(vbTab, "").Replace(vbLf, ""), 100) + "..."
            GBtwo.Visible = True
            If (initial_load = False) Then reset_columns_description()
        Else
            Me.LBtablename.Text = ""
        End If
    End Sub


    Private Sub GNBtestxmlconnection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBtestxmlconnection.Click
        test_connection("X")
    End Sub

    Private Sub GNBacltest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBacltest.Click
        test_connection("C")
    End Sub

    Private Sub GradientNavigationButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GradientNavigationButton3.Click
        test_connection("F")
    End Sub

    ''' <summary>
    ''' The Excel column read runs first, with the header setting from CBexceltitles, and the
    ''' preview follows it.
    ''' </summary>
    Private Sub GNBtestexcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBtestexcel.Click
        Call seltevan_excel.return_excel_columns_background(vl_connection.file_name, vl_connection.worksheet, Me.CBexceltitles.Checked, vl_connection.worksheet_columns, ToolStripProgressBar1)
        test_connection("E")
    End Sub

    ''' <summary>
    ''' Run after any new file is chosen. The old column list no longer matches the source, so it is
    ''' emptied and the later steps and the Excel test button are hidden until the user picks again.
    ''' </summary>
    Public Sub reset_screen()
        vl_columns.Clear()

        GBthree.Visible = False
        GBfour.Visible = False
        GNBtestexcel.Visible = False


    End Sub

    ''' <summary>
    ''' con_type only decides the caption. The data itself comes from whatever vl_connection
    ''' currently holds, read through data_table_to_seltevan.background_get_data into my_dt while
    ''' the status-bar progress bar is passed along. The result is shown in a separate non-modal,
    ''' topmost window.
    ''' </summary>
    Private Sub test_connection(ByVal con_type As Char)
        Dim p As New Form
        Dim pf As New Label
        pf.Location = New Point(30, 5)
        pf.AutoSize = True
        pf.BackColor = Color.AliceBlue
        Dim dg As New DataGridView

        dg.Visible = False
        dg.SuspendLayout()
        dg.Location = New Point(20, 70)
        dg.AllowUserToAddRows = False
        Dim my_dt As New DataTable
        Select Case con_type
            Case "O"
                pf.Text = "ODBC connection for: " + vl_connection.dsn.Trim
            Case "X"
                pf.Text = "XML"
            Case "F"
                pf.Text = "Flat FIle"
            Case "E"
                pf.Text = "EXCEL" + vl_connection.file_name.Trim()

            Case "S"
                pf.Text = "MS SQL Server : " + vl_connection.database
            Case "P"
                pf.Text = "Postgres (ODBC) " + vl_connection.database
            Case "C"
                pf.Text = "ACL (.FIL)" + vl_connection.file_name.Trim
            ' "D", "Q" and "R" leave the caption empty.
            Case "D"
            Case "Q"
            Case "R"
        End Select
        p.Text = pf.Text

        data_table_to_seltevan.background_get_data(vl_connection, ToolStripProgressBar1, my_dt, 20, 2, True)
        ToolStripProgressBar1.Value = 0
        dg.DataSource = my_dt
        ' The BindingSource replaces the direct DataTable binding made just above, so the grid
        ' ends up bound through it.
        Dim bs As New BindingSource
        bs.DataSource = my_dt
        dg.DataSource = bs

        dg.Update()
        dg.ReadOnly = True
        dg.AutoSize = True
        dg.Invalidate()
        dg.Name = "DGodbc"
        ' Anchoring to all four sides lets the grid grow with the popup window.
        dg.Anchor = AnchorStyles.Bottom Or AnchorStyles.Top
        dg.Anchor = dg.Anchor Or AnchorStyles.Left Or AnchorStyles.Right
        p.Icon = Me.Icon
        p.Controls.Add(dg)
        p.Controls.Add(pf)
        p.Width = 400
        p.Height = 400
        p.AutoScroll = True
        p.AutoSize = True
        ' With one or two columns, Fill stretches them across the grid width instead of leaving
        ' narrow columns.
        If my_dt.Columns.Count < 3 Then
            dg.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        End If
        dg.ResumeLayout()
        dg.Visible = True
        p.TopMost = True
        p.Show()

    End Sub

    ''' <summary>
    ''' Selecting a sheet stores its name and makes the test button available. Outside the initial
    ''' load, earlier column choices are discarded because they belonged to the old sheet. GBthree
    ''' is shown only while vl_columns still holds entries, which happens when saved settings are
    ''' being restored.
    ''' </summary>
    Private Sub CMBworkbook_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMBworkbook.SelectedIndexChanged
        If CMBworkbook.SelectedItem IsNot Nothing Then
            vl_connection.worksheet = CMBworkbook.SelectedItem.ToString()
            GBtwo.Visible = True
            GNBtestexcel.Visible = True
            If (initial_load = False) Then
                vl_columns.Clear()
                vl_displayed_columns.Clear()
                LBselectedcolumns.Text = String.Empty

                reset_columns_description()
            End If
            If vl_columns.Count > 0 Then
                GBthree.Visible = True
            Else
                GBthree.Visible = False
            End If
        End If

    End Sub


    Private Sub GNBsavesettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBsavesettings.Click
        save_settings()
        MessageBox.Show("Connection settings saved!")
    End Sub

    ''' <summary>
    ''' Saves the whole source setup in three registry values: vl_connection as XML under
    ''' "_connection", vl_columns under "_columns" and vl_displayed_columns under "_disp_columns".
    ''' </summary>
    Public Sub save_settings()
        ' When the error log holds more than 10 entries, the first 9 are removed. For example, 11
        ' entries leave 2.
        If error_log.Count > 10 Then error_log.RemoveRange(0, 9)
        ' Runs before anything is serialized, so whatever it updates is part of what gets saved.
        fill_selected_search_values()
        Dim my_str_writer As New System.IO.StringWriter
        Dim my_XML_serial As New System.Xml.Serialization.XmlSerializer(GetType(exisf040))
        my_XML_serial.Serialize(my_str_writer, vl_connection)
        Dim my_registry As New registry
        my_registry.write_registry_valye(CNSTregistryhive, "_connection", my_str_writer.ToString, False)
        Dim my_XML_serial_cols As New System.Xml.Serialization.XmlSerializer(GetType(List(Of columns)))
        Dim my_str_writer_cols As New System.IO.StringWriter
        my_XML_serial_cols.Serialize(my_str_writer_cols, vl_columns)
        my_registry.write_registry_valye(CNSTregistryhive, "_columns", my_str_writer_cols.ToString, False)

        Dim my_XML_serial_disp_cols As New System.Xml.Serialization.XmlSerializer(GetType(List(Of columns)))
        Dim my_str_writer_disp_cols As New System.IO.StringWriter
        my_XML_serial_cols.Serialize(my_str_writer_disp_cols, Me.vl_displayed_columns)
        my_registry.write_registry_valye(CNSTregistryhive, "_disp_columns", my_str_writer_disp_cols.ToString, False)
    End Sub

    
''' <summary>
''' Only constructs the SelectColumns form. It is the target of the asynchronous delegate call in
''' BTselectcolumns_Click, so the construction work runs off the click handler.
''' </summary>
Private Function show_columns_selector() As SelectColumns
    Dim p As SelectColumns
    p = New SelectColumns(Me)
    Return p

End Function

    ''' <summary>
    ''' The form is built through BeginInvoke while this thread polls every 120 ms. Each poll adds
    ''' 10 to the progress bar, which wraps from 100 back to 0, and DoEvents keeps the window
    ''' responding. EndInvoke then returns the finished form, which is shown non-modally and on top.
    ''' </summary>
    Private Sub BTselectcolumns_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBselectcolumns.Click
        Dim p As SelectColumns
        Dim dscol As New delegate_show_columns_selector(AddressOf show_columns_selector)
        Dim a As IAsyncResult = dscol.BeginInvoke(Nothing, Nothing)
        ToolStripProgressBar1.Value = 0
        ToolStripProgressBar1.Maximum = 100
        Do Until a.IsCompleted
            System.Threading.Thread.Sleep(120)
            If ToolStripProgressBar1.Value = 100 Then
                ToolStripProgressBar1.Value = 0
            End If
            ToolStripProgressBar1.Value = ToolStripProgressBar1.Value + 10
            My.Application.DoEvents()
        Loop
        ToolStripProgressBar1.Value = 0
        p = dscol.EndInvoke(a)
        ' The wait handle is no longer needed after EndInvoke and is closed here.
        a.AsyncWaitHandle.Close()
        p.TopMost = True
        p.Show()

    End Sub
    
''' <summary>
''' Builds a SelectTable form for this form with the given table type and hands it back to the
''' caller.
''' </summary>
Private Function show_tables_selector(ByVal tabletype As String) As SelectTable
    Dim p As SelectTable

    p = New SelectTable(Me, tabletype)

    Return p
End Function


    ''' <summary>
    ''' The ODBC, Access and Postgres view buttons all forward to GNBselectview_Click with their own
    ''' sender, so one handler serves every tab.
    ''' </summary>
    Private Sub GNBselectodbcview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBselectodbcview.Click
        GNBselectview_Click(sender, e)
    End Sub

    Private Sub GNBselectaccessview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBselectaccessview.Click
        GNBselectview_Click(sender, e)
    End Sub

    Private Sub GNBpgselectview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBpgselectview.Click
        GNBselectview_Click(sender, e)

    End Sub

End Class
