' Provides shared helpers that normalise text before strings are compared. Regexes blank out
' non-alphanumerics, digits, non-digits or listed words, collapse runs of spaces, and replace
' nicknames with full names. createregex_synonyms reads the shared nickname list and must run
' before remove_synonyms, which pairs each resulting regex with fullname by index. Also offers a
' delimiter split that respects a quote qualifier, matrix transpose, list-to-array conversion and
' deep copies through DataContractSerializer.
Imports System.Text.RegularExpressions
Imports System.Runtime.Serialization
Imports System.IO

Public Class util
    Public Shared shared_honorific As String()
    Public Shared regex_shared_honorific As Regex
    Public Shared regex_shared_synonyms As New List(Of Regex)
    Public Shared shared_articles As String()
    Public Shared regex_shared_articles As Regex
    Public Shared shared_custom As String()
    Public Shared regex_shared_custom As Regex
    ''' <summary>
    ''' nickname and fullname are parallel: the i-th nickname line is replaced by fullname(i).
    ''' </summary>
    Public Shared nickname As List(Of String)
    Public Shared fullname As List(Of String)
    ''' <summary>
    ''' Takes the executable's folder and removes "\Debug", "\Release" and "\bin" wherever they
    ''' occur, so C:\proj\bin\Debug becomes C:\proj. infilename is appended with no separator, so it
    ''' must start with a backslash.
    ''' </summary>
    Public Shared Function get_my_path(infilename As String) As String
        Dim runpath As String = Path.GetFullPath(".")
        Dim MyPath As String = Application.ExecutablePath
        Dim MyDir As String = Path.GetDirectoryName(MyPath)
        runpath = Replace(MyDir, "\Debug", "")
        runpath = Replace(runpath, "\Release", "")
        runpath = Replace(runpath, "\bin", "")
        If Not String.IsNullOrEmpty(infilename) Then
            runpath = runpath & infilename
        End If
        Return runpath
    End Function
    Public Shared Function remove_punctuation_and_unprintable(instr As String) As String
        Dim cleanstring As String = instr

        ' Every character outside ASCII letters and digits becomes a space, so "O'Neil-Smith"
        ' becomes "O Neil Smith".
        Dim pattern As String = "[^a-zA-Z0-9]"
        Dim rgx = New Regex(pattern, RegexOptions.Compiled)
        cleanstring = rgx.Replace(cleanstring, " ")
        Return cleanstring
    End Function
    Public Shared Function remove_digits(instr As String) As String
        Dim cleanstring As String = instr

        Dim pattern As String = "\d"
        Dim rgx = New Regex(pattern, RegexOptions.Compiled)
        cleanstring = rgx.Replace(cleanstring, " ")
        Return cleanstring
    End Function
    Public Shared Function remove_letters(instr As String) As String
        Dim cleanstring As String = instr

        ' \D replaces every non-digit, spaces included, so "AB 12" becomes "   12".
        Dim pattern As String = "\D"
        Dim rgx = New Regex(pattern, RegexOptions.Compiled)
        cleanstring = rgx.Replace(cleanstring, " ")
        Return cleanstring
    End Function
    ''' <summary>
    ''' Builds one case-insensitive, whole-word alternation regex per nickname line, in list order,
    ''' so regex i lines up with fullname(i).
    ''' </summary>
    Public Shared Sub createregex_synonyms()
        regex_shared_synonyms.Clear()
        Dim pattern As String = ""
        Dim arrstr As String()
        For x = 0 To nickname.Count - 1
            arrstr = Split(nickname.Item(x), ",")
            pattern = ""
            ' The loop stops at Count - 2, so the last comma-separated item is left out. For
            ' example, "Bob, Rob, Robert" gives \bBob\b|\bRob\b.
            For y = 0 To arrstr.Count - 2
                If Not String.IsNullOrEmpty(pattern) Then
                    pattern &= "|"
                End If
                pattern &= "\b" & arrstr(y).Trim & "\b"

            Next

            Dim rgx = New Regex(pattern, RegexOptions.IgnoreCase Or RegexOptions.Compiled)
            regex_shared_synonyms.Add(rgx)
        Next
    End Sub
    Public Shared Function remove_synonyms(instr As String) As String
        Dim pattern As String = ""
        Dim cleanstring As String = instr


        Dim i As Integer = 0
        ' Regexes run in order, and each later one sees the replacements made by earlier ones.
        For Each rgx In regex_shared_synonyms
            cleanstring = rgx.Replace(cleanstring, fullname.Item(i))
            i += 1
        Next
        Return cleanstring
    End Function
    Public Shared Function remove_words_in_arr_from_str(instr As String, reg As Regex) As String
        Dim pattern As String = ""
        Dim cleanstring As String = instr
        If reg IsNot Nothing Then
            cleanstring = reg.Replace(cleanstring, " ")
        End If
        Return cleanstring
    End Function
    ''' <summary>
    ''' Joins the words into a case-insensitive whole-word alternation: {"Mr","Dr"} gives
    ''' \bMr\b|\bDr\b. A Nothing array yields Nothing, which remove_words_in_arr_from_str treats as
    ''' nothing to remove.
    ''' </summary>
    Public Shared Function createregex(inarr As String()) As Regex
        Dim pattern As String = ""
        If inarr IsNot Nothing Then
            For Each w In inarr
                If Not String.IsNullOrEmpty(pattern) Then
                    pattern &= "|"
                End If
                pattern &= "\b" & w & "\b"
            Next
            Dim rgx = New Regex(pattern, RegexOptions.IgnoreCase Or RegexOptions.Compiled)
            Return rgx
        Else
            Return Nothing
        End If
    End Function
    Public Shared Function remove_consecutive_blanks(instr As String) As String
        Dim cleanstring As String = instr
        ' Collapses runs of spaces only; tabs and other whitespace are left as they are.
        Dim pattern As String = " +"
        Dim rgx = New Regex(pattern, RegexOptions.IgnoreCase Or RegexOptions.Compiled)
        cleanstring = rgx.Replace(cleanstring, " ")
        Return cleanstring
    End Function
    ''' <summary>
    ''' Splits on delimiter except inside qualifier pairs, and drops the qualifiers. Trace:
    ''' a,"b,c",d with delimiter "," and qualifier " gives a | b,c | d. A blank qualifier turns
    ''' quoting off.
    ''' </summary>
    Shared Function mySplit(ByVal expression As String, ByVal delimiter As String, ByVal qualifier As String, ByVal ignoreCase As Boolean) As String()

        Dim inString As Boolean
        Dim ignore, i, lenOfdelimiter As Integer
        Dim myAL As New ArrayList()

        If qualifier.Trim() = "" Then qualifier = Nothing


        lenOfdelimiter = 0
        inString = False
        ignore = 0
        For i = 0 To expression.Length - 1

            If Not qualifier Is Nothing AndAlso String.Compare(expression.Substring(i, qualifier.Length), qualifier, ignoreCase) = 0 Then
                inString = Not inString
                If inString = True Then
                    ignore += 1
                Else
                    ' The closing qualifier sets lenOfdelimiter to -1, which trims it from the
                    ' field being cut next.
                    lenOfdelimiter = -1
                End If
            ElseIf inString = False AndAlso Not delimiter Is Nothing AndAlso String.Compare(expression, i, delimiter, 0, delimiter.Length, ignoreCase) = 0 Then
                ' The next field starts after the whole delimiter, however long.
                myAL.Add(expression.Substring(ignore, (i - ignore + lenOfdelimiter)))
                ignore = i + Math.Max(delimiter.Length, 1)
                ' Set to one before the next field's start because Next then adds one.
                i = ignore - 1
                lenOfdelimiter = 0
            End If
        Next i

        ' A trailing delimiter leaves ignore equal to the length, so no empty last field is added.
        If ignore < expression.Length Then myAL.Add(expression.Substring(ignore, expression.Length - ignore + lenOfdelimiter))

        Dim myArray As String()
        myArray = New String(myAL.Count - 1) {}

        myAL.CopyTo(myArray)

        myAL = Nothing

        Return myArray

    End Function
    ''' <summary>
    ''' Forces a full collection, then waits for the finalizers it queued.
    ''' </summary>
    Public Shared Sub ReleaseMemory()
        Try
            GC.Collect()
            GC.WaitForPendingFinalizers()
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Swaps the dimensions: a (2,3) upper-bound array becomes (3,2), with temp(y, x) = arr(x, y).
    ''' </summary>
    Shared Function TransposeMatrix(ByVal arr As String(,)) As String(,)
        Dim x, y As Integer
        Dim temp As String(,)
        temp = New String(arr.GetUpperBound(1), arr.GetUpperBound(0)) {}
        For y = 0 To arr.GetUpperBound(1)
            For x = 0 To arr.GetUpperBound(0)
                temp(y, x) = arr(x, y)
            Next
        Next
        Return temp
    End Function
    ''' <summary>
    ''' Converts rows of strings into a 2-D array with null entries stored as "". An empty list
    ''' gives a 1x1 array holding "EMPTY".
    ''' </summary>
    Shared Function listToArray(ByVal tempList As List(Of List(Of String))) As String(,)
        Dim tt As String(,)
        Dim y, x As Integer
        If tempList.Count = 0 Then
            tt = New String(0, 0) {}
            tt(0, 0) = "EMPTY"
            Return tt
        Else
            x = 0

            ' The column count comes from the first row.
            tt = New String(tempList.Count - 1, tempList.FirstOrDefault.Count - 1) {}
            y = 0
            For Each tl As List(Of String) In tempList
                x = 0
                For Each t As String In tl
                    If String.IsNullOrEmpty(t) Then t = ""
                    tt(y, x) = t
                    x += 1
                Next
                y += 1
            Next
            Return tt
        End If
    End Function

End Class
Public Class my_generic(Of t)

    ''' <summary>
    ''' Copies the list by writing it to memory with DataContractSerializer and reading it back,
    ''' which yields new element objects. t must be serializable by that serializer.
    ''' </summary>
    Public Shared Function deepcopy(ByVal obj As List(Of t)) As List(Of t)
        Dim ms As New MemoryStream
        Dim dcs As New DataContractSerializer(GetType(List(Of t)))
        dcs.WriteObject(ms, obj)
        ' The stream is rewound so ReadObject starts at the beginning of what was written.
        ms.Position = 0
        Return DirectCast(dcs.ReadObject(ms), List(Of t))
    End Function
    Public Shared Function deepcopy_single(ByVal obj As t) As t
        Dim ms As New MemoryStream
        Dim dcs As New DataContractSerializer(GetType(t))
        dcs.WriteObject(ms, obj)
        ms.Position = 0
        Return CType(dcs.ReadObject(ms), t)
    End Function
End Class
