' Stand-in for Microsoft Excel's object model on machines without Office (no COM here; see README).
' It holds only the members that src/ calls and reads the first sheet of an .xlsx with
' DocumentFormat.OpenXml: text cells give strings, number cells doubles, empty cells Nothing.
Imports System.Globalization
Imports DocumentFormat.OpenXml.Packaging
Imports S = DocumentFormat.OpenXml.Spreadsheet

Namespace Microsoft.Office.Interop.Excel

    Public Enum XlDirection
        xlDown = -4121
        xlToLeft = -4159
        xlToRight = -4161
        xlUp = -4162
    End Enum

    ' Each Application stands for an Excel process, running from New until Quit; Running counts them.
    Public Class Application
        Public Shared Property Running As Integer
        Public ReadOnly Property Workbooks As New Workbooks()

        Public Sub New()
            Running += 1
        End Sub

        Public Sub Quit()
            Running -= 1
        End Sub
    End Class

    Public Class Workbooks
        Public Function Open(Filename As String) As Workbook
            Return New Workbook(Filename)
        End Function
    End Class

    Public Class Workbook
        Private ReadOnly sheetList As New List(Of Worksheet)

        Friend Sub New(path As String)
            ' Only an Open XML package (.xlsx) can be read here, and it is read once and closed
            ' again, whereas Excel's Workbooks.Open also takes .xls, .csv and other formats.
            Using book = SpreadsheetDocument.Open(path, False)
                Dim part = book.WorkbookPart
                Dim strings = part.SharedStringTablePart?.SharedStringTable.Elements(Of S.SharedStringItem)().Select(Function(i) i.InnerText).ToList()
                For Each sheet In part.Workbook.Sheets.Elements(Of S.Sheet)()
                    Dim ws As New Worksheet()
                    For Each cell In DirectCast(part.GetPartById(sheet.Id), WorksheetPart).Worksheet.Descendants(Of S.Cell)()
                        Dim value = CellValue(cell, strings)
                        If value IsNot Nothing Then ws.Values(Worksheet.Address(cell.CellReference.Value)) = value
                    Next
                    sheetList.Add(ws)
                Next
            End Using
        End Sub

        Private Shared Function CellValue(cell As S.Cell, strings As List(Of String)) As Object
            Dim kind = If(cell.DataType Is Nothing, S.CellValues.Number, cell.DataType.Value)
            If kind = S.CellValues.InlineString Then Return If(cell.InlineString Is Nothing, Nothing, cell.InlineString.InnerText)
            If cell.CellValue Is Nothing Then Return Nothing
            Dim text = cell.CellValue.Text
            If kind = S.CellValues.SharedString Then Return strings(Integer.Parse(text))
            If kind = S.CellValues.Boolean Then Return text = "1"
            ' Number cells always give a Double here, whatever their format, whereas Excel's Value
            ' gives a Date for date-formatted cells and a Decimal for currency-formatted ones.
            If kind = S.CellValues.Number Then Return Double.Parse(text, CultureInfo.InvariantCulture)
            Return text
        End Function

        Public ReadOnly Property Sheets As Sheets
            Get
                Return New Sheets(sheetList)
            End Get
        End Property

        ''' <summary>
        ''' Does nothing here, since the file was already closed once it was read; Excel's Close
        ''' closes the workbook.
        ''' </summary>
        Public Sub Close()
        End Sub
    End Class

    Public Class Sheets
        Private ReadOnly list As List(Of Worksheet)

        Friend Sub New(list As List(Of Worksheet))
            Me.list = list
        End Sub

        Default Public ReadOnly Property Item(index As Object) As Worksheet
            Get
                ' Only a 1-based number works here, and a sheet's name makes CInt fail, whereas
                ' Excel's Sheets also takes a name.
                Return list(CInt(index) - 1)
            End Get
        End Property
    End Class

    Public Class Worksheet
        Friend Const MaxRow As Integer = 1048576
        Friend Const MaxColumn As Integer = 16384
        Friend ReadOnly Values As New Dictionary(Of Tuple(Of Integer, Integer), Object)

        ' "B12" -> (12, 2)
        Friend Shared Function Address(reference As String) As Tuple(Of Integer, Integer)
            Dim letters = New String(reference.TakeWhile(Function(c) Char.IsLetter(c)).ToArray())
            Return Tuple.Create(Integer.Parse(reference.Substring(letters.Length)), ColumnNumber(letters))
        End Function

        Friend Shared Function ColumnNumber(letters As String) As Integer
            Dim n = 0
            For Each c In letters.ToUpperInvariant()
                n = n * 26 + (AscW(c) - AscW("A"c) + 1)
            Next
            Return n
        End Function

        Public ReadOnly Property Cells As Range
            Get
                Return New Range(Me, 1, 1, MaxRow, MaxColumn)
            End Get
        End Property

        Public ReadOnly Property Rows As Range
            Get
                Return Cells.Rows
            End Get
        End Property

        ' From the first to the last used row and column, as Excel counts them.
        Public ReadOnly Property UsedRange As Range
            Get
                ' Only cells that hold a value count here, whereas Excel's UsedRange also takes in
                ' cells that are merely formatted.
                If Values.Count = 0 Then Return New Range(Me, 1, 1, 1, 1)
                Return New Range(Me, Values.Keys.Min(Function(k) k.Item1), Values.Keys.Min(Function(k) k.Item2),
                                 Values.Keys.Max(Function(k) k.Item1), Values.Keys.Max(Function(k) k.Item2))
            End Get
        End Property
    End Class

    Public Class Range
        Private ReadOnly sheet As Worksheet
        Private ReadOnly top, left, bottom, right As Integer
        Private countsColumns As Boolean

        Friend Sub New(sheet As Worksheet, top As Integer, left As Integer, bottom As Integer, right As Integer)
            Me.sheet = sheet
            Me.top = top
            Me.left = left
            Me.bottom = bottom
            Me.right = right
        End Sub

        ' Cells(row, column), the column as a number or as letters such as "A".
        Default Public ReadOnly Property Item(row As Object, column As Object) As Range
            Get
                Dim c = If(TypeOf column Is String, Worksheet.ColumnNumber(CStr(column)), CInt(column))
                Return New Range(sheet, top + CInt(row) - 1, left + c - 1, top + CInt(row) - 1, left + c - 1)
            End Get
        End Property

        ''' <summary>
        ''' Read-only here, unlike Excel, where Value can also be set.
        ''' </summary>
        Public ReadOnly Property Value As Object
            Get
                Dim v As Object = Nothing
                sheet.Values.TryGetValue(Tuple.Create(top, left), v)
                Return v
            End Get
        End Property

        Public ReadOnly Property Row As Integer
            Get
                Return top
            End Get
        End Property

        Public ReadOnly Property Rows As Range
            Get
                Return New Range(sheet, top, left, bottom, right)
            End Get
        End Property

        Public ReadOnly Property Columns As Range
            Get
                Return New Range(sheet, top, left, bottom, right) With {.countsColumns = True}
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return If(countsColumns, right - left + 1, bottom - top + 1)
            End Get
        End Property

        ' Ctrl+arrow: to the edge of the filled block, or on to the next filled cell, or to the sheet's edge.
        Public ReadOnly Property [End](direction As XlDirection) As Range
            Get
                Dim dr = If(direction = XlDirection.xlUp, -1, If(direction = XlDirection.xlDown, 1, 0))
                Dim dc = If(direction = XlDirection.xlToLeft, -1, If(direction = XlDirection.xlToRight, 1, 0))
                Dim filled = Function(r As Integer, c As Integer) sheet.Values.ContainsKey(Tuple.Create(r, c))
                Dim inside = Function(r As Integer, c As Integer) r >= 1 AndAlso c >= 1 AndAlso r <= Worksheet.MaxRow AndAlso c <= Worksheet.MaxColumn
                Dim rr = top, cc = left
                If Not inside(rr + dr, cc + dc) Then Return Me
                Dim inBlock = filled(rr, cc) AndAlso filled(rr + dr, cc + dc)
                Do While inside(rr + dr, cc + dc)
                    rr += dr
                    cc += dc
                    If inBlock AndAlso Not filled(rr + dr, cc + dc) Then Exit Do
                    If Not inBlock AndAlso filled(rr, cc) Then Exit Do
                Loop
                Return New Range(sheet, rr, cc, rr, cc)
            End Get
        End Property
    End Class
End Namespace
