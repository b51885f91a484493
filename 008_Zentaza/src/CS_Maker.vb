' Declares the state of the CS_Maker form, a partial Windows Forms class marked as designer
' generated: grid column controls, fixed display strings, an SQL insert prefix, fonts, images and
' configuration structures. No method is declared here, so every Dim field keeps its default
' (Nothing or zero) until something assigns it.
Imports System.Data.SQLite
Imports System.Windows.Forms.DataGridView
Imports zentaza.Common.Non_SQL.PharmBox_Reg_Type
Imports Zentaza.Common
Imports Zentaza.Barcode_Label
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class CS_Maker
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Load_From_File As System.Windows.Forms.Button
    ''' <summary>
    ''' WithEvents on these columns lets Handles clauses attach to their events.
    ''' </summary>
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HDR1_Width As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents title As System.Windows.Forms.DataGridViewTextBoxColumn

    Public Const Barcode_2D_Size As Integer = 43

    ''' <summary>
    ''' Starts at 0, since an Integer field is never Nothing.
    ''' </summary>
    Dim Curr_Cell_Value As Integer

    ''' <summary>
    ''' The text stops at VALUES with no tuple, so a caller must append "(...)" holding twelve
    ''' values in exactly this column order, SET_NO first and TEXT last.
    ''' </summary>
    Private Const Insert_Cmd As String = "INSERT INTO CUSTOMSET (SET_NO,SECTION,INFO,FORMAT,FONTNAME,FONTSTYLE,FONTSIZE,LOC_X,LOC_Y,MAX_WIDTH,JUSTIFY,TEXT) VALUES"

#Region "Global Declarations"

    Dim CPS_Info As CPS_Info_Struc

    Dim FullName As String
    Dim Patient_Photo As System.Drawing.Image

    Dim M_Line1 As Non_SQL.M_Line_Struc
    Dim M_Line2 As Non_SQL.M_Line_Struc
    Dim M_PRN_Line As Non_SQL.M_Line_Struc ' Used for previewing PRN Template.

    Dim F_Line As Non_SQL.F_Line_Struc

    ''' <summary>
    ''' The doubled quotes put literal quote marks into the value, so it shows as "As Received" with
    ''' the quotes included.
    ''' </summary>
    Public Const As_Received_Desc As String = """As Received"""
    Public Const Custom_Desc As String = "Custom..."
    Public Const Incomplete As String = "Incomplete"
    Public Const Use_By As String = "Use by:"

    'Pharmacy Information
    Dim Facility_Info As Non_SQL.Facility_Struc

    Dim PharmLogo As System.Drawing.Image
    Dim App_Logo As System.Drawing.Image

    ''' <summary>
    ''' These fonts are Nothing until created, so any drawing code must assign them first.
    ''' </summary>
    Dim ArialNarrow6Reg As System.Drawing.Font
    Dim ArialNarrow8Reg As System.Drawing.Font
    Dim ArialNarrow9Reg As System.Drawing.Font

    Dim printfont As System.Drawing.Font 'Basic printing font (Arial - 11)
    Dim namefont As System.Drawing.Font

    ''' <summary>
    ''' Empty until set, so nothing here can open the SQLite database before it is filled in.
    ''' </summary>
    Dim DBPath As String

    Dim Full_Config As Non_SQL.Full_Config_Struc

    Dim Config As Non_SQL.Config_Struc
#End Region

End Class
