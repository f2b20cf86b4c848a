Module FOknoAutoRepModulLog
    ''' <summary>
    ''' Builds the log file name in the folder typed in Text_LogFolder and returns it even when that
    ''' folder does not exist. PapkaEst tells the caller whether the folder exists.
    ''' </summary>
    Public Function FunctGetNameFileLog(ByRef PapkaEst As Boolean) As String
        On Error Resume Next

        Dim PutPapkaLog As String = FOknoAutoRep.Text_LogFolder.Text
        Const FilePrefix As String = "AutoReplaceCAD - "
        Const FileSuffix As String = ".log"

        If System.IO.Directory.Exists(PutPapkaLog) Then
            PapkaEst = True
        Else
            PapkaEst = False
        End If

        ' The time uses hyphens because colons are not allowed in Windows file names. The name
        ' only goes down to seconds, so two calls in the same second return the same name. With an
        ' empty folder box the name starts with "\" and points at the root of the current drive.
        Dim DateTime_Now As Date = Now
        'ОБЯЗАТЕЛЬНО через Format иначе Тормоза при вызове Now при смене системной даты.
        FunctGetNameFileLog = PutPapkaLog & "\" & FilePrefix & Format(DateTime_Now, "dd-MM-yyyy HH-mm-ss") & FileSuffix
    End Function

    ''' <summary>
    ''' Writes one Tablica row into the log file in section List, keyed by its row index, so logging
    ''' the same row again overwrites the earlier entry. ActiveStroka must be a valid row index, and
    ''' cells are joined with ";:;" as in the profile file.
    ''' </summary>
    Public Sub SubSaveLogStroka(ByVal PutFail As String, ByVal ActiveStroka As Integer)
        On Error Resume Next
        Dim StrokaZapis As String = ""

        If UnicodeNaitiFail(PutFail) = False Then UnicodeSozdatFile(PutFail)

        With FOknoAutoRep.Tablica
            If .RowCount > 0 Then
                Dim NameSekcii As String = "List"
                For icolumn As Integer = 0 To .Columns.Count - 1
                    If icolumn = 0 Then
                        StrokaZapis = StrokaZapis & .Item(icolumn, ActiveStroka).Value
                    Else
                        StrokaZapis = StrokaZapis & ";:;" & .Item(icolumn, ActiveStroka).Value
                    End If
                Next
                UniWriteINI(PutFail, NameSekcii, CStr(ActiveStroka), StrokaZapis)

            End If
        End With
    End Sub

End Module
