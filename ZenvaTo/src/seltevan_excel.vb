' Read Excel workbooks through Excel automation, with one helper that builds an OLE DB connection
' string instead. Each public reader starts its own hidden Excel instance, opens the file, reads
' what it needs, closes the workbook without saving, quits Excel and frees its COM references
' through releaseObject; on failure it quits Excel and releases the application object.
' return_excel_workbooks lists sheet names, and return_excel_columns reports a sheet's column span
' as "1:n". That span can be handed to return_excel_data or return_excel_data_array, which read
' those columns block by block into a DataTable or a string array. Failures inside their Try
' blocks come back as Nothing, an empty string, or an error table or array rather than as
' exceptions.
Imports System.IO
Imports System.Reflection
Public Class seltevan_excel
    Private Declare Function SQLAllocEnv Lib "ODBC32.DLL" (ByRef env As Integer) As Short
    Private Delegate Function return_excel_columns_del(ByVal excel_filename As String, ByVal workbook As String) As String
    Private Delegate Function return_excel_workbooks_del(ByVal excel_filename As String) As List(Of String)
    ''' <summary>
    ''' The extension picks the template: ".xls" gets the Jet 4.0 / Excel 8.0 string and ".xlsx"
    ''' gets the ACE 12.0 / Excel 12.0 Xml one, with the file name put in place of the XLS marker.
    ''' HDR stays Yes only when headerHasTitles is True and otherwise becomes No. The comparison is
    ''' case-sensitive, so ".XLS", ".xlsm" or a name with no extension yields an empty string.
    ''' </summary>
    Public Shared Function getExcelOledbConString(ByVal excelFilename As String, Optional ByVal headerHasTitles As Boolean = False) As String
        Dim cst1 As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=XLS;" & _
        "Extended Properties=""Excel 8.0;HDR=Yes;IMEX=1"""
        Dim cst2 As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=XLS;" & _
        "Extended Properties=""Excel 12.0 Xml;HDR=YES;IMEX=1"""
        Dim cn, fn, ext As String
        fn = excelFilename
        ext = System.IO.Path.GetExtension(fn)
        cn = Nothing
        Select Case ext
            Case ".xls"
                cn = cst1.Replace("XLS", fn)
                If headerHasTitles = False Then
                    cn = cn.Replace("Yes", "No")
                End If
            Case ".xlsx"
                cn = cst2.Replace("XLS", fn)
                If headerHasTitles = False Then
                    cn = cn.Replace("YES", "NO")
                End If
            Case Else
                cn = ""
        End Select
        Return cn
    End Function
    ''' <summary>
    ''' Returns the names of the file's worksheets in workbook order. Any failure, such as a missing
    ''' file, returns Nothing rather than an empty list, so callers must test for Nothing.
    ''' </summary>
    Public Shared Function return_excel_workbooks(ByVal excel_filename As String) As List(Of String)
        Dim excel As Microsoft.Office.Interop.Excel.ApplicationClass = Nothing
        Try
            Dim workbooklist As New List(Of String)
            excel = New Microsoft.Office.Interop.Excel.ApplicationClass
            ' Turn off screen updating
            excel.ScreenUpdating = False
            Dim read_only As Object = True
            Dim ignore_read_only_recommended As Object = True
            ' By position, the third Open argument is ReadOnly and the seventh is
            ' IgnoreReadOnlyRecommended. The workbook therefore opens read-only without the
            ' read-only prompt.
            Dim workbook As Microsoft.Office.Interop.Excel.Workbook = excel.Workbooks.Open(excel_filename, Missing.Value, read_only, Missing.Value, Missing.Value, Missing.Value, ignore_read_only_recommended, Missing.Value, Missing.Value, Missing.Value, Missing.Value, Missing.Value, Missing.Value, Missing.Value, Missing.Value)
            ' Worksheets is 1-based in Excel's object model, so the loop runs from 1 to Count
            ' inclusive.
            For i = 1 To workbook.Worksheets.Count
                workbooklist.Add(CType(workbook.Worksheets(i), Microsoft.Office.Interop.Excel.Worksheet).Name)
            Next
            workbook.Close(False)
            'Release objects.
            releaseObject(workbook)
            'Quit
            excel.Quit()
            releaseObject(excel)
            Return workbooklist
        Catch ex As Exception
            ' Excel quits on a failure too, closing the workbook it may hold.
            If excel IsNot Nothing Then excel.Quit()
            releaseObject(excel)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Finds the rightmost column Excel treats as used on the named sheet and returns it as "1:n";
    ''' for example, a last cell in column E gives "1:5". This is the start:end form that
    ''' return_excel_data and return_excel_data_array parse. The sheet name is trimmed first, and
    ''' any failure, including an unknown sheet name, returns an empty string.
    ''' </summary>
    Public Shared Function return_excel_columns(ByVal excel_filename As String, ByVal workbook As String) As String
        workbook = workbook.Trim
        Dim excel As Microsoft.Office.Interop.Excel.ApplicationClass = Nothing
        Try
            excel = New Microsoft.Office.Interop.Excel.ApplicationClass
            ' Turn off screen updating
            excel.ScreenUpdating = False
            Dim workbook1 As Microsoft.Office.Interop.Excel.Workbook = excel.Workbooks.Open(excel_filename)
            Dim worksheet As Microsoft.Office.Interop.Excel.Worksheet = CType(workbook1.Worksheets(workbook), Microsoft.Office.Interop.Excel.Worksheet)
            Dim usedrange As Microsoft.Office.Interop.Excel.Range
            Dim range As String
            ' xlCellTypeLastCell is the bottom-right corner of the used area, so its Column is the
            ' widest used column even when that cell itself is empty.
            usedrange = worksheet.Cells.SpecialCells(Microsoft.Office.Interop.Excel.XlCellType.xlCellTypeLastCell, Missing.Value)
            range = "1:" & usedrange.Column.ToString.Trim
            workbook1.Close(False)
            'Release objects.
            releaseObject(usedrange)
            releaseObject(workbook1)
            excel.Quit()

            releaseObject(excel)


            Return range
        Catch ex As Exception
            If excel IsNot Nothing Then excel.Quit()
            releaseObject(excel)
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Both names are trimmed but compared case-sensitively, so " Name" finds "Name" while "name"
    ''' does not. Nothing means there is no such column.
    ''' </summary>
    Private Shared Function get_column(ByVal ds As DataTable, ByVal colname As String) As DataColumn
        For Each column As DataColumn In ds.Columns
            If column.ColumnName.Trim = colname.Trim Then Return column
        Next
        Return Nothing


    End Function
    ''' <summary>
    ''' Reads columns start to end of the named sheet into a DataTable named EXCEL. Headers come
    ''' from the first row when hdrhastitles is True; otherwise columns are numbered 1, 2, and so
    ''' on. number_of_rows is a numeric string that caps the data rows read (default 20, 0 for all).
    ''' A failure inside the Try yields a one-column table named ERROR whose single row carries the
    ''' message, so callers can tell the two results apart by TableName.
    ''' </summary>
    Public Shared Function return_excel_data(ByVal excel_filename As String, ByVal workbook As String, ByVal range As String, ByVal hdrhastitles As Boolean, Optional ByVal number_of_rows As String = "20") As DataTable
        workbook = workbook.Trim
        Dim startingcol As Integer = 0
        Dim endingcol As Integer = 0
        Dim colcount As Integer = 0
        Dim maxrowread As Boolean = False
        Dim stringarr(), boolrvalue As String
        ' range must be "start:end" with both parts numeric; for example, "2:4" means columns B to
        ' D. Anything else leaves both columns at 0, which Converttoletter turns into "@", which
        ' is not a column letter.
        stringarr = Split(range.Trim, ":")
        Dim rownumber As Integer = 1
        Dim exceltable As New DataTable
        exceltable.TableName = "EXCEL"
        boolrvalue = ""

        If stringarr.Count > 1 AndAlso IsNumeric(stringarr(0)) AndAlso IsNumeric(stringarr(1)) Then
            startingcol = CInt(stringarr(0))
            endingcol = CInt(stringarr(1))
        Else
            maxrowread = True
        End If
        Dim excel As Microsoft.Office.Interop.Excel.ApplicationClass = Nothing
        Try
            excel = New Microsoft.Office.Interop.Excel.ApplicationClass
            ' Turn off screen updating
            excel.ScreenUpdating = False
            Dim read_only As Object = True
            Dim ignore_read_only_recommended As Object = True
            Dim workbook1 As Microsoft.Office.Interop.Excel.Workbook = excel.Workbooks.Open(excel_filename, Missing.Value, read_only, Missing.Value, Missing.Value, Missing.Value, ignore_read_only_recommended, Missing.Value, Missing.Value, Missing.Value, Missing.Value, Missing.Value, Missing.Value, Missing.Value, Missing.Value)
            Dim worksheet As Microsoft.Office.Interop.Excel.Worksheet = CType(workbook1.Worksheets(workbook), Microsoft.Office.Interop.Excel.Worksheet)
            Dim usedrowcount As Integer = worksheet.UsedRange.Rows.Count
            ' Rows are fetched in blocks of up to 200000, so a large sheet is not pulled in one
            ' Value call, and a smaller sheet is read as a single block. With "1:3" and 450000
            ' used rows, the blocks are A1:C200000, A200001:C400000 and A400001:C600000.
            Dim increaserowloopby As Integer = 200000
            Dim bfr As Microsoft.Office.Interop.Excel.Range
            Dim bfrareacount As Integer
            Dim bfrvalues(,) As Object
            Dim singlearea As Microsoft.Office.Interop.Excel.Range
            Dim row, column As Integer

            Dim data_table_added_successfully As Boolean

            Dim new_column As DataColumn
            If usedrowcount < increaserowloopby Then
                increaserowloopby = usedrowcount
            End If
            data_table_added_successfully = False
            For position = 1 To usedrowcount Step increaserowloopby
                bfr = worksheet.Range(Converttoletter(startingcol) & position.ToString, Converttoletter(endingcol) & (position + increaserowloopby - 1).ToString)
                bfrareacount = bfr.Areas.Count
                For areano As Integer = 1 To bfrareacount
                    singlearea = bfr.Areas(areano)

                    ' An area whose Value is Nothing, such as a single empty cell, is skipped
                    ' entirely: no columns are made from it and rownumber does not advance.
                    If IsNothing(singlearea.Value(Missing.Value)) = False Then
                        'if only one cell value is retrieved then value is not returned as array, so need to adjust for this

                        If TypeOf (singlearea.Value(Missing.Value)) Is System.Array Then
                            bfrvalues = singlearea.Value(Missing.Value)
                        Else
                            ' A one-cell area returns a scalar (text, number or date), not an
                            ' array. Placing it as a string at (1,1) of a 0-based 2x2 array lets the
                            ' 1-based loops below read exactly one row and one column.
                            Dim str(1, 1) As String
                            str(0, 0) = " "
                            str(0, 1) = CType(singlearea.Value(Missing.Value), String)
                            str(1, 0) = " "
                            str(1, 1) = CType(singlearea.Value(Missing.Value), String)
                            bfrvalues = str
                        End If

                        ' Columns are created once, from the first non-empty area, and that column
                        ' set is used for every later block.
                        If data_table_added_successfully = False Then
                            For column = 1 To singlearea.Columns.Count
                                new_column = New DataColumn
                                If hdrhastitles = True Then
                                    new_column.ColumnName = bfrvalues(1, column)
                                Else
                                    new_column.ColumnName = column.ToString
                                End If
                                ' A repeated name gets the lowest free numeric suffix, so headers
                                ' Name, Name, Name become Name, Name1 and Name2.
                                If get_column(exceltable, new_column.ColumnName) Is Nothing = False Then
                                    colcount = 1
                                    Do While get_column(exceltable, new_column.ColumnName.Trim & colcount.ToString.Trim) Is Nothing = False
                                        colcount = colcount + 1
                                    Loop
                                    new_column.ColumnName = new_column.ColumnName.Trim & colcount.ToString.Trim


                                End If
                                exceltable.Columns.Add(new_column)
                            Next

                            data_table_added_successfully = True
                        End If

                        ' Value arrays are 1-based, so an upper bound of n means n columns, and
                        ' values holds indexes 0 to n-1.
                        Dim values(bfrvalues.GetUpperBound(1) - 1) As String
                        'First row is one

                        For row = 1 To bfrvalues.GetUpperBound(0)
                            ' rownumber counts sheet rows from 1 across all blocks, so only the
                            ' sheet's first row is skipped, and only when it holds the titles.
                            If rownumber > 1 Or (rownumber = 1 And hdrhastitles = False) Then


                                'for excel 4 returns multideminsional (also by ref) array start at 0 start at 1
                                For column = 1 To bfrvalues.GetUpperBound(1)
                                    values(column - 1) = bfrvalues(row, column)
                                Next
                                For i As Integer = 0 To values.Length - 1
                                    If Not String.IsNullOrEmpty(values(i)) Then
                                        values(i) = values(i).Trim
                                    End If
                                Next

                                ' A row is added only when its width matches the columns built
                                ' from the first area; any other row is dropped without notice.
                                If exceltable.Columns.Count = values.Count Then

                                    exceltable.Rows.Add(values.ToArray)
                                End If
                            End If

                            ' Stops once the limit is reached. With titles and the default "20",
                            ' that is sheet row 21, giving 20 data rows; without titles it is row
                            ' 20. A limit of 0 never triggers, and a non-numeric number_of_rows
                            ' throws here, which returns the error table.
                            If (rownumber = CType(number_of_rows, Integer) And hdrhastitles = False Or rownumber = CType(number_of_rows, Integer) + 1 And hdrhastitles = True) And CType(number_of_rows, Integer) <> 0 Then
                                releaseObject(singlearea)
                                GoTo we_are_done

                            End If
                            ' Reaching the used row count ends the read, so the rest of a block
                            ' that runs past the used rows is never visited.
                            If rownumber = usedrowcount Then
                                GoTo we_are_done
                            Else
                                rownumber = rownumber + 1

                            End If

                        Next
                        bfrvalues = Nothing
                        Erase bfrvalues

                    End If
                    releaseObject(singlearea)
                Next


            Next
we_are_done:

            ' Both the normal end of the loops and the early GoTo exits arrive here, so the
            ' workbook is closed and Excel quit on every successful path.
            workbook1.Close(False)
            'Release objects.
            releaseObject(bfr)

            releaseObject(workbook1)

            excel.Quit()

            releaseObject(excel)
            Return exceltable
        Catch ex As Exception
            If excel IsNot Nothing Then excel.Quit()
            releaseObject(excel)
            Dim badtable As New DataTable
            badtable.TableName = "ERROR"
            Dim dc As New DataColumn
            dc.ColumnName = "ERROR"
            badtable.Columns.Add(dc)
            Dim error_values As New List(Of String)
            ' rownumber shows how far reading got when the failure occurred, counting the title
            ' row if there is one.
            error_values.Add("There was an error loading your EXCEL spreadsheet. If this is 2003 saved format (xls) make sure it does not exceed maximum limit of approximately 60000 rows. I was able to load: " & rownumber.ToString)
            badtable.Rows.Add(error_values.ToArray)
            Return badtable
        End Try
    End Function
    ''' <summary>
    ''' Uses the same reading rules as return_excel_data but returns a string array. Row 0 holds the
    ''' titles or the column numbers 1, 2, and so on, and later rows hold the data without trimming.
    ''' On failure it returns a one-row array with "Error" in (0,0) and the message in (0,1).
    ''' </summary>
    Public Shared Function return_excel_data_array(ByVal excel_filename As String, ByVal workbook As String, ByVal range As String, ByVal hdrhastitles As Boolean, Optional ByVal number_of_rows As String = "20") As String(,)
        workbook = workbook.Trim
        Dim startingcol As Integer = 0
        Dim endingcol As Integer = 0
        Dim colcount As Integer = 0
        Dim maxrowread As Boolean = False
        Dim stringarr(), boolrvalue As String

        stringarr = Split(range.Trim, ":")
        Dim rownumber As Integer = 1
        boolrvalue = ""
        If stringarr.Count > 1 AndAlso IsNumeric(stringarr(0)) AndAlso IsNumeric(stringarr(1)) Then
            startingcol = CInt(stringarr(0))
            endingcol = CInt(stringarr(1))
        Else
            maxrowread = True
        End If
        Dim excel As Microsoft.Office.Interop.Excel.ApplicationClass = Nothing
        Try
            excel = New Microsoft.Office.Interop.Excel.ApplicationClass
            ' Turn off screen updating
            excel.ScreenUpdating = False
            Dim read_only As Object = True
            Dim ignore_read_only_recommended As Object = True
            Dim workbook1 As Microsoft.Office.Interop.Excel.Workbook = excel.Workbooks.Open(excel_filename, Missing.Value, read_only, Missing.Value, Missing.Value, Missing.Value, ignore_read_only_recommended, Missing.Value, Missing.Value, Missing.Value, Missing.Value, Missing.Value, Missing.Value, Missing.Value, Missing.Value)
            Dim usedrowcount As Integer = CType(workbook1.Worksheets(workbook), Microsoft.Office.Interop.Excel.Worksheet).UsedRange.Rows.Count
            ' ReDim Preserve can change only the last dimension. The row count is therefore fixed
            ' here, and only the column count is widened once values are known. It is the rows a
            ' row limit lets through, plus row 0 for the column numbers when the sheet has no titles.
            Dim rowsread As Integer = usedrowcount
            ' With titles, number_of_rows "20" and 100 used rows, rowsread is 21 and the array
            ' gets rows 0 to 20: the title row plus 20 data rows. Without titles rowsread is 20,
            ' and rows 0 to 20 are the number row plus 20 data rows.
            If CType(number_of_rows, Integer) <> 0 Then rowsread = Math.Min(usedrowcount, CType(number_of_rows, Integer) + If(hdrhastitles, 1, 0))
            Dim datatable2(If(hdrhastitles, rowsread - 1, rowsread), 0) As String
            Dim increaserowloopby As Integer = 50000

            Dim bfr As Microsoft.Office.Interop.Excel.Range
            Dim bfrareacount As Integer
            Dim bfrvalues(,) As Object
            Dim singlearea As Microsoft.Office.Interop.Excel.Range
            Dim row, column As Integer

            Dim data_table_added_successfully As Boolean

            If usedrowcount < increaserowloopby Then
                increaserowloopby = usedrowcount
            End If
            data_table_added_successfully = False
            For position = 1 To usedrowcount Step increaserowloopby
                bfr = CType(workbook1.Worksheets(workbook), Microsoft.Office.Interop.Excel.Worksheet).Range(Converttoletter(startingcol) & position.ToString, Converttoletter(endingcol) & (position + increaserowloopby - 1).ToString)
                bfrareacount = bfr.Areas.Count
                For areano As Integer = 1 To bfrareacount
                    singlearea = bfr.Areas(areano)
                    If IsNothing(singlearea.Value(Missing.Value)) = False Then


                        If TypeOf (singlearea.Value(Missing.Value)) Is System.Array Then
                            bfrvalues = singlearea.Value(Missing.Value)
                        Else
                            Dim str(1, 1) As String
                            str(0, 0) = " "
                            str(0, 1) = CType(singlearea.Value(Missing.Value), String)
                            str(1, 0) = " "
                            str(1, 1) = CType(singlearea.Value(Missing.Value), String)
                            bfrvalues = str
                        End If

                        ' Each area resets the column count from its own value array, so the array
                        ' ends up as wide as the last area read. The row dimension keeps the size
                        ' fixed above.
                        ReDim Preserve datatable2(datatable2.GetUpperBound(0), bfrvalues.GetUpperBound(1) - 1)

                        'First row is one
                        Dim hdrrowaddition As Integer = 0
                        If hdrhastitles = True Then
                            hdrrowaddition = 1

                        End If
                        ' Row 0 is named from the first block only; a later block starts with data.
                        If data_table_added_successfully = False Then
                            For column = 1 To singlearea.Columns.Count
                                If hdrhastitles = True Then
                                    datatable2(0, column - 1) = bfrvalues(1, column)
                                Else
                                    datatable2(0, column - 1) = column.ToString
                                End If
                                data_table_added_successfully = True
                            Next
                        End If
                        ' The cell values are already copied into bfrvalues, so the area can be
                        ' released before the rows are written.
                        releaseObject(singlearea)
                        For row = 1 To bfrvalues.GetUpperBound(0)
                            If rownumber > 1 Or (rownumber = 1 And hdrhastitles = False) Then


                                'for excel 4 returns multideminsional (also by ref) array start at 0 start at 1
                                For column = 1 To bfrvalues.GetUpperBound(1)

                                    ' Maps a block row to its array row. With titles, row 1 of the
                                    ' second block (sheet row 50001, position 50001) lands at 1 -
                                    ' 1 + 50001 - 1 = 50000, the 50000th data row. Without titles,
                                    ' sheet row r lands at index r, just below number row 0.
                                    datatable2(row - hdrrowaddition + position - 1, column - 1) = CType(bfrvalues(row, column), String)

                                Next
                            End If
                            ' This is the same limit as in return_excel_data. It agrees with
                            ' rowsread, so the last row written is the array's last row.
                            If (rownumber = CType(number_of_rows, Integer) And hdrhastitles = False Or rownumber = CType(number_of_rows, Integer) + 1 And hdrhastitles = True) And CType(number_of_rows, Integer) <> 0 Then
                                GoTo we_are_done

                            End If
                            If rownumber = usedrowcount Then
                                GoTo we_are_done
                            Else
                                rownumber = rownumber + 1

                            End If

                        Next
                        bfrvalues = Nothing
                        Erase bfrvalues

                    End If
                    releaseObject(singlearea)
                Next


            Next
