Imports kdmupdate.Update
Imports System.Security.Permissions
Imports System.Windows.Forms.Clipboard
Imports Microsoft.Win32
Imports kdmcadlib.kdmcadlibclass
Module ModulPDF
    Public DLLPut As String = ""
    Public DLLKDM As New kdmcadlib.kdmcadlibclass
    Sub GetLib()
        On Error Resume Next

        Dim Kod1 As String
        Dim Kod2 As String

        Kod1 = ""
        Kod2 = ""

        DLLKDM.StartDLL("Start")
        DLLKDM.GetPass(446)
        DLLKDM.SetPass(763)
        DLLKDM.GetLib(475972)
        DLLKDM.SetLib(34861245)

        ' ProvStartPDF becomes True only when both returned codes match. Any mismatch or library
        ' error leaves it unchanged.
        Kod1 = DLLKDM.Activation(3, 7, 5, 4, 1)
        If Kod1 <> "YOUR-ACTIVATION-CODE" Then Exit Sub
        Kod2 = DLLKDM.GetKeyActivation()

        If Kod2 <> "YOUR-ACTIVATION-KEY" Then Exit Sub
        DLLKDM.GetAbout("Key")

        ProvStartPDF = True
    End Sub

End Module
