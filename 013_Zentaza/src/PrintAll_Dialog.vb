' A Windows Forms dialog whose grid pairs text columns with check box columns such as LABEL,
' RxList and CDR. The constructor builds its controls through InitializeComponent, and Dispose
' releases the component container before the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class PrintAll_Dialog
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers attach to these columns with Handles clauses.
    ''' </summary>
    Friend WithEvents FACILITY_ID As DataGridViewTextBoxColumn
    Friend WithEvents SEX As DataGridViewTextBoxColumn
    Friend WithEvents LOC As DataGridViewTextBoxColumn
    Friend WithEvents PATIENT_DOCTOR As DataGridViewTextBoxColumn
    Friend WithEvents LAST_DISP_DATE As DataGridViewTextBoxColumn
    Friend WithEvents BIRTHNAME As DataGridViewTextBoxColumn
    ''' <summary>
    ''' Each check box column gives every grid row one on/off value.
    ''' </summary>
    Friend WithEvents LABEL As DataGridViewCheckBoxColumn
    Friend WithEvents MOR As DataGridViewCheckBoxColumn
    Friend WithEvents MAR As DataGridViewCheckBoxColumn
    Friend WithEvents POS As DataGridViewCheckBoxColumn
    Friend WithEvents POC As DataGridViewCheckBoxColumn
    Friend WithEvents MDC As DataGridViewCheckBoxColumn
    Friend WithEvents MVR As DataGridViewCheckBoxColumn
    Friend WithEvents RxList As DataGridViewCheckBoxColumn
    Friend WithEvents Profile As DataGridViewCheckBoxColumn
    Friend WithEvents SHEET As DataGridViewCheckBoxColumn
    Friend WithEvents MFR As DataGridViewCheckBoxColumn
    Friend WithEvents CDR As DataGridViewCheckBoxColumn

#Region "Admin"
    ''' <summary>
    ''' Both lists start empty, so any code that reads them must handle a zero count.
    ''' </summary>
    Private PatientList As New List(Of Boolean)
    Private FacilityList As New List(Of String)
    Private Const Type_Label As String = "LABEL"

#End Region

    ''' <summary>
    ''' The column fields stay Nothing until they are assigned, so code using them belongs after
    ''' this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Runs only on explicit disposal, not finalization, and skips a container that was
            ' never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base form is still disposed when releasing components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
