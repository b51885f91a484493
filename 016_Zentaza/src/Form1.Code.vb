''' <summary>
''' The form's own events: the work is done by Main_Module, which drives the default instance.
''' </summary>
Partial Class Form1

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Initialize_Form()
    End Sub

    ' Saves the pending changes, then reloads the configuration so later edits compare with what
    ' is now stored.
    Private Sub Save_Btn_Click(sender As Object, e As EventArgs) Handles Save_Btn.Click
        Validate_Change_In_Config()
        Save_Config()
        Remove_All_change_Handlers()
        Load_Config(Curr_Cfg_No)
        Set_All_change_Handlers()
    End Sub

    ' Same as Cancel answered Yes: save, drop the preview copy and leave.
    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        Validate_Change_In_Config()
        Save_Config()
        Delete_Copy_Config()
        Close()
    End Sub
End Class
