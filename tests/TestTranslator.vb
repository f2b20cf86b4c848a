''' <summary>
''' The translator jobs through the program's own code, with the CAD stand-in's test drawing:
''' collect (all, by window, cancelled), write back by handle, and the .ttor file.
''' </summary>
Public Class TestTranslator
    ''' <summary>
    ''' The Otvetchik is created before collecting so that it answers the messages shown during the
    ''' run; it is disposed and then returned, so the caller can read the texts it collected.
    ''' </summary>
    Private Shared Function Sobrat(Rezhim As Integer, ParamArray Otvety As String()) As Otvetchik
        Dim o As New Otvetchik(Otvety)
        SubGetTextTranslator(Rezhim)
        o.Dispose()
        Return o
    End Function

    Private Shared Function Stroka(Handle As String) As DataGridViewRow
        ' Column 2 holds the handle; First throws if no row has that handle.
        Return Okno.TranslatorTablica.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(2).Value) = Handle)
    End Function

    <Fact>
    Public Sub SborVsehPoOknuIOtmena()
        Otkryt(Kopiia("tr.dxf"))
        Nastroit("DMRVTAB")
        ' The counts add up to 6+2+1+2+4+3 = 18, which is the number of rows checked next.
        Assert.Contains("DText - 6" & vbCrLf & "MText - 2" & vbCrLf & "Dim-Text - 1" & vbCrLf & "MLeader - 2" & vbCrLf & "Table - 4" & vbCrLf & "Attributes - 3", Sobrat(5, "OK").Vse)
        Dim t = Okno.TranslatorTablica
        Assert.Equal(18, t.Rows.Count)
        ' The lines of a multiline MText come back joined by CrLf.
        Assert.Equal("OLD first" & vbCrLf & "OLD second", Stroka("111").Cells(5).Value)
        ' A table cell's key joins the table's handle and two more parts with ";:;".
        Assert.Equal("AcDbTable", Stroka("141;:;1;:;0").Cells(1).Value)
        Assert.Equal("OLD c", Stroka("141;:;1;:;0").Cells(5).Value)
        ' For an attribute, columns 3, 4 and 5 hold the block name, the tag and the text.
        Assert.Equal("Stamp|NAME|OLD name", String.Join("|", Stroka("152").Cells(3).Value, Stroka("152").Cells(4).Value, Stroka("152").Cells(5).Value))

        ' The two points answered are the corners of the window; the rows inside it come first,
        ' ordered by handle, and 104 is left out.
        Sobrat(1, "0,0|OK", "60,25|OK", "OK")
        Assert.Equal("101,102,111,112", String.Join(",", t.Rows.Cast(Of DataGridViewRow).Take(4).Select(Function(r) CStr(r.Cells(2).Value))))
        Assert.DoesNotContain(t.Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells(2).Value) = "104")

        Dim Otmena = Sobrat(1, "Cancel")
        ' Cancelling at the first prompt shows only one message, and the grid then holds 6 rows.
        Assert.Single(Otmena.Teksty)
        Assert.Equal(6, t.Rows.Count)

        ' Each name of the block list is whole: Frame's text is taken, nothing of Stamp's.
        Nastroit("DB")
        Okno.Check_NameBlock.Checked = True
        Okno.Text_NameBlock.Text = "MyStamp,Frame"
        Sobrat(5, "OK")
        ' Only Frame appears among the block names, so MyStamp does not match Stamp.
        Assert.Equal("Frame", String.Join("|", t.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(3).Value)).Where(Function(b) b <> "")))

        ' More texts of one kind than the 10001 slots the list starts with: none is lost.
        Dim Mnogo = IO.Path.Combine(NovaiaPapka("many"), "many.dxf")
        ' Writes 10002 TEXT entities with hexadecimal handles and texts t1 to t10002.
        IO.File.WriteAllText(Mnogo, "0" & vbLf & "SECTION" & vbLf & "2" & vbLf & "ENTITIES" & vbLf &
            String.Concat(Enumerable.Range(1, 10002).Select(Function(i) "0" & vbLf & "TEXT" & vbLf & "5" & vbLf & Hex(i) & vbLf & "1" & vbLf & "t" & i & vbLf)) &
            "0" & vbLf & "ENDSEC" & vbLf & "0" & vbLf & "EOF" & vbLf)
        Otkryt(Mnogo)
        Nastroit("D")
        Sobrat(5, "OK")
        Try
            Assert.Equal(10002, t.Rows.Count)
            Assert.Equal("t10002", t.Item(5, 10001).Value)
        Finally
            ' The large grid is cleared even when an assertion fails, so the following tests start
            ' small.
            t.Rows.Clear()
        End Try
    End Sub

    <Fact>
    Public Sub ZapisObratnoPoHandlam()
        Dim Put = Kopiia("tr-set.dxf")
        Otkryt(Put)
        Nastroit("DMRVTA")
        Sobrat(5, "OK")
        Stroka("101").Cells(5).Value = "Text one"
        Stroka("111").Cells(5).Value = "Multi" & vbCrLf & "line"
        Stroka("121").Cells(5).Value = "Dim text"
        Stroka("131").Cells(5).Value = "Leader"
        Stroka("141;:;1;:;0").Cells(5).Value = "Cell"
        Stroka("152").Cells(5).Value = "Attribute"
        Using o As New Otvetchik("OK")
            SubSetTextTranslator()
            Assert.Contains("DText - 4" & vbCrLf & "MText - 2" & vbCrLf & "Dim-Text - 1" & vbCrLf & "MLeader - 2" & vbCrLf & "Table - 4" & vbCrLf & "Attributes - 3", o.Vse)
        End Using
        ' Carriage returns are removed, so each value line is bounded by LF on both sides.
        Dim Fail = IO.File.ReadAllText(Put).Replace(vbCr, "")
        ' The MText line break is written back as \P, and texts that were not edited, such as Head
        ' OLD and OLD code, stay as they were.
        For Each s In {"Text one", "Multi\Pline", "Dim text", "Leader", "Cell", "Attribute", "Head OLD", "OLD code"}
            Assert.Contains(vbLf & s & vbLf, Fail)
        Next
        Assert.DoesNotContain("OLD text", Fail)
    End Sub

    <Fact>
    Public Sub FailTtorTudaIObratno()
        Otkryt(Kopiia("tr-ttor.dxf"))
        Nastroit("DMRVTAB")
        Sobrat(5, "OK")
        Dim t = Okno.TranslatorTablica
        ' A line break inside a cell checks that multiline text survives the file.
        t.Item(5, 0).Value = "edited" & vbLf & "outside"
        ' Flattens the grid: cells joined by |, rows by LF, with CR removed so that CrLf and Lf
        ' compare equal.
        Dim Tablica = Function() String.Join(vbLf, t.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join("|", r.Cells.Cast(Of DataGridViewCell).Select(Function(c) CStr(c.Value))))).Replace(vbCr, "")
        Dim Bylo = Tablica()
        Dim Fail = IO.Path.Combine(NovaiaPapka("ttor"), "list.ttor")
        Okno.TabViborImport.SelectedIndex = 1
        SohranitOchistitOtkryt(Fail, t, Okno.Button_SaveSpisokTranslatorFile, Okno.Button_UdalitALLTranslator, Okno.Button_OpenSpisokTranslatorFile)
        Okno.TabViborImport.SelectedIndex = 0
        ' The .ttor round trip gives back every cell unchanged.
        Assert.Equal(Bylo, Tablica())
    End Sub

    <Fact>
    Public Sub TekstBezKodovFormatirovania()
        Dim Put = IO.Path.Combine(NovaiaPapka("codes"), "codes.dxf")
        Dim Teksty = {"{\fArial|b1;Bold} \H2.5x;big\Ptwo", "x\S1/2;", "a\S3^4;b", "\{braces\} and \\ slash", "\C1;red \Lunder\l \Q15;tilt"}
        IO.File.WriteAllText(Put, "0" & vbLf & "SECTION" & vbLf & "2" & vbLf & "ENTITIES" & vbLf &
            String.Concat(Teksty.Select(Function(s, i) "0" & vbLf & "MTEXT" & vbLf & "5" & vbLf & (301 + i) & vbLf & "8" & vbLf & "0" & vbLf & "1" & vbLf & s & vbLf)) &
            "0" & vbLf & "ENDSEC" & vbLf & "0" & vbLf & "EOF" & vbLf)
        Otkryt(Put)
        Nastroit("M")
        Sobrat(5, "OK")
        ' Formatting codes are removed: \P becomes CrLf, \S1/2; and \S3^4; become 1/2 and 3/4,
        ' escaped braces and backslash stay as literal characters, and the font, height, color,
        ' underline and oblique codes are dropped.
        Assert.Equal({"Bold big" & vbCrLf & "two", "x1/2", "a3/4b", "{braces} and \ slash", "red under tilt"},
                     Okno.TranslatorTablica.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(5).Value)).ToArray())
    End Sub
End Class
