Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs Form1 as the program does, behind the licence check: in a fresh working folder made by
''' stubs/waduh.sh, on a UI thread, with a timer that answers every dialog and records its text.
''' </summary>
Public Class Harness
    Public Shared ReadOnly Bin As String = Path.GetDirectoryName(GetType(Harness).Assembly.Location)
    Public Shared ReadOnly Repo As String = FindRepo()
    Public ReadOnly Messages As New List(Of String)
    ''' <summary>Paths typed into the next file dialogs; with none left the dialog is cancelled.</summary>
    Public ReadOnly FileAnswers As New Queue(Of String)
    Public Folder As String
    Public Form As Ehehe.Form1
    Private ticker As Windows.Forms.Timer

    Shared Sub New()
        ' Nothing listens there: the update log and check fail at once unless a test serves them.
        If Environment.GetEnvironmentVariable("EHEHE_UPDATE_SERVER") Is Nothing Then Environment.SetEnvironmentVariable("EHEHE_UPDATE_SERVER", "http://127.0.0.1:9/")
    End Sub

    Private Shared Function FindRepo() As String
        Dim d = Bin
        While Not Directory.Exists(Path.Combine(d, "Waduh"))
            d = Path.GetDirectoryName(d.TrimEnd(Path.DirectorySeparatorChar))
        End While
        Return d
    End Function

    Public Shared Function NewFolder() As String
        Dim dir = Path.Combine(Path.GetTempPath(), "ehehe-" & Guid.NewGuid().ToString("N"))
        Dim updater = Path.Combine(Bin, "updater.exe")
        RunCommand(New ProcessStartInfo("bash", $"""{Path.Combine(Repo, "stubs", "waduh.sh")}"" ""{dir}"" ""{updater}""") With {.UseShellExecute = False})
        Return dir
    End Function

    Public Shared Function StartCommand(info As ProcessStartInfo) As Object
        Return GetType(ProcessStartInfo).Assembly.GetType("System.Diagnostics.Process").GetMethod("Start", {GetType(ProcessStartInfo)}).Invoke(Nothing, {info})
    End Function

    ''' <summary>
    ''' Runs a command to its end and gives its exit code (-1 past the time). StartCommand reaches the
    ''' framework's Process by name: the program's stand-in in stubs/Process has the same full name.
    ''' </summary>
    Public Shared Function RunCommand(info As ProcessStartInfo, Optional milliseconds As Integer = 60000) As Integer
        Using p As IDisposable = StartCommand(info)
            Dim o As Object = p
            Return If(o.WaitForExit(milliseconds), o.ExitCode, -1)
        End Using
    End Function

    ''' <summary>
    ''' Runs click with xdg-open's BROWSER pointed at a recorder and no desktop handlers, and gives
    ''' what was handed to it, waiting for that many names.
    ''' </summary>
    Public Function Opened(click As Action, count As Integer) As String()
        Dim names = {"BROWSER", "XDG_DATA_HOME", "XDG_DATA_DIRS", "XDG_CONFIG_HOME"}
        Dim saved = names.Select(AddressOf Environment.GetEnvironmentVariable).ToArray()
        Dim empty = Directory.CreateDirectory(Path.Combine(Folder, "no-handlers")).FullName
        Dim record = Path.Combine(Folder, "opened.txt")
        File.WriteAllText(Path.Combine(Folder, "browser.sh"), $"echo ""$1"" >> '{record}'" & vbLf)
        Dim values = {"sh " & Path.Combine(Folder, "browser.sh"), empty, empty, empty}
        Try
            For i = 0 To 3
                Environment.SetEnvironmentVariable(names(i), values(i))
            Next
            click()
            For i = 1 To 100
                If File.Exists(record) AndAlso File.ReadAllLines(record).Length >= count Then Exit For
                Threading.Thread.Sleep(100)
            Next
        Finally
            For i = 0 To 3
                Environment.SetEnvironmentVariable(names(i), saved(i))
            Next
        End Try
        Return If(File.Exists(record), File.ReadAllLines(record), {})
    End Function

    ''' <summary>Runs body on an STA thread with Form1 shown from a fresh (or the given) folder.</summary>
    Public Shared Function Run(body As Action(Of Harness), Optional folder As String = Nothing, Optional prepare As Action(Of String) = Nothing) As Harness
        Dim h As New Harness()
        Dim failure As Exception = Nothing
        Dim t As New Thread(Sub()
                                Try
                                    h.Folder = If(folder, NewFolder())
                                    prepare?.Invoke(h.Folder)
                                    Environment.CurrentDirectory = h.Folder
                                    h.ticker = New Windows.Forms.Timer() With {.Interval = 30}
                                    AddHandler h.ticker.Tick, AddressOf h.Answer
                                    h.ticker.Start()
                                    h.Form = New Ehehe.Form1()
                                    h.Form.Show()
                                    h.Pump()
                                    body(h)
                                Catch ex As Exception
                                    failure = ex
                                Finally
                                    h.ticker?.Dispose()
                                    If h.Form IsNot Nothing AndAlso Not h.Form.IsDisposed Then h.Form.Dispose()
                                    For Each f In Application.OpenForms.Cast(Of Form)().ToList()
                                        f.Dispose()
                                    Next
                                    Application.ExitThread()
                                End Try
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        t.Join()
        If failure IsNot Nothing Then Throw New Exception(failure.Message & " | messages: " & String.Join(" / ", h.Messages), failure)
        Return h
    End Function

    Public Sub Pump()
        For i = 1 To 5
            Application.DoEvents()
        Next
    End Sub

    Private Sub Answer(sender As Object, e As EventArgs)
        For Each f In Application.OpenForms.Cast(Of Form)().ToList()
            Dim kind = f.GetType().Name
            If kind = "MessageBoxForm" Then
                Messages.Add(CStr(Field(f, "msgbox_text")))
                DirectCast(Field(f, "buttons"), Button())(0).PerformClick()
            ElseIf kind = "DialogForm" AndAlso TypeOf Field(f, "owner") Is PrintDialog Then
                DirectCast(Field(Field(f, "owner"), "accept_button"), Button).PerformClick()
            ElseIf kind = "DialogForm" AndAlso TypeOf Field(f, "owner") Is FileDialog Then
                Dim dialog = Field(f, "owner")
                If FileAnswers.Count = 0 Then
                    dialog.GetType().BaseType.GetMethod("OnClickCancelButton", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(dialog, {Nothing, EventArgs.Empty})
                Else
                    DirectCast(Field(dialog, "fileNameComboBox"), ComboBox).Text = FileAnswers.Dequeue()
                    GetType(FileDialog).GetMethod("OnClickOpenSaveButton", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(dialog, {Nothing, EventArgs.Empty})
                End If
            End If
        Next
    End Sub

    Public Shared Function Field(o As Object, name As String) As Object
        Dim t = o.GetType()
        While t IsNot Nothing
            Dim f = t.GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Public)
            If f IsNot Nothing Then Return f.GetValue(o)
            t = t.BaseType
        End While
        Throw New MissingFieldException(name)
    End Function

    ''' <summary>Clicks a control as a user does (labels have no PerformClick).</summary>
    Public Sub Click(c As Control)
        Dim page = c.Parent
        While page IsNot Nothing AndAlso Not TypeOf page Is TabPage
            page = page.Parent
        End While
        If page IsNot Nothing Then DirectCast(page.Parent, TabControl).SelectedTab = DirectCast(page, TabPage)
        If TypeOf c Is Button Then
            DirectCast(c, Button).PerformClick()
        Else
            c.GetType().GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
        End If
        Pump()
    End Sub

    ''' <summary>Types one key into a box; gives whether the box refused it.</summary>
    Public Function Key(box As Control, ch As Char) As Boolean
        Dim args As New KeyPressEventArgs(ch)
        box.GetType().GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, {args})
        Pump()
        Return args.Handled
    End Function

    Public Function Log(name As String) As String
        Return File.ReadAllText(Path.Combine(Folder, name))
    End Function
End Class
