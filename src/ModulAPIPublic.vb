' Shared program-wide state lives here: program identity strings, run-state flags and one instance
' each of the update, news and version helper classes. It also declares Win32 calls and a
' natural-order string comparison.
Option Explicit On
Option Infer Off

Module ModulAPIPublic
    Public LangPrograma As String
    Public NamePrograma As String
    Public SaitPrograma As String
    Public EmailPrograma As String
    Public VersionPrograma As String
    Public NomerVersionPrograma As String
    Public PutFileVersionSite As String
    Public NamePapkaINISaveOpen As String

    Public DLLNanoVer As New kdmnanover.GetNanoVer
    Public DLLNews As New kdmnews.GetNews
    Public DLLUpdate As New kdmupdate.GetUpdate

    Public ZapuskProgrammi As Boolean = False
    Public ExitProgram As Boolean = False
    Public ProvStartPDF As Boolean = False
    Public ActivLang As String = ""
    Public RazdelitelTochZapiat As Boolean = False

    Public PrervatObrabotka As Boolean

    Public Const SW_SHOW = 5

    Public Declare Function SetWindowPos Lib "user32" (ByVal hwnd As Integer, ByVal hWndInsertAfter As Integer, ByVal x As Integer, ByVal y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Integer


    ''' <summary>
    ''' Compares in natural order, so digit runs count as numbers and the result is -1, 0 or 1; for
    ''' "file2" against "file10", the runs "2" and "10" differ in length, giving -1.
    ''' </summary>
    Public Function StrCmpLogicalW(ByVal s1 As String, ByVal s2 As String) As Integer
        Dim i As Integer = 0, j As Integer = 0
        Do While i < s1.Length AndAlso j < s2.Length
            If Char.IsDigit(s1(i)) AndAlso Char.IsDigit(s2(j)) Then
                Dim i2 As Integer = i, j2 As Integer = j
                Do While i2 < s1.Length AndAlso Char.IsDigit(s1(i2)) : i2 += 1 : Loop
                Do While j2 < s2.Length AndAlso Char.IsDigit(s2(j2)) : j2 += 1 : Loop
                ' Leading zeros are trimmed so "007" equals "7". A longer trimmed run is the
                ' larger number, and runs of equal length compare ordinally.
                Dim n1 As String = s1.Substring(i, i2 - i).TrimStart("0"c), n2 As String = s2.Substring(j, j2 - j).TrimStart("0"c)
                If n1.Length <> n2.Length Then Return If(n1.Length < n2.Length, -1, 1)
                If n1 <> n2 Then Return Math.Sign(String.CompareOrdinal(n1, n2))
                i = i2 : j = j2
            Else
                ' Any other characters are compared one at a time, ignoring case under the current
                ' culture.
                Dim c As Integer = String.Compare(s1(i), s2(j), StringComparison.CurrentCultureIgnoreCase)
                If c <> 0 Then Return Math.Sign(c)
                i += 1 : j += 1
            End If
        Loop
        ' When one string runs out, the one with more characters left sorts later, so "a" against
        ' "a1" gives -1.
        Return Math.Sign((s1.Length - i) - (s2.Length - j))
    End Function

    Public Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hwnd As Integer, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer

    Public Declare Sub Sleep Lib "kernel32" (ByVal dwMilliseconds As Integer)

End Module
