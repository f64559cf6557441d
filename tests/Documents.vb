Imports DocumentFormat.OpenXml
Imports DocumentFormat.OpenXml.Packaging
Imports S = DocumentFormat.OpenXml.Spreadsheet

''' <summary>Reads the letters the program writes and makes the Excel lists a user uploads.</summary>
Public Module Documents
    ''' <summary>The body text of a .docx, one line a paragraph, manual line breaks as "|".</summary>
    Public Function DocxText(path As String) As String
        ' Each paragraph in the body becomes one line, with its text elements kept and each w:br
        ' written as "|". So a paragraph that reads "a", break, "b" gives "a|b". The package is
        ' opened read-only.
        Using doc = WordprocessingDocument.Open(path, False)
            Return String.Join(vbLf, doc.MainDocumentPart.Document.Body.Descendants(Of Wordprocessing.Paragraph)().Select(
                Function(p) String.Concat(p.Descendants().Select(Function(e) If(TypeOf e Is Wordprocessing.Text, e.InnerText, If(TypeOf e Is Wordprocessing.Break, "|", ""))))))
        End Using
    End Function

    ''' <summary>
    ''' Each page becomes one line of its words, in the order PdfPig returns them, joined by single
    ''' spaces. Layout within a page is lost, so tests match runs of words.
    ''' </summary>
    Public Function PdfText(path As String) As String
        Using pdf = UglyToad.PdfPig.PdfDocument.Open(path)
            Return String.Join(vbLf, pdf.GetPages().Select(Function(p) String.Join(" ", p.GetWords().Select(Function(w) w.Text))))
        End Using
    End Function

    ''' <summary>The PDFs the printer stand-in received, oldest first.</summary>
    Public Function Printed(folder As String) As String()
        Dim dir = IO.Path.Combine(folder, "printer", "default")
        ' With no printer/default folder yet, the result is an empty array rather than an
        ' exception.
        If Not Directory.Exists(dir) Then Return {}
        ' Files are ordered by their full path, so the order is the order of their names.
        Return Directory.GetFiles(dir, "*.pdf").OrderBy(Function(f) f).Select(AddressOf PdfText).ToArray()
    End Function

    ''' <summary>Writes an .xlsx whose first sheet holds the rows, text in shared strings.</summary>
    Public Sub WriteXlsx(path As String, rows As String()())
        Using book = SpreadsheetDocument.Create(path, SpreadsheetDocumentType.Workbook)
            Dim wb = book.AddWorkbookPart()
            wb.Workbook = New S.Workbook()
            ' The shared-string part exists before any cell is written, so each cell can hold the
            ' index of the item appended just before it.
            Dim strings = wb.AddNewPart(Of SharedStringTablePart)()
            strings.SharedStringTable = New S.SharedStringTable()
            Dim ws = wb.AddNewPart(Of WorksheetPart)()
            Dim data As New S.SheetData()
            For r = 0 To rows.Length - 1
                Dim row As New S.Row() With {.RowIndex = CUInt(r + 1)}
                For c = 0 To rows(r).Length - 1
                    ' An empty value gets no cell at all, but its row is still added.
                    If rows(r)(c) = "" Then Continue For
                    strings.SharedStringTable.AppendChild(New S.SharedStringItem(New S.Text(rows(r)(c))))
                    ' The column letter is "A" plus the index, so c = 2 gives "C". That covers the
                    ' eight Header columns. The value is the index of the newest shared string, so
                    ' the third text written is stored as "2".
                    row.AppendChild(New S.Cell() With {.CellReference = ChrW(AscW("A"c) + c) & (r + 1), .DataType = S.CellValues.SharedString,
                                    .CellValue = New S.CellValue((strings.SharedStringTable.ChildElements.Count - 1).ToString())})
                Next
                data.AppendChild(row)
            Next
            ws.Worksheet = New S.Worksheet(data)
            ' The single Sheets entry links the workbook to the filled worksheet part by its
            ' relationship id.
            wb.Workbook.AppendChild(New S.Sheets(New S.Sheet() With {.Id = wb.GetIdOfPart(ws), .SheetId = 1, .Name = "Sheet1"}))
        End Using
    End Sub

    Public ReadOnly Header As String() = {"NoSurat", "Bulan", "Nama", "Tempat/Tanggal Lahir", "NPM", "Alamat", "Tanggal Sidang", "Tanggal Surat"}

    ''' <summary>A list with the header and one row a student, numbered 101, 102, ...</summary>
    Public Function SktlList(folder As String, ParamArray names As String()) As String
        Dim path = IO.Path.Combine(folder, "lulusan.xlsx")
        ' Row i (from 0) gets letter number 101 + i, NPM "210" & (i + 1) & "123456" and address
        ' "Jl. Merdeka " & (i + 1). So the first student gets 101, 2101123456 and Jl. Merdeka 1.
        ' Each row has eight values in Header's order.
        WriteXlsx(path, {Header}.Concat(names.Select(Function(n, i) {(101 + i).ToString(), "IV", n, "bandung, 1 mei 2000", "210" & (i + 1) & "123456", "Jl. Merdeka " & (i + 1), "2 Juni 2024", "3 Juni 2024"})).ToArray())
        Return path
    End Function
End Module
