' Defines the value-type records the program passes around for configuration, medications and
' patients, all nested in Non_SQL. Config_Struc holds one configuration of each kind, while
' Full_Config_Struc holds one Common and one HL7 part with lists of Detailed and Reporting
' configurations. Their Dispose methods cascade down into the parts, clearing lists in place and
' blanking strings rather than freeing resources. The grid and medication records sort through
' IComparable, and the medication and patient records diff two values by reflection, returning a
' Variance for each compared public field whose values differ.
Imports Microsoft.Win32

Partial Public Class Non_SQL
	Implements IDisposable

	Partial Structure Reporting_Config_Struc
		Implements IDisposable

		''' <summary>
		''' Resets the reporting settings for reuse: each collection field that is set is emptied
		''' with Clear, and the text settings named here become empty strings. Collections left as
		''' Nothing are skipped, so a default instance can be disposed without error. Clear empties
		''' the list object itself, so any other copy of this structure that holds the same
		''' reference sees it emptied too.
		''' </summary>
		Public Sub Dispose() Implements IDisposable.Dispose
			If Item_List IsNot Nothing Then
				Item_List.Clear()
			End If
			If NotFound_Item_List IsNot Nothing Then
				NotFound_Item_List.Clear()
			End If
			Config_Name = ""
			Hdr_2_copies = ""
			Med_Formatting = "" 'For Bold
			MAR_Orientation = ""
			MAR_Morning = ""
			MAR_Noon = ""
			MAR_Evening = ""
			MAR_Bedtime = ""
			MAR_Intake = ""
			MAR_Title = ""
			MAR_PRN_Title = ""
			MAR_PRN_Text = ""
			MAR_NB_Title = ""
			MAR_Text_Unused = ""
			MAR_CSA_Color = ""
			MAR_CSA_Text = ""
			MAR_Top_1_Image = ""
			If MAR_Top IsNot Nothing Then
				MAR_Top.Clear()
			End If
			MAR_Top_2_Image = "" 'Patient info etc from Next page
			If MAR_Top_2 IsNot Nothing Then
				MAR_Top_2.Clear() ' Next page to LINE1 of grid 
			End If
			MAR_Top_Font = ""
			MAR_Top2_Font = ""
			MAR_Sig_Image = ""
			If MAR_Sig IsNot Nothing Then
				MAR_Sig.Clear() ' Last -2 Line of Med Admin Rx
			End If
			MAR_Sig_Font = "" ' Last -2 Line Font of Med Admin Rx
			MAR_Allerg_1 = ""
			MAR_Allerg_2 = ""
			MAR_Allerg_3 = ""
			MAR_Bot_1_Image = ""
			If MAR_Bot IsNot Nothing Then
				MAR_Bot.Clear() ' Bottom section of header
			End If
			MAR_Bot_Font = "" ' Line of patient details
			MAR_Final_Text1 = ""
			MAR_Final_Text2 = ""
			MAR_Final_Text3 = ""
			MAR_Final_Image = ""
			' INVENTORY REPORT
			QOH_Title = ""
			QOH_CSA_Color = ""
			QOH_Top_1_Image = ""
			If QOH_Top IsNot Nothing Then
				QOH_Top.Clear()
			End If
			QOH_Top_Font = ""
			QOH_Bot_1_Image = ""
			If QOH_Bot IsNot Nothing Then
				QOH_Bot.Clear()
			End If
			QOH_Bot_Font = ""
			' Second Heading on MEd administration record
			HDR2_Top_1_Image = ""
			If HDR2_Top IsNot Nothing Then
				HDR2_Top.Clear()
			End If
			HDR2_Top_Font = ""
			HDR2_Top_Repeat = "" 'For Blister when you want info on each 
			HDR2_Bot_Repeat = ""
			HDR2_Bot_Image = ""
			If HDR2_Bot IsNot Nothing Then
				HDR2_Bot.Clear()
			End If
			HDR2_Bot_Font = ""
			RxList_Rxno_Font = ""

			MOR_Allerg_1 = ""
			MOR_Allerg_2 = ""
			MOR_Allerg_3 = ""
			If MOR_Bot IsNot Nothing Then
				MOR_Bot.Clear() ' Bottom section of header
			End If
			MOR_Bot_Font = "" ' Line of patient details
			MOR_Bot_1_Image = ""
			MOR_CSA_Color = ""
			MOR_Final_Image = ""
			MOR_Final_Text1 = ""
			MOR_Final_Text2 = ""
			MOR_Final_Text3 = ""
			MOR_Initials = "" ' Username that prepared the report
			MOR_Intake = "" ' Label for Rx Intakes (Past it only true 
			MOR_Morning = "" ' Time Morning
			MOR_Noon = "" ' Time Noon
			MOR_Evening = "" ' Time Evening
			MOR_Bedtime = "" ' Time Bedtime
			MOR_NB_Title = "" ' Next Bottle Field on Rx List
			MOR_Orientation = "" ' Portrait or Landscape
			MOR_PRN_Text = ""
			MOR_PRN_Title = ""
			MOR_Sig_Image = "" ' Image top Left Of signature Field ( if any)
			If MOR_Sig IsNot Nothing Then
				MOR_Sig.Clear() ' Last -2 Line of Med Admin Rx
			End If
			MOR_Sig_Font = "" ' Last -2 Line Font of Med Admin Rx
			MOR_Text_Unused = ""
			MOR_Title = ""
			If MOR_Top IsNot Nothing Then
				MOR_Top.Clear()
			End If
			If MOR_Top_2 IsNot Nothing Then
				MOR_Top_2.Clear() ' Next page to LINE1 of grid 
			End If
			MOR_Top_1_Image = "" ' Top of first page
			MOR_Top_2_Image = "" 'Patient info etc from Next page
			MOR_Top_Font = ""
			MOR_Top2_Font = ""
			'Loose Pill section
			POS_Title = ""
			POS_Qty = ""
			POS_Top_1_Image = ""
			If POS_Top IsNot Nothing Then
				POS_Top.Clear()
			End If
			POS_Top_Font = ""
			POS_Bot_Image = ""
			If POS_Bot IsNot Nothing Then
				POS_Bot.Clear()
			End If
			POS_Bot_Font = ""
			' Pharm_Order Section
			POC_Title = ""
			POC_Top_Image = ""
			If POC_Top IsNot Nothing Then
				POC_Top.Clear()
			End If
			POC_Top_Font = ""
			POC_Bot_Image = ""
			If POC_Bot IsNot Nothing Then
				POC_Bot.Clear()
			End If
			POC_Bot_Font = ""
			' ****** PHASE II 3/22/2018
			' Monthly Visit Report
			If MVR_TOP IsNot Nothing Then
				MVR_TOP.Clear()
			End If
			If MVR_BOT IsNot Nothing Then
				MVR_BOT.Clear()
			End If
			MVR_Top_Font = ""
			MVR_Bot_Font = ""
			MVR_Top_Image = ""
			MVR_Bot_Image = ""
			' Medication Change Report
			If MDC_TOP IsNot Nothing Then
				MDC_TOP.Clear()
			End If
			If MDC_BOT IsNot Nothing Then
				MDC_BOT.Clear()
			End If
			MDC_Top_Font = ""
			MDC_Bot_Font = ""
			MDC_Top_Image = ""
			MDC_Bot_Image = ""

			' PROFILE REPORT 
			If Profile_TOP IsNot Nothing Then
				Profile_TOP.Clear()
			End If
			If Profile_BOT IsNot Nothing Then
				Profile_BOT.Clear()
			End If
			Profile_Top_Font = ""
			Profile_Bot_Font = ""
			Profile_Top_Image = ""
			Profile_Bot_Image = ""

			' PRN MEDICATON HISTORY REPORT
			If PRN_Med_Sheet_TOP IsNot Nothing Then
				PRN_Med_Sheet_TOP.Clear()
			End If
			If PRN_Med_Sheet_BOT IsNot Nothing Then
				PRN_Med_Sheet_BOT.Clear()
			End If
			If PRN_Med_Sheet_Columns IsNot Nothing Then
				PRN_Med_Sheet_Columns.Clear()
			End If
			PRN_Med_Sheet_Top_Font = ""
			PRN_Med_Sheet_Bot_Font = ""
			PRN_Med_Sheet_Top_Image = ""
			PRN_Med_Sheet_Bot_Image = ""

			' Rx List Report
			If Rxlist_TOP IsNot Nothing Then
				Rxlist_TOP.Clear()
			End If
			If Rxlist_BOT IsNot Nothing Then
				Rxlist_BOT.Clear()
			End If
			If RxList_Fields IsNot Nothing Then
				RxList_Fields.Clear()
			End If
			RXlist_Top_Font = ""
			Rxlist_Bot_Font = ""
			Rxlist_Top_Image = ""
			Rxlist_Bot_Image = ""
		End Sub
	End Structure

	''' <summary>
	''' Holds one named configuration's detailed settings; Config_Struc keeps one of these as Std,
	''' and Full_Config_Struc keeps a list of them.
	''' </summary>
	Structure Detailed_Config_Struc
		Implements IDisposable

		Public Item_List As List(Of String)
		Public NotFound_Item_List As List(Of String)
		Public Config_Name As String
		Public Print_Rpt As Boolean
		Public Cell_LogoType As String
		Public Logo_Header As Boolean
		Public Int_Time_Type As String
		Public FilterName As String
		Public Photo_Hdr As Boolean
		Public Error_View_Mode As Integer
		Public Compressed As Boolean
		Public Compress_Mode As String
		Public Label_32_Days As Boolean
		Public Weekly_32 As Boolean
		Public Int_Times_Separate_Label As Boolean
		Public Allow_Non_Continuous_Label As Boolean
		Public Unused_Bottom As Boolean
		Public Pack_2D As Boolean
		Public Pack_Pharmacist As Boolean
		Public Use_Color_Compress As Boolean
		Public Use_Color_Std As Boolean
		Public Use_Color_Reports As Boolean
		Public Use_Color_PRN As Boolean
		Public Color_Reduce As Boolean
		Public Force_Db_Desc As Boolean
		Public Print_Brand As Boolean
		Public Gen_Text As String
		Public Page_Count As Boolean
		Public Patient_Bot_Label As Boolean
		Public Serial_No As Boolean
		Public Serial_Length As String
		Public Serial_Numbering As String
		Public Expiry_Period As Integer
		Public Expiry_Period_PRN As Integer
		Public Expiry_CalcDate As Integer
		Public Date_Format As Integer
		Public Expiry_Within_cell As String
		Public Expiry_On_HDR As String
		Public Med_Batch_Cell As Boolean
		Public MEd_Expiry_Cell As Boolean
		Public MEd_Imprint_Cell As Boolean
		Public Med_Mfg_Cell As Boolean
		Public Med_Presc_Cell As Boolean
		Public RxNo_Cell As Boolean
		Public Photo_Cell As Boolean
		Public Numbers_Cell As Boolean
		Public Instructions_Cell As Boolean
		Public Top_Hdr_Caps As String
		Public Header_Shading As Integer
		Public Grid_Hdr_Caps As String
		Public Grid_Font_Size As Integer
		Public Instr_Language As Integer
		Public CSA_Highlight As Integer
		Public Show_HD_Icon As Integer
		Public CSA_Color As String
		Public Blister_Caps As String
		Public Blister_Font As Integer
		Public Grid_Font As Integer
		Public Hdr_Format As String
		Public HDR_Grid_Caution As Boolean
		Public Med_Prefix As String
		Public Total_Pill_Qty As Boolean
		Public PRN_Numbers As Boolean
		Public PRN_28_Days As Boolean
		Public PRN_Asis_Desc As Boolean
		Public PRN_Std_Hdr As Boolean
		Public PRN_Numbering As String
		Public PRN_Number_Order As String
		Public NbDays_Default As Integer
		Public Monthly_Fill As Boolean
		Public Sort_Seq As Integer
		Public Smallest_Font_Size As Integer
		Public Blister_Limit_Meds As Integer
		Public Blister_Meds_Format As String
		Public Man_Int_Allow_Profile As Boolean
		Public Man_Int_Allow_Treatment As Boolean
		Public User_Defined_Set_Name As String
		Public Field_Titles As List(Of Field_Titles_Struc)

		''' <summary>
		''' Clears the three lists in place and blanks every String setting, but leaves every
		''' Boolean and Integer setting untouched, so a disposed value still carries its old flags
		''' and sizes. Lists that are Nothing are skipped.
		''' </summary>
		Public Sub Dispose() Implements IDisposable.Dispose
			If Item_List IsNot Nothing Then
				Item_List.Clear()
			End If
			If NotFound_Item_List IsNot Nothing Then
				NotFound_Item_List.Clear()
			End If
			If Field_Titles IsNot Nothing Then
				Field_Titles.Clear()
			End If
			Config_Name = ""
			Cell_LogoType = ""
			Int_Time_Type = ""
			FilterName = ""
			Compress_Mode = ""
			Gen_Text = ""
			Serial_Length = ""
			Serial_Numbering = ""
			Expiry_Within_cell = ""
			Expiry_On_HDR = ""
			Top_Hdr_Caps = ""
			Grid_Hdr_Caps = ""
			CSA_Color = ""
			Blister_Caps = ""
			Hdr_Format = ""
			Med_Prefix = ""
			PRN_Numbering = ""
			PRN_Number_Order = ""
			Blister_Meds_Format = ""
			User_Defined_Set_Name = ""
		End Sub
	End Structure
	''' <summary>
	''' Groups one configuration of each kind: the common, detailed (Std), reporting (Rpt) and HL7
	''' parts.
	''' </summary>
	Structure Config_Struc
		Implements IDisposable

		Public Common As Common_Config_Struc
		Public Std As Detailed_Config_Struc
		Public Rpt As Reporting_Config_Struc
		Public HL7 As HL7_Config_Struc
		''' <summary>
		''' Inside a structure method the fields are reached through Me, so each part's Dispose
		''' works on the stored field itself rather than on a copy. Parts are reset in the order
		''' Std, Rpt, Common, HL7.
		''' </summary>
		Public Sub Dispose() Implements IDisposable.Dispose
			Std.Dispose()
			Rpt.Dispose()
			Common.Dispose()
			HL7.Dispose()
		End Sub
	End Structure

	Structure Full_Config_Struc
		Implements IDisposable

		Public HL7 As HL7_Config_Struc
		Public Common As Common_Config_Struc
		Public Std As List(Of Detailed_Config_Struc)
		Public Rpt As List(Of Reporting_Config_Struc)
		''' <summary>
		''' Std and Rpt must both be non-Nothing lists, because Count is read without a check.
		''' Std(f) and Rpt(f) return copies of each element, so the string resets apply to those
		''' copies, while the lists they reference are still cleared in place; the Clear calls that
		''' follow then drop the stored elements.
		''' </summary>
		Sub Dispose() Implements IDisposable.Dispose
			For f = 0 To Std.Count - 1
				Std(f).Dispose()
			Next
			For f = 0 To Rpt.Count - 1
				Rpt(f).Dispose()
			Next
			Std.Clear()
			Rpt.Clear()
			Common.Dispose()
			HL7.Dispose()
		End Sub
	End Structure

	''' <summary>
	''' Describes one grid column by name, position and Size; a Col_loc of -1 is treated specially
	''' when sorting.
	''' </summary>
	Structure GridView_Struc
		Implements IComparable

		Dim Colname As String
		Dim Col_loc As Integer
		Dim Size As Integer

		''' <summary>
		''' Puts columns that have a position first, in ascending Col_loc order, then columns whose
		''' Col_loc is -1, ordered by name. Example: A at -1, B at 2 and C at 0 sort as C, B, A. obj
		''' is read late-bound, so it must be a GridView_Struc, and obj.colname resolves to Colname
		''' because member lookup is case-insensitive.
		''' </summary>
		Function CompareTo(obj As Object) As Integer Implements IComparable.CompareTo
			If Col_loc = -1 And obj.Col_loc = -1 Then
				Return Colname.CompareTo(obj.colname)
			ElseIf Col_loc = -1 And obj.Col_loc <> -1 Then
				Return 1
			ElseIf Not Col_loc = -1 And obj.Col_loc = -1 Then
				Return -1
			Else
				Return Col_loc.CompareTo(obj.col_loc)
			End If
		End Function
	End Structure

	''' <summary>
	''' One medication line; CompareTo orders lines by name, Rx number and the pattern of zero slots
	''' in the intake code.
	''' </summary>
	Structure M_Line_Struc
		Implements IComparable

		Public Rx_No As String
		Public RX_Name As String
		Public RX_Form As String
		Public RX_Desc As String
		Public RX_Qty As Integer
		Public Rx_Instr As String
		Public RX_Prescriber As String
		Public RX_Intake_Code As String
		Public Rx_NDCNo As String
		Public Copies As String
		Public Refills As Integer
		Public Drug_Mfg As String
		Public Brand_Name As String
		Public RX_Batch As String
		Public RX_Expiry As String
		Public Presc_First_Name As String
		Public Presc_Last_Name As String
		Public Presc_MI As String
		Public Presc_Adr1 As String
		Public Presc_Adr2 As String
		Public Presc_City As String
		Public Presc_State As String
		Public Presc_Zip As String
		Public Presc_Phone As String
		Public Side_Effects As String
		Public Qty_PRN As Integer
		Public Rx_StartDate As Date
		Public Med_Grouping As String
		Public Rx_Imprint As String
		Public DUMMY1 As String
		Public DUMMY2 As String
		Public AM_Receive_Time As String
		Public PM_Receive_Time As String
		Public SP_Receive_Time As String
		Public HS_Receive_Time As String
		Public Generic_Name As String
		Public Main_Indication As String
		Public Rx_EndDate As Date
		Public Profile_Only As String
		Public MI_MEDNO As Integer
		Public AM_HOA As String
		Public PM_HOA As String
		Public SP_HOA As String
		Public HS_HOA As String
		Public Orig_Rx_Date As String
		Public Presc_ID As Integer
		Public Presc_Fax As String
		Public Presc_email As String
		Public HoldUntil_Date As Date
		Public Orig_Rx_NAme As String 'orig_Rx_Name
		Public Orig_Rx_Desc As String 'Orig_Rx_Desc
		Public Cautionary_Statement As String
		Public Custom_Intake_Time As String
		Public Lng_Instr As String
		Public SIG_No As Integer
		Public Guid As String
		Public Treatment As String
		Public CSA_Schedule As String
		Public HD_Group As String
		Public Custom1 As String
		Public Custom2 As String
		Public Custom3 As String
		Public NDC_Custom1 As String
		Public NDC_Custom2 As String
		Public NDC_Custom3 As String
		''' <summary>
		''' Builds a sort key from RX_Name, Rx_No and a four-character flag string, then compares
		''' the keys as strings. The flags are added only when both RX_Intake_Code values split into
		''' exactly four parts on ";". Otherwise neither side gets flags, and the order rests on
		''' name and number alone.
		''' </summary>
		Function CompareTo(obj As Object) As Integer Implements IComparable.CompareTo
			Dim v1 As String() = Split(RX_Intake_Code, ";")
			Dim v2 As String() = Split(obj.RX_Intake_Code, ";")
			Dim v1s As String = ""
			Dim v2s As String = ""
			If v1.Length = 4 And v2.Length = 4 Then
				For f = 0 To 3
					' A part equal to "0" gives True, which CInt turns into -1 and Math.Abs into
					' 1; any other part gives 0. So "1;0;0;2" becomes "0110", marking the zero
					' slots.
					v1s += Math.Abs(CInt(v1(f) = "0")).ToString
					v2s += Math.Abs(CInt(v2(f) = "0")).ToString
				Next
			End If
			' obj is read late-bound, with obj.rx_name resolving to RX_Name, so it must be an
			' M_Line_Struc.
			Return (RX_Name & Rx_No & v1s.ToString).CompareTo(obj.rx_name & obj.rx_no & v2s.ToString)
		End Function
	End Structure
	''' <summary>
	''' One medication record; values sort by name and can be diffed field by field against another
	''' record.
	''' </summary>
	Structure Med_Info_Struc
		Implements IComparable

		Public Med_No As Integer
		Public RXNO As String
		Public IDNO As Integer
		Public Sig_NO As Integer
		Public NDC As String
		Public NAME As String
		Public DESCRIPTION As String
		Public MANUFACTURER As String
		Public PRESCRIBER As String
		Public REFILLS As Integer
		Public INSTRUCTIONS As String
		Public INTAKE_Code As String
		Public DRUG_FORM As String
		Public Side_Effects As String
		Public PRN_QTY As String
		Public ON_HOLD As String
		Public HOLD_DATE As Date
		Public BRAND_NAME As String
		Public IMPRINT As String
		Public AM_RECEIVED As String
		Public PM_RECEIVED As String
		Public SP_RECEIVED As String
		Public HS_RECEIVED As String
		Public START_DATE As Date
		Public END_DATE As Date
		Public MAIN_INDICATION As String
		Public RX_NOTE As String
		Public SPC_PROCESS As String
		Public GENERIC As String
		Public PROFILE_ONLY As String
		Public Treatment As String
		Public Manual_Input As String
		Public AM_HOA As String
		Public PM_HOA As String
		Public SP_HOA As String
		Public HS_HOA As String
		Public Orig_Rx_Date As Date
		Public Cautionary_Statement As String
		Public Custom_Intake_Time As String
		Public Presc_ID As Integer
		Public RX_Qty As Integer
		Public Lng_Instr As String
		Public Custom1 As String
		Public Custom2 As String
		Public Custom3 As String
		Public Guid As String

		''' <summary>
		''' Orders by NAME only and ignores case by upper-casing both sides. NAME must not be
		''' Nothing on either record, or the ToUpper and ToString calls fail.
		''' </summary>
		Function CompareTo(obj As Object) As Integer Implements IComparable.CompareTo
			Return Me.NAME.ToUpper.CompareTo(obj.Name.ToString.ToUpper)
		End Function
		''' <summary>
		''' Compares val1 and val2; the instance it is called on plays no part. It walks the public
		''' fields of val1's runtime type and returns one Variance per differing field, named after
		''' that field, in GetFields order. Both arguments should share that type, because each
		''' field is read from val2 as well.
		''' </summary>
		Function DetailedCompare(Of T)(val1 As T, val2 As T) As List(Of Variance)
			Dim diffsList As New List(Of Variance)()
			Dim fields As System.Reflection.FieldInfo() = val1.[GetType]().GetFields()
			For Each field As System.Reflection.FieldInfo In fields
				Dim varx As New Variance
				' A Date field's type name is System.DateTime, so the check matches it and both
				' values are cut to the day before comparing: values on the same day at 08:00 and
				' 17:30 count as equal.
				If field.FieldType.ToString.ToUpper.Contains("DATETIME") Then
					varx.valA = field.GetValue(val1)
					varx.valA = CDate(varx.valA).Date
					varx.valB = field.GetValue(val2)
					varx.valB = CDate(varx.valB).Date
				Else
					varx.valA = field.GetValue(val1)
					varx.valB = field.GetValue(val2)
				End If

				' Equals is called on val1's value, so strings compare by content and boxed
				' numbers and dates by value.
				If Not varx.valA.Equals(varx.valB) Then
					varx.Prop = field.Name
					diffsList.Add(varx)

				End If
			Next
			Return diffsList
		End Function

		''' <summary>
		''' Works as DetailedCompare does, except that any field whose name contains the text held
		''' in Field_HOA is skipped and never reported. The name match is case-sensitive.
		''' </summary>
		Function HL7_Compare(Of T)(val1 As T, val2 As T) As List(Of Variance)
			Dim diffsList As New List(Of Variance)()
			Dim fields As System.Reflection.FieldInfo() = val1.[GetType]().GetFields()
			For Each field As System.Reflection.FieldInfo In fields
				If Not field.Name.Contains(Field_HOA) Then
					Dim varx As New Variance
					If field.FieldType.ToString.ToUpper.Contains("DATETIME") Then
						varx.valA = field.GetValue(val1)
						varx.valA = CDate(varx.valA).Date
						varx.valB = field.GetValue(val2)
						varx.valB = CDate(varx.valB).Date
					Else
						varx.valA = field.GetValue(val1)
						varx.valB = field.GetValue(val2)
					End If

					If Not varx.valA.Equals(varx.valB) Then
						varx.Prop = field.Name
						diffsList.Add(varx)

					End If
				End If
			Next
			Return diffsList
		End Function
	End Structure

	''' <summary>
	''' Carries the Med_Info_Struc fields except the four HOA fields, Custom_Intake_Time and Guid,
	''' and adds Batch and Expiry. It defines no sort order of its own.
	''' </summary>
	Structure Med_Info_Change_Struc
		Public Med_No As Integer
		Public RXNO As String
		Public IDNO As Integer
		Public Sig_NO As Integer
		Public NDC As String
		Public NAME As String
		Public DESCRIPTION As String
		Public MANUFACTURER As String
		Public PRESCRIBER As String
		Public REFILLS As Integer
		Public INSTRUCTIONS As String
		Public INTAKE_Code As String
		Public DRUG_FORM As String
		Public Side_Effects As String
		Public PRN_QTY As String
		Public ON_HOLD As String
		Public HOLD_DATE As Date
		Public BRAND_NAME As String
		Public IMPRINT As String
		Public AM_RECEIVED As String
		Public PM_RECEIVED As String
		Public SP_RECEIVED As String
		Public HS_RECEIVED As String
		Public START_DATE As Date
		Public END_DATE As Date
		Public MAIN_INDICATION As String
		Public RX_NOTE As String
		Public SPC_PROCESS As String
		Public GENERIC As String
		Public PROFILE_ONLY As String
		Public Treatment As String
		Public Manual_Input As String
		Public Orig_Rx_Date As Date
		Public Cautionary_Statement As String
		Public Presc_ID As Integer
		Public RX_Qty As Integer
		Public Lng_Instr As String
		Public Custom1 As String
		Public Custom2 As String
		Public Custom3 As String
		Public Batch As String
		Public Expiry As String
		''' <summary>
		''' Runs the same reflection diff as Med_Info_Struc.DetailedCompare, with dates again
		''' compared by day only. Passing two Med_Info_Change_Struc values makes Batch and Expiry
		''' part of the comparison.
		''' </summary>
		Function DetailedCompare(Of T)(val1 As T, val2 As T) As List(Of Variance)
			Dim diffsList As New List(Of Variance)()
			Dim fields As System.Reflection.FieldInfo() = val1.[GetType]().GetFields()
			For Each field As System.Reflection.FieldInfo In fields
				Dim varx As New Variance
				If field.FieldType.ToString.ToUpper.Contains("DATETIME") Then
					varx.valA = field.GetValue(val1)
					varx.valA = CDate(varx.valA).Date
					varx.valB = field.GetValue(val2)
					varx.valB = CDate(varx.valB).Date
				Else
					varx.valA = field.GetValue(val1)
					varx.valB = field.GetValue(val2)
				End If

				If Not varx.valA.Equals(varx.valB) Then
					varx.Prop = field.Name
					diffsList.Add(varx)

				End If
			Next
			Return diffsList
		End Function

	End Structure

	''' <summary>
	''' One patient record; DetailedCompare diffs two of them field by field.
	''' </summary>
	Structure Patient_Info_Struc
		Public IDNO As Integer
		Public FirstName As String
		Public LastName As String
		Public BIRTHNAME As String
		Public BIRTHDATE As String
		Public ADRESS1 As String
		Public ADRESS2 As String
		Public CITY As String
		Public STATE As String
		Public ZIP As String
		Public Full_Adress As String
		Public PHONE As String
		Public LOCATION As String
		Public FACILITY_ID As String
		Public LANGUAGE As String
		Public COMMENT As String
		Public DIAGNOSIS As String
		Public ALLERGIES As String
		Public OTHER_INFO As String
		Public SUSPEND As String
		Public SEX As String
		Public LAST_DISP_DATE As Date
		Public LAST_Import As Date
		Public PATIENT_DOCTOR As String
		Public PATIENT_DR_ID As Integer
		Public INTAKE_TIMES As String
		Public CUSTOM_SET As String
		Public AM_Rcv_Time As String
		Public PM_Rcv_Time As String
		Public SP_Rcv_Time As String
		Public HS_Rcv_Time As String
		Public Fill_Date As Date
		Public Config_Name As String
		Public Caller As String
		Public FileNo As String
		Public LOCKED As String
		Public LAST_TSTMP As String
		Public Skip_First_Intakes As Integer
		Public Blister_guid As String
		Public Pack_guid As String
		Public Blister_status As String
		Public Import_Freeze As Boolean
		Public DayCare As String
		Public Deep_Blister As Boolean
		''' <summary>
		''' Unlike the medication diffs, Date fields here are compared in full, so LAST_DISP_DATE,
		''' LAST_Import or Fill_Date values that differ only in time of day are reported.
		''' Full_Adress is one of the names that the exclusion below skips.
		''' </summary>
		Function DetailedCompare(Of T)(val1 As T, val2 As T) As List(Of Variance)
			Dim diffsList As New List(Of Variance)()
			Dim fields As System.Reflection.FieldInfo() = val1.[GetType]().GetFields()
			For Each field As System.Reflection.FieldInfo In fields

				' Fields whose name starts with "FULL" (in any case) or contains
				' "PATIENT_DR_ID" are not compared. A change in PATIENT_DR_ID alone is never
				' reported, while PATIENT_DOCTOR still is.
				If Not field.Name.StartsWith("FULL", StringComparison.OrdinalIgnoreCase) And Not field.Name.Contains("PATIENT_DR_ID") Then
					Dim varx As New Variance
					varx.Prop = field.Name
					varx.valA = field.GetValue(val1)
					varx.valB = field.GetValue(val2)

					If Not varx.valA.Equals(varx.valB) Then
						diffsList.Add(varx)
					End If
				End If
			Next
			Return diffsList
		End Function

	End Structure


	Structure A_Line_Struc
		Dim Add_Intake_Time As String
		Dim Add_Intake_Code As String
	End Structure

	Structure Antivirus_Info
		Public Name As String
		Public Up_to_Date As Boolean
	End Structure

	Structure Cfg_Mgr_Struc
		Dim Cfg_No As Integer
		Dim Cfg_Name As String
		Dim Cfg_Default As Boolean
	End Structure

	''' <summary>
	''' One named and numbered color set, holding an Integer color value for each of the AM, PM, SP
	''' and HS slots and one for PRN.
	''' </summary>
	Structure Color_Set_Struc
		Dim Color_Set_Name As String
		Dim Color_Set_No As Integer
		Dim Color_AM As Integer
		Dim Color_PM As Integer
		Dim Color_SP As Integer
		Dim Color_HS As Integer
		Dim Color_PRN As Integer
	End Structure

	''' <summary>
	''' Records which component changed a configuration, when it changed and on which machine;
	''' Config_Change_Struct carries the per-field old and new values.
	''' </summary>
	Structure Config_Change_Info_Struc
		Dim Component As String
		Dim Tstamp As Date
		Dim Machine_Name As String
	End Structure

	Structure Config_Change_Struct
		Dim Field As String 'Fieldname changed
		Dim Component As String 'The Form/Area changed
		Dim Sub_Component As String ' A sub form /Area  (maybe drilled down)
		Dim Old_Value As String ' Previous Value
		Dim New_Value As String ' Changed Value
	End Structure

	''' <summary>
	''' Outcome of a connection attempt: Conn_Success, with any message text in Err_Msg.
	''' </summary>
	Structure DB_Conn_Result
		Public Conn_Success As Boolean
		Public Err_Msg As String
	End Structure

	Structure DB_Return_Struc
		Public Result As Boolean
		Public Error_Message As String
	End Structure

End Class
