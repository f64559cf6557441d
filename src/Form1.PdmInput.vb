' Manages the data-entry side of a form that compares an original student record with a corrected
' one. For the number pair (npm1/npm2) and the name pair (nama1/nama2), each edit compares the two
' sides, sets the matching cbSalah* flag and calls UpdateRichTextBox when they differ. The
' registration number also drives the programme shown in ComboBoxProdi1/ComboBoxProdi2, and npm2
' drives the entry academic year in TextBoxKTM. Ticking CheckNPM makes typing in npm1 copy into
' npm2, so both number handlers run in turn. Resetting clears every field, which fires these
' handlers again, and clears the flags only after that.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the same fixed sentence at (100, 100) in the form's default font each time a page is
    ''' printed, so none of the entered data appears on the page.
    ''' </summary>
    Private Sub PrintPageHandler(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs)
        ' Code untuk merender dan mencetak gambar
        Dim text As String = "Ini adalah data yang akan dicetak."
        e.Graphics.DrawString(text, DefaultFont, Brushes.Black, 100, 100)
    End Sub

    Private Sub linklabel_Click(sender As Object, e As EventArgs) Handles linklabel.Click
        Dim url As String = "https://store.example/developer/example-dev"

        Try
            ' Starts whatever program the system associates with the address, and shows any
            ' exception in an error box instead of passing it on.
            System.Diagnostics.Process.Start(url)
        Catch ex As Exception
            MessageBox.Show("Tidak dapat membuka URL: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    ''' <summary>
    ''' Runs on every keystroke in the original number field, so the comparison and the programme
    ''' lookup below always reflect the current text.
    ''' </summary>
    Private Sub npm1_TextChanged(sender As Object, e As EventArgs) Handles npm1.TextChanged
        ' Panggil subroutine untuk memeriksa perbedaan nilai NIM
        PeriksaPerbedaanNIM()
        ' If the field is blank or only spaces, CheckNPM is disabled, so the copy into npm2 below
        ' can only be switched on once something has been typed.
        If npm1.Text.Trim = "" Then
            CheckNPM.Enabled = False
        Else
            CheckNPM.Enabled = True
        End If
        ' While CheckNPM is ticked, npm2 is overwritten with npm1. This raises npm2_TextChanged,
        ' which updates the corrected-side programme, the year and the difference label.
        If CheckNPM.Checked = True Then
            npm2.Text = npm1.Text
        End If
        Dim karakterKe4 As Char ' Menyimpan karakter ke-4 dari npm1.Text

        ' With fewer than four characters the programme is cleared. With four or more, characters
        ' 3 and 4 choose it; for example, "2105123" gives "05", which is Pendidikan Matematika.
        If npm1.Text.Length >= 4 Then
            Dim DuaAngkaKedua As String = npm1.Text.Substring(2, 2) ' Karakter ke-3 dan ke-4 dari npm1.Text

            karakterKe4 = npm1.Text(3) ' Mendapatkan karakter ke-4 dari npm1.Text

            ' Panggil NoIjazah_TextChanged
            NoIjazah_TextChanged(sender, e)


            ' When the fourth character is "4", the two-digit code is ignored and the programme
            ' comes from the certificate number instead.
            If karakterKe4 = "4" Then
                ' Periksa nilai NoIjazah dan atur ComboBoxProdi
                Dim ijazahText As String = NoIjazah.Text.Trim.ToUpper()

                ' "PBSID" has to be tested before "PBSI", because any text containing "PBSID" also
                ' contains "PBSI" and would otherwise get the shorter programme.
                If ijazahText.Contains("PBSID") Then
                    ComboBoxProdi1.Text = "Pendidikan Bahasa, Sastra Indonesia dan Daerah"
                ElseIf ijazahText.Contains("PBSI") Then
                    ComboBoxProdi1.Text = "Pendidikan Bahasa dan Sastra Indonesia"
                Else
                    ComboBoxProdi1.Text = "Prodi Tidak Diketahui"
                End If

                Exit Sub
            Else
                Select Case DuaAngkaKedua
                    Case "01"
                        ComboBoxProdi1.Text = "Bimbingan dan Konseling"
                    Case "02"
                        ComboBoxProdi1.Text = "Administrasi Pendidikan"
                    Case "03"
                        ComboBoxProdi1.Text = "Pendidikan Bahasa Inggris"
                    Case "04"
                        ComboBoxProdi1.Text = "Pendidikan Bahasa dan Sastra Indonesia"
                    Case "05"
                        ComboBoxProdi1.Text = "Pendidikan Matematika"
                    Case "06"
                        ComboBoxProdi1.Text = "Pendidikan Pancasila dan Kewarganegaraan"
                    Case "07"
                        ComboBoxProdi1.Text = "Pendidikan Bahasa, Sastra Indonesia dan Daerah"
                    Case Else
                        ComboBoxProdi1.Text = "Prodi Tidak Diketahui"
                End Select
            End If
        Else
            ComboBoxProdi1.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Both sides are trimmed, so leading or trailing spaces alone never raise the flag.
    ''' UpdateRichTextBox is called only when the values differ, not when they come back into line.
    ''' </summary>
    Private Sub PeriksaPerbedaanNIM()
        ' Ambil NIM dari npm1 dan npm2
        Dim nim1 As String = npm1.Text.Trim()
        Dim nim2 As String = npm2.Text.Trim()

        ' Periksa jika NIM berbeda
        If nim1 <> nim2 Then
            cbSalahNIM.Checked = True
            UpdateRichTextBox()

        Else
            cbSalahNIM.Checked = False
        End If

    End Sub

    Private Sub npm2_TextChanged(sender As Object, e As EventArgs) Handles npm2.TextChanged
        ' Panggil subroutine untuk memeriksa perbedaan nilai NIM
        PeriksaPerbedaanNIM()
        Dim teks1 As String = npm1.Text
        Dim teks2 As String = npm2.Text

        ' This comparison uses the untrimmed text, unlike PeriksaPerbedaanNIM. Trailing spaces
        ' therefore show up here as a difference while cbSalahNIM stays cleared.
        If (String.Compare(teks1, teks2) = 0) Then
            ceknpm.Text = "Tidak ada perbedaan"
        Else
            ceknpm.Text = "Perbedaan NPM: " & PerbedaanAntara(teks1, teks2)
        End If

        ' Only the first two characters are read here, so the entry year shows once two characters
        ' are typed, before the programme does; pasted text that does not start with a number
        ' leaves the years as they are.
        If npm2.Text.Length >= 2 AndAlso IsNumeric(npm2.Text.Substring(0, 2)) Then
            Dim duaAngkaAwal As String = npm2.Text.Substring(0, 2)
            Dim angkaTengah As Integer = CInt(duaAngkaAwal)

            Dim tahunMulai As Integer
            Dim tahunSelesai As Integer

            ' Two-digit years from 90 to 99 map to the 1900s and every other value maps to the
            ' 2000s. For example, "95..." gives "1995 - 1996" and "21..." gives "2021 - 2022".
            If (angkaTengah >= 90 And angkaTengah <= 99) Then
                tahunMulai = 1900 + angkaTengah
            Else
                tahunMulai = 2000 + angkaTengah
            End If

            tahunSelesai = tahunMulai + 1

            TextBoxKTM.Text = tahunMulai.ToString() & " - " & tahunSelesai.ToString()

        End If


        ' Applies the same programme rules as npm1_TextChanged, but reads npm2 and writes the
        ' result to ComboBoxProdi2.
        If npm2.Text.Length >= 4 Then
            Dim DuaAngkaKedua As String = npm2.Text.Substring(2, 2) ' Karakter ke-3 dan ke-4 dari npm2.Text

            Dim karakterKe4 As Char ' Menyimpan karakter ke-4 dari npm2.Text
            karakterKe4 = npm2.Text(3) ' Mendapatkan karakter ke-4 dari npm2.Text

            ' Panggil NoIjazah_TextChanged
            NoIjazah_TextChanged(sender, e)


            If karakterKe4 = "4" Then
                ' Periksa nilai NoIjazah dan atur ComboBoxProdi
                Dim ijazahText As String = NoIjazah.Text.Trim.ToUpper()

                If ijazahText.Contains("PBSID") Then
                    ComboBoxProdi2.Text = "Pendidikan Bahasa, Sastra Indonesia dan Daerah"
                ElseIf ijazahText.Contains("PBSI") Then
                    ComboBoxProdi2.Text = "Pendidikan Bahasa dan Sastra Indonesia"
                Else
                    ComboBoxProdi2.Text = "Prodi Tidak Diketahui"
                End If

                Exit Sub
            Else
                Select Case DuaAngkaKedua
                    Case "01"
                        ComboBoxProdi2.Text = "Bimbingan dan Konseling"
                    Case "02"
                        ComboBoxProdi2.Text = "Administrasi Pendidikan"
                    Case "03"
                        ComboBoxProdi2.Text = "Pendidikan Bahasa Inggris"
                    Case "04"
                        ComboBoxProdi2.Text = "Pendidikan Bahasa dan Sastra Indonesia"
                    Case "05"
                        ComboBoxProdi2.Text = "Pendidikan Matematika"
                    Case "06"
                        ComboBoxProdi2.Text = "Pendidikan Pancasila dan Kewarganegaraan"
                    Case "07"
                        ComboBoxProdi2.Text = "Pendidikan Bahasa, Sastra Indonesia dan Daerah"
                    Case Else
                        ComboBoxProdi2.Text = "Prodi Tidak Diketahui"
                End Select
            End If
        Else
            ComboBoxProdi2.Text = ""
        End If
    End Sub

    Private Sub LabelKTM_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Clearing each text box fires its TextChanged handler. For example, clearing npm1 while npm2
    ''' still holds text sets cbSalahNIM and calls UpdateRichTextBox. That is why the cbSalah* flags
    ''' are cleared only after all the text boxes.
    ''' </summary>
    Private Sub reset_Click(sender As Object, e As EventArgs) Handles reset.Click
        npm1.Text = ""
        npm2.Text = ""
        nama1.Text = ""
        nama2.Text = ""
        tanggal1.Text = ""
        tanggal2.Text = ""
        tempatlahir1.Text = ""
        tempatlahir2.Text = ""
        Dataawal.Text = ""
        perbaikan.Text = ""
        Nomor.Text = ""
        ComboBoxProdi1.Text = ""
        ComboBoxProdi2.Text = ""
        ComboBoxpilihalasan.Text = ""
        dataawaltext.Text = ""
        CheckNama.Checked = False
        CheckNPM.Checked = False
        CheckLahir.Checked = False
        CheckTempat.Checked = False
        NoIjazah.Text = ""
        nomor2.Text = ""
        nomor3.Text = ""
        nik1.Text = ""
        nik2.Text = ""
        cewe2.Checked = False
        cowo2.Checked = False
        cewe1.Checked = False
        cowo1.Checked = False
        cbSalahNama.Checked = False
        cbSalahNIM.Checked = False
        cbSalahJenisKelamin.Checked = False
        cbSalahTempatLahir.Checked = False
        cbSalahTanggalLahir.Checked = False
        cbSalahNIK.Checked = False
        CheckGender.Checked = False
        ' Sets the date picker to the current date and time, because it has no empty state.
        DateTimePicker1.Value = System.DateTime.Now

    End Sub

    ''' <summary>
    ''' Walks only the length of the shorter string and collects the second string's character
    ''' wherever the two differ. For example, "2105001" and "2106001" give "6". Extra characters in
    ''' the longer string are never reported, so "21050" against "2105" gives an empty string and
    ''' the label shows only its prefix.
    ''' </summary>
    Private Function PerbedaanAntara(ByVal teks1 As String, ByVal teks2 As String) As String
        Dim perbedaan As String = ""
        Dim panjangMinimum As Integer = Math.Min(teks1.Length, teks2.Length)

        For i As Integer = 0 To panjangMinimum - 1
            If teks1(i) <> teks2(i) Then
                perbedaan &= teks2(i)
            End If
        Next
        Return perbedaan
    End Function

    ''' <summary>
    ''' The names are compared position by position, so a single inserted letter shifts everything
    ''' after it. For example, "Budi" against "Bhudi" reports "hud".
    ''' </summary>
    Private Sub nama2_TextChanged(sender As Object, e As EventArgs) Handles nama2.TextChanged
        Dim teks1 As String = nama1.Text
        Dim teks2 As String = nama2.Text

        If (String.Compare(teks1, teks2) = 0) Then
            namabeda.Text = "Tidak ada perbedaan"
        Else
            namabeda.Text = "Perbedaan Nama: " & PerbedaanAntara(teks1, teks2)
        End If
        PeriksaPerbedaanNama()

    End Sub

    ''' <summary>
    ''' Uses the same trimmed comparison and flag update as PeriksaPerbedaanNIM, but for the name
    ''' pair and cbSalahNama.
    ''' </summary>
    Private Sub PeriksaPerbedaanNama()
        ' Ambil nama dari nama1 dan nama2
        Dim teksNama1 As String = nama1.Text.Trim()
        Dim teksNama2 As String = nama2.Text.Trim()

        ' Periksa jika nama berbeda
        If teksNama1 <> teksNama2 Then
            cbSalahNama.Checked = True
            UpdateRichTextBox()

        Else
            cbSalahNama.Checked = False
        End If

    End Sub

End Class
