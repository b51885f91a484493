' Builds default values for two configuration records and one printer offset record.
' Reset_Common_Config takes a common configuration and empties or creates its lists. It refills
' Pharm_Info with one entry from Reset_Pharmacy, sets a long run of scalar settings to fixed
' defaults, and returns the record. Reset_Printer_Offsets takes no input and returns a fresh
' printer record with zero offsets. Reset_Report_Config sets reporting defaults the same way,
' giving each report section new empty lists and a shared font string. None of the three reads or
' writes fields of SQL_Cls, so they can be called in any order.
Imports System.Drawing

Partial Public Class SQL_Cls
    Implements System.IDisposable


    ''' <summary>
    ''' Returns Cfg after resetting it, and assigns every setting explicitly so the result does not
    ''' depend on what Cfg held before. Every entry already in Pharm_Info must have a non-Nothing
    ''' Pharmacist list, because Clear is called on each one before the outer list is emptied.
    ''' </summary>
    Public Function Reset_Common_Config(ByVal Cfg As Non_SQL.Common_Config_Struc) As Non_SQL.Common_Config_Struc
        Dim Pharm As Non_SQL.Pharmacy_Struc
        Dim Size As Rectangle

        ' A list that already exists is cleared in place rather than replaced. Any other reference
        ' to the same list object therefore sees it emptied too. A missing list is created, so
        ' after this point the list is never Nothing.
        If Cfg.Item_List Is Nothing Then
            Cfg.Item_List = New List(Of String)
        Else
            Cfg.Item_List.Clear
        End If
        If Cfg.NotFound_Item_List Is Nothing Then
            Cfg.NotFound_Item_List = New List(Of String)
        Else
            Cfg.NotFound_Item_List.Clear
        End If
        If Cfg.NotFound_LocalItem_List Is Nothing Then
            Cfg.NotFound_LocalItem_List = New List(Of String)
        Else
            Cfg.NotFound_LocalItem_List.Clear
        End If

        Cfg.Static_Machine_GUID = ""
        Cfg.Pharm_ID = ""
        Cfg.Support_Userids = "support@vendor.example"

        Cfg.Debug_Active = False
        Cfg.Patient_Photo_Dir = ""
        Cfg.ShowPrtSel = "ALL"
        Cfg.AddHdr_Plain_Paper = False

        Cfg.Prt_Preview = 1
        Cfg.Comm_Method = "N"
        Cfg.No_Ping = False
        Cfg.Comm_Method_Disabled = ""

        Cfg.Version = ""
        ' The service address default comes from a shared constant in Cmn_NonSQL, so changing that
        ' constant changes what a reset produces here.
        Cfg.Zentaza_Service_URL = Cmn_NonSQL.URL_Ngrok
        Cfg.Retention_Period = 45
        Cfg.Archive_Period = 2
        Cfg.History_Errors = False
        Cfg.Archive_Errors = False
        Cfg.Archive_Cleanup = False
        Cfg.Interface_Name = "Zentaza ( Default )"
        Cfg.Interface_File_Type = "SINGLE"

        Cfg.Interface_DrugFile_Name = ""
        Cfg.DrugFile_Filter = ""
        Cfg.DrugFile_Path = ""
        Cfg.Interface_Network = False
        Cfg.Interface_Dups = False

        ' Each existing pharmacy's Pharmacist list is cleared first, then the outer list is
        ' cleared. Inner lists shared with other holders are emptied along with the outer one.
        If Cfg.Pharm_Info Is Nothing Then
            Cfg.Pharm_Info = New List(Of Non_SQL.Pharmacy_Struc)
        Else
            For j As Integer = 0 To Cfg.Pharm_Info.Count - 1
                Cfg.Pharm_Info(j).Pharmacist.Clear
            Next
            Cfg.Pharm_Info.Clear
        End If
        ' Pharm is a fresh local handed to Reset_Pharmacy, and its result becomes the only item
        ' added. For example, a Pharm_Info holding three pharmacies ends with exactly one default
        ' entry.
        Pharm = Reset_Pharmacy(Pharm)
        Cfg.Pharm_Info.Add(Pharm)
        Cfg.ExtractFileName = ""
        Cfg.Extract_Manual_Pick = "AUTO"
        Cfg.LogoFileName = ""

        Cfg.Security = False
        Cfg.Security_TV_Use = True
        Cfg.Security_Encrypt_At_Rest = False
        Cfg.Security_Auto_Logoff = 0
        Cfg.Security_Chars = 8
        Cfg.Security_Double_Logon = True
        Cfg.Security_Consecutive = 3
        Cfg.Security_Force_PW_Change = 0
        Cfg.Security_No_Reuse_Cnt = 0
        Cfg.Security_Number = False
        Cfg.Security_Revoke_Tries = 0
        Cfg.Security_Sepcial_Char = False
        Cfg.Security_Upper_Lower = False

        Cfg.Security_Config_Function = False
        Cfg.Security_Logon_Function = False
        Cfg.Security_Manual_Function = False
        Cfg.Security_Meds_Function = False
        Cfg.Security_Reprint_Function = False

        Cfg.MAX_Version = "1.0.0.0"
        Cfg.New_Version = ""
        Cfg.Can_Install_Update = True

        ' Each refresh and check timestamp is set 365 days before the moment of the reset, using
        ' local time from Now. A reset run at noon stores noon on the day 365 days earlier, so
        ' these records all look a full year old.
        Cfg.Last_Drug_Refresh = Now.AddDays(-365)
        Cfg.Last_Photo_Refresh = Now.AddDays(-365)
        Cfg.Last_Validate_Patch = Now.AddDays(-365)
        Cfg.Last_Config_Settings = Now.AddDays(-365)
        Cfg.Last_Printer_Used = ""
        Cfg.Last_PharmID_Reset = Now.AddDays(-365)
        Cfg.Last_Installation_Info = Now.AddDays(-365)
        Cfg.Last_MySQL_Info = Now.AddDays(-365)

        Cfg.Man_Int_Main_Synchro = False

        Cfg.Backup_Other_Solution = False
        Cfg.Backup_Folder = "C:\Zentaza_Auto_Backup"
        Cfg.Backup_Time = "20:00:00"
        Cfg.Backup_Userid = "SYSTEM"
        Cfg.Backup_Password = ""
        Cfg.Backup_Corporate = False
        Cfg.Backup_Archive = True
        Cfg.Backup_Check = True
        Cfg.Backup_Frequency = "Every Day"
        Cfg.Backup_Day = "Sunday"
        Cfg.Backup_Copies = 10
        Cfg.Backup_Drug_DB = True
        Cfg.Backup_Pill_Photos = True
        Cfg.Backup_In_Progress = ""
        Cfg.Backup_Alert = ""

        ' The two colour lists are only emptied or created here and get no default entries, so
        ' both start the configuration with a count of zero.
        If Cfg.Pick_to_Light_Colors Is Nothing Then
            Cfg.Pick_to_Light_Colors = New List(Of Non_SQL.PTL_Qty_Color_Struc)
        Else
            Cfg.Pick_to_Light_Colors.Clear
        End If
        If Cfg.Visual_Filler_Aid_Colors Is Nothing Then
            Cfg.Visual_Filler_Aid_Colors = New List(Of Non_SQL.PTL_Qty_Color_Struc)
        Else
            Cfg.Visual_Filler_Aid_Colors.Clear
        End If

        If Cfg.Yuy_Inventory Is Nothing Then
            Cfg.Yuy_Inventory = New List(Of Non_SQL.Talvoria_Inventory_Struc)
        Else
            Cfg.Yuy_Inventory.Clear
        End If

        Cfg.Visual_Filler_Color_Use = "QC"
        Cfg.PTL_Color_Use = "C"
        Cfg.PTL_NDC_Chk = False
        Cfg.Visual_Filler_NDC_Chk = False
        Cfg.PTL_Brightness = 20
        Cfg.Camera_Calibration = Nothing
        ' Camera_Calibration gets a rectangle with X = 10, Y = 10, Width = 100 and Height = 100.
        ' Its right and bottom edges therefore fall at 110.
        Size = New Rectangle(10, 10, 100, 100)
        Cfg.Camera_Calibration = Size
        Cfg.Camera_Resolution = 1
        Cfg.Camera_GUID = ""

        Cfg.PTL_Photo = 0
        Cfg.PTL_Photo_Pack = False
        Cfg.PTL_Sort = "FullName"
        Cfg.PTL_Sort_Order = "A"
        Cfg.Yuy_Sort = "FullName"
        Cfg.Yuy_Sort_Order = "A"
        Cfg.PTL_Filled = 0
        Cfg.Yuy_In_Loc = "\\Blient\Zentaza-In"
        Cfg.Yuy_Ack_Loc = "\\Blient\Zentaza-Ack-Out"

        Cfg.HL7_Service_Active = False
        Cfg.HL7_Socket_Reader_Active = False

        Cfg.Always_Import = False
        Cfg.Abbrev_Always = False
        Cfg.Force_GUID = ""
        Cfg.Force_GUID_Machine_Name = ""
        Cfg.Import_Option = "STD"

        ' The mail account defaults are produced at run time by Cmn_NonSQL.AES_Decrypt instead of
        ' being stored as plain text, so each reset calls that routine.
        Cfg.MAil_Userid = Cmn_NonSQL.AES_Decrypt("OETgXECxepY7TVIqc6YgKRjwMExyCe0Z6L7Yk/neyHQ=")
        Cfg.Mail_password = Cmn_NonSQL.AES_Decrypt("")

        Cfg.Machine_GUID = ""
        Cfg.Static_Machine_GUID = ""
        ' Drug_Forms and Abbreviations always receive brand-new lists instead of being cleared.
        ' Any other holder of the old list objects keeps their previous contents, unlike the lists
        ' handled with Clear above and below.
        Cfg.Drug_Forms = New List(Of Non_SQL.Drug_Forms_Struc)
        Cfg.Abbreviations = New List(Of Non_SQL.Abbreviations_Struc)
        ' The following lists use the same clear-or-create pattern, so existing list objects are
        ' reused and emptied in place.
        If Cfg.Prescribers Is Nothing Then
            Cfg.Prescribers = New List(Of Non_SQL.Prescribers_Struc)
        Else
            Cfg.Prescribers.Clear
        End If
        If Cfg.Facilities Is Nothing Then
            Cfg.Facilities = New List(Of Non_SQL.Facility_Struc)
        Else
            Cfg.Facilities.Clear
        End If
        If Cfg.Color_Sets Is Nothing Then
            Cfg.Color_Sets = New List(Of Non_SQL.Color_Set_Struc)
        Else
            Cfg.Color_Sets.Clear
        End If
        If Cfg.Intake_Times Is Nothing Then
            Cfg.Intake_Times = New List(Of Non_SQL.Int_Times_Struc)
        Else
            Cfg.Intake_Times.Clear
        End If
        If Cfg.Languages Is Nothing Then
            Cfg.Languages = New List(Of Non_SQL.Language_Struc)
        Else
            Cfg.Languages.Clear
        End If

        Cfg.Icon_AM = ""
        Cfg.Icon_PM = ""
        Cfg.Icon_SP = ""
        Cfg.Icon_HS = ""
        Cfg.Icon_PRN = ""
        Cfg.Presc_State_Format = 0
        Cfg.Presc_View_Format = 1
        Cfg.BirthDate_Reset = False
        Cfg.Use_Pill_Photos = False
        Cfg.Use_Pick_to_Light = False
        Cfg.Use_Talvoria = False
        Cfg.Photos_WebCam = True

        Cfg.Report_Defaults_Added = False

        Cfg.Multi_User = ""
        Cfg.Active_Pharmacist = ""
        Cfg.Active_Store = 0
        Cfg.Import_Old_Way = False
        Cfg.Server_Memory = -1

        Cfg.DB_Info = ""
        Cfg.Installation_Info = ""

        Cfg.Alert_Drug_DB = 0
        Cfg.Alert_Pill_Photos = 0

        Cfg.Patches_Info = ""

        ' The VB date literal is month/day/year, giving a fixed date of 1 January 1900 that does
        ' not depend on when the reset runs.
        Cfg.Data_Reminder = #1/1/1900#

        ' Printer_List is replaced with a new empty list. Reset_Printer_Offsets is not used to
        ' seed it here, so the reset configuration has zero printer entries.
        Cfg.Printer_List = New List(Of Non_SQL.Printer_OffSets_Struc)

        Cfg.MySQL_Perf = -1

        ' Assigning the result back, for example Cfg = Reset_Common_Config(Cfg), keeps the
        ' caller's variable in step, because the parameter is passed ByVal.
        Return Cfg
    End Function

    ''' <summary>
    ''' Builds a printer offset record from nothing on every call. It reads no existing record, so
    ''' the caller gets the same defaults each time.
    ''' </summary>
    Public Function Reset_Printer_Offsets() As Non_SQL.Printer_OffSets_Struc
        ' Prn is declared without New and its fields are assigned directly, which relies on
        ' Printer_OffSets_Struc being a value type.
        Dim Prn As Non_SQL.Printer_OffSets_Struc

        Prn.PrinterName = ""
        Prn.Offset_Right = 0
        Prn.Offset_Down = 0
        Prn.Rpt_Offset_Right = 0
        Prn.Rpt_Offset_Down = 0
        Prn.Offset_Right32 = 0
        Prn.Offset_Down32 = 0

        Prn.Add_Color_28 = 0
        Prn.Add_Color_32 = 0
        Prn.Add_White_28 = 0
        Prn.Add_White_32 = 0
        Prn.Add_YB_28 = 0
        Prn.Add_YB_32 = 0

        Prn.Add_Yellow_32 = 0
        Prn.Add_Orange_32 = 0
        Prn.Add_Blue_32 = 0

        ' Both start positions begin at 1 while every offset and added value above begins at 0.
        Prn.StartPos28 = 1
        Prn.Startpos32 = 1
        Prn.Printer_No = 0
        ' Tray selections are kept as strings, not numbers. Every tray field here gets either "1"
        ' or "9".
        Prn.Color_Tray = "1"
        Prn.Prn_Tray = "1"
        Prn.Plain_Tray = "1"
        Prn.Yellow_Blue_Tray = "9"

        Prn.Days_8_White_Tray = "1"
        Prn.Days_8_Blue_Tray = "9"
        Prn.Days_8_Orange_Tray = "9"
        Prn.Days_8_Color_Tray = "1"
        Prn.Days_8_Yellow_Tray = "9"
        Prn.Days_8_YB_Tray = "9"

        Return Prn
    End Function

    ''' <summary>
    ''' Returns Cfg with its reporting defaults set. Unlike Reset_Common_Config, it never clears
    ''' existing lists; each list field receives a new empty list, so lists held elsewhere are left
    ''' untouched.
    ''' </summary>
    Public Function Reset_Report_Config(ByVal Cfg As Non_SQL.Reporting_Config_Struc) As Non_SQL.Reporting_Config_Struc

        ' Every list field in this method is replaced with a new empty list, so header, footer and
        ' field lists all start with zero entries.
        Cfg.Item_List = New List(Of String)
        Cfg.NotFound_Item_List = New List(Of String)
        Cfg.Hdr_2_copies = "Exact Replica of Header"
        Cfg.Med_Formatting = "Default"
        Cfg.MAR_Orientation = "L"
        Cfg.MAR_Small_Font = False
        ' The four intake time labels are plain display strings that combine a clock time and a
        ' name, not parsed time values.
        Cfg.MAR_Morning = "9:00 AM Morning"
        Cfg.MAR_Noon = "12:00 PM Noon"
        Cfg.MAR_Evening = "4:00 PM Evening"
        Cfg.MAR_Bedtime = "8:00 PM BedTime"
        Cfg.MAR_Intake = "DESC"
        Cfg.MAR_Time_Format = 0
        Cfg.MAR_Title = ""
        Cfg.MAR_PRN_Title = ""
        Cfg.MAR_NB_Title = ""
        Cfg.MAR_PRN_Text = ""
        Cfg.MAR_Empty_Section = False
        Cfg.MAR_Invalid_form = False
        Cfg.MAR_NIBP_DF = True
        Cfg.MAR_NIBP_HOLD = True
        Cfg.MAR_NIBP_NOP = True
        Cfg.MAR_NIBP_PROFILE = True
        Cfg.MAR_NIBP_TRT = True
        Cfg.MAR_0_Refills = False
        Cfg.MAR_On_Hold = False
        Cfg.MAR_Expired = False
        Cfg.MAR_Treatments = False
        Cfg.MAR_Profile = False
        Cfg.MAR_No_PRN = False
        Cfg.MAR_Facility = True
        Cfg.MAR_Address = True
        Cfg.MAR_Birth = False
        Cfg.MAR_NDC = False
        Cfg.MAR_Expiry = False
        Cfg.MAR_Gender = False
        Cfg.MAR_Comments = False
        Cfg.MAR_Text_Unused = "X"
        Cfg.MAR_No_Used = 0
        Cfg.MAR_Doctor = False
        Cfg.MAR_Prescriber = False
        Cfg.MAR_Start_End_Dates = False
        Cfg.MAR_Drug_Desc = False

        Cfg.MAR_PRN_Separate_Page = False

        Cfg.MAR_Med_Grouping = False
        Cfg.MAR_Split_Packaging = False
        Cfg.MAR_Non_Blister_ALL_Separate = False
        Cfg.MAR_Non_Blister_Each_Separate = False
        ' Of the non-blister layout flags, only Together starts True, so by default non-blister
        ' items are not split onto separate pages.
        Cfg.MAR_Non_Blister_Together = True
        Cfg.MAR_Non_Blister_Apply_PRN = False
        Cfg.MAR_EACH_PRN_Separate_Page = False
        Cfg.MAR_PRN_With_Others = True
        Cfg.MAR_Instr_ASIS = False
        Cfg.MAR_Pharm_Address = False

        Cfg.MAR_Side_Effects = False
        Cfg.MAR_Refills = False
        Cfg.MAR_Split_Month = False
        Cfg.MAR_Caution = False
        Cfg.MAR_Desc_No_Meds = False
        Cfg.MAR_Brand = False
        Cfg.MAR_Ctrl_Subst = 0
        Cfg.MAR_CSA_Color = "Yellow"
        Cfg.MAR_CSA_Text = ""
        Cfg.MAR_CSA_EVERY_TIME = False
        Cfg.MAR_Med_Qty = False
        Cfg.MAR_Photo = False
        Cfg.MAR_Logo = True
        Cfg.MAR_Automatic = False
        Cfg.MAR_Date_Block_Repeat = False
        Cfg.MAR_RxNumber = True
        Cfg.MAR_Main_Ind = False

        Cfg.MAR_Sort_Seq = 0

        Cfg.MAR_Med_Photos = False
        Cfg.MAR_Reduce_Color = False
        Cfg.MAR_Allergy_Section = False
        Cfg.MAR_Top_1_Image = ""
        Cfg.MAR_Top = New List(Of String)

        ' Header and footer fonts use one packed string whose parts are separated by "##". The
        ' same value is given to every font field set in this method.
        Cfg.MAR_Top_Font = "Arial Narrow##10##0"
        Cfg.MAR_Top_2_Image = ""
        Cfg.MAR_Top_2 = New List(Of String)
        Cfg.MAR_Top_Font = "Arial Narrow##10##0"
        Cfg.MAR_Top2_Font = "Arial Narrow##10##0"
        Cfg.MAR_Sig_Image = ""
        Cfg.MAR_Sig = New List(Of String)
        Cfg.MAR_Sig_Font = "Arial Narrow##10##0"
        Cfg.MAR_Allerg_1 = ""
        Cfg.MAR_Allerg_2 = ""
        Cfg.MAR_Allerg_3 = ""
        Cfg.MAR_Bot_1_Image = ""
        Cfg.MAR_Bot = New List(Of String)
        Cfg.MAR_Bot_Font = "Arial Narrow##10##0"
        Cfg.MAR_Final_Image = ""
        Cfg.MAR_Final_Text1 = ""
        Cfg.MAR_Final_Text2 = ""
        Cfg.MAR_Final_Text3 = ""
        Cfg.MAR_Final_Cnt1 = 0
        Cfg.MAR_Final_Cnt2 = 0
        Cfg.MAR_Final_cnt3 = 0
        Cfg.MAR_Final_Next_Page = False
        Cfg.MAR_Final_PRN_Only = True
        ' The final block starts with a fixed image height of 200 and all four sequence values set
        ' to 1.
        Cfg.MAR_Final_ImageHeight = 200
        Cfg.MAR_Seq_Meds = 1
        Cfg.MAR_Seq_Oth = 1
        Cfg.MAR_Seq_PRN = 1
        Cfg.MAR_Seq_Trt = 1
        Cfg.POS_Automatic = False
        Cfg.MVR_Automatic = False
        Cfg.MDC_Automatic = False
        Cfg.MDC_Patient_Adress = False
        Cfg.MDC_Split_Patient = False
        ' MDC_Fields and RxList_Fields start as empty lists of Report_Fields_Struc, so neither
        ' report has any configured columns after a reset.
        Cfg.MDC_Fields = New List(Of Non_SQL.Report_Fields_Struc)
        Cfg.MFR_All_Meds = True
        Cfg.MFR_Treatment = False
        Cfg.MFR_Sections = 2
        Cfg.CtrlDrug_All_Meds = False
        Cfg.CtrlDrug_Treatment = False
        Cfg.CtrlDrug_Automatic = False
        Cfg.CtrlDrug_CSA_Level = 4
        Cfg.CtrlDrug_Box_Height = 16
        Cfg.CtrlDrug_Nb_Boxes = 75
        Cfg.CSM_All_Meds = False
        Cfg.CSM_Automatic = False
        Cfg.CSM_Treatment = False
        Cfg.RxList_Automatic = False
        Cfg.RXList_Pharm_Adr = True
        Cfg.RXList_Patient_Adr = False
        Cfg.RXList_Birth = True
        Cfg.RXList_Gender = True
        Cfg.RxList_Rxno = False
        Cfg.RxList_Orig_RxDate = False
        Cfg.RxList_Mfg = False
        Cfg.RxList_Rxno_Font = "Arial Narrow##10##0"
        Cfg.RXList_Patient_ID = True
        Cfg.RXList_Main_Ind = True
        Cfg.RXList_All_Meds = False
        Cfg.RXList_NDC = False
        Cfg.RXList_Batch_Expiry = False
        Cfg.RXList_Treatments = False
        Cfg.RXList_Totals = False
        Cfg.RXList_Grouping = False
        Cfg.RXList_Logo = True
        Cfg.RXList_Facility = True
        Cfg.RXList_Location = False
        Cfg.RXList_Comments = False
        Cfg.RXList_Patient_Photo = False
        Cfg.RXList_Allergies = True
        Cfg.RxList_Fields = New List(Of Non_SQL.Report_Fields_Struc)
        Cfg.Profile_Automatic = False
        Cfg.Profile_All_Meds = False
        Cfg.Profile_Signoff = False
        Cfg.Profile_Facility = False
        Cfg.Profile_Totals = True
        Cfg.Profile_Grouping = False

        Cfg.Profile_Med_Photos = False
        Cfg.Profile_Logo = True
        Cfg.Profile_Patient_Photo = False

        Cfg.HDR2_Automatic = False
        'HDR2 settings are stored in HDR2_TOp and HDR2_BOT
        Cfg.MOR_ALL_Meds = False
        Cfg.MOR_NIBP_DF = True
        Cfg.MOR_NIBP_HOLD = True
        Cfg.MOR_NIBP_NOP = True
        Cfg.MOR_NIBP_PROFILE = True
        Cfg.MOR_NIBP_TRT = True
        Cfg.MOR_Prescriber = False
        Cfg.MOR_Start_End_Dates = False
        Cfg.MOR_Drug_Desc = True
        Cfg.MOR_Instr_ASIS = False
        Cfg.MOR_Side_Effects = False
        Cfg.MOR_Caution = False

        Cfg.MOR_Clock = True
        Cfg.MOR_Date_Block_Outside = False    'Displauy by PatIent and Date
        Cfg.MOR_PRN_Date_Block = True
        Cfg.MOR_X_Date_Block = False
        Cfg.MOR_Med_Date_Block_Qty = 0
        Cfg.MOR_Block_Size = 20
        Cfg.MOR_Int_Time_Date_Block_Qty = 1
        Cfg.MOR_Split_By_Time = False

        Cfg.MOR_RxNumber = True
        Cfg.MOR_Initials = "Always Print Initials Lines"
        Cfg.MOR_No_PRN = "False"
        Cfg.MOR_Med_Photos = False
        Cfg.MOR_Photo = False
        Cfg.MOR_Logo = False
        Cfg.MOR_Facility = True
        Cfg.MOR_Doctor = True
        Cfg.MOR_Pharm_Address = False
        Cfg.MOR_Birth = False
        Cfg.MOR_Comments = False

        'New Header/Footer work
        Cfg.MOR_Top_1_Image = ""
        Cfg.MOR_Top = New List(Of String)
        Cfg.MOR_Top_Font = "Arial Narrow##10##0"

        Cfg.MOR_Top_2_Image = ""
        Cfg.MOR_Top_2 = New List(Of String)
        Cfg.MOR_Top_Font = "Arial Narrow##10##0"
        Cfg.MOR_Top2_Font = "Arial Narrow##10##0"
        Cfg.MOR_Sig_Image = ""
        Cfg.MOR_Sig = New List(Of String)
        Cfg.MOR_Sig_Font = "Arial Narrow##10##0"
        Cfg.MOR_Allergy_Section = False
        Cfg.MOR_Allerg_1 = ""
        Cfg.MOR_Allerg_2 = ""
        Cfg.MOR_Allerg_3 = ""
        Cfg.MOR_Bot_1_Image = ""
        Cfg.MOR_Bot = New List(Of String)
        Cfg.MOR_Bot_Font = "Arial Narrow##10##0"
        Cfg.MOR_Final_Image = ""
        Cfg.MOR_Final_Text1 = ""
        Cfg.MOR_Final_Text2 = ""
        Cfg.MOR_Final_Text3 = ""
        Cfg.MOR_Final_Cnt1 = 0
        Cfg.MOR_Final_Cnt2 = 0
        Cfg.MOR_Final_cnt3 = 0
        Cfg.MOR_Final_Next_Page = False
        Cfg.MOR_Final_PRN_Only = True
        Cfg.MOR_Final_ImageHeight = 200

        Cfg.MOR_Orientation = "L"
        Cfg.MOR_Small_Font = False
        ' The MOR time labels use the same text as the MAR labels, so both charts start with
        ' identical intake headings.
        Cfg.MOR_Morning = "9:00 AM Morning"
        Cfg.MOR_Noon = "12:00 PM Noon"
        Cfg.MOR_Evening = "4:00 PM Evening"
        Cfg.MOR_Bedtime = "8:00 PM BedTime"
        Cfg.MOR_Intake = "DESC"
        Cfg.MOR_Time_Format = 0
        Cfg.MOR_Title = ""
        Cfg.MOR_PRN_Title = ""
        Cfg.MOR_NB_Title = ""
        Cfg.MOR_PRN_Text = ""

        Cfg.MOR_ALL_Meds = False
        Cfg.MOR_No_PRN = False
        Cfg.MOR_Facility = True
        Cfg.MOR_Address = True
        Cfg.MOR_NDC = False
        Cfg.MOR_Expiry = False
        Cfg.MOR_Gender = False
        Cfg.MOR_Text_Unused = "X"

        Cfg.MOR_PRN_Separate_Page = False
        Cfg.MOR_Med_Grouping = False
        Cfg.MOR_Split_Packaging = False

        'Order is important, first true, ignore the others
        Cfg.MOR_Non_Blister_ALL_Separate = False
        Cfg.MOR_Non_Blister_Each_Separate = False
        Cfg.MOR_Non_Blister_Apply_PRN = False
        Cfg.MOR_PRN_Each_Separate_Page = False

        Cfg.MOR_Ctrl_Subst = 0
        Cfg.MOR_CSA_Color = "Yellow"
        Cfg.MOR_Med_Qty = False
        Cfg.MOR_Automatic = False
        Cfg.MOR_Main_Ind = False
        Cfg.MOR_Sort_Seq = 0

        Cfg.POS_Address = True
        Cfg.POS_ALL_Meds = False
        Cfg.POS_Birth = False
        Cfg.POS_Facility = False

        Cfg.POS_Main_Ind = False
        Cfg.POS_Batch_Exp = False
        Cfg.POS_Fill_Date = False
        Cfg.POS_Gender = False
        Cfg.POS_Photo = False
        Cfg.POS_Logo = False
        Cfg.POS_Refills = False
        Cfg.POS_Split_By_PResc = False
        Cfg.POS_Title = ""
        Cfg.POS_Qty = "NO"
        Cfg.POS_Instr_ASIS = False
        Cfg.POS_NDC = False

        Cfg.POS_RxType = True
        Cfg.POS_Side_Effects = False
        Cfg.POS_Allergies = False
        Cfg.POS_Start_End_Dates = False
        Cfg.POS_Med_Photos = False
        Cfg.POS_Sort = 0

        Cfg.POS_Top_1_Image = ""
        Cfg.POS_Top = New List(Of String)
        Cfg.POS_Bot_Image = ""
        Cfg.POS_Bot = New List(Of String)
        Cfg.POS_Top_Font = "Arial Narrow##10##0"
        Cfg.POS_Bot_Font = "Arial Narrow##10##0"

        'POC Patient Orientation Chart
        Cfg.POC_Automatic = False
        Cfg.POC_ALL_Meds = False
        Cfg.POC_Sort = 0
        Cfg.POC_Split_By_PResc = False
        Cfg.POC_Title = ""
        Cfg.POC_Top_Image = ""
        Cfg.POC_Address = True
        Cfg.POC_Allergies = False
        Cfg.POC_Birth = False
        Cfg.POC_Facility = False
        Cfg.POC_Fill_Date = False
        Cfg.POC_Gender = False
        Cfg.POC_Photo = False
        Cfg.POC_Top = New List(Of String)
        Cfg.POC_Bot_Image = ""
        Cfg.POC_Bot = New List(Of String)
        Cfg.POC_Top_Font = "Arial Narrow##10##0"
        Cfg.POC_Bot_Font = "Arial Narrow##10##0"

        'MVR Multi-Vitamin Report
        Cfg.MVR_All_Meds = False
        Cfg.MVR_Split_PAtient = False
        Cfg.MVR_Med_Sort = 0
        Cfg.MVR_BOT = New List(Of String)
        Cfg.MVR_TOP = New List(Of String)
        Cfg.MVR_Top_Font = "Arial Narrow##10##0"
        Cfg.MVR_Bot_Font = "Arial Narrow##10##0"
        Cfg.MVR_Top_Image = ""
        Cfg.MVR_Bot_Image = ""

        'MDC Meds by Date Chart
        Cfg.MDC_TOP = New List(Of String)
        Cfg.MDC_BOT = New List(Of String)
        Cfg.MDC_Top_Font = "Arial Narrow##10##0"
        Cfg.MDC_Bot_Font = "Arial Narrow##10##0"
        Cfg.MDC_Top_Image = ""
        Cfg.MDC_Bot_Image = ""

        Cfg.Profile_TOP = New List(Of String)
        Cfg.Profile_BOT = New List(Of String)

        Cfg.Profile_Top_Font = "Arial Narrow##10##0"
        Cfg.Profile_Bot_Font = "Arial Narrow##10##0"
        Cfg.Profile_Top_Image = ""
        Cfg.Profile_Bot_Image = ""

        Cfg.PRN_Sheet_Automatic = False
        Cfg.PRN_Med_Sheet_TOP = New List(Of String)
        Cfg.PRN_Med_Sheet_BOT = New List(Of String)
        ' The PRN medication sheet starts with an empty column list, like the field lists of the
        ' other reports.
        Cfg.PRN_Med_Sheet_Columns = New List(Of Non_SQL.PRN_Med_Sheet_Struc)
        Cfg.PRN_Med_Sheet_Top_Font = "Arial Narrow##10##0"
        Cfg.PRN_Med_Sheet_Bot_Font = "Arial Narrow##10##0"
        Cfg.PRN_Med_Sheet_Top_Image = ""
        Cfg.PRN_Med_Sheet_Bot_Image = ""
        Cfg.PRN_Med_Sheet_ALL_Meds = False

        Cfg.Rxlist_TOP = New List(Of String)
        Cfg.Rxlist_BOT = New List(Of String)

        Cfg.RXlist_Top_Font = "Arial Narrow##10##0"
        Cfg.Rxlist_Bot_Font = "Arial Narrow##10##0"
        Cfg.Rxlist_Top_Image = ""
        Cfg.Rxlist_Bot_Image = ""

        Cfg.RXList_Med_Sort = 0

        Cfg.SCR_CA1_Automatic = False

        Cfg.HDR2_Top = New List(Of String)
        Cfg.HDR2_Bot = New List(Of String)
        Cfg.HDR2_Top_Font = "Arial Narrow##10##0"
        Cfg.HDR2_Bot_Font = "Arial Narrow##10##0"
        Cfg.HDR2_Top_1_Image = ""
        Cfg.HDR2_Bot_Image = ""
        Cfg.HDR2_Top_Repeat = "S"       'Same only
        Cfg.HDR2_Bot_Repeat = "S"       'Same only

        'SNList Serial Number Listing
        Cfg.SN_List_Automatic = False
        Cfg.SNList_Presc = False
        Cfg.SNList_Date_Filled = False
        Cfg.SNList_Pack_Expiry = False

        ' The QOH defaults turn on the address, facility, logo, pharmacy address and Rx number,
        ' and leave the other QOH options off with a sort sequence of 0.
        Cfg.QOH_Address = True
        Cfg.QOH_Birth = False

        Cfg.QOH_Bot = New List(Of String)
        Cfg.QOH_Top = New List(Of String)

        Cfg.QOH_Bot_Font = "Arial Narrow##10##0"
        Cfg.QOH_Top_Font = "Arial Narrow##10##0"

        Cfg.QOH_Bot_1_Image = ""
        Cfg.QOH_Top_1_Image = ""
        Cfg.QOH_Comments = False

        Cfg.QOH_Presc = False
        Cfg.QOH_Ctrl_Subst = 0
        Cfg.QOH_CSA_Color = "Yellow"
        Cfg.QOH_Drug_Desc = False
        Cfg.QOH_Facility = True
        Cfg.QOH_Gender = False
        Cfg.QOH_Logo = True
        Cfg.QOH_Med_Photos = False
        Cfg.QOH_NDC = False
        Cfg.QOH_Pharm_Address = True
        Cfg.QOH_Photo = False

        Cfg.QOH_RxNumber = True
        Cfg.QOH_Title = ""
        Cfg.QOH_Sort_Sequence = 0
        Cfg.QOH_Med_Grouping = False
        Cfg.QOH_Split_Month = False
        Cfg.QOH_Split_Packaging = False
        ' Assigning the result back to the caller's variable keeps it in step, as with
        ' Reset_Common_Config, because Cfg is passed ByVal.
        Return Cfg
    End Function

End Class
