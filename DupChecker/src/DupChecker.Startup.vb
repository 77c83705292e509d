' Restores the form's saved state at startup and fills its source pickers. The constructor runs
' initialize_settings with initial_load set True; it reads column lists and the connection
' settings as XML from the registry and deserializes them into vl_columns, vl_displayed_columns
' and vl_connection. It then checks the radio button for the saved source type and calls that
' type's set-up routine. For SQL Server it also loads the database list. The worksheet, DSN and
' database combo helpers all follow one pattern: clear the list, fetch the names, add them, select
' the one matching a saved name, then show placeholder text if nothing is selected. Closing the
' form exits the application.
Imports System.ComponentModel
Imports System.IO
Imports System.Xml.Serialization
Imports System.Data.SqlClient
Imports System.Management
Imports System.Data.Odbc
Imports System.Data.OleDb
Imports Microsoft.Office.Interop
Imports Ascend.Windows.Forms
Imports System.Runtime.InteropServices

Partial Public Class DupChecker
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents on these navigation buttons and panels lets event handlers bind to them through
    ''' Handles clauses.
    ''' </summary>
    Private WithEvents GNBacltest As Ascend.Windows.Forms.GradientNavigationButton
    Private WithEvents GradientNavigationButton14 As Ascend.Windows.Forms.GradientNavigationButton
    Private WithEvents GNBaclpanel As Ascend.Windows.Forms.GradientPanel
    Private WithEvents GNBaclselectdictionary As Ascend.Windows.Forms.GradientNavigationButton
    Private WithEvents GradientNavigationButton1 As Ascend.Windows.Forms.GradientNavigationButton
    Private WithEvents GNBselectcolumns As Ascend.Windows.Forms.GradientNavigationButton
    Private WithEvents GradientPanel2 As Ascend.Windows.Forms.GradientPanel
    Private WithEvents GNBminus10 As Ascend.Windows.Forms.GradientNavigationButton
    Private WithEvents GNBplusten As Ascend.Windows.Forms.GradientNavigationButton
    Private WithEvents GradientNavigationButton4 As Ascend.Windows.Forms.GradientNavigationButton
    Private WithEvents GNBadvancedoptions As Ascend.Windows.Forms.GradientNavigationButton
    Private WithEvents GNBBatchMode As Ascend.Windows.Forms.GradientNavigationButton
    Private WithEvents GradientNavigationButton17 As Ascend.Windows.Forms.GradientNavigationButton
    Private WithEvents GradientNavigationButton6 As Ascend.Windows.Forms.GradientNavigationButton
    Private WithEvents GradientNavigationButton5 As Ascend.Windows.Forms.GradientNavigationButton
    Private WithEvents GBfindduplicates As Ascend.Windows.Forms.GradientNavigationButton
    Private WithEvents GNBexitapp As Ascend.Windows.Forms.GradientNavigationButton
    Private WithEvents GradientNavigationButton13 As Ascend.Windows.Forms.GradientNavigationButton
    Private WithEvents GNBactivate As Ascend.Windows.Forms.GradientNavigationButton
    Private WithEvents GNBsavesettings As Ascend.Windows.Forms.GradientNavigationButton
    Private WithEvents GBmanualsearch As Ascend.Windows.Forms.GradientNavigationButton
    'when the form closes, terminate the application
    Private Sub DupChecker_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        'terminate the application when the form closes
        Application.Exit()
    End Sub
    Private Sub DupChecker_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
    End Sub
    ''' <summary>
    ''' Fills CMBworkbook with the worksheet names of filename, read with progress shown in
    ''' ToolStripProgressBar1. The entry whose trimmed text equals the trimmed worksheet is
    ''' selected, so a saved " Sheet2 " still matches "Sheet2". If more than one entry matches, the
    ''' last one wins.
    ''' </summary>
    Private Sub Updatecmb_worksheet(ByVal filename As String, ByVal worksheet As String)
        Dim colsheetnames As List(Of String)
        Dim strMessage As String
        Dim strError As String
        CMBworkbook.Items.Clear()
        colsheetnames = New List(Of String)
        seltevan_excel.return_excel_workbooks_background(filename, colsheetnames, ToolStripProgressBar1)
        If colsheetnames IsNot Nothing Then
            ' A first entry equal to the error marker means the list holds error text rather than
            ' sheet names. All of its lines are joined with CRLF into one message box, and the
            ' list is emptied, so the combo ends up disabled with "No workbook available".
            If colsheetnames(0) = "****ERROR OPENING WORKBOOK*****" Then
                strError = ""
                For Each strMessage In colsheetnames
                    strError += strMessage & vbCrLf
                Next
                MessageBox.Show(strError)
                colsheetnames.Clear()
            End If
        End If
        If colsheetnames IsNot Nothing Then
            For Each strWorkSheetname As String In colsheetnames
                CMBworkbook.Items.Add(strWorkSheetname)
                If strWorkSheetname.Trim = worksheet.Trim Then CMBworkbook.SelectedIndex = (CMBworkbook.Items.Count - 1)
            Next
        End If
        ' The placeholder text is set only when no saved sheet matched; an existing selection is
        ' kept as it is.
        If CMBworkbook.Items.Count > 0 Then
            If CMBworkbook.SelectedIndex < 0 Then CMBworkbook.Text = "Select worksheet"
            CMBworkbook.Enabled = True
        Else
            CMBworkbook.Enabled = False
            CMBworkbook.Text = "No workbook available"
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds CMBdsn from the user and system DSN names and reselects the one whose trimmed name
    ''' matches dsn. With no names found, the combo is disabled and reads "None Available".
    ''' </summary>
    Private Sub update_cmb_dsn(ByVal dsn As String)
        Dim coldatasources As List(Of String)
        CMBdsn.Items.Clear()
        coldatasources = seltevan_odbc.GetUserSystemDSN()
        For Each dsn_name As String In coldatasources
            CMBdsn.Items.Add(dsn_name)
            If dsn_name.Trim = dsn.Trim Then CMBdsn.SelectedIndex = (CMBdsn.Items.Count - 1)
        Next
        If CMBdsn.Items.Count > 0 Then
            If CMBdsn.SelectedIndex < 0 Then CMBdsn.Text = "Select dsn name"
            CMBdsn.Enabled = True
        Else
            CMBdsn.Enabled = False
            CMBdsn.Text = "None Available"
        End If
    End Sub
    ''' <summary>
    ''' Queries the database names through vl_connection and lists the "name" column of each row.
    ''' Always returns 0.
    ''' </summary>
    Private Function update_cmb_database_names(ByVal database As String) As Integer
        CMBdatabasenames.Items.Clear()
        Dim dbnames As DataTable
        dbnames = New DataTable
        seltevan_odbc.background_return_sql_server_database_names(vl_connection, ToolStripProgressBar1, dbnames)
        Dim coldatabases As List(Of String)
        coldatabases = New List(Of String)
        For Each drrow As DataRow In dbnames.Rows
            coldatabases.Add(drrow.Item("name").ToString)
        Next
        For Each database_name As String In coldatabases
            CMBdatabasenames.Items.Add(database_name)
            ' Matching uses vl_connection.database. Only the listed name is trimmed; the saved
            ' name is compared as it stands.
            If database_name.Trim = vl_connection.database Then CMBdatabasenames.SelectedIndex = (CMBdatabasenames.Items.Count - 1)
        Next
        ' When the server reports exactly one database, it is selected even if it differs from the
        ' saved name.
        If coldatabases.Count = 1 Then
            CMBdatabasenames.SelectedIndex = 0
        End If
        If CMBdatabasenames.Items.Count > 0 Then
            If CMBdatabasenames.SelectedIndex < 0 Then CMBdatabasenames.Text = "Select database name"
        Else
            CMBdatabasenames.Text = "None Available"
        End If
        update_cmb_database_names = 0
    End Function
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        initial_load = True
        ' initial_load is True only while initialize_settings runs and is cleared right after.
        Call Me.initialize_settings()
        initial_load = False
    End Sub
    Public Sub initialize_settings()
        'adjust the selected tabs funnell shape to the tabpage1 object
        TBparams.Region = New System.Drawing.Region(New RectangleF(TabPage1.Left, TabPage1.Top, TabPage1.Width, TabPage1.Height))
        ' Records the form's height as it is at startup, before any resize.
        defaultHeight = Me.Height
        ' TabPages is zero-based, so index 4 opens the fifth tab.
        TBparams.SelectedTab = Me.TBparams.TabPages(4)
        'display version
        LBversion.Text = System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString
        Me.RBLflatfile.Checked = False
        Me.RBodbc.Checked = False
        Me.RBxml.Checked = False
        Me.RBexcel.Checked = False
        Me.RBpostgres.Checked = False
        Me.RBsqlserver.Checked = False
        Me.RBaccess.Checked = False
        Me.RBacl.Checked = False
        Me.GBtwo.Visible = False
        Me.GBthree.Visible = False
        Me.GBfour.Visible = False
        Dim registry As New registry

        Dim columns_xml As String
        ' "0" is the default passed to the read, so a value of "0" is taken to mean nothing was
        ' saved and the current list is kept.
        columns_xml = registry.read_registry_value(CNSTregistryhive, "_columns", "0", False)
        If columns_xml <> "0" Then
            Dim reader As New System.IO.StringReader(columns_xml)
            Dim serializer As New XmlSerializer(GetType(List(Of columns)))
            vl_columns = DirectCast(serializer.Deserialize(reader), List(Of columns))
        End If
        columns_xml = registry.read_registry_value(CNSTregistryhive, "_disp_columns", "0", False)
        If columns_xml <> "0" Then
            Dim reader As New System.IO.StringReader(columns_xml)
            Dim serializer As New XmlSerializer(GetType(List(Of columns)))
            vl_displayed_columns = DirectCast(serializer.Deserialize(reader), List(Of columns))
        End If
        Dim connection_xml As String
        connection_xml = registry.read_registry_value(CNSTregistryhive, "_connection", "0", False)
        ' These defaults last only if no connection was saved. The deserialization below replaces
        ' vl_connection as a whole.
        If String.IsNullOrEmpty(vl_connection.file_name) Then
            vl_connection.file_name = ""
            vl_connection.worksheet = ""
            vl_connection.skip_first_record = True
        End If
        If connection_xml <> "0" Then
            Dim reader As New System.IO.StringReader(connection_xml)
            Dim serializer As New XmlSerializer(GetType(exisf040))
            vl_connection = DirectCast(serializer.Deserialize(reader), exisf040)
            ' The saved one-letter type picks which radio button is checked and which set-up
            ' routine runs. For "S", the SQL Server text boxes are filled first and the database
            ' list is fetched with the restored credentials.
            Select Case vl_connection.type
                Case Is = "E"c
                    Call set_excel()
                    RBexcel.Checked = True
                Case Is = "F"c
                    set_flatfile()
                    RBLflatfile.Checked = True
                Case Is = "O"c
                    RBodbc.Checked = True
                    set_odbc()
                Case Is = "P"c
                    RBpostgres.Checked = True
                    set_odbc()
                Case Is = "S"c
                    TBssusername.Text = vl_connection.user_id
                    TBsspassword.Text = vl_connection.password
                    TBssserver.Text = vl_connection.server
                    TBuserid.Text = vl_connection.user_id
                    RBsqlserver.Checked = True
                    CBintegrated.Checked = vl_connection.integrated
                    update_cmb_database_names(vl_connection.database)
                    set_odbc()
                Case Is = "X"c
                    RBxml.Checked = True
                    set_xml()
                Case Is = "A"c
                    RBaccess.Checked = True
                    set_access()
                Case Is = "C"c
                    RBacl.Checked = True
                    set_acl()
                ' These codes are accepted but check no radio button and run no set-up routine.
                Case Is = "B"c
                Case Is = "D"c
                Case Is = "Q"c
                Case Is = "R"c
            End Select
        End If
        Call set_version(registry)
        TBvalue.Text = vl_connection.trackball_field.ToString
        TrBtrackbar.Value = vl_connection.trackball_field
        ' A zero count is read as unsaved and defaults to 8 threads; a zero reporting interval
        ' likewise defaults to 100.
        If vl_connection.number_of_threads = 0 Then
            vl_connection.number_of_threads = 8
        End If
        If vl_connection.reporting_interval = 0 Then
            vl_connection.reporting_interval = 100
        End If
        ' The same saved user id, password and server are copied into the text boxes of each
        ' connection tab, so switching tabs shows the stored credentials.
        TBpassword.Text = vl_connection.password
        TBuserid.Text = vl_connection.user_id
        TBpgpassword.Text = vl_connection.password
        TBusername.Text = vl_connection.user_id
        TBserver.Text = vl_connection.server
        TBdatabase.Text = vl_connection.database
        TBport.Text = vl_connection.port
        CBpgssl.Checked = vl_connection.ssl
        ' A missing or non-numeric saved starting line makes the flat-file box show "1".
        If vl_connection.firstLineNumberInATextFile <> Nothing AndAlso IsNumeric(vl_connection.firstLineNumberInATextFile) Then
            Me.TBflatfilestartsatline.Text = vl_connection.firstLineNumberInATextFile
        Else
            Me.TBflatfilestartsatline.Text = "1"
        End If
        ' A null character means no output target was saved, so it defaults to "E".
        If vl_connection.output_to.Equals(ChrW(0)) Then
            vl_connection.output_to = "E"c
        End If
        ' An unsaved output delimiter takes Tab, the one the output windows show.
        If vl_connection.output_delimiter.Equals(ChrW(0)) Then vl_connection.output_delimiter = ControlChars.Tab
        ' The link handler is attached in code, after the settings are loaded.
        AddHandler LLeldedor.LinkClicked, AddressOf gotoeldedor
        reset_columns_description()
        fill_selected_search_values()
        m3global.SetEncodeVowels(False)
        m3global.SetEncodeExact(True)
        ' These encoder flags and trigram are set after the saved connection is loaded, so on
        ' every start they override whatever was stored.
        vl_connection.trigram = True
    End Sub
End Class
