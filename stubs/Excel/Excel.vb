' Stand-in for Microsoft.Office.Interop.Excel (there is no Excel and no COM here).
' Only the members ElviNex calls; the workbook file itself is read and written by ClosedXML.
Imports ClosedXML.Excel

Namespace Microsoft.Office.Interop.Excel

    Public Class Application
        Public Property Visible As Boolean
        Public ReadOnly Property Workbooks As New Workbooks

        Public Sub Quit()
            Workbooks.CloseAll()
        End Sub
    End Class

    Public Class Workbooks
        Private ReadOnly opened As New List(Of Workbook)

        Public Function Add() As Workbook
            Dim book As New XLWorkbook()
            book.AddWorksheet("Sheet1")
            Return Track(New Workbook(book, Nothing))
        End Function

        Public Function Open(fileName As String) As Workbook
            Return Track(New Workbook(New XLWorkbook(fileName), fileName))
        End Function

        Private Function Track(book As Workbook) As Workbook
            opened.Add(book)
            Return book
        End Function

        Friend Sub CloseAll()
            For Each book In opened
                book.Close()
            Next
            opened.Clear()
        End Sub
    End Class

    Public Class Workbook
        Private book As XLWorkbook
        Private fileName As String

        Friend Sub New(xl As XLWorkbook, path As String)
            book = xl
            fileName = path
        End Sub

        Public ReadOnly Property Sheets As Sheets
            Get
                Return New Sheets(book)
            End Get
        End Property

        Public ReadOnly Property Worksheets As Sheets
            Get
                Return Sheets
            End Get
        End Property

        Public ReadOnly Property ActiveSheet As Worksheet
            Get
                ' Always the first worksheet. In the library this is the sheet that is active, and
                ' Sheets.Add makes the new sheet the active one.
                Return New Worksheet(book.Worksheets.First())
            End Get
        End Property

        Public Sub SaveAs(path As String)
            book.SaveAs(path)
            fileName = path
        End Sub

        Public Sub Close()
            If book IsNot Nothing Then book.Dispose()
            book = Nothing
        End Sub
    End Class

    Public Class Sheets
        Private ReadOnly book As XLWorkbook

        Friend Sub New(xl As XLWorkbook)
            book = xl
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return book.Worksheets.Count
            End Get
        End Property

        ''' <summary>Sheets are numbered from 1, as in Excel.</summary>
        Default Public ReadOnly Property Item(index As Integer) As Worksheet
            Get
                Return New Worksheet(book.Worksheet(index))
            End Get
        End Property

        ''' <summary>Adds a sheet before the given one, or before the first sheet when none is given.</summary>
        Public Function Add(Optional Before As Object = Nothing) As Worksheet
            ' With no Before, the sheet goes in front of the first sheet. In the library it goes
            ' in front of the active sheet.
            Dim position = 1
            If TypeOf Before Is Worksheet Then position = DirectCast(Before, Worksheet).Sheet.Position
            Dim n = book.Worksheets.Count + 1
            Dim name = "Sheet" & n
            While book.Worksheets.Contains(name)
                n += 1
                name = "Sheet" & n
            End While
            Return New Worksheet(book.Worksheets.Add(name, position))
        End Function
    End Class

    Public Class Worksheet
        Friend ReadOnly Sheet As IXLWorksheet

        Friend Sub New(ws As IXLWorksheet)
            Sheet = ws
        End Sub

        Public Function Range(address As String) As Range
            Return New Range(Sheet.Range(address))
        End Function

        Public ReadOnly Property Cells As Range
            Get
                ' Only cell A1 of the sheet, where the library gives every cell. Indexing with
                ' Cells(r, c) still works by offset from A1, but Cells.Value reads and writes only
                ' A1.
                Return New Range(Sheet.Range(1, 1, 1, 1))
            End Get
        End Property
    End Class

    Public Class Font
        Private ReadOnly cells As IXLRange

        Friend Sub New(range As IXLRange)
            cells = range
        End Sub

        Public Property Bold As Boolean
            Get
                Return cells.Style.Font.Bold
            End Get
            Set(value As Boolean)
                cells.Style.Font.Bold = value
            End Set
        End Property
    End Class

    Public Class Range
        Private ReadOnly cells As IXLRange

        Friend Sub New(range As IXLRange)
            cells = range
        End Sub

        Public ReadOnly Property Font As Font
            Get
                Return New Font(cells)
            End Get
        End Property

        ''' <summary>The cell at (row, column) counted from this range's first cell, both from 1.</summary>
        Default Public ReadOnly Property Item(row As Integer, column As Integer) As Range
            Get
                Dim first = cells.FirstCell().Address
                Dim r = first.RowNumber + row - 1, c = first.ColumnNumber + column - 1
                Return New Range(cells.Worksheet.Range(r, c, r, c))
            End Get
        End Property

        Public Function Resize(rows As Integer, columns As Integer) As Range
            Dim first = cells.FirstCell().Address
            Return New Range(cells.Worksheet.Range(first.RowNumber, first.ColumnNumber, first.RowNumber + rows - 1, first.ColumnNumber + columns - 1))
        End Function

        ''' <summary>
        ''' One cell reads as its value (Nothing when empty, Double for numbers); a two-dimensional
        ''' array written to a range fills it row by row from its first cell, a single value fills every cell.
        ''' </summary>
        Public Property Value As Object
            Get
                ' Only the first cell is read. For a range of several cells the library returns a
                ' two-dimensional array of all their values.
                Dim v = cells.FirstCell().Value
                If v.IsBlank Then Return Nothing
                If v.IsNumber Then Return v.GetNumber()
                If v.IsBoolean Then Return v.GetBoolean()
                If v.IsDateTime Then Return v.GetDateTime()
                Return v.ToString()
            End Get
            Set(value As Object)
                Dim rows = cells.RowCount(), columns = cells.ColumnCount()
                Dim table = TryCast(value, Array)
                For r = 1 To rows
                    For c = 1 To columns
                        Dim item As Object = value
                        If table IsNot Nothing AndAlso table.Rank = 2 Then
                            Dim i = table.GetLowerBound(0) + r - 1, j = table.GetLowerBound(1) + c - 1
                            item = If(i <= table.GetUpperBound(0) AndAlso j <= table.GetUpperBound(1), table.GetValue(i, j), Nothing)
                        End If
                        cells.Cell(r, c).Value = XLCellValue.FromObject(item)
                    Next
                Next
            End Set
        End Property
    End Class

End Namespace
