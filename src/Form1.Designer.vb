Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.PDMok = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Jenis_Salah = New System.Windows.Forms.Label()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.cbSalahNIK = New System.Windows.Forms.CheckBox()
        Me.cbSalahTanggalLahir = New System.Windows.Forms.CheckBox()
        Me.ComboBoxpilihalasan = New System.Windows.Forms.ComboBox()
        Me.cbSalahTempatLahir = New System.Windows.Forms.CheckBox()
        Me.cbSalahJenisKelamin = New System.Windows.Forms.CheckBox()
        Me.cbSalahNIM = New System.Windows.Forms.CheckBox()
        Me.cbSalahNama = New System.Windows.Forms.CheckBox()
        Me.CheckGender = New System.Windows.Forms.CheckBox()
        Me.CheckNIK = New System.Windows.Forms.CheckBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.LabelCadangkan2 = New System.Windows.Forms.Label()
        Me.nomor3 = New System.Windows.Forms.TextBox()
        Me.nomor2 = New System.Windows.Forms.TextBox()
        Me.CheckLahir = New System.Windows.Forms.CheckBox()
        Me.CheckTempat = New System.Windows.Forms.CheckBox()
        Me.CheckNPM = New System.Windows.Forms.CheckBox()
        Me.CheckNama = New System.Windows.Forms.CheckBox()
        Me.SimpanLog = New System.Windows.Forms.Button()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.NoIjazah = New System.Windows.Forms.TextBox()
        Me.ButtonSave = New System.Windows.Forms.Button()
        Me.namabeda = New System.Windows.Forms.Label()
        Me.reset = New System.Windows.Forms.Button()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.linklabel = New System.Windows.Forms.Label()
        Me.ListLog = New System.Windows.Forms.ListBox()
        Me.ButtonHapusLog = New System.Windows.Forms.Button()
        Me.ButtonCetak = New System.Windows.Forms.Button()
        Me.LabelInfo = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Nomor = New System.Windows.Forms.TextBox()
        Me.simpantanggal = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.HitungNIK = New System.Windows.Forms.Label()
        Me.cewe1 = New System.Windows.Forms.CheckBox()
        Me.cowo1 = New System.Windows.Forms.CheckBox()
        Me.nik1 = New System.Windows.Forms.TextBox()
        Me.ComboBoxProdi1 = New System.Windows.Forms.ComboBox()
        Me.tanggal1 = New System.Windows.Forms.TextBox()
        Me.tempatlahir1 = New System.Windows.Forms.TextBox()
        Me.npm1 = New System.Windows.Forms.TextBox()
        Me.nama1 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lahir = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cewe2 = New System.Windows.Forms.CheckBox()
        Me.cowo2 = New System.Windows.Forms.CheckBox()
        Me.nik2 = New System.Windows.Forms.TextBox()
        Me.ComboBoxProdi2 = New System.Windows.Forms.ComboBox()
        Me.tanggal2 = New System.Windows.Forms.TextBox()
        Me.nama2 = New System.Windows.Forms.TextBox()
        Me.npm2 = New System.Windows.Forms.TextBox()
        Me.tempatlahir2 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.RichTextBoxSebenarnya = New System.Windows.Forms.RichTextBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.RichTextBoxSemula = New System.Windows.Forms.RichTextBox()
        Me.RichTextBox2 = New System.Windows.Forms.RichTextBox()
        Me.Updatekustom = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.ButtonLoadDataVerval = New System.Windows.Forms.Button()
        Me.LabelCadangkan1 = New System.Windows.Forms.Label()
        Me.ButtonBackup = New System.Windows.Forms.Button()
        Me.tglkeluarijazah = New System.Windows.Forms.Label()
        Me.ComboUpdate = New System.Windows.Forms.Label()
        Me.Saveverval = New System.Windows.Forms.Button()
        Me.ClearVerval = New System.Windows.Forms.Button()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.Hapusverval = New System.Windows.Forms.Button()
        Me.CetakVerval = New System.Windows.Forms.Button()
        Me.LogVerval = New System.Windows.Forms.Button()
        Me.Hasilpdfverval = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Sama3 = New System.Windows.Forms.CheckBox()
        Me.Sama2 = New System.Windows.Forms.CheckBox()
        Me.Sama1 = New System.Windows.Forms.CheckBox()
        Me.IPK2 = New System.Windows.Forms.TextBox()
        Me.PeriodeKeluar2 = New System.Windows.Forms.TextBox()
        Me.NomorIjazah2 = New System.Windows.Forms.TextBox()
        Me.ComboBoxUpdatePada4 = New System.Windows.Forms.ComboBox()
        Me.ComboBoxUpdatePada3 = New System.Windows.Forms.ComboBox()
        Me.ComboBoxUpdatePada2 = New System.Windows.Forms.ComboBox()
        Me.Update4 = New System.Windows.Forms.CheckBox()
        Me.Update3 = New System.Windows.Forms.CheckBox()
        Me.Update2 = New System.Windows.Forms.CheckBox()
        Me.Update1 = New System.Windows.Forms.CheckBox()
        Me.ProdiVerval = New System.Windows.Forms.ComboBox()
        Me.ComboBoxUpdatePada = New System.Windows.Forms.ComboBox()
        Me.NomorIjazah = New System.Windows.Forms.TextBox()
        Me.cbStatusKeluar = New System.Windows.Forms.CheckBox()
        Me.NPMVerval = New System.Windows.Forms.TextBox()
        Me.cbAktifKembali = New System.Windows.Forms.CheckBox()
        Me.NamaVerval = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.cbAntarStatus = New System.Windows.Forms.CheckBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.updatepada = New System.Windows.Forms.Label()
        Me.DateTimeTglKeluarIjazah = New System.Windows.Forms.DateTimePicker()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.jenisstatus = New System.Windows.Forms.Label()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.TextNomorIjazah = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.IPK1 = New System.Windows.Forms.TextBox()
        Me.PeriodeKeluar1 = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.ComboBoxROmawi = New System.Windows.Forms.ComboBox()
        Me.NomorSuratVerval = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.simpantanggalverval = New System.Windows.Forms.Label()
        Me.SKTL = New System.Windows.Forms.TabPage()
        Me.pilihcetak = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.PrevSKTL = New System.Windows.Forms.Button()
        Me.NextSKTL = New System.Windows.Forms.Button()
        Me.CheckSemuaSKTL = New System.Windows.Forms.CheckBox()
        Me.UrutNomor = New System.Windows.Forms.TextBox()
        Me.TanggalSidangSKTL = New System.Windows.Forms.TextBox()
        Me.TanggalSuratSKTL = New System.Windows.Forms.TextBox()
        Me.BulanSKTL = New System.Windows.Forms.ComboBox()
        Me.NamaSKTL = New System.Windows.Forms.TextBox()
        Me.downloadfileSKTL = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.NoSuratSKTL = New System.Windows.Forms.TextBox()
        Me.ALAMATSKTL = New System.Windows.Forms.TextBox()
        Me.TTLSKTL = New System.Windows.Forms.TextBox()
        Me.NPMSKTL = New System.Windows.Forms.TextBox()
        Me.refreshlabel = New System.Windows.Forms.Label()
        Me.TextAKreSTKL = New System.Windows.Forms.TextBox()
        Me.ComboSKTLPRODI = New System.Windows.Forms.ComboBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.JUmlahbaris = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.PrintPilihan = New System.Windows.Forms.Button()
        Me.ButtonPrint = New System.Windows.Forms.Button()
        Me.HasilSKTL = New System.Windows.Forms.Button()
        Me.ClearSKTL = New System.Windows.Forms.Button()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.UploadSKTL = New System.Windows.Forms.Button()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.UbahData = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.DownloadUpdate = New System.Windows.Forms.Button()
        Me.VersionCheck = New System.Windows.Forms.Label()
        Me.UpdateApp = New System.Windows.Forms.Button()
        Me.perbaikan = New System.Windows.Forms.TextBox()
        Me.Dataawal = New System.Windows.Forms.TextBox()
        Me.dataawaltext = New System.Windows.Forms.Label()
        Me.ceknpm = New System.Windows.Forms.Label()
        Me.TextBoxKTM = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.LabelMasaBerlaku = New System.Windows.Forms.Label()
        Me.PDMok.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.SKTL.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.SuspendLayout()
        '
        'PDMok
        '
        Me.PDMok.AccessibleName = ""
        Me.PDMok.Controls.Add(Me.TabPage1)
        Me.PDMok.Controls.Add(Me.TabPage2)
        Me.PDMok.Controls.Add(Me.SKTL)
        Me.PDMok.Controls.Add(Me.TabPage3)
        Me.PDMok.Location = New System.Drawing.Point(-2, 0)
        Me.PDMok.Name = "PDMok"
        Me.PDMok.SelectedIndex = 0
        Me.PDMok.Size = New System.Drawing.Size(809, 536)
        Me.PDMok.TabIndex = 76
        Me.PDMok.Tag = ""
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Jenis_Salah)
        Me.TabPage1.Controls.Add(Me.RichTextBox1)
        Me.TabPage1.Controls.Add(Me.cbSalahNIK)
        Me.TabPage1.Controls.Add(Me.cbSalahTanggalLahir)
        Me.TabPage1.Controls.Add(Me.ComboBoxpilihalasan)
        Me.TabPage1.Controls.Add(Me.cbSalahTempatLahir)
        Me.TabPage1.Controls.Add(Me.cbSalahJenisKelamin)
        Me.TabPage1.Controls.Add(Me.cbSalahNIM)
        Me.TabPage1.Controls.Add(Me.cbSalahNama)
        Me.TabPage1.Controls.Add(Me.CheckGender)
        Me.TabPage1.Controls.Add(Me.CheckNIK)
        Me.TabPage1.Controls.Add(Me.Button2)
        Me.TabPage1.Controls.Add(Me.Button3)
        Me.TabPage1.Controls.Add(Me.LabelCadangkan2)
        Me.TabPage1.Controls.Add(Me.nomor3)
        Me.TabPage1.Controls.Add(Me.nomor2)
        Me.TabPage1.Controls.Add(Me.CheckLahir)
        Me.TabPage1.Controls.Add(Me.CheckTempat)
        Me.TabPage1.Controls.Add(Me.CheckNPM)
        Me.TabPage1.Controls.Add(Me.CheckNama)
        Me.TabPage1.Controls.Add(Me.SimpanLog)
        Me.TabPage1.Controls.Add(Me.Label26)
        Me.TabPage1.Controls.Add(Me.Label56)
        Me.TabPage1.Controls.Add(Me.Label25)
        Me.TabPage1.Controls.Add(Me.NoIjazah)
        Me.TabPage1.Controls.Add(Me.ButtonSave)
        Me.TabPage1.Controls.Add(Me.namabeda)
        Me.TabPage1.Controls.Add(Me.reset)
        Me.TabPage1.Controls.Add(Me.ComboBox1)
        Me.TabPage1.Controls.Add(Me.linklabel)
        Me.TabPage1.Controls.Add(Me.ListLog)
        Me.TabPage1.Controls.Add(Me.ButtonHapusLog)
        Me.TabPage1.Controls.Add(Me.ButtonCetak)
        Me.TabPage1.Controls.Add(Me.LabelInfo)
        Me.TabPage1.Controls.Add(Me.Button1)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.DateTimePicker1)
        Me.TabPage1.Controls.Add(Me.Label16)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.Nomor)
        Me.TabPage1.Controls.Add(Me.simpantanggal)
        Me.TabPage1.Controls.Add(Me.Label28)
        Me.TabPage1.Controls.Add(Me.Label31)
        Me.TabPage1.Controls.Add(Me.Label30)
        Me.TabPage1.Controls.Add(Me.Label29)
        Me.TabPage1.Controls.Add(Me.Label27)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.Panel1)
        Me.TabPage1.Controls.Add(Me.Panel2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(801, 510)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "PDM"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Jenis_Salah
        '
        Me.Jenis_Salah.AutoSize = True
        Me.Jenis_Salah.Location = New System.Drawing.Point(115, 347)
        Me.Jenis_Salah.Name = "Jenis_Salah"
        Me.Jenis_Salah.Size = New System.Drawing.Size(59, 13)
        Me.Jenis_Salah.TabIndex = 105
        Me.Jenis_Salah.Text = "Jenis salah"
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Location = New System.Drawing.Point(292, 375)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(280, 123)
        Me.RichTextBox1.TabIndex = 104
        Me.RichTextBox1.Text = ""
        '
        'cbSalahNIK
        '
        Me.cbSalahNIK.AutoSize = True
        Me.cbSalahNIK.Location = New System.Drawing.Point(116, 461)
        Me.cbSalahNIK.Name = "cbSalahNIK"
        Me.cbSalahNIK.Size = New System.Drawing.Size(74, 17)
        Me.cbSalahNIK.TabIndex = 103
        Me.cbSalahNIK.Text = "Salah NIK"
        Me.cbSalahNIK.UseVisualStyleBackColor = True
        '
        'cbSalahTanggalLahir
        '
        Me.cbSalahTanggalLahir.AutoSize = True
        Me.cbSalahTanggalLahir.Location = New System.Drawing.Point(116, 437)
        Me.cbSalahTanggalLahir.Name = "cbSalahTanggalLahir"
        Me.cbSalahTanggalLahir.Size = New System.Drawing.Size(121, 17)
        Me.cbSalahTanggalLahir.TabIndex = 103
        Me.cbSalahTanggalLahir.Text = "Salah Tanggal Lahir"
        Me.cbSalahTanggalLahir.UseVisualStyleBackColor = True
        '
        'ComboBoxpilihalasan
        '
        Me.ComboBoxpilihalasan.AccessibleName = ""
        Me.ComboBoxpilihalasan.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ComboBoxpilihalasan.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxpilihalasan.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ComboBoxpilihalasan.FormattingEnabled = True
        Me.ComboBoxpilihalasan.Location = New System.Drawing.Point(633, 422)
        Me.ComboBoxpilihalasan.Name = "ComboBoxpilihalasan"
        Me.ComboBoxpilihalasan.Size = New System.Drawing.Size(172, 21)
        Me.ComboBoxpilihalasan.TabIndex = 73
        Me.ComboBoxpilihalasan.Visible = False
        '
        'cbSalahTempatLahir
        '
        Me.cbSalahTempatLahir.AutoSize = True
        Me.cbSalahTempatLahir.Location = New System.Drawing.Point(116, 415)
        Me.cbSalahTempatLahir.Name = "cbSalahTempatLahir"
        Me.cbSalahTempatLahir.Size = New System.Drawing.Size(118, 17)
        Me.cbSalahTempatLahir.TabIndex = 103
        Me.cbSalahTempatLahir.Text = "Salah Tempat Lahir"
        Me.cbSalahTempatLahir.UseVisualStyleBackColor = True
        '
        'cbSalahJenisKelamin
        '
        Me.cbSalahJenisKelamin.AutoSize = True
        Me.cbSalahJenisKelamin.Location = New System.Drawing.Point(116, 481)
        Me.cbSalahJenisKelamin.Name = "cbSalahJenisKelamin"
        Me.cbSalahJenisKelamin.Size = New System.Drawing.Size(120, 17)
        Me.cbSalahJenisKelamin.TabIndex = 103
        Me.cbSalahJenisKelamin.Text = "Salah Jenis Kelamin"
        Me.cbSalahJenisKelamin.UseVisualStyleBackColor = True
        '
        'cbSalahNIM
        '
        Me.cbSalahNIM.AutoSize = True
        Me.cbSalahNIM.Location = New System.Drawing.Point(116, 392)
        Me.cbSalahNIM.Name = "cbSalahNIM"
        Me.cbSalahNIM.Size = New System.Drawing.Size(76, 17)
        Me.cbSalahNIM.TabIndex = 103
        Me.cbSalahNIM.Text = "Salah NIM"
        Me.cbSalahNIM.UseVisualStyleBackColor = True
        '
        'cbSalahNama
        '
        Me.cbSalahNama.AutoSize = True
        Me.cbSalahNama.Location = New System.Drawing.Point(116, 371)
        Me.cbSalahNama.Name = "cbSalahNama"
        Me.cbSalahNama.Size = New System.Drawing.Size(84, 17)
        Me.cbSalahNama.TabIndex = 103
        Me.cbSalahNama.Text = "Salah Nama"
        Me.cbSalahNama.UseVisualStyleBackColor = True
        '
        'CheckGender
        '
        Me.CheckGender.AutoSize = True
        Me.CheckGender.Location = New System.Drawing.Point(533, 250)
        Me.CheckGender.Name = "CheckGender"
        Me.CheckGender.Size = New System.Drawing.Size(90, 17)
        Me.CheckGender.TabIndex = 102
        Me.CheckGender.Text = "Jenis Kelamin"
        Me.CheckGender.UseVisualStyleBackColor = True
        '
        'CheckNIK
        '
        Me.CheckNIK.AutoSize = True
        Me.CheckNIK.Location = New System.Drawing.Point(534, 223)
        Me.CheckNIK.Name = "CheckNIK"
        Me.CheckNIK.Size = New System.Drawing.Size(44, 17)
        Me.CheckNIK.TabIndex = 101
        Me.CheckNIK.Text = "NIK"
        Me.CheckNIK.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(640, 284)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(59, 40)
        Me.Button2.TabIndex = 100
        Me.Button2.Text = "Load data"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(640, 335)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(59, 40)
        Me.Button3.TabIndex = 99
        Me.Button3.Text = "Backup File"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'LabelCadangkan2
        '
        Me.LabelCadangkan2.AutoSize = True
        Me.LabelCadangkan2.Location = New System.Drawing.Point(654, 383)
        Me.LabelCadangkan2.Name = "LabelCadangkan2"
        Me.LabelCadangkan2.Size = New System.Drawing.Size(123, 13)
        Me.LabelCadangkan2.TabIndex = 98
        Me.LabelCadangkan2.Text = "Status Auto Backup Log"
        '
        'nomor3
        '
        Me.nomor3.Location = New System.Drawing.Point(95, 52)
        Me.nomor3.Name = "nomor3"
        Me.nomor3.Size = New System.Drawing.Size(100, 20)
        Me.nomor3.TabIndex = 95
        '
        'nomor2
        '
        Me.nomor2.Location = New System.Drawing.Point(94, 28)
        Me.nomor2.Name = "nomor2"
        Me.nomor2.Size = New System.Drawing.Size(100, 20)
        Me.nomor2.TabIndex = 94
        '
        'CheckLahir
        '
        Me.CheckLahir.AutoSize = True
        Me.CheckLahir.Location = New System.Drawing.Point(533, 191)
        Me.CheckLahir.Name = "CheckLahir"
        Me.CheckLahir.Size = New System.Drawing.Size(97, 17)
        Me.CheckLahir.TabIndex = 93
        Me.CheckLahir.Text = "Tanggal Lahir?"
        Me.CheckLahir.UseVisualStyleBackColor = True
        '
        'CheckTempat
        '
        Me.CheckTempat.AutoSize = True
        Me.CheckTempat.Location = New System.Drawing.Point(533, 161)
        Me.CheckTempat.Name = "CheckTempat"
        Me.CheckTempat.Size = New System.Drawing.Size(97, 17)
        Me.CheckTempat.TabIndex = 92
        Me.CheckTempat.Text = "Tempat Lahir ?"
        Me.CheckTempat.UseVisualStyleBackColor = True
        '
        'CheckNPM
        '
        Me.CheckNPM.AutoSize = True
        Me.CheckNPM.Location = New System.Drawing.Point(533, 133)
        Me.CheckNPM.Name = "CheckNPM"
        Me.CheckNPM.Size = New System.Drawing.Size(74, 17)
        Me.CheckNPM.TabIndex = 91
        Me.CheckNPM.Text = "NIM sama"
        Me.CheckNPM.UseVisualStyleBackColor = True
        '
        'CheckNama
        '
        Me.CheckNama.AutoSize = True
        Me.CheckNama.Location = New System.Drawing.Point(533, 103)
        Me.CheckNama.Name = "CheckNama"
        Me.CheckNama.Size = New System.Drawing.Size(84, 17)
        Me.CheckNama.TabIndex = 90
        Me.CheckNama.Text = "Nama Sama"
        Me.CheckNama.UseVisualStyleBackColor = True
        '
        'SimpanLog
        '
        Me.SimpanLog.Location = New System.Drawing.Point(640, 44)
        Me.SimpanLog.Name = "SimpanLog"
        Me.SimpanLog.Size = New System.Drawing.Size(74, 35)
        Me.SimpanLog.TabIndex = 69
        Me.SimpanLog.Text = "SIMPAN LOG"
        Me.SimpanLog.UseVisualStyleBackColor = True
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(528, 70)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(111, 13)
        Me.Label26.TabIndex = 89
        Me.Label26.Text = "Centang jika sama"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(3, 346)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(106, 13)
        Me.Label56.TabIndex = 88
        Me.Label56.Text = "Pilih Kesalahan pada"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(6, 320)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(69, 13)
        Me.Label25.TabIndex = 88
        Me.Label25.Text = "Nomor Ijazah"
        '
        'NoIjazah
        '
        Me.NoIjazah.Location = New System.Drawing.Point(114, 320)
        Me.NoIjazah.Name = "NoIjazah"
        Me.NoIjazah.Size = New System.Drawing.Size(273, 20)
        Me.NoIjazah.TabIndex = 87
        '
        'ButtonSave
        '
        Me.ButtonSave.Image = CType(resources.GetObject("ButtonSave.Image"), System.Drawing.Image)
        Me.ButtonSave.Location = New System.Drawing.Point(534, 284)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(77, 23)
        Me.ButtonSave.TabIndex = 85
        Me.ButtonSave.Text = "Save Docx"
        Me.ButtonSave.UseVisualStyleBackColor = True
        '
        'namabeda
        '
        Me.namabeda.AutoSize = True
        Me.namabeda.Location = New System.Drawing.Point(780, 452)
        Me.namabeda.Name = "namabeda"
        Me.namabeda.Size = New System.Drawing.Size(57, 13)
        Me.namabeda.TabIndex = 83
        Me.namabeda.Text = "Cek Nama"
        Me.namabeda.Visible = False
        '
        'reset
        '
        Me.reset.Location = New System.Drawing.Point(393, 320)
        Me.reset.Name = "reset"
        Me.reset.Size = New System.Drawing.Size(76, 24)
        Me.reset.TabIndex = 82
        Me.reset.Text = "Clear"
        Me.reset.UseVisualStyleBackColor = True
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(451, 10)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(43, 21)
        Me.ComboBox1.TabIndex = 79
        '
        'linklabel
        '
        Me.linklabel.AutoSize = True
        Me.linklabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.linklabel.Location = New System.Drawing.Point(648, 472)
        Me.linklabel.Name = "linklabel"
        Me.linklabel.Size = New System.Drawing.Size(143, 13)
        Me.linklabel.TabIndex = 76
        Me.linklabel.Text = "Xreated By : Contoh-Dev01"
        '
        'ListLog
        '
        Me.ListLog.FormattingEnabled = True
        Me.ListLog.Location = New System.Drawing.Point(640, 85)
        Me.ListLog.Name = "ListLog"
        Me.ListLog.Size = New System.Drawing.Size(142, 186)
        Me.ListLog.TabIndex = 68
        '
        'ButtonHapusLog
        '
        Me.ButtonHapusLog.Location = New System.Drawing.Point(720, 44)
        Me.ButtonHapusLog.Name = "ButtonHapusLog"
        Me.ButtonHapusLog.Size = New System.Drawing.Size(62, 35)
        Me.ButtonHapusLog.TabIndex = 70
        Me.ButtonHapusLog.Text = "HAPUS LOG"
        Me.ButtonHapusLog.UseVisualStyleBackColor = True
        '
        'ButtonCetak
        '
        Me.ButtonCetak.Location = New System.Drawing.Point(705, 330)
        Me.ButtonCetak.Name = "ButtonCetak"
        Me.ButtonCetak.Size = New System.Drawing.Size(77, 45)
        Me.ButtonCetak.TabIndex = 71
        Me.ButtonCetak.Text = "Cetak Langsung"
        Me.ButtonCetak.UseVisualStyleBackColor = True
        '
        'LabelInfo
        '
        Me.LabelInfo.AutoSize = True
        Me.LabelInfo.Location = New System.Drawing.Point(517, 10)
        Me.LabelInfo.Name = "LabelInfo"
        Me.LabelInfo.Size = New System.Drawing.Size(51, 13)
        Me.LabelInfo.TabIndex = 74
        Me.LabelInfo.Text = "LabelInfo"
        Me.LabelInfo.Visible = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(705, 284)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(77, 40)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Tampilkan Hasil"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(272, 13)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(74, 13)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "Tanggal Surat"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.CustomFormat = "dd,mmm,yy"
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker1.Location = New System.Drawing.Point(352, 10)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(96, 20)
        Me.DateTimePicker1.TabIndex = 67
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(461, 359)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(111, 13)
        Me.Label16.TabIndex = 6
        Me.Label16.Text = "Data Pengajuan PDM"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 375)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(84, 13)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "Kesalahan pada"
        '
        'Nomor
        '
        Me.Nomor.Location = New System.Drawing.Point(95, 6)
        Me.Nomor.Name = "Nomor"
        Me.Nomor.Size = New System.Drawing.Size(100, 20)
        Me.Nomor.TabIndex = 72
        '
        'simpantanggal
        '
        Me.simpantanggal.AutoSize = True
        Me.simpantanggal.Location = New System.Drawing.Point(367, 0)
        Me.simpantanggal.Name = "simpantanggal"
        Me.simpantanggal.Size = New System.Drawing.Size(65, 13)
        Me.simpantanggal.TabIndex = 8
        Me.simpantanggal.Text = "dd, mmm, yy"
        Me.simpantanggal.Visible = False
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(16, 52)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(75, 13)
        Me.Label28.TabIndex = 2
        Me.Label28.Text = "Nomor Surat 3"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(201, 9)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(21, 13)
        Me.Label31.TabIndex = 2
        Me.Label31.Text = "SK"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(200, 52)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(58, 13)
        Me.Label30.TabIndex = 2
        Me.Label30.Text = "Pengajuan"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(200, 31)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(30, 13)
        Me.Label29.TabIndex = 2
        Me.Label29.Text = "KTM"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(16, 31)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(75, 13)
        Me.Label27.TabIndex = 2
        Me.Label27.Text = "Nomor Surat 2"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(16, 9)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(75, 13)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Nomor Surat 1"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Honeydew
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label1.Location = New System.Drawing.Point(79, 82)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(26, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Dari"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.PaleGreen
        Me.Label2.Location = New System.Drawing.Point(337, 83)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(44, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Menjadi"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Honeydew
        Me.Panel1.Controls.Add(Me.HitungNIK)
        Me.Panel1.Controls.Add(Me.cewe1)
        Me.Panel1.Controls.Add(Me.cowo1)
        Me.Panel1.Controls.Add(Me.nik1)
        Me.Panel1.Controls.Add(Me.ComboBoxProdi1)
        Me.Panel1.Controls.Add(Me.tanggal1)
        Me.Panel1.Controls.Add(Me.tempatlahir1)
        Me.Panel1.Controls.Add(Me.npm1)
        Me.Panel1.Controls.Add(Me.nama1)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.Label42)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.lahir)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Location = New System.Drawing.Point(6, 78)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(258, 236)
        Me.Panel1.TabIndex = 77
        '
        'HitungNIK
        '
        Me.HitungNIK.AutoSize = True
        Me.HitungNIK.Location = New System.Drawing.Point(56, 170)
        Me.HitungNIK.Name = "HitungNIK"
        Me.HitungNIK.Size = New System.Drawing.Size(10, 13)
        Me.HitungNIK.TabIndex = 80
        Me.HitungNIK.Text = "-"
        '
        'cewe1
        '
        Me.cewe1.AutoSize = True
        Me.cewe1.Location = New System.Drawing.Point(130, 186)
        Me.cewe1.Name = "cewe1"
        Me.cewe1.Size = New System.Drawing.Size(80, 17)
        Me.cewe1.TabIndex = 79
        Me.cewe1.Text = "Perempuan"
        Me.cewe1.UseVisualStyleBackColor = True
        '
        'cowo1
        '
        Me.cowo1.AutoSize = True
        Me.cowo1.Location = New System.Drawing.Point(59, 186)
        Me.cowo1.Name = "cowo1"
        Me.cowo1.Size = New System.Drawing.Size(65, 17)
        Me.cowo1.TabIndex = 78
        Me.cowo1.Text = "Laki-laki"
        Me.cowo1.UseVisualStyleBackColor = True
        '
        'nik1
        '
        Me.nik1.Location = New System.Drawing.Point(57, 145)
        Me.nik1.Name = "nik1"
        Me.nik1.Size = New System.Drawing.Size(195, 20)
        Me.nik1.TabIndex = 77
        '
        'ComboBoxProdi1
        '
        Me.ComboBoxProdi1.FormattingEnabled = True
        Me.ComboBoxProdi1.Location = New System.Drawing.Point(57, 210)
        Me.ComboBoxProdi1.Name = "ComboBoxProdi1"
        Me.ComboBoxProdi1.Size = New System.Drawing.Size(195, 21)
        Me.ComboBoxProdi1.TabIndex = 76
        '
        'tanggal1
        '
        Me.tanggal1.Location = New System.Drawing.Point(57, 113)
        Me.tanggal1.Name = "tanggal1"
        Me.tanggal1.Size = New System.Drawing.Size(195, 20)
        Me.tanggal1.TabIndex = 75
        '
        'tempatlahir1
        '
        Me.tempatlahir1.Location = New System.Drawing.Point(57, 83)
        Me.tempatlahir1.Name = "tempatlahir1"
        Me.tempatlahir1.Size = New System.Drawing.Size(195, 20)
        Me.tempatlahir1.TabIndex = 75
        '
        'npm1
        '
        Me.npm1.Location = New System.Drawing.Point(57, 53)
        Me.npm1.Name = "npm1"
        Me.npm1.Size = New System.Drawing.Size(195, 20)
        Me.npm1.TabIndex = 4
        '
        'nama1
        '
        Me.nama1.Location = New System.Drawing.Point(57, 23)
        Me.nama1.Name = "nama1"
        Me.nama1.Size = New System.Drawing.Size(195, 20)
        Me.nama1.TabIndex = 0
        '
        'Label13
        '
        Me.Label13.AllowDrop = True
        Me.Label13.BackColor = System.Drawing.Color.Honeydew
        Me.Label13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label13.Location = New System.Drawing.Point(3, 141)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(48, 25)
        Me.Label13.TabIndex = 6
        Me.Label13.Text = "NIK"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label42
        '
        Me.Label42.AllowDrop = True
        Me.Label42.BackColor = System.Drawing.Color.Honeydew
        Me.Label42.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label42.Location = New System.Drawing.Point(3, 178)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(48, 31)
        Me.Label42.TabIndex = 6
        Me.Label42.Text = "Gender"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.AllowDrop = True
        Me.Label14.BackColor = System.Drawing.Color.Honeydew
        Me.Label14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label14.Location = New System.Drawing.Point(4, 203)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(48, 31)
        Me.Label14.TabIndex = 6
        Me.Label14.Text = "Prodi"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Honeydew
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label3.Location = New System.Drawing.Point(10, 26)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "NAMA"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Honeydew
        Me.Label5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label5.Location = New System.Drawing.Point(10, 52)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(27, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "NIM"
        '
        'lahir
        '
        Me.lahir.AllowDrop = True
        Me.lahir.BackColor = System.Drawing.Color.Honeydew
        Me.lahir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lahir.Location = New System.Drawing.Point(3, 73)
        Me.lahir.Name = "lahir"
        Me.lahir.Size = New System.Drawing.Size(48, 30)
        Me.lahir.TabIndex = 6
        Me.lahir.Text = "Tempat Lahir"
        Me.lahir.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.AllowDrop = True
        Me.Label10.BackColor = System.Drawing.Color.Honeydew
        Me.Label10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label10.Location = New System.Drawing.Point(4, 107)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(48, 30)
        Me.Label10.TabIndex = 6
        Me.Label10.Text = "Tanggal Lahir"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.PaleGreen
        Me.Panel2.Controls.Add(Me.cewe2)
        Me.Panel2.Controls.Add(Me.cowo2)
        Me.Panel2.Controls.Add(Me.nik2)
        Me.Panel2.Controls.Add(Me.ComboBoxProdi2)
        Me.Panel2.Controls.Add(Me.tanggal2)
        Me.Panel2.Controls.Add(Me.nama2)
        Me.Panel2.Controls.Add(Me.npm2)
        Me.Panel2.Controls.Add(Me.tempatlahir2)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.Label20)
        Me.Panel2.Controls.Add(Me.Label47)
        Me.Panel2.Controls.Add(Me.Label15)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Location = New System.Drawing.Point(271, 78)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(248, 236)
        Me.Panel2.TabIndex = 78
        '
        'cewe2
        '
        Me.cewe2.AutoSize = True
        Me.cewe2.Location = New System.Drawing.Point(137, 186)
        Me.cewe2.Name = "cewe2"
        Me.cewe2.Size = New System.Drawing.Size(80, 17)
        Me.cewe2.TabIndex = 79
        Me.cewe2.Text = "Perempuan"
        Me.cewe2.UseVisualStyleBackColor = True
        '
        'cowo2
        '
        Me.cowo2.AutoSize = True
        Me.cowo2.Location = New System.Drawing.Point(66, 186)
        Me.cowo2.Name = "cowo2"
        Me.cowo2.Size = New System.Drawing.Size(65, 17)
        Me.cowo2.TabIndex = 78
        Me.cowo2.Text = "Laki-laki"
        Me.cowo2.UseVisualStyleBackColor = True
        '
        'nik2
        '
        Me.nik2.BackColor = System.Drawing.Color.White
        Me.nik2.Location = New System.Drawing.Point(57, 145)
        Me.nik2.Name = "nik2"
        Me.nik2.Size = New System.Drawing.Size(188, 20)
        Me.nik2.TabIndex = 77
        '
        'ComboBoxProdi2
        '
        Me.ComboBoxProdi2.FormattingEnabled = True
        Me.ComboBoxProdi2.Location = New System.Drawing.Point(56, 209)
        Me.ComboBoxProdi2.Name = "ComboBoxProdi2"
        Me.ComboBoxProdi2.Size = New System.Drawing.Size(188, 21)
        Me.ComboBoxProdi2.TabIndex = 76
        '
        'tanggal2
        '
        Me.tanggal2.Location = New System.Drawing.Point(57, 113)
        Me.tanggal2.Name = "tanggal2"
        Me.tanggal2.Size = New System.Drawing.Size(188, 20)
        Me.tanggal2.TabIndex = 75
        '
        'nama2
        '
        Me.nama2.Location = New System.Drawing.Point(57, 23)
        Me.nama2.Name = "nama2"
        Me.nama2.Size = New System.Drawing.Size(188, 20)
        Me.nama2.TabIndex = 3
        '
        'npm2
        '
        Me.npm2.Location = New System.Drawing.Point(57, 53)
        Me.npm2.Name = "npm2"
        Me.npm2.Size = New System.Drawing.Size(188, 20)
        Me.npm2.TabIndex = 5
        '
        'tempatlahir2
        '
        Me.tempatlahir2.Location = New System.Drawing.Point(56, 84)
        Me.tempatlahir2.Name = "tempatlahir2"
        Me.tempatlahir2.Size = New System.Drawing.Size(188, 20)
        Me.tempatlahir2.TabIndex = 75
        '
        'Label9
        '
        Me.Label9.AllowDrop = True
        Me.Label9.BackColor = System.Drawing.Color.PaleGreen
        Me.Label9.Location = New System.Drawing.Point(-2, 73)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(59, 31)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "Tempat Lahir"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label20
        '
        Me.Label20.AllowDrop = True
        Me.Label20.BackColor = System.Drawing.Color.PaleGreen
        Me.Label20.Location = New System.Drawing.Point(-1, 141)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(59, 27)
        Me.Label20.TabIndex = 6
        Me.Label20.Text = "NIK"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label47
        '
        Me.Label47.AllowDrop = True
        Me.Label47.BackColor = System.Drawing.Color.PaleGreen
        Me.Label47.Location = New System.Drawing.Point(-1, 182)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(59, 23)
        Me.Label47.TabIndex = 6
        Me.Label47.Text = "Gender"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label15
        '
        Me.Label15.AllowDrop = True
        Me.Label15.BackColor = System.Drawing.Color.PaleGreen
        Me.Label15.Location = New System.Drawing.Point(-2, 208)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(59, 23)
        Me.Label15.TabIndex = 6
        Me.Label15.Text = "Prodi"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.AllowDrop = True
        Me.Label11.BackColor = System.Drawing.Color.PaleGreen
        Me.Label11.Location = New System.Drawing.Point(-2, 107)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(59, 30)
        Me.Label11.TabIndex = 6
        Me.Label11.Text = "Tanggal Lahir"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.PaleGreen
        Me.Label4.Location = New System.Drawing.Point(8, 23)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(38, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "NAMA"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.PaleGreen
        Me.Label6.Location = New System.Drawing.Point(8, 52)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(27, 13)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "NIM"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Label55)
        Me.TabPage2.Controls.Add(Me.RichTextBoxSebenarnya)
        Me.TabPage2.Controls.Add(Me.Label54)
        Me.TabPage2.Controls.Add(Me.Label53)
        Me.TabPage2.Controls.Add(Me.RichTextBoxSemula)
        Me.TabPage2.Controls.Add(Me.RichTextBox2)
        Me.TabPage2.Controls.Add(Me.Updatekustom)
        Me.TabPage2.Controls.Add(Me.Label44)
        Me.TabPage2.Controls.Add(Me.ButtonLoadDataVerval)
        Me.TabPage2.Controls.Add(Me.LabelCadangkan1)
        Me.TabPage2.Controls.Add(Me.ButtonBackup)
        Me.TabPage2.Controls.Add(Me.tglkeluarijazah)
        Me.TabPage2.Controls.Add(Me.ComboUpdate)
        Me.TabPage2.Controls.Add(Me.Saveverval)
        Me.TabPage2.Controls.Add(Me.ClearVerval)
        Me.TabPage2.Controls.Add(Me.ListBox1)
        Me.TabPage2.Controls.Add(Me.Hapusverval)
        Me.TabPage2.Controls.Add(Me.CetakVerval)
        Me.TabPage2.Controls.Add(Me.LogVerval)
        Me.TabPage2.Controls.Add(Me.Hasilpdfverval)
        Me.TabPage2.Controls.Add(Me.Panel3)
        Me.TabPage2.Controls.Add(Me.ComboBoxROmawi)
        Me.TabPage2.Controls.Add(Me.NomorSuratVerval)
        Me.TabPage2.Controls.Add(Me.Label19)
        Me.TabPage2.Controls.Add(Me.Label18)
        Me.TabPage2.Controls.Add(Me.DateTimePicker2)
        Me.TabPage2.Controls.Add(Me.simpantanggalverval)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(801, 510)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Verval"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(516, 297)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(162, 13)
        Me.Label55.TabIndex = 103
        Me.Label55.Text = "Perubahan Data(Lembar ke2 - 3)"
        '
        'RichTextBoxSebenarnya
        '
        Me.RichTextBoxSebenarnya.Location = New System.Drawing.Point(272, 389)
        Me.RichTextBoxSebenarnya.Name = "RichTextBoxSebenarnya"
        Me.RichTextBoxSebenarnya.Size = New System.Drawing.Size(226, 109)
        Me.RichTextBoxSebenarnya.TabIndex = 102
        Me.RichTextBoxSebenarnya.Text = ""
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(280, 376)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(195, 13)
        Me.Label54.TabIndex = 101
        Me.Label54.Text = "Status Keluar Sebenarnya(Lembar ke-1)"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(30, 376)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(173, 13)
        Me.Label53.TabIndex = 101
        Me.Label53.Text = "Status Keluar Semula(Lembar ke-1)"
        '
        'RichTextBoxSemula
        '
        Me.RichTextBoxSemula.Location = New System.Drawing.Point(16, 392)
        Me.RichTextBoxSemula.Name = "RichTextBoxSemula"
        Me.RichTextBoxSemula.Size = New System.Drawing.Size(228, 106)
        Me.RichTextBoxSemula.TabIndex = 100
        Me.RichTextBoxSemula.Text = ""
        '
        'RichTextBox2
        '
        Me.RichTextBox2.Location = New System.Drawing.Point(516, 316)
        Me.RichTextBox2.Name = "RichTextBox2"
        Me.RichTextBox2.Size = New System.Drawing.Size(228, 131)
        Me.RichTextBox2.TabIndex = 99
        Me.RichTextBox2.Text = ""
        '
        'Updatekustom
        '
        Me.Updatekustom.AutoSize = True
        Me.Updatekustom.Location = New System.Drawing.Point(649, 400)
        Me.Updatekustom.Name = "Updatekustom"
        Me.Updatekustom.Size = New System.Drawing.Size(76, 13)
        Me.Updatekustom.TabIndex = 77
        Me.Updatekustom.Text = "Updatekustom"
        Me.Updatekustom.Visible = False
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label44.Location = New System.Drawing.Point(602, 475)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(143, 13)
        Me.Label44.TabIndex = 98
        Me.Label44.Text = "Xreated By : Contoh-Dev01"
        '
        'ButtonLoadDataVerval
        '
        Me.ButtonLoadDataVerval.Location = New System.Drawing.Point(605, 250)
        Me.ButtonLoadDataVerval.Name = "ButtonLoadDataVerval"
        Me.ButtonLoadDataVerval.Size = New System.Drawing.Size(59, 40)
        Me.ButtonLoadDataVerval.TabIndex = 97
        Me.ButtonLoadDataVerval.Text = "Load data"
        Me.ButtonLoadDataVerval.UseVisualStyleBackColor = True
        '
        'LabelCadangkan1
        '
        Me.LabelCadangkan1.AutoSize = True
        Me.LabelCadangkan1.Location = New System.Drawing.Point(516, 452)
        Me.LabelCadangkan1.Name = "LabelCadangkan1"
        Me.LabelCadangkan1.Size = New System.Drawing.Size(123, 13)
        Me.LabelCadangkan1.TabIndex = 96
        Me.LabelCadangkan1.Text = "Status Auto Backup Log"
        '
        'ButtonBackup
        '
        Me.ButtonBackup.Location = New System.Drawing.Point(670, 251)
        Me.ButtonBackup.Name = "ButtonBackup"
        Me.ButtonBackup.Size = New System.Drawing.Size(72, 40)
        Me.ButtonBackup.TabIndex = 95
        Me.ButtonBackup.Text = "Backup File"
        Me.ButtonBackup.UseVisualStyleBackColor = True
        '
        'tglkeluarijazah
        '
        Me.tglkeluarijazah.AutoSize = True
        Me.tglkeluarijazah.Location = New System.Drawing.Point(639, 427)
        Me.tglkeluarijazah.Name = "tglkeluarijazah"
        Me.tglkeluarijazah.Size = New System.Drawing.Size(103, 13)
        Me.tglkeluarijazah.TabIndex = 94
        Me.tglkeluarijazah.Text = "Tanggal kelaur label"
        Me.tglkeluarijazah.Visible = False
        '
        'ComboUpdate
        '
        Me.ComboUpdate.AutoSize = True
        Me.ComboUpdate.Location = New System.Drawing.Point(666, 427)
        Me.ComboUpdate.Name = "ComboUpdate"
        Me.ComboUpdate.Size = New System.Drawing.Size(78, 13)
        Me.ComboUpdate.TabIndex = 94
        Me.ComboUpdate.Text = "Combo Update"
        Me.ComboUpdate.Visible = False
        '
        'Saveverval
        '
        Me.Saveverval.Image = CType(resources.GetObject("Saveverval.Image"), System.Drawing.Image)
        Me.Saveverval.Location = New System.Drawing.Point(519, 251)
        Me.Saveverval.Name = "Saveverval"
        Me.Saveverval.Size = New System.Drawing.Size(75, 23)
        Me.Saveverval.TabIndex = 91
        Me.Saveverval.Text = "Save Docx"
        Me.Saveverval.UseVisualStyleBackColor = True
        '
        'ClearVerval
        '
        Me.ClearVerval.Location = New System.Drawing.Point(516, 180)
        Me.ClearVerval.Name = "ClearVerval"
        Me.ClearVerval.Size = New System.Drawing.Size(75, 56)
        Me.ClearVerval.TabIndex = 90
        Me.ClearVerval.Text = "Clear"
        Me.ClearVerval.UseVisualStyleBackColor = True
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(605, 58)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(137, 186)
        Me.ListBox1.TabIndex = 86
        '
        'Hapusverval
        '
        Me.Hapusverval.Location = New System.Drawing.Point(653, 5)
        Me.Hapusverval.Name = "Hapusverval"
        Me.Hapusverval.Size = New System.Drawing.Size(63, 35)
        Me.Hapusverval.TabIndex = 88
        Me.Hapusverval.Text = "HAPUS LOG"
        Me.Hapusverval.UseVisualStyleBackColor = True
        '
        'CetakVerval
        '
        Me.CetakVerval.Location = New System.Drawing.Point(516, 125)
        Me.CetakVerval.Name = "CetakVerval"
        Me.CetakVerval.Size = New System.Drawing.Size(75, 45)
        Me.CetakVerval.TabIndex = 89
        Me.CetakVerval.Text = "Cetak Langsung"
        Me.CetakVerval.UseVisualStyleBackColor = True
        '
        'LogVerval
        '
        Me.LogVerval.Location = New System.Drawing.Point(579, 6)
        Me.LogVerval.Name = "LogVerval"
        Me.LogVerval.Size = New System.Drawing.Size(68, 35)
        Me.LogVerval.TabIndex = 87
        Me.LogVerval.Text = "SIMPAN LOG"
        Me.LogVerval.UseVisualStyleBackColor = True
        '
        'Hasilpdfverval
        '
        Me.Hasilpdfverval.BackgroundImage = CType(resources.GetObject("Hasilpdfverval.BackgroundImage"), System.Drawing.Image)
        Me.Hasilpdfverval.Location = New System.Drawing.Point(516, 58)
        Me.Hasilpdfverval.Name = "Hasilpdfverval"
        Me.Hasilpdfverval.Size = New System.Drawing.Size(78, 50)
        Me.Hasilpdfverval.TabIndex = 82
        Me.Hasilpdfverval.Text = "Tampilkan Hasil"
        Me.Hasilpdfverval.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel3.Controls.Add(Me.Sama3)
        Me.Panel3.Controls.Add(Me.Sama2)
        Me.Panel3.Controls.Add(Me.Sama1)
        Me.Panel3.Controls.Add(Me.IPK2)
        Me.Panel3.Controls.Add(Me.PeriodeKeluar2)
        Me.Panel3.Controls.Add(Me.NomorIjazah2)
        Me.Panel3.Controls.Add(Me.ComboBoxUpdatePada4)
        Me.Panel3.Controls.Add(Me.ComboBoxUpdatePada3)
        Me.Panel3.Controls.Add(Me.ComboBoxUpdatePada2)
        Me.Panel3.Controls.Add(Me.Update4)
        Me.Panel3.Controls.Add(Me.Update3)
        Me.Panel3.Controls.Add(Me.Update2)
        Me.Panel3.Controls.Add(Me.Update1)
        Me.Panel3.Controls.Add(Me.ProdiVerval)
        Me.Panel3.Controls.Add(Me.ComboBoxUpdatePada)
        Me.Panel3.Controls.Add(Me.NomorIjazah)
        Me.Panel3.Controls.Add(Me.cbStatusKeluar)
        Me.Panel3.Controls.Add(Me.NPMVerval)
        Me.Panel3.Controls.Add(Me.cbAktifKembali)
        Me.Panel3.Controls.Add(Me.NamaVerval)
        Me.Panel3.Controls.Add(Me.Label21)
        Me.Panel3.Controls.Add(Me.Label24)
        Me.Panel3.Controls.Add(Me.cbAntarStatus)
        Me.Panel3.Controls.Add(Me.Label22)
        Me.Panel3.Controls.Add(Me.Label23)
        Me.Panel3.Controls.Add(Me.Label52)
        Me.Panel3.Controls.Add(Me.updatepada)
        Me.Panel3.Controls.Add(Me.DateTimeTglKeluarIjazah)
        Me.Panel3.Controls.Add(Me.Panel8)
        Me.Panel3.Controls.Add(Me.Panel9)
        Me.Panel3.Controls.Add(Me.Panel10)
        Me.Panel3.Location = New System.Drawing.Point(16, 47)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(491, 325)
        Me.Panel3.TabIndex = 81
        '
        'Sama3
        '
        Me.Sama3.AutoSize = True
        Me.Sama3.Location = New System.Drawing.Point(453, 158)
        Me.Sama3.Name = "Sama3"
        Me.Sama3.Size = New System.Drawing.Size(32, 17)
        Me.Sama3.TabIndex = 95
        Me.Sama3.Text = "3"
        Me.Sama3.UseVisualStyleBackColor = True
        '
        'Sama2
        '
        Me.Sama2.AutoSize = True
        Me.Sama2.Location = New System.Drawing.Point(453, 126)
        Me.Sama2.Name = "Sama2"
        Me.Sama2.Size = New System.Drawing.Size(32, 17)
        Me.Sama2.TabIndex = 95
        Me.Sama2.Text = "2"
        Me.Sama2.UseVisualStyleBackColor = True
        '
        'Sama1
        '
        Me.Sama1.AutoSize = True
        Me.Sama1.Location = New System.Drawing.Point(453, 94)
        Me.Sama1.Name = "Sama1"
        Me.Sama1.Size = New System.Drawing.Size(32, 17)
        Me.Sama1.TabIndex = 95
        Me.Sama1.Text = "1"
        Me.Sama1.UseVisualStyleBackColor = True
        '
        'IPK2
        '
        Me.IPK2.Location = New System.Drawing.Point(250, 126)
        Me.IPK2.Name = "IPK2"
        Me.IPK2.Size = New System.Drawing.Size(97, 20)
        Me.IPK2.TabIndex = 92
        '
        'PeriodeKeluar2
        '
        Me.PeriodeKeluar2.Location = New System.Drawing.Point(250, 159)
        Me.PeriodeKeluar2.Name = "PeriodeKeluar2"
        Me.PeriodeKeluar2.Size = New System.Drawing.Size(187, 20)
        Me.PeriodeKeluar2.TabIndex = 92
        '
        'NomorIjazah2
        '
        Me.NomorIjazah2.Location = New System.Drawing.Point(250, 91)
        Me.NomorIjazah2.Name = "NomorIjazah2"
        Me.NomorIjazah2.Size = New System.Drawing.Size(187, 20)
        Me.NomorIjazah2.TabIndex = 91
        '
        'ComboBoxUpdatePada4
        '
        Me.ComboBoxUpdatePada4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxUpdatePada4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ComboBoxUpdatePada4.FormattingEnabled = True
        Me.ComboBoxUpdatePada4.Location = New System.Drawing.Point(267, 297)
        Me.ComboBoxUpdatePada4.Name = "ComboBoxUpdatePada4"
        Me.ComboBoxUpdatePada4.Size = New System.Drawing.Size(209, 21)
        Me.ComboBoxUpdatePada4.TabIndex = 90
        '
        'ComboBoxUpdatePada3
        '
        Me.ComboBoxUpdatePada3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxUpdatePada3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ComboBoxUpdatePada3.FormattingEnabled = True
        Me.ComboBoxUpdatePada3.Location = New System.Drawing.Point(267, 269)
        Me.ComboBoxUpdatePada3.Name = "ComboBoxUpdatePada3"
        Me.ComboBoxUpdatePada3.Size = New System.Drawing.Size(209, 21)
        Me.ComboBoxUpdatePada3.TabIndex = 89
        '
        'ComboBoxUpdatePada2
        '
        Me.ComboBoxUpdatePada2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxUpdatePada2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ComboBoxUpdatePada2.FormattingEnabled = True
        Me.ComboBoxUpdatePada2.Location = New System.Drawing.Point(267, 242)
        Me.ComboBoxUpdatePada2.Name = "ComboBoxUpdatePada2"
        Me.ComboBoxUpdatePada2.Size = New System.Drawing.Size(209, 21)
        Me.ComboBoxUpdatePada2.TabIndex = 88
        '
        'Update4
        '
        Me.Update4.AutoSize = True
        Me.Update4.Location = New System.Drawing.Point(229, 297)
        Me.Update4.Name = "Update4"
        Me.Update4.Size = New System.Drawing.Size(35, 17)
        Me.Update4.TabIndex = 87
        Me.Update4.Text = "4."
        Me.Update4.UseVisualStyleBackColor = True
        '
        'Update3
        '
        Me.Update3.AutoSize = True
        Me.Update3.Location = New System.Drawing.Point(229, 267)
        Me.Update3.Name = "Update3"
        Me.Update3.Size = New System.Drawing.Size(32, 17)
        Me.Update3.TabIndex = 87
        Me.Update3.Text = "3"
        Me.Update3.UseVisualStyleBackColor = True
        '
        'Update2
        '
        Me.Update2.AutoSize = True
        Me.Update2.Location = New System.Drawing.Point(228, 239)
        Me.Update2.Name = "Update2"
        Me.Update2.Size = New System.Drawing.Size(35, 17)
        Me.Update2.TabIndex = 87
        Me.Update2.Text = "2."
        Me.Update2.UseVisualStyleBackColor = True
        '
        'Update1
        '
        Me.Update1.AutoSize = True
        Me.Update1.Location = New System.Drawing.Point(228, 213)
        Me.Update1.Name = "Update1"
        Me.Update1.Size = New System.Drawing.Size(38, 17)
        Me.Update1.TabIndex = 87
        Me.Update1.Text = "1. "
        Me.Update1.UseVisualStyleBackColor = True
        '
        'ProdiVerval
        '
        Me.ProdiVerval.FormattingEnabled = True
        Me.ProdiVerval.Location = New System.Drawing.Point(186, 38)
        Me.ProdiVerval.Name = "ProdiVerval"
        Me.ProdiVerval.Size = New System.Drawing.Size(299, 21)
        Me.ProdiVerval.TabIndex = 76
        '
        'ComboBoxUpdatePada
        '
        Me.ComboBoxUpdatePada.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxUpdatePada.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ComboBoxUpdatePada.FormattingEnabled = True
        Me.ComboBoxUpdatePada.Location = New System.Drawing.Point(267, 214)
        Me.ComboBoxUpdatePada.Name = "ComboBoxUpdatePada"
        Me.ComboBoxUpdatePada.Size = New System.Drawing.Size(209, 21)
        Me.ComboBoxUpdatePada.TabIndex = 76
        '
        'NomorIjazah
        '
        Me.NomorIjazah.Location = New System.Drawing.Point(54, 91)
        Me.NomorIjazah.Name = "NomorIjazah"
        Me.NomorIjazah.Size = New System.Drawing.Size(174, 20)
        Me.NomorIjazah.TabIndex = 4
        '
        'cbStatusKeluar
        '
        Me.cbStatusKeluar.AutoSize = True
        Me.cbStatusKeluar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cbStatusKeluar.Location = New System.Drawing.Point(11, 282)
        Me.cbStatusKeluar.Name = "cbStatusKeluar"
        Me.cbStatusKeluar.Size = New System.Drawing.Size(200, 17)
        Me.cbStatusKeluar.TabIndex = 85
        Me.cbStatusKeluar.Text = "Perubahan Data Detail Status Keluar"
        Me.cbStatusKeluar.UseVisualStyleBackColor = False
        '
        'NPMVerval
        '
        Me.NPMVerval.Location = New System.Drawing.Point(55, 38)
        Me.NPMVerval.Name = "NPMVerval"
        Me.NPMVerval.Size = New System.Drawing.Size(88, 20)
        Me.NPMVerval.TabIndex = 4
        '
        'cbAktifKembali
        '
        Me.cbAktifKembali.AutoSize = True
        Me.cbAktifKembali.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cbAktifKembali.Location = New System.Drawing.Point(11, 259)
        Me.cbAktifKembali.Name = "cbAktifKembali"
        Me.cbAktifKembali.Size = New System.Drawing.Size(123, 17)
        Me.cbAktifKembali.TabIndex = 85
        Me.cbAktifKembali.Text = "Pengaktifan Kembali"
        Me.cbAktifKembali.UseVisualStyleBackColor = False
        '
        'NamaVerval
        '
        Me.NamaVerval.Location = New System.Drawing.Point(55, 10)
        Me.NamaVerval.Name = "NamaVerval"
        Me.NamaVerval.Size = New System.Drawing.Size(268, 20)
        Me.NamaVerval.TabIndex = 0
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Gainsboro
        Me.Label21.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label21.Location = New System.Drawing.Point(8, 13)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(38, 13)
        Me.Label21.TabIndex = 2
        Me.Label21.Text = "NAMA"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Gainsboro
        Me.Label24.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label24.Location = New System.Drawing.Point(149, 41)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(31, 13)
        Me.Label24.TabIndex = 6
        Me.Label24.Text = "Prodi"
        '
        'cbAntarStatus
        '
        Me.cbAntarStatus.AutoSize = True
        Me.cbAntarStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cbAntarStatus.Location = New System.Drawing.Point(11, 235)
        Me.cbAntarStatus.Name = "cbAntarStatus"
        Me.cbAntarStatus.Size = New System.Drawing.Size(139, 17)
        Me.cbAntarStatus.TabIndex = 84
        Me.cbAntarStatus.Text = "Perubahan Antar Status"
        Me.cbAntarStatus.UseVisualStyleBackColor = False
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Gainsboro
        Me.Label22.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label22.Location = New System.Drawing.Point(10, 42)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(27, 13)
        Me.Label22.TabIndex = 6
        Me.Label22.Text = "NIM"
        '
        'Label23
        '
        Me.Label23.AllowDrop = True
        Me.Label23.BackColor = System.Drawing.Color.Gainsboro
        Me.Label23.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label23.Location = New System.Drawing.Point(320, 1)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(48, 40)
        Me.Label23.TabIndex = 6
        Me.Label23.Text = "Tanggal keluar"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label52
        '
        Me.Label52.AllowDrop = True
        Me.Label52.BackColor = System.Drawing.Color.Gainsboro
        Me.Label52.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label52.Location = New System.Drawing.Point(450, 60)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(39, 29)
        Me.Label52.TabIndex = 6
        Me.Label52.Text = "sama?"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'updatepada
        '
        Me.updatepada.AllowDrop = True
        Me.updatepada.BackColor = System.Drawing.Color.Gainsboro
        Me.updatepada.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.updatepada.Location = New System.Drawing.Point(216, 192)
        Me.updatepada.Name = "updatepada"
        Me.updatepada.Size = New System.Drawing.Size(87, 19)
        Me.updatepada.TabIndex = 6
        Me.updatepada.Text = "Update pada"
        Me.updatepada.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DateTimeTglKeluarIjazah
        '
        Me.DateTimeTglKeluarIjazah.CustomFormat = "dd,mmm,yy"
        Me.DateTimeTglKeluarIjazah.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimeTglKeluarIjazah.Location = New System.Drawing.Point(373, 10)
        Me.DateTimeTglKeluarIjazah.Name = "DateTimeTglKeluarIjazah"
        Me.DateTimeTglKeluarIjazah.Size = New System.Drawing.Size(112, 20)
        Me.DateTimeTglKeluarIjazah.TabIndex = 70
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Panel8.Controls.Add(Me.jenisstatus)
        Me.Panel8.Location = New System.Drawing.Point(8, 199)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(203, 119)
        Me.Panel8.TabIndex = 86
        '
        'jenisstatus
        '
        Me.jenisstatus.AutoSize = True
        Me.jenisstatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.jenisstatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.jenisstatus.Location = New System.Drawing.Point(6, 12)
        Me.jenisstatus.Name = "jenisstatus"
        Me.jenisstatus.Size = New System.Drawing.Size(164, 18)
        Me.jenisstatus.TabIndex = 82
        Me.jenisstatus.Text = "Jenis perubahan status:"
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.Silver
        Me.Panel9.Controls.Add(Me.TextNomorIjazah)
        Me.Panel9.Controls.Add(Me.Label50)
        Me.Panel9.Controls.Add(Me.IPK1)
        Me.Panel9.Controls.Add(Me.PeriodeKeluar1)
        Me.Panel9.Controls.Add(Me.Label51)
        Me.Panel9.Controls.Add(Me.Label48)
        Me.Panel9.Location = New System.Drawing.Point(7, 65)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(234, 124)
        Me.Panel9.TabIndex = 93
        '
        'TextNomorIjazah
        '
        Me.TextNomorIjazah.AllowDrop = True
        Me.TextNomorIjazah.BackColor = System.Drawing.Color.Silver
        Me.TextNomorIjazah.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.TextNomorIjazah.Location = New System.Drawing.Point(3, 6)
        Me.TextNomorIjazah.Name = "TextNomorIjazah"
        Me.TextNomorIjazah.Size = New System.Drawing.Size(48, 40)
        Me.TextNomorIjazah.TabIndex = 6
        Me.TextNomorIjazah.Text = "Nomor Seri Ijazah"
        Me.TextNomorIjazah.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label50
        '
        Me.Label50.AllowDrop = True
        Me.Label50.BackColor = System.Drawing.Color.Silver
        Me.Label50.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label50.Location = New System.Drawing.Point(7, 58)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(38, 21)
        Me.Label50.TabIndex = 6
        Me.Label50.Text = "IPK"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'IPK1
        '
        Me.IPK1.Location = New System.Drawing.Point(47, 59)
        Me.IPK1.Name = "IPK1"
        Me.IPK1.Size = New System.Drawing.Size(100, 20)
        Me.IPK1.TabIndex = 92
        '
        'PeriodeKeluar1
        '
        Me.PeriodeKeluar1.Location = New System.Drawing.Point(47, 90)
        Me.PeriodeKeluar1.Name = "PeriodeKeluar1"
        Me.PeriodeKeluar1.Size = New System.Drawing.Size(174, 20)
        Me.PeriodeKeluar1.TabIndex = 92
        '
        'Label51
        '
        Me.Label51.AllowDrop = True
        Me.Label51.BackColor = System.Drawing.Color.Silver
        Me.Label51.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label51.Location = New System.Drawing.Point(3, 83)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(45, 33)
        Me.Label51.TabIndex = 6
        Me.Label51.Text = "Periode Keluar"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label48
        '
        Me.Label48.AllowDrop = True
        Me.Label48.BackColor = System.Drawing.Color.Gainsboro
        Me.Label48.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(57, 0)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(131, 19)
        Me.Label48.TabIndex = 6
        Me.Label48.Text = "Data Asal"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.Silver
        Me.Panel10.Controls.Add(Me.Label49)
        Me.Panel10.Location = New System.Drawing.Point(247, 65)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(202, 124)
        Me.Panel10.TabIndex = 94
        '
        'Label49
        '
        Me.Label49.AllowDrop = True
        Me.Label49.BackColor = System.Drawing.Color.Gainsboro
        Me.Label49.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.Location = New System.Drawing.Point(26, -2)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(147, 22)
        Me.Label49.TabIndex = 6
        Me.Label49.Text = "Data Pengajuan"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ComboBoxROmawi
        '
        Me.ComboBoxROmawi.FormattingEnabled = True
        Me.ComboBoxROmawi.Location = New System.Drawing.Point(442, 10)
        Me.ComboBoxROmawi.Name = "ComboBoxROmawi"
        Me.ComboBoxROmawi.Size = New System.Drawing.Size(43, 21)
        Me.ComboBoxROmawi.TabIndex = 80
        '
        'NomorSuratVerval
        '
        Me.NomorSuratVerval.Location = New System.Drawing.Point(95, 13)
        Me.NomorSuratVerval.Name = "NomorSuratVerval"
        Me.NomorSuratVerval.Size = New System.Drawing.Size(100, 20)
        Me.NomorSuratVerval.TabIndex = 74
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(5, 17)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(66, 13)
        Me.Label19.TabIndex = 73
        Me.Label19.Text = "Nomor Surat"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(260, 13)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(74, 13)
        Me.Label18.TabIndex = 68
        Me.Label18.Text = "Tanggal Surat"
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.CustomFormat = "dd,mmm,yy"
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker2.Location = New System.Drawing.Point(340, 10)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(96, 20)
        Me.DateTimePicker2.TabIndex = 70
        '
        'simpantanggalverval
        '
        Me.simpantanggalverval.AutoSize = True
        Me.simpantanggalverval.Location = New System.Drawing.Point(355, 0)
        Me.simpantanggalverval.Name = "simpantanggalverval"
        Me.simpantanggalverval.Size = New System.Drawing.Size(65, 13)
        Me.simpantanggalverval.TabIndex = 69
        Me.simpantanggalverval.Text = "dd, mmm, yy"
        Me.simpantanggalverval.Visible = False
        '
        'SKTL
        '
        Me.SKTL.Controls.Add(Me.pilihcetak)
        Me.SKTL.Controls.Add(Me.Label45)
        Me.SKTL.Controls.Add(Me.PrevSKTL)
        Me.SKTL.Controls.Add(Me.NextSKTL)
        Me.SKTL.Controls.Add(Me.CheckSemuaSKTL)
        Me.SKTL.Controls.Add(Me.UrutNomor)
        Me.SKTL.Controls.Add(Me.TanggalSidangSKTL)
        Me.SKTL.Controls.Add(Me.TanggalSuratSKTL)
        Me.SKTL.Controls.Add(Me.BulanSKTL)
        Me.SKTL.Controls.Add(Me.NamaSKTL)
        Me.SKTL.Controls.Add(Me.downloadfileSKTL)
        Me.SKTL.Controls.Add(Me.Label41)
        Me.SKTL.Controls.Add(Me.Label46)
        Me.SKTL.Controls.Add(Me.Label43)
        Me.SKTL.Controls.Add(Me.Label39)
        Me.SKTL.Controls.Add(Me.Label38)
        Me.SKTL.Controls.Add(Me.Label37)
        Me.SKTL.Controls.Add(Me.Label36)
        Me.SKTL.Controls.Add(Me.Label34)
        Me.SKTL.Controls.Add(Me.Label33)
        Me.SKTL.Controls.Add(Me.Label35)
        Me.SKTL.Controls.Add(Me.Label32)
        Me.SKTL.Controls.Add(Me.NoSuratSKTL)
        Me.SKTL.Controls.Add(Me.ALAMATSKTL)
        Me.SKTL.Controls.Add(Me.TTLSKTL)
        Me.SKTL.Controls.Add(Me.NPMSKTL)
        Me.SKTL.Controls.Add(Me.refreshlabel)
        Me.SKTL.Controls.Add(Me.TextAKreSTKL)
        Me.SKTL.Controls.Add(Me.ComboSKTLPRODI)
        Me.SKTL.Controls.Add(Me.Panel6)
        Me.SKTL.Controls.Add(Me.Panel7)
        Me.SKTL.Controls.Add(Me.Panel5)
        Me.SKTL.Controls.Add(Me.Panel4)
        Me.SKTL.Location = New System.Drawing.Point(4, 22)
        Me.SKTL.Name = "SKTL"
        Me.SKTL.Padding = New System.Windows.Forms.Padding(3)
        Me.SKTL.Size = New System.Drawing.Size(801, 510)
        Me.SKTL.TabIndex = 2
        Me.SKTL.Text = "SKTL"
        Me.SKTL.UseVisualStyleBackColor = True
        '
        'pilihcetak
        '
        Me.pilihcetak.Location = New System.Drawing.Point(577, 150)
        Me.pilihcetak.Name = "pilihcetak"
        Me.pilihcetak.Size = New System.Drawing.Size(100, 20)
        Me.pilihcetak.TabIndex = 100
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label45.Location = New System.Drawing.Point(613, 485)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(143, 13)
        Me.Label45.TabIndex = 99
        Me.Label45.Text = "Xreated By : Contoh-Dev01"
        '
        'PrevSKTL
        '
        Me.PrevSKTL.Location = New System.Drawing.Point(625, 35)
        Me.PrevSKTL.Name = "PrevSKTL"
        Me.PrevSKTL.Size = New System.Drawing.Size(22, 23)
        Me.PrevSKTL.TabIndex = 95
        Me.PrevSKTL.Text = "-"
        Me.PrevSKTL.UseVisualStyleBackColor = True
        '
        'NextSKTL
        '
        Me.NextSKTL.Location = New System.Drawing.Point(653, 35)
        Me.NextSKTL.Name = "NextSKTL"
        Me.NextSKTL.Size = New System.Drawing.Size(21, 24)
        Me.NextSKTL.TabIndex = 94
        Me.NextSKTL.Text = "+"
        Me.NextSKTL.UseVisualStyleBackColor = True
        '
        'CheckSemuaSKTL
        '
        Me.CheckSemuaSKTL.AutoSize = True
        Me.CheckSemuaSKTL.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CheckSemuaSKTL.Location = New System.Drawing.Point(577, 90)
        Me.CheckSemuaSKTL.Name = "CheckSemuaSKTL"
        Me.CheckSemuaSKTL.Size = New System.Drawing.Size(88, 17)
        Me.CheckSemuaSKTL.TabIndex = 16
        Me.CheckSemuaSKTL.Text = "Cetak semua"
        Me.CheckSemuaSKTL.UseVisualStyleBackColor = False
        '
        'UrutNomor
        '
        Me.UrutNomor.Location = New System.Drawing.Point(577, 38)
        Me.UrutNomor.Name = "UrutNomor"
        Me.UrutNomor.Size = New System.Drawing.Size(41, 20)
        Me.UrutNomor.TabIndex = 15
        '
        'TanggalSidangSKTL
        '
        Me.TanggalSidangSKTL.Location = New System.Drawing.Point(361, 106)
        Me.TanggalSidangSKTL.Name = "TanggalSidangSKTL"
        Me.TanggalSidangSKTL.Size = New System.Drawing.Size(165, 20)
        Me.TanggalSidangSKTL.TabIndex = 13
        '
        'TanggalSuratSKTL
        '
        Me.TanggalSuratSKTL.Location = New System.Drawing.Point(361, 44)
        Me.TanggalSuratSKTL.Name = "TanggalSuratSKTL"
        Me.TanggalSuratSKTL.Size = New System.Drawing.Size(165, 20)
        Me.TanggalSuratSKTL.TabIndex = 12
        '
        'BulanSKTL
        '
        Me.BulanSKTL.FormattingEnabled = True
        Me.BulanSKTL.Location = New System.Drawing.Point(237, 23)
        Me.BulanSKTL.Name = "BulanSKTL"
        Me.BulanSKTL.Size = New System.Drawing.Size(67, 21)
        Me.BulanSKTL.TabIndex = 11
        '
        'NamaSKTL
        '
        Me.NamaSKTL.Location = New System.Drawing.Point(109, 67)
        Me.NamaSKTL.Name = "NamaSKTL"
        Me.NamaSKTL.Size = New System.Drawing.Size(195, 20)
        Me.NamaSKTL.TabIndex = 10
        '
        'downloadfileSKTL
        '
        Me.downloadfileSKTL.AutoSize = True
        Me.downloadfileSKTL.BackColor = System.Drawing.Color.Silver
        Me.downloadfileSKTL.Cursor = System.Windows.Forms.Cursors.Hand
        Me.downloadfileSKTL.ForeColor = System.Drawing.Color.Blue
        Me.downloadfileSKTL.Location = New System.Drawing.Point(410, 236)
        Me.downloadfileSKTL.Name = "downloadfileSKTL"
        Me.downloadfileSKTL.Size = New System.Drawing.Size(65, 13)
        Me.downloadfileSKTL.TabIndex = 9
        Me.downloadfileSKTL.Text = "Unduh disini"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.BackColor = System.Drawing.Color.Silver
        Me.Label41.Location = New System.Drawing.Point(369, 222)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(148, 13)
        Me.Label41.TabIndex = 9
        Me.Label41.Text = "Jika tidak punya file excelnya "
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label46.Location = New System.Drawing.Point(577, 134)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(110, 13)
        Me.Label46.TabIndex = 9
        Me.Label46.Text = "Pilih cetakan cth : 1-3"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label43.Location = New System.Drawing.Point(574, 19)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(73, 13)
        Me.Label43.TabIndex = 9
        Me.Label43.Text = "Urutan Nomor"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label39.Location = New System.Drawing.Point(358, 87)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(82, 13)
        Me.Label39.TabIndex = 9
        Me.Label39.Text = "Tanggal Sidang"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label38.Location = New System.Drawing.Point(358, 19)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(74, 13)
        Me.Label38.TabIndex = 9
        Me.Label38.Text = "Tanggal Surat"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label37.Location = New System.Drawing.Point(38, 173)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(50, 13)
        Me.Label37.TabIndex = 9
        Me.Label37.Text = "ALAMAT"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label36.Location = New System.Drawing.Point(38, 138)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(27, 13)
        Me.Label36.TabIndex = 9
        Me.Label36.Text = "TTL"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label34.Location = New System.Drawing.Point(38, 106)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(31, 13)
        Me.Label34.TabIndex = 9
        Me.Label34.Text = "NPM"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label33.Location = New System.Drawing.Point(37, 70)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(38, 13)
        Me.Label33.TabIndex = 9
        Me.Label33.Text = "NAMA"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label35.Location = New System.Drawing.Point(196, 28)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(34, 13)
        Me.Label35.TabIndex = 9
        Me.Label35.Text = "Bulan"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label32.Location = New System.Drawing.Point(37, 28)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(66, 13)
        Me.Label32.TabIndex = 9
        Me.Label32.Text = "Nomor Surat"
        '
        'NoSuratSKTL
        '
        Me.NoSuratSKTL.Location = New System.Drawing.Point(109, 25)
        Me.NoSuratSKTL.Name = "NoSuratSKTL"
        Me.NoSuratSKTL.Size = New System.Drawing.Size(81, 20)
        Me.NoSuratSKTL.TabIndex = 8
        '
        'ALAMATSKTL
        '
        Me.ALAMATSKTL.Location = New System.Drawing.Point(109, 170)
        Me.ALAMATSKTL.Multiline = True
        Me.ALAMATSKTL.Name = "ALAMATSKTL"
        Me.ALAMATSKTL.Size = New System.Drawing.Size(195, 56)
        Me.ALAMATSKTL.TabIndex = 7
        '
        'TTLSKTL
        '
        Me.TTLSKTL.Location = New System.Drawing.Point(109, 134)
        Me.TTLSKTL.Multiline = True
        Me.TTLSKTL.Name = "TTLSKTL"
        Me.TTLSKTL.Size = New System.Drawing.Size(195, 26)
        Me.TTLSKTL.TabIndex = 7
        '
        'NPMSKTL
        '
        Me.NPMSKTL.Location = New System.Drawing.Point(109, 103)
        Me.NPMSKTL.Name = "NPMSKTL"
        Me.NPMSKTL.Size = New System.Drawing.Size(195, 20)
        Me.NPMSKTL.TabIndex = 7
        '
        'refreshlabel
        '
        Me.refreshlabel.AutoSize = True
        Me.refreshlabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.refreshlabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.refreshlabel.ForeColor = System.Drawing.Color.Blue
        Me.refreshlabel.Location = New System.Drawing.Point(234, 344)
        Me.refreshlabel.Name = "refreshlabel"
        Me.refreshlabel.Size = New System.Drawing.Size(70, 13)
        Me.refreshlabel.TabIndex = 5
        Me.refreshlabel.Text = "Refresh Data"
        '
        'TextAKreSTKL
        '
        Me.TextAKreSTKL.AllowDrop = True
        Me.TextAKreSTKL.Location = New System.Drawing.Point(27, 272)
        Me.TextAKreSTKL.Multiline = True
        Me.TextAKreSTKL.Name = "TextAKreSTKL"
        Me.TextAKreSTKL.Size = New System.Drawing.Size(277, 69)
        Me.TextAKreSTKL.TabIndex = 2
        '
        'ComboSKTLPRODI
        '
        Me.ComboSKTLPRODI.FormattingEnabled = True
        Me.ComboSKTLPRODI.Location = New System.Drawing.Point(27, 232)
        Me.ComboSKTLPRODI.Name = "ComboSKTLPRODI"
        Me.ComboSKTLPRODI.Size = New System.Drawing.Size(277, 21)
        Me.ComboSKTLPRODI.TabIndex = 2
        Me.ComboSKTLPRODI.Text = "Pilih Prodinya"
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel6.Controls.Add(Me.JUmlahbaris)
        Me.Panel6.Controls.Add(Me.Button4)
        Me.Panel6.Controls.Add(Me.PrintPilihan)
        Me.Panel6.Controls.Add(Me.ButtonPrint)
        Me.Panel6.Controls.Add(Me.HasilSKTL)
        Me.Panel6.Controls.Add(Me.ClearSKTL)
        Me.Panel6.Location = New System.Drawing.Point(547, 13)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(158, 345)
        Me.Panel6.TabIndex = 102
        '
        'JUmlahbaris
        '
        Me.JUmlahbaris.AutoSize = True
        Me.JUmlahbaris.Location = New System.Drawing.Point(27, 51)
        Me.JUmlahbaris.Name = "JUmlahbaris"
        Me.JUmlahbaris.Size = New System.Drawing.Size(81, 13)
        Me.JUmlahbaris.TabIndex = 104
        Me.JUmlahbaris.Text = "Jumlah Baris : 0"
        '
        'Button4
        '
        Me.Button4.Image = CType(resources.GetObject("Button4.Image"), System.Drawing.Image)
        Me.Button4.Location = New System.Drawing.Point(46, 313)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(75, 23)
        Me.Button4.TabIndex = 103
        Me.Button4.Text = "Save Docx"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'PrintPilihan
        '
        Me.PrintPilihan.Location = New System.Drawing.Point(43, 163)
        Me.PrintPilihan.Name = "PrintPilihan"
        Me.PrintPilihan.Size = New System.Drawing.Size(75, 23)
        Me.PrintPilihan.TabIndex = 101
        Me.PrintPilihan.Text = "Print"
        Me.PrintPilihan.UseVisualStyleBackColor = True
        '
        'ButtonPrint
        '
        Me.ButtonPrint.Location = New System.Drawing.Point(43, 96)
        Me.ButtonPrint.Name = "ButtonPrint"
        Me.ButtonPrint.Size = New System.Drawing.Size(75, 23)
        Me.ButtonPrint.TabIndex = 93
        Me.ButtonPrint.Text = "Print"
        Me.ButtonPrint.UseVisualStyleBackColor = True
        '
        'HasilSKTL
        '
        Me.HasilSKTL.BackgroundImage = CType(resources.GetObject("HasilSKTL.BackgroundImage"), System.Drawing.Image)
        Me.HasilSKTL.Location = New System.Drawing.Point(35, 199)
        Me.HasilSKTL.Name = "HasilSKTL"
        Me.HasilSKTL.Size = New System.Drawing.Size(99, 58)
        Me.HasilSKTL.TabIndex = 91
        Me.HasilSKTL.Text = "Tampilkan Hasil"
        Me.HasilSKTL.UseVisualStyleBackColor = True
        '
        'ClearSKTL
        '
        Me.ClearSKTL.Location = New System.Drawing.Point(35, 263)
        Me.ClearSKTL.Name = "ClearSKTL"
        Me.ClearSKTL.Size = New System.Drawing.Size(99, 44)
        Me.ClearSKTL.TabIndex = 92
        Me.ClearSKTL.Text = "Clear"
        Me.ClearSKTL.UseVisualStyleBackColor = True
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.Silver
        Me.Panel7.Controls.Add(Me.UploadSKTL)
        Me.Panel7.Controls.Add(Me.Label40)
        Me.Panel7.Location = New System.Drawing.Point(339, 153)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(202, 117)
        Me.Panel7.TabIndex = 102
        '
        'UploadSKTL
        '
        Me.UploadSKTL.Location = New System.Drawing.Point(43, 37)
        Me.UploadSKTL.Name = "UploadSKTL"
        Me.UploadSKTL.Size = New System.Drawing.Size(115, 23)
        Me.UploadSKTL.TabIndex = 14
        Me.UploadSKTL.Text = "Upload File .xlsx"
        Me.UploadSKTL.UseVisualStyleBackColor = True
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.Color.Silver
        Me.Label40.Location = New System.Drawing.Point(54, 20)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(89, 13)
        Me.Label40.TabIndex = 9
        Me.Label40.Text = "Upload File Excel"
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel5.Location = New System.Drawing.Point(339, 13)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(202, 134)
        Me.Panel5.TabIndex = 102
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel4.Controls.Add(Me.UbahData)
        Me.Panel4.Location = New System.Drawing.Point(10, 13)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(323, 361)
        Me.Panel4.TabIndex = 102
        '
        'UbahData
        '
        Me.UbahData.AutoSize = True
        Me.UbahData.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.UbahData.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UbahData.ForeColor = System.Drawing.Color.Blue
        Me.UbahData.Location = New System.Drawing.Point(38, 332)
        Me.UbahData.Name = "UbahData"
        Me.UbahData.Size = New System.Drawing.Size(59, 13)
        Me.UbahData.TabIndex = 6
        Me.UbahData.Text = "Ubah Data"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.TextBox1)
        Me.TabPage3.Controls.Add(Me.DownloadUpdate)
        Me.TabPage3.Controls.Add(Me.VersionCheck)
        Me.TabPage3.Controls.Add(Me.UpdateApp)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(801, 510)
        Me.TabPage3.TabIndex = 3
        Me.TabPage3.Text = "Update"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(116, 186)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox1.Size = New System.Drawing.Size(374, 283)
        Me.TextBox1.TabIndex = 3
        '
        'DownloadUpdate
        '
        Me.DownloadUpdate.Location = New System.Drawing.Point(338, 109)
        Me.DownloadUpdate.Name = "DownloadUpdate"
        Me.DownloadUpdate.Size = New System.Drawing.Size(110, 49)
        Me.DownloadUpdate.TabIndex = 2
        Me.DownloadUpdate.Text = "Download Update"
        Me.DownloadUpdate.UseVisualStyleBackColor = True
        '
        'VersionCheck
        '
        Me.VersionCheck.AutoSize = True
        Me.VersionCheck.Font = New System.Drawing.Font("Arial Rounded MT Bold", 14.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VersionCheck.Location = New System.Drawing.Point(21, 49)
        Me.VersionCheck.Name = "VersionCheck"
        Me.VersionCheck.Size = New System.Drawing.Size(373, 22)
        Me.VersionCheck.TabIndex = 1
        Me.VersionCheck.Text = "Silahkan klik tombol Update dibawah ini"
        Me.VersionCheck.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'UpdateApp
        '
        Me.UpdateApp.Location = New System.Drawing.Point(177, 109)
        Me.UpdateApp.Name = "UpdateApp"
        Me.UpdateApp.Size = New System.Drawing.Size(111, 49)
        Me.UpdateApp.TabIndex = 0
        Me.UpdateApp.Text = "Periksa Update"
        Me.UpdateApp.UseVisualStyleBackColor = True
        '
        'perbaikan
        '
        Me.perbaikan.Location = New System.Drawing.Point(785, 413)
        Me.perbaikan.Name = "perbaikan"
        Me.perbaikan.Size = New System.Drawing.Size(213, 20)
        Me.perbaikan.TabIndex = 81
        '
        'Dataawal
        '
        Me.Dataawal.Location = New System.Drawing.Point(742, 471)
        Me.Dataawal.Name = "Dataawal"
        Me.Dataawal.Size = New System.Drawing.Size(183, 20)
        Me.Dataawal.TabIndex = 81
        '
        'dataawaltext
        '
        Me.dataawaltext.AutoSize = True
        Me.dataawaltext.Location = New System.Drawing.Point(752, 353)
        Me.dataawaltext.Name = "dataawaltext"
        Me.dataawaltext.Size = New System.Drawing.Size(105, 13)
        Me.dataawaltext.TabIndex = 86
        Me.dataawaltext.Text = "Data awal perbaikan"
        Me.dataawaltext.Visible = False
        '
        'ceknpm
        '
        Me.ceknpm.AutoSize = True
        Me.ceknpm.Location = New System.Drawing.Point(782, 384)
        Me.ceknpm.Name = "ceknpm"
        Me.ceknpm.Size = New System.Drawing.Size(49, 13)
        Me.ceknpm.TabIndex = 83
        Me.ceknpm.Text = "Cek NIM"
        '
        'TextBoxKTM
        '
        Me.TextBoxKTM.Location = New System.Drawing.Point(776, 439)
        Me.TextBoxKTM.Name = "TextBoxKTM"
        Me.TextBoxKTM.Size = New System.Drawing.Size(118, 20)
        Me.TextBoxKTM.TabIndex = 80
        Me.TextBoxKTM.Visible = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(773, 368)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(90, 13)
        Me.Label17.TabIndex = 6
        Me.Label17.Text = "Usulan perbaikan"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 600000
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'LabelMasaBerlaku
        '
        Me.LabelMasaBerlaku.AutoSize = True
        Me.LabelMasaBerlaku.Location = New System.Drawing.Point(48, 429)
        Me.LabelMasaBerlaku.Name = "LabelMasaBerlaku"
        Me.LabelMasaBerlaku.Size = New System.Drawing.Size(45, 13)
        Me.LabelMasaBerlaku.TabIndex = 84
        Me.LabelMasaBerlaku.Text = "Label18"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(801, 519)
        Me.Controls.Add(Me.PDMok)
        Me.Controls.Add(Me.LabelMasaBerlaku)
        Me.Controls.Add(Me.perbaikan)
        Me.Controls.Add(Me.TextBoxKTM)
        Me.Controls.Add(Me.Dataawal)
        Me.Controls.Add(Me.ceknpm)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.dataawaltext)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form1"
        Me.Text = "PDM & Verval V2.3"
        Me.PDMok.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.SKTL.ResumeLayout(False)
        Me.SKTL.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
