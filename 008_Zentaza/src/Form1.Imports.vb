Imports System.Net.Mail
Imports Microsoft.Win32
Imports System.Security.Principal
Imports System.Security.Cryptography
Imports System.DirectoryServices.AccountManagement
Imports Common_Non_SQL

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

End Class
