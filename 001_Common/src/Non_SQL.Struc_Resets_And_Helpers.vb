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
        Dim Boxed As ValueType = CType(Activator.CreateInstance(GetType(T)), ValueType)
        For Each Field As FieldInfo In GetType(T).GetFields()
            If Field.IsLiteral OrElse Field.IsInitOnly Then Continue For
            If Field.FieldType Is GetType(String) Then
                Field.SetValue(Boxed, "")
            ElseIf Field.FieldType.IsGenericType AndAlso Field.FieldType.GetGenericTypeDefinition Is GetType(List(Of )) Then
                Field.SetValue(Boxed, Activator.CreateInstance(Field.FieldType))
            End If
        Next
        Return CType(CObj(Boxed), T)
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

    ' One socket send at a time across the program's threads: GlobalSocketLock is taken by
    ' Start_Progress and given back by Stop_Progress. Callers poll In_Progress with the seconds
    ' they have waited and give up waiting on their own.
    Public Function Socket_Thread_In_Progress(ByVal Seconds_Waited As Integer) As Boolean
        Return GlobalSocketLock.CurrentCount = 0
    End Function

    Public Sub Socket_Thread_Start_Progress(ByVal Thread_Name As String)
        SyncLock Lock_Metadata
            ' A caller that stopped waiting sends anyway, without the lock.
            If GlobalSocketLock.Wait(0) Then LastLockHolderId = Threading.Thread.CurrentThread.ManagedThreadId
        End SyncLock
        SocketLogger.Log("Start " & Thread_Name, "", LastLockHolderId)
    End Sub

    Public Sub Socket_Thread_Stop_Progress()
        SyncLock Lock_Metadata
            If GlobalSocketLock.CurrentCount = 0 Then GlobalSocketLock.Release()
            LastLockHolderId = -1
        End SyncLock
    End Sub

    ' The machine's GUID, the WS_ID of its LICENSE row: Force_GUID when set, else the GUID Windows
    ' keeps for the machine, else (on Linux) /etc/machine-id, else the machine name.
    Public Function MachineGUID(ByVal Force_GUID As String) As String
        MachineGUID = If(Force_GUID, "").Trim
        If MachineGUID.Length = 0 Then MachineGUID = CStr(Microsoft.Win32.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Cryptography", "MachineGuid", ""))
        If String.IsNullOrEmpty(MachineGUID) AndAlso IO.File.Exists("/etc/machine-id") Then MachineGUID = IO.File.ReadAllText("/etc/machine-id").Trim
        If String.IsNullOrEmpty(MachineGUID) Then MachineGUID = Environment.MachineName
        RaiseEvent MAchineGuid_Progress(100)
    End Function

    ' MANUAL_STATUS lists one letter per NDC field changed by hand (N name, D description, F form,
    ' ...); the master drug update leaves those fields alone. The letter of a changed field is added
    ' once, whatever its new value.
    Public Function Update_Manual_Status(ByVal Manual_Status As String, ByVal New_Value As String, ByVal Field_Letter As String) As String
        If Manual_Status Is Nothing Then Manual_Status = ""
        If Not Manual_Status.Contains(Field_Letter) Then Manual_Status &= Field_Letter
        Return Manual_Status
    End Function

    ' Reads a font saved as "Name##Size##Style" (Style is the FontStyle value), the form 016's
    ' Return_Font writes. Anything else gives the default "Arial Narrow##10##0".
    Public Function Convert_Config_Font(ByVal Config_Font As String) As Font
        Dim Parts() As String = Split(Config_Font, "##")
        Try
            Return New Font(Parts(0), CSng(Parts(1)), CType(CInt(Parts(2)), FontStyle))
        Catch ex As Exception
            Return New Font("Arial Narrow", 10, FontStyle.Regular)
        End Try
    End Function

    ' A drug form is valid for packaging when it is one of the configured DRUG FORM entries (by
    ' code or description, case ignored) that goes in the pack.
    Public Function Valid_Drug_Form(ByVal Drug_Form As String, ByVal Config As Common_Config_Struc) As Boolean
        For Each Form As Drug_Forms_Struc In Config.Drug_Forms
            If Form.In_Pack AndAlso (Form.Form.Trim.ToUpper = Drug_Form.Trim.ToUpper OrElse Form.Desc.Trim.ToUpper = Drug_Form.Trim.ToUpper) Then Return True
        Next
        Return False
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
