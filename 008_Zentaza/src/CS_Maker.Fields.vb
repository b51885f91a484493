' Holds the state of a Windows form that works with label layout data: column indices, view and
' edit flags, layout geometry and lookup lists of section codes, field codes, justification,
' fonts, date formats and text formats, plus starting pharmacy text. The lookup arrays are plain
' String arrays, so an item's position is its only key and any code that indexes them depends on
' that order. Field initializers run when the form is constructed, before New calls
' InitializeComponent, so the database helper, the dialog and the dates exist before any control.
' Dispose releases the component container and always reaches the base class.
Imports System.Drawing.Text
Imports Common
Imports ZXing
Imports ZXing.OneD
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports System.Security.Permissions

Partial Public Class CS_Maker
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Dim C_Info As Integer = 0
    ''' <summary>
    ''' These continue from C_Info at 0 up to C_Title at 12, each name holding one position, so
    ''' inserting a new position means renumbering the ones after it.
    ''' </summary>
    Dim C_LocX As Integer = 1
    Dim C_LocY As Integer = 2
    Dim C_MaxWidth As Integer = 3
    Dim C_Font_Nm As Integer = 4
    Dim C_Font_Sz As Integer = 5
    Dim C_Font_St As Integer = 6
    Dim C_Justify As Integer = 7
    Dim C_Format As Integer = 8
    Dim C_Texte As Integer = 9
    Dim C_Sample As Integer = 10
    Dim C_CellWidth As Integer = 11
    Dim C_Title As Integer = 12

    ''' <summary>
    ''' The view code starts as S and edit mode starts off.
    ''' </summary>
    Dim Cur_View As String = "S"
    Dim In_edit_Mode As Boolean = False
    ''' <summary>
    ''' 2 is the position of CENTER in both lJustify and lJustify_Logo.
    ''' </summary>
    Dim Last_Justify As Integer = 2
    Dim HdrPos As New List(Of Integer)
    Dim HdrPos_TP As Integer = 0
    ''' <summary>
    ''' VB array bounds are upper indices, so this is a 101 by 101 grid of strings, indexed 0 to 100
    ''' on each axis.
    ''' </summary>
    Dim Box_Ltp(100, 100) As String
    ''' <summary>
    ''' TP, TP_Short and Intake_Time_Icons each have five slots, 0 to 4, and Intake_Index starts at
    ''' 0, inside that range.
    ''' </summary>
    Dim TP(4) As String
    Dim TP_Short(4) As String
    Dim Intake_Time_Icons(4) As Image
    Dim Intake_Index As Integer = 0

    Dim FileID As String = "12345"
    Dim Serial_No As String = "23423-312313"

    ''' <summary>
    ''' Today is the date with a midnight time, read once when the form is built, so both values
    ''' keep that day even if the form stays open past midnight.
    ''' </summary>
    Dim CustDate As DateTime = Today
    Dim Fill_Date As DateTime = Today
    Dim Langue As String = "EN"

    ''' <summary>
    ''' A bound of 3 gives four slots, the same count as Xpos_End and Blister_Width, so index n
    ''' lines up across all three.
    ''' </summary>
    Public Xpos_Start(3) As Integer
    Public Xpos_End() As Integer = {222, 196, 196, 196}
    ''' <summary>
    ''' Four StringFormat objects with default settings; being Public, other code can set their
    ''' alignment and share them.
    ''' </summary>
    Public Generic_Orient As New StringFormat()
    Public Center_Orient As New StringFormat()
    Public Left_Orient As New StringFormat()
    Public Right_Orient As New StringFormat()
    Dim ltp As String = ""
    Dim Info_DS As DataTable = New DataTable
    Dim Custom_Sets As New List(Of Custom_Sets_Struc)

    ''' <summary>
    ''' Built during field initialization, which VB runs before the constructor body, so it receives
    ''' the command-line arguments before any control exists. Inside this class the name Common
    ''' resolves to this field before the imported Common namespace.
    ''' </summary>
    Dim Common As New SQL_Cls(My.Application.CommandLineArgs)
    Dim Cmn_Nonsql As New Non_SQL()
    ''' <summary>
    ''' A single dialog is created with the form and kept for reuse.
    ''' </summary>
    Dim ofd As OpenFileDialog = New OpenFileDialog()

    Dim lSections() As String = {"TOPHD", "HDR1", "HDR2", "BLIST", "PRNBL"}
    Dim lTOPHD_Info() As String = {"ZENTAZA_LOGO", "LOGO", "IMAGE", "PHOTOID", "PHARMNAME", "FILEID", "PATIENTNAME", "LNI_FN", "LN_FNI", "FN_LNI", "FNI_LN", "FN_LN", "LN_FN", "SERIAL", "DATEDAY", "DATE", "DAY", "FILL_DATE", "DATE_TODAY", "TEXT", "MEDQTY", "MED_NB", "TP", "TP_TEXT", "TP_ICON", "EXPIRY", "DEA#", "PHARMADR1", "PHARMADR2", "PHARMPHONE", "PHARMFAX", "PHARMADR12", "PHARMADR3", "PHARMCSZ", "PHARMACIST", "OTHER", "ALLERGIES", "DIAGNOSIS", "FACILNAME", "FACILADR1", "FACILADR2", "FACILADR12", "FACILADR3", "PATIENTADR1", "PATIENTADR2", "PATIENTADR12", "PATIENTADR3", "PATIENTCSZ", "PATIENTBIRTH", "PATIENTPHONE", "PATIENT_GENDER", "ROOMBED", "EMAR_2D", "GENOA_2D", "RXNOS_2D", "PACK_2D", "PATIENT_DOCTOR", "DR_ADR1", "DR_ADR2", "DR_CITY", "DR_STATE", "DR_ZIP", "DR_PHONE"}
    ''' <summary>
    ''' lHDR1_Info and lHDR2_Info both hold 40 codes, but HDR1 has RXINSTR after REFILLS while HDR2
    ''' adds --INSTR_INFO-- after --CAUTION--, so positions from RXPRESC to --CAUTION-- differ by
    ''' one between them.
    ''' </summary>
    Dim lHDR1_Info() As String = {"RXNO", "RXNAME", "RXDESC", "RXMF", "RXNDC", "NDC_CUSTOM1", "NDC_CUSTOM2", "NDC_CUSTOM3", "RXEXPIRY", "RXBATCH", "RXQTY", "REFILLS", "RXINSTR", "RXPRESC", "RXAM", "RXPM", "RXSP", "RXHS", "RXIMPRINT", "DEA#", "RXBRAND", "RX_GENERIC", "RX_MAIN_IND", "RX_HOA", "RX_PHOTO", "RXFORM", "RXTAG", "RXSIDE_EFF", "ORIG_RX_DATE", "CSA_SCHED", "TOT_RXQTY", "TEXT1", "TEXT2", "TEXT3", "CUSTOM1", "CUSTOM2", "CUSTOM3", "--CAUTION--", "HD_GROUP", "HD_YESNO"}
    Dim lHDR2_Info() As String = {"RXNO", "RXNAME", "RXDESC", "RXMF", "RXNDC", "NDC_CUSTOM1", "NDC_CUSTOM2", "NDC_CUSTOM3", "RXEXPIRY", "RXBATCH", "RXQTY", "REFILLS", "RXPRESC", "RXAM", "RXPM", "RXSP", "RXHS", "RXIMPRINT", "DEA#", "RXBRAND", "RX_GENERIC", "RX_MAIN_IND", "RX_HOA", "RX_PHOTO", "RXFORM", "RXTAG", "RXSIDE_EFF", "ORIG_RX_DATE", "CSA_SCHED", "TOT_RXQTY", "TEXT1", "TEXT2", "TEXT3", "CUSTOM1", "CUSTOM2", "CUSTOM3", "--CAUTION--", "--INSTR_INFO--", "HD_GROUP", "HD_YESNO"}
    Dim lBLIST_Info() As String = {"MEDFONT", "LOGO", "IMAGE", "PHOTOID", "PHARMNAME", "FILEID", "PATIENTNAME", "LNI_FN", "LN_FNI", "FN_LNI", "FNI_LN", "FN_LN", "LN_FN", "SERIAL", "DATEDAY", "DATE", "DAY", "FILL_DATE", "DATE_TODAY", "TEXT", "MEDQTY", "TP", "TP_TEXT", "TP_ICON", "EXPIRY", "DEA#", "PHARMADR1", "PHARMADR2", "PHARMPHONE", "PHARMFAX", "PHARMADR12", "PHARMADR3", "PHARMCSZ", "PHARMACIST", "OTHER", "ALLERGIES", "DIAGNOSIS", "FACILNAME", "FACILADR1", "FACILADR2", "FACILADR12", "FACILADR3", "PATIENTADR1", "PATIENTADR2", "PATIENTADR12", "PATIENTADR3", "PATIENTCSZ", "PATIENTBIRTH", "PATIENTPHONE", "PATIENT_GENDER", "ROOMBED", "CELL_NO", "MEDS", "NO_MEDS", "RXNOS_2D", "EMAR_2D"}
    Dim lPRN_Info() As String = {"MEDFONT", "LOGO", "IMAGE", "PHOTOID", "PHARMNAME", "FILEID", "PATIENTNAME", "LNI_FN", "LN_FNI", "FN_LNI", "FNI_LN", "FN_LN", "SERIAL", "DATEDAY", "DATE", "DAY", "FILL_DATE", "DATE_TODAY", "TEXT", "MEDQTY", "TP", "TP_TEXT", "TP_ICON", "EXPIRY", "DEA#", "PHARMADR1", "PHARMADR2", "PHARMPHONE", "PHARMFAX", "PHARMADR12", "PHARMADR3", "PHARMCSZ", "PHARMACIST", "OTHER", "ALLERGIES", "DIAGNOSIS", "FACILNAME", "FACILADR1", "FACILADR2", "FACILADR12", "FACILADR3", "PATIENTADR1", "PATIENTADR2", "PATIENTADR12", "PATIENTADR3", "PATIENTCSZ", "PATIENTBIRTH", "PATIENTPHONE", "PATIENT_GENDER", "ROOMBED", "SERIAL", "CELL_NO", "DRUGNAME", "EMAR_2D"}

    Dim lJustify() As String = {"LEFT", "RIGHT", "CENTER", "RM-10", "RM", "RM-5"}
    ''' <summary>
    ''' lJustify_Logo repeats lJustify in order and adds BOX at index 6, so indices 0 to 5 mean the
    ''' same in both.
    ''' </summary>
    Dim lJustify_Logo() As String = {"LEFT", "RIGHT", "CENTER", "RM-10", "RM", "RM-5", "BOX"}
    ''' <summary>
    ''' Blist_FontName and Grid_FontName put one extra entry at index 0 ahead of the eleven names of
    ''' Other_FontName, so font n of Other_FontName sits at n+1 in these two.
    ''' </summary>
    Dim Blist_FontName() As String = {"Config Blister Font", "Arial", "Arial Narrow", "Calibri", "Candara", "Comic Sans MS", "Courier New", "Franklin Gothic Medium", "Microsoft Sans Serif", "Times New Roman", "3_of_9", "Code 128"}
    Dim Grid_FontName() As String = {"Config Grid Font/Size", "Arial", "Arial Narrow", "Calibri", "Candara", "Comic Sans MS", "Courier New", "Franklin Gothic Medium", "Microsoft Sans Serif", "Times New Roman", "3_of_9", "Code 128"}
    Dim Other_FontName() As String = {"Arial", "Arial Narrow", "Calibri", "Candara", "Comic Sans MS", "Courier New", "Franklin Gothic Medium", "Microsoft Sans Serif", "Times New Roman", "3_of_9", "Code 128"}

    ''' <summary>
    ''' Date_Format_List starts empty. Date_Format_Code holds .NET custom format strings: ddd and
    ''' dddd give short and full day names, MMM and MMMM short and full month names, and dd, MM and
    ''' yyyy the numeric day, month and year.
    ''' </summary>
    Dim Date_Format_List As New List(Of String)
    Dim Date_Format_Code() As String = {"MMM dd", "MMM-dd, yyyy", "MMMM dd", "MMMM dd, yyyy", "ddd MMM-dd", "ddd MMM-dd, yyyy", "ddd MMMM dd", "ddd MMMM dd, yyyy", "dddd MMM-dd", "dddd MMM-dd, yyyy", "dddd MMMM dd", "dddd MMMM dd, yyyy", "yyyy/MM/dd", "MM/dd/yyyy", "dd/MM/yyyy", "ddd yyyy/MM/dd", "dddd yyyy/MM/dd", "ddd MM/dd/yyyy", "dddd MM/dd/yyyy", "ddd dd/MM/yyyy", "dddd dd/MM/yyyy", "ddd", "dddd", "ddd dd", "dddd dd", "ddd dd/MM", "dddd dd/MM", "ddd MM/dd", "dddd MM/dd", "MMM-dd ddd", "MMM-dd, yyyy ddd", "MMMM-dd ddd", "MMMM dd, yyyy ddd", "MMM-dd dddd", "MMM-dd, yyyy dddd", "MMMM dd dddd", "MMMM dd, yyyy dddd", "yyyy/MM/dd ddd", "yyyy/MM/dd dddd", "MM/dd/yyyy ddd", "MM/dd/yyyy dddd", "dd/MM/yyyy ddd", "dd/MM/yyyy dddd", "dd ddd", "dd dddd", "dd/MM ddd", "dd/MM dddd", "MM/dd ddd", "MM/dd dddd"}

    Dim lFormatRXFields() As String = {"", "CAPS"}
    Dim lFormatBarcode_Font() As String = {"", "NO_HR"}
    Dim lFormat_2D_Cell() As String = {"2_COLUMNS", "3_COLUMNS"}
    Dim lFontStyle() As String = {"REGULAR", "BOLD", "ITALIC"}
    Dim lPatientNameFormats() As String = {"Optimize Font Size", "As Received", "All UpperCase", "All Proper", "Optimize & UpperCase", "Optimize & Proper"}

    Dim lFN_LN() As String = {"As Received", "UpperCase", "Proper"}
    ''' <summary>
    ''' Sizes are kept as text, 15 to 70 in steps of 5, twelve entries.
    ''' </summary>
    Dim lMedPHotoSize() As String = {"15", "20", "25", "30", "35", "40", "45", "50", "55", "60", "65", "70"}

    ''' <summary>
    ''' Index 0 is 210 and indices 1 to 3 are 193, the same pattern as Xpos_End, where index 0 is
    ''' 222 and the rest are 196.
    ''' </summary>
    Dim Blister_Width() As Integer = {210, 193, 193, 193}

    ''' <summary>
    ''' The pharmacy details start as fixed literal text; pharmacist begins with the same
    ''' phone-style text as pharmPhone.
    ''' </summary>
    Dim pharmName As String = "Pharmacy_Name"
    Dim pharmAdr1 As String = "Pharm_Address1"
    Dim pharmAdr2 As String = "Pharm_Address2"
    Dim pharmCity As String = "Pharm_City"
    Dim pharmState As String = "ST"
    Dim pharmZip As String = "90210"
    Dim pharmPhone As String = "(555) 555-5555"
    Dim pharmacist As String = "(555) 555-5555"
    Dim pharm_DEA As String = "DEA#"
    Dim pharm_Fax As String = "(999) 999-9999"

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' components can be Nothing when the form holds no components, and it is only released
            ' when disposing is True.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Kept in Finally so the base form is disposed even if releasing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
