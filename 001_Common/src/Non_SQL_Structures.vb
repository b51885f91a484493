' Declares plain data records for medications, patients, key and configuration settings, printer
' offsets, pharmacy details, import results and print layout items. All are public-field
' structures with no methods, so nothing here checks or converts their contents. Being value
' types, they are copied on assignment, but their List fields copy only the reference, so two
' copies share one list. A structure declared without New starts with Nothing strings and lists,
' zero numbers, False flags and DateTime.MinValue dates. Two private Terminal Services interop
' types sit alongside them.
Imports System.Runtime.InteropServices

Partial Public Class Non_SQL

    ''' <summary>
    ''' Nearly every field is a String, including timestamps, start, end and expiry dates, refills
    ''' and quantities, so values keep the text they were read with. Only MI_Medno, MI_IDNo and
    ''' Qty_PRN are Integer, and any date or number parsing is left to the reader.
    ''' </summary>
    Public Structure Detail_Meds_Struc
        Public CALL_TSTMP As String
        Public DRUG_NAME As String
        Public DRUG_DESC As String
        Public PRESC_NAME As String
        Public RX_NO As String
        Public NDC_NO As String
        Public DRUG_FORM As String
        Public INSTRUCT As String
        Public REFILLS As String
        Public DRUG_MFG As String
        Public BRAND As String
        Public GENERIC As String
        Public BATCH As String
        Public EXPIRY As String
        Public SIDE_EFF As String
        Public IMPRINT As String
        Public AM_RCV As String
        Public PM_RCV As String
        Public SP_RCV As String
        Public HS_RCV As String
        Public MAIN_IND As String
        Public CSA_SCHED As String
        Public RX_Start As String
        Public RX_End As String
        Public Hold_Date As String
        Public Profile_Only As String
        Public Treatment As String
        Public AM_HOA As String
        Public PM_HOA As String
        Public SP_HOA As String
        Public HS_HOA As String
        Public MI_Medno As Integer
        Public MI_IDNo As Integer
        Public Intake_Code As String
        Public CAUTION As String
        Public Lng_Instr As String
        Public Custom1 As String
        Public Custom2 As String
        Public Custom3 As String
        ''' <summary>
        ''' Guid is kept as a string rather than System.Guid, so its format is whatever text was
        ''' stored.
        ''' </summary>
        Public Guid As String
        Public HD_Group As String
        Public Med_Grouping As String
        Public Custom_Intake_Time As String
        Public Orig_Rx_Date As String
        Public Qty_PRN As Integer
        Public SIGNo As String
        Public Rx_Qty As String
        Public Presc_FN As String
        Public Presc_LN As String
        Public Presc_MI As String
        Public Presc_Address_1 As String
        Public Presc_Address_2 As String
        Public Presc_City As String
        Public Presc_State As String
        Public Presc_Zip As String
        Public Presc_Phone As String
        Public Presc_ID As String
        Public Presc_Fax As String
        Public Presc_eMail As String
    End Structure

    ''' <summary>
    ''' Dates here are DateTime rather than text, so an unset Start_Date, Acquired_Date or
    ''' acceptance time reads as DateTime.MinValue. An unset Status is the null character rather
    ''' than a letter, and checks for a missing value must test for those defaults.
    ''' </summary>
    Public Structure Zentaza_Key
        Public WorkStation As String
        Public Location As String
        Public Start_Date As DateTime
        Public Duration As Integer
        Public Status As Char
        Public Msg As String
        Public Mail As String
        Public Key As String
        Public Fonctions As String
        Public Support_Type As String
        Public About_To_Expire As Boolean
        Public Acquired_Date As DateTime
        Public EULA_Accepted As Boolean
        Public EULA_Accepted_By As String
        Public EULA_Accepted_Time As DateTime
        Public EULA_Accepted_WSName As String
        Public EULA_Free_Time As Integer
        Public BAA_Accepted As Boolean
        Public BAA_Accepted_By As String
        Public BAA_Accepted_Time As DateTime
        Public BAA_Accepted_WSName As String
    End Structure

    ''' <summary>
    ''' FirstDay and Fill_Date each exist both as a DateTime and as text; nothing in the structure
    ''' keeps a pair in step, so code that sets one form must set the other.
    ''' </summary>
    Public Structure F_Line_Struc
        Public FileNo As String
        Public LastName As String
        Public FirstName As String
        Public BirthName As String
        Public BirthDate As String
        Public Adr1 As String
        Public Adr2 As String
        Public City As String
        Public State As String
        Public Zip As String
        Public Phone As String
        Public FirstDay As DateTime
        Public FirstDay_Text As String
        Public Fill_Date As DateTime
        Public Fill_Date_Text As String
        Public NbDays As Integer
        Public Language As String
        Public Location As String
        Public Facility As String
        Public Allergies As String
        Public Diagnosis As String
        Public Other As String
        Public Comments As String
        Public Gender As String
        Public Patient_Doctor As String
        Public Patient_Dr_ID As Integer
        Public Custom_Intake_Times As String
        Public Custom_Print_Set As String
        Public Specific_Config As String
        Public AM_Receive_Time As String
        Public PM_Receive_Time As String
        Public SP_Receive_Time As String
        Public HS_Receive_Time As String
        Public Skip_First_Intakes As Integer
        Public Add_Skip_Dose_End_Of_Cylce As Boolean
        Public MI_IDNO As Integer
        Public Guid As String
        Public Daycare_Pkg As String
        Public Split_Pack_No As String
        Public Deep_Blister As Boolean
    End Structure

    ''' <summary>
    ''' Port is a String, so it has to be converted before use as a socket port, and an unset one is
    ''' Nothing, not 0.
    ''' </summary>
    Public Structure HL7_Facility_Struc
        Public Facility_Index As Integer
        Public Facility_Id As String
        Public Server As String
        Public Port As String
        Public Active As Boolean
        Public All_Meds As String
    End Structure

    ''' <summary>
    ''' Each slot is a full DateTime, so comparing only the time of day needs TimeOfDay, or the date
    ''' part takes part in the comparison.
    ''' </summary>
    Public Structure HOA_Times
        Public Morning_Time As DateTime
        Public Noon_Time As DateTime
        Public Evening_Time As DateTime
        Public Bedtime_Time As DateTime
    End Structure

    ''' <summary>
    ''' Infos is Nothing until a list is assigned, so it must be created with New before items are
    ''' added. Copying the structure copies only the list reference, so changes through either copy
    ''' show in both.
    ''' </summary>
    Public Structure Hist_Page_List_Struc
        Public Infos As List(Of Non_SQL.Hist_Printout_Struc)
        Public Section_Height As Integer
        Public Patient_Name As String
        Public Orig_Type As String
        Public Orig_Paper As String
        Public Orig_F_Line As String
    End Structure

    ''' <summary>
    ''' Positions and sizes are Single, so items can sit at fractional coordinates. Loc_X2 and
    ''' Loc_Y2 give a second point beside Loc_X and Loc_Y, and the style, colour, orientation and
    ''' alignment stay text for the reader to convert.
    ''' </summary>
    Public Structure Hist_Printout_Struc
        Public Print_Type As String
        Public FontName As String
        Public FontSize As Single
        Public FontStyle As String
        Public Loc_X As Single
        Public Loc_Y As Single
        Public Loc_X2 As Single
        Public Loc_Y2 As Single
        Public Text As String
        Public Width As Single
        Public Height As Single
        Public Orientation As String
        Public Couleur As String
        Public Alignment As String
    End Structure

    ''' <summary>
    ''' Success, the two counts and Warning_Msg describe the outcome, while IDNOS and Facility start
    ''' as Nothing and need New lists before items are added.
    ''' </summary>
    Public Structure Import_Return_Struc
        Public Success As Boolean
        Public Meds_Affected As Integer
        Public Patients_Affected As Integer
        Public Warning_Msg As String
        Public IDNOS As List(Of Integer)
        Public Facility As List(Of String)
    End Structure

    Public Structure Language_Info_Struc
        Public Abbrev As String
        Public Full As String
        Public Culture As String
    End Structure

    ''' <summary>
    ''' Handlers must take a single Integer progress value; the delegate returns nothing, so
    ''' progress flows one way to the handler.
    ''' </summary>
    Public Delegate Sub MAchineGuid_ProgressEventHandler(Progress As Integer)

    Public Structure MDC_Gen_Struc
        Public File As String
        Public Fline As String
        Public Label_Type As String
    End Structure

    ''' <summary>
    ''' Holds the three MDC_Gen_Struc fields with Facility added, yet it is a separate type, so the
    ''' two cannot be assigned to each other.
    ''' </summary>
    Public Structure MVR_Gen_Struc
        Public File As String
        Public Fline As String
        Public Facility As String
        Public Label_Type As String
    End Structure

    ''' <summary>
    ''' The three grid lists are references shared by copies, while Size and Point are value types
    ''' copied with the structure. The Boolean MI_PRTSEL flags default to False, so every printout
    ''' starts unselected. Sort fields and their Sort_Order partners are text, and font sizes are
    ''' whole numbers.
    ''' </summary>
    Public Structure Manual_Cfg_Struc
        Public Man_Int_Main As List(Of Non_SQL.GridView_Struc)
        Public Man_Int_Meds As List(Of Non_SQL.GridView_Struc)
        Public Man_Int_Prt_Sel As List(Of Non_SQL.GridView_Struc)
        Public MI_PRTSEL_MAR As Boolean
        Public MI_PRTSEL_POS As Boolean
        Public MI_PRTSEL_MOR As Boolean
        Public MI_PRTSEL_POC As Boolean
        Public MI_PRTSEL_MDC As Boolean
        Public MI_PRTSEL_MVR As Boolean
        Public MI_PRTSEL_RxList As Boolean
        Public MI_PRTSEL_Profile As Boolean
        Public MI_PRTSEL_Prn_Sheet As Boolean
        Public MI_PRTSEL_MFR As Boolean
        Public MI_PRTSEL_Ctrl_Drug As Boolean
        Public Man_Int_Patient_Sort As String
        Public Man_Int_Med_Sort As String
        Public Man_Int_Med_Grid_Sort As String
        Public Man_Int_Print_Sort As String
        Public Man_Int_Patient_Sort_Order As String
        Public Man_Int_Med_Sort_Order As String
        Public Man_Int_Print_Sort_Order As String
        Public Manual_Int_Log As Boolean
        Public PatientInfo_Size As Size
        Public PatientInfo_Loc As Point
        Public Main_Size As Size
        Public Main_Loc As Point
        Public Main_Font_Size As Integer
        Public Med_Grid_Font_Size As Integer
        Public Med_Status As Integer
        Public Med_No As Boolean
        Public Show_Active_Only As Boolean
        Public Show_Only_Zentaza_Meds As Boolean
    End Structure

    Public Structure Med_Grouping_Struc
        Public SPC_Process As String
        Public Int_Times As String
        Public Config As String
    End Structure

    ''' <summary>
    ''' Versions, folder, address and credentials are all text, and Stats_Check_Timer is the only
    ''' numeric field; the six performance and debug switches default to False.
    ''' </summary>
    Public Structure Monitor_Config_Struc
        Public Std_Version As String
        Public CS_Version As String
        Public EMAR_Std_Version As String
        Public eMAR_CS_Version As String
        Public Mail_Folder As String
        Public Credentials_Userid As String
        Public Credentials_Password As String
        Public Stats_Check_Timer As Integer
        Public Local_Web_Adress As String
        Public Support_Userids As String
        Public Stats_Collect As String
        Public License_Performance As Boolean
        Public Stats_Performance As Boolean
        Public eMAR_Performance As Boolean
        Public Stats_Debug As Boolean
        Public License_Debug As Boolean
        Public eMAR_Debug As Boolean
    End Structure

    ''' <summary>
    ''' Active, OTC and Valid_Search default to False and Photo_ID to 0, so an unfilled record has
    ''' Active False and no photo number; Last_updt stays text.
    ''' </summary>
    Public Structure NDCData_Struc
        Public NDC_No As String
        Public Name As String
        Public Form As String
        Public Desc As String
        Public Batch As String
        Public Expiry As String
        Public Side_Effects As String
        Public Caution_Stmt As String
        Public Mfg As String
        Public Brand As String
        Public Generic As String
        Public SPC_Process As String
        Public Source As String
        Public Imprint As String
        Public CSA_Schedule As String
        Public HD_Group As String
        Public OTC As Boolean
        Public Custom1 As String
        Public Custom2 As String
        Public Custom3 As String
        Public Active As Boolean
        Public Verified_Status As String
        Public Manual_Status As String
        Public Last_updt As String
        Public Retrieved_NDC As String
        Public Photo_ID As Integer
        Public Valid_Search As Boolean
    End Structure

    ''' <summary>
    ''' This enum and NameStyle below use explicit Integer values, so a saved number maps to the
    ''' same member even if the members are reordered.
    ''' </summary>
    Public Enum NameOrder As Integer
        FirstLast = 0
        LastFirst = 1
    End Enum

    Public Enum NameStyle As Integer
        Standard = 0
        FirstInitial = 1
        LastInitial = 2
    End Enum

    Public Structure PRN_Med_Sheet_Struc
        Public Field_Name As String
        Public Field_Width As Integer
        Public Seq As Integer
    End Structure

    ''' <summary>
    ''' Qty is Single, so fractional quantities such as 0.5 can be stored.
    ''' </summary>
    Public Structure PTL_Qty_Color_Struc
        Public Color As String
        Public Qty As Single
    End Structure

    ''' <summary>
    ''' Identity and date fields are text, including Date_Debut, Date_Fin and Expiry, while IDNO,
    ''' the five Color fields and Nb_Cells are Integer.
    ''' </summary>
    Public Structure Pack_Data_Struc
        Public PACK_LTC As String
        Public PACK_GUID As String
        Public Repack_GUID As String
        Public PACK_ID As String
        Public IDNO As Integer
        Public LastName As String
        Public Firstname As String
        Public BirthDate As String
        Public Location As String
        Public Date_Debut As String
        Public Date_Fin As String
        Public Print_Type As String
        Public Expiry As String
        Public Status As String
        Public Print_Info As String
        Public Color_AM As Integer
        Public Color_PM As Integer
        Public Color_SP As Integer
        Public Color_HS As Integer
        Public Color_PRN As Integer
        Public Call_Tstmp As String
        Public Nb_Cells As Integer
    End Structure

    Public Structure Pharmacist_Struc
        Public Pharmacist_No As Integer
        Public Pharmacist As String
    End Structure

    ''' <summary>
    ''' Pharm_State is text while Pharm_State_Print is an Integer; Item_list and the Pharmacist list
    ''' start as Nothing and are shared by reference between copies.
    ''' </summary>
    Public Structure Pharmacy_Struc
        Public Pharm_Name As String
        Public Pharm_Adr1 As String
        Public Pharm_Adr2 As String
        Public Pharm_City As String
        Public Pharm_State As String
        Public Pharm_State_Print As Integer
        Public Pharm_Zip As String
        Public Pharm_Phone As String
        Public Pharm_Fax As String
        Public Pharm_eMail As String
        Public Pharm_DEA As String
        Public Pharm_NPI As String
        Public Pharm_No As Integer
        Public Item_list As List(Of String)
        Public Pharmacist As List(Of Non_SQL.Pharmacist_Struc)
    End Structure

    ''' <summary>
    ''' Fields is Nothing until created, so an empty list and an unset one are two different states
    ''' to check for.
    ''' </summary>
    Public Structure Primary_Key_Struc
        Public DB_Name As String
        Public Tb_Name As String
        Public Fields As List(Of String)
    End Structure

    ''' <summary>
    ''' All offsets and add values are Integer and default to 0, so an unset printer gets no shift;
    ''' the tray fields are text and Nothing when unset.
    ''' </summary>
    Public Structure Printer_OffSets_Struc
        Public PrinterName As String
        Public Offset_Right As Integer
        Public Offset_Down As Integer
        Public Offset_Right32 As Integer
        Public Offset_Down32 As Integer
        Public Rpt_Offset_Down As Integer
        Public Rpt_Offset_Right As Integer
        Public Startpos32 As Integer
        Public StartPos28 As Integer
        Public Add_Color_28 As Integer
        Public Add_White_28 As Integer
        Public Add_Color_32 As Integer
        Public Add_White_32 As Integer
        Public Add_YB_28 As Integer
        Public Add_YB_32 As Integer
        Public Add_Orange_32 As Integer
        Public Add_Blue_32 As Integer
        Public Add_Yellow_32 As Integer
        Public Printer_No As Integer
        Public Color_Tray As String
        Public Yellow_Blue_Tray As String
        Public Days_8_White_Tray As String
        Public Days_8_Yellow_Tray As String
        Public Days_8_Orange_Tray As String
        Public Days_8_Blue_Tray As String
        Public Days_8_Color_Tray As String
        Public Days_8_YB_Tray As String
        Public Prn_Tray As String
        Public Plain_Tray As String
    End Structure

    ''' <summary>
    ''' Values are explicit and run 0 to 6 without gaps, so stepping an Integer from FullDetail to
    ''' Minimal visits every member once.
    ''' </summary>
    Public Enum ReductionLevel As Integer
        FullDetail = 0
        MiddleAsInitialsWithTitle = 1
        FullMiddleNoTitles = 2
        MiddleAsInitials = 3
        NoMiddleInitials = 4
        FirstLastOnly = 5
        Minimal = 6
    End Enum

    Public Structure Report_Fields_Struc
        Public Field_Name As String
        Public Field_Width As Integer
        Public Field_Font As String
        Public Font_Size As Integer
        Public Font_Style As String
    End Structure

    Public Structure RxNav_NDCData_Struc
        Public NDC_No As String
        Public Name As String
        Public Form As String
        Public Shape As String
        Public Color As String
        Public Desc As String
        Public Mfg As String
        Public Brand As String
        Public Imprint As String
        Public Generic As String
        Public CSA_Schedule As String
        Public photo_id As Integer
    End Structure

    Public Structure SIGS_Struc
        Public SIG As String
        Public SIG_No As Integer
        Public Texte As String
    End Structure

    ''' <summary>
    ''' Holds three SQL statements and a one-character Local_Or_Server flag; an unset Char is the
    ''' null character, so it matches no letter a caller might test.
    ''' </summary>
    Public Structure Save_Config_Struc
        Public Upd_Stmt As String
        Public Insert_Stmt As String
        Public Del_Stmt As String
        Public Local_Or_Server As Char
        Public ITEM As String
    End Structure

    Public Structure Visibility_Struc
        Public Form As String
        Public Field As String
    End Structure

    ''' <summary>
    ''' A VB structure lays out sequentially by default, and SizeConst 20 makes Address marshal as a
    ''' fixed 20-byte inline block after AddressFamily rather than as a pointer.
    ''' </summary>
    Private Structure WTS_CLIENT_ADDRESS
        Public AddressFamily As Integer
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=20)>
        Public Address As Byte()
    End Structure

    ''' <summary>
    ''' Values are set explicitly in Windows numbering, which is why WTSWinStationName can appear
    ''' out of order while 6 still fills the gap between 5 and 7.
    ''' </summary>
    Private Enum WTS_INFO_CLASS As Integer
        WTSInitialProgram = 0
        WTSApplicationName = 1
        WTSWorkingDirectory = 2
        WTSOEMId = 3
        WTSSessionId = 4
        WTSUserName = 5
        WTSDomainName = 7
        WTSConnectState = 8
        WTSClientBuildNumber = 9
        WTSClientName = 10
        WTSClientDirectory = 11
        WTSClientProductId = 12
        WTSClientHardwareId = 13
        WTSClientAddress = 14
        WTSClientDisplay = 15
        WTSClientProtocolType = 16
        WTSIdleTime = 17
        WTSLogonTime = 18
        WTSIncomingBytes = 19
        WTSOutgoingBytes = 20
        WTSIncomingFrames = 21
        WTSOutgoingFrames = 22
        WTSClientInfo = 23
        WTSSessionInfo = 24
        WTSWinStationName = 6
        WTSDomainInfo = 25
        WTSUserInfo = 26
        WTSSessionInfoEx = 25
        WTSConfigInfo = 26
        WTSValidationInfo = 27
        WTSSessionAddressV4 = 28
        WTSIsRemoteSession = 29
    End Enum

    ''' <summary>
    ''' Key_Status is a Char like Status in the key structure above, and Valid_Call defaults to
    ''' False until it is set.
    ''' </summary>
    Public Structure Xmit_Key_Data_Struc
        Public Task As String
        Public Pharm_ID As String
        Public Pharm_Name As String
        Public Pharm_Phone As String
        Public CPU_Id As String
        Public In_Key As String
        Public Parameters As String
        Public Valid_Call As Boolean
        Public Key_Status As Char
        Public Return_Msg As String
        Public Return_Key As String
        Public Version As String
    End Structure

    ''' <summary>
    ''' Processed_Ok and Status_Active both default to False, so a result that was never filled in
    ''' reads as not processed and not active.
    ''' </summary>
    Public Structure Xmit_Stats_Data_Struc
        Public Task As String
        Public Parameters As String
        Public Processed_Ok As Boolean
        Public Status_Active As Boolean
        Public Version As String
        Public Return_Msg As String
        Public Pharm_Name As String
        Public Pharm_Phone As String
        Public DEA As String
    End Structure

    ''' <summary>
    ''' Cassette_No is an Integer, so 0 is its unset value, while NDC and DrugName are text.
    ''' </summary>
    Public Structure Talvoria_Inventory_Struc
        Public NDC As String
        Public Cassette_No As Integer
        Public DrugName As String
    End Structure

End Class
