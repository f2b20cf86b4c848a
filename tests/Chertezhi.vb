''' <summary>
''' The test drawings: copies of the small DXF drawing Chertezhi/Obrazec.dxf, the drawing open in
''' the CAD stand-in, and the main window's replace options.
''' </summary>
Public Module Chertezhi
    Public Function Kopiia(Imia As String, Optional Papka As String = Nothing) As String
        Papka = If(Papka, IO.Path.Combine(PapkaAppData, "dwg"))
        IO.Directory.CreateDirectory(Papka)
        Dim Put As String = IO.Path.Combine(Papka, Imia)
        IO.File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Chertezhi", "Obrazec.dxf"), Put, True)
        Return Put
    End Function

    ''' <summary>Leaves only that drawing open in the CAD stand-in.</summary>
    Public Sub Otkryt(Put As String)
        Dim Cad As Object = CreateObject("AutoCAD.Application")
        Do While Cad.ActiveDocument IsNot Nothing
            Cad.ActiveDocument.Close(False)
        Loop
        Cad.Documents.Open(Put)
    End Sub

    ''' <summary>
    ''' Sets the main window for a replace run: the CAD (AutoCAD, no version), the kinds ticked
    ''' (letters D M R V T A B in the order of the window), no filter or option, and the replacement
    ''' table's rows "find|replace|tag".
    ''' </summary>
    Public Sub Nastroit(Vidy As String, ParamArray Stroki As String())
        Using New Otvetchik()
            Zapustit()
        End Using
        With Okno
            .Combo_VersiaCAD.SelectedIndex = 0
            .Combo_NomerAutoCAD.SelectedIndex = 0
            Dim Galochki = {.Check_OdnoStrokText, .Check_MnogoStrokText, .Check_RazmeriText, .Check_VinoskiText, .Check_TabliciText, .Check_AtributiText, .Check_VnutriBlock}
            For i As Integer = 0 To Galochki.Length - 1
                Galochki(i).Checked = Vidy.Contains("DMRVTAB"(i))
            Next
            For Each Galochka In {.Check_UseRegex, .Check_SlovoCeloe, .Check_UchitivatRegistr, .Check_OnlyLayer, .Check_IgnorSloiZablokir, .Check_NameBlock, .Check_StopCloseFile, .Check_LogFolder}
                Galochka.Checked = False
            Next
            .Option_AllVkladki.Checked = True
            .Option_AllStroki.Checked = True
            .TextTablica.Rows.Clear()
            For Each Stroka In Stroki
                Dim Chasti = (Stroka & "||").Split("|"c)
                .TextTablica.Rows.Add("", Chasti(0), Chasti(1), Chasti(2))
            Next
        End With
    End Sub
End Module
