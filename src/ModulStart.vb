''' <summary>
''' Main fills the program's shared settings, then hands the main form to Application.Run, which
''' blocks until that window closes; the STA thread is what WinForms and COM automation need.
''' </summary>
Module ModulStart
    <STAThread()>
    Public Sub Main()
        SubZapuskProgrammi()
        Application.Run(FOknoAutoRep)
    End Sub

    ''' <summary>
    ''' The program's start: names, INI folder, language and the last profile are set before the
    ''' main window is shown.
    ''' </summary>
    Public Sub SubZapuskProgrammi()
        ' A step that raises an error is skipped, and start-up goes on with the next one.
        On Error Resume Next
        NamePrograma = "AutoReplaceCAD"
        VersionPrograma = System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString
        NamePapkaINISaveOpen = "AutoReplaceCAD"
        LangPrograma = "Eng"

        PutiFailovSohranenia()
        FilePolniiPutLang = PutPapkaSaveOpenINI & "\Lang.ini"
        ActivLang = UniGetINI(FilePolniiPutLang, "Lang", "Lang", "en")
        ' An unknown culture name raises an error here, so the UI culture stays as it was.
        System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(ActivLang)

        UstanovitRazdelitel()
        FOknoAutoRep.SubStartFormAutoRep()
        PoluchitSpisokProfilIni()
        SubPoluchitINIProfilName()
        SubGetProfil(FOknoAutoRep.MnuProfilCombo.Text, False)
        SubPoluchitNastroikiFOknoNastrProgramm()
        ZapuskProgrammi = True
    End Sub
End Module
