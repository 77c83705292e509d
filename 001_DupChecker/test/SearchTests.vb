''' <summary>
''' The manual search's path: each value normalised by fuzzysearch.fix_value with the word lists
''' from data\ loaded as the search loads them, then scored by check_row on trigrams.
''' </summary>
Public Class SearchTests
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
        util.createregex_synonyms()
        util.regex_shared_articles = util.createregex(util.shared_articles)
        util.regex_shared_custom = util.createregex(util.shared_custom)
        util.regex_shared_honorific = util.createregex(util.shared_honorific)
        m3.SetEncodeVowels(False)
        m3.SetEncodeExact(True)
    End Sub

    Private Shared Function name_column() As columns
        Return New columns With {.col_number = 0, .col_name = "Name", .ignore_case = True, .remove_honorific_prefixes = True,
            .remove_punctuation = True, .remove_synonyms = True, .use_phonetic = True, .remove_consecutive_blanks = True}
    End Function

    <Fact>
    Public Sub Search_finds_the_names_that_sound_alike_and_no_other()
        Dim col As columns = name_column()
        col.search_value = "John Smith"
        Dim cols As New List(Of columns) From {col}
        Dim trig As String = Guid.NewGuid.ToString
        Dim dt As New DataTable
        dt.Columns.Add("Name")
        dt.Columns.Add(trig, GetType(List(Of String)))
        For Each n As String In {"Mr John Smith", "Jon Smyth", "Mary Jones", "Johnny Smith", "Catherine Taylor"}
            Dim r As DataRow = dt.Rows.Add(n)
            fs.fix_row(r, cols, True, m3)
            r(trig) = fuzzysearch.trigram(CStr(r(0)), 3)
        Next
        Dim pattern As List(Of String) = fuzzysearch.trigram(fs.fix_value(col.search_value, col, True, m3), 3)
        Dim hits As New List(Of reporting_rec)
        Dim sorted_end As Boolean
        For i As Integer = 0 To dt.Rows.Count - 1
            fs.check_row(hits, dt.Rows(i), 1, 10, cols, i, sorted_end, trig, pattern)
        Next
        Assert.Equal({0, 1, 3}, hits.Select(Function(h) h.record).ToArray)
        Assert.All(hits, Sub(h) Assert.Equal(0, h.approximation))
    End Sub

    <Fact>
    Public Sub Each_cleaning_option_changes_the_value_as_named()
        Dim clean = Function(value As String, setup As Action(Of columns)) As String
                        Dim c As New columns
                        setup(c)
                        Return fs.fix_value(value, c, True, m3)
                    End Function
        Assert.Equal("John Smith", clean("Mr John Smith", Sub(c) c.remove_honorific_prefixes = True))
        Assert.Equal("Bank", clean("The Bank", Sub(c) c.remove_articles = True))
        Assert.Equal("Acme", clean("Acme Ltd", Sub(c) c.remove_custom = True))
        Assert.Equal("Robert Brown", clean("Bob Brown", Sub(c) c.remove_synonyms = True))
        Assert.Equal("O Brien  J", clean("O'Brien, J.", Sub(c) c.remove_punctuation = True))
        Assert.Equal("a b", clean("a    b", Sub(c) c.remove_consecutive_blanks = True))
        Assert.Equal("ab", clean("a b", Sub(c) c.remove_blanks = True))
        Assert.Equal("Flat", clean("Flat 12", Sub(c) c.remove_digits = True))
        Assert.Equal("12", clean("Flat 12", Sub(c) c.remove_letters = True))
        Assert.Equal("SMITH", clean("Smith", Sub(c) c.ignore_case = True))
        Assert.Equal(clean("Catherine", Sub(c) c.use_phonetic = True), clean("Kathryn", Sub(c) c.use_phonetic = True))
        Assert.NotEqual(clean("Smith", Sub(c) c.use_phonetic = True), clean("Jones", Sub(c) c.use_phonetic = True))
    End Sub

    <Fact>
    Public Sub A_positive_prefix_length_needs_equal_first_characters_and_a_negative_one_leaves_them_out()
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
        col.number_of_matching_caracters = -2
        hits.Clear()
        fs.check_row(hits, dt.Rows(0), 0, 40, New List(Of columns) From {col}, 0, sorted_end)
        fs.check_row(hits, dt.Rows(1), 0, 40, New List(Of columns) From {col}, 1, sorted_end)
        Assert.Equal({1}, hits.Select(Function(h) h.record).ToArray)
    End Sub
End Class
