Module ModulTranslatorImportExcel

    Sub SubTranslatorImportExcel()
        ' Any later failure is skipped silently; only the workbook open below is checked
        ' and reported.
        On Error Resume Next

        Dim PutFile As String = FunctionDialogOpenFailExcel()
        ' An empty result means the dialog was cancelled, and the grid is left untouched.
        If PutFile = "" Then Exit Sub

        Dim Form As FOknoAutoRep = FOknoAutoRep

        Form.TranslatorProgress.Maximum = 2
        Form.TranslatorProgress.Value = 1
        Form.TranslatorProgress.Visible = True
        ' The import replaces the grid's rows rather than appending to them.
        Form.TranslatorTablica.Rows.Clear()

        Dim xlsApp, xlsBook
        ' Late-bound COM automation, so Excel must be installed.
        xlsApp = CreateObject("Excel.Application")
        xlsBook = xlsApp.Workbooks.Open(PutFile)

        If Err.Number Then
            MsgBox("Error export", MsgBoxStyle.Critical, NamePrograma)
            ' The spreadsheet program started above is ended here too.
            xlsApp.Quit()
            Err.Clear()
            On Error GoTo 0
            xlsApp = Nothing
            Exit Sub
        End If

        Dim i As Integer = 2, j As Integer
        ' Row 1 is a header. This finds the first empty cell in column 2, e.g. data in rows 2 to 6
        ' gives i = 7 and five grid rows.
        ' Counted on the first sheet, the one the rows are read from.
        Do While xlsApp.Sheets(1).Cells(i, 2).Value IsNot Nothing
            i += 1
        Loop

        Form.TranslatorProgress.Maximum = i - 3
        Form.TranslatorProgress.Value = 0
        Form.TranslatorProgress.Visible = True

        j = 2
        ' Spreadsheet row j always equals grid row u + 2.
        For u As Integer = 0 To i - 3

            Form.TranslatorProgress.Value += 1

            Form.TranslatorTablica.Rows.Add()
            'значение 1 кола
            Form.TranslatorTablica.Item(0, u).Value = xlsApp.Sheets(1).Cells(j, 1).Value
            'значение 2 кола
            Form.TranslatorTablica.Item(1, u).Value = xlsApp.Sheets(1).Cells(j, 2).Value
            'значение 3 кола
            Form.TranslatorTablica.Item(2, u).Value = xlsApp.Sheets(1).Cells(j, 3).Value
            'значение 4 кола
            Form.TranslatorTablica.Item(3, u).Value = xlsApp.Sheets(1).Cells(j, 4).Value
            'значение 5 кола
            Form.TranslatorTablica.Item(4, u).Value = xlsApp.Sheets(1).Cells(j, 5).Value
            'значение 7 кола
            Form.TranslatorTablica.Item(5, u).Value = xlsApp.Sheets(1).Cells(j, 7).Value

            j += 1

        Next

        Form.TranslatorProgress.Visible = False

        ' Closing without saving and quitting ends the Excel instance started above.
        xlsBook.Close(SaveChanges:=False)
        xlsApp.Quit()

        MsgBox(Form.MSGImportExcelOK.Text, vbSystemModal Or vbInformation, NamePrograma)
        xlsApp = Nothing

        Err.Clear()

        Form = Nothing

    End Sub

    Private Function FunctionDialogOpenFailExcel() As String
        On Error Resume Next

        Dim FDialog As New Windows.Forms.OpenFileDialog

        With FDialog
            .Filter = "Excel (*.xls) |*.xls; *.xlsx"
            .Multiselect = False
        End With

        FunctionDialogOpenFailExcel = ""

        If FDialog.ShowDialog() = DialogResult.OK Then

            ' With Multiselect off there is only one name.
            FunctionDialogOpenFailExcel = FDialog.FileNames(0)

        End If

    End Function

End Module
