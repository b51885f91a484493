' Holds constants shared across the program: date and timestamp patterns, display names for
' interfaces, filters, capitalization and label choices, report type codes, database column and
' print field names, and security permission keys. It also declares Windows session API imports
' and service access values, a set of process-wide mutable strings, per-instance configuration and
' language fields, and a progress event. Two private helpers put names into title case.
' CapitalizeEach splits text at spaces and then at hyphens and hands each piece to Capitalize,
' which keeps Roman-numeral-like pieces and known credentials in capitals and lowers every letter
' after the first.
Imports System.Globalization
Imports System.Runtime.InteropServices
Imports System.Text

Partial Public Class Non_SQL
    Implements IDisposable

    ''' <summary>
    ''' Reads one piece of information about a Remote Desktop session. On success the API allocates
    ''' the buffer returned in ppBuffer, and that buffer has to be released with WTSFreeMemory.
    ''' SetLastError lets Marshal.GetLastWin32Error report the cause after a False return.
    ''' </summary>
    <DllImport("wtsapi32.dll", EntryPoint:="WTSQuerySessionInformation", SetLastError:=True)>
    Private Shared Function WTSQuerySessionInformation(ByVal hServer As IntPtr, ByVal sessionId As Integer, ByVal infoClass As WTS_INFO_CLASS, ByRef ppBuffer As IntPtr, ByRef pBytesReturned As Integer) As Boolean
    End Function

    ''' <summary>
    ''' Frees memory the WTS APIs allocated, such as the ppBuffer from WTSQuerySessionInformation.
    ''' Do not use it on memory obtained any other way.
    ''' </summary>
    <DllImport("wtsapi32.dll", EntryPoint:="WTSFreeMemory")>
    Private Shared Sub WTSFreeMemory(ByVal ptr As IntPtr)
    End Sub

    ''' <summary>
    ''' Returns the id of the session attached to the physical console. When no session is attached,
    ''' the API returns 0xFFFFFFFF, which this Integer declaration receives as -1.
    ''' </summary>
    <DllImport("kernel32.dll", EntryPoint:="WTSGetActiveConsoleSessionId")>
    Private Shared Function WTSGetActiveConsoleSessionId() As Integer
    End Function

    ''' <summary>
    ''' These are the Windows service control manager access mask (983103 is 0xF003F) and the value
    ''' that tells ChangeServiceConfig to leave a setting unchanged. The constants have no As
    ''' clause, so they are typed from their literals as Integer.
    ''' </summary>
    Private Const SC_MANAGER_ALL_ACCESS = 983103
    Private Const SERVICE_NO_CHANGE = -1
    Private Const SERVICE_QUERY_CONFIG = &H1
    Private Const SERVICE_CHANGE_CONFIG = &H2

