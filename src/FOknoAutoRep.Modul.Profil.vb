' Keeps a list of named profiles in the combo box on the FOknoAutoRep form and stores that list in
' ProfilList.ini in the PutPapkaSaveOpenINI folder. The current choice goes in section ProfilName,
' and the names go in section ListNameProfil under the keys 0, 1, 2 and so on. Each profile is a
' folder PutPapkaSaveOpenINI\Profil\<name>. Saving or loading a profile sets the shared
' PutPapkaProfil path first and then calls FOknoAutoRepModulINI. Option Compare Text makes every
' string = and InStr here ignore case, so "start" and "Start" count as the same name.
Option Compare Text
Module FOknoAutoRepModulProfil
    ''' <summary>
    ''' Held False only while SubAddProfil adds the new name and selects it in the combo box, and
    ''' True at all other times.
    ''' </summary>
    Public MoznoIzmenitProfil As Boolean = True
    Public Sub SubSohranitINIProfilName()
        ' Any statement that fails, such as a read or write on an INI file, is skipped and the
        ' next one runs.
        On Error Resume Next
        Dim PutFileINI As String = PutPapkaSaveOpenINI & "\ProfilList.ini"
        ' The file is created before the first write if it does not exist yet.
        If UnicodeNaitiFail(PutFileINI) = False Then UnicodeSozdatFile(PutFileINI)
        Dim NameSekcii As String = "ProfilName"
        UniWriteINI(PutFileINI, NameSekcii, "MnuProfilCombo", FOknoAutoRep.MnuProfilCombo.Text)
    End Sub
    Public Sub SubPoluchitINIProfilName()
        On Error Resume Next
        Dim PutFileINI As String = PutPapkaSaveOpenINI & "\ProfilList.ini"
        Dim NameSekcii As String = "ProfilName"
        ' If no value is stored, the combo box shows "Start".
        FOknoAutoRep.MnuProfilCombo.Text = UniGetINI(PutFileINI, NameSekcii, "MnuProfilCombo", "Start")
    End Sub
    ''' <summary>
    ''' Asks for a name until it is valid and registers a new name in the list file. It then saves
    ''' the current settings as that profile, whether the profile is new or replaces an existing
    ''' one.
    ''' </summary>
    Public Sub SubAddProfil()
        On Error Resume Next
        Dim NameProfil As String = ""
        Dim InNameProfil As String = ""
        Dim ProfilUzheEst As Boolean = False
        NameProfil = FOknoAutoRep.MnuProfilCombo.Text
        With FOknoAutoRep
            Do
L0:
                Do
                    InNameProfil = InputBox(.MSGInterNameProfil.Text, .MSGSozdatProfil.Text, NameProfil)
                    ' An empty answer, which is also what cancelling the input box returns, ends
                    ' the method with nothing changed.
                    If InNameProfil = "" Then Exit Sub
                    NameProfil = InNameProfil
                    For i As Integer = 0 To .MnuProfilCombo.Items.Count - 1
                        ' The comparison ignores case, so typing "start" matches an existing
                        ' "Start".
                        If InNameProfil = .MnuProfilCombo.Items(i).ToString Then
                            ' Answering No goes back to the prompt, filled in with the name just
                            ' typed.
                            If MsgBox(.MSGZamenitProfil.Text, MsgBoxStyle.YesNo + MsgBoxStyle.Information, NamePrograma) = MsgBoxResult.No Then GoTo L0
                            ProfilUzheEst = True
                        End If
                    Next
                    ' These are the characters Windows forbids in file names, and SubSaveProfil
                    ' uses the name as a folder name.
                    Dim ZapreshennieSimvoli() As String = {">", "<", "|", "?", "*", "/", "\", ":", Chr(34)}
                    Dim EstZapreshenniiSimvol As Boolean = False
                    For i As Integer = 0 To UBound(ZapreshennieSimvoli)
                        If InStr(1, InNameProfil, ZapreshennieSimvoli(i), CompareMethod.Text) > 0 Then EstZapreshenniiSimvol = True
                    Next
                    If EstZapreshenniiSimvol = True Then
                        MsgBox("Error = > < | ? * / \ : " & Chr(34) & " ", MsgBoxStyle.Information, NamePrograma)
                    Else
                        Exit Do
                    End If
                Loop
            Loop Until Len(InNameProfil) > 0
            ' Only a new name is added. The whole list is then rewritten so that keys 0 to Count-1
            ' follow the combo box order.
            If ProfilUzheEst = False Then
                MoznoIzmenitProfil = False
                .MnuProfilCombo.Items.Add(InNameProfil)
                .MnuProfilCombo.Text = InNameProfil
                MoznoIzmenitProfil = True
                For i As Integer = 0 To .MnuProfilCombo.Items.Count - 1
                    SubSohranitSpisokProfilIni(CStr(i), .MnuProfilCombo.Items(i).ToString)
                Next
            End If
            SubSaveProfil(InNameProfil)
            MsgBox("Ok", MsgBoxStyle.SystemModal + MsgBoxStyle.Information, NamePrograma)
        End With
    End Sub
    Public Sub SubDeleteProfil()
        On Error Resume Next
        Dim NameProfil As String = ""
        Dim PutFileINI As String = PutPapkaSaveOpenINI & "\ProfilList.ini"
        With FOknoAutoRep
            If MsgBox(.MSGDeleteProfil.Text, MsgBoxStyle.YesNo + MsgBoxStyle.Information + MsgBoxStyle.SystemModal, NamePrograma) = MsgBoxResult.No Then Exit Sub
            NameProfil = .MnuProfilCombo.Text
            ' The "Start" profile is never deleted, and the check ignores case.
            If NameProfil = "Start" Then
                MsgBox(.MSGNoDeleteProfil.Text, MsgBoxStyle.Critical, NamePrograma)
                Exit Sub
            End If
            .MnuProfilCombo.Items.RemoveAt(.MnuProfilCombo.SelectedIndex)
            ' The section is cleared before it is rewritten. For example, with Start, A and B,
            ' deleting A writes 0=Start and 1=B, and without the clear the old key 2 would still
            ' remain.
            SubDeleteSectionINI(PutFileINI, "ListNameProfil")
            .MnuProfilCombo.SelectedIndex = 0
            For i As Integer = 0 To .MnuProfilCombo.Items.Count - 1
                SubSohranitSpisokProfilIni(CStr(i), .MnuProfilCombo.Items(i).ToString)
            Next
            MsgBox("Ok", MsgBoxStyle.Information + MsgBoxStyle.SystemModal, NamePrograma)
        End With
    End Sub
    ''' <summary>
    ''' Writes one list entry, and callers pass the item index as the key.
    ''' </summary>
    Public Sub SubSohranitSpisokProfilIni(ByVal NomerStroka As String, ByVal NameProfil As String)
        On Error Resume Next
        Dim PutFileINI As String = PutPapkaSaveOpenINI & "\ProfilList.ini"
        If UnicodeNaitiFail(PutFileINI) = False Then UnicodeSozdatFile(PutFileINI)
        UniWriteINI(PutFileINI, "ListNameProfil", NomerStroka, NameProfil)
    End Sub
    Public Sub PoluchitSpisokProfilIni()
        On Error Resume Next
        Dim PutFileINI As String = PutPapkaSaveOpenINI & "\ProfilList.ini"
        Dim InNameProfil As String = ""
        Dim i As Integer = 0
        Do
            ' Keys 0 to 200 are all tried, so gaps do not stop the loop. A missing key returns "0"
            ' and is skipped, and so is an entry "Start", which means a profile actually named "0"
            ' is not listed either.
            InNameProfil = UniGetINI(PutFileINI, "ListNameProfil", CStr(i), "0")
            If InNameProfil <> "0" And InNameProfil <> "Start" Then FOknoAutoRep.MnuProfilCombo.Items.Add(InNameProfil)
            i += 1
        Loop Until i > 200
    End Sub
    Public Sub SubSaveProfil(ByVal NameProfil As String)
        On Error Resume Next
        ' PutPapkaProfil is shared module state, and it is set before the INI save is called.
        PutPapkaProfil = PutPapkaSaveOpenINI & "\Profil\" & NameProfil
        ' An existing folder is deleted and created again empty, so nothing from an earlier save
        ' under the same name remains.
        If UnicodeNaitiPapku(PutPapkaProfil) Then UnicodeDeleteFolder(PutPapkaProfil)
        UnicodeSozdatFolder(PutPapkaProfil)
        FOknoAutoRepModulINI.SubSohranitINIFOknoAutoRep()
        Application.DoEvents()
    End Sub
    Public Sub SubGetProfil(ByVal NameProfil As String, ByVal NewStart As Boolean)
        On Error Resume Next
        PutPapkaProfil = PutPapkaSaveOpenINI & "\Profil\" & NameProfil
        ' A missing folder is created only for "Start". Any other missing profile shows an error,
        ' and nothing is loaded.
        If UnicodeNaitiPapku(PutPapkaProfil) = False Then
            If NameProfil = "Start" Then
                UnicodeSozdatFolder(PutPapkaProfil)
            Else
                MsgBox("Error. Not found Profil - " & NameProfil, MsgBoxStyle.Information + MsgBoxStyle.SystemModal, NamePrograma)
                Exit Sub
            End If
        End If
        FOknoAutoRepModulINI.SubPoluchitINIFOknoAutoRep()
        Application.DoEvents()
    End Sub
End Module
