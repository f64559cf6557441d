' Gates the start of Form1 behind a one-time password check that is tied to this machine. On the
' first run there is no settings file under local application data, so it shows FormPassword and
' compares the trimmed entry with the expected password. It then stores the password joined with
' the registry MachineGuid, encrypted through SecurityModule. On later runs it decrypts that file
' and requires both stored fields to match the expected password and the current machine GUID. A
' missing GUID, a cancelled dialog or any mismatch ends the process with exit code 0 before
' Application.Run.
Imports System.Windows
Imports System.IO
Imports System.Security
Module Program
    ' Nama file pengaturan
    Private passwordFilePath As String = Path.Combine(
        Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "myapp_settings.dat")

    Private expectedPassword As String = "CHANGE_ME_PASSWORD"
    ''' <summary>
    ''' Initialized with the module before Main runs, so a registry failure shows GetMachineGuid's
    ''' message box before Main's empty check exits.
    ''' </summary>
    Private machineId As String = GetMachineGuid()

    <STAThread>
    Sub Main()
        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)

        ' Cek Machine ID
        If String.IsNullOrEmpty(machineId) Then
            MessageBox.Show("Gagal mendapatkan Machine GUID. Aplikasi dihentikan.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Environment.Exit(0)
        End If

        ' Cek apakah file password tersimpan
        If Not File.Exists(passwordFilePath) Then
            ' Pertama kali: minta password dari user
            Dim passwordForm As New FormPassword()
            If passwordForm.ShowDialog() = DialogResult.OK Then
                Dim inputPassword = passwordForm.Password.Trim()

                If inputPassword <> expectedPassword Then
                    MessageBox.Show("Password salah. Aplikasi akan ditutup.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Environment.Exit(0)
                Else
                    ' Simpan password + machine ID terenkripsi
                    Dim combined = expectedPassword & "|" & machineId
                    Dim encrypted = EncryptString(combined)
                    File.WriteAllText(passwordFilePath, encrypted)
                End If
            Else
                Environment.Exit(0) ' Dialog dibatalkan
            End If
        Else
            ' File sudah ada, verifikasi isinya
            Dim encrypted = File.ReadAllText(passwordFilePath)
            Dim decrypted = DecryptString(encrypted)

            ' DecryptString returns Nothing for invalid Base64 or for data protected by another
            ' Windows user, and that result fails this check.
            If String.IsNullOrEmpty(decrypted) OrElse Not decrypted.Contains("|") Then
                MessageBox.Show("Data rusak atau tidak valid.", "Gagal", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Environment.Exit(0)
            End If

            Dim parts = decrypted.Split("|"c)
            Dim savedPassword = parts(0).Trim()
            Dim savedMachineId = parts(1).Trim()

            ' A Windows reinstall or a settings file copied from another machine gives a different
            ' MachineGuid, so the stored id no longer matches.
            If savedPassword <> expectedPassword OrElse savedMachineId <> machineId Then
                MessageBox.Show("Perangkat berbeda atau Windows diinstal ulang. Akses ditolak.", "Gagal", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Environment.Exit(0)
            End If
        End If

        ' Jika semua valid, jalankan aplikasi
        Application.Run(New Form1())
    End Sub

    ' Ambil Machine GUID
    Public Function GetMachineGuid() As String
        ' Returns the trimmed MachineGuid value. It returns an empty string when the key or value
        ' is absent or reading throws, and Main treats that empty string as fatal.
        Try
            Using key = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Cryptography", False)
                If key IsNot Nothing Then
                    Dim value = key.GetValue("MachineGuid")
                    If value IsNot Nothing Then
                        Return value.ToString().Trim()
                    End If
                End If
            End Using
        Catch ex As Exception
            MessageBox.Show("Gagal membaca Machine GUID: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return String.Empty
    End Function

    ' Enkripsi sederhana
    Public Function EncryptString(input As String) As String
        Return SecurityModule.EncryptString(input)
    End Function

    Public Function DecryptString(input As String) As String
        Return SecurityModule.DecryptString(input)
    End Function
End Module
