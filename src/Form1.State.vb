' Holds the form's per-instance state: lists, strings and flags, plus its construction and
' disposal. The constructor only runs InitializeComponent, and Dispose releases the components
' container before handing off to the base form.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form
    Private tempFilePaths As New List(Of String)()  ' Menyimpan jalur file sementara
    Private logData As New List(Of LogEntry)()
    Private logData2 As New List(Of LogEntry2)()
    Private gender2 As String = ""
    Private gender1 As String = ""
    Private dataAwalGlobal As String = ""
    Private usulanGlobal As String = ""
    Private semulaGlobal As String = ""
    Private sebenarnyaGlobal As String = ""
    Private isUploadInProgress As Boolean = False
    Private previousLogData1 As String = ""
    Private previousLogData2 As String = ""
    Private excelUploaded As Boolean = False ' Flag to indicate whether an Excel file has been uploaded
    Public dataAwalListGlobal As New List(Of String)
    Public usulanListGlobal As New List(Of String)
    Private hasilUpdateData As String = ""
    ''' <summary>
    ''' In VB the number is the upper bound, so semula and sebenarnya each hold four elements,
    ''' indices 0 to 3.
    ''' </summary>
    Dim semula(3) As String
    Dim sebenarnya(3) As String
    Dim StatusKeluarSemula1 As String = ""
    Dim StatusKeluarBenar1 As String = ""
    Dim StatusKeluarSemula2 As String = ""
    Dim StatusKeluarBenar2 As String = ""
    Public Sub New()
        InitializeComponent()
    End Sub
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The components container is released only on an explicit Dispose call (disposing
            ' True), and only when it exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sitting in Finally, the base Dispose still runs even if components.Dispose throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
