''' <summary>
''' Step two: one row per column of the current source, in source order, where the user picks the
''' columns to search, to match on only or to filter by only (with a VB Like pattern), and those
''' displayed in the results. Row i holds controls named "icolumnname", "isearch", "imatchonly",
''' "ifilteronly", "imatch" (the filter value) and "i;" plus the column name (displayed), the
''' layout DupChecker.select_deselect_all_displayed_columns walks.
''' </summary>
Public Class SelectColumns
    Dim checkerform As DupChecker
    Private Shared ReadOnly headers As String() = {"Column", "Search", "Match only", "Filter only", "Filter value", "Displayed", ""}
    Private Shared ReadOnly widths As Integer() = {220, 60, 75, 75, 170, 70, 80}

    Public Sub New(ByVal dc As DupChecker)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        checkerform = dc
        For Each t As TableLayoutPanel In {TLPheader, TLPcolumns}
            t.ColumnStyles.Clear()
            For Each w As Integer In widths
                t.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, w))
            Next
        Next
        For i As Integer = 0 To headers.Count - 1
            TLPheader.Controls.Add(New Label With {.Text = headers(i), .AutoSize = True, .Font = New Font(Font, FontStyle.Bold)}, i, 0)
        Next
        create_rows()
    End Sub

    ''' <summary>
    ''' Reads the source's first rows through the data layer for its column names and shows the
    ''' current choices of vl_columns and vl_displayed_columns on them.
    ''' </summary>
    Private Sub create_rows()
        Dim src As DataTable = data_table_to_seltevan.get_data(DupChecker.vl_connection, 20, 2, True)
        TLPcolumns.SuspendLayout()
        TLPcolumns.RowCount = src.Columns.Count
        For i As Integer = 0 To src.Columns.Count - 1
            Dim number As Integer = i
            Dim name As String = src.Columns(i).ColumnName
            Dim c As columns = DupChecker.vl_columns.Find(Function(p) p.col_number = number AndAlso p.col_name = name)
            TLPcolumns.Controls.Add(New Label With {.Name = i.ToString + "columnname", .Text = name, .AutoSize = True, .Anchor = AnchorStyles.Left}, 0, i)
            add_choice(i, "search", 1, c IsNot Nothing AndAlso Not c.match_only AndAlso Not c.filter_only)
            add_choice(i, "matchonly", 2, c IsNot Nothing AndAlso c.match_only)
            add_choice(i, "filteronly", 3, c IsNot Nothing AndAlso c.filter_only)
            TLPcolumns.Controls.Add(New TextBox With {.Name = i.ToString + "match", .Width = 160, .Text = If(c Is Nothing, "", c.filter_value)}, 4, i)
            TLPcolumns.Controls.Add(New CheckBox With {.Name = i.ToString + ";" + name, .AutoSize = True,
                .Checked = DupChecker.vl_displayed_columns.Exists(Function(p) p.col_number = number AndAlso p.col_name = name)}, 5, i)
        Next
        If src.Columns.Count > 0 Then
            Dim all As New CheckBox With {.Name = "CBalldisplayed", .Text = "All shown", .AutoSize = True}
            AddHandler all.CheckedChanged, AddressOf checkerform.select_deselect_all_displayed_columns
            TLPcolumns.Controls.Add(all, 6, 0)
        End If
        TLPcolumns.ResumeLayout()
    End Sub

    Private Sub add_choice(ByVal row As Integer, ByVal kind As String, ByVal col As Integer, ByVal checked As Boolean)
        Dim cb As New CheckBox With {.Name = row.ToString + kind, .AutoSize = True, .Checked = checked}
        AddHandler cb.CheckedChanged, AddressOf choice_changed
        TLPcolumns.Controls.Add(cb, col, row)
    End Sub

    ''' <summary>
    ''' Search, match only and filter only exclude each other: ticking one clears the other two.
    ''' </summary>
    Private Sub choice_changed(ByVal sender As Object, ByVal e As EventArgs)
        Dim cb As CheckBox = CType(sender, CheckBox)
        If Not cb.Checked Then Exit Sub
        Dim row As String = TLPcolumns.GetRow(cb).ToString
        For Each kind As String In {"search", "matchonly", "filteronly"}
            If row + kind <> cb.Name Then CType(TLPcolumns.Controls(row + kind), CheckBox).Checked = False
        Next
    End Sub

    Private Function is_checked(ByVal name As String) As Boolean
        Return CType(TLPcolumns.Controls(name), CheckBox).Checked
    End Function

    ''' <summary>
    ''' Replaces the column lists with the rows ticked here. A column chosen before keeps its
    ''' search value and advanced options; every chosen column is marked changed so the next run
    ''' reloads the data.
    ''' </summary>
    Public Sub save_columns()
        ' The search values typed in the main window go into the columns before the list changes.
        checkerform.fill_selected_search_values()
        Dim chosen As New List(Of columns)
        Dim displayed As New List(Of columns)
        For i As Integer = 0 To TLPcolumns.RowCount - 1
            Dim number As Integer = i
            Dim name As String = TLPcolumns.Controls(i.ToString + "columnname").Text
            Dim filter_value As String = TLPcolumns.Controls(i.ToString + "match").Text.Trim
            If is_checked(i.ToString + "search") Or is_checked(i.ToString + "matchonly") Or is_checked(i.ToString + "filteronly") Then
                Dim c As columns = DupChecker.vl_columns.Find(Function(p) p.col_number = number AndAlso p.col_name = name)
                If c Is Nothing Then c = New columns With {.col_number = number, .col_name = name, .search_value = ""}
                c.match_only = is_checked(i.ToString + "matchonly")
                c.filter_only = is_checked(i.ToString + "filteronly")
                c.filter_value = filter_value
                c.changed = True
                chosen.Add(c)
            End If
            If is_checked(i.ToString + ";" + name) Then
                displayed.Add(New columns With {.col_number = number, .col_name = name})
            End If
        Next
        DupChecker.vl_columns.Clear()
        DupChecker.vl_columns.AddRange(chosen)
        DupChecker.vl_displayed_columns.Clear()
        DupChecker.vl_displayed_columns.AddRange(displayed)
        checkerform.reset_columns_description()
        checkerform.save_settings()
    End Sub

    Private Sub GNBsavesettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBsavesettings.Click
        save_columns()
        Close()
    End Sub
End Class
