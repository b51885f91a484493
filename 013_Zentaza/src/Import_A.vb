''' <summary>
''' Lets the user pick an import file and an import mode, then passes the choice to a separate
''' import dialog through the shared Import_Parms settings. Each mode radio button sets the create,
''' replace and delete flags on Import_Parms. The file path, together with the chosen mode, decides
''' whether OK is enabled. OK copies the path into Import_Parms and opens Import_Dialog. In CSV
''' mode, OK first rewrites the CSV as a caret-delimited export-style file in the data directory,
''' finds or allocates a patient ID for each row, and points Import_File at that new file before the
''' import dialog opens. Most other handlers restart the auto-logoff timer and show a help message.
''' </summary>
Public Class Import_A
    ''' <summary>
    ''' Scratch record reused for every CSV row; it is reset before each row and carries only name
    ''' and birth date into the patient search.
    ''' </summary>
    Private F_line As Common.Non_SQL.F_Line_Struc
    ''' <summary>
    ''' Returns True only when every line has at least 10 fields. At the first shorter line it
    ''' stops, returns False and leaves Import_File unchanged, but rows already written stay in the
    ''' output file.
    ''' </summary>
    Public Function Convert_CSV_to_ExportFormat() As Boolean
        ' Reads the path currently in the Import_File text box, which this method replaces on
        ' success, so the CSV must be opened before that.
        Dim CSV_File As New System.IO.StreamReader(Import_File.Text)
        ' The output always has the same name in the data directory, and the False append flag
        ' overwrites any earlier conversion.
        Dim New_Import_File As String = Global.Common.SQL_Cls.DataDir & "\" & "IMPORT_CSV.DAT"
        ' Create a new file.
        ' Use a variable to facilitate cleanup.
        Dim TXT_file As New System.IO.StreamWriter(New_Import_File, False)
        Dim Data_Array As String()
        Dim Data_Line As String
        Dim Patient_IDNO As Integer
        ' Every field is followed by the two-caret delimiter, so an empty field adds only the
        ' delimiter.
        Dim Data_Delimiter As String = "^^"
        Dim rtn As Boolean = True
        While Not CSV_File.EndOfStream()
            ' Splitting on quote-comma-quote keeps commas inside quoted values. For example,
            ' "ANN","LEE","1970-01-01" gives three pieces, and the leftover outer quotes on the
            ' first and last pieces are stripped below. An unquoted line gives one piece and fails
            ' the length check.
            Data_Array = Split(CSV_File.ReadLine, Chr(34) & "," & Chr(34))
            ' Indices 0 to 9 are read below. An empty line yields one element, so it also aborts
            ' the whole conversion.
            If Data_Array.Length >= 10 Then
                For I = 0 To Data_Array.Length - 1
                    ' Removes every quote, including embedded ones, and uppercases the values, so
                    ' the search and the output use the same text.
                    Data_Array(I) = Data_Array(I).Replace(Chr(34), "").ToUpper
                Next

                ' CSV column order: 0 first name, 1 last name, 2 birth date, 3 caretaker, 5 and 6
                ' address parts, 7 alternate phone, 8 and 9 alternate address parts. Column 4 is
                ' read but never used.
                F_line = Cmn_NonSQL.Reset_F_Line
                F_line.LastName = Data_Array(1)
                F_line.FirstName = Data_Array(0)
                F_line.BirthDate = Data_Array(2)
                ' Matches on first name, last name and birth date only. An IDNO of -1 means no
                ' exact match was found.
                Patient_IDNO = Common.Search_Patient_Info(Nothing, F_line, Config.Common.Interface_Name, Config.Common.Languages).IDNO
                ' An unmatched row gets a fresh ID here, and the import later treats it as a new
                ' patient.
                If Patient_IDNO = -1 Then
                    '-- No Exact Match - Create a new patient
                    Patient_IDNO = Common.Get_Next_IDNO()
                End If
                ''-- Write the Patient Info          
                Data_Line = Data_Array(0).ToString & Data_Delimiter             'fname
                Data_Line &= Data_Array(1).ToString & Data_Delimiter            'lname
                ' Field positions are fixed by count, as the trailing numbers show. Adding or
                ' dropping a delimiter line shifts every later field the import reads.
                Data_Line &= Data_Delimiter                                     'PWD 3
                Data_Line &= Data_Array(2).ToString & Data_Delimiter            'BD 4
                Data_Line &= Patient_IDNO.ToString & Data_Delimiter             'IDNO 5
                Data_Line &= Data_Delimiter                                     'Diet 6
                Data_Line &= Data_Delimiter                                     'no_salt 7
                Data_Line &= Data_Delimiter                                     'Late 8
                Data_Line &= Data_Delimiter                                     '9
                Data_Line &= Data_Delimiter                                     '10
                Data_Line &= Data_Delimiter                                     '11
                Data_Line &= Data_Delimiter                                     '12
                Data_Line &= Data_Delimiter                                     '13
                Data_Line &= Data_Delimiter                                     '14
                Data_Line &= Data_Delimiter                                     '15
                Data_Line &= Data_Delimiter                                     '16
                Data_Line &= Data_Delimiter                                     '17
                Data_Line &= Data_Delimiter                                     '18
                Data_Line &= Data_Delimiter                                     '19
                Data_Line &= Data_Delimiter                                     '20
                Data_Line &= Data_Delimiter                                     '21
                Data_Line &= Data_Delimiter                                     '22
                Data_Line &= Data_Delimiter                                     '23
                Data_Line &= Data_Delimiter                                     '24
                Data_Line &= Data_Delimiter                                     'still_home 25
                Data_Line &= Data_Delimiter                                     '26
                Data_Line &= Data_Array(3).ToString & Data_Delimiter            'caretaker 27
                Data_Line &= Data_Delimiter                                     '28
                ' The import reads field 29 as the Rx: "-1" marks a line of patient data only (no med).
                Data_Line &= "-1" & Data_Delimiter                              'Rx 29
                ' Joins columns 5 and 6 with a space. If both are empty, the field holds a single
                ' space rather than nothing.
                Data_Line &= Data_Array(5).ToString & " " & Data_Array(6).ToString & Data_Delimiter 'address 30
                Data_Line &= Data_Delimiter                                     '31
                Data_Line &= Data_Delimiter                                     '32
                Data_Line &= Data_Delimiter                                     '33
                ' Same joining rule as the main address, using columns 8 and 9.
                Data_Line &= Data_Array(8).ToString & " " & Data_Array(9).ToString & Data_Delimiter 'Alt_Address 34
                Data_Line &= Data_Delimiter                                     '35
                Data_Line &= Data_Array(7).ToString & Data_Delimiter            'alt_phone 36
                Data_Line &= Data_Delimiter                                     '37
                Data_Line &= Data_Delimiter                                     '38
                '-- Write the Line
                TXT_file.WriteLine(Data_Line)
            Else
                ' One malformed row rejects the whole file. Later rows are not examined.
                rtn = False
                Exit While
            End If
        End While
        '--- Kill the 2 Objects
        TXT_file.Close()
        TXT_file.Dispose()
        CSV_File.Close()
        CSV_File.Dispose()
        '-- Update the File Name
        If rtn Then
            ' Only on success does the text box point at the converted file. After a failure it
            ' still holds the original CSV path.
            Import_File.Text = New_Import_File
        End If
        Return (rtn)

    End Function

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        '-- Start an Import
        Me.DialogResult = DialogResult.OK
        Me.Close()

        ' For non-CSV modes this is the path the import uses. In CSV mode it is overwritten with
        ' the converted file's path once conversion succeeds.
        Import_Parms.Import_File = Import_File.Text

        If Imp_CSV.Checked Then
            '-- We Must convert the CSV to an export type format file
            If Not Convert_CSV_to_ExportFormat() Then
                '-- Abort
                MsgBox("CSV File not in a Valid Format, Import Aborted")
            Else
                Import_Parms.Import_File = Import_File.Text
                Import_Dialog.ShowDialog()
            End If
        Else
            '-- Start an Import
            Import_Dialog.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Closes without touching Import_Parms, so no import runs from this form.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Reset_Auto_Logoff_Timer()
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Help text for the mode whose question-mark icon is Incremental_QM.
    ''' </summary>
    Private Sub PictureBox24_Click(sender As Object, e As EventArgs) Handles Incremental_QM.Click
        Reset_Auto_Logoff_Timer()
        MsgBox("This import will replace the existing information, both Patient and Meds and add any patient that is not in the current Database", MsgBoxStyle.Information)
    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles Refresh_Only_QM.Click
        Reset_Auto_Logoff_Timer()
        MsgBox("This import will only replace the Medication information and Add new Patients.  It will not update the Patient personal info", MsgBoxStyle.Information)
    End Sub

    Private Sub PictureBox2_Click(sender As Object, e As EventArgs) Handles Synchro_QM.Click
        Reset_Auto_Logoff_Timer()
        MsgBox("This import will remove all the current Database info and replace it with the import file information", MsgBoxStyle.Information)
    End Sub

    Private Sub Select_Import_File_Click(sender As Object, e As EventArgs) Handles Select_Import_File.Click
        Reset_Auto_Logoff_Timer()
        ' Using disposes the dialog even if the file selection throws.
        Using OpenFileDialog1 As New Microsoft.WindowsAPICodePack.Dialogs.CommonOpenFileDialog
        If Imp_CSV.Checked Then
            ' CSV mode accepts .dat, .txt and .csv files. Other modes list only files matching the
            ' export-name pattern that the TextChanged check also requires.
            OpenFileDialog1.Filters.Add(New Microsoft.WindowsAPICodePack.Dialogs.CommonFileDialogFilter("CSV Files", "*.dat;*.txt;*.csv") With {.ShowExtensions = True})
        Else
            OpenFileDialog1.Filters.Add(New Microsoft.WindowsAPICodePack.Dialogs.CommonFileDialogFilter("EXPORT Files", "EXPORT ZENTAZA*.dat") With {.ShowExtensions = True})
        End If
        ' The default name pattern is set whatever the mode.
        OpenFileDialog1.DefaultFileName = "EXPORT ZENTAZA*.dat"
        OpenFileDialog1.InitialDirectory = Global.Common.SQL_Cls.DataDir
        OpenFileDialog1.Title = "Select an Export File...."
        OpenFileDialog1.Multiselect = False

        ' Only an Ok result changes the path. Setting the text raises TextChanged, which
        ' re-evaluates the OK button.
        If OpenFileDialog1.ShowDialog() = Microsoft.WindowsAPICodePack.Dialogs.CommonFileDialogResult.Ok Then
            Import_File.Text = OpenFileDialog1.FileName.ToString
        End If
        End Using
    End Sub

    ''' <summary>
    ''' Runs on every path change, including the reset in Load and the update after file selection.
    ''' </summary>
    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles Import_File.TextChanged
        Reset_Auto_Logoff_Timer()
        ' In CSV mode any non-empty path enables OK. Other modes need "EXPORT ZENTAZA" in the
        ' path, and Contains is case-sensitive.
        If Import_File.Text.Trim.Length > 0 Then
            If Imp_CSV.Checked Then
                OK_Button.Enabled = True
            Else
                If Import_File.Text.Contains("EXPORT ZENTAZA") Then
                    OK_Button.Enabled = True
                Else
                    OK_Button.Enabled = False
                End If
            End If
        Else
            OK_Button.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Checking Imp_Standard raises the mode handler, so Import_Parms holds the standard flags from
    ''' startup. Clearing the path raises TextChanged, which keeps OK disabled.
    ''' </summary>
    Private Sub Import_A_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = Common.Get_App_Icon(False)
        Imp_Standard.Checked = True
        OK_Button.Enabled = False
        Import_File.Text = ""
        Common.DoEvents()
    End Sub

    ''' <summary>
    ''' Shared by the mode buttons. It fires for the button being cleared and for the one being set,
    ''' and each time it reads whichever button is now checked. Each branch sets all seven flags, so
    ''' nothing carries over from the previous mode. Import_Type is always "I".
    ''' </summary>
    Private Sub Imp_Incremental_CheckedChanged(sender As Object, e As EventArgs) Handles Imp_Std_wo_Patient_Refresh.CheckedChanged, Imp_Synchro.CheckedChanged, Imp_CSV.CheckedChanged, Imp_Refresh_Meds.CheckedChanged, Imp_Standard.CheckedChanged
        Reset_Auto_Logoff_Timer()
        Import_Parms.Import_Type = "I"
        If Imp_Standard.Checked Then
            Import_Parms.Existing_Patient_Info_Replace = True
            Import_Parms.Lonely_Patient_Delete = False
            Import_Parms.New_Patient_Create = True

            Import_Parms.Existing_Meds_Replace = True
            Import_Parms.New_Meds_Insert = True
            Import_Parms.Lonely_Meds_Delete = True
            Import_Parms.Replace_All_Meds = False
        ElseIf Imp_Std_wo_Patient_Refresh.Checked Then
            Import_Parms.Existing_Patient_Info_Replace = False
            Import_Parms.Lonely_Patient_Delete = False
            Import_Parms.New_Patient_Create = True

            Import_Parms.Existing_Meds_Replace = True
            Import_Parms.New_Meds_Insert = True
            Import_Parms.Lonely_Meds_Delete = True
            Import_Parms.Replace_All_Meds = False
        ElseIf Imp_Synchro.Checked Then
            Import_Parms.Existing_Patient_Info_Replace = True
            Import_Parms.Lonely_Patient_Delete = True
            Import_Parms.New_Patient_Create = True

            Import_Parms.Existing_Meds_Replace = True
            Import_Parms.New_Meds_Insert = True
            Import_Parms.Lonely_Meds_Delete = True
            Import_Parms.Replace_All_Meds = False
        ElseIf Imp_Refresh_Meds.Checked Then
            Import_Parms.Existing_Patient_Info_Replace = False
            Import_Parms.Lonely_Patient_Delete = False
            Import_Parms.New_Patient_Create = False

            Import_Parms.Existing_Meds_Replace = True
            Import_Parms.New_Meds_Insert = True
            Import_Parms.Lonely_Meds_Delete = True
            Import_Parms.Replace_All_Meds = False
        ElseIf Imp_CSV.Checked Then
            Import_Parms.Existing_Patient_Info_Replace = False
            Import_Parms.Lonely_Patient_Delete = False
            Import_Parms.New_Patient_Create = True

            Import_Parms.Existing_Meds_Replace = True
            Import_Parms.New_Meds_Insert = True
            Import_Parms.Lonely_Meds_Delete = True
            Import_Parms.Replace_All_Meds = False

        ElseIf imp_replace.Checked Then
            Import_Parms.Existing_Patient_Info_Replace = True
            Import_Parms.Lonely_Patient_Delete = False
            Import_Parms.New_Patient_Create = True

            Import_Parms.Existing_Meds_Replace = False
            Import_Parms.New_Meds_Insert = True
            Import_Parms.Lonely_Meds_Delete = True
            Import_Parms.Replace_All_Meds = True
        End If
    End Sub

    Private Sub PictureBox1_Click_1(sender As Object, e As EventArgs) Handles PictureBox1.Click
        Reset_Auto_Logoff_Timer()
        MsgBox("This import will not change any of the Patient information.  It will simply refresh Med information", MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' Toggles the rules picture, widening the form to 935 when it is shown and narrowing it to 530
    ''' when hidden. The height is kept.
    ''' </summary>
    Private Sub Import_Rules_Click(sender As Object, e As EventArgs) Handles Import_Rules.Click
        Reset_Auto_Logoff_Timer()
        Dim NewSize As Size
        If Not Picture_Rules.Visible Then
            Picture_Rules.Visible = True
            NewSize.Width = 935
            NewSize.Height = Me.Height
            Me.Size = NewSize
            Import_Rules.Text = "Hide Import Rules"
        Else
            Picture_Rules.Visible = False
            NewSize.Width = 530
            NewSize.Height = Me.Height
            Me.Size = NewSize
            Import_Rules.Text = "Show Import Rules"
        End If
    End Sub

    ''' <summary>
    ''' Help text for the CSV mode.
    ''' </summary>
    Private Sub PictureBox3_Click(sender As Object, e As EventArgs) Handles PictureBox3.Click
        Reset_Auto_Logoff_Timer()
        MsgBox("This import will work like a Standard Import but Data will come from a CSV File in a Very Specific format.  Please refer to Zentaza doc for the Format to use", MsgBoxStyle.Information)
    End Sub

    Private Sub PictureBox2_Click_1(sender As Object, e As EventArgs) Handles PictureBox2.Click
        Reset_Auto_Logoff_Timer()
        MsgBox("This import will use the File as a Master File and will replace all existing info with Data from the file or Insert information without any Data validation", MsgBoxStyle.Information)
    End Sub
    ''' <summary>
    ''' Opens the video link through the shell's default handler. Any failure is swallowed, so the
    ''' form stays open.
    ''' </summary>
    Public Sub Video_Import_Export_Click(sender As Object, e As EventArgs) Handles Video_Import_Export.Click
        Dim tmpProc As New Process
        Try
            Process.Start("https://youtu.be/uXJmeMv8C-4")
            tmpProc.Dispose()
        Catch ex As Exception
            '-- Ignore this
        End Try
    End Sub
End Class
