' Sets up the main form: it fills the choice lists, loads saved logs, opens the Access database,
' shows formatted dates and limits what can be typed into the name, NIK and NPM boxes. Form1_Load
' runs everything in a fixed order: it reads the reason file, checks the usage period, fills the
' program-of-study lists, loads the two log files, sets the date pickers and then queries the
' database. Selecting an item in ListBox1 copies the matching logData2 entry back into the
' verification controls. Both Roman-numeral helpers turn month numbers 1–12 into the text used by
' the month combo boxes.
Imports System.Data.OleDb

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Loads the chosen verification log entry into the detail controls. It assumes that ListBox1
    ''' lists its items in the same order as logData2, so that the item at position i is
    ''' logData2(i).
    ''' </summary>
    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        Dim selectedIndex As Integer = ListBox1.SelectedIndex
        ' SelectedIndex is -1 when the selection is cleared, so the range check skips that case
        ' and any index past the end of logData2.
        If selectedIndex >= 0 AndAlso selectedIndex < logData2.Count Then
            Dim selectedEntry2 As LogEntry2 = logData2(selectedIndex)

            ' Tampilkan informasi entri yang dipilih di kontrol-kontrol tampilan detail Anda seperti TextBox atau Label
            NomorSuratVerval.Text = selectedEntry2.nomorsuratverval
            NamaVerval.Text = selectedEntry2.namavervalnih
            NPMVerval.Text = selectedEntry2.npmvervalnih
            ' ProdiVerval's items are the program-of-study strings copied from ComboBoxProdi1 in
            ' Form1_Load, so a stored value selects an item only when the text matches exactly.
            ProdiVerval.SelectedItem = selectedEntry2.prodivervalnih
            NomorIjazah.Text = selectedEntry2.nomorijazahnih
            NomorIjazah2.Text = selectedEntry2.nomorijazahnih2
            IPK1.Text = selectedEntry2.ipk1
            IPK2.Text = selectedEntry2.ipk2
            PeriodeKeluar1.Text = selectedEntry2.periode1
            PeriodeKeluar2.Text = selectedEntry2.periode2
            ' DateTime.Parse throws a FormatException if the stored date text cannot be parsed.
            ' Assigning Value also raises DateTimePicker2.ValueChanged, which rewrites
            ' simpantanggalverval.
            DateTimePicker2.Value = DateTime.Parse(selectedEntry2.tanggalverval)
            ComboBoxROmawi.SelectedItem = selectedEntry2.bulanromawiverval
            ' This raises DateTimeTglKeluarIjazah.ValueChanged in the same way, which refreshes
            ' the tglkeluarijazah text.
            DateTimeTglKeluarIjazah.Value = DateTime.Parse(selectedEntry2.tanggallulus)
            ComboBoxUpdatePada.Text = selectedEntry2.updatepada

            ' Only the value 1 checks cbStatusKeluar. A value of 0, or any other value, leaves it
            ' unchecked.
            statusKeluar = selectedEntry2.detailkeluar
            If statusKeluar = 1 Then Me.cbStatusKeluar.Checked = True Else If statusKeluar = 0 Then Me.cbStatusKeluar.Checked = False Else Me.cbStatusKeluar.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Maps a month number to its Roman numeral by array position. For example, 4 reads romawi(3)
    ''' and returns "IV". Any number outside 1–12, such as 0 or 13, returns an empty string.
    ''' </summary>
    Private Function BulanKeRomawi(nomorBulan As Integer) As String
        Dim romawi() As String = {"I", "II", "III", "IV", "V", "VI", "VII", "VIII", "IX", "X", "XI", "XII"}
        If nomorBulan >= 1 AndAlso nomorBulan <= 12 Then
            Return romawi(nomorBulan - 1)
        Else
            Return ""
        End If
    End Function


    ''' <summary>
    ''' Provides the start time used for the usage-period check in Form1_Load.
    ''' </summary>
    Private Function GetTanggalAwalAplikasi() As DateTime
        Return DateTime.Now
    End Function

    ''' <summary>
    ''' Shows a message box that closes itself. A background thread waits for the timeout, brings
    ''' the window with the given caption to the front and sends Enter to it.
    ''' </summary>
    Private Sub ShowTimedMessageBox(text As String, caption As String, timeoutMilliseconds As Integer)
        Dim t As New Threading.Thread(Sub()
                                          System.Threading.Thread.Sleep(timeoutMilliseconds)
                                          Try
                                              ' AppActivate throws an ArgumentException when no
                                              ' window has this caption, for example if the user
                                              ' already closed the box. The Catch ignores that
                                              ' case.
                                              AppActivate(caption)
                                              SendKeys.SendWait("{ENTER}")
                                          Catch ex As ArgumentException
                                          End Try
                                      End Sub)
        ' IsBackground lets the process exit without waiting for this thread to finish sleeping.
        t.IsBackground = True
        ' The thread has to start before MessageBox.Show, because Show blocks this thread until
        ' the box is closed.
        t.Start()

        MessageBox.Show(text, caption)
    End Sub


    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Loads the update log before the rest of the form is set up.
        TampilkanLogUpdate()


        DownloadUpdate.Enabled = False
        DownloadUpdate.Visible = False


        ' Every non-blank line of this file becomes one reason choice, with its surrounding spaces
        ' trimmed. If the file is missing, the list keeps its existing items and a warning is
        ' shown.
        Dim fileAlasan As String = "C:\Waduh\alasan.txt" ' Ganti dengan lokasi file Anda
        If System.IO.File.Exists(fileAlasan) Then
            ' Baca semua baris dari file
            Dim allLines As String() = System.IO.File.ReadAllLines(fileAlasan)

            ' Kosongkan ComboBox pilihalasan
            ComboBoxpilihalasan.Items.Clear()

            ' Tambahkan setiap baris ke ComboBox
            For Each line As String In allLines
                If Not String.IsNullOrWhiteSpace(line) Then
                    ComboBoxpilihalasan.Items.Add(line.Trim())
                End If
            Next
        Else
            MessageBox.Show("File tidak ditemukan di lokasi: " & fileAlasan, "Peringatan", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

        SetPeriodeHint()

        Update1.Enabled = False
        AturAktifCheckbox()

        ComboBoxUpdatePada.Enabled = False
        ComboBoxUpdatePada2.Enabled = False
        ComboBoxUpdatePada3.Enabled = False
        ComboBoxUpdatePada4.Enabled = False

        SetControlsEnabledStatus()

        dataawaltext.Text = ""

        ' The remaining time is the 10-day limit minus the time elapsed since tanggalAwal.
        ' TimeSpan.Days truncates, so a remainder of 9 days and 23 hours is shown as 9.
        Dim tanggalAwal As DateTime = GetTanggalAwalAplikasi()
        Dim tanggalSekarang As DateTime = DateTime.Now
        Dim batasWaktu As TimeSpan = TimeSpan.FromDays(10) ' Maksimal 10 hari

        If (tanggalSekarang - tanggalAwal) <= batasWaktu Then
            LabelMasaBerlaku.Text = "Masa berlaku aplikasi: " & (batasWaktu - (tanggalSekarang - tanggalAwal)).Days & " hari"
        Else
            ' Once the period has passed, the data-entry controls are disabled before the prompt
            ' appears, so nothing can be edited if the application keeps running.
            LabelMasaBerlaku.Text = "Aplikasi telah kedaluwarsa"

            npm1.Enabled = False
            npm2.Enabled = False
            nik1.Enabled = False
            nik2.Enabled = False
            nama1.Enabled = False
            nama2.Enabled = False
            tanggal1.Enabled = False
            tanggal2.Enabled = False
            tempatlahir1.Enabled = False
            tempatlahir2.Enabled = False
            Dataawal.Enabled = False
            perbaikan.Enabled = False
            Nomor.Enabled = False
            ComboBoxProdi1.Enabled = False
            ComboBoxProdi2.Enabled = False
            ComboBoxpilihalasan.Enabled = False
            dataawaltext.Enabled = False
            CheckNama.Enabled = False
            CheckNPM.Enabled = False
            CheckLahir.Enabled = False
            CheckTempat.Enabled = False
            NoIjazah.Enabled = False
            nomor2.Enabled = False
            nomor3.Enabled = False
            NomorSuratVerval.Enabled = False
            NamaVerval.Enabled = False
            NPMVerval.Enabled = False
            ProdiVerval.Enabled = False
            NomorIjazah.Enabled = False
            DateTimePicker2.Enabled = False
            ComboBoxROmawi.Enabled = False
            DateTimeTglKeluarIjazah.Enabled = False
            ComboBoxUpdatePada.Enabled = False

            Dim messageBoxText As String = "Aplikasi telah kedaluwarsa. Apakah Anda ingin menutup aplikasi?"
            Dim messageBoxCaption As String = "Kedaluwarsa"
            ' The box offers only an OK button, and Application.Exit is called only when the
            ' result is OK.
            Dim result As DialogResult = MessageBox.Show(messageBoxText, messageBoxCaption, MessageBoxButtons.OK, MessageBoxIcon.Question)
            If result = DialogResult.OK Then
                Application.Exit()
            End If
        End If

        ' Dataawal and perbaikan are hidden and disabled whether or not the period has passed.
        Dataawal.Visible = False
        Dataawal.Enabled = False
        perbaikan.Visible = False
        perbaikan.Enabled = False
        ' This selects "nama" only if alasan.txt contained a line that reads exactly "nama" after
        ' trimming.
        ComboBoxpilihalasan.SelectedItem = "nama"

        ComboBoxProdi1.Items.Add("Bimbingan dan Konseling")
        ComboBoxProdi1.Items.Add("Administrasi Pendidikan")
        ComboBoxProdi1.Items.Add("Pendidikan Bahasa Inggris")
        ComboBoxProdi1.Items.Add("Pendidikan Bahasa dan Sastra Indonesia")
        ComboBoxProdi1.Items.Add("Pendidikan Bahasa, Sastra Indonesia dan Daerah")
        ComboBoxProdi1.Items.Add("Pendidikan Matematika")
        ComboBoxProdi1.Items.Add("Pendidikan Pancasila dan Kewarganegaraan")

        ComboBoxProdi2.Items.Add("Bimbingan dan Konseling")
        ComboBoxProdi2.Items.Add("Administrasi Pendidikan")
        ComboBoxProdi2.Items.Add("Pendidikan Bahasa Inggris")
        ComboBoxProdi2.Items.Add("Pendidikan Bahasa dan Sastra Indonesia")
        ComboBoxProdi2.Items.Add("Pendidikan Bahasa, Sastra Indonesia dan Daerah")
        ComboBoxProdi2.Items.Add("Pendidikan Matematika")
        ComboBoxProdi2.Items.Add("Pendidikan Pancasila dan Kewarganegaraan")
        ' Copies the program list into ProdiVerval. It must run after ComboBoxProdi1 is filled,
        ' because it copies whatever items are there at this point.
        ProdiVerval.Items.AddRange(ComboBoxProdi1.Items.Cast(Of Object)().ToArray())

        ' The path starts with a backslash but has no drive letter, so it resolves to the root of
        ' the current drive rather than to a fixed drive like the C:\Waduh paths.
        Dim logFilePath As String = "\Waduh\LogData.txt"
        LoadLogFromFile(logFilePath)

        Dim logFilePath2 As String = "\Waduh\LogDataVerval.txt"
        LoadLogFromFile2(logFilePath2)

        ' Inisialisasi DateTimePicker dengan tanggal hari ini
        DateTimePicker1.Value = DateTime.Now
        ' Setting each picker raises its ValueChanged handler. The explicit TampilkanTanggal calls
        ' below fill the labels even if the value did not change.
        DateTimePicker2.Value = DateTime.Now
        DateTimeTglKeluarIjazah.Value = DateTime.Now

        ' Tampilkan tanggal awal
        TampilkanTanggal(DateTime.Now)
        TampilkanTanggal2(DateTime.Now)
        TampilkanTanggal3(DateTime.Now)

        ' All four update-type lists hold the same four items in the same order, and each one
        ' preselects a different item. They were disabled earlier, so these preset choices stay
        ' fixed.
        ComboBoxUpdatePada.Items.Add("Penghapusan Spasi pada Nomor Seri Ijazah di PDDikti")
        ComboBoxUpdatePada.Items.Add("Penginputan Nomor Seri Ijazah di PDDikti")
        ComboBoxUpdatePada.Items.Add("Penyesuaian IPK")
        ComboBoxUpdatePada.Items.Add("Periode Keluar")
        ComboBoxUpdatePada.SelectedItem = "Penghapusan Spasi pada Nomor Seri Ijazah di PDDikti"

        ComboBoxUpdatePada2.Items.Add("Penghapusan Spasi pada Nomor Seri Ijazah di PDDikti")
        ComboBoxUpdatePada2.Items.Add("Penginputan Nomor Seri Ijazah di PDDikti")
        ComboBoxUpdatePada2.Items.Add("Penyesuaian IPK")
        ComboBoxUpdatePada2.Items.Add("Periode Keluar")
        ComboBoxUpdatePada2.SelectedItem = "Penginputan Nomor Seri Ijazah di PDDikti"

        ComboBoxUpdatePada3.Items.Add("Penghapusan Spasi pada Nomor Seri Ijazah di PDDikti")
        ComboBoxUpdatePada3.Items.Add("Penginputan Nomor Seri Ijazah di PDDikti")
        ComboBoxUpdatePada3.Items.Add("Penyesuaian IPK")
        ComboBoxUpdatePada3.Items.Add("Periode Keluar")
        ComboBoxUpdatePada3.SelectedItem = "Penyesuaian IPK"

        ComboBoxUpdatePada4.Items.Add("Penghapusan Spasi pada Nomor Seri Ijazah di PDDikti")
        ComboBoxUpdatePada4.Items.Add("Penginputan Nomor Seri Ijazah di PDDikti")
        ComboBoxUpdatePada4.Items.Add("Penyesuaian IPK")
        ComboBoxUpdatePada4.Items.Add("Periode Keluar")
        ComboBoxUpdatePada4.SelectedItem = "Periode Keluar"

        ' Tambahkan bulan-bulan dalam bentuk angka romawi ke ComboBox1
        For i As Integer = 1 To 12
            ' Each number from 1 to 12 yields one numeral, so both combo boxes get the same twelve
            ' items in month order.
            Dim romawi As String = BulanKeRomawi(i)
            ComboBox1.Items.Add(romawi)
            ComboBoxROmawi.Items.Add(romawi)
        Next

        ' Pilih bulan sesuai dengan bulan saat ini
        Dim bulanSekarang As Integer = DateTime.Now.Month
        ' Selects the current month by its numeral. For example, month 3 selects "III".
        Dim bulanRomawiSekarang As String = BulanKeRomawi(bulanSekarang)
        ComboBox1.SelectedItem = bulanRomawiSekarang
        ComboBoxROmawi.SelectedItem = bulanRomawiSekarang

        ' Inisialisasi koneksi ke database Access
        conn = New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=C:\Waduh\SKTL\DataAkreProdi.accdb")
        ' The connection is opened here and kept open in the conn field, which RefreshData uses
        ' for its query.
        conn.Open()

        ' Baca data dari database Access
        RefreshData()

        ' Tambahkan bulan-bulan dalam bentuk angka romawi ke ComboBoxBulanSKTL
        For i As Integer = 1 To 12
            ' BulanSKTL is filled through GetBulanRomawi, which gives the same numerals as
            ' BulanKeRomawi for 1–12.
            Dim romawi As String = GetBulanRomawi(i)
            BulanSKTL.Items.Add(romawi)
        Next

        ' Pilih bulan sesuai dengan bulan saat ini
        Dim bulangini As Integer = DateTime.Now.Month
        BulanSKTL.SelectedItem = GetBulanRomawi(bulangini)


        ' Tampilkan placeholder saat awal
        SetPlaceholder()
    End Sub

    ''' <summary>
    ''' Marks an empty date box as showing a placeholder by turning its text gray. RemovePlaceholder
    ''' relies on that gray color as the marker.
    ''' </summary>
    Private Sub SetPlaceholder()
        ' Tampilkan placeholder jika TextBox kosong
        If tanggal1.Text = "" Then
            tanggal1.ForeColor = Color.Gray
            tanggal1.Text = "Tanggal Nama_Bulan Tahun"
        End If

        If tanggal2.Text = "" Then
            tanggal2.ForeColor = Color.Gray
            tanggal2.Text = "Tanggal Nama_Bulan Tahun"
        End If
    End Sub

    ''' <summary>
    ''' Clears only the boxes whose text is gray, so text the user has typed in black is kept.
    ''' </summary>
    Private Sub RemovePlaceholder()
        ' Hapus placeholder jika TextBox dalam keadaan diisi
        If tanggal1.ForeColor = Color.Gray Then
            tanggal1.Text = ""
            tanggal1.ForeColor = Color.Black
        End If

        If tanggal2.ForeColor = Color.Gray Then
            tanggal2.Text = ""
            tanggal2.ForeColor = Color.Black
        End If
    End Sub

    ''' <summary>
    ''' Reloads the program list in ComboSKTLPRODI from the Access table through the open conn.
    ''' </summary>
    Private Sub RefreshData()
        ' Hapus item yang ada sebelum merefresh data
        ComboSKTLPRODI.Items.Clear()

        ' The list was cleared before the Try, so if the query fails the list stays empty and an
        ' error message is shown.
        Try
            ' Buat perintah SQL untuk mengambil data dari tabel yang diinginkan
            cmd = New OleDbCommand("SELECT Field1 FROM TabelAkreProdi", conn)
            da = New OleDbDataAdapter(cmd)
            ds = New DataSet()

            ' Isi DataSet dengan data dari tabel
            da.Fill(ds, "ProgramStudi")

            ' Tambahkan data ke ComboBox
            For Each row As DataRow In ds.Tables("ProgramStudi").Rows
                ' A null field value becomes an empty string, because DBNull.ToString returns "".
                ComboSKTLPRODI.Items.Add(row("Field1").ToString())
            Next
        Catch ex As Exception
            MessageBox.Show("Terjadi kesalahan saat membaca data dari database Access.", "Kesalahan", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Uses a Select Case to give the same mapping as BulanKeRomawi. Any value outside 1–12 falls
    ''' through every case and returns the initial empty string.
    ''' </summary>
    Private Function GetBulanRomawi(bulan As Integer) As String
        ' Inisialisasi nilai awal dengan string kosong
        Dim bulanRomawi As String = ""

        Select Case bulan
            Case 1
                bulanRomawi = "I"
            Case 2
                bulanRomawi = "II"
            Case 3
                bulanRomawi = "III"
            Case 4
                bulanRomawi = "IV"
            Case 5
                bulanRomawi = "V"
            Case 6
                bulanRomawi = "VI"
            Case 7
                bulanRomawi = "VII"
            Case 8
                bulanRomawi = "VIII"
            Case 9
                bulanRomawi = "IX"
            Case 10
                bulanRomawi = "X"
            Case 11
                bulanRomawi = "XI"
            Case 12
                bulanRomawi = "XII"
        End Select

        ' Kembalikan nilai sesuai dengan bulan
        Return bulanRomawi
    End Function

    ''' <summary>
    ''' Keeps simpantanggal in step with DateTimePicker1 whenever its value changes.
    ''' </summary>
    Private Sub DateTimePicker1_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker1.ValueChanged
        TampilkanTanggal(DateTimePicker1.Value)
    End Sub

    Private Sub DateTimePicker2_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker2.ValueChanged
        TampilkanTanggal2(DateTimePicker2.Value)
    End Sub

    Private Sub DateTimeTglKeluarIjazah_ValueChanged(sender As Object, e As EventArgs) Handles DateTimeTglKeluarIjazah.ValueChanged
        TampilkanTanggal3(DateTimeTglKeluarIjazah.Value)
    End Sub

    Private Sub TampilkanTanggal(ByVal tanggal As DateTime)
        ' Builds the text as the day without a leading zero, the full month name in the current
        ' culture, and the four-digit year. For example, day 5 starts the text with "5 ", not "05
        ' ".
        simpantanggal.Text = tanggal.Day.ToString() & " " & tanggal.ToString("MMMM") & " " & tanggal.Year.ToString()
    End Sub

    Private Sub TampilkanTanggal2(ByVal tanggal2 As DateTime)
        ' Uses the same format as TampilkanTanggal, but writes to the verification date text.
        simpantanggalverval.Text = tanggal2.Day.ToString() & " " & tanggal2.ToString("MMMM") & " " & tanggal2.Year.ToString()
    End Sub

    Private Sub TampilkanTanggal3(ByVal tanggal3 As DateTime)
        ' Uses the same format again, for the diploma issue date text.
        tglkeluarijazah.Text = tanggal3.Day.ToString() & " " & tanggal3.ToString("MMMM") & " " & tanggal3.Year.ToString()
    End Sub

    ''' <summary>
    ''' Accepts letters, whitespace, hyphens and control keys such as Backspace. Setting Handled to
    ''' True drops any other key, and a message box appears for each key that is rejected.
    ''' </summary>
    Private Sub nama1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles nama1.KeyPress
        ' Memeriksa apakah inputan adalah huruf, spasi, atau tanda minus
        If Not (Char.IsLetter(e.KeyChar) OrElse Char.IsControl(e.KeyChar) OrElse Char.IsWhiteSpace(e.KeyChar) OrElse e.KeyChar = "-"c) Then
            ' Jika inputan bukan huruf, spasi, atau tanda minus, batalkan inputan
            e.Handled = True
            MessageBox.Show("Hanya huruf, spasi, dan tanda '-' yang diperbolehkan.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Applies the same character rule as nama1, for the second name box.
    ''' </summary>
    Private Sub nama2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles nama2.KeyPress
        ' Memeriksa apakah inputan adalah huruf, spasi, atau tanda minus
        If Not (Char.IsLetter(e.KeyChar) OrElse Char.IsControl(e.KeyChar) OrElse Char.IsWhiteSpace(e.KeyChar) OrElse e.KeyChar = "-"c) Then
            ' Jika inputan bukan huruf, spasi, atau tanda minus, batalkan inputan
            e.Handled = True
            MessageBox.Show("Hanya huruf, spasi, dan tanda '-' yang diperbolehkan.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Accepts digits, hyphens and control keys. This differs from nik2, which does not accept
    ''' hyphens.
    ''' </summary>
    Private Sub nik1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles nik1.KeyPress

        ' Memeriksa apakah inputan adalah angka atau tanda minus
        If Not (Char.IsDigit(e.KeyChar) OrElse Char.IsControl(e.KeyChar) OrElse e.KeyChar = "-"c) Then
            ' Jika inputan bukan angka atau tanda minus, batalkan inputan
            e.Handled = True
            MessageBox.Show("Hanya angka dan tanda minus (-) yang diperbolehkan.", "Peringatan", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    ''' <summary>
    ''' Accepts digits and control keys only.
    ''' </summary>
    Private Sub nik2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles nik2.KeyPress

        ' Memeriksa apakah inputan adalah angka
        If Not (Char.IsDigit(e.KeyChar) OrElse Char.IsControl(e.KeyChar)) Then
            ' Jika inputan bukan angka, batalkan inputan
            e.Handled = True
            MessageBox.Show("Hanya angka yang diperbolehkan.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' This single handler covers both npm1 and NPMVerval, so the digits-only rule applies to both
    ''' boxes.
    ''' </summary>
    Private Sub npm1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles npm1.KeyPress, NPMVerval.KeyPress

        ' Memeriksa apakah inputan adalah angka
        If Not (Char.IsDigit(e.KeyChar) OrElse Char.IsControl(e.KeyChar)) Then
            ' Jika inputan bukan angka, batalkan inputan
            e.Handled = True
            MessageBox.Show("Hanya Angka yang diperbolehkan.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Applies the same digits-only rule to npm2.
    ''' </summary>
    Private Sub npm2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles npm2.KeyPress

        ' Memeriksa apakah inputan adalah angka
        If Not (Char.IsDigit(e.KeyChar) OrElse Char.IsControl(e.KeyChar)) Then
            ' Jika inputan bukan angka, batalkan inputan
            e.Handled = True
            MessageBox.Show("Hanya Angka yang diperbolehkan.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

End Class
