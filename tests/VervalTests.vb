''' <summary>The Verval tab: its form, preview, clear, log and backup.</summary>
Public Class VervalTests
    ''' <summary>
    ''' NPMVerval accepts digits only, with one message for "a". The fourth NPM character picks the
    ''' programme, and for code 4 the NomorIjazah prefix decides, re-resolving when the ijazah
    ''' number changes later. After clear, selecting the saved log entry must bring back both the
    ''' NPM and the programme.
    ''' </summary>
    <Fact>
    Public Sub NpmGuessesTheProgrammeThatTheLogKeeps()
        Harness.Run(Sub(h)
                        Dim f = h.Form
                        Assert.True(h.Key(f.NPMVerval, "a"c))
                        Assert.False(h.Key(f.NPMVerval, "7"c))
                        Assert.Equal({"Hanya Angka yang diperbolehkan."}, h.Messages)
                        f.NPMVerval.Text = "2105001"
                        Assert.Equal("Pendidikan Matematika", f.ProdiVerval.SelectedItem)
                        ' The ijazah number is set before the code-4 NPM, so the programme
                        ' resolves as soon as the NPM is typed.
                        f.NomorIjazah.Text = "PBSID 9"
                        f.NPMVerval.Text = "2104001"
                        Assert.Equal("Pendidikan Bahasa, Sastra Indonesia dan Daerah", f.ProdiVerval.SelectedItem)
                        f.NomorIjazah.Text = "PBSI 9"
                        Assert.Equal("Pendidikan Bahasa dan Sastra Indonesia", f.ProdiVerval.SelectedItem)
                        ' The fourth character of "2199" is "9", which matches no programme.
                        f.NPMVerval.Text = "2199"
                        Assert.Equal("Prodi Tidak Diketahui", f.ProdiVerval.Text)
                        f.NPMVerval.Text = "2107001"
                        f.NomorSuratVerval.Text = "9"
                        f.NamaVerval.Text = "Citra"
                        h.Click(f.LogVerval)
                        ' Clear must reset both the text and the selection of ProdiVerval.
                        h.Click(f.ClearVerval)
                        Assert.Equal("", f.ProdiVerval.Text)
                        Assert.Null(f.ProdiVerval.SelectedItem)
                        f.ListBox1.SelectedIndex = 0
                        Assert.Equal("Pendidikan Bahasa, Sastra Indonesia dan Daerah", f.ProdiVerval.SelectedItem)
                        Assert.Equal("2107001", f.NPMVerval.Text)
                    End Sub)
    End Sub

    ''' <summary>
    ''' Sama1 copies the ijazah number at once, but Update1 stays disabled until Sama2 is ticked
    ''' after IPK1 is filled. Sama3 keeps PeriodeKeluar2 following PeriodeKeluar1 while ticked. Each
    ''' Update box enables the next, and the chosen field fills the change and before boxes.
    ''' Unticking Update1 unticks the later boxes and empties both summaries.
    ''' </summary>
    <Fact>
    Public Sub UpdateChainFillsTheChangeAndBeforeAfterBoxes()
        Harness.Run(Sub(h)
                        Dim f = h.Form
                        f.NomorIjazah.Text = "PBSI 1"
                        f.Sama1.Checked = True
                        Assert.Equal("PBSI 1", f.NomorIjazah2.Text)
                        Assert.False(f.Update1.Enabled)
                        f.IPK1.Text = "3,25"
                        f.Sama2.Checked = True
                        Assert.True(f.Update1.Enabled)
                        f.Sama3.Checked = True
                        ' The period is typed after Sama3 is ticked, and PeriodeKeluar2 still
                        ' follows it.
                        f.PeriodeKeluar1.Text = "2019/2020 Genap"
                        Assert.Equal("2019/2020 Genap", f.PeriodeKeluar2.Text)
                        f.Update1.Checked = True
                        Assert.True(f.Update2.Enabled)
                        f.ComboBoxUpdatePada.SelectedItem = "Periode Keluar"
                        Assert.Equal("=== Perubahan Data ===" & vbCr & "1) Periode Keluar", f.RichTextBox2.Text)
                        Assert.Equal("1) Periode Keluar: 2019/2020 Genap", f.RichTextBoxSemula.Text)
                        f.Update2.Checked = True
                        f.Update3.Checked = True
                        f.Update4.Checked = True
                        ' Each ticked Update box adds one numbered line: item 2 is the ijazah
                        ' number alone, item 3 is prefixed "Nilai IPK", and items 1 and 4 both
                        ' show the period.
                        Assert.Equal("1) Periode Keluar: 2019/2020 Genap" & vbCrLf & "2) PBSI 1" & vbCrLf & "3) Nilai IPK: 3,25" & vbCrLf & "4) Periode Keluar: 2019/2020 Genap", f.RichTextBoxSebenarnya.Text)
                        ' Unticking the first box cascades, so Update4 is cleared and both
                        ' summaries are emptied.
                        f.Update1.Checked = False
                        Assert.False(f.Update4.Checked)
                        Assert.Equal("", f.RichTextBox2.Text)
                        Assert.Equal("", f.RichTextBoxSemula.Text)
                    End Sub)
    End Sub

    ''' <summary>
    ''' Disallowed characters are removed ("3a,5" becomes "3,5") and input past 4 characters is cut
    ''' ("3,456" becomes "3,45"), each case adding one message in that order.
    ''' </summary>
    <Fact>
    Public Sub IpkKeepsDigitsPointsAndCommasUpToFour()
        Harness.Run(Sub(h)
                        h.Form.IPK1.Text = "3a,5"
                        Assert.Equal("3,5", h.Form.IPK1.Text)
                        h.Form.IPK1.Text = "3,456"
                        Assert.Equal("3,45", h.Form.IPK1.Text)
                        Assert.Equal({"Hanya angka, titik (.) dan koma (,) yang diperbolehkan.", "Maksimal hanya 4 karakter yang diperbolehkan."}, h.Messages)
                    End Sub)
    End Sub

    ''' <summary>
    ''' The hint is grey text. Enter and Leave are protected, so reflection raises them: entering
    ''' clears the hint, and leaving with nothing typed puts it back.
    ''' </summary>
    <Fact>
    Public Sub PeriodHintClearsOnEnterAndReturnsWhenLeftEmpty()
        Harness.Run(Sub(h)
                        Dim box = h.Form.PeriodeKeluar1
                        Assert.Equal("contoh: 2019/2020 Genap", box.Text)
                        Assert.Equal(Drawing.Color.Gray, box.ForeColor)
                        box.GetType().GetMethod("OnEnter", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(box, {EventArgs.Empty})
                        Assert.Equal("", box.Text)
                        box.GetType().GetMethod("OnLeave", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(box, {EventArgs.Empty})
                        Assert.Equal("contoh: 2019/2020 Genap", box.Text)
                    End Sub)
    End Sub

    ''' <summary>
    ''' Single() requires exactly one open Form2. NPM code 3 gives the programme line, and no "{{"
    ''' left means every template placeholder was filled.
    ''' </summary>
    <Fact>
    Public Sub PreviewShowsTheFilledVervalLetter()
        Harness.Run(Sub(h)
                        LetterTests.FillVerval(h.Form)
                        h.Form.NPMVerval.Text = "2103001"
                        h.Click(h.Form.Hasilpdfverval)
                        Dim text = Application.OpenForms.OfType(Of Ehehe.Form2)().Single().IsiPdf.Text
                        Assert.Contains("Program Studi: Pendidikan Bahasa Inggris", text)
                        Assert.Contains("2) Nilai IPK: 3,5", text)
                        Assert.Contains("☑ Antar Status", text)
                        Assert.DoesNotContain("{{", text)
                    End Sub)
    End Sub

    <Fact>
    Public Sub ClearEmptiesTheVervalInputs()
        Harness.Run(Sub(h)
                        LetterTests.FillVerval(h.Form)
                        h.Click(h.Form.ClearVerval)
                        Dim f = h.Form
                        ' All of these were filled by FillVerval, so empty text shows ClearVerval
                        ' reset them.
                        Assert.All({f.NomorSuratVerval, f.NamaVerval, f.NPMVerval, f.NomorIjazah, f.NomorIjazah2, f.IPK1, f.IPK2}, Sub(t) Assert.Equal("", t.Text))
                        Assert.False(f.Update1.Checked Or f.Update2.Checked Or f.cbAntarStatus.Checked)
                        Assert.Equal("", f.RichTextBox2.Text)
                    End Sub)
    End Sub

    ''' <summary>
    ''' The first run saves numbers 7 and 8 under the same name, after a refused duplicate of 7, and
    ''' then saves a PDM entry. The second run reloads the Verval list from LogDataVerval.txt and
    ''' restores a selected entry's fields. Deleting drops only that line, and the file must never
    ''' contain the PDM entry's name.
    ''' </summary>
    <Fact>
    Public Sub LogRefusesASecondTitleReloadsAndDeletesOnlyVervalEntries()
        Dim first = Harness.Run(Sub(h)
                                    Dim f = h.Form
                                    h.Click(f.LogVerval)
                                    Assert.Equal({"Tulis Nomor Suratnya dulu."}, h.Messages)
                                    LetterTests.FillVerval(f)
                                    f.cbStatusKeluar.Checked = True
                                    h.Click(f.LogVerval)
                                    h.Click(f.LogVerval)
                                    f.NomorSuratVerval.Text = "8"
                                    h.Click(f.LogVerval)
                                    Assert.Equal({"7 - Budi Santoso", "8 - Budi Santoso"}, f.ListBox1.Items.Cast(Of String)())
                                    Assert.Contains("Nama LOG sudah ada dalam koleksi.", h.Messages)
                                    LetterTests.FillPdm(f)
                                    ' This save goes to LogData.txt, and the next run checks the
                                    ' Verval file stays free of it.
                                    h.Click(f.SimpanLog)
                                End Sub)
        Harness.Run(Sub(h)
                        Dim f = h.Form
                        Assert.Equal({"7 - Budi Santoso", "8 - Budi Santoso"}, f.ListBox1.Items.Cast(Of String)())
                        f.ListBox1.SelectedIndex = 0
                        Assert.Equal("PBSI0012", f.NomorIjazah2.Text)
                        Assert.Equal("3,5", f.IPK2.Text)
                        Assert.True(f.cbStatusKeluar.Checked)
                        h.Click(f.Hapusverval)
                        Assert.Equal({"8 - Budi Santoso"}, f.ListBox1.Items.Cast(Of String)())
                        ' The remaining line starts with its title followed by the letter number
                        ' "8".
                        Assert.StartsWith("8 - Budi Santoso|8|", h.Log("LogDataVerval.txt"))
                        Assert.DoesNotContain("Ani", h.Log("LogDataVerval.txt"))
                        f.ListBox1.ClearSelected()
                        h.Click(f.Hapusverval)
                        Assert.Contains("Pilih LOG yang akan dihapus.", h.Messages)
                    End Sub, first.Folder)
    End Sub

    ''' <summary>
    ''' An empty log is refused for backup, and loading without a backup folder reports it. After
    ''' one save, the backup copy must equal the live file, and loading into an emptied file
    ''' restores the newest copy and asks for a restart.
    ''' </summary>
    <Fact>
    Public Sub BackupCopiesTheLogAndLoadRestoresTheNewest()
        Harness.Run(Sub(h)
                        Dim f = h.Form
                        h.Click(f.ButtonBackup)
                        Assert.Equal({"Berkas LOG kosong. Tidak ada yang bisa dicadangkan."}, h.Messages)
                        h.Click(f.ButtonLoadDataVerval)
                        Assert.Contains("Folder 'backup' tidak ditemukan.", h.Messages)
                        LetterTests.FillVerval(f)
                        h.Click(f.LogVerval)
                        Dim saved = h.Log("LogDataVerval.txt")
                        h.Click(f.ButtonBackup)
                        Dim copy = Directory.GetFiles(Path.Combine(h.Folder, "backup"), "LogDataVerval_*.txt").Single()
                        Assert.Equal(saved, File.ReadAllText(copy))
                        File.WriteAllText(Path.Combine(h.Folder, "LogDataVerval.txt"), "")
                        h.Click(f.ButtonLoadDataVerval)
                        Assert.Equal(saved, h.Log("LogDataVerval.txt"))
                        Assert.Contains("Berkas LogDataVerval telah diperbarui dari cadangan terbaru.Silahkan Restart Aplikasi", h.Messages)
                    End Sub)
    End Sub
End Class
