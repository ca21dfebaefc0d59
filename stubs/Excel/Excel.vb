' Stand-in for the Excel application (Microsoft.Office.Interop.Excel): only the members the
' program calls, with the file work handed to ClosedXML. It reads and writes .xlsx only. Making
' the application Visible shows a workbook that was never saved by writing it into the user's
' documents folder under Excel's default name, the first free one of Book1.xlsx, Book2.xlsx, ...
Imports System.IO
Imports ClosedXML.Excel

Namespace Global.Microsoft.Office.Interop.Excel
    Public Enum XlReferenceStyle
        xlA1 = 1
    End Enum

    Public Class Range
        Private ReadOnly Cells As IXLRange
        Private ReadOnly Counted As Integer

        ' Count counts what the range was taken as: its cells, or (through Rows, Columns) its rows or columns.
        Friend Sub New(ByVal cells As IXLRange, Optional ByVal counted As Integer = -1)
            Me.Cells = cells
            Me.Counted = If(counted < 0, cells.RowCount() * cells.ColumnCount(), counted)
        End Sub

        ''' <summary>The first cell's value: Nothing when it is empty, a Double for a number.</summary>
        Public ReadOnly Property Value As Object
            Get
                Dim cell As IXLCell = Cells.FirstCell()
                Return If(cell.IsEmpty(), Nothing, cell.Value)
            End Get
        End Property

        Public WriteOnly Property ColumnWidth As Object
            Set(ByVal value As Object)
                Cells.Worksheet.Columns(Cells.RangeAddress.FirstAddress.ColumnNumber, Cells.RangeAddress.LastAddress.ColumnNumber).Width = CDbl(value)
            End Set
        End Property

        ''' <summary>"$A$1:$C$4", or "$A$1" for one cell.</summary>
        Public Function Address(Optional ByVal RowAbsolute As Boolean = True, Optional ByVal ColumnAbsolute As Boolean = True, Optional ByVal ReferenceStyle As XlReferenceStyle = XlReferenceStyle.xlA1) As String
            Dim one As Func(Of IXLAddress, String) = Function(a) If(ColumnAbsolute, "$", "") & a.ColumnLetter & If(RowAbsolute, "$", "") & a.RowNumber
            Dim first As String = one(Cells.RangeAddress.FirstAddress), last As String = one(Cells.RangeAddress.LastAddress)
            Return If(first = last, first, first & ":" & last)
        End Function

        Public ReadOnly Property Rows As Range
            Get
                Return New Range(Cells, Cells.RowCount())
            End Get
        End Property

        Public ReadOnly Property Columns As Range
            Get
                Return New Range(Cells, Cells.ColumnCount())
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return Counted
            End Get
        End Property
    End Class

    Public Class Worksheet
        Private ReadOnly Sheet As IXLWorksheet

        Friend Sub New(ByVal sheet As IXLWorksheet)
            Me.Sheet = sheet
        End Sub

        ''' <summary>One cell, read through .Value; assigning to it sets the cell's value.</summary>
        Default Public Property Cells(ByVal row As Integer, ByVal column As Integer) As Object
            Get
                Return New Range(Sheet.Cell(row, column).AsRange())
            End Get
            Set(ByVal value As Object)
                Sheet.Cell(row, column).Value = value
            End Set
        End Property

        Public ReadOnly Property Columns(ByVal address As String) As Range
            Get
                Return New Range(Sheet.Range(address))
            End Get
        End Property

        ''' <summary>The cells from the first to the last that hold something; $A$1 on an empty sheet, as in Excel.</summary>
        Public ReadOnly Property UsedRange As Range
            Get
                Return New Range(If(Sheet.RangeUsed(), Sheet.Range("A1")))
            End Get
        End Property
    End Class

    Public Class Workbook
        Friend ReadOnly Book As XLWorkbook
        Friend Saved As Boolean

        Friend Sub New(ByVal book As XLWorkbook, ByVal saved As Boolean)
            Me.Book = book
            Me.Saved = saved
        End Sub

        Public ReadOnly Property Worksheets(ByVal index As Integer) As Worksheet
            Get
                Return New Worksheet(Book.Worksheet(index))
            End Get
        End Property

        Public ReadOnly Property ActiveSheet As Worksheet
            Get
                Return New Worksheet(If(Book.Worksheets.FirstOrDefault(Function(s) s.TabActive), Book.Worksheet(1)))
            End Get
        End Property
    End Class

    Public Class Workbooks
        Friend ReadOnly Books As New List(Of Workbook)

        Public Function Open(ByVal filename As String) As Workbook
            Books.Add(New Workbook(New XLWorkbook(filename), True))
            Return Books.Last()
        End Function

        ''' <summary>A new workbook of one empty sheet, Sheet1.</summary>
        Public Function Add() As Workbook
            Books.Add(New Workbook(New XLWorkbook(), False))
            Books.Last().Book.Worksheets.Add("Sheet1")
            Return Books.Last()
        End Function
    End Class

    Public Class Application
        Public ReadOnly Property Workbooks As New Workbooks

        ''' <summary>True shows each workbook never saved: it is written as Book1.xlsx, Book2.xlsx, ... (the first free name) in the documents folder.</summary>
        Public WriteOnly Property Visible As Boolean
            Set(ByVal value As Boolean)
                If Not value Then Return
                Dim folder As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
                For Each book As Workbook In Workbooks.Books.Where(Function(b) Not b.Saved)
                    Dim n As Integer = 1
                    While File.Exists(Path.Combine(folder, "Book" & n & ".xlsx"))
                        n += 1
                    End While
                    book.Book.SaveAs(Path.Combine(folder, "Book" & n & ".xlsx"))
                    book.Saved = True
                Next
            End Set
        End Property

        Public Sub Quit()
            For Each book As Workbook In Workbooks.Books
                book.Book.Dispose()
            Next
            Workbooks.Books.Clear()
        End Sub
    End Class

    Public Class ApplicationClass
        Inherits Application
    End Class
End Namespace
