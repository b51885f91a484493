' Stand-in for the CredentialManagement library (Windows Credential Manager wrapper), which no
' package registry serves. Only the members that the callers use (Bkp_Credentials.SaveCredential).
' Credentials are kept per user in ApplicationData/CredentialManagement, one file per target,
' the password protected with ProtectedData (CurrentUser scope).
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

Namespace Global.CredentialManagement

    Public Enum CredentialType
        Generic = 1
        DomainPassword = 2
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
        Public Property PersistanceType As PersistanceType = PersistanceType.Session

        Private Function Store_File() As String
            Dim Dir As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "CredentialManagement")
            Directory.CreateDirectory(Dir)
            Dim Name As String = Convert.ToBase64String(Encoding.UTF8.GetBytes(Type.ToString & ":" & Target)).Replace("/", "_")
            Return Path.Combine(Dir, Name & ".cred")
        End Function

        ' Reads the stored user name and password of Target; False when none is stored.
        Public Function Load() As Boolean
            Dim F As String = Store_File()
            If Not File.Exists(F) Then Return False
            Dim Lines() As String = File.ReadAllLines(F)
            Username = Lines(0)
            Password = Encoding.UTF8.GetString(ProtectedData.Unprotect(Convert.FromBase64String(Lines(1)), Nothing, DataProtectionScope.CurrentUser))
            Return True
        End Function

        Public Function Save() As Boolean
            Dim Secret As Byte() = ProtectedData.Protect(Encoding.UTF8.GetBytes(If(Password, "")), Nothing, DataProtectionScope.CurrentUser)
            File.WriteAllLines(Store_File(), {If(Username, ""), Convert.ToBase64String(Secret)})
            Return True
        End Function

        Public Function Delete() As Boolean
            Dim F As String = Store_File()
            If Not File.Exists(F) Then Return False
            File.Delete(F)
            Return True
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Password = Nothing
        End Sub
    End Class
End Namespace
