' STAND-IN for Microsoft.WindowsAPICodePack.Dialogs (Windows shell dialogs, not served by a package
' registry). Compiled into 013 Zentaza Patient Profile (Import_A, Merge) and 017 UAC_Zentaza (Backup_Setup):
' the file picker is the WinForms OpenFileDialog, a folder picker (IsFolderPicker) the FolderBrowserDialog.
Namespace Global.Microsoft.WindowsAPICodePack.Dialogs

    Public Enum CommonFileDialogResult
        None = 0
        Ok = 1
        Cancel = 2
    End Enum

    Public Class CommonFileDialogFilter
        Public Property DisplayName As String
        Public Property Extensions As String
        Public Property ShowExtensions As Boolean = True
        Public Sub New(ByVal Display_Name As String, ByVal Extension_List As String)
            DisplayName = Display_Name
            Extensions = Extension_List
        End Sub
    End Class

    Public Class CommonOpenFileDialog
        Implements IDisposable

        Public ReadOnly Property Filters As New List(Of CommonFileDialogFilter)
        Public Property IsFolderPicker As Boolean
        Public Property Multiselect As Boolean
        Public Property Title As String = ""
        Public Property InitialDirectory As String = ""
        Public Property DefaultDirectory As String = ""
        Public Property AllowNonFileSystemItems As Boolean
        Public Property EnsureFileExists As Boolean
        Public Property EnsurePathExists As Boolean
        Public Property DefaultFileName As String = ""
        Public Property FileName As String = ""

        ''' <summary>
        ''' Only Title, InitialDirectory, Multiselect and Filters reach the WinForms dialog.
        ''' DefaultDirectory, DefaultFileName, AllowNonFileSystemItems and the Ensure flags are
        ''' ignored here, unlike the library, which applies them.
        ''' </summary>
        Public Function ShowDialog() As CommonFileDialogResult
            If IsFolderPicker Then
                Using Picker As New System.Windows.Forms.FolderBrowserDialog With {.Description = Title, .SelectedPath = InitialDirectory}
                    If Picker.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Return CommonFileDialogResult.Cancel
                    FileName = Picker.SelectedPath
                End Using
            Else
                Using Picker As New System.Windows.Forms.OpenFileDialog With {.Title = Title, .InitialDirectory = InitialDirectory, .Multiselect = Multiselect}
                    Picker.Filter = String.Join("|", Filters.Select(Function(F) F.DisplayName & If(F.ShowExtensions, " (" & F.Extensions & ")", "") & "|" & F.Extensions))
                    If Picker.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Return CommonFileDialogResult.Cancel
                    FileName = Picker.FileName
                End Using
            End If
            Return CommonFileDialogResult.Ok
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
