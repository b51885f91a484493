' Holds the shared state of the drug-information editor: per-drug string lists, selected dates and
' intake lists for the AM, PM, SP and HS periods, day and schedule codes, and the edit-tracking
' fields. Return_Med_Info_From_Current_Data reads the DrugInfo form, plus three fields of
' RX_Custom_Fields, into one Med_Info_Change_Struc snapshot. Validate_Changes takes that snapshot,
' compares it property by property with Original_Med_Info, and sets DrugInfo_Changes_Made to 0, 1
' or 2. The change level is only as accurate as the Original_Med_Info it is compared against.
Imports Common.Non_SQL
Imports Common

Partial Module DrugInfo_Module

#Region "Variable Declarations"
    Private NDC_Data As Non_SQL.NDCData_Struc
    Public Rx_Name As List(Of String) = New List(Of String)()
    Public Rx_Description As List(Of String) = New List(Of String)()
    Public Rx_NDC As List(Of String) = New List(Of String)()
    Public Rx_Form As List(Of String) = New List(Of String)()
    Public RxBatch As List(Of String) = New List(Of String)()
    Public RxExpiry As List(Of String) = New List(Of String)()
    Public Rx_Side_Effects As List(Of String) = New List(Of String)()
    Public Rx_Mfg As List(Of String) = New List(Of String)()
    Public RX_Brand As List(Of String) = New List(Of String)()
    Public RxGeneric As List(Of String) = New List(Of String)()
    Public RX_Imprint As List(Of String) = New List(Of String)()
    Public RX_Caution As List(Of String) = New List(Of String)()
    Public Rx_Spc_Process As List(Of String) = New List(Of String)()
    Public Valid_AM_Custom_dates As Boolean
    Public Valid_PM_Custom_dates As Boolean
    Public Valid_SP_Custom_dates As Boolean
    Public Valid_HS_Custom_dates As Boolean


    Public Selected_Dates_AM As List(Of DateTime) = New List(Of DateTime)
    Public Selected_Dates_PM As List(Of DateTime) = New List(Of DateTime)
    Public Selected_Dates_SP As List(Of DateTime) = New List(Of DateTime)
    Public Selected_Dates_HS As List(Of DateTime) = New List(Of DateTime)


    Public Cur_Intake_No As Integer

    Public Const Invalid_Date As DateTime = #1/1/2100#

    Private Original_Med_Intake_Time As String
    Private Original_SPC_Process As String
    Private Original_Instr As String
    Private Original_Lng_Instr As String
    Private Original_Med_Info As Med_Info_Change_Struc
    Private AWS_Xlate As AWS_Translate = New AWS_Translate()


    Public Const Mon_Abbrev As String = "(MO)"
    Public Const Tue_Abbrev As String = "(TU)"
    Public Const Wed_Abbrev As String = "(WE)"
    Public Const Thu_Abbrev As String = "(TH)"
    Public Const Fri_Abbrev As String = "(FR)"
    Public Const Sat_Abbrev As String = "(SA)"
    Public Const Sun_Abbrev As String = "(SU)"

    Public Const Sun_Full As String = "Sunday"
    Public Const Mon_Full As String = "Monday"
    Public Const Tue_Full As String = "Tuesday"
    Public Const Wed_Full As String = "Wednesday"
    Public Const Thu_Full As String = "Thursday"
    Public Const Fri_Full As String = "Friday"
    Public Const Sat_Full As String = "Saturday"


    Public Intake_Time As String

    Public NDC_Data_Changes As Boolean
    Public Orig_Batch As String
    Public Orig_Expiry As String
    Public Orig_Drug_Name As String
    Public Orig_NDC As String

    ''' <summary>
    ''' Schedule-check codes are distinct integers from 0 to 14. The day codes run from Sunday (8)
    ''' to Saturday (14) in order, so a day code minus Chk_Sun gives 0 to 6, Sunday first.
    ''' </summary>
    Public Const Chk_EveryDay As Integer = 0
    Public Const Chk_Ev_Oth_Day As Integer = 1
    Public Const Chk_Ev_xx_days As Integer = 2
    Public Const Chk_Mth_1 As Integer = 3
    Public Const Chk_Mth_2 As Integer = 4
    Public Const Chk_Odd As Integer = 5
    Public Const Chk_Even As Integer = 6
    Public Const Chk_Custom As Integer = 7
    Public Const Chk_Sun As Integer = 8
    Public Const Chk_Mon As Integer = 9
    Public Const Chk_Tue As Integer = 10
    Public Const Chk_Wed As Integer = 11
    Public Const Chk_Thu As Integer = 12
    Public Const Chk_Fri As Integer = 13
    Public Const Chk_Sat As Integer = 14

    Public Const Nb_Possible_Times As Integer = 14


