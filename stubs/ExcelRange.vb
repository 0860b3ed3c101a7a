' Stand-in for Microsoft Excel's Range and Interior automation objects (see ExcelApplication.vb):
' a block of cells of one worksheet, read and written through NPOI. Value reads as Excel gives it:
' numbers as Double, text as String, dates as Date, an empty cell as Nothing (Empty). Text written
' that reads as a number is kept as a number, as Excel does with what is typed into a cell.

Imports NPOI.SS.UserModel

Namespace ExcelAutomation

    Public Class Range

        Private ReadOnly Parent As Worksheet
        Private ReadOnly ByColumns As Boolean
        Friend ReadOnly LastRow As Integer, LastColumn As Integer

        Friend Sub New(ByVal Parent As Worksheet, ByVal Row As Integer, ByVal Column As Integer, ByVal LastRow As Integer, ByVal LastColumn As Integer, Optional ByVal ByColumns As Boolean = False)
            Me.Parent = Parent
            Me.Row = Row
            Me.Column = Column
            Me.LastRow = LastRow
            Me.LastColumn = LastColumn
            Me.ByColumns = ByColumns
        End Sub

        Friend Shared Function Parse(ByVal Sheet As Worksheet, ByVal Address As String) As Range
            Dim corners = Address.Replace("$", "").Split(":"c)
            Dim first = Text.RegularExpressions.Regex.Match(corners(0), "^([A-Za-z]+)([0-9]+)$")
            Dim last = Text.RegularExpressions.Regex.Match(corners(corners.Length - 1), "^([A-Za-z]+)([0-9]+)$")
            If Not first.Success OrElse Not last.Success Then Throw New ArgumentException("Range " & Address)
            Return New Range(Sheet, CInt(first.Groups(2).Value), ColumnNumber(first.Groups(1).Value), CInt(last.Groups(2).Value), ColumnNumber(last.Groups(1).Value))
        End Function

        Friend Shared Function ColumnNumber(ByVal Letters As String) As Integer
            Dim number = 0
            For Each c In Letters.ToUpperInvariant()
                number = number * 26 + AscW(c) - AscW("A"c) + 1
            Next
            Return number
        End Function

        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer

        ''' <summary>The number of rows, or of columns for a range got from Columns.</summary>
        Public ReadOnly Property Count As Integer
            Get
                ' Count gives the number of rows (or columns after Columns), unlike Excel, where
                ' Range.Count is the number of cells, so a 3-row, 2-column range gives 3 here and
                ' 6 in Excel.
                Return If(ByColumns, LastColumn - Column + 1, LastRow - Row + 1)
            End Get
        End Property

        Public ReadOnly Property Rows As Range
            Get
                ' Rows gives back the same block rather than a collection of row ranges as in
                ' Excel, so Rows.Count equals Count here.
                Return New Range(Parent, Row, Column, LastRow, LastColumn)
            End Get
        End Property

        Friend Function Cell(ByVal R As Integer, ByVal C As Integer, ByVal Create As Boolean) As ICell
            Dim sheetRow = Parent.Sheet.GetRow(R - 1)
            If sheetRow Is Nothing Then
                If Not Create Then Return Nothing
                sheetRow = Parent.Sheet.CreateRow(R - 1)
            End If
            Dim found = sheetRow.GetCell(C - 1)
            If found Is Nothing AndAlso Create Then found = sheetRow.CreateCell(C - 1)
            Return found
        End Function

        ''' <summary>Every cell of the range, made where missing; a range down whole columns stops
        ''' at the last row in use.</summary>
        Friend Function AllCells() As List(Of ICell)
            AllCells = New List(Of ICell)
            For r = Row To Math.Min(LastRow, If(Row = 1 AndAlso LastRow = Parent.Parent.Book.SpreadsheetVersion.MaxRows, Parent.Sheet.LastRowNum + 1, LastRow))
                For c = Column To LastColumn
                    AllCells.Add(Cell(r, c, True))
                Next
            Next
        End Function

        ''' <summary>The value of the first cell.</summary>
        Public Property Value As Object
            Get
                ' Only the first cell is read, even for a multi-cell range, unlike Excel, which
                ' returns a two-dimensional array of all values.
                Dim found = Cell(Row, Column, False)
                If found Is Nothing Then Return Nothing
                Select Case If(found.CellType = CellType.Formula, found.CachedFormulaResultType, found.CellType)
                    Case CellType.Numeric
                        If DateUtil.IsCellDateFormatted(found) Then Return found.DateCellValue
                        Return found.NumericCellValue
                    Case CellType.String
                        Return found.StringCellValue
                    Case CellType.Boolean
                        Return found.BooleanCellValue
                End Select
                ' Error cells and other types read as Nothing in this stub, where Excel would give
                ' an error value.
                Return Nothing
            End Get
            Set(ByVal value As Object)
                ' Only the first cell is written, unlike Excel, which puts the value into every
                ' cell of the range.
                Dim target = Cell(Row, Column, True)
                Dim number As Double
                If value Is Nothing OrElse (TypeOf value Is String AndAlso CStr(value) = "") Then
                    target.SetBlank()
                ElseIf TypeOf value Is Date Then
                    target.SetCellValue(CDate(value))
                    If Not DateUtil.IsCellDateFormatted(target) Then Parent.Parent.Restyle(target, "date", Sub(s) s.DataFormat = 22)
                ElseIf TypeOf value Is Boolean Then
                    target.SetCellValue(CBool(value))
                ElseIf TypeOf value Is String Then
                    If Double.TryParse(CStr(value), Globalization.NumberStyles.Float, Globalization.CultureInfo.CurrentCulture, number) AndAlso
                       Not Double.IsNaN(number) AndAlso Not Double.IsInfinity(number) Then
                        target.SetCellValue(number)
                    Else
                        ' Text beginning with "=" is stored as plain text in this stub, whereas
                        ' Excel enters it as a formula.
                        target.SetCellValue(CStr(value))
                    End If
                Else
                    target.SetCellValue(CDbl(value))
                End If
            End Set
        End Property

        Public Property NumberFormatLocal As String
            Get
                Dim found = Cell(Row, Column, False)
                Return If(found Is Nothing, "General", found.CellStyle.GetDataFormatString())
            End Get
            Set(ByVal value As String)
                Dim format = Parent.Parent.Book.CreateDataFormat().GetFormat(value)
                ' A range over whole columns is formatted only down to the last row in use, unlike
                ' Excel, which formats the entire columns.
                For Each c In AllCells()
                    Parent.Parent.Restyle(c, "format " & value, Sub(s) s.DataFormat = format)
                Next
            End Set
        End Property

        Public Property ColumnWidth As Double
            Get
                ' The width of the first column is returned even when the widths differ, where
                ' Excel returns Null.
                Return Parent.Sheet.GetColumnWidth(Column - 1) / 256
            End Get
            Set(ByVal value As Double)
                For c = Column To LastColumn
                    Parent.Sheet.SetColumnWidth(c - 1, CInt(value * 256))
                Next
            End Set
        End Property

        Public ReadOnly Property Interior As Interior
            Get
                Return New Interior(Me, Parent.Parent)
            End Get
        End Property

        ''' <summary>A thin line around the range, in Color if given, else ColorIndex, else
        ''' automatic.</summary>
        Public Sub BorderAround(Optional ByVal LineStyle As Object = Nothing, Optional ByVal Weight As Object = Nothing, Optional ByVal ColorIndex As Object = Nothing, Optional ByVal Color As Object = Nothing)
            ' LineStyle and Weight are ignored and the border is always thin, unlike Excel, which
            ' uses the given style and weight.
            Dim index As Short = If(Color IsNot Nothing, Interior.NearestIndex(CInt(Color)), If(ColorIndex IsNot Nothing, CShort(CInt(ColorIndex) + 7), IndexedColors.Automatic.Index))
            For Each c In AllCells()
                Dim r = c.RowIndex + 1, col = c.ColumnIndex + 1
                Parent.Parent.Restyle(c, "border " & (r = Row) & (r = LastRow) & (col = Column) & (col = LastColumn) & index,
                    Sub(s)
                        If r = Row Then s.BorderTop = BorderStyle.Thin : s.TopBorderColor = index
                        If r = LastRow Then s.BorderBottom = BorderStyle.Thin : s.BottomBorderColor = index
                        If col = Column Then s.BorderLeft = BorderStyle.Thin : s.LeftBorderColor = index
                        If col = LastColumn Then s.BorderRight = BorderStyle.Thin : s.RightBorderColor = index
                    End Sub)
            Next
        End Sub

        ''' <summary>The cell reached from this one as Ctrl and an arrow key would: xlUp -4162,
        ''' xlDown -4121, xlToLeft -4159, xlToRight -4161.</summary>
        Public Function [End](ByVal Direction As Integer) As Range
            Dim dr = If(Direction = -4162, -1, If(Direction = -4121, 1, 0))
            Dim dc = If(Direction = -4159, -1, If(Direction = -4161, 1, 0))
            Dim maxRow = Parent.Parent.Book.SpreadsheetVersion.MaxRows, maxCol = Parent.Parent.Book.SpreadsheetVersion.MaxColumns
            Dim r = Row, c = Column
            Dim inBlock = Filled(r, c) AndAlso Filled(r + dr, c + dc)
            Do While r + dr >= 1 AndAlso r + dr <= maxRow AndAlso c + dc >= 1 AndAlso c + dc <= maxCol
                If inBlock AndAlso Not Filled(r + dr, c + dc) Then Exit Do
                r += dr : c += dc
                If Not inBlock AndAlso Filled(r, c) Then Exit Do
            Loop
            Return New Range(Parent, r, c, r, c)
        End Function

        Private Function Filled(ByVal R As Integer, ByVal C As Integer) As Boolean
            If R < 1 OrElse C < 1 Then Return False
            Dim found = Cell(R, C, False)
            Return found IsNot Nothing AndAlso found.CellType <> CellType.Blank AndAlso Not (found.CellType = CellType.String AndAlso found.StringCellValue = "")
        End Function

        Public Sub [Select]()
            ' The sheet is activated first, whereas Excel raises an error when Select is called on
            ' a range of a sheet that is not active.
            Parent.Activate()
            Application.SetSelection(Me)
        End Sub
    End Class

    ''' <summary>The fill of a range: Color (an RGB number), ColorIndex (Excel's 56-colour palette,
    ''' -4142 for none) and Pattern (1 solid, -4142 none). Read from the first cell.</summary>
    Public Class Interior

        Private ReadOnly Cells As Range
        Private ReadOnly Book As Workbook

        Friend Sub New(ByVal Cells As Range, ByVal Book As Workbook)
            Me.Cells = Cells
            Me.Book = Book
        End Sub

        Private ReadOnly Property Style As ICellStyle
            Get
                Dim found = Cells.Cell(Cells.Row, Cells.Column, False)
                Return If(found Is Nothing, Book.Book.GetCellStyleAt(0), found.CellStyle)
            End Get
        End Property

        Public Property Color As Integer
            Get
                If Style.FillPattern = FillPattern.NoFill Then Return &HFFFFFF
                Dim rgb = If(TypeOf Style Is NPOI.XSSF.UserModel.XSSFCellStyle,
                             CType(Style, NPOI.XSSF.UserModel.XSSFCellStyle).FillForegroundXSSFColor?.RGB,
                             CType(Book.Book, NPOI.HSSF.UserModel.HSSFWorkbook).GetCustomPalette().GetColor(Style.FillForegroundColor)?.RGB)
                If rgb Is Nothing Then Return 0
                Return rgb(0) + rgb(1) * 256 + rgb(2) * 65536
            End Get
            Set(ByVal value As Integer)
                For Each c In Cells.AllCells()
                    Book.Restyle(c, "color " & value,
                        Sub(s)
                            If TypeOf s Is NPOI.XSSF.UserModel.XSSFCellStyle Then
                                CType(s, NPOI.XSSF.UserModel.XSSFCellStyle).SetFillForegroundColor(New NPOI.XSSF.UserModel.XSSFColor(New Byte() {CByte(value And 255), CByte((value >> 8) And 255), CByte((value >> 16) And 255)}))
                            Else
                                s.FillForegroundColor = NearestIndex(value)
                            End If
                            s.FillPattern = FillPattern.SolidForeground
                        End Sub)
                Next
            End Set
        End Property

        Public Property ColorIndex As Integer
            Get
                If Style.FillPattern = FillPattern.NoFill Then Return -4142
                Return NearestIndex(Color) - 7
            End Get
            Set(ByVal value As Integer)
                For Each c In Cells.AllCells()
                    Book.Restyle(c, "colorindex " & value,
                        Sub(s)
                            If value = -4142 Then
                                s.FillPattern = FillPattern.NoFill
                            Else
                                s.FillForegroundColor = CShort(value + 7)
                                s.FillPattern = FillPattern.SolidForeground
                            End If
                        End Sub)
                Next
            End Set
        End Property

        Public Property Pattern As Integer
            Get
                Return If(Style.FillPattern = FillPattern.NoFill, -4142, CInt(Style.FillPattern))
            End Get
            Set(ByVal value As Integer)
                For Each c In Cells.AllCells()
                    Book.Restyle(c, "pattern " & value, Sub(s) s.FillPattern = If(value = -4142, FillPattern.NoFill, CType(value, FillPattern)))
                Next
            End Set
        End Property

        ''' <summary>The palette index (8 to 63, Excel's ColorIndex + 7) nearest to an RGB number.</summary>
        Friend Shared Function NearestIndex(ByVal Color As Integer) As Short
            Dim best = Double.MaxValue, nearest As Short = 8
            For Each entry In NPOI.HSSF.Util.HSSFColor.GetIndexHash()
                If entry.Key < 8 OrElse entry.Key > 63 Then Continue For
                Dim rgb = entry.Value.RGB
                Dim distance = (rgb(0) - (Color And 255)) ^ 2 + (rgb(1) - ((Color >> 8) And 255)) ^ 2 + (rgb(2) - ((Color >> 16) And 255)) ^ 2
                If distance < best Then best = distance : nearest = CShort(entry.Key)
            Next
            Return nearest
        End Function
    End Class
End Namespace
