' Runs the main window. It sets up the file grid and the text grid, responds to menu, combo, tab
' and button events, and passes the actual work to helper routines such as SubGetProfil,
' SubIzmenitLang, SubGetTextTranslator and the row-moving subs. Nearly every handler starts with
' On Error Resume Next, so a failing statement is skipped and the handler carries on. The flags
' UserFormInitialize, ZapuskProgrammi and MoznoIzmenitProfil gate the change handlers, so
' selections made while the controls are being filled do not load profiles, switch language or
' reach the nanoCAD call. Header painting of each grid records column edges in a list, the Paint
' handler draws ruled lines from that list, and scrolling clears it so it is rebuilt.
Partial Public Class FOknoAutoRep
    Inherits System.Windows.Forms.Form

#Region "Сводные Функции"
    Public Sub SubStartFormAutoRep()
        On Error Resume Next

        ' English is the fallback. Each If below overrides it only when ActivLang equals one of
        ' the listed codes, so an unrecognised code leaves "English". These display names must
        ' match the Case labels in MnuLangCombo_SelectedIndexChanged, or the round trip between
        ' code and name breaks.
        MnuLangCombo.Text = "English"
        If ActivLang = "ru" Then MnuLangCombo.Text = "Russian"
        If ActivLang = "en" Then MnuLangCombo.Text = "English"
        If ActivLang = "zh-TW" Then MnuLangCombo.Text = "Chinese"
        If ActivLang = "cs" Then MnuLangCombo.Text = "Czech"
        If ActivLang = "de" Then MnuLangCombo.Text = "Deutsche"
        If ActivLang = "fr" Then MnuLangCombo.Text = "French"
        If ActivLang = "it" Then MnuLangCombo.Text = "Italian"
        If ActivLang = "hi" Then MnuLangCombo.Text = "Hindi"
        If ActivLang = "pl" Then MnuLangCombo.Text = "Polish"
        If ActivLang = "sr" Then MnuLangCombo.Text = "Serbian"
        If ActivLang = "es" Then MnuLangCombo.Text = "Spanish"
        If ActivLang = "tr" Then MnuLangCombo.Text = "Turkish"
        If ActivLang = "uk" Then MnuLangCombo.Text = "Ukrainian"
        If ActivLang = "vi" Then MnuLangCombo.Text = "Vietnamese"

        ' Setting SelectedIndex to 0 can raise the SelectedIndexChanged handlers.
        ' Combo_VersiaCAD's handler returns at once while UserFormInitialize is False.
        Combo_VersiaCAD.SelectedIndex = 0
        Combo_NomerAutoCAD.SelectedIndex = 0
        Combo_SaveVersia.SelectedIndex = 0

        With Tablica
            'Настройка стиля таблицы
            .ColumnCount = 5
            ' Columns are addressed by the numeric index constants, so these widths and headers
            ' depend on ColumnCount having just created five columns.
            .Columns(StolbecNomer).Width = 30
            .Columns(StolbecName).Width = 100
            .Columns(StolbecFullPut).Width = 100
            .Columns(StolbecStart).Width = 50
            ' The StolbecTolkoName column stays in the grid to hold data but is never shown.
            .Columns(StolbecTolkoName).Visible = False
            .Columns(StolbecNomer).HeaderText = TXT_TablNomer.Text
            .Columns(StolbecName).HeaderText = TXT_TablName.Text
            .Columns(StolbecFullPut).HeaderText = TXT_TablPut.Text
            .Columns(StolbecStart).HeaderText = TXT_TablStart.Text
            .Columns(StolbecTolkoName).HeaderText = TXT_TablTolkoName.Text
            ' The plain column at StolbecStart is replaced by a checkbox column at the same index.
            ' The header and width set above go away with the removed column, so the new column
            ' sets its own header and a width of 100.
            .Columns.RemoveAt(StolbecStart)
            Dim Check As New DataGridViewCheckBoxColumn 'создаем столбец для выбираемого
            Check.Name = StolbecStart
            Check.HeaderText = TXT_TablStart.Text
            Check.Width = 100
            .Columns.Insert(StolbecStart, Check)
            .AllowUserToAddRows = False 'Запрещаем добавление строк пользователем
            .ColumnHeadersDefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
            .AllowUserToResizeRows = False

            ' Only the checkbox column stays editable. Every other column becomes read-only, so
            ' users can tick rows but cannot edit any other cell.
            For Each dgvc As DataGridViewColumn In .Columns
                If dgvc.Index = StolbecStart Then
                    dgvc.ReadOnly = False
                Else
                    dgvc.ReadOnly = True
                End If
            Next
            .RowHeadersVisible = False

            ' Fill mode shares the grid's spare width between the name and path columns, while the
            ' other columns keep their fixed widths.
            .Columns(StolbecName).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .Columns(StolbecFullPut).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

            .DefaultCellStyle.SelectionBackColor = Color.NavajoWhite
            .DefaultCellStyle.SelectionForeColor = Color.Black 'Задаём цвет выделенных ячеек таблицы

            .Columns(StolbecNomer).DefaultCellStyle.BackColor = SystemColors.Control
        End With

        'Текстовая таблица
        TextTablica.Rows.Add("1", TXT_Stroka1.Text, TXT_Stroka2.Text)

        ' Puts the current cell on the TextColumnShto cell of the single seeded row, so the grid
        ' opens focused on that column.
        TextTablica.CurrentCell = TextTablica.Rows(0).Cells("TextColumnShto")

        ' The attribute column is hidden by default and shown only when Check_AtributiText is
        ' ticked, the same rule its CheckedChanged handler applies later.
        TextTablica.Columns("TextColumnAtribut").Visible = False
        If Check_AtributiText.Checked Then
            TextTablica.Columns("TextColumnAtribut").Visible = True
        End If

    End Sub

    Private Sub FOknoAutoRep_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error Resume Next

        ' UserPaint, AllPaintingInWmPaint and DoubleBuffer together make the form paint through an
        ' off-screen buffer, which reduces flicker on redraw.
        Me.SetStyle(ControlStyles.UserPaint, True)
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        Me.SetStyle(ControlStyles.DoubleBuffer, True)

        ' GetCommandLineArgs puts the program path at index 0, so user arguments start at index 1.
        Dim args As String() = Environment.GetCommandLineArgs

        ' The window is shown and restored only when the first argument after the program's path
        ' is exactly "Show".
        If args.Length > 1 AndAlso args(1) = "Show" Then
            Me.Show()
            Me.WindowState = FormWindowState.Normal
        End If

        ' The title bar always shows NamePrograma, whatever caption the designer set.
        Me.Text = NamePrograma

    End Sub

    Private Sub FOknoAutoRep_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        On Error Resume Next


    End Sub

    Private Sub FOknoAutoRep_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        On Error Resume Next

        'Save record
        If MnuSaveOkno.CheckState = CheckState.Checked Then
            SubSohranitINIFOknoAutoRep()
        End If

        SubSohranitINIProfilName()


    End Sub

