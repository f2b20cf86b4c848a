' Replaces found text inside MTEXT strings while leaving their formatting codes in place,
' searching only the plain text a reader sees. ReplaceText fills three module-level lists with the
' formatted characters and their positions. RegExUnformatText strips the codes and drops their
' entries. RegExReplace or BezReplace then writes each replacement into the entries at the match
' positions, and ReplaceText puts every entry back at its original position. The lists and
' RegOptions are shared by all these calls, so they rely on ReplaceText resetting them first and
' on calls not overlapping.
Imports System.Text.RegularExpressions
Module ModulReplaceRegEx

    ''' <summary>
    ''' One entry per character of the formatted text; after the rebuild an entry may hold no
    ''' character or several, and joining all entries gives the result.
    ''' </summary>
    Private ListText As New List(Of String)
    ''' <summary>
    ''' Entries of the characters that survive unformatting, one per plain-text character and in the
    ''' same order, so a plain-text index is also an index here.
    ''' </summary>
    Private UnformatListText As New List(Of String)
    ''' <summary>
    ''' Index into ListText of the entry at the same position in UnformatListText, stored as text
    ''' and read back as Integer when rebuilding.
    ''' </summary>
    Private UnformatListNumText As New List(Of String)
    ''' <summary>
    ''' Set by ReplaceText before any pattern is built: Multiline always, plus IgnoreCase when case
    ''' is not to be matched; the unformatting patterns use it too.
    ''' </summary>
    Private RegOptions As RegexOptions

    ''' <summary>
    ''' Uses a regex when UseRegex is set, whole words when SlovoCeloe is set, and matches case when
    ''' UseRegistr is set. EstZamena is only ever set to True here, so the caller starts it at False
    ''' and reads it to learn whether anything changed.
    ''' </summary>
    Public Function ReplaceText(ByRef EstZamena As Boolean, ByVal TextString As String, ByVal PoiskText As String, ByVal NewText As String, ByVal UseRegex As Boolean, ByVal SlovoCeloe As Boolean, ByVal UseRegistr As Boolean) As String
        On Error Resume Next

        ' Empty text with an empty search counts as a replacement and yields NewText alone; an
        ' empty search leaves any other text as it is.
        If TextString = "" And PoiskText = "" Then EstZamena = True : Return NewText
        If TextString = "" Then Return TextString
        If PoiskText = "" Then Return TextString

        ' Symbol codes become single characters first, so each symbol takes one list entry and is
        ' one character in the plain text that searches run on.
        TextString = Replace(TextString, "%%D", "°")
        TextString = Replace(TextString, "%%P", "±")
        TextString = Replace(TextString, "%%C", "∅")

        TextString = Replace(TextString, "\U+00B0", "°")    '°
        TextString = Replace(TextString, "\U+00B1", "±")    '±
        TextString = Replace(TextString, "\U+2205", "∅")    '∅
        TextString = Replace(TextString, "\U+2248", "≈")    '≈
        TextString = Replace(TextString, "\U+2220", "∠")    '∠
        TextString = Replace(TextString, "\U+E100", ChrW(&HE100))
        TextString = Replace(TextString, "\U+2104", "℄")    '℄
        TextString = Replace(TextString, "\U+0394", "Δ")    'Δ
        TextString = Replace(TextString, "\U+0278", "ɸ")    'ɸ
        TextString = Replace(TextString, "\U+E101", ChrW(&HE101))
        TextString = Replace(TextString, "\U+2261", "≡")    '≡
        TextString = Replace(TextString, "\U+E200", ChrW(&HE200))
        TextString = Replace(TextString, "\U+E102", ChrW(&HE102))
        TextString = Replace(TextString, "\U+2260", "≠")    '≠
        TextString = Replace(TextString, "\U+2126", "Ω")    'Ω
        TextString = Replace(TextString, "\U+03A9", "Ω")    'Ω
        TextString = Replace(TextString, "\U+214A", "⅊")    '⅊
        TextString = Replace(TextString, "\U+2082", "₂")    '₂
        TextString = Replace(TextString, "\U+00B2", "²")    '²
        TextString = Replace(TextString, "\U+00B3", "³")    '³
        TextString = Replace(TextString, "\U+2211", "∑")    '∑
        TextString = Replace(TextString, "\U+2030", "‰")    '‰
        TextString = Replace(TextString, "\U+2264", "≤")    '≤
        TextString = Replace(TextString, "\U+2265", "≥")    '≥

        RegOptions = RegexOptions.Multiline
        If UseRegistr = False Then RegOptions = RegOptions Or RegexOptions.IgnoreCase

        ListText.Clear()
        UnformatListText.Clear()
        UnformatListNumText.Clear()
        ' Padding with spaces lets a word at the very start or end still match as " word "; the
        ' two padding characters alone are cut off again after rebuilding.
        If SlovoCeloe = True And UseRegex = False Then
            TextString = String.Format(" {0} ", TextString)
            PoiskText = String.Format(" {0} ", PoiskText)
            NewText = String.Format(" {0} ", NewText)
        End If

        Dim AllTextString As String
        Dim TextArray As Char()
        TextArray = TextString.ToCharArray
        Dim i As Integer = 0
        ' Every character gets one entry in each list; for "ab" ListText and UnformatListText hold
        ' a and b, and UnformatListNumText holds 0 and 1.
        For Each ch In TextArray
            ListText.Add(ch)
            UnformatListText.Add(ch)
            UnformatListNumText.Add(i)
            i = i + 1
        Next
        'filling of list of formatted text symbols

        Dim UnFormattedText As String
        UnFormattedText = ""
        ' Runs only after the lists are filled, because unformatting removes the entries of each
        ' code it strips.
        UnFormattedText = RegExUnformatText(TextString)

        If UseRegex = True Then
            If SlovoCeloe = True Then
                PoiskText = "\b" & PoiskText & "\b"
            End If
            ' With no match the text goes back without touching the lists or EstZamena.
            If GetMatch(NewText, PoiskText, UnFormattedText) = False Then Return TextString
            RegExReplace(EstZamena, NewText, PoiskText, UnFormattedText)

        Else
            Dim UchitivatRegistr As CompareMethod
            UchitivatRegistr = CompareMethod.Binary
            ' Lower-casing maps character for character, so positions in the lowered plain text
            ' still match the list entries; CompareMethod.Text makes the InStr search
            ' case-insensitive too.
            If UseRegistr = False Then PoiskText = PoiskText.ToLower : UnFormattedText = UnFormattedText.ToLower : UchitivatRegistr = CompareMethod.Text
            If GetBezMatch(PoiskText, UnFormattedText) = False Then Return TextString
            BezReplace(EstZamena, NewText, PoiskText, UnFormattedText, UchitivatRegistr)
        End If

        '////////////////connect new text with formatting symbols/////////////////
        For i = 0 To UnformatListText.Count - 1
            Dim NumChar As Integer
            NumChar = UnformatListNumText(i)
            ListText(NumChar) = UnformatListText(i)
        Next
        AllTextString = String.Join("", ListText.ToArray)
        '////////////////connect new text with formatting symbols/////////////////

        If SlovoCeloe = True And UseRegex = False Then AllTextString = Mid(AllTextString, 2, Len(AllTextString) - 2)

        If EstZamena = True Then Return AllTextString
        Return TextString

    End Function

    ''' <summary>
    ''' Turns formatted MTEXT into the shown text step by step through RegExUnReplace, so the lists
    ''' lose the same characters the text does.
    ''' </summary>
    Private Function RegExUnformatText(ByVal PoiskTextString As String) As String
        On Error Resume Next
        Dim UnFormattedText As String
        UnFormattedText = PoiskTextString

        ' Escaped backslashes and braces become two-character placeholders of the same length, so
        ' the code patterns skip them without shifting any position; they are restored at the end.
        UnFormattedText = Replace(UnFormattedText, "\\", "@~")     'backslash
        UnFormattedText = Replace(UnFormattedText, "\{", "`~")      'opening brace
        UnFormattedText = Replace(UnFormattedText, "\}", "~`")      'closing brace

        UnFormattedText = RegExUnReplace("", "\\P|\n|\t", UnFormattedText)         'New paragraph|New line|tabulation
        ' \L, \l, \O and \o take no argument, so a ';' after them is text.
        UnFormattedText = RegExUnReplace("$1", "\\(\\[ACcFfHLlOopQTW])|\\[ACcFfHpQTW][^\\;]*;|\\[ACcFfHLlOopQTW]", UnFormattedText)  'Disable Paramrtr
        ' A stack "\Sa^b;" shows as "a/b": the separator becomes "/" in the text alone (same length),
        ' then only "\S" and its ';' leave the text and the lists, so both stay aligned.
        UnFormattedText = Regex.Replace(UnFormattedText, "(?<=[^\\]\\S[^;]*)[#\^](?=[^;]*;)", "/", RegOptions)
        UnFormattedText = RegExUnReplace("", "(?<=[^\\])\\S(?=[^;]*[/#\^][^;]*;)|(?<=[^\\]\\S[^;]*[/#\^][^;]*);", UnFormattedText)     'Disable Stack
        UnFormattedText = RegExUnReplace("$1$2", "\\(\\S)|[\\](})|}", UnFormattedText)
        UnFormattedText = RegExUnReplace("$1", "[\\]({)|{", UnFormattedText)
        UnFormattedText = RegExUnReplace("\$1$2$3", "(\\[ACcFfHLlOoPpQSTW])|({)|(})", UnFormattedText)

        UnFormattedText = Replace(UnFormattedText, "@~", "\\")     'backslash
        UnFormattedText = Replace(UnFormattedText, "`~", "\{")      'opening brace
        UnFormattedText = Replace(UnFormattedText, "~`", "\}")      'closing brace

        Return UnFormattedText

    End Function

    ''' <summary>
    ''' Removes the characters of every match from both lists, then returns the text with the
    ''' matches replaced by Newstr. Match indexes refer to SString before any removal, so each is
    ''' shifted left by the count already removed: matches at 1 (length 2) and 5 (length 1) remove
    ''' entries 1 and 2, then entry 3.
    ''' </summary>
    Private Function RegExUnReplace(ByVal Newstr As String, ByVal Pat As String, ByVal SString As String) As String
        On Error Resume Next
        Dim Regx As New Regex(Pat, RegOptions)
        Dim M As Match
        Dim UdalenoSimvolov, I, NK, NK0, NKINDEX As Integer
        'NK - number of row in original text
        UdalenoSimvolov = 0 : NKINDEX = 0
        For Each M In Regx.Matches(SString)

            NK = M.Index
            NK0 = M.Length
            NKINDEX = NK - UdalenoSimvolov
            ' Removing from the end of the match backwards keeps the match's lower indexes in
            ' place.
            For I = NKINDEX + NK0 - 1 To NKINDEX Step -1
                UnformatListText.RemoveAt(I)
                UnformatListNumText.RemoveAt(I)
            Next I
            UdalenoSimvolov = UdalenoSimvolov + NK0
        Next M
        Return Regx.Replace(SString, Newstr)

    End Function

    Private Function GetMatch(ByVal Newstr As String, ByVal Pat As String, ByVal SString As String) As Boolean
        On Error Resume Next
        Dim Regx As New Regex(Pat, RegOptions)
        If Regx.IsMatch(SString) = True Then Return True Else Return False

    End Function

    ''' <summary>
    ''' Writes each regex match's replacement into UnformatListText at the match position; the list
    ''' is not shortened here, so match indexes map straight to entries. Every match sets EstZamena.
    ''' </summary>
    Private Function RegExReplace(ByRef EstZamena As Boolean, ByVal Newstr As String, ByVal Pat As String, ByVal SString As String) As String
        On Error Resume Next
        Dim Regx As New Regex(Pat, RegOptions)
        Dim M As Match
        Dim NK, NK0, I As Integer
        'NK - number of row in original text

        Dim NewStrLen As Integer
        NewStrLen = Newstr.length

        For Each M In Regx.Matches(SString)
            NK = M.Index
            NK0 = M.Length
            EstZamena = True
            ' The replacement as this match gives it, with "$1" and the like substituted.
            Dim Zamena As String = M.Result(Newstr)
            NewStrLen = Zamena.Length
            If NewStrLen = NK0 Then
                Dim j As Integer = 0
                For I = NK To NK + NK0 - 1
                    UnformatListText(I) = Zamena(j)
                    j = j + 1
                Next I
            End If

            ' A shorter replacement fills the first entries and empties the rest: "abc" replaced
            ' by "x" gives x, "" and "".
            If NewStrLen < NK0 Then
                Dim j As Integer = 0
                For I = NK To NK + NK0 - 1
                    If j < NewStrLen Then
                        UnformatListText(I) = Zamena(j)
                    Else
                        UnformatListText(I) = ""
                    End If
                    j = j + 1
                Next I
            End If

            ' A longer replacement fills one entry per matched character and appends the remainder
            ' to the last: "ab" at 3 replaced by "xyz" gives entry 3 = x and entry 4 = yz.
            If NewStrLen > NK0 Then
                Dim j As Integer = 0
                For I = NK To NK + NewStrLen - 1
                    If j < NK0 Then
                        UnformatListText(I) = Zamena(j)
                    Else
                        UnformatListText(NK + NK0 - 1) = UnformatListText(NK + NK0 - 1) & Zamena(j)
                    End If
                    j = j + 1
                Next I
            End If

        Next
        If EstZamena = True Then
            Dim Stroka As String = ""
            Stroka = Regx.Replace(SString, Newstr)
            Return Stroka
        Else
            Return SString
        End If

    End Function

    ''' <summary>
    ''' String.Contains compares case-sensitively; the case-insensitive path has already lowered
    ''' both strings.
    ''' </summary>
    Private Function GetBezMatch(ByVal PoiskStr As String, ByVal SString As String) As Boolean
        On Error Resume Next
        Dim Stroka As String = SString
        If Stroka.Contains(PoiskStr) = True Then Return True Else Return False
    End Function

    ''' <summary>
    ''' Plain-text counterpart of RegExReplace: finds matches with InStr and fills entries by the
    ''' same equal, shorter and longer rules.
    ''' </summary>
    Private Function BezReplace(ByRef EstZamena As Boolean, ByVal Newstr As String, ByVal PoiskText As String, ByVal SString As String, ByVal UchitivatRegistr As CompareMethod) As String
        On Error Resume Next
        Dim NewStrLen, NK, NK2, NK0, I As Integer
        'NK - number of row in original text
        NewStrLen = Newstr.length
        Dim X As Integer = 1
        Dim MatchCount As Integer = 0
        Do While InStr(X, SString, PoiskText, UchitivatRegistr) > 0
            X = InStr(X, SString, PoiskText, UchitivatRegistr)
            EstZamena = True
            ' InStr positions start at 1, list indexes at 0.
            NK = X - 1
            NK0 = PoiskText.Length
            If NewStrLen = NK0 Then
                Dim j As Integer = 0
                For I = NK To NK + NK0 - 1
                    UnformatListText(I) = Newstr(j)
                    j = j + 1
                Next I
            End If

            If NewStrLen < NK0 Then
                Dim j As Integer = 0
                For I = NK To NK + NK0 - 1
                    If j < NewStrLen Then
                        UnformatListText(I) = Newstr(j)
                    Else
                        UnformatListText(I) = ""
                    End If
                    j = j + 1
                Next I
            End If

            If NewStrLen > NK0 Then
                Dim j As Integer = 0
                For I = NK To NK + NewStrLen - 1
                    If j < NK0 Then
                        UnformatListText(I) = Newstr(j)
                    Else
                        UnformatListText(NK + NK0 - 1) = UnformatListText(NK + NK0 - 1) & Newstr(j)
                    End If
                    j = j + 1
                Next I
            End If

            ' Searching resumes after the match, so matches never overlap: in "aaa", searching
            ' "aa" takes only position 1, as the Replace below does.
            X = X + NK0
            MatchCount = MatchCount + 1
        Loop
        If EstZamena = True Then
            Dim Stroka As String = ""
            Stroka = Replace(SString, PoiskText, Newstr, 1, -1, UchitivatRegistr)
            Return Stroka
        Else
            Return SString
        End If

    End Function

End Module
