''' <summary>
''' Stores the settings dialog's four checkbox states, and the FOknoAutoRep window size, in section
''' FormNastroika of FormNastroika.ini under PutPapkaSaveOpenINI, and loads them back. Loading reads
''' the checkboxes before the size, because the size is applied only when the position checkbox it
''' has just loaded is Checked. The two save routines create the file if it is missing; the load
''' routine does not.
''' </summary>
Module FOknoNastrProgrammModulINI
    Public Sub SubSohranitNastroikiFOknoNastrProgramm()
        On Error Resume Next

        Dim PutINI As String = PutPapkaSaveOpenINI & "\FormNastroika.ini"
        Dim NameSekcii As String = "FormNastroika"
        If UnicodeNaitiFail(PutINI) = False Then UnicodeSozdatFile(PutINI)

        With FOknoNastrProgramm
            ' Each CheckState is stored as its integer value, so Unchecked is written as "0",
            ' Checked as "1" and Indeterminate as "2".
            UniWriteINI(PutINI, NameSekcii, "CheckCreateReservFile", CStr(.Check_CreateReservFile.CheckState))
            UniWriteINI(PutINI, NameSekcii, "CheckIgnorDublicatNameFile", CStr(.Check_IgnorDublicatNameFile.CheckState))

            UniWriteINI(PutINI, NameSekcii, "CheckSaveKoordinati", CStr(.Check_SaveKoordinatiFOknoAutoRep.CheckState))
            UniWriteINI(PutINI, NameSekcii, "CheckProverkaObnovlenia", CStr(.Check_ProverkaObnovlenia.CheckState))
        End With
    End Sub

    ''' <summary>
    ''' Despite the key names, NumberXForm holds the window width and NumberYForm its height.
    ''' SubPoluchitNastroikiFOknoNastrProgramm reads both back.
    ''' </summary>
    Public Sub SubSohranitNastroikiOknoXYForm()
        On Error Resume Next

        Dim PutINI As String = PutPapkaSaveOpenINI & "\FormNastroika.ini"
        Dim NameSekcii As String = "FormNastroika"
        If UnicodeNaitiFail(PutINI) = False Then UnicodeSozdatFile(PutINI)

        With FOknoAutoRep
            UniWriteINI(PutINI, NameSekcii, "NumberXForm", CStr(.Width))
            UniWriteINI(PutINI, NameSekcii, "NumberYForm", CStr(.Height))
        End With
    End Sub

    Public Sub SubPoluchitNastroikiFOknoNastrProgramm()
        On Error Resume Next

        Dim PutINI As String = PutPapkaSaveOpenINI & "\FormNastroika.ini"
        Dim NameSekcii As String = "FormNastroika"

        With FOknoNastrProgramm
            ' The default passed in is the checkbox's current state, so a missing key leaves it
            ' unchanged. CInt turns "1" back into Checked. If the stored text is not numeric, the
            ' conversion error skips the assignment under On Error Resume Next.
            .Check_CreateReservFile.CheckState = CInt(UniGetINI(PutINI, NameSekcii, "CheckCreateReservFile", CStr(.Check_CreateReservFile.CheckState)))
            .Check_IgnorDublicatNameFile.CheckState = CInt(UniGetINI(PutINI, NameSekcii, "CheckIgnorDublicatNameFile", CStr(.Check_IgnorDublicatNameFile.CheckState)))

            .Check_SaveKoordinatiFOknoAutoRep.CheckState = CInt(UniGetINI(PutINI, NameSekcii, "CheckSaveKoordinati", CStr(.Check_SaveKoordinatiFOknoAutoRep.CheckState)))
            .Check_ProverkaObnovlenia.CheckState = CInt(UniGetINI(PutINI, NameSekcii, "CheckProverkaObnovlenia", CStr(.Check_ProverkaObnovlenia.CheckState)))

        End With

        With FOknoAutoRep
            ' This depends on the value loaded just above for the same checkbox, so the two With
            ' blocks must stay in this order.
            If FOknoNastrProgramm.Check_SaveKoordinatiFOknoAutoRep.CheckState = CheckState.Checked Then
                ' If the keys are absent, the window falls back to 1100 by 760.
                .Width = CInt(UniGetINI(PutINI, NameSekcii, "NumberXForm", "1100"))
                .Height = CInt(UniGetINI(PutINI, NameSekcii, "NumberYForm", "760"))
            End If
        End With

    End Sub

End Module
