' Stand-in for Microsoft Excel's Workbook, Worksheets and Worksheet automation objects (see
' ExcelApplication.vb). A book holds an NPOI workbook: the cells, fills, borders, number formats
' and column widths GARVONO sets are kept in it and written to the book's file when it is saved.

Imports NPOI.SS.UserModel

Namespace ExcelAutomation

    Public Class Workbook

        Friend ReadOnly Books As Workbooks
        Private ReadOnly Styles As New Dictionary(Of String, Short)
        Private ReadOnly FilePath As String
        Friend ReadOnly Book As IWorkbook
        Friend WindowState As Integer = -4143

        Friend Sub New(ByVal Books As Workbooks, ByVal Book As IWorkbook, ByVal Name As String, ByVal FilePath As String)
            Me.Books = Books
            Me.Book = Book
            Me.Name = Name
            Me.FilePath = FilePath
        End Sub

        Public ReadOnly Property Name As String

        Public ReadOnly Property Worksheets As Sheets
            Get
                Return New Sheets(Me)
            End Get
        End Property

        Public ReadOnly Property ActiveSheet As Worksheet
            Get
                Return New Worksheet(Me, Book.GetSheetAt(Book.ActiveSheetIndex))
            End Get
        End Property

        Public Sub Activate()
            Books.Active = Me
        End Sub

        ''' <summary>A new book that was never saved is saved where Excel's Save As would offer it:
        ''' the Documents folder, under the book's name.</summary>
        Public Sub Close(Optional ByVal SaveChanges As Object = Nothing)
            If SaveChanges IsNot Nothing AndAlso CBool(SaveChanges) Then
                Using file = System.IO.File.Create(If(FilePath, System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), Name & ".xlsx")))
                    Book.Write(file)
                End Using
            End If
            Book.Close()
            Books.Closed(Me)
        End Sub

        ''' <summary>Gives the cell a style made from its own with one change; the same change to
        ''' the same style reuses the style made the first time.</summary>
        Friend Sub Restyle(ByVal Cell As ICell, ByVal Key As String, ByVal Change As Action(Of ICellStyle))
            Dim index As Short
            Key = Cell.CellStyle.Index & "|" & Key
            If Not Styles.TryGetValue(Key, index) Then
                Dim style = Book.CreateCellStyle()
                style.CloneStyleFrom(Cell.CellStyle)
                Change(style)
                index = style.Index
                Styles(Key) = index
            End If
            Cell.CellStyle = Book.GetCellStyleAt(index)
        End Sub
    End Class

    Public Class Sheets
        Implements System.Collections.IEnumerable

        Private ReadOnly Parent As Workbook

        Friend Sub New(ByVal Parent As Workbook)
            Me.Parent = Parent
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return Parent.Book.NumberOfSheets
            End Get
        End Property

        ''' <summary>By number (1-based) or by name, without regard to case.</summary>
        Default Public ReadOnly Property Item(ByVal Index As Object) As Worksheet
            Get
                Dim sheet As ISheet
                If TypeOf Index Is String Then
                    sheet = Parent.Book.GetSheet(Index)
                    If sheet Is Nothing Then Throw New IndexOutOfRangeException
                Else
                    sheet = Parent.Book.GetSheetAt(CInt(Index) - 1)
                End If
                Return New Worksheet(Parent, sheet)
            End Get
        End Property

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Dim all As New List(Of Worksheet)
            For i = 1 To Count
                all.Add(Item(i))
            Next
            Return all.GetEnumerator()
        End Function

        ''' <summary>Adds Count sheets (named Sheet n) in front of Before, behind After, or else in
        ''' front of the active sheet; the last one added is leftmost and becomes the active sheet.</summary>
        Public Function Add(Optional ByVal Before As Object = Nothing, Optional ByVal After As Object = Nothing, Optional ByVal Count As Object = Nothing) As Worksheet
            Dim book = Parent.Book
            Dim at As Integer
            If Before IsNot Nothing Then
                at = book.GetSheetIndex(CType(Before, Worksheet).Sheet)
            ElseIf After IsNot Nothing Then
                at = book.GetSheetIndex(CType(After, Worksheet).Sheet) + 1
            Else
                at = book.ActiveSheetIndex
            End If
            Dim number As Integer = 1
            For i = 1 To CInt(If(Count, 1))
                Do While book.GetSheet("Sheet" & number) IsNot Nothing
                    number += 1
                Loop
                book.CreateSheet("Sheet" & number)
                book.SetSheetOrder("Sheet" & number, at)
            Next
            book.SetActiveSheet(at)
            Return Parent.ActiveSheet
        End Function
    End Class

    Public Class Worksheet

        Friend ReadOnly Parent As Workbook
        Friend ReadOnly Sheet As ISheet

        Friend Sub New(ByVal Parent As Workbook, ByVal Sheet As ISheet)
            Me.Parent = Parent
            Me.Sheet = Sheet
        End Sub

        Public Property Name As String
            Get
                Return Sheet.SheetName
            End Get
            Set(ByVal value As String)
                Parent.Book.SetSheetName(Parent.Book.GetSheetIndex(Sheet), value)
            End Set
        End Property

        ''' <summary>Where the user may scroll; there is no user here, so it is only kept.</summary>
        Public Property ScrollArea As String = ""

        Public ReadOnly Property Cells(ByVal RowIndex As Object, ByVal ColumnIndex As Object) As Range
            Get
                Return New Range(Me, CInt(RowIndex), CInt(ColumnIndex), CInt(RowIndex), CInt(ColumnIndex))
            End Get
        End Property

        ''' <summary>An address ("A7", "$B$2", "a1:c3") or the corners as two ranges.</summary>
        Public ReadOnly Property Range(ByVal Cell1 As Object, Optional ByVal Cell2 As Object = Nothing) As Range
            Get
                Dim first = If(TypeOf Cell1 Is String, ExcelAutomation.Range.Parse(Me, Cell1), CType(Cell1, Range))
                If Cell2 Is Nothing Then Return first
                Dim last = If(TypeOf Cell2 Is String, ExcelAutomation.Range.Parse(Me, Cell2), CType(Cell2, Range))
                Return New Range(Me, Math.Min(first.Row, last.Row), Math.Min(first.Column, last.Column),
                                 Math.Max(first.LastRow, last.LastRow), Math.Max(first.LastColumn, last.LastColumn))
            End Get
        End Property

        Public ReadOnly Property Rows As Range
            Get
                Return New Range(Me, 1, 1, Parent.Book.SpreadsheetVersion.MaxRows, Parent.Book.SpreadsheetVersion.MaxColumns)
            End Get
        End Property

        ''' <summary>All columns, or one column or a span by letter ("A", "B:D").</summary>
        Public ReadOnly Property Columns(Optional ByVal Index As Object = Nothing) As Range
            Get
                If Index Is Nothing Then Return New Range(Me, 1, 1, Parent.Book.SpreadsheetVersion.MaxRows, Parent.Book.SpreadsheetVersion.MaxColumns, True)
                Dim span = CStr(Index).Split(":"c)
                Return New Range(Me, 1, ExcelAutomation.Range.ColumnNumber(span(0)), Parent.Book.SpreadsheetVersion.MaxRows, ExcelAutomation.Range.ColumnNumber(span(span.Length - 1)), True)
            End Get
        End Property

        Public Sub Activate()
            Parent.Book.SetActiveSheet(Parent.Book.GetSheetIndex(Sheet))
            Parent.Activate()
        End Sub
    End Class
End Namespace
