''' <summary>The SKTL tab's programme and accreditation from the Access table, range print, Ubah Data and the links.</summary>
Public Class SktlTests
    ''' <summary>
    ''' NPMSKTL's digits pick the programme, and the programme's row in the table gives the
    ''' accreditation. "99" is unknown and shows "-". Code "04" is split by the leading digits: "22"
    ''' gives one programme and "14" the other. Choosing a programme in the combo looks it up as
    ''' well.
    ''' </summary>
    <Fact>
    Public Sub NpmAndChoiceLookUpTheAccreditation()
        Harness.Run(Sub(h)
                        Dim f = h.Form
                        ' The letter key is refused, producing the single message asserted at the
                        ' end of this run.
                        Assert.True(h.Key(f.NPMSKTL, "x"c))
                        f.NPMSKTL.Text = "2199123"
                        Assert.Equal("Prodi Tidak Diketahui", f.ComboSKTLPRODI.Text)
                        Assert.Equal("-", f.TextAKreSTKL.Text)
                        f.NPMSKTL.Text = "2101123"
                        Assert.Equal("Bimbingan dan Konseling", f.ComboSKTLPRODI.Text)
                        Assert.Equal("Unggul", f.TextAKreSTKL.Text)
                        f.NPMSKTL.Text = "2204123"
                        Assert.Equal("Pendidikan Bahasa dan Sastra Indonesia", f.ComboSKTLPRODI.Text)
                        ' The accreditation text can span two lines, the grade and then a decree
                        ' line joined with Environment.NewLine.
                        Assert.Equal("A" & Environment.NewLine & "(SK BAN-PT No. 1234/SK/BAN-PT/Akred/S/2020)", f.TextAKreSTKL.Text)
                        f.NPMSKTL.Text = "1404123"
                        Assert.Equal("Pendidikan Bahasa, Sastra Indonesia dan Daerah", f.ComboSKTLPRODI.Text)
                        Assert.Equal("Baik", f.TextAKreSTKL.Text)
                        ' Choosing directly from the combo updates the accreditation without any
                        ' NPM change.
                        f.ComboSKTLPRODI.SelectedItem = "Administrasi Pendidikan"
                        Assert.Equal("Baik Sekali", f.TextAKreSTKL.Text)
                        Assert.Equal({"Hanya angka diizinkan."}, h.Messages)
                    End Sub)
    End Sub

    ''' <summary>
    ''' The table is edited on disk after the form has loaded. The refreshed combo must then hold 8
    ''' programmes, the original 7 plus the inserted one, and the changed accreditation, with no
    ''' message.
    ''' </summary>
    <Fact>
    Public Sub RefreshDataReopensAndReloadsAChangedTable()
        Harness.Run(Sub(h)
                        Dim f = h.Form
                        f.ComboSKTLPRODI.SelectedItem = "Pendidikan Matematika"
                        ' The test edits the .accdb file with the sqlite3 command: one UPDATE
                        ' changes a programme's accreditation and one INSERT adds a new programme.
                        Harness.RunCommand(New ProcessStartInfo("sqlite3", "SKTL/DataAkreProdi.accdb ""UPDATE TabelAkreProdi SET Field2 = 'Baik Sekali' WHERE Field1 = 'Pendidikan Matematika'; INSERT INTO TabelAkreProdi VALUES ('Pendidikan Fisika', 'Baik')""") With {.UseShellExecute = False})
                        h.Click(f.refreshlabel)
                        Assert.Equal(8, f.ComboSKTLPRODI.Items.Count)
                        Assert.Equal("Data telah diperbaharui", f.refreshlabel.Text)
                        f.ComboSKTLPRODI.SelectedItem = "Pendidikan Matematika"
                        Assert.Equal("Baik Sekali", f.TextAKreSTKL.Text)
                        Assert.Empty(h.Messages)
                    End Sub)
    End Sub

    ''' <summary>
    ''' The free-text range must use a dash: "2 sampai 3" is rejected with a message. With three
    ''' uploaded names, "3-4" is expected to print two pages, the second and third names. Afterwards
    ''' PrevSKTL shows number 3 with the second name.
    ''' </summary>
    <Fact>
    Public Sub PrintPilihanPrintsTheRangeAndRefusesAWrongOne()
        Dim h = Harness.Run(Sub(x)
                                LetterTests.Upload(x, "ani", "budi", "citra")
                                x.Form.pilihcetak.Text = "2 sampai 3"
                                x.Click(x.Form.PrintPilihan)
                                Assert.Equal({"Format salah contohnya 1-3"}, x.Messages)
                                x.Form.pilihcetak.Text = "3-4"
                                x.Click(x.Form.PrintPilihan)
                                x.Click(x.Form.PrevSKTL)
                                Assert.Equal("3", x.Form.UrutNomor.Text)
                                Assert.Equal("BUDI", x.Form.NamaSKTL.Text)
                            End Sub)
        Dim pages = Printed(h.Folder)
        Assert.Equal(2, pages.Length)
        Assert.Contains("Nama: BUDI", pages(0))
        Assert.Contains("Nama: CITRA", pages(1))
    End Sub

    ''' <summary>
    ''' With the database file deleted before start, the combo stays empty and an NPM lookup shows
    ''' the reopen message; Distinct allows that message to have been raised more than once.
    ''' </summary>
    <Fact>
    Public Sub MissingDatabaseFailsAtOpenAndTheLookupSaysSo()
        Dim h = Harness.Run(Sub(x)
                                Assert.Empty(x.Form.ComboSKTLPRODI.Items)
                                x.Form.NPMSKTL.Text = "2101123"
                            End Sub, prepare:=Sub(dir) File.Delete(Path.Combine(dir, "SKTL", "DataAkreProdi.accdb")))
        Assert.Equal({"Data dalam database telah diubah silahkan tutup dan buka kembali aplikasi ini."}, h.Messages.Distinct())
    End Sub

    ''' <summary>
    ''' A copy of /bin/sleep named MSACCESS is started for 60 seconds, so a process of that name is
    ''' running. Clicking UbahData must end it within 5 seconds and open exactly one path.
    ''' </summary>
    <Fact>
    Public Sub UbahDataEndsRunningAccessAndOpensTheDatabase()
        Harness.Run(Sub(h)
                        Dim access = Path.Combine(h.Folder, "MSACCESS")
                        Harness.RunCommand(New ProcessStartInfo("cp", $"/bin/sleep ""{access}""") With {.UseShellExecute = False})
                        Dim running As Object = Harness.StartCommand(New ProcessStartInfo(access, "60") With {.UseShellExecute = False})
                        Try
                            Dim opened = h.Opened(Sub() h.Click(h.Form.UbahData), 1)
                            Assert.True(running.WaitForExit(5000))
                            ' On a Unix file system the backslash path is not rooted, so
                            ' Path.Combine appends it to the run folder.
                            Assert.Equal({Path.Combine(h.Folder, "C:\Waduh\SKTL\DataAkreProdi.accdb")}, opened)
                        Finally
                            ' Kill runs only if the process is still alive, so a failed assertion
                            ' does not leave the sleep running.
                            If Not running.HasExited Then running.Kill()
                        End Try
                    End Sub)
    End Sub

    <Fact>
    Public Sub LinksOpenInTheBrowser()
        Harness.Run(Sub(h)
                        Dim f = h.Form
                        Dim opened = h.Opened(Sub()
                                                  h.Click(f.linklabel)
                                                  h.Click(f.Label44)
                                                  h.Click(f.downloadfileSKTL)
                                              End Sub, 3)
                        Dim urls = {"https://store.example/developer/example-dev", "https://play.google.com/store/apps/developer?id=Sample+Developer",
                                    "https://drive.google.com/drive/folders/EXAMPLE_FOLDER_ID?usp=sharing"}
                        ' Both lists are sorted, so only the set of three opened links is checked,
                        ' not their order.
                        Assert.Equal(urls.OrderBy(Function(u) u), opened.OrderBy(Function(u) u))
                        Assert.Empty(h.Messages)
                    End Sub)
    End Sub
End Class
