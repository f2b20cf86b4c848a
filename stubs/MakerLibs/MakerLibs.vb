' Stand-ins for the maker's own libraries (kdmnanover, kdmnews, kdmupdate, kdmcadlib), which
' can't be had here. Only the members that AutoReplaceCAD calls are present.

Namespace kdmnanover
    ''' <summary>Stand-in for the nanoCAD version reader: it takes the call and does nothing.</summary>
    Public Class GetNanoVer
        Public Sub ReaderNanoVer(X As Integer, Y As Integer, Owner As Object, NameProgram As String, Proverka As String)
        End Sub
    End Class
End Namespace

Namespace kdmnews
    ''' <summary>Stand-in for the news window: the news server can't be had, so it says so.</summary>
    Public Class GetNews
        Public Sub ShowFormNews()
            System.Windows.Forms.MessageBox.Show("News are not available: the news server can't be reached from this build.", "News")
        End Sub
    End Class
End Namespace

Namespace kdmupdate
    ''' <summary>Stand-in for the update checker: created and imported only.</summary>
    Public Class GetUpdate
    End Class

    ''' <summary>Stand-in for the update module: imported only.</summary>
    Public Class Update
    End Class
End Namespace

Namespace kdmcadlib
    ''' <summary>
    ''' Stand-in for the licence library. It always refuses: it gives no activation code and no
    ''' key, so the program's own check never passes.
    ''' </summary>
    Public Class kdmcadlibclass
        Public Sub StartDLL(Name As String)
        End Sub
        Public Sub GetPass(Kod As Integer)
        End Sub
        Public Sub SetPass(Kod As Integer)
        End Sub
        Public Sub GetLib(Kod As Integer)
        End Sub
        Public Sub SetLib(Kod As Integer)
        End Sub
        Public Function Activation(A As Integer, B As Integer, C As Integer, D As Integer, E As Integer) As String
            Return ""
        End Function
        Public Function GetKeyActivation() As String
            Return ""
        End Function
        Public Sub GetAbout(Name As String)
        End Sub
    End Class
End Namespace
