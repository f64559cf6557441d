' Fills a Word letter template ("Verval") from the form's fields through Word COM automation. The
' letter is either saved to a .docx the user picks, along with a new log entry, or converted for a
' preview in Form2. Both click handlers open the same template, call IsiSuratVerval, and save to a
' temporary path; in Finally they release the document and quit Word without saving changes.
' logData2 and ListBox1 are kept index-aligned, and every change to them rewrites the log file
' through SaveLogToFile2. The later handlers keep paired date, name, NPM and birthplace inputs in
' sync, title-case the date boxes and flag when the two dates differ.
Imports Microsoft.Office.Interop ' Impor namespace Word
Imports System.Runtime.InteropServices
Partial Public Class Form1
    Inherits Form


    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''__VERVAL__''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''


    Private Sub Saveverval_Click(sender As Object, e As EventArgs) Handles Saveverval.Click
        ' Path ke template Word
        Dim templatePath As String = "C:\Waduh\PDM\Verval.docx"

        ' The filled letter is saved to this temporary path, never over the template, and the
        ' user's chosen file is later copied from here; Finally deletes it.
        Dim TempPath As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), System.IO.Path.GetRandomFileName() + ".docx")

        ' Word is started before Try so Finally can always call Quit on it; if this constructor
        ' throws, the exception is not handled by this handler's Catch.
        Dim wordApplication As Word.Application = New Word.Application()

        ' Doc stays Nothing when Open fails, and Finally checks for that before releasing it.
        Dim Doc As Word.Document = Nothing

        Try
            ' Opened without ReadOnly, unlike the preview handler; the template stays untouched
            ' because SaveAs2 targets TempPath.
            Doc = wordApplication.Documents.Open(templatePath)


            ' Placeholders are replaced before SaveAs2, so TempPath holds the completed letter.
            IsiSuratVerval(Doc)

            ' Simpan dokumen sebagai file Word baru
            Doc.SaveAs2(TempPath)

            ' The letter is closed before the dialog opens; the copy step reads only TempPath.
            Doc.Close()

            ' Check LOG
            Dim logBaru As LogEntry2 = New LogEntry2()
            ' The list title joins number and name; for example number "15" and name "X" show as
            ' "15 - X".
            logBaru.judul2 = NomorSuratVerval.Text + " - " + NamaVerval.Text
            logBaru.namavervalnih = NamaVerval.Text
            logBaru.npmvervalnih = NPMVerval.Text
            logBaru.nomorsuratverval = NomorSuratVerval.Text
            logBaru.nomorijazahnih = NomorIjazah.Text
            logBaru.nomorijazahnih2 = NomorIjazah2.Text
            logBaru.ipk1 = IPK1.Text
            logBaru.ipk2 = IPK2.Text
            logBaru.periode1 = PeriodeKeluar1.Text
            logBaru.periode2 = PeriodeKeluar2.Text
            ' Both dates are stored as DateTime picker values, not as the formatted text the
            ' letter uses.
            logBaru.tanggallulus = DateTimeTglKeluarIjazah.Value
            logBaru.tanggalverval = DateTimePicker2.Value
            ' SelectedItem is an Object and is Nothing when no item is selected.
            logBaru.prodivervalnih = ProdiVerval.SelectedItem
            logBaru.bulanromawiverval = ComboBoxROmawi.SelectedItem
            ' These form-level values are copied as they stand when the button is clicked.
            logBaru.detailkeluar = statusKeluar
            'CHECK LOG NEW
            logBaru.hasilUpdate_Data = hasilUpdateData

            logBaru.semula_Global = semulaGlobal
            logBaru.sebenarnya_Global = sebenarnyaGlobal

            ' Adding to logData2 and ListBox1 at the same moment keeps an entry's list position
            ' equal to its ListBox index, which Hapusverval depends on.
            logData2.Add(logBaru)
            ListBox1.Items.Add(logBaru.judul2)

            ' A path with no drive letter is resolved against the root of the current drive.
            Dim filePath2 As String = "\Waduh\LogDataVerval.txt"

            ' The log is written before the dialog opens, so the entry is kept even if the user
            ' then cancels.
            SaveLogToFile2(filePath2)
            ' Save File
            Dim saveFileDialog As New SaveFileDialog()
            saveFileDialog.Filter = "Verval by app (*.docx)|*.docx"
            saveFileDialog.FileName = "Verval by app.docx" ' Nama file default
            saveFileDialog.InitialDirectory = "C:\Users\Public\Downloads" ' Lokasi default

            ' On Cancel nothing is copied and no message is shown, but TempPath is still deleted
            ' in Finally.
            If saveFileDialog.ShowDialog() = DialogResult.OK Then
                ' Passing True overwrites an existing file at the chosen name instead of throwing.
                System.IO.File.Copy(TempPath, saveFileDialog.FileName, True)
                MessageBox.Show("Dokumen Word berhasil disimpan.", "Sukses", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch ex As Exception
            ' Any failure lands here: template open, COM calls, log save or copy; an entry added
            ' before the failure stays in logData2.
            MessageBox.Show("Terjadi kesalahan: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If Not Doc Is Nothing Then
                ' The COM reference is released even after Close, so Word can exit once Quit runs.
                Marshal.ReleaseComObject(Doc)
            End If
            ' Tutup aplikasi Word, on error too, without saving a letter left open
            wordApplication.Quit(SaveChanges:=False)
            Marshal.ReleaseComObject(wordApplication)
            ' File.Delete does not throw when the file is absent, so this also holds when SaveAs2
            ' never ran.
            System.IO.File.Delete(TempPath)

        End Try
    End Sub

    ''' <summary>
    ''' Fills the Verval letter's placeholders and its three status marks (size 12) from the form.
    ''' </summary>
    Private Sub IsiSuratVerval(Doc As Word.Document)
        ' Each Find.Execute with wdReplaceAll below searches the whole document body.
        Dim docContent As Word.Range = Doc.Content

        ' Ganti Kata Menggunakan Datepicker
        docContent.Find.Execute(FindText:="{{nomorverval}}", ReplaceWith:=NomorSuratVerval.Text, Replace:=Word.WdReplace.wdReplaceAll)

        docContent.Find.Execute(FindText:="{{namaverval}}", ReplaceWith:=NamaVerval.Text, Replace:=Word.WdReplace.wdReplaceAll)

        docContent.Find.Execute(FindText:="{{npmverval}}", ReplaceWith:=NPMVerval.Text, Replace:=Word.WdReplace.wdReplaceAll)


        ' The letter date and the diploma date are taken from the text of these controls, not from
        ' the DateTimePickers stored in the log.
        docContent.Find.Execute(FindText:="{{tanggalsurat}}", ReplaceWith:=simpantanggalverval.Text, Replace:=Word.WdReplace.wdReplaceAll)
        ' The selected Roman-numeral month item is passed straight in as the replacement value.
        docContent.Find.Execute(FindText:="{{bulanverval}}", ReplaceWith:=ComboBoxROmawi.SelectedItem, Replace:=Word.WdReplace.wdReplaceAll)
        docContent.Find.Execute(FindText:="{{prodiverval}}", ReplaceWith:=ProdiVerval.Text, Replace:=Word.WdReplace.wdReplaceAll)
        docContent.Find.Execute(FindText:="{{nomorijazah}}", ReplaceWith:=NomorIjazah.Text, Replace:=Word.WdReplace.wdReplaceAll)
        docContent.Find.Execute(FindText:="{{tanggalkeluar}}", ReplaceWith:=tglkeluarijazah.Text, Replace:=Word.WdReplace.wdReplaceAll)
        docContent.Find.Execute(FindText:="{{updatepada}}", ReplaceWith:=hasilUpdateData, Replace:=Word.WdReplace.wdReplaceAll)
        ' Gabungkan kedua array menjadi string dengan dua baris
        Dim Textsemula As String = String.Join(vbVerticalTab, Nomori(semula))
        ' Each element Nomori returns becomes its own line, because Word treats a vertical tab as
        ' a manual line break; two elements give two lines in the letter.
        Dim Textsebenarnya As String = String.Join(vbVerticalTab, Nomori(sebenarnya))

        docContent.Find.Execute(FindText:="{{s_semula}}", ReplaceWith:=Textsemula, Replace:=Word.WdReplace.wdReplaceAll)
        docContent.Find.Execute(FindText:="{{s_sebenarnya}}", ReplaceWith:=Textsebenarnya, Replace:=Word.WdReplace.wdReplaceAll)

        ' A checked box becomes ☑ and an unchecked one ☐ in the letter.
        Dim tandaAntarStatus As String = If(cbAntarStatus.Checked, "☑", "☐")
        With docContent.Find
            ' Search and replacement formatting are both cleared so no earlier formatting criteria
            ' restrict this replace.
            .ClearFormatting()
            .Text = "{{as}}"
            .Replacement.ClearFormatting()
            .Replacement.Text = tandaAntarStatus
            .Execute(Replace:=Word.WdReplace.wdReplaceAll)

        End With

        ' Duplicate gives a separate range; each successful Find.Execute moves it onto the next
        ' match, so the loop resizes every occurrence of the mark in the whole document, not only
        ' the ones just inserted.
        Dim antarStatusRange As Word.Range = Doc.Content.Duplicate
        Do While antarStatusRange.Find.Execute(FindText:=tandaAntarStatus)
            antarStatusRange.Font.Size = 12
        Loop

        Dim tandaAktifKembali As String = If(cbAktifKembali.Checked, "☑", "☐")
        With docContent.Find
            .ClearFormatting()
            .Text = "{{ak}}"
            .Replacement.ClearFormatting()
            .Replacement.Text = tandaAktifKembali
            .Execute(Replace:=Word.WdReplace.wdReplaceAll)
        End With

        Dim aktifKembaliRange As Word.Range = Doc.Content.Duplicate
        ' If this mark matches the previous one, those characters are simply set to size 12 again.
        Do While aktifKembaliRange.Find.Execute(FindText:=tandaAktifKembali)
            aktifKembaliRange.Font.Size = 12
        Loop

        ' Same three steps as the two marks above: choose the symbol, replace the placeholder,
        ' then resize every occurrence.
        Dim tandaStatusKeluar As String = If(cbStatusKeluar.Checked, "☑", "☐")
        With docContent.Find
            .ClearFormatting()
            .Text = "{{sk}}"
            .Replacement.ClearFormatting()
            .Replacement.Text = tandaStatusKeluar
            .Execute(Replace:=Word.WdReplace.wdReplaceAll)

        End With

        Dim statusKeluarRange As Word.Range = Doc.Content.Duplicate
        Do While statusKeluarRange.Find.Execute(FindText:=tandaStatusKeluar)
            statusKeluarRange.Font.Size = 12
        Loop
    End Sub

    Private Sub Hasilpdfverval_Click(sender As Object, e As EventArgs) Handles Hasilpdfverval.Click
        Dim wordApp As New Word.Application()
        Dim wordDoc As Word.Document = Nothing
        ' The file is saved in Word's default format under this name, and the path passed on is
        ' this name with a further ".pdf" appended, e.g. "tmp1.tmp.pdf.pdf".
        Dim tempWordFilePath As String = System.IO.Path.GetTempFileName() & ".pdf"

        Try
            ' ReadOnly opens the template without write access; the filled copy goes only to the
            ' temp path.
            wordDoc = wordApp.Documents.Open("C:\Waduh\PDM\Verval.docx", ReadOnly:=True)
            IsiSuratVerval(wordDoc)
            wordDoc.SaveAs2(tempWordFilePath, Word.WdSaveFormat.wdFormatDocumentDefault)
            ' ConvertWordToPDF is handed the saved file and the target name, and that same target
            ' name is what Form2 receives.
            ConvertWordToPDF(tempWordFilePath, tempWordFilePath & ".pdf")
            wordDoc.Close()

            ' Only one preview is kept: an existing, undisposed Form2 is closed before the new one
            ' opens.
            If form2Instance IsNot Nothing AndAlso Not form2Instance.IsDisposed Then
                form2Instance.Close()
            End If
            form2Instance = New Form2(tempWordFilePath & ".pdf")
            form2Instance.Show()
        Catch ex As Exception
            MessageBox.Show("Terjadi kesalahan: " & ex.Message)
        Finally
            If wordDoc IsNot Nothing Then
                Marshal.ReleaseComObject(wordDoc)
            End If
            ' Quit discards any unsaved state even when an error occurred after the template
            ' opened.
            wordApp.Quit(SaveChanges:=False)
            Marshal.ReleaseComObject(wordApp)
        End Try
    End Sub

    ''' <summary>
    ''' Restores every Verval input to empty, with the dates reset to now and the month reset to the
    ''' current month's Roman numeral.
    ''' </summary>
    Private Sub ClearVerval_Click(sender As Object, e As EventArgs) Handles ClearVerval.Click
        NomorSuratVerval.Clear()
        NamaVerval.Clear()
        NPMVerval.Clear()
        ' Setting the index to -1 and also blanking Text clears both the selection and any
        ' typed-in text.
        ProdiVerval.SelectedIndex = -1
        ProdiVerval.Text = ""
        Sama1.Checked = False
        Sama2.Checked = False
        Sama3.Checked = False
        NomorIjazah.Clear()
        NomorIjazah2.Clear()
        IPK1.Clear()
        IPK2.Clear()
        PeriodeKeluar1.Clear()
        PeriodeKeluar2.Clear()
        ' Called after the period boxes are emptied so their hint is shown again.
        SetPeriodeHint()
        Update1.Checked = False
        cbAntarStatus.Checked = False
        cbAktifKembali.Checked = False
        cbStatusKeluar.Checked = False
        ComboBoxROmawi.SelectedItem = BulanKeRomawi(DateTime.Now.Month)
        DateTimePicker2.Value = DateTime.Now
        DateTimeTglKeluarIjazah.Value = DateTime.Now
    End Sub

    ''' <summary>
    ''' Worked example: for NPM "1205…" the characters at positions 2–3 are "05", giving Pendidikan
    ''' Matematika; for "1234…" the fourth character is "4", so the programme is read from the
    ''' diploma number instead.
    ''' </summary>
    Private Sub NPMVerval_TextChanged(sender As Object, e As EventArgs) Handles NPMVerval.TextChanged
        ' As for npm1 and npm2: the 3rd and 4th digits name the programme; a 4th digit 4 takes it
        ' from the diploma number.
        If NPMVerval.Text.Length < 4 Then
            ' Fewer than four characters cannot hold the programme digits, so the programme is
            ' blanked.
            ProdiVerval.Text = ""
        ElseIf NPMVerval.Text(3) = "4"c Then
            ' "PBSID" is tested before "PBSI" because every string containing "PBSID" also
            ' contains "PBSI".
            Dim ijazahText As String = NomorIjazah.Text.Trim.ToUpper()
            ProdiVerval.Text = If(ijazahText.Contains("PBSID"), "Pendidikan Bahasa, Sastra Indonesia dan Daerah",
                                  If(ijazahText.Contains("PBSI"), "Pendidikan Bahasa dan Sastra Indonesia", "Prodi Tidak Diketahui"))
        Else
            ' Reached only when the length is at least 4, so Substring(2, 2) cannot run past the
            ' end.
            Select Case NPMVerval.Text.Substring(2, 2)
                Case "01"
                    ProdiVerval.Text = "Bimbingan dan Konseling"
                Case "02"
                    ProdiVerval.Text = "Administrasi Pendidikan"
                Case "03"
                    ProdiVerval.Text = "Pendidikan Bahasa Inggris"
                Case "04"
                    ProdiVerval.Text = "Pendidikan Bahasa dan Sastra Indonesia"
                Case "05"
                    ProdiVerval.Text = "Pendidikan Matematika"
                Case "06"
                    ProdiVerval.Text = "Pendidikan Pancasila dan Kewarganegaraan"
                Case "07"
                    ProdiVerval.Text = "Pendidikan Bahasa, Sastra Indonesia dan Daerah"
                Case Else
                    ProdiVerval.Text = "Prodi Tidak Diketahui"
            End Select
        End If
    End Sub

    Private Sub ProdiVerval_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ProdiVerval.SelectedIndexChanged
    End Sub

    Private Sub ComboBox1_TextChanged(sender As Object, e As EventArgs) Handles ComboBox1.TextChanged
    End Sub

    Private Sub simpantanggal_Click(sender As Object, e As EventArgs) Handles simpantanggal.Click
    End Sub

    Private Sub Hapusverval_Click(sender As Object, e As EventArgs) Handles Hapusverval.Click
        Dim selectedIndex As Integer = ListBox1.SelectedIndex
        ' Rejects both "nothing selected" (-1) and an index beyond logData2, so the two lists are
        ' only changed together.
        If selectedIndex >= 0 AndAlso selectedIndex < logData2.Count Then
            ' Hapus item dari ListBox
            logData2.RemoveAt(selectedIndex)
            ' Memperbarui ListBox
            ListBox1.Items.RemoveAt(selectedIndex)

            ' Memperbarui File
            Dim filePath2 As String = "\Waduh\LogDataVerval.txt"
            ' The file is rewritten from the remaining logData2 entries, so it matches the list
            ' after deletion.
            SaveLogToFile2(filePath2)

            MessageBox.Show("Data LOG berhasil dihapus.", "Sukses", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show("Pilih LOG yang akan dihapus.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''__FORM 2__''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

    Private Sub PeriksaPerbedaanTanggal()
        ' Whitespace at either end is ignored; only a mismatch refreshes the rich text box, and a
        ' match just clears the flag.
        If tanggal1.Text.Trim() <> tanggal2.Text.Trim() Then
            cbSalahTanggalLahir.Checked = True
            UpdateRichTextBox()
        Else
            cbSalahTanggalLahir.Checked = False
        End If
    End Sub
    ' Aktifkan / Nonaktifkan Checkbox DataSame
    Private Sub Tanggal1_TextChanged(sender As Object, e As EventArgs) Handles tanggal1.TextChanged
        ' The comparison runs on the text before capitalisation; assigning the capitalised text
        ' below raises TextChanged again, and that pass compares the final value.
        PeriksaPerbedaanTanggal()
        If tanggal1.Text.Trim() = "" Then
            ' Mirroring into tanggal2 is only allowed once tanggal1 has content.
            CheckLahir.Enabled = False
        Else
            CheckLahir.Enabled = True
        End If

        ' While CheckLahir is on, tanggal2 follows every edit, which in turn raises
        ' Tanggal2_TextChanged and its own date check.
        If CheckLahir.Checked Then
            tanggal2.Text = tanggal1.Text
        End If
        ' Mengubah huruf kapital
        Dim input As String = tanggal1.Text
        Dim capitalizedInput As String = ""
        Dim isFirstLetter As Boolean = True

        ' Only the first character after whitespace is upper-cased; e.g. "12 januari 2000" becomes
        ' "12 Januari 2000", and digits pass through unchanged.
        For Each ch As Char In input
            If Char.IsWhiteSpace(ch) Then
                isFirstLetter = True
                capitalizedInput &= ch
            ElseIf isFirstLetter Then
                capitalizedInput &= Char.ToUpper(ch)
                isFirstLetter = False
            Else
                capitalizedInput &= ch
            End If
        Next

        ' The re-raised TextChanged finds every word already capitalised, so it produces the same
        ' text and goes no further.
        tanggal1.Text = capitalizedInput
        ' Assigning Text moves the caret to the start, so it is put back at the end for continued
        ' typing.
        tanggal1.SelectionStart = tanggal1.Text.Length
    End Sub

    Private Sub Tanggal1_Enter(sender As Object, e As EventArgs) Handles tanggal1.Enter
        ' Both date boxes share one placeholder routine, entered on focus and restored on leave
        ' when empty.
        RemovePlaceholder()
    End Sub

    Private Sub Tanggal1_Leave(sender As Object, e As EventArgs) Handles tanggal1.Leave
        If tanggal1.Text = "" Then
            SetPlaceholder()
        End If
    End Sub

    Private Sub CheckNama_CheckedChanged(sender As Object, e As EventArgs) Handles CheckNama.CheckedChanged
        If CheckNama.Checked Then
            ' The name is copied once when the box is checked; later edits to nama1 are not
            ' mirrored, and unchecking clears nama2.
            nama2.ReadOnly = True
            nama2.Text = nama1.Text
        Else
            nama2.Text = ""
            nama2.ReadOnly = False
        End If

    End Sub

    Private Sub CheckNPM_CheckedChanged(sender As Object, e As EventArgs) Handles CheckNPM.CheckedChanged
        If CheckNPM.Checked Then
            npm2.Text = npm1.Text
            npm2.ReadOnly = True
        Else
            npm2.Text = ""
            npm2.ReadOnly = False
        End If
    End Sub


    Private Sub CheckTempat_CheckedChanged(sender As Object, e As EventArgs) Handles CheckTempat.CheckedChanged
        If CheckTempat.Checked Then
            tempatlahir2.Text = tempatlahir1.Text
            tempatlahir2.ReadOnly = True
        Else
            tempatlahir2.Text = ""
            tempatlahir2.ReadOnly = False
        End If
    End Sub

    Private Sub CheckLahir_CheckedChanged(sender As Object, e As EventArgs) Handles CheckLahir.CheckedChanged
        If CheckLahir.Checked Then
            ' Setting tanggal2 here raises its TextChanged, which re-runs the date comparison and
            ' capitalisation.
            tanggal2.Text = tanggal1.Text
            tanggal2.ReadOnly = True
        Else
            tanggal2.Text = ""
            tanggal2.ReadOnly = False
        End If
    End Sub

    'Memformat Tanggal 2
    Private Sub Tanggal2_TextChanged(sender As Object, e As EventArgs) Handles tanggal2.TextChanged
        ' Runs before tanggal2 is capitalised, and again when the capitalised text is assigned,
        ' like tanggal1.
        PeriksaPerbedaanTanggal()
        Dim input As String = tanggal2.Text
        Dim capitalizedInput As String = ""
        Dim isFirstLetter As Boolean = True

        For Each ch As Char In input
            If Char.IsWhiteSpace(ch) Then
                isFirstLetter = True
                capitalizedInput &= ch
            ElseIf isFirstLetter Then
                capitalizedInput &= Char.ToUpper(ch)
                isFirstLetter = False
            Else
                capitalizedInput &= ch
            End If
        Next

        tanggal2.Text = capitalizedInput
        tanggal2.SelectionStart = tanggal2.Text.Length
    End Sub
    Private Sub tanggal2_Enter(sender As Object, e As EventArgs) Handles tanggal2.Enter
        RemovePlaceholder()
    End Sub

    Private Sub tanggal2_Leave(sender As Object, e As EventArgs) Handles tanggal2.Leave
        If tanggal2.Text = "" Then
            SetPlaceholder()
        End If

    End Sub

End Class