#End Region

#Region "Меню"
    Private Sub MnuOption_Click(sender As Object, e As EventArgs) Handles MnuOption.Click
        On Error Resume Next
        'Опции
        Me.Enabled = False
        ' This form is disabled before the options window is shown with it as owner, so input goes
        ' only to the options window.
        FOknoNastrProgramm.Show(Me)

    End Sub

    Public Sub MnuAbout_Click(sender As Object, e As EventArgs) Handles MnuAbout.Click
        On Error Resume Next
        ' Same pattern as the options menu: this form is disabled and the about window is shown as
        ' its owned child.
        Me.Enabled = False
        FOknoOProgramme.Show(Me)

    End Sub

    Private Sub MnuLangCombo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles MnuLangCombo.SelectedIndexChanged
        On Error Resume Next

        ' Both flags must be True. Otherwise the change came from code filling the combo, and no
        ' language switch or restart prompt should happen.
        If UserFormInitialize = False Then Exit Sub
        If ZapuskProgrammi = False Then Exit Sub


        ' Starts as "en", so combo text that matches no Case falls back to English.
        Dim NewLang As String = "en"
        Select Case MnuLangCombo.Text
            Case Is = "Russian"
                NewLang = "ru"
            Case Is = "English"
                NewLang = "en"
            Case Is = "Chinese"
                NewLang = "zh-TW"
            Case Is = "Czech"
                NewLang = "cs"
            Case Is = "Deutsche"
                NewLang = "de"
            Case Is = "French"
                NewLang = "fr"
            Case Is = "Italian"
                NewLang = "it"
            Case Is = "Hindi"
                NewLang = "hi"
            Case Is = "Polish"
                NewLang = "pl"
            Case Is = "Serbian"
                NewLang = "sr"
            Case Is = "Spanish"
                NewLang = "es"
            Case Is = "Turkish"
                NewLang = "tr"
            Case Is = "Ukrainian"
                NewLang = "uk"
            Case Is = "Vietnamese"
                NewLang = "vi"
        End Select

        ' SubIzmenitLang runs before the prompt, so it runs even when the user answers No. Only
        ' the restart depends on the answer.
        SubIzmenitLang(NewLang)

        Dim result As Integer = MsgBox("Restart program !!!", MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation, NamePrograma)

        If result = vbYes Then
            ' CloseProgramm runs first, then Application.Restart ends this instance and starts a
            ' new one.
            CloseProgramm()
            Application.Restart()
        End If

    End Sub

    Public Sub MnuExit_Click(sender As Object, e As EventArgs) Handles MnuExit.Click
        On Error Resume Next
        CloseProgramm()

    End Sub
