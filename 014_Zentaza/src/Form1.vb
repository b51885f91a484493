' Declares the controls and the two event-bound worker fields of Form1, as one part of a partial
' class. The declarations only give each part a typed, named field; the layout and the logic live
' in other parts of the class. The controls are a set of PictureBox cells arranged in group boxes,
' some detail text boxes and labels, a patient grid with its columns, a scroll bar, a combo box
' and a button. Every field is WithEvents, so methods in any part of Form1 can subscribe with a
' Handles clause.
Imports Common_Non_SQL
Imports Common_Non_SQL.Logger
Imports Common_Non_SQL.Common_Functions

Imports System.IO.Ports
Imports System.Drawing.Printing

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Friend makes these controls reachable from anywhere in the assembly, not only from this
    ''' form.
    ''' </summary>
    Friend WithEvents CB_1_3_1 As System.Windows.Forms.PictureBox
    Friend WithEvents CB_1_3_2 As System.Windows.Forms.PictureBox
    Friend WithEvents CB_1_3_3 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Visual Basic identifiers are case-insensitive, so Cb_1_3_4 and CB_1_3_4 name the same field.
    ''' Adding a field that differs only in letter case is a duplicate declaration.
    ''' </summary>
    Friend WithEvents Cb_1_3_4 As System.Windows.Forms.PictureBox
    Friend WithEvents CB_1_3_5 As System.Windows.Forms.PictureBox
    Friend WithEvents CB_1_3_6 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' The order in which fields are declared has no effect on behavior, so CB_1_3_8 coming before
    ''' CB_1_3_7 changes nothing.
    ''' </summary>
    Friend WithEvents CB_1_3_8 As System.Windows.Forms.PictureBox
    Friend WithEvents CB_1_3_7 As System.Windows.Forms.PictureBox
    Friend WithEvents GB_1_2 As System.Windows.Forms.GroupBox
    Friend WithEvents CB_1_2_1 As System.Windows.Forms.PictureBox
    Friend WithEvents CB_1_2_2 As System.Windows.Forms.PictureBox
    Friend WithEvents CB_1_2_3 As System.Windows.Forms.PictureBox
    Friend WithEvents CB_1_2_4 As System.Windows.Forms.PictureBox
    Friend WithEvents CB_1_2_5 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' The case-insensitivity rule also covers Cb_1_2_6: a later CB_1_2_6 would clash with this
    ''' field.
    ''' </summary>
    Friend WithEvents Cb_1_2_6 As System.Windows.Forms.PictureBox
    Friend WithEvents CB_1_2_8 As System.Windows.Forms.PictureBox
    Friend WithEvents CB_1_2_7 As System.Windows.Forms.PictureBox
    Friend WithEvents GB_1_1 As System.Windows.Forms.GroupBox
    Friend WithEvents CB_1_1_1 As System.Windows.Forms.PictureBox
    Friend WithEvents CB_1_1_2 As System.Windows.Forms.PictureBox
    Friend WithEvents CB_1_1_3 As System.Windows.Forms.PictureBox
    Friend WithEvents CB_1_1_4 As System.Windows.Forms.PictureBox
    Friend WithEvents CB_1_1_5 As System.Windows.Forms.PictureBox
    Friend WithEvents CB_1_1_6 As System.Windows.Forms.PictureBox
    Friend WithEvents CB_1_1_8 As System.Windows.Forms.PictureBox
    Friend WithEvents CB_1_1_7 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Despite its name, this field is typed as a GroupBox, so only GroupBox members are available
    ''' on it.
    ''' </summary>
    Friend WithEvents tabcontrol1 As System.Windows.Forms.GroupBox
    Friend WithEvents PreferencesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HS_Details As System.Windows.Forms.TextBox
    Friend WithEvents SP_details As System.Windows.Forms.TextBox
    Friend WithEvents PM_details As System.Windows.Forms.TextBox
    Friend WithEvents AM_details As System.Windows.Forms.TextBox
    Friend WithEvents Printed_For_Lbl As System.Windows.Forms.Label
    Friend WithEvents CElls_Lbl As System.Windows.Forms.Label
    Friend WithEvents Days_Lbl As System.Windows.Forms.Label
    Friend WithEvents Refresh_List As System.Windows.Forms.Button
    Friend WithEvents Format_Lbl As System.Windows.Forms.Label
    Friend WithEvents Num_Days As System.Windows.Forms.Label
    Friend WithEvents Hist_Print_Detail As System.Windows.Forms.Label
    Friend WithEvents Hist_Nb_Cells As System.Windows.Forms.Label
    Friend WithEvents start_print_date As System.Windows.Forms.DateTimePicker
    Friend WithEvents Print_Info_Lbl As System.Windows.Forms.Label
    Friend WithEvents Start_Date_Lbl As System.Windows.Forms.Label
    ''' <summary>
    ''' Each column below is its own field, so code can find a cell by the column's Index instead of
    ''' a hard-coded position or header text.
    ''' </summary>
    Friend WithEvents DGV_Patient As DataGridView
    ''' <summary>
    ''' A scroll bar's Value always stays between its Minimum and Maximum, so any code that reads
    ''' Pump_On_Off gets a number inside that range.
    ''' </summary>
    Friend WithEvents Pump_On_Off As HScrollBar
    Friend WithEvents Pack_Set_CB As ComboBox
    Friend WithEvents Pack_Set_Lbl As Label
    Friend WithEvents FullName As DataGridViewTextBoxColumn
    Friend WithEvents DateRange As DataGridViewTextBoxColumn
    Friend WithEvents Prt_Date As DataGridViewTextBoxColumn
    Friend WithEvents Print_Date_Show As DataGridViewTextBoxColumn
    Friend WithEvents FileName As DataGridViewTextBoxColumn
    Friend WithEvents F_LINE_Val As DataGridViewTextBoxColumn
    Friend WithEvents Universal As DataGridViewTextBoxColumn
    Friend WithEvents Lbl_Type As DataGridViewTextBoxColumn
    Friend WithEvents Nb_Packs As DataGridViewTextBoxColumn
    Friend WithEvents BirthDate As DataGridViewTextBoxColumn
    Friend WithEvents Medication As DataGridViewTextBoxColumn
    Friend WithEvents MLine As DataGridViewTextBoxColumn
    Friend WithEvents TotQty As DataGridViewTextBoxColumn
    ''' <summary>
    ''' Cells in this column display images rather than text, so assigning them a value that is not
    ''' an image will fail to render.
    ''' </summary>
    Friend WithEvents Photo As DataGridViewImageColumn
    Friend WithEvents Packed As DataGridViewTextBoxColumn
    Friend WithEvents Deep_Blister As Button

    ''' <summary>
    ''' Because this field is WithEvents, any method declared "Handles BGW.…" is attached when an
    ''' instance is assigned and detached when the field is replaced or set to Nothing. Until an
    ''' instance is assigned, none of those handlers can run.
    ''' </summary>
    Private WithEvents BGW As New BG_Flash
    ''' <summary>
    ''' The As New initializers run during construction, before the rest of the constructor body.
    ''' The BGW and BG_Rack handlers are therefore attached as soon as the form exists, not later
    ''' when it loads.
    ''' </summary>
    Private WithEvents BG_Rack As New Rack_Flash
End Class
