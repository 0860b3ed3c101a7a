' Stand-in for Microsoft Excel's automation object ("Excel.Application") that GARVONO reaches
' late-bound through GetObject / CreateObject. Excel is a host program, so this gives only the
' members GARVONO calls. Workbooks are real files: Open reads an .xls or .xlsx file and
' Close(savechanges:=True) writes it back, through NPOI. There is one running Excel per program:
' every Application made by CreateObject works on the same open books until Quit. Nothing is shown
' and nothing asks: closing without savechanges, or quitting, drops unsaved changes, as Excel does
' with its alerts off.

Namespace ExcelAutomation

    <System.Runtime.InteropServices.ProgId("Excel.Application")>
    Public Class Application

        Private Shared OpenBooks As New Workbooks
        Private Shared CurrentSelection As Object
        Private Shared Shown As Boolean
        Private Shared Alerts As Boolean = True
        Private Shared State As Integer = -4143

        Public Property Visible As Boolean
            Get
                Return Shown
            End Get
            Set(ByVal value As Boolean)
                Shown = value
            End Set
        End Property

        Public Property DisplayAlerts As Boolean
            Get
                Return Alerts
            End Get
            Set(ByVal value As Boolean)
                Alerts = value
            End Set
        End Property

        Public Property WindowState As Integer
            Get
                Return State
            End Get
            Set(ByVal value As Integer)
                State = value
            End Set
        End Property

        Public ReadOnly Property Workbooks As Workbooks
            Get
                Return OpenBooks
            End Get
        End Property

        Public ReadOnly Property ActiveWorkbook As Workbook
            Get
                Return OpenBooks.Active
            End Get
        End Property

        Public ReadOnly Property Worksheets As Sheets
            Get
                Return OpenBooks.Active.Worksheets
            End Get
        End Property

        Public ReadOnly Property Windows As Windows
            Get
                Return New Windows(OpenBooks)
            End Get
        End Property

        Public ReadOnly Property ActiveWindow As Window
            Get
                If OpenBooks.Active Is Nothing Then Return Nothing
                Return New Window(OpenBooks.Active)
            End Get
        End Property

        Public ReadOnly Property Selection As Object
            Get
                Return CurrentSelection
            End Get
        End Property

        Friend Shared Sub SetSelection(ByVal value As Object)
            CurrentSelection = value
        End Sub

        Public Sub Quit()
            OpenBooks = New Workbooks
            CurrentSelection = Nothing
            Shown = False
            Alerts = True
            State = -4143
        End Sub
    End Class

    Public Class Workbooks
        Implements System.Collections.IEnumerable

        Private ReadOnly Books As New List(Of Workbook)
        Private Added As Integer
        Friend Active As Workbook

        Public ReadOnly Property Count As Integer
            Get
                Return Books.Count
            End Get
        End Property

        ''' <summary>By number (1-based) or by name, without regard to case; a saved book's name may
        ''' be given without its extension.</summary>
        Default Public ReadOnly Property Item(ByVal Index As Object) As Workbook
            Get
                If TypeOf Index Is String Then
                    For Each b In Books
                        If String.Equals(b.Name, Index, StringComparison.OrdinalIgnoreCase) OrElse
                           String.Equals(System.IO.Path.GetFileNameWithoutExtension(b.Name), Index, StringComparison.OrdinalIgnoreCase) Then Return b
                    Next
                    Throw New IndexOutOfRangeException
                End If
                Return Books(CInt(Index) - 1)
            End Get
        End Property

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Books.ToArray().GetEnumerator()
        End Function

        Public Function Add() As Workbook
            Added += 1
            Dim book As New NPOI.XSSF.UserModel.XSSFWorkbook
            book.CreateSheet("Sheet1")
            Return Opened(New Workbook(Me, book, "Book" & Added, Nothing))
        End Function

        Public Function Open(ByVal Filename As String) As Workbook
            Using file = System.IO.File.OpenRead(Filename)
                Return Opened(New Workbook(Me, NPOI.SS.UserModel.WorkbookFactory.Create(file),
                                           Filename.Substring(Filename.LastIndexOfAny({"\"c, "/"c}) + 1), Filename))
            End Using
        End Function

        Private Function Opened(ByVal Book As Workbook) As Workbook
            Books.Add(Book)
            Active = Book
            Return Book
        End Function

        Friend Sub Minimized(ByVal Book As Workbook)
            If Active IsNot Book Then Return
            For i = Books.Count - 1 To 0 Step -1
                If Books(i) IsNot Book AndAlso Books(i).WindowState <> -4140 Then
                    Active = Books(i)
                    Return
                End If
            Next
        End Sub

        Friend Sub Closed(ByVal Book As Workbook)
            Books.Remove(Book)
            If Active Is Book Then Active = If(Books.Count = 0, Nothing, Books(Books.Count - 1))
        End Sub
    End Class

    ''' <summary>One window per open book, named as the book.</summary>
    Public Class Windows

        Private ReadOnly Books As Workbooks

        Friend Sub New(ByVal Books As Workbooks)
            Me.Books = Books
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return Books.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal Index As Object) As Window
            Get
                Return New Window(Books(Index))
            End Get
        End Property
    End Class

    Public Class Window

        ''' <summary>The rows and columns a window shows; there is no screen here.</summary>
        Private Const VisibleRows As Integer = 30, VisibleColumns As Integer = 15
        Private ReadOnly Book As Workbook

        Friend Sub New(ByVal Book As Workbook)
            Me.Book = Book
        End Sub

        Public Property WindowState As Integer
            Get
                Return Book.WindowState
            End Get
            Set(ByVal value As Integer)
                Book.WindowState = value
                ' As in Excel, minimizing the active window activates the next one not minimized.
                If value = -4140 Then Book.Books.Minimized(Book)
            End Set
        End Property

        Public Sub Activate()
            Book.Activate()
        End Sub

        Public ReadOnly Property VisibleRange As Range
            Get
                Dim sheet = Book.ActiveSheet
                Return New Range(sheet, sheet.Sheet.TopRow + 1, 1, sheet.Sheet.TopRow + VisibleRows, VisibleColumns)
            End Get
        End Property

        Public Sub SmallScroll(Optional ByVal Down As Object = Nothing)
            Dim sheet = Book.ActiveSheet.Sheet
            sheet.TopRow = CShort(Math.Max(0, sheet.TopRow + CInt(If(Down, 0))))
        End Sub
    End Class
End Namespace
