' Fills a Word template with values from this form's controls and fields, then prints it through a
' Word instance driven over COM. The click handler picks one of two templates by a checkbox, opens
' it, and replaces each double-brace placeholder across the document body. It saves the result to
' a temporary copy and prints it. A Finally block always closes Word, releases the COM objects and
' deletes that copy, whether the steps succeed or fail.
Imports System.Runtime.InteropServices

Partial Public Class Form1


    Private Sub ButtonCetak_Click(sender As Object, e As EventArgs) Handles ButtonCetak.Click
        Dim templatePath As String
        ' When the checkbox is ticked, the PDMGender template is used instead of the plain PDM
        ' one. Both paths are fixed absolute paths, so Open throws and the Catch reports the error
        ' if the file is absent.
        If cbSalahJenisKelamin.Checked Then
            templatePath = "C:\Waduh\PDM\PDMGender.docx"
        Else
            templatePath = "C:\Waduh\PDM\PDM.docx"
        End If
        ' A random name in the temp folder, e.g. kz3vb2ia.1ie.docx; Finally deletes the copy.
        Dim outputPath As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), System.IO.Path.GetRandomFileName() & ".docx")
        ' Starts a separate Word instance that this handler owns; Finally quits it and releases
        ' its COM reference.
        Dim wordApp As New Microsoft.Office.Interop.Word.Application()
        ' Starts as Nothing so the Finally block can tell whether Open succeeded before releasing
        ' the document.
        Dim doc As Microsoft.Office.Interop.Word.Document = Nothing

        ' Any exception from Open, a replacement, SaveAs2 or PrintOut jumps to the Catch, so the
        ' success message is skipped and Finally still cleans up.
        Try
            ' Buka template dokumen Word
            doc = wordApp.Documents.Open(templatePath)
            Dim range As Microsoft.Office.Interop.Word.Range

            ' Ganti placeholder dengan data dari Textbox
            Dim find As Microsoft.Office.Interop.Word.Find
            ' doc.Content spans the document's main text, so each replace-all searches the whole
            ' body rather than a selection.
            range = doc.Content
            ' Each placeholder gets its own Execute call. The closing braces keep tokens distinct,
            ' so {{nomorsurat}} never matches inside {{nomorsurat2}}. A typed value that itself
            ' contains a later token, such as {{npm1}} inside nama1, would be replaced again by
            ' the later call.
            find = range.Find
            find.Execute(FindText:="{{nama1}}", ReplaceWith:=nama1.Text, Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)
            find = range.Find
            find.Execute(FindText:="{{nama2}}", ReplaceWith:=nama2.Text, Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)
            find = range.Find
            find.Execute(FindText:="{{npm1}}", ReplaceWith:=npm1.Text, Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)
            find = range.Find
            find.Execute(FindText:="{{npm2}}", ReplaceWith:=npm2.Text, Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)
            find = range.Find
            find.Execute(FindText:="{{nik1}}", ReplaceWith:=nik1.Text, Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)
            find = range.Find
            find.Execute(FindText:="{{nik2}}", ReplaceWith:=nik2.Text, Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)
            find = range.Find
            ' gender1 and gender2 are passed as they stand, not read from a control's Text like
            ' the neighbouring values.
            find.Execute(FindText:="{{gender1}}", ReplaceWith:=gender1, Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)
            find = range.Find
            find.Execute(FindText:="{{gender2}}", ReplaceWith:=gender2, Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)
            find = range.Find
            find.Execute(FindText:="{{tglsurat}}", ReplaceWith:=simpantanggal.Text, Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)
            find = range.Find
            find.Execute(FindText:="{{nomorsurat}}", ReplaceWith:=Nomor.Text, Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)
            find = range.Find
            find.Execute(FindText:="{{salahpada}}", ReplaceWith:=Jenis_Salah.Text, Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)
            find = range.Find
            find.Execute(FindText:="{{tlahir1}}", ReplaceWith:=tempatlahir1.Text, Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)
            find = range.Find
            find.Execute(FindText:="{{tlahir2}}", ReplaceWith:=tempatlahir2.Text, Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)
            find = range.Find
            find.Execute(FindText:="{{tgl1}}", ReplaceWith:=tanggal1.Text, Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)
            find = range.Find
            find.Execute(FindText:="{{tgl2}}", ReplaceWith:=tanggal2.Text, Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)
            find = range.Find
            ' SelectedItem is the selected combo box item as an Object, not its displayed Text.
            find.Execute(FindText:="{{bulanromawi}}", ReplaceWith:=ComboBox1.SelectedItem, Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)
            find = range.Find
            find.Execute(FindText:="{{prodi1}}", ReplaceWith:=ComboBoxProdi1.SelectedItem, Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)
            find = range.Find
            find.Execute(FindText:="{{prodi2}}", ReplaceWith:=ComboBoxProdi2.SelectedItem, Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)
            find = range.Find
            find.Execute(FindText:="{{tahunKTM}}", ReplaceWith:=TextBoxKTM.Text, Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)
            find = range.Find
            find.Execute(FindText:="{{perbaikan1}}", ReplaceWith:=Dataawal.Text, Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)
            find = range.Find
            find.Execute(FindText:="{{perbaikan2}}", ReplaceWith:=perbaikan.Text, Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)
            find = range.Find
            find.Execute(FindText:="{{dataawaltext}}", ReplaceWith:=dataawaltext.Text, Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)
            find = range.Find
            find.Execute(FindText:="{{nomorijazah}}", ReplaceWith:=NoIjazah.Text, Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)
            find = range.Find
            find.Execute(FindText:="{{nomorsurat2}}", ReplaceWith:=nomor2.Text, Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)
            find = range.Find
            find.Execute(FindText:="{{nomorsurat3}}", ReplaceWith:=nomor3.Text, Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)
            find = range.Find
            ' dataAwalGlobal and usulanGlobal are form-level values, not read from a control in
            ' this handler.
            find.Execute(FindText:="{{dataawal}}", ReplaceWith:=dataAwalGlobal, Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)
            find = range.Find
            find.Execute(FindText:="{{usulan}}", ReplaceWith:=usulanGlobal, Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)


            ' PrintOut sends the document to Word's active printer without showing a dialog, and
            ' returns only once the job is sent, so Close and Quit cannot cancel it.
            doc.SaveAs2(outputPath)
            doc.PrintOut(Background:=False)
            ' Closing here frees the document before the message box appears. Finally then only
            ' releases the reference.
            doc.Close()
            MessageBox.Show("Dokumen Word berhasil dicetak.", "Sukses", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            ' The error is only shown, not rethrown, so the handler returns normally after
            ' cleanup.
            MessageBox.Show("Terjadi kesalahan: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' doc is still Nothing if Open failed, and then only the Word application reference is
            ' released. Quit runs on error too, and drops a document left open unsaved.
            If doc IsNot Nothing Then
                ' Releasing the COM wrapper lets Word drop its hold on the document object, even
                ' after Close.
                Marshal.ReleaseComObject(doc)
            End If
            wordApp.Quit(SaveChanges:=False)
            ' Released after Quit, because the reference is still needed to call Quit.
            Marshal.ReleaseComObject(wordApp)
            ' Runs after Quit so Word no longer has the temporary copy open. File.Delete does
            ' nothing when the file does not exist, so a failure before SaveAs2 is fine here.
            System.IO.File.Delete(outputPath)
        End Try
    End Sub

End Class
