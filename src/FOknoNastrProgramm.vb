''' <summary>
''' A settings dialog with four checkboxes. It centres itself on its owner when it opens, and
''' re-enables the owner when it closes. A user close only hides the form, so the default instance
''' and its checkbox states stay available to FOknoNastrProgrammModulINI, which reads and writes
''' them directly.
''' </summary>
Public Class FOknoNastrProgramm
    Private Sub FOknoNastrProgramm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error Resume Next
        ' Puts the form's centre on the owner's centre. For example, an owner at X 100 and 800
        ' wide, with this form 400 wide, gives 100 + 400 - 200 = 300.
        If Me.Owner IsNot Nothing Then Me.Location = New Point(CInt((Me.Owner.Location.X + (Me.Owner.Width / 2)) - (Me.Width / 2)), CInt((Me.Owner.Location.Y + (Me.Owner.Height / 2)) - (Me.Height / 2)))
    End Sub
    Private Sub FOknoNastrProgramm_FormClosing(ByVal Sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        On Error Resume Next
        If Me.Owner IsNot Nothing Then Me.Owner.Enabled = True
        ' Only a user close is cancelled and turned into a hide. Other close reasons, such as
        ' application exit, let the form close.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Sender.Hide()
        End If
    End Sub

    Private Sub Button_ShowNews_Click(sender As Object, e As EventArgs) Handles Button_ShowNews.Click
        On Error Resume Next
        DLLNews.ShowFormNews()
    End Sub

    Private Sub Button_PoUmolsaniu_Click(sender As Object, e As EventArgs) Handles Button_PoUmolsaniu.Click
        On Error Resume Next

        ' Sets all four options back to checked on screen. Nothing is written to the INI file
        ' until Save is clicked.
        Me.Check_IgnorDublicatNameFile.CheckState = CheckState.Checked
        Me.Check_CreateReservFile.CheckState = CheckState.Checked

        Me.Check_SaveKoordinatiFOknoAutoRep.CheckState = CheckState.Checked
        Me.Check_ProverkaObnovlenia.CheckState = CheckState.Checked
    End Sub

    Private Sub Button_Save_Click(sender As Object, e As EventArgs) Handles Button_Save.Click
        On Error Resume Next
        Call FOknoNastrProgrammModulINI.SubSohranitNastroikiFOknoNastrProgramm()
        MsgBox("Ok", MsgBoxStyle.SystemModal + MsgBoxStyle.Information, NamePrograma)
    End Sub

End Class
