' Declares the configuration data types nested in Non_SQL. Small record types (field titles,
' prescribers, prescriber details, intake-time sets, languages) each implement IComparable on one
' string key, so List(Of T).Sort can order them without a separate comparer. Common_Config_Struc
' combines lists of those records with scalar application settings, and Reporting_Config_Struc
' holds per-report layout options. Each CompareTo reads the other object late-bound through
' Object, which compiles only with Option Strict Off. System.Drawing is imported for the Rectangle
' type used by the camera calibration field.
Imports System.Drawing

Partial Public Class Non_SQL
    Implements IDisposable
#Region "Structures"
    Partial Public Structure Field_Titles_Struc
        Implements IComparable
        ''' <summary>
        ''' Orders titles by Show_Name using String.CompareTo, which compares by the current
        ''' culture. obj is read late-bound, so at run time it must have a Show_Name member. This
        ''' instance's Show_Name must not be Nothing, or the call throws.
        ''' </summary>
        Public Function CompareTo(ByVal obj As Object) As Integer Implements IComparable.CompareTo
            CompareTo = Show_Name.CompareTo(obj.Show_Name)
        End Function
    End Structure
    ''' <summary>
    ''' Prescriber record whose sort key is the last name followed by the first name. Item_List and
    ''' the address and contact fields are carried with it but play no part in ordering.
    ''' </summary>
    Structure Prescribers_Struc
        Implements IComparable
        Public Item_List As List(Of String)
        Public Presc_ID As Integer
        Public Prescriber_Title As String
        Public Prescriber_Appelation As String
        Public Prescriber_FirstName As String
        Public Prescriber_LastName As String
        Public Prescriber_Adr1 As String
        Public Prescriber_Adr2 As String
        Public Prescriber_City As String
        Public Prescriber_State As String
        Public Prescriber_Zip As String
        Public Prescriber_Phone As String
        Public Prescriber_Fax As String
        Public Prescriber_eMail As String
        Public Function CompareTo(ByVal obj As Object) As Integer Implements IComparable.CompareTo
            ' Builds "Last, First" for both sides and compares the two strings, so the last name
            ' decides and the first name breaks ties: "Smith, Ann" sorts before "Smith, Bob".
            ' Because & turns Nothing into an empty string, missing names do not throw here; a
            ' record with no last name and first name Ann compares as ", Ann".
            CompareTo = (Prescriber_LastName & ", " & Prescriber_FirstName).CompareTo(obj.Prescriber_LastName & ", " & obj.Prescriber_FirstName)
        End Function
    End Structure
    ''' <summary>
    ''' Extended prescriber record that keeps the original full name, the separate name parts with a
    ''' middle initial, a built full name and six simplified name variants. Sorting uses only
    ''' Prescriber_FullName, not the separate parts.
    ''' </summary>
    Structure Prescriber_Info_Struc
        Implements IComparable
        Public Presc_ID As Integer
        Public Original_Full_Name As String
        Public Prescriber_Title As String
        Public Prescriber_Appelation As String
        Public Prescriber_FirstName As String
        Public Prescriber_LastName As String
        Public Prescriber_MI As String
        Public Prescriber_FullName As String
        Public Prescriber_Simplified_Name1 As String
        Public Prescriber_Simplified_Name2 As String
        Public Prescriber_Simplified_Name3 As String
        Public Prescriber_Simplified_Name4 As String
        Public Prescriber_Simplified_Name5 As String
        Public Prescriber_Simplified_Name6 As String
        Public Prescriber_Adr1 As String
        Public Prescriber_Adr2 As String
        Public Prescriber_City As String
        Public Prescriber_State As String
        Public Prescriber_Zip As String
        Public Prescriber_Phone As String
        Public Prescriber_Fax As String
        Public Prescriber_eMail As String
        Public Function CompareTo(ByVal obj As Object) As Integer Implements IComparable.CompareTo
            ' Late-bound member lookup in Visual Basic ignores case, so obj.prescriber_Fullname
            ' resolves to Prescriber_FullName. This instance's Prescriber_FullName must be set,
            ' because calling CompareTo on Nothing throws.
            CompareTo = Prescriber_FullName.CompareTo(obj.prescriber_Fullname)
        End Function
    End Structure
    ''' <summary>
    ''' Intake-time set with four slots named AM, PM, SP and HS. Each slot has short, long, custom
    ''' and custom-short descriptions and a start time. Only Int_Name is used for sorting.
    ''' </summary>
    Structure Int_Times_Struc
        Implements IComparable
        Public Item_List As List(Of String)
        Public Int_No As Integer
        Public Int_Name As String
        Public Defaut As Boolean
        Public Int_Color_Set As String
        Public AM_Short_Desc As String
        Public PM_Short_Desc As String
        Public SP_Short_Desc As String
        Public HS_Short_Desc As String
        Public AM_Long_Desc As String
        Public PM_Long_Desc As String
        Public SP_Long_Desc As String
        Public HS_Long_Desc As String
        Public AM_Custom_Desc As String
        Public PM_Custom_Desc As String
        Public SP_Custom_Desc As String
        Public HS_Custom_Desc As String
        Public AM_Custom_Shrt_Desc As String
        Public PM_Custom_Shrt_Desc As String
        Public SP_Custom_Shrt_Desc As String
        Public HS_Custom_Shrt_Desc As String
        ''' <summary>
        ''' Date fields that were never assigned hold Date.MinValue, not Nothing, so an unset start
        ''' time cannot be told apart from a real value by a null check.
        ''' </summary>
        Public AM_Start_Time As Date
        Public PM_Start_Time As Date
        Public SP_Start_Time As Date
        Public HS_Start_Time As Date
        Public Function CompareTo(ByVal obj As Object) As Integer Implements IComparable.CompareTo
            ' Sorts sets alphabetically by Int_Name with a culture-sensitive string comparison.
            ' obj must expose Int_Name at run time, and this instance's Int_Name must not be
            ' Nothing.
            CompareTo = Int_Name.CompareTo(obj.Int_Name)
        End Function
    End Structure
    ''' <summary>
    ''' Per-language texts: the four slot labels, PRN and unused texts, and arrays of day and month
    ''' names. Languages sort by their Full name.
    ''' </summary>
    Structure Language_Struc
        Implements IComparable
        Public Abbrev As String
        Public Full As String
        Public AM_Long As String
        Public PM_Long As String
        Public SP_Long As String
        Public HS_Long As String
        Public PRN_Text As String
        Public Unused_Text As String
        ''' <summary>
        ''' The four name arrays are Nothing in a new value of this structure and must be allocated
        ''' before they are indexed.
        ''' </summary>
        Public Days_Short() As String
        Public Days_Long() As String
        Public Month_Short() As String
        Public Month_Long() As String
        Public Lang_No As Integer
        Public Translation_Done As Boolean
        Public Function CompareTo(ByVal obj As Object) As Integer Implements IComparable.CompareTo
            ' obj.fULL resolves to Full because late-bound member names ignore case.
            CompareTo = Full.CompareTo(obj.fULL)
        End Function
    End Structure