#End Region

#Region "Меню - Профили"
    Private Sub MnuProfilAdd_Click(sender As Object, e As EventArgs) Handles MnuProfilAdd.Click
        On Error Resume Next
        SubAddProfil()

    End Sub

    Private Sub MnuProfilDelete_Click(sender As Object, e As EventArgs) Handles MnuProfilDelete.Click
        On Error Resume Next
        SubDeleteProfil()

    End Sub

    Private Sub MnuProfilCombo_Click(sender As Object, e As EventArgs) Handles MnuProfilCombo.Click
        On Error Resume Next


    End Sub

    Private Sub MnuProfilCombo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles MnuProfilCombo.SelectedIndexChanged
        On Error Resume Next

        If UserFormInitialize = False Then Exit Sub
        ' MoznoIzmenitProfil lets code change the combo's selection without reloading a profile.
        If MoznoIzmenitProfil = False Then Exit Sub
        ' The chosen profile name is passed to SubGetProfil with True as its second argument.
        SubGetProfil(MnuProfilCombo.Text, True)

    End Sub

#End Region

#Region "Выбор версии на которой будет запущена автоматизация"
    Private Sub Combo_VersiaCAD_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Combo_VersiaCAD.SelectedIndexChanged
        On Error Resume Next

        If UserFormInitialize = False Then Exit Sub

        ' The version-number combo is enabled only for "AutoCAD". This runs before the
        ' ZapuskProgrammi check, so the enabled state is correct even for selections made during
        ' start-up.
        If Combo_VersiaCAD.Text = "AutoCAD" Then
            Combo_NomerAutoCAD.Enabled = True
        Else
            Combo_NomerAutoCAD.Enabled = False
        End If


        If ZapuskProgrammi = False Then Exit Sub

        ' This branch runs only after start-up is finished and only for the "nanoCAD" entry.
        If Combo_VersiaCAD.Text = "nanoCAD" Then
            'Задаем курсор
            Me.Cursor = New Cursor(Cursor.Current.Handle)
            'Устанавливаем курсор в центре экрана (или где угодно)
            Cursor.Position = New Point(Cursor.Position.X, Cursor.Position.Y)
            Randomize()
            ' Rnd returns a value in [0,1), so Int(-6 * Rnd()) lies between -6 and 0 and Numbers
            ' lies between 3 and 9. For example, Rnd 0.5 gives Int(-3) = -3, so Numbers is 6.
            Dim Numbers As Integer = CInt(Int(-6 * Rnd())) + 9
            Dim NewProverka As String
            Dim DataAA As String = DateString
            ' DateString is month, day and four-digit year joined by hyphens, so DataMass holds
            ' those three parts in that order.
            Dim DataMass() As String = DataAA.Split("-"c)
            ' The three date parts are multiplied together and then by Numbers, and Numbers is
            ' appended as text. For example, a date product of 600 with Numbers 4 gives 2400 and
            ' then "24004".
            NewProverka = CStr(CInt(DataMass(0)) * CInt(DataMass(1)) * CInt(DataMass(2)) * Numbers) & CStr(Numbers)
            ' The current cursor position, this form, the program name and the built string are
            ' passed to DLLNanoVer.ReaderNanoVer.
            DLLNanoVer.ReaderNanoVer(Cursor.Position.X, Cursor.Position.Y, Me, NamePrograma, NewProverka)
        End If

    End Sub

#End Region

