''' <summary>
''' Lets the user pick a customization set from a downloaded list and load it into the custom
''' database. When the form is shown, Execute_Tasks calls Retrieve_Custom_File, which fills
''' CustomSets and the grid together. Typing in Filter_Box narrows the grid, and selecting exactly
''' one row reveals the select button. Choose_Button_Click downloads the chosen set's instruction
''' file to CustomInstr.txt in the data directory, and Do_Apply_Customization then inserts its rows
''' under a new set number through Insert_New_Set. A same-named older set is removed with Delete_Set
''' only after that insert succeeds. Because the chosen file is found by matching grid text,
''' CustomSets and the grid labels must stay in step.
''' </summary>
Public Class Customizer_Loader

    ''' <summary>
    ''' One entry of the downloaded list: the display label shown in the grid and the file name on
    ''' the server that holds that set's rows.
    ''' </summary>
    Public Structure Custom_List
        Dim Custom_Pharm As String
        Dim Custom_File As String
    End Structure

    ''' <summary>
    ''' Filled only by Retrieve_Custom_File, in the same order as the grid rows. Choose_Button_Click
    ''' searches it by label text to find the file to download.
    ''' </summary>
    Private CustomSets As New List(Of Custom_List)

    ''' <summary>
    ''' The VALUES tuple is appended per line by Insert_New_Set, and the SET_NO at the front of each
    ''' tuple is always rewritten to the new set number.
    ''' </summary>
    Private Const Insert_Cmd As String = "INSERT INTO CUSTOMSET (SET_NO,SECTION,INFO,FORMAT,FONTNAME,FONTSTYLE,FONTSIZE,LOC_X,LOC_Y,MAX_WIDTH,JUSTIFY,TEXT) VALUES"
    Private WithEvents _Downloader As New WebFileDownloader()
    ''' <summary>
    ''' Any download failure reported by the shared downloader shows the message and closes the
    ''' whole form.
    ''' </summary>
    Public Sub Download_Fail(ex As Exception, File_Name As String) Handles _Downloader.FileDownloadFailed
        MsgBox("Error Downloading the Custom Set List." & vbCrLf & "Error:" & ex.Message)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Hides every status and selection control so the Shown handler can reveal them step by step.
    ''' Button1 stays disabled until a selection has been processed.
    ''' </summary>
    Private Sub Customizer_Loader_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = Common_Module.Common.Get_App_Icon(False)

        Config_DB_Icon.Visible = False
        Config_DB_Txt.Visible = False
        Local_Med_Info.Visible = False
        Local_Med_Icon.Visible = False
        DGV1.Visible = False
        filter_Label.Visible = False
        Filter_Box.Visible = False
        Select_Button.Visible = False
        DGV1.Rows.Clear()
        Filter_Box.Text = ""
        Button1.Enabled = False
        System.Threading.Thread.Sleep(500)
    End Sub

    ''' <summary>
    ''' Deletes the set's instruction rows from CUSTOMSET before its entry in SETS. The name match
    ''' is trimmed and case-insensitive.
    ''' </summary>
    Public Sub Delete_Set(ByVal Set_Name As String)
        Dim SQL_Cls As New Common.SQL_Cls.SQL_Connectors(1)
        If Common_Module.Common.OpenConnection2(SQL_Cls.Conn, Common_Module.Common.Custom_DataBase, True, True) Then
            ' MIN picks the oldest of any same-named sets. In the replace flow the new copy was
            ' given MAX+1, so for example old set 3 is deleted and new set 7 stays.
            SQL_Cls.Cmd.CommandText = "SELECT MIN(SET_NO) FROM SETS WHERE UPPER(LTRIM(RTRIM(SET_NAME))) = @SetName"
            SQL_Cls.Cmd.Parameters.AddWithValue("@SetName", Set_Name.ToUpper.Trim)
            Dim SNO As Integer
            Try
                ' If there is no match, MIN returns null, the conversion throws, and SNO falls
                ' back to 0.
                SNO = SQL_Cls.Cmd.ExecuteScalar
            Catch ex As Exception
                SNO = 0
            End Try
            SQL_Cls.Cmd.Parameters.Clear()

            SQL_Cls.Cmd.CommandText = "DELETE FROM CUSTOMSET WHERE SET_NO = " & SNO.ToString
            Try
                SQL_Cls.Cmd.ExecuteNonQuery()
            Catch ex As Exception

            End Try

            SQL_Cls.Cmd.CommandText = "DELETE FROM SETS WHERE SET_NO = " & SNO.ToString
            Try
                SQL_Cls.Cmd.ExecuteNonQuery()
            Catch ex As Exception

            End Try

            SQL_Cls.Conn.Close()
        End If
        SQL_Cls.Dispose()
    End Sub

    ''' <summary>
    ''' Compares the name exactly as given, unlike Delete_Set, which trims and uppercases it.
    ''' </summary>
    Public Function Set_Already_Exists(ByVal Set_Name As String) As Boolean
        Dim SQL_Cls As New Common.SQL_Cls.SQL_Connectors(1)
        Dim Count As Integer = 0
        If Common_Module.Common.OpenConnection2(SQL_Cls.Conn, Common_Module.Common.Custom_DataBase, True, True) Then
            SQL_Cls.Cmd.CommandText = "SELECT COUNT(*) FROM SETS WHERE SET_NAME = @SetName"
            SQL_Cls.Cmd.Parameters.AddWithValue("@SetName", Set_Name)
            Try
                Count = SQL_Cls.Cmd.ExecuteScalar
            Catch ex As Exception
                Count = 0
            End Try
            SQL_Cls.Cmd.Parameters.Clear()
            SQL_Cls.Conn.Close()
        End If
        SQL_Cls.Dispose()
        Return Count >= 1
    End Function

    ''' <summary>
    ''' Returns False if the connection fails, if any insert fails, or on an unexpected SQL error.
    ''' Every row plus the SETS entry are committed together or rolled back together.
    ''' </summary>
    Public Function Insert_New_Set(ByVal Set_Name As String) As Boolean
        Dim SQL_Cls As New Common.SQL_Cls.SQL_Connectors(1)
        Dim Row As String
        Dim Res As Boolean = True
        Dim Count As Integer = 1
        If Common_Module.Common.OpenConnection2(SQL_Cls.Conn, Common_Module.Common.Custom_DataBase, True, True) Then
            SQL_Cls.Cmd.CommandText = "SELECT MAX(SET_NO) FROM SETS"
            Try
                ' The new set number is one past the highest existing one; for example, a MAX of 4
                ' gives set 5.
                Count = SQL_Cls.Cmd.ExecuteScalar
                Count += 1
            Catch ex As Exception
                ' An empty SETS table makes MAX null, so the conversion throws. Numbering restarts
                ' at 1 and CUSTOMSET is emptied in its own committed transaction.
                Count = 1

                SQL_Cls.Cmd.CommandText = "DELETE FROM CUSTOMSET"
                SQL_Cls.Trx = SQL_Cls.Conn.BeginTransaction
                SQL_Cls.Cmd.Transaction = SQL_Cls.Trx
                SQL_Cls.Cmd.ExecuteNonQuery()
                SQL_Cls.Trx.Commit()

            End Try


            ' Reads the file that Choose_Button_Click has just downloaded.
            Dim File As System.IO.StreamReader = New System.IO.StreamReader(Global.Common.SQL_Cls.DataDir & "\CustomInstr.txt")
            Dim pos As Integer
            Try
                'Start a local transaction
                SQL_Cls.Trx = SQL_Cls.Conn.BeginTransaction()
                SQL_Cls.Cmd.Transaction = SQL_Cls.Trx
                Do While File.EndOfStream = False
                    Row = File.ReadLine
                    ' Everything before the first double quote is replaced with the new set
                    ' number. For example, with Count 5, a line such as (9,"A",...) becomes
                    ' (5,"A",...). A line with no quote is sent unchanged.
                    pos = Row.IndexOf("""", 0)
                    If pos >= 0 Then
                        Row = "(" & Count.ToString & "," & Row.Substring(pos)
                    End If

                    SQL_Cls.Cmd.CommandText = Insert_Cmd & Row
                    ' Blank lines are skipped. The first failing row stops the loop and leads to a
                    ' rollback of every row inserted so far.
                    If Row.Trim.Length > 0 Then
                        Try
                            SQL_Cls.Cmd.ExecuteNonQuery()
                        Catch ex As Exception
                            Res = False
                            GoTo Exit2
                        End Try
                    End If

                Loop
                File.Close()
                File.Dispose()

                ' The set's entry in SETS is added last, inside the same transaction, so it
                ' appears only if all of its rows were inserted.
                SQL_Cls.Cmd.CommandText = "INSERT INTO SETS (SET_NO, SET_NAME) VALUES (" & Count.ToString & ", @SetName)"
                SQL_Cls.Cmd.Parameters.AddWithValue("@SetName", Set_Name.ToString)
                Try
                    SQL_Cls.Cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Res = False
                    GoTo Exit2
                End Try
            Catch ex As Exception
                MsgBox("Erreur SQL : " & ex.Message)
                Res = False
            End Try
Exit2: 'And finally the commit
            If Res = False Then
                Try
                    SQL_Cls.Trx.Rollback()
                Catch ex As Exception
                End Try
            Else
                SQL_Cls.Trx.Commit()
            End If
            SQL_Cls.Conn.Close()
        Else
            Res = False
        End If
        SQL_Cls.Dispose()
        Return Res
    End Function

    ''' <summary>
    ''' Returns False if the user declines the replacement or if the insert fails. Returns True only
    ''' when the new set was stored.
    ''' </summary>
    Public Function Do_Apply_Customization(ByVal Set_Name As String) As Boolean
        If Set_Already_Exists(Set_Name) Then
            If MsgBox("This Custom Set already Exists." & vbCrLf & vbCrLf & "Do you want to replace it ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                ' The old set goes only once the new one is in, so a set that fails to load keeps it.
                If Insert_New_Set(Set_Name) Then Delete_Set(Set_Name) : Return True
            End If
        Else
            Return Insert_New_Set(Set_Name)
        End If
        Return False
    End Function

    ''' <summary>
    ''' Returns True only when at least one list entry was read. A download error or a malformed
    ''' line gives False.
    ''' </summary>
    Public Function Retrieve_Custom_File() As Boolean
        CustomSets.Clear()
        Try
            _Downloader.DownloadFile(Non_SQL.Server_URL("https://www.customization-server.example/Customization/CustomList.txt"), Global.Common.SQL_Cls.DataDir & "\CustomList.txt")
            If My.Computer.FileSystem.FileExists(Global.Common.SQL_Cls.DataDir & "\CustomList.txt") Then
                ' Each CSV line must have at least four fields. Fewer fields throw, and the method
                ' returns False, although rows added before that line remain in the grid.
                Dim File As New Microsoft.VisualBasic.FileIO.TextFieldParser(Global.Common.SQL_Cls.DataDir & "\CustomList.txt")
                File.TextFieldType = FileIO.FieldType.Delimited
                File.Delimiters = New String() {","}

                Dim currentdata As String()
                Dim CC As String
                Dim Obj As New Custom_List

                Try
                    While Not File.EndOfData
                        currentdata = File.ReadFields()
                        ' The first three fields joined with ", " form the label. For example,
                        ' fields A, B, C and f.txt give the label "A, B, C" with the file f.txt.
                        CC = currentdata(0).ToString & ", " & currentdata(1).ToString & ", " & currentdata(2).ToString
                        Obj.Custom_Pharm = CC
                        Obj.Custom_File = currentdata(3).ToString
                        ' Obj is a structure, so each Add stores its own copy even though the same
                        ' variable is reused on every pass.
                        CustomSets.Add(Obj)
                        Me.DGV1.Rows.Add(Obj.Custom_Pharm)
                    End While
                Catch ex As Exception
                    Return False
                End Try
            End If
        Catch

            Return False

        End Try
        If CustomSets.Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs on Shown rather than Load, and Refresh first so the form is painted before the list is
    ''' retrieved.
    ''' </summary>
    Private Sub Execute_Tasks(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        Me.Refresh()
        If Retrieve_Custom_File() Then
            Retrieve_Icon.Image = Config_DB_Icon.InitialImage
            Retrieve_Icon.Visible = True
            DGV1.Visible = True
            filter_Label.Visible = True
            Filter_Box.Visible = True
            Select_Button.Visible = True
            DGV1.ClearSelection()
            Filter_Box.Focus()

        Else
            Retrieve_Icon.Image = Config_DB_Icon.ErrorImage
            Retrieve_Icon.Visible = True
            Me.Refresh()
        End If

    End Sub

    Private Sub Choose_Button_Click(sender As Object, e As EventArgs) Handles Select_Button.Click
        Dim DL As New WebFileDownloader

        Dim Custom_File As String = ""
        Dim Error_list As New List(Of String)
        Dim CustomPharm As String = ""
        For I As Integer = 0 To CustomSets.Count - 1
            ' SelectedRows(0) is reached only through Select_Button, which DGV1_SelectionChanged
            ' shows only when exactly one row is selected.
            If CustomSets(I).Custom_Pharm = DGV1.SelectedRows(0).Cells(0).Value Then
                Custom_File = CustomSets(I).Custom_File
                CustomPharm = CustomSets(I).Custom_Pharm.Trim
                Exit For
            End If
        Next
        Try
            Select_Button.Visible = False


            ' The chosen set's file is saved under the fixed name CustomInstr.txt, which is the
            ' name Insert_New_Set reads.
            DL.DownloadFile(Non_SQL.Server_URL("https://www.customization-server.example/Customization/" & Custom_File), Global.Common.SQL_Cls.DataDir & "\CustomInstr.txt")
            Config_DB_Txt.Visible = True
            Refresh()
            ' Each status line is painted and then followed by a half-second pause before the next
            ' step.
            System.Threading.Thread.Sleep(500)
            If Error_list.Count = 0 Then
                Config_DB_Icon.Image = Config_DB_Icon.InitialImage
                Config_DB_Icon.Visible = True
            Else
                Config_DB_Icon.Image = Config_DB_Icon.ErrorImage
                Config_DB_Icon.Visible = True
                Refresh()
            End If

            Local_Med_Info.Visible = True
            Refresh()
            System.Threading.Thread.Sleep(500)
            ' On success, the shared module flags are set so the rest of the program knows a
            ' customization and its label are active. On failure, only the flag is cleared.
            If Do_Apply_Customization(CustomPharm) Then
                Local_Med_Icon.Image = Config_DB_Icon.InitialImage
                Local_Med_Icon.Visible = True
                Common_Module.Customizer = True
                Common_Module.Custom_Name = CustomPharm
            Else
                Local_Med_Icon.Image = Config_DB_Icon.ErrorImage
                Local_Med_Icon.Visible = True
                Common_Module.Customizer = False
            End If

            Refresh()

        Catch ex As Exception
            Config_DB_Icon.Image = Config_DB_Icon.ErrorImage
            Config_DB_Icon.Visible = True
            Select_Button.Visible = False
            MsgBox("Customization file not found on Zentaza Server.  Please contact Zentaza U.S.A", MsgBoxStyle.Critical, "Error!")
        End Try
        ' Re-enabled whether the selection succeeded or failed, so the form can be closed
        ' afterward.
        Button1.Enabled = True
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The select button is tied to a single selected row, which Choose_Button_Click relies on.
    ''' </summary>
    Private Sub DGV1_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DGV1.SelectionChanged
        If DGV1.SelectedRows.Count = 1 Then
            Select_Button.Visible = True
        Else
            Select_Button.Visible = False
        End If
    End Sub

    Public Sub FilterTextBox_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Filter_Box.TextChanged
        Main_Grid_Paint()
    End Sub
    ''' <summary>
    ''' A blank filter shows every row. Otherwise a row stays visible when its label contains the
    ''' filter text, ignoring case; for example, "ab" matches "Cabinet".
    ''' </summary>
    Public Sub Main_Grid_Paint()
        If Filter_Box.Text.Trim.Length > 0 Then
            For i As Integer = 0 To Me.DGV1.RowCount - 1
                Me.DGV1.Rows(i).Visible = Me.DGV1.Rows(i).Cells(0).Value.ToString.ToUpper.Contains(Me.Filter_Box.Text.ToUpper)
            Next
        Else
            For i As Integer = 0 To Me.DGV1.RowCount - 1
                If Me.DGV1.Rows(i).Visible = False Then
                    Me.DGV1.Rows(i).Visible = True
                End If
            Next
        End If
    End Sub

End Class
