' Fills a Word template with values from the form's controls and prints the result, either once
' for every spreadsheet row or once for the row number typed into UrutNomor. For each document the
' template is opened read-only, nine double-brace placeholders are replaced in turn, and the
' filled copy is saved under a random temp name, so the template file itself never changes. The
' shared tempFilePaths list carries the saved paths from the fill loop to the printing step and
' then to deletion. The shared nomorUrut counter is left holding the last row read, and one Word
' instance serves every document of a click until it is quit at the end.
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub ButtonPrint_Click(sender As Object, e As EventArgs) Handles ButtonPrint.Click

        ' Paths from an earlier click are dropped here, so the print and delete steps below act
        ' only on files this click creates.
        tempFilePaths.Clear()

        Dim sktlwordpath As String = "C:\Waduh\SKTL\SKTLWord.docx"

        Dim wdApp As Word.Application
        ' Created once before the branch, so both modes open every document in the same Word
        ' process instead of starting one per row.
        wdApp = New Word.Application()

        Dim wdDoc As Word.Document = Nothing
            ' When checked, every row from 2 through the count JumlahBarisExcel returns is
            ' handled. When unchecked, a single row chosen by number is handled.
            If CheckSemuaSKTL.Checked Then
                Dim jumlahBaris As Integer = JumlahBarisExcel()

                ' nomorUrut is not declared in this method, so the loop drives the form's shared
                ' counter. With a count of 5 the loop reads rows 2, 3, 4 and 5 and produces four
                ' documents; a count below 2 runs no iterations.
                For nomorUrut = 2 To jumlahBaris
                    ' The replacements below read only the form's controls, so whatever
                    ' BacaDataBaris leaves in them for this row is what lands in the document.
                    BacaDataBaris(nomorUrut)

                    ' A random .docx name in the temp folder that SaveAs2 writes to; the files are
                    ' deleted once printed.
                    Dim tempFilePath As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName() & ".docx")
                    Try
                        ' Opening read-only lets every row start from the same unchanged template;
                        ' the edits touch only the open copy, which is saved to the temp path.
                        wdDoc = wdApp.Documents.Open(sktlwordpath, ReadOnly:=True)

                        Dim rng As Word.Range = wdDoc.Content
                        Dim replaced As Boolean

                        ' With wdReplaceAll, Execute returns False when the placeholder text is
                        ' not found, and that triggers the message. The remaining placeholders are
                        ' still tried, so a missing one shows a message but does not stop the
                        ' document.
                        replaced = rng.Find.Execute(Replace:=Word.WdReplace.wdReplaceAll,
                       FindText:="{{SKTLNOMOR}}", ReplaceWith:=NoSuratSKTL.Text)
                        If Not replaced Then
                            MessageBox.Show("Penggantian teks SKTLNOMOR tidak berhasil.")
                        End If

                        replaced = rng.Find.Execute(Replace:=Word.WdReplace.wdReplaceAll,
                           FindText:="{{BULANSKTL}}", ReplaceWith:=BulanSKTL.SelectedItem)
                        If Not replaced Then
                            MessageBox.Show("Penggantian teks BULANSKTL tidak berhasil.")
                        End If

                        replaced = rng.Find.Execute(Replace:=Word.WdReplace.wdReplaceAll,
                   FindText:="{{NAMAMHSSKTL}}", ReplaceWith:=NamaSKTL.Text)
                        If Not replaced Then
                            MessageBox.Show("Penggantian teks NAMAMHSSKTL tidak berhasil.")
                        End If

                        replaced = rng.Find.Execute(Replace:=Word.WdReplace.wdReplaceAll,
                  FindText:="{{TTLSKTL}}", ReplaceWith:=TTLSKTL.Text)
                        If Not replaced Then
                            MessageBox.Show("Penggantian teks TTLSKTL tidak berhasil.")
                        End If

                        replaced = rng.Find.Execute(Replace:=Word.WdReplace.wdReplaceAll,
              FindText:="{{NPMSKTL}}", ReplaceWith:=NPMSKTL.Text)
                        If Not replaced Then
                            MessageBox.Show("Penggantian teks NPMSKTL tidak berhasil.")
                        End If

                        'TEMPLATE PRODI
                        replaced = rng.Find.Execute(Replace:=Word.WdReplace.wdReplaceAll,
               FindText:="{{PRODISKTL}}", ReplaceWith:=ComboSKTLPRODI.SelectedItem)
                        If Not replaced Then
                            MessageBox.Show("Penggantian teks PRODISKTL tidak berhasil.")
                        End If

                        'TEMPLATE AKre
                        replaced = rng.Find.Execute(Replace:=Word.WdReplace.wdReplaceAll,
         FindText:="{{AKRESKTL}}", ReplaceWith:=TextAKreSTKL.Text)
                        If Not replaced Then
                            MessageBox.Show("Penggantian teks AKRESKTL tidak berhasil.")
                        End If

                        'TEMPLATE ALAMAT
                        replaced = rng.Find.Execute(Replace:=Word.WdReplace.wdReplaceAll,
FindText:="{{ALAMATSKTL}}", ReplaceWith:=ALAMATSKTL.Text)
                        If Not replaced Then
                            MessageBox.Show("Penggantian teks ALAMATSKTL tidak berhasil.")
                        End If

                        'TEMPLATE TANGGALSidang
                        replaced = rng.Find.Execute(Replace:=Word.WdReplace.wdReplaceAll,
        FindText:="{{TANGGALSIDANG}}", ReplaceWith:=TanggalSidangSKTL.Text)
                        If Not replaced Then
                            MessageBox.Show("Penggantian teks TANGGALSIDANG tidak berhasil.")
                        End If

                        'TEMPLATE TANGGALSurat
                        replaced = rng.Find.Execute(Replace:=Word.WdReplace.wdReplaceAll,
FindText:="{{TANGGALSURAT}}", ReplaceWith:=TanggalSuratSKTL.Text)
                        If Not replaced Then
                            MessageBox.Show("Penggantian teks TANGGALSURAT tidak berhasil.")
                        End If

                        ' The save and close must come before the path is recorded, so a row whose
                        ' fill throws never reaches the print list.
                        wdDoc.SaveAs2(tempFilePath)
                        wdDoc.Close()
                        ' This line is only reached after a successful save, so each path listed
                        ' belongs to a file this batch actually wrote.
                        tempFilePaths.Add(tempFilePath)

                    Catch ex As Exception
                        ' An error in one row shows its message, and the loop goes on to the next
                        ' row.
                        MessageBox.Show("Terjadi kesalahan: " & ex.Message)
                    Finally
                        If wdDoc IsNot Nothing Then
                            ' Releases this pass's document reference so the filled copies are not
                            ' held until the Word process quits.
                            Marshal.ReleaseComObject(wdDoc)
                        End If
                    End Try

                Next
                ' The loop leaves the counter one past the last row it read.
                nomorUrut -= 1
                ' Example: a count of 5 leaves nomorUrut at 6 after the loop. It is corrected to
                ' 5, so UrutNomor shows the last row processed.
                UrutNomor.Text = nomorUrut

                ' A single dialog serves the whole batch, and the PrinterSettings chosen there are
                ' passed to CetakDokumen for every file in the order the rows were read.
                Dim dialogCetak As New PrintDialog()
                If dialogCetak.ShowDialog() = DialogResult.OK Then
                    ' Loop through each temp file and print it
                    For Each tempFilePath As String In tempFilePaths
                        CetakDokumen(tempFilePath, dialogCetak.PrinterSettings)
                    Next
                End If
                ' Runs whether or not the dialog was confirmed, so cancelling the print still
                ' removes every temp copy of this batch.
                tempFilePaths.ForEach(AddressOf File.Delete)
            Else
                ' Jika checkbox tidak dicentang, cetak hanya data yang dipilih oleh pengguna
                If Integer.TryParse(UrutNomor.Text, nomorUrut) AndAlso nomorUrut > 0 Then
                    'Untuk Mengambil data lalu dimasukkan ke dalam textbox atau dll
                    BacaDataBaris(nomorUrut)

                    ' Reached only when UrutNomor parses to a positive integer; otherwise the
                    ' click fills and prints nothing and goes straight to quitting Word.
                    Dim tempFilePath As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName() & ".docx")
                    Try
                        wdDoc = wdApp.Documents.Open(sktlwordpath, ReadOnly:=True)

                        Dim rng As Word.Range = wdDoc.Content
                        Dim replaced As Boolean

                        replaced = rng.Find.Execute(Replace:=Word.WdReplace.wdReplaceAll,
                       FindText:="{{SKTLNOMOR}}", ReplaceWith:=NoSuratSKTL.Text)
                        If Not replaced Then
                            MessageBox.Show("Penggantian teks SKTLNOMOR tidak berhasil.")
                        End If

                        replaced = rng.Find.Execute(Replace:=Word.WdReplace.wdReplaceAll,
                           FindText:="{{BULANSKTL}}", ReplaceWith:=BulanSKTL.SelectedItem)
                        If Not replaced Then
                            MessageBox.Show("Penggantian teks BULANSKTL tidak berhasil.")
                        End If

                        replaced = rng.Find.Execute(Replace:=Word.WdReplace.wdReplaceAll,
                   FindText:="{{NAMAMHSSKTL}}", ReplaceWith:=NamaSKTL.Text)
                        If Not replaced Then
                            MessageBox.Show("Penggantian teks NAMAMHSSKTL tidak berhasil.")
                        End If

                        replaced = rng.Find.Execute(Replace:=Word.WdReplace.wdReplaceAll,
                  FindText:="{{TTLSKTL}}", ReplaceWith:=TTLSKTL.Text)
                        If Not replaced Then
                            MessageBox.Show("Penggantian teks TTLSKTL tidak berhasil.")
                        End If

                        replaced = rng.Find.Execute(Replace:=Word.WdReplace.wdReplaceAll,
              FindText:="{{NPMSKTL}}", ReplaceWith:=NPMSKTL.Text)
                        If Not replaced Then
                            MessageBox.Show("Penggantian teks NPMSKTL tidak berhasil.")
                        End If

                        'TEMPLATE PRODI
                        replaced = rng.Find.Execute(Replace:=Word.WdReplace.wdReplaceAll,
               FindText:="{{PRODISKTL}}", ReplaceWith:=ComboSKTLPRODI.SelectedItem)
                        If Not replaced Then
                            MessageBox.Show("Penggantian teks PRODISKTL tidak berhasil.")
                        End If

                        'TEMPLATE AKre
                        replaced = rng.Find.Execute(Replace:=Word.WdReplace.wdReplaceAll,
         FindText:="{{AKRESKTL}}", ReplaceWith:=TextAKreSTKL.Text)
                        If Not replaced Then
                            MessageBox.Show("Penggantian teks AKRESKTL tidak berhasil.")
                        End If

                        'TEMPLATE ALAMAT
                        replaced = rng.Find.Execute(Replace:=Word.WdReplace.wdReplaceAll,
FindText:="{{ALAMATSKTL}}", ReplaceWith:=ALAMATSKTL.Text)
                        If Not replaced Then
                            MessageBox.Show("Penggantian teks ALAMATSKTL tidak berhasil.")
                        End If

                        'TEMPLATE TANGGALSidang
                        replaced = rng.Find.Execute(Replace:=Word.WdReplace.wdReplaceAll,
        FindText:="{{TANGGALSIDANG}}", ReplaceWith:=TanggalSidangSKTL.Text)
                        If Not replaced Then
                            MessageBox.Show("Penggantian teks TANGGALSIDANG tidak berhasil.")
                        End If

                        'TEMPLATE TANGGALSurat
                        replaced = rng.Find.Execute(Replace:=Word.WdReplace.wdReplaceAll,
FindText:="{{TANGGALSURAT}}", ReplaceWith:=TanggalSuratSKTL.Text)
                        If Not replaced Then
                            MessageBox.Show("Penggantian teks TANGGALSURAT tidak berhasil.")
                        End If

                        ' wdFormatDocumentDefault writes the standard .docx format, which matches
                        ' the extension given to the temp name.
                        wdDoc.SaveAs2(tempFilePath, Word.WdSaveFormat.wdFormatDocumentDefault)
                        wdDoc.Close()

                        ' Unlike the batch branch, the dialog is shown inside the Try after the
                        ' document is closed. A printing error therefore ends up in the same
                        ' message box as a fill error.
                        Dim dialogCetak As New PrintDialog()
                        If dialogCetak.ShowDialog() = DialogResult.OK Then
                            CetakDokumen(tempFilePath, dialogCetak.PrinterSettings)
                        End If
                    Catch ex As Exception
                        MessageBox.Show("Terjadi kesalahan: " & ex.Message)
                    Finally
                        'Release COM object
                        If wdDoc IsNot Nothing Then
                            Marshal.ReleaseComObject(wdDoc)
                        End If
                        ' Placed in Finally, so the temp copy is removed whether printing
                        ' succeeded, was cancelled or threw.
                        File.Delete(tempFilePath)
                    End Try
                    tempFilePaths.Add(tempFilePath)
                End If
            End If
        ' Word quits once every row is saved; a document left open by an error is not saved.
        wdApp.Quit(SaveChanges:=False)

    End Sub
End Class
