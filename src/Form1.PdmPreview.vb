' Fills a Word letter template with the form's values and shows the result as a PDF preview. The
' click handler checks that a letter number was entered and picks one of two templates based on
' the gender checkbox. It then opens the template read-only in a new Word instance and replaces
' each {{placeholder}} token in the main text. After saving a copy to the temp folder, it converts
' that copy through ConvertWordToPDF and opens the PDF in Form2. The shared form2Instance field
' keeps one preview window at a time, and Finally quits Word and releases COM references whether
' or not the steps succeed.
Imports Microsoft.Office.Interop.Word
Imports System.Runtime.InteropServices

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The whole sequence runs synchronously on the UI thread and returns only after Word has been
    ''' quit.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Validasi: Nomor harus diisi
        If String.IsNullOrEmpty(Nomor.Text.Trim()) Then
            MessageBox.Show("Tulis Nomor Suratnya dulu.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' An empty or whitespace-only number stops here, before any Word instance is created,
            ' so this path has nothing to clean up.
            Return
        End If

        ' File template Word
        Dim fileName As String
        ' Both templates receive the same replacements, and a token that a template lacks is
        ' simply not found, leaving the document unchanged.
        If cbSalahJenisKelamin.Checked Then 'Jika Checklist di checklist maka gunakan template kelamin
            fileName = "C:\Waduh\PDM\PDMGender.docx"
        Else
            fileName = "C:\Waduh\PDM\PDM.docx"
        End If

        ' Dapatkan path temporary untuk output
        Dim tempWordFilePath As String = System.IO.Path.GetTempFileName() + ".pdf"

        ' Buat instance Word Application
        Dim wordApp As New Microsoft.Office.Interop.Word.Application
        ' Starting at Nothing lets Finally tell whether Open succeeded before it releases the
        ' document.
        Dim doc As Microsoft.Office.Interop.Word.Document = Nothing

        ' Any exception from Open through Show is reported in a message box, and Finally still
        ' runs afterwards.
        Try
            ' Buka dokumen template
            doc = wordApp.Documents.Open(FileName:=fileName, ReadOnly:=True)

            ' Dapatkan konten dokumen
            Dim rngStory As Range = doc.Content

            ' Ganti placeholder dengan data dari kontrol di formulir
            rngStory.Find.Execute(FindText:="{{nama1}}", ReplaceWith:=nama1.Text, Replace:=WdReplace.wdReplaceAll)
            ' Each call replaces every occurrence within doc.Content, which is the main text story
            ' only, so tokens in headers, footers or text boxes fall outside this range.
            rngStory.Find.Execute(FindText:="{{nama2}}", ReplaceWith:=nama2.Text, Replace:=WdReplace.wdReplaceAll)
            rngStory.Find.Execute(FindText:="{{npm1}}", ReplaceWith:=npm1.Text, Replace:=WdReplace.wdReplaceAll)
            rngStory.Find.Execute(FindText:="{{npm2}}", ReplaceWith:=npm2.Text, Replace:=WdReplace.wdReplaceAll)
            rngStory.Find.Execute(FindText:="{{nik1}}", ReplaceWith:=nik1.Text, Replace:=WdReplace.wdReplaceAll)
            rngStory.Find.Execute(FindText:="{{nik2}}", ReplaceWith:=nik2.Text, Replace:=WdReplace.wdReplaceAll)
            rngStory.Find.Execute(FindText:="{{nik2}}", ReplaceWith:=nik2.Text, Replace:=WdReplace.wdReplaceAll)
            ' gender1 and gender2 are passed as they stand rather than through a control's Text.
            rngStory.Find.Execute(FindText:="{{gender1}}", ReplaceWith:=gender1, Replace:=WdReplace.wdReplaceAll)
            rngStory.Find.Execute(FindText:="{{gender2}}", ReplaceWith:=gender2, Replace:=WdReplace.wdReplaceAll)
            rngStory.Find.Execute(FindText:="{{tglsurat}}", ReplaceWith:=simpantanggal.Text, Replace:=WdReplace.wdReplaceAll)
            rngStory.Find.Execute(FindText:="{{nomorsurat}}", ReplaceWith:=Nomor.Text, Replace:=WdReplace.wdReplaceAll)
            rngStory.Find.Execute(FindText:="{{salahpada}}", ReplaceWith:=Jenis_Salah.Text, Replace:=WdReplace.wdReplaceAll)
            rngStory.Find.Execute(FindText:="{{tlahir1}}", ReplaceWith:=tempatlahir1.Text, Replace:=WdReplace.wdReplaceAll)
            rngStory.Find.Execute(FindText:="{{tlahir2}}", ReplaceWith:=tempatlahir2.Text, Replace:=WdReplace.wdReplaceAll)
            rngStory.Find.Execute(FindText:="{{tgl1}}", ReplaceWith:=tanggal1.Text, Replace:=WdReplace.wdReplaceAll)
            rngStory.Find.Execute(FindText:="{{tgl2}}", ReplaceWith:=tanggal2.Text, Replace:=WdReplace.wdReplaceAll)
            ' SelectedItem is passed as an Object, and it is Nothing when no item is selected.
            rngStory.Find.Execute(FindText:="{{bulanromawi}}", ReplaceWith:=ComboBox1.SelectedItem, Replace:=WdReplace.wdReplaceAll)
            rngStory.Find.Execute(FindText:="{{prodi1}}", ReplaceWith:=ComboBoxProdi1.SelectedItem, Replace:=WdReplace.wdReplaceAll)
            rngStory.Find.Execute(FindText:="{{prodi2}}", ReplaceWith:=ComboBoxProdi2.SelectedItem, Replace:=WdReplace.wdReplaceAll)
            rngStory.Find.Execute(FindText:="{{tahunKTM}}", ReplaceWith:=TextBoxKTM.Text, Replace:=WdReplace.wdReplaceAll)
            rngStory.Find.Execute(FindText:="{{perbaikan1}}", ReplaceWith:=Dataawal.Text, Replace:=WdReplace.wdReplaceAll)
            rngStory.Find.Execute(FindText:="{{perbaikan2}}", ReplaceWith:=perbaikan.Text, Replace:=WdReplace.wdReplaceAll)

            rngStory.Find.Execute(FindText:="{{dataawaltext}}", ReplaceWith:=dataawaltext.Text, Replace:=WdReplace.wdReplaceAll)
            rngStory.Find.Execute(FindText:="{{nomorijazah}}", ReplaceWith:=NoIjazah.Text, Replace:=WdReplace.wdReplaceAll)
            ' Tokens include their closing braces, so the earlier {{nomorsurat}} replacement
            ' cannot match inside {{nomorsurat2}} or {{nomorsurat3}}.
            rngStory.Find.Execute(FindText:="{{nomorsurat2}}", ReplaceWith:=nomor2.Text, Replace:=WdReplace.wdReplaceAll)
            rngStory.Find.Execute(FindText:="{{nomorsurat3}}", ReplaceWith:=nomor3.Text, Replace:=WdReplace.wdReplaceAll)

            ' These two values come from form-level variables rather than from control text.
            rngStory.Find.Execute(FindText:="{{dataawal}}", ReplaceWith:=dataAwalGlobal, Replace:=WdReplace.wdReplaceAll)
            rngStory.Find.Execute(FindText:="{{usulan}}", ReplaceWith:=usulanGlobal, Replace:=WdReplace.wdReplaceAll)

            ' Simpan dokumen lalu konversi ke PDF
            doc.SaveAs2(FileName:=tempWordFilePath, FileFormat:=WdSaveFormat.wdFormatDocumentDefault)

            ' The saved document sits at tempWordFilePath, and the PDF gets a second suffix, so
            ' X.tmp.pdf becomes X.tmp.pdf.pdf, which is the path Form2 receives.
            ConvertWordToPDF(tempWordFilePath, tempWordFilePath + ".pdf")

            doc.Close()

            ' Tampilkan pratinjau PDF
            If form2Instance IsNot Nothing AndAlso Not form2Instance.IsDisposed Then
                ' The earlier preview is closed so the field can point at the new window and only
                ' one preview stays open.
                form2Instance.Close()
            End If
            form2Instance = New Form2(tempWordFilePath + ".pdf")
            form2Instance.Show()

        Catch ex As Exception
            ' Tangani kesalahan
            MessageBox.Show("Terjadi kesalahan: " + ex.Message)
        Finally
            ' Bersihkan
            If Not doc Is Nothing Then
                ' The document reference is released before the application that owns it. Finally
                ' runs this on both success and error, and quits Word on both.
                Marshal.ReleaseComObject(doc)
            End If
            ' SaveChanges:=False keeps Quit from prompting, and this also runs when Open failed
            ' and doc is still Nothing.
            wordApp.Quit(SaveChanges:=False)
            ' The application wrapper is released last, after Quit, once nothing else still needs
            ' it.
            Marshal.ReleaseComObject(wordApp)

        End Try
    End Sub

End Class
