Imports System.IO
Imports Microsoft.Office.Interop
Imports System.Runtime.InteropServices.Marshal

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub ButtonSave_Click(sender As Object, e As EventArgs) Handles ButtonSave.Click
        Dim templateFilePath As String

        If cbSalahJenisKelamin.Checked Then
            templateFilePath = "C:\Waduh\PDM\PDMGender.docx"
        Else
            templateFilePath = "C:\Waduh\PDM\PDM.docx"
        End If
        ' A random .docx name in the temp folder that SaveAs2 writes fresh; Finally deletes it.
        Dim tempFilePath As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName() + ".docx")
        Dim WordApp As Word.Application = New Word.Application
        Dim wordDoc As Microsoft.Office.Interop.Word.Document = Nothing
        Try
            ' Opening inside the Try means a missing or locked template still reaches the Finally,
            ' which quits Word and releases the Word process object.
            wordDoc = WordApp.Documents.Open(templateFilePath)
            Dim range As Word.Range = wordDoc.Content
            With range.Find
                ' Each placeholder is replaced in every occurrence across the document. The
                ' template must spell it exactly, braces included. Execute's result is not
                ' checked, so a placeholder absent from the template is silently skipped.
                .Execute(FindText:="{{nama1}}", ReplaceWith:=nama1.Text, Replace:=Word.WdReplace.wdReplaceAll)
            End With

            With range.Find
                .Execute(FindText:="{{nama2}}", ReplaceWith:=nama2.Text, Replace:=Word.WdReplace.wdReplaceAll)
            End With
            With range.Find
                .Execute(FindText:="{{npm1}}", ReplaceWith:=npm1.Text, Replace:=Word.WdReplace.wdReplaceAll)
            End With
            With range.Find
                .Execute(FindText:="{{npm2}}", ReplaceWith:=npm2.Text, Replace:=Word.WdReplace.wdReplaceAll)
            End With
            With range.Find
                .Execute(FindText:="{{nik1}}", ReplaceWith:=nik1.Text, Replace:=Word.WdReplace.wdReplaceAll)
            End With
            With range.Find
                .Execute(FindText:="{{nik2}}", ReplaceWith:=nik2.Text, Replace:=Word.WdReplace.wdReplaceAll)
            End With

            With range.Find
                .Execute(FindText:="{{nik2}}", ReplaceWith:=nik2.Text, Replace:=Word.WdReplace.wdReplaceAll)
            End With

            With range.Find
                .Execute(FindText:="{{gender1}}", ReplaceWith:=gender1, Replace:=Word.WdReplace.wdReplaceAll)

            End With
            'kode gender 2'
            With range.Find
                .Execute(FindText:="{{gender2}}", ReplaceWith:=gender2, Replace:=Word.WdReplace.wdReplaceAll)

            End With
            'kode tanggal surat'
            With range.Find
                .Execute(FindText:="{{tglsurat}}", ReplaceWith:=simpantanggal.Text, Replace:=Word.WdReplace.wdReplaceAll)

            End With
            With range.Find
                .Execute(FindText:="{{nomorsurat}}", ReplaceWith:=Nomor.Text, Replace:=Word.WdReplace.wdReplaceAll)
            End With
            With range.Find
                .Execute(FindText:="{{salahpada}}", ReplaceWith:=Jenis_Salah.Text, Replace:=Word.WdReplace.wdReplaceAll)

            End With
            'kode tempat lahir 1'
            With range.Find
                .Execute(FindText:="{{tlahir1}}", ReplaceWith:=tempatlahir1.Text, Replace:=Word.WdReplace.wdReplaceAll)

            End With
            'kode tempat lahir 2'
            With range.Find
                .Execute(FindText:="{{tlahir2}}", ReplaceWith:=tempatlahir2.Text, Replace:=Word.WdReplace.wdReplaceAll)

            End With
            'kode tanggal 1'
            With range.Find
                .Execute(FindText:="{{tgl1}}", ReplaceWith:=tanggal1.Text, Replace:=Word.WdReplace.wdReplaceAll)

            End With
            'kode tanggal 2'
            With range.Find
                .Execute(FindText:="{{tgl2}}", ReplaceWith:=tanggal2.Text, Replace:=Word.WdReplace.wdReplaceAll)

            End With
            With range.Find
                ' SelectedItem is passed as an object, so nothing is selected in the combo box
                ' unless the user picked an entry.
                .Execute(FindText:="{{bulanromawi}}", ReplaceWith:=ComboBox1.SelectedItem, Replace:=Word.WdReplace.wdReplaceAll)
            End With
            With range.Find
                .Execute(FindText:="{{prodi1}}", ReplaceWith:=ComboBoxProdi1.SelectedItem, Replace:=Word.WdReplace.wdReplaceAll)
            End With
            With range.Find
                .Execute(FindText:="{{prodi2}}", ReplaceWith:=ComboBoxProdi2.SelectedItem, Replace:=Word.WdReplace.wdReplaceAll)
            End With

            'kode tahun ktm'
            With range.Find
                .Execute(FindText:="{{tahunKTM}}", ReplaceWith:=TextBoxKTM.Text, Replace:=Word.WdReplace.wdReplaceAll)

            End With

            With range.Find
                .Execute(FindText:="{{perbaikan1}}", ReplaceWith:=Dataawal.Text, Replace:=Word.WdReplace.wdReplaceAll)

            End With
            With range.Find
                .Execute(FindText:="{{perbaikan2}}", ReplaceWith:=perbaikan.Text, Replace:=Word.WdReplace.wdReplaceAll)

            End With
            With range.Find
                .Execute(FindText:="{{dataawaltext}}", ReplaceWith:=dataawaltext.Text, Replace:=Word.WdReplace.wdReplaceAll)

            End With
            With range.Find
                .Execute(FindText:="{{nomorijazah}}", ReplaceWith:=NoIjazah.Text, Replace:=Word.WdReplace.wdReplaceAll)

            End With
            With range.Find
                .Execute(FindText:="{{nomorsurat2}}", ReplaceWith:=nomor2.Text, Replace:=Word.WdReplace.wdReplaceAll)

            End With
            With range.Find
                .Execute(FindText:="{{nomorsurat3}}", ReplaceWith:=nomor3.Text, Replace:=Word.WdReplace.wdReplaceAll)

            End With

            With range.Find
                .Execute(FindText:="{{dataawal}}", ReplaceWith:=dataAwalGlobal, Replace:=Word.WdReplace.wdReplaceAll)

            End With
            With range.Find
                .Execute(FindText:="{{usulan}}", ReplaceWith:=usulanGlobal, Replace:=Word.WdReplace.wdReplaceAll)

            End With

            ' Simpan hasilnya sementara ke dalam file temporer

            wordDoc.SaveAs2(tempFilePath)

            ' Tutup dokumen sumber untuk membebaskan penguncian

            wordDoc.Close()

            ' The log entry is built only after Word has saved and closed the letter. A failure in
            ' any replacement above skips logging entirely.
            Dim newLogEntry As New LogEntry()
            ' The title pairs the letter number with the second student's name, so two letters
            ' with the same number and student share a title.
            newLogEntry.Judul = Nomor.Text & " - " & nama2.Text ' Anda dapat menyesuaikan judulnya
            newLogEntry.nama1 = nama1.Text
            newLogEntry.nama2 = nama2.Text
            newLogEntry.npm1 = npm1.Text
            newLogEntry.npm2 = npm2.Text
            newLogEntry.DataTanggal = simpantanggal.Text
            newLogEntry.nomorsurat = Nomor.Text
            newLogEntry.datatempat1 = tempatlahir1.Text
            newLogEntry.datatempat2 = tempatlahir2.Text
            newLogEntry.tanggallahir1 = tanggal1.Text
            newLogEntry.tanggallahir2 = tanggal2.Text
            ' The log stores the displayed text of the combo boxes, while the document above
            ' received SelectedItem.
            newLogEntry.bulanbro = ComboBox1.Text
            newLogEntry.prodi1 = ComboBoxProdi1.Text
            newLogEntry.prodi2 = ComboBoxProdi2.Text
            newLogEntry.datetime = DateTimePicker1.Text
            newLogEntry.tahunKTM = TextBoxKTM.Text
            newLogEntry.datausulan = Dataawal.Text
            newLogEntry.dataperbaikan = perbaikan.Text
            ' This holds Nothing when no reason has been chosen.
            newLogEntry.alasan = ComboBoxpilihalasan.SelectedItem
            newLogEntry.dataawal = dataawaltext.Text
            newLogEntry.nik1 = nik1.Text
            newLogEntry.nik2 = nik2.Text
            newLogEntry.gender1 = gender1
            newLogEntry.gender2 = gender2
            logData.Add(newLogEntry)
            ListLog.Items.Add(newLogEntry.Judul)
            ' Menyimpan log data ke dalam file
            Dim filePath As String = "\Waduh\LogData.txt"
            ' A path starting with a backslash resolves against the root of the current drive, not
            ' the program folder.
            SaveLogToFile(filePath)


            ' Fitur Pilih Lokasi Save
            Dim saveDialog As New SaveFileDialog()
            saveDialog.Filter = "Dokumen Word (*.docx)|*.docx"
            saveDialog.FileName = "Dokumen_Diedit.docx"
            saveDialog.InitialDirectory = "C:\Users\Pengguna\Downloads\ContohAppSurat"

            ' The log is already written at this point, so cancelling the dialog keeps the entry
            ' but saves the document nowhere.
            If saveDialog.ShowDialog() = DialogResult.OK Then
                ' Word has closed the letter before this copy, so it no longer holds the temp file open.
                ' Passing True overwrites any file already at the chosen name.
                System.IO.File.Copy(tempFilePath, saveDialog.FileName, True)
                MessageBox.Show("Dokumen Word berhasil disimpan.", "Sukses", MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If
        Catch ex As Exception
            ' Tangani kesalahan jika diperlukan
            MessageBox.Show("Terjadi kesalahan: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Pastikan untuk membebaskan semua objek COM yang digunakan

            If wordDoc IsNot Nothing Then
                ' wordDoc is only set once Open succeeded, which is why it is checked before
                ' release.
                ReleaseComObject(wordDoc)
            End If
            ' Hentikan proses WordAppication, on error too, without saving a letter left open
            WordApp.Quit(SaveChanges:=False)
            ' Kemudian, release WordApp
            ReleaseComObject(WordApp)
            File.Delete(tempFilePath)

        End Try

    End Sub

End Class
