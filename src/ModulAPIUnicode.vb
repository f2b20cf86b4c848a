Option Explicit On
Option Infer Off
Imports System.IO
Imports System.Text

Module ModulAPIUnicode
#Region "Modul работы в с Юникод на основе стандартных библиотек .NET"
    Public Function UnicodeNaitiFail(ByVal strFileName As String) As Boolean 'функция возвращает True, если файл strFileName есть и false если его нет.
        'Проверка существования файла в Юникоде
        On Error Resume Next

        If System.IO.File.Exists(strFileName) Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Sub UnicodeSozdatFile(ByVal PutFail As String) 'Создание пустого файла
        On Error Resume Next
        ' Overwrites any existing file; Encoding.Unicode writes its byte order mark, so the new
        ' file is 2 bytes long, not empty.
        System.IO.File.WriteAllText(PutFail, String.Empty, System.Text.Encoding.Unicode)
    End Sub

    Public Function UnicodeDeleteFile(ByVal PutFail As String) As Boolean 'функция удаления
        On Error Resume Next
        ' Returns True even when the delete fails, so callers must check existence themselves.
        System.IO.File.Delete(PutFail)
        Return True
    End Function
    Public Function UnicodeCopyFile(ByVal PutFailOriginal As String, ByVal PutFailNew As String) As Boolean 'функция Копирования
        On Error Resume Next

        ' An existing target file is replaced. False when the copy failed.
        System.IO.File.Copy(PutFailOriginal, PutFailNew, True)
        Return Err.Number = 0
    End Function
    Public Function UnicodeMoveFile(ByVal PutFailOriginal As String, ByVal PutFailNew As String) As Boolean 'Перемещение файла
        On Error Resume Next

        ' Move fails if the target already exists; the source then stays and True is still
        ' returned.
        System.IO.File.Move(PutFailOriginal, PutFailNew)
        Return True
    End Function

    Public Function UnicodeNaitiPapku(ByVal strPathName As String) As Boolean 'функция возвращает True, если папкка strPathName есть и false если её нет.
        'Проверка существования папки в Юникоде
        On Error Resume Next
        If System.IO.Directory.Exists(strPathName) Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function UnicodeSozdatFolder(ByVal PutFolder As String) As Boolean
        On Error Resume Next

        ' Also creates missing parent folders and does nothing if the folder exists. False when the
        ' folder could not be made.
        System.IO.Directory.CreateDirectory(PutFolder)
        Return Err.Number = 0
    End Function
    Public Function UnicodeDeleteFolder(ByVal PutFolder As String) As Boolean 'удаляет папку
        On Error Resume Next
        ' Recursive delete removes all files and subfolders too.
        System.IO.Directory.Delete(PutFolder, True)
        Return True
    End Function


    Public Function UnicodeCopyFolder(ByVal PutFailOriginal As String, ByVal PutFailNew As String) As Boolean 'функция Копирования
        On Error Resume Next

        ' Without overwrite, a file already in the target stops the copy part way; True is still
        ' returned.
        My.Computer.FileSystem.CopyDirectory(PutFailOriginal, PutFailNew)
        Return True
    End Function
    Public Function UnicodeCountFileAllFolder(ByVal strPathName As String, ByVal type As String) As Integer 'функция возвращает количество файлов c расширением type в папкке strPathName и во всех её вложенных папках
        'Проверка существования папки в Юникоде
        On Error Resume Next

        If System.IO.Directory.Exists(strPathName) Then
            ' type is a search pattern such as "*.txt".
            Return System.IO.Directory.GetFiles(strPathName, type, System.IO.SearchOption.AllDirectories).Length
        Else
            Return 0
        End If
    End Function

    Public Function UnicodeAddStringToFileUTF8(ByVal PutFail As String, ByVal NewString As String) As Boolean 'процедура записи в файл строки
        On Error Resume Next

        ' Creates the file if missing and appends UTF-8 text without a byte order mark; WriteLine
        ' adds a line break.
        Using sw As StreamWriter = System.IO.File.AppendText(PutFail)
            sw.WriteLine(NewString)
        End Using
        Return True
    End Function
    Public Function UnicodeSizeFile(ByVal PutFail As String) As Integer 'определение длинны файла
        On Error Resume Next
        Dim FILE_NAME As String = PutFail
        Dim TextLine As Integer
        ' The result is the size in bytes, or 0 when the file is missing.
        If System.IO.File.Exists(FILE_NAME) = True Then
            Dim objReader As New System.IO.FileInfo(FILE_NAME)
            TextLine = objReader.Length
        End If
        Return TextLine
    End Function


#End Region
End Module
