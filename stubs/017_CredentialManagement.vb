' Stand-in for the CredentialManagement library (Windows Credential Manager), which no package registry serves.
' Used by 017 UAC_Zentaza (Bkp_Credentials). Generic credentials are kept per user in a file under the user's
' application data folder; each password is protected with the current user's data-protection key.
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

Namespace Global.CredentialManagement

    Public Enum CredentialType
        Generic = 1
    End Enum

    Public Enum PersistanceType
        Session = 1
        LocalComputer = 2
        Enterprise = 3
    End Enum

    Public Class Credential
        Implements IDisposable

        Public Property Target As String
        Public Property Username As String
        Public Property Password As String
        Public Property Type As CredentialType = CredentialType.Generic
        ''' <summary>
        ''' The persistence type is never read: every saved credential stays in the store file until
        ''' Delete removes it, whereas Windows Credential Manager drops a Session credential when
        ''' the logon session ends.
        ''' </summary>
        Public Property PersistanceType As PersistanceType = PersistanceType.Session

        Private Shared ReadOnly Store As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "CredentialManagement.store")

        ' One line per credential: type, target, user name, protected password (tab separated).
        Private Shared Function Read_All() As List(Of String())
            Dim Rows As New List(Of String())
            If File.Exists(Store) Then
                For Each Line As String In File.ReadAllLines(Store)
                    Dim Parts() As String = Line.Split(ControlChars.Tab)
                    If Parts.Length = 4 Then Rows.Add(Parts)
                Next
            End If
            Return Rows
        End Function

        Private Shared Sub Write_All(Rows As List(Of String()))
            Directory.CreateDirectory(Path.GetDirectoryName(Store))
            File.WriteAllLines(Store, Rows.Select(Function(r) String.Join(ControlChars.Tab, r)).ToArray)
        End Sub

        Private Function Is_Me(Row As String()) As Boolean
            Return Row(0) = CInt(Type).ToString AndAlso Row(1) = Target
        End Function

        Public Function Load() As Boolean
            For Each Row As String() In Read_All()
                If Is_Me(Row) Then
                    Username = Row(2)
                    Password = Encoding.UTF8.GetString(ProtectedData.Unprotect(Convert.FromBase64String(Row(3)), Nothing, DataProtectionScope.CurrentUser))
                    Return True
                End If
            Next
            Return False
        End Function

        Public Function Save() As Boolean
            Try
                Dim Rows As List(Of String()) = Read_All()
                Rows.RemoveAll(AddressOf Is_Me)
                Dim Secret As Byte() = ProtectedData.Protect(Encoding.UTF8.GetBytes(If(Password, "")), Nothing, DataProtectionScope.CurrentUser)
                Rows.Add({CInt(Type).ToString, Target, If(Username, ""), Convert.ToBase64String(Secret)})
                Write_All(Rows)
                Return True
            Catch
                Return False
            End Try
        End Function

        Public Function Delete() As Boolean
            Dim Rows As List(Of String()) = Read_All()
            If Rows.RemoveAll(AddressOf Is_Me) = 0 Then Return False
            Write_All(Rows)
            Return True
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
