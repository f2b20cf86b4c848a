''' <summary>
''' The two replace jobs, run through the program's own code (SubZapuskReplace) with the CAD
''' stand-in as the CAD program; the result is read back from the written DXF files.
''' </summary>
Public Class TestZamena
    ''' <summary>The summary's counts, as the closing message gives them.</summary>
    Private Shared Function Itog(ParamArray Chisla As Object()) As String
        Return String.Format("DText - {0}" & vbCrLf & "MText - {1}" & vbCrLf & "Dim-Text - {2}" & vbCrLf & "MLeader - {3}" & vbCrLf & "Table - {4}" & vbCrLf & "Attributes - {5}", Chisla)
    End Function

    ''' <summary>Runs the replace as the Start button does, answering every message with OK.</summary>
    Private Shared Sub Zamenit(ParamArray Chisla As Object())
        Using o As New Otvetchik("OK", "OK")
            SubZapuskReplace()
            Assert.True(o.Vse.Contains(Itog(Chisla)), o.Vse)
        End Using
    End Sub

    ''' <summary>Each of Da is a whole value line of the DXF text, none of Net is.</summary>
    Private Shared Sub Est(Tekst As String, Da As String(), Net As String())
        Tekst = Tekst.Replace(vbCr, "")
        For Each s In Da
            Assert.Contains(vbLf & s & vbLf, Tekst)
        Next
        For Each s In Net
            Assert.DoesNotContain(vbLf & s & vbLf, Tekst)
        Next
    End Sub

    <Fact>
    Public Sub ZamenaVOtkrytomChertezhe()
        Dim Put = Kopiia("otkryt.dxf")
        Otkryt(Put)
        Nastroit("DMRVTA", "OLD|NEW", "")
        Okno.Option_ActiveDoc.Checked = True
        Okno.Check_IgnorSloiZablokir.Checked = True
        Zamenit(3, 1, 1, 2, 2, 3)
        Est(IO.File.ReadAllText(Put), {"NEW text", "NEWER text, NEW", "NEW on sheet", "{\fArial|b0;NEW} first\PNEW second", "NEW <>", "NEW leader", "NEW leader on sheet",
            "Head NEW", "NEW c", "NEW name", "NEW code", "NEW const", "OLD locked", "OLD mtext locked", "OLD in block", "OLD frame"}, {"OLD text", "NEW locked", "NEW in block"})

        ' Only layout Layout1, texts inside the block Frame, whole word and case.
        Otkryt(Kopiia("otkryt.dxf"))
        Nastroit("DB", "old|NEW", "OLD|NEW")
        Okno.Option_ActiveDoc.Checked = True
        Okno.Option_OnlyLayouts.Checked = True
        Okno.Text_NameLayouts.Text = "layout1"
        Okno.Check_NameBlock.Checked = True
        Okno.Text_NameBlock.Text = "Frame"
        Okno.Check_SlovoCeloe.Checked = True
        Okno.Check_UchitivatRegistr.Checked = True
        Zamenit(2, 0, 0, 0, 0, 0)
        Est(IO.File.ReadAllText(Put), {"NEW on sheet", "NEW frame", "OLD text", "OLDER text, old", "OLD in block"}, {"NEW text"})

        ' Each name of the block list is whole: neither Stamp nor Frame is in "MyStamp,OtherFrame".
        Otkryt(Kopiia("otkryt.dxf"))
        Nastroit("AB", "OLD|NEW")
        Okno.Option_ActiveDoc.Checked = True
        Okno.Check_NameBlock.Checked = True
        Okno.Text_NameBlock.Text = "MyStamp,OtherFrame"
        Zamenit(0, 0, 0, 0, 0, 0)
        Est(IO.File.ReadAllText(Put), {"OLD name", "OLD const", "OLD frame", "OLD in block"}, {"NEW name", "NEW frame"})

        ' A table's cells are counted once each, the last row's too.
        Nastroit("T", "d|dd")
        Okno.Option_ActiveDoc.Checked = True
        Zamenit(0, 0, 0, 0, 3, 0)
        Est(IO.File.ReadAllText(Put), {"Headd OLdd", "OLdd c", "dd"}, {"d"})
    End Sub

    <Fact>
    Public Sub ZamenaVSpiskeFailov()
        Dim Papka = NovaiaPapka("spisok")
        Dim Faili = {Kopiia("a.dxf", Papka), Kopiia("b.dwg", Papka), IO.Path.Combine(Papka, "missing.dxf")}
        Otkryt(Kopiia("otkryt2.dxf"))
        Nastroit("DM", "OLD|NEW")
        With Okno
            .Option_ViborDoc.Checked = True
            .Tablica.Rows.Clear()
            For Each Put In Faili
                .Tablica.Rows.Add("", IO.Path.GetFileName(Put), Put, False, IO.Path.GetFileNameWithoutExtension(Put))
            Next
            .Option_SaveNewPapkaSave.Checked = True
            .Text_NameNewPapkaSave.Text = "out"
            .Combo_SaveVersia.SelectedIndex = 15
            .Check_ClosePosleStart.Checked = True
            .Option_RunAllFiles.Checked = True
            .Check_LogFolder.Checked = True
            .Text_LogFolder.Text = Papka
        End With
        Zamenit(4, 2, 0, 0, 0, 0)
        For Each Imia In {"a.dxf", "b.dxf"}
            Est(IO.File.ReadAllText(IO.Path.Combine(Papka, "out", Imia)), {"NEW text", "NEW locked", "NEW mtext locked"}, {"OLD text"})
        Next
        Est(IO.File.ReadAllText(Faili(0)), {"OLD text"}, {"NEW text"})
        ' The file that does not open is skipped: no other drawing is saved under its name.
        Assert.False(IO.File.Exists(IO.Path.Combine(Papka, "out", "missing.dxf")))
        Assert.Equal("True,True,False", Kolonka(Okno.Tablica, StolbecStart))
        Assert.Contains("b.dwg", IO.File.ReadAllText(IO.Directory.GetFiles(Papka, "*.log").Single()))
        Assert.Equal("otkryt2.dxf", CreateObject("AutoCAD.Application").ActiveDocument.Name)

        ' A save that fails (the folder to save into is a file) leaves the rows unmarked.
        Okno.Tablica.Item(StolbecStart, 0).Value = False
        Okno.Tablica.Item(StolbecStart, 1).Value = False
        Okno.Option_SaveVPapku.Checked = True
        Okno.Text_PutPapkaSaveVPapku.Text = Faili(0)
        Zamenit(4, 2, 0, 0, 0, 0)
        Assert.Equal("False,False,False", Kolonka(Okno.Tablica, StolbecStart))
    End Sub
End Class
