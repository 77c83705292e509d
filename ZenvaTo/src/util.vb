Imports System.Text.RegularExpressions

Public Class util

    ''' <summary>
    ''' Removes "\Debug" and "\bin" anywhere in the current directory, then appends infilename with
    ''' no separator. For example, "C:\proj\bin\Debug" plus "\a.txt" gives "C:\proj\a.txt".
    ''' </summary>
    Shared Function get_my_path(ByVal infilename As String) As String
        Dim pathstr As String = System.IO.Path.GetFullPath(".")
        pathstr = Replace(pathstr, "\Debug", "")
        pathstr = Replace(pathstr, "\bin", "")
        pathstr = pathstr + infilename
        Return pathstr
    End Function
    ''' <summary>
    ''' Accented letters also become spaces. Runs of spaces are left for remove_consecutive_blanks.
    ''' </summary>
    Shared Function remove_punctuation_and_unprintable(ByVal instr As String) As String
        Dim outstr As String = instr
        Dim pattern = "[^a-zA-Z0-9]"
        Dim reg As New Regex(pattern, RegexOptions.Compiled)
        outstr = reg.Replace(outstr, " ")
        Return outstr
    End Function
    Shared Function remove_digits(ByVal instr As String) As String
        Dim outstr As String = instr
        Dim pattern = "\d"
        Dim reg As New Regex(pattern, RegexOptions.Compiled)
        outstr = reg.Replace(outstr, " ")
        Return outstr
    End Function
    Shared Function remove_letters(ByVal instr As String) As String
        Dim outstr As String = instr
        ' \D matches every non-digit, so only digits survive. For example, "a1b2" becomes " 1 2".
        Dim pattern = "\D"
        Dim reg As New Regex(pattern, RegexOptions.Compiled)
        outstr = reg.Replace(outstr, " ")
        Return outstr
    End Function
    Public Shared regex_shared_honorific As Regex
    Public Shared shared_honorific() As String
    Public Shared regex_shared_articles As Regex
    Public Shared shared_articles() As String
    Public Shared regex_shared_custom As Regex
    Public Shared shared_custom() As String
    Public Shared nickname As List(Of String)
    Public Shared fullname As List(Of String)
    ''' <summary>
    ''' Index i of this list pairs with fullname(i).
    ''' </summary>
    Public Shared regex_shared_synonyms As New List(Of Regex)
    ''' <summary>
    ''' nickname must be loaded first. Each row needs at least two comma-separated entries, because
    ''' the last one is skipped.
    ''' </summary>
    Shared Sub createregex_synonyms()
        'take each row in table 'nickname' such as "bob,robert,robbie,bobby", then uses alternation to create the following regex ==>"\bbob\b|\brobert\b|\brobbie\b", the last element will be ignored
        'note that the regex with "\b" prevents regex's 'relaxed flexibility'. eg. "michael" will not be substituted with "michaels" 
        regex_shared_synonyms.Clear()
        Dim outarr() As String
        Dim myregex As Regex
        Dim myexpr As String = ""
        For i As Integer = 0 To nickname.Count - 1
            outarr = Split(nickname(i), ",")
            myexpr = ""
            For j As Integer = 0 To outarr.Count - 2
                If Not String.IsNullOrEmpty(myexpr) Then
                    myexpr += "|"
                End If
                myexpr += "\b" + outarr(j).Trim + "\b"
            Next
            myregex = New Regex(myexpr, RegexOptions.IgnoreCase)
            regex_shared_synonyms.Add(myregex)
        Next
    End Sub
    ''' <summary>
    ''' Regexes run in list order, so text replaced by an earlier row can be matched again by a
    ''' later row. fullname must have at least one entry per nickname row.
    ''' </summary>
    Shared Function remove_synonyms(ByVal instr As String) As String
        Dim myresult As String = ""
        Dim tmpstr As String = instr
        Dim i As Integer = 0
        For Each myregex As Regex In regex_shared_synonyms
            tmpstr = myregex.Replace(tmpstr, fullname(i))
            i += 1
        Next
        Return tmpstr
    End Function

    ''' <summary>
    ''' A Nothing regex leaves the text unchanged. Each matched word becomes a single space.
    ''' </summary>
    Shared Function remove_words_in_arr_from_str(ByVal instr As String, ByVal reg As Regex) As String
        Dim myresult As String = ""
        Dim tmpstr As String = instr
        If reg IsNot Nothing Then tmpstr = reg.Replace(tmpstr, " ")
        Return tmpstr
    End Function
    ''' <summary>
    ''' Words are inserted without escaping, so regex metacharacters in them act as pattern syntax.
    ''' A Nothing array returns Nothing.
    ''' </summary>
    Shared Function createregex(ByVal inarr() As String) As Regex
        'note that the regex with "\b" prevents regex's 'relaxed flexibility'. eg. "michael" will not be substituted with "michaels" 
        Dim myexpr As String = ""
        If inarr IsNot Nothing Then
            For Each num As String In inarr
                If Not String.IsNullOrEmpty(myexpr) Then
                    myexpr += "|"
                End If
                myexpr += "\b" + num + "\b"
            Next
            Dim regexObj As Regex
            regexObj = New Regex(myexpr, RegexOptions.IgnoreCase)
            Return regexObj
        End If
        Return Nothing
    End Function
    ''' <summary>
    ''' Only spaces are collapsed, not tabs, and a single leading or trailing space is kept.
    ''' </summary>
    Shared Function remove_consecutive_blanks(ByVal instr As String) As String
        Dim outstr As String = instr
        Dim pattern = " +"
        Dim reg As New Regex(pattern, RegexOptions.IgnoreCase)
        outstr = reg.Replace(outstr, " ")
        Return outstr
    End Function
    ''' <summary>
    ''' qualifier must not be Nothing; pass "" for no qualifier. For example, a,"b,c",d split on ","
    ''' with qualifier """" gives a, b,c and d. A trailing delimiter adds no empty last element, and
    ''' an empty expression gives an empty array.
    ''' </summary>
    Public Shared Function mySplit(ByVal expression As String, _
                    ByVal delimiter As String, _
                    ByVal qualifier As String, _
                    ByVal ignoreCase As Boolean) As String()

        ' Arguments:
        ' expression: the string to split
        ' delimiter: symbol delimiting the fields in the expression
        ' qualifier: symbol indicating the text between the symbols is a unit
        '    and should not be split even if it contains the delimiter
        ' ignoreCase: do a case-sensitive or case-insensitive search for the
        '    delimiter and qualifier

        ' Returns:
        ' If a string is successfully split, an array containing the parts
        '     of the string
        ' If the string cannot be split, a one-element array consisting of
        '     the original expression

        Dim inQualifier As Boolean = False
        Dim result() As String
        Dim elementCount As Integer = 0
        ' start of the current element
        Dim arrayList As New ArrayList
        ' collects the elements
        Dim offset As Integer = 0
        ' an adjustment of the element length at the end of a qualifier


        ' If the qualifier is the empty string, then convert it to Nothing
        If (qualifier.Trim = "") Then
            qualifier = Nothing
        End If

        ' loop through all of the characters in the string
        For i As Integer = 0 To expression.Length - 1


            If qualifier IsNot Nothing AndAlso (String.Compare(expression.Substring(i, qualifier.Length), qualifier, ignoreCase) = 0) Then

                inQualifier = Not inQualifier

                If inQualifier Then
                    ' at a new qualifier, skip it
                    elementCount += 1
                Else
                    ' at the end of a qualifier, leave it out of the element
                    offset = -1
                End If

            ElseIf Not inQualifier AndAlso delimiter IsNot Nothing _
                AndAlso String.Compare(expression, i, _
                    delimiter, 0, delimiter.Length, ignoreCase) = 0 _
            Then

                ' at the end of a non-qualified section
                ' (i.e. we are at the delimiter), add the current element to the output
                ' array and start the next element after the whole delimiter
                arrayList.Add(expression.Substring(elementCount, i - elementCount + offset))
                elementCount = i + Math.Max(delimiter.Length, 1)
                i = elementCount - 1
                offset = 0


            End If

            ' Nothing happens here if we are in the middle of a qualified element
            ' (i.e. following a qualified and before the next qualifier i.e. inQualifier = true),
            ' just move on to the next character.
            ' This also applies to the middle of a non-delimited element.


        Next

        If elementCount < expression.Length Then
            arrayList.Add(expression.Substring(elementCount, expression.Length - elementCount + offset))
        End If



        ' Transfer the contents of arrayList to the array.
        ReDim result(arrayList.Count - 1)
        arrayList.CopyTo(result)


        arrayList = Nothing

        Return result
    End Function
    ''' <summary>
    ''' Blocks until pending finalizers have run. Errors are ignored.
    ''' </summary>
    Shared Sub ReleaseMemory()
        Try
            ' Force garbage collection.
            GC.Collect()
            ' Wait for all finalizers to complete before continuing.
            GC.WaitForPendingFinalizers()
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' An r by c grid becomes c by r, with transposed(i,j) = arr(j,i). For example, 2x3 becomes
    ''' 3x2.
    ''' </summary>
    Shared Function TransposeMatrix(ByVal arr As String(,)) As String(,)
        Dim transposedArray = New String(arr.GetUpperBound(1), arr.GetUpperBound(0)) {}
        For i As Integer = 0 To arr.GetUpperBound(1)
            For j As Integer = 0 To arr.GetUpperBound(0)
                transposedArray(i, j) = arr(j, i)
            Next
        Next

        Return transposedArray
    End Function
    ''' <summary>
    ''' An empty list gives a 1x1 array holding "EMPTY". The column count comes from the first row,
    ''' so no later row may be longer than it. Shorter rows leave Nothing cells.
    ''' </summary>
    Shared Function listToArray(ByVal tempList As List(Of List(Of String))) As String(,)
        If tempList.Count = 0 Then
            Dim arr(0, 0) As String
            arr(0, 0) = "EMPTY"
            Return arr
        End If
        Dim row As Integer = 0
        Dim col As Integer = 0
        Dim aRow As List(Of String)
        Dim celldata As String

        Dim arr2d(tempList.Count - 1, tempList.FirstOrDefault.Count - 1) As String
        row = 0
        For Each aRow In tempList
            col = 0
            For Each celldata In aRow
                If String.IsNullOrEmpty(celldata) Then celldata = ""
                arr2d(row, col) = celldata
                col += 1
            Next
            row += 1
        Next
        Return arr2d
    End Function

End Class
