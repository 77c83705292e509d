' Reads Excel files through Excel automation: it lists a workbook's sheet names, finds a sheet's
' last used column, and loads a block of columns into a DataTable or a string grid, with a helper
' that builds an OLE DB connection string. Each reading method starts its own Excel instance with
' screen updating off, opens the file, reads, closes without saving, quits Excel and releases its
' COM references through releaseObject. return_excel_columns yields a "1:N" text that
' return_excel_data and return_excel_data_array take as their range argument. The two background
' wrappers run a reader on a pool thread while the calling thread animates a progress bar and
' waits. Failures come back as data, not exceptions: marker lines, an ERROR table, an Error cell
' or an empty string.
Imports System.Data.OleDb
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports excel = Microsoft.Office.Interop.Excel

Public Class seltevan_excel
    ''' <summary>
    ''' Signatures match return_excel_workbooks and return_excel_columns, so BeginInvoke/EndInvoke
    ''' can run them on a thread-pool thread.
    ''' </summary>
    Private Delegate Function return_excel_workbooks_del(ByVal excel_filename As String) As List(Of String)
    Private Delegate Function return_excel_columns_del(ByVal excel_filename As String, ByVal workbook As String) As String
    ''' <summary>
    ''' Returns "" for any extension other than the two matched, so callers can treat an empty
    ''' result as an unsupported file type.
    ''' </summary>
    Public Shared Function getExcelOledbConString(ByVal excelFilename As String, Optional ByVal headerHasTitles As Boolean = False) As String

        ' Both templates carry the placeholder "XLS" as their data source, which is swapped for
        ' the file name; HDR says whether the first row holds column names and IMEX=1 makes the
        ' provider read mixed-type columns as text.
        Dim xls_conString As String = "Provider=Microsoft.Jet.OLEDB.4.0;" & "Data Source=XLS;" & "Extended Properties=""Excel 8.0;HDR=Yes;IMEX=1"""
        Dim xlsx_conString As String = "Provider=Microsoft.ACE.OLEDB.12.0;" & "Data Source=XLS;" & "Extended Properties=""Excel 12.0 Xml;HDR=YES;IMEX=1"""

        Dim xlcon As String = Nothing
        Dim fileName As String = Nothing
        fileName = excelFilename
        ' select correct con string based on extension
        Select Case System.IO.Path.GetExtension(fileName)
            Case ".xls"
                ' The placeholder appears only in the Data Source part of each template, so this
                ' one Replace sets the file path.
                xlcon = xls_conString.Replace("XLS", fileName)
                If headerHasTitles = False Then
                    ' Each template spells the HDR value in its own case ("Yes" or "YES"), so each
                    ' branch replaces the exact casing to turn header use off.
                    xlcon = xlcon.Replace("Yes", "No")
                End If
            Case ".xlsx"
                xlcon = xlsx_conString.Replace("XLS", fileName)
                If headerHasTitles = False Then
                    xlcon = xlcon.Replace("YES", "NO")
                End If
            Case Else
                xlcon = ""
        End Select
        getExcelOledbConString = xlcon
    End Function

    ''' <summary>
    ''' Returns the sheet names in workbook order; on failure the list instead starts with the
    ''' "****ERROR OPENING WORKBOOK*****" line, so callers must check the first entry before
    ''' treating the items as names.
    ''' </summary>
    Public Shared Function return_excel_workbooks(ByVal excel_filename As String) As List(Of String)
        Dim workbooks As New List(Of String)
        Dim xl As excel.ApplicationClass = Nothing
        Try

            ' Each call owns its Excel instance; nothing is shared between calls, so every path
            ' must quit it and release it.
            xl = New excel.ApplicationClass
            xl.ScreenUpdating = False
            Dim x_wb As excel.Workbook

            Dim read_only As Object
            read_only = True
            Dim ignore_read_only_recommended As Object
            ignore_read_only_recommended = True

            ' Opening read-only and skipping the read-only prompt keeps Excel from stopping on a
            ' dialog while nothing is visible.
            x_wb = xl.Workbooks.Open(excel_filename, ReadOnly:=read_only, IgnoreReadOnlyRecommended:=ignore_read_only_recommended)
            Dim y As Integer = x_wb.Worksheets.Count
            ' Excel collections are one-based, hence the loop from 1 to Count inclusive.
            For x As Integer = 1 To y
                workbooks.Add(CType(x_wb.Worksheets(x), excel.Worksheet).Name)
            Next
            x_wb.Close(False)
            releaseObject(x_wb)
            xl.Quit()
            releaseObject(xl)
            Return workbooks

        Catch ex As Exception
            ' Excel quits on a failure too, closing the workbook it may hold.
            If xl IsNot Nothing Then xl.Quit()
            ' releaseObject swallows its own errors, so this runs even when xl was never created.
            releaseObject(xl)
            ' After this marker come the exception message, one line per stack frame and the inner
            ' exception's message if any, all in the same list as ordinary names would be.
            workbooks.Add("****ERROR OPENING WORKBOOK*****")
            workbooks.Add(ex.Message)
            Dim st As New StackTrace(ex, True)
            If st IsNot Nothing Then
                Try
                    ' Every frame line starts with the last five characters of the whole
                    ' stack-trace text.
                    Dim c As String = Right(st.ToString, 5)
                    Dim meth As String = ""
                    Dim i As Integer = 0
                    For Each frame In st.GetFrames
                        i = i + 1
                        workbooks.Add(c & "- " & frame.GetMethod().ReflectedType.ToString & " " & frame.GetMethod().Name)
                    Next
                Catch ex3 As Exception
                End Try
            End If
            If ex.InnerException IsNot Nothing Then
                If ex.InnerException.Message IsNot Nothing Then
                    workbooks.Add(ex.InnerException.Message)
                End If
            End If
            Return workbooks
        End Try
    End Function

    ''' <summary>
    ''' Blocks the calling thread until the read finishes; the result reaches the caller only
    ''' through the ByRef workbooks argument.
    ''' </summary>
    Public Shared Sub return_excel_workbooks_background(ByVal excel_filename As String, ByRef workbooks As List(Of String), ByRef TSP As ToolStripProgressBar)
        Dim d As New return_excel_workbooks_del(AddressOf return_excel_workbooks)
        ' No callback is passed; completion is detected by polling IsCompleted below.
        Dim Callink As System.IAsyncResult = d.BeginInvoke(excel_filename, Nothing, Nothing)
        TSP.Minimum = 0
        TSP.Maximum = 100
        TSP.Value = 0
        Dim lst As New List(Of String)
        ' Every 120 ms the bar moves up 10; from 90 it reaches 100, and the next pass resets it to
        ' 0 and then shows 10, so it cycles for as long as Excel works.
        While Not Callink.IsCompleted
            Threading.Thread.Sleep(120)
            If TSP.Value = 100 Then
                TSP.Value = 0
            End If
            TSP.Value = TSP.Value + 10
        End While
        TSP.Value = 0
        ' EndInvoke hands back the reader's list, or rethrows here if the reader itself threw
        ' outside its own Try.
        workbooks = d.EndInvoke(Callink)
        Callink.AsyncWaitHandle.Close()
    End Sub

    ''' <summary>
    ''' Returns "1:N", where N is the column number of the sheet's last used cell; for a last cell
    ''' in column G the result is "1:7", which the data readers parse as first and last column. Any
    ''' failure, such as an unknown sheet name, returns "".
    ''' </summary>
    Public Shared Function return_excel_columns(ByVal excel_filename As String, ByVal workbook As String) As String
        workbook = workbook.Trim
        Dim xl As excel.ApplicationClass = Nothing
        Try

            xl = New excel.ApplicationClass
            xl.ScreenUpdating = False
            ' Unlike the other readers this opens the file without the read-only arguments.
            Dim x_wb As excel.Workbook = xl.Workbooks.Open(excel_filename)

            ' The sheet is looked up by its trimmed name, as given by the caller.
            Dim x_sh As excel.Worksheet = x_wb.Worksheets.Item(workbook)
            ' The last-cell special range is the bottom-right corner of the area Excel regards as
            ' used, so its Column is the widest used column.
            Dim WorksheetRange As excel.Range = x_sh.Cells.SpecialCells(Microsoft.Office.Interop.Excel.XlCellType.xlCellTypeLastCell)
            Dim lastcolumn As String = "1:" & WorksheetRange.Column.ToString.Trim
            x_wb.Close(False)
            releaseObject(WorksheetRange)
            releaseObject(x_wb)
            xl.Quit()
            releaseObject(xl)

            Return lastcolumn
        Catch ex As Exception
            If xl IsNot Nothing Then xl.Quit()
            releaseObject(xl)
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Same polling pattern as return_excel_workbooks_background; the result is delivered through
    ''' the ByRef columns argument, and hdrhastitles is not passed on to the reader.
    ''' </summary>
    Public Shared Sub return_excel_columns_background(ByVal excel_filename As String, ByVal workbook As String, ByVal hdrhastitles As Boolean, ByRef columns As String, ByRef TSP As ToolStripProgressBar)
        Dim d As New return_excel_columns_del(AddressOf return_excel_columns)
        Dim Callink As System.IAsyncResult = d.BeginInvoke(excel_filename, workbook, Nothing, Nothing)
        TSP.Minimum = 0
        TSP.Maximum = 100
        TSP.Value = 0
        Dim lst As New List(Of String)
        While Not Callink.IsCompleted
            Threading.Thread.Sleep(120)
            If TSP.Value = 100 Then
                TSP.Value = 0
            End If
            TSP.Value = TSP.Value + 10
        End While
        TSP.Value = 0
        columns = d.EndInvoke(Callink)
        Callink.AsyncWaitHandle.Close()
    End Sub

    ''' <summary>
    ''' Linear search by trimmed name; returns Nothing when no column matches, which the
    ''' duplicate-name logic relies on.
    ''' </summary>
    Private Shared Function get_column(ByVal ds As DataTable, ByVal colname As String) As DataColumn
        Dim col As DataColumn
        For Each col In ds.Columns
            If col.ColumnName.Trim = colname.Trim Then
                Return col
            End If
        Next
        Return Nothing
    End Function



    ''' <summary>
    ''' Loads columns START to END of a sheet into a DataTable, by default stopping after 20 data
    ''' rows; a number_of_rows of "0" reads every row. On any failure, including a non-numeric
    ''' number_of_rows, it returns a one-column table named "ERROR" instead, so callers should check
    ''' TableName.
    ''' </summary>
    Public Shared Function return_excel_data(ByVal excel_filename As String, ByVal workbook As String, ByVal range As String, ByVal hdrhastitles As Boolean, Optional ByVal number_of_rows As String = "20") As DataTable
        workbook = workbook.Trim
        Dim START_COL As Integer = 0
        Dim END_COL As Integer = 0
        Dim dataarea As Boolean = False
        Dim r As Integer = 0
        Dim c As Integer


        Dim myarray() As String
        Dim data_array(,) As Object
        ' range is expected as "first:last" column numbers, as produced by return_excel_columns;
        ' otherwise START_COL and END_COL stay 0 and dataarea is set.
        myarray = Split(range.Trim, ":")
        Dim rows As Integer = 1
        Dim dt As New DataTable
        dt.TableName = "EXCEL"
        Dim item As String = ""
        If myarray.Count > 1 AndAlso IsNumeric(myarray(0)) AndAlso IsNumeric(myarray(1)) Then
            START_COL = myarray(0)
            END_COL = myarray(1)
        Else
            dataarea = True
        End If
        Dim xl As excel.ApplicationClass = Nothing
        Try


            xl = New excel.ApplicationClass
            xl.ScreenUpdating = False
            Dim x_wb As excel.Workbook

            Dim read_only As Object
            read_only = True
            Dim ignore_read_only_recommended As Object
            ignore_read_only_recommended = True

            Dim x_rng As excel.Range
            Dim x_ar As excel.Range
            ' Rows are fetched in blocks of at most 200000 so a single Value call does not pull
            ' the whole sheet; a smaller sheet is read as one block.
            Dim total_below As Integer = 200000
            x_wb = xl.Workbooks.Open(excel_filename, ReadOnly:=read_only, IgnoreReadOnlyRecommended:=ignore_read_only_recommended)
            ' UsedRange.Rows.Count is the count of rows in the used range, and it both bounds the
            ' block loop and ends reading once rows reaches it.
            Dim total_rows As Integer = CType(x_wb.Worksheets.Item(workbook), excel.Worksheet).UsedRange.Rows.Count
            If total_rows < total_below Then
                total_below = total_rows
            End If
            Dim columns_created As Boolean = False
            ' For 450000 rows the blocks start at rows 1, 200001 and 400001, each spanning 200000
            ' rows; for 50 rows there is one block covering rows 1 to 50.
            For counter As Integer = 1 To total_rows Step total_below
                ' With START_COL 1, END_COL 3 and counter 1 on a 50-row sheet, the address is A1
                ' to C50.
                x_rng = CType(x_wb.Worksheets.Item(workbook), excel.Worksheet).Range(Converttoletter(START_COL) & counter.ToString, Converttoletter(END_COL) & CType((counter + total_below - 1), String))
                Dim Areas As Integer = x_rng.Areas.Count
                For ca As Integer = 1 To Areas
                    x_ar = x_rng.Areas(ca)
                    ' Declare a range object and get handle
                    If Not x_ar.Value(Missing.Value) Is Nothing Then
                        ' Read the values of cells into array
                        If TypeOf x_ar.Value(Missing.Value) Is System.Array Then
                            data_array = x_ar.Value(Missing.Value)
                        Else
                            ' A one-cell area returns a single value (text, number or date)
                            ' instead of an array. This zero-based literal mimics Excel's one-based
                            ' shape, so data_array(1, 1) holds the value and the loops below read
                            ' exactly one row and one column.
                            data_array = {{" ", CType(x_ar.Value(Missing.Value), String)}, {" ", CType(x_ar.Value(Missing.Value), String)}}
                        End If
                        ' Columns are built once, from the first area read, and every later block
                        ' is matched against them.
                        If Not columns_created Then
                            Dim ColCount As Integer = x_ar.Columns.Count
                            For c = 1 To ColCount
                                Dim column As New DataColumn
                                If hdrhastitles Then
                                    ' With titles, the first row of the first block supplies the
                                    ' names; without, the columns are named "1", "2" and so on.
                                    column.ColumnName = data_array(1, c)
                                Else
                                    column.ColumnName = c.ToString
                                End If
                                ' Repeated names get the smallest free numeric suffix: titles
                                ' Name, Name, Name become Name, Name1, Name2, because the loop
                                ' tries Name1, then Name2, until get_column finds no match.
                                If get_column(dt, column.ColumnName) IsNot Nothing Then
                                    Dim col_x As Integer = 1
                                    Do While get_column(dt, column.ColumnName.Trim & col_x.ToString.Trim) IsNot Nothing
                                        col_x = col_x + 1
                                    Loop
                                    column.ColumnName = column.ColumnName.Trim & col_x.ToString.Trim
                                End If
                                dt.Columns.Add(column)
                            Next
                            columns_created = True
                        End If
                        ' Sized to the area's column count, since data_array is one-based in both
                        ' dimensions.
                        Dim row_array(data_array.GetUpperBound(1) - 1) As String
                        For r = 1 To data_array.GetUpperBound(0)
                            ' And binds tighter than Or here, so the first sheet row is skipped
                            ' only when it holds titles; every other row is loaded.
                            If rows > 1 Or hdrhastitles = False And rows = 1 Then
                                For c = 1 To data_array.GetUpperBound(1)
                                    row_array(c - 1) = data_array(r, c)
                                Next
                                For i As Integer = 0 To row_array.Length - 1
                                    item = row_array(i)
                                    If Not String.IsNullOrEmpty(item) Then
                                        row_array(i) = item.Trim
                                    End If
                                Next
                                ' A row whose width differs from the table's columns is dropped
                                ' instead of raising an error from Rows.Add.
                                If dt.Columns.Count = row_array.Count Then
                                    dt.Rows.Add(row_array.ToArray)
                                End If
                            End If


                            ' rows counts sheet rows including the title row, so with a limit of
                            ' 20 reading stops at row 20 without titles and at row 21 with titles;
                            ' both give 20 data rows.
                            If (hdrhastitles = False And rows = CType(number_of_rows, Integer) Or hdrhastitles = True And rows = (CType(number_of_rows, Integer) + 1)) Then
                                If CType(number_of_rows, Integer) <> 0 Then

                                    releaseObject(x_ar) : GoTo here
                                End If
                            End If
                            ' Ends reading at the last used row even if the last block's address
                            ' reaches further down the sheet.
                            If rows = total_rows Then GoTo here
                            rows = rows + 1
                        Next
                        data_array = Nothing
                        data_array = Nothing
                    End If

                    releaseObject(x_ar)
                Next
            Next

