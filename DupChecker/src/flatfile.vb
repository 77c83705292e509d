''' <summary>
''' Loads delimited text files and XML files into either a two-dimensional string array or a
''' DataTable, and checks a text file's field counts before loading. Each text loader reads line by
''' line and skips lines before a 1-based start line. It splits each remaining line with
''' util.mySplit when a text qualifier is given, or with plain Split otherwise. The first kept line
''' fixes the column count and becomes the header, either its own titles or the numbers 1 to n, and
''' CompareStrings drops later lines equal to that header. The XML loaders read the whole file, try
''' DataSet.ReadXml and fall back to walking the root element's children with XmlDocument. Errors
''' caught inside the loaders come back as an array or table marked "ERROR" rather than as
''' exceptions.
''' </summary>
Public Class flatfile

    Private Shared Function getIntegerFirstLineOfFF(ByVal instring As String) As Integer
        If IsNumeric(instring) Then
            Return CInt(instring)
        Else
            Return 1
        End If
    End Function
    ''' <summary>
    ''' Returns True only when every kept line has at least as many fields as the first kept line; a
    ''' missing filename returns False without opening anything.
    ''' </summary>
    Public Shared Function filecheck_ok(ByVal filename As String, ByVal delimiter As String, ByVal textqualifier As Char, ByVal firstLineOfflatFileStartsAt As String) As Boolean
        If String.IsNullOrEmpty(filename) = False Then
            Dim columns As Integer = 0
            Dim results As String()
            Dim line As String
            Dim strmrdr As New System.IO.StreamReader(filename)
            Dim ff As Integer = getIntegerFirstLineOfFF(firstLineOfflatFileStartsAt)
            Dim l As Integer = 0
            Do Until strmrdr.EndOfStream = True
                line = strmrdr.ReadLine()
                l = l + 1
                ' Lines before the start line are read and counted but never split, so they may
                ' have any shape.
                If l < ff Then
                    Continue Do
                End If
                ' A space or null qualifier means a plain Split, here and in the loaders below.
                If textqualifier <> Nothing AndAlso textqualifier <> "" AndAlso textqualifier <> " " Then
                    results = util.mySplit(line, delimiter, textqualifier, True)
                Else
                    results = Split(line, delimiter)
                End If
                If results.Count > 0 Then
                    If columns = 0 Then
                        columns = results.Count
                    End If
                    ' Only short lines fail: with 4 fields on the first kept line, a 3-field line
                    ' returns False while a 5-field line is accepted.
                    If columns > results.Count Then
                        strmrdr.Close()
                        Return False
                    End If
                Else
                    If results.Count <> columns Then
                        strmrdr.Close()
                        Return False
                    End If
                End If
            Loop
            strmrdr.Close()
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Builds a list of rows whose row 0 is always the header, then flattens it with
    ''' util.listToArray. The column count comes from the exact start line, and any later line with
    ''' a different field count is dropped without notice.
    ''' </summary>
    Public Shared Function return_ff_data_array(ByVal filename As String, ByVal hdrhastitles As Boolean, ByVal delimiter As String, ByVal textqualifier As Char, ByVal records As Integer, ByVal firstLineOfflatFileStartsAt As String) As String(,)
        Dim ar As New List(Of List(Of String))
        Dim strmrdr As New System.IO.StreamReader(filename)
        Dim line As String
        Dim results As String()
        Dim i, k As Integer
        Dim ff As Integer = getIntegerFirstLineOfFF(firstLineOfflatFileStartsAt)
        Dim l As Integer = 0
        Dim columns As Integer = 0
        Dim hdrlst As List(Of String) = Nothing
        Try
            Do Until strmrdr.EndOfStream = True
                line = strmrdr.ReadLine()
                l = l + 1
                If l < ff Then
                    Continue Do
                End If

                If textqualifier <> Nothing AndAlso textqualifier <> " " Then
                    results = util.mySplit(line, delimiter, textqualifier, True)
                Else
                    results = Split(line, delimiter)
                End If
                If l = ff Then
                    columns = results.Count
                End If
                If results.Count <> columns Then
                    Continue Do
                End If
                i = i + 1
                ' i counts accepted lines, so i = 1 is the first line with the right field count.
                ' It becomes header titles when hdrhastitles is set, otherwise it only sizes a
                ' numbered header "1", "2", and so on.
                If i = 1 Then
                    Dim x As New List(Of String)
                    For k = 0 To UBound(results, 1)
                        If hdrhastitles Then
                            ' Null fields become empty before Trim, so a header cell that the
                            ' splitter left as Nothing does not throw.
                            If String.IsNullOrEmpty(results(k)) Then
                                results(k) = ""
                            End If
                            x.Add(results(k).Trim())
                        Else
                            x.Add((k + 1).ToString.Trim)
                        End If
                    Next
                    If hdrhastitles = True Then
                        hdrlst = x
                    End If
                    ar.Add(x)
                End If

                ' With titles, the first line was already stored as the header and is not added
                ' again. Without titles, it is also the first data row under the numbered header.
                If Not (hdrhastitles And i = 1) Or i > 1 Then
                    For k = 0 To results.Count - 1
                        If String.IsNullOrEmpty(results(k)) = False Then
                            results(k) = results(k).Trim()
                        Else
                            results(k) = ""
                        End If
                    Next

                    ' A data line that equals the header after trimming is skipped, for example a
                    ' title line repeated inside the file.
                    If hdrhastitles Then
                        If CompareStrings(hdrlst, results) Then
                            Continue Do
                        End If
                    End If
                    ar.Add(results.ToList)
                End If
                ' records = 0 means no limit. With titles and records = 5, i reaches 6 after five
                ' data rows and the loop stops. Without titles, the first line is data too, so six
                ' rows are kept.
                If records <> 0 And i > records Then
                    Exit Do
                End If
                results = Nothing
                results = Nothing
                ' Every 10000 accepted lines a full collection is forced, to bound memory while
                ' large files load.
                If i Mod 10000 = 0 Then
                    GC.Collect()
                    GC.WaitForPendingFinalizers()
                End If
            Loop
            strmrdr.Close()
            Dim listarray As String(,) = util.listToArray(ar)
            ar.Clear()
            ar = Nothing
            Return listarray
        Catch ex As Exception
            strmrdr.Close()
            ' The error array is one row by three columns: "ERROR" in cell (0,0) and the message
            ' in (0,1).
            Dim errArray(0, 2) As String
            errArray(0, 0) = "ERROR"
            errArray(0, 1) = "ERROR: " & ex.Message
            Return errArray
        End Try

    End Function
    ''' <summary>
    ''' Compares trimmed values position by position over v1's length, so v2 must have at least as
    ''' many items. In the loaders both come from lines with the same field count. An empty v1
    ''' returns True.
    ''' </summary>
    Public Shared Function CompareStrings(ByVal v1 As List(Of String), ByVal v2 As String()) As Boolean
        If v1 Is Nothing Then
            Return False
        ElseIf v2 Is Nothing Then
            Return False
        Else
            For i As Integer = 0 To v1.Count - 1
                If Not v1(i).Trim = v2(i).Trim Then
                    Return False
                End If
            Next
        End If
        Return True
    End Function
    ''' <summary>
    ''' Follows the same line-selection rules as return_ff_data_array but fills a DataTable named
    ''' "flatfile".
    ''' </summary>
    Public Shared Function return_ff_data(ByVal filename As String, ByVal hdrhastitles As Boolean, ByVal delimiter As String, ByVal textqualifier As Char, ByVal records As Integer, ByVal firstLineOfflatFileStartsAt As String) As DataTable
        Dim dt As New DataTable
        dt.TableName = "flatfile"
        Dim strmrdr As New System.IO.StreamReader(filename)
        Dim line As String
        Dim results As String()
        Dim ff As Integer = getIntegerFirstLineOfFF(firstLineOfflatFileStartsAt)
        Dim l As Integer = 0
        Dim i, k As Integer
        Dim tmplst As New List(Of String)
        Dim columns As Integer = 0
        Try
            Do Until strmrdr.EndOfStream = True
                line = strmrdr.ReadLine()
                l = l + 1
                If l < ff Then
                    Continue Do
                End If

                If textqualifier <> Nothing AndAlso textqualifier <> " " Then
                    results = util.mySplit(line, delimiter, textqualifier, True)
                Else
                    results = Split(line, delimiter)
                End If
                If l = ff Then
                    columns = results.Count
                End If
                If results.Count <> columns Then
                    Continue Do
                End If
                i = i + 1
                If i = 1 Then
                    For k = 0 To UBound(results, 1)
                        If hdrhastitles Then
                            ' Columns take the raw header text here, untrimmed. Two equal titles
                            ' make Columns.Add throw, and the Catch then returns the error table.
                            Dim col As New DataColumn(results(k))
                            dt.Columns.Add(col)
                            tmplst.Add(results(k))
                        Else
                            Dim col As New DataColumn((k + 1).ToString.Trim())
                            dt.Columns.Add(col)
                        End If
                    Next
                End If
                If Not (hdrhastitles And i = 1) Or i > 1 Then
                    For k = 0 To results.Count - 1
                        results(k) = results(k).Trim()
                    Next
                    If hdrhastitles Then
                        ' tmplst holds the untrimmed titles, but CompareStrings trims both sides,
                        ' so header repeats are still found.
                        If CompareStrings(tmplst, results) Then
                            Continue Do
                        End If
                    End If
                    ' Each accepted line becomes one row, its fields filling the columns in order.
                    dt.Rows.Add(results)
                End If
                ' The limit works exactly as in return_ff_data_array.
                If records <> 0 And i > records Then
                    Exit Do
                End If
                results = Nothing
                results = Nothing
                If i Mod 10000 = 0 Then
                    GC.Collect()
                    GC.WaitForPendingFinalizers()
                End If
            Loop
            strmrdr.Close()
        Catch ex As Exception
            strmrdr.Close()
            ' The error table has one column named "ERROR" and one row with the message.
            Dim t = New DataTable("ERROR")
            t.Columns.Add("ERROR")
            Dim mesage As New List(Of String)
            mesage.Add("ERROR: " & ex.Message)
            t.Rows.Add(mesage.ToArray)
            Return t
        End Try
        Return dt
    End Function
    ''' <summary>
    ''' Returns a (rows + 1) by (columns + 1) array with column names in row 0. A file with no data
    ''' rows gives a 1×1 "EMPTY" array, and a missing file gives a 1×2 "ERROR" array.
    ''' </summary>
    Public Shared Function return_xml_data_array(ByVal filename As String, ByVal numberofrows As Integer) As String(,)
        If IO.File.Exists(filename) Then
            Dim r As New System.IO.StreamReader(filename)
            Dim content As String = r.ReadToEnd
            r.Close()
            Dim strmRdr As New System.IO.StringReader(content)
            Dim lst As New List(Of List(Of String))
            Dim q(,) As String
            Dim dt As New DataTable
            Dim tn As String
            Try
                ' If ReadXml yields no table, Tables(0) throws as well, so the XmlDocument
                ' fallback also covers that case.
                Dim ds1 As New DataSet
                ds1.ReadXml(strmRdr)
                dt = ds1.Tables(0)
            Catch ex As Exception
                Try
                    Dim iXmlDoc As New Xml.XmlDocument
                    ' With no resolver, external entities and DTDs are not fetched while loading.
                    iXmlDoc.XmlResolver = Nothing
                    iXmlDoc.LoadXml(content)
                    Dim row As Integer = 0
                    ' Each child of the root element is one row. Column names come from the first
                    ' row's children only, so a later row with more children makes Rows.Add throw
                    ' into the inner Catch.
                    For Each xnode As Xml.XmlNode In iXmlDoc.DocumentElement.ChildNodes
                        If row = 0 Then
                            For Each nmd As Xml.XmlNode In xnode
                                dt.Columns.Add(nmd.Name)
                            Next
                        End If
                        Dim itmlst As New List(Of String)
                        For Each n As Xml.XmlNode In xnode
                            itmlst.Add(n.InnerText)
                        Next
                        dt.Rows.Add(itmlst.ToArray)
                        row = row + 1
                    Next
                Catch ex1 As Exception
                    Dim err(0, 1) As String
                    err(0, 0) = "ERROR"
                    err(0, 1) = ex1.Message
                    Return err
                End Try
            End Try
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                If numberofrows = 0 Then
                    ' VB array bounds are upper indexes. Three rows and two columns give q(3,2), a
                    ' 4×3 array: row 0 holds names, rows 1 to 3 hold data, and the last column
                    ' stays Nothing.
                    ReDim q(dt.Rows.Count, dt.Columns.Count)
                Else
                    ReDim q(Math.Min(numberofrows, dt.Rows.Count), dt.Columns.Count)
                End If

                Dim c As Integer = 0
                For Each col As DataColumn In dt.Columns
                    q(0, c) = col.ColumnName
                    c = c + 1
                Next
                Dim r1 As Integer = 1
                For Each row As DataRow In dt.Rows
                    For c = 0 To dt.Columns.Count - 1
                        q(r1, c) = row(c).ToString
                    Next
                    r1 = r1 + 1
                    ' With numberofrows = 2, the array is q(2,2). After rows 1 and 2 are filled,
                    ' r1 becomes 3 and the loop stops before writing out of bounds.
                    If numberofrows <> 0 AndAlso r1 > numberofrows Then
                        Exit For
                    End If
                Next
                dt = Nothing
                Return q
            End If
            ' XML that parses but holds no rows is reported as "EMPTY", separate from errors.
            Dim errr(0, 0) As String
            errr(0, 0) = "EMPTY"
            Return errr
        End If
        Dim err1(0, 1) As String
        err1(0, 0) = "ERROR"
        err1(0, 1) = "File does not exist or can not be opened"
        Return err1
    End Function
    ''' <summary>
    ''' Parses the XML the same way as return_xml_data_array but returns the DataTable itself.
    ''' Errors come back as a one-column table named "ERROR".
    ''' </summary>
    Public Shared Function return_xml_data(ByVal filename As String, ByVal numberofrows As Integer) As DataTable
        If IO.File.Exists(filename) Then
            Dim r As New System.IO.StreamReader(filename)
            Dim content As String = r.ReadToEnd
            r.Close()
            Dim strmRdr As New System.IO.StringReader(content)
            Dim dt As New DataTable
            Dim tn As String
            Try
                Dim ds1 As New DataSet
                ds1.ReadXml(strmRdr)
                dt = ds1.Tables(0)
            Catch ex As Exception
                Try
                    Dim iXmlDoc As New Xml.XmlDocument
                    iXmlDoc.XmlResolver = Nothing
                    iXmlDoc.LoadXml(content)
                    Dim row As Integer = 0
                    For Each xnode As Xml.XmlNode In iXmlDoc.DocumentElement.ChildNodes
                        If row = 0 Then
                            For Each nmd As Xml.XmlNode In xnode
                                dt.Columns.Add(nmd.Name)
                            Next
                        End If
                        Dim itmlst As New List(Of String)
                        For Each n As Xml.XmlNode In xnode
                            itmlst.Add(n.InnerText)
                        Next
                        dt.Rows.Add(itmlst.ToArray)
                        row = row + 1
                    Next
                Catch ex1 As Exception
                    Dim dt1 = New DataTable("ERROR")
                    dt1.Columns.Add("ERROR")
                    Dim message As New List(Of String)
                    message.Add(ex1.Message.ToString)
                    dt1.Rows.Add(message.ToArray)
                    Return dt1
                End Try
            End Try
            ' A row limit copies only column names and types into a new table and imports rows
            ' until the limit. With numberofrows = 2, rows 1 and 2 are imported and the loop
            ' stops.
            If numberofrows <> 0 Then
                Dim temptable As New DataTable
                For Each ct As DataColumn In dt.Columns
                    Dim dc As New DataColumn
                    dc.ColumnName = ct.ColumnName
                    dc.DataType = ct.DataType
                    temptable.Columns.Add(dc)
                Next

                Dim row As Integer = 0
                For Each rows As DataRow In dt.Rows
                    temptable.ImportRow(rows)
                    row = row + 1
                    If row >= numberofrows Then
                        Exit For
                    End If
                Next
                Return temptable
            Else
                Return dt
            End If
        End If
        ' A missing file gives the same error-table shape as a parse failure, so callers can check
        ' the table name alone.
        Dim t = New DataTable("ERROR")
        t.Columns.Add("ERROR")
        Dim mesage As New List(Of String)
        mesage.Add("File Does Not Exist!")
        t.Rows.Add(mesage.ToArray)
        Return t
    End Function
End Class
