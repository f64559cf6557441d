Imports System.IO
Imports System.Data.OleDb
Imports System.Runtime.InteropServices

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Backs up only when the file exists and has at least one byte. The copy never overwrites, so
    ''' two backups in the same second throw on the second one and show the error box.
    ''' </summary>
    Private Sub ButtonBackup_Click(sender As Object, e As EventArgs) Handles ButtonBackup.Click
        Dim logFilePath As String = "LogDataVerval.txt"
        Dim backupFolderPath As String = "backup"

        ' Periksa apakah berkas LOG ada dan tidak kosong
        If File.Exists(logFilePath) AndAlso New FileInfo(logFilePath).Length > 0 Then
            ' Buat folder cadangan jika belum ada
            Try
                If Not Directory.Exists(backupFolderPath) Then
                    Directory.CreateDirectory(backupFolderPath)
                End If

                ' Dapatkan waktu saat ini
                Dim waktuCadangan As String = DateTime.Now.ToString("yyyyMMddHHmmss")

                ' Path berkas cadangan
                Dim backupFilePath As String = Path.Combine(backupFolderPath, $"LogDataVerval_{waktuCadangan}.txt")

                ' Salin berkas ke folder cadangan
                File.Copy(logFilePath, backupFilePath)

                ' Tampilkan pesan bahwa pencadangan berhasil
                MessageBox.Show($"Berkas berhasil dicadangkan ke {backupFilePath}", "Backup Berhasil", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                ' Tampilkan pesan kesalahan jika terjadi kesalahan saat pencadangan
                MessageBox.Show($"Terjadi kesalahan saat mencadangkan berkas: {ex.Message}", "Kesalahan", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Else
            ' Tampilkan pesan bahwa berkas LOG kosong atau tidak ada yang bisa dicadangkan
            MessageBox.Show("Berkas LOG kosong. Tidak ada yang bisa dicadangkan.", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer1.Tick
        Dim logFilePathVerval As String = "LogDataVerval.txt"
        Dim logFilePathData As String = "LogData.txt"
        Dim backupFolderPath As String = "backup"

        Dim currentLogDataVerval As String
        Dim currentLogData As String
        Try
            currentLogDataVerval = File.ReadAllText(logFilePathVerval)
            currentLogData = File.ReadAllText(logFilePathData)
        Catch ex As Exception
            ' A log that does not exist yet or is being written is read again on the next tick.
            LabelCadangkan1.Text = "Terjadi kesalahan saat mencadangkan berkas LogDataVerval"
            LabelCadangkan2.Text = "Terjadi kesalahan saat mencadangkan berkas LogData"
            Return
        End Try

        ' The backup is triggered by a change in content, not by a change in file time. Editing
        ' and then restoring the same text counts as no change.
        If currentLogDataVerval <> previousLogData1 Then
            ' Lakukan pencadangan untuk logfilePath1
            Try
                If Not Directory.Exists(backupFolderPath) Then
                    Directory.CreateDirectory(backupFolderPath)
                End If

                ' Names are unique only to the second, for example LogDataVerval_ followed by 14
                ' digits. A second copy within that second throws because File.Copy is not told to
                ' overwrite.
                Dim waktuCadangan As String = DateTime.Now.ToString("yyyyMMddHHmmss")
                Dim backupFilePathVerval As String = Path.Combine(backupFolderPath, "LogDataVerval_" & waktuCadangan & ".txt")

                ' previousLogData1 is updated only after the copy succeeds, so a failed copy is
                ' tried again on the next tick.
                File.Copy(logFilePathVerval, backupFilePathVerval)

                ' Perbarui nilai previousLogData1
                previousLogData1 = currentLogDataVerval

                ' Tampilkan informasi pencadangan pada Label1
                LabelCadangkan1.Text = "Berkas LogDataVerval berhasil dicadangkan ke " & backupFilePathVerval
            Catch ex As Exception
                ' Tampilkan pesan kesalahan pada Label1
                LabelCadangkan1.Text = "Terjadi kesalahan saat mencadangkan berkas LogDataVerval"
            End Try
        Else
            ' Tampilkan informasi pada Label1 jika tidak ada perubahan
            LabelCadangkan1.Text = "Tidak ada perubahan pada Data"
        End If

        ' Periksa perubahan untuk logfilePath2
        If currentLogData <> previousLogData2 Then
            ' Lakukan pencadangan untuk logfilePath2
            Try
                If Not Directory.Exists(backupFolderPath) Then
                    Directory.CreateDirectory(backupFolderPath)
                End If

                Dim waktuCadangan As String = DateTime.Now.ToString("yyyyMMddHHmmss")
                Dim backupFilePathData As String = Path.Combine(backupFolderPath, "LogData_" & waktuCadangan & ".txt")

                ' Same rule as the first file: the snapshot moves forward only on a successful
                ' copy.
                File.Copy(logFilePathData, backupFilePathData)

                ' Perbarui nilai previousLogData2
                previousLogData2 = currentLogData

                ' Tampilkan informasi pencadangan pada Label2
                LabelCadangkan2.Text = "Berkas LogData berhasil dicadangkan ke " & backupFilePathData
            Catch ex As Exception
                ' Tampilkan pesan kesalahan pada Label2
                LabelCadangkan2.Text = "Terjadi kesalahan saat mencadangkan berkas LogData"
            End Try
        Else
            ' Tampilkan informasi pada Label2 jika tidak ada perubahan
            LabelCadangkan2.Text = "Tidak ada perubahan pada Data"
        End If
    End Sub
    Private Sub ButtonLoadDataVerval_Click(sender As Object, e As EventArgs) Handles ButtonLoadDataVerval.Click
        Dim logFilePath As String = "LogDataVerval.txt"
        Dim backupFolderPath As String = "backup"

        ' Cek apakah folder cadangan ada
        If Directory.Exists(backupFolderPath) Then
            ' Dapatkan berkas cadangan terbaru
            Dim backupFiles As String() = Directory.GetFiles(backupFolderPath, "LogDataVerval_*.txt")
            If backupFiles.Length > 0 Then
                ' Picks the newest file by last write time, not by the timestamp in its name. A
                ' renamed or touched old backup can win.
                Dim latestLogFile As String = backupFiles.OrderByDescending(Function(file) Directory.GetLastWriteTime(file)).First()

                ' Timpa berkas LOG asli dengan salinan berkas cadangan terbaru
                Try
                    ' Overwrites the live log without keeping its current content.
                    File.Copy(latestLogFile, logFilePath, True)

                    ' Baca isi berkas LOG yang telah diperbarui
                    Dim logText As String = File.ReadAllText(logFilePath)

                    ' Bersihkan ListBox1 dan tambahkan isi berkas LOG
                    ListBox1.Items.Clear()
                    ' Splits on CR and LF separately and drops empty pieces. "a" CRLF CRLF "b"
                    ' gives two items, so blank lines never show.
                    ListBox1.Items.AddRange(logText.Split(vbCrLf.ToCharArray(), StringSplitOptions.RemoveEmptyEntries))

                    ' Tampilkan pesan bahwa pembaruan berhasil
                    MessageBox.Show("Berkas LogDataVerval telah diperbarui dari cadangan terbaru.Silahkan Restart Aplikasi", "Pembaruan Berhasil", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    ' Tampilkan pesan kesalahan jika terjadi kesalahan saat pembaruan
                    MessageBox.Show($"Terjadi kesalahan saat memperbarui berkas LogDataVerval: {ex.Message}", "Kesalahan", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Else
                ' Tampilkan pesan bahwa tidak ada berkas cadangan yang ditemukan
                MessageBox.Show("Tidak ada berkas cadangan yang ditemukan.", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Else
            ' Tampilkan pesan bahwa folder cadangan tidak ada
            MessageBox.Show("Folder 'backup' tidak ditemukan.", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim logFilePath As String = "LogData.txt"
        Dim backupFolderPath As String = "backup"

        ' Periksa apakah berkas LOG ada dan tidak kosong
        If File.Exists(logFilePath) AndAlso New FileInfo(logFilePath).Length > 0 Then
            ' Buat folder cadangan jika belum ada
            Try
                If Not Directory.Exists(backupFolderPath) Then
                    Directory.CreateDirectory(backupFolderPath)
                End If

                ' Dapatkan waktu saat ini
                Dim waktuCadangan As String = DateTime.Now.ToString("yyyyMMddHHmmss")

                ' Path berkas cadangan
                Dim backupFilePath As String = Path.Combine(backupFolderPath, $"LogData_{waktuCadangan}.txt")

                ' Salin berkas ke folder cadangan
                File.Copy(logFilePath, backupFilePath)

                ' Tampilkan pesan bahwa pencadangan berhasil
                MessageBox.Show($"Berkas berhasil dicadangkan ke {backupFilePath}", "Backup Berhasil", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                ' Tampilkan pesan kesalahan jika terjadi kesalahan saat pencadangan
                MessageBox.Show($"Terjadi kesalahan saat mencadangkan berkas: {ex.Message}", "Kesalahan", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Else
            ' Tampilkan pesan bahwa berkas LOG kosong atau tidak ada yang bisa dicadangkan
            MessageBox.Show("Berkas LOG kosong. Tidak ada yang bisa dicadangkan.", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim logFilePath As String = "LogData.txt"
        Dim backupFolderPath As String = "backup"

        ' Cek apakah folder cadangan ada
        If Directory.Exists(backupFolderPath) Then
            ' Dapatkan berkas cadangan terbaru
            Dim backupFiles As String() = Directory.GetFiles(backupFolderPath, "LogData_*.txt")
            If backupFiles.Length > 0 Then
                ' Same selection rule as the LogDataVerval restore: newest last write time wins.
                Dim latestLogFile As String = backupFiles.OrderByDescending(Function(file) Directory.GetLastWriteTime(file)).First()

                ' Timpa berkas LOG asli dengan salinan berkas cadangan terbaru
                Try
                    File.Copy(latestLogFile, logFilePath, True)

                    ' Baca isi berkas LOG yang telah diperbarui
                    Dim logText As String = File.ReadAllText(logFilePath)

                    ' Bersihkan ListBox dan tambahkan isi berkas LOG
                    ListLog.Items.Clear()
                    ' Blank lines are dropped here too, because CR and LF each split the text.
                    ListLog.Items.AddRange(logText.Split(vbCrLf.ToCharArray(), StringSplitOptions.RemoveEmptyEntries))

                    ' Tampilkan pesan bahwa pembaruan berhasil
                    MessageBox.Show("Berkas LogData telah diperbarui dari cadangan terbaru.Silahkan Restart Aplikasi", "Pembaruan Berhasil", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    ' Tampilkan pesan kesalahan jika terjadi kesalahan saat pembaruan
                    MessageBox.Show($"Terjadi kesalahan saat memperbarui berkas LogData: {ex.Message}", "Kesalahan", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Else
                ' Tampilkan pesan bahwa tidak ada berkas cadangan yang ditemukan
                MessageBox.Show("Tidak ada berkas cadangan yang ditemukan.", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Else
            ' Tampilkan pesan bahwa folder cadangan tidak ada
            MessageBox.Show("Folder 'backup' tidak ditemukan.", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
    Private Sub refreshlabel_Click(sender As Object, e As EventArgs) Handles refreshlabel.Click
        ' Buka kembali database, after closing the connection it replaces
        If conn IsNot Nothing Then conn.Close()
        conn = New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=C:\Waduh\SKTL\DataAkreProdi.accdb")
        ' The new connection must be open before RefreshData and the programme handler run, since
        ' both read through conn.
        conn.Open()

        ' Refresh data (jalankan kueri SELECT lagi jika diperlukan)
        RefreshData()

        ' Ubah teks menjadi "Data telah diperbaharui"
        refreshlabel.Text = "Data telah diperbaharui"

        ' Mulai timer agar teks berubah kembali menjadi "Refresh Data" setelah beberapa waktu
        Timer2.Interval = 2000
        Timer2.Start()
        ' Runs the programme selection handler again once the new connection is in place.
        ComboSKTLPRODI_SelectedIndexChanged(Nothing, Nothing)
    End Sub
    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        ' Ubah teks menjadi "Refresh Data" setelah timer dijalankan
        refreshlabel.Text = "Refresh Data"
        Timer2.Stop()
    End Sub
    Private Sub UbahData_Click(sender As Object, e As EventArgs) Handles UbahData.Click
        ' Ends every running Access process, with any unsaved work in it, before the database
        ' opens again.
        For Each proc As Process In Process.GetProcessesByName("MSACCESS")
            proc.Kill()
        Next

        Dim filePath As String = "C:\Waduh\SKTL\DataAkreProdi.accdb"
        ' Opens the file with the program that Windows associates with .accdb.
        Process.Start(filePath)
    End Sub
    ''' <summary>
    ''' Guesses the programme from the student number. A '4' in the fourth character wins over the
    ''' code in characters three and four.
    ''' </summary>
    Private Sub NPMSKTL_TextChanged(sender As Object, e As EventArgs) Handles NPMSKTL.TextChanged
        TextAKreSTKL.Text = "-"
        If NPMSKTL.Text.Length >= 4 Then
            Dim kodeProdi As String = NPMSKTL.Text.Substring(2, 2)
            Dim prefixNum As Integer
            ' A failed parse leaves prefixNum at 0. Non-numeric leading characters therefore fall
            ' into the "< 15" branch.
            Integer.TryParse(NPMSKTL.Text.Substring(0, 2), prefixNum)

            ' Periksa apakah karakter keempat adalah 4 atau bukan
            Dim fourthChar As Char = NPMSKTL.Text(3)

            ' Jika karakter keempat adalah 4
            If fourthChar = "4"c Then
                ' Periksa range prefix
                If prefixNum < 15 Then
                    ComboSKTLPRODI.Text = "Pendidikan Bahasa, Sastra Indonesia dan Daerah"
                Else
                    ComboSKTLPRODI.Text = "Pendidikan Bahasa dan Sastra Indonesia"
                End If
            Else
                ' Jika karakter keempat bukan 4
                ' Periksa angka prodi
                Select Case kodeProdi
                    Case "01"
                        ComboSKTLPRODI.Text = "Bimbingan dan Konseling"
                    Case "02"
                        ComboSKTLPRODI.Text = "Administrasi Pendidikan"
                    Case "03"
                        ComboSKTLPRODI.Text = "Pendidikan Bahasa Inggris"
                    Case "04"
                        ComboSKTLPRODI.Text = "Pendidikan Bahasa dan Sastra Indonesia"
                    Case "05"
                        ComboSKTLPRODI.Text = "Pendidikan Matematika"
                    Case "06"
                        ComboSKTLPRODI.Text = "Pendidikan Pancasila dan Kewarganegaraan"
                    Case "07"
                        ComboSKTLPRODI.Text = "Pendidikan Bahasa, Sastra Indonesia dan Daerah"
                    Case Else
                        ComboSKTLPRODI.Text = "Prodi Tidak Diketahui"
                        TextAKreSTKL.Text = "-"
                End Select
            End If
        Else
            ' With fewer than 4 characters, no programme is guessed.
            ComboSKTLPRODI.Text = ""
            TextAKreSTKL.Text = "-"
        End If
        ' This drops the "-" set above. The final value comes only from the lookup below.
        TextAKreSTKL.Clear()
        ' Asumsikan 'conn' adalah objek OleDbConnection yang telah terbuka
        Dim prodiName As String = If(ComboSKTLPRODI.SelectedItem IsNot Nothing, ComboSKTLPRODI.SelectedItem.ToString(), "")

        If String.IsNullOrWhiteSpace(prodiName) Then
            ComboSKTLPRODI.Text = "Prodi Tidak Diketahui"
        End If

        Try
            ' OLE DB binds parameters by position. The @ProgramStudi name is only a label, so the
            ' order of Parameters.Add must match the order of the placeholders.
            cmd = New OleDbCommand("SELECT Field2 FROM TabelAkreProdi WHERE Field1 = @ProgramStudi", conn)
            cmd.Parameters.AddWithValue("@ProgramStudi", prodiName)
            ' ExecuteScalar returns the first column of the first row, or Nothing when no row
            ' matches. A null Field2 comes back as DBNull, which turns into an empty string.
            Dim result As Object = cmd.ExecuteScalar()

            If result IsNot Nothing Then
                TextAKreSTKL.Text = CleanWhitespace(result.ToString())
            Else
                TextAKreSTKL.Text = "-"
            End If
        Catch ex As Exception
            ' Every failure shows this message, including a closed or missing connection.
            MessageBox.Show("Data dalam database telah diubah silahkan tutup dan buka kembali aplikasi ini.", "Kesalahan", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub HasilSKTL_Click(sender As Object, e As EventArgs) Handles HasilSKTL.Click
        Dim wordApp As New Microsoft.Office.Interop.Word.Application()
        Dim wordDoc As Microsoft.Office.Interop.Word.Document = Nothing
        Dim templatePath As String = "C:\Waduh\SKTL\SKTLWord.docx"
        ' GetTempFileName creates an empty .tmp file. For example, tmpAB12.tmp becomes
        ' tmpAB12.tmp.pdf, which holds the Word document, and the PDF goes to tmpAB12.tmp.pdf.pdf.
        Dim tempWordFilePath As String = Path.GetTempFileName() & ".pdf"

        Try
            ' Buka templat Word
            wordDoc = wordApp.Documents.Open(templatePath, ReadOnly:=True)

            ' Ganti placeholder dengan data dari form
            Dim range As Microsoft.Office.Interop.Word.Range = wordDoc.Content

            ' Each placeholder is replaced across the whole document in this order. Form text that
            ' contains a later placeholder, such as {{TTLSKTL}}, gets replaced too. Word limits
            ' ReplaceWith to 255 characters.
            range.Find.Execute(FindText:="{{SKTLNOMOR}}", ReplaceWith:=NoSuratSKTL.Text, Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)
            range.Find.Execute(FindText:="{{BULANSKTL}}", ReplaceWith:=BulanSKTL.SelectedItem, Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)
            range.Find.Execute(FindText:="{{NAMAMHSSKTL}}", ReplaceWith:=NamaSKTL.Text, Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)
            range.Find.Execute(FindText:="{{TTLSKTL}}", ReplaceWith:=TTLSKTL.Text, Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)
            range.Find.Execute(FindText:="{{NPMSKTL}}", ReplaceWith:=NPMSKTL.Text, Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)
            range.Find.Execute(FindText:="{{PRODISKTL}}", ReplaceWith:=ComboSKTLPRODI.SelectedItem, Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)
            range.Find.Execute(FindText:="{{AKRESKTL}}", ReplaceWith:=TextAKreSTKL.Text, Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)
            range.Find.Execute(FindText:="{{ALAMATSKTL}}", ReplaceWith:=ALAMATSKTL.Text, Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)
            range.Find.Execute(FindText:="{{TANGGALSIDANG}}", ReplaceWith:=TanggalSidangSKTL.Text, Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)
            range.Find.Execute(FindText:="{{TANGGALSURAT}}", ReplaceWith:=TanggalSuratSKTL.Text, Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)

            ' Simpan dokumen Word setelah penggantian placeholder ke berkas sementara
            wordDoc.SaveAs2(tempWordFilePath, Microsoft.Office.Interop.Word.WdSaveFormat.wdFormatDocumentDefault)

            ' Konversi Word ke PDF
            ConvertWordToPDF(tempWordFilePath, tempWordFilePath & ".pdf")

            ' Tutup dokumen Word
            wordDoc.Close()

            ' Tampilkan pratinjau PDF di Form2
            If form2Instance IsNot Nothing AndAlso Not form2Instance.IsDisposed Then
                ' Only one preview is kept. The previous Form2 is closed before the new one opens.
                form2Instance.Close()
            End If
            ' Form2 gets the converted PDF, with its doubled .pdf suffix.
            form2Instance = New Form2(tempWordFilePath & ".pdf")
            form2Instance.Show()
        Catch ex As Exception
            MessageBox.Show("Terjadi kesalahan: " & ex.Message)
        Finally
            ' Runs on success and on failure, so Word is quit, after the conversion, and the COM
            ' references are released either way.
            If wordDoc IsNot Nothing Then
                Marshal.ReleaseComObject(wordDoc)
            End If
            wordApp.Quit(SaveChanges:=False)
            Marshal.ReleaseComObject(wordApp)
        End Try
    End Sub
    ''' <summary>
    ''' UsedRange starts at the first used row, not at row 1. Data in rows 3 to 10 gives 8.
    ''' </summary>
    Private Function JumlahBarisExcel() As Integer
        ' Mengembalikan jumlah baris yang terisi pada worksheet
        Return Me.xlWorkSheet.UsedRange.Rows.Count
    End Function

    Private Function BarisExcelKosong(ByVal nomorBaris As Integer) As Boolean
        ' Mengembalikan true jika kolom pertama pada baris tertentu kosong
        Dim kolomPertama As Integer = 1
        ' A cell in column 1 counts as empty when AmbilData returns either Nothing or "".
        Return String.IsNullOrEmpty(AmbilData(nomorBaris, CStr(kolomPertama)))
    End Function
End Class
