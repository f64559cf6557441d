' Stand-in for Microsoft Word's object model on machines without Office (no COM here; see README).
' It holds only the members that src/ calls. Documents are .docx files read and written with
' DocumentFormat.OpenXml; wdFormatPDF and PrintOut write the document's text as a PDF with PdfPig.
Imports System.IO
Imports DocumentFormat.OpenXml
Imports DocumentFormat.OpenXml.Packaging
Imports W = DocumentFormat.OpenXml.Wordprocessing

Namespace Microsoft.Office.Interop.Word

    Public Enum WdReplace
        wdReplaceNone = 0
        wdReplaceOne = 1
        wdReplaceAll = 2
    End Enum

    Public Enum WdSaveFormat
        wdFormatDocument = 0
        wdFormatDocumentDefault = 16
        wdFormatPDF = 17
    End Enum

    ' Each Application stands for a Word process, running from New until Quit; Running counts them.
    Public Class Application
        Public Shared Property Running As Integer
        ''' <summary>
        ''' Empty until set in this stub, unlike Word, which reports the name of the current
        ''' printer.
        ''' </summary>
        Public Property ActivePrinter As String = ""
        Public ReadOnly Property Documents As Documents
        Private hasQuit As Boolean

        Public Sub New()
            Documents = New Documents(Me)
            Running += 1
        End Sub

        ' As with Word, a second Quit fails: the process is gone.
        Public Sub Quit(Optional SaveChanges As Object = Nothing)
            If hasQuit Then Throw New System.Runtime.InteropServices.COMException("The RPC server is unavailable.")
            hasQuit = True
            Running -= 1
        End Sub
    End Class

    Public Class Documents
        Private ReadOnly app As Application

        Friend Sub New(app As Application)
            Me.app = app
        End Sub

        ' The file is read into memory whatever its extension; nothing is written back unless SaveAs2 is called.
        Public Function Open(FileName As Object, Optional ConfirmConversions As Object = Nothing, Optional [ReadOnly] As Object = Nothing) As Document
            ' ConfirmConversions and ReadOnly are ignored here, and the file must be a .docx
            ' package, whereas Word also opens .doc, .rtf and other formats.
            Return New Document(app, CStr(FileName))
        End Function
    End Class

    Public Class Document
        Private ReadOnly app As Application
        Private ReadOnly stream As New MemoryStream()
        Private ReadOnly package As WordprocessingDocument

        Friend Sub New(app As Application, path As String)
            Me.app = app
            Dim bytes = File.ReadAllBytes(path)
            stream.Write(bytes, 0, bytes.Length)
            package = WordprocessingDocument.Open(stream, True)
        End Sub

        Friend ReadOnly Property Body As W.Body
            Get
                Return package.MainDocumentPart.Document.Body
            End Get
        End Property

        Public ReadOnly Property Content As Range
            Get
                Return New Range(Me, 0, 0, True)
            End Get
        End Property

        Public Sub SaveAs2(FileName As Object, Optional FileFormat As Object = Nothing)
            ' With wdFormatPDF only the plain text is written here, without Word's layout, fonts
            ' or sizes.
            If FileFormat IsNot Nothing AndAlso CInt(FileFormat) = WdSaveFormat.wdFormatPDF Then
                PdfWriter.Write(Lines(), CStr(FileName))
                Return
            End If
            ' Every other format, wdFormatDocument included, writes a .docx package here, whereas
            ' Word writes its older binary .doc for wdFormatDocument.
            SplitLineBreaks()
            package.MainDocumentPart.Document.Save()
            Using copy = package.Clone(CStr(FileName))
            End Using
        End Sub

        ' The printer is a device: the stand-in writes what was printed as a PDF into printer\<name>\.
        Public Sub PrintOut(Optional Background As Object = Nothing)
            Dim name = If(String.IsNullOrEmpty(app.ActivePrinter), "default", app.ActivePrinter)
            For Each c In Path.GetInvalidFileNameChars()
                name = name.Replace(c, "_"c)
            Next
            Dim folder = Path.Combine("printer", name)
            Directory.CreateDirectory(folder)
            PdfWriter.Write(Lines(), Path.Combine(folder, DateTime.Now.ToString("yyyyMMdd-HHmmss-fffffff") & ".pdf"))
        End Sub

        Public Sub Close()
            package.Dispose()
        End Sub

        ' Text of the body, one string a paragraph, with Word's manual line breaks as new lines.
        Private Function Lines() As List(Of String)
            Dim result As New List(Of String)
            For Each p In Body.Descendants(Of W.Paragraph)()
                Dim text As New Text.StringBuilder()
                For Each el In p.Descendants()
                    If TypeOf el Is W.Text Then
                        text.Append(DirectCast(el, W.Text).Text)
                    ElseIf TypeOf el Is W.Break Then
                        text.Append(vbLf)
                    ElseIf TypeOf el Is W.TabChar Then
                        text.Append("    ")
                    End If
                Next
                result.AddRange(text.ToString().Replace(vbVerticalTab, vbLf).Replace(vbCr, vbLf).Split(CChar(vbLf)))
            Next
            Return result
        End Function

        ' A vertical tab (Chr(11)) is Word's manual line break; XML can't hold it, so it becomes <w:br/>.
        Private Sub SplitLineBreaks()
            For Each t In Body.Descendants(Of W.Text)().Where(Function(x) x.Text.Contains(vbVerticalTab)).ToList()
                Dim parts = t.Text.Split(CChar(vbVerticalTab))
                Dim last As OpenXmlElement = t
                t.Text = parts(0)
                For i = 1 To parts.Length - 1
                    last = last.InsertAfterSelf(New W.Break())
                    last = last.InsertAfterSelf(New W.Text(parts(i)) With {.Space = SpaceProcessingModeValues.Preserve})
                Next
            Next
        End Sub

        ' The body's text runs in order, each with its offset in the story text; every paragraph ends in vbCr.
        Friend Function Map(ByRef story As String) As List(Of KeyValuePair(Of W.Text, Integer))
            Dim segments As New List(Of KeyValuePair(Of W.Text, Integer))
            Dim sb As New Text.StringBuilder()
            For Each p In Body.Descendants(Of W.Paragraph)()
                For Each t In p.Descendants(Of W.Text)()
                    segments.Add(New KeyValuePair(Of W.Text, Integer)(t, sb.Length))
                    sb.Append(t.Text)
                Next
                sb.Append(vbCr)
            Next
            story = sb.ToString()
            Return segments
        End Function

        ' Replaces story[start, start+length) even where Word split it over several runs: the first run
        ' gets the new text, the others lose their part.
        Friend Sub ReplaceAt(start As Integer, length As Integer, replacement As String)
            Dim story As String = Nothing
            Dim first = True
            For Each seg In Map(story)
                Dim t = seg.Key, s = seg.Value, e = s + t.Text.Length
                If e <= start OrElse s >= start + length Then Continue For
                Dim a = System.Math.Max(start, s) - s, b = System.Math.Min(start + length, e) - s
                t.Text = t.Text.Substring(0, a) & If(first, replacement, "") & t.Text.Substring(b)
                t.Space = SpaceProcessingModeValues.Preserve
                first = False
            Next
        End Sub

        ' Splits runs so that story[start, finish) is covered by whole runs, and sets their font size.
        Friend Sub SetFontSize(start As Integer, finish As Integer, size As Single)
            Dim story As String = Nothing
            For Each seg In Map(story)
                Dim t = seg.Key, s = seg.Value, e = s + t.Text.Length
                If e <= start OrElse s >= finish OrElse Not TypeOf t.Parent Is W.Run Then Continue For
                Dim run = DirectCast(t.Parent, W.Run)
                Dim a = System.Math.Max(start, s) - s, b = System.Math.Min(finish, e) - s
                If b < t.Text.Length Then
                    Dim after = DirectCast(run.CloneNode(True), W.Run)
                    after.GetFirstChild(Of W.Text)().Text = t.Text.Substring(b)
                    run.InsertAfterSelf(after)
                End If
                If a > 0 Then
                    Dim before = DirectCast(run.CloneNode(True), W.Run)
                    before.GetFirstChild(Of W.Text)().Text = t.Text.Substring(0, a)
                    run.InsertBeforeSelf(before)
                End If
                t.Text = t.Text.Substring(a, b - a)
                t.Space = SpaceProcessingModeValues.Preserve
                If run.RunProperties Is Nothing Then run.PrependChild(New W.RunProperties())
                Dim halfPoints = CInt(size * 2).ToString()
                run.RunProperties.FontSize = New W.FontSize() With {.Val = halfPoints}
                run.RunProperties.FontSizeComplexScript = New W.FontSizeComplexScript() With {.Val = halfPoints}
            Next
        End Sub
    End Class

    Public Class Range
        Private ReadOnly doc As Document
        Private wholeStory As Boolean
        Private found As Boolean
        Private startAt As Integer
        Private endAt As Integer
        Private findObject As Find

        Friend Sub New(doc As Document, start As Integer, finish As Integer, wholeStory As Boolean)
            Me.doc = doc
            startAt = start
            endAt = finish
            Me.wholeStory = wholeStory
        End Sub

        Public ReadOnly Property Find As Find
            Get
                If findObject Is Nothing Then findObject = New Find(Me)
                Return findObject
            End Get
        End Property

        Public ReadOnly Property Font As Font
            Get
                Return New Font(Sub(size) doc.SetFontSize(startAt, endAt, size))
            End Get
        End Property

        Public ReadOnly Property Duplicate As Range
            Get
                Return New Range(doc, startAt, endAt, wholeStory) With {.found = found}
            End Get
        End Property

        ' Find without replacing: the range moves onto the next match after it.
        Friend Function FindNext(text As String) As Boolean
            Dim story As String = Nothing
            doc.Map(story)
            Dim limit = If(wholeStory OrElse found, story.Length, endAt)
            Dim from = If(found, endAt, startAt)
            Dim index = If(text = "" OrElse from > story.Length, -1, story.IndexOf(text, from, StringComparison.Ordinal))
            If index < 0 OrElse index + text.Length > limit Then Return False
            startAt = index
            endAt = index + text.Length
            found = True
            wholeStory = False
            Return True
        End Function

        Friend Function ReplaceAll(text As String, replacement As String, onlyFirst As Boolean) As Boolean
            If text = "" Then Return False
            Dim story As String = Nothing
            doc.Map(story)
            Dim limit = If(wholeStory, story.Length, endAt)
            Dim from = startAt, count = 0
            Do
                Dim index = story.IndexOf(text, from, StringComparison.Ordinal)
                If index < 0 OrElse index + text.Length > limit Then Exit Do
                doc.ReplaceAt(index, text.Length, replacement)
                doc.Map(story)
                count += 1
                from = index + replacement.Length
                limit += replacement.Length - text.Length
            Loop Until onlyFirst
            If Not wholeStory Then endAt = limit
            Return count > 0
        End Function
    End Class

    Public Class Font
        Private ReadOnly apply As Action(Of Single)

        Friend Sub New(apply As Action(Of Single))
            Me.apply = apply
        End Sub

        ''' <summary>
        ''' Size is the only property here and it can only be set, whereas Word's Font.Size can also
        ''' be read.
        ''' </summary>
        Public WriteOnly Property Size As Single
            Set(value As Single)
                apply(value)
            End Set
        End Property
    End Class

    Public Class Replacement
        Public Property Text As String = ""

        Public Sub ClearFormatting()
        End Sub
    End Class

    Public Class Find
        Private ReadOnly range As Range
        Public Property Text As String = ""
        Public ReadOnly Property Replacement As New Replacement()

        Friend Sub New(range As Range)
            Me.range = range
        End Sub

        Public Sub ClearFormatting()
        End Sub

        ' With Replace, replaces in the range (Nothing counts as empty text) and tells whether anything
        ' was found; without it, moves the range onto the next match.
        Public Function Execute(Optional FindText As Object = Nothing, Optional ReplaceWith As Object = Nothing, Optional Replace As Object = Nothing) As Boolean
            ' There is no length check here, whereas Word raises an error when FindText or
            ' ReplaceWith is longer than 255 characters.
            If FindText IsNot Nothing Then
                Text = FindText.ToString()
                Replacement.Text = If(ReplaceWith Is Nothing, "", ReplaceWith.ToString())
            End If
            Dim mode = If(Replace Is Nothing, WdReplace.wdReplaceNone, CType(Replace, WdReplace))
            ' Matching here is literal and case-sensitive, whereas Word's Find ignores case by
            ' default and reads codes such as ^p and ^t as paragraph marks and tabs.
            If mode = WdReplace.wdReplaceNone Then Return range.FindNext(Text)
            Return range.ReplaceAll(Text, If(Replacement.Text, ""), mode = WdReplace.wdReplaceOne)
        End Function
    End Class

    Friend Module PdfWriter
        ' Writes the lines on A4 pages, wrapped at 90 characters, with DejaVu Sans where the system has
        ' it (marks such as ☑ need it) and Helvetica otherwise.
        Sub Write(lines As List(Of String), path As String)
            Dim builder As New UglyToad.PdfPig.Writer.PdfDocumentBuilder()
            Dim ttf = "/usr/share/fonts/truetype/dejavu/DejaVuSans.ttf"
            Dim font = If(File.Exists(ttf), builder.AddTrueTypeFont(File.ReadAllBytes(ttf)),
                          builder.AddStandard14Font(UglyToad.PdfPig.Fonts.Standard14Fonts.Standard14Font.Helvetica))
            Dim page = builder.AddPage(UglyToad.PdfPig.Content.PageSize.A4)
            Dim y = 800.0
            For Each line In lines
                Dim rest = line
                Do
                    Dim piece = If(rest.Length > 90, rest.Substring(0, 90), rest)
                    rest = rest.Substring(piece.Length)
                    If y < 40 Then
                        page = builder.AddPage(UglyToad.PdfPig.Content.PageSize.A4)
                        y = 800.0
                    End If
                    If piece.Trim() <> "" Then page.AddText(piece, 10, New UglyToad.PdfPig.Core.PdfPoint(40, y), font)
                    y -= 14
                Loop While rest <> ""
            Next
            File.WriteAllBytes(path, builder.Build())
        End Sub
    End Module
End Namespace
