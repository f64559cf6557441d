' Converts a Word document to PDF by automating Word, and keeps a list of log entries built from
' the form's fields. Saving a log checks the title for duplicates, then adds the entry to logData
' and its title to ListLog together, and rewrites the log file. Deleting removes the same index
' from both, so the two must keep the same order. Both handlers call SaveLogToFile with the same
' path after every change.
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Starts a new Word instance on each call. Open or save errors only show a message and are not
    ''' rethrown, so a caller cannot tell whether the PDF was written.
    ''' </summary>
    Private Sub ConvertWordToPDF(inputFilePath As String, outputFilePath As String)
        Dim wordApplication As New Word.Application()
        Dim document As Word.Document = Nothing

        Try
            document = wordApplication.Documents.Open(inputFilePath, ReadOnly:=True)

            ' Simpan file Word sebagai file PDF
            document.SaveAs2(outputFilePath, FileFormat:=Word.WdSaveFormat.wdFormatPDF)
        Catch ex As Exception
            MessageBox.Show("Terjadi kesalahan dalam mengonversi ke PDF: " & ex.Message)
        Finally
            ' The document is still Nothing if Open failed, so only a document that actually
            ' opened is closed and released.
            If document IsNot Nothing Then
                document.Close()
                Marshal.ReleaseComObject(document)
            End If

            ' Quit and the release run even after an error, so the Word instance started above
            ' does not stay running.
            wordApplication.Quit()
            Marshal.ReleaseComObject(wordApplication)
        End Try
    End Sub


    ''' <summary>
    ''' The title is Nomor and nama2 joined by " - ", so Nomor "12" and nama2 "Budi" give "12 -
    ''' Budi". That title must be unique in logData.
    ''' </summary>
    Private Sub SimpanLog_Click(sender As Object, e As EventArgs) Handles SimpanLog.Click
        ' Periksa apakah data sudah ada dalam koleksi berdasarkan judul LOG yang akan dibuat
        If logData.Any(Function(entry) entry.Judul = Nomor.Text + " - " + nama2.Text) Then
            MessageBox.Show("Nama LOG sudah ada dalam koleksi.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        ' A number made only of spaces is rejected. This check runs after the duplicate check.
        If String.IsNullOrEmpty(Nomor.Text.Trim()) Then
            MessageBox.Show("Tulis Nomor Suratnya dulu.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        Dim newLogEntry As New LogEntry()
        newLogEntry.Judul = Nomor.Text + " - " + nama2.Text ' Simpan nama2 sebagai judul LOG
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
        newLogEntry.bulanbro = ComboBox1.Text
        newLogEntry.prodi1 = ComboBoxProdi1.Text
        newLogEntry.prodi2 = ComboBoxProdi2.Text
        newLogEntry.datetime = DateTimePicker1.Text
        newLogEntry.tahunKTM = TextBoxKTM.Text
        newLogEntry.datausulan = Dataawal.Text
        newLogEntry.dataperbaikan = perbaikan.Text
        ' SelectedItem is Nothing when no reason has been chosen.
        newLogEntry.alasan = ComboBoxpilihalasan.SelectedItem
        newLogEntry.dataawal = dataawaltext.Text
        newLogEntry.nomorijazah = NoIjazah.Text
        newLogEntry.nomorsurat2 = nomor2.Text
        newLogEntry.nomorsurat3 = nomor3.Text
        newLogEntry.nik1 = nik1.Text
        newLogEntry.nik2 = nik2.Text
        newLogEntry.gender1 = gender1
        newLogEntry.gender2 = gender2


        ' Tambahkan entri baru ke koleksi logData
        logData.Add(newLogEntry)

        ' Tambahkan judul LOG ke ListBox untuk ditampilkan
        ListLog.Items.Add(newLogEntry.Judul)

        ' Simpan data LOG ke file teks
        Dim logFilePath As String = "\Waduh\LogData.txt"
        ' Runs after both the collection and the list box are updated, so the file includes the
        ' new entry.
        SaveLogToFile(logFilePath)

        MessageBox.Show("Data berhasil disimpan ke dalam LOG.", "Sukses", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub


    Private Sub ButtonHapusLog_Click(sender As Object, e As EventArgs) Handles ButtonHapusLog.Click
        ' Periksa apakah ada LOG yang dipilih di ListBox
        Dim selectedIndex As Integer = ListLog.SelectedIndex
        ' SelectedIndex is -1 when nothing is selected. The same index is used for logData and
        ' ListLog, which only works if their orders match.
        If selectedIndex >= 0 AndAlso selectedIndex < logData.Count Then
            ' Hapus data LOG dari koleksi logData
            logData.RemoveAt(selectedIndex)
            ' Hapus judul LOG dari ListBox
            ListLog.Items.RemoveAt(selectedIndex)

            ' Simpan perubahan data LOG ke file teks
            Dim logFilePath As String = "\Waduh\LogData.txt"
            SaveLogToFile(logFilePath)

            MessageBox.Show("Data LOG berhasil dihapus.", "Sukses", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show("Pilih LOG yang akan dihapus.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub


End Class
