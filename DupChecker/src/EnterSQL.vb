' A form for entering the SQL that selects data for duplicate checking; it reads and writes the
' connection settings shared on DupChecker. On load, the stored query is copied into the text box,
' and the save button is enabled only when the text is edited afterwards. Saving writes the
' trimmed query with type 'S' and empties the shared column lists. It then has the owning
' DupChecker save settings and set its ODBC table name, and closes. Testing writes the same values
' and opens a separate window with a grid of fetched rows.
Imports System.Windows.Forms
Imports System.Data
Imports Ascend

Public Class EnterSQL
    ''' <summary>
    ''' True during construction and loading, so text set by code does not count as an edit.
    ''' </summary>
    Dim vl_init As Boolean
    Dim main_checker As DupChecker
    Private Sub enter_sql_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        vl_init = True
        LBinfo.Text = "Enter SQL to select data for duplicate checking"
        TBsql.Text = DupChecker.vl_connection.sql_text
        vl_init = False
    End Sub
    ''' <summary>
    ''' Guarded by vl_init, so the text copied in on load does not enable saving.
    ''' </summary>
    Private Sub TBsql_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBsql.TextChanged
        If Not vl_init Then
            GNBsavesettings.Enabled = True
        End If
    End Sub
    Private Sub BTupdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBsavesettings.Click
        update_main()
        ' The lists are emptied before saving because the new query may return different columns.
        DupChecker.vl_columns.Clear()
        DupChecker.vl_displayed_columns.Clear()
        main_checker.save_settings()
        main_checker.set_odbc_table_name()
        Close()
    End Sub
    Private Sub update_main()
        ' The type is always forced to 'S', so a test started from this form always takes the SQL
        ' Server branch in test_connection.
        DupChecker.vl_connection.ODBC_type_selection = "S"c
        DupChecker.vl_connection.sql_text = TBsql.Text.Trim
    End Sub
    Private Sub BTtestodbc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBtestodbc.Click
        update_main()
        test_connection(DupChecker.vl_connection.ODBC_type_selection)
    End Sub
    Private Sub test_connection(ByVal con_type As Char)
        Dim form1 As New Form()
        Dim info_label As New Label()
        info_label.Location = New Point(20, 10)
        info_label.Width = 400
        info_label.Height = 40
        info_label.BackColor = Color.AliceBlue
        form1.Text = "Show layout for SQL"
        form1.Icon = Me.Icon
        Dim dataGridView1 As New DataGridView()
        dataGridView1.Location = New Point(0, 70)
        dataGridView1.Width = 420
        Dim dt As New System.Data.DataTable
        ' Any character not listed leaves the label empty.
        Select Case con_type
            Case "O"c
                info_label.Text = "ODBC connection for: " + DupChecker.vl_connection.dsn.Trim
            Case "P"c
                info_label.Text = "Postgres (ODBC) " & DupChecker.vl_connection.database
            Case "S"c
                info_label.Text = "MS SQL Server " & DupChecker.vl_connection.database
            Case "A"c
                info_label.Text = "MS Access db " & DupChecker.vl_connection.database
            Case "X"c
                info_label.Text = "XML"
            Case "F"c
                info_label.Text = "Flat FIle"
            Case "E"c
                info_label.Text = "EXCEL"
        End Select
        ' Fills dt into the preview table and drives this form's progress bar, which is reset once
        ' the call returns.
        data_table_to_seltevan.background_get_data(DupChecker.vl_connection, ToolStripProgressBar1, dt, 20, 2, True)
        ToolStripProgressBar1.Value = 0
        dataGridView1.DataSource = dt
        dataGridView1.ReadOnly = True
        dataGridView1.AutoSize = True
        dataGridView1.Invalidate()
        ' With only one or two columns, they are stretched to fill the grid width.
        If dt.Columns.Count < 3 Then
            dataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        End If
        dataGridView1.Name = "DGodbc"
        form1.Controls.Add(dataGridView1)
        form1.AutoSize = True
        form1.Controls.Add(info_label)
        ' The grid is found by the name set above, so the name and the lookup must match.
        form1.Controls("DGodbc").Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        form1.Show()
    End Sub
    Private Sub BTcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GBcancel.Click
        Close()
    End Sub

    Public Sub New(ByVal dc As DupChecker)
        ' Set before InitializeComponent so that text changes raised during designer setup do not
        ' enable saving.
        vl_init = True
        InitializeComponent()
        main_checker = dc
    End Sub

    Private Sub GradientNavigationButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GradientNavigationButton6.Click
        ' Opens the help topic for this form through the owner's help provider.
        main_checker.showhelp(main_checker.HelpProvider1, "Enter SQL.htm")
    End Sub
End Class
