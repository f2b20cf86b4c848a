<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program once per test run as its Sub Main does, with APPDATA in a folder of the
''' test's own, and hands out the main window's default instance.
''' </summary>
Public Module Programma
    Public ReadOnly PapkaAppData As String = IO.Path.Combine(IO.Path.GetTempPath(), "AutoReplaceCAD.Tests." & Process.GetCurrentProcess().Id)
    Private Zapushena As Boolean

    Public ReadOnly Property Okno As FOknoAutoRep
        Get
            Zapustit()
            Return Global.AutoReplaceCAD.My.MyProject.Forms.FOknoAutoRep
        End Get
    End Property

    Public Sub Zapustit()
        If Zapushena Then Return
        Zapushena = True
        IO.Directory.CreateDirectory(PapkaAppData)
        Environment.SetEnvironmentVariable("APPDATA", PapkaAppData)
        SubZapuskProgrammi()
        Global.AutoReplaceCAD.My.MyProject.Forms.FOknoAutoRep.Show()
        Application.DoEvents()
    End Sub
End Module
