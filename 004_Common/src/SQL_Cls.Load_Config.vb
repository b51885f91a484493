' Reads configuration from SQLite databases into in-memory structures, and writes a few install
' and account values back. Exec_Load_Config drives the load: it lists the configurations, opens
' the main and local configuration databases, and for each configuration streams its rows through
' Read_Config_Rows into Load_Std_Item or Load_Rpt_Item, which map each item name onto one field.
' The key strings in those two mappers must match what is stored in the tables. A key changed on
' only one side sends the row to NotFound_Item_List instead of a field. Reset_Drug_Forms and
' Save_Credentials write common configuration rows, and Search_Patient_Info matches an incoming
' patient against the PATIENT table and fills its blanks from the stored record.
Imports System.Data.SQLite

Partial Public Class SQL_Cls

    ''' <summary>
    ''' Declares the source kinds as Int32 values; SQLite is the single member and has the value 0.
    ''' </summary>
    Public Enum Source_SQL As Int32
        SQLite = 0
    End Enum

    ''' <summary>
    ''' Loads the full configuration, each part only when its flag is set: Load_Std gives one
    ''' Detailed_Config_Struc per CFG_MGR configuration (CONFIG rows, plus the colour items kept in
    ''' LCL_CONFIG), Load_Common the common configuration, Load_Rpt one Reporting_Config_Struc per
    ''' configuration (REPORTING rows) and Load_HL7 the HL7 configuration. Both lists follow
    ''' CONFIG_NO order; a database without CFG_MGR rows gives one "MAIN CONFIG" numbered 0. A part
    ''' that is not asked for keeps what Full_Cfg held. Start_Config_Progress is raised first and
    ''' Config_Progress_Changed ends at 100. -1 means the port from MySQL_Auth.
    ''' </summary>
    Public Sub Exec_Load_Config(ByRef Full_Cfg As Non_SQL.Full_Config_Struc, Optional ByVal Load_Std As Boolean = True, Optional ByVal Load_Common As Boolean = True, Optional ByVal Load_Rpt As Boolean = False, Optional ByVal Load_HL7 As Boolean = False, Optional ByVal PortNo As Integer = -1)
        ' Cnx serves the main configuration database, which holds the CONFIG and REPORTING tables,
        ' and Lcl serves the local one, which holds LCL_CONFIG. Both are disposed at the end
        ' whether or not they were opened.
        Dim Cnx As New SQL_Connectors(1)
        Dim Lcl As New SQLite_Connectors(1)
        ' Starts empty, so when neither Load_Std nor Load_Rpt is set the loop below runs zero
        ' times and progress jumps from 40 straight to 100.
        Dim Cfg_List As New List(Of Non_SQL.Cfg_Mgr_Struc)
        ' Counts the configurations done; it is used only for the progress value.
        Dim Cfg_Cnt As Integer = 0

        ' Resolving -1 here means every helper below gets the same concrete port, including
        ' Exec_Load_Common_Config and Exec_Load_HL7_Config.
        If PortNo = -1 Then PortNo = MySQL_Auth.Port
        ' Creating missing lists first keeps the Clear and Add calls below from running on
        ' Nothing. Lists that already exist stay as they are unless their part is requested.
        If Full_Cfg.Std Is Nothing Then Full_Cfg.Std = New List(Of Non_SQL.Detailed_Config_Struc)
        If Full_Cfg.Rpt Is Nothing Then Full_Cfg.Rpt = New List(Of Non_SQL.Reporting_Config_Struc)
        ' The progress steps are fixed: 30 after the common part and 40 after the HL7 part, raised
        ' even when those parts are skipped, then 40 to 99 spread over the configurations.
        RaiseEvent Start_Config_Progress()
        ' The common and HL7 parts are loaded before the configuration list is read and do not
        ' depend on it. Each gets the resolved port.
        If Load_Common Then Exec_Load_Common_Config(Full_Cfg.Common, PortNo)
        RaiseEvent Config_Progress_Changed(30)
        If Load_HL7 Then Exec_Load_HL7_Config(Full_Cfg.HL7, PortNo)
        RaiseEvent Config_Progress_Changed(40)

        If Load_Std Or Load_Rpt Then
            ' Sorting by Cfg_No sets the order of both Std and Rpt, so when both are loaded, index
            ' i in either list belongs to the same configuration. Example: if configurations 2, 0
            ' and 5 come back, they are processed as 0, 2, 5.
            Cfg_List = Get_Config_List(PortNo).OrderBy(Function(C) C.Cfg_No).ToList
            ' The fallback entry makes the loop run once, so a requested part always ends with at
            ' least one entry, even on a database with no CFG_MGR rows.
            If Cfg_List.Count = 0 Then Cfg_List.Add(New Non_SQL.Cfg_Mgr_Struc With {.Cfg_No = 0, .Cfg_Name = "MAIN CONFIG", .Cfg_Default = True})
            ' Clearing only the requested lists lets a caller reload, for example, just the
            ' reporting part while the standard part from an earlier call stays in place.
            If Load_Std Then Full_Cfg.Std.Clear()
            If Load_Rpt Then Full_Cfg.Rpt.Clear()
            ' If this call does not leave the connection open, Read_Config_Rows returns at once
            ' for CONFIG and REPORTING. Each configuration then keeps its reset values and its
            ' name.
            OpenConnection_Port(Cnx.Conn, Config_DataBase, PortNo)
            ' The local database is opened only for the standard part, because LCL_CONFIG is read
            ' only there.
            If Load_Std Then OpenConnection2(Lcl.Conn, Local_Config_DataBase, True, True)
        End If

        ' One pass per configuration fills both requested parts, so Std and Rpt entries are added
        ' in step with each other.
        For Each Cfg_Mgr As Non_SQL.Cfg_Mgr_Struc In Cfg_List
            If Load_Std Then
                ' A fresh structure per configuration means an item missing from one
                ' configuration's rows shows what Reset_Std_Config returns, not the value read for
                ' the previous configuration.
                Dim Std As Non_SQL.Detailed_Config_Struc = Reset_Std_Config(Nothing)
                Std.Config_Name = Cfg_Mgr.Cfg_Name
                ' The lambda closes over the local Std, so the ByRef updates made by Load_Std_Item
                ' reach the same variable that is added to the list below.
                Read_Config_Rows(Cnx.Cmd, "CONFIG", Cfg_Mgr.Cfg_No, Sub(I, V, N) Load_Std_Item(Std, I, V, N))
                ' LCL_CONFIG is read after CONFIG, so for a single-value item found in both, the
                ' local value is the one kept. A FIELD TITLE in both replaces the same entry twice
                ' and the local row wins. In either case Item_List holds the name twice.
                Read_Config_Rows(Lcl.Cmd, "LCL_CONFIG", Cfg_Mgr.Cfg_No, Sub(I, V, N) Load_Std_Item(Std, I, V, N))
                Full_Cfg.Std.Add(Std)
            End If
            If Load_Rpt Then
                ' Follows the same pattern as the standard part: it starts from
                ' Reset_Report_Config and is filled through a closure over the local Rpt.
                Dim Rpt As Non_SQL.Reporting_Config_Struc = Reset_Report_Config(Nothing)
                Rpt.Config_Name = Cfg_Mgr.Cfg_Name
                ' Reporting has no local table, so only the main connection is read here.
                Read_Config_Rows(Cnx.Cmd, "REPORTING", Cfg_Mgr.Cfg_No, Sub(I, V, N) Load_Rpt_Item(Rpt, I, V, N))
                Full_Cfg.Rpt.Add(Rpt)
            End If
            Cfg_Cnt += 1
            ' CLng rounds to the nearest whole number. Example with three configurations: 59*1/3 =
            ' 19.67 gives 60, 59*2/3 = 39.33 gives 79, and 59*3/3 gives 99. The final 100 is
            ' raised after disposal.
            RaiseEvent Config_Progress_Changed(40 + CLng(59 * Cfg_Cnt / Cfg_List.Count))
        Next
        ' Both connectors are disposed here, whichever parts were loaded.
        Cnx.Dispose()
        Lcl.Dispose()
        RaiseEvent Config_Progress_Changed(100)
    End Sub

    ' Hands each ITEM, VALUECHAR, VALUEINT row of one configuration to Load_Item, sorted by item
    ' then VALUEINT, so numbered lines arrive in order. A closed connection reads nothing; an error
    ' is reported and ends that table, as in Exec_Load_Common_Config.
    Private Sub Read_Config_Rows(ByVal Cmd As SQLiteCommand, ByVal Table As String, ByVal Config_No As Integer, ByVal Load_Item As Action(Of String, String, Integer))
        ' Checking the state lets callers pass a command whose open failed, or was never tried,
        ' with no special handling; that table is simply skipped.
        If Cmd.Connection.State <> ConnectionState.Open Then Exit Sub
        ' Only the table name is joined into the text, and the callers in Exec_Load_Config pass
        ' fixed names. The configuration number goes through a parameter.
        Cmd.CommandText = "SELECT ITEM, VALUECHAR, VALUEINT FROM " & Table & " WHERE CONFIG_NO = @Config_No ORDER BY 1, 3"
        ' The same command object is reused for every table and configuration, so the previous
        ' @Config_No must be removed before the new one is added.
        Cmd.Parameters.Clear()
        Cmd.Parameters.AddWithValue("@Config_No", Config_No)
        Try
            Using Rdr As SQLiteDataReader = Cmd.ExecuteReader
                While Rdr.Read
                    ' DBNull in ITEM or VALUECHAR becomes an empty string through ToString, while
                    ' a null VALUEINT makes CInt throw. Any exception here leaves the loop,
                    ' including one raised inside Load_Item such as CBool on text that is not a
                    ' boolean. The rows after it in that table are then not loaded.
                    Load_Item(Rdr.Item(0).ToString, Rdr.Item(1).ToString, CInt(Rdr.Item(2)))
                End While
            End Using
        Catch ex As Exception
            ' GetCurrentMethod runs inside this method, so the report names Read_Config_Rows
            ' rather than its caller. The command text in the report shows which table was being
            ' read.
            Send_Error(System.Reflection.MethodBase.GetCurrentMethod.Name, Cmd.CommandText, ex.Message)
        End Try
    End Sub

    ' Item names as 008 (Compare_Config, Compare_LCL_Config) writes them. Booleans are kept as
    ' "True"/"False" in VALUECHAR, numbers in VALUEINT. A FIELD TITLE row replaces the default title
    ' of the same field in place, so the titles keep their default order.
    Private Sub Load_Std_Item(ByRef Std As Non_SQL.Detailed_Config_Struc, ByVal ItemStr As String, ByVal ValueCharStr As String, ByVal ValueIntInt As Integer)
        ' Every row name is recorded before matching. Unknown names therefore appear both here and
        ' in NotFound_Item_List, and a FIELD TITLE row adds both the bare name and the key built
        ' from its field.
        Std.Item_List.Add(ItemStr)
        ' Each case reads one column: boolean items go through CBool on VALUECHAR, numeric items
        ' take VALUEINT directly, and text items take VALUECHAR as it is. A new item that reads
        ' the wrong column gets whatever that column holds instead of the stored value.
        Select Case ItemStr
            Case "32 DAYS LABEL" : Std.Label_32_Days = CBool(ValueCharStr)
            Case "32 DAYS WEEKLY" : Std.Weekly_32 = CBool(ValueCharStr)
            Case "ALLOW NON CONTINUOUS LABEL" : Std.Allow_Non_Continuous_Label = CBool(ValueCharStr)
            Case "BATCH CELLS" : Std.Med_Batch_Cell = CBool(ValueCharStr)
            Case "BLISTER CAPS" : Std.Blister_Caps = ValueCharStr
            Case "BLISTER FONT" : Std.Blister_Font = ValueIntInt
            Case "BLISTER LIMIT MEDS" : Std.Blister_Limit_Meds = ValueIntInt
            Case "BLISTER MED FORMAT" : Std.Blister_Meds_Format = ValueCharStr
            Case "CELL INT TIME" : Std.Int_Time_Type = ValueCharStr
            Case "COLOR REDUCE" : Std.Color_Reduce = CBool(ValueCharStr)
            Case "COMPRESS MODE" : Std.Compress_Mode = ValueCharStr
            Case "CSA HIGHLIGHT" : Std.CSA_Highlight = ValueIntInt
            Case "CSA iCOLOR" : Std.CSA_Color = ValueCharStr
            Case "DATE/DAY" : Std.Date_Format = ValueIntInt
            Case "ERROR VIEW MODE" : Std.Error_View_Mode = ValueIntInt
            Case "EXPIRY CALC DATE" : Std.Expiry_CalcDate = ValueIntInt
            Case "EXPIRY CELLS" : Std.MEd_Expiry_Cell = CBool(ValueCharStr)
            Case "EXPIRY ON HDR" : Std.Expiry_On_HDR = ValueCharStr
            Case "EXPIRY PERIOD PRN" : Std.Expiry_Period_PRN = ValueIntInt
            Case "EXPIRYINCELLS" : Std.Expiry_Within_cell = ValueCharStr
            Case "EXPIRYPERIOD" : Std.Expiry_Period = ValueIntInt
            Case "FILTERNAME" : Std.FilterName = ValueCharStr
            Case "FORCE DB DESC" : Std.Force_Db_Desc = CBool(ValueCharStr)
            Case "GENERIC TEXT" : Std.Gen_Text = ValueCharStr
            Case "GRID FONT" : Std.Grid_Font = ValueIntInt
            Case "GRID FONT SIZE" : Std.Grid_Font_Size = ValueIntInt
            Case "HEADER CAPS" : Std.Top_Hdr_Caps = ValueCharStr
            Case "HEADER FORMAT" : Std.Hdr_Format = ValueCharStr
            Case "HEADER GRID CAPS" : Std.Grid_Hdr_Caps = ValueCharStr
            Case "HEADER GRID CAUTION" : Std.HDR_Grid_Caution = CBool(ValueCharStr)
            Case "HEADER SHADING" : Std.Header_Shading = ValueIntInt
            Case "IMPRINT CELLS" : Std.MEd_Imprint_Cell = CBool(ValueCharStr)
            Case "INSTR CELLS" : Std.Instructions_Cell = CBool(ValueCharStr)
            Case "INSTR LANGUAGE" : Std.Instr_Language = ValueIntInt
            Case "INT TIMES SEPARATE LABEL" : Std.Int_Times_Separate_Label = CBool(ValueCharStr)
            Case "LOGO HEADER" : Std.Logo_Header = CBool(ValueCharStr)
            Case "LOGO/TEXT" : Std.Cell_LogoType = ValueCharStr
            Case "MED PREFIX" : Std.Med_Prefix = ValueCharStr
            Case "MFG CELLS" : Std.Med_Mfg_Cell = CBool(ValueCharStr)
            Case "MONTHLY FILL" : Std.Monthly_Fill = CBool(ValueCharStr)
            Case "NB DAYS" : Std.NbDays_Default = ValueIntInt
            Case "NUMBERS CELLS" : Std.Numbers_Cell = CBool(ValueCharStr)
            Case "PACK_2D" : Std.Pack_2D = CBool(ValueCharStr)
            Case "PACK_PHARMACIST" : Std.Pack_Pharmacist = CBool(ValueCharStr)
            Case "PAGE COUNT" : Std.Page_Count = CBool(ValueCharStr)
            Case "PATIENT BOTTOM LABEL" : Std.Patient_Bot_Label = CBool(ValueCharStr)
            Case "PHOTO CELLS" : Std.Photo_Cell = CBool(ValueCharStr)
            Case "PHOTO HDR" : Std.Photo_Hdr = CBool(ValueCharStr)
            Case "PRESC CELLS" : Std.Med_Presc_Cell = CBool(ValueCharStr)
            Case "PRINT BRAND" : Std.Print_Brand = CBool(ValueCharStr)
            Case "PRINTCOMPRESS" : Std.Compressed = CBool(ValueCharStr)
            Case "PRINTREPORT" : Std.Print_Rpt = CBool(ValueCharStr)
            Case "PRN 28 DAYS" : Std.PRN_28_Days = CBool(ValueCharStr)
            Case "PRN ASIS DESC" : Std.PRN_Asis_Desc = CBool(ValueCharStr)
            Case "PRN NUMBER ORDER" : Std.PRN_Number_Order = ValueCharStr
            Case "PRN NUMBERING" : Std.PRN_Numbering = ValueCharStr
            Case "PRN NUMBERS" : Std.PRN_Numbers = CBool(ValueCharStr)
            Case "PRN STD HEADER" : Std.PRN_Std_Hdr = CBool(ValueCharStr)
            Case "RXNO CELLS" : Std.RxNo_Cell = CBool(ValueCharStr)
            Case "SERIAL LENGTH" : Std.Serial_Length = ValueCharStr
            Case "SERIAL NO" : Std.Serial_No = CBool(ValueCharStr)
            Case "SERIAL NUMBERING" : Std.Serial_Numbering = ValueCharStr
            Case "SHOW HD ICON" : Std.Show_HD_Icon = ValueIntInt
            Case "SMALLEST SIZE" : Std.Smallest_Font_Size = ValueIntInt
            Case "SORT SEQUENCE" : Std.Sort_Seq = ValueIntInt
            Case "TOTAL PILL QTY" : Std.Total_Pill_Qty = CBool(ValueCharStr)
            Case "UNUSED BOTTOM" : Std.Unused_Bottom = CBool(ValueCharStr)
            Case "USE COLOR COMPRESS" : Std.Use_Color_Compress = CBool(ValueCharStr)
            Case "USE COLOR PRN" : Std.Use_Color_PRN = CBool(ValueCharStr)
            Case "USE COLOR REPORTS" : Std.Use_Color_Reports = CBool(ValueCharStr)
            Case "USE COLOR STD" : Std.Use_Color_Std = CBool(ValueCharStr)
            ' A FIELD TITLE row carries ten pipe-separated parts in VALUECHAR. Example:
            ' "DOB|Birth|True|HDR|a|b|c|d|e|f" gives Field_Name DOB, Show_Name Birth, Avail True,
            ' Section HDR, then the six titles in the order assigned below.
            Case "FIELD TITLE"
                Dim T() As String = Split(ValueCharStr, "|")
                ' Any other part count drops the row without an error, for example a title that
                ' itself contains a pipe. Its bare name is still in Item_List.
                If T.Length = 10 Then
                    ' CBool on the third part throws unless it is boolean text, and that ends the
                    ' reading of this table in Read_Config_Rows.
                    Dim Title As New Non_SQL.Field_Titles_Struc With {.Field_Name = T(0), .Show_Name = T(1), .Avail = CBool(T(2)), .Section = T(3), .Label_Title = T(4),
                        .MAR_MOR_Title = T(5), .POS_Title = T(6), .MDC_MVR_Title = T(7), .RXLIST_Profile_Title = T(8), .SNList_Title = T(9)}
                    ' The match is on Field_Name alone; all nine other parts come from the row.
                    Dim Ix As Integer = Std.Field_Titles.FindIndex(Function(F) F.Field_Name = Title.Field_Name)
                    ' Replacing by index keeps each default title at its position. A field with no
                    ' default is appended after the defaults, in the order the rows arrive, which
                    ' for this item is VALUEINT order.
                    If Ix >= 0 Then Std.Field_Titles(Ix) = Title Else Std.Field_Titles.Add(Title)
                    ' The key is the item name followed directly by the field name with no
                    ' separator, e.g. "FIELD TITLEDOB".
                    Std.Item_List.Add(ItemStr & Title.Field_Name)
                End If
            ' Unknown names are collected rather than rejected, so an unrecognised row does not
            ' stop the load.
            Case Else
                Std.NotFound_Item_List.Add(ItemStr)
        End Select
    End Sub

    ' Item names as 016 (Compare_Config, Manage_Text, Rebuild_Field_Lists) writes them. Text lines
    ' are numbered by VALUEINT and also listed as item name plus number, the key Manage_Text looks
    ' for.
    Private Sub Load_Rpt_Item(ByRef Rpt As Non_SQL.Reporting_Config_Struc, ByVal ItemStr As String, ByVal ValueCharStr As String, ByVal ValueIntInt As Integer)
        ' As in Load_Std_Item, each name is recorded first, and the numbered text items below add
        ' a second key.
        Rpt.Item_List.Add(ItemStr)
        ' Several keys differ from the field they set: "PHOTO MAR" sets MAR_Photo, "MOR DATE
        ' BLOCK" sets MOR_PRN_Date_Block and "PRN SHEET" sets PRN_Sheet_Automatic, so trace a
        ' value by its key string. Keys match only as written, including "ADRESS" in "MOR PHARM
        ' ADRESS", "MDC PATIENT ADRESS" and "QOH PATIENT ADRESS".
        Select Case ItemStr
            Case "CSM ALL MEDS" : Rpt.CSM_All_Meds = CBool(ValueCharStr)
            Case "CSM AUTOMATIC" : Rpt.CSM_Automatic = CBool(ValueCharStr)
            Case "CSM TREATMENT" : Rpt.CSM_Treatment = CBool(ValueCharStr)
            Case "CTRLDRUG ALL MEDS" : Rpt.CtrlDrug_All_Meds = CBool(ValueCharStr)
            Case "CTRLDRUG AUTOMATIC" : Rpt.CtrlDrug_Automatic = CBool(ValueCharStr)
            Case "CTRLDRUG BOX HEIGHT" : Rpt.CtrlDrug_Box_Height = ValueIntInt
            Case "CTRLDRUG CSA LEVEL" : Rpt.CtrlDrug_CSA_Level = ValueIntInt
            Case "CTRLDRUG NB BOXES" : Rpt.CtrlDrug_Nb_Boxes = ValueIntInt
            Case "CTRLDRUG TREATMENT" : Rpt.CtrlDrug_Treatment = CBool(ValueCharStr)
            Case "HDR2 AUTOMATIC" : Rpt.HDR2_Automatic = CBool(ValueCharStr)
            Case "HDR2 BOT IMAGE" : Rpt.HDR2_Bot_Image = ValueCharStr
            Case "HDR2 BOT REPEAT" : Rpt.HDR2_Bot_Repeat = ValueCharStr
            ' List items like this one append VALUECHAR in row order, which Read_Config_Rows sorts
            ' by VALUEINT. List position follows VALUEINT, but gaps close up: rows numbered 1 and
            ' 3 give a two-entry list. The extra key is the name plus the number, e.g. "HDR2 BOT
            ' TEXT3".
            Case "HDR2 BOT TEXT" : Rpt.HDR2_Bot.Add(ValueCharStr) : Rpt.Item_List.Add(ItemStr & ValueIntInt.ToString)
            Case "HDR2 FONT BOT" : Rpt.HDR2_Bot_Font = ValueCharStr
            Case "HDR2 FONT TOP" : Rpt.HDR2_Top_Font = ValueCharStr
            Case "HDR2 TOP REPEAT" : Rpt.HDR2_Top_Repeat = ValueCharStr
            Case "HDR2 TOP TEXT" : Rpt.HDR2_Top.Add(ValueCharStr) : Rpt.Item_List.Add(ItemStr & ValueIntInt.ToString)
            Case "HDR2 TOP1 IMAGE" : Rpt.HDR2_Top_1_Image = ValueCharStr
            Case "HEADER 2 COPIES" : Rpt.Hdr_2_copies = ValueCharStr
            Case "MAR 0 REFILLS" : Rpt.MAR_0_Refills = CBool(ValueCharStr)
            Case "MAR ADDRESS" : Rpt.MAR_Address = CBool(ValueCharStr)
            Case "MAR ALLERG 1" : Rpt.MAR_Allerg_1 = ValueCharStr
            Case "MAR ALLERG 2" : Rpt.MAR_Allerg_2 = ValueCharStr
            Case "MAR ALLERG 3" : Rpt.MAR_Allerg_3 = ValueCharStr
            Case "MAR ALLERGY SECTION" : Rpt.MAR_Allergy_Section = CBool(ValueCharStr)
            Case "MAR AUTOMATIC" : Rpt.MAR_Automatic = CBool(ValueCharStr)
            Case "MAR BEDTIME" : Rpt.MAR_Bedtime = ValueCharStr
            Case "MAR BIRTH" : Rpt.MAR_Birth = CBool(ValueCharStr)
            ' This key already ends in "1", and the number is appended after it: a "MAR BOT1 1"
            ' row with VALUEINT 2 is listed as "MAR BOT1 12". The same holds for the other keys
            ' ending in " 1", such as MAR SIG 1, MOR TOP1 1 and POS BOT 1.
            Case "MAR BOT1 1" : Rpt.MAR_Bot.Add(ValueCharStr) : Rpt.Item_List.Add(ItemStr & ValueIntInt.ToString)
            Case "MAR BOT1 IMAGE" : Rpt.MAR_Bot_1_Image = ValueCharStr
            Case "MAR BRAND" : Rpt.MAR_Brand = CBool(ValueCharStr)
            Case "MAR CAUTION" : Rpt.MAR_Caution = CBool(ValueCharStr)
            Case "MAR COMMENTS" : Rpt.MAR_Comments = CBool(ValueCharStr)
            Case "MAR CSA COLOR" : Rpt.MAR_CSA_Color = ValueCharStr
            Case "MAR CSA EVERY TIME" : Rpt.MAR_CSA_EVERY_TIME = CBool(ValueCharStr)
            Case "MAR CSA TEXT" : Rpt.MAR_CSA_Text = ValueCharStr
            Case "MAR CTRL SUBST" : Rpt.MAR_Ctrl_Subst = ValueIntInt
            Case "MAR DATE BLOCK REPEAT" : Rpt.MAR_Date_Block_Repeat = CBool(ValueCharStr)
            Case "MAR DESC NO MEDS" : Rpt.MAR_Desc_No_Meds = CBool(ValueCharStr)
            Case "MAR DOCTOR" : Rpt.MAR_Doctor = CBool(ValueCharStr)
            Case "MAR DRUG DESC" : Rpt.MAR_Drug_Desc = CBool(ValueCharStr)
            Case "MAR EACH PRN SEPARATE PAGE" : Rpt.MAR_EACH_PRN_Separate_Page = CBool(ValueCharStr)
            Case "MAR EMPTY SECTION" : Rpt.MAR_Empty_Section = CBool(ValueCharStr)
            Case "MAR EVENING" : Rpt.MAR_Evening = ValueCharStr
            Case "MAR EXPIRY" : Rpt.MAR_Expiry = CBool(ValueCharStr)
            Case "MAR FACILITY" : Rpt.MAR_Facility = CBool(ValueCharStr)
            Case "MAR FINAL CNT1" : Rpt.MAR_Final_Cnt1 = ValueIntInt
            Case "MAR FINAL CNT2" : Rpt.MAR_Final_Cnt2 = ValueIntInt
            Case "MAR FINAL CNT3" : Rpt.MAR_Final_cnt3 = ValueIntInt
            Case "MAR FINAL IMAGE" : Rpt.MAR_Final_Image = ValueCharStr
            Case "MAR FINAL IMAGE HEIGHT" : Rpt.MAR_Final_ImageHeight = ValueIntInt
            Case "MAR FINAL NEXT PAGE" : Rpt.MAR_Final_Next_Page = CBool(ValueCharStr)
            Case "MAR FINAL PRN ONLY" : Rpt.MAR_Final_PRN_Only = CBool(ValueCharStr)
            Case "MAR FINAL TEXT1" : Rpt.MAR_Final_Text1 = ValueCharStr
            Case "MAR FINAL TEXT2" : Rpt.MAR_Final_Text2 = ValueCharStr
            Case "MAR FINAL TEXT3" : Rpt.MAR_Final_Text3 = ValueCharStr
            Case "MAR FONT BOT" : Rpt.MAR_Bot_Font = ValueCharStr
            Case "MAR FONT SIG" : Rpt.MAR_Sig_Font = ValueCharStr
            Case "MAR FONT TOP" : Rpt.MAR_Top_Font = ValueCharStr
            Case "MAR FONT TOP2" : Rpt.MAR_Top2_Font = ValueCharStr
            Case "MAR GENDER" : Rpt.MAR_Gender = CBool(ValueCharStr)
            Case "MAR INSTR ASIS" : Rpt.MAR_Instr_ASIS = CBool(ValueCharStr)
            Case "MAR INTAKE" : Rpt.MAR_Intake = ValueCharStr
            Case "MAR INVALID FORM" : Rpt.MAR_Invalid_form = CBool(ValueCharStr)
            Case "MAR LOGO" : Rpt.MAR_Logo = CBool(ValueCharStr)
            Case "MAR MAIN IND" : Rpt.MAR_Main_Ind = CBool(ValueCharStr)
            Case "MAR MED GROUPING" : Rpt.MAR_Med_Grouping = CBool(ValueCharStr)
            Case "MAR MED PHOTOS" : Rpt.MAR_Med_Photos = CBool(ValueCharStr)
            Case "MAR MED QTY" : Rpt.MAR_Med_Qty = CBool(ValueCharStr)
            Case "MAR MORNING" : Rpt.MAR_Morning = ValueCharStr
            Case "MAR NB TITLE" : Rpt.MAR_NB_Title = ValueCharStr
            Case "MAR NDC" : Rpt.MAR_NDC = CBool(ValueCharStr)
            Case "MAR NIBP DF" : Rpt.MAR_NIBP_DF = CBool(ValueCharStr)
            Case "MAR NIBP HOLD" : Rpt.MAR_NIBP_HOLD = CBool(ValueCharStr)
            Case "MAR NIBP NOP" : Rpt.MAR_NIBP_NOP = CBool(ValueCharStr)
            Case "MAR NIBP PROFILE" : Rpt.MAR_NIBP_PROFILE = CBool(ValueCharStr)
            Case "MAR NIBP TRT" : Rpt.MAR_NIBP_TRT = CBool(ValueCharStr)
            Case "MAR NO PRINT" : Rpt.Mar_No_Print = CBool(ValueCharStr)
            Case "MAR NO PRN" : Rpt.MAR_No_PRN = CBool(ValueCharStr)
            Case "MAR NO USED" : Rpt.MAR_No_Used = ValueIntInt
            Case "MAR NON BLISTER ALL SEPARATE" : Rpt.MAR_Non_Blister_ALL_Separate = CBool(ValueCharStr)
            Case "MAR NON BLISTER APPLY PRN" : Rpt.MAR_Non_Blister_Apply_PRN = CBool(ValueCharStr)
            Case "MAR NON BLISTER EACH SEPARATE" : Rpt.MAR_Non_Blister_Each_Separate = CBool(ValueCharStr)
            Case "MAR NON BLISTER TOGETHER" : Rpt.MAR_Non_Blister_Together = CBool(ValueCharStr)
            Case "MAR NOON" : Rpt.MAR_Noon = ValueCharStr
            Case "MAR ON HOLD" : Rpt.MAR_On_Hold = CBool(ValueCharStr)
            Case "MAR ORIENTATION" : Rpt.MAR_Orientation = ValueCharStr
            Case "MAR PHARM ADDRESS" : Rpt.MAR_Pharm_Address = CBool(ValueCharStr)
            Case "MAR PRESCRIBER" : Rpt.MAR_Prescriber = CBool(ValueCharStr)
            Case "MAR PRN INTAKE TEXT" : Rpt.MAR_PRN_Text = ValueCharStr
            Case "MAR PRN SEPARATE PAGE" : Rpt.MAR_PRN_Separate_Page = CBool(ValueCharStr)
            Case "MAR PRN TITLE" : Rpt.MAR_PRN_Title = ValueCharStr
            Case "MAR PRN WITH OTHERS" : Rpt.MAR_PRN_With_Others = CBool(ValueCharStr)
            Case "MAR PROFILE" : Rpt.MAR_Profile = CBool(ValueCharStr)
            Case "MAR REDUCE COLOR" : Rpt.MAR_Reduce_Color = CBool(ValueCharStr)
            Case "MAR REFILLS" : Rpt.MAR_Refills = CBool(ValueCharStr)
            Case "MAR RX NUMBER" : Rpt.MAR_RxNumber = CBool(ValueCharStr)
            Case "MAR SEQ MEDS" : Rpt.MAR_Seq_Meds = ValueIntInt
            Case "MAR SEQ OTHER" : Rpt.MAR_Seq_Oth = ValueIntInt
            Case "MAR SEQ PRN" : Rpt.MAR_Seq_PRN = ValueIntInt
            Case "MAR SEQ TREATMENT" : Rpt.MAR_Seq_Trt = ValueIntInt
            Case "MAR SIDE EFFECTS" : Rpt.MAR_Side_Effects = CBool(ValueCharStr)
            ' Signature lines build MAR_Sig in VALUEINT order, like the other list items; the
            ' image and font for the same block are separate single-value keys.
            Case "MAR SIG 1" : Rpt.MAR_Sig.Add(ValueCharStr) : Rpt.Item_List.Add(ItemStr & ValueIntInt.ToString)
            Case "MAR SIG IMAGE" : Rpt.MAR_Sig_Image = ValueCharStr
            Case "MAR SMALL FONT" : Rpt.MAR_Small_Font = CBool(ValueCharStr)
            Case "MAR SORT SEQUENCE" : Rpt.MAR_Sort_Seq = ValueIntInt
            Case "MAR SPLIT MONTH" : Rpt.MAR_Split_Month = CBool(ValueCharStr)
            Case "MAR SPLIT PACKAGING" : Rpt.MAR_Split_Packaging = CBool(ValueCharStr)
            Case "MAR START END DATES" : Rpt.MAR_Start_End_Dates = CBool(ValueCharStr)
            Case "MAR TEXT UNUSED" : Rpt.MAR_Text_Unused = ValueCharStr
            Case "MAR TIME FORMAT" : Rpt.MAR_Time_Format = ValueIntInt
            Case "MAR TITLE" : Rpt.MAR_Title = ValueCharStr
            Case "MAR TOP1 1" : Rpt.MAR_Top.Add(ValueCharStr) : Rpt.Item_List.Add(ItemStr & ValueIntInt.ToString)
            Case "MAR TOP1 IMAGE" : Rpt.MAR_Top_1_Image = ValueCharStr
            Case "MAR TOP2 1" : Rpt.MAR_Top_2.Add(ValueCharStr) : Rpt.Item_List.Add(ItemStr & ValueIntInt.ToString)
            Case "MAR TOP2 IMAGE" : Rpt.MAR_Top_2_Image = ValueCharStr
            Case "MAR TREATMENTS" : Rpt.MAR_Treatments = CBool(ValueCharStr)
            Case "MDC AUTOMATIC" : Rpt.MDC_Automatic = CBool(ValueCharStr)
            Case "MDC BOT" : Rpt.MDC_BOT.Add(ValueCharStr) : Rpt.Item_List.Add(ItemStr & ValueIntInt.ToString)
            Case "MDC BOT IMAGE" : Rpt.MDC_Bot_Image = ValueCharStr
            Case "MDC FONT BOT" : Rpt.MDC_Bot_Font = ValueCharStr
            Case "MDC FONT TOP" : Rpt.MDC_Top_Font = ValueCharStr
            Case "MDC PATIENT ADRESS" : Rpt.MDC_Patient_Adress = CBool(ValueCharStr)
            Case "MDC SPLIT PATIENT" : Rpt.MDC_Split_Patient = CBool(ValueCharStr)
            Case "MDC TOP" : Rpt.MDC_TOP.Add(ValueCharStr) : Rpt.Item_List.Add(ItemStr & ValueIntInt.ToString)
            Case "MDC TOP IMAGE" : Rpt.MDC_Top_Image = ValueCharStr
            Case "MED FORMATTING" : Rpt.Med_Formatting = ValueCharStr
            Case "MFR ALL MEDS" : Rpt.MFR_All_Meds = CBool(ValueCharStr)
            Case "MFR SECTIONS" : Rpt.MFR_Sections = ValueIntInt
            Case "MFR TREATMENT" : Rpt.MFR_Treatment = CBool(ValueCharStr)
            Case "MOR ADDRESS" : Rpt.MOR_Address = CBool(ValueCharStr)
            Case "MOR ALL MEDS" : Rpt.MOR_ALL_Meds = CBool(ValueCharStr)
            Case "MOR ALLERG 1" : Rpt.MOR_Allerg_1 = ValueCharStr
            Case "MOR ALLERG 2" : Rpt.MOR_Allerg_2 = ValueCharStr
            Case "MOR ALLERG 3" : Rpt.MOR_Allerg_3 = ValueCharStr
            Case "MOR ALLERGY SECTION" : Rpt.MOR_Allergy_Section = CBool(ValueCharStr)
            Case "MOR AUTOMATIC" : Rpt.MOR_Automatic = CBool(ValueCharStr)
            Case "MOR BEDTIME" : Rpt.MOR_Bedtime = ValueCharStr
            Case "MOR BIRTH" : Rpt.MOR_Birth = CBool(ValueCharStr)
            Case "MOR BLOCK SIZE" : Rpt.MOR_Block_Size = ValueIntInt
            Case "MOR BOT1 1" : Rpt.MOR_Bot.Add(ValueCharStr) : Rpt.Item_List.Add(ItemStr & ValueIntInt.ToString)
            Case "MOR BOT1 IMAGE" : Rpt.MOR_Bot_1_Image = ValueCharStr
            Case "MOR CAUTION" : Rpt.MOR_Caution = CBool(ValueCharStr)
            Case "MOR CLOCK" : Rpt.MOR_Clock = CBool(ValueCharStr)
            Case "MOR COMMENTS" : Rpt.MOR_Comments = CBool(ValueCharStr)
            Case "MOR CSA COLOR" : Rpt.MOR_CSA_Color = ValueCharStr
            Case "MOR CTRL SUBST" : Rpt.MOR_Ctrl_Subst = ValueIntInt
            Case "MOR DATE BLOCK" : Rpt.MOR_PRN_Date_Block = CBool(ValueCharStr)
            Case "MOR DATE BLOCK OUTSIDE" : Rpt.MOR_Date_Block_Outside = CBool(ValueCharStr)
            Case "MOR DOCTOR" : Rpt.MOR_Doctor = CBool(ValueCharStr)
            Case "MOR DRUG DESC" : Rpt.MOR_Drug_Desc = CBool(ValueCharStr)
            Case "MOR EACH PRN SEPARATE PAGE" : Rpt.MOR_PRN_Each_Separate_Page = CBool(ValueCharStr)
            Case "MOR EVENING" : Rpt.MOR_Evening = ValueCharStr
            Case "MOR EXPIRY" : Rpt.MOR_Expiry = CBool(ValueCharStr)
            Case "MOR FACILITY" : Rpt.MOR_Facility = CBool(ValueCharStr)
            Case "MOR FINAL CNT1" : Rpt.MOR_Final_Cnt1 = ValueIntInt
            Case "MOR FINAL CNT2" : Rpt.MOR_Final_Cnt2 = ValueIntInt
            Case "MOR FINAL CNT3" : Rpt.MOR_Final_cnt3 = ValueIntInt
            Case "MOR FINAL IMAGE" : Rpt.MOR_Final_Image = ValueCharStr
            Case "MOR FINAL IMAGE HEIGHT" : Rpt.MOR_Final_ImageHeight = ValueIntInt
            Case "MOR FINAL NEXT PAGE" : Rpt.MOR_Final_Next_Page = CBool(ValueCharStr)
            Case "MOR FINAL PRN ONLY" : Rpt.MOR_Final_PRN_Only = CBool(ValueCharStr)
            Case "MOR FINAL TEXT1" : Rpt.MOR_Final_Text1 = ValueCharStr
            Case "MOR FINAL TEXT2" : Rpt.MOR_Final_Text2 = ValueCharStr
            Case "MOR FINAL TEXT3" : Rpt.MOR_Final_Text3 = ValueCharStr
            Case "MOR FONT BOT" : Rpt.MOR_Bot_Font = ValueCharStr
            Case "MOR FONT SIG" : Rpt.MOR_Sig_Font = ValueCharStr
            Case "MOR FONT TOP" : Rpt.MOR_Top_Font = ValueCharStr
            Case "MOR FONT TOP2" : Rpt.MOR_Top2_Font = ValueCharStr
            Case "MOR GENDER" : Rpt.MOR_Gender = CBool(ValueCharStr)
            Case "MOR INITIALS" : Rpt.MOR_Initials = ValueCharStr
            Case "MOR INSTR ASIS" : Rpt.MOR_Instr_ASIS = CBool(ValueCharStr)
            Case "MOR INT TIME DATE BLOCK QTY" : Rpt.MOR_Int_Time_Date_Block_Qty = ValueIntInt
            Case "MOR INTAKE" : Rpt.MOR_Intake = ValueCharStr
            Case "MOR LOGO" : Rpt.MOR_Logo = CBool(ValueCharStr)
            Case "MOR MAIN IND" : Rpt.MOR_Main_Ind = CBool(ValueCharStr)
            Case "MOR MED DATE BLOCK QTY" : Rpt.MOR_Med_Date_Block_Qty = ValueIntInt
            Case "MOR MED GROUPING" : Rpt.MOR_Med_Grouping = CBool(ValueCharStr)
            Case "MOR MED PHOTOS" : Rpt.MOR_Med_Photos = CBool(ValueCharStr)
            Case "MOR MED QTY" : Rpt.MOR_Med_Qty = CBool(ValueCharStr)
            Case "MOR MORNING" : Rpt.MOR_Morning = ValueCharStr
            Case "MOR NB TITLE" : Rpt.MOR_NB_Title = ValueCharStr
            Case "MOR NDC" : Rpt.MOR_NDC = CBool(ValueCharStr)
            Case "MOR NIBP DF" : Rpt.MOR_NIBP_DF = CBool(ValueCharStr)
            Case "MOR NIBP HOLD" : Rpt.MOR_NIBP_HOLD = CBool(ValueCharStr)
            Case "MOR NIBP NOP" : Rpt.MOR_NIBP_NOP = CBool(ValueCharStr)
            Case "MOR NIBP PROFILE" : Rpt.MOR_NIBP_PROFILE = CBool(ValueCharStr)
            Case "MOR NIBP TRT" : Rpt.MOR_NIBP_TRT = CBool(ValueCharStr)
            Case "MOR NO PRN" : Rpt.MOR_No_PRN = CBool(ValueCharStr)
            Case "MOR NON BLISTER ALL SEPARATE" : Rpt.MOR_Non_Blister_ALL_Separate = CBool(ValueCharStr)
            Case "MOR NON BLISTER APPLY PRN" : Rpt.MOR_Non_Blister_Apply_PRN = CBool(ValueCharStr)
            Case "MOR NON BLISTER EACH SEPARATE" : Rpt.MOR_Non_Blister_Each_Separate = CBool(ValueCharStr)
            Case "MOR NOON" : Rpt.MOR_Noon = ValueCharStr
            Case "MOR ORIENTATION" : Rpt.MOR_Orientation = ValueCharStr
            Case "MOR PHARM ADRESS" : Rpt.MOR_Pharm_Address = CBool(ValueCharStr)
            Case "MOR PHOTO" : Rpt.MOR_Photo = CBool(ValueCharStr)
            Case "MOR PRESCRIBER" : Rpt.MOR_Prescriber = CBool(ValueCharStr)
            Case "MOR PRN SEPARATE PAGE" : Rpt.MOR_PRN_Separate_Page = CBool(ValueCharStr)
            Case "MOR PRN TEXT" : Rpt.MOR_PRN_Text = ValueCharStr
            Case "MOR PRN TITLE" : Rpt.MOR_PRN_Title = ValueCharStr
            Case "MOR RX NUMBER" : Rpt.MOR_RxNumber = CBool(ValueCharStr)
            Case "MOR SIDE EFFECTS" : Rpt.MOR_Side_Effects = CBool(ValueCharStr)
            Case "MOR SIG 1" : Rpt.MOR_Sig.Add(ValueCharStr) : Rpt.Item_List.Add(ItemStr & ValueIntInt.ToString)
            Case "MOR SIG IMAGE" : Rpt.MOR_Sig_Image = ValueCharStr
            Case "MOR SMALL FONT" : Rpt.MOR_Small_Font = CBool(ValueCharStr)
            Case "MOR SORT SEQUENCE" : Rpt.MOR_Sort_Seq = ValueIntInt
            Case "MOR SPLIT BY TIME" : Rpt.MOR_Split_By_Time = CBool(ValueCharStr)
            Case "MOR SPLIT PACKAGING" : Rpt.MOR_Split_Packaging = CBool(ValueCharStr)
            Case "MOR START END DATES" : Rpt.MOR_Start_End_Dates = CBool(ValueCharStr)
            Case "MOR TEXT UNUSED" : Rpt.MOR_Text_Unused = ValueCharStr
            Case "MOR TIME FORMAT" : Rpt.MOR_Time_Format = ValueIntInt
            Case "MOR TITLE" : Rpt.MOR_Title = ValueCharStr
            Case "MOR TOP1 1" : Rpt.MOR_Top.Add(ValueCharStr) : Rpt.Item_List.Add(ItemStr & ValueIntInt.ToString)
            Case "MOR TOP1 IMAGE" : Rpt.MOR_Top_1_Image = ValueCharStr
            Case "MOR TOP2 1" : Rpt.MOR_Top_2.Add(ValueCharStr) : Rpt.Item_List.Add(ItemStr & ValueIntInt.ToString)
            Case "MOR TOP2 IMAGE" : Rpt.MOR_Top_2_Image = ValueCharStr
            Case "MOR X DATE BLOCK" : Rpt.MOR_X_Date_Block = CBool(ValueCharStr)
            Case "MVR ALL MEDS" : Rpt.MVR_All_Meds = CBool(ValueCharStr)
            Case "MVR AUTOMATIC" : Rpt.MVR_Automatic = CBool(ValueCharStr)
            Case "MVR BOT" : Rpt.MVR_BOT.Add(ValueCharStr) : Rpt.Item_List.Add(ItemStr & ValueIntInt.ToString)
            Case "MVR BOT IMAGE" : Rpt.MVR_Bot_Image = ValueCharStr
            Case "MVR FONT BOT" : Rpt.MVR_Bot_Font = ValueCharStr
            Case "MVR FONT TOP" : Rpt.MVR_Top_Font = ValueCharStr
            Case "MVR SORT SEQUENCE" : Rpt.MVR_Med_Sort = ValueIntInt
            Case "MVR SPLIT PATIENT" : Rpt.MVR_Split_PAtient = CBool(ValueCharStr)
            Case "MVR TOP" : Rpt.MVR_TOP.Add(ValueCharStr) : Rpt.Item_List.Add(ItemStr & ValueIntInt.ToString)
            Case "MVR TOP IMAGE" : Rpt.MVR_Top_Image = ValueCharStr
            Case "PHOTO MAR" : Rpt.MAR_Photo = CBool(ValueCharStr)
            Case "POC ADDRESS" : Rpt.POC_Address = CBool(ValueCharStr)
            Case "POC ALL MEDS" : Rpt.POC_ALL_Meds = CBool(ValueCharStr)
            Case "POC ALLERGIES" : Rpt.POC_Allergies = CBool(ValueCharStr)
            Case "POC AUTOMATIC" : Rpt.POC_Automatic = CBool(ValueCharStr)
            Case "POC BIRTH" : Rpt.POC_Birth = CBool(ValueCharStr)
            Case "POC BOT IMAGE" : Rpt.POC_Bot_Image = ValueCharStr
            Case "POC BOT TEXT" : Rpt.POC_Bot.Add(ValueCharStr) : Rpt.Item_List.Add(ItemStr & ValueIntInt.ToString)
            Case "POC FACILITY" : Rpt.POC_Facility = CBool(ValueCharStr)
            Case "POC FILL_DATE" : Rpt.POC_Fill_Date = CBool(ValueCharStr)
            Case "POC FONT BOT" : Rpt.POC_Bot_Font = ValueCharStr
            Case "POC FONT TOP" : Rpt.POC_Top_Font = ValueCharStr
            Case "POC GENDER" : Rpt.POC_Gender = CBool(ValueCharStr)
            Case "POC PHOTO" : Rpt.POC_Photo = CBool(ValueCharStr)
            Case "POC SORT" : Rpt.POC_Sort = ValueIntInt
            Case "POC SPLIT BY PRESC" : Rpt.POC_Split_By_PResc = CBool(ValueCharStr)
            Case "POC TITLE" : Rpt.POC_Title = ValueCharStr
            Case "POC TOP IMAGE" : Rpt.POC_Top_Image = ValueCharStr
            Case "POC TOP TEXT" : Rpt.POC_Top.Add(ValueCharStr) : Rpt.Item_List.Add(ItemStr & ValueIntInt.ToString)
            Case "POS ADDRESS" : Rpt.POS_Address = CBool(ValueCharStr)
            Case "POS ALL MEDS" : Rpt.POS_ALL_Meds = CBool(ValueCharStr)
            Case "POS ALLERGIES" : Rpt.POS_Allergies = CBool(ValueCharStr)
            Case "POS AUTOMATIC" : Rpt.POS_Automatic = CBool(ValueCharStr)
            Case "POS BATCH EXP" : Rpt.POS_Batch_Exp = CBool(ValueCharStr)
            Case "POS BIRTH" : Rpt.POS_Birth = CBool(ValueCharStr)
            Case "POS BOT 1" : Rpt.POS_Bot.Add(ValueCharStr) : Rpt.Item_List.Add(ItemStr & ValueIntInt.ToString)
            Case "POS BOT IMAGE" : Rpt.POS_Bot_Image = ValueCharStr
            Case "POS FACILITY" : Rpt.POS_Facility = CBool(ValueCharStr)
            Case "POS FILL_DATE" : Rpt.POS_Fill_Date = CBool(ValueCharStr)
            Case "POS FONT BOT" : Rpt.POS_Bot_Font = ValueCharStr
            Case "POS FONT TOP" : Rpt.POS_Top_Font = ValueCharStr
            Case "POS GENDER" : Rpt.POS_Gender = CBool(ValueCharStr)
            Case "POS INSTR ASIS" : Rpt.POS_Instr_ASIS = CBool(ValueCharStr)
            Case "POS LOGO" : Rpt.POS_Logo = CBool(ValueCharStr)
            Case "POS MAIN IND" : Rpt.POS_Main_Ind = CBool(ValueCharStr)
            Case "POS MED PHOTOS" : Rpt.POS_Med_Photos = CBool(ValueCharStr)
            Case "POS NDC" : Rpt.POS_NDC = CBool(ValueCharStr)
            Case "POS PHOTO" : Rpt.POS_Photo = CBool(ValueCharStr)
            Case "POS QTY" : Rpt.POS_Qty = ValueCharStr
            Case "POS REFILLS" : Rpt.POS_Refills = CBool(ValueCharStr)
            Case "POS RXTYPE" : Rpt.POS_RxType = CBool(ValueCharStr)
            Case "POS SIDE EFFECTS" : Rpt.POS_Side_Effects = CBool(ValueCharStr)
            Case "POS SORT" : Rpt.POS_Sort = ValueIntInt
            Case "POS SPLIT BY PRESC" : Rpt.POS_Split_By_PResc = CBool(ValueCharStr)
            Case "POS START END DATES" : Rpt.POS_Start_End_Dates = CBool(ValueCharStr)
            Case "POS TITLE" : Rpt.POS_Title = ValueCharStr
            Case "POS TOP1 1" : Rpt.POS_Top.Add(ValueCharStr) : Rpt.Item_List.Add(ItemStr & ValueIntInt.ToString)
            Case "POS TOP1 IMAGE" : Rpt.POS_Top_1_Image = ValueCharStr
            Case "PRN SHEET" : Rpt.PRN_Sheet_Automatic = CBool(ValueCharStr)
            Case "PRN_MED_SHEET ALL MEDS" : Rpt.PRN_Med_Sheet_ALL_Meds = CBool(ValueCharStr)
            Case "PRN_MED_SHEET BOT" : Rpt.PRN_Med_Sheet_BOT.Add(ValueCharStr) : Rpt.Item_List.Add(ItemStr & ValueIntInt.ToString)
            Case "PRN_MED_SHEET BOT IMAGE" : Rpt.PRN_Med_Sheet_Bot_Image = ValueCharStr
            Case "PRN_MED_SHEET FONT BOT" : Rpt.PRN_Med_Sheet_Bot_Font = ValueCharStr
            Case "PRN_MED_SHEET FONT TOP" : Rpt.PRN_Med_Sheet_Top_Font = ValueCharStr
            Case "PRN_MED_SHEET TOP" : Rpt.PRN_Med_Sheet_TOP.Add(ValueCharStr) : Rpt.Item_List.Add(ItemStr & ValueIntInt.ToString)
            Case "PRN_MED_SHEET TOP IMAGE" : Rpt.PRN_Med_Sheet_Top_Image = ValueCharStr
            Case "PROFILE ALL MEDS" : Rpt.Profile_All_Meds = CBool(ValueCharStr)
            Case "PROFILE AUTOMATIC" : Rpt.Profile_Automatic = CBool(ValueCharStr)
            Case "PROFILE BOT" : Rpt.Profile_BOT.Add(ValueCharStr) : Rpt.Item_List.Add(ItemStr & ValueIntInt.ToString)
            Case "PROFILE BOT IMAGE" : Rpt.Profile_Bot_Image = ValueCharStr
            Case "PROFILE FACILITY" : Rpt.Profile_Facility = CBool(ValueCharStr)
            Case "PROFILE FONT BOT" : Rpt.Profile_Bot_Font = ValueCharStr
            Case "PROFILE FONT TOP" : Rpt.Profile_Top_Font = ValueCharStr
            Case "PROFILE GROUPING" : Rpt.Profile_Grouping = CBool(ValueCharStr)
            Case "PROFILE LOGO" : Rpt.Profile_Logo = CBool(ValueCharStr)
            Case "PROFILE MED PHOTOS" : Rpt.Profile_Med_Photos = CBool(ValueCharStr)
            Case "PROFILE PATIENT PHOTO" : Rpt.Profile_Patient_Photo = CBool(ValueCharStr)
            Case "PROFILE SIGNOFF" : Rpt.Profile_Signoff = CBool(ValueCharStr)
            Case "PROFILE TOP" : Rpt.Profile_TOP.Add(ValueCharStr) : Rpt.Item_List.Add(ItemStr & ValueIntInt.ToString)
            Case "PROFILE TOP IMAGE" : Rpt.Profile_Top_Image = ValueCharStr
            Case "PROFILE TOTALS" : Rpt.Profile_Totals = CBool(ValueCharStr)
            Case "QOH BIRTH" : Rpt.QOH_Birth = CBool(ValueCharStr)
            Case "QOH BOT" : Rpt.QOH_Bot.Add(ValueCharStr) : Rpt.Item_List.Add(ItemStr & ValueIntInt.ToString)
            Case "QOH BOT IMAGE" : Rpt.QOH_Bot_1_Image = ValueCharStr
            Case "QOH COMMENTS" : Rpt.QOH_Comments = CBool(ValueCharStr)
            Case "QOH CSA COLOR" : Rpt.QOH_CSA_Color = ValueCharStr
            Case "QOH CTRL SUBST" : Rpt.QOH_Ctrl_Subst = ValueIntInt
            Case "QOH DRUG DESC" : Rpt.QOH_Drug_Desc = CBool(ValueCharStr)
            Case "QOH FACILITY" : Rpt.QOH_Facility = CBool(ValueCharStr)
            Case "QOH FONT BOT" : Rpt.QOH_Bot_Font = ValueCharStr
            Case "QOH FONT TOP" : Rpt.QOH_Top_Font = ValueCharStr
            Case "QOH GENDER" : Rpt.QOH_Gender = CBool(ValueCharStr)
            Case "QOH MED GROUPING" : Rpt.QOH_Med_Grouping = CBool(ValueCharStr)
            Case "QOH MED PHOTOS" : Rpt.QOH_Med_Photos = CBool(ValueCharStr)
            Case "QOH NDC" : Rpt.QOH_NDC = CBool(ValueCharStr)
            Case "QOH PATIENT ADRESS" : Rpt.QOH_Address = CBool(ValueCharStr)
            Case "QOH PATIENT PHOTO" : Rpt.QOH_Photo = CBool(ValueCharStr)
            Case "QOH PHARM ADDRESS" : Rpt.QOH_Pharm_Address = CBool(ValueCharStr)
            Case "QOH PHARM LOGO" : Rpt.QOH_Logo = CBool(ValueCharStr)
            Case "QOH PRESC" : Rpt.QOH_Presc = CBool(ValueCharStr)
            Case "QOH RX NUMBER" : Rpt.QOH_RxNumber = CBool(ValueCharStr)
            Case "QOH SORT SEQUENCE" : Rpt.QOH_Sort_Sequence = ValueIntInt
            Case "QOH SPLIT MONTH" : Rpt.QOH_Split_Month = CBool(ValueCharStr)
            Case "QOH SPLIT PACKAGING" : Rpt.QOH_Split_Packaging = CBool(ValueCharStr)
            Case "QOH TITLE" : Rpt.QOH_Title = ValueCharStr
            Case "QOH TOP" : Rpt.QOH_Top.Add(ValueCharStr) : Rpt.Item_List.Add(ItemStr & ValueIntInt.ToString)
            Case "QOH TOP IMAGE" : Rpt.QOH_Top_1_Image = ValueCharStr
            Case "RXLIST ALL MEDS" : Rpt.RXList_All_Meds = CBool(ValueCharStr)
            Case "RXLIST ALLERGIES" : Rpt.RXList_Allergies = CBool(ValueCharStr)
            Case "RXLIST AUTOMATIC" : Rpt.RxList_Automatic = CBool(ValueCharStr)
            Case "RXLIST BATCH EXPIRY" : Rpt.RXList_Batch_Expiry = CBool(ValueCharStr)
            Case "RXLIST BIRTH" : Rpt.RXList_Birth = CBool(ValueCharStr)
            Case "RXLIST BOT" : Rpt.Rxlist_BOT.Add(ValueCharStr) : Rpt.Item_List.Add(ItemStr & ValueIntInt.ToString)
            Case "RXLIST BOT IMAGE" : Rpt.Rxlist_Bot_Image = ValueCharStr
            Case "RXLIST COMMENTS" : Rpt.RXList_Comments = CBool(ValueCharStr)
            Case "RXLIST FACILITY" : Rpt.RXList_Facility = CBool(ValueCharStr)
            Case "RXLIST FONT BOT" : Rpt.Rxlist_Bot_Font = ValueCharStr
            Case "RXLIST FONT TOP" : Rpt.RXlist_Top_Font = ValueCharStr
            Case "RXLIST GENDER" : Rpt.RXList_Gender = CBool(ValueCharStr)
            Case "RXLIST GROUPING" : Rpt.RXList_Grouping = CBool(ValueCharStr)
            Case "RXLIST LOCATION" : Rpt.RXList_Location = CBool(ValueCharStr)
            Case "RXLIST LOGO" : Rpt.RXList_Logo = CBool(ValueCharStr)
            Case "RXLIST MAIN IND" : Rpt.RXList_Main_Ind = CBool(ValueCharStr)
            Case "RXLIST MFG" : Rpt.RxList_Mfg = CBool(ValueCharStr)
            Case "RXLIST NDC" : Rpt.RXList_NDC = CBool(ValueCharStr)
            Case "RXLIST ORIG RXDATE" : Rpt.RxList_Orig_RxDate = CBool(ValueCharStr)
            Case "RXLIST PATIENT ADR" : Rpt.RXList_Patient_Adr = CBool(ValueCharStr)
            Case "RXLIST PATIENT ID" : Rpt.RXList_Patient_ID = CBool(ValueCharStr)
            Case "RXLIST PATIENT PHOTO" : Rpt.RXList_Patient_Photo = CBool(ValueCharStr)
            Case "RXLIST PHARM ADR" : Rpt.RXList_Pharm_Adr = CBool(ValueCharStr)
            Case "RXLIST RXNO" : Rpt.RxList_Rxno = CBool(ValueCharStr)
            Case "RXLIST RXNO FONT" : Rpt.RxList_Rxno_Font = ValueCharStr
            Case "RXLIST SORT SEQUENCE" : Rpt.RXList_Med_Sort = ValueIntInt
            Case "RXLIST TOP" : Rpt.Rxlist_TOP.Add(ValueCharStr) : Rpt.Item_List.Add(ItemStr & ValueIntInt.ToString)
            Case "RXLIST TOP IMAGE" : Rpt.Rxlist_Top_Image = ValueCharStr
            Case "RXLIST TOTALS" : Rpt.RXList_Totals = CBool(ValueCharStr)
            Case "RXLIST TREATMENTS" : Rpt.RXList_Treatments = CBool(ValueCharStr)
            Case "SCR CA 1" : Rpt.SCR_CA1_Automatic = CBool(ValueCharStr)
            Case "SN_LIST AUTOMATIC" : Rpt.SN_List_Automatic = CBool(ValueCharStr)
            Case "SN_LIST DATE FILLED" : Rpt.SNList_Date_Filled = CBool(ValueCharStr)
            Case "SN_LIST PACK EXPIRY" : Rpt.SNList_Pack_Expiry = CBool(ValueCharStr)
            Case "SN_LIST PRESC" : Rpt.SNList_Presc = CBool(ValueCharStr)
            ' Each RXLIST FIELD row is passed alone to Config_Create_Report_Fields and whatever
            ' that returns is appended. The field order is therefore the row order, VALUEINT
            ' ascending.
            Case "RXLIST FIELD" : Rpt.RxList_Fields.AddRange(Config_Create_Report_Fields(New List(Of String)({ValueCharStr})))
            ' MDC_Fields is built the same way, one row at a time and in row order.
            Case "MDC FIELD" : Rpt.MDC_Fields.AddRange(Config_Create_Report_Fields(New List(Of String)({ValueCharStr})))
            ' A column row is "NAME|WIDTH", with its position in VALUEINT. Example: "DOSE|120"
            ' with VALUEINT 3 adds Field_Name DOSE, Field_Width 120 and Seq 3.
            Case "PRN_MED_SHEET COLUMNS"
                Dim Col() As String = Split(ValueCharStr, "|")
                ' A row without exactly two parts is skipped without an error. A width that CInt
                ' cannot convert throws and ends this table's reading. Columns are appended in
                ' VALUEINT order and also carry that number in Seq.
                If Col.Length = 2 Then Rpt.PRN_Med_Sheet_Columns.Add(New Non_SQL.PRN_Med_Sheet_Struc With {.Field_Name = Col(0), .Field_Width = CInt(Col(1)), .Seq = ValueIntInt})
            Case Else
                ' Unknown report names are collected for the caller instead of failing the load.
                Rpt.NotFound_Item_List.Add(ItemStr)
        End Select
    End Sub

    ''' <summary>
    ''' Install step: the standard drug forms that Exec_Load_Common_Config adds in memory (numbered
    ''' from 100) but that CMN_CONFIG does not hold yet are written as DRUG FORM rows, in the
    ''' "FORM|DESC|INPACK" form the loader reads, so the configuration program sees and keeps them.
    ''' </summary>
    Public Sub Reset_Drug_Forms(Optional ByVal PortNo As Integer = -1)
        ' Exec_Load_Common_Config fills this below; only Drug_Forms and Item_List are used here.
        Dim Cfg As Non_SQL.Common_Config_Struc
        Dim Cnx As New SQL_Connectors(1)
        ' Uses the same -1 convention as Exec_Load_Config.
        If PortNo = -1 Then PortNo = MySQL_Auth.Port
        ' Loading through the common loader gives both the stored forms and the added ones in a
        ' single list, which the loop below filters.
        Exec_Load_Common_Config(Cfg, PortNo)
        ' If the open fails, nothing is written, and the connector is still disposed below.
        If OpenConnection_Port(Cnx.Conn, Config_DataBase, PortNo) Then
            ' The statement is set once; only the parameters change for each form. VALUEINT
            ' receives the form number.
            Cnx.Cmd.CommandText = "INSERT INTO CMN_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP) VALUES ('DRUG FORM', @Form, @No, 'N')"
            For Each Form As Non_SQL.Drug_Forms_Struc In Cfg.Drug_Forms
                ' A form is skipped when its key, "DRUG FORM" plus its number with no space (e.g.
                ' "DRUG FORM100"), is already in Item_List.
                If Cfg.Item_List.Contains("DRUG FORM" & Form.Form_No.ToString) Then Continue For
                Cnx.Cmd.Parameters.Clear()
                ' The three parts are joined with "|" in FORM, DESC, INPACK order, and In_Pack is
                ' written through ToString.
                Cnx.Cmd.Parameters.AddWithValue("@Form", Form.Form & "|" & Form.Desc & "|" & Form.In_Pack.ToString)
                Cnx.Cmd.Parameters.AddWithValue("@No", Form.Form_No)
                ' A failed insert is reported and the loop goes on to the next form, so one bad
                ' row does not stop the others.
                Try
                    Cnx.Cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Send_Error(System.Reflection.MethodBase.GetCurrentMethod.Name, Cnx.Cmd.CommandText, ex.Message)
                End Try
            Next
            ' The connection is closed only on the path that opened it.
            Cnx.Conn.Close()
        End If
        Cnx.Dispose()
    End Sub

    ''' <summary>
    ''' Stores the mail account the programs send with (CMN_CONFIG MAIL_USERID and MAIL_PASSWORD).
    ''' When the account in use is given, nothing is written unless the new one differs.
    ''' </summary>
    Public Sub Save_Credentials(ByVal Userid As String, ByVal Password As String, Optional ByVal Current_Userid As String = "", Optional ByVal Current_Password As String = "")
        ' Blank or all-space values write nothing, so an empty entry cannot erase a stored
        ' account.
        If Userid.Trim.Length = 0 Or Password.Trim.Length = 0 Then Exit Sub
        ' With the optional arguments left at "", this test can never pass after the check above,
        ' so a call with only the new values always writes. Both values must match to skip: a
        ' changed password alone is saved together with the unchanged user.
        If Userid = Current_Userid And Password = Current_Password Then Exit Sub
        ' User and password are saved by two separate calls, user first, with the same remaining
        ' arguments for both.
        Save_Common_Config_Element("MAIL_USERID", Userid, 0, "Y", "", False)
        Save_Common_Config_Element("MAIL_PASSWORD", Password, 0, "Y", "", False)
    End Sub

    ''' <summary>
    ''' Looks for the stored patient of Patient, or of F_Line when Patient has no name: first by
    ''' PID (QS interfaces drop leading zeros and match the end of the PID), then by last name, first
    ''' name and birth date. Only a single match counts. Patient comes back with IDNO set to the
    ''' match (-1 for none), its empty fields filled from the stored record, and its language as the
    ''' abbreviation of the configured Languages.
    ''' </summary>
    Public Function Search_Patient_Info(ByRef Patient As Non_SQL.Patient_Info_Struc, ByVal F_Line As Non_SQL.F_Line_Struc, ByVal Interface_Name As String, ByVal Languages As List(Of Non_SQL.Language_Struc)) As Non_SQL.Patient_Info_Struc
        ' Found gathers candidate IDNO values; at the end only a list of exactly one is used.
        Dim Cnx As New SQL_Connectors(1)
        Dim Found As New List(Of Integer)
        ' F_Line is used only when Patient has no last name and F_Line has one; otherwise Patient
        ' is searched as given.
        If String.IsNullOrEmpty(Patient.LastName) And Not String.IsNullOrEmpty(F_Line.LastName) Then
            ' Resetting first means nothing from the incoming Patient survives. Every field not
            ' copied from F_Line keeps its reset value.
            Patient = Cmn_NonSQL.Reset_PAtient_Info()
            With Patient
                .FileNo = F_Line.FileNo : .LastName = F_Line.LastName : .FirstName = F_Line.FirstName : .BIRTHNAME = F_Line.BirthName
                .BIRTHDATE = F_Line.BirthDate : .ADRESS1 = F_Line.Adr1 : .ADRESS2 = F_Line.Adr2 : .CITY = F_Line.City : .STATE = F_Line.State
                .ZIP = F_Line.Zip : .PHONE = F_Line.Phone : .LOCATION = F_Line.Location : .FACILITY_ID = F_Line.Facility : .LANGUAGE = F_Line.Language
                .ALLERGIES = F_Line.Allergies : .DIAGNOSIS = F_Line.Diagnosis : .OTHER_INFO = F_Line.Other : .COMMENT = F_Line.Comments
                .SEX = F_Line.Gender : .PATIENT_DOCTOR = F_Line.Patient_Doctor : .PATIENT_DR_ID = F_Line.Patient_Dr_ID
            End With
        End If
        ' Full language names become abbreviations, ignoring case: "english" becomes the Abbrev of
        ' the entry whose Full is "English". A value that matches no Full, such as one already
        ' abbreviated, is left as it is.
        If Languages IsNot Nothing Then
            For Each Lng As Non_SQL.Language_Struc In Languages
                If String.Equals(Lng.Full, Patient.LANGUAGE, StringComparison.OrdinalIgnoreCase) Then Patient.LANGUAGE = Lng.Abbrev
            Next
        End If
        ' Set before the search, so a closed database, an error or no single match all return -1,
        ' whatever IDNO the caller passed in.
        Patient.IDNO = -1

        If OpenConnection2(Cnx.Conn, Manual_Interface_DataBase, True, True) Then
            Try
                ' The PID search needs a non-blank file number. Without one, Found stays empty and
                ' the name search runs straight away.
                If Not String.IsNullOrEmpty(Patient.FileNo) AndAlso Patient.FileNo.Trim.Length > 0 Then
                    ' For QS interfaces, leading zeros are removed and the PID is matched by its
                    ' ending, using SQLite's || concatenation. Example: "000123" becomes "123",
                    ' which matches stored "0123" and "000123" but also "4123". Two or more hits
                    ' send the search on to names. A file number of only zeros becomes "", and the
                    ' pattern '%' then matches every PID.
                    If Interface_Name IsNot Nothing AndAlso Interface_Name.StartsWith("QS") Then
                        Cnx.Cmd.CommandText = "SELECT IDNO FROM PATIENT WHERE PID LIKE '%' || @PID"
                        Cnx.Cmd.Parameters.AddWithValue("@PID", Patient.FileNo.Trim.TrimStart("0"c))
                    Else
                        ' Other interfaces need the trimmed file number to equal the PID exactly.
                        Cnx.Cmd.CommandText = "SELECT IDNO FROM PATIENT WHERE PID = @PID"
                        Cnx.Cmd.Parameters.AddWithValue("@PID", Patient.FileNo.Trim)
                    End If
                    Cnx.Rdr = Cnx.Cmd.ExecuteReader
                    While Cnx.Rdr.Read
                        Found.Add(CInt(Cnx.Rdr(0)))
                    End While
                    ' The reader is closed before the next query reuses the same command and
                    ' connection.
                    Cnx.Rdr.Close()
                End If
                ' Zero hits or several hits on PID both fall back to the name search, and any PID
                ' hits are discarded.
                If Found.Count <> 1 Then
                    Found.Clear()
                    ' Case is ignored by upper-casing both the columns and the parameters. The
                    ' birth date is checked in code, row by row.
                    Cnx.Cmd.CommandText = "SELECT IDNO, BIRTHDATE FROM PATIENT WHERE UPPER(LASTNAME) = @LN AND UPPER(FIRSTNAME) = @FN"
                    Cnx.Cmd.Parameters.AddWithValue("@LN", If(Patient.LastName, "").Trim.ToUpper)
                    Cnx.Cmd.Parameters.AddWithValue("@FN", If(Patient.FirstName, "").Trim.ToUpper)
                    Cnx.Rdr = Cnx.Cmd.ExecuteReader
                    While Cnx.Rdr.Read
                        ' Both sides go through Return_Date with the same fallback date, so the
                        ' comparison is on the returned dates, not the raw text. Only rows whose
                        ' date equals the patient's are kept.
                        If Cmn_NonSQL.Return_Date(Cnx.Rdr(1).ToString, #12/31/2099#) = Cmn_NonSQL.Return_Date(If(Patient.BIRTHDATE, ""), #12/31/2099#) Then Found.Add(CInt(Cnx.Rdr(0)))
                    End While
                    Cnx.Rdr.Close()
                End If
            Catch ex As Exception
                Send_Error(System.Reflection.MethodBase.GetCurrentMethod.Name, Cnx.Cmd.CommandText, ex.Message)
            End Try
            Cnx.Conn.Close()
        End If
        Cnx.Dispose()

        If Found.Count = 1 Then
            ' The stored record is read by a separate call, after the search connection has been
            ' closed.
            Dim Stored As Non_SQL.Patient_Info_Struc = Read_Current_Patient_Info(Found(0))
            ' FieldInfo.SetValue on a structure changes only the boxed copy it is given. So
            ' Patient is boxed once, changed through that box, and unboxed after the loop; setting
            ' its fields through reflection on Patient itself would leave it unchanged.
            Dim Boxed As ValueType = Patient
            ' Only public string fields that are Nothing or empty take the stored value; non-empty
            ' strings and non-string fields keep the incoming values. Example: an empty PHONE
            ' takes the stored phone, while the incoming LASTNAME stays.
            For Each Field As Reflection.FieldInfo In GetType(Non_SQL.Patient_Info_Struc).GetFields()
                If Field.FieldType Is GetType(String) AndAlso String.IsNullOrEmpty(CStr(Field.GetValue(Boxed))) Then Field.SetValue(Boxed, Field.GetValue(Stored))
            Next
            Patient = CType(Boxed, Non_SQL.Patient_Info_Struc)
            ' Setting IDNO after the copy loop makes sure it holds the matched id, whatever the
            ' loop did.
            Patient.IDNO = Found(0)
        End If
        ' The result is returned and is also left in the ByRef Patient, so a caller can use
        ' either.
        Return Patient
    End Function

End Class
