''' <summary>
''' First-start dialog: OK gives DialogResult.OK with Password holding what was typed, Batal gives
''' Cancel.
''' </summary>
Public Class FormPassword
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Setting DialogResult on the buttons closes a modal ShowDialog with that result without any
    ''' Click handler, and AcceptButton and CancelButton below let Enter and Esc do the same.
    ''' </summary>
    Friend ReadOnly TextBoxPassword As New TextBox() With {.UseSystemPasswordChar = True, .Location = New Point(12, 32), .Width = 260}
    Friend ReadOnly ButtonOK As New Button() With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(116, 64)}
    Friend ReadOnly ButtonBatal As New Button() With {.Text = "Batal", .DialogResult = DialogResult.Cancel, .Location = New Point(197, 64)}

    Public Sub New()
        Text = "Password"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(284, 100)
        MaximizeBox = False
        MinimizeBox = False
        Controls.Add(New Label() With {.Text = "Masukkan password:", .Location = New Point(12, 10), .AutoSize = True})
        Controls.AddRange({TextBoxPassword, ButtonOK, ButtonBatal})
        AcceptButton = ButtonOK
        CancelButton = ButtonBatal
    End Sub

    ''' <summary>
    ''' Gives the text exactly as typed, empty if nothing was entered; nothing here checks or trims
    ''' it, so the caller decides what is acceptable.
    ''' </summary>
    Public ReadOnly Property Password As String
        Get
            Return TextBoxPassword.Text
        End Get
    End Property
End Class