#Region "Внешний Вид настроек"

    Private Sub Check_AtributiText_CheckedChanged(sender As Object, e As EventArgs) Handles Check_AtributiText.CheckedChanged
        ' Toggles the attribute column live, using the same rule SubStartFormAutoRep applies at
        ' start-up.
        If Check_AtributiText.Checked = True Then
            TextTablica.Columns("TextColumnAtribut").Visible = True
        Else
            TextTablica.Columns("TextColumnAtribut").Visible = False
        End If

    End Sub

#End Region

#Region "Выбор опции импорт"

    Private Sub TabViborImport_Deselected(sender As Object, e As TabControlEventArgs) Handles TabViborImport.Deselected
        On Error Resume Next

        ' Saves the SelectedIndex read at deselection time into the shared OldSelectedTab field.
        OldSelectedTab = TabViborImport.SelectedIndex

    End Sub

    Private Sub TabViborImport_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabViborImport.SelectedIndexChanged
        On Error Resume Next

        SubOptionTabVibor()

    End Sub

    Private Sub SubOptionTabVibor()
        On Error Resume Next

        Dim SelectedTab As Integer = TabViborImport.SelectedIndex
        'Меняем видимость
        If SelectedTab = 0 Then
            Group_Save.Enabled = True 'Включаем сохранить файл
            Button_Start.Enabled = True 'Включаем кнопку Старт
            TableLayoutPanel5.Enabled = True
        End If
        If SelectedTab = 1 Then
            Group_Save.Enabled = False 'Отключаем сохранить файл
            Button_Start.Enabled = False 'Отключаем кнопку Старт
            TableLayoutPanel5.Enabled = False
        End If
    End Sub

#End Region

#Region "Таблица изменение курсора"

    Private Sub TextTablica_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles TextTablica.CellPainting
        On Error Resume Next


        ' Header cells have RowIndex -1. The first header cell to paint (column -1 when row
        ' headers show, otherwise column 0) empties TextTabColX. Each header cell then appends its
        ' left X, so the list holds the current column edges in paint order.
        If e.RowIndex = -1 Then
            If e.ColumnIndex = If(TextTablica.RowHeadersVisible, -1, 0) Then TextTabColX.Clear()
            TextTabColX.Add(e.CellBounds.X)
        End If

    End Sub

    Private Sub TextTablica_Paint(sender As Object, e As PaintEventArgs) Handles TextTablica.Paint
        On Error Resume Next


        ' y becomes the header height plus the height of every row, which is where the last row
        ' ends. The area from there to the client bottom is what this handler fills and rules.
        Dim dgv = DirectCast(sender, DataGridView), rc = dgv.ClientRectangle, y = 0
        If dgv.ColumnHeadersVisible Then y += dgv.ColumnHeadersHeight
        Dim hrw = If(dgv.RowHeadersVisible, dgv.RowHeadersWidth, 0)
        For Each row As DataGridViewRow In dgv.Rows : y += row.Height : Next
        Dim y2 = rc.Height
        Using br = New SolidBrush(dgv.DefaultCellStyle.BackColor)
            ' Paints the empty area under the rows with the cells' back colour, inset by 2 pixels
            ' from the borders.
            e.Graphics.FillRectangle(br, rc.Left + 2, y, rc.Right - 4, y2 - y - 2)
        End Using
        Using p = New Pen(dgv.GridColor, 1) With {.DashStyle = Drawing2D.DashStyle.Dot}
            Using p2 = New Pen(dgv.GridColor, 1) With {.DashStyle = Drawing2D.DashStyle.Solid}
                ' Draws a dotted vertical line one pixel left of each recorded column edge, from
                ' the end of the rows to the bottom.
                Dim i = 0, n = TextTabColX.Count - 1, j As Integer
                Do While i <= n
                    e.Graphics.DrawLine(p, TextTabColX(i) - 1, y, TextTabColX(i) - 1, y2)
                    i += 1
                Loop
                ' Horizontal lines start at y and repeat every 22 pixels to the bottom. The first
                ' is solid and the rest are dotted, so with y = 100 lines fall at 100 (solid),
                ' 122, 144 and so on, making the empty area look like blank rows.
                j = y
                Do While j < rc.Bottom
                    e.Graphics.DrawLine(If(j = y, p2, p), rc.Left, j, rc.Right, j)
                    j += 22
                Loop
                ' When row headers are visible, a dotted line marks their right edge in the empty
                ' area.
                If hrw > 0 Then e.Graphics.DrawLine(p, hrw, y, hrw, y2)
            End Using
        End Using

    End Sub

    Private Sub TextTablica_Scroll(sender As Object, e As ScrollEventArgs) Handles TextTablica.Scroll
        On Error Resume Next

        ' Scrolling shifts the columns, so the stored edges are dropped and Invalidate forces a
        ' repaint in which CellPainting can collect fresh ones.
        TextTabColX.Clear()
        TextTablica.Invalidate()

    End Sub

    Private Sub TextTablica_ColumnWidthChanged(sender As Object, e As DataGridViewColumnEventArgs) Handles TextTablica.ColumnWidthChanged
        On Error Resume Next

        ' A width change moves the column edges, so the whole grid is repainted to keep the ruled
        ' lines aligned.
        TextTablica.Invalidate()

    End Sub