#End Region 'Structures
#Region "Non-SQL Structures"
    ''' <summary>
    ''' Holds the application-wide settings as a single value. Because it is a structure, assignment
    ''' copies it, but its List fields are references. Copies therefore share the same list objects
    ''' while their scalar fields stay independent.
    ''' </summary>
    Structure Common_Config_Struc
        Implements IDisposable
        Public Item_List As List(Of String)
        Public NotFound_Item_List As List(Of String)
        Public NotFound_LocalItem_List As List(Of String)
        Public Debug_Active As Boolean
        Public BirthDate_Reset As Boolean
        Public Support_Userids As String
        Public Pharm_ID As String
        ''' <summary>
        ''' Every List field is Nothing in a default value of this structure, which is why Dispose
        ''' checks each one before clearing it.
        ''' </summary>
        Public Pharm_Info As List(Of Pharmacy_Struc)
        Public Prescribers As List(Of Prescribers_Struc)
        Public Facilities As List(Of Facility_Struc)
        Public Intake_Times As List(Of Int_Times_Struc)
        Public Languages As List(Of Language_Struc)
        Public Color_Sets As List(Of Color_Set_Struc)
        Public Drug_Forms As List(Of Drug_Forms_Struc)
        Public Abbreviations As List(Of Abbreviations_Struc)
        Public SIGS As List(Of SIGS_Struc)
        Public Pick_to_Light_Colors As List(Of PTL_Qty_Color_Struc)
        Public PTL_Color_Use As String
        Public PTL_NDC_Chk As Boolean
        Public PTL_Sort As String
        Public PTL_Sort_Order As String
        Public Yuy_Sort As String
        Public Yuy_Sort_Order As String
        Public Yuy_In_Loc As String
        Public Yuy_Ack_Loc As String
        Public Yuy_Inventory As List(Of Talvoria_Inventory_Struc)
        Public PTL_Filled As Integer
        Public Visual_Filler_Aid_Colors As List(Of PTL_Qty_Color_Struc)
        Public Visual_Filler_Color_Use As String
        Public Visual_Filler_NDC_Chk As Boolean
        Public Data_Reminder As Date
        ''' <summary>
        ''' Byte limits this value to 0 through 255. Assigning a larger number through a checked
        ''' conversion raises OverflowException instead of wrapping around.
        ''' </summary>
        Public PTL_Brightness As Byte
        ''' <summary>
        ''' Rectangle is a value type from System.Drawing, so DetailedCompare treats two
        ''' calibrations as equal when their position and size match.
        ''' </summary>
        Public Camera_Calibration As Rectangle
        Public Camera_Resolution As Integer
        Public Camera_GUID As String
        ''' <summary>
        ''' Also a Byte, so the same 0 to 255 range applies.
        ''' </summary>
        Public PTL_Photo As Byte
        Public PTL_Photo_Pack As Boolean
        Public PTL_NDC_Level As Integer
        Public Backup_Other_Solution As Boolean
        Public Backup_Folder As String
        Public Backup_Time As String
        Public Backup_Userid As String
        Public Backup_Password As String
        Public Backup_Corporate As Boolean
        Public Backup_Archive As Boolean
        Public Backup_Check As Boolean
        Public Backup_Frequency As String
        Public Backup_Day As String
        Public Backup_Copies As Integer
        Public Backup_Drug_DB As Boolean
        Public Backup_Pill_Photos As Boolean
        Public Backup_In_Progress As String
        Public Backup_Alert As String
        Public Active_Pharmacist As String
        Public Active_Store As Integer
        Public Retention_Period As Integer
        Public Archive_Period As Integer
        Public Archive_In_Progress As Boolean
        Public Archive_Errors As Boolean
        Public Archive_Cleanup As Boolean
        Public History_Errors As Boolean
        Public Interface_Name As String
        Public LogoFileName As String
        Public ExtractFileName As String
        Public Extract_Manual_Pick As String
        Public Patient_Photo_Dir As String
        Public Interface_Dups As Boolean
        Public MAX_Version As String
        Public Version As String
        Public New_Version As String
        Public Can_Install_Update As Boolean
        ''' <summary>
        ''' Like every Date field here, this holds Date.MinValue until it is assigned.
        ''' </summary>
        Public Last_Drug_Refresh As Date
        Public Last_Photo_Refresh As Date
        Public Last_Validate_Patch As Date
        Public Last_Installation_Info As Date
        Public Last_MySQL_Info As Date
        Public Last_Config_Settings As Date
        Public Last_PharmID_Reset As Date
        Public Last_Printer_Used As String
        Public Man_Int_Main_Synchro As Boolean
        Public ShowPrtSel As String
        Public Prt_Preview As Integer
        Public Interface_File_Type As String
        Public Interface_Network As Boolean
        Public Interface_DrugFile_Name As String
        Public ExtractFile_Filter As String
        Public DrugFile_Filter As String
        Public ExtractFile_Path As String
        Public DrugFile_Path As String
        Public Security As Boolean
        Public Security_TV_Use As Boolean
        Public Security_Encrypt_At_Rest As Boolean
        Public Security_Auto_Logoff As Integer
        Public Security_Chars As Integer
        Public Security_Number As Boolean
        Public Security_Sepcial_Char As Boolean
        Public Security_Upper_Lower As Boolean
        Public Security_Revoke_Tries As Integer
        Public Security_Force_PW_Change As Integer
        Public Security_Double_Logon As Boolean
        Public Security_No_Reuse_Cnt As Integer
        Public Security_Consecutive As Integer
        Public Security_Reprint_Function As Boolean
        Public Security_Manual_Function As Boolean
        Public Security_Config_Function As Boolean
        Public Security_Logon_Function As Boolean
        Public Security_Meds_Function As Boolean
        Public Comm_Method As String
        Public No_Ping As Boolean
        Public Comm_Method_Disabled As String
        Public Zentaza_Service_URL As String
        Public MAil_Userid As String
        Public Mail_password As String
        Public Machine_GUID As String
        Public Static_Machine_GUID As String
        Public Force_GUID As String
        Public Force_GUID_Machine_Name As String
        Public Always_Import As Boolean
        Public Abbrev_Always As Boolean
        Public Import_Option As String
        Public Presc_State_Format As Integer
        Public Presc_View_Format As Integer
        Public Icon_AM As String
        Public Icon_PM As String
        Public Icon_SP As String
        Public Icon_HS As String
        Public Icon_PRN As String
        Public Use_Pill_Photos As Boolean
        Public Use_Pick_to_Light As Boolean
        Public Use_Talvoria As Boolean
        Public Photos_WebCam As Boolean
        Public Multi_User As String
        Public Report_Defaults_Added As Boolean
        Public Import_Old_Way As Boolean
        Public Server_Memory As Integer
        Public DB_Info As String
        Public Installation_Info As String
        Public Alert_Drug_DB As Integer
        Public Alert_Pill_Photos As Integer
        Public Patches_Info As String
        Public AddHdr_Plain_Paper As Boolean
        Public Printer_List As List(Of Printer_OffSets_Struc)
        Public HL7_Socket_Reader_Active As Boolean
        Public HL7_Service_Active As Boolean
        Public MySQL_Perf As Integer
        ''' <summary>
        ''' Empties the lists in place instead of setting them to Nothing. The value stays usable
        ''' afterwards, and every copy that shares these list objects also sees them empty. Of the
        ''' scalar fields, only Support_Userids and Pharm_ID are reset; the others keep their
        ''' values.
        ''' </summary>
        Public Sub Dispose() Implements System.IDisposable.Dispose
            If Item_List IsNot Nothing Then Item_List.Clear()
            If NotFound_Item_List IsNot Nothing Then NotFound_Item_List.Clear()
            If NotFound_LocalItem_List IsNot Nothing Then NotFound_LocalItem_List.Clear()
            Support_Userids = ""
            Pharm_ID = ""
            If Pharm_Info IsNot Nothing Then
                ' Each pharmacy's Pharmacist list is emptied before Pharm_Info itself is cleared.
                ' Once Pharm_Info is empty, its entries, and the lists they reference, can no
                ' longer be reached from here.
                For I As Integer = 0 To Pharm_Info.Count - 1
                    If Pharm_Info(I).Pharmacist IsNot Nothing Then Pharm_Info(I).Pharmacist.Clear()
                Next
            End If
            If Pharm_Info IsNot Nothing Then Pharm_Info.Clear()
            If Prescribers IsNot Nothing Then Prescribers.Clear()
            If Facilities IsNot Nothing Then Facilities.Clear()
            If Intake_Times IsNot Nothing Then Intake_Times.Clear()
            If Languages IsNot Nothing Then Languages.Clear()
            If Color_Sets IsNot Nothing Then Color_Sets.Clear()
            If Drug_Forms IsNot Nothing Then Drug_Forms.Clear()
            If SIGS IsNot Nothing Then SIGS.Clear()
            If Pick_to_Light_Colors IsNot Nothing Then Pick_to_Light_Colors.Clear()
            If Visual_Filler_Aid_Colors IsNot Nothing Then Visual_Filler_Aid_Colors.Clear()
            If Yuy_Inventory IsNot Nothing Then Yuy_Inventory.Clear()
        End Sub
        ''' <summary>
        ''' Returns one Variance per public field whose value differs between val1 and val2: the
        ''' field name goes in Prop and the two values in valA and valB. The method uses only its
        ''' arguments, not the instance it is called on. The field set comes from val1's runtime
        ''' type, so val1 must not be Nothing, and val2 must be of that type or GetValue throws.
        ''' </summary>
        Public Function DetailedCompare(Of T)(ByVal val1 As T, ByVal val2 As T) As List(Of Variance)

            Dim variances As New List(Of Variance)
            ' GetFields with no binding flags returns public fields only. Private fields are never
            ' compared.
            Dim fi() As Reflection.FieldInfo = val1.[GetType]().GetFields()
            Dim v As New Variance
            For Each f As System.Reflection.FieldInfo In fi
                ' Each value is returned as Object, so value-type fields are boxed and then
                ' compared as boxed values.
                v.valA = f.GetValue(val1)
                v.valB = f.GetValue(val2)
                ' Object.Equals compares strings, numbers, Booleans, dates and Rectangle by value,
                ' but List fields by reference. Two configurations holding different list objects
                ' with identical contents are reported as different, while two Nothing values
                ' count as equal. Example: with Debug_Active True in val1 and False in val2, an
                ' entry with Prop "Debug_Active", valA True and valB False is added.
                If Object.Equals(v.valA, v.valB) = False Then
                    v.Prop = f.Name
                    variances.Add(v)
                End If
            Next

            ' An empty result means that no public field differs.
            Return variances

        End Function
    End Structure
    Partial Structure Reporting_Config_Struc
        Implements IDisposable
        ''' <summary>
        ''' Report settings are grouped by name prefix (MAR_, QOH_, HDR2_, POS_, POC_, RXList_,
        ''' Profile_, MVR_, MDC_, MOR_ and others). Many groups repeat one pattern: display toggles,
        ''' an _Automatic flag, and header and footer text lists, each paired with a _Font field and
        ''' an image name field.
        ''' </summary>
        Public Item_List As List(Of String)
        Public NotFound_Item_List As List(Of String)
        Public Config_Name As String
        Public Hdr_2_copies As String
        Public Med_Formatting As String
        Public MAR_Orientation As String
        ''' <summary>
        ''' Boolean options are False in a new value of this structure, so every toggle is off until
        ''' settings are loaded into it.
        ''' </summary>
        Public MAR_Small_Font As Boolean
        Public MAR_Morning As String
        Public MAR_Noon As String
        Public MAR_Evening As String
        Public MAR_Bedtime As String
        Public MAR_Intake As String
        Public MAR_Time_Format As Integer
        Public MAR_Title As String
        Public MAR_PRN_Title As String
        Public MAR_PRN_Text As String
        Public MAR_NB_Title As String
        Public MAR_Empty_Section As Boolean
        Public MAR_Photo As Boolean
        Public MAR_Logo As Boolean
        Public MAR_Allergy_Section As Boolean
        Public MAR_Invalid_form As Boolean
        Public MAR_NIBP_DF As Boolean
        Public MAR_NIBP_HOLD As Boolean
        Public MAR_NIBP_PROFILE As Boolean
        Public MAR_NIBP_TRT As Boolean
        Public MAR_NIBP_NOP As Boolean
        Public MAR_0_Refills As Boolean
        Public MAR_Expired As Boolean
        Public Mar_No_Print As Boolean
        Public MAR_On_Hold As Boolean
        Public MAR_Profile As Boolean
        Public MAR_Treatments As Boolean
        Public MAR_No_PRN As Boolean
        Public MAR_Facility As Boolean
        Public MAR_Address As Boolean
        Public MAR_Birth As Boolean
        Public MAR_NDC As Boolean
        Public MAR_Expiry As Boolean
        Public MAR_Gender As Boolean
        Public MAR_Comments As Boolean
        Public MAR_Text_Unused As String
        Public MAR_No_Used As Integer
        Public MAR_Doctor As Boolean
        Public MAR_Drug_Desc As Boolean
        Public MAR_Prescriber As Boolean
        Public MAR_Start_End_Dates As Boolean
        Public MAR_PRN_Separate_Page As Boolean
        Public MAR_Med_Grouping As Boolean
        Public MAR_Split_Packaging As Boolean
        Public MAR_Non_Blister_ALL_Separate As Boolean
        Public MAR_Non_Blister_Each_Separate As Boolean
        Public MAR_Non_Blister_Together As Boolean
        Public MAR_Non_Blister_Apply_PRN As Boolean
        Public MAR_EACH_PRN_Separate_Page As Boolean
        Public MAR_PRN_With_Others As Boolean
        Public MAR_Instr_ASIS As Boolean
        Public MAR_Pharm_Address As Boolean
        Public MAR_Side_Effects As Boolean
        Public MAR_Refills As Boolean
        Public MAR_Split_Month As Boolean
        Public MAR_Caution As Boolean
        Public MAR_Desc_No_Meds As Boolean
        Public MAR_Brand As Boolean
        Public MAR_CSA_Color As String
        Public MAR_Ctrl_Subst As Integer
        Public MAR_CSA_Text As String
        Public MAR_CSA_EVERY_TIME As Boolean
        Public MAR_Med_Qty As Boolean
        Public MAR_Automatic As Boolean
        Public MAR_Date_Block_Repeat As Boolean
        Public MAR_RxNumber As Boolean
        Public MAR_Main_Ind As Boolean
        ''' <summary>
        ''' Integer options such as sort sequences and counts start at 0 in a new value.
        ''' </summary>
        Public MAR_Sort_Seq As Integer
        Public MAR_Med_Photos As Boolean
        Public MAR_Reduce_Color As Boolean
        Public MAR_Top_1_Image As String
        ''' <summary>
        ''' Header and footer text is stored as List(Of String). These lists stay Nothing until they
        ''' are assigned, so code that reads them must create them or check them first.
        ''' </summary>
        Public MAR_Top As List(Of String)
        Public MAR_Top_2_Image As String
        Public MAR_Top_2 As List(Of String)
        Public MAR_Top_Font As String
        Public MAR_Top2_Font As String
        Public MAR_Sig_Image As String
        Public MAR_Sig As List(Of String)
        Public MAR_Sig_Font As String
        Public MAR_Allerg_1 As String
        Public MAR_Allerg_2 As String
        Public MAR_Allerg_3 As String
        Public MAR_Bot_1_Image As String
        Public MAR_Bot As List(Of String)
        Public MAR_Bot_Font As String
        Public MAR_Final_Text1 As String
        Public MAR_Final_Text2 As String
        Public MAR_Final_Text3 As String
        Public MAR_Final_Cnt1 As Integer
        Public MAR_Final_Cnt2 As Integer
        Public MAR_Final_cnt3 As Integer
        Public MAR_Final_Image As String
        Public MAR_Final_Next_Page As Boolean
        Public MAR_Final_PRN_Only As Boolean
        Public MAR_Final_ImageHeight As Integer
        Public MAR_Seq_Meds As Integer
        Public MAR_Seq_PRN As Integer
        Public MAR_Seq_Trt As Integer
        Public MAR_Seq_Oth As Integer
        Public QOH_Title As String
        Public QOH_Photo As Boolean
        Public QOH_Logo As Boolean
        Public QOH_Address As Boolean
        Public QOH_Pharm_Address As Boolean
        Public QOH_Med_Photos As Boolean
        Public QOH_Drug_Desc As Boolean
        Public QOH_NDC As Boolean
        Public QOH_Facility As Boolean
        Public QOH_RxNumber As Boolean
        Public QOH_Birth As Boolean
        Public QOH_Gender As Boolean
        Public QOH_Comments As Boolean
        Public QOH_Presc As Boolean
        Public QOH_CSA_Color As String
        Public QOH_Ctrl_Subst As Integer
        Public QOH_Sort_Sequence As Integer
        Public QOH_Med_Grouping As Boolean
        Public QOH_Split_Month As Boolean
        Public QOH_Split_Packaging As Boolean
        Public QOH_Top_1_Image As String
        Public QOH_Top As List(Of String)
        Public QOH_Top_Font As String
        Public QOH_Bot_1_Image As String
        Public QOH_Bot As List(Of String)
        Public QOH_Bot_Font As String
        Public HDR2_Automatic As Boolean
        Public HDR2_Top_1_Image As String
        Public HDR2_Top As List(Of String)
        Public HDR2_Top_Font As String
        Public HDR2_Top_Repeat As String
        Public HDR2_Bot_Repeat As String
        Public HDR2_Bot_Image As String
        Public HDR2_Bot As List(Of String)
        Public HDR2_Bot_Font As String
        ''' <summary>
        ''' POS_Automatic is kept with the other _Automatic flags, apart from the POS_ group further
        ''' down.
        ''' </summary>
        Public POS_Automatic As Boolean
        Public RxList_Automatic As Boolean
        Public RXList_Pharm_Adr As Boolean
        Public RXList_Patient_Adr As Boolean
        Public RXList_Birth As Boolean
        Public RXList_Gender As Boolean
        Public RXList_Facility As Boolean
        Public RXList_Patient_Photo As Boolean
        Public RXList_Logo As Boolean
        Public RXList_Allergies As Boolean
        Public RxList_Mfg As Boolean
        Public RxList_Orig_RxDate As Boolean
        Public RxList_Rxno As Boolean
        Public RxList_Rxno_Font As String
        Public RXList_Main_Ind As Boolean
        Public RXList_Patient_ID As Boolean
        Public RXList_All_Meds As Boolean
        Public RXList_NDC As Boolean
        Public RXList_Batch_Expiry As Boolean
        Public RXList_Treatments As Boolean
        Public RXList_Totals As Boolean
        Public RXList_Grouping As Boolean
        Public RxList_Fields As List(Of Report_Fields_Struc)
        Public Profile_Automatic As Boolean
        Public Profile_All_Meds As Boolean
        Public Profile_Signoff As Boolean
        Public Profile_Med_Photos As Boolean
        Public Profile_Patient_Photo As Boolean
        Public Profile_Logo As Boolean
        Public Profile_Facility As Boolean
        Public Profile_Totals As Boolean
        Public Profile_Grouping As Boolean
        Public MVR_Automatic As Boolean
        Public SN_List_Automatic As Boolean
        Public SNList_Presc As Boolean
        Public SNList_Date_Filled As Boolean
        Public SNList_Pack_Expiry As Boolean
        Public MDC_Automatic As Boolean
        Public MDC_Split_Patient As Boolean
        Public MDC_Patient_Adress As Boolean
        Public MDC_Fields As List(Of Report_Fields_Struc)
        Public MFR_All_Meds As Boolean
        Public MFR_Treatment As Boolean
        Public MFR_Sections As Integer
        Public CtrlDrug_Automatic As Boolean
        Public CtrlDrug_All_Meds As Boolean
        Public CtrlDrug_Treatment As Boolean
        Public CtrlDrug_CSA_Level As Integer
        Public CtrlDrug_Nb_Boxes As Integer
        Public CtrlDrug_Box_Height As Integer
        Public CSM_Automatic As Boolean
        Public CSM_All_Meds As Boolean
        Public CSM_Treatment As Boolean
        Public MOR_Address As Boolean
        Public MOR_ALL_Meds As Boolean
        Public MOR_NIBP_DF As Boolean
        Public MOR_NIBP_HOLD As Boolean
        Public MOR_NIBP_PROFILE As Boolean
        Public MOR_NIBP_TRT As Boolean
        Public MOR_NIBP_NOP As Boolean
        Public MOR_Allergy_Section As Boolean
        Public MOR_Allerg_1 As String
        Public MOR_Allerg_2 As String
        Public MOR_Allerg_3 As String
        Public MOR_Automatic As Boolean
        Public MOR_Birth As Boolean
        Public MOR_Bot As List(Of String)
        Public MOR_Bot_Font As String
        Public MOR_Bot_1_Image As String
        Public MOR_Caution As Boolean
        Public MOR_Clock As Boolean
        Public MOR_Comments As Boolean
        Public MOR_CSA_Color As String
        Public MOR_Ctrl_Subst As Integer
        Public MOR_Date_Block_Outside As Boolean
        Public MOR_Drug_Desc As Boolean
        Public MOR_Doctor As Boolean
        Public MOR_Expiry As Boolean
        Public MOR_Facility As Boolean
        Public MOR_Final_Cnt1 As Integer
        Public MOR_Final_Cnt2 As Integer
        Public MOR_Final_cnt3 As Integer
        Public MOR_Final_Image As String
        Public MOR_Final_ImageHeight As Integer
        Public MOR_Final_Next_Page As Boolean
        Public MOR_Final_PRN_Only As Boolean
        Public MOR_Final_Text1 As String
        Public MOR_Final_Text2 As String
        Public MOR_Final_Text3 As String
        Public MOR_Gender As Boolean
        Public MOR_Initials As String
        Public MOR_Instr_ASIS As Boolean
        Public MOR_Intake As String
        Public MOR_Int_Time_Date_Block_Qty As Integer
        Public MOR_Med_Date_Block_Qty As Integer
        Public MOR_Block_Size As Integer
        Public MOR_Med_Grouping As Boolean
        Public MOR_Split_Packaging As Boolean
        Public MOR_Med_Photos As Boolean
        Public MOR_Med_Qty As Boolean
        Public MOR_Morning As String
        Public MOR_Noon As String
        Public MOR_Evening As String
        Public MOR_Bedtime As String
        Public MOR_NB_Title As String
        Public MOR_NDC As Boolean
        Public MOR_No_PRN As Boolean
        Public MOR_Non_Blister_ALL_Separate As Boolean
        Public MOR_Non_Blister_Each_Separate As Boolean
        Public MOR_Non_Blister_Apply_PRN As Boolean
        Public MOR_Orientation As String
        Public MOR_Pharm_Address As Boolean
        Public MOR_Photo As Boolean
        Public MOR_Logo As Boolean
        Public MOR_Prescriber As Boolean
        Public MOR_PRN_Date_Block As Boolean
        Public MOR_PRN_Separate_Page As Boolean
        Public MOR_PRN_Each_Separate_Page As Boolean
        Public MOR_PRN_Text As String
        Public MOR_PRN_Title As String
        Public MOR_Side_Effects As Boolean
        Public MOR_Start_End_Dates As Boolean
        Public MOR_X_Date_Block As Boolean
        Public MOR_RxNumber As Boolean
        Public MOR_Sig_Image As String
        Public MOR_Sig As List(Of String)
        Public MOR_Sig_Font As String
        Public MOR_Small_Font As Boolean
        Public MOR_Split_By_Time As Boolean
        Public MOR_Text_Unused As String
        Public MOR_Time_Format As Integer
        Public MOR_Title As String
        Public MOR_Top As List(Of String)
        Public MOR_Top_2 As List(Of String)
        Public MOR_Top_1_Image As String
        Public MOR_Top_2_Image As String
        Public MOR_Top_Font As String
        Public MOR_Top2_Font As String
        Public MOR_Main_Ind As Boolean
        Public MOR_Sort_Seq As Integer
        ''' <summary>
        ''' The POS_ group follows the common pattern: inclusion toggles, a POS_Sort integer, a
        ''' POS_Qty string, and top and bottom text lists, each with a font and an image field.
        ''' </summary>
        Public POS_Title As String
        Public POS_ALL_Meds As Boolean
        Public POS_Facility As Boolean
        Public POS_Main_Ind As Boolean
        Public POS_Fill_Date As Boolean
        Public POS_Batch_Exp As Boolean
        Public POS_Address As Boolean
        Public POS_Birth As Boolean
        Public POS_Gender As Boolean
        Public POS_Refills As Boolean
        Public POS_Photo As Boolean
        Public POS_Logo As Boolean
        Public POS_Split_By_PResc As Boolean
        Public POS_Qty As String
        Public POS_Instr_ASIS As Boolean
        Public POS_NDC As Boolean
        Public POS_RxType As Boolean
        Public POS_Side_Effects As Boolean
        Public POS_Allergies As Boolean
        Public POS_Start_End_Dates As Boolean
        Public POS_Med_Photos As Boolean
        Public POS_Sort As Integer
        Public POS_Top_1_Image As String
        Public POS_Top As List(Of String)
        Public POS_Top_Font As String
        Public POS_Bot_Image As String
        Public POS_Bot As List(Of String)
        Public POS_Bot_Font As String
        ''' <summary>
        ''' The POC_ group repeats the POS_ layout with fewer toggles and keeps its own _Automatic
        ''' flag inside the group.
        ''' </summary>
        Public POC_Title As String
        Public POC_ALL_Meds As Boolean
        Public POC_Automatic As Boolean
        Public POC_Split_By_PResc As Boolean
        Public POC_Sort As Integer
        Public POC_Facility As Boolean
        Public POC_Fill_Date As Boolean
        Public POC_Address As Boolean
        Public POC_Birth As Boolean
        Public POC_Gender As Boolean
        Public POC_Photo As Boolean
        Public POC_Allergies As Boolean
        Public POC_Top_Image As String
        Public POC_Top As List(Of String)
        Public POC_Top_Font As String
        Public POC_Bot_Image As String
        Public POC_Bot As List(Of String)
        Public POC_Bot_Font As String
        Public MVR_All_Meds As Boolean
        Public MVR_Split_PAtient As Boolean
        Public MVR_TOP As List(Of String)
        Public MVR_BOT As List(Of String)
        Public MVR_Top_Font As String
        Public MVR_Bot_Font As String
        Public MVR_Top_Image As String
        Public MVR_Bot_Image As String
        Public MVR_Med_Sort As Integer
        Public MDC_TOP As List(Of String)
        Public MDC_BOT As List(Of String)
        Public MDC_Top_Font As String
        Public MDC_Bot_Font As String
        Public MDC_Top_Image As String
        Public MDC_Bot_Image As String
        Public Profile_TOP As List(Of String)
        Public Profile_BOT As List(Of String)
        Public Profile_Top_Font As String
        Public Profile_Bot_Font As String
        Public Profile_Top_Image As String
        Public Profile_Bot_Image As String
        Public PRN_Sheet_Automatic As Boolean
        Public PRN_Med_Sheet_TOP As List(Of String)
        Public PRN_Med_Sheet_BOT As List(Of String)
        Public PRN_Med_Sheet_Columns As List(Of PRN_Med_Sheet_Struc)
        Public PRN_Med_Sheet_Top_Font As String
        Public PRN_Med_Sheet_Bot_Font As String
        Public PRN_Med_Sheet_Top_Image As String
        Public PRN_Med_Sheet_Bot_Image As String
        Public PRN_Med_Sheet_ALL_Meds As Boolean
        ''' <summary>
        ''' These RxList header and footer fields sit apart from the RXList_ toggles earlier in the
        ''' structure. Visual Basic names ignore case, so RXList_, RxList_ and Rxlist_ are one
        ''' prefix to the language. Any new field must therefore differ from every existing name
        ''' when case is ignored.
        ''' </summary>
        Public Rxlist_TOP As List(Of String)
        Public Rxlist_BOT As List(Of String)
        Public RXlist_Top_Font As String
        Public Rxlist_Bot_Font As String
        Public Rxlist_Top_Image As String
        Public Rxlist_Bot_Image As String
        Public RXList_Location As Boolean
        Public RXList_Comments As Boolean
        Public RXList_Med_Sort As Integer
        Public SCR_CA1_Automatic As Boolean
    End Structure
#End Region
End Class
