' Normalizes field values and scores records as fuzzy matches of a search value, either by
' Levenshtein distance over concatenated column values or by the overlap of trigram sets. fix_row
' and fix_row_arr rewrite each non-filter column in place through fix_value, and trigram and
' soundex build comparison keys. check_row scores one DataRow, while returnldresult_trigram_new
' gathers candidates in bulk from a trigram index table. Both apply number_of_matching_caracters
' prefix rules: a positive count demands equal leading characters and, on the first such column,
' treats a prefix sorting after the search value as the end of sorted data; a negative count drops
' records with equal leading characters.
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.IO
Imports System.Net.Mail
Imports System.Data.OleDb
Imports Microsoft.Office.Interop

Public Class fuzzysearch

    Public Sub New()
        'nothing yet
    End Sub

    ''' <summary>
    ''' Gives to_table a leading Int32 column named Approximation Value, then copies the name and
    ''' type of every column of from_table except the last; for source columns A, B, C the result is
    ''' Approximation Value, A, B. A second call on the same to_table throws, since the name would
    ''' repeat.
    ''' </summary>
    Public Sub copy_columns(ByVal from_table As DataTable, ByRef to_table As DataTable)  'copies a datatable structure to another
        Dim col_count As Integer
        Dim dc As New DataColumn


        dc.ColumnName = "Approximation Value"
        dc.DataType = Type.GetType("System.Int32")
        to_table.Columns.Add(dc)

        col_count = 0
        Dim dc_from As DataColumn
        For Each dc_from In from_table.Columns
            col_count += 1
            If col_count <> from_table.Columns.Count Then
                Dim dc_add As New DataColumn
                dc_add.ColumnName = dc_from.ColumnName
                dc_add.DataType = dc_from.DataType
                to_table.Columns.Add(dc_add)
            End If
        Next

    End Sub


    ''' <summary>
    ''' Rewrites every non-filter column of dr in place with its trimmed fix_value form; a Nothing
    ''' result becomes an empty string, and if storing throws, the cell keeps its old content.
    ''' </summary>
    Public Sub fix_row(ByRef dr As DataRow, ByVal vl_columns As List(Of columns), ByVal trigram As Boolean, ByVal m3 As Metaphone3)
        'fixes everything  it goes here to save on loops
        Dim fixed_value As String

        Dim cl As String = ""
        Dim cvc As columns
        Dim instr As String
        For Each cvc In vl_columns.Where(Function(t) t.filter_only = False)

            If dr.Item(cvc.col_number) IsNot Nothing Then
                instr = dr.Item(cvc.col_number).ToString.Trim

                fixed_value = fix_value(instr, cvc, trigram, m3)
                If fixed_value Is Nothing Then fixed_value = ""

            Else
                fixed_value = ""

            End If

            Try
                dr.Item(cvc.col_number) = fixed_value.Trim

            Catch ex As Exception

            End Try

        Next
    End Sub

    ''' <summary>
    ''' Same cleanup as fix_row, applied to row rowNumber of a two-dimensional string array with
    ''' each column's col_number as the second index.
    ''' </summary>
    Public Sub fix_row_arr(ByRef srcArr As String(,), ByVal rowNumber As Integer, ByVal vl_columns As List(Of columns), ByVal trigram As Boolean, ByVal m3 As Metaphone3)
        'fixes everything  it goes here to save on loops
        Dim fixed_value As String

        Dim cl As String = ""
        Dim cvc As columns
        Dim instr As String


        For Each cvc In vl_columns.Where(Function(t) t.filter_only = False)
            If srcArr(rowNumber, cvc.col_number) IsNot Nothing Then
                instr = srcArr(rowNumber, cvc.col_number).ToString.Trim

                fixed_value = fix_value(instr, cvc, trigram, m3)
                If fixed_value Is Nothing Then fixed_value = ""

            Else
                fixed_value = ""

            End If

            Try
                srcArr(rowNumber, cvc.col_number) = fixed_value.Trim

            Catch ex As Exception

            End Try

        Next
    End Sub

    ''' <summary>
    ''' Applies the column's enabled cleanups in a fixed order. Any exception is shown in a message
    ''' box and Nothing is returned, which fix_row and fix_row_arr store as an empty string.
    ''' </summary>
    Public Function fix_value(ByVal instr As String, ByVal vc As columns, ByVal trigram As Boolean, ByVal m3 As Metaphone3) As String
        'converts the source into a string that we can use to compare for the approximations


        If String.IsNullOrEmpty(instr) Then Return ""
        Dim tstr As String = instr.Trim
        Dim pos As Integer = 0
        Dim dest_col As Integer = 0

        Try
            ' Order matters: punctuation goes first, blanks are dropped only after the word-list
            ' and synonym steps, and upper-casing runs last, after any phonetic code.
            If vc.remove_punctuation = True Then
                tstr = util.remove_punctuation_and_unprintable(tstr)
            End If
            If vc.remove_honorific_prefixes = True Then
                'remove honorofic prefixes
                tstr = util.remove_words_in_arr_from_str(tstr, util.regex_shared_honorific)
            End If
            If vc.remove_custom = True Then
                'remove custom file content
                tstr = util.remove_words_in_arr_from_str(tstr, util.regex_shared_custom)
            End If
            If vc.remove_articles = True Then
                'remove articles
                tstr = util.remove_words_in_arr_from_str(tstr, util.regex_shared_articles)

            End If
            If vc.remove_synonyms = True Then
                tstr = util.remove_synonyms(tstr) 'remove synonyms
            End If
            If vc.remove_consecutive_blanks = True Then
                tstr = util.remove_consecutive_blanks(tstr) 'remove consecutive blanks
            End If
            If vc.remove_blanks = True Then
                'remove blanks
                tstr = Replace(tstr, " ", "")
            End If
            If vc.remove_digits = True Then
                tstr = util.remove_digits(tstr) 'remove digits
            End If
            If vc.remove_letters = True Then
                tstr = util.remove_letters(tstr) 'remove letters
            End If
            If vc.use_phonetic = True Then
                'metaphone3 it
                Dim str1 As String = ""
                ' Outside trigram mode the first |n| characters of the cleaned text are kept as
                ' written in front of the phonetic code; n = 2 or -2 on SMITH gives SM followed by
                ' the code of the whole word.
                If trigram = False AndAlso vc.number_of_matching_caracters <> 0 AndAlso tstr.Length > 0 Then
                    str1 = tstr.Substring(0, Math.Min(tstr.Length, Math.Abs(vc.number_of_matching_caracters)))
                End If

                Dim str2 As String = tstr

                ' SetWord, Encode and GetMetaph must run in this order on the passed instance.
                m3.SetWord(str2)
                m3.Encode()

                tstr = str1 & m3.GetMetaph
            End If
            If vc.ignore_case = True Then
                tstr = tstr.ToUpper()
            End If

            tstr = tstr.Trim

            Return tstr

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Return Nothing

    End Function

    ''' <summary>
    ''' Appends a reporting_rec with the score and cleanrow when the score is at most distance.
    ''' Without trigGUID the score is an edit-distance percentage; with it, the trigram list stored
    ''' in that row column is compared with searchtrigvalue.
    ''' </summary>
    Public Sub check_row(ByRef temp_dt As List(Of reporting_rec), ByVal dr As DataRow, ByVal column_count As Integer, ByVal distance As Integer, ByVal vl_columns As List(Of columns), ByVal cleanrow As Integer, ByRef hitsortedend As Boolean, Optional ByVal trigGUID As String = "", Optional ByVal searchtrigvalue As List(Of String) = Nothing)
        'checks the field for the approximation -- faster lean and mean without doing triggers so to speak
        'hitsortedend -- tell the orig reading loop to stop if there is a sort column and there were records in range but it ended
        Dim ld As Integer
        Dim searchstr As New StringBuilder
        Dim destinationstr As New StringBuilder
        Dim destination As String = ""
        Dim search As String = ""
        Dim difpercent As Decimal
        Dim sw As New Stopwatch
        Dim first_col As Boolean = True



        Dim trig As Boolean
        If String.IsNullOrEmpty(trigGUID) Then
            trig = False
        Else
            trig = True
        End If

        For Each vc As columns In vl_columns.Where(Function(t) t.filter_only = False)
            search = vc.search_value.Trim
            destination = dr.ItemArray(vc.col_number).ToString.Trim

            ' A negative count skips the row when its first |n| characters equal the search
            ' value's, ignoring case: n = -3 drops SMITHERS when searching SMITH.
            If vc.number_of_matching_caracters < 0 Then
                If StrComp(Left(destination, vc.number_of_matching_caracters * -1), Left(search, vc.number_of_matching_caracters * -1), CompareMethod.Text) = 0 Then
                    'equal skip this record and return
                    Exit Sub
                End If
            End If

            ' A positive count drops any row whose first n characters differ, ignoring case; only
            ' on the first non-filter column does a row prefix sorting after the search prefix set
            ' hitsortedend, letting a caller reading sorted rows stop.
            If vc.number_of_matching_caracters > 0 Then
                If StrComp(Left(destination, vc.number_of_matching_caracters), Left(search, vc.number_of_matching_caracters), CompareMethod.Text) <> 0 Then
                    If first_col = True Then
                        If StrComp(Left(destination, vc.number_of_matching_caracters), Left(search, vc.number_of_matching_caracters), CompareMethod.Text) = 1 Then
                            'past the last possible record
                            hitsortedend = True
                        End If
                    End If
                    Exit Sub
                End If
            End If

            ' destinationstr collects the search values and searchstr the row values, joined
            ' without separators; match_only columns take part only in the prefix checks.
            If trig = False Then
                If vc.match_only = False Then
                    'not a trigram linear searching or a match only
                    destinationstr.Append(search)
                    searchstr.Append(destination)
                End If
            End If
            first_col = False
        Next


        If trig = False Then
            If Object.Equals(destinationstr, searchstr) Then
                ld = 1
            Else
                ld = computeld(searchstr.ToString, destinationstr.ToString)
            End If
            ' computeld's table borders start at 1, so for non-empty inputs it returns one
            ' more than the edit count; this takes the extra one off. With an empty side it
            ' returns the other's length, which is already the edit count.
            If searchstr.ToString.Trim.Length > 0 And destinationstr.ToString.Trim.Length > 0 Then ld = ld - 1
            'for laters computation

            difpercent = 0
            ' The edit count is relative to the concatenated search length: search JOHN against
            ' row JON gives computeld 2, ld 1, so 1 / 4 * 100 = 25. An empty search string scores
            ' 100.
            If destinationstr.Length <> 0 Then
                difpercent = (ld / destinationstr.Length) * 100
            Else
                difpercent = 100
            End If

        Else

            ' If either trigram list is missing, difpercent stays 0 and the row passes the
            ' distance test.
            If searchtrigvalue Is Nothing Then
                'the search value is null
            ElseIf dr(trigGUID) Is Nothing Then
                'difference record is null
            Else
                'search and difference exist then compute it

                Dim hitsearch As Integer = searchtrigvalue.Intersect(dr(trigGUID)).Count

                Dim tgList As List(Of String) = DirectCast(dr(trigGUID), List(Of String))
                ' Shared trigrams over the union size, scaled so identical sets score 0 and
                ' disjoint sets 33: 6 shared from 10 search and 8 row trigrams gives 33 - 6 / 12 *
                ' 33 = 16.5.
                difpercent = 33 - (hitsearch / ((tgList.Count + searchtrigvalue.Count) - hitsearch)) * 33

            End If


        End If

        If difpercent > distance Then
            'not good
            Exit Sub
        End If
        Dim ddr As New reporting_rec
        ddr.approximation = difpercent
        ddr.record = cleanrow
        temp_dt.Add(ddr)

    End Sub

    ''' <summary>
    ''' Returns a reporting_rec for each record within distance, found through trigram_rec, which
    ''' maps a trigram to an ascending array of record numbers, and scored against that record's
    ''' trigArray entry. rec_index is written here: a non-zero slot is never scored, including slots
    ''' marked by earlier calls sharing the array.
    ''' </summary>
    Public Function returnldresult_trigram_new(ByVal srcArr As String(,), ByVal distance As Integer, ByVal vl_columns As List(Of columns),
                                               ByVal skiprows As Integer,
                                               ByVal trigArray As String()(),
                                               ByVal searchtrigvalue As String(),
                                               ByRef trigram_rec As DataTable,
                                               ByVal rec_index As Integer(), ByRef cancel_threads As Boolean, search_row_number As Integer) As List(Of reporting_rec)
        'takes the search and compares to all of the records without using a differences file
        Dim tvalue As String
        Dim dt As New DataTable
        Dim recordfound As String
        Dim hitsortedend As Boolean = False
        Dim differences As New List(Of reporting_rec)

        Dim break_no_match As Boolean = vl_columns.Any(Function(t) t.number_of_matching_caracters > 0)
        Dim exclude_this_record As Boolean = vl_columns.Any(Function(t) t.number_of_matching_caracters < 0)


        Dim ldval As String  'levenstien
        Dim destinationstr As New StringBuilder
        Dim destination2str As New StringBuilder

        Dim first_col As Boolean = False

        Dim record As Integer
        Dim handled_rec_arr As New List(Of Integer)
        Dim last_record As Integer = srcArr.GetUpperBound(0)
        Dim start_record As Integer = 0
        ' The pre-scan puts every record past skiprows that fails a positive prefix into
        ' handled_rec_arr, comparing case-sensitively, so the trigram pass skips it.
        If break_no_match = True Then
            Dim Arrmax As Integer = srcArr.GetUpperBound(0)
            start_record = 1
            For record = start_record To Arrmax
                If record > skiprows Then
                    destination2str = New StringBuilder
                    first_col = True
                    Dim vc As columns
                    For Each vc In vl_columns.Where(Function(t) t.number_of_matching_caracters > 0)

                        ldval = srcArr(record, vc.col_number)
                        If vc.number_of_matching_caracters > 0 Then 'matching characters
                            If StrComp(Left(vc.search_value, vc.number_of_matching_caracters), Left(ldval, vc.number_of_matching_caracters), CompareMethod.Binary) <> 0 Then
                                If first_col = True Then
                                    ' For the first positive-prefix column only, a record prefix
                                    ' sorting after the search prefix, ignoring case, ends the
                                    ' pre-scan and caps the trigram pass at the previous record.
                                    If StrComp(Left(ldval, vc.number_of_matching_caracters), Left(vc.search_value, vc.number_of_matching_caracters), CompareMethod.Text) = 1 Then
                                        hitsortedend = True
                                        last_record = record - 1
                                        GoTo do_trigram
                                    End If
                                End If
                                handled_rec_arr.Add(record)
                                GoTo finished
                            Else
                                first_col = False
                            End If
                        End If
                    Next
                End If
finished:
            Next
        End If
do_trigram:
        start_record = 0
        ' Only the posting lists of the first start_at search trigrams are read: 20 trigrams at
        ' distance 10 give CInt(1 + 2) = 3, and never more than the trigram count.
        Dim start_at As Integer = CInt(1 + ((searchtrigvalue.Count * distance) / 100))
        If start_at > searchtrigvalue.Count Then start_at = searchtrigvalue.Count

        For index = 0 To start_at - 1
            ' Rows.Find needs a primary key on the trigram value; column 1 must hold ascending
            ' record numbers for the binary search and the early exit below.
            Dim dr As DataRow = trigram_rec.Rows.Find(searchtrigvalue(index))
            If dr IsNot Nothing Then
                Dim arr_rec As Integer() = DirectCast(dr(1), Integer())
                ' A skiprows that is not in the list gives the complement of the first larger one.
                Dim first_rec As Integer = Array.BinarySearch(arr_rec, skiprows)
                If first_rec < 0 Then first_rec = Not first_rec
                For trig_rec = first_rec To arr_rec.GetUpperBound(0)
                    If arr_rec(trig_rec) > last_record Then Exit For
                    If break_no_match = True Then If handled_rec_arr.IndexOf(arr_rec(trig_rec)) > -1 Then Continue For
                    ' A record reached through several trigrams is scored once, since its slot is
                    ' then set to its own number.
                    If rec_index(arr_rec(trig_rec)) = 0 Then
                        rec_index(arr_rec(trig_rec)) = arr_rec(trig_rec) ' this is so as not to restackoverflow it will recheck records anyway oh well

                        Dim hitsearch As Integer = trigArray(arr_rec(trig_rec)).Intersect(searchtrigvalue).Count
                        Dim difpercent As Decimal = 33 - (hitsearch / ((trigArray(arr_rec(trig_rec)).Count + searchtrigvalue.Count) - hitsearch)) * 33

                        If difpercent <= distance Then
                            record = arr_rec(trig_rec)

                            If exclude_this_record = True Then
                                ' A passing record is still dropped when any negative-prefix
                                ' column's first |n| characters equal the search value's,
                                ' case-sensitively, unless it is search_row_number itself.
                                If search_row_number <> record Then
                                    For Each vc As columns In vl_columns.Where(Function(t) t.number_of_matching_caracters < 0)
                                        ldval = srcArr(record, vc.col_number)
                                        If StrComp(Left(vc.search_value, (vc.number_of_matching_caracters * -1)), Left(ldval, (vc.number_of_matching_caracters * -1)), CompareMethod.Binary) = 0 Then
                                            'equal we do not want this record
                                            GoTo exclude_record
                                        End If
                                    Next
                                End If
                            End If

                            Dim ddr As New reporting_rec
                            ' Convert.ToInt32 rounds a Decimal half to even, so 16.5 is stored as
                            ' 16 and 17.5 as 18.
                            ddr.approximation = Convert.ToInt32(difpercent)
                            ddr.record = record
                            differences.Add(ddr)
                        End If
                    End If
exclude_record:
                Next
            End If
        Next
        Return differences

    End Function

    ''' <summary>
    ''' Dynamic-programming edit distance over trimmed lengths; JON against JOHN returns 2.
    ''' </summary>
    Public Function computeld(ByVal s As String, ByVal t As String) As Integer
        Dim n As Integer = s.Trim.Length
        Dim m As Integer = t.Trim.Length
        Dim d(n + 1, m + 1) As Integer
        Dim i As Integer
        Dim j As Integer
        Dim cost As Short

        If n = 0 Then
            Return m
        End If

        If m = 0 Then
            Return n
        End If
        For i = 0 To n
            d(i, 0) = i + 1
        Next
        For j = 0 To m
            d(0, j) = j + 1
        Next

        For i = 1 To n
            For j = 1 To m
                If t(j - 1) = s(i - 1) Then
                    cost = 0
                Else
                    cost = 1
                End If
                d(i, j) = Math.Min(Math.Min(d(i - 1, j) + 1, d(i, j - 1) + 1), d(i - 1, j - 1) + cost)
            Next
        Next

        Return d(n, m)

    End Function
    ''' <summary>
    ''' Soundex-style code, cut at Length characters including any literal prefix; words shorter
    ''' than two characters give an empty string. ROBERT, Length 4, one matching character, trigram
    ''' False: R, then B 1, R 6, T 3, giving R163.
    ''' </summary>
    Public Shared Function soundex(Word As String, Length As Integer, numberofmatchingcharacters As Integer, ByVal trigram As Boolean) As String
        'does the soundex and handles for the minimum of one character metaphone product
        soundex = ""
        Dim asc_val As Short

        Dim beg_pos As Short
        Dim i As Integer
        Dim j As Integer
        Dim strlen As Integer = Word.Length

        If numberofmatchingcharacters > strlen Then numberofmatchingcharacters = Word.Length

        If strlen > 1 Then
            Word = Word.ToUpper()


            Dim ca() As Char
            ca = Word.ToCharArray()
            Dim sb As New StringBuilder
            sb.Length = 0
            Dim prev_val As Integer = 0
            Dim char_val As Integer = 0

            ' Outside trigram mode, the first numberofmatchingcharacters letters, at least one,
            ' are copied as written, yet coding still starts at position 1; in trigram mode every
            ' letter is coded.
            If trigram = False Then
                If numberofmatchingcharacters > 1 Then
                    For j = 0 To numberofmatchingcharacters - 1
                        sb.Append(ca(j))
                    Next
                Else
                    sb.Append(ca(0))
                End If
                beg_pos = 1
            Else
                beg_pos = 0
            End If

            For i = beg_pos To strlen - 1
                ' Vowels, H, W and Y map to 0 and are never written; characters outside every
                ' group, such as digits, keep the previous char_val.
                Select Case ca(i)

                    Case "A", "E", "H", "I", "O", "U", "W", "Y"
                        char_val = 0
                    Case "B", "F", "P", "V"
                        char_val = 1
                    Case "C", "G", "J", "K", "Q", "S", "X", "Z"
                        char_val = 2
                    Case "D", "T"
                        char_val = 3
                    Case "L"
                        char_val = 4
                    Case "M", "N"
                        char_val = 5
                    Case "R"
                        char_val = 6

                End Select

                ' A code equal to the previous one is not repeated, so CK writes one 2, but a 0
                ' between resets it: BAB writes 11.
                If char_val <> prev_val Then
                    If char_val <> 0 Then
                        sb.Append(char_val)
                    End If
                End If
                prev_val = char_val
                If sb.Length = Length Then Exit For
            Next
            soundex = sb.ToString
        End If

    End Function
    ''' <summary>
    ''' Returns the distinct ngram-length substrings of instr read cyclically, in order of first
    ''' appearance; a null, empty or one-character input returns a single-item list holding that
    ''' string, empty for null.
    ''' </summary>
    Public Shared Function trigram(ByVal instr As String, ByVal ngram As Integer) As List(Of String)
        'makes the trigrams
        Dim pos As Integer

        If instr Is Nothing Then instr = ""
        Dim return_list As New List(Of String)
        If instr.Length > 1 Then
            ' Two leading characters are appended so grams wrap: ABC with ngram 3 becomes ABCAB,
            ' giving ABC, BCA, CAB.
            instr = instr & instr.Substring(0, 2) 'double it
        Else
            return_list.Add(instr)
            Return return_list
        End If


        Dim xgram As Integer = ngram

        For pos = 0 To instr.Length - 1

            If Len(instr) - pos < xgram Then
                Exit For
            Else
                ' Repeats are dropped, so AAAA yields only AAA, keeping lists set-like for the
                ' Intersect-based scores.
                If return_list.Any(Function(p) p = instr.Substring(pos, xgram)) = False Then
                    return_list.Add(instr.Substring(pos, xgram))
                End If

            End If
        Next
        Return return_list
    End Function

End Class