#End Region

#Region "Текстовая таблица"

    Private Sub Button_MoveFullUp_Click(sender As Object, e As EventArgs) Handles Button_MoveFullUp.Click
        On Error Resume Next

        ' Moving rows changes their order, so TextColumnNomer is renumbered after each move, as in
        ' the other move buttons.
        SubFullUpRows(TextTablica)
        SubPereNumerovatStolbec(TextTablica, TextTablica.Columns("TextColumnNomer").Index)

    End Sub

    Private Sub Button_MoveFullDown_Click(sender As Object, e As EventArgs) Handles Button_MoveFullDown.Click
        On Error Resume Next

        SubFullDownRows(TextTablica)
        SubPereNumerovatStolbec(TextTablica, TextTablica.Columns("TextColumnNomer").Index)

    End Sub

    Private Sub Button_MoveUP_Click(sender As Object, e As EventArgs) Handles Button_MoveUP.Click
        On Error Resume Next

        SubUpRows(TextTablica)
        SubPereNumerovatStolbec(TextTablica, TextTablica.Columns("TextColumnNomer").Index)

    End Sub

    Private Sub Button_MoveDown_Click(sender As Object, e As EventArgs) Handles Button_MoveDown.Click
        On Error Resume Next

        SubDownRows(TextTablica)
        SubPereNumerovatStolbec(TextTablica, TextTablica.Columns("TextColumnNomer").Index)

    End Sub

    Private Sub Button_SozdatStroku_Click(sender As Object, e As EventArgs) Handles Button_SozdatStroku.Click
        On Error Resume Next

        ' With no rows, CurrentRow is Nothing and this read fails, leaving CurrentRow at 0. The
        ' check below then sets it to -1, so the new row goes in at index 0. With row 2 current,
        ' the row is inserted at index 3.
        Dim CurrentRow As Integer = TextTablica.CurrentRow.Index

        If TextTablica.Rows.Count = 0 Then
            CurrentRow = -1
        End If

        TextTablica.Rows.Insert(CurrentRow + 1, 1)
        SubPereNumerovatStolbec(TextTablica, TextTablica.Columns("TextColumnNomer").Index)

    End Sub

    Private Sub Button_UdalitStroku_Click(sender As Object, e As EventArgs) Handles Button_UdalitStroku.Click
        On Error Resume Next

        ' The selected rows are removed by SubDeleteRows, and the remaining rows are renumbered so
        ' the numbers stay consecutive.
        SubDeleteRows(TextTablica)
        SubPereNumerovatStolbec(TextTablica, TextTablica.Columns("TextColumnNomer").Index)

    End Sub

    Private Sub Button_AddExcel_Click(sender As Object, e As EventArgs) Handles Button_AddExcel.Click
        On Error Resume Next

        ' Rows added by VstavitIzExcel are renumbered together with the existing ones.
        VstavitIzExcel()
        SubPereNumerovatStolbec(TextTablica, TextTablica.Columns("TextColumnNomer").Index)

    End Sub

    Private Sub Button_UdalitALL_Click(sender As Object, e As EventArgs) Handles Button_UdalitALL.Click
        On Error Resume Next

        ' Clearing leaves no rows, so no renumbering follows.
        TextTablica.Rows.Clear()

    End Sub

    Private Sub Button_OpenSpisokTextFile_Click(sender As Object, e As EventArgs) Handles Button_OpenSpisokTextFile.Click
        On Error Resume Next

        SubOpenSpisokText()

    End Sub

    Private Sub Button_SaveSpisokTextFile_Click(sender As Object, e As EventArgs) Handles Button_SaveSpisokTextFile.Click
        On Error Resume Next

        SubSaveSpisokText()

    End Sub

    Private Sub TextTablica_MouseDown(sender As Object, e As MouseEventArgs) Handles TextTablica.MouseDown
        On Error Resume Next
        'False if value is -1
        Dim RowClicked As Integer = TextTablica.HitTest(e.X, e.Y).RowIndex

        ' HitTest returns -1 for clicks on the header or the empty area, and those clicks show no
        ' menu.
        If RowClicked = -1 Then
            Exit Sub
        End If
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' MousePosition is in screen coordinates, so the menu opens at the pointer.
            Menu_TextTablica.Show(MousePosition)
            TextTablica.Enabled = True
        End If



    End Sub

    Private Sub Menu_Excel_Click(sender As Object, e As EventArgs) Handles Menu_Excel.Click
        On Error Resume Next

        VstavitIzExcel()
        SubPereNumerovatStolbec(TextTablica, TextTablica.Columns("TextColumnNomer").Index)

    End Sub

    Private Sub Menu_Add_Click(sender As Object, e As EventArgs) Handles Menu_Add.Click
        On Error Resume Next

        ' Same insertion rule as Button_SozdatStroku_Click: the new row goes just below the
        ' current one, or at index 0 when the grid is empty.
        Dim CurrentRow As Integer = TextTablica.CurrentRow.Index

        If TextTablica.Rows.Count = 0 Then
            CurrentRow = -1
        End If

        TextTablica.Rows.Insert(CurrentRow + 1, 1)
        SubPereNumerovatStolbec(TextTablica, TextTablica.Columns("TextColumnNomer").Index)

    End Sub

    Private Sub Menu_Delete_Click(sender As Object, e As EventArgs) Handles Menu_Delete.Click
        On Error Resume Next

        SubDeleteRows(TextTablica)
        SubPereNumerovatStolbec(TextTablica, TextTablica.Columns("TextColumnNomer").Index)

    End Sub

