' Keeps the database names, cultures and engine choice shared by the class's other parts, and adds
' data methods that each create a SQL_Connectors, open one named database, run their statements
' and dispose it before returning. Patient spreadsheets move between a DataDir file and
' PATIENT_EXTRA as dashless hex text: Save_SpreadSheet stores the file and then deletes it, and
' Open_SpreadSheet rebuilds it from the table. NDC_Already_Sent reads the one NDC_SENT row that
' Flag_NDC_Already_Sent writes per NDC. The Convert_ methods rewrite stored history, reporting and
' abbreviation data into a new layout on a chosen port. The constructor names the per-workstation
' exchange files and, from application major version 10, switches the engine to MySQL.
Imports System.Data.SQLite
Imports System.IO

Partial Public Class SQL_Cls
	Implements IDisposable

	''' <summary>
	''' The second argument True lets the user's own regional overrides apply. culture starts with
	''' the same fr-CA setting as culture_FR.
	''' </summary>
	Public culture_US As New System.Globalization.CultureInfo("en-US", True)
	Public culture_FR As New System.Globalization.CultureInfo("fr-CA", True)
	Public culture As New System.Globalization.CultureInfo("fr-CA", True)

	Public Master_Drug_Skip As Boolean = False
	Public Max_Days As Integer = 180

	''' <summary>
	''' Logical names handed to OpenConnection2 and OpenConnection_Port. Config_DataBase and
	''' Local_Config_DataBase start with the same name, so both reach the same database until one is
	''' changed.
	''' </summary>
	Public Manual_Interface_DataBase As String = "ZENTAZASA"
	Public Config_DataBase As String = "DISPCFG"
	Public Error_DataBase As String = "DISPERR"
	Public Local_Config_DataBase As String = "DISPCFG"
	Public Image_DataBase As String = "DISPIMG"
	Public Custom_DataBase As String = "DISPCUST"
	Public History_DataBase As String = "ZENTAZAHIST"
	Public Archive_DataBase As String = "ZENTAZAARCH"
	Public DDL_DataBase As String = "DISPDDL"
	Public Stats_DataBase As String = "DISPSTATS"
	Public Drug_DataBase As String = "ZENTAZA"
	Public Pill_Photo_DataBase As String = "PILL_PHOTOS"
	Public Manual_Photo_DataBase As String = "MAN_PHOTOS"

	''' <summary>
	''' Starts as SQLITE. The constructor changes it to MYSQL when the application major version is
	''' 10 or higher.
	''' </summary>
	Public Default_DB_Engine As String = "SQLITE"


	Private Debug_Mode As Boolean = False

	Private disposedValue As Boolean = False
	''' <summary>
	''' Supplies the workstation id used by the constructor and the hex decoding used by
	''' Open_SpreadSheet.
	''' </summary>
	Public Cmn_NonSQL As New Non_SQL()

	Public DDL_List As New List(Of DDL_Def_Struc)

	''' <summary>
	''' Returns True when no file exists, because nothing is attempted then. Returns False only when
	''' the connection, the delete or the insert fails.
	''' </summary>
	Public Function Save_SpreadSheet(IDNO As Integer) As Boolean
		'Saves the SS to the database

		Dim SQL_Conn As New SQL_Connectors(1)

		Save_SpreadSheet = True

		' For IDNO 42 the path is DataDir\SS42.xlsx. Open_SpreadSheet builds the same name, so the
		' two methods exchange the file through it.
		Dim SpreadSheetPath As String = DataDir & "\SS" & IDNO.ToString & ".xlsx"

		If My.Computer.FileSystem.FileExists(SpreadSheetPath) Then

			If OpenConnection2(SQL_Conn.Conn, Manual_Interface_DataBase, True, True) Then

				' Bytes 1 and 171 give "01-AB", and dropping the dashes leaves "01AB". This gives
				' two hex characters per byte, the form hexToByteArray turns back into bytes.
				Dim SpreadSheet_Hex As String = BitConverter.ToString(File.ReadAllBytes(SpreadSheetPath)).Replace("-", "")

				' The delete and the insert are committed together. If either fails, the patient
				' keeps the old stored sheet.
				SQL_Conn.Trx = SQL_Conn.Conn.BeginTransaction
				SQL_Conn.Cmd.Transaction = SQL_Conn.Trx

				' The old row is deleted even when no new row follows. Once committed, an
				' unchanged sheet leaves the patient with no row, and Open_SpreadSheet then falls
				' back to the IDNO -1 row.
				SQL_Conn.Cmd.CommandText = "DELETE FROM PATIENT_EXTRA WHERE IDNO = " & IDNO.ToString
				Try
					SQL_Conn.Cmd.ExecuteNonQuery()
				Catch ex As Exception
					Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, SQL_Conn.Cmd.CommandText, ex.Message)
					Save_SpreadSheet = False
					' Skips Commit and leaves the result False, so the file on disk is kept below.
					GoTo bypass
				End Try

				' A sheet whose hex equals the Virgin_SpreadSheet resource is not stored, so only
				' sheets that differ from it get a row.
				If SpreadSheet_Hex <> My.Resources.Virgin_SpreadSheet Then
					SQL_Conn.Cmd.CommandText = "INSERT INTO PATIENT_EXTRA (IDNO, S_SHEET) VALUES (" & IDNO.ToString & ",'" & SpreadSheet_Hex & "')"
					Try
						SQL_Conn.Cmd.ExecuteNonQuery()
					Catch ex As Exception
						Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, SQL_Conn.Cmd.CommandText, ex.Message)
						Save_SpreadSheet = False
						GoTo bypass
					End Try
				End If
				SQL_Conn.Trx.Commit()
bypass:
				' Both the success path and the failure jumps reach this Close.
				SQL_Conn.Conn.Close()
			Else
				Save_SpreadSheet = False
			End If

			' The disk copy is removed only when the database save worked. The database then
			' holds the only copy.
			If Save_SpreadSheet Then
				Try
					' A failed delete is ignored and the result stays True.
					My.Computer.FileSystem.DeleteFile(SpreadSheetPath)
				Catch ex As Exception
				End Try
			End If
		End If

		SQL_Conn.Dispose()
	End Function
	''' <summary>
	''' Deletes any disk copy first, then rewrites it from the patient's row, else from the IDNO -1
	''' row, else from the Virgin_SpreadSheet resource. Returns False when the connection fails, the
	''' chosen hex is blank or the write fails.
	''' </summary>
	Public Function Open_SpreadSheet(IDNO As Integer) As Boolean
		'Loads the SS from the database and writes it to disk

		Dim SQL_Conn As New SQL_Connectors(1)

		Open_SpreadSheet = True

		Dim Noupd As Boolean = False

		Dim SpreadSheetPath As String = DataDir & "\SS" & IDNO.ToString & ".xlsx"

		' The delete runs before the connection opens, so a failed connection leaves no stale file
		' behind.
		If My.Computer.FileSystem.FileExists(SpreadSheetPath) Then
			Try
				My.Computer.FileSystem.DeleteFile(SpreadSheetPath)
			Catch ex As Exception
			End Try
		End If

		If Not OpenConnection2(SQL_Conn.Conn, Manual_Interface_DataBase, True, True) Then
			Open_SpreadSheet = False
			GoTo bypass
		End If

		Dim SS_Type As String

		SQL_Conn.Cmd.CommandText = "SELECT S_SHEET FROM PATIENT_EXTRA WHERE IDNO = " & IDNO.ToString
		SQL_Conn.Rdr = SQL_Conn.Cmd.ExecuteReader()

		SS_Type = ""
		If SQL_Conn.Rdr.Read() Then
			SS_Type = SQL_Conn.Rdr(0)
		Else
			If Not SQL_Conn.Rdr Is Nothing Then SQL_Conn.Rdr.Close()
			' The IDNO -1 row acts as a shared fallback for every patient who has no row of their
			' own.
			SQL_Conn.Cmd.CommandText = "SELECT S_SHEET FROM PATIENT_EXTRA WHERE IDNO = -1"
			SQL_Conn.Rdr = SQL_Conn.Cmd.ExecuteReader()

			If SQL_Conn.Rdr.Read() Then
				SS_Type = SQL_Conn.Rdr(0)
			Else
				SS_Type = My.Resources.Virgin_SpreadSheet
			End If
			If Not SQL_Conn.Rdr Is Nothing Then SQL_Conn.Rdr.Close()
		End If

		If Noupd Then
			Open_SpreadSheet = True
		Else
			' Trim treats a blank stored value as empty, and then no file is written and the
			' result is False.
			If SS_Type.Trim.Length > 0 Then
				Try
					' Reverses the hex encoding done in Save_SpreadSheet.
					File.WriteAllBytes(SpreadSheetPath, Cmn_NonSQL.hexToByteArray(SS_Type))
				Catch ex As Exception
					Open_SpreadSheet = False
				End Try
			Else
				Open_SpreadSheet = False
			End If
		End If
		SQL_Conn.Conn.Close()
