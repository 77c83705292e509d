Imports System.ComponentModel
Imports System.Threading
Imports System.Windows.Forms

''' <summary>
''' The manual search as the main window runs it, and its path: each value normalised by
''' fuzzysearch.fix_value with the word lists from data\ loaded as the search loads them, then
''' scored by check_row on trigrams.
''' </summary>
Public Class SearchTests
    ''' <summary>
    ''' xUnit creates a new instance of the class for each test, so these objects and the
    ''' constructor below are set up again for every test.
    ''' </summary>
    Private ReadOnly fs As New fuzzysearch
    Private ReadOnly m3 As New Metaphone3

    Public Sub New()
        ' As BackgroundWorker1_DoWork loads them before a search.
        util.shared_honorific = New honorific_prefix().honorific_prefix_arr
        util.shared_custom = New custom().custom_arr
        util.shared_articles = New articles().articles_arr
        Dim syn As New synonyms
        util.nickname = syn.nickname
        util.fullname = syn.fullname
        ' The synonym regexes are built only after nickname and fullname are assigned from the
        ' loaded synonyms.
        util.createregex_synonyms()
        util.regex_shared_articles = util.createregex(util.shared_articles)
        util.regex_shared_custom = util.createregex(util.shared_custom)
        util.regex_shared_honorific = util.createregex(util.shared_honorific)
        ' The search path expects the phonetic encoder to be set up this way, without vowels and
        ' in exact mode.
        m3.SetEncodeVowels(False)
        m3.SetEncodeExact(True)
    End Sub

    Private Shared Function name_column() As columns
        ' col_number is 0 because the test tables built below hold Name in their first column.
        Return New columns With {.col_number = 0, .col_name = "Name", .ignore_case = True, .remove_honorific_prefixes = True,
            .remove_punctuation = True, .remove_synonyms = True, .use_phonetic = True, .remove_consecutive_blanks = True}
    End Function

    <Fact>
    Public Sub Search_finds_the_names_that_sound_alike_and_no_other()
        Dim col As columns = name_column()
        col.search_value = "John Smith"
        Dim cols As New List(Of columns) From {col}
        ' A GUID as the column name cannot clash with a data column. The column holds each row's
        ' list of trigrams.
        Dim trig As String = Guid.NewGuid.ToString
        Dim dt As New DataTable
        dt.Columns.Add("Name")
        dt.Columns.Add(trig, GetType(List(Of String)))
        For Each n As String In {"Mr John Smith", "Jon Smyth", "Mary Jones", "Johnny Smith", "Catherine Taylor"}
            Dim r As DataRow = dt.Rows.Add(n)
            fs.fix_row(r, cols, True, m3)
            ' fix_row rewrites the row's value in place, so the trigrams are taken from the
            ' cleaned name and not from the raw one.
            r(trig) = fuzzysearch.trigram(CStr(r(0)), 3)
        Next
        ' The search value goes through the same cleaning, so both sides compare like with like.
        Dim pattern As List(Of String) = fuzzysearch.trigram(fs.fix_value(col.search_value, col, True, m3), 3)
        Dim hits As New List(Of reporting_rec)
        Dim sorted_end As Boolean
        For i As Integer = 0 To dt.Rows.Count - 1
            ' i is stored as the hit's record number. sorted_end is shared across calls for the
            ' whole scan.
            fs.check_row(hits, dt.Rows(i), 1, 10, cols, i, sorted_end, trig, pattern)
        Next
        ' The three John Smith forms match at approximation 0 after cleaning. Mary Jones and
        ' Catherine Taylor are not hits.
        Assert.Equal({0, 1, 3}, hits.Select(Function(h) h.record).ToArray)
        Assert.All(hits, Sub(h) Assert.Equal(0, h.approximation))
    End Sub

    <Fact>
    Public Sub Each_cleaning_option_changes_the_value_as_named()
        ' clean builds a columns object with only the one option set, so each assertion tests that
        ' option alone.
        Dim clean = Function(value As String, setup As Action(Of columns)) As String
                        Dim c As New columns
                        setup(c)
                        Return fs.fix_value(value, c, True, m3)
                    End Function
        Assert.Equal("John Smith", clean("Mr John Smith", Sub(c) c.remove_honorific_prefixes = True))
        Assert.Equal("Bank", clean("The Bank", Sub(c) c.remove_articles = True))
        Assert.Equal("Acme", clean("Acme Ltd", Sub(c) c.remove_custom = True))
        Assert.Equal("Robert Brown", clean("Bob Brown", Sub(c) c.remove_synonyms = True))
        ' Each punctuation mark becomes a blank rather than being dropped. ", " therefore leaves
        ' two blanks, and the blank from the final full stop does not survive.
        Assert.Equal("O Brien  J", clean("O'Brien, J.", Sub(c) c.remove_punctuation = True))
        Assert.Equal("a b", clean("a    b", Sub(c) c.remove_consecutive_blanks = True))
        Assert.Equal("ab", clean("a b", Sub(c) c.remove_blanks = True))
        Assert.Equal("Flat", clean("Flat 12", Sub(c) c.remove_digits = True))
        Assert.Equal("12", clean("Flat 12", Sub(c) c.remove_letters = True))
        Assert.Equal("SMITH", clean("Smith", Sub(c) c.ignore_case = True))
        ' Phonetic coding gives Catherine and Kathryn the same code. Smith and Jones get different
        ' codes.
        Assert.Equal(clean("Catherine", Sub(c) c.use_phonetic = True), clean("Kathryn", Sub(c) c.use_phonetic = True))
        Assert.NotEqual(clean("Smith", Sub(c) c.use_phonetic = True), clean("Jones", Sub(c) c.use_phonetic = True))
    End Sub

    <Fact>
    Public Sub A_positive_prefix_length_needs_equal_first_characters_and_a_negative_one_leaves_them_out()
        ' With 2, the first two characters must match. Smyth shares "Sm" with Smith, but Amith
        ' does not, so only record 0 is a hit.
        Dim col As New columns With {.col_number = 0, .search_value = "Smith", .number_of_matching_caracters = 2}
        Dim dt As New DataTable
        dt.Columns.Add("Name")
        dt.Rows.Add("Smyth")
        dt.Rows.Add("Amith")
        Dim hits As New List(Of reporting_rec)
        Dim sorted_end As Boolean
        fs.check_row(hits, dt.Rows(0), 0, 40, New List(Of columns) From {col}, 0, sorted_end)
        fs.check_row(hits, dt.Rows(1), 0, 40, New List(Of columns) From {col}, 1, sorted_end)
        Assert.Equal({0}, hits.Select(Function(h) h.record).ToArray)
        ' With -2, the first two characters are skipped. "ith" from Amith equals "ith" from Smith,
        ' while "yth" from Smyth does not, so only record 1 is a hit.
        col.number_of_matching_caracters = -2
        hits.Clear()
        fs.check_row(hits, dt.Rows(0), 0, 40, New List(Of columns) From {col}, 0, sorted_end)
        fs.check_row(hits, dt.Rows(1), 0, 40, New List(Of columns) From {col}, 1, sorted_end)
        Assert.Equal({1}, hits.Select(Function(h) h.record).ToArray)
    End Sub
    ''' <summary>Points the manual search at the file, searching Name (column 1), with the further columns.</summary>
    Private Shared Sub search_for(ByVal file_name As String, ByVal name As String, ByVal ParamArray more As columns())
        use_flat_file(file_name)
        Global.DupChecker.DupChecker.vl_connection.trackball_field = 10
        ' A reporting interval of 1 makes the run report after every record.
        Global.DupChecker.DupChecker.vl_connection.reporting_interval = 1
        Global.DupChecker.DupChecker.vl_columns.Add(New columns With {.col_number = 1, .col_name = "Name", .search_value = name})
        Global.DupChecker.DupChecker.vl_columns.AddRange(more)
        ' The main window's description of the columns is rebuilt from the lists just set.
        main_window.reset_columns_description()
    End Sub

    ''' <summary>
    ''' Clicks Manual search, waits for the run and returns the result window it opened (Nothing
    ''' when none opened). cancel asks the run to stop as soon as it has started; messages, when
    ''' given, takes the message boxes' texts, which are otherwise expected to be none.
    ''' </summary>
    Private Shared Function manual_search(Optional ByVal cancel As Boolean = False, Optional ByVal messages As List(Of String) = Nothing) As Form
        Dim main As Global.DupChecker.DupChecker = main_window
        ' The run reports back to this thread, as to the program's window thread.
        SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        ' BackgroundWorker1 is a non-public instance property, so it is read through reflection.
        Dim worker = CType(main.GetType.GetProperty("BackgroundWorker1", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(main), BackgroundWorker)
        ' Forms that were already open are recorded so the result window can be told apart as the
        ' one new form.
        Dim before As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form))
        ' Without a list from the caller, a local list collects the messages, and that list must
        ' end up empty.
        Dim expect_none As Boolean = messages Is Nothing
        If expect_none Then messages = New List(Of String)
        answering(Function()
                      call_private(main, "GBmanualsearch_Click", main, EventArgs.Empty)
                      ' A second click while the search runs is ignored.
                      If worker.IsBusy Then call_private(main, "GBmanualsearch_Click", main, EventArgs.Empty)
                      ' CancelAsync only sets CancellationPending. The run stops when its own code
                      ' checks that flag.
                      If cancel Then worker.CancelAsync()
                      Do While worker.IsBusy
                          ' Pumping messages lets the posted completion run on this thread. The
                          ' loop ends once the worker reports that it is no longer busy.
                          Application.DoEvents()
                          Thread.Sleep(10)
                      Loop
                      Return True
                  End Function, messages)
        If expect_none Then Assert.Empty(messages)
        ' This is the first form not open before the click, or Nothing when the run opened none.
        Return Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) Not before.Contains(f))
    End Function

    Private Shared Function names_and_scores(ByVal result As Form) As String()
        ' The grid is bound through a BindingSource to a DataTable. Column 0 of that table holds
        ' the score, which is joined to the name as "Name=score".
        Dim rows = CType(CType(control_of(Of DataGridView)(result, "DGodbc").DataSource, BindingSource).DataSource, DataTable).Rows
        Dim shown = rows.Cast(Of DataRow).Select(Function(r) CStr(r("Name")) & "=" & CStr(r(0))).ToArray
        ' The result is closed so that the next search's new-form check finds only its own window.
        result.Close()
        Return shown
    End Function

    <Fact>
    Public Sub Manual_search_scores_only_the_searched_columns_and_ignores_apostrophes()
        Dim f As String = people_file("Jim Wilson,LS1 4AB", "Sarah O'Connor,YO1 7HH", "Sarah OConnor,YO1 7HH", "James Wilson,HU1 3DE")
        ' The filter-only City column narrows the rows but takes no part in the score.
        search_for(f, "Jim Wilson", New columns With {.col_number = 2, .col_name = "City", .filter_only = True, .filter_value = "LS*"})
        ' Only the LS1 row passes the LS* filter. James Wilson in HU is left out even though his
        ' name is close.
        Assert.Equal({"Jim Wilson=0"}, names_and_scores(manual_search()))
        search_for(f, "Sarah O'Connor")
        ' No punctuation option is set on this column, but both Sarah rows still score 0.
        Assert.Equal({"Sarah O'Connor=0", "Sarah OConnor=0"}, names_and_scores(manual_search()))
    End Sub

    <Fact>
    Public Sub A_search_cancelled_while_loading_leaves_the_next_search_working()
        ' With 3000 rows, the cancel arrives while loading. The cancelled run opens no window, and
        ' the next run still finds the last rows.
        search_for(people_file(Enumerable.Range(1, 3000).Select(Function(i) "Person " & i & ",Leeds").ToArray), "Person 2999")
        Assert.Null(manual_search(cancel:=True))
        Assert.Contains("Person 2999=0", names_and_scores(manual_search()))
    End Sub

    <Fact>
    Public Sub A_failed_search_shows_its_error_and_no_results_and_the_next_search_reloads()
        ' An XML row without a City has an empty cell, which the City filter cannot read.
        Dim f As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString & ".xml")
        ' Placeholder {0} is filled with nothing here, so the second person has no City.
        Dim people As String = "<people><person><Name>Jim Wilson</Name><City>Leeds</City></person><person><Name>James Wilson</Name>{0}</person></people>"
        File.WriteAllText(f, String.Format(people, ""))
        Global.DupChecker.DupChecker.vl_connection = New ZenvaTo.exisf040 With {.type = "X"c, .file_name = f, .trigram = True, .trackball_field = 10, .reporting_interval = 1}
        Global.DupChecker.DupChecker.vl_columns = New List(Of columns) From {New columns With {.col_number = 0, .col_name = "Name", .search_value = "Jim Wilson"},
            New columns With {.col_number = 1, .col_name = "City", .filter_only = True, .filter_value = "L*"}}
        main_window.reset_columns_description()
        Dim messages As New List(Of String)
        Assert.Null(manual_search(messages:=messages))
        ' The failure gives no result window and exactly one message starting "Error: ".
        Assert.Single(messages, Function(m) m.StartsWith("Error: "))
        ' With the file mended and the columns as they were, the search reads it again.
        File.WriteAllText(f, String.Format(people, "<City>York</City>"))
        ' Jim Wilson in Leeds passes L*, and James Wilson, now in York, does not.
        Assert.Equal({"Jim Wilson=0"}, names_and_scores(manual_search()))
    End Sub

    <Fact>
    Public Sub An_unverified_registration_gets_the_trial_cap_and_notice()
        ' Eight identical rows all match, so the cap of five has something to cut.
        search_for(people_file(Enumerable.Repeat("Jim Wilson,Leeds", 8).ToArray), "Jim Wilson")
        Global.DupChecker.DupChecker.PGregistrationid = -1
        Try
            Dim result As Form = manual_search()
            Assert.Contains(result.Controls.OfType(Of Label), Function(l) l.Text.StartsWith("This is an unregistered product, it will only show first 5 of avaiable 8"))
            Assert.Equal(5, names_and_scores(result).Length)
        Finally
            ' The registration id is put back even if an assertion fails, so later searches are
            ' not capped.
            Global.DupChecker.DupChecker.PGregistrationid = 0
        End Try
    End Sub
End Class
