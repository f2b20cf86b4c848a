Imports System.IO.Compression
Imports System.Text.RegularExpressions

''' <summary>
''' The translator table goes out to an .xlsx file and back through the program's own export and
''' import (and so through the Excel stand-in); the file is read and changed with the zip classes.
''' </summary>
Public Class TestExcel
    Private Shared Function SheetXml(Put As String) As String
        Using z = ZipFile.OpenRead(Put), r As New IO.StreamReader(z.GetEntry("xl/worksheets/sheet1.xml").Open())
            Return r.ReadToEnd()
        End Using
    End Function

    <Fact>
    Public Sub ExportEditImport()
        Dim Put = IO.Path.Combine(IO.Path.GetTempPath(), "AutoReplaceCAD.Tests." & Process.GetCurrentProcess().Id & ".xlsx")
        IO.File.Delete(Put)
        Dim T = Okno.TranslatorTablica
        T.Rows.Clear()
        T.Rows.Add("1", "AcDbText", "2A1", "", "", "Первый текст")
        T.Rows.Add("2", "AcDbMText", "2B7", "Block1", "TAG", "Second \P line")
        Using o As New Otvetchik(Put & "|Save", "OK")
            SubTranslatorExportExcel()
            Assert.DoesNotContain("Error", o.Vse)
        End Using

        ' The sheet as a spreadsheet program sees it: headers in row 1, the text twice (F and G).
        Dim Xml = SheetXml(Put)
        Assert.Contains("Первый текст", Xml)
        Assert.Matches("r=""G3""[^>]*><x:v>Second \\P line</x:v>", Xml)

        ' The translator's work: column 7 of the second row gets a new text.
        Using z = ZipFile.Open(Put, ZipArchiveMode.Update)
            z.GetEntry("xl/worksheets/sheet1.xml").Delete()
            Using w As New IO.StreamWriter(z.CreateEntry("xl/worksheets/sheet1.xml").Open())
                w.Write(Regex.Replace(Xml, "<x:c r=""G3""[^>]*>.*?</x:c>", "<x:c r=""G3"" t=""inlineStr""><x:is><x:t>Zweiter Text</x:t></x:is></x:c>"))
            End Using
        End Using

        T.Rows.Clear()
        Using o As New Otvetchik(Put & "|Open", "OK")
            SubTranslatorImportExcel()
            Assert.DoesNotContain("Error", o.Vse)
        End Using
        Assert.Equal(2, T.Rows.Count)
        Assert.Equal("AcDbText", T.Item(1, 0).Value)
        Assert.Equal("Первый текст", T.Item(5, 0).Value)
        Assert.Equal("2B7", T.Item(2, 1).Value)
        Assert.Equal("Zweiter Text", T.Item(5, 1).Value)

        ' A file that is no .xlsx is refused, and the grid is left empty.
        IO.File.WriteAllText(Put, "not a spreadsheet")
        Using o As New Otvetchik(Put & "|Open", "OK")
            SubTranslatorImportExcel()
            Assert.Contains("Error export", o.Vse)
        End Using
        Assert.Equal(0, T.Rows.Count)
        IO.File.Delete(Put)
    End Sub
End Class
