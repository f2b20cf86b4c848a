''' <summary>
''' Checks the file list, the find-and-replace grid, profiles and the settings form by pressing the
''' main window's own buttons and menu items. Every test works on the one shared window returned by
''' Okno, so each test clears the grid it uses before filling it. Message boxes are answered through
''' Otvetchik, and their texts are read back from it. Saving and reopening list files shows that
''' grid contents survive a round trip.
''' </summary>
Public Class TestSpiski
    <Fact>
    Public Sub SpisokFailovDobavlenieDublikatySortirovkaOtmetkiIFailAlisp()
        Dim o = Okno
        Dim Papka As String = NovaiaPapka("list")
        ' Faili(3) is deep.dxf inside the sub folder, and note.txt is not a drawing.
        Dim Faili = SozdatFaili(Papka, "file10.dwg", "file2.dwg", "note.txt", "sub/deep.dxf")
        o.Tablica.Rows.Clear()
        o.Check_VlozeniiPapki.Checked = False
        ' With nested folders off, dropping the folder adds only file10.dwg and file2.dwg.
        SubTablDobavitFileDrop({Papka})
        Assert.Equal(2, o.Tablica.Rows.Count)
        o.Check_VlozeniiPapki.Checked = True
        ' The same folder is dropped again with nested folders on, together with deep.dxf on its
        ' own.
        SubTablDobavitFileDrop({Papka, Faili(3)})
        Using Otvet As New Otvetchik("OK")
            ' The duplicate search reports file2.dwg, and afterwards three rows remain, numbered
            ' 1,2,3.
            SubPoiskDublikatovTablNameFile()
            Assert.Contains("file2.dwg", Otvet.Vse)
        End Using
        Assert.Equal("1,2,3", Kolonka(o.Tablica, StolbecNomer))
        o.Tablica.Sort(o.Tablica.Columns(StolbecName), ComponentModel.ListSortDirection.Ascending)
        ' file2 sorts before file10, so names are compared by their numbers and not character by
        ' character; the number column is then rewritten 1,2,3.
        Assert.Equal("deep.dxf,file2.dwg,file10.dwg", Kolonka(o.Tablica, StolbecName))
        Assert.Equal("1,2,3", Kolonka(o.Tablica, StolbecNomer))

        o.Button_OtmetitVse.PerformClick()
        o.Tablica.Item(StolbecStart, 1).Value = False
        o.Button_OtmetitInversia.PerformClick()
        ' Mark all gives True,True,True, clearing row 1 gives True,False,True, and inverting gives
        ' False,True,False.
        Assert.Equal("False,True,False", Kolonka(o.Tablica, StolbecStart))

        Dim Spisok As String = IO.Path.Combine(Papka, "list.alisp")
        ' The .alisp file keeps the row order, the full paths and the start marks through saving,
        ' clearing and opening.
        SohranitOchistitOtkryt(Spisok, o.Tablica, o.Button_SaveSpisokFile, o.Button_DeleteAll, o.Button_OpenSpisokFile)
        Assert.Equal("deep.dxf,file2.dwg,file10.dwg", Kolonka(o.Tablica, StolbecName))
        Assert.Equal(Faili(1), o.Tablica.Item(StolbecFullPut, 1).Value)
        Assert.Equal(New Object() {False, True, False}, o.Tablica.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(StolbecStart).Value).ToArray())

        ' A row pressed in the first column, then a file dropped from outside: the file is added and
        ' no row moves or goes; then the pressed row is dragged onto the last row.
        Dim Tochka = Function(Stroka As Integer) o.Tablica.GetCellDisplayRectangle(0, Stroka, False).Location + New Drawing.Size(5, 5)
        ' OnMouseDown and OnDragDrop are protected members of Control, so reflection calls them to
        ' run the grid's handlers without real mouse input.
        Dim Vyzvat = Sub(Imia As String, Argument As EventArgs) GetType(Control).GetMethod(Imia, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(o.Tablica, {Argument})
        Dim Brosit = Sub(Dannye As DataObject, Stroka As Integer)
                         ' DragEventArgs carries screen coordinates, so the cell point is
                         ' converted first.
                         Dim Ekran = o.Tablica.PointToScreen(Tochka(Stroka))
                         Vyzvat("OnDragDrop", New DragEventArgs(Dannye, 0, Ekran.X, Ekran.Y, DragDropEffects.Move, DragDropEffects.Move))
                     End Sub
        Vyzvat("OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, Tochka(0).X, Tochka(0).Y, 0))
        ' A file dropped while row 0 is pressed is appended at the end, and row 0 stays where it
        ' is.
        Brosit(New DataObject(DataFormats.FileDrop, SozdatFaili(Papka, "dropped.dxf")), 1)
        Assert.Equal("deep.dxf,file2.dwg,file10.dwg,dropped.dxf", Kolonka(o.Tablica, StolbecName))
        ' Dropping row 0 itself onto row 3 moves it to the end, and the rows are numbered 1 to 4
        ' again.
        Brosit(New DataObject(o.Tablica.Rows(0)), 3)
        Assert.Equal("file2.dwg,file10.dwg,dropped.dxf,deep.dxf", Kolonka(o.Tablica, StolbecName))
        Assert.Equal("1,2,3,4", Kolonka(o.Tablica, StolbecNomer))
    End Sub

    <Fact>
    Public Sub TablicaZamenVstavkaIzBuferaIFailTrep()
        Dim o = Okno
        Dim t = o.TextTablica
        t.Rows.Clear()
        o.Button_SozdatStroku.PerformClick()
        t.CurrentCell = t.Item(1, 0)
        ' Each line of the text is a row and each tab a column; the first line fills row 0 from
        ' column 1, and the second line adds a row.
        Clipboard.SetText("cat" & vbTab & "dog" & vbCrLf & "red" & vbTab & "blue" & vbCrLf)
        o.Button_AddExcel.PerformClick()
        Assert.Equal("cat,red", Kolonka(t, 1))
        Assert.Equal("dog,blue", Kolonka(t, 2))
        Assert.Equal("1,2", Kolonka(t, 0))
        ' Pasted in the number column of row 0, one row of data is written once, from column 1.
        t.CurrentCell = t.Item(0, 0)
        Clipboard.SetText("one" & vbTab & "two" & vbCrLf)
        o.Button_AddExcel.PerformClick()
        Assert.Equal("one,red", Kolonka(t, 1))
        ' Text without a line break counts as an empty clipboard, and MSGBuferPusto is shown.
        Clipboard.SetText("no line break")
        Using Otvet As New Otvetchik("OK")
            o.Button_AddExcel.PerformClick()
            Assert.Contains(o.MSGBuferPusto.Text, Otvet.Vse)
        End Using
        o.Check_AtributiText.Checked = True
        Assert.True(t.Columns("TextColumnAtribut").Visible)
        ' Column 3 is the attribute column, shown only while Check_AtributiText is checked.
        t.Item(3, 1).Value = "TAG"

        Dim Fail As String = IO.Path.Combine(NovaiaPapka("trep"), "list.trep")
        SohranitOchistitOtkryt(Fail, t, o.Button_SaveSpisokTextFile, o.Button_UdalitALL, o.Button_OpenSpisokTextFile)
        Assert.Equal("one,red", Kolonka(t, 1))
        ' The .trep file keeps the attribute column: empty for row 0 and TAG for row 1.
        Assert.Equal(",TAG", Kolonka(t, 3))
        o.Check_AtributiText.Checked = False
    End Sub

    <Fact>
    Public Sub ProfiliDobavlenieOtkazPerekluchenieUdalenie()
        Dim o = Okno
        o.Check_RazmeriText.Checked = False
        ' Start already exists, so the add is answered Yes; this saves Start with the sizes box
        ' unchecked.
        Using New Otvetchik("Start|OK", "Yes", "OK")
            o.MnuProfilAdd.PerformClick()
        End Using
        Using Otvet As New Otvetchik("a/b|OK", "OK", "Work|OK", "OK")
            o.MnuProfilAdd.PerformClick()
            ' The name a/b is refused with a message listing the forbidden characters, and Work is
            ' then accepted and made current.
            Assert.Contains("Error = > < |", Otvet.Vse)
        End Using
        Assert.Equal("Work", o.MnuProfilCombo.Text)
        o.Check_RazmeriText.Checked = True
        o.Tablica.Rows.Clear()
        o.Tablica.Rows.Add("", "a.dwg", "a.dwg", True, "a")
        Using New Otvetchik("Work|OK", "Yes", "OK")
            ' Work is saved again with the sizes box checked and one file row.
            o.MnuProfilAdd.PerformClick()
        End Using
        Using New Otvetchik("Zeta|OK", "OK")
            o.MnuProfilAdd.PerformClick()
        End Using
        o.MnuProfilCombo.Text = "Start"
        Assert.False(o.Check_RazmeriText.Checked)
        o.MnuProfilCombo.Text = "Work"
        Assert.True(o.Check_RazmeriText.Checked)
        ' Switching profiles reloads the options, and the start mark comes back as a Boolean, not
        ' as text.
        Assert.IsType(Of Boolean)(o.Tablica.Item(StolbecStart, 0).Value)

        Using New Otvetchik("Yes", "OK")
            ' Deleting the current profile Work removes it from the combo and from ProfilList.ini,
            ' and Start becomes current.
            o.MnuProfilDelete.PerformClick()
        End Using
        Assert.Equal("Start", o.MnuProfilCombo.Text)
        Dim Profili = o.MnuProfilCombo.Items.Cast(Of Object).Select(Function(x) CStr(x)).ToList()
        Dim ProfilList = IO.File.ReadAllText(PutPapkaSaveOpenINI & "\ProfilList.ini")
        Assert.DoesNotContain("Work", Profili)
        Assert.DoesNotContain("Work", ProfilList)
        Assert.Contains("Zeta", Profili)
        Assert.Contains("Zeta", ProfilList)
        Using Otvet As New Otvetchik("Yes", "OK")
            o.MnuProfilDelete.PerformClick()
            ' Start cannot be deleted: MSGNoDeleteProfil is shown and Start stays current.
            Assert.Contains(o.MSGNoDeleteProfil.Text, Otvet.Vse)
        End Using
        Assert.Equal("Start", o.MnuProfilCombo.Text)

        ' The three grids emptied and the options saved, as on close: no row comes back on load.
        o.Tablica.Rows.Add("", "b.dwg", "b.dwg", False, "b")
        o.TextTablica.Rows.Add("", "x", "y", "")
        o.TranslatorTablica.Rows.Add("1", "AcDbText", "1A", "", "", "t")
        SubSohranitINIFOknoAutoRep()
        For Each Grid In {o.Tablica, o.TextTablica, o.TranslatorTablica}
            Grid.Rows.Clear()
        Next
        ' The second save with empty grids must overwrite the rows saved just before, or loading
        ' Start would bring them back.
        SubSohranitINIFOknoAutoRep()
        SubGetProfil("Start", False)
        Assert.Equal(0, o.Tablica.Rows.Count + o.TextTablica.Rows.Count + o.TranslatorTablica.Rows.Count)
    End Sub

    <Fact>
    Public Sub NastroikiNovostiIazykIPapkaZhurnala()
        Dim o = Okno
        Dim Nastroiki = Global.AutoReplaceCAD.My.MyProject.Forms.FOknoNastrProgramm
        o.MnuOption.PerformClick()
        Nastroiki.Check_IgnorDublicatNameFile.Checked = False
        Nastroiki.Check_CreateReservFile.Checked = False
        Nastroiki.Button_PoUmolsaniu.PerformClick()
        ' Defaults sets CreateReservFile back to checked.
        Assert.True(Nastroiki.Check_CreateReservFile.Checked)
        Using New Otvetchik("OK")
            Nastroiki.Button_Save.PerformClick()
        End Using
        ' The ignore-duplicates box, unchecked above, is also saved as 1 after defaults.
        Assert.Equal("1", UniGetINI(PutPapkaSaveOpenINI & "\FormNastroika.ini", "FormNastroika", "CheckIgnorDublicatNameFile", ""))
        Using Otvet As New Otvetchik("OK")
            Nastroiki.Button_ShowNews.PerformClick()
            Assert.Contains("news server", Otvet.Vse)
        End Using
        Nastroiki.Close()
        ' The main window is enabled again once the settings form closes.
        Assert.True(o.Enabled)

        Using Otvet As New Otvetchik("No")
            o.MnuLangCombo.Text = "French"
            Assert.Contains("Restart", Otvet.Vse)
        End Using
        ' Answering No to the restart question still writes fr to the language file.
        Assert.Equal("fr", UniGetINI(FilePolniiPutLang, "Lang", "Lang", ""))
        Using New Otvetchik("No")
            o.MnuLangCombo.Text = "English"
        End Using

        o.Text_LogFolder.Text = IO.Path.Combine(PapkaAppData, "no such folder")
        Using Otvet As New Otvetchik("OK")
            o.Button_OpenFolderLog.PerformClick()
            ' A log folder that does not exist brings up MSGNotFoundFolderLog.
            Assert.Contains(o.MSGNotFoundFolderLog.Text, Otvet.Vse)
        End Using
    End Sub
End Class