#End Region

#Region "Translator Блок"
    Private Sub Button_UdalitALLTranslator_Click(sender As Object, e As EventArgs) Handles Button_UdalitALLTranslator.Click
        On Error Resume Next

        TranslatorTablica.Rows.Clear()

    End Sub

    Private Sub Button_OpenSpisokTranslatorFile_Click(sender As Object, e As EventArgs) Handles Button_OpenSpisokTranslatorFile.Click
        On Error Resume Next

        SubOpenSpisokTranslator()

    End Sub

    Private Sub Button_SaveSpisokTranslatorFile_Click(sender As Object, e As EventArgs) Handles Button_SaveSpisokTranslatorFile.Click
        On Error Resume Next

        SubSaveSpisokTranslator()

    End Sub

    Private Sub Button_GetAllTextTranslator_Click(sender As Object, e As EventArgs) Handles Button_GetAllTextTranslator.Click
        On Error Resume Next

        ' This button and Button_GetViborTextTranslator differ only in the argument passed to
        ' SubGetTextTranslator, 5 here and 1 there.
        SubGetTextTranslator(5)

    End Sub

    Private Sub Button_GetViborTextTranslator_Click(sender As Object, e As EventArgs) Handles Button_GetViborTextTranslator.Click
        On Error Resume Next

        SubGetTextTranslator(1)

    End Sub

    Private Sub Button_ExportTextTranslator_Click(sender As Object, e As EventArgs) Handles Button_ExportTextTranslator.Click
        On Error Resume Next

        SubTranslatorExportExcel()

    End Sub

    Private Sub Button_ImportTextTranslator_Click(sender As Object, e As EventArgs) Handles Button_ImportTextTranslator.Click
        On Error Resume Next

        SubTranslatorImportExcel()

    End Sub

    Private Sub Button_SetTextTranslator_Click(sender As Object, e As EventArgs) Handles Button_SetTextTranslator.Click
        On Error Resume Next

        SubSetTextTranslator()

    End Sub

    Private Sub TranslatorTablica_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles TranslatorTablica.CellPainting
        On Error Resume Next


        If e.RowIndex = -1 Then
            ' Fills TranslatorTabColX with header column edges using the same rule as
            ' TextTablica_CellPainting.
            If e.ColumnIndex = If(TranslatorTablica.RowHeadersVisible, -1, 0) Then TranslatorTabColX.Clear()
            TranslatorTabColX.Add(e.CellBounds.X)

        End If

    End Sub


#End Region

End Class
