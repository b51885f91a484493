' Stand-in for Microsoft.WindowsAPICodePack.Dialogs (Windows shell dialogs), which no package registry serves.
' Used by 017 UAC_Zentaza (Backup_Setup): the folder picker is shown through the WinForms FolderBrowserDialog.
Namespace Global.Microsoft.WindowsAPICodePack.Dialogs

    Public Enum CommonFileDialogResult
        None = 0
        Ok = 1
        Cancel = 2
    End Enum

    Public Class CommonOpenFileDialog
        Implements IDisposable

        Public Property IsFolderPicker As Boolean
        Public Property Multiselect As Boolean
        Public Property Title As String = ""
        Public Property AllowNonFileSystemItems As Boolean
        Public Property EnsureFileExists As Boolean
        Public Property EnsurePathExists As Boolean
        Public Property InitialDirectory As String = ""
        Public Property DefaultDirectory As String = ""
        Public Property FileName As String = ""

        Public Function ShowDialog() As CommonFileDialogResult
            Using Picker As New System.Windows.Forms.FolderBrowserDialog
                Picker.Description = Title
                Picker.SelectedPath = InitialDirectory
                If Picker.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    FileName = Picker.SelectedPath
                    Return CommonFileDialogResult.Ok
                End If
            End Using
            Return CommonFileDialogResult.Cancel
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
