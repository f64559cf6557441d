Imports System.IO
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Cetak SKTL"
    ''' <summary>
    ''' Each call starts its own Word instance, opens the file read-only and quits Word at the end.
    ''' Setting ActivePrinter sends PrintOut to the chosen printer rather than Word's default.
    ''' </summary>
    Private Sub CetakDokumen(filePath As String, printerSettings As Printing.PrinterSettings)
        Dim wordApp As Word.Application = New Word.Application()
        Dim doc As Word.Document = Nothing

        Try
            ' Buka dokumen untuk dicetak
            doc = wordApp.Documents.Open(filePath, , True)

            ' Atur printer yang dipilih
            wordApp.ActivePrinter = printerSettings.PrinterName

            ' Cetak dokumen; PrintOut returns once the job is sent, so Quit cannot cancel it
            doc.PrintOut(Background:=False)
            doc.Close()
        Catch ex As Exception
            MessageBox.Show("Terjadi kesalahan: " & ex.Message)
        Finally
            ' The Finally block releases the COM references even when opening or printing throws,
            ' and doc is checked because Open may have failed before assignment.
            If doc IsNot Nothing Then Marshal.ReleaseComObject(doc)
            wordApp.Quit(SaveChanges:=False)
            Marshal.ReleaseComObject(wordApp)
        End Try
    End Sub


    ''' <summary>
    ''' Accepts exactly one dash between two integers: "1-3" gives startRow 1 and endRow 3, while
    ''' "5" and "1-2-3" return False. "3-1" returns True, but the loop then runs zero times.
    ''' </summary>
    Private Function ParsePrintRange(rangeText As String, ByRef startRow As Integer, ByRef endRow As Integer) As Boolean
        Dim parts = rangeText.Split("-"c)
        If parts.Length = 2 AndAlso Integer.TryParse(parts(0), startRow) AndAlso Integer.TryParse(parts(1), endRow) Then
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' The forward step is capped by JumlahBarisExcel. A row with an empty letter number is treated
    ''' as past the data, and the counter steps back.
    ''' </summary>
    Private Sub NextSKTL_Click(sender As Object, e As EventArgs) Handles NextSKTL.Click
        ' Cek apakah indeks berikutnya masih dalam batas jumlah baris Excel
        If nomorUrut < JumlahBarisExcel() Then
            nomorUrut += 1
            ' Baca data baris baru dalam arah maju
            BacaDataBaris(nomorUrut)

            ' Periksa apakah semua kolom data kosong
            If String.IsNullOrWhiteSpace(NoSuratSKTL.Text) Then
                ' Semua data kosong, tampilkan pesan dan kembali ke indeks sebelumnya
                MessageBox.Show("Woops baris terlampaui")
                nomorUrut -= 1
            End If
        Else
            MessageBox.Show("Woops baris terlampaui")
        End If

        ' The counter is shown on every click, including when it did not move.
        UrutNomor.Text = nomorUrut
    End Sub

    Private Sub PrevSKTL_Click(sender As Object, e As EventArgs) Handles PrevSKTL.Click
        ' Batas nomor urut minimum adalah 1
        If nomorUrut > 1 Then
            nomorUrut -= 1
            ' Baca data baris baru
            BacaDataBaris(nomorUrut)
        Else
            MessageBox.Show("Udah mentok brow") ' Kalo nomor urut sudah 1, nggak bisa mundur lagi
        End If

        UrutNomor.Text = nomorUrut ' Update nomor urut yang ditampilkan
    End Sub

    ''' <summary>
    ''' When "all" is checked, the range box and its print button are disabled so only one print
    ''' mode is offered.
    ''' </summary>
    Private Sub CheckSemuaSKTL_CheckedChanged(sender As Object, e As EventArgs) Handles CheckSemuaSKTL.CheckedChanged
        ' Enable or disable the TextBox and button based on the checkbox state
        pilihcetak.Enabled = Not CheckSemuaSKTL.Checked
        PrintPilihan.Enabled = Not CheckSemuaSKTL.Checked
    End Sub

    Private Sub pilihcetak_TextChanged(sender As Object, e As EventArgs) Handles pilihcetak.TextChanged

    End Sub



    Private Sub PrintPilihan_Click(sender As Object, e As EventArgs) Handles PrintPilihan.Click
        ' Clearing first stops files from an earlier run from being printed again.
        tempFilePaths.Clear()
        originalFilePath = "C:\Waduh\SKTL\SKTLWord.docx"

        Dim endRow As Integer
        Dim startRow As Integer
        If Not ParsePrintRange(pilihcetak.Text, startRow, endRow) Then
            MessageBox.Show("Format salah contohnya 1-3")
            Return
        End If

        ' Memproses dokumen dalam rentang baris yang ditentukan
        wordApp = New Word.Application()

        For nomorUrut = startRow To endRow
            BacaDataBaris(nomorUrut) ' Baca data dari baris tertentu
            ' Simpan dokumen sementara, a Word document under a random .docx name
            Dim filePath = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName() & ".docx")


            Try
                ' Buka template dokumen
                doc = wordApp.Documents.Open(originalFilePath, , True)

                ' Proses penggantian teks dan penyimpanan dokumen kustom

                Dim range As Word.Range = doc.Content

                Dim replaced As Boolean


                '###NOMOR URUT####################################################
                With range.Find
                    replaced = .Execute(FindText:="{{SKTLNOMOR}}", ReplaceWith:=NoSuratSKTL.Text, Replace:=Word.WdReplace.wdReplaceAll)
                End With
                ' Execute returns False when the placeholder is absent. The message is only a
                ' warning, so the remaining replacements and the save still run.
                If Not replaced Then
                    MessageBox.Show("Penggantian teks SKTLNOMOR tidak berhasil.")
                End If
                '###BULAN MASUK#################################################
                ' Penggantian teks untuk BULAN SKTL
                With range.Find
                    ' SelectedItem is an Object, so the text inserted is whatever item the combo
                    ' box holds.
                    replaced = .Execute(FindText:="{{BULANSKTL}}", ReplaceWith:=BulanSKTL.SelectedItem, Replace:=Word.WdReplace.wdReplaceAll)
                End With
                If Not replaced Then
                    MessageBox.Show("Penggantian teks BULANSKTL tidak berhasil.")
                End If

                '###NAMA MAHASISWA#################################################

                With range.Find
                    replaced = .Execute(FindText:="{{NAMAMHSSKTL}}", ReplaceWith:=NamaSKTL.Text, Replace:=Word.WdReplace.wdReplaceAll)
                End With
                If Not replaced Then
                    MessageBox.Show("Penggantian teks NAMAMHSSKTL tidak berhasil.")
                End If

                '###TTL#################################################
                With range.Find
                    replaced = .Execute(FindText:="{{TTLSKTL}}", ReplaceWith:=TTLSKTL.Text, Replace:=Word.WdReplace.wdReplaceAll)
                End With
                If Not replaced Then
                    MessageBox.Show("Penggantian teks TTLSKTL tidak berhasil.")
                End If

                '###NPM#################################################
                With range.Find
                    replaced = .Execute(FindText:="{{NPMSKTL}}", ReplaceWith:=NPMSKTL.Text, Replace:=Word.WdReplace.wdReplaceAll)
                End With
                If Not replaced Then
                    MessageBox.Show("Penggantian teks NPMSKTL tidak berhasil.")
                End If

                '###PRODI#################################################
                With range.Find
                    replaced = .Execute(FindText:="{{PRODISKTL}}", ReplaceWith:=ComboSKTLPRODI.SelectedItem, Replace:=Word.WdReplace.wdReplaceAll)
                End With
                If Not replaced Then
                    MessageBox.Show("Penggantian teks PRODISKTL tidak berhasil.")
                End If

                '###AKRE#################################################
                With range.Find
                    replaced = .Execute(FindText:="{{AKRESKTL}}", ReplaceWith:=TextAKreSTKL.Text, Replace:=Word.WdReplace.wdReplaceAll)
                End With
                If Not replaced Then
                    MessageBox.Show("Penggantian teks AKRESKTL tidak berhasil.")
                End If

                '###ALAMAT#################################################
                With range.Find
                    replaced = .Execute(FindText:="{{ALAMATSKTL}}", ReplaceWith:=ALAMATSKTL.Text, Replace:=Word.WdReplace.wdReplaceAll)
                End With
                If Not replaced Then
                    MessageBox.Show("Penggantian teks ALAMATSKTL tidak berhasil.")
                End If

                '###TANGGAL SIDANG#################################################
                With range.Find
                    replaced = .Execute(FindText:="{{TANGGALSIDANG}}", ReplaceWith:=TanggalSidangSKTL.Text, Replace:=Word.WdReplace.wdReplaceAll)
                End With
                If Not replaced Then
                    MessageBox.Show("Penggantian teks TANGGALSIDANG tidak berhasil.")
                End If

                '###TANGGAL SURAT#################################################
                With range.Find
                    replaced = .Execute(FindText:="{{TANGGALSURAT}}", ReplaceWith:=TanggalSuratSKTL.Text, Replace:=Word.WdReplace.wdReplaceAll)
                End With
                If Not replaced Then
                    MessageBox.Show("Penggantian teks TANGGALSURAT tidak berhasil.")
                End If


                ' The letter is saved in Word's default document format and closed.
                doc.SaveAs2(filePath, Word.WdSaveFormat.wdFormatDocumentDefault)
                doc.Close()

                ' Tambahkan path file sementara ke daftar, only once it is saved
                tempFilePaths.Add(filePath)
            Catch ex As Exception
                MessageBox.Show("Terjadi kesalahan: " & ex.Message)

            Finally
                ' Cleanup
                If doc IsNot Nothing Then Marshal.ReleaseComObject(doc)
            End Try
        Next
        ' The loop leaves the counter one past the last row it read.
        nomorUrut -= 1
        UrutNomor.Text = nomorUrut
        ' Word quits once every row is saved; a document left open by an error is not saved.
        wordApp.Quit(SaveChanges:=False)

        ' Dialog cetak
        Dim printDialog As New PrintDialog()
        ' Printing starts only after every row in the range has been filled, and every file goes
        ' to the one printer chosen here. Cancelling prints nothing.
        If printDialog.ShowDialog() = DialogResult.OK Then
            For Each tempFilePath As String In tempFilePaths
                CetakDokumen(tempFilePath, printDialog.PrinterSettings)
            Next
        End If
        tempFilePaths.ForEach(AddressOf File.Delete)
    End Sub
#End Region

    Private Sub downloadfileSKTL_Click(sender As Object, e As EventArgs) Handles downloadfileSKTL.Click
        ' Membuka tautan unduhan file
        Dim url As String = "https://drive.google.com/drive/folders/EXAMPLE_FOLDER_ID?usp=sharing"

        Try
            ' Process.Start hands the link to the system's default handler. Any failure to launch
            ' it ends in the message below.
            System.Diagnostics.Process.Start(url)
        Catch ex As Exception
            ' Jika tidak dapat membuka tautan, tampilkan pesan error
            MessageBox.Show("Maaf, sepertinya link sudah terhapus. Silakan hubungi developernya.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
