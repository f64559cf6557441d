''' <summary>
''' Startup and password-dialog tests. Before the form loads, the first test writes one LogData.txt
''' line of 27 pipe-separated fields and one LogDataVerval.txt line of 19 fields ending in "0". It
''' then expects defaults, programmes and both log lists to load with no message. The second test
''' opens FormPassword twice; since ShowDialog blocks, a 50 ms timer types the password and clicks
''' OK or Batal from inside the dialog's loop, and the collected answers are checked after the run.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub Form1LoadsReasonsProgrammesAndBothLogs()
        Dim h = Harness.Run(Sub(x)
                                Assert.Equal("nama", x.Form.ComboBoxpilihalasan.SelectedItem)
                                Assert.Equal("Masa berlaku aplikasi: 9 hari", x.Form.LabelMasaBerlaku.Text)
                                Assert.Equal(6, x.Form.ComboBoxpilihalasan.Items.Count)
                                Assert.Equal(7, x.Form.ComboSKTLPRODI.Items.Count)
                                Assert.Contains("Pendidikan Matematika", x.Form.ComboSKTLPRODI.Items.Cast(Of String)())
                                Assert.Equal({"1 - Ani"}, x.Form.ListLog.Items.Cast(Of String)())
                                Assert.Equal({"2 - Budi"}, x.Form.ListBox1.Items.Cast(Of String)())
                            End Sub, prepare:=Sub(dir)
                                                  File.WriteAllText(Path.Combine(dir, "LogData.txt"), "1 - Ani" & String.Concat(Enumerable.Repeat("|x", 26)) & vbLf)
                                                  File.WriteAllText(Path.Combine(dir, "LogDataVerval.txt"), "2 - Budi" & String.Concat(Enumerable.Repeat("|x", 17)) & "|0" & vbLf)
                                              End Sub)
        Assert.Empty(h.Messages)
    End Sub

    <Fact>
    Public Sub PasswordDialogGivesWhatWasTypedOrCancel()
        Dim answers As New List(Of Tuple(Of DialogResult, String))
        Harness.Run(Sub(h)
                        For Each ok In {True, False}
                            Using dialog As New Ehehe.FormPassword()
                                Dim typer As New Timer() With {.Interval = 50}
                                AddHandler typer.Tick, Sub()
                                                           typer.Stop()
                                                           dialog.TextBoxPassword.Text = "rahasia 1"
                                                           If ok Then dialog.ButtonOK.PerformClick() Else dialog.ButtonBatal.PerformClick()
                                                       End Sub
                                typer.Start()
                                ' Password is read after ShowDialog returns but before Using
                                ' disposes the dialog.
                                answers.Add(Tuple.Create(dialog.ShowDialog(), dialog.Password))
                            End Using
                        Next
                    End Sub)
        Assert.Equal(Tuple.Create(DialogResult.OK, "rahasia 1"), answers(0))
        Assert.Equal(DialogResult.Cancel, answers(1).Item1)
    End Sub
End Class
