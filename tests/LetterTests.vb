''' <summary>The letters through the Office stand-in: preview, save and print.</summary>
Public Class LetterTests
    ''' <summary>
    ''' The first name and NPM (Ani Lestari, 2101001) differ from the second (Ani Lestary, 2101002).
    ''' This lets each assertion show which of the pair a place in the letter takes. The three
    ''' number parts appear joined by slashes in the saved letter.
    ''' </summary>
    Public Shared Sub FillPdm(f As Ehehe.Form1)
        f.Nomor.Text = "12"
        f.nomor2.Text = "UN40"
        f.nomor3.Text = "KM"
        f.nama1.Text = "Ani Lestari"
        f.nama2.Text = "Ani Lestary"
        f.npm1.Text = "2101001"
        f.npm2.Text = "2101002"
        f.tempatlahir1.Text = "Bandung"
        f.tempatlahir2.Text = "Bandung"
        f.tanggal1.Text = "1 Mei 2000"
        f.tanggal2.Text = "1 Mei 2000"
        f.nik1.Text = "3201010101010001"
        f.nik2.Text = "3201010101010001"
        f.NoIjazah.Text = "IJ-77"
    End Sub

    Private Shared Function Preview() As String
        ' Single throws when no Form2 is open or more than one is. So a repeated preview must
        ' still leave exactly one open.
        Return Application.OpenForms.OfType(Of Ehehe.Form2)().Single().IsiPdf.Text
    End Function

    <Fact>
    Public Sub PdmPreviewShowsTheFilledLetterAndTheGenderTemplate()
        Harness.Run(Sub(h)
                        FillPdm(h.Form)
                        h.Click(h.Form.Button1)
                        Dim text = Preview()
                        Assert.Contains("Data seharusnya: Ani Lestary, NIM 2101002", text)
                        Assert.Contains("(nama dan NIM)", text)
                        Assert.Contains("1) Nama: Ani Lestari", text)
                        Assert.Contains("2) NIM: 2101001", text)
                        Assert.Contains("Bimbingan dan Konseling", text)
                        Assert.DoesNotContain("{{", text)
                        Assert.DoesNotContain("Perbaikan Jenis Kelamin", text)
                        ' With a gender ticked on each side, the second click must rebuild the one
                        ' open preview. The text is then read again, now holding the gender
                        ' correction that was absent before.
                        h.Form.cowo1.Checked = True
                        h.Form.cewe2.Checked = True
                        h.Click(h.Form.Button1)
                        Assert.Contains("Perbaikan Jenis Kelamin", Preview())
                        Assert.Contains("Laki-laki", Preview())
                        ' No message box was answered during either preview.
                        Assert.Empty(h.Messages)
                    End Sub)
    End Sub

    <Fact>
    Public Sub PdmSaveWritesTheLetterAndLogsItInStepWithTheList()
        Harness.Run(Sub(h)
                        FillPdm(h.Form)
                        Dim target = Path.Combine(h.Folder, "surat.docx")
                        ' The harness types this path into the save dialog the button opens;
                        ' without it the dialog is cancelled and nothing is written.
                        h.FileAnswers.Enqueue(target)
                        h.Click(h.Form.ButtonSave)
                        Dim text = DocxText(target)
                        Assert.Contains("Nomor: 12/UN40/KM/", text)
                        ' Manual breaks read as "|", so both items sit in one paragraph separated
                        ' by a line break.
                        Assert.Contains("1) Nama: Ani Lestari|2) NIM: 2101001", text)
                        Assert.DoesNotContain("{{", text)
                        Assert.Contains("Dokumen Word berhasil disimpan.", h.Messages)
                        ' The list entry is the number and the second name. LogData.txt starts
                        ' with the same key and then the first name, each field ended by "|".
                        Assert.Equal({"12 - Ani Lestary"}, h.Form.ListLog.Items.Cast(Of String)())
                        Assert.StartsWith("12 - Ani Lestary|Ani Lestari|", h.Log("LogData.txt"))
                        ' After reset, selecting the first log entry must load the saved values
                        ' back into the form, shown here by nama2.
                        h.Form.reset.PerformClick()
                        h.Form.ListLog.SelectedIndex = 0
                        Assert.Equal("Ani Lestary", h.Form.nama2.Text)
                    End Sub)
    End Sub

    <Fact>
    Public Sub PdmCetakPrintsTheFilledLetter()
        Dim h = Harness.Run(Sub(x)
                                FillPdm(x.Form)
                                x.Click(x.Form.ButtonCetak)
                            End Sub)
        ' The PDFs are read after Run returns, when the form and its thread are gone; exactly one
        ' means the button printed once.
        Dim pages = Printed(h.Folder)
        Assert.Single(pages)
        Assert.Contains("Ani Lestary", pages(0))
        Assert.Contains("Dokumen Word berhasil dicetak.", h.Messages)
    End Sub

    ''' <summary>
    ''' Both update boxes are ticked, the second with the IPK reason, and so is the status box the
    ''' letter marks as "☑ Antar Status". The IPK values keep their decimal comma in the letter.
    ''' </summary>
    Public Shared Sub FillVerval(f As Ehehe.Form1)
        f.NomorSuratVerval.Text = "7"
        f.NamaVerval.Text = "Budi Santoso"
        f.NomorIjazah.Text = "PBSI 0012"
        f.NomorIjazah2.Text = "PBSI0012"
        f.IPK1.Text = "3,1"
        f.IPK2.Text = "3,5"
        f.Update1.Checked = True
        f.Update2.Checked = True
        f.ComboBoxUpdatePada2.SelectedItem = "Penyesuaian IPK"
        f.cbAntarStatus.Checked = True
    End Sub

    <Fact>
    Public Sub VervalSaveFillsTheLetterWithMarksAtSize12AndLogsIt()
        Harness.Run(Sub(h)
                        FillVerval(h.Form)
                        Dim target = Path.Combine(h.Folder, "verval.docx")
                        h.FileAnswers.Enqueue(target)
                        h.Click(h.Form.Saveverval)
                        Dim text = DocxText(target)
                        Assert.Contains("Nama: Budi Santoso", text)
                        ' The first item's text is not typed by FillVerval, so the program
                        ' supplies it for the ticked Update1.
                        Assert.Contains("1) Penghapusan Spasi pada Nomor Seri Ijazah di PDDikti|2) Penyesuaian IPK", text)
                        Assert.Contains("1) PBSI 0012|2) Nilai IPK: 3,1", text)
                        Assert.Contains("1) PBSI0012|2) Nilai IPK: 3,5", text)
                        Assert.Contains("☑ Antar Status   ☐ Aktif Kembali   ☐ Status Keluar", text)
                        Using doc = DocumentFormat.OpenXml.Packaging.WordprocessingDocument.Open(target, False)
                            ' The three marks are the status line's one ticked and two unticked
                            ' boxes. WordprocessingML font size is in half-points, so "24" is 12
                            ' pt.
                            Dim marks = doc.MainDocumentPart.Document.Body.Descendants(Of DocumentFormat.OpenXml.Wordprocessing.Run)().Where(Function(r) r.InnerText = "☑" OrElse r.InnerText = "☐").ToList()
                            Assert.Equal(3, marks.Count)
                            Assert.All(marks, Sub(r) Assert.Equal("24", r.RunProperties.FontSize.Val.Value))
                        End Using
                        ' ListBox1 and LogDataVerval.txt use the same "number - name" key as the
                        ' PDM log, followed by fields ended by "|".
                        Assert.Equal({"7 - Budi Santoso"}, h.Form.ListBox1.Items.Cast(Of String)())
                        Assert.StartsWith("7 - Budi Santoso|7|Budi Santoso|", h.Log("LogDataVerval.txt"))
                    End Sub)
    End Sub

    <Fact>
    Public Sub VervalCetakPrintsTheFilledLetter()
        Dim h = Harness.Run(Sub(x)
                                FillVerval(x.Form)
                                x.Click(x.Form.CetakVerval)
                            End Sub)
        Dim pages = Printed(h.Folder)
        Assert.Single(pages)
        Assert.Contains("Budi Santoso", pages(0))
        ' PdfText joins words with spaces, so the mark and its label match as two words.
        Assert.Contains("☑ Antar Status", pages(0))
    End Sub

    Public Shared Sub Upload(h As Harness, ParamArray names As String())
        ' The generated list goes to the upload button's open dialog, so the form reads the rows
        ' 101, 102 and so on for the names given.
        h.FileAnswers.Enqueue(SktlList(h.Folder, names))
        h.Click(h.Form.UploadSKTL)
    End Sub

    <Fact>
    Public Sub WordQuitsAfterEveryLetterAndWhenTheTemplateIsMissing()
        ' Every letter button is clicked twice: once with the templates present, and once after
        ' the PDM folder and the SKTL template are deleted. In both rounds the Word running count
        ' must end where it began, so the failing path must also release Word.
        Harness.Run(Sub(h)
                        Dim f = h.Form
                        Upload(h, "ani", "budi")
                        FillPdm(f)
                        ' Sheet rows count the header as row 1; another test shows row 3 is the
                        ' second student. So 2-3 covers both uploaded students.
                        f.pilihcetak.Text = "2-3"
                        Dim running = Microsoft.Office.Interop.Word.Application.Running
                        Dim letters As Control() = {f.ButtonSave, f.ButtonCetak, f.HasilSKTL, f.Button4, f.ButtonPrint, f.PrintPilihan}
                        Array.ForEach(letters, AddressOf h.Click)
                        Assert.Equal(running, Microsoft.Office.Interop.Word.Application.Running)
                        Directory.Delete(Path.Combine(h.Folder, "PDM"), True)
                        File.Delete(Path.Combine(h.Folder, "SKTL", "SKTLWord.docx"))
                        Array.ForEach(letters, AddressOf h.Click)
                        Assert.Equal(running, Microsoft.Office.Interop.Word.Application.Running)
                    End Sub)
    End Sub

    <Fact>
    Public Sub SktlUploadFillsRowTwoAndMovesThroughTheRows()
        ' The Excel running count is taken before the form exists, so the final check can compare
        ' against the state before any upload.
        Dim running = Microsoft.Office.Interop.Excel.Application.Running
        Harness.Run(Sub(h)
                        Upload(h, "ani", "budi", "citra")
                        ' Four rows means the header plus three students. The form opens on row 2
                        ' with the name upper-cased and the place and month capitalised. Programme
                        ' and accreditation are shown although the sheet holds neither.
                        Assert.Equal("Jumlah Baris: 4", h.Form.JUmlahbaris.Text)
                        Assert.Equal("ANI", h.Form.NamaSKTL.Text)
                        Assert.Equal("Bandung, 1 Mei 2000", h.Form.TTLSKTL.Text)
                        Assert.Equal("101", h.Form.NoSuratSKTL.Text)
                        Assert.Equal("Bimbingan dan Konseling", h.Form.ComboSKTLPRODI.Text)
                        Assert.Equal("Unggul", h.Form.TextAKreSTKL.Text)
                        h.Click(h.Form.NextSKTL)
                        Assert.Equal("BUDI", h.Form.NamaSKTL.Text)
                        Assert.Equal("Baik Sekali", h.Form.TextAKreSTKL.Text)
                        ' UrutNomor shows the sheet row, so it is 3 for the second student.
                        Assert.Equal("3", h.Form.UrutNomor.Text)
                        ' Setting the row number directly moves to that row without a click, so 4
                        ' gives CITRA.
                        h.Form.UrutNomor.Text = "4"
                        Assert.Equal("CITRA", h.Form.NamaSKTL.Text)
                        h.Click(h.Form.NextSKTL)
                        ' Next past the last row raises the only message so far and keeps row 4,
                        ' so Prev returns to row 3, BUDI.
                        Assert.Equal({"Woops baris terlampaui"}, h.Messages)
                        h.Click(h.Form.PrevSKTL)
                        Assert.Equal("BUDI", h.Form.NamaSKTL.Text)
                        h.Click(h.Form.ClearSKTL)
                        Assert.Equal("", h.Form.NamaSKTL.Text)
                        Upload(h, "dedi")
                        ' After Clear and a second upload, only one Excel beyond the starting
                        ' count is running, not two.
                        Assert.Equal(running + 1, Microsoft.Office.Interop.Excel.Application.Running)
                        Dim broken = Path.Combine(h.Folder, "rusak.xlsx")
                        File.WriteAllText(broken, "bukan buku kerja")
                        h.FileAnswers.Enqueue(broken)
                        h.Click(h.Form.UploadSKTL)
                        ' A file that is not a workbook gives a message instead of an exception
                        ' escaping the click.
                        Assert.StartsWith("Terjadi kesalahan: ", h.Messages.Last())
                        ' Choosing a programme by hand sets its accreditation without any uploaded
                        ' row.
                        h.Form.ComboSKTLPRODI.SelectedItem = "Administrasi Pendidikan"
                        Assert.Equal("Baik Sekali", h.Form.TextAKreSTKL.Text)
                        h.Form.Close()
                        ' Closing the form, even after the failed upload, must bring the Excel
                        ' count back to its value before the run.
                        Assert.Equal(running, Microsoft.Office.Interop.Excel.Application.Running)
                    End Sub)
    End Sub

    <Fact>
    Public Sub SktlPreviewAndSaveFillTheTenPlaceholders()
        Harness.Run(Sub(h)
                        Upload(h, "ani")
                        h.Click(h.Form.HasilSKTL)
                        Dim text = Preview()
                        Assert.Contains("Nama: ANI", text)
                        Assert.Contains("Akreditasi: Unggul", text)
                        Assert.DoesNotContain("{{", text)
                        Dim target = Path.Combine(h.Folder, "sktl.docx")
                        h.FileAnswers.Enqueue(target)
                        h.Click(h.Form.Button4)
                        ' The saved letter is compared whole: ten paragraphs, one per placeholder.
                        ' The NPM and address are the values SktlList gives its first student.
                        Assert.Equal("Nomor: 101/IV" & vbLf & "SURAT KETERANGAN TELAH LULUS" & vbLf & "Nama: ANI" & vbLf & "Tempat/Tanggal Lahir: Bandung, 1 Mei 2000" & vbLf &
                                     "NPM: 2101123456" & vbLf & "Program Studi: Bimbingan dan Konseling" & vbLf & "Akreditasi: Unggul" & vbLf & "Alamat: Jl. Merdeka 1" & vbLf &
                                     "Tanggal Sidang: 2 Juni 2024" & vbLf & "Tanggal Surat: 3 Juni 2024", DocxText(target))
                    End Sub)
    End Sub

    <Fact>
    Public Sub SktlPrintsTheChosenRowThenEveryRow()
        Dim h = Harness.Run(Sub(x)
                                Upload(x, "ani", "budi", "citra")
                                ' Row 3 prints BUDI alone. With the all-rows box ticked, the next
                                ' print adds the three students in sheet order.
                                x.Form.UrutNomor.Text = "3"
                                x.Click(x.Form.ButtonPrint)
                                Assert.Single(Printed(x.Folder))
                                x.Form.CheckSemuaSKTL.Checked = True
                                x.Click(x.Form.ButtonPrint)
                            End Sub)
        Dim pages = Printed(h.Folder)
        ' Sorted by name, the four PDFs are the single BUDI print first, then ANI, BUDI and CITRA,
        ' and no message box appears.
        Assert.Equal(4, pages.Length)
        Assert.Contains("Nama: BUDI", pages(0))
        Assert.Contains("Nama: ANI", pages(1))
        Assert.Contains("Nama: BUDI", pages(2))
        Assert.Contains("Nama: CITRA", pages(3))
        Assert.Empty(h.Messages)
    End Sub
End Class
