' Reads delimited flat files and XML files into either a two-dimensional string grid or a
' DataTable, and checks whether a flat file's lines keep a steady field count. The flat-file
' readers share one path: the start line comes from getIntegerFirstLineOfFF, and each line from
' there on is split by util.mySplit when a text qualifier is given, or by Split otherwise. Lines
' whose field count differs from the first line read are skipped, the first counted line supplies
' the headings (titles, or numbers 1..n), and repeats of the title row are dropped. The XML
' readers load the whole file, try DataSet.ReadXml first, and fall back to walking an XmlDocument.
' Parse failures come back as a small "ERROR" grid or table rather than as an exception.
Option Strict On
Imports System.IO

Public Class flatfile

    ''' <summary>
    ''' A numeric string is converted with CInt, so "3" gives 3. Anything else, including an empty
    ''' string, gives 1, which means reading starts at the first physical line.
    ''' </summary>
    Private Shared Function getIntegerFirstLineOfFF(ByVal instring As String) As Integer
        If IsNumeric(instring) Then
            Return CInt(instring)
        End If
        Return 1
    End Function
    ''' <summary>
    ''' Returns False for an empty filename or when a later line has fewer fields than the first
    ''' line read. Lines with more fields still pass, so a first line of 4 fields followed by a
    ''' 3-field line fails, while a following 5-field line does not.
    ''' </summary>
    Public Shared Function filecheck_ok(ByVal filename As String, ByVal delimiter As String, ByVal textqualifier As Char, ByVal firstLineOfflatFileStartsAt As String) As Boolean
        If String.IsNullOrEmpty(filename) Then
            Return False
        End If


        Dim intNumberOfColumns As Integer = 0

        ' The reader is opened outside any Try, so a missing or locked file throws to the caller
        ' instead of producing False.
        Dim str As New StreamReader(filename)
        Dim intLineNumberToStartReading As Integer = getIntegerFirstLineOfFF(firstLineOfflatFileStartsAt)
        Dim lnedata As String
        Dim linedatadata() As String
        Dim ints As Integer = 0
        While str.EndOfStream = False
            lnedata = str.ReadLine
            ints = ints + 1
            If ints >= intLineNumberToStartReading Then
                If textqualifier <> Nothing AndAlso textqualifier <> "" AndAlso textqualifier <> " " Then
                    linedatadata = util.mySplit(lnedata, delimiter, textqualifier, True)
                Else
                    linedatadata = Split(lnedata, delimiter)
                End If
                If linedatadata.Count > 0 Then
                    ' The expected column count is fixed once, by the first split line at or after
                    ' the start line.
                    If intNumberOfColumns = 0 Then
                        intNumberOfColumns = linedatadata.Count
                    End If
                    If intNumberOfColumns > linedatadata.Count Then
                        str.Close()
                        Return False
                    End If
                Else
                    If linedatadata.Count <> intNumberOfColumns Then
                        str.Close()
                        Return False
                    End If
                End If
            End If
        End While

        str.Close()

        Return True
    End Function
    ''' <summary>
    ''' Builds the rows as lists of strings and hands them, header row first, to util.listToArray.
    ''' Row 0 holds the trimmed titles, or "1".."n" when hdrhastitles is False. A records value of 0
    ''' means no limit.
    ''' </summary>
    Public Shared Function return_ff_data_array(ByVal filename As String, ByVal hdrhastitles As Boolean, ByVal delimiter As String, ByVal textqualifier As Char, ByVal records As Integer, ByVal firstLineOfflatFileStartsAt As String) As String(,)
        Dim lnedata As String
        ' As in filecheck_ok, opening happens before the Try, so only errors raised while reading
        ' or converting become the "ERROR" grid.
        Dim str As New StreamReader(filename)
        Dim intLineNumberToStartReading As Integer = getIntegerFirstLineOfFF(firstLineOfflatFileStartsAt)
        Dim counted_lines As Integer
        Dim linedatadata() As String
        Dim rows As New List(Of List(Of String))
        Dim line_number As Integer = 0
        Dim numbercolumns As Integer = 0
        Dim cFieldnames As List(Of String) = Nothing
        Try
            While str.EndOfStream = False
                lnedata = str.ReadLine
                line_number = line_number + 1
                If line_number >= intLineNumberToStartReading Then
                    ' As in filecheck_ok, no qualifier (Nothing) or a space means a plain Split.
                    If textqualifier <> Nothing AndAlso textqualifier <> " "c Then
                        linedatadata = util.mySplit(lnedata, delimiter, textqualifier, True)
                    Else
                        linedatadata = Split(lnedata, delimiter)
                    End If
                    ' numbercolumns is taken from the start line itself. Later lines with any
                    ' other field count are silently skipped and are not counted toward records.
                    If line_number = intLineNumberToStartReading Then
                        numbercolumns = linedatadata.Count
                    End If

                    If linedatadata.Count() = numbercolumns Then
                        counted_lines = counted_lines + 1
                        ' counted_lines includes the header line, so with titles the first data
                        ' line is counted as 2.
                        If counted_lines = 1 Then
                            Dim cl As New List(Of String)
                            ' Without titles, the first line produces a numbered heading row here
                            ' and is then also added as the first data row by the block below.
                            For j As Integer = 0 To UBound(linedatadata)
                                If hdrhastitles = True Then
                                    If String.IsNullOrEmpty(linedatadata(j)) = True Then
                                        linedatadata(j) = ""
                                    End If
                                    cl.Add(linedatadata(j).Trim)
                                Else
                                    cl.Add((j + 1).ToString.Trim)
                                End If
                            Next
                            If hdrhastitles = True Then
                                cFieldnames = cl
                            End If

                            rows.Add(cl)
                        End If

                        ' Example with records = 2: with titles, lines counted 2 and 3 are added,
                        ' and the exit follows the third count, giving 2 data rows. Without
                        ' titles, counts 1 to 3 are all added before the exit, giving 3 data rows.
                        If (hdrhastitles = True And counted_lines > 1) Or (hdrhastitles = False And counted_lines >= 1) Then

                            For g As Integer = 0 To linedatadata.Count - 1
                                ' Empty or Nothing fields become "", so every cell in the grid is
                                ' a string.
                                If String.IsNullOrEmpty(linedatadata(g)) = False Then
                                    linedatadata(g) = linedatadata(g).Trim
                                Else
                                    linedatadata(g) = ""
                                End If

                            Next
                            If hdrhastitles = True Then
                                ' Data lines that repeat the title row are dropped. counted_lines has
                                ' already been incremented, so each repeat still counts toward records.
                                If CompareStrings(cFieldnames, linedatadata) = True Then
                                    Continue While
                                End If
                            End If
                            rows.Add(linedatadata.ToList)
                        End If
                        ' The check runs after the row is added, so the line that pushes
                        ' counted_lines past records is still kept.
                        If records <> 0 And counted_lines > records Then
                            Exit While
                        End If
                        linedatadata = Nothing

                        linedatadata = Nothing

                        ' Every 10000 counted lines a full collection is forced, and the loop
                        ' waits for finalizers before going on.
                        If counted_lines Mod 10000 = 0 Then
                            GC.Collect()
                            GC.WaitForPendingFinalizers()
                        End If

                    End If
                End If
            End While

            str.Close()

            Dim aray As String(,) = util.listToArray(rows)

            rows.Clear()
            rows = Nothing
            Return aray
        Catch ex As Exception
            str.Close()
            ' The error grid is 1 by 3, with "ERROR" at (0,0), the prefixed message at (0,1), and
            ' (0,2) left Nothing. Callers can test cell (0,0).
            Dim tstr(0, 2) As String
            tstr(0, 0) = "ERROR"
            tstr(0, 1) = "ERROR: " + ex.Message
            Return tstr
        End Try
    End Function
    ''' <summary>
    ''' Checks position by position, with both sides trimmed, and only over v1's length, so extra
    ''' elements in v2 are ignored. An empty v1 returns True. The callers only pass lines already
    ''' filtered to the header's field count.
    ''' </summary>
    Public Shared Function CompareStrings(ByVal v1 As List(Of String), ByVal v2 As String()) As Boolean
        If v1 Is Nothing Then Return False
        If v2 Is Nothing Then Return False
        For i As Integer = 0 To v1.Count - 1
            If v1(i).Trim <> v2(i).Trim Then
                Return False
            End If
        Next
        Return True
    End Function
    ''' <summary>
    ''' Uses the same line selection, header and records rules as return_ff_data_array, but fills a
    ''' DataTable named "flatfile" whose columns all hold strings.
    ''' </summary>
    Public Shared Function return_ff_data(ByVal filename As String, ByVal hdrhastitles As Boolean, ByVal delimiter As String, ByVal textqualifier As Char, ByVal records As Integer, ByVal firstLineOfflatFileStartsAt As String) As DataTable
        Dim dbt As New DataTable
        dbt.TableName = "flatfile"

        Dim str As New StreamReader(filename)
        Dim intLineNumberToStartReading As Integer = getIntegerFirstLineOfFF(firstLineOfflatFileStartsAt)
        Dim i As Integer
        Dim linedata As String
        Dim linedatadata() As String
        Dim ints As Integer = 0
        Dim cFieldnames As New List(Of String)
        Dim numbercolumns As Integer = 0
        Try
            While str.EndOfStream = False
                linedata = str.ReadLine
                ints = ints + 1
                If ints >= intLineNumberToStartReading Then
                    If textqualifier <> Nothing AndAlso textqualifier <> " "c Then
                        linedatadata = util.mySplit(linedata, delimiter, textqualifier, True)
                    Else
                        linedatadata = Split(linedata, delimiter)
                    End If

                    If ints = intLineNumberToStartReading Then
                        numbercolumns = linedatadata.Count
                    End If
                    If linedatadata.Count() = numbercolumns Then
                        i = i + 1
                        If i = 1 Then
                            For j As Integer = 0 To UBound(linedatadata)
                                If hdrhastitles = True Then
                                    ' Column names are taken untrimmed, while data fields are
                                    ' trimmed below. The title comparison still matches because
                                    ' CompareStrings trims both sides. A repeated title raises a
                                    ' duplicate-name exception, which ends up in the error table.
                                    Dim col As New DataColumn(linedatadata(j))
                                    dbt.Columns.Add(col)
                                    ' cFieldnames stays empty without titles, and CompareStrings
                                    ' then returns True for an empty list. The comparison is only
                                    ' made when hdrhastitles is True.
                                    cFieldnames.Add(linedatadata(j))
                                Else
                                    Dim col As New DataColumn((j + 1).ToString.Trim)
                                    dbt.Columns.Add(col)
                                End If
                            Next
                        End If
                        If (hdrhastitles = True And i > 1) Or (hdrhastitles = False And i >= 1) Then

                            For j As Integer = 0 To linedatadata.Count - 1
                                linedatadata(j) = linedatadata(j).Trim
                            Next
                            If hdrhastitles = True Then
                                If CompareStrings(cFieldnames, linedatadata) = True Then
                                    Continue While
                                End If
                            End If
                            ' Passing the string array fills the columns by position, and the
                            ' count already equals numbercolumns.
                            dbt.Rows.Add(linedatadata)
                        End If
                        If records <> 0 And i > records Then
                            Exit While
                        End If
                        linedatadata = Nothing
                        linedatadata = Nothing
                        ' Same forced collection every 10000 counted lines as in the array
                        ' version.
                        If i Mod 10000 = 0 Then
                            GC.Collect()
                            GC.WaitForPendingFinalizers()
                        End If
                    End If
                End If
            End While
            str.Close()
        Catch ex As Exception
            str.Close()
            ' The error result is a table named "ERROR" with one "ERROR" column and one row
            ' holding "ERROR: " plus the message.
            Dim dbterror As New DataTable("ERROR")
            dbterror.Columns.Add("ERROR")
            Dim error_values As New List(Of String)
            error_values.Add("ERROR: " + ex.Message)
            dbterror.Rows.Add(error_values.ToArray)
            Return dbterror
        End Try
        Return dbt
    End Function
    ''' <summary>
    ''' ReDim takes upper bounds, so the grid has one more row than the data for the headings and
    ''' one more column than the table, and that last column stays Nothing. Row 0 holds column names
    ''' and rows 1 onward hold values as strings.
    ''' </summary>
    Public Shared Function return_xml_data_array(ByVal filename As String, ByVal numberofrows As Integer) As String(,)
        If File.Exists(filename) Then
            Dim s As New StreamReader(filename)
            Dim content As String = s.ReadToEnd
            s.Close()
            ' The whole file is read into a string first, so the fallback parser can load the same
            ' content again.
            Dim content_reader As New StringReader(content)


            Dim data As New List(Of List(Of String))
            Dim dt As DataTable = New DataTable
            Try
                Dim ds = New DataSet
                Dim xtr As New Xml.XmlTextReader(content_reader)
                xtr.WhitespaceHandling = Xml.WhitespaceHandling.Significant
                ' Clearing the resolver stops external DTDs and entities from being fetched during
                ' parsing.
                xtr.XmlResolver = Nothing
                ds.ReadXml(xtr)
                ' Only the first table inferred by ReadXml is used. If none is inferred, Tables(0)
                ' throws, and control moves to the XmlDocument fallback.
                dt = ds.Tables(0)
            Catch ex As Exception
                Try
                    Dim doc As New System.Xml.XmlDocument
                    doc.XmlResolver = Nothing
                    doc.LoadXml(content)
                    Dim a_int As Integer = 0
                    ' In the fallback each child of the root element is a row, and its children
                    ' are fields. Column names come only from the first row, and later rows are
                    ' added by position. A row with more fields than columns throws, and that is
                    ' returned as the error grid.
                    For Each _rown As Xml.XmlNode In doc.DocumentElement.ChildNodes
                        If a_int = 0 Then
                            For Each field As Xml.XmlNode In _rown
                                dt.Columns.Add(field.Name)
                            Next
                        End If
                        Dim field_values As New List(Of String)
                        For Each field As Xml.XmlNode In _rown
                            field_values.Add(field.InnerText)
                        Next
                        dt.Rows.Add(field_values.ToArray)
                        a_int = a_int + 1
                    Next
                Catch ex2 As Exception
                    ' This 1 by 2 grid holds "ERROR" and the raw parser message, with no prefix.
                    Dim arr1(0, 1) As String
                    arr1(0, 0) = "ERROR"
                    arr1(0, 1) = ex2.Message
                    Return arr1
                End Try
            End Try

            ' A table with no rows yields a single "EMPTY" cell rather than a heading-only grid.
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                Dim arr2 As String(,)
                If numberofrows = 0 Then
                    ReDim arr2(dt.Rows.Count, dt.Columns.Count)
                Else
                    ' With a limit N the grid has N+1 rows, or one more than the table's rows when it
                    ' has fewer, so no row stays Nothing.
                    ReDim arr2(Math.Min(numberofrows, dt.Rows.Count), dt.Columns.Count)
                End If
                Dim col_index As Integer = 0
                For Each col As DataColumn In dt.Columns
                    arr2(0, col_index) = col.ColumnName
                    col_index = col_index + 1
                Next
                Dim row_index As Integer = 1
                For Each row2 As DataRow In dt.Rows
                    For col_index = 0 To dt.Columns.Count - 1
                        arr2(row_index, col_index) = row2.Item(col_index).ToString
                    Next
                    row_index = row_index + 1
                    ' Example with numberofrows = 2: after the second data row row_index is 3,
                    ' which is greater than 2, so the loop stops with rows 1 and 2 filled.
                    If numberofrows <> 0 AndAlso row_index > numberofrows Then
                        Exit For
                    End If
                Next
                dt = Nothing
                Return arr2

            Else
                Dim arr1(0, 0) As String
                arr1(0, 0) = "EMPTY"
                Return arr1
            End If
        Else
            ' Unlike the flat-file readers, a missing file is reported as a grid here instead of
            ' an exception.
            Dim arr1(0, 1) As String
            arr1(0, 0) = "ERROR"
            arr1(0, 1) = "File does not exist or can not be opened"
            Return arr1
        End If
    End Function
    ''' <summary>
    ''' Parses the same way as return_xml_data_array and returns the table itself. When numberofrows
    ''' is nonzero, only the first numberofrows rows are copied into a new table with the same
    ''' column names and types.
    ''' </summary>
    Public Shared Function return_xml_data(ByVal filename As String, ByVal numberofrows As Integer) As DataTable
        If File.Exists(filename) Then
            Dim s As New StreamReader(filename)
            Dim content As String = s.ReadToEnd
            s.Close()
            Dim content_reader As New StringReader(content)
            Dim dt As New DataTable
            Try
                Dim ds = New DataSet
                Dim xtr As New Xml.XmlTextReader(content_reader)
                xtr.WhitespaceHandling = Xml.WhitespaceHandling.Significant
                xtr.XmlResolver = Nothing
                ds.ReadXml(xtr)
                dt = ds.Tables(0)
            Catch ex As Exception
                Try
                    Dim doc As New System.Xml.XmlDocument()
                    doc.XmlResolver = Nothing
                    doc.LoadXml(content)
                    Dim a_int As Integer = 0
                    For Each _rown As Xml.XmlNode In doc.DocumentElement.ChildNodes
                        If a_int = 0 Then
                            For Each field As Xml.XmlNode In _rown
                                dt.Columns.Add(field.Name)
                            Next
                        End If
                        Dim field_values As New List(Of String)
                        For Each field As Xml.XmlNode In _rown
                            field_values.Add(field.InnerText)
                        Next
                        dt.Rows.Add(field_values.ToArray)
                        a_int = a_int + 1
                    Next
                Catch ex2 As Exception
                    ' Parse failure yields a table named "ERROR" whose single cell holds the raw
                    ' exception message.
                    Dim dbterror As New DataTable("ERROR")
                    dbterror.Columns.Add("ERROR")
                    Dim error_values As New List(Of String)
                    error_values.Add(ex2.Message.ToString)
                    dbterror.Rows.Add(error_values.ToArray)
                    Return dbterror
                End Try
            End Try

            ' A value of 0 returns the parsed table unchanged, whether it came from
            ' DataSet.ReadXml or from the fallback.
            If numberofrows <> 0 Then
                Dim er As New DataTable
                For Each y As DataColumn In dt.Columns
                    Dim h As New DataColumn
                    h.ColumnName = y.ColumnName
                    h.DataType = y.DataType
                    er.Columns.Add(h)
                Next
                Dim cr As Integer = 0
                For Each x As DataRow In dt.Rows
                    ' ImportRow matches columns by name and copies values and row state, which is
                    ' why the schema is rebuilt before this loop.
                    er.ImportRow(x)
                    cr = cr + 1
                    ' numberofrows = 10 returns 10 rows.
                    If cr >= numberofrows Then
                        Exit For
                    End If
                Next
                Return er

            Else
                Return dt
            End If
        Else
            ' A missing file gives the same one-cell "ERROR" table shape as a parse failure, so
            ' callers can check the table name.
            Dim dbterror As New DataTable("ERROR")
            dbterror.Columns.Add("ERROR")
            Dim error_values As New List(Of String)
            error_values.Add("File Does Not Exist!")
            dbterror.Rows.Add(error_values.ToArray)
            Return dbterror
        End If
    End Function

End Class
