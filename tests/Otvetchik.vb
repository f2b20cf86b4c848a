''' <summary>
''' Answers the modal windows (message boxes, input boxes, file and folder dialogs) that the
''' program's own code opens while a test runs: a UI-thread timer finds each new one, keeps its
''' texts and answers it with the next given answer. An answer is a button's text ("OK", "Yes",
''' "No", "Cancel"), or "value|button" to type value into the window's first text field first
''' (a file dialog's file name box: "/tmp/x.xlsx|Save", "/tmp/x.xlsx|Open").
''' Once the answers run out, each window is answered "Cancel", else "OK".
''' </summary>
Public Class Otvetchik
    Implements IDisposable

    Public ReadOnly Teksty As New List(Of String)
    Private ReadOnly Otvety As Queue(Of String)
    Private ReadOnly Vidennie As New HashSet(Of Form)
    Private WithEvents Taimer As New Timer With {.Interval = 150}

    Public Sub New(ParamArray Answers As String())
        Otvety = New Queue(Of String)(Answers)
        Taimer.Start()
    End Sub

    ''' <summary>All the texts seen, one window a line.</summary>
    Public ReadOnly Property Vse As String
        Get
            Return String.Join(vbLf, Teksty)
        End Get
    End Property

    Private Sub Taimer_Tick(sender As Object, e As EventArgs) Handles Taimer.Tick
        For Each Okno As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not Okno.Visible OrElse Not Okno.Modal OrElse Vidennie.Contains(Okno) Then Continue For
            Vidennie.Add(Okno)
            ' Mono's message box paints its text: it is read from the form's own field.
            Dim Pole_msg = Okno.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            Dim Soobshenie As String = If(Pole_msg IsNot Nothing, CStr(Pole_msg.GetValue(Okno)), "")
            Teksty.Add(Okno.Text & ": " & Soobshenie & String.Join(" ", Elementy(Okno).OfType(Of Label).Select(Function(l) l.Text)))
            Dim Otvet As String = If(Otvety.Count > 0, Otvety.Dequeue(), Nothing)
            Dim Knopka As String = Otvet
            If Otvet IsNot Nothing AndAlso Otvet.Contains("|") Then
                ' Mono's file dialogs put the file-type list (a DropDownList) before the file name box.
                Dim Pole = Elementy(Okno).FirstOrDefault(Function(c) TypeOf c Is TextBox OrElse (TypeOf c Is ComboBox AndAlso DirectCast(c, ComboBox).DropDownStyle <> ComboBoxStyle.DropDownList))
                If Pole IsNot Nothing Then Pole.Text = Otvet.Split("|"c)(0)
                Knopka = Otvet.Split("|"c)(1)
            End If
            Dim Knopki = Elementy(Okno).OfType(Of Button).ToList()
            Dim Nuzhnaia = Knopki.FirstOrDefault(Function(b) KnopkaText(b) = If(Knopka, "Cancel"))
            If Nuzhnaia Is Nothing AndAlso Knopka Is Nothing Then Nuzhnaia = Knopki.FirstOrDefault(Function(b) KnopkaText(b) = "OK")
            If Nuzhnaia IsNot Nothing Then Nuzhnaia.PerformClick() Else Okno.Close()
            Exit For
        Next
    End Sub

    Private Shared Function KnopkaText(b As Button) As String
        Return b.Text.Replace("&", "").Trim()
    End Function

    Private Shared Iterator Function Elementy(Roditel As Control) As IEnumerable(Of Control)
        For Each c As Control In Roditel.Controls
            Yield c
            For Each d In Elementy(c)
                Yield d
            Next
        Next
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Taimer.Stop()
        Taimer.Dispose()
    End Sub
End Class
