' Declares the form's designer controls and its shared state: WithEvents control fields, two
' user32 imports with the WM_CLOSE message code, Word and Excel automation handles, OleDb data
' objects, a Form2 reference, file paths and two counters. FindWindow returns a window handle
' (zero when no match), and that handle is the target PostMessage takes for a message such as
' WM_CLOSE. No methods here read or write these fields.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses in this class bind event handlers to these controls, and
    ''' Friend access opens them to the rest of the assembly.
    ''' </summary>
    Friend WithEvents Update1 As CheckBox
    Friend WithEvents RichTextBox2 As RichTextBox
    Friend WithEvents ComboBoxUpdatePada3 As ComboBox
    Friend WithEvents ComboBoxUpdatePada2 As ComboBox
    Friend WithEvents ComboBoxUpdatePada4 As ComboBox
    Friend WithEvents Label49 As Label
    Friend WithEvents Label48 As Label
    Friend WithEvents IPK2 As TextBox
    Friend WithEvents PeriodeKeluar2 As TextBox
    Friend WithEvents NomorIjazah2 As TextBox
    Friend WithEvents Label52 As Label
    Friend WithEvents Panel9 As Panel
    Friend WithEvents Label50 As Label
    Friend WithEvents IPK1 As TextBox
    Friend WithEvents PeriodeKeluar1 As TextBox
    Friend WithEvents Label51 As Label
    Friend WithEvents Panel10 As Panel
    Friend WithEvents Label55 As Label
    Friend WithEvents RichTextBoxSebenarnya As RichTextBox
    Friend WithEvents Label54 As Label
    Friend WithEvents Label53 As Label
    Friend WithEvents RichTextBoxSemula As RichTextBox
    Friend WithEvents Sama3 As CheckBox
    Friend WithEvents Sama2 As CheckBox
    Friend WithEvents Sama1 As CheckBox
    Friend WithEvents Label56 As Label
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents UpdateApp As Button
    Friend WithEvents VersionCheck As Label
    Friend WithEvents DownloadUpdate As Button
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents HitungNIK As Label
    Friend WithEvents Jenis_Salah As Label
    Friend WithEvents cbSalahTanggalLahir As CheckBox

    ' Import fungsi dari user32.dll
    <System.Runtime.InteropServices.DllImport("user32.dll", EntryPoint:="FindWindow", SetLastError:=True)>
    Private Shared Function FindWindow(ByVal className As String, ByVal windowTitle As String) As IntPtr
    End Function
    ''' <summary>
    ''' PostMessage queues the message and returns without waiting; SetLastError lets
    ''' Marshal.GetLastWin32Error report why a False result failed.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("user32.dll", EntryPoint:="PostMessage", SetLastError:=True)>
    Private Shared Function PostMessage(ByVal hWnd As IntPtr, ByVal Msg As UInteger, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As Boolean
    End Function
    ''' <summary>
    ''' 0x10 is the Win32 close request, so the receiving window may still prompt or refuse rather
    ''' than close at once.
    ''' </summary>
    Const WM_CLOSE As UInteger = &H10
    Private wordApp As Microsoft.Office.Interop.Word.Application
    Private wordDoc As Microsoft.Office.Interop.Word.Document
    Private xlApp As Microsoft.Office.Interop.Excel.Application
    Private xlWorkBook As Microsoft.Office.Interop.Excel.Workbook
    Private xlWorkSheet As Microsoft.Office.Interop.Excel.Worksheet
    Private form2Instance As Form2
    Private tempFilePath As String
    Private doc As Microsoft.Office.Interop.Word.Document
    Private originalFilePath As String
    ''' <summary>
    ''' An OleDbDataAdapter fills a DataSet by running its select command over an open or openable
    ''' connection.
    ''' </summary>
    Private conn As OleDb.OleDbConnection
    Private cmd As OleDb.OleDbCommand
    Private da As OleDb.OleDbDataAdapter
    Private ds As DataSet
    ''' <summary>
    ''' Both Integer fields start at 0 until some code assigns them.
    ''' </summary>
    Private nomorUrut As Integer
    Private statusKeluar As Integer

    ''' <summary>
    ''' Unlike the fields above, chk lacks WithEvents, so its events can only be attached with
    ''' AddHandler.
    ''' </summary>
    Private chk As CheckBox

End Class