we_are_done:

            workbook1.Close(False)
            'Release objects.
            releaseObject(bfr)

            releaseObject(workbook1)

            excel.Quit()

            releaseObject(excel)
            Return datatable2

        Catch ex As Exception
            If excel IsNot Nothing Then excel.Quit()
            releaseObject(excel)
            Dim strr(0, 1) As String

            strr(0, 0) = "Error"
            strr(0, 1) = "There was an error loading your EXCEL spreadsheet. If this is 2003 saved format (xls) make sure it does not exceed maximum limit of approximately 60000 rows. I was able to load: " & rownumber.ToString
            Dim strr2(0, 0) As String
            strr2 = strr
            Return strr2

        End Try
    End Function
    ''' <summary>
    ''' Builds one or two letters: 1 gives A (Chr 65) and 26 gives Z. For 27, Int(26/26)=1 gives A
    ''' and 26 Mod 26=0 gives A, so the result is AA; 52 gives AZ. With only two letters, the
    ''' mapping holds up to 702 (ZZ).
    ''' </summary>
    Private Shared Function Converttoletter(ByVal ColumnNumber As Integer) As String
        If ColumnNumber > 26 Then

            Return Chr(Int((ColumnNumber - 1) / 26) + 64) & Chr(((ColumnNumber - 1) Mod 26) + 65)
        Else
            Return Chr(ColumnNumber + 64)
        End If


    End Function
    ''' <summary>
    ''' ReleaseComObject returns the remaining reference count, so the loop repeats until that count
    ''' reaches 0, and GC.Collect then forces a collection. Any exception, such as for Nothing or a
    ''' non-COM object, is swallowed, so callers may pass a variable that was never assigned.
    ''' </summary>
    Public Shared Sub releaseObject(ByVal obj As Object)
        Try
            Dim intRel As Integer = 0
            Do
                intRel = System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            Loop While intRel > 0
            GC.Collect()

        Catch ex As Exception
            ' obj is passed ByVal, so clearing it affects only this copy; the caller's variable
            ' still refers to the released object.
            obj = Nothing
        Finally
            obj = Nothing
        End Try
    End Sub

End Class
