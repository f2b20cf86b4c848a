''' <summary>
''' The rules the replace jobs rest on: how a text is replaced, which table rows apply, the save
''' format and the name each drawing is saved under.
''' </summary>
Public Class TestPravila
    ''' <summary>
    ''' The three flags are regex, whole word and match case; without the last, case is ignored.
    ''' MText codes such as {\C1; and \P stay as they are while the text around them is replaced,
    ''' and %%C, %%D and \U+00B1 match as ∅, ° and ±.
    ''' </summary>
    <Theory>
    <InlineData("{\fArial|b0;OLD} first\POLD", "OLD", "NEW", False, False, False, "{\fArial|b0;NEW} first\PNEW")>
    <InlineData("{\C1;ab}-ab", "ab", "xyz", False, False, False, "{\C1;xyz}-xyz")>
    <InlineData("{\C1;abc}-abc", "abc", "x", False, False, False, "{\C1;x}-x")>
    <InlineData("A12 B3", "\d+", "N", True, False, False, "AN BN")>
    <InlineData("cat category", "cat", "dog", True, True, False, "dog category")>
    <InlineData("OLD text OLDER", "OLD", "NEW", False, True, False, "NEW text OLDER")>
    <InlineData("Old OLD", "OLD", "NEW", False, False, True, "Old NEW")>
    <InlineData("Old OLD", "old", "new", False, False, False, "new new")>
    <InlineData("%%C50 %%D", "∅50", "D50", False, False, False, "D50 °")>
    <InlineData("\U+00B10.5", "±", "+/-", False, False, False, "+/-0.5")>
    <InlineData("text", "zz", "y", False, False, False, Nothing)>
    <InlineData("a\S1^2; OLD", "OLD", "NEW", False, False, False, "a\S1^2; NEW")>
    <InlineData("A12 B3", "([A-Z])(\d+)", "$2$1", True, False, False, "12A 3B")>
    Public Sub ReplaceTextPravila(Tekst As String, Poisk As String, Zamena As String, Regex As Boolean, SlovoCeloe As Boolean, Registr As Boolean, Ozhidaetsia As String)
        ' ReplaceText reports a match through its ByRef first argument; a Nothing in Ozhidaetsia
        ' means no match is expected.
        Dim EstZamena As Boolean
        Dim Rezultat As String = ReplaceText(EstZamena, Tekst, Poisk, Zamena, Regex, SlovoCeloe, Registr)
        Assert.Equal(Ozhidaetsia IsNot Nothing, EstZamena)
        ' Without a match the returned text is not checked.
        If EstZamena Then Assert.Equal(Ozhidaetsia, Rezultat)
    End Sub

    <Theory>
    <InlineData("Intro \pxi-3,l3;Body", "Intro Body")>
    <InlineData("{\U+0417}{\U+0430}", "За")>
    Public Sub UnformatMtextPravila(Tekst As String, Ozhidaetsia As String)
        ' The paragraph code \pxi-3,l3; is dropped, and each braced \U+ code becomes its
        ' character.
        Assert.Equal(Ozhidaetsia, UnformatMtext(Tekst))
    End Sub

    ''' <summary>Sets the replacement table and the first-row option the way a run does.</summary>
    Private Shared Sub Tablica(OdnaStroka As Boolean, ParamArray Stroki As String())
        ' Nastroit with no kind letters unticks every kind. SubGetListTextTablica and
        ' SubViborReplace then read the rows as a run does, before FunZamenitText uses them.
        Nastroit("", Stroki)
        Okno.Option_OdinStroka.Checked = OdnaStroka
        Okno.Option_AllStroki.Checked = Not OdnaStroka
        SubGetListTextTablica()
        SubViborReplace()
    End Sub

    <Fact>
    Public Sub FunZamenitTextStrokiITegi()
        Dim EstZamena As Boolean
        ' With all rows the replacements chain: A becomes B by the first row, then C by the
        ' second, and CountDText counts both. With only the first row (next call) A stops at B,
        ' counted once.
        Tablica(False, "A|B", "B|C")
        Assert.Equal("C", FunZamenitText("A", "DText", "", EstZamena))
        Assert.True(EstZamena)
        Assert.Equal(2, CountDText)
        Tablica(True, "A|B", "B|C")
        Assert.Equal("B", FunZamenitText("A", "DText", "", EstZamena))
        Assert.Equal(1, CountDText)
        Assert.Equal("Q", FunZamenitText("Q", "DText", "", EstZamena))
        Assert.False(EstZamena)

        ' A row with a tag applies only to an attribute of that tag. T1 takes X, and the second
        ' row then finds no A. T2 skips the first row and gets Y. MText ignores the tag and gets
        ' X.
        Tablica(False, "A|X|T1", "A|Y")
        Assert.Equal("X", FunZamenitText("A", "AttributText", "T1", EstZamena))
        Assert.Equal("Y", FunZamenitText("A", "AttributText", "T2", EstZamena))
        Assert.Equal("X", FunZamenitText("A", "MText", "", EstZamena))
        Assert.Equal(2, CountAttributText)

        ' A cleared table keeps none of the rows before it.
        Tablica(False)
        Assert.Equal("A", FunZamenitText("A", "MText", "", EstZamena))
    End Sub

    <Fact>
    Public Sub FunctSaveAsVersiaPoSpiskuIProgramme()
        Nastroit("")
        AppCAD = CreateObject("AutoCAD.Application")
        Dim Proverit = Sub(Marka As String, Indeks As Integer, Versia As Integer, Tip As String)
                           AppCADMarka = Marka
                           Okno.Combo_SaveVersia.SelectedIndex = Indeks
                           Assert.Equal(Versia, FunctSaveAsVersia().SaveAsVersia)
                           Assert.Equal(Tip, FunctSaveAsVersia().SaveAsDWGorDXF)
                       End Sub
        ' At index 0, AutoCAD and BricsCAD follow the program setting (60 gives dwg, 25 gives
        ' dxf), while nanoCAD gets 48 whatever the setting is.
        Proverit("AutoCAD", 0, 60, "dwg")
        AppCAD.Preferences.OpenSave.SaveAsType = 25
        Proverit("AutoCAD", 0, 25, "dxf")
        Proverit("BricsCAD", 0, 60, "dwg")
        Proverit("nanoCAD", 0, 48, "dwg")
        AppCAD.Preferences.OpenSave.SaveAsType = 60
        ' The other indexes are fixed: 1 gives 1 dxf, 14 gives 60 dwg, 15 gives 61 dxf and 19
        ' gives 71 dxf.
        Proverit("AutoCAD", 1, 1, "dxf")
        Proverit("AutoCAD", 14, 60, "dwg")
        Proverit("AutoCAD", 15, 61, "dxf")
        Proverit("AutoCAD", 19, 71, "dxf")
    End Sub

    <Fact>
    Public Sub ImenaSohraneniaKazhdyiRezhim()
        Dim Papka = NovaiaPapka("imena")
        Dim Put = Kopiia("plan.dxf", Papka)
        ' Backslashes become slashes so that the paths compare with Papka joined by "/".
        Dim Imia = Function(Rasshirenie As String) CStr(FunctGetDocFullName("plan.dxf", Put, Rasshirenie)).Replace("\", "/")
        Dim Rezerv = IO.Path.Combine(Papka, "plan - reserve.dwg")
        Dim Nastroiki = Global.AutoReplaceCAD.My.MyProject.Forms.FOknoNastrProgramm
        Nastroit("")
        With Okno
            .Option_SaveRadomSFailom.Checked = True
            Assert.Equal(Papka & "/plan.dwg", Imia("dwg"))
            ' The copied plan.dxf already takes the name, so the numbered name is used.
            Assert.Equal(Papka & "/plan(1).dxf", Imia("dxf"))
            .Option_SaveVPapku.Checked = True
            .Text_PutPapkaSaveVPapku.Text = Papka & "/v"
            Assert.Equal(Papka & "/v/plan.dwg", Imia("dwg"))
            Assert.True(IO.Directory.Exists(Papka & "/v"))
            .Option_SaveNewPapkaSave.Checked = True
            .Text_NameNewPapkaSave.Text = "nov"
            Assert.Equal(Papka & "/nov/plan.dxf", Imia("dxf"))
            Assert.True(IO.Directory.Exists(Papka & "/nov"))
            .Option_SaveZamenitFile.Checked = True
            Nastroiki.Check_CreateReservFile.Checked = False
            ' Replacing the file returns the drawing's own path. With the reserve option on, a
            ' copy with the same text is first saved as "plan - reserve.dwg".
            Assert.Equal(Put, Imia("dwg"))
            Assert.False(IO.File.Exists(Rezerv))
            Nastroiki.Check_CreateReservFile.Checked = True
            Assert.Equal(Put, Imia("dwg"))
            Assert.Equal(IO.File.ReadAllText(Put), IO.File.ReadAllText(Rezerv))
        End With
    End Sub

    <Fact>
    Public Sub ProverkaEstFileToNomerDaetSvobodnoeImia()
        Dim Papka = NovaiaPapka("nomer")
        Assert.Equal(Papka & "/plan.dwg", ProverkaEstFileToNomer(Papka, "plan", "dwg"))
        SozdatFaili(Papka, "plan.dwg", "plan(1).dwg", "plan(3).dwg")
        ' With plan, (1) and (3) taken, the lowest free number, 2, is given. The dxf name is
        ' checked on its own, so it stays unnumbered.
        Assert.Equal(Papka & "/plan(2).dwg", ProverkaEstFileToNomer(Papka, "plan", "dwg"))
        Assert.Equal(Papka & "/plan.dxf", ProverkaEstFileToNomer(Papka, "plan", "dxf"))
    End Sub
End Class
