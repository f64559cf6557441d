' Fills a Word letter template from form fields and lets the user save a copy, and keeps pairs of
' original (…1) and proposed (…2) fields in step on the same form. Each pair has a mirror checkbox
' that copies field 1 into field 2 and locks it, and a cbSalah… checkbox that is ticked when the
' two values differ. Ticking or clearing a cbSalah… box rebuilds RichTextBox1 from form-level
' lists, and the TextChanged of that box rebuilds RichTextBox2. Update1 to Update4 form a chain in
' which each box enables the next one, and clearing a box clears every box after it.
Imports System.IO
Imports Word = Microsoft.Office.Interop.Word
Imports System.Runtime.InteropServices

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs Word in the background: it opens the template, replaces the placeholders, saves to the
    ''' temp path and closes, then copies that file wherever the user chooses. Every failure goes to
    ''' one message box.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click

        ' The template path is fixed. If the file is not there, Documents.Open throws and control
        ' goes straight to Catch.
        Dim filePath As String = "C:\Waduh\SKTL\SKTLWord.docx"
        ' A random .docx name in the temp folder that Word saves its output to; Finally deletes it.
        Dim pathSimpanSementara As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName() & ".docx")
        ' Word is started before Try, so Finally can always call Quit on it and release it, even
        ' if Open fails.
        Dim appWord As New Word.Application
        Dim doc As Word.Document = Nothing

        Try
            doc = appWord.Documents.Open(filePath)

            Dim docContent As Word.Range = doc.Content
            ' With wdReplaceAll, each call replaces every match in the whole document body. A
            ' placeholder is filled only when the template holds it exactly, braces included.
            docContent.Find.Execute(FindText:="{{SKTLNOMOR}}", ReplaceWith:=NoSuratSKTL.Text, Replace:=Word.WdReplace.wdReplaceAll)
            ' Combo boxes pass SelectedItem rather than Text, so the value used is the item the
            ' user chose from the list.
            docContent.Find.Execute(FindText:="{{BULANSKTL}}", ReplaceWith:=BulanSKTL.SelectedItem, Replace:=Word.WdReplace.wdReplaceAll)
            docContent.Find.Execute(FindText:="{{NAMAMHSSKTL}}", ReplaceWith:=NamaSKTL.Text, Replace:=Word.WdReplace.wdReplaceAll)
            docContent.Find.Execute(FindText:="{{TTLSKTL}}", ReplaceWith:=TTLSKTL.Text, Replace:=Word.WdReplace.wdReplaceAll)
            docContent.Find.Execute(FindText:="{{NPMSKTL}}", ReplaceWith:=NPMSKTL.Text, Replace:=Word.WdReplace.wdReplaceAll)
            docContent.Find.Execute(FindText:="{{PRODISKTL}}", ReplaceWith:=ComboSKTLPRODI.SelectedItem, Replace:=Word.WdReplace.wdReplaceAll)
            docContent.Find.Execute(FindText:="{{AKRESKTL}}", ReplaceWith:=TextAKreSTKL.Text, Replace:=Word.WdReplace.wdReplaceAll)
            docContent.Find.Execute(FindText:="{{ALAMATSKTL}}", ReplaceWith:=ALAMATSKTL.Text, Replace:=Word.WdReplace.wdReplaceAll)
            docContent.Find.Execute(FindText:="{{TANGGALSIDANG}}", ReplaceWith:=TanggalSidangSKTL.Text, Replace:=Word.WdReplace.wdReplaceAll)
            docContent.Find.Execute(FindText:="{{TANGGALSURAT}}", ReplaceWith:=TanggalSuratSKTL.Text, Replace:=Word.WdReplace.wdReplaceAll)

            ' Word saves and closes the letter before the dialog opens, so the copy below reads a
            ' finished file that Word no longer holds.
            doc.SaveAs2(pathSimpanSementara)
            doc.Close()

            ' The dialog opens only after the letter has been built. If the user cancels, nothing
            ' is copied and Finally still deletes the temp file.
            Dim sfd As New SaveFileDialog
            sfd.Filter = "SKTL by app (*.docx)|*.docx"
            sfd.FileName = "SKTL by app.docx"
            sfd.InitialDirectory = "C:\Users\Public\Downloads"

            If sfd.ShowDialog() = DialogResult.OK Then
                ' The True argument lets the copy overwrite a file that already exists at the
                ' chosen path.
                File.Copy(pathSimpanSementara, sfd.FileName, True)
                MessageBox.Show("Dokumen Word berhasil disimpan.", "Sukses", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch ex As Exception
            MessageBox.Show("Terjadi kesalahan: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally

            ' doc stays Nothing when Open threw, so only a document that was actually opened is
            ' released.
            If doc IsNot Nothing Then
                Marshal.ReleaseComObject(doc)
            End If
            ' Word is quit on error too, without saving a letter left open.
            appWord.Quit(SaveChanges:=False)
            Marshal.ReleaseComObject(appWord)
            ' File.Delete does not throw when the file is missing, so this also works when SaveAs2
            ' was never reached.
            File.Delete(pathSimpanSementara)

        End Try
    End Sub

    ''' <summary>
    ''' Ticking the box copies nik1 into nik2 and makes nik2 read-only. Clearing it empties nik2 so
    ''' the value can be typed in again.
    ''' </summary>
    Private Sub CheckNIK_CheckedChanged(sender As Object, e As EventArgs) Handles CheckNIK.CheckedChanged

        If CheckNIK.Checked Then

            nik2.Text = nik1.Text
            nik2.ReadOnly = True
        Else

            nik2.Text = ""
            nik2.ReadOnly = False
        End If

    End Sub
    ''' <summary>
    ''' Both sides are trimmed before they are compared, so spaces at the ends never count as a
    ''' difference. The rich text box is redrawn here only on a mismatch. A change in
    ''' cbSalahNIK.Checked also redraws it through that box's own handler.
    ''' </summary>
    Private Sub PeriksaPerbedaanNIK()
        If nik1.Text.Trim() <> nik2.Text.Trim() Then
            cbSalahNIK.Checked = True
            UpdateRichTextBox()
        Else
            cbSalahNIK.Checked = False
        End If
    End Sub
    Private Sub nik1_TextChanged(sender As Object, e As EventArgs) Handles nik1.TextChanged
        PeriksaPerbedaanNIK()
        'llu apus
        If nik1.Text.Trim() = "" Then
            ' The mirror checkbox can only be used while nik1 holds something other than spaces.
            ' Disabling it does not change its Checked state.
            CheckNIK.Enabled = False
        Else
            CheckNIK.Enabled = True
        End If

        'klo on
        If CheckNIK.Checked Then
            nik2.Text = nik1.Text
        End If

        'itung digit
        Dim digitonlyNIK As String = ""

        ' Only digits are counted, so "3201 5678-90" counts 10 and the spaces and dash are
        ' ignored.
        For Each ch In nik1.Text
            If Char.IsDigit(ch) Then digitonlyNIK &= ch

        Next
        Dim countDigits1 As Integer = digitonlyNIK.Length

        ' Each count maps to one branch: 0 gives an empty label, exactly 16 green, 5 to 15 orange,
        ' 1 to 4 goldenrod and 17 or more red. For example, 12 digits shows "12 Digit - Sikid lagi
        ' 😒" in orange.
        If countDigits1 = 0 Then
            HitungNIK.Text = ""
            HitungNIK.ForeColor = Color.Black

        ElseIf countDigits1 = 16 Then
            HitungNIK.Text = countDigits1.ToString() & " Digit - Oke 👌"
            HitungNIK.ForeColor = Color.Green

        ElseIf countDigits1 >= 5 AndAlso countDigits1 <= 15 Then
            HitungNIK.Text = countDigits1.ToString() & " Digit - Sikid lagi 😒"
            HitungNIK.ForeColor = Color.Orange

        ElseIf countDigits1 >= 1 AndAlso countDigits1 <= 4 Then
            HitungNIK.Text = countDigits1.ToString() & " Digit - hmmm 🤔"
            HitungNIK.ForeColor = Color.Goldenrod

        ElseIf countDigits1 >= 17 Then
            HitungNIK.Text = countDigits1.ToString() & " Digit - Kelebihan chuyy 🤦" & ChrW(&H200D) & "♂" & ChrW(&HFE0F)
            HitungNIK.ForeColor = Color.Red

        End If

    End Sub

    ''' <summary>
    ''' The same pattern as nik1, except that nama2 is mirrored first and the difference check runs
    ''' last, so it sees the updated nama2.
    ''' </summary>
    Private Sub nama1_TextChanged(sender As Object, e As EventArgs) Handles nama1.TextChanged
        If nama1.Text.Trim() = "" Then
            CheckNama.Enabled = False
        Else
            CheckNama.Enabled = True
        End If

        'klo on
        If CheckNama.Checked Then
            nama2.Text = nama1.Text
        End If

        ' rich
        PeriksaPerbedaanNama()
    End Sub

    Private Sub PeriksaPerbedaanTempatLahir()
        If tempatlahir1.Text.Trim() <> tempatlahir2.Text.Trim() Then
            cbSalahTempatLahir.Checked = True
            UpdateRichTextBox()
        Else
            cbSalahTempatLahir.Checked = False
        End If
    End Sub
    ''' <summary>
    ''' The difference check runs first, against tempatlahir2 as it stands before the mirroring
    ''' below.
    ''' </summary>
    Private Sub tempatlahir1_TextChanged(sender As Object, e As EventArgs) Handles tempatlahir1.TextChanged
        PeriksaPerbedaanTempatLahir()
        If tempatlahir1.Text.Trim() = "" Then
            CheckTempat.Enabled = False
        Else
            CheckTempat.Enabled = True
        End If

        'klo on
        If CheckTempat.Checked Then
            tempatlahir2.Text = tempatlahir1.Text
        End If
    End Sub

    Private Sub LabelCadangkan2_Click(sender As Object, e As EventArgs) Handles LabelCadangkan2.Click
    End Sub

    Private Sub TabPage1_Click(sender As Object, e As EventArgs) Handles TabPage1.Click
    End Sub

    ''' <summary>
    ''' While the box is ticked, the second pair copies the first pair's radio states and cannot be
    ''' edited. Clearing it enables both again, and the two update calls then disable whichever
    ''' options the current choices rule out.
    ''' </summary>
    Private Sub CheckGender_CheckedChanged(sender As Object, e As EventArgs) Handles CheckGender.CheckedChanged

        If CheckGender.Checked Then
            cewe2.Checked = cewe1.Checked
            cowo2.Checked = cowo1.Checked
            cewe2.Enabled = False
            cowo2.Enabled = False

        Else
            cewe2.Enabled = True
            cowo2.Enabled = True
        End If

        ' Panggil method-method untuk memperbarui kontrol gender
        UpdateManualGenderControl()
        UpdatePrimaryGenderSelection()
    End Sub

    ''' <summary>
    ''' statusKeluar follows the checkbox: 1 when it is ticked and 0 when it is not.
    ''' </summary>
    Private Sub UpdateStatusVerval()
        If cbStatusKeluar.Checked Then
            statusKeluar = 1
        ElseIf Not cbStatusKeluar.Checked Then
            statusKeluar = 0
        Else
            statusKeluar = ""
        End If
    End Sub
    ''' <summary>
    ''' Turns the radio states into the text used in the summary. An empty string stands for no
    ''' choice, and if both boxes in a pair are checked, the cewe value wins.
    ''' </summary>
    Private Sub UpdateGenderValue()
        If cewe1.Checked Then
            gender1 = "Perempuan"
        ElseIf cowo1.Checked Then
            gender1 = "Laki-laki"
        Else
            gender1 = ""
        End If

        If cewe2.Checked Then
            gender2 = "Perempuan"
        ElseIf cowo2.Checked Then
            gender2 = "Laki-laki"
        Else
            gender2 = ""
        End If
    End Sub

    ''' <summary>
    ''' Used only while mirroring is off. Once one option in the second pair is chosen, the other is
    ''' disabled. With neither chosen, both stay available.
    ''' </summary>
    Private Sub UpdateManualGenderControl()

        If CheckGender.Checked Then
            'cek centang
        Else
            If cewe2.Checked Then
                cowo2.Enabled = False
                cewe2.Enabled = True
            ElseIf cowo2.Checked Then
                cewe2.Enabled = False
                cowo2.Enabled = True
            Else
                cewe2.Enabled = True
                cowo2.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Order matters. The value is mirrored first, then the first pair is locked, then gender1 and
    ''' gender2 are refreshed, and only then are the two choices compared, so the comparison and the
    ''' summary both see current values.
    ''' </summary>
    Private Sub cowo1_CheckedChanged(sender As Object, e As EventArgs) Handles cowo1.CheckedChanged
        If CheckGender.Checked Then
            cowo2.Checked = cowo1.Checked

        End If
        UpdatePrimaryGenderSelection()

        UpdateGenderValue()
        PeriksaPerbedaanGender()
    End Sub
    Private Sub cewe1_CheckedChanged(sender As Object, e As EventArgs) Handles cewe1.CheckedChanged

        If CheckGender.Checked Then
            cewe2.Checked = cewe1.Checked
        End If
        UpdatePrimaryGenderSelection()
        UpdateGenderValue()
        PeriksaPerbedaanGender()

    End Sub

    ''' <summary>
    ''' When mirroring is on, the second pair is already locked, so only the values and the
    ''' comparison are refreshed.
    ''' </summary>
    Private Sub cewe2_CheckedChanged(sender As Object, e As EventArgs) Handles cewe2.CheckedChanged

        If Not CheckGender.Checked Then
            UpdateManualGenderControl()
        End If

        UpdateGenderValue()
        PeriksaPerbedaanGender()

    End Sub
    ''' <summary>
    ''' The box is redrawn before the flag is set. If cbSalahJenisKelamin then changes, its handler
    ''' redraws again with the new flag. Two empty selections compare equal and are not flagged.
    ''' cowo1 checked with nothing chosen in the second pair gives "Laki-laki" against "" and ticks
    ''' the box.
    ''' </summary>
    Private Sub PeriksaPerbedaanGender()
        Dim g1 As String = ""
        Dim g2 As String = ""

        UpdateRichTextBox()

        If cowo1.Checked Then
            g1 = "Laki-laki"
        ElseIf cewe1.Checked Then
            g1 = "Perempuan"
        End If
        If cowo2.Checked Then
            g2 = "Laki-laki"
        ElseIf cewe2.Checked Then
            g2 = "Perempuan"
        End If

        cbSalahJenisKelamin.Checked = (g1 <> g2)
    End Sub

    ''' <summary>
    ''' Mirrors the cewe2 handler: it narrows the second pair's options only while mirroring is off,
    ''' then refreshes the values and the comparison.
    ''' </summary>
    Private Sub cowo2_CheckedChanged(sender As Object, e As EventArgs) Handles cowo2.CheckedChanged

        If Not CheckGender.Checked Then
            UpdateManualGenderControl()
        End If

        UpdateGenderValue()
        PeriksaPerbedaanGender()

    End Sub

    ''' <summary>
    ''' Once one option in the first pair is chosen, the other is disabled. Both are enabled again
    ''' only when neither is checked.
    ''' </summary>
    Private Sub UpdatePrimaryGenderSelection()
        If cewe1.Checked Then
            cowo1.Enabled = False
        ElseIf cowo1.Checked Then
            cewe1.Enabled = False
        Else
            cewe1.Enabled = True
            cowo1.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Both lists are rebuilt from scratch on every call, in a fixed order: Nama, NIM, Jenis
    ''' Kelamin, Tempat Lahir, Tanggal Lahir, NIK. counter numbers only the flagged rows, so with
    ''' just NIM and NIK flagged they appear as "1) NIM" and "2) NIK". The Jenis Kelamin row reads
    ''' gender1 and gender2, so UpdateGenderValue must run first to show current choices.
    ''' </summary>
    Private Sub UpdateRichTextBox()

        dataAwalListGlobal.Clear()
        usulanListGlobal.Clear()

        Dim counter As Integer = 1

        If cbSalahNama.Checked Then
            dataAwalListGlobal.Add(counter.ToString() & ") Nama: " & nama1.Text)
            usulanListGlobal.Add(counter.ToString() & ") Nama: " & nama2.Text)
            counter += 1
        End If

        If cbSalahNIM.Checked Then
            dataAwalListGlobal.Add(counter.ToString() & ") NIM: " & npm1.Text)
            usulanListGlobal.Add(counter.ToString() & ") NIM: " & npm2.Text)
            counter += 1
        End If

        If cbSalahJenisKelamin.Checked Then
            dataAwalListGlobal.Add(counter.ToString() & ") Jenis Kelamin: " & gender1)
            usulanListGlobal.Add(counter.ToString() & ") Jenis Kelamin: " & gender2)
            counter += 1
        End If

        If cbSalahTempatLahir.Checked Then
            dataAwalListGlobal.Add(counter.ToString() & ") Tempat Lahir: " & tempatlahir1.Text)
            usulanListGlobal.Add(counter.ToString() & ") Tempat Lahir: " & tempatlahir2.Text)
            counter += 1
        End If

        If cbSalahTanggalLahir.Checked Then
            dataAwalListGlobal.Add(counter.ToString() & ") Tanggal Lahir: " & tanggal1.Text)
            usulanListGlobal.Add(counter.ToString() & ") Tanggal Lahir: " & tanggal2.Text)
            counter += 1
        End If

        If cbSalahNIK.Checked Then
            dataAwalListGlobal.Add(counter.ToString() & ") NIK: " & nik1.Text)
            usulanListGlobal.Add(counter.ToString() & ") NIK: " & nik2.Text)
            counter += 1
        End If

        ' The global strings join rows with a vertical tab, while the text box below uses CRLF
        ' line breaks.
        dataAwalGlobal = String.Join(vbVerticalTab, dataAwalListGlobal)
        usulanGlobal = String.Join(vbVerticalTab, usulanListGlobal)

        ' Setting Text raises RichTextBox1.TextChanged, which rebuilds RichTextBox2 as well.
        RichTextBox1.Text = "=== DATA AWAL ===" & vbCrLf & String.Join(vbCrLf, dataAwalListGlobal) & vbCrLf & vbCrLf & "=== DATA USULAN ===" & vbCrLf & String.Join(vbCrLf, usulanListGlobal)

    End Sub

    ''' <summary>
    ''' Each cbSalah… handler redraws the summary before calling CekJenisKesalahan.
    ''' </summary>
    Private Sub cbSalahNIM_CheckedChanged(sender As Object, e As EventArgs) Handles cbSalahNIM.CheckedChanged
        UpdateRichTextBox()
        CekJenisKesalahan()
    End Sub

    Private Sub cbSalahJenisKelamin_CheckedChanged(sender As Object, e As EventArgs) Handles cbSalahJenisKelamin.CheckedChanged
        UpdateRichTextBox()
        CekJenisKesalahan()
    End Sub

    Private Sub cbSalahTempatLahir_CheckedChanged(sender As Object, e As EventArgs) Handles cbSalahTempatLahir.CheckedChanged
        UpdateRichTextBox()
        CekJenisKesalahan()
    End Sub

    Private Sub cbSalahTanggalLahir_CheckedChanged(sender As Object, e As EventArgs) Handles cbSalahTanggalLahir.CheckedChanged
        UpdateRichTextBox()
        CekJenisKesalahan()
    End Sub

    Private Sub cbSalahNIK_CheckedChanged(sender As Object, e As EventArgs) Handles cbSalahNIK.CheckedChanged
        UpdateRichTextBox()
        CekJenisKesalahan()
    End Sub

    ''' <summary>
    ''' Clearing Update2 clears Update3, which raises Update3's own handler, and that clears Update4
    ''' in turn. The index passed to PeriksaUpdate runs from 0 to 3 for Update1 to Update4.
    ''' </summary>
    Private Sub Update2_CheckedChanged(sender As Object, e As EventArgs) Handles Update2.CheckedChanged
        ComboBoxUpdatePada2.Enabled = Update2.Checked
        Update3.Enabled = Update2.Checked

        If Not Update2.Checked Then
            Update3.Checked = False
        End If
        UpdateRichTextBox2()
        UpdateRichTextBoxKeluar()
        PeriksaUpdate(Update2, ComboBoxUpdatePada2, 1, semula, sebenarnya)
    End Sub

    Private Sub Update3_CheckedChanged(sender As Object, e As EventArgs) Handles Update3.CheckedChanged
        ComboBoxUpdatePada3.Enabled = Update3.Checked
        Update4.Enabled = Update3.Checked

        If Not Update3.Checked Then
            Update4.Checked = False
        End If
        UpdateRichTextBox2()
        UpdateRichTextBoxKeluar()
        PeriksaUpdate(Update3, ComboBoxUpdatePada3, 2, semula, sebenarnya)
    End Sub

    ''' <summary>
    ''' Handlers for combo box changes refresh the same outputs as the checkbox handlers, using the
    ''' index of the matching slot.
    ''' </summary>
    Private Sub ComboBoxUpdatePada_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxUpdatePada.SelectedIndexChanged
        UpdateRichTextBox2()
        UpdateRichTextBoxKeluar()
        PeriksaUpdate(Update1, ComboBoxUpdatePada, 0, semula, sebenarnya)
    End Sub

    Private Sub ComboBoxUpdatePada2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxUpdatePada2.SelectedIndexChanged
        UpdateRichTextBox2()
        UpdateRichTextBoxKeluar()
        PeriksaUpdate(Update2, ComboBoxUpdatePada2, 1, semula, sebenarnya)
    End Sub

    Private Sub ComboBoxUpdatePada3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxUpdatePada3.SelectedIndexChanged
        UpdateRichTextBox2()
        UpdateRichTextBoxKeluar()
        PeriksaUpdate(Update3, ComboBoxUpdatePada3, 2, semula, sebenarnya)
    End Sub

    Private Sub ComboBoxUpdatePada4_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxUpdatePada4.SelectedIndexChanged
        UpdateRichTextBox2()
        UpdateRichTextBoxKeluar()
        PeriksaUpdate(Update4, ComboBoxUpdatePada4, 3, semula, sebenarnya)
    End Sub

    ''' <summary>
    ''' Every toggle, on or off, resets the first combo box to the same fixed item and replaces any
    ''' earlier choice.
    ''' </summary>
    Private Sub Update1_CheckedChanged(sender As Object, e As EventArgs) Handles Update1.CheckedChanged
        ComboBoxUpdatePada.Enabled = Update1.Checked
        ComboBoxUpdatePada.SelectedItem = "Penghapusan Spasi pada Nomor Seri Ijazah di PDDikti"
        Update2.Enabled = Update1.Checked

        If Not Update1.Checked Then
            Update2.Checked = False
        End If
        UpdateRichTextBox2()
        UpdateRichTextBoxKeluar()
        PeriksaUpdate(Update1, ComboBoxUpdatePada, 0, semula, sebenarnya)
    End Sub

    Private Sub Update4_CheckedChanged(sender As Object, e As EventArgs) Handles Update4.CheckedChanged
        ComboBoxUpdatePada4.Enabled = Update4.Checked
        UpdateRichTextBox2()
        UpdateRichTextBoxKeluar()
        PeriksaUpdate(Update4, ComboBoxUpdatePada4, 3, semula, sebenarnya)
    End Sub
    Private Sub RichTextBox1_TextChanged(sender As Object, e As EventArgs) Handles RichTextBox1.TextChanged
        UpdateRichTextBox2()
    End Sub

    ''' <summary>
    ''' Each row keeps its slot number instead of being renumbered. A ticked slot with no selection
    ''' is skipped, so Update1 and Update3 with selections and Update2 without one give rows "1)"
    ''' and "3)".
    ''' </summary>
    Private Sub UpdateRichTextBox2()

        Dim dataUpdate As New List(Of String)

        If Update1.Checked AndAlso ComboBoxUpdatePada.SelectedItem IsNot Nothing Then
            dataUpdate.Add("1) " & ComboBoxUpdatePada.SelectedItem.ToString())
        End If

        If Update2.Checked AndAlso ComboBoxUpdatePada2.SelectedItem IsNot Nothing Then
            dataUpdate.Add("2) " & ComboBoxUpdatePada2.SelectedItem.ToString())
        End If

        If Update3.Checked AndAlso ComboBoxUpdatePada3.SelectedItem IsNot Nothing Then
            dataUpdate.Add("3) " & ComboBoxUpdatePada3.SelectedItem.ToString())
        End If

        If Update4.Checked AndAlso ComboBoxUpdatePada4.SelectedItem IsNot Nothing Then
            dataUpdate.Add("4) " & ComboBoxUpdatePada4.SelectedItem.ToString())
        End If

        ' hasilUpdateData is rebuilt on every call and is empty when no slot qualifies.
        hasilUpdateData = String.Join(vbVerticalTab, dataUpdate)

        If dataUpdate.Count > 0 Then
            ' The header is followed by a carriage return, and the rows are separated by vertical
            ' tabs.
            RichTextBox2.Text = "=== Perubahan Data ===" & vbCr & hasilUpdateData
        Else
            RichTextBox2.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Clicking the control copies the first combo box's current text into its own caption.
    ''' </summary>
    Private Sub Updatekustom_Click(sender As Object, e As EventArgs) Handles Updatekustom.Click
        Updatekustom.Text = ComboBoxUpdatePada.Text
    End Sub
    ''' <summary>
    ''' Applies the chain rule from the top down. Each box is enabled only when the box before it is
    ''' ticked, and any box whose predecessor is clear gets cleared. Each change in Checked also
    ''' raises that box's own handler.
    ''' </summary>
    Public Sub AturAktifCheckbox()
        Update2.Enabled = Update1.Checked
        If Not Update1.Checked Then
            Update2.Checked = False
        End If

        Update3.Enabled = Update2.Checked
        If Not Update2.Checked Then
            Update3.Checked = False
        End If

        Update4.Enabled = Update3.Checked
        If Not Update3.Checked Then
            Update4.Checked = False
        End If
    End Sub

End Class
