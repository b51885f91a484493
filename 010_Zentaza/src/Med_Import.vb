' Reads a comma separated file of meds and writes each usable line into the NDC table of the drug
' database. A known NDC is updated and a new one is inserted. Browse picks the file and enables
' Import once a path is set. Import runs Import_File, shows how many lines were written, then
' calls Update_Config_Chg_Tstmp. Import_File opens and disposes its own connection, so each import
' stands alone.
Imports Common
''' <summary>
''' Imports meds from a comma separated file, one NDC a line: NDC, name, description, form. A new NDC is
''' inserted as a manual entry, a known one gets the file's name, description and form.
''' </summary>
Public Class Med_Import
    Inherits System.Windows.Forms.Form

    Friend WithEvents File_Name As New TextBox With {.Location = New Point(12, 12), .Size = New Size(330, 23), .ReadOnly = True}
    Friend WithEvents Browse_Button As New Button With {.Location = New Point(350, 10), .Size = New Size(85, 27), .Text = "Browse..."}
    Friend WithEvents Result_Label As New Label With {.Location = New Point(12, 45), .Size = New Size(420, 40)}
    Friend WithEvents Import_Button As New Button With {.Location = New Point(255, 90), .Size = New Size(85, 28), .Text = "Import", .Enabled = False}
    Friend WithEvents Close_Button As New Button With {.Location = New Point(350, 90), .Size = New Size(85, 28), .Text = "Close", .DialogResult = DialogResult.Cancel}
    Friend WithEvents OpenFileDialog1 As New OpenFileDialog With {.Filter = "CSV files|*.csv;*.txt|All files|*.*"}

    Public Sub New()
        ClientSize = New Size(448, 130)
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        Text = "Import Meds"
        CancelButton = Close_Button
        Controls.AddRange(New Control() {File_Name, Browse_Button, Result_Label, Import_Button, Close_Button})
    End Sub

    Private Sub Browse_Button_Click(sender As Object, e As EventArgs) Handles Browse_Button.Click
        Reset_Auto_Logoff_Timer()
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then File_Name.Text = OpenFileDialog1.FileName
        ' A cancelled dialog keeps the previous path, so Import stays enabled if a file was chosen
        ' earlier.
        Import_Button.Enabled = File_Name.Text.Length > 0
    End Sub

    Private Sub Import_Button_Click(sender As Object, e As EventArgs) Handles Import_Button.Click
        Reset_Auto_Logoff_Timer()
        Result_Label.Text = Import_File(File_Name.Text).ToString & " NDC's imported"
        Medinfo_Module.Common.Update_Config_Chg_Tstmp("D", -1)
    End Sub

    ''' <summary>
    ''' Returns the number of NDC's written; lines with fewer than 4 fields or an NDC shorter than 9 are skipped.
    ''' </summary>
    Public Function Import_File(Path As String) As Integer
        Dim Count As Integer = 0
        Dim SQL As New SQL_Cls.SQL_Connectors(1)
        ' When the connection cannot be opened, no line is read and 0 is returned.
        If Medinfo_Module.Common.OpenConnection2(SQL.Conn, Medinfo_Module.Common.Drug_DataBase, True, True) Then
            For Each Line As String In IO.File.ReadAllLines(Path)
                Dim F As String() = Line.Split(","c)
                ' Pieces after the fourth are ignored. Example: "12345-678,Aspirin,81 mg,tab"
                ' passes with a 9-character NDC, while "1234,A,B,C" is skipped.
                If F.Length < 4 OrElse F(0).Trim.Length < 9 Then Continue For
                SQL.Cmd.Parameters.Clear()
                SQL.Cmd.Parameters.AddWithValue("@NDC", F(0).Trim.ToUpper)
                SQL.Cmd.Parameters.AddWithValue("@NAME", F(1).Trim)
                SQL.Cmd.Parameters.AddWithValue("@DESC", F(2).Trim)
                SQL.Cmd.Parameters.AddWithValue("@FORM", F(3).Trim.ToUpper)
                SQL.Cmd.Parameters.AddWithValue("@UPDT", Format(Now, "yyyy-MM-dd HH:mm:ss"))
                ' The update runs first, and an affected count of 0 means the NDC is not in the
                ' table yet. The insert then reuses the same parameters, since both statements use
                ' the same names.
                SQL.Cmd.CommandText = "UPDATE NDC SET DRUG_NAME = @NAME, DRUG_DESC = @DESC, DRUG_FORM = @FORM, LAST_UPDT = @UPDT WHERE NDC_NO = @NDC"
                If SQL.Cmd.ExecuteNonQuery() = 0 Then
                    ' Columns not in the file get fixed values, such as SPC_PROCESS 'STD', SOURCE
                    ' 'M' and ACTIVE 'T'. The rest are empty strings, 'N', 'F' or 0.
                    SQL.Cmd.CommandText = "INSERT INTO NDC (NDC_NO, DRUG_NAME, DRUG_FORM, DRUG_DESC, DRUG_BATCH, DRUG_EXPIRY, SIDE_EFFECTS, LAST_UPDT, BRAND_NAME, GENERIC_NAME, DRUG_MFG, SPC_PROCESS, SOURCE, CSA_SCHEDULE, HD_GROUP, IMPRINT, CAUTION, MATCH11, ACTIVE, PHOTO_ID, MANUAL_STATUS)"
                    SQL.Cmd.CommandText &= " VALUES (@NDC, @NAME, @FORM, @DESC, '', '', '', @UPDT, '', '', '', 'STD', 'M', 'N', 'N', '', '', 'F', 'T', 0, '')"
                    SQL.Cmd.ExecuteNonQuery()
                End If
                ' Counts every line that passed the checks, whether it was updated or inserted.
                Count += 1
            Next
            SQL.Conn.Close()
        End If
        SQL.Dispose()
        Return Count
    End Function
End Class
