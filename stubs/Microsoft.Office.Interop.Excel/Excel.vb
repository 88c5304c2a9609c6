' Stand-in for Excel's automation objects (Microsoft.Office.Interop.Excel). Excel cannot run here and
' there is no COM, so these classes hold only the members that Form1 calls, in the forms it calls them,
' and hand the work on to ClosedXML, which reads and writes the .xlsx itself.

Public Class Application
    Public ReadOnly Property Workbooks As New Workbooks

    Public Sub Quit()
        ' No Excel process runs, so there is nothing to end: each workbook lets go of its file on Close.
    End Sub
End Class

Public Class ApplicationClass
    Inherits Application
End Class

Public Class Workbooks
    ''' <summary>A new workbook holding one empty sheet named Sheet1, as Excel gives.</summary>
    Public Function Add(Optional ByVal Template As Object = Nothing) As Workbook
        Dim Book As New XLWorkbook
        Book.AddWorksheet("Sheet1")
        Return New Workbook(Book)
    End Function
End Class

Public Class Workbook
    Private ReadOnly Book As XLWorkbook

    Friend Sub New(ByVal Book As XLWorkbook)
        Me.Book = Book
    End Sub

    ''' <summary>The sheet of that name, in any case.</summary>
    Public ReadOnly Property Sheets(ByVal Index As Object) As Worksheet
        Get
            Return New Worksheet(Book.Worksheet(CStr(Index)))
        End Get
    End Property

    ''' <summary>Closes the workbook. Whatever was not saved with SaveAs is dropped.</summary>
    Public Sub Close(Optional ByVal SaveChanges As Object = Nothing)
        Book.Dispose()
    End Sub
End Class

Public Class Worksheet
    Private ReadOnly Sheet As IXLWorksheet

    Friend Sub New(ByVal Sheet As IXLWorksheet)
        Me.Sheet = Sheet
    End Sub

    ''' <summary>Every cell of the sheet.</summary>
    Public ReadOnly Property Cells As Range
        Get
            Return New Range(Sheet.AsRange())
        End Get
    End Property

    ''' <summary>Every column of the sheet: Columns("AP") gives one by its letter.</summary>
    Public ReadOnly Property Columns As Range
        Get
            Return Cells.Columns
        End Get
    End Property

    ''' <summary>Every row of the sheet: Rows(2) gives one by its number.</summary>
    Public ReadOnly Property Rows As Range
        Get
            Return Cells.Rows
        End Get
    End Property

    Public Sub SaveAs(ByVal Filename As String)
        Sheet.Workbook.SaveAs(Filename)
    End Sub
End Class

Public Class Range
    Private ReadOnly Area As IXLRange
    ' "Columns" or "Rows" where the range is seen as its columns or its rows, as AutoFit needs.
    Private ReadOnly Part As String

    Friend Sub New(ByVal Area As IXLRange, Optional ByVal Part As String = "")
        Me.Area = Area
        Me.Part = Part
    End Sub

    ''' <summary>
    ''' A cell by row and column, counted from the range's top left; with one argument, a column by its
    ''' letter, or a row by its number where the range is seen as its rows. Assigning to a cell stores
    ''' the text given.
    ''' </summary>
    Default Public Property Item(ByVal RowIndex As Object, Optional ByVal ColumnIndex As Object = Nothing) As Object
        Get
            If ColumnIndex Is Nothing And Part = "Rows" Then
                Return New Range(Area.Row(CInt(RowIndex)).AsRange())
            ElseIf ColumnIndex Is Nothing Then
                Return New Range(Area.Column(CStr(RowIndex)).AsRange())
            End If
            Return New Range(Area.Cell(CInt(RowIndex), CInt(ColumnIndex)).AsRange())
        End Get
        Set(ByVal value As Object)
            Area.Cell(CInt(RowIndex), CInt(ColumnIndex)).Value = CStr(value)
        End Set
    End Property

    Public ReadOnly Property Columns As Range
        Get
            Return New Range(Area, "Columns")
        End Get
    End Property

    Public ReadOnly Property Rows As Range
        Get
            Return New Range(Area, "Rows")
        End Get
    End Property

    ''' <summary>The whole columns that the range spans, top to bottom of the sheet.</summary>
    Public ReadOnly Property EntireColumn As Range
        Get
            Dim Address As IXLRangeAddress = Area.RangeAddress
            Return New Range(Area.Worksheet.Range(1, Address.FirstAddress.ColumnNumber, XLHelper.MaxRowNumber, Address.LastAddress.ColumnNumber))
        End Get
    End Property

    ''' <summary>The whole rows that the range spans, left to right across the sheet.</summary>
    Public ReadOnly Property EntireRow As Range
        Get
            Dim Address As IXLRangeAddress = Area.RangeAddress
            Return New Range(Area.Worksheet.Range(Address.FirstAddress.RowNumber, 1, Address.LastAddress.RowNumber, XLHelper.MaxColumnNumber))
        End Get
    End Property

    Public WriteOnly Property NumberFormat As Object
        Set(ByVal value As Object)
            ' The format of the whole sheet, or of whole columns, is kept once on the sheet or the columns,
            ' not on each of their cells.
            Dim Address As IXLRangeAddress = Area.RangeAddress
            Dim Style As IXLStyle = Area.Style
            If Area.IsEntireSheet() Then
                Style = Area.Worksheet.Style
            ElseIf Area.IsEntireColumn() Then
                Style = Area.Worksheet.Columns(Address.FirstAddress.ColumnNumber, Address.LastAddress.ColumnNumber).Style
            End If
            Style.NumberFormat.Format = CStr(value)
        End Set
    End Property

    ''' <summary>The first cell of the range whose text holds What, in any case, or Nothing where none does.</summary>
    Public Function Find(ByVal What As Object) As Range
        For Each Cell As IXLCell In Area.CellsUsed()
            If Cell.GetString().IndexOf(CStr(What), StringComparison.OrdinalIgnoreCase) >= 0 Then Return New Range(Cell.AsRange())
        Next
        Return Nothing
    End Function

    Public Sub [Select]()
        Area.Select()
    End Sub

    ''' <summary>Removes the range and moves the cells on its right one place left, as Excel does for a column.</summary>
    Public Sub Delete()
        Area.Delete(XLShiftDeletedCells.ShiftCellsLeft)
    End Sub

    ''' <summary>Fits the widths of the range's columns, or the heights of its rows, to their contents.</summary>
    Public Sub AutoFit()
        If Part = "Columns" Then
            For Each Column As IXLRangeColumn In Area.ColumnsUsed()
                Column.WorksheetColumn().AdjustToContents()
            Next
        ElseIf Part = "Rows" Then
            For Each Row As IXLRangeRow In Area.RowsUsed()
                Row.WorksheetRow().AdjustToContents()
            Next
        End If
    End Sub
End Class
