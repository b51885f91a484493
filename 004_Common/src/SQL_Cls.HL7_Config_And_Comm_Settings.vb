' Loads HL7 interface settings from the CMN_CONFIG table into a caller's structure, picks a
' fallback web communication route when routes are marked disabled, applies single printer offset
' or tray settings to a list of printer records, and starts or stops the SocketReader64 process.
' Exec_Load_HL7_Config resets the structure before it reads anything, so a failed connection or
' query still returns it in a defined state. Set_Web_Server_URL and Try_Different_Method hold the
' same route chain and change Config in place. The socket reader methods record the reader's state
' in the "HL7 SOCKET READER" common config element.
Partial Public Class SQL_Cls : Implements IDisposable

	Public Sub Exec_Load_HL7_Config(ByRef Config As Non_SQL.HL7_Config_Struc, Optional PortNo As Integer = -1)
		Dim ItemField As String
		Dim ValCharField As String
		Dim ValIntField As Integer
		Dim Facility As Non_SQL.HL7_Facility_Struc

		' A PortNo of -1 means "not given", so the port in MySQL_Auth is used.
		If PortNo = -1 Then PortNo = MySQL_Auth.Port
		Dim SQL_C As New SQL_Connectors(1)

		' The reset happens before the connection attempt, so if OpenConnection_Port fails the
		' caller gets the values Reset_HL7_Config returns.
		Config = Reset_HL7_Config(Config)
		If OpenConnection_Port(SQL_C.Conn, Config_DataBase, PortNo) Then
			Try
				' Rows are sorted by ITEM and then VALUEINT, so several HL7_FACILITY or HL7_STORES
				' rows are added in ascending index order, and a repeated scalar item lets its
				' last row win.
				SQL_C.Cmd.CommandText = "SELECT ITEM, VALUECHAR, VALUEINT FROM CMN_CONFIG WHERE ITEM LIKE 'HL7%' ORDER BY 1, 3"
				SQL_C.Rdr = SQL_C.Cmd.ExecuteReader
				While SQL_C.Rdr.Read
					ItemField = SQL_C.Rdr.Item(0).ToString
					ValCharField = SQL_C.Rdr.Item(1).ToString
					' A NULL VALUEINT can't become an Integer, so the conversion throws, the Catch
					' runs, and the rows after it are not read.
					ValIntField = SQL_C.Rdr.Item(2)
					Select Case ItemField
						Case "HL7_ALL_MEDS"
							Config.ALL_MEDS = ValCharField
							' Any casing of "true" becomes "ALL", so "True" turns into "ALL",
							' while other stored values are kept as they are.
							If Config.ALL_MEDS.ToUpperInvariant = "TRUE" Then Config.ALL_MEDS = "ALL"
						Case "HL7_REFILL_HOLD"
							Config.Refill_Hold = ValCharField
						Case "HL7_USE_DB_DESC"
							Config.Use_DB_Desc = ValCharField
						Case "HL7_DRUG_NAME"
							Config.Drug_Name = ValIntField
						Case "HL7_FILES"
							Config.HL7_Files_Dir = ValCharField.Trim
						Case "HL7_PROCESSED_FILES"
							Config.HL7_Processed_Files = ValCharField.Trim
						Case "HL7_RDE_PORT"
							Config.RDE_Port = ValIntField
						Case "HL7_RDE_IP"
							Config.RDE_IP = ValCharField
						Case "HL7_ADT_PORT"
							Config.ADT_Port = ValIntField
						Case "HL7_ADT_IP"
							Config.ADT_IP = ValCharField
						Case "HL7_FILL_LIST"
							Config.Fill_List = ValCharField
						Case "HL7_EPIC_PRN_TQ1"
							Config.Epic_PRN_TQ1 = ValCharField
						Case "HL7_FREQUENCY_CODE_SKIP"
							Config.Frequency_Code_Skip = ValCharField.Trim
						Case "HL7_EXPIRED_RETENTION"
							Config.Expired_Retention = ValIntField
						Case "HL7_SPECIALIZED_MED_AS"
							Config.Specialized_Med_As = ValCharField.Trim
						Case "HL7_FACILITY"
							' VALUECHAR holds id|server|port|all-meds, for example
							' "F1|host|5000|Y". If there are fewer than four parts, the indexing
							' throws and the Catch ends the load.
							Dim Elements() As String = Split(ValCharField, "|")
							Facility.Facility_Index = ValIntField
							Facility.Facility_Id = Elements(0)
							Facility.Server = Elements(1)
							Facility.Port = Elements(2)
							Facility.Active = True
							Facility.All_Meds = Elements(3)
							Config.Facilities.Add(Facility)
						' Uses the same four-part format as HL7_FACILITY, but the entry goes to
						' Stores.
						Case "HL7_STORES"
							Dim Elements() As String = Split(ValCharField, "|")
							Facility.Facility_Index = ValIntField
							Facility.Facility_Id = Elements(0)
							Facility.Server = Elements(1)
							Facility.Port = Elements(2)
							Facility.Active = True
							Facility.All_Meds = Elements(3)
							Config.Stores.Add(Facility)
						Case "HL7_LOG_LEVEL"
							Config.Log_Level = ValIntField
						Case "HL7_LOG_SIZE"
							Config.Log_Size = ValIntField
					End Select
				End While
			Catch ex As Exception
				Dim trace As New StackTrace(ex, True)
				' Settings read before the failure stay in Config. Send_Error gets the method
				' name, the SQL text, the message and the trace.
				Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, SQL_C.Cmd.CommandText, ex.Message, trace)
			End Try
			' The reader is closed after the Try whether the read loop finished or threw.
			If SQL_C.Rdr IsNot Nothing Then SQL_C.Rdr.Close()
		End If
		' The connectors are disposed on both paths, including when the connection never opened.
		SQL_C.Dispose()
	End Sub

	''' <summary>
	''' The reminder is written only when no "DATA REMINDER" entry is in Item_List, and its value is
	''' the date 180 days before now, in yyyy-MM-dd form.
	''' </summary>
	Public Sub Set_Data_Reminder_for_First_Use(Cmn As Non_SQL.Common_Config_Struc)
		For p As Integer = 0 To Cmn.Item_List.Count - 1
			If Cmn.Item_List(p) = "DATA REMINDER" Then Exit Sub
		Next
		Save_Local_Config_Element("DATA REMINDER", Format(Now.AddDays(-180), "yyyy-MM-dd"), 0, "Y", "", False)
	End Sub
	Public Sub Set_Web_Server_URL(ByRef Config As Non_SQL.Common_Config_Struc)
		' The first pass walks WG1 to WG2 to WP1 and back to WG1, so a start at any of the three
		' URLs can still reach every web route. For example, disabled "12" with a start at
		' URL_Ngrok moves to URL_Ngrok2, then URL_PageKite, and stops at WP1.
		If Config.Zentaza_Service_URL = Cmn_NonSQL.URL_Ngrok And Config.Comm_Method_Disabled.Contains("1") Then
			Config.Zentaza_Service_URL = Cmn_NonSQL.URL_Ngrok2
			Config.Comm_Method = "WG2"
		End If
		If Config.Zentaza_Service_URL = Cmn_NonSQL.URL_Ngrok2 And Config.Comm_Method_Disabled.Contains("2") Then
			Config.Zentaza_Service_URL = Cmn_NonSQL.URL_PageKite
			Config.Comm_Method = "WP1"
		End If
		If Config.Zentaza_Service_URL = Cmn_NonSQL.URL_PageKite And Config.Comm_Method_Disabled.Contains("P") Then
			Config.Zentaza_Service_URL = Cmn_NonSQL.URL_Ngrok
			Config.Comm_Method = "WG1"
		End If
		' The second pass repeats the chain, but the last step now leaves the web routes. With
		' "12P" disabled, the route ends at an empty URL with SOC.
		If Config.Zentaza_Service_URL = Cmn_NonSQL.URL_Ngrok And Config.Comm_Method_Disabled.Contains("1") Then
			Config.Zentaza_Service_URL = Cmn_NonSQL.URL_Ngrok2
			Config.Comm_Method = "WG2"
		End If
		If Config.Zentaza_Service_URL = Cmn_NonSQL.URL_Ngrok2 And Config.Comm_Method_Disabled.Contains("2") Then
			Config.Zentaza_Service_URL = Cmn_NonSQL.URL_PageKite
			Config.Comm_Method = "WP1"
		End If
		If Config.Zentaza_Service_URL = Cmn_NonSQL.URL_PageKite And Config.Comm_Method_Disabled.Contains("P") Then
			Config.Zentaza_Service_URL = ""
			Config.Comm_Method = "SOC"
		End If
		' If the socket route "S" is disabled too, the method becomes "N" and the URL stays empty.
		If Config.Zentaza_Service_URL = "" And Config.Comm_Method_Disabled.Contains("S") Then
			Config.Comm_Method = "N"
		End If
	End Sub

	''' <summary>
	''' Runs the same steps as Set_Web_Server_URL, so a change to one chain must be copied to the
	''' other.
	''' </summary>
	Public Sub Try_Different_Method(ByRef Config As Non_SQL.Common_Config_Struc)
		If Config.Zentaza_Service_URL = Cmn_NonSQL.URL_Ngrok And Config.Comm_Method_Disabled.Contains("1") Then
			Config.Zentaza_Service_URL = Cmn_NonSQL.URL_Ngrok2
			Config.Comm_Method = "WG2"
		End If
		If Config.Zentaza_Service_URL = Cmn_NonSQL.URL_Ngrok2 And Config.Comm_Method_Disabled.Contains("2") Then
			Config.Zentaza_Service_URL = Cmn_NonSQL.URL_PageKite
			Config.Comm_Method = "WP1"
		End If
		If Config.Zentaza_Service_URL = Cmn_NonSQL.URL_PageKite And Config.Comm_Method_Disabled.Contains("P") Then
			Config.Zentaza_Service_URL = Cmn_NonSQL.URL_Ngrok
			Config.Comm_Method = "WG1"
		End If
		If Config.Zentaza_Service_URL = Cmn_NonSQL.URL_Ngrok And Config.Comm_Method_Disabled.Contains("1") Then
			Config.Zentaza_Service_URL = Cmn_NonSQL.URL_Ngrok2
			Config.Comm_Method = "WG2"
		End If
		If Config.Zentaza_Service_URL = Cmn_NonSQL.URL_Ngrok2 And Config.Comm_Method_Disabled.Contains("2") Then
			Config.Zentaza_Service_URL = Cmn_NonSQL.URL_PageKite
			Config.Comm_Method = "WP1"
		End If
		If Config.Zentaza_Service_URL = Cmn_NonSQL.URL_PageKite And Config.Comm_Method_Disabled.Contains("P") Then
			Config.Zentaza_Service_URL = ""
			Config.Comm_Method = "SOC"
		End If
		If Config.Zentaza_Service_URL = "" And Config.Comm_Method_Disabled.Contains("S") Then
			Config.Comm_Method = "N"
		End If
	End Sub

	''' <summary>
	''' Every entry whose Printer_No matches is updated. An unknown CfgEl leaves the values as they
	''' were, but the entry is still written back.
	''' </summary>
	Public Sub Assign_Value_to_Printer_Settings(ByRef PS As List(Of Non_SQL.Printer_OffSets_Struc), CfgEl As String, Printer_No As Integer, val_S As String)
		Dim i As Integer

		For i = 0 To PS.Count - 1
			If PS(i).Printer_No = Printer_No Then
				Dim P As Non_SQL.Printer_OffSets_Struc = PS(i)
				Select Case CfgEl
					Case "OFFSETRIGHT"
						P.Offset_Right = val_S
					Case "OFFSETDOWN"
						P.Offset_Down = val_S
					Case "OFFSETRIGHT32"
						P.Offset_Right32 = val_S
					Case "OFFSETDOWN32"
						P.Offset_Down32 = val_S
					Case "STARTPOS32"
						P.Startpos32 = val_S
					Case "STARTPOS28"
						P.StartPos28 = val_S
					Case "MAR_OFFSET"
						P.Rpt_Offset_Down = val_S
					Case "MAR OFFSET RIGHT"
						P.Rpt_Offset_Right = val_S

					Case "COLORTRAY"
						P.Color_Tray = val_S
					Case "PRNTRAY"
						P.Prn_Tray = val_S
					Case "PLAIN TRAY"
						P.Plain_Tray = val_S

					Case "YELLOW BLUE TRAY"
						P.Yellow_Blue_Tray = val_S
					Case "8-DAY WHITE TRAY"
						P.Days_8_White_Tray = val_S
					Case "8-DAY YELLOW TRAY"
						P.Days_8_Yellow_Tray = val_S
					Case "8-DAY ORANGE TRAY"
						P.Days_8_Orange_Tray = val_S
					Case "8-DAY BLUE TRAY"
						P.Days_8_Blue_Tray = val_S
					Case "8-DAY COLOR TRAY"
						P.Days_8_Color_Tray = val_S
					Case "8-DAY YB TRAY"
						P.Days_8_YB_Tray = val_S

					Case "ADD COLOR 28"
						P.Add_Color_28 = val_S
					Case "ADD COLOR 32"
						P.Add_Color_32 = val_S
					Case "ADD WHITE 28"
						P.Add_White_28 = val_S
					Case "ADD WHITE 32"
						P.Add_White_32 = val_S
					Case "ADD YB 28"
						P.Add_YB_28 = val_S
					Case "ADD YB 32"
						P.Add_YB_32 = val_S
					Case "ADD ORANGE 32"
						P.Add_Orange_32 = val_S
					Case "ADD BLUE 32"
						P.Add_Blue_32 = val_S
					Case "ADD YELLOW 32"
						P.Add_Yellow_32 = val_S
				End Select
				' Removing at i and inserting at i puts the edited P back in the same place and
				' keeps Count steady, so the loop bound stays valid.
				PS.RemoveAt(i)
				PS.Insert(i, P)
			End If
		Next
	End Sub

	Public Function Check_Socket_Reader() As Boolean
		' A new reader is started only when no process named SocketReader64 exists, and only from
		' HL7_ProgramDir.
		If Process.GetProcessesByName("SocketReader64").Length = 0 Then
			Dim S64_File_Name As String = ""
			If My.Computer.FileSystem.FileExists(HL7_ProgramDir & "\SocketReader64.exe") Then S64_File_Name = HL7_ProgramDir & "\SocketReader64.exe"
			If S64_File_Name.Trim.Length > 0 Then
				Dim s As New Process
				s.StartInfo.FileName = S64_File_Name
				s.StartInfo.WorkingDirectory = HL7_ProgramDir
				s.StartInfo.CreateNoWindow = False
				s.StartInfo.WindowStyle = ProcessWindowStyle.Normal
				s.Start()
				' Disposing releases this Process object only, and the started program keeps
				' running.
				s.Dispose()
				Save_Common_Config_Element("HL7 SOCKET READER", "True", 0, "Y", "", False, -1)
			Else
				Save_Common_Config_Element("HL7 SOCKET READER", "False", 0, "Y", "", False, -1)
				' False is returned only when the executable is missing. Every other path returns
				' True.
				Return False
			End If

		Else
			Save_Common_Config_Element("HL7 SOCKET READER", "True", 0, "Y", "", False, -1)
		End If
		Return True
	End Function
	Public Sub Stop_Socket_Reader()
		Dim Error_Count As Integer = 0
		' Every process with this name is killed, and each kill that throws is counted instead of
		' stopping the loop.
		Dim P_List() As Process = Process.GetProcessesByName("SocketReader64")
		For p As Integer = 0 To P_List.Length - 1
			Try
				P_List(p).Kill()
			Catch ex As Exception
				Error_Count += 1
			End Try
		Next
		' Stores "True" when at least one kill failed, and "False" when all kills succeeded or no
		' reader was running.
		Save_Common_Config_Element("HL7 SOCKET READER", (Error_Count > 0).ToString, 0, "Y", "", False, -1)
	End Sub
End Class
