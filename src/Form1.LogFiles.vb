' Saves two in-memory logs, logData of LogEntry and logData2 of LogEntry2, as text files with one
' pipe-separated record per line. It reads them back into those lists and their list boxes, and
' fills the form's inputs when a ListLog entry is picked. Each save writes its fields in the same
' order that the matching load reads them by position, so each save and load pair must change
' together. Loading adds an entry to the list and its title to the box in the same step, which
' keeps list indexes and box indexes aligned for the selection handler.
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Overwrites filePath with every LogEntry in logData, 27 fields per line joined by "|" in a
    ''' fixed order. The round trip through LoadLogFromFile holds only while no field contains "|",
    ''' since one extra separator shifts every later field by one position.
    ''' </summary>
    Private Sub SaveLogToFile(filePath As String)
        Try
            Using writer As New StreamWriter(filePath)
                For Each entry As LogEntry In logData
                    writer.WriteLine(entry.Judul & "|" & entry.nama1 & "|" & entry.nama2 & "|" & entry.npm1 & "|" & entry.npm2 & "|" & entry.DataTanggal & "|" & entry.nomorsurat & "|" & entry.datatempat1 & "|" & entry.datatempat2 & "|" & entry.tanggallahir1 & "|" & entry.tanggallahir2 & "|" & entry.bulanbro & "|" & entry.prodi1 & "|" & entry.prodi2 & "|" & entry.datetime & "|" & entry.tahunKTM & "|" & entry.datausulan & "|" & entry.dataperbaikan & "|" & entry.alasan & "|" & entry.dataawal & "|" & entry.nomorijazah & "|" & entry.nomorsurat2 & "|" & entry.nomorsurat3 & "|" & entry.nik1 & "|" & entry.nik2 & "|" & entry.gender1 & "|" & entry.gender2)
                Next
            End Using
        Catch ex As Exception
            ' Any failure, such as a locked or unreachable path, is shown to the user and not
            ' rethrown. The Using block has already closed the writer by then, so the file may
            ' hold only the lines written before the failure.
            MessageBox.Show("Terjadi kesalahan dalam menyimpan LOG: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same scheme as SaveLogToFile for logData2, with 19 fields per line. This order must
    ''' match the indexes read in LoadLogFromFile2.
    ''' </summary>
    Private Sub SaveLogToFile2(filePath2 As String)
        Try
            Using writer As New StreamWriter(filePath2)
                For Each entry2 As LogEntry2 In logData2
                    writer.WriteLine(entry2.judul2 & "|" & entry2.nomorsuratverval & "|" & entry2.namavervalnih & "|" & entry2.tanggalverval & "|" & entry2.bulanromawiverval & "|" & entry2.npmvervalnih & "|" & entry2.prodivervalnih & "|" & entry2.nomorijazahnih & "|" & entry2.nomorijazahnih2 & "|" & entry2.ipk1 & "|" & entry2.ipk2 & "|" & entry2.periode1 & "|" & entry2.periode2 & "|" & entry2.updatepada & "|" & entry2.tanggallulus & "|" & entry2.hasilUpdate_Data & "|" & entry2.semula_Global & "|" & entry2.sebenarnya_Global & "|" & entry2.detailkeluar)
                Next
            End Using
        Catch ex As Exception
            MessageBox.Show("Terjadi kesalahan dalam menyimpan LOG: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' A missing file is not an error: nothing is loaded and no message appears. Entries are
    ''' appended to logData and ListLog without clearing either first, so loading the same file
    ''' twice lists every record twice.
    ''' </summary>
    Private Sub LoadLogFromFile(filePath As String)
        Try
            If File.Exists(filePath) Then
                Using reader As New StreamReader(filePath)
                    While Not reader.EndOfStream
                        Dim line As String = reader.ReadLine()
                        ' Split keeps empty parts, so a record with blank fields still gives the
                        ' full part count as long as every separator is present.
                        Dim parts As String() = line.Split("|"c)

                        ' Lines with fewer than 27 parts are skipped silently, including empty
                        ' lines, which split into a single part. A line with 26 separators gives
                        ' exactly 27 parts, and any parts beyond index 26 are ignored.
                        If parts.Length >= 27 Then
                            Dim entry As New LogEntry()
                            entry.Judul = parts(0)
                            entry.nama1 = parts(1)
                            entry.nama2 = parts(2)
                            entry.npm1 = parts(3)
                            entry.npm2 = parts(4)
                            entry.DataTanggal = parts(5)
                            entry.nomorsurat = parts(6)
                            entry.datatempat1 = parts(7)
                            entry.datatempat2 = parts(8)
                            entry.tanggallahir1 = parts(9)
                            entry.tanggallahir2 = parts(10)
                            entry.bulanbro = parts(11)
                            entry.prodi1 = parts(12)
                            entry.prodi2 = parts(13)
                            entry.datetime = parts(14)
                            entry.tahunKTM = parts(15)
                            entry.datausulan = parts(16)
                            entry.dataperbaikan = parts(17)
                            entry.alasan = parts(18)
                            entry.dataawal = parts(19)
                            entry.nomorijazah = parts(20)
                            entry.nomorsurat2 = parts(21)
                            entry.nomorsurat3 = parts(22)
                            entry.nik1 = parts(23)
                            entry.nik2 = parts(24)
                            entry.gender1 = parts(25)
                            entry.gender2 = parts(26)

                            ' Adding to logData and ListLog together keeps item i of the box
                            ' pointing to logData(i), which ListLog_SelectedIndexChanged relies
                            ' on.
                            logData.Add(entry)
                            ListLog.Items.Add(entry.Judul)
                        End If
                    End While
                End Using
            End If
        Catch ex As Exception
            MessageBox.Show("Terjadi kesalahan dalam memuat LOG: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors LoadLogFromFile for the second log, filling logData2 and ListBox1, and also appends
    ''' without clearing.
    ''' </summary>
    Private Sub LoadLogFromFile2(filePath2 As String)
        Try
            If File.Exists(filePath2) Then
                Using reader As New StreamReader(filePath2)
                    While Not reader.EndOfStream
                        Dim line As String = reader.ReadLine()
                        Dim parts As String() = line.Split("|"c)

                        ' A record needs 19 parts, meaning 18 separators. Shorter lines are
                        ' dropped and extra parts are ignored.
                        If parts.Length >= 19 Then
                            Dim entry2 As New LogEntry2()
                            entry2.judul2 = parts(0)
                            entry2.nomorsuratverval = parts(1)
                            entry2.namavervalnih = parts(2)
                            entry2.tanggalverval = parts(3)
                            entry2.bulanromawiverval = parts(4)
                            entry2.npmvervalnih = parts(5)
                            entry2.prodivervalnih = parts(6)
                            entry2.nomorijazahnih = parts(7)
                            entry2.nomorijazahnih2 = parts(8)
                            entry2.ipk1 = parts(9)
                            entry2.ipk2 = parts(10)
                            entry2.periode1 = parts(11)
                            entry2.periode2 = parts(12)
                            entry2.updatepada = parts(13)
                            entry2.tanggallulus = parts(14)
                            entry2.hasilUpdate_Data = parts(15)
                            entry2.semula_Global = parts(16)
                            entry2.sebenarnya_Global = parts(17)
                            entry2.detailkeluar = parts(18)

                            ' Keeps ListBox1 item i aligned with logData2(i), in the same way that
                            ' ListLog is aligned with logData.
                            logData2.Add(entry2)
                            ListBox1.Items.Add(entry2.judul2)
                        End If
                    End While
                End Using
            End If
        Catch ex As Exception
            MessageBox.Show("Terjadi kesalahan dalam memuat LOG: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the chosen LogEntry back into the form's inputs, relying on ListLog indexes matching
    ''' logData. The bounds check covers SelectedIndex -1, which occurs when nothing is selected.
    ''' </summary>
    Private Sub ListLog_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListLog.SelectedIndexChanged
        Dim selectedIndex As Integer = ListLog.SelectedIndex
        If selectedIndex >= 0 AndAlso selectedIndex < logData.Count Then
            Dim selectedEntry As LogEntry = logData(selectedIndex)
            nama1.Text = selectedEntry.nama1
            nama2.Text = selectedEntry.nama2
            npm1.Text = selectedEntry.npm1
            npm2.Text = selectedEntry.npm2
            nik1.Text = selectedEntry.nik1
            nik2.Text = selectedEntry.nik2
            ' gender1 and gender2 take the stored strings directly rather than a control's Text,
            ' and gender1 then decides the state of the first radio pair below.
            gender1 = selectedEntry.gender1
            gender2 = selectedEntry.gender2
            simpantanggal.Text = selectedEntry.DataTanggal
            Nomor.Text = selectedEntry.nomorsurat
            tempatlahir1.Text = selectedEntry.datatempat1
            tempatlahir2.Text = selectedEntry.datatempat2
            tanggal1.Text = selectedEntry.tanggallahir1
            tanggal2.Text = selectedEntry.tanggallahir2
            ComboBox1.SelectedItem = selectedEntry.bulanbro
            ComboBoxProdi1.SelectedItem = selectedEntry.prodi1
            ComboBoxProdi2.SelectedItem = selectedEntry.prodi2
            DateTimePicker1.Text = selectedEntry.datetime
            TextBoxKTM.Text = selectedEntry.tahunKTM
            Dataawal.Text = selectedEntry.datausulan
            perbaikan.Text = selectedEntry.dataperbaikan
            ComboBoxpilihalasan.SelectedItem = selectedEntry.alasan
            dataawaltext.Text = selectedEntry.dataawal
            NoIjazah.Text = selectedEntry.nomorijazah
            nomor2.Text = selectedEntry.nomorsurat2
            nomor3.Text = selectedEntry.nomorsurat3
            ' Only the first pair is enabled here; the second pair's enabled state is left as it
            ' was.
            cewe1.Enabled = True
            cowo1.Enabled = True
            ' Any value other than "Perempuan" or "Laki-laki", including an empty field, clears
            ' both buttons rather than keeping the previous choice.
            If gender1 = "Perempuan" Then
                cewe1.Checked = True
                cowo1.Checked = False
            ElseIf gender1 = "Laki-laki" Then
                cowo1.Checked = True
                cewe1.Checked = False
            Else
                cewe1.Checked = False
                cowo1.Checked = False
            End If

            ' selectedEntry.gender2 is the same value just assigned to gender2.
            If selectedEntry.gender2 = "Perempuan" Then
                cewe2.Checked = True
                cowo2.Checked = False
            ElseIf selectedEntry.gender2 = "Laki-laki" Then
                cowo2.Checked = True
                cewe2.Checked = False
            Else
                cewe2.Checked = False
                cowo2.Checked = False
            End If
        End If
    End Sub

End Class
