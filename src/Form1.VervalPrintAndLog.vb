' Fills a Word template with the verval form's values, prints it through Word automation, and
' records the same form data as a log entry. CetakVerval_Click opens the template, replaces each
' {{placeholder}} with text from the form, and turns three checkboxes into ☑/☐ marks at font size
' 12. It then saves a temporary copy, prints it, and always shuts Word down. LogVerval_Click
' builds a title from the letter number and name and rejects duplicates or a blank number.
' Otherwise it appends a LogEntry2 to logData2 and ListBox1 and hands the file write to
' SaveLogToFile2.
Imports System.IO
Imports System.Runtime.InteropServices

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub CetakVerval_Click(sender As Object, e As EventArgs) Handles CetakVerval.Click
        Dim templatePath As String = "C:\Waduh\PDM\Verval.docx"
        ' A random .docx name in the temp folder; Finally deletes the copy.
        Dim savePath As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), System.IO.Path.GetRandomFileName() + ".docx")

        ' Word is started before the Try, so Finally can always quit it; if this constructor
        ' throws, Finally never runs and nothing is released.
        Dim wordApp As Microsoft.Office.Interop.Word.Application = New Microsoft.Office.Interop.Word.Application()
        Dim wordDoc As Microsoft.Office.Interop.Word.Document = Nothing

        Try
            ' The template itself is opened. Because SaveAs2 later rebinds the document to the
            ' temporary path, the file at templatePath is never written.
            wordDoc = wordApp.Documents.Open(templatePath)

            ' Every wdReplaceAll below searches the whole document body through this one Range.
            Dim template As Microsoft.Office.Interop.Word.Range = wordDoc.Content

            template.Find.Execute(FindText:="{{nomorverval}}", ReplaceWith:=NomorSuratVerval.Text, Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)
            template.Find.Execute(FindText:="{{namaverval}}", ReplaceWith:=NamaVerval.Text, Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)
            template.Find.Execute(FindText:="{{npmverval}}", ReplaceWith:=NPMVerval.Text, Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)

            template.Find.Execute(FindText:="{{tanggalsurat}}", ReplaceWith:=simpantanggalverval.Text, Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)
            template.Find.Execute(FindText:="{{bulanverval}}", ReplaceWith:=ComboBoxROmawi.SelectedItem, Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)


            template.Find.Execute(FindText:="{{prodiverval}}", ReplaceWith:=ProdiVerval.Text, Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)

            template.Find.Execute(FindText:="{{nomorijazah}}", ReplaceWith:=NomorIjazah.Text, Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)
            template.Find.Execute(FindText:="{{tanggalkeluar}}", ReplaceWith:=tglkeluarijazah.Text, Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)

            template.Find.Execute(FindText:="{{updatepada}}", ReplaceWith:=hasilUpdateData, Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)

            ' Menggabungkan nilai dari komposit checklist menjadi string dengan format yang diinginkan

            Dim s_semula As String = String.Join(vbVerticalTab, Nomori(semula))
            ' Nomori's results are joined with vertical tabs, which Word renders as manual line
            ' breaks, so each item lands on its own line inside the placeholder's paragraph.
            Dim s_sebenarnya As String = String.Join(vbVerticalTab, Nomori(sebenarnya))

            template.Find.Execute(FindText:="{{s_semula}}", ReplaceWith:=s_semula, Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)
            template.Find.Execute(FindText:="{{s_sebenarnya}}", ReplaceWith:=s_sebenarnya, Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)

            Dim tandaAntarStatus As String = If(cbAntarStatus.Checked, "☑", "☐")

            ' Setting Text and Replacement.Text directly, after ClearFormatting, keeps formatting
            ' criteria from earlier searches on the same Find object out of this replacement.
            With template.Find
                .ClearFormatting()
                .Text = "{{as}}"
                .Replacement.ClearFormatting()
                .Replacement.Text = tandaAntarStatus
                .Execute(Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)
            End With

            Dim antarStatusRange As Microsoft.Office.Interop.Word.Range = wordDoc.Content.Duplicate
            ' A successful Find.Execute on a Range shrinks the range to the match, so Font.Size
            ' affects only that mark. The next call resumes after it, so every occurrence of the
            ' mark gets size 12 and the loop ends when none remain.
            While antarStatusRange.Find.Execute(FindText:=tandaAntarStatus)
                antarStatusRange.Font.Size = 12 ' Ubah 12 sesuai ukuran font yang diinginkan
            End While

            ' The same replace-then-resize sequence is repeated for {{ak}} and, below, for {{sk}},
            ' each with its own checkbox.
            Dim tandaAktifKembali As String = If(cbAktifKembali.Checked, "☑", "☐")

            With template.Find
                .ClearFormatting()
                .Text = "{{ak}}"
                .Replacement.ClearFormatting()
                .Replacement.Text = tandaAktifKembali
                .Execute(Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)
            End With

            Dim aktifKembaliRange As Microsoft.Office.Interop.Word.Range = wordDoc.Content.Duplicate
            While aktifKembaliRange.Find.Execute(FindText:=tandaAktifKembali)
                aktifKembaliRange.Font.Size = 12 ' Ubah 12 sesuai ukuran font yang diinginkan
            End While

            Dim tandaStatusKeluar As String = If(cbStatusKeluar.Checked, "☑", "☐")

            With template.Find
                .ClearFormatting()
                .Text = "{{sk}}"
                .Replacement.ClearFormatting()
                .Replacement.Text = tandaStatusKeluar
                .Execute(Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)
            End With

            Dim statusKeluarRange As Microsoft.Office.Interop.Word.Range = wordDoc.Content.Duplicate
            While statusKeluarRange.Find.Execute(FindText:=tandaStatusKeluar)
                statusKeluarRange.Font.Size = 12 ' Ubah 12 sesuai ukuran font yang diinginkan
            End While

            ' The filled document is saved to the temporary path before printing.
            ' Background:=False makes PrintOut return only after Word has finished spooling, so
            ' Close and Quit do not interrupt the job.
            wordDoc.SaveAs2(savePath)
            wordDoc.PrintOut(Background:=False)
            wordDoc.Close()

            MessageBox.Show("Dokumen Word berhasil dicetak.", "Sukses", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            ' Any failure in Open, a replacement, the save or the print ends up here, and Finally
            ' still quits Word and deletes the temporary file.
            MessageBox.Show("Terjadi kesalahan: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Finally runs on both success and error, quits Word and releases the COM references,
            ' so wordDoc is released only if Open got far enough to assign it.
            If wordDoc IsNot Nothing Then
                Marshal.ReleaseComObject(wordDoc)
            End If
            ' SaveChanges:=False discards anything still open, so quitting never prompts.
            wordApp.Quit(SaveChanges:=False)
            Marshal.ReleaseComObject(wordApp)
            File.Delete(savePath)
        End Try


    End Sub

    Private Sub LogVerval_Click(sender As Object, e As EventArgs) Handles LogVerval.Click
        ' The title has the form "number - name"; for example, "12/UN" and "Budi" give "12/UN -
        ' Budi". This title is the key that must be unique in logData2.
        Dim judul As String = NomorSuratVerval.Text & " - " & NamaVerval.Text
        ' The duplicate check runs before the blank-number check, so an empty number with a name
        ' already logged as " - name" reports the duplicate message.
        If logData2.Any(Function(entry) entry.judul2 = judul) Then
            MessageBox.Show("Nama LOG sudah ada dalam koleksi.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        ElseIf String.IsNullOrEmpty(NomorSuratVerval.Text.Trim()) Then
            MessageBox.Show("Tulis Nomor Suratnya dulu.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            Dim newLogEntry As New LogEntry2()
            newLogEntry.judul2 = NomorSuratVerval.Text & " - " & NamaVerval.Text
            newLogEntry.namavervalnih = NamaVerval.Text
            newLogEntry.npmvervalnih = NPMVerval.Text
            newLogEntry.nomorsuratverval = NomorSuratVerval.Text
            newLogEntry.nomorijazahnih = NomorIjazah.Text
            newLogEntry.nomorijazahnih2 = NomorIjazah2.Text
            newLogEntry.ipk1 = IPK1.Text
            newLogEntry.ipk2 = IPK2.Text
            newLogEntry.periode1 = PeriodeKeluar1.Text
            newLogEntry.periode2 = PeriodeKeluar2.Text
            newLogEntry.tanggallulus = tglkeluarijazah.Text
            newLogEntry.tanggalverval = simpantanggalverval.Text
            ' Prodi and the Roman month are taken from SelectedItem, while the other fields are
            ' taken from the text boxes' Text.
            newLogEntry.prodivervalnih = ProdiVerval.SelectedItem
            newLogEntry.bulanromawiverval = ComboBoxROmawi.SelectedItem

            newLogEntry.updatepada = ComboBoxUpdatePada.Text
            newLogEntry.hasilUpdate_Data = hasilUpdateData
            newLogEntry.semula_Global = semulaGlobal
            newLogEntry.sebenarnya_Global = sebenarnyaGlobal

            newLogEntry.detailkeluar = statusKeluar

            ' The entry goes into the in-memory collection and its title into ListBox1 before the
            ' file is written, so both already show it even if saving fails.
            logData2.Add(newLogEntry)
            ListBox1.Items.Add(newLogEntry.judul2)

            ' With no drive letter, this path resolves against the root of the current drive.
            Dim saveFilePath As String = "\Waduh\LogDataVerval.txt"
            SaveLogToFile2(saveFilePath)

            MessageBox.Show("Data berhasil disimpan ke dalam LOG.", "Sukses", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

End Class
