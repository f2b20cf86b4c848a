Public Class TestProba
    <Fact>
    Public Sub Numbering()
        Using o As New Otvetchik("No")
            Dim r = MsgBox("Restart?", MsgBoxStyle.YesNo, "T")
            Assert.Equal(MsgBoxResult.No, r)
            Dim s = InputBox("Name?", "Profile", "x")
            Assert.Equal("", s)
            Assert.Contains("Restart?", o.Vse)
        End Using
        Using o As New Otvetchik("abc|OK")
            Assert.Equal("abc", InputBox("Name?", "Profile", "x"))
        End Using
        Using o As New Otvetchik()
            Assert.Equal("", ClassFolderSelectDialog.Show(IntPtr.Zero, "", "Select a folder").FileName)
        End Using
    End Sub
End Class
