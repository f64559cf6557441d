Imports System.Reflection

''' <summary>The PDM tab's own rules: form, log, clear, backups.</summary>
Public Class PdmTests
    ''' <summary>
    ''' FillPdm fills both columns, and changing nik2 afterwards leaves name, NIM and NIK differing
    ''' while place, date and gender still match. So exactly those three error boxes must be ticked
    ''' and joined as "nama, NIM dan NIK". RichTextBox1 must list only the differing fields,
    ''' numbered, with old values first and proposed values after.
    ''' </summary>
    <Fact>
    Public Sub DifferencesTickTheErrorsAndFillTheDataBox()
        Harness.Run(Sub(h)
                        Dim f = h.Form
                        LetterTests.FillPdm(f)
                        ' Only nik2 is changed here; the expected RichTextBox1 text shows that
                        ' name and NIM already differ after FillPdm.
                        f.nik2.Text = "3201010101010002"
                        Assert.True(f.cbSalahNama.Checked And f.cbSalahNIM.Checked And f.cbSalahNIK.Checked)
                        Assert.False(f.cbSalahTempatLahir.Checked Or f.cbSalahTanggalLahir.Checked Or f.cbSalahJenisKelamin.Checked)
                        Assert.Equal("nama, NIM dan NIK", f.Jenis_Salah.Text)
                        Assert.Equal("=== DATA AWAL ===" & vbCrLf & "1) Nama: Ani Lestari" & vbCrLf & "2) NIM: 2101001" & vbCrLf & "3) NIK: 3201010101010001" & vbCrLf & vbCrLf &
                                     "=== DATA USULAN ===" & vbCrLf & "1) Nama: Ani Lestary" & vbCrLf & "2) NIM: 2101002" & vbCrLf & "3) NIK: 3201010101010002", f.RichTextBox1.Text)
                        ' The two names in RichTextBox1 differ only in their last letter, and the
                        ' label is expected to show the proposed name's letter at that spot, "y".
                        Assert.Equal("Perbedaan Nama: y", f.namabeda.Text)
                        ' Ticking CheckNama copies the first-column name into nama2 and locks it
                        ' read-only, so the name stops counting as a difference.
                        f.CheckNama.Checked = True
                        Assert.Equal("Ani Lestari", f.nama2.Text)
                        Assert.True(f.nama2.ReadOnly)
                        f.CheckNPM.Checked = True
                        f.CheckNIK.Checked = True
                        ' With name, NIM and NIK all marked the same, the summary is empty; it
                        ' holds only fields that still differ.
                        Assert.Equal("", f.Jenis_Salah.Text)
                        ' Opposite gender choices in the two columns leave gender as the only
                        ' difference, so the summary becomes "jenis kelamin".
                        f.cowo1.Checked = True
                        f.cewe2.Checked = True
                        Assert.Equal("jenis kelamin", f.Jenis_Salah.Text)
                        ' CheckGender copies the first column's gender (cowo1) into the second, so
                        ' cowo2 becomes checked and the gender error box is cleared.
                        f.CheckGender.Checked = True
                        Assert.True(f.cowo2.Checked)
                        Assert.False(f.cbSalahJenisKelamin.Checked)
                    End Sub)
    End Sub

    ''' <summary>
    ''' npm2 is built as "980" &amp; (i + 1) &amp; "55", so its fourth character is the programme
    ''' code; codes 1, 2, 3, 5, 6 and 7 must each select codes(i). The first two digits give the KTM
    ''' years. For code 4, the NIM alone gives "Prodi Tidak Diketahui", and only the NoIjazah prefix
    ''' picks between the two code-4 programmes.
    ''' </summary>
    <Fact>
    Public Sub NimGivesTheProgrammeAndTheKtmYears()
        Harness.Run(Sub(h)
                        Dim f = h.Form
                        Dim codes = {"Bimbingan dan Konseling", "Administrasi Pendidikan", "Pendidikan Bahasa Inggris", "Pendidikan Bahasa dan Sastra Indonesia",
                                     "Pendidikan Matematika", "Pendidikan Pancasila dan Kewarganegaraan", "Pendidikan Bahasa, Sastra Indonesia dan Daerah"}
                        ' Index 3 (code 4) is skipped because that code is ambiguous without an
                        ' ijazah number, as the npm1 case below shows.
                        For Each i In {0, 1, 2, 4, 5, 6}
                            f.npm2.Text = "980" & (i + 1) & "55"
                            Assert.Equal(codes(i), f.ComboBoxProdi2.Text)
                        Next
                        ' The last NIM set in the loop is "980755"; its leading "98" is expected
                        ' to give "1998 - 1999".
                        Assert.Equal("1998 - 1999", f.TextBoxKTM.Text)
                        ' "0509" still reaches a fourth character, "9", which matches no
                        ' programme, while "05" gives "2005 - 2006".
                        f.npm2.Text = "0509"
                        Assert.Equal("Prodi Tidak Diketahui", f.ComboBoxProdi2.Text)
                        Assert.Equal("2005 - 2006", f.TextBoxKTM.Text)
                        ' "A5" does not start with two digits, so the years box is expected to
                        ' keep its previous value.
                        f.npm2.Text = "A5"
                        Assert.Equal("2005 - 2006", f.TextBoxKTM.Text)
                        ' "210" is one character short of the programme digit, so the programme
                        ' box is emptied instead of showing unknown.
                        f.npm2.Text = "210"
                        Assert.Equal("", f.ComboBoxProdi2.Text)
                        f.npm1.Text = "2104001"
                        Assert.Equal("Prodi Tidak Diketahui", f.ComboBoxProdi1.Text)
                        ' Lower-case "pbsi-01" still matches the four-letter prefix, while
                        ' "PBSID-01" must select the other programme, so the longer prefix is told
                        ' apart from the shorter.
                        f.NoIjazah.Text = "pbsi-01"
                        Assert.Equal("Pendidikan Bahasa dan Sastra Indonesia", f.ComboBoxProdi1.Text)
                        f.NoIjazah.Text = "PBSID-01"
                        Assert.Equal("Pendidikan Bahasa, Sastra Indonesia dan Daerah", f.ComboBoxProdi1.Text)
                    End Sub)
    End Sub

    ''' <summary>
    ''' HitungNIK counts digits only: "3201 0101" counts as 8 and shows orange, 16 digits show green
    ''' and 17 show red. The second NIK box truncates to 16 digits and turns light green instead.
    ''' The key checks cover the name, NIM, NIK and Verval name boxes.
    ''' </summary>
    <Fact>
    Public Sub NikCountColoursAndKeyFilters()
        Harness.Run(Sub(h)
                        Dim f = h.Form
                        f.nik1.Text = "3201 0101"
                        Assert.Equal("8 Digit - Sikid lagi 😒", f.HitungNIK.Text)
                        Assert.Equal(Drawing.Color.Orange, f.HitungNIK.ForeColor)
                        f.nik1.Text = "3201010101010001"
                        Assert.Equal(Drawing.Color.Green, f.HitungNIK.ForeColor)
                        f.nik1.Text = "32010101010100012"
                        Assert.Equal(Drawing.Color.Red, f.HitungNIK.ForeColor)
                        ' A 17-digit value in nik2 is cut back to its first 16 digits rather than
                        ' being flagged.
                        f.nik2.Text = "32010101010100019"
                        Assert.Equal("3201010101010001", f.nik2.Text)
                        Assert.Equal(Drawing.Color.LightGreen, f.nik2.BackColor)
                        ' The four keys expected to return True match the four messages counted at
                        ' the end; the two False keys add none.
                        Assert.True(h.Key(f.nama1, "1"c))
                        Assert.False(h.Key(f.nama1, "-"c))
                        Assert.True(h.Key(f.npm1, "x"c))
                        ' nik1 and nik2 filter keys differently: "-" gives False in nik1 but True
                        ' in nik2.
                        Assert.False(h.Key(f.nik1, "-"c))
                        Assert.True(h.Key(f.nik2, "-"c))
                        Assert.True(h.Key(f.NamaVerval, "1"c))
                        Assert.Equal(4, h.Messages.Count)
                    End Sub)
    End Sub

    ''' <summary>
    ''' tanggal1 starts with a placeholder. Typed text has its month word capitalised, ComboBox1
    ''' starts on the Roman numeral of the current month, and the date picker writes its value into
    ''' simpantanggal.
    ''' </summary>
    <Fact>
    Public Sub DatePlaceholderCapitalisationAndMonthNumeral()
        Harness.Run(Sub(h)
                        Dim f = h.Form
                        Assert.Equal("Tanggal Nama_Bulan Tahun", f.tanggal1.Text)
                        ' OnEnter is protected, so reflection raises Enter directly, making the
                        ' box behave as focused before text is typed.
                        f.tanggal1.GetType().GetMethod("OnEnter", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.tanggal1, {EventArgs.Empty})
                        f.tanggal1.Text = "17 agustus 1999"
                        Assert.Equal("17 Agustus 1999", f.tanggal1.Text)
                        ' The array is indexed by Month - 1, so January gives "I" and December
                        ' gives "XII".
                        Assert.Equal({"I", "II", "III", "IV", "V", "VI", "VII", "VIII", "IX", "X", "XI", "XII"}(DateTime.Now.Month - 1), f.ComboBox1.SelectedItem)
                        f.DateTimePicker1.Value = New DateTime(2024, 3, 5)
                        ' The day has no leading zero and the month name comes from the current
                        ' culture's "MMMM" format, so the expected text is built the same way.
                        Assert.Equal("5 " & New DateTime(2024, 3, 5).ToString("MMMM") & " 2024", f.simpantanggal.Text)
                    End Sub)
    End Sub

    ''' <summary>
    ''' The second run is given first.Folder, so a fresh form starts on the LogData.txt the first
    ''' run wrote and must reload it.
    ''' </summary>
    <Fact>
    Public Sub LogSavesReloadsRestoresAndDeletes()
        Dim first = Harness.Run(Sub(h)
                                    Dim f = h.Form
                                    ' Saving before a letter number is set is refused with a
                                    ' message and writes nothing.
                                    h.Click(f.SimpanLog)
                                    Assert.Equal({"Tulis Nomor Suratnya dulu."}, h.Messages)
                                    LetterTests.FillPdm(f)
                                    f.cewe1.Checked = True
                                    f.cowo2.Checked = True
                                    ' The second click uses the same title, number & " - " &
                                    ' proposed name, so it is refused and the list keeps one
                                    ' entry.
                                    h.Click(f.SimpanLog)
                                    h.Click(f.SimpanLog)
                                    Assert.Equal({"12 - Ani Lestary"}, f.ListLog.Items.Cast(Of String)())
                                    Assert.Equal("Nama LOG sudah ada dalam koleksi.", h.Messages.Last())
                                    ' A log line is pipe-separated: the title, both names, then
                                    ' both NIMs, with the remaining fields after them.
                                    Assert.StartsWith("12 - Ani Lestary|Ani Lestari|Ani Lestary|2101001|2101002|", h.Log("LogData.txt"))
                                End Sub)
        Harness.Run(Sub(h)
                        Dim f = h.Form
                        Assert.Equal({"12 - Ani Lestary"}, f.ListLog.Items.Cast(Of String)())
                        ' Selecting the entry refills the form from the saved line, including
                        ' NoIjazah and all four gender radios.
                        f.ListLog.SelectedIndex = 0
                        Assert.Equal("Ani Lestari", f.nama1.Text)
                        Assert.Equal("IJ-77", f.NoIjazah.Text)
                        Assert.True(f.cewe1.Checked And f.cowo2.Checked)
                        Assert.False(f.cowo1.Checked Or f.cewe2.Checked)
                        ' Deleting removes the entry and empties LogData.txt. A second click with
                        ' nothing selected only warns, so the messages end with the success and
                        ' then the prompt.
                        h.Click(f.ButtonHapusLog)
                        Assert.Empty(f.ListLog.Items)
                        Assert.Equal("", h.Log("LogData.txt"))
                        h.Click(f.ButtonHapusLog)
                        Assert.Equal({"Data LOG berhasil dihapus.", "Pilih LOG yang akan dihapus."}, h.Messages)
                    End Sub, first.Folder)
    End Sub

    <Fact>
    Public Sub ClearEmptiesTheForm()
        Harness.Run(Sub(h)
                        Dim f = h.Form
                        LetterTests.FillPdm(f)
                        f.cowo1.Checked = True
                        h.Click(f.reset)
                        ' Every box listed was filled by FillPdm, so an empty value shows reset
                        ' cleared it.
                        Assert.All({f.nama1, f.nama2, f.npm1, f.npm2, f.nik1, f.nik2, f.Nomor, f.NoIjazah, f.tempatlahir1}, Sub(t) Assert.Equal("", t.Text))
                        Assert.False(f.cowo1.Checked Or f.cbSalahNama.Checked)
                        Assert.Equal("", f.Jenis_Salah.Text)
                    End Sub)
    End Sub

    ''' <summary>
    ''' The backup folder is absent at first, so loading only reports that. Button3 then copies
    ''' LogData.txt into backup, and Button2 restores it after the live file is emptied. Timer ticks
    ''' back up each log only when it changed, reporting LogDataVerval on LabelCadangkan1 and
    ''' LogData on LabelCadangkan2.
    ''' </summary>
    <Fact>
    Public Sub BackupLoadAndTimerBackUpChangedLogs()
        Harness.Run(Sub(h)
                        Dim f = h.Form
                        ' OnTick is protected; reflection runs one tick synchronously instead of
                        ' waiting for the timer interval.
                        Dim tick = Sub() f.Timer1.GetType().GetMethod("OnTick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.Timer1, {EventArgs.Empty})
                        h.Click(f.Button2)
                        Assert.Equal({"Folder 'backup' tidak ditemukan."}, h.Messages)
                        LetterTests.FillPdm(f)
                        h.Click(f.SimpanLog)
                        Dim saved = h.Log("LogData.txt")
                        h.Click(f.Button3)
                        ' Single() fails unless exactly one LogData_*.txt copy exists, so one
                        ' click must write exactly one backup.
                        Dim copy = Directory.GetFiles(Path.Combine(h.Folder, "backup"), "LogData_*.txt").Single()
                        Assert.Equal(saved, File.ReadAllText(copy))
                        File.WriteAllText(Path.Combine(h.Folder, "LogData.txt"), "")
                        h.Click(f.Button2)
                        Assert.Equal(saved, h.Log("LogData.txt"))
                        ' LogData.txt holds one line, so the reloaded list entry is that line with
                        ' its trailing newline trimmed.
                        Assert.Equal({saved.TrimEnd()}, f.ListLog.Items.Cast(Of String)())
                        ' With the backup folder deleted, the first tick is expected to recreate
                        ' it with exactly one copy, of LogData, and report no change for
                        ' LogDataVerval.
                        Directory.Delete(Path.Combine(h.Folder, "backup"), True)
                        tick()
                        Assert.Equal("Tidak ada perubahan pada Data", f.LabelCadangkan1.Text)
                        Assert.StartsWith("Berkas LogData berhasil dicadangkan ke backup", f.LabelCadangkan2.Text)
                        Assert.Single(Directory.GetFiles(Path.Combine(h.Folder, "backup")))
                        ' Nothing changed since the last tick, so no new copy is made and
                        ' LabelCadangkan2 reports no change.
                        tick()
                        Assert.Equal("Tidak ada perubahan pada Data", f.LabelCadangkan2.Text)
                        ' Without LogDataVerval.txt, the next tick's backup of it fails and the
                        ' error is shown on LabelCadangkan1.
                        File.Delete(Path.Combine(h.Folder, "LogDataVerval.txt"))
                        tick()
                        Assert.Equal("Terjadi kesalahan saat mencadangkan berkas LogDataVerval", f.LabelCadangkan1.Text)
                    End Sub)
    End Sub
End Class
