' Partial Windows Forms class that declares the controls and state for a medication grouping
' window: combo boxes with paired labels, two list views, a picture box, and lists and flags that
' hold the form's working data. Its designer-generated Dispose releases the components container
' before the base form tears itself down.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Meds_Grouping
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is still disposed even if releasing the
        ' components throws.
        Try
            ' The components are released only on an explicit Dispose call, where disposing is
            ' True, and only if a container was ever created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses in other parts of this partial class bind to these controls'
    ''' events.
    ''' </summary>
    Friend WithEvents Int_Time_GR3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents GR7_LV As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Int_Time_GR4 As System.Windows.Forms.ComboBox
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents STD_LV As System.Windows.Forms.ListView
    Friend WithEvents Video_Med_Grouping As System.Windows.Forms.PictureBox
    Friend WithEvents CONFIG_STD As System.Windows.Forms.ComboBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents CONFIG_SEP As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents CONFIG_GR1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents CONFIG_GR2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents CONFIG_GR7 As System.Windows.Forms.ComboBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents CONFIG_GR3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents CONFIG_GR6 As System.Windows.Forms.ComboBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents CONFIG_GR5 As System.Windows.Forms.ComboBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents CONFIG_GR4 As System.Windows.Forms.ComboBox
    Friend WithEvents Label26 As System.Windows.Forms.Label

    Dim Drag_Source As String
    ''' <summary>
    ''' Public and initially False, so code outside the form can read it after the form closes.
    ''' </summary>
    Public Changes_Done As Boolean = False
    Dim Grouping_Changed As Boolean = False

    ''' <summary>
    ''' These lists are created with the instance, so they start empty rather than Nothing.
    ''' </summary>
    Dim Original_SPC As New List(Of String)
    Dim Original_Int_Time As New List(Of String)
    Dim Original_Status As New List(Of String)
    Dim Grouping_list As New List(Of Common.Non_SQL.Med_Grouping_Struc)

    ''' <summary>
    ''' InitializeComponent must run before any control field is used, because until then every
    ''' control field is Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