' The label follows Conn.Close, so a connection that never opened is only disposed.
bypass:
		SQL_Conn.Dispose()
	End Function

	''' <summary>
	''' Sets starting MySQL credentials, then appends the workstation id to each exchange file name.
	''' With id "07" the manual file is "\DISPMANUAL07.TXT", so separate stations never share a
	''' name. The leading backslash means each name is joined to a folder elsewhere.
	''' </summary>
	Public Sub New(Args As ObjectModel.ReadOnlyCollection(Of String))

		MySQL_Auth.Server = "Server"
		MySQL_Auth.Port = 3306
		MySQL_Auth.Password = "YOUR_DB_PASSWORD"
		MySQL_Auth.User = "Zentaza"

		Dim Workstation_Id As String = Cmn_NonSQL.GetVirtualWorkstationId()

		Non_SQL.DispManual = "\DISPMANUAL" & Workstation_Id & ".TXT"
		Non_SQL.CfgPreview = "\CFGPREVIEW" & Workstation_Id & ".TXT"
		Non_SQL.DispMVR = "\ZENTAZA_MVR" & Workstation_Id & ".TXT"
		Non_SQL.DispMDC = "\ZENTAZA_MDC" & Workstation_Id & ".TXT"
		Non_SQL.DispReprint = "\DSPREPRINT" & Workstation_Id & ".TXT"
		Non_SQL.DispOrig = "\DSPORIG" & Workstation_Id & ".TXT"
		Non_SQL.DispCalendar = "\DSPCALENDAR" & Workstation_Id & ".TXT"
		Non_SQL.Preview_On = "\PREVIEW_ON" & Workstation_Id & ".TXT"
		Non_SQL.Hdr2ndFile = "\HDR2FILE" & Workstation_Id & ".TXT"
		Non_SQL.Disp_SNList = "\DISP_SNLIST" & Workstation_Id & ".TXT"

		Non_SQL.Interface_Converted_File = "\PMS_Converted" & Workstation_Id & ".dat"								'Different user name for each printing station
		Non_SQL.Zentaza_Std_File = "\Basic" & Workstation_Id & ".dat"								'Different user name for each printing station

		' Load_MySql_Auth replaces the whole MySQL_Auth value set above. The defaults above
		' therefore last only below version 10, where Default_DB_Engine stays SQLITE.
		If My.Application.Info.Version.Major >= 10 Then											'MySql begins with version 10.  All earlier versions use SQLite
			Default_DB_Engine = "MYSQL"
			MySQL_Auth = Load_MySql_Auth()
		End If

	End Sub
	''' <summary>
	''' Returns False when the connection cannot be opened, the same answer as for an NDC never
	''' flagged.
	''' </summary>
	Public Function NDC_Already_Sent(NDC As String) As Boolean
		'Checks whether the NDC has already been sent. Keeps track in the ZENTAZA database

		NDC_Already_Sent = False

		Dim SQL_Conn As New SQL_Connectors(1)

		Dim rowz As Integer = 0

		If OpenConnection2(SQL_Conn.Conn, Drug_DataBase, True, True) Then
			SQL_Conn.Cmd.CommandText = "SELECT COUNT(*) FROM NDC_SENT WHERE NDC_NO = @NDC AND SENT = 'True'"
			' The NDC is bound as a parameter, so quotes in it need no escaping.
			SQL_Conn.Cmd.Parameters.AddWithValue("@NDC", NDC)

			Try
				rowz = SQL_Conn.Cmd.ExecuteScalar()
			Catch ex As Exception
				rowz = 0
			End Try
			' Only a row whose SENT value is "True" counts. A failed query counts as not sent.
			If rowz > 0 Then
				NDC_Already_Sent = True
			End If

			SQL_Conn.Conn.Close()
		End If
		SQL_Conn.Dispose()

	End Function
	Public Sub Flag_NDC_Already_Sent(NDC As String, Sent As Boolean)

		'Flags the NDC that has been sent. Keeps track in the ZENTAZA database

		Dim SQL_Conn As New SQL_Connectors(1)

		If OpenConnection2(SQL_Conn.Conn, Drug_DataBase, True, True) Then
			' Each call replaces any earlier rows for the NDC with one new row. SENT is stored as the
			' text "True" or "False".
			SQL_Conn.Cmd.CommandText = "DELETE FROM NDC_SENT WHERE NDC_NO = @NDC"
			SQL_Conn.Cmd.Parameters.AddWithValue("@NDC", NDC)
			Try
				SQL_Conn.Cmd.ExecuteNonQuery()
				' Flagging False still writes a row. NDC_Already_Sent counts only rows with
				' "True", so that NDC then reads as not sent.
				SQL_Conn.Cmd.CommandText = "INSERT INTO NDC_SENT ( NDC_NO, SENT ) VALUES ( @NDC,'" & Sent.ToString & "')"
				SQL_Conn.Cmd.ExecuteNonQuery()
			Catch ex As Exception
			End Try
			SQL_Conn.Conn.Close()
		End If

		SQL_Conn.Dispose()

	End Sub

	''' <summary>
	''' Replaces every HISTORY filename that starts with C: with a number from Get_Next_FileIndex,
	''' in both HISTORY and HIST_FILEDATA_ROOT, then renames paper type labels, all in one
	''' transaction. A PortNo of -1 means MySQL_Auth.Port.
	''' </summary>
	Public Sub Convert_History_PRT_To_No(Optional PortNo As Integer = -1)

		If PortNo = -1 Then PortNo = MySQL_Auth.Port

		Dim SQL_Conn As New SQL_Connectors(1)
		Dim PRT_list As New List(Of PRT_to_No_Struc)

		If OpenConnection_Port(SQL_Conn.Conn, History_DataBase, PortNo) Then

			' DISTINCT yields one entry per path, so all rows sharing a path get the same number.
			' ORDER BY makes the numbers follow filename order.
			SQL_Conn.Cmd.CommandText = "SELECT DISTINCT FILENAME FROM HISTORY T1 WHERE FILENAME LIKE 'C:%' ORDER BY T1.FILENAME"
			SQL_Conn.Rdr = SQL_Conn.Cmd.ExecuteReader()
			Dim PRT As PRT_to_No_Struc
			While (SQL_Conn.Rdr.Read())
				PRT.FN = SQL_Conn.Rdr(0)
				PRT_list.Add(PRT)
			End While
			If Not SQL_Conn.Rdr Is Nothing Then SQL_Conn.Rdr.Close()

			Dim Ix As Integer
			' Every path gets its number before the transaction begins. Each updated copy replaces
			' its list item at the same index, so the order stays the same.
			For Ix = 0 To PRT_list.Count - 1
				PRT = PRT_list(Ix)
				PRT.IndexNo = Get_Next_FileIndex()
				PRT_list.RemoveAt(Ix)
				PRT_list.Insert(Ix, PRT)
			Next
			SQL_Conn.Trx = SQL_Conn.Conn.BeginTransaction
			SQL_Conn.Cmd.Transaction = SQL_Conn.Trx
			For Ix = 0 To PRT_list.Count - 1
				' Quotes in the path are doubled, so C:\O'Neil is written as 'C:\O''Neil'. The
				' number is stored as text in FILENAME.
				SQL_Conn.Cmd.CommandText = "UPDATE HISTORY SET FILENAME = '" & PRT_list(Ix).IndexNo.ToString & "' WHERE FILENAME = '" & PRT_list(Ix).FN.Replace("'", "''") & "'"

				Try
					SQL_Conn.Cmd.ExecuteNonQuery()
				Catch ex As Exception
					Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, SQL_Conn.Cmd.CommandText, ex.Message)
					' Any failed rename skips the remaining renames, all paper type updates and
					' the commit.
					GoTo skip_commit
				End Try

				SQL_Conn.Cmd.CommandText = "UPDATE HIST_FILEDATA_ROOT SET FILENAME = '" & PRT_list(Ix).IndexNo.ToString & "' WHERE FILENAME = '" & PRT_list(Ix).FN.Replace("'", "''") & "'"

				Try
					SQL_Conn.Cmd.ExecuteNonQuery()
				Catch ex As Exception
					Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, SQL_Conn.Cmd.CommandText, ex.Message)
					GoTo skip_commit
				End Try
			Next

			' These updates run in the same transaction but outside any Try, so an error here
			' leaves the method through the exception.
			SQL_Conn.Cmd.CommandText = "UPDATE HISTORY SET PAPERTYPE = '28-Cells 4 Colors Labels' WHERE PAPERTYPE = 'Standard Colored Labels'"
			SQL_Conn.Cmd.ExecuteNonQuery()
			SQL_Conn.Cmd.CommandText = "UPDATE HISTORY SET PAPERTYPE = '28-Cells White Labels' WHERE PAPERTYPE = 'White Labels'"
			SQL_Conn.Cmd.ExecuteNonQuery()
			SQL_Conn.Cmd.CommandText = "UPDATE HISTORY SET PAPERTYPE = '28-Cells Yellow/Blue Labels' WHERE PAPERTYPE = 'Yellow and Blue Labels'"
			SQL_Conn.Cmd.ExecuteNonQuery()
			SQL_Conn.Cmd.CommandText = "UPDATE HISTORY SET PAPERTYPE = 'Plain White Paper' WHERE PAPERTYPE = 'Plain White Paper'"
			SQL_Conn.Cmd.ExecuteNonQuery()
			SQL_Conn.Cmd.CommandText = "UPDATE HISTORY SET PAPERTYPE = '32-Cells White Labels' WHERE PAPERTYPE = '32 Cells White Labels'"
			SQL_Conn.Cmd.ExecuteNonQuery()
			SQL_Conn.Cmd.CommandText = "UPDATE HISTORY SET PAPERTYPE = '32-Cells Yellow Labels' WHERE PAPERTYPE = '32 Cells Yellow Labels'"
			SQL_Conn.Cmd.ExecuteNonQuery()
			SQL_Conn.Cmd.CommandText = "UPDATE HISTORY SET PAPERTYPE = '32-Cells Orange Labels' WHERE PAPERTYPE = '32 Cells Orange Labels'"
			SQL_Conn.Cmd.ExecuteNonQuery()
			SQL_Conn.Cmd.CommandText = "UPDATE HISTORY SET PAPERTYPE = '32-Cells Blue Labels' WHERE PAPERTYPE = '32 Cells Blue Labels'"
			SQL_Conn.Cmd.ExecuteNonQuery()
			SQL_Conn.Cmd.CommandText = "UPDATE HISTORY SET PAPERTYPE = '32-Cells 4 Colors Labels' WHERE PAPERTYPE = '32 Cells Color Labels'"
			SQL_Conn.Cmd.ExecuteNonQuery()
			SQL_Conn.Cmd.CommandText = "UPDATE HISTORY SET PAPERTYPE = '32-Cells Yellow/Blue Labels' WHERE PAPERTYPE = '32 Cells Yellow/Blue Labels'"
			SQL_Conn.Cmd.ExecuteNonQuery()

			SQL_Conn.Trx.Commit()
