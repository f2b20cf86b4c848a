' Fills the FOknoAutoRep.Tablica grid with drawing files found in one of three ways: picked in an
' open-file dialog, found in a chosen folder, or dropped onto the form. Dropped files are filtered
' by extension, and dropped folders are searched. Every way adds a row of five values: an empty
' first cell, the file name, the full path, False, and the name without extension. The public
' wrappers SubTablDobavitFaili, SubPoluchitVseFailiVPapke and SubTablDobavitFileDrop renumber the
' StolbecNomer column after adding, so rows are numbered only once all are in. On Error Resume
' Next means a failing step is skipped and the next one runs.
Imports System.IO

Module ModulViborFaili

    Public Sub SubTablDobavitFaili()
        On Error Resume Next
        SubOtkritOknoDialogViborFail(FOknoAutoRep.Tablica, "Drawing Files |*.dwg; *.dxf")
        ' Renumbering also runs when the dialog was cancelled and no rows were added.
        SubPereNumerovatStolbec(FOknoAutoRep.Tablica, StolbecNomer)
    End Sub

    Public Sub SubPoluchitVseFailiVPapke()
        On Error Resume Next
        Dim VlozeniiPapki = FOknoAutoRep.Check_VlozeniiPapki.Checked
        ' Here the filter is a pipe-separated list of search patterns, not the dialog format. The
        ' checkbox decides whether subfolders are searched too.
        SubVpisatVseFailiVPapke(FOknoAutoRep.Tablica, "*.dwg|*.dxf", VlozeniiPapki)
        SubPereNumerovatStolbec(FOknoAutoRep.Tablica, StolbecNomer)
    End Sub

    ''' <summary>
    ''' Filter uses the OpenFileDialog format "description|pattern; pattern", not the plain pattern
    ''' list used for folder searches.
    ''' </summary>
    Public Sub SubOtkritOknoDialogViborFail(Grid As DataGridView, Filter As String)
        On Error Resume Next
        Dim Dialog = New OpenFileDialog
        With Dialog
            .Filter = Filter
            .Multiselect = True
        End With

        If (Dialog.ShowDialog() = DialogResult.OK) Then
            ' The single-file branch adds exactly the row that one pass of the loop below would
            ' add.
            If Dialog.FileNames.Length = 1 Then
                Grid.Rows.Add("", Path.GetFileName(Dialog.FileNames(0)), Dialog.FileNames(0), False, Path.GetFileNameWithoutExtension(Dialog.FileNames(0)))
            Else
                For i As Integer = 0 To Dialog.FileNames.Length - 1
                    Grid.Rows.Add("", Path.GetFileName(Dialog.FileNames(i)), Dialog.FileNames(i), False, Path.GetFileNameWithoutExtension(Dialog.FileNames(i)))
                Next
            End If
        End If
    End Sub

    Public Sub SubVpisatVseFailiVPapke(ByVal Grid As DataGridView, ByVal Filter As String, ByVal VlozeniiPapki As Boolean)
        On Error Resume Next
        Dim PutPapka As String
        Dim files() As String
        Dim StartPapka As String
        StartPapka = ""

        PutPapka = ClassFolderSelectDialog.Show(FOknoAutoRep.Handle, StartPapka, "Select a folder").FileName
        ' An empty FileName counts as no folder chosen, so the routine returns before any search.
        If PutPapka = "" Then Return
        ' A False result from UnicodeNaitiPapku also ends the routine without adding rows.
        If UnicodeNaitiPapku(PutPapka) = False Then Return

        ' For example, "*.dwg|*.dxf" splits into "*.dwg" and "*.dxf", so two separate searches run
        ' and all dwg files are listed before any dxf file.
        Dim filters As String() = Filter.Split("|"c)
        For Each Maska In filters

            ' Emptied first, so a search that fails adds nothing rather than the previous pattern's
            ' files again.
            files = {}
            If VlozeniiPapki Then
                files = Directory.GetFiles(PutPapka, Maska, SearchOption.AllDirectories)
            Else
                files = Directory.GetFiles(PutPapka, Maska, SearchOption.TopDirectoryOnly)
            End If

            For j = 0 To files.Length - 1
                Grid.Rows.Add("", Path.GetFileName(files(j)), files(j), False, Path.GetFileNameWithoutExtension(files(j)))
            Next
        Next
    End Sub


    Public Sub SubTablDobavitFileDrop(FileNames As String())
        On Error Resume Next

        For Each FilePath In FileNames
            ' A dropped path is first tested as a file and filtered by extension; only if it is
            ' not a file is it tried as a folder.
            If File.Exists(FilePath) Then   ' Собираем файлы
                ' The extension is compared in lower case, so "A.DWG" is taken too; files with any other
                ' extension are ignored.
                If (LCase(Path.GetExtension(FilePath)) = ".dwg") Or (LCase(Path.GetExtension(FilePath)) = ".dxf") Then
                    FOknoAutoRep.Tablica.Rows.Add("", Path.GetFileName(FilePath), FilePath, False, Path.GetFileNameWithoutExtension(FilePath))
                End If
            Else

                If Directory.Exists(FilePath) Then   ' Собираем всю папку
                    Dim files() As String
                    ' Dropped folders are searched with the same two patterns and the same
                    ' subfolder checkbox as the folder dialog.
                    Dim VlozeniiPapki = FOknoAutoRep.Check_VlozeniiPapki.Checked
                    Dim filters As String = "*.dwg|*.dxf"
                    Dim Papka As String = FilePath


                    Dim Maski As String() = filters.Split("|"c)
                    For Each Maska In Maski

                        files = {}
                        If VlozeniiPapki Then
                            files = Directory.GetFiles(Papka, Maska, SearchOption.AllDirectories)
                        Else
                            files = Directory.GetFiles(Papka, Maska, SearchOption.TopDirectoryOnly)
                        End If

                        For j = 0 To files.Length - 1
                            FOknoAutoRep.Tablica.Rows.Add("", Path.GetFileName(files(j)), files(j), False, Path.GetFileNameWithoutExtension(files(j)))
                        Next

                    Next

                End If

            End If
        Next

        ' Renumbering runs once, after every dropped item has been processed.
        SubPereNumerovatStolbec(FOknoAutoRep.Tablica, StolbecNomer)
    End Sub


End Module
