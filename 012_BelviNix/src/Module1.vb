''' <summary>
''' Holds state shared by the installer forms: the data and program folder paths under the common
''' application data and Program Files folders, the installer's version number and type, and the
''' MySQL version that Main detects. The installer type and the installed type both start as "SA".
''' </summary>
Module Module1
    Public Structure Running_Process_Struc
        Dim ProcessID As Long
        Dim Process_Name As String
        Dim Running As Boolean

    End Structure

    Public pList() As Diagnostics.Process
    Public DataDir As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\Zentaza"
    Public ProgramDir As String = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\Zentaza"
    ''' <summary>
    ''' For example, "C:\Program Files (x86)\Zentaza" becomes "C:\Program Files\Zentaza", so both
    ''' folders are checked.
    ''' </summary>
    Public ProgramDir2 As String = ProgramDir.Replace(" (x86)", "")
    Public Installer_Version_Type As String = "SA"
    Public Cur_Installed_Version_Type As String = "SA"
    Public MySQL_Version As String = ""
    Public Running_Apps As New List(Of Running_Process_Struc)
    Public Installer_Version_No As String = ""
End Module
