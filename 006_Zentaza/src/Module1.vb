''' <summary>
''' Folders, start arguments and the lists that the patch lookup fills for Form1.
''' </summary>
Module Module1

    Public Structure Running_Process_Struc
        Dim ProcessID As Long
        Dim Process_Name As String
        Dim Running As Boolean
    End Structure

    Public Structure Patch_Struc
        Dim Component As String
        Dim Extension As String
        Dim Patch_Version As Integer
        Dim Download_Size As Long
    End Structure

    Public Structure Other_File_Struc
        Dim Other_File_Name As String
        Dim Folder As String
        Dim Download_Size As Long
    End Structure

    Public DataDir As String = Common.SQL_Cls.DataDir
    Public ProgramDir As String = Common.SQL_Cls.ProgramDir
    ''' <summary>
    ''' Other files whose Folder is "DATA" go to the data folder.
    ''' </summary>
    Public ProgramData As String = Common.SQL_Cls.DataDir
    Public ProgramDir_HL7 As String = Common.SQL_Cls.HL7_ProgramDir
    Public Comm_Method As String = ""
    Public Comm_Method_Disabled As String = ""
    Public Zentaza_Interface As String = ""
    Public Patch_List As New List(Of Patch_Struc)
    Public Other_File_List As New List(Of Other_File_Struc)
    Public Running_Apps As New List(Of Running_Process_Struc)

End Module
