' Holds the shared state and helpers for the drug-information screen: configuration, the SQL
' helper, the user profile, an idle counter and the list of fields left usable without edit
' rights. Save_And_Send_Photo shrinks an image to at most 140 pixels wide and stores it as a hex
' JPEG string. It then starts a send thread, shows the photo on MedInfo and, unless a new record
' is in progress, calls Update_Photo_Status to flag the matching NDC rows. The logoff tick and
' Reset_Auto_Logoff_Timer share Auto_Timer_Count, which the webcam screen resets on each action.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Data.SQLite
Imports System.Net.Sockets
Imports System.Threading
Imports Common

Module Medinfo_Module

   Public Config As Non_SQL.Full_Config_Struc
   Public Common As SQL_Cls = New SQL_Cls(My.Application.CommandLineArgs)
   Public Cmn_NonSQL As New Non_SQL
   Public Auto_Timer_Count As Integer = 0

   Public New_In_Progress As Boolean = False

   Public Manual_Image As Boolean = False

   Public Main_Leave_Open As New List(Of Non_SQL.Visibility_Struc)

   Public usrProfile As UserProfile = New UserProfile
   Public pUserProfile As UserProfile.Users_Profile_Struc = usrProfile.Init_User_Profile

   Public Active_Socket_Thread As String = ""
   Public ReadOnly Server_Request_FileLock As New Object
   Public WithEvents Stats_Client As New NewSocket

   Public ReadOnly httpClient As New System.Net.Http.HttpClient With {.Timeout = TimeSpan.FromSeconds(10)}

   Public Sub Save_And_Send_Photo(ByVal NDC_NO As String, ByVal Img As Drawing.Image)

      Dim Hex_Image As String = ""
      Dim New_Photo_ID As Integer = 0

      ' Scaling by width alone keeps the aspect ratio; for example, a 640x480 image gives 0.21875
      ' and becomes 140x105. Images 140 wide or narrower are left unchanged.
      Dim Scale_Factor As Single = 140 / Img.Size.Width
      If Scale_Factor < 1 Then Img = Cmn_NonSQL.ResizeImage(Img, New Size(Img.Size.Width * Scale_Factor, Img.Size.Height * Scale_Factor)).Clone

      Using memStr As New MemoryStream()
         ' Save the image to the memory Stream.
         Img.Save(memStr, Drawing.Imaging.ImageFormat.Jpeg)

         ' BitConverter writes bytes as "AB-CD-..."; dropping the dashes leaves two hex digits per
         ' byte.
         Hex_Image = BitConverter.ToString(memStr.ToArray()).Replace("-", "")

      End Using
      New_Photo_ID = Common.Save_Pill_Photo(NDC_NO, Hex_Image)

      ' The photo is sent, shown and flagged only when Save_Pill_Photo returns a non-negative ID.
      If New_Photo_ID >= 0 Then
         Dim ThrSend As New Thread_Pill_Photo
         ThrSend.Send_Photo_in_Thread(NDC_NO, Hex_Image)

         MedInfo.Pill_Photo.Image = Img
         MedInfo.Pill_Photo.Tag = New_Photo_ID.ToString
         If New_In_Progress = False Then
            Update_Photo_Status()
         End If
      End If

   End Sub

   Public Sub Update_Photo_Status()
      Dim NDC_Rec As New Non_SQL.NDCData_Struc

      Dim Conn1 As New SQL_Cls.SQL_Connectors(1)

      Try
      If Common.OpenConnection2(Conn1.Conn, Common.Drug_DataBase, True, True) Then

         NDC_Rec = Common.Read_NDC(MedInfo.NDC_Code.Text)
         If NDC_Rec.Valid_Search Then
            Conn1.Cmd.CommandText = "UPDATE NDC SET "
            Conn1.Cmd.CommandText &= " LAST_UPDT = '" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "', "
            Conn1.Cmd.CommandText &= " SOURCE = 'M' "

            ' The "P" is appended only once; if it is already there, only LAST_UPDT and SOURCE
            ' change.
            If NDC_Rec.Manual_Status.Contains("P") = False Then
               Conn1.Cmd.CommandText &= ", MANUAL_STATUS = @MANUAL_STATUS "
               Conn1.Cmd.Parameters.AddWithValue("@MANUAL_STATUS", NDC_Rec.Manual_Status & "P")
            End If

            Conn1.Cmd.CommandText &= " WHERE NDC_NO LIKE @NDC_PREFIX "
            ' The LIKE pattern on the first nine characters updates every NDC row sharing that
            ' prefix. The text needs at least nine characters, otherwise Substring throws, though
            ' Finally still disposes Conn1.
            Conn1.Cmd.Parameters.AddWithValue("@NDC_PREFIX", MedInfo.NDC_Code.Text.Substring(0, 9) & "%")
            Conn1.Cmd.ExecuteNonQuery()
         End If
         Conn1.Conn.Close()
      End If
      Finally
      Conn1.Dispose()
      End Try
   End Sub

   Public Sub Reset_Auto_Logoff_Timer()
      Auto_Timer_Count = 0
   End Sub

   Public Sub Auto_Logoff_Timer_Tick()
      If Config.Common.Security_Auto_Logoff > 0 Then
         Auto_Timer_Count += 1
         ' The count is in timer ticks; with Security_Auto_Logoff = 5 the dialog opens at
         ' (4*60)+30 = 270 ticks.
         If Auto_Timer_Count >= ((Config.Common.Security_Auto_Logoff - 1) * 60) + 30 Then
            ' The timer is stopped so that no ticks are counted while the modal dialog is open.
            MedInfo.Auto_Logoff_Timer.Stop()

            ' Abort logs the event and ends the process. Any other result starts the idle count
            ' again and resumes the timer.
            If Auto_Logoff.ShowDialog() = DialogResult.Abort Then
               usrProfile.Log_Security_Event(usrProfile.Log_Auto_Logoff, pUserProfile.User_Id, "MED_INFO", "")

               End
            End If
            Reset_Auto_Logoff_Timer()
            MedInfo.Auto_Logoff_Timer.Start()
         End If
      End If
   End Sub


   Public CurPatch_No As String = FileVersionInfo.GetVersionInfo(Application.ExecutablePath).FileMajorPart

   ' Fields a user without edit rights may still use: the look-ups and the way out.
   Public Sub Set_Leave_Open_Fields()
      Dim Leave_Open As Non_SQL.Visibility_Struc
      Leave_Open.Form = "MEDINFO"
      ' The list is never cleared here, so calling this twice adds each field twice.
      For Each Field As String In {"NDC_Code", "Drug_Name", "Lookup_NDC", "Lookup_Name", "Med_Combo", "Choose_Button", "Clear_Button", "Cancel_Button"}
         Leave_Open.Field = Field
         Main_Leave_Open.Add(Leave_Open)
      Next
   End Sub

End Module