#Region "Multi-Lingual Constants"
    Public Const Custom_Desc As String = "Custom..."

    ''' <summary>
    ''' The doubled quotes are VB escapes, so this string holds the quote characters around the
    ''' words As Received.
    ''' </summary>
    Public Const As_Received_Desc As String = """As Received"""

#End Region

    Public AM_Intake_List As List(Of String) = New List(Of String)()
    Public PM_Intake_List As List(Of String) = New List(Of String)()
    Public SP_Intake_List As List(Of String) = New List(Of String)()
    Public HS_Intake_List As List(Of String) = New List(Of String)()

    Public Instruction_List As List(Of String) = New List(Of String)()
    Public Lng_Instruction_List As List(Of String) = New List(Of String)()
    Public SPC_Process_List As List(Of String) = New List(Of String)()
    Public SPC_Process_Full As String = ""

    'something in the SIG that requires splitting of the instructions and the available list
    Public Split_SIG_Index As Integer = 0
    Public Last_Scrolling_Index As Integer = 0

    Private DrugInfo_Ignore_List As List(Of String) = New List(Of String)()
    Public Intake_Error As String = ""

    Public Other_Text_Error As String = ""

    Private Abbrev As String = ""

    Public Groupings As List(Of Med_Grouping_Struc) = New List(Of Med_Grouping_Struc)()
    Public Row_Added As Boolean = False

#End Region

#Region "Enumerations"
    '   0 means that no values are changed in the database
    '   2 means that only the batch and expiry data has been modified.
    '     *if only batch and expiry are changed, no prescription events are affected. Therefore we 
    '     do not need to trigger any regeneration or notification.
    '   1 means that another piece of info has been changed.
    Public DrugInfo_Changes_Made As Integer = 0
#End Region


#Region "General Methods"

    Private Sub Validate_Changes()
        'this sub is to be called when Return key is depressed or when the cursor leaves any form elements
        'to re-assess the current state of all fields and compare to the original data. 
        'the state of DrugInfo_Changes_Made will be updated accordingly.


        Dim current_med_info As Med_Info_Change_Struc = Return_Med_Info_From_Current_Data()

        ' One Variance entry per property whose value differs; only its Prop name is read here.
        Dim Detailed_Changes As List(Of Variance)

        Dim No_Rx_Change As Integer = 0
        Dim Secondary_Change As Integer = 0

        ' DetailedCompare is called on the current snapshot but is also passed it explicitly, with
        ' the original as the first argument.
        Detailed_Changes = current_med_info.DetailedCompare(Original_Med_Info, current_med_info)

        ' Reset first, so a field that was edited and then restored to its original value drops
        ' the level back to 0.
        DrugInfo_Changes_Made = 0
        For Inc = 0 To Detailed_Changes.Count - 1
            ' The match is a case-insensitive substring test on the property name, so any property
            ' whose name contains BATCH or EXPIRY counts as a batch/expiry change.
            If Detailed_Changes(Inc).Prop.ToUpper().Contains("BATCH") Or Detailed_Changes(Inc).Prop.ToUpper().Contains("EXPIRY") Then
                No_Rx_Change += 1
            Else
                Secondary_Change += 1
            End If
        Next Inc

        ' Worked cases: Batch and Expiry changed gives counts 2 and 0, so the result is 2. Batch
        ' and NAME changed gives 1 and 1, so the result is 1. No differences gives 0 and 0, so the
        ' value stays 0.
        If No_Rx_Change > 0 And Secondary_Change = 0 Then
            DrugInfo_Changes_Made = 2
            Exit Sub
        End If
        ' Any other change wins over batch/expiry changes, giving level 1.
        If Secondary_Change > 0 Then
            DrugInfo_Changes_Made = 1
        End If

    End Sub
#End Region

