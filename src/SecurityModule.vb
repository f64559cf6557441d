' Wraps Windows DPAPI with CurrentUser scope, turning strings into Base64 ciphertext and back, so
' only the same Windows user can decrypt the settings file.
Imports System.Security.Cryptography
Imports System.Text
Imports Microsoft.Win32
Module SecurityModule
    Public Function EncryptString(input As String) As String
        Dim data = Encoding.UTF8.GetBytes(input)
        Dim encrypted = ProtectedData.Protect(data, Nothing, DataProtectionScope.CurrentUser)
        Return Convert.ToBase64String(encrypted)
    End Function

    Public Function DecryptString(encryptedText As String) As String
        Try
            Dim data = Convert.FromBase64String(encryptedText)
            Dim decrypted = ProtectedData.Unprotect(data, Nothing, DataProtectionScope.CurrentUser)
            Return Encoding.UTF8.GetString(decrypted)
        Catch
            ' Invalid Base64 or data this user cannot unprotect yields Nothing instead of an
            ' exception.
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Unlike Program's version, this neither trims nor reports errors, and a missing value ends in
    ''' an empty string.
    ''' </summary>
    Public Function GetMachineGuid() As String
        Try
            Using key = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Cryptography")
                If key IsNot Nothing Then
                    Return key.GetValue("MachineGuid").ToString()
                End If
            End Using
        Catch ex As Exception
        End Try
        Return ""
    End Function
End Module
