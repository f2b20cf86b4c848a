''' <summary>
''' Fills labels with the program's name, version, email and site, centres the form over its owner,
''' and hides it instead of closing on user close so it can be shown again.
''' </summary>
Public Class FOknoOProgramme

    Private Sub FOknoOProgramme_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error Resume Next

        ' Example: owner X 100 and width 800 with this width 400 gives X 100 + 400 - 200 = 300.
        If Owner IsNot Nothing Then Me.Location = New Point(Owner.Location.X + Owner.Width / 2 - Me.Width / 2, Owner.Location.Y + Owner.Height / 2 - Me.Height / 2)


        TXT_Name.Text = NamePrograma
        TXT_Versia.Text = VersionPrograma

        Text_Email.Text = EmailPrograma
        TXT_Site.Text = SaitPrograma

        If LangPrograma = "Rus" Then TXT_AboutRUS.Visible = True Else TXT_AboutRUS.Visible = False

    End Sub

    Private Sub FOknoOProgramme_FormClosing(Sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        On Error Resume Next
        If Owner IsNot Nothing Then Owner.Enabled = True

        ' Other close reasons, such as application exit, still close the form.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Sender.Hide()
        End If
    End Sub

    Private Sub FOknoOProgramme_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        On Error Resume Next
        ' Recentres on every show or hide, since the owner may have moved.
        If Owner IsNot Nothing Then Me.Location = New Point(Owner.Location.X + Owner.Width / 2 - Me.Width / 2, Owner.Location.Y + Owner.Height / 2 - Me.Height / 2)

    End Sub

    Private Sub TXT_Site_Click(sender As Object, e As EventArgs) Handles TXT_Site.Click
        On Error Resume Next
        ' Passes the site label's text to the shell's "open" verb.
        ShellExecute(Handle.ToInt32, "open", TXT_Site.Text, "", "", SW_SHOW)

    End Sub

End Class
