''' <summary>
''' Collects shared helpers for a Windows Forms program. UstanovitRazdelitel reads the culture's
''' decimal separator once into RazdelitelTochZapiat, and both the number conversions and the
''' keystroke filters read that flag, so it must run before them. Each keystroke filter takes a
''' character code, and some also take the control's current text; it returns the code to keep or 0
''' to drop it. UnformatMtext turns formatted MText strings into plain text, and a group of
''' functions test or replace characters from fixed lists. The remaining routines raise or lower a
''' form in the window order, poll an interruption flag and pick an unused numbered file name, and
''' nearly all run under On Error Resume Next, so a failed step is skipped and the result keeps
''' whatever value it had.
''' </summary>
Module ModulAPI
    ''' <summary>
    ''' Formats 0.2 with the current culture and looks at its second character: "0,2" leaves
    ''' RazdelitelTochZapiat True and "0.2" sets it False. Any other separator, or a failure, leaves
    ''' the True set on the first line.
    ''' </summary>
    Public Sub UstanovitRazdelitel()
        On Error Resume Next
        RazdelitelTochZapiat = True
        If Mid$(CStr(0.2), 2, 1) = "," Then RazdelitelTochZapiat = True
        If Mid$(CStr(0.2), 2, 1) = "." Then RazdelitelTochZapiat = False
    End Sub

    ''' <summary>
    ''' IntPtr.Size is 4 in a 32-bit process and 8 in a 64-bit one, so the text reports the bitness
    ''' of the running process, not of the operating system.
    ''' </summary>
    Public Function GetBit3264() As String
        On Error Resume Next
        If IntPtr.Size = 4 Then
            Return "32bit"
        Else
            Return "64bit"
        End If
    End Function

    ''' <summary>
    ''' Rewrites the separator to match RazdelitelTochZapiat, then lets the implicit
    ''' String-to-Double conversion, which follows the current culture, do the parsing: with the
    ''' flag True, "2.5" becomes "2,5" and then 2.5. Empty text gives 0. Text that does not convert
    ''' also ends as 0, because the failed assignment is skipped and the return value keeps its
    ''' default.
    ''' </summary>
    Public Function CDbl_Text(ByVal Text As String) As Double
        On Error Resume Next
        If Not Text = "" Then
            If RazdelitelTochZapiat Then
                CDbl_Text = Replace(Text, ".", ",")
            Else
                CDbl_Text = Replace(Text, ",", ".")
            End If
        Else
            CDbl_Text = 0
        End If
    End Function

    ''' <summary>
    ''' Same separator swap as CDbl_Text, but the text is returned without conversion, and empty
    ''' text stays empty.
    ''' </summary>
    Public Function CStr_Text(ByVal Text As String) As String
        On Error Resume Next
        If RazdelitelTochZapiat Then
            CStr_Text = Replace(Text, ".", ",")
        Else
            CStr_Text = Replace(Text, ",", ".")
        End If
    End Function
    ''' <summary>
    ''' Unlike CStr_Text this ignores RazdelitelTochZapiat and always produces a period, e.g. "1,25"
    ''' gives "1.25".
    ''' </summary>
    Public Function CStr_Tochka(ByVal Text As String) As String
        On Error Resume Next
        CStr_Tochka = Replace(Text, ",", ".")
    End Function

    ''' <summary>
    ''' Keystroke filter: returns the code unchanged for Backspace (8) and the digits 48 to 57, and
    ''' 0 for anything else, e.g. 97 for "a" gives 0. KeyAscii itself is never changed, so the
    ''' caller must use the return value.
    ''' </summary>
    Public Function ProverkaTolkoCifra(ByRef KeyAscii As Integer) As Integer
        On Error Resume Next
        ProverkaTolkoCifra = KeyAscii
        Select Case ProverkaTolkoCifra
            Case 8 'BACKSPACE(забой)
            Case Is < Asc("0"), Is > Asc("9")
                ProverkaTolkoCifra = 0
                Exit Function
        End Select
    End Function
    Public Function ProverkaTolkoCifraTochka(ByVal ControlText As String, ByRef KeyAscii As Integer) As Integer
        On Error Resume Next
        ProverkaTolkoCifraTochka = KeyAscii
        If ProverkaTolkoCifraTochka = 44 Then ProverkaTolkoCifraTochka = 46 'заменитьь ЗАПЯТАЯ на ТОЧКА
        ' A second separator is refused: with the text "3.5", a period or comma key ends as 0. The
        ' check looks only at the control's text, not at the caret or at a selection that would
        ' replace the existing period.
        If InStr(1, ControlText, ".", vbTextCompare) <> 0 And ProverkaTolkoCifraTochka = 46 Then ProverkaTolkoCifraTochka = 0
        Select Case ProverkaTolkoCifraTochka
            ' Besides Backspace, the period (46) is let through here.
            Case 8, 46 'BACKSPACE(забой)
            Case Is < Asc("0"), Is > Asc("9")
                ProverkaTolkoCifraTochka = 0
                Exit Function
        End Select
    End Function
    ''' <summary>
    ''' Like ProverkaTolkoCifraTochka, but also accepts a minus sign (45) as long as the text has
    ''' none yet; where it is typed is not checked.
    ''' </summary>
    Public Function ProverkaTolkoCifraTochkaTire(ByVal ControlText As String, ByRef KeyAscii As Integer) As Integer
        On Error Resume Next
        ProverkaTolkoCifraTochkaTire = KeyAscii
        If ProverkaTolkoCifraTochkaTire = 44 Then ProverkaTolkoCifraTochkaTire = 46 'заменитьь ЗАПЯТАЯ на ТОЧКА
        If InStr(1, ControlText, ".", vbTextCompare) <> 0 And ProverkaTolkoCifraTochkaTire = 46 Then ProverkaTolkoCifraTochkaTire = 0
        If InStr(1, ControlText, "-", vbTextCompare) <> 0 And ProverkaTolkoCifraTochkaTire = 45 Then ProverkaTolkoCifraTochkaTire = 0
        Select Case ProverkaTolkoCifraTochkaTire
            Case 8, 45, 46 'BACKSPACE(забой)
            Case Is < Asc("0"), Is > Asc("9")
                ProverkaTolkoCifraTochkaTire = 0
                Exit Function
        End Select
    End Function
    ''' <summary>
    ''' Mirror of ProverkaTolkoCifraTochka with the comma as the only separator: a period key
    ''' becomes 44, and it is refused when the text already holds a comma. It does not look at
    ''' RazdelitelTochZapiat.
    ''' </summary>
    Public Function ProverkaTolkoCifraZapitai(ByVal ControlText As String, ByRef KeyAscii As Integer) As Integer
        On Error Resume Next
        ProverkaTolkoCifraZapitai = KeyAscii
        If ProverkaTolkoCifraZapitai = 46 Then ProverkaTolkoCifraZapitai = 44 'заменитьь ТОЧКА на ЗАПЯТАЯ
        If InStr(1, ControlText, ",", vbTextCompare) <> 0 And ProverkaTolkoCifraZapitai = 44 Then ProverkaTolkoCifraZapitai = 0
        Select Case ProverkaTolkoCifraZapitai
            Case 8, 44 'BACKSPACE(забой)
            Case Is < Asc("0"), Is > Asc("9")
                ProverkaTolkoCifraZapitai = 0
                Exit Function
        End Select
    End Function
    ''' <summary>
    ''' Digits, Backspace and the minus sign pass; no count of minus signs is kept, since the
    ''' control's text is not passed in.
    ''' </summary>
    Public Function ProverkaTolkoCifraTire(ByRef KeyAscii As Integer) As Integer
        On Error Resume Next
        ProverkaTolkoCifraTire = KeyAscii
        Select Case ProverkaTolkoCifraTire
            Case 8, 45 'BACKSPACE(забой)
            Case Is < Asc("0"), Is > Asc("9")
                ProverkaTolkoCifraTire = 0
                Exit Function
        End Select
    End Function
    ''' <summary>
    ''' Chooses the separator from RazdelitelTochZapiat: with the flag True a period key turns into
    ''' a comma, otherwise a comma key turns into a period. Only one separator passes, but any
    ''' number of minus signs do. KeyAscii is declared as String and the function has no return
    ''' type, so callers receive an Object.
    ''' </summary>
    Public Function ProverkaTolkoCifraZapitaiTire(ByVal ControlText As String, ByRef KeyAscii As String)
        On Error Resume Next
        ProverkaTolkoCifraZapitaiTire = KeyAscii
        If RazdelitelTochZapiat Then
            If ProverkaTolkoCifraZapitaiTire = 46 Then ProverkaTolkoCifraZapitaiTire = 44 'заменитьь ТОЧКА на ЗАПЯТАЯ
            If InStr(1, ControlText, ",", vbTextCompare) <> 0 And ProverkaTolkoCifraZapitaiTire = 44 Then ProverkaTolkoCifraZapitaiTire = 0
            Select Case ProverkaTolkoCifraZapitaiTire
                Case 8, 44, 45 'BACKSPACE(забой)
                Case Is < Asc("0"), Is > Asc("9")
                    ProverkaTolkoCifraZapitaiTire = 0
                    Exit Function
            End Select
        End If
        ' The two branches exclude each other because the flag does not change between them.
        If Not RazdelitelTochZapiat Then
            If ProverkaTolkoCifraZapitaiTire = 44 Then ProverkaTolkoCifraZapitaiTire = 46 'заменитьь ЗАПЯТАЯ на ТОЧКА
            If InStr(1, ControlText, ".", vbTextCompare) <> 0 And ProverkaTolkoCifraZapitaiTire = 46 Then ProverkaTolkoCifraZapitaiTire = 0
            Select Case ProverkaTolkoCifraZapitaiTire
                Case 8, 46, 45 'BACKSPACE(забой)
                Case Is < Asc("0"), Is > Asc("9")
                    ProverkaTolkoCifraZapitaiTire = 0
                    Exit Function
            End Select
        End If
    End Function
    ''' <summary>
    ''' Integer overload: digits, Backspace and the slash (47) pass, so fractions such as "3/4" can
    ''' be typed; a String overload of the same name follows further down.
    ''' </summary>
    Public Function ProverkaTolkoCifraDrob(ByRef KeyAscii As Integer) As Integer
        On Error Resume Next
        ProverkaTolkoCifraDrob = KeyAscii
        Select Case ProverkaTolkoCifraDrob
            Case 8, 47 'BACKSPACE(забой)
            Case Is < Asc("0"), Is > Asc("9")
                ProverkaTolkoCifraDrob = 0
                Exit Function
        End Select
    End Function
    ''' <summary>
    ''' Same as ProverkaTolkoCifraZapitaiTire without the minus sign: the separator key is
    ''' normalised to the one RazdelitelTochZapiat selects. For example, with the flag False a comma
    ''' key becomes 46 and is refused if the text already has a period.
    ''' </summary>
    Public Function ProverkaTolkoCifraAutoZapitai(ByVal ControlText As String, ByRef KeyAscii As Integer) As Integer
        On Error Resume Next
        ProverkaTolkoCifraAutoZapitai = KeyAscii
        If RazdelitelTochZapiat Then
            If ProverkaTolkoCifraAutoZapitai = 46 Then ProverkaTolkoCifraAutoZapitai = 44 'заменитьь ТОЧКА на ЗАПЯТАЯ
            If InStr(1, ControlText, ",", vbTextCompare) <> 0 And ProverkaTolkoCifraAutoZapitai = 44 Then ProverkaTolkoCifraAutoZapitai = 0
            Select Case ProverkaTolkoCifraAutoZapitai
                Case 8, 44 'BACKSPACE(забой)
                Case Is < Asc("0"), Is > Asc("9")
                    ProverkaTolkoCifraAutoZapitai = 0
                    Exit Function
            End Select
        End If
        If Not RazdelitelTochZapiat Then
            If ProverkaTolkoCifraAutoZapitai = 44 Then ProverkaTolkoCifraAutoZapitai = 46 'заменитьь ЗАПЯТАЯ на ТОЧКА
            If InStr(1, ControlText, ".", vbTextCompare) <> 0 And ProverkaTolkoCifraAutoZapitai = 46 Then ProverkaTolkoCifraAutoZapitai = 0
            Select Case ProverkaTolkoCifraAutoZapitai
                Case 8, 46 'BACKSPACE(забой)
                Case Is < Asc("0"), Is > Asc("9")
                    ProverkaTolkoCifraAutoZapitai = 0
                    Exit Function
            End Select
        End If
    End Function
    ''' <summary>
    ''' Integer-typed version of ProverkaTolkoCifraZapitaiTire with the same rules: one culture
    ''' separator and any number of minus signs.
    ''' </summary>
    Public Function ProverkaTolkoCifraAutoZapitaiTire(ByVal ControlText As String, ByRef KeyAscii As Integer) As Integer
        On Error Resume Next
        ProverkaTolkoCifraAutoZapitaiTire = KeyAscii
        If RazdelitelTochZapiat Then
            If ProverkaTolkoCifraAutoZapitaiTire = 46 Then ProverkaTolkoCifraAutoZapitaiTire = 44 'заменитьь ТОЧКА на ЗАПЯТАЯ
            If InStr(1, ControlText, ",", vbTextCompare) <> 0 And ProverkaTolkoCifraAutoZapitaiTire = 44 Then ProverkaTolkoCifraAutoZapitaiTire = 0
            Select Case ProverkaTolkoCifraAutoZapitaiTire
                Case 8, 44, 45 'BACKSPACE(забой)
                Case Is < Asc("0"), Is > Asc("9")
                    ProverkaTolkoCifraAutoZapitaiTire = 0
                    Exit Function
            End Select
        End If
        If Not RazdelitelTochZapiat Then
            If ProverkaTolkoCifraAutoZapitaiTire = 44 Then ProverkaTolkoCifraAutoZapitaiTire = 46 'заменитьь ЗАПЯТАЯ на ТОЧКА
            If InStr(1, ControlText, ".", vbTextCompare) <> 0 And ProverkaTolkoCifraAutoZapitaiTire = 46 Then ProverkaTolkoCifraAutoZapitaiTire = 0
            Select Case ProverkaTolkoCifraAutoZapitaiTire
                Case 8, 46, 45 'BACKSPACE(забой)
                Case Is < Asc("0"), Is > Asc("9")
                    ProverkaTolkoCifraAutoZapitaiTire = 0
                    Exit Function
            End Select
        End If
    End Function

    '-----------------------------------------------------------------------------------
    ' Определяет является ли строка числом: Public Function IsItNumber(ByVal strString As String) As Boolean
    '
    ' Параметры: StrString - проверяемая строка.
    '-----------------------------------------------------------------------------------
    Public Function IsItNumber(ByRef strString As String) As Boolean
        On Error Resume Next
        Dim intStrLen As Integer    'длинна строки
        Dim i As Integer            'счетчик
        ' Only the ten ASCII digits count: "042" is True, while "", "-5", "1.5" and " 7" are
        ' False, and the loop stops at the first other character.
        IsItNumber = False
        If Not strString = "" Then
            'определяем длину строки
            intStrLen = Len(strString)
            For i = 1 To intStrLen
                If InStr(1, "0123456789", Mid(strString, i, 1)) = 0 Then
                    IsItNumber = False
                    Exit For
                Else
                    IsItNumber = True
                End If
            Next
        End If
    End Function


    ' Удаление форматирования из многострочного текста  Mtext
    ' AutoCAD 2000 format:
    ' {\fArial|b0|i0|c0|p34;This is the first line\PThis is the }{\fArial|b0|i0|c0|p34;second}
    '
    ' AutoCAD 2005 format:
    ' {\fArial|b0|i0|c0|p34;{\U+0417}{\U+0430}{\U+0440}{\U+0430}{\U+043D}\P} _
    ' {\fArial|b0|i0|c0|p34;{\U+0435}{\U+0435} {\U+043F}{\U+0435}{\U+0440}{\U+0432}{\U+0430}{\U+044F} _
    ' {\U+0441}{\U+0442}{\U+0440}{\U+043E}{\U+043A}{\U+0443}{\U+044E}}
    Public Function UnformatMtext(ByRef s As String) As String
        ' Strips formatting in stages: it repeatedly finds the next backslash code from start and
        ' rewrites s, then turns paragraph breaks into line breaks and drops braces. s is ByRef
        ' and edited in place, so once past the early exits the caller's variable changes too.
        On Error Resume Next
        Dim iEnd As Integer
        Dim i As Integer, start As Integer
        Dim strStartChar As String, sSymbol As String
        Dim k2 As Integer
        Dim sVal As String, sSymbolFromCode As String = ""
        ' The default means an early exit returns the input untouched, which is what happens for
        ' empty text and for text longer than 200 characters.
        UnformatMtext = s  ' Default
        If s = "" Then Exit Function

        ' If paragraph have more 200 simbol
        If Len(s) > 200 Then Exit Function

        ' Deleting heading format codes "\A0;", "\A1;" and "\A2;"
        Select Case Left$(s, 4)
            Case "\A0;", "\A1;", "\A2;"
                ' i is still 0 here, so this is Mid$(s, 5) and drops exactly the four characters
                ' of the code, e.g. "\A1;Text" gives "Text".
                s = Mid$(s, i + 5)
        End Select

        start = 1

        ' Each pass handles the backslash at or after start. Most branches shorten s and leave
        ' start alone, so the next search begins at the same place in the shortened string; the
        ' branches that keep characters move start past them so they are not read again.
        Do
            '  Find next format code symbol
            i = InStr(start, s, "\", vbTextCompare)
            If i = 0 Then Exit Do
            sSymbol = Mid$(s, i, 2)

            ' What is it ?
            Select Case sSymbol
                ' For example, "\pxi-3;Text" gives "Text".
                Case "\p"
                    ' Get the end of the command
                    iEnd = InStr(i + 2, s, ";", vbBinaryCompare)
                    ' Cuts the code from its backslash up to its ';', keeping the text before it
                    s = Left$(s, i - 1) & Mid$(s, iEnd + 1)

                ' Every occurrence of the same two characters is removed up to its ';'. A later
                ' one found at k2 is cut first, then the search restarts at 1 and also finds the
                ' one at i. For example, "{\fArial;A}{\fArial;B}" becomes "{\fArial;A}{B}" and
                ' then "{A}{B}". vbTextCompare makes "\f" also match "\F".
                Case "\f", "\F", "\H", "\W", "\T", "\Q", "\A", "\C"
                    ' Get the end of the command
                    iEnd = InStr(i + 2, s, ";", vbTextCompare)
                    k2 = InStr(i + 2, s, sSymbol, vbTextCompare)
                    If k2 = 0 Then s = Left$(s, i - 1) & Mid$(s, iEnd + 1)
                    Do While k2 > 0
                        iEnd = InStr(k2, s, ";", vbTextCompare)
                        s = Left$(s, k2 - 1) & Mid$(s, iEnd + 1)
                        k2 = InStr(1, s, sSymbol, vbTextCompare)
                    Loop

                ' With the ';' at iEnd and the separator at k2, the two parts are kept and joined
                ' by "/": "\S1^2;" and "\S1#2;" both become "1/2". '/' is tried first, then '#',
                ' then '^', each only if the previous one was missing or lay past the ';'.
                Case "\S" ' Code for fractions

                    ' Getting the end of this command
                    iEnd = InStr(i + 2, s, ";", vbTextCompare)

                    ' Find the end of dividing and divisible
                    ' This designs may differ because of the calculations
                    k2 = InStr(i + 2, s, "/", vbTextCompare)
                    If k2 = 0 Or k2 > iEnd Then _
                       k2 = InStr(i + 2, s, "#", vbTextCompare)
                    If k2 = 0 Or k2 > iEnd Then _
                       k2 = InStr(i + 2, s, "^", vbTextCompare)

                    ' for now divisible replace by "/"
                    s = Left$(s, i - 1) & Mid$(s, i + 2, k2 - (i + 2)) & _
                        "/" & Mid$(s, k2 + 1, iEnd - (k2 + 1)) & Mid$(s, iEnd + 1)

                ' sVal is the four hex digits after "\U+". Listed codes become English symbol
                ' names rather than characters, and Replace changes every occurrence of the same
                ' code in s at once.
                Case "\U"
                    ' MTEXT UNICODE UAF-8 CODE
                    sVal = Mid(s, i + 3, 4)

                    Select Case sVal

                        Case "2248" : sSymbolFromCode = "ALMOST EQUAL"

                        Case "2220" : sSymbolFromCode = "ANGLE"
                        Case "2104" : sSymbolFromCode = "CENTER LINE"
                        Case "0394" : sSymbolFromCode = "DELTA"
                        Case "0278" : sSymbolFromCode = "ELECTRIC PHASE"
                        Case "E101" : sSymbolFromCode = "FLOW LINE"
                        Case "2261" : sSymbolFromCode = "IDENTITY"
                        Case "E200" : sSymbolFromCode = "INITIAL LENGTH"
                        Case "E102" : sSymbolFromCode = "MONUMENT LINE"
                        Case "2260" : sSymbolFromCode = "NOT EQUAL"
                        Case "2126" : sSymbolFromCode = "OHM"
                        Case "03A9" : sSymbolFromCode = "OMEGA"
                        Case "214A" : sSymbolFromCode = "PROPERTY LINE"
                        Case "2082" : sSymbolFromCode = "SUBSCRIPT2"
                        Case "00B2" : sSymbolFromCode = "SQUARED"
                        Case "00B3" : sSymbolFromCode = "CUBED"
                        Case Else : sSymbolFromCode = ChrW(CInt("&H" & sVal))
                    End Select

                    ' A code not in the list becomes its own character, so "\U+0417" gives "З".
                    s = Replace(s, "\U+" & sVal, sSymbolFromCode)

                    ' Replace the "\~" (pointspace symbol) to the whitespace
                Case "\~"
                    ' Every "\~" is replaced at once; start stays, and the next search finds the
                    ' following code.
                    s = Replace(s, "\~", " ")
                ' Moving start past the pair keeps the single backslash left at i from being read
                ' as a new code. Replace collapses every "\\" in s, not only this one.
                Case "\\"
                    start = i + 2
                    s = Replace(s, "\\", "\")
                ' Paragraph breaks are kept for the pass after the loop; moving start one past the
                ' backslash lets the search go on to the next code.
                Case "\P"
                    start = i + 1

                    ' Default data
                Case Else
                    Exit Do

            End Select
        Loop
        ' Replace "\P" by vbCrLf
        Do
            ' vbTextCompare makes this also match a lowercase "\p"; each two-character match
            ' becomes vbCrLf.
            i = InStr(1, s, "\P", vbTextCompare)
            If i = 0 Then Exit Do
            s = Left$(s, i - 1) & vbCrLf & Mid$(s, i + 2)
        Loop

        ' Deleting "{" and "}"

        For start = 0 To 1
            ' The loop variable start is reused: pass 0 removes every "}" and pass 1 every "{",
            ' rescanning from the beginning after each removal, so "{A}{B}" ends as "AB".
            If start = 0 Then
                strStartChar = "}"
            Else
                strStartChar = "{"
            End If

            i = InStr(1, s, strStartChar, vbBinaryCompare)

            Do While i > 0
                s = Left$(s, i - 1) & Mid$(s, i + 1)
                i = InStr(1, s, strStartChar, vbBinaryCompare)
            Loop
        Next

        UnformatMtext = s
    End Function

    ''' <summary>
    ''' True when NameBlock is a whole entry of the comma list Spisok, without regard to case: both
    ''' get a comma before and after, so "window" is found in "Door,Window" and "dow" is not.
    ''' </summary>
    Public Function ProverkaBlockVSpiske(ByVal Spisok As String, ByVal NameBlock As String) As Boolean
        ' Empty entries count too: an empty NameBlock is found when Spisok is empty or holds ",,".
        Return InStr(1, "," & Spisok & ",", "," & NameBlock & ",", CompareMethod.Text) > 0
    End Function

    ' Проверка блока на спецсимволы
    Public Function ProverkaBlockCpecSimvol(ByVal ProvName As String) As Boolean
        ' Returns True once any of the 13 listed characters occurs anywhere in ProvName. The loop
        ' checks the rest, but the result never goes back to False, and an empty name gives False.
        On Error Resume Next
        Dim SimvolList() As String = {"\", "<", ">", "/", "?", """", ":", ";", "*", "|", ",", "=", "'"}
        For i As Integer = 0 To UBound(SimvolList)
            If InStr(1, ProvName, SimvolList(i), vbTextCompare) <> 0 Then ProverkaBlockCpecSimvol = True
        Next


    End Function

    ''' <summary>
    ''' Replaces each of the same 13 characters that ProverkaBlockCpecSimvol tests with "_", e.g.
    ''' "A/B:1" becomes "A_B_1", so the result passes that test.
    ''' </summary>
    Public Function UdalitCpecSimvolBlock(ByVal ReplaceChar As String) As String
        On Error Resume Next
        UdalitCpecSimvolBlock = ""
        UdalitCpecSimvolBlock = ReplaceChar
        Dim Simvol() As String = {"\", "<", ">", "/", "?", """", ":", ";", "*", "|", ",", "=", "'"}
        For i As Integer = 0 To UBound(Simvol)
            UdalitCpecSimvolBlock = Replace(UdalitCpecSimvolBlock, Simvol(i), "_")
        Next i
    End Function

    ''' <summary>
    ''' A shorter list of nine characters, each turned into a space. ';', ',', '=' and the
    ''' apostrophe are kept, so "a:b;c" gives "a b;c".
    ''' </summary>
    Public Function UdalitCpecSimvol(ByVal ReplaceChar As String) As String
        On Error Resume Next
        UdalitCpecSimvol = ""

        UdalitCpecSimvol = ReplaceChar
        Dim Simvol() As String = {">", "<", "|", "?", "*", "/", "\", ":", """"}
        For i As Integer = 0 To UBound(Simvol)

            UdalitCpecSimvol = Replace(UdalitCpecSimvol, Simvol(i), " ")

        Next i
    End Function

    ''' <summary>
    ''' Same 13 characters as the block list in another order, each turned into "."; the ByRef
    ''' argument itself is not modified, only the result.
    ''' </summary>
    Public Function SozdatListiUdalitCpecSimvol(ByRef ReplaceChar As String) As String
        On Error Resume Next
        SozdatListiUdalitCpecSimvol = ""

        SozdatListiUdalitCpecSimvol = ReplaceChar
        Dim Simvol() As String = {">", "<", "/", "\", ":", ";", "?", "*", "|", ",", "=", "'", """"}
        For i As Integer = 0 To UBound(Simvol)

            SozdatListiUdalitCpecSimvol = Replace(SozdatListiUdalitCpecSimvol, Simvol(i), ".")

        Next i
    End Function

    ''' <summary>
    ''' Same 13 characters, removed outright: "A/B" gives "AB", and a name made only of such
    ''' characters ends as an empty string.
    ''' </summary>
    Public Function PereimenovatLeyoutUdalitCpecSimvol(ByRef ReplaceChar As String) As String
        On Error Resume Next
        PereimenovatLeyoutUdalitCpecSimvol = ""

        PereimenovatLeyoutUdalitCpecSimvol = ReplaceChar
        Dim Simvol() As String = {">", "<", "/", "\", ":", ";", "?", "*", "|", ",", "=", "'", """"}
        For i As Integer = 0 To UBound(Simvol)

            PereimenovatLeyoutUdalitCpecSimvol = Replace(PereimenovatLeyoutUdalitCpecSimvol, Simvol(i), "")

        Next i
    End Function

    ''' <summary>
    ''' Brings the form forward by making it topmost, activating it, then returning it to normal
    ''' z-order, so it ends in front without staying above other windows. In SetWindowPos, -1 and -2
    ''' are the topmost and not-topmost positions, and flag 3 keeps the current size and position.
    ''' The DoEvents calls let queued window messages be handled between steps.
    ''' </summary>
    Public Sub SubActivationProgram(ByVal Frm As Form)
        On Error Resume Next
        Application.DoEvents()
        Application.DoEvents()
        SetWindowPos(Frm.Handle.ToInt32, -1, 0, 0, 0, 0, 3)
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        Frm.Activate()
        If Frm.Enabled Then
            ' AppActivate finds the window by its title, and only an enabled form is tried; if no
            ' window has that title the error is skipped.
            AppActivate(Frm.Text)
        End If
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        SetWindowPos(Frm.Handle.ToInt32, -2, 0, 0, 0, 0, 3)
        Application.DoEvents()
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Does only the first half of SubActivationProgram: the form stays topmost until
    ''' SubNEPoverhVsehProgram or another -2 call lowers it.
    ''' </summary>
    Public Sub SubPoverhVsehProgram(ByVal Frm As Form)
        On Error Resume Next
        Application.DoEvents()
        Application.DoEvents()
        SetWindowPos(Frm.Handle.ToInt32, -1, 0, 0, 0, 0, 3)
        Application.DoEvents()
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Undoes SubPoverhVsehProgram by setting the not-topmost position, leaving size and position
    ''' untouched.
    ''' </summary>
    Public Sub SubNEPoverhVsehProgram(ByVal Frm As Form)
        On Error Resume Next
        Application.DoEvents()
        Application.DoEvents()
        SetWindowPos(Frm.Handle.ToInt32, -2, 0, 0, 0, 0, 3)
        Application.DoEvents()
        Application.DoEvents()
    End Sub


    ''' <summary>
    ''' String overload of the Integer version above, with the same rule written with If instead of
    ''' Select Case; having no declared return type, it returns an Object.
    ''' </summary>
    Public Function ProverkaTolkoCifraDrob(ByRef KeyAscii As String)
        On Error Resume Next
        ProverkaTolkoCifraDrob = KeyAscii
        If ProverkaTolkoCifraDrob <> 8 And ProverkaTolkoCifraDrob <> 47 Then
            If ProverkaTolkoCifraDrob < Asc("0") Or ProverkaTolkoCifraDrob > Asc("9") Then
                ProverkaTolkoCifraDrob = 0
                Exit Function
            End If
        End If
    End Function

    ''' <summary>
    ''' Polls the global PrervatObrabotka between steps of a long job. The DoEvents calls first let
    ''' queued UI events run so a handler can set the flag; a set flag then shows a system-modal
    ''' message with the text of MSGProcessPrervan on FOknoAutoRep and yields True. The flag is not
    ''' reset here, so later calls keep returning True, and errors are not suppressed.
    ''' </summary>
    Public Function PrervatProverka() As Boolean

        PrervatProverka = False

        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()

        If Not PrervatObrabotka = False Then ' Блок если выбрано выйти
            MsgBox(My.Forms.FOknoAutoRep.MSGProcessPrervan.Text, vbSystemModal Or vbInformation, NamePrograma)
            PrervatProverka = True
        End If

        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()

    End Function

    ''' <summary>
    ''' Adds a bracketed counter while UnicodeNaitiFail returns True for the candidate: for "Plan"
    ''' and "dwg" it tries Plan.dwg, then Plan(1).dwg, Plan(2).dwg and so on. The parts are joined
    ''' with "/", and the extension is given without its dot.
    ''' </summary>
    Public Function ProverkaEstFileToNomer(ByVal PutFolder As String, ByVal TolkoNameFile As String, ByVal Rasshirenie As String) As String
        On Error Resume Next
        Dim PovtorNum As Integer = 1
        Dim NameFile As String = PutFolder & "/" & TolkoNameFile & "." & Rasshirenie
        Do While UnicodeNaitiFail(NameFile)
            NameFile = PutFolder & "/" & TolkoNameFile & "(" & PovtorNum & ")." & Rasshirenie
            PovtorNum = PovtorNum + 1
        Loop
        ProverkaEstFileToNomer = NameFile
    End Function

    '-----------------------------------------------------------------------------------
    ' Отделяет числовую часть текстовой строки (возвращаемый тип String): Public Function ReplaceTextToNumber(ByVal strString As String) As String
    '
    ' Параметры: strString - исходная строка.
    '-----------------------------------------------------------------------------------
    Public Function ReplaceTextToNumber(ByRef strString As String) As String
        On Error Resume Next
        ' The Like pattern looks for any Latin or Cyrillic letter or one of - . / , ; : and a
        ' string without them, such as "12 5", is returned as is, spaces included.
        If Not strString Like "*[-./,;:a-zа-яA-ZА-Я]*" Then     ' проверка присутствия букв или -./,;: в строке
            ReplaceTextToNumber = strString                     ' если нет, то оставляем строку без изменений
        Else
            Dim intCounter As Short     ' счетчик
            Dim strSymbol As String     ' символ
            Dim strTmp As String        ' временная строка
            strTmp = strString          ' строка присваивается временной
            ' Each listed character is replaced everywhere in strTmp by its character code, and
            ' spaces are dropped, e.g. "A5" gives "655" and "1-2" gives "1452". InStr ignores case
            ' but Replace does not, so "a" is replaced by its own code, 97.
            For intCounter = 1 To Len(strString)        'циклом заменяем буквы и знаки кодами АСКИ
                strSymbol = Mid$(strString, intCounter, 1)
                If InStr(1, "АБВГДЕЁЖЗИЙКЛМНОПРСТУФХЦЧШЩЪЫЬЭЮЯ.-/,;:ABCDEFGHIJKLMNOPQRSTUVWXYZ", strSymbol, vbTextCompare) <> 0 Then
                    strTmp = Replace(strTmp, strSymbol, Asc(strSymbol))
                    strTmp = Replace(strTmp, " ", "")
                End If
            Next
            ReplaceTextToNumber = strTmp
        End If
    End Function

End Module
