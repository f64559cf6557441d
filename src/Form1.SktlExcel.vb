Imports System.Data.OleDb
Imports Microsoft.Office.Interop
Imports System.Text.RegularExpressions
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'EXCEL STKL
    'AKREDITASI
    'EXCEL UPLADED

    Private Sub NamaSKTL_TextChanged(sender As Object, e As EventArgs) Handles NamaSKTL.TextChanged
        Dim uppercasedText As String = NamaSKTL.Text.ToUpper()
        ' Assigning Text raises TextChanged again; the comparison makes that second pass change
        ' nothing, so the handler does not loop.
        If NamaSKTL.Text <> uppercasedText Then
            NamaSKTL.Text = uppercasedText
            ' Replacing Text moves the caret to the start, so it is put back at the end for
            ' continued typing.
            NamaSKTL.SelectionStart = NamaSKTL.Text.Length
        End If
    End Sub

    Private Sub NPMSKTL_KeyPress(sender As Object, e As KeyPressEventArgs) Handles NPMSKTL.KeyPress
        ' Control characters pass so Backspace and similar keys keep working.
        If Not Char.IsDigit(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
            MessageBox.Show("Hanya angka diizinkan.", "Peringatan", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Raises the first letter after each whitespace and leaves the rest as typed, e.g. "jakarta, 1
    ''' januari" becomes "Jakarta, 1 Januari" while "JAKARTA" stays upper case.
    ''' </summary>
    Private Sub TTLSKTL_TextChanged(sender As Object, e As EventArgs) Handles TTLSKTL.TextChanged
        Dim input As String = TTLSKTL.Text
        Dim result As String = ""
        Dim nextCharToUpper As Boolean = True
        For Each c As Char In input
            If Char.IsWhiteSpace(c) Then
                nextCharToUpper = True
                result &= c
            Else
                If nextCharToUpper Then
                    result &= Char.ToUpper(c)
                    nextCharToUpper = False
                Else
                    result &= c
                End If
            End If
        Next
        ' Only letters change case, so the caret goes back where it was after Text is replaced.
        Dim caret As Integer = TTLSKTL.SelectionStart
        TTLSKTL.Text = result
        TTLSKTL.SelectionStart = caret
    End Sub

    'Fungsi Tombol Clear
    Private Sub ClearSKTL_Click(sender As Object, e As EventArgs) Handles ClearSKTL.Click
        NoSuratSKTL.Clear()
        ' The month resets to what GetBulanRomawi returns for the current month instead of being
        ' emptied.
        BulanSKTL.SelectedItem = GetBulanRomawi(DateTime.Now.Month)
        NamaSKTL.Clear()
        NPMSKTL.Clear()
        TTLSKTL.Clear()
        ALAMATSKTL.Clear()
        TanggalSuratSKTL.Clear()
        TanggalSidangSKTL.Clear()
        UrutNomor.Clear()
        CheckSemuaSKTL.Checked = False
    End Sub

    'FUNGSI COMBO BOX PRODI
    Private Sub ComboSKTLPRODI_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboSKTLPRODI.SelectedIndexChanged
        'Jangan proses jika sedang dalam proses upload file
        If isUploadInProgress Then
            ' Skips the lookup while the upload flag is set.
            Return
        End If
        'Hapus data sebelum mengisi yang baru
        TextAKreSTKL.Clear()
        ' With no selection the lookup still runs, using an empty string.
        Dim Prodi As String = If(ComboSKTLPRODI.SelectedItem IsNot Nothing, ComboSKTLPRODI.SelectedItem.ToString(), "")
        ' Jika ComboSKTLPRODI.Text null atau kosong
        If String.IsNullOrWhiteSpace(Prodi) Then
            ' Atur nilai default untuk ComboBox
            ComboSKTLPRODI.Text = "Prodi Tidak Diketahui"
        End If
        Try
            ' OLE DB binds parameters by position, so Add calls must follow the placeholder order.
            cmd = New OleDbCommand("SELECT Field2 FROM TabelAkreProdi WHERE Field1 = @ProgramStudi", conn)
            cmd.Parameters.AddWithValue("@ProgramStudi", Prodi)
            Dim result = cmd.ExecuteScalar()

            ' ExecuteScalar gives Nothing when no row matches; a null field gives DBNull, which
            ' shows as an empty string.
            If result IsNot Nothing Then
                ' Tampilkan hasil pada TextBox
                TextAKreSTKL.Text = CleanWhitespace(result.ToString())
            Else
                ' Jika tidak ada hasil
                TextAKreSTKL.Text = "-"
            End If
        Catch ex As Exception
            ' Every failure of the lookup shows this same message.
            MessageBox.Show("Data dalam database telah diubah silahkan tutup dan buka kembali aplikasi ini.", "Kesalahan", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Strips leading whitespace per line only, e.g. "  A" &amp; vbCrLf &amp; "   B" becomes "A"
    ''' &amp; vbCrLf &amp; "B"; splits on Environment.NewLine, so a lone LF does not start a new
    ''' line.
    ''' </summary>
    Private Function CleanWhitespace(input As String) As String
        ' Pisahkan teks menjadi baris-baris
        Dim lines As String() = input.Split(New String() {Environment.NewLine}, StringSplitOptions.None)

        ' Hapus spasi kosong di awal setiap baris
        For i As Integer = 0 To lines.Length - 1
            lines(i) = Regex.Replace(lines(i), "^\s+", "")
        Next

        ' Gabungkan kembali baris-baris tanpa spasi di awal
        Return String.Join(Environment.NewLine, lines)
    End Function

    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Closes only an open connection, so closing without a lookup is fine.
        If conn IsNot Nothing AndAlso conn.State = ConnectionState.Open Then
            conn.Close()
        End If
        ' Excel, kept for the uploaded list, quits with the form.
        If xlApp IsNot Nothing Then xlApp.Quit()
    End Sub

    'EXCEL CELL SURAT TUGAS KETERANGAN LULUS
    Private Sub UploadSKTL_Click(sender As Object, e As EventArgs) Handles UploadSKTL.Click
        NPMSKTL.Clear()
        ' Set before the dialog and cleared afterwards whether the user confirms, cancels or the
        ' file fails to open.
        isUploadInProgress = True
        ' Menampilkan dialog pemilihan file
        Dim openFileDialog As New OpenFileDialog()
        openFileDialog.Filter = "Excel Files|*.xls;*.xlsx"
        openFileDialog.Title = "Select an Excel File"

        If openFileDialog.ShowDialog() = DialogResult.OK Then
            ' Mendapatkan path file yang dipilih
            Dim filePath As String = openFileDialog.FileName

            Try
                ' Membuka Excel once; a new list replaces the previous one, which is closed once
                ' the new one is open, so a list that fails to open leaves the previous in place
                If xlApp Is Nothing Then xlApp = New Excel.Application()
                Dim previousWorkBook As Excel.Workbook = xlWorkBook
                xlWorkBook = xlApp.Workbooks.Open(filePath)
                If previousWorkBook IsNot Nothing Then previousWorkBook.Close()
                ' Sheet indexes start at 1, so this is the first sheet.
                xlWorkSheet = xlWorkBook.Sheets(1)

                ' Menghitung baris yang benar-benar terisi
                Dim totalRows As Integer = CountNonEmptyRows(xlWorkSheet)

                ' Memanggil fungsi BacaDataBaris untuk membaca data dari baris ke-2
                BacaDataBaris(2)

                ' Menampilkan jumlah baris yang benar-benar terisi pada kontrol JumlahBaris
                JUmlahbaris.Text = "Jumlah Baris: " & totalRows.ToString()

                'Menetapkan nilai awal UrutNomor dengan 2
                UrutNomor.Text = "2"

                ' Tandai bahwa file Excel telah diunggah
                excelUploaded = True
                ' Mengaktifkan atau menonaktifkan kontrol berdasarkan status excelUploaded
                SetControlsEnabledStatus()
            Catch ex As Exception
                MessageBox.Show("Terjadi kesalahan: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
        isUploadInProgress = False
    End Sub
    'FUNCTION EXCEL UPLOAD
    Private Function CountNonEmptyRows(sheet As Excel.Worksheet) As Integer
        ' Temukan baris terakhir
        Dim lastRow As Integer = sheet.Cells(sheet.Rows.Count, "A").End(Excel.XlDirection.xlUp).Row

        ' Hitung jumlah baris yang benar-benar terisi
        Dim count As Integer = 0
        For rowNum As Integer = 1 To lastRow
            If sheet.Cells(rowNum, 1).Value IsNot Nothing Then
                count += 1
            End If
        Next

        Return count
    End Function

    ''' <summary>
    ''' All navigation and print controls follow the single excelUploaded flag.
    ''' </summary>
    Private Sub SetControlsEnabledStatus()
        ' Jika excelUploaded True, aktifkan kontrol, jika False, nonaktifkan kontrol
        PrevSKTL.Enabled = excelUploaded
        NextSKTL.Enabled = excelUploaded
        UrutNomor.Enabled = excelUploaded
        CheckSemuaSKTL.Enabled = excelUploaded
        pilihcetak.Enabled = excelUploaded
        PrintPilihan.Enabled = excelUploaded
        ButtonPrint.Enabled = excelUploaded
    End Sub
    Private Sub BacaDataBaris(nomorBaris As Integer)
        ' Mengisi data ke UI Controls
        NoSuratSKTL.Text = AmbilData(nomorBaris, "NoSurat")
        BulanSKTL.SelectedItem = AmbilData(nomorBaris, "Bulan")
        NamaSKTL.Text = AmbilData(nomorBaris, "Nama")
        TTLSKTL.Text = AmbilData(nomorBaris, "Tempat/Tanggal Lahir")
        NPMSKTL.Text = AmbilData(nomorBaris, "NPM")
        ALAMATSKTL.Text = AmbilData(nomorBaris, "Alamat")
        TanggalSidangSKTL.Text = AmbilData(nomorBaris, "Tanggal Sidang")
        TanggalSuratSKTL.Text = AmbilData(nomorBaris, "Tanggal Surat")
    End Sub
    ''' <summary>
    ''' Returns an empty string when the header is missing or the cell is empty.
    ''' </summary>
    Private Function AmbilData(nomorBaris As Integer, kolom As String) As String
        ' Mendapatkan indeks kolom berdasarkan nama kolom
        Dim indeksKolom As Integer = DapatkanIndeksKolom(kolom)

        ' Jika indeks kolom ditemukan, ambil nilainya
        If indeksKolom <> -1 Then
            Dim nilai = xlWorkSheet.Cells(nomorBaris, indeksKolom).Value
            If nilai IsNot Nothing Then
                Return nilai.ToString()
            End If
        End If

        ' Return string kosong jika kolom tidak ditemukan atau nilai kosong
        Return ""
    End Function
    ''' <summary>
    ''' Header text in row 1 must match exactly, including case; the header row is rescanned on
    ''' every call.
    ''' </summary>
    Private Function DapatkanIndeksKolom(kolom As String) As Integer
        ' Mencari indeks kolom berdasarkan header
        For i As Integer = 1 To xlWorkSheet.UsedRange.Columns.Count
            If xlWorkSheet.Cells(1, i).Value IsNot Nothing AndAlso xlWorkSheet.Cells(1, i).Value.ToString() = kolom Then
                Return i
            End If
        Next

        ' Return -1 jika kolom tidak ditemukan
        Return -1
    End Function
    Private Sub UrutNomor_TextChanged(sender As Object, e As EventArgs) Handles UrutNomor.TextChanged
        ' Non-numeric or non-positive input is ignored and the fields keep their values; 1 reads
        ' the header row itself.
        If Integer.TryParse(UrutNomor.Text, nomorUrut) AndAlso nomorUrut > 0 Then
            ' Memanggil fungsi BacaDataBaris dengan nomor urut dari UrutNomor
            BacaDataBaris(nomorUrut)
        End If
    End Sub
End Class
