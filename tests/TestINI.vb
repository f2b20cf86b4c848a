''' <summary>
''' Checks the program's INI helpers against one file, t.ini, in a new folder from NovaiaPapka;
''' xUnit makes a new instance for each test, so each Fact starts with its own file. Section and key
''' names match without case, a later write replaces a value, line breaks in a value come back
''' whole, and a missing key or file gives the default.
''' </summary>
Public Class TestINI
    Private ReadOnly Fail As String = IO.Path.Combine(NovaiaPapka("ini"), "t.ini")

    <Fact>
    Public Sub ZapisChtenieRegistrIPerenosyStrok()
        UniWriteINI(Fail, "Main", "Key", "one" & vbCrLf & "two")
        UniWriteINI(Fail, "main", "KEY", "three")
        UniWriteINI(Fail, "Other", "Key", "x")
        Assert.Equal("three", UniGetINI(Fail, "MAIN", "key", "d"))
        UniWriteINI(Fail, "Main", "Lines", "a" & vbCrLf & "b")
        Assert.Equal("a" & vbCrLf & "b", UniGetINI(Fail, "Main", "Lines", ""))
        Assert.Equal("d", UniGetINI(Fail, "Main", "Missing", "d"))
        Assert.Equal("d", UniGetINI(Fail & ".none", "Main", "Key", "d"))
        Dim Bytes = IO.File.ReadAllBytes(Fail)
        ' The file begins with FF FE, the UTF-16 little-endian byte order mark.
        Assert.Equal({CByte(&HFF), CByte(&HFE)}, Bytes.Take(2).ToArray())
    End Sub

    <Fact>
    Public Sub UdalenieKluchaISekcii()
        UniWriteINI(Fail, "A", "K1", "1")
        UniWriteINI(Fail, "A", "K2", "2")
        UniWriteINI(Fail, "B", "K1", "b")
        UniWriteINI(Fail, "A", "K1", Nothing)
        Assert.Equal("gone", UniGetINI(Fail, "A", "K1", "gone"))
        Assert.Equal("2", UniGetINI(Fail, "A", "K2", ""))
        SubDeleteSectionINI(Fail, "a")
        Assert.Equal("gone", UniGetINI(Fail, "A", "K2", "gone"))
        Assert.Equal("b", UniGetINI(Fail, "B", "K1", ""))
        UniWriteINI(Fail, "A", "K3", "3")
        Assert.Equal("3", UniGetINI(Fail, "A", "K3", ""))
    End Sub
End Class
