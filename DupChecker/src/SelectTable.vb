' Lists the tables or views of the current connection, lets the user pick one and stores its name
' on the shared DupChecker.vl_connection. The constructor sets the selection type and calls
' create_tables, which loads schema rows for the connection type, keeps only table and view rows
' and the first three columns, sorts them and binds them to the grid, preselecting the row that
' matches the saved table_name. Picking a row calls set_table_name_logic, which builds the
' qualified name and shows the save button. That button saves the settings, clears the shared
' column lists and closes the form.
Imports Ascend
Imports System.Windows.Forms

Public Class SelectTable
    Public tbls As New DataTable
    Dim checkerform As DupChecker
    Dim tabletype As String
    ''' <summary>
    ''' Stays True until create_tables returns in the constructor, so rowstatechanged ignores the
    ''' selection made while binding and preselecting; otherwise that preselect would rewrite
    ''' table_name and clear vl_columns.
    ''' </summary>
    Dim initialize As Boolean = True

    Public Sub New(ByVal dc As DupChecker, ByVal tb As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        checkerform = dc
        tabletype = tb

        ' Any value other than "tables" is treated as views and selects type "V".
        If tb = "tables" Then
            LBtbname.Text = "Select a table - click on row header to select"
            DupChecker.vl_connection.ODBC_type_selection = "T"
        Else
            LBtbname.Text = "Select a view - click on row header to select"
            DupChecker.vl_connection.ODBC_type_selection = "V"
        End If

        create_tables()
        initialize = False
    End Sub

    Public Sub create_tables()

        ' The schema calls replace tbls, so this clearing only matters for "Q", "R" and unknown
        ' types: they load nothing and leave tbls with no rows, which skips the whole binding
        ' block below.
        tbls.Clear()
        tbls.Columns.Clear()
        Me.SuspendLayout()

        ' "O" and "P" share the ODBC schema reader.
        Select Case DupChecker.vl_connection.type
            Case "O"
                tbls = return_odbc_schema_tables(DupChecker.vl_connection, tabletype)
            Case "P"
                tbls = return_odbc_schema_tables(DupChecker.vl_connection, tabletype)
            Case "S"
                tbls = return_ss_schema_tables(DupChecker.vl_connection, tabletype)
            Case "A"
                tbls = return_access_schema_tables(DupChecker.vl_connection, tabletype)
            Case "Q"
            Case "R"
        End Select

        '*** Filtering out INFORMIX STUFF 

        If tbls.Rows.Count > 0 AndAlso tbls.Columns.Count > 2 Then
            Dim delrows As New List(Of DataRow)
            ' Rows whose fourth column is not exactly TABLE, BASE TABLE or VIEW are collected
            ' first and removed in a second loop, because removing rows while the query enumerates
            ' them would change the collection being iterated.
            For Each dr As DataRow In From t In tbls.AsEnumerable() Where t(3).ToString _
                <> "TABLE" And t(3).ToString <> "BASE TABLE" And t(3).ToString <> "VIEW"
                delrows.Add(dr)
            Next
            For Each dr As DataRow In delrows
                tbls.Rows.Remove(dr)
            Next

            ' Every column from index 3 onward is dropped, leaving the three that the sort and
            ' cell indexes 0, 1 and 2 rely on; a five-column schema keeps columns 0 to 2 and loses
            ' 3 and 4.
            If tbls.Columns.Count > 3 Then
                Dim delcols As New List(Of DataColumn)
                For dc As Integer = 0 To tbls.Columns.Count - 1
                    If dc > 2 Then
                        delcols.Add(tbls.Columns(dc))
                    End If
                Next
                For Each dc As DataColumn In delcols
                    tbls.Columns.Remove(dc)
                Next
            End If

            Dim s As New DataView(tbls)
            ' Brackets let column names with spaces appear in the sort expression; s is then
            ' pointed at the sorted DefaultView.
            tbls.DefaultView.Sort = "[" & tbls.Columns(0).ColumnName & "],[" & tbls.Columns(1).ColumnName & "],[" & tbls.Columns(2).ColumnName & "]"
            s = tbls.DefaultView

            DataGridView1.DataSource = s
            BindingSource1.DataSource = s
            BindingSource1.AllowNew = False
            DataGridView1.AllowUserToAddRows = False
            ' The grid is rebound to the BindingSource that wraps the sorted view, so the grid and
            ' navigator share one position.
            DataGridView1.DataSource = BindingSource1
            BindingNavigator1.BindingSource = BindingSource1

            For Each col As DataGridViewColumn In DataGridView1.Columns
                col.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            Next col

            If Not String.IsNullOrEmpty(DupChecker.vl_connection.table_name) Then
                Dim tb As String
                For Each grow As DataGridViewRow In DataGridView1.Rows

                    ' The name is built as set_table_name_logic saves it, only to compare with the
                    ' saved table_name: schema and qualified table name, or the latter alone when
                    ' the schema is empty.
                    If String.IsNullOrEmpty(grow.Cells(1).Value.ToString()) = True Then
                        tb = DupChecker.vl_connection.table_qualifier_left & grow.Cells(2).Value.ToString() & DupChecker.vl_connection.table_qualifier_right
                    Else
                        tb = grow.Cells(1).Value.ToString() & "." & _
                            DupChecker.vl_connection.table_qualifier_left & grow.Cells(2).Value.ToString() & DupChecker.vl_connection.table_qualifier_right
                    End If

                    If tb = DupChecker.vl_connection.table_name Then
                        If DupChecker.vl_connection.ODBC_type_selection = "T" Then
                            GNBsavesettings.Text = "Set table as datasource: " & tb
                        Else
                            GNBsavesettings.Text = "Set view as datasource: " & tb
                        End If
                        ' Selecting here raises RowStateChanged, which initialize suppresses;
                        ' setting Position keeps the navigator on the same row, and Exit For stops
                        ' at the first match.
                        grow.Selected = True
                        BindingSource1.Position = grow.Index
                        Exit For
                    End If
                Next
            End If
        End If

        Me.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Returns the trimmed input, or a single space when IsDBNull reports it as DBNull.
    ''' </summary>
    Private Function replacenothingwithblank(ByVal inval As String) As String

        If Not IsDBNull(inval) Then
            replacenothingwithblank = inval.Trim
        Else
            replacenothingwithblank = " "
        End If
    End Function

    Private Sub tableselected(ByVal sender As Object, ByVal e As EventArgs)
        Dim cntrl As RadioButton = CType(sender, RadioButton)

        ' The radio button's Name is read as a row index into tbls; buttons with non-numeric names
        ' are ignored.
        If IsNumeric(cntrl.Name) Then
            Dim j As Integer = CType(cntrl.Name, Integer)
            set_table_name_logic(tbls.Rows(j).Item(0), tbls.Rows(j).Item(1), tbls.Rows(j).Item(2))
        End If
    End Sub

    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        ' RowIndex -1 is the column header, so header clicks do not change the table.
        If e.RowIndex > -1 Then
            set_table_name_logic(DataGridView1.Rows(e.RowIndex).Cells(0).Value.ToString, DataGridView1.Rows(e.RowIndex).Cells(1).Value.ToString, DataGridView1.Rows(e.RowIndex).Cells(2).Value.ToString)
        End If

    End Sub

    ''' <summary>
    ''' Fires for every row state change; only selections of real rows after construction update the
    ''' table name.
    ''' </summary>
    Private Sub rowstatechanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowStateChangedEventArgs) Handles DataGridView1.RowStateChanged
        If initialize = False Then

            If e.Row.Selected = True Then
                If e.Row.Index > -1 Then

                    set_table_name_logic(e.Row.Cells(0).Value.ToString, e.Row.Cells(1).Value.ToString, e.Row.Cells(2).Value.ToString)
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds an auto-sized, transparent, undocked 8-point label, so the given anchor alone governs
    ''' its placement.
    ''' </summary>
    Public Function createlab(ByVal title As String, Optional ByVal asl As AnchorStyles = AnchorStyles.Left, Optional ByVal fs As FontStyle = FontStyle.Regular) As Label
        Dim lab As New Label
        Dim fo As New Font("Microsoft Sans Serif", 8.0!, fs)
        lab.Font = fo
        lab.Text = title
        lab.AutoSize = True
        lab.Anchor = asl
        lab.Dock = DockStyle.None
        lab.BackColor = Color.Transparent
        Return lab
    End Function

    ''' <summary>
    ''' Fills each cell inset by one pixel, beige on even rows and white on odd ones (row 0 beige,
    ''' row 1 white); the transparent-pen rectangle leaves no visible mark.
    ''' </summary>
    Private Sub TableMain_CellPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.TableLayoutCellPaintEventArgs)

        Dim catTbl As TableLayoutPanel = CType(sender, TableLayoutPanel)
        Dim g As Graphics = e.Graphics

        g.DrawRectangle(System.Drawing.Pens.Transparent, e.CellBounds.Location.X + 1, e.CellBounds.Location.Y + 1, e.CellBounds.Width - 2, e.CellBounds.Height - 2)
        If e.Row Mod 2 = 0 Then
            g.FillRectangle(Brushes.Beige, e.CellBounds.Location.X + 1, e.CellBounds.Location.Y + 1, e.CellBounds.Width - 2, e.CellBounds.Height - 2)
        Else
            g.FillRectangle(Brushes.White, e.CellBounds.Location.X + 1, e.CellBounds.Location.Y + 1, e.CellBounds.Width - 2, e.CellBounds.Height - 2)
        End If

    End Sub

    ''' <summary>
    ''' Settings are saved before the shared column lists are cleared, and set_odbc_table_name runs
    ''' last so DupChecker applies the new table with empty column lists before the form closes.
    ''' </summary>
    Private Sub BTsettable_Click(ByVal sender As Object, ByVal e As EventArgs) Handles GNBsavesettings.Click

        If tabletype = "tables" Then
            DupChecker.vl_connection.ODBC_type_selection = "T"
        Else

            DupChecker.vl_connection.ODBC_type_selection = "V"
        End If
        checkerform.save_settings()
        DupChecker.vl_columns.Clear()
        DupChecker.vl_displayed_columns.Clear()
        checkerform.set_odbc_table_name()
        Close()
    End Sub

    ''' <summary>
    ''' With schema "dbo", table "Orders" and qualifiers "[" and "]", table_name becomes
    ''' "dbo.[Orders]"; with an empty schema it is "[Orders]". The format must match the comparison
    ''' in create_tables for the preselect to find the row again.
    ''' </summary>
    Private Sub set_table_name_logic(ByVal db As String, ByVal schema As String, ByVal table As String)
        If Not String.IsNullOrEmpty(schema) Then
            DupChecker.vl_connection.table_name = schema & "." & DupChecker.vl_connection.table_qualifier_left & table & DupChecker.vl_connection.table_qualifier_right
        Else
            DupChecker.vl_connection.table_name = DupChecker.vl_connection.table_qualifier_left & _
                    table & DupChecker.vl_connection.table_qualifier_right
        End If

        If DupChecker.vl_connection.ODBC_type_selection = "T" Then
            GNBsavesettings.Text = "Set table as datasource: "
        Else
            GNBsavesettings.Text = "Set view as datasource: "
        End If
        GNBsavesettings.Text = GNBsavesettings.Text & DupChecker.vl_connection.table_name
        Me.GNBsavesettings.Visible = True
        ' The previous table's columns no longer apply, so the shared list is cleared and
        ' DupChecker resets its column descriptions.
        DupChecker.vl_columns.Clear()
        checkerform.reset_columns_description()
    End Sub

End Class
