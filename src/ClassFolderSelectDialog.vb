''' <summary>
''' Folder choice for the file list and the save and log folders. FileName is the chosen folder,
''' or "" when the dialog is cancelled.
''' </summary>
Public Class ClassFolderSelectDialog
    Public FileName As String = ""

    Public Shared Function Show(ByVal Owner As IntPtr, ByVal StartFolder As String, ByVal Title As String) As ClassFolderSelectDialog
        Dim Otvet As New ClassFolderSelectDialog
        Using Dialog As New FolderBrowserDialog
            Dialog.Description = Title
            Dialog.SelectedPath = StartFolder
            If Dialog.ShowDialog(Control.FromHandle(Owner)) = DialogResult.OK Then Otvet.FileName = Dialog.SelectedPath
        End Using
        Return Otvet
    End Function
End Class