#Region "             Values"

    ''' <summary>
    ''' These strings are Shared, so each one holds a single value for the whole process. A change
    ''' made through any Non_SQL instance is seen by every other instance.
    ''' </summary>
    Public Shared DispManual As String = ""
    Public Shared CfgPreview As String = ""
    Public Shared DispMVR As String = ""
    Public Shared DispMDC As String = ""
    Public Shared DispReprint As String = ""
    Public Shared DispOrig As String = ""
    Public Shared DispCalendar As String = ""
    Public Shared Preview_On As String = ""
    Public Shared Hdr2ndFile As String = ""
    Public Shared Disp_SNList As String = ""
    Public Shared Interface_Converted_File As String = ""
    Public Shared Zentaza_Std_File As String = ""

    ' strings
    Public Const Zentaza_Pw As String = "YOUR_ENCRYPTED_PASSWORD"
    ''' <summary>
    ''' HH is the 24-hour clock. The "ff" pattern writes hundredths and "fff" writes milliseconds,
    ''' so the time 14:05:09.123 becomes 14:05:09.12 and 14:05:09.123 respectively. ':' is the
    ''' culture's time separator unless an invariant culture is passed to ToString.
    ''' </summary>
    Public Const SQL_Tstamp As String = "yyyy-MM-dd HH:mm:ss"
    Public Const SQL_ms_Tstamp As String = "yyyy-MM-dd HH:mm:ss.ff"
    Public Const SQL_Ns_Tstamp As String = "yyyy-MM-dd HH:mm:ss.fff"
    Public Const Std_Date_Format As String = "yyyy-MM-dd"
    ''' <summary>
    ''' '/' in a .NET custom format is the current culture's date separator, not a literal slash.
    ''' Under a culture that uses '-' this pattern writes dashes unless CultureInfo.InvariantCulture
    ''' is passed.
    ''' </summary>
    Public Const Save_Date_Format As String = "yyyy/MM/dd"
    Public Const Print_Date_Format As String = "MM/dd/yyyy"
    Public Const Repl_Comma As String = "&comma"
    ''' <summary>
    ''' VB date literals are always read as month/day/year whatever the machine's locale, so these
    ''' sentinels keep their values on every system. Compare stored dates against them with = on
    ''' Date values, not on formatted text.
    ''' </summary>
    Public Const Not_Set_Start_Date As Date = #1/1/2013#
    Public Const Invalid_Date As Date = #1/1/1900#
    Public Const Not_Set_End_Date As Date = #12/31/2099#
    Public Const Zero_Refill_Date As Date = #12/25/2098#
    ''' <summary>
    ''' Basic_Interface and Zentaza_Interface hold identical text. A stored interface name therefore
    ''' equals both constants, and a Select Case on this text takes whichever of the two cases comes
    ''' first.
    ''' </summary>
    Public Const Basic_Interface As String = "Zentaza ( Default )"
    Public Const PharmNet_Interface As String = "PharmNet"
    Public Const ScriptPro_Interface As String = "ScriptPro"
    Public Const QS1_Interface As String = "QS/1"
    Public Const Liberty_Interface As String = "Liberty"
    Public Const QS1_HL7_Interface As String = "QS/1 HL7"
    Public Const PDX_Interface As String = "PDX"
    Public Const RNA_Interface As String = "RNA"
    Public Const MicroMerchant_Interface As String = "PrimeRx Enterprise"
    Public Const MicroMerchant_Cloud_Interface As String = "PrimeRx Cloud"
    Public Const WinRx_Interface As String = "Win-Rx"
    Public Const Epic_Interface As String = "Epic HL7"
    Public Const SharpRx_Interface As String = "SharpRx"
    Public Const RX30_Interface As String = "RX-30"
    Public Const Zentaza_Interface As String = "Zentaza ( Default )"
    Public Const NewLeaf_Interface As String = "NewLeaf"
    Public Const RxGenesys_Interface As String = "RxGenesys"
    Public Const QuickSCRIP_Interface As String = "QuickSCRIP"
    Public Const RxBlu_Interface As String = "RxBlu"
    Public Const Interx_Interface As String = "INTERX"
    Public Const OpusRx_Interface As String = "OpusRx"
    Public Const Pioneer_RX_Interface As String = "PioneerRx"
    Public Const Axys_Interface As String = "Axys"
    Public Const SpeedScript_Interface As String = "SpeedScript"
    Public Const Tag_Interface As String = "Tag Software"
    Public Const PacMed_Generic_NDC_Interface As String = "PacMed Generic with NDC"

    ''' <summary>
    ''' Matching is exact text equality, so the "#n - " prefixes and spacing are part of the value
    ''' that has to be stored and compared.
    ''' </summary>
    Public Const Standard_Filter As String = "-- Standard --"
    Public Const Zentaza_Filter As String = "Zentaza"
    Public Const Basic_Filter As String = "None (Default)"
    Public Const Genoa_Filter As String = "Genoa"
    Public Const Silver_Filter As String = "#3 - Silver"
    Public Const Titanium_Filter As String = "#4 - Titanium"
    Public Const Med_Photos_Filter_Small As String = "#5 - Med Photos Small"
    Public Const Med_Photos_Filter_Medium As String = "#6 - Med Photos Medium"
    Public Const Med_Photos_Filter_Large As String = "#7 - Med Photos Large"

    ''' <summary>
    ''' Caps_User, Blister_As_Received and Report_Meds_As_Received share the text "As Received".
    ''' Caps_Default and Blister_Meds_Dflt share "Optimized ( Default )". A value saved from one
    ''' list therefore also equals the matching constant of another.
    ''' </summary>
    Public Const Caps_Default As String = "Optimized ( Default )"
    Public Const Caps_UpperCase As String = "All UpperCase"
    Public Const Caps_LowerCase As String = "All LowerCase"
    Public Const Caps_User As String = "As Received"
    Public Const Caps_ASRCV_Opt As String = "Same wording Optimized"


    Public Const Blister_Meds_Dflt As String = "Optimized ( Default )"
    Public Const Blister_Meds_1st_letter As String = "1st letter in Capitals"
    Public Const Blister_Meds_all_1st_letter As String = "1st letter of each word in capitals"
    Public Const Blister_As_Received As String = "As Received"
    Public Const Blister_All_UpperCase As String = "All UpperCase"

    Public Const Report_Meds_Default As String = "Default"
    Public Const Report_Meds_Optimized As String = "Optimized"
    Public Const Report_Meds_As_Received As String = "As Received"
    Public Const Report_Meds_All_UpperCase As String = "All UpperCase"
    Public Const Report_Meds_All_LowerCase As String = "All LowerCase"

    ''' <summary>
    ''' There are seven group constants, and they differ only in the final digit.
    ''' </summary>
    Public Const SPC_Standard As String = "Standard Processing"
    Public Const SPC_NoPRint As String = "Never Print in Blisters"
    Public Const SPC_Separate As String = "Always Print alone on a Separate Page"
    Public Const SPC_Group1 As String = "Print on a Separate Page in Group 1"
    Public Const SPC_Group2 As String = "Print on a Separate Page in Group 2"
    Public Const SPC_Group3 As String = "Print on a Separate Page in Group 3"
    Public Const SPC_Group4 As String = "Print on a Separate Page in Group 4"
    Public Const SPC_Group5 As String = "Print on a Separate Page in Group 5"
    Public Const SPC_Group6 As String = "Print on a Separate Page in Group 6"
    Public Const SPC_Group7 As String = "Print on a Separate Page in Group 7"
    ' chars
    Public Const Chapeau As Char = " "c
    Public Const Point_Virgule As Char = ";"c
    Public Const Deux_Points As Char = ":"c

    ''' <summary>
    ''' The value is a bare Integer with no unit or meaning shown here.
    ''' </summary>
    Public Const Not_A_Database As Integer = 26

    ''' <summary>
    ''' These are short codes rather than display text. "OFFSETS" is a prefix of "OFFSETS32", so a
    ''' StartsWith or Contains check for Type_OffSet also matches Type_OffSet32. Type_Trays ends in
    ''' a hyphen that an exact comparison also needs.
    ''' </summary>
    Public Const Type_Standard As String = "STD"
    Public Const Type_PRN As String = "PRN"
    Public Const Type_Hdr_2nd_Copy As String = "HDR2"
    Public Const Type_MAR As String = "MAR"
    Public Const Type_QOH As String = "QOH"
    Public Const Type_MOR As String = "MOR"
    Public Const Type_Blank_MAR As String = "BLANK_M"
    Public Const Type_All As String = "ALL"
    Public Const Type_POS As String = "POS"
    Public Const Type_CDR As String = "CDR"
    Public Const Type_CSMDR As String = "CSMDR"
    Public Const Type_MDC As String = "MDC"
    Public Const Type_MVR As String = "MVR"
    Public Const Type_MFR As String = "MFR"
    Public Const Type_Profile As String = "PROFILE"
    Public Const Type_RxList As String = "RXLIST"
    Public Const Type_OffSet As String = "OFFSETS"
    Public Const Type_OffSet32 As String = "OFFSETS32"
    Public Const Type_Trays As String = "TRAYS-"
    Public Const Type_Reprint_List As String = "REPRINT_LIST"
    Public Const Type_Reprint_Original As String = "REPRINT_ORIG"
    Public Const Type_Serial_List As String = "SERIAL_LIST"
    Public Const Type_POC As String = "POC"
    Public Const Type_Patient_List As String = "PATIENT_LIST"
    Public Const Type_IMPORT As String = "IMPORT"
    Public Const Type_SCR_CA1 As String = "SCR_CA1"
    Public Const Type_PRN_Sheet As String = "SHEET"
    Public Const Type_Batch_Exp As String = "BTCH_EXP"
    Public Const Type_Calendar As String = "CAL_RPT"

    ''' <summary>
    ''' These constants give the exact column text, which sometimes differs from the constant's
    ''' name. Address columns are ADRESS1 and ADRESS2, ColName_Next_Due_Date is LAST_DISP_DATE, and
    ''' ColName_Patient_IDNO and ColName_IDNO are both IDNO.
    ''' </summary>
    Public Const ColName_FirstName As String = "FIRSTNAME"
    Public Const ColName_LastName As String = "LASTNAME"
    Public Const ColName_Patient_id As String = "PID"
    Public Const ColName_BirthDate As String = "BIRTHDATE"
    Public Const ColName_Address1 As String = "ADRESS1"
    Public Const ColName_Address2 As String = "ADRESS2"
    Public Const ColName_City As String = "CITY"
    Public Const ColName_State As String = "STATE"
    Public Const ColName_Zip As String = "ZIP"
    Public Const ColName_Phone As String = "PHONE"
    Public Const ColName_BirthName As String = "BIRTHNAME"
    Public Const ColName_Location As String = "LOC"
    Public Const ColName_Facility As String = "FACILITY_ID"
    Public Const ColName_Language As String = "LANGUAGE"
    Public Const ColName_Comment As String = "COMMENT"
    Public Const ColName_OtherInfo As String = "OTHER_INFO"
    Public Const ColName_Allergies As String = "ALLERGIES"
    Public Const ColName_Gender As String = "SEX"
    Public Const ColName_Patient_IDNO As String = "IDNO"
    Public Const ColName_Diagnosis As String = "DIAGNOSIS"
    Public Const ColName_Patient_Doctor As String = "PATIENT_DOCTOR"
    Public Const ColName_Next_Due_Date As String = "LAST_DISP_DATE"
    Public Const ColName_Last_Import_Date As String = "LAST_IMPORT_DATE"
    Public Const ColName_Intake_Set As String = "INTAKE_TIMES"
    Public Const ColName_Custom_Set As String = "CUSTOM_SET"
    Public Const ColName_Suspend As String = "SUSPEND"
    Public Const ColName_Locked As String = "LOCKED"
    Public Const ColName_Patient_Config As String = "CONFIG_NAME"
    Public Const Colname_Daycare As String = "DAYCARE"
    Public Const Colname_Deep_Blister As String = "DEEP_BLIST"
    Public Const colname_Freeze As String = "IMPORT_FREEZE"


    ''' <summary>
    ''' ColName_RxRefills maps to REPEATABILITY. ColName_RxForm uses the same text as Field_RxForm,
    ''' but other pairs differ, for example RXNAME against DRUG_NAME.
    ''' </summary>
    Public Const ColName_RxNo As String = "RXNO"
    Public Const ColName_Orig_Rx_Date As String = "ORIG_RX_DATE"
    Public Const ColName_RxName As String = "RXNAME"
    Public Const ColName_RxDesc As String = "DESCRIPTION"
    Public Const ColName_RxInstr As String = "INSTRUCTIONS"
    Public Const ColName_RxNDC As String = "NDC"
    Public Const ColName_RxMfg As String = "MANUFACTURER"
    Public Const ColName_RxPresc As String = "PRESCRIBER"
    Public Const ColName_RxRefills As String = "REPEATABILITY"
    Public Const ColName_Intake_Time As String = "INTAKE_TIME"
    Public Const ColName_RxForm As String = "DRUG_FORM"
    Public Const ColName_Side_Effects As String = "SIDE_EFFECTS"
    Public Const ColName_RxHold As String = "ON_HOLD"

    Public Const ColName_Brand As String = "BRAND_NAME"
    Public Const ColName_IDNO As String = "IDNO"
    Public Const ColName_PILL_NO As String = "PILL_NO"
    Public Const ColName_PRN_Qty As String = "PRN_QTY"
    Public Const ColName_HOLD_Date As String = "HOLD_DATE"
    Public Const ColName_START_Date As String = "START_DATE"
    Public Const ColName_End_Date As String = "END_DATE"
    Public Const ColName_Imprint As String = "IMPRINT"

    ''' <summary>
    ''' There is one column for each of the four time slots AM, PM, SP and HS. The same four
    ''' suffixes recur in the HOA columns and HOA fields below, so adding a slot means extending
    ''' each set.
    ''' </summary>
    Public Const ColName_AM_Received As String = "AM_RCV"
    Public Const ColName_PM_Received As String = "PM_RCV"
    Public Const ColName_SP_Received As String = "SP_RCV"
    Public Const ColName_HS_Received As String = "HS_RCV"

    Public Const ColName_Generic As String = "GENERIC_NAME"
    Public Const ColName_Main_Ind As String = "MAIN_INDICATION"
    Public Const ColName_Note As String = "RX_NOTE"
    Public Const ColName_SPC_Process As String = "SPC_PROCESS"
    Public Const ColName_Profile_Only As String = "PROFILE_ONLY"
    Public Const ColName_Treatment As String = "TREATMENT"
    Public Const ColName_Manual_Input As String = "MANUAL_INPUT"

    Public Const ColName_AM_HOA As String = "AM_HOA"
    Public Const ColName_PM_HOA As String = "PM_HOA"
    Public Const ColName_SP_HOA As String = "SP_HOA"
    Public Const ColName_HS_HOA As String = "HS_HOA"

    Public Const ColName_Keep As String = "KEEP"

    Public Const ColName_Presc_ID As String = "PRESC_ID"
    Public Const ColName_RxCaution As String = "CAUTION"
    Public Const ColName_Lng_Instr As String = "LNG_INSTR"

    Public Const ColName_Custom1 As String = "CUSTOM1"
    Public Const ColName_Custom2 As String = "CUSTOM2"
    Public Const ColName_Custom3 As String = "CUSTOM3"

    Public Const ColName_Batch As String = "RX_BATCH"
    Public Const ColName_Expiry As String = "RX_EXPIRY"

    Public Const PrtSel_View As String = "MAN INT VIEW PRTSEL"
    Public Const Main_View As String = "MAN INT VIEW MAIN"
    Public Const Meds_View As String = "MAN INT VIEW MEDS"
    ''' <summary>
    ''' The label names fall into 28-cell and 32-cell formats. The cell count is only part of the
    ''' display text, so code that needs it must compare against these constants rather than parse
    ''' it.
    ''' </summary>
    Public Const Standard_Labels As String = "28-Cells 4 Colors Labels"
    Public Const White_Labels As String = "28-Cells White Labels"
    Public Const Yellow_Blue_Labels As String = "28-Cells Yellow/Blue Labels"
    Public Const Plain_White_Paper As String = "Plain White Paper"
    Public Const Days_8_White_Labels As String = "32-Cells White Labels"
    Public Const Days_8_Yellow_Labels As String = "32-Cells Yellow Labels"
    Public Const Days_8_Orange_Labels As String = "32-Cells Orange Labels"
    Public Const Days_8_Blue_Labels As String = "32-Cells Blue Labels"
    Public Const Days_8_Color_Labels As String = "32-Cells 4 Colors Labels"
    Public Const Days_8_YB_Labels As String = "32-Cells Yellow/Blue Labels"

    ''' <summary>
    ''' Field names are separate from the column names above. Only some of them match, such as
    ''' DRUG_FORM, PRESCRIBER, INSTRUCTIONS and ORIG_RX_DATE, so do not swap a Field_ constant for a
    ''' ColName_ constant without checking the text.
    ''' </summary>
    Public Const Field_Tag As String = "TAG"
    Public Const Field_RxForm As String = "DRUG_FORM"
    Public Const Field_RxName As String = "DRUG_NAME"
    Public Const Field_RxDesc As String = "DRUG_DESC"
    Public Const Field_NDC_Code As String = "NDC_CODE"
    Public Const Field_Refills As String = "REFILLS"
    Public Const Field_RxPresc As String = "PRESCRIBER"
    Public Const Field_RxInstr As String = "INSTRUCTIONS"
    ''' <summary>
    ''' The stored text is "LOT#" even though the constant is named BATCH.
    ''' </summary>
    Public Const Field_BATCH As String = "LOT#"
    Public Const Field_Expiry As String = "EXPIRY"
    Public Const Field_Use_By As String = "USE_BY"
    Public Const Field_Side_Effects As String = "SIDE_EFFECTS"
    Public Const Field_RxCaution As String = "RX_CAUTION"
    Public Const Field_RxQty As String = "RX_QTY"
    Public Const Field_TotQty As String = "TOT_QTY"
    Public Const Field_CSA_SChed As String = "CSA_SCHED"
    Public Const Field_HD_Group As String = "HD_GROUP"
    Public Const Field_HD_YESNO As String = "HD_YESNO"
    Public Const Field_RxNo As String = "RX_NO"
    Public Const Field_Brand As String = "BRAND"
    Public Const Field_Generic As String = "GENERIC"
    Public Const Field_Main_Ind As String = "MAIN_IND"
    Public Const Field_RxMfg As String = "MANUFACTURER"
    Public Const Field_Imprint As String = "IMPRINT"
    Public Const Field_RxStart As String = "RX_START"
    Public Const Field_RxEnd As String = "RX_END"
    Public Const Field_HOA As String = "HOA"
    Public Const Field_MedNo As String = "MED_NO"
    Public Const Field_Orig_Name As String = "ORIG_DRUG_NAME"
    Public Const Field_Orig_Desc As String = "ORIG_DRUG_DESC"
    Public Const Field_Orig_Instr As String = "ORIG_INSTR"
    Public Const Field_Orig_RxDate As String = "ORIG_RX_DATE"
    Public Const Field_Intake_Code As String = "INTAKE_CODE"
    Public Const Field_Profile_Only As String = "PROFILE_ONLY"
    Public Const Field_Treatment As String = "TREATMENT"
    Public Const Field_AM_HOA As String = "AM_HOA"
    Public Const Field_PM_HOA As String = "PM_HOA"
    Public Const Field_SP_HOA As String = "SP_HOA"
    Public Const Field_HS_HOA As String = "HS_HOA"
    Public Const Field_Patient_Doctor As String = "PATIENT_DOCTOR"
    Public Const Field_Allergies As String = "ALLERGIES"
    Public Const Field_Diagnosis As String = "DIAGNOSIS"
    Public Const Field_Patient_Other As String = "PATIENT_OTHER"
    Public Const Field_Patient_Comments As String = "PATIENT_COMMENTS"
    Public Const Field_Serial_No As String = "SERIAL_NUMBER"
    Public Const Field_RxFirstDate As String = "FIRST_DATE"
    Public Const Field_Lng_Instr As String = "LNG_INSTR"
    Public Const Field_Custom1 As String = "CUSTOM1"
    Public Const Field_Custom2 As String = "CUSTOM2"
    Public Const Field_Custom3 As String = "CUSTOM3"
    Public Const Field_NDC_Custom1 As String = "NDC_CUSTOM1"
    Public Const Field_NDC_Custom2 As String = "NDC_CUSTOM2"
    Public Const Field_NDC_Custom3 As String = "NDC_CUSTOM3"

    ''' <summary>
    ''' Hdr2_None has the same text as Basic_Filter, "None (Default)".
    ''' </summary>
    Public Const Hdr2_None As String = "None (Default)"
    Public Const Hdr2_Replicate As String = "Exact Replica of Header"
    Public Const Hdr2_Replicate_1_Page As String = "Replica condensed on single page"
    Public Const Hdr2_1_Page_Split_Patient As String = "Replica on single page Split by Patient"
    Public Const Hdr2_1_Page_Split_Patient_Type As String = "Single Page Split by Patient and STD/PRN"
    ''' <summary>
    ''' Writes a two-digit year followed by month and day, which gives six digits. These strings
    ''' sort in date order only within a single century.
    ''' </summary>
    Public Const Short_Date_Format As String = "yyMMdd"

    ''' <summary>
    ''' Doubling a single quote is how SQL writes a quote inside a string literal. Replace(Quote,
    ''' Dbl_Quote) turns O'Neil into O''Neil.
    ''' </summary>
    Public Const Quote As String = "'"
    Public Const Dbl_Quote As String = "''"

#End Region

#Region "             Security Levels"

    ''' <summary>
    ''' "PATIENT PROFILE" is a prefix of all five other PATIENT PROFILE keys, and the same holds for
    ''' MED_INFO, CONFIGURATION and REPORT SETTINGS. A StartsWith or Contains test on the full key
    ''' therefore also matches its VIEW and other variants, so permission checks need exact
    ''' equality.
    ''' </summary>
    Public Const Security_Logon As String = "LOGON"
    Public Const Security_Reprint As String = "REPRINTS"
    Public Const Security_MI As String = "MANUAL_INTERFACE"
    Public Const Security_PP_Full As String = "PATIENT PROFILE"
    Public Const Security_PP_View As String = "PATIENT PROFILE VIEW"
    Public Const Security_PP_Import As String = "PATIENT PROFILE IMPORT"
    Public Const Security_PP_Export As String = "PATIENT PROFILE EXPORT"
    Public Const Security_PP_Print As String = "PATIENT PROFILE PRINT"
    Public Const Security_PP_Limited As String = "PATIENT PROFILE LIMITED"
    Public Const Security_Drug_DB As String = "MED_INFO"
    Public Const Security_Drug_DB_View As String = "MED_INFO VIEW"
    Public Const Security_Config As String = "CONFIGURATION"
    Public Const Security_Config_View As String = "CONFIGURATION VIEW"
    Public Const Security_Security As String = "MANAGE_SECURITY"
    Public Const Security_Custom_Set_Maker As String = "CUSTOM_SET_MAKER"
    Public Const Security_Report_Settings As String = "REPORT SETTINGS"
    Public Const Security_Report_Settings_VIEW As String = "REPORT SETTINGS VIEW"
    Public Const Security_Restore As String = "RESTORE BACKUP"
    Public Const Francis_Account As String = "account@vendor.example"
#End Region
#Region "             DLG Classes"


    ''' <summary>
    ''' This is an instance field, not Shared, so each Non_SQL object holds its own value.
    ''' </summary>
    Public MVR_Gen_List As MVR_Gen_Struc

    ''' <summary>
    ''' This is an instance event, so handlers attach to a particular Non_SQL object with AddHandler
    ''' or WithEvents. Handlers on other instances are not called.
    ''' </summary>
    Public Event MAchineGuid_Progress As MAchineGuid_ProgressEventHandler
#End Region

#Region "             Single Instance"
    ''' <summary>
    ''' Unlike the Shared strings above, these belong to each instance. The two List fields are
    ''' Nothing until assigned, so calling a method on them first throws NullReferenceException.
    ''' </summary>
    Public Cfg As Config_Struc
    Public Manual_Cfg As Manual_Cfg_Struc
    Public Language_List As List(Of Language_Info_Struc)
    Public Lng As List(Of Language_Struc)
#End Region
#Region "             StringBuilder"

#End Region

    ''' <summary>
    ''' The alphabet has 33 characters: the ten digits and every uppercase letter except I, L and O.
    ''' </summary>
    Private Shared ReadOnly CrockfordChars As Char() = "0123456789ABCDEFGHJKMNPQRSTUVWXYZ".ToCharArray()

    ''' <summary>
    ''' Returns "" for Nothing or empty input. Otherwise one of three rules applies, checked in
    ''' order.
    ''' </summary>
    Private Function Capitalize(value As String) As String
        If String.IsNullOrEmpty(value) Then
            Return ""
        End If
        If value.All(Function(c) c = "I"c OrElse c = "V"c) Then
            Return value
        ElseIf New String() {"MD", "PHD", "MBA", "DDS", "RN", "NP", "DO", "PA", "OD", "RD", "DC", "FNP", "DNP", "BSC", "MSC", "CNA", "EMT"}.Contains(value.ToUpperInvariant()) Then
            ' The credential lookup uppercases the input first, so "md", "Md" and "MD" all come
            ' back as "MD".
            Return value.ToUpperInvariant()
        Else
            ' The first character is uppercased and the rest lowercased, then each ".." is
            ' collapsed to ".". For example, "SMITH" gives "Smith" and "JR.." gives "Jr.". Both
            ' Char.ToUpper and ToLower use the current culture.
            Return Char.ToUpper(value(0)) & value.Substring(1).ToLower().Replace("..", ".")
        End If
    End Function

    Private Function CapitalizeEach(text As String) As String
        Return String.Join(" ", text.Split(" "c).Select(
            Function(w) String.Join("-", w.Split("-"c).Select(
                Function(part)
                    If Not part.All(Function(c) c = "I"c OrElse c = "V"c) Then
                        Return Capitalize(part)
                    End If
                    Return part
                End Function))))
    End Function

End Class
