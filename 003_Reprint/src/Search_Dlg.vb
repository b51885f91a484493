' When shown, checks that the default connection opens, then runs the archive search screen
' modally and returns its ReturnString in Res with an OK result. A failed connection, a cancel or
' the Exit button leaves Res empty. ConsultArchiveToolStripMenuItem_Click passes Res to
' DataGrid_Load as the archive query clause.
Imports Common
Public Class Search_Dlg

    Private Sub Exit_Button_Click(sender As Object, e As EventArgs) Handles Exit_Button.Click
        Res = ""
        Me.Close()
    End Sub


    Public DB_Connection As New SQL_Cls.SQL_Connectors
    Public Res As String
    Private Sub Search_Dlg_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Dim WrkWin As New ArchiveSearchScreen(0)
        Dim Wrkerr As System.Windows.Forms.DialogResult
        If Not Common.OpenConnection2(DB_Connection.Conn) Then
            Res = ""
            Me.Close()
        Else
            Wrkerr = WrkWin.ShowDialog
            DB_Connection.Conn.Close()
            If Wrkerr = Windows.Forms.DialogResult.OK Then
                Res = WrkWin.ReturnString
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            Else
                Res = ""
                Me.Close()
            End If
        End If
    End Sub
  
End Class
