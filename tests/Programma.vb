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

Public Module Faili
    ''' <summary>A new empty folder under the test's APPDATA folder.</summary>
    Public Function NovaiaPapka(Name As String) As String
        Dim Put As String = IO.Path.Combine(PapkaAppData, Name & "." & Guid.NewGuid().ToString("N").Substring(0, 6))
        IO.Directory.CreateDirectory(Put)
        Return Put
    End Function

    ''' <summary>Makes the files (relative names, subfolders allowed) and returns their paths.</summary>
    Public Function SozdatFaili(Papka As String, ParamArray Imena As String()) As String()
        Return Imena.Select(Function(Imia)
                                Dim Put As String = IO.Path.Combine(Papka, Imia)
                                IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(Put))
                                IO.File.WriteAllText(Put, "0" & vbLf & "EOF" & vbLf)
                                Return Put
                            End Function).ToArray()
    End Function

    ''' <summary>
    ''' Saves a grid's list to the file with the Save button, empties the grid with the clear
    ''' button and opens the file back with the Open button, answering the dialogs and messages.
    ''' </summary>
    Public Sub SohranitOchistitOtkryt(Fail As String, Grid As DataGridView, Sohranit As Button, Ochistit As Button, Otkryt As Button)
        Using New Otvetchik(Fail & "|Save", "OK")
            Sohranit.PerformClick()
        End Using
        Ochistit.PerformClick()
        Assert.Equal(0, Grid.Rows.Count)
        Using New Otvetchik(Fail & "|Open", "OK")
            Otkryt.PerformClick()
        End Using
    End Sub

    Public Function Kolonka(Grid As DataGridView, Stolbec As Integer) As String
        Return String.Join(",", Grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(Stolbec).Value)))
    End Function
End Module
