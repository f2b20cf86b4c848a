Imports System.IO
Imports System.Text
Imports kdmupdate
Module ModulINIPublic
    Public PutPapkaSaveOpenINI As String

    Public PutPapkaProfil As String
#Region "Параметры API запись и чтение строковые параметры из ini (Unicode) файла"

#Region "Переменные и константы"
    ''' <summary>
    ''' Does the work of the Windows function of that name on the file: "[Section]" lines and
    ''' "key=value" lines, kept in UTF-16 with a byte-order mark. It adds or replaces the key,
    ''' creating the section and the file when missing; a Nothing key removes the whole section and
    ''' a Nothing value removes the key. Names match without regard to case.
    ''' </summary>
    Private Function WritePrivateProfileString(ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
        Dim Stroki As New List(Of String)
        If File.Exists(lpFileName) Then Stroki.AddRange(File.ReadAllLines(lpFileName))
        Dim Nachalo, Konec, Kluch As Integer
        SubNaitiKluchINI(Stroki, lpApplicationName, lpKeyName, Nachalo, Konec, Kluch)
        If lpKeyName Is Nothing Then
            If Nachalo >= 0 Then Stroki.RemoveRange(Nachalo, Konec - Nachalo)
        ElseIf lpString Is Nothing Then
            If Kluch >= 0 Then Stroki.RemoveAt(Kluch)
        ElseIf Kluch >= 0 Then
            Stroki(Kluch) = lpKeyName & "=" & lpString
        ElseIf Nachalo >= 0 Then
            Stroki.Insert(Konec, lpKeyName & "=" & lpString)
        Else
            Stroki.Add("[" & lpApplicationName & "]")
            Stroki.Add(lpKeyName & "=" & lpString)
        End If
        File.WriteAllLines(lpFileName, Stroki, Encoding.Unicode)
        Return 1
    End Function

    ''' <summary>
    ''' Does the work of the Windows function of that name: the key's value, or lpDefault when the
    ''' file, section or key is missing, comes back in lpReturnedString (at most nSize - 1
    ''' characters) and its length is returned.
    ''' </summary>
    Private Function GetPrivateProfileString(ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByRef lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
        Dim Znachenie As String = lpDefault
        If File.Exists(lpFileName) Then
            Dim Stroki As New List(Of String)(File.ReadAllLines(lpFileName))
            Dim Nachalo, Konec, Kluch As Integer
            SubNaitiKluchINI(Stroki, lpApplicationName, lpKeyName, Nachalo, Konec, Kluch)
            If Kluch >= 0 Then Znachenie = Mid(Stroki(Kluch), InStr(Stroki(Kluch), "=") + 1).Trim()
        End If
        lpReturnedString = Left(Znachenie, nSize - 1)
        Return Len(lpReturnedString)
    End Function

    ''' <summary>
    ''' Finds the section's lines: Nachalo is its "[Section]" line, Konec the line after its last
    ''' non-blank line, StrokaKluch the key's line (each -1 when missing).
    ''' </summary>
    Private Sub SubNaitiKluchINI(ByVal Stroki As List(Of String), ByVal Sekcia As String, ByVal Kluch As String, ByRef Nachalo As Integer, ByRef Konec As Integer, ByRef StrokaKluch As Integer)
        Nachalo = -1 : Konec = -1 : StrokaKluch = -1
        For i As Integer = 0 To Stroki.Count - 1
            Dim Stroka As String = Stroki(i).Trim()
            If Stroka.StartsWith("[") Then
                If Nachalo >= 0 Then Exit For
                If String.Equals(Stroka, "[" & Sekcia & "]", StringComparison.OrdinalIgnoreCase) Then Nachalo = i : Konec = i + 1
            ElseIf Nachalo >= 0 AndAlso Stroka <> "" Then
                Konec = i + 1
                Dim Ravno As Integer = InStr(Stroka, "=")
                If Kluch IsNot Nothing AndAlso Ravno > 0 AndAlso String.Equals(Left(Stroka, Ravno - 1).Trim(), Kluch, StringComparison.OrdinalIgnoreCase) Then StrokaKluch = i
            End If
        Next
    End Sub

#End Region

#End Region

    ''' <summary>
    ''' Values are stored on one line each, so every CRLF or bare LF becomes the marker "ETOINTER" and
    ''' UniGetINI turns it back. A stored value that already contains "ETOINTER" is read back with a
    ''' line break in its place.
    ''' </summary>
    Public Sub UniWriteINI(iniFileName As String, Section As String, ParamName As String, ParamVal As String)
        On Error Resume Next
        ParamVal = Replace(ParamVal, vbCrLf, "ETOINTER")
        ParamVal = Replace(ParamVal, vbLf, "ETOINTER")
        Dim Result As Integer = WritePrivateProfileString(Section, ParamName, ParamVal, iniFileName)
    End Sub

    Public Function UniGetINI(IniFileName As String, Section As String, ParamName As String, ParamDefault As String) As String
        On Error Resume Next
        Dim Buffer_all As String
        ' The buffer holds 4096 characters, and longer values come back cut short. The API returns
        ' the count copied without the terminator, so Left drops the space padding: for a stored
        ' "abc" it returns 3 and the result is "abc".
        Buffer_all = Space(4096)
        Dim Len_Buffer_all As Integer
        ' A missing section or key yields ParamDefault, not an empty string.
        Len_Buffer_all = GetPrivateProfileString(Section, ParamName, ParamDefault, Buffer_all, Len(Buffer_all), IniFileName)
        UniGetINI = Left(Buffer_all, Len_Buffer_all)
        UniGetINI = Replace(UniGetINI, "ETOINTER", vbCrLf)
    End Function

    Sub SubDeleteSectionINI(NameFileINI As String, NameSection As String)
        '*****************************************************************************************************************
        'Пропадают все ключи и их значения
        'NameFileINI - Полный путь к файлу (например: C:\project\test.ini)
        'NameSection - Название раздела код в скобках (например: [MAIN])
        '*****************************************************************************************************************
        On Error Resume Next
        Dim Result As Integer
        Dim sKey As String
        Dim sValue As String
        ' A Nothing key makes WritePrivateProfileString remove the whole section with all its
        ' keys.
        sKey = Nothing
        sValue = ""
        Result = WritePrivateProfileString(NameSection, sKey, sValue, NameFileINI)
    End Sub

    Private Sub SubDeleteKeyINI(ByRef sINIFile As String, ByRef sSection As String, ByRef sKey As String)
        On Error Resume Next
        Dim Result As Integer
        Dim sValue As String
        ' A Nothing value removes only this key.
        sValue = Nothing
        Result = WritePrivateProfileString(sSection, sKey, sValue, sINIFile)
    End Sub

    ''' <summary>
    ''' The file is written only when absent, as UTF-16 with a byte-order mark so the W profile
    ''' functions keep it Unicode. An existing file keeps its content and encoding. The function
    ''' returns True even if the write failed.
    ''' </summary>
    Public Function SubSozdatFileUnicodeINI(PolniPutFile As String) As Boolean
        '*****************************************************************************************************************
        ' если нет то создаем ini файл в кодировке Unicode
        'PolniPutFile - Полный путь к файлу (например: C:\project\test.ini)
        On Error Resume Next
        If IO.File.Exists(PolniPutFile) = False Then
            IO.File.WriteAllText(PolniPutFile, "", System.Text.Encoding.Unicode)
        End If
        SubSozdatFileUnicodeINI = True
    End Function

    Public Function PutiFailovSohranenia() As Boolean
        On Error Resume Next
        PutPapkaSaveOpenINI = Environ("APPDATA") + "\" + NamePapkaINISaveOpen
        If Directory.Exists(PutPapkaSaveOpenINI) = False Then
            Directory.CreateDirectory(PutPapkaSaveOpenINI)
        End If
        ' A failed folder creation is only reported here, and the function still returns True.
        If Err.Number <> 0 Then
            MsgBox("Error INI file 159753")
        End If
        PutiFailovSohranenia = True
    End Function
End Module
