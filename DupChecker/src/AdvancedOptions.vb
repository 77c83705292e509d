''' <summary>
''' The per-column cleaning options the matching code reads (fuzzysearch.fix_value and the prefix
''' rules of check_row), one row per selected column that is not filter only, and the progress
''' reporting interval of the connection. Nothing is changed until the options are saved.
''' </summary>
Public Class AdvancedOptions
    Dim checkerform As DupChecker
    Dim option_columns As List(Of columns)
    ' The columns properties shown as check boxes, in their column order, and their headers.
    Private Shared ReadOnly flags As String() = {"ignore_case", "remove_honorific_prefixes", "remove_punctuation", "remove_custom", "remove_articles",
        "use_phonetic", "remove_blanks", "remove_consecutive_blanks", "remove_digits", "remove_letters", "remove_synonyms"}
    Private Shared ReadOnly headers As String() = {"Column", "Matching characters", "Ignore case", "Remove honorific prefixes", "Remove punctuation", "Remove custom words",
        "Remove articles", "Phonetic", "Remove blanks", "Remove consecutive blanks", "Remove digits", "Remove letters", "Synonyms to full name"}

    Public Sub New(ByVal dc As DupChecker)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        checkerform = dc
        option_columns = DupChecker.vl_columns.Where(Function(t) Not t.filter_only).ToList
        NUDreportinginterval.Value = Math.Max(1, DupChecker.vl_connection.reporting_interval)
        If option_columns.Count = 0 Then
            LBinfo.Text = "No columns are selected. Select the columns to search first (Select columns), then set their options here."
            Panel1.Visible = False
            GNBsavesettings.Visible = False
            Exit Sub
        End If
        create_rows()
    End Sub

    Private Sub create_rows()
        TLPoptions.SuspendLayout()
        TLPoptions.ColumnCount = headers.Count
        TLPoptions.RowCount = option_columns.Count + 1
        For i As Integer = 0 To headers.Count - 1
            TLPoptions.Controls.Add(New Label With {.Text = headers(i), .MaximumSize = New Size(70, 0), .AutoSize = True, .Font = New Font(Font, FontStyle.Bold)}, i, 0)
        Next
        For r As Integer = 0 To option_columns.Count - 1
            Dim c As columns = option_columns(r)
            TLPoptions.Controls.Add(New Label With {.Text = c.col_name, .AutoSize = True, .Anchor = AnchorStyles.Left}, 0, r + 1)
            TLPoptions.Controls.Add(New NumericUpDown With {.Name = r.ToString + "number_of_matching_caracters", .Minimum = -100, .Maximum = 100,
                .Width = 60, .Value = c.number_of_matching_caracters}, 1, r + 1)
            For f As Integer = 0 To flags.Count - 1
                TLPoptions.Controls.Add(New CheckBox With {.Name = r.ToString + flags(f), .AutoSize = True, .Anchor = AnchorStyles.None,
                    .Checked = CBool(CallByName(c, flags(f), CallType.Get))}, f + 2, r + 1)
            Next
        Next
        TLPoptions.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Writes every row back to its column and marks it changed, so the next run reloads and
    ''' renormalises the data, then saves the settings.
    ''' </summary>
    Public Sub save_options()
        For r As Integer = 0 To option_columns.Count - 1
            Dim c As columns = option_columns(r)
            c.number_of_matching_caracters = CInt(CType(TLPoptions.Controls(r.ToString + "number_of_matching_caracters"), NumericUpDown).Value)
            For Each f As String In flags
                CallByName(c, f, CallType.Let, CType(TLPoptions.Controls(r.ToString + f), CheckBox).Checked)
            Next
            c.changed = True
        Next
        DupChecker.vl_connection.reporting_interval = CInt(NUDreportinginterval.Value)
        checkerform.save_settings()
    End Sub

    Private Sub GNBsavesettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBsavesettings.Click
        save_options()
        Close()
    End Sub
End Class