#Region "Med Info Struc"
    ''' <summary>
    ''' Copies every editable control into a fresh structure so Validate_Changes can compare it
    ''' field by field. Text fields are taken as typed, and check boxes are turned into strings.
    ''' </summary>
    Public Function Return_Med_Info_From_Current_Data() As Med_Info_Change_Struc

        Dim rewrite As Med_Info_Change_Struc

        With DrugInfo

            ' The intake code comes from Return_Temporary_Intake_Time rather than from a control,
            ' and CStr turns it into a string.
            rewrite.INTAKE_Code = CStr(Return_Temporary_Intake_Time())
            rewrite.RXNO = .Rx_No.Text
            rewrite.NAME = .Drug_Name.Text
            ' Formatting to yyyy-MM-dd and parsing back removes the time of day, so a picker value
            ' at 14:30 becomes midnight of the same day. Only the date part then matters in the
            ' comparison.
            rewrite.Orig_Rx_Date = CDate(Format(.Orig_Rx_Date.Value, "yyyy-MM-dd"))

            rewrite.DESCRIPTION = .Drug_Desc.Text
            rewrite.INSTRUCTIONS = .Instructions.Text
            rewrite.NDC = .NDC_COde.Text
            rewrite.MANUFACTURER = .Drug_Mfg.Text
            rewrite.PRESCRIBER = .Prescriber.Text
            ' CInt throws on empty or non-numeric text, so Presc_ID must hold an integer before a
            ' snapshot is taken.
            rewrite.Presc_ID = CInt(.Presc_ID.Text)
            rewrite.REFILLS = CInt(.Refills.Value.ToString)
            rewrite.DRUG_FORM = .Drug_Form_List.Text
            rewrite.ON_HOLD = .On_Hold_CB.Checked.ToString.ToUpper
            ' Stored as the text TRUE or FALSE rather than as a Boolean.
            rewrite.BRAND_NAME = .Brand_Name.Text
            rewrite.Side_Effects = .Side_effects.Text
            rewrite.Cautionary_Statement = .Caution.Text

            rewrite.Med_No = Cur_Pill_No
            rewrite.PRN_QTY = .PRN_Days.Value.ToString
            ' Unlike the start, end and original Rx dates, the hold date keeps its time of day.
            rewrite.HOLD_DATE = .On_Hold_Date.Value
            rewrite.START_DATE = CDate(Format(.Start_Date.Value, "yyyy-MM-dd"))
            rewrite.END_DATE = CDate(Format(.End_Date.Value, "yyyy-MM-dd"))
            rewrite.IMPRINT = .Drug_Imprint.Text
            rewrite.GENERIC = .Generic_Name.Text
            rewrite.MAIN_INDICATION = .Drug_Main_Ind.Text
            rewrite.RX_NOTE = .Notes_Lbl.Text
            ' Built by Return_SPC_Process_Final, not read straight from a control.
            rewrite.SPC_PROCESS = Return_SPC_Process_Final()
            rewrite.Batch = .Rx_Batch.Text
            rewrite.Expiry = .Rx_Expiry.Text
            ' PROFILE_ONLY, Treatment and Manual_Input are encoded as Y or N.
            If .PROFILE_ONLY.Checked Then
                rewrite.PROFILE_ONLY = "Y"
            Else
                rewrite.PROFILE_ONLY = "N"
            End If
            If .Treatment.Checked Then
                rewrite.Treatment = "Y"
            Else
                rewrite.Treatment = "N"
            End If
            If .Manual_Input.Checked Then
                rewrite.Manual_Input = "Y"
            Else
                rewrite.Manual_Input = "N"
            End If
            rewrite.Lng_Instr = .FL_Instr.Text

            ' The custom fields are read from the separate RX_Custom_Fields form.
            With RX_Custom_Fields
                rewrite.Custom1 = .TextBox1.Text
                rewrite.Custom2 = .TextBox2.Text
                rewrite.Custom3 = .TextBox3.Text
            End With


            ' Only Morning_Txt's Enabled state is checked. When it is disabled, all four received
            ' quantities are stored as empty strings, whatever the other boxes show.
            If .Morning_Txt.Enabled Then
                rewrite.AM_RECEIVED = .Morning_Txt.Text
                rewrite.PM_RECEIVED = .Noon_Txt.Text
                rewrite.SP_RECEIVED = .Evening_Txt.Text
                rewrite.HS_RECEIVED = .BedTime_Txt.Text
            Else
                rewrite.AM_RECEIVED = ""
                rewrite.PM_RECEIVED = ""
                rewrite.SP_RECEIVED = ""
                rewrite.HS_RECEIVED = ""
            End If
        End With

        Return rewrite

    End Function
#End Region

End Module
