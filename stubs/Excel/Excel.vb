' STAND-IN: a small replacement for Excel automation (Microsoft.Office.Interop.Excel), which needs
' Excel itself and COM and cannot run here. Only the members the program calls are written. They
' work on real workbook files: .xlsx through ClosedXML (read and write), .xls through
' ExcelDataReader (read only, its cells copied into an in-memory ClosedXML workbook).
Imports System.IO
Imports ClosedXML.Excel

Namespace Microsoft.Office.Interop.Excel

    Public Enum XlCellType
        xlCellTypeLastCell = 11
    End Enum

    Public Class ApplicationClass
        ''' <summary>
        ''' These three properties are only stored; unlike in Excel, setting them changes no
        ''' display.
        ''' </summary>
        Public Property ScreenUpdating As Boolean = True
        Public Property Visible As Boolean
        Public Property UserControl As Boolean
        Public ReadOnly Property Workbooks As New Workbooks(Me)
        Friend Active As Workbook

        Public ReadOnly Property ActiveSheet As Object
            Get
                Return Active.ActiveSheet
            End Get
        End Property

        Public ReadOnly Property Cells As Range
            Get
                Return Active.ActiveSheet.Cells
            End Get
        End Property

        Public Sub Quit()
            For Each b In Workbooks.Opened
                b.Book.Dispose()
            Next
            Workbooks.Opened.Clear()
        End Sub
    End Class

    Public Class Workbooks
        Private ReadOnly App As ApplicationClass
        Friend ReadOnly Opened As New List(Of Workbook)

        Friend Sub New(app As ApplicationClass)
            Me.App = app
        End Sub

        ''' <summary>
        ''' Every argument after Filename is ignored, so a Password or ReadOnly given here has no
        ''' effect, unlike Excel, which honours them.
        ''' </summary>
        Public Function Open(Filename As String, Optional UpdateLinks As Object = Nothing, Optional [ReadOnly] As Object = Nothing,
                             Optional Format As Object = Nothing, Optional Password As Object = Nothing, Optional WriteResPassword As Object = Nothing,
                             Optional IgnoreReadOnlyRecommended As Object = Nothing, Optional Origin As Object = Nothing, Optional Delimiter As Object = Nothing,
                             Optional Editable As Object = Nothing, Optional Notify As Object = Nothing, Optional Converter As Object = Nothing,
                             Optional AddToMru As Object = Nothing, Optional Local As Object = Nothing, Optional CorruptLoad As Object = Nothing) As Workbook
            ' A workbook is told by its content, as Excel does: a zip package is .xlsx, else legacy .xls.
            Using stream As New FileStream(Filename, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                Dim zip As Boolean = stream.ReadByte() = AscW("P"c) AndAlso stream.ReadByte() = AscW("K"c)
                stream.Position = 0
                Return Track(New Workbook(If(zip, New XLWorkbook(stream), ReadXls(stream))))
            End Using
        End Function

        Public Function Add(Optional Template As Object = Nothing) As Workbook
            Dim book As New XLWorkbook()
            book.AddWorksheet("Sheet1")
            Return Track(New Workbook(book))
        End Function

        Private Function Track(b As Workbook) As Workbook
            Opened.Add(b)
            App.Active = b
            Return b
        End Function

        ''' <summary>Copies every sheet of a legacy .xls file, cell by cell, into a new workbook.</summary>
        Private Shared Function ReadXls(stream As Stream) As XLWorkbook
            Dim book As New XLWorkbook()
            Using reader = ExcelDataReader.ExcelReaderFactory.CreateBinaryReader(stream)
                Do
                    Dim sheet = book.AddWorksheet(reader.Name)
                    Dim row = 0
                    While reader.Read()
                        row += 1
                        For col = 0 To reader.FieldCount - 1
                            Dim v = reader.GetValue(col)
                            If v IsNot Nothing Then sheet.Cell(row, col + 1).Value = v
                        Next
                    End While
                Loop While reader.NextResult()
            End Using
            Return book
        End Function
    End Class

    Public Class Workbook
        Friend ReadOnly Book As XLWorkbook

        Friend Sub New(book As XLWorkbook)
            Me.Book = book
        End Sub

        Public ReadOnly Property Worksheets As New Sheets(Me)

        Public ReadOnly Property ActiveSheet As Worksheet
            Get
                ' This is always the first sheet; in Excel, ActiveSheet is whichever sheet is
                ' selected.
                Return New Worksheet(Book.Worksheets.First())
            End Get
        End Property

        ''' <summary>Saves as an .xlsx package whatever the name's extension, as Excel does without a FileFormat.</summary>
        Public Sub SaveAs(Filename As Object, Optional FileFormat As Object = Nothing)
            ' FileFormat is never read, whereas Excel writes the format that argument names.
            Using stream As New FileStream(CStr(Filename), FileMode.Create)
                Book.SaveAs(stream)
            End Using
        End Sub

        ''' <summary>
        ''' The body is empty: the workbook is neither saved nor released here, unlike Excel's
        ''' Close, and it stays in Opened until Quit disposes it.
        ''' </summary>
        Public Sub Close(Optional SaveChanges As Object = Nothing)
        End Sub
    End Class

    Public Class Sheets
        Private ReadOnly Owner As Workbook

        Friend Sub New(owner As Workbook)
            Me.Owner = owner
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return Owner.Book.Worksheets.Count
            End Get
        End Property

        ''' <summary>A sheet by its 1-based position or by its name.</summary>
        Default Public ReadOnly Property Item(Index As Object) As Object
            Get
                If TypeOf Index Is String Then Return New Worksheet(Owner.Book.Worksheet(CStr(Index)))
                Return New Worksheet(Owner.Book.Worksheet(CInt(Index)))
            End Get
        End Property
    End Class

    Public Class Worksheet
        Friend ReadOnly Sheet As IXLWorksheet

        Friend Sub New(sheet As IXLWorksheet)
            Me.Sheet = sheet
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return Sheet.Name
            End Get
        End Property

        Public ReadOnly Property Cells As Range
            Get
                Return New Range(Me, 1, 1, XLHelper.MaxRowNumber, XLHelper.MaxColumnNumber)
            End Get
        End Property

        ''' <summary>From A1 to the last used cell, as Excel counts the used area.</summary>
        Public ReadOnly Property UsedRange As Range
            Get
                Dim last = Sheet.LastCellUsed()
                If last Is Nothing Then Return New Range(Me, 1, 1, 1, 1)
                ' The range is always anchored at A1; in Excel, the used range starts at the first
                ' used row and column, which can lie beyond A1.
                Return New Range(Me, 1, 1, last.Address.RowNumber, Sheet.LastColumnUsed().ColumnNumber())
            End Get
        End Property

        Public ReadOnly Property Range(Cell1 As Object, Optional Cell2 As Object = Nothing) As Range
            Get
                Dim first = Sheet.Cell(CStr(Cell1)).Address
                Dim last = If(Cell2 Is Nothing, first, Sheet.Cell(CStr(Cell2)).Address)
                Return New Range(Me, first.RowNumber, first.ColumnNumber, last.RowNumber, last.ColumnNumber)
            End Get
        End Property
    End Class

    ''' <summary>A rectangle of cells on one sheet, rows and columns 1-based and inclusive.</summary>
    Public Class Range
        Private ReadOnly Owner As Worksheet
        Private ReadOnly Row1, Col1, Row2, Col2 As Integer
        ' What Count counts: cells, or (for Rows and Columns) rows or columns.
        Private ReadOnly Counting As Char

        Friend Sub New(owner As Worksheet, row1 As Integer, col1 As Integer, row2 As Integer, col2 As Integer, Optional counting As Char = "C"c)
            Me.Owner = owner
            Me.Row1 = row1 : Me.Col1 = col1 : Me.Row2 = row2 : Me.Col2 = col2
            Me.Counting = counting
        End Sub

        Private ReadOnly Property Cells As IXLRange
            Get
                Return Owner.Sheet.Range(Row1, Col1, Row2, Col2)
            End Get
        End Property

        Public ReadOnly Property Column As Integer
            Get
                Return Col1
            End Get
        End Property

        Public ReadOnly Property Rows As Range
            Get
                Return New Range(Owner, Row1, Col1, Row2, Col2, "R"c)
            End Get
        End Property

        Public ReadOnly Property Columns As Range
            Get
                Return New Range(Owner, Row1, Col1, Row2, Col2, "K"c)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Select Case Counting
                    Case "R"c : Return Row2 - Row1 + 1
                    Case "K"c : Return Col2 - Col1 + 1
                    Case Else : Return (Row2 - Row1 + 1) * (Col2 - Col1 + 1)
                End Select
            End Get
        End Property

        ''' <summary>A range made with Range(first, last) is one rectangle, so one area: itself.</summary>
        Public ReadOnly Property Areas As Areas
            Get
                Return New Areas(Me)
            End Get
        End Property

        ''' <summary>The last used cell of the sheet (the only kind asked for).</summary>
        Public Function SpecialCells(Type As XlCellType, Optional Value As Object = Nothing) As Range
            Dim used = Owner.UsedRange
            Return New Range(Owner, used.Row2, used.Col2, used.Row2, used.Col2)
        End Function

        ''' <summary>One cell's value, or for several cells a 1-based Object(rows, columns) array, as Excel gives them.</summary>
        Public Property Value(Optional RangeValueDataType As Object = Nothing) As Object
            Get
                If Row1 = Row2 AndAlso Col1 = Col2 Then Return CellValue(Owner.Sheet.Cell(Row1, Col1))
                Dim values = CType(Array.CreateInstance(GetType(Object), New Integer() {Row2 - Row1 + 1, Col2 - Col1 + 1}, New Integer() {1, 1}), Object(,))
                For Each c In Cells.CellsUsed()
                    values(c.Address.RowNumber - Row1 + 1, c.Address.ColumnNumber - Col1 + 1) = CellValue(c)
                Next
                Return values
            End Get
            Set(v As Object)
                Cells.Value = v
            End Set
        End Property

        Private Shared Function CellValue(c As IXLCell) As Object
            If c.IsEmpty() Then Return Nothing
            Return c.Value
        End Function

        ''' <summary>The cell at (RowIndex, ColumnIndex) counted from this range's top left; setting it sets the cell's value.</summary>
        Default Public Property Item(RowIndex As Object, Optional ColumnIndex As Object = Nothing) As Object
            Get
                ' With ColumnIndex left out, CInt(Nothing) is 0, so the cell to the left of the
                ' range's first column is taken; Excel instead counts RowIndex through the range's
                ' cells row by row.
                Dim r = Row1 + CInt(RowIndex) - 1, k = Col1 + CInt(ColumnIndex) - 1
                Return New Range(Owner, r, k, r, k)
            End Get
            Set(v As Object)
                CType(Item(RowIndex, ColumnIndex), Range).Value = v
            End Set
        End Property

        Public WriteOnly Property NumberFormat As Object
            Set(v As Object)
                Dim style = If(Row2 = XLHelper.MaxRowNumber AndAlso Col2 = XLHelper.MaxColumnNumber, Owner.Sheet.Style, Cells.Style)
                style.NumberFormat.Format = CStr(v)
            End Set
        End Property

        Public ReadOnly Property Interior As Interior
            Get
                Return New Interior(Cells)
            End Get
        End Property
    End Class

    Public Class Areas
        Private ReadOnly Only As Range

        Friend Sub New(only As Range)
            Me.Only = only
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return 1
            End Get
        End Property

        Default Public ReadOnly Property Item(Index As Integer) As Range
            Get
                Return Only
            End Get
        End Property
    End Class

    Public Class Interior
        Private ReadOnly Cells As IXLRange
        ' The first colours of Excel's default palette, by ColorIndex.
        Private Shared ReadOnly Palette As XLColor() = {XLColor.NoColor, XLColor.Black, XLColor.White, XLColor.Red, XLColor.FromArgb(0, 255, 0), XLColor.Blue, XLColor.Yellow, XLColor.FromArgb(255, 0, 255), XLColor.Cyan}

        Friend Sub New(cells As IXLRange)
            Me.Cells = cells
        End Sub

        Public WriteOnly Property ColorIndex As Object
            Set(v As Object)
                ' Only indexes up to 8 are in this palette, so larger ones throw, while Excel
                ' accepts any ColorIndex from 1 to 56.
                Cells.Style.Fill.BackgroundColor = Palette(CInt(v))
            End Set
        End Property
    End Class
End Namespace
