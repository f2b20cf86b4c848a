''' <summary>
''' Checks the main window after startup: its title, combo contents, the Start profile and its
''' folder. It also checks that the row buttons move, delete and renumber file rows, and that
''' cancelling a folder choice keeps the typed path.
''' </summary>
Public Class TestZapusk
    <Fact>
    Public Sub ZapuskDaetOknoSeSpiskamiIProfilemStart()
        Dim o = Okno
        Assert.Equal("AutoReplaceCAD", o.Text)
        ' The startup flag is set once the window is loaded.
        Assert.True(ZapuskProgrammi)
        Assert.Equal(7, o.Combo_VersiaCAD.Items.Count)
        Assert.Equal("AutoCAD", o.Combo_VersiaCAD.Text)
        Assert.Equal(23, o.Combo_NomerAutoCAD.Items.Count)
        Assert.Equal(20, o.Combo_SaveVersia.Items.Count)
        Assert.Equal(14, o.MnuLangCombo.Items.Count)
        Assert.Equal("English", o.MnuLangCombo.Text)
        Assert.Equal("Start", o.MnuProfilCombo.Text)
        Assert.Equal(5, o.Tablica.ColumnCount)
        Assert.True(IO.Directory.Exists(PutPapkaSaveOpenINI & "\Profil\Start"))
    End Sub

    <Fact>
    Public Sub KnopkiStrokPeremeshaiutUdaliaiutINumeruiut()
        Dim o = Okno
        o.Tablica.Rows.Clear()
        SubTablDobavitFileDrop(SozdatFaili(NovaiaPapka("rows"), "a.dwg", "b.dwg", "c.dwg", "d.dwg"))
        SubVidelitStroku(o.Tablica, 2)
        o.Button_UpStroka.PerformClick()
        Assert.Equal("a.dwg,c.dwg,b.dwg,d.dwg", Kolonka(o.Tablica, StolbecName))
        ' Moving a row up keeps it selected, so it is now current at index 1.
        Assert.Equal(1, o.Tablica.CurrentRow.Index)
        ' These buttons move the row to the very end or the very start.
        o.Button_FDownStroka.PerformClick()
        Assert.Equal("a.dwg,b.dwg,d.dwg,c.dwg", Kolonka(o.Tablica, StolbecName))
        o.Button_FUpStroka.PerformClick()
        o.Button_DownStroka.PerformClick()
        Assert.Equal("a.dwg,c.dwg,b.dwg,d.dwg", Kolonka(o.Tablica, StolbecName))
        o.Button_DeleteStroka.PerformClick()
        Assert.Equal("a.dwg,b.dwg,d.dwg", Kolonka(o.Tablica, StolbecName))
        Assert.Equal("1,2,3", Kolonka(o.Tablica, StolbecNomer))
        ' After deleting, the row below becomes current and the number column is rewritten 1,2,3.
        Assert.Equal(1, o.Tablica.CurrentRow.Index)
    End Sub

    <Fact>
    Public Sub OtmenaVyboraPapkiOstavliaetPut()
        Dim o = Okno
        o.Text_LogFolder.Text = "keep"
        Using Otvet As New Otvetchik("Cancel")
            o.Button_GetFolderLog.PerformClick()
            ' Only the cancelled folder dialog shows a message, and the typed path stays as it
            ' was.
            Assert.Single(Otvet.Teksty)
        End Using
        Assert.Equal("keep", o.Text_LogFolder.Text)
    End Sub
End Class