skip_commit:
			SQL_Conn.Conn.Close()
		End If
		PRT_list.Clear()
		SQL_Conn.Dispose()

	End Sub
	''' <summary>
	''' Turns the old per-config pair (repeat flag, quantity) into a medication quantity and an
	''' interval time quantity, with the unused one set to 0. Then removes REPORTING rows whose
	''' config no longer exists in CFG_MGR. A PortNo of -1 means MySQL_Auth.Port.
	''' </summary>
	Public Sub Convert_MOR_Date_Block_Entries_in_Config(Optional PortNo As Integer = -1)

		If PortNo = -1 Then PortNo = MySQL_Auth.Port

		Dim SQL_Conn As New SQL_Connectors(1)

		Dim xConfig_No As Integer = -1
		Dim MOR_List As New List(Of MOR_CONVERT_Struc)
		Dim newKeyX As Integer = 0

		Dim MOR As MOR_CONVERT_Struc
		' Defaults for a config that lacks one of the two rows. Config_No -2 makes the entry added
		' after an empty read fail the >= 0 test, so nothing is written.
		MOR.Repeat_DAte_Block = False
		MOR.Date_Block_Qty = 1
		MOR.Config_No = -2

		If OpenConnection_Port(SQL_Conn.Conn, Config_DataBase, PortNo) Then

			SQL_Conn.Cmd.CommandText = "SELECT VALUECHAR, VALUEINT, ITEM, CONFIG_NO FROM REPORTING T1 WHERE ITEM IN ('MOR REPEAT DATE BLOCK','MOR DATE BLOCK QTY') ORDER BY T1.CONFIG_NO"
			SQL_Conn.Rdr = SQL_Conn.Cmd.ExecuteReader()

			While (SQL_Conn.Rdr.Read())
				' A change of CONFIG_NO closes the previous group. newKeyX > 0 stops this on the
				' first row, while xConfig_No is still -1. Example: config 3 has REPEAT True and
				' QTY 4, then config 5 has QTY 2. Config 3 is saved as Med 4 and IntTime 0, and
				' config 5 as Med 0 and IntTime 2.
				If SQL_Conn.Rdr(3) <> xConfig_No And newKeyX > 0 Then
					If MOR.Repeat_DAte_Block Then
						MOR.Med_Date_Bloc_Qty = MOR.Date_Block_Qty
						MOR.Int_Time_Date_Bloc_Qty = 0
					Else
						MOR.Int_Time_Date_Bloc_Qty = MOR.Date_Block_Qty
						MOR.Med_Date_Bloc_Qty = 0
					End If
					MOR_List.Add(MOR)
					' Resets the defaults so the next config's missing rows read as False and 1.
					MOR.Repeat_DAte_Block = False
					MOR.Date_Block_Qty = 1
				End If
				MOR.Config_No = SQL_Conn.Rdr(3)
				xConfig_No = SQL_Conn.Rdr(3)
				newKeyX += 1

				Select Case SQL_Conn.Rdr(2).ToString
					Case "MOR REPEAT DATE BLOCK"
						MOR.Repeat_DAte_Block = SQL_Conn.Rdr(0).ToString = "True"
					Case "MOR DATE BLOCK QTY"
						MOR.Date_Block_Qty = SQL_Conn.Rdr(1).ToString
				End Select
			End While
			If Not SQL_Conn.Rdr Is Nothing Then SQL_Conn.Rdr.Close()
			' Closes the last group, which no following CONFIG_NO change could close inside the
			' loop.
			If MOR.Repeat_DAte_Block Then
				MOR.Med_Date_Bloc_Qty = MOR.Date_Block_Qty
				MOR.Int_Time_Date_Bloc_Qty = 0
			Else
				MOR.Int_Time_Date_Bloc_Qty = MOR.Date_Block_Qty
				MOR.Med_Date_Bloc_Qty = 0
			End If

			MOR_List.Add(MOR)

			For i09 As Integer = 0 To MOR_List.Count - 1
				' Groups with a negative CONFIG_NO, including -1 and the -2 placeholder, are not
				' converted.
				If MOR_List(i09).Config_No >= 0 Then
					SQL_Conn.Cmd.CommandText = "INSERT INTO REPORTING (ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO) VALUES ('MOR INT TIME DATE BLOCK QTY','',"
					SQL_Conn.Cmd.CommandText = SQL_Conn.Cmd.CommandText & MOR_List(i09).Int_Time_Date_Bloc_Qty.ToString & ",'N',"
					SQL_Conn.Cmd.CommandText = SQL_Conn.Cmd.CommandText & MOR_List(i09).Config_No.ToString & ")"

					SQL_Conn.Cmd.ExecuteNonQuery()

					' The QTY row is renamed in place, so it keeps its CONFIG_NO and KEEP values.
					' The new INT TIME row is inserted with KEEP 'N'.
					SQL_Conn.Cmd.CommandText = "UPDATE REPORTING SET ITEM = 'MOR MED DATE BLOCK QTY', VALUEINT = " & MOR_List(i09).Med_Date_Bloc_Qty.ToString & " WHERE ITEM = 'MOR DATE BLOCK QTY' AND CONFIG_NO = " & MOR_List(i09).Config_No.ToString
					SQL_Conn.Cmd.ExecuteNonQuery()

					SQL_Conn.Cmd.CommandText = "DELETE FROM REPORTING WHERE ITEM = 'MOR REPEAT DATE BLOCK' AND CONFIG_NO = " & MOR_List(i09).Config_No.ToString
					SQL_Conn.Cmd.ExecuteNonQuery()
				End If
			Next
			' CONFIG_NO -1 rows are always kept. Other rows go when no CFG_MGR row has their
			' number.
			SQL_Conn.Cmd.CommandText = "delete  from reporting where config_no <> -1 and config_no not in (select config_no from cfg_mgr)"
			SQL_Conn.Cmd.ExecuteNonQuery()
			SQL_Conn.Conn.Close()
		End If
		SQL_Conn.Dispose()
	End Sub
	''' <summary>
	''' Seeds the default abbreviation rows only when the given list is empty. A non-empty list
	''' opens no connection and writes nothing. A portNo of -1 means MySQL_Auth.Port.
	''' </summary>
	Public Sub Convert_Abbreviations(Abbreviations As List(Of Non_SQL.Abbreviations_Struc), Optional portNo As Integer = -1)

		If portNo = -1 Then portNo = MySQL_Auth.Port

		' Each statement below appends the quoted VALUECHAR, the VALUEINT number and 'Y' to this
		' prefix. VALUECHAR holds four pipe-separated fields: the word, its short form, and two
		' F/T flags.
		Dim commander As String = "INSERT INTO CMN_CONFIG ( ITEM, VALUECHAR, VALUEINT, KEEP) VALUES ('ABBREVIATION',"

		Dim SQL_Conn As New SQL_Connectors(1)

		If Abbreviations.Count = 0 Then
			If OpenConnection_Port(SQL_Conn.Conn, Config_DataBase, portNo) Then
				SQL_Conn.Cmd.CommandText = commander & "'Capsule|cap|F|F',1,'Y')"
				SQL_Conn.Cmd.ExecuteNonQuery()

				SQL_Conn.Cmd.CommandText = commander & "'Tablet|tab|F|F',2,'Y')"
				SQL_Conn.Cmd.ExecuteNonQuery()

				SQL_Conn.Cmd.CommandText = commander & "'Caps|cap|F|F',3,'Y')"
				SQL_Conn.Cmd.ExecuteNonQuery()

				SQL_Conn.Cmd.CommandText = commander & "'Tabs|tab|F|F',4,'Y')"
				SQL_Conn.Cmd.ExecuteNonQuery()

				SQL_Conn.Cmd.CommandText = commander & "'VITAMIN|Vit|F|F',5,'Y')"
				SQL_Conn.Cmd.ExecuteNonQuery()

				' VALUEINT skips 6 here, and the numbering runs on to 53.
				SQL_Conn.Cmd.CommandText = commander & "'capsule-shaped|cap|F|F',7,'Y')"
				SQL_Conn.Cmd.ExecuteNonQuery()

				SQL_Conn.Cmd.CommandText = commander & "'Magnesium|Mag|F|F',8,'Y')"
				SQL_Conn.Cmd.ExecuteNonQuery()

				SQL_Conn.Cmd.CommandText = commander & "'Fumarate|Fum|F|F',9,'Y')"
				SQL_Conn.Cmd.ExecuteNonQuery()

				SQL_Conn.Cmd.CommandText = commander & "'Fluoride|Fl|F|F',10,'Y')"
				SQL_Conn.Cmd.ExecuteNonQuery()

				SQL_Conn.Cmd.CommandText = commander & "'Calcium|Ca|F|F',11,'Y')"
				SQL_Conn.Cmd.ExecuteNonQuery()

				SQL_Conn.Cmd.CommandText = commander & "'Aspartate|Asp|F|F',12,'Y')"
				SQL_Conn.Cmd.ExecuteNonQuery()

				SQL_Conn.Cmd.CommandText = commander & "'Sulfate|Sulf|F|F',13,'Y')"
				SQL_Conn.Cmd.ExecuteNonQuery()

				SQL_Conn.Cmd.CommandText = commander & "'Saccharate|Sacc|F|F',14,'Y')"
				SQL_Conn.Cmd.ExecuteNonQuery()

				SQL_Conn.Cmd.CommandText = commander & "'Ferrous|Fe|F|F',15,'Y')"
				SQL_Conn.Cmd.ExecuteNonQuery()

				SQL_Conn.Cmd.CommandText = commander & "'Chewable|Chew|F|F',16,'Y')"
				SQL_Conn.Cmd.ExecuteNonQuery()

				SQL_Conn.Cmd.CommandText = commander & "'Suspension|Sus|F|F',17,'Y')"
				SQL_Conn.Cmd.ExecuteNonQuery()

				' An empty second field, as here and in some later rows, gives the word no short
				' form.
				SQL_Conn.Cmd.CommandText = commander & "'Disintegrating||F|F',18,'Y')"
				SQL_Conn.Cmd.ExecuteNonQuery()

				SQL_Conn.Cmd.CommandText = commander & "'Dihydrochloride|Di-HCL|F|F',19,'Y')"
				SQL_Conn.Cmd.ExecuteNonQuery()

				SQL_Conn.Cmd.CommandText = commander & "'Hydrochloride|HCL|F|F',20,'Y')"
				SQL_Conn.Cmd.ExecuteNonQuery()

				SQL_Conn.Cmd.CommandText = commander & "'Chloride|Cl|F|F',21,'Y')"
				SQL_Conn.Cmd.ExecuteNonQuery()

				SQL_Conn.Cmd.CommandText = commander & "'Methylphenidate|MPH|F|F',22,'Y')"
				SQL_Conn.Cmd.ExecuteNonQuery()

				SQL_Conn.Cmd.CommandText = commander & "'Acetate|Acet|F|F',23,'Y')"
				SQL_Conn.Cmd.ExecuteNonQuery()

				SQL_Conn.Cmd.CommandText = commander & "'Hydroxychloroquine|HCQ|F|F',24,'Y')"
				SQL_Conn.Cmd.ExecuteNonQuery()

				SQL_Conn.Cmd.CommandText = commander & "'Acetaminophen|APAP|F|F',25,'Y')"
				SQL_Conn.Cmd.ExecuteNonQuery()

				SQL_Conn.Cmd.CommandText = commander & "'Hydrochlorothiazide|HCTZ|F|F',26,'Y')"
				SQL_Conn.Cmd.ExecuteNonQuery()

				SQL_Conn.Cmd.CommandText = commander & "'Microencapsulated|Microcap|F|F',27,'Y')"
				SQL_Conn.Cmd.ExecuteNonQuery()

				SQL_Conn.Cmd.CommandText = commander & "'Succinate|Succ|F|F',28,'Y')"
				SQL_Conn.Cmd.ExecuteNonQuery()

				SQL_Conn.Cmd.CommandText = commander & "'Pamoate|Pam|F|F',29,'Y')"
				SQL_Conn.Cmd.ExecuteNonQuery()

				SQL_Conn.Cmd.CommandText = commander & "'Carbonate|Carb|F|F',30,'Y')"
				SQL_Conn.Cmd.ExecuteNonQuery()

				SQL_Conn.Cmd.CommandText = commander & "'Mononitrate|Mono|F|F',31,'Y')"
				SQL_Conn.Cmd.ExecuteNonQuery()

				SQL_Conn.Cmd.CommandText = commander & "'Maleate||F|F',32,'Y')"
				SQL_Conn.Cmd.ExecuteNonQuery()

				SQL_Conn.Cmd.CommandText = commander & "'biTartrate||F|F',33,'Y')"
				SQL_Conn.Cmd.ExecuteNonQuery()

				SQL_Conn.Cmd.CommandText = commander & "'Tartrate||F|F',34,'Y')"
				SQL_Conn.Cmd.ExecuteNonQuery()

				SQL_Conn.Cmd.CommandText = commander & "'Besylate||F|F',35,'Y')"
				SQL_Conn.Cmd.ExecuteNonQuery()

				SQL_Conn.Cmd.CommandText = commander & "'Monohydrate|Mono|F|F',36,'Y')"
				SQL_Conn.Cmd.ExecuteNonQuery()

				SQL_Conn.Cmd.CommandText = commander & "'Mucate||F|F',37,'Y')"
				SQL_Conn.Cmd.ExecuteNonQuery()

				SQL_Conn.Cmd.CommandText = commander & "'Salicylate||F|F',38,'Y')"
				SQL_Conn.Cmd.ExecuteNonQuery()

				SQL_Conn.Cmd.CommandText = commander & "'Effervescent|Eff|F|F',39,'Y')"
				SQL_Conn.Cmd.ExecuteNonQuery()

				SQL_Conn.Cmd.CommandText = commander & "'Extended|Ext|F|F',40,'Y')"
				SQL_Conn.Cmd.ExecuteNonQuery()

				SQL_Conn.Cmd.CommandText = commander & "'Release|Rel|F|F',41,'Y')"
				SQL_Conn.Cmd.ExecuteNonQuery()

				SQL_Conn.Cmd.CommandText = commander & "'Ext Rel|XR|F|F',42,'Y')"
				SQL_Conn.Cmd.ExecuteNonQuery()

				SQL_Conn.Cmd.CommandText = commander & "'HydroBromide|Hydro|F|F',43,'Y')"
				SQL_Conn.Cmd.ExecuteNonQuery()

				SQL_Conn.Cmd.CommandText = commander & "'Glycinate|Gly|F|F',44,'Y')"
				SQL_Conn.Cmd.ExecuteNonQuery()

				SQL_Conn.Cmd.CommandText = commander & "'Citrate||F|F',45,'Y')"
				SQL_Conn.Cmd.ExecuteNonQuery()

				SQL_Conn.Cmd.CommandText = commander & "'Enteric Coated|EC|F|F',46,'Y')"
				SQL_Conn.Cmd.ExecuteNonQuery()

				SQL_Conn.Cmd.CommandText = commander & "'Mesylate|Mesyl|F|F',47,'Y')"
				SQL_Conn.Cmd.ExecuteNonQuery()

				SQL_Conn.Cmd.CommandText = commander & "'Softgel|Gel|F|F',48,'Y')"
				SQL_Conn.Cmd.ExecuteNonQuery()

				' From here on the fourth flag is T, and the last two rows also set the third.
				SQL_Conn.Cmd.CommandText = commander & "'Potassium|Pot|F|T',49,'Y')"
				SQL_Conn.Cmd.ExecuteNonQuery()

				SQL_Conn.Cmd.CommandText = commander & "'Sodium|Sod|F|T',50,'Y')"
				SQL_Conn.Cmd.ExecuteNonQuery()

				SQL_Conn.Cmd.CommandText = commander & "'Phospate|Phos|F|T',51,'Y')"
				SQL_Conn.Cmd.ExecuteNonQuery()

				SQL_Conn.Cmd.CommandText = commander & "'Oral||T|T',52,'Y')"
				SQL_Conn.Cmd.ExecuteNonQuery()

				SQL_Conn.Cmd.CommandText = commander & "'and|&|T|T',53,'Y')"
				SQL_Conn.Cmd.ExecuteNonQuery()

				SQL_Conn.Conn.Close()
			End If
		End If
		SQL_Conn.Dispose()

	End Sub

End Class
