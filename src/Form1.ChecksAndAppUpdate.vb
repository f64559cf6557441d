' Validates and mirrors pairs of "before" and "after" input boxes on the form, builds numbered
' lists from them, and checks a remote server for a newer program version. Ticking a "same"
' checkbox copies the first box of a pair into the second and locks it, and later edits keep the
' copy in sync. Update1 is enabled only while both NomorIjazah2 and IPK2 hold text. PeriksaUpdate
' writes one slot per update row into the shared semula and sebenarnya arrays, and
' UpdateRichTextBoxKeluar numbers those slots and publishes them as text. CekVersi and
' TampilkanLogUpdate read plain-text files from updateServer, and DownloadUpdate_Click hands over
' to a separate updater.
Imports System.Net

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "generate nomor urut untuk form 1"
    ''' <summary>
    ''' Numbers only the non-blank entries, so the count never skips: {"A", "", "B"} becomes {"1)
    ''' A", "2) B"}. Blank slots left by unchecked rows therefore vanish from the output instead of
    ''' leaving gaps.
    ''' </summary>
    Private Function Nomori(ByVal input As String()) As List(Of String)
        Dim appended As New List(Of String)
        Dim counter As Integer = 1
        For Each s In input
            If Not String.IsNullOrWhiteSpace(s) Then
                appended.Add($"{counter}) {s}")
                counter += 1
            End If
        Next

        Return appended
    End Function


    ''' <summary>
    ''' The four rows must be refreshed before the join, and the semula and sebenarnya arrays need
    ''' at least four slots for indices 0 to 3. The global strings use vertical tabs as separators,
    ''' while the boxes use line breaks, so both forms come from the same numbered list.
    ''' </summary>
    Private Sub UpdateRichTextBoxKeluar()
        PeriksaUpdate(Update1, ComboBoxUpdatePada, 0, semula, sebenarnya)
        PeriksaUpdate(Update2, ComboBoxUpdatePada2, 1, semula, sebenarnya)
        PeriksaUpdate(Update3, ComboBoxUpdatePada3, 2, semula, sebenarnya)
        PeriksaUpdate(Update4, ComboBoxUpdatePada4, 3, semula, sebenarnya)
        semulaGlobal = String.Join(vbVerticalTab, Nomori(semula))
        sebenarnyaGlobal = String.Join(vbVerticalTab, Nomori(sebenarnya))
        RichTextBoxSemula.Text = String.Join(vbCrLf, Nomori(semula))
        RichTextBoxSebenarnya.Text = String.Join(vbCrLf, Nomori(sebenarnya))
    End Sub
#End Region

#Region "periksa update form 1"
    ''' <summary>
    ''' An unchecked row, or one with no selection, blanks its slot, and Nomori then drops that
    ''' slot. A checked row whose selection matches no case leaves the slot holding whatever it held
    ''' before.
    ''' </summary>
    Private Sub PeriksaUpdate(chk As CheckBox, cbo As ComboBox, index As Integer,
                              ByRef semula() As String, ByRef sebenarnya() As String)
        If chk.Checked AndAlso cbo.SelectedItem IsNot Nothing Then
            Select Case cbo.SelectedItem.ToString()
                Case "Penghapusan Spasi pada Nomor Seri Ijazah di PDDikti",
                     "Penginputan Nomor Seri Ijazah di PDDikti"
                    semula(index) = NomorIjazah.Text
                    sebenarnya(index) = NomorIjazah2.Text
                Case "Penyesuaian IPK"
                    semula(index) = "Nilai IPK: " & IPK1.Text
                    sebenarnya(index) = "Nilai IPK: " & IPK2.Text
                Case "Periode Keluar"
                    ' A box that still shows its hint counts as empty.
                    semula(index) = "Periode Keluar: " & If(PeriodeKeluar1.Text = "contoh: 2019/2020 Genap", "", PeriodeKeluar1.Text)
                    sebenarnya(index) = "Periode Keluar: " & If(PeriodeKeluar2.Text = "contoh: 2019/2020 Genap", "", PeriodeKeluar2.Text)
            End Select
        Else
            semula(index) = ""
            sebenarnya(index) = ""
        End If
    End Sub
#End Region


#Region "Angka IPK Form 1"
    Private Sub IPK1_TextChanged(sender As Object, e As EventArgs) Handles IPK1.TextChanged
        ' The cast assumes this handler is wired only to text boxes. Setting Text below raises
        ' TextChanged again, but the second pass finds the text already clean and changes nothing.
        Dim txtBox As TextBox = DirectCast(sender, TextBox)
        Dim allowedChars As String = "0123456789.,"

        Dim text As String = txtBox.Text
        Dim cleanedText As String = ""
        Dim invalidChar As Boolean = False

        For Each c As Char In text
            If allowedChars.Contains(c) Then
                cleanedText &= c
            Else
                invalidChar = True
            End If
        Next

        ' Tambahan: batasi maksimal 4 karakter
        If cleanedText.Length > 4 Then
            ' With "3,755" the cleaned text is "3,75". Only the length is limited, so "9999" or
            ' ".,.," still pass.
            cleanedText = cleanedText.Substring(0, 4)
            MessageBox.Show("Maksimal hanya 4 karakter yang diperbolehkan.", "Peringatan", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

        If text <> cleanedText Then
            ' The caret is moved back one place because a single rejected keystroke usually adds
            ' one character. It is clamped to zero so an edit at the start cannot give a negative
            ' position.
            Dim caretPos As Integer = txtBox.SelectionStart - 1
            txtBox.Text = cleanedText
            If caretPos < 0 Then caretPos = 0
            txtBox.SelectionStart = caretPos
        End If

        If invalidChar Then
            MessageBox.Show("Hanya angka, titik (.) dan koma (,) yang diperbolehkan.", "Peringatan", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
        ' The mirror runs after cleaning, so IPK2 receives the clean text and warns nothing twice.
        If Sama2.Checked = True Then
            IPK2.Text = IPK1.Text
        End If
    End Sub

    Private Sub IPK2_TextChanged(sender As Object, e As EventArgs) Handles IPK2.TextChanged
        ' This runs before cleaning, but when the text is cleaned, the reassignment raises this
        ' event again, so the final enable check sees the cleaned text.
        CekAktifkanUpdate1()
        Dim txtBox As TextBox = DirectCast(sender, TextBox)
        Dim allowedChars As String = "0123456789.,"

        Dim text As String = txtBox.Text
        Dim cleanedText As String = ""
        Dim invalidChar As Boolean = False

        For Each c As Char In text
            If allowedChars.Contains(c) Then
                cleanedText &= c
            Else
                invalidChar = True
            End If
        Next

        ' Tambahan: batasi maksimal 4 karakter
        If cleanedText.Length > 4 Then
            cleanedText = cleanedText.Substring(0, 4)
            MessageBox.Show("Maksimal hanya 4 karakter yang diperbolehkan.", "Peringatan", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

        If text <> cleanedText Then
            Dim caretPos As Integer = txtBox.SelectionStart - 1
            txtBox.Text = cleanedText
            If caretPos < 0 Then caretPos = 0
            txtBox.SelectionStart = caretPos
        End If

        If invalidChar Then
            MessageBox.Show("Hanya angka, titik (.) dan koma (,) yang diperbolehkan.", "Peringatan", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

    End Sub
#End Region


#Region "Fitur Hint Gurat pada tb"
    ''' <summary>
    ''' Either box losing focus re-applies the hint to both boxes. A box is filled only when it is
    ''' blank or whitespace, so typed text is never overwritten.
    ''' </summary>
    Private Sub SetPeriodeHint()
        SetHint(PeriodeKeluar1, "contoh: 2019/2020 Genap")
        SetHint(PeriodeKeluar2, "contoh: 2019/2020 Genap")
    End Sub

    Private Sub SetHint(tb As TextBox, hint As String)
        If String.IsNullOrWhiteSpace(tb.Text) Then
            tb.Text = hint
            tb.ForeColor = Color.Gray
        End If
    End Sub

    Private Sub PeriodeKeluar1_Enter(sender As Object, e As EventArgs) Handles PeriodeKeluar1.Enter
        ' The hint is recognised only by its exact text, so a user who types that same phrase will
        ' see it cleared on the next focus.
        If PeriodeKeluar1.Text = "contoh: 2019/2020 Genap" Then
            PeriodeKeluar1.Text = ""
            PeriodeKeluar1.ForeColor = Color.Black
        End If
    End Sub

    Private Sub PeriodeKeluar1_Leave(sender As Object, e As EventArgs) Handles PeriodeKeluar1.Leave
        SetPeriodeHint()
    End Sub

    Private Sub PeriodeKeluar2_Leave(sender As Object, e As EventArgs) Handles PeriodeKeluar2.Leave
        SetPeriodeHint()
    End Sub

    Private Sub PeriodeKeluar2_Enter(sender As Object, e As EventArgs) Handles PeriodeKeluar2.Enter
        If PeriodeKeluar2.Text = "contoh: 2019/2020 Genap" Then
            PeriodeKeluar2.Text = ""
            PeriodeKeluar2.ForeColor = Color.Black
        End If
    End Sub
#End Region

#Region "Checklist persamaan NomI di PDDikti"
    Private Sub Sama1_CheckedChanged(sender As Object, e As EventArgs) Handles Sama1.CheckedChanged
        If Sama1.Checked Then
            ' Copying raises NomorIjazah2_TextChanged, so the enable check for Update1 runs right
            ' away.
            NomorIjazah2.Text = NomorIjazah.Text
            NomorIjazah2.ReadOnly = True
        Else
            NomorIjazah2.ReadOnly = False
            ' Clearing raises NomorIjazah2_TextChanged, which disables Update1 because
            ' NomorIjazah2 is now empty.
            NomorIjazah2.Clear()
        End If
    End Sub

    Private Sub NomorIjazah_TextChanged(sender As Object, e As EventArgs) Handles NomorIjazah.TextChanged
        If Sama1.Checked Then
            NomorIjazah2.Text = NomorIjazah.Text
        End If
        ' As NoIjazah does for npm1 and npm2: a 4th digit 4 takes the programme from this number.
        If NPMVerval.Text.Length >= 4 AndAlso NPMVerval.Text(3) = "4"c Then NPMVerval_TextChanged(sender, e)
    End Sub
#End Region

#Region "Checklist Persamaan IPK"
    Private Sub Sama2_CheckedChanged(sender As Object, e As EventArgs) Handles Sama2.CheckedChanged
        If Sama2.Checked Then
            ' Copying into IPK2 runs the IPK2 cleaning handler on the copied text. After this,
            ' each IPK1 edit is mirrored by IPK1_TextChanged.
            IPK2.Text = IPK1.Text
            IPK2.ReadOnly = True
        Else
            ' Clearing goes through IPK2_TextChanged and so disables Update1 until IPK2 is filled
            ' again.
            IPK2.Clear()
            IPK2.ReadOnly = False
        End If

    End Sub
#End Region

#Region "Checklist persamaan periode keluar"
    Private Sub Sama3_CheckedChanged(sender As Object, e As EventArgs) Handles Sama3.CheckedChanged
        If Sama3.Checked Then
            ' The copy is taken as it stands, so if PeriodeKeluar1 still shows its hint, the hint
            ' text is copied too. PeriksaUpdate treats that text as empty in both boxes.
            PeriodeKeluar2.Text = PeriodeKeluar1.Text
            PeriodeKeluar2.ReadOnly = True
        Else
            PeriodeKeluar2.Clear()
            PeriodeKeluar2.ReadOnly = False
        End If
    End Sub

    Private Sub PeriodeKeluar1_TextChanged(sender As Object, e As EventArgs) Handles PeriodeKeluar1.TextChanged
        If Sama3.Checked Then
            PeriodeKeluar2.Text = PeriodeKeluar1.Text
        End If
    End Sub
#End Region


#Region "Aktikan CB1 SalahNoISeri"
    Private Sub CekAktifkanUpdate1()
        ' Text made only of spaces counts as empty, so both boxes need real content before Update1
        ' becomes available.
        If Not String.IsNullOrWhiteSpace(NomorIjazah2.Text) AndAlso Not String.IsNullOrWhiteSpace(IPK2.Text) Then
            Update1.Enabled = True
        Else
            Update1.Enabled = False
        End If
    End Sub

    Private Sub NomorIjazah2_TextChanged(sender As Object, e As EventArgs) Handles NomorIjazah2.TextChanged
        CekAktifkanUpdate1()
    End Sub
#End Region

#Region "Profil GooglePlay"
    Private Sub Label44_Click(sender As Object, e As EventArgs) Handles Label44.Click
        Dim url As String = "https://play.google.com/store/apps/developer?id=Sample+Developer"
        Try
            ' Any failure to launch the handler for the link is reported in a dialog, and the form
            ' keeps running.
            System.Diagnostics.Process.Start(url)
        Catch ex As Exception
            MessageBox.Show("Tidak dapat membuka URL: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "Tempat Lahir"
    Private Sub tempatlahir2_TextChanged(sender As Object, e As EventArgs) Handles tempatlahir2.TextChanged
        PeriksaPerbedaanTempatLahir()
    End Sub
#End Region

#Region "NIK"
    Private Sub nik2_TextChanged(sender As Object, e As EventArgs) Handles nik2.TextChanged
        PeriksaPerbedaanNIK()

        Dim jumlahKarakter As Integer = nik2.Text.Length
        ' The fraction is taken of 16 digits. With 5 characters it is 31.25 percent (red), with 10
        ' it is 62.5 percent (yellow), and only exactly 16 gives green.
        Dim persentase As Double = (jumlahKarakter / 16) * 100

        If persentase < 30 Then
            nik2.BackColor = Color.White
        ElseIf persentase >= 30 AndAlso persentase < 60 Then
            nik2.BackColor = Color.Red
        ElseIf persentase >= 60 AndAlso persentase < 100 Then
            nik2.BackColor = Color.Yellow
        ElseIf persentase = 100 Then
            nik2.BackColor = Color.LightGreen
        End If

        ' With 17 characters none of the color branches above matches, so the color stays as it
        ' was. Truncating to 16 raises this event again, and that pass sets the box green.
        If jumlahKarakter > 16 Then
            nik2.Text = nik2.Text.Substring(0, 16)
            nik2.SelectionStart = nik2.Text.Length
        End If
    End Sub

    Private Sub nik2_Leave(sender As Object, e As EventArgs) Handles nik2.Leave
        ' This also warns when the box is empty, reporting 0 digits.
        If nik2.Text.Length < 16 Then
            MessageBox.Show("Yaqhen neh NIK-nya kurang dari 16 digit dan hanya " & nik2.Text.Length & " digit?", "Peringatan", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub
#End Region


#Region "NomorIJazah"
    Private Sub NoIjazah_TextChanged(sender As Object, e As EventArgs) Handles NoIjazah.TextChanged
        ' Pastikan npm sudah diisi minimal 4 digit
        Dim keterangan As String = NoIjazah.Text.Trim().ToUpper()

        ' Data1
        If npm1.Text.Length >= 4 Then
            ' Only the fourth character of the number is checked. Any other value leaves
            ' ComboBoxProdi1 unchanged, and so does a number shorter than four characters.
            Dim digit4 As Char = npm1.Text(3)
            If digit4 = "4"c Then
                ' "PBSID" must be tested before "PBSI" because every text containing "PBSID" also
                ' contains "PBSI". Since the input is uppercased first, "pbsid" is matched as
                ' well.
                If keterangan.Contains("PBSID") Then
                    ComboBoxProdi1.Text = "Pendidikan Bahasa, Sastra Indonesia dan Daerah"
                ElseIf keterangan.Contains("PBSI") Then
                    ComboBoxProdi1.Text = "Pendidikan Bahasa dan Sastra Indonesia"
                Else
                    ComboBoxProdi1.Text = "Prodi Tidak Diketahui"
                End If
            End If
        End If

        ' Data2
        If npm2.Text.Length >= 4 Then
            ' Same decision as for npm1, made independently, so each combo box follows its own
            ' number.
            Dim digit4 As Char = npm2.Text(3)
            If digit4 = "4"c Then
                If keterangan.Contains("PBSID") Then
                    ComboBoxProdi2.Text = "Pendidikan Bahasa, Sastra Indonesia dan Daerah"
                ElseIf keterangan.Contains("PBSI") Then
                    ComboBoxProdi2.Text = "Pendidikan Bahasa dan Sastra Indonesia"
                Else
                    ComboBoxProdi2.Text = "Prodi Tidak Diketahui"
                End If
            End If
        End If
    End Sub
#End Region

#Region "Huruf, Spasi dan Minus Saja"
    Private Sub NamaVerval_KeyPress(sender As Object, e As KeyPressEventArgs) Handles NamaVerval.KeyPress
        ' Control characters are let through so Backspace still works. Char.IsLetter also accepts
        ' letters outside the Latin alphabet.
        If Char.IsLetter(e.KeyChar) OrElse Char.IsControl(e.KeyChar) OrElse e.KeyChar = " "c OrElse e.KeyChar = "-"c Then
            Return
        Else
            ' Marking the key handled keeps the character out of the box, and the dialog explains
            ' why.
            e.Handled = True
            MessageBox.Show("Hanya huruf, spasi, dan tanda '-' yang diperbolehkan.", "Input Tidak Valid", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub
#End Region

#Region "Cek Kesalahan Jenis"
    Private Sub CekJenisKesalahan()
        Dim kesalahan As New List(Of String)

        If cbSalahNama.Checked Then kesalahan.Add("nama")
        If cbSalahNIM.Checked Then kesalahan.Add("NIM")
        If cbSalahTempatLahir.Checked Then kesalahan.Add("tempat lahir")
        If cbSalahTanggalLahir.Checked Then kesalahan.Add("tanggal lahir")
        If cbSalahNIK.Checked Then kesalahan.Add("NIK")
        If cbSalahJenisKelamin.Checked Then kesalahan.Add("jenis kelamin")

        If kesalahan.Count = 0 Then
            Jenis_Salah.Text = ""
        ElseIf kesalahan.Count = 1 Then
            Jenis_Salah.Text = kesalahan(0)
        ElseIf kesalahan.Count = 2 Then
            Jenis_Salah.Text = kesalahan(0) & " dan " & kesalahan(1)
        Else
            ' With three items this gives "nama, NIM" and then "nama, NIM dan tempat lahir". All
            ' items but the last are comma-joined, and the last is joined with " dan ".
            Dim awal = String.Join(", ", kesalahan.Take(kesalahan.Count - 1))
            Dim akhir = kesalahan(kesalahan.Count - 1)
            Jenis_Salah.Text = awal & " dan " & akhir
        End If
    End Sub
#End Region


#Region "Update App"
    ' The update server; the environment setting EHEHE_UPDATE_SERVER points it elsewhere.
    Private ReadOnly updateServer As String = If(Environment.GetEnvironmentVariable("EHEHE_UPDATE_SERVER"), "https://raw.githubusercontent.com/sample-user/sample-repo/main/")

    Private Sub TampilkanLogUpdate()
        ' File names are added straight onto updateServer, so any replacement address must end
        ' with a slash.
        Dim logUrl As String = updateServer & "LogUpdate.txt"
        ' This assignment replaces the protocol setting for the whole process, not just this
        ' request.
        ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12

        Try
            Dim logContent As String
            Using wc As New WebClient()
                logContent = wc.DownloadString(logUrl)
            End Using

            ' Ganti karakter baris untuk tampilan rapi (khususnya dari newline UNIX ke CRLF)
            logContent = logContent.Replace(vbLf, vbCrLf)

            TextBox1.Text = logContent
        Catch ex As Exception
            ' Download failures are shown in the log box itself instead of a dialog, so the user
            ' still sees why no log appeared.
            TextBox1.Text = "Gagal memuat catatan update: " & ex.Message
        End Try
    End Sub

    Private Sub CekVersi()
        VersionCheck.Text = "Sedang memeriksa versi..."
        VersionCheck.ForeColor = Color.Black
        ' DoEvents lets the status label repaint before the blocking sleep and download on the UI
        ' thread, which would otherwise freeze it on the old text.
        Application.DoEvents()

        System.Threading.Thread.Sleep(500)

        Try
            ' Izinkan TLS 1.2 supaya bisa konek ke GitHub
            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12

            ' The remote file is read whole and trimmed, so a trailing newline in it does not
            ' defeat the comparison below.
            Dim versiRemote As String = New WebClient().DownloadString(updateServer & "version.txt").Trim()
            Dim versiSaatIni As String = "2.3"

            ' This is a plain text comparison, not a numeric one. Any remote text other than
            ' exactly "2.3", including an older number, is reported as an available update.
            If versiSaatIni = versiRemote Then
                VersionCheck.Text = $"Aplikasi anda versi {versiSaatIni} dan Versi Terbaru tidak ada update!"
                VersionCheck.ForeColor = Color.Black
                DownloadUpdate.Enabled = False
                DownloadUpdate.Visible = False

            Else
                VersionCheck.Text = $"Kamu menggunakan Aplikasi {versiSaatIni} dan Tersedia Update terbaru {versiRemote}"
                VersionCheck.ForeColor = Color.Green
                DownloadUpdate.Enabled = True
                DownloadUpdate.Visible = True
            End If

        Catch ex As Exception
            ' Any exception lands here, not only network errors. The DownloadUpdate button keeps
            ' the state it had before this check.
            VersionCheck.Text = "Tolong periksa internet anda"
            VersionCheck.ForeColor = Color.Red
        End Try
    End Sub

    Private Sub UpdateApp_Click(sender As Object, e As EventArgs) Handles UpdateApp.Click
        CekVersi()
    End Sub
#End Region

#Region "Download Update"
    'logika download update
    Private Sub DownloadUpdate_Click(sender As Object, e As EventArgs) Handles DownloadUpdate.Click
        ' "updater.exe" is resolved against the working directory. Environment.Exit ends the
        ' process at once without raising FormClosing, which lets the updater replace the running
        ' files. When the updater cannot start, the program says so and keeps running.
        Try
            Process.Start("updater.exe")
            Environment.Exit(0)
        Catch ex As Exception
            MessageBox.Show("Terjadi kesalahan: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

#Region "Checklist"
    Private Sub cbSalahNama_CheckedChanged(sender As Object, e As EventArgs) Handles cbSalahNama.CheckedChanged
        CekJenisKesalahan()
    End Sub
#End Region

#Region "ChecklistStatusKeluar"
    Private Sub cbStatusKeluar_CheckedChanged(sender As Object, e As EventArgs) Handles cbStatusKeluar.CheckedChanged
        ' The checkbox state is stored as 1 or 0 in a shared field, so other code can read it
        ' without touching the control.
        statusKeluar = If(cbStatusKeluar.Checked, 1, 0)
    End Sub
#End Region

    ''' <summary>
    ''' Holds one record entirely as string properties with no behaviour; each property stays
    ''' Nothing until it is set.
    ''' </summary>
    Private Class LogEntry
        Public Property Judul As String
        Public Property nama1 As String
        Public Property nama2 As String
        Public Property npm1 As String
        Public Property npm2 As String
        Public Property nik1 As String
        Public Property nik2 As String
        Public Property gender1 As String
        Public Property gender2 As String
        Public Property DataTanggal As String
        Public Property nomorsurat As String
        Public Property nomorsurat2 As String
        Public Property nomorsurat3 As String
        Public Property datatempat1 As String
        Public Property datatempat2 As String
        Public Property tanggallahir1 As String
        Public Property tanggallahir2 As String
        Public Property bulanbro As String
        Public Property prodi1 As String
        Public Property prodi2 As String
        Public Property datetime As String
        Public Property tahunKTM As String
        Public Property datausulan As String
        Public Property dataperbaikan As String
        Public Property alasan As String
        Public Property dataawal As String
        Public Property nomorijazah As String
    End Class

    ''' <summary>
    ''' A second record shape with the same string-only design. It also carries the joined semula
    ''' and sebenarnya texts as semula_Global and sebenarnya_Global.
    ''' </summary>
    Private Class LogEntry2
        Public Property judul2 As String
        Public Property nomorsuratverval As String
        Public Property namavervalnih As String
        Public Property tanggalverval As String
        Public Property bulanromawiverval As String
        Public Property npmvervalnih As String
        Public Property prodivervalnih As String
        Public Property nomorijazahnih As String
        Public Property nomorijazahnih2 As String
        Public Property ipk1 As String
        Public Property ipk2 As String
        Public Property periode1 As String
        Public Property periode2 As String
        Public Property updatepada As String
        Public Property tanggallulus As String
        Public Property hasilUpdate_Data As String
        Public Property semula_Global As String
        Public Property sebenarnya_Global As String
        Public Property detailkeluar As String
    End Class

End Class