' Both early stops jump here, so the workbook is closed and Excel quit on every successful path.
here:
            ' False discards any changes, so the file on disk is left as it was.
            x_wb.Close(False)
            releaseObject(x_rng)
            releaseObject(x_wb)
            xl.Quit()
            releaseObject(xl)
            Return dt

        Catch ex As Exception
            If xl IsNot Nothing Then xl.Quit()
            releaseObject(xl)
            Dim dty As New DataTable
            ' The table name "ERROR" is how a caller tells this result from data; rows hold the
            ' message with the row count reached, the exception message, one line per stack frame
            ' and any inner message.
            dty.TableName = "ERROR"
            Dim columnx As DataColumn
            columnx = New DataColumn
            columnx.ColumnName = "ERROR"
            dty.Columns.Add(columnx)
            Dim str As New List(Of String)
            str.Add("There was an error loading your EXCEL spreadsheet. If this is 2003 saved format (xls) make sure it does not exceed maximum limit of approximately 60000 rows. I was able to load: " & rows.ToString)
            dty.Rows.Add(str.ToArray)
            str = New List(Of String)
            str.Add(ex.Message)
            dty.Rows.Add(str.ToArray)
            Dim st As New StackTrace(ex, True)
            If st IsNot Nothing Then
                Try
                    Dim tail As String = Right(st.ToString, 5)
                    Dim meth As String = ""
                    Dim i As Integer = 0
                    For Each frame In st.GetFrames
                        i = i + 1
                        str = New List(Of String)
                        str.Add(tail & "- " & frame.GetMethod().ReflectedType.ToString & " " & frame.GetMethod().Name)
                        dty.Rows.Add(str.ToArray)
                    Next
                Catch ex3 As Exception
                End Try
            End If
            If ex.InnerException IsNot Nothing Then
                If ex.InnerException.Message IsNot Nothing Then
                    str = New List(Of String)
                    str.Add(ex.InnerException.Message)
                    dty.Rows.Add(str.ToArray)
                End If
            End If
            Return dty
        End Try
    End Function
    ''' <summary>
    ''' Same reading rules as return_excel_data, but fills a string grid whose row 0 holds column
    ''' names or numbers and whose later rows hold data. On failure it returns a 1 by 2 grid with
    ''' "Error" at (0, 0) and the message at (0, 1).
    ''' </summary>
    Public Shared Function return_excel_data_array(ByVal excel_filename As String, ByVal workbook As String, ByVal range As String, ByVal hdrhastitles As Boolean, Optional ByVal number_of_rows As String = "20") As String(,)
        workbook = workbook.Trim
        Dim START_COL As Integer = 0
        Dim END_COL As Integer = 0
        Dim dataarea As Boolean = False
        Dim r As Integer = 0
        Dim c As Integer


        Dim myarray() As String
        Dim data_array(,) As Object
        myarray = Split(range.Trim, ":")
        Dim rows As Integer = 1
        Dim dta(,) As String
        Dim item As String = ""
        If myarray.Count > 1 AndAlso IsNumeric(myarray(0)) AndAlso IsNumeric(myarray(1)) Then
            START_COL = myarray(0)
            END_COL = myarray(1)
        Else
            dataarea = True
        End If
        Dim xl As excel.ApplicationClass = Nothing
        Try


            xl = New excel.ApplicationClass
            xl.ScreenUpdating = False
            Dim x_wb As excel.Workbook

            Dim read_only As Object
            read_only = True
            Dim ignore_read_only_recommended As Object
            ignore_read_only_recommended = True

            Dim x_rng As excel.Range
            Dim x_ar As excel.Range
            Dim loc As Integer = 1
            Dim hdr As Integer = 0
            Dim columns_created As Boolean = False
            If hdrhastitles Then hdr = 1
            x_wb = xl.Workbooks.Open(excel_filename, ReadOnly:=read_only, IgnoreReadOnlyRecommended:=ignore_read_only_recommended)
            Dim total_rows As Integer = CType(x_wb.Worksheets.Item(workbook), excel.Worksheet).UsedRange.Rows.Count
            ' Sized up front to the rows a row limit lets through, plus row 0 for the column numbers
            ' when the sheet has no titles. Only the column dimension can grow later.
            Dim rows_read As Integer = total_rows
            If CType(number_of_rows, Integer) <> 0 Then rows_read = Math.Min(total_rows, CType(number_of_rows, Integer) + hdr)
            ' With 100 used rows and a limit of 20: with titles hdr is 1, rows_read is 21 and the
            ' grid has rows 0 to 20; without titles rows_read is 20 and the grid also has rows 0
            ' to 20, row 0 holding the numbers "1", "2" and so on.
            ReDim dta(rows_read - hdr, 0)
            ' Blocks here are 50000 rows, smaller than in return_excel_data, and loc doubles as
            ' the first sheet row of the current block for the index arithmetic below.
            Dim total_below As Integer = 50000
            If total_rows < total_below Then total_below = total_rows
            loc = 1
            For loc = 1 To total_rows Step total_below
                x_rng = CType(x_wb.Worksheets.Item(workbook), excel.Worksheet).Range(Converttoletter(START_COL) & loc.ToString, Converttoletter(END_COL) & CType((loc + total_below - 1), String))
                Dim Areas As Integer = x_rng.Areas.Count
                For ca As Integer = 1 To Areas
                    x_ar = x_rng.Areas(ca)
                    ' Declare a range object and get handle
                    If Not x_ar.Value(Missing.Value) Is Nothing Then
                        ' Read the values of cells into array
                        If TypeOf x_ar.Value(Missing.Value) Is System.Array Then
                            data_array = x_ar.Value(Missing.Value)
                        Else
                            data_array = {{" ", CType(x_ar.Value(Missing.Value), String)}, {" ", CType(x_ar.Value(Missing.Value), String)}}
                        End If
                        ' Each area sets the grid's width to its own column count, keeping the
                        ' rows already written.
                        ReDim Preserve dta(dta.GetUpperBound(0), data_array.GetUpperBound(1) - 1)
                        Dim ColCount As Integer = x_ar.Columns.Count
                        ' Row 0 is named from the first block only; a later block starts with data.
                        If Not columns_created Then
                            For c = 1 To ColCount
                                If hdrhastitles Then
                                    dta(0, c - 1) = data_array(1, c)
                                Else
                                    dta(0, c - 1) = c.ToString
                                End If
                            Next
                        End If
                        ' Set after the first area so later areas and blocks leave row 0 alone.
                        columns_created = True
                        releaseObject(x_ar)
                        ' r is the row inside the block, running from 1 to the block's height.
                        For r = 1 To data_array.GetUpperBound(0)
                            If rows > 1 Or hdrhastitles = False And rows = 1 Then
                                For c = 1 To data_array.GetUpperBound(1)
                                    ' Sheet row r of the block starting at loc lands at r - hdr +
                                    ' loc - 1: with titles, sheet row 2 of the first block goes to
                                    ' index 1, and row 1 of the block at 50001 goes to index
                                    ' 50000.
                                    dta(r - hdr + loc - 1, c - 1) = data_array(r, c)

                                Next

                            End If

                            ' Same stop rule as return_excel_data: 20 data rows mean stopping at
                            ' sheet row 20, or 21 when row 1 holds titles; a limit of 0 never
                            ' stops early.
                            If (hdrhastitles = False And rows = CType(number_of_rows, Integer) Or hdrhastitles = True And rows = (CType(number_of_rows, Integer) + 1)) Then
                                If CType(number_of_rows, Integer) <> 0 Then

                                    GoTo here
                                End If
                            End If
                            If rows = total_rows Then GoTo here
                            rows = rows + 1
                        Next
                        data_array = Nothing
                        data_array = Nothing
                    End If
                    releaseObject(x_ar)
                Next
            Next
' Reached by both early stops and by normal loop completion.
here:

            x_wb.Close(False)
            releaseObject(x_rng)
            releaseObject(x_wb)
            xl.Quit()
            releaseObject(xl)
            Return dta


        Catch ex As Exception
            If xl IsNot Nothing Then xl.Quit()
            releaseObject(xl)
            ' A two-cell row lets callers detect failure by testing dta(0, 0) for "Error".
            Dim header(0, 1) As String
            header(0, 0) = "Error"
            header(0, 1) = ("There was an error loading your EXCEL spreadsheet. If this is 2003 saved format (xls) make sure it does not exceed maximum limit of approximately 60000 rows. I was able to load: " & rows.ToString)
            Return header
        End Try
    End Function
    ''' <summary>
    ''' Turns a one-based column number into its Excel letters, correct from 1 (A) to 702 (ZZ).
    ''' </summary>
    Private Shared Function Converttoletter(ByVal ColumnNumber As Integer) As String
        ' Calculate first Character, assume it is >= 26
        If ColumnNumber > 26 Then
            ' For 28: Int(27 / 26) + 64 is 65, giving "A", and 27 Mod 26 + 65 is 66, giving "B",
            ' so the result is "AB"; for 52 it is "AZ".
            Return Chr(CInt(Int((ColumnNumber - 1) / 26) + 64)) & Chr(((ColumnNumber - 1) Mod 26) + 65)
        Else
            ' Up to 26 a single letter is enough: 1 gives Chr(65) "A" and 26 gives Chr(90) "Z".
            Return Chr(ColumnNumber + 64)
        End If
    End Function

    ''' <summary>
    ''' Drops every runtime-callable-wrapper reference this process holds on a COM object so Excel
    ''' can exit after Quit; any exception from the release is swallowed.
    ''' </summary>
    Public Shared Sub releaseObject(ByVal obj As Object)
        Try
            ' ReleaseComObject returns the remaining reference count, so looping until it is 0
            ' releases the wrapper fully.
            While Marshal.ReleaseComObject(obj) > 0
            End While
            ' Collects right away so other wrappers that are no longer reachable are finalised and
            ' Excel is not kept alive.
            GC.Collect()
        Catch ex As Exception
            ' obj is passed ByVal, so clearing it affects only this parameter, not the caller's
            ' variable.
            obj = Nothing
        Finally
            obj = Nothing
        End Try
    End Sub


End Class
