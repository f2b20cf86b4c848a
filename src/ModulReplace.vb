''' <summary>
''' Checks the replace window's settings and then runs the replacement in the connected CAD program.
''' SubZapuskReplace stops with a message on the first failed check and otherwise calls Zapusk.
''' Zapusk connects to the CAD program and works on one or both targets, a new empty document or the
''' active drawing, then shows the totals through SubPokazatItog. FunctSaveAsVersia turns the
''' save-version combo into a numeric save type and a "dwg" or "dxf" extension. Every routine uses
''' On Error Resume Next, so a failing call is passed over and the next statement runs.
''' </summary>
Module ModulReplace
    Sub SubZapuskReplace()
        On Error Resume Next
        With FOknoAutoRep
            ' The file table has to be non-empty only in the chosen-documents mode; the
            ' active-document mode needs no files.
            If .Option_ViborDoc.Checked = True Then
                If .Tablica.Rows.Count = 0 Then
                    MsgBox(.MSGNotFileProcess.Text, MsgBoxStyle.SystemModal Or MsgBoxStyle.Critical, NamePrograma)
                    Exit Sub
                End If
            End If
            ' The replacement table is required in both modes, since without it there is nothing
            ' to search for.
            If .TextTablica.Rows.Count = 0 Then
                MsgBox(.MSGNotReplaceProcess.Text, MsgBoxStyle.SystemModal Or MsgBoxStyle.Critical, NamePrograma)
                Exit Sub
            End If
            ' At least one of the seven object kinds must be ticked, otherwise the run would
            ' change nothing.
            If .Check_OdnoStrokText.Checked = False And .Check_MnogoStrokText.Checked = False And .Check_AtributiText.Checked = False And .Check_VnutriBlock.Checked = False And .Check_RazmeriText.Checked = False And
               .Check_VinoskiText.Checked = False And .Check_TabliciText.Checked = False Then
                MsgBox(.MSGNetVsehRun.Text, MsgBoxStyle.SystemModal Or MsgBoxStyle.Critical, NamePrograma)
                Exit Sub
            End If
        End With

        Zapusk()
    End Sub

    Private Sub Zapusk()
        On Error Resume Next
        With FOknoAutoRep
            ' Clears the abort flag so that a stop requested during an earlier run does not end
            ' this one at once.
            ModulAPIPublic.PrervatObrabotka = False
            StartCAD(False)
            ' StartCAD is expected to set AppCADPodklusen; without a connection the run ends
            ' without a message.
            If AppCADPodklusen = False Then Exit Sub

            SubActivationProgram(FOknoAutoRep)
            Dim ActivDocument As Object
            If .Option_ViborDoc.Checked = True Then
                ' An empty document is added and kept in ActivDocument; after SubReplaceStart it
                ' is activated again and closed with Close(False), so it is never saved.
                AppCAD.Application.Documents.add()
                ActivDocument = AppCAD.ActiveDocument
                'Sozdaem pustoy
                If AppCADPodklusen = False Then Exit Sub
                ' FunctSaveAsVersia is called once for each field, and each call reads the combo
                ' and the CAD preferences again.
                Dim CAD_version_save As Integer = FunctSaveAsVersia().SaveAsVersia
                Dim CAD_dwg_dxf As String = FunctSaveAsVersia().SaveAsDWGorDXF

                SubReplaceStart(CAD_version_save, CAD_dwg_dxf)
                ActivDocument.Activate()

                ActivDocument.Close(False)
            End If

            ' This is tested on its own rather than as an Else, so if both options were checked
            ' both branches would run.
            If .Option_ActiveDoc.Checked = True Then
                ' ThisDrawing is set first because the list and replace routines called next work
                ' on it.
                ThisDrawing = AppCAD.ActiveDocument
                SubGetListTextTablica()
                SubViborReplace()
                ' A full regeneration is sent only when block contents were included, so that
                ' edited block definitions show in their inserts.
                If .Check_VnutriBlock.Checked = True Then
                    ThisDrawing.SendCommand("_regenall" & vbCr)
                End If
                ThisDrawing.SendCommand("_REDRAW" & vbCr)
            End If

            SubActivationProgram(FOknoAutoRep)
            ' The six counters go in the order DText, MText, dimension, multileader, table,
            ' attribute, matching the parameters of SubPokazatItog.
            SubPokazatItog(CountDText, CountMText, CountDimText, CountMLeader, CountTableText, CountAttributText)
        End With
    End Sub

    ''' <summary>
    ''' The summary after a run: the completed message with the six counters of changed texts.
    ''' </summary>
    Public Sub SubPokazatItog(ByVal CountDText As Integer, ByVal CountMText As Integer, ByVal CountDimText As Integer, ByVal CountMLeader As Integer, ByVal CountTableText As Integer, ByVal CountAttributText As Integer)
        On Error Resume Next
        With FOknoAutoRep
            ' The completed text is also written to the progress log before the message box opens.
            AddProgressText(.MSGProcessCompleted.Text)
            Dim infomsg As String
            infomsg = ""
            infomsg = .MSGProcessCompleted.Text + vbCrLf
            infomsg = infomsg & "DText - " & CountDText & vbCrLf
            infomsg = infomsg & "MText - " & CountMText & vbCrLf
            infomsg = infomsg & "Dim-Text - " & CountDimText & vbCrLf
            infomsg = infomsg & "MLeader - " & CountMLeader & vbCrLf
            infomsg = infomsg & "Table - " & CountTableText & vbCrLf
            infomsg = infomsg & "Attributes - " & CountAttributText & vbCrLf
            MsgBox(infomsg, MsgBoxStyle.SystemModal Or MsgBoxStyle.Information, NamePrograma)
        End With
    End Sub

    ''' <summary>
    ''' The base save type starts at 60; for AutoCAD and any unlisted brand it is read from
    ''' Preferences.OpenSave.SaveAsType, for nanoCAD it is 48, and the other named brands keep 60.
    ''' Combo index 0 uses that base value, while indices 1 to 19 pick fixed pairs. An index outside
    ''' 0 to 19, such as -1 with nothing selected, leaves both fields as New MassivVersia set them.
    ''' </summary>
    Function FunctSaveAsVersia() As MassivVersia
        On Error Resume Next
        Dim obektmass As MassivVersia
        obektmass = New MassivVersia
        Dim OpenSave As Object
        Dim SaveAsType As Object
        SaveAsType = 60
        Select Case AppCADMarka
            Case "AutoCAD"
                OpenSave = AppCAD.Preferences.OpenSave
                SaveAsType = OpenSave.SaveAsType
            Case "nanoCAD"
                SaveAsType = 48
            ' These brands have empty cases, so they keep the starting value 60 and their
            ' preferences are not read.
            Case "ZWCAD"
            Case "BricsCAD"
            Case "GstarCAD"
            Case "ProgeCAD"
            Case "IntelliCAD"
            Case Else
                OpenSave = AppCAD.Preferences.OpenSave
                SaveAsType = OpenSave.SaveAsType
        End Select

        Select Case FOknoAutoRep.Combo_SaveVersia.SelectedIndex
            Case 0
                ' Even codes are written as dwg and odd codes as dxf; for example, 48 gives dwg
                ' and 61 gives dxf.
                If CInt(SaveAsType) Mod 2 = 0 Then
                    obektmass.SaveAsVersia = CInt(SaveAsType)
                    obektmass.SaveAsDWGorDXF = "dwg"
                Else
                    obektmass.SaveAsVersia = CInt(SaveAsType)
                    obektmass.SaveAsDWGorDXF = "dxf"
                End If
            ' Every fixed pair below follows the same parity rule: each odd code is paired with
            ' dxf and each even code with dwg.
            Case 1
                obektmass.SaveAsVersia = 1
                obektmass.SaveAsDWGorDXF = "dxf"
            Case 2
                obektmass.SaveAsVersia = 4
                obektmass.SaveAsDWGorDXF = "dwg"
            Case 3
                obektmass.SaveAsVersia = 5
                obektmass.SaveAsDWGorDXF = "dxf"
            Case 4
                obektmass.SaveAsVersia = 8
                obektmass.SaveAsDWGorDXF = "dwg"
            Case 5
                obektmass.SaveAsVersia = 9
                obektmass.SaveAsDWGorDXF = "dxf"
            Case 6
                obektmass.SaveAsVersia = 12
                obektmass.SaveAsDWGorDXF = "dwg"
            Case 7
                obektmass.SaveAsVersia = 13
                obektmass.SaveAsDWGorDXF = "dxf"
            Case 8
                obektmass.SaveAsVersia = 24
                obektmass.SaveAsDWGorDXF = "dwg"
            Case 9
                obektmass.SaveAsVersia = 25
                obektmass.SaveAsDWGorDXF = "dxf"
            Case 10
                obektmass.SaveAsVersia = 36
                obektmass.SaveAsDWGorDXF = "dwg"
            Case 11
                obektmass.SaveAsVersia = 37
                obektmass.SaveAsDWGorDXF = "dxf"
            Case 12
                obektmass.SaveAsVersia = 48
                obektmass.SaveAsDWGorDXF = "dwg"
            Case 13
                obektmass.SaveAsVersia = 49
                obektmass.SaveAsDWGorDXF = "dxf"
            Case 14
                obektmass.SaveAsVersia = 60
                obektmass.SaveAsDWGorDXF = "dwg"
            Case 15
                obektmass.SaveAsVersia = 61
                obektmass.SaveAsDWGorDXF = "dxf"
            Case 16
                obektmass.SaveAsVersia = 64
                obektmass.SaveAsDWGorDXF = "dwg"
            Case 17
                obektmass.SaveAsVersia = 65
                obektmass.SaveAsDWGorDXF = "dxf"
            Case 18
                obektmass.SaveAsVersia = 70
                obektmass.SaveAsDWGorDXF = "dwg"
            Case 19
                obektmass.SaveAsVersia = 71
                obektmass.SaveAsDWGorDXF = "dxf"
        End Select

        FunctSaveAsVersia = obektmass
    End Function

End Module
