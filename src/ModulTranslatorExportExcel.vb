Module ModulTranslatorExportExcel

    ''' <summary>
    ''' The counterpart of SubTranslatorImportExcel: row 1 holds the headers, each grid row follows
    ''' from row 2 with columns 1 to 5 = number, object, handle, block, tag, column 6 = the text
    ''' and column 7 = the text again, for the translator to overwrite.
    ''' </summary>
    Sub SubTranslatorExportExcel()
        On Error Resume Next

        Dim PutFile As String = FunctionDialogSaveFailExcel()
        If PutFile = "" Then Exit Sub

        Dim Form As FOknoAutoRep = FOknoAutoRep

        Dim xlsApp, xlsBook, xlsSheet
        xlsApp = CreateObject("Excel.Application")
        xlsBook = xlsApp.Workbooks.Add()
        xlsSheet = xlsBook.ActiveSheet

        If Err.Number Then
            MsgBox("Error export", MsgBoxStyle.Critical, NamePrograma)
            ' The spreadsheet program started above is ended here too.
            xlsApp.Quit()
            Err.Clear()
            xlsApp = Nothing
            Exit Sub
        End If

        With Form.TranslatorTablica
            For c As Integer = 0 To 5
                xlsSheet.Cells(1, c + 1).Value = .Columns(c).HeaderText
            Next
            xlsSheet.Cells(1, 7).Value = .Columns(5).HeaderText

            Form.TranslatorProgress.Maximum = .Rows.Count
            Form.TranslatorProgress.Value = 0
            Form.TranslatorProgress.Visible = True
            For u As Integer = 0 To .Rows.Count - 1
                Form.TranslatorProgress.Value += 1
                For c As Integer = 0 To 5
                    xlsSheet.Cells(u + 2, c + 1).Value = .Item(c, u).Value
                Next
                xlsSheet.Cells(u + 2, 7).Value = .Item(5, u).Value
            Next
            Form.TranslatorProgress.Visible = False
        End With

        xlsBook.SaveAs(PutFile)
        xlsBook.Close(SaveChanges:=False)
        xlsApp.Quit()

        MsgBox(Form.MSGExportExcelOK.Text, vbSystemModal Or vbInformation, NamePrograma)
        xlsApp = Nothing
        Form = Nothing

    End Sub

    Private Function FunctionDialogSaveFailExcel() As String
        On Error Resume Next

        Dim FDialog As New Windows.Forms.SaveFileDialog
        FDialog.Filter = "Excel (*.xlsx) |*.xlsx"

        FunctionDialogSaveFailExcel = ""
        If FDialog.ShowDialog() = DialogResult.OK Then FunctionDialogSaveFailExcel = FDialog.FileName

    End Function

End Module
