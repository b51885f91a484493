' Declares the controls and a few shared values of a Windows Forms window, with every control
' field declared WithEvents so that a Handles clause naming one of them follows whatever control
' is assigned to that field. Picture boxes are grouped by name under GroupBox fields, alongside
' status-bar, menu, timer, label, text box, combo box, button and DataGridView column fields.
' Field initializers run each time a Form1 is constructed, before the constructor body, so
' CurPatch_No is filled from the running executable's file major version, an Integer converted to
' String, as soon as the form exists. GB_Top_Space and Port_Timer_Tick_count start at zero, and
' both fonts start as Nothing until they are assigned.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Assigning a new PictureBox to a WithEvents field detaches any Handles-bound handlers from
    ''' the old control and attaches them to the new one, while assigning Nothing only detaches
    ''' them.
    ''' </summary>
    Friend WithEvents CB_1_2_2 As PictureBox
    Friend WithEvents CB_1_2_3 As PictureBox
    Friend WithEvents CB_1_2_4 As PictureBox
    Friend WithEvents CB_1_2_5 As PictureBox
    ''' <summary>
    ''' Visual Basic identifiers ignore case, so code may refer to this field as CB_1_2_6, and
    ''' declaring another field with that spelling would clash with it.
    ''' </summary>
    Friend WithEvents Cb_1_2_6 As PictureBox
    Friend WithEvents CB_1_2_8 As PictureBox
    Friend WithEvents CB_1_2_7 As PictureBox
    Friend WithEvents CB_1_1_1 As Windows.Forms.PictureBox
    ''' <summary>
    ''' A control placed inside one of these GroupBoxes takes its Location relative to the group
    ''' box, not to the form, so moving a group box moves all of its picture boxes with it.
    ''' </summary>
    Friend WithEvents GB_2_4 As GroupBox
    Friend WithEvents CB_2_4_1 As PictureBox
    Friend WithEvents CB_2_4_2 As PictureBox
    Friend WithEvents CB_2_4_3 As PictureBox
    Friend WithEvents CB_2_4_4 As PictureBox
    Friend WithEvents CB_2_4_5 As PictureBox
    Friend WithEvents CB_2_4_6 As PictureBox
    Friend WithEvents CB_2_4_8 As PictureBox
    Friend WithEvents CB_2_4_7 As PictureBox
    Friend WithEvents GB_2_1 As GroupBox
    Friend WithEvents CB_2_1_1 As PictureBox
    Friend WithEvents CB_2_1_2 As PictureBox
    Friend WithEvents CB_2_1_3 As PictureBox
    Friend WithEvents CB_2_1_4 As PictureBox
    Friend WithEvents CB_2_1_5 As PictureBox
    Friend WithEvents CB_2_1_6 As PictureBox
    Friend WithEvents CB_2_1_8 As PictureBox
    Friend WithEvents CB_2_1_7 As PictureBox
    Friend WithEvents GB_2_3 As GroupBox
    Friend WithEvents CB_2_3_1 As PictureBox
    Friend WithEvents CB_2_3_2 As PictureBox
    Friend WithEvents CB_2_3_3 As PictureBox
    Friend WithEvents CB_2_3_4 As PictureBox
    Friend WithEvents CB_2_3_5 As PictureBox
    Friend WithEvents CB_2_3_6 As PictureBox
    Friend WithEvents CB_2_3_8 As PictureBox
    Friend WithEvents CB_2_3_7 As PictureBox
    Friend WithEvents GB_2_2 As GroupBox
    Friend WithEvents CB_2_2_1 As PictureBox
    Friend WithEvents CB_2_2_2 As PictureBox
    Friend WithEvents CB_2_2_3 As PictureBox
    Friend WithEvents CB_2_2_4 As PictureBox
    Friend WithEvents CB_2_2_5 As PictureBox
    Friend WithEvents CB_2_2_6 As PictureBox
    Friend WithEvents CB_2_2_8 As PictureBox
    Friend WithEvents CB_2_2_7 As PictureBox
    Friend WithEvents GB_3_4 As GroupBox
    Friend WithEvents CB_3_4_1 As PictureBox
    Friend WithEvents CB_3_4_2 As PictureBox
    Friend WithEvents CB_3_4_3 As PictureBox
    Friend WithEvents CB_3_4_4 As PictureBox
    Friend WithEvents CB_3_4_5 As PictureBox
    Friend WithEvents CB_3_4_6 As PictureBox
    Friend WithEvents CB_3_4_8 As PictureBox
    Friend WithEvents CB_3_4_7 As PictureBox
    Friend WithEvents GB_3_1 As GroupBox
    Friend WithEvents CB_3_1_1 As PictureBox
    Friend WithEvents CB_3_1_2 As PictureBox
    Friend WithEvents CB_3_1_3 As PictureBox
    Friend WithEvents CB_3_1_4 As PictureBox
    Friend WithEvents CB_3_1_5 As PictureBox
    Friend WithEvents CB_3_1_6 As PictureBox
    Friend WithEvents CB_3_1_8 As PictureBox
    Friend WithEvents CB_3_1_7 As PictureBox
    Friend WithEvents GB_3_2 As GroupBox
    Friend WithEvents CB_3_2_1 As PictureBox
    Friend WithEvents CB_3_2_2 As PictureBox
    Friend WithEvents CB_3_2_3 As PictureBox
    Friend WithEvents CB_3_2_4 As PictureBox
    Friend WithEvents CB_3_2_5 As PictureBox
    Friend WithEvents CB_3_2_6 As PictureBox
    Friend WithEvents CB_3_2_8 As PictureBox
    Friend WithEvents CB_3_2_7 As PictureBox
    Friend WithEvents GB_3_3 As GroupBox
    Friend WithEvents Status_Camera As ToolStripStatusLabel
    Friend WithEvents CameraCalibrationToolStripMenuItem As ToolStripMenuItem
    ''' <summary>
    ''' Port_Timer_Tick_count, declared further down with Dim, is Private to Form1 because Dim at
    ''' class level means Private, unlike the Public fields beside it.
    ''' </summary>
    Friend WithEvents Port_Timer As Timer
    Friend WithEvents PhotoSearchToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PhotoRetentionToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Photo2_1 As Label
    Friend WithEvents Take_Photo_Btn As Button
    Friend WithEvents Hist_Print_Detail As Label
    Friend WithEvents Print_Info_Lbl As Windows.Forms.Label
    ''' <summary>
    ''' The suffixes of these four detail text boxes match the four GroupBox_AM_8, GroupBox_HS,
    ''' GroupBox_SP_8 and GroupBox_PM_8 fields. Keep the names paired if one is renamed.
    ''' </summary>
    Friend WithEvents AM_details As Windows.Forms.TextBox
    ''' <summary>
    ''' As with Cb_1_2_6, the capital D in HS_Details makes no difference to the compiler, and code
    ''' may spell it with either case.
    ''' </summary>
    Friend WithEvents HS_Details As Windows.Forms.TextBox
    Friend WithEvents SP_details As Windows.Forms.TextBox
    Friend WithEvents PM_details As Windows.Forms.TextBox
    Friend WithEvents Pump_GroupBox As Windows.Forms.GroupBox
    Friend WithEvents Pack_Set_Lbl As Windows.Forms.Label
    Friend WithEvents Pack_Set_CB As Windows.Forms.ComboBox
    ''' <summary>
    ''' Renaming one of these column fields does not by itself change the column's Name property,
    ''' and string lookups such as Cells("FileName") match that Name, not the field.
    ''' </summary>
    Friend WithEvents FullName As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DateRange As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Prt_Date As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Print_Date_Show As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FileName As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents F_LINE_Val As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Universal As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Lbl_Type As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nb_Packs As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BirthDate As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Medication As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MLine As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TotQty As Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' In a DataGridViewImageColumn, a cell whose value is Nothing shows the default error image
    ''' unless DefaultCellStyle.NullValue is set. A row with no photo therefore does not come out
    ''' blank by default.
    ''' </summary>
    Friend WithEvents Camera As Windows.Forms.DataGridViewImageColumn
    Friend WithEvents FLineMed As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Packed As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Deep_Blister As System.Windows.Forms.Button

#Region "Declare Variables"

    'Group Boxes
    Public GB_Top_Space As Integer

    ''' <summary>
    ''' This String field starts as Nothing, not an empty string. Comparisons made before the first
    ''' assignment must allow for Nothing.
    ''' </summary>
    Public CurPatch_No As String = FileVersionInfo.GetVersionInfo(Application.ExecutablePath).FileMajorPart

    'Fonts
    Public Not_connected_Font As Font
    ''' <summary>
    ''' Font wraps an unmanaged GDI+ handle and implements IDisposable, so assigning a new Font to
    ''' Connected_Font or Not_connected_Font does not release the font it replaces.
    ''' </summary>
    Public Connected_Font As Font

    'connect to PPS board
    Dim Port_Timer_Tick_count As Integer

#End Region

End Class
