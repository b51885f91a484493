' Checks and prepares Windows access for the program: whether the user is an administrator and
' running elevated, whether a name and password can log on, which drive letter maps a share, and
' how to connect to a share and switch a service's account. No state is kept between calls, and
' each public method returns its own result. IsUserInAdminGroup works through NativeMethod,
' SafeTokenHandle and the three token enums at the end. Valid_Admin_User combines it with
' IsRunAsAdmin and a temp-folder write test.
Imports System.Diagnostics
Imports System.Management
Imports System.Runtime.InteropServices.Marshal
Imports System.Runtime.InteropServices
Imports System.Security.Principal
Imports Microsoft.Win32.SafeHandles
Imports System.IO
Imports System.ComponentModel

Public Class Admin_User
    Private Const LOGON32_LOGON_NETWORK As Integer = 3
    Private Const LOGON32_PROVIDER_DEFAULT As Integer = 0
    Private Const RESOURCETYPE_DISK As Integer = &H1
    Private Const CONNECT_UPDATE_PROFILE As UInteger = &H1
    Private Const CRED_TYPE_GENERIC As Integer = &H1

    ''' <summary>
    ''' Sequential layout keeps the native field order, so fields may not be moved or removed;
    ''' strings left as Nothing go across as null pointers.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)>
    Private Structure NETRESOURCE
        Public dwScope As Integer
        Public dwType As Integer
        Public dwDisplayType As Integer
        Public dwUsage As Integer
        <MarshalAs(UnmanagedType.LPTStr)>
        Public lpLocalName As String
        <MarshalAs(UnmanagedType.LPTStr)>
        Public lpRemoteName As String
        <MarshalAs(UnmanagedType.LPTStr)>
        Public lpComment As String
        <MarshalAs(UnmanagedType.LPTStr)>
        Public lpProvider As String
    End Structure

    <DllImport("mpr.dll", CharSet:=CharSet.Auto)>
    Private Shared Function WNetGetConnection(localName As String, remoteName As System.Text.StringBuilder, ByRef length As Integer) As Integer
    End Function

    ''' <summary>
    ''' A Nothing password and username make Windows connect with the current user's credentials,
    ''' which MapNetworkDrive relies on.
    ''' </summary>
    <DllImport("mpr.dll", CharSet:=CharSet.Unicode)>
    Private Shared Function WNetAddConnection2(ByRef netResource As NETRESOURCE, password As String, username As String, flags As Integer) As Integer
    End Function

    <DllImport("mpr.dll", CharSet:=CharSet.Unicode)>
    Private Shared Function WNetCancelConnection2(name As String, flags As Integer, force As Boolean) As Integer
    End Function

    <DllImport("advapi32.dll", CharSet:=CharSet.Auto, SetLastError:=True)>
    Private Shared Function LogonUser(lpszUsername As String, lpszDomain As String, lpszPassword As String, dwLogonType As Integer, dwLogonProvider As Integer, ByRef phToken As IntPtr) As Boolean
    End Function

    <DllImport("kernel32.dll", SetLastError:=True)>
    Private Shared Function CloseHandle(hObject As IntPtr) As Boolean
    End Function

    ''' <summary>
    ''' Compares the UNC path behind each network drive with uncPath, ignoring case and any trailing
    ''' backslashes on uncPath. Example: Z:\ mapped to \\srv\share matches "\\SRV\share\" and
    ''' returns "Z:". The match is exact, so a subfolder such as \\srv\share\docs finds no drive and
    ''' Nothing is returned.
    ''' </summary>
    Public Function GetDriveForUNC(ByVal uncPath As String) As String

        ' Loop through all mapped drives
        For Each drive In System.IO.DriveInfo.GetDrives()
            If drive.DriveType = IO.DriveType.Network Then
                Dim remoteName As New Text.StringBuilder(512)
                Dim size As Integer = remoteName.Capacity
                ' The call takes the bare device name, so "Z:\" is trimmed to "Z:"; a remote name
                ' longer than the 512-character buffer makes it return non-zero and that drive is
                ' skipped.
                If WNetGetConnection(drive.Name.TrimEnd("\"c), remoteName, size) = 0 Then
                    If [String].Compare(remoteName.ToString(), uncPath.TrimEnd("\"c), True) = 0 Then
                        Return drive.Name.Substring(0, 2)
                    End If
                End If
            End If
        Next

        Return Nothing

    End Function

    ''' <summary>
    ''' Returns an empty string when the share is connected and writable, otherwise a message, and
    ''' no exception escapes. lpLocalName stays unset, so the connection gets no drive letter.
    ''' </summary>
    Public Function MapNetworkDrive(uncPath As String, username As String, password As String) As String
        Try
            ' Any earlier connection to the same path is dropped first, even with open files; its
            ' result is ignored so a path with no connection goes on.
            WNetCancelConnection2(uncPath, 0, True)
            Dim netResource As NETRESOURCE = New NETRESOURCE With {
                .dwType = 1,
                .lpRemoteName = uncPath
            }
            Dim result As Integer = 0

            ' Credentials are used only when both are non-blank. A Nothing username or password
            ' throws here and returns through the outer Catch as an "Exception:" message.
            If username.Trim.Length > 0 AndAlso password.Trim.Length > 0 Then
                result = WNetAddConnection2(netResource, password, username, 0)
            Else
                result = WNetAddConnection2(netResource, Nothing, Nothing, 0)
            End If

            If result = 0 Then
                Try
                    ' Connecting does not prove write rights, so a file is written and deleted in
                    ' the share root; a failure in either step returns its message.
                    Dim testPath As String = Path.Combine(uncPath, "test_access.txt")
                    IO.File.WriteAllText(testPath, "Test access")
                    IO.File.Delete(testPath)
                    Return ""
                Catch ex As UnauthorizedAccessException
                    Return ex.Message
                Catch ex As Exception
                    Return ex.Message
                End Try
            Else
                Return TranslateWNetError(result)
            End If
        Catch ex As Exception
            Return "Exception: " & ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Unlisted codes fall back to the system's own text; code 2, for example, gives "Unknown
    ''' error: 2 - " followed by the Windows message for it.
    ''' </summary>
    Private Function TranslateWNetError(code As Integer) As String
        Select Case code
            Case 5 : Return "Access denied."
            Case 53 : Return "Network path not found."
            Case 67 : Return "Network name cannot be found."
            Case 85 : Return "Device name already in use."
            Case 86 : Return "Incorrect password."
            Case 87 : Return "Invalid parameter."
            Case 1219 : Return "Multiple connections using different credentials not allowed."
            Case 1312 : Return "No logon session exists."
            Case 1326 : Return "Unknown user or bad password."
            Case Else : Return "Unknown error: " & code.ToString & " - " & New Win32Exception(code).Message
        End Select
    End Function

    ''' <summary>
    ''' Returns False when sc.exe cannot be started, writes anything to standard error or exits
    ''' with a non-zero code. Standard output is not examined.
    ''' </summary>
    Public Function SetServiceAccount(serviceName As String, userAccount As String, password As String) As Boolean

        Dim ret_value = True
        Try
            ' sc.exe takes "obj=" and "password=" as tokens with the value as a separate argument
            ' after them, and each value is quoted so spaces, quotes and backslashes survive.
            Dim psi As New ProcessStartInfo("sc.exe") With {
                            .Arguments = "config " & QuoteArgument(serviceName) & " obj= " & QuoteArgument(userAccount) & " password= " & QuoteArgument(password),
                            .UseShellExecute = False,
                            .RedirectStandardOutput = True,
                            .RedirectStandardError = True,
                            .CreateNoWindow = True,
                            .Verb = "runas"
                            }

            Using p As Process = Process.Start(psi)
                Dim output As String = p.StandardOutput.ReadToEnd()
                Dim errors As String = p.StandardError.ReadToEnd()
                p.WaitForExit()
                ' Success needs an empty error stream and exit code 0; the empty Then branch
                ' leaves ret_value True.
                If String.IsNullOrEmpty(errors) AndAlso p.ExitCode = 0 Then
                Else
                    ret_value = False
                End If
            End Using

        Catch ex As Exception
            ret_value = False
        End Try

        ' This step always opens the Zentaza_Service key, whatever serviceName is. Any failure
        ' here is ignored and does not change the return value.
        Try
            Dim regKey1 As Microsoft.Win32.RegistryKey
            regKey1 = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SYSTEM\CurrentControlSet\Services\Zentaza_Service", True)
            ' LoadUserProfile
            regKey1.SetValue("LoadUserProfile", 1, Microsoft.Win32.RegistryValueKind.DWord)
            regKey1.Close()
        Catch ex As Exception
        End Try

        Return ret_value

    End Function

    ''' <summary>
    ''' Quotes one argument by the Windows command-line parsing rules: backslashes are literal
    ''' unless they come before a double quote, where they are doubled and one more escapes the
    ''' quote. The count of pending backslashes waits until the next character decides how many to
    ''' write. Example: a\"b becomes "a\\\"b", and C:\dir\ becomes "C:\dir\\" so the closing quote
    ''' stays unescaped. Nothing becomes "", an empty argument.
    ''' </summary>
    Private Shared Function QuoteArgument(value As String) As String
        If value Is Nothing Then value = ""
        Dim sb As New System.Text.StringBuilder("""")
        Dim slashes As Integer = 0
        For Each ch As Char In value
            If ch = "\"c Then
                slashes += 1
            ElseIf ch = """"c Then
                sb.Append("\"c, slashes * 2 + 1)
                sb.Append(""""c)
                slashes = 0
            Else
                sb.Append("\"c, slashes)
                sb.Append(ch)
                slashes = 0
            End If
        Next
        sb.Append("\"c, slashes * 2)
        sb.Append(""""c)
        Return sb.ToString()
    End Function

    Public Function ValidateUserCredentials(username As String, password As String) As Boolean
        If Environment.OSVersion.Platform <> PlatformID.Win32NT Then Return False
        Dim domain As String = Environment.MachineName
        Dim user As String = username

        If username.Contains("\") Then
            Dim parts = username.Split("\"c)
            domain = parts(0)
            user = parts(1)
        End If

        Dim tokenHandle As IntPtr = IntPtr.Zero
        Dim result As Boolean = LogonUser(user, domain, password, LOGON32_LOGON_NETWORK, LOGON32_PROVIDER_DEFAULT, tokenHandle)

        If result Then CloseHandle(tokenHandle)
        Return result
    End Function

    ''' <summary>
    ''' True only when the account is in Administrators, the process is elevated, and an empty file
    ''' can be created and deleted in the local temp folder. A Win32Exception from
    ''' IsUserInAdminGroup reaches the caller.
    ''' </summary>
    Public Function Valid_Admin_User() As Boolean

        If Not IsUserInAdminGroup() Or Not IsRunAsAdmin() Then
            Return False
        End If

        Dim Temp_path As String
        Temp_path = Environment.GetEnvironmentVariable("LOCALAPPDATA") + "\Temp"
        Try
            Dim sw As New System.IO.StreamWriter(Temp_path & "\ZENTAZA.TMP")
            sw.Write("")
            sw.Close()
            sw.Dispose()

        Catch ex As Exception
            Return False
        End Try
        Try
            My.Computer.FileSystem.DeleteFile(Temp_path & "\ZENTAZA.TMP")
        Catch ex As Exception
            Return False
        End Try
        Return True

    End Function

    ''' <summary>
    ''' Under UAC an administrator's process may hold a filtered token that IsInRole does not count
    ''' as Administrator. On version 6 and later, a Limited elevation type sends the check to the
    ''' linked full token; otherwise a duplicate of the process token is checked. Native failures
    ''' throw Win32Exception, and Finally closes both handles and frees both buffers on every path.
    ''' </summary>
    Public Function IsUserInAdminGroup() As Boolean
        Dim fInAdminGroup As Boolean = False
        Dim hToken As SafeTokenHandle = Nothing
        Dim hTokenToCheck As SafeTokenHandle = Nothing
        Dim pElevationType As IntPtr = IntPtr.Zero
        Dim pLinkedToken As IntPtr = IntPtr.Zero
        Dim cbSize As Integer = 0
        If Environment.OSVersion.Platform <> PlatformID.Win32NT Then Return False
        Try
            If Not NativeMethod.OpenProcessToken(Process.GetCurrentProcess().Handle, 10UI, hToken) Then
                Throw New Win32Exception(Marshal.GetLastWin32Error())
            End If

            If (Environment.OSVersion.Version.Major >= 6) Then
                ' The elevation type is a 4-byte value; the call writes the returned length back
                ' into cbSize.
                cbSize = 4
                pElevationType = Marshal.AllocHGlobal(cbSize)

                If pElevationType = IntPtr.Zero Then
                    Throw New Win32Exception(Marshal.GetLastWin32Error())
                End If

                If Not NativeMethod.GetTokenInformation(hToken, TOKEN_INFORMATION_CLASS.TokenElevationType, pElevationType, cbSize, cbSize) Then
                    Throw New Win32Exception(Marshal.GetLastWin32Error())
                End If

                If Marshal.ReadInt32(pElevationType) = TOKEN_ELEVATION_TYPE.TokenElevationTypeLimited Then
                    ' The linked-token result is one handle, so a pointer-sized buffer holds it.
                    cbSize = IntPtr.Size
                    pLinkedToken = Marshal.AllocHGlobal(cbSize)

                    If pLinkedToken = IntPtr.Zero Then
                        Throw New Win32Exception(Marshal.GetLastWin32Error())
                    End If

                    If Not NativeMethod.GetTokenInformation(hToken, TOKEN_INFORMATION_CLASS.TokenLinkedToken, pLinkedToken, cbSize, cbSize) Then
                        Throw New Win32Exception(Marshal.GetLastWin32Error())
                    End If

                    Dim linkedToken As IntPtr = Marshal.ReadIntPtr(pLinkedToken)

                    hTokenToCheck = New SafeTokenHandle(linkedToken)
                End If
            End If

            ' Reached when no linked token was taken (type Default or Full, or version below 6),
            ' so hTokenToCheck is set before the identity is built.
            If hTokenToCheck Is Nothing AndAlso Not NativeMethod.DuplicateToken(hToken, SECURITY_IMPERSONATION_LEVEL.SecurityIdentification, hTokenToCheck) Then
                Throw New Win32Exception(Marshal.GetLastWin32Error())
            End If

            Dim identity As New WindowsIdentity(hTokenToCheck.DangerousGetHandle())
            Dim principal As New WindowsPrincipal(identity)
            fInAdminGroup = principal.IsInRole(WindowsBuiltInRole.Administrator)
        Finally
            If hToken IsNot Nothing Then
                hToken.Close()
                hToken = Nothing
            End If
            If hTokenToCheck IsNot Nothing Then
                hTokenToCheck.Close()
                hTokenToCheck = Nothing
            End If
            If pElevationType <> IntPtr.Zero Then
                Marshal.FreeHGlobal(pElevationType)
                pElevationType = IntPtr.Zero
            End If
            If pLinkedToken <> IntPtr.Zero Then
                Marshal.FreeHGlobal(pLinkedToken)
                pLinkedToken = IntPtr.Zero
            End If
        End Try
        Return fInAdminGroup
    End Function

    ''' <summary>
    ''' Checks only the current token, so under UAC it stays False until the program runs elevated,
    ''' unlike IsUserInAdminGroup.
    ''' </summary>
    Public Function IsRunAsAdmin() As Boolean
        Dim identity As WindowsIdentity = WindowsIdentity.GetCurrent()
        Dim principal As WindowsPrincipal = New WindowsPrincipal(identity)
        Return principal.IsInRole(WindowsBuiltInRole.Administrator)
    End Function

End Class
''' <summary>
''' Values run from 1 upward by one in Windows order, making TokenElevationType 18 and
''' TokenLinkedToken 19; inserting or reordering members changes them.
''' </summary>
Friend Enum TOKEN_INFORMATION_CLASS
    TokenUser = 1
    TokenGroups
    TokenPrivileges
    TokenOwner
    TokenPrimaryGroup
    TokenDefaultDacl
    TokenSource
    TokenType
    TokenImpersonationLevel
    TokenStatistics
    TokenRestrictedSids
    TokenSessionId
    TokenGroupsAndPrivileges
    TokenSessionReference
    TokenSandBoxInert
    TokenAuditPolicy
    TokenOrigin
    TokenElevationType
    TokenLinkedToken
    TokenElevation
    TokenHasRestrictions
    TokenAccessInformation
    TokenVirtualizationAllowed
    TokenVirtualizationEnabled
    TokenIntegrityLevel
    TokenUIAccess
    TokenMandatoryPolicy
    TokenLogonSid
    MaxTokenInfoClass
End Enum

Friend Enum TOKEN_ELEVATION_TYPE
    TokenElevationTypeDefault = 1
    TokenElevationTypeFull
    TokenElevationTypeLimited
End Enum

Friend Enum SECURITY_IMPERSONATION_LEVEL
    SecurityAnonymous
    SecurityIdentification
    SecurityImpersonation
    SecurityDelegation
End Enum
