Imports System.Reflection
Imports System.Runtime.InteropServices
Imports Microsoft.Win32.SafeHandles

Partial Public Class Non_SQL

    ' Inverse of BitConverter.ToString(bytes).Replace("-", ""): images and spreadsheets are stored as hex.
    Public Function hexToByteArray(ByVal Hex As String) As Byte()
        Hex = Hex.Trim
        Dim Bytes(Hex.Length \ 2 - 1) As Byte
        For i As Integer = 0 To Bytes.Length - 1
            Bytes(i) = Convert.ToByte(Hex.Substring(i * 2, 2), 16)
        Next
        Return Bytes
    End Function

    ' Every String field "" and every list field a new empty list, so the structure can be compared and written.
    Private Function Reset_Struc(Of T)() As T
        Dim Boxed As Object = Activator.CreateInstance(GetType(T))
        For Each Field As FieldInfo In GetType(T).GetFields()
            If Field.IsLiteral OrElse Field.IsInitOnly Then Continue For
            If Field.FieldType Is GetType(String) Then
                Field.SetValue(Boxed, "")
            ElseIf Field.FieldType.IsGenericType AndAlso Field.FieldType.GetGenericTypeDefinition Is GetType(List(Of )) Then
                Field.SetValue(Boxed, Activator.CreateInstance(Field.FieldType))
            End If
        Next
        Return DirectCast(Boxed, T)
    End Function

    Public Function Reset_Xmit_Stats() As Xmit_Stats_Data_Struc
        Reset_Xmit_Stats = Reset_Struc(Of Xmit_Stats_Data_Struc)()
        Reset_Xmit_Stats.Version = My.Application.Info.Version.ToString
    End Function

    Public Function Reset_M_Line() As M_Line_Struc
        Return Reset_Struc(Of M_Line_Struc)()
    End Function

    Public Function Reset_F_Line() As F_Line_Struc
        Return Reset_Struc(Of F_Line_Struc)()
    End Function

    Public Function Reset_Med_Info() As Med_Info_Struc
        Return Reset_Struc(Of Med_Info_Struc)()
    End Function

    Public Function Reset_PAtient_Info() As Patient_Info_Struc
        Return Reset_Struc(Of Patient_Info_Struc)()
    End Function

    Public Function Reset_Facility() As Facility_Struc
        Return Reset_Struc(Of Facility_Struc)()
    End Function

    Public Function Reset_Intake_Times() As Int_Times_Struc
        Return Reset_Struc(Of Int_Times_Struc)()
    End Function

    Public Function Reset_Prescriber() As Prescribers_Struc
        Return Reset_Struc(Of Prescribers_Struc)()
    End Function

    ' Vendor staff machines hold the Zentaza Dropbox folder.
    Public Function Is_Zentaza_Employee() As Boolean
        Return My.Computer.FileSystem.DirectoryExists("C:\Users\" & System.Environment.UserName & "\Zentaza-usa DropBox")
    End Function

End Class

' Token handle closed by CloseHandle (used by Admin_User.IsUserInAdminGroup).
Public NotInheritable Class SafeTokenHandle
    Inherits SafeHandleZeroOrMinusOneIsInvalid

    Private Sub New()
        MyBase.New(True)
    End Sub

    Public Sub New(ByVal Handle As IntPtr)
        MyBase.New(True)
        SetHandle(Handle)
    End Sub

    <DllImport("kernel32.dll", SetLastError:=True)>
    Friend Shared Function CloseHandle(ByVal Handle As IntPtr) As Boolean
    End Function

    Protected Overrides Function ReleaseHandle() As Boolean
        Return CloseHandle(handle)
    End Function
End Class

Friend Class NativeMethod
    <DllImport("advapi32", CharSet:=CharSet.Auto, SetLastError:=True)>
    Public Shared Function OpenProcessToken(ByVal hProcess As IntPtr, ByVal desiredAccess As UInt32, <Out()> ByRef hToken As SafeTokenHandle) As Boolean
    End Function

    <DllImport("advapi32.dll", CharSet:=CharSet.Auto, SetLastError:=True)>
    Public Shared Function DuplicateToken(ByVal ExistingTokenHandle As SafeTokenHandle, ByVal ImpersonationLevel As SECURITY_IMPERSONATION_LEVEL, <Out()> ByRef DuplicateTokenHandle As SafeTokenHandle) As Boolean
    End Function

    <DllImport("advapi32", CharSet:=CharSet.Auto, SetLastError:=True)>
    Public Shared Function GetTokenInformation(ByVal hToken As SafeTokenHandle, ByVal tokenInfoClass As TOKEN_INFORMATION_CLASS, ByVal pTokenInfo As IntPtr, ByVal tokenInfoLength As Integer, <Out()> ByRef returnLength As Integer) As Boolean
    End Function
End Class
