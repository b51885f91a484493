' A modal dialog with twenty-four text boxes, two per month, each of which must be non-blank
' before the dialog can be confirmed. One shared TextChanged handler rechecks every box on each
' edit, colours each one red or white, and enables OK only when none is blank. The Load handler
' runs that same check once, so the form opens in the right state for whatever text the boxes
' already hold. OK and Cancel set DialogResult before closing, so the code that opened the dialog
' can read which button was used.
Imports Microsoft.VisualBasic.CompilerServices

Public Class Set_Months

    ''' <summary>
    ''' Reachable only while the validation handler has left the button enabled, so a confirmed
    ''' result means all twenty-four boxes held non-blank text at that moment.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Cancel is never disabled, so the dialog can always be dismissed even while boxes are blank.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each box's edit re-validates all twenty-four boxes, not just the sender. Pasting into one
    ''' box can therefore clear or set the error state for the whole form.
    ''' </summary>
    Private Sub Month_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Jan_1.TextChanged, Jan_2.TextChanged, Feb_1.TextChanged, Feb_2.TextChanged, Mar_1.TextChanged, Mar_2.TextChanged, Apr_1.TextChanged, Apr_2.TextChanged, May_1.TextChanged, May_2.TextChanged, Jun_1.TextChanged, Jun_2.TextChanged, Jul_1.TextChanged, Jul_2.TextChanged, Aug_1.TextChanged, Aug_2.TextChanged, Sep_1.TextChanged, Sep_2.TextChanged, Oct_1.TextChanged, Oct_2.TextChanged, Nov_1.TextChanged, Nov_2.TextChanged, Dec_1.TextChanged, Dec_2.TextChanged
        OK_Button.Enabled = True
        ' Collects the result across all boxes. The checks do not stop at the first blank, so
        ' every blank box turns red and every filled one is reset to white in the same pass.
        Dim er As Boolean = False

        ' Only emptiness after trimming is tested, not the content. "   " trims to length 0 and is
        ' flagged red, while " x " trims to "x" (length 1) and passes.
        If Jan_1.Text.Trim.Length < 1 Then
            Jan_1.BackColor = Drawing.Color.Red
            er = True
        Else
            Jan_1.BackColor = Drawing.Color.White
        End If
        If Jan_2.Text.Trim.Length < 1 Then
            Jan_2.BackColor = Drawing.Color.Red
            er = True
        Else
            Jan_2.BackColor = Drawing.Color.White
        End If
        If Feb_1.Text.Trim.Length < 1 Then
            Feb_1.BackColor = Drawing.Color.Red
            er = True
        Else
            Feb_1.BackColor = Drawing.Color.White
        End If
        If Feb_2.Text.Trim.Length < 1 Then
            Feb_2.BackColor = Drawing.Color.Red
            er = True
        Else
            Feb_2.BackColor = Drawing.Color.White
        End If
        If Mar_1.Text.Trim.Length < 1 Then
            Mar_1.BackColor = Drawing.Color.Red
            er = True
        Else
            Mar_1.BackColor = Drawing.Color.White
        End If
        If Mar_2.Text.Trim.Length < 1 Then
            Mar_2.BackColor = Drawing.Color.Red
            er = True
        Else
            Mar_2.BackColor = Drawing.Color.White
        End If
        If Apr_1.Text.Trim.Length < 1 Then
            Apr_1.BackColor = Drawing.Color.Red
            er = True
        Else
            Apr_1.BackColor = Drawing.Color.White
        End If
        If Apr_2.Text.Trim.Length < 1 Then
            Apr_2.BackColor = Drawing.Color.Red
            er = True
        Else
            Apr_2.BackColor = Drawing.Color.White
        End If
        If May_1.Text.Trim.Length < 1 Then
            May_1.BackColor = Drawing.Color.Red
            er = True
        Else
            May_1.BackColor = Drawing.Color.White
        End If
        If May_2.Text.Trim.Length < 1 Then
            May_2.BackColor = Drawing.Color.Red
            er = True
        Else
            May_2.BackColor = Drawing.Color.White
        End If
        If Jun_1.Text.Trim.Length < 1 Then
            Jun_1.BackColor = Drawing.Color.Red
            er = True
        Else
            Jun_1.BackColor = Drawing.Color.White
        End If
        If Jun_2.Text.Trim.Length < 1 Then
            Jun_2.BackColor = Drawing.Color.Red
            er = True
        Else
            Jun_2.BackColor = Drawing.Color.White
        End If
        If Jul_1.Text.Trim.Length < 1 Then
            Jul_1.BackColor = Drawing.Color.Red
            er = True
        Else
            Jul_1.BackColor = Drawing.Color.White
        End If
        If Jul_2.Text.Trim.Length < 1 Then
            Jul_2.BackColor = Drawing.Color.Red
            er = True
        Else
            Jul_2.BackColor = Drawing.Color.White
        End If
        If Aug_1.Text.Trim.Length < 1 Then
            Aug_1.BackColor = Drawing.Color.Red
            er = True
        Else
            Aug_1.BackColor = Drawing.Color.White
        End If
        If Aug_2.Text.Trim.Length < 1 Then
            Aug_2.BackColor = Drawing.Color.Red
            er = True
        Else
            Aug_2.BackColor = Drawing.Color.White
        End If
        If Sep_1.Text.Trim.Length < 1 Then
            Sep_1.BackColor = Drawing.Color.Red
            er = True
        Else
            Sep_1.BackColor = Drawing.Color.White
        End If
        If Sep_2.Text.Trim.Length < 1 Then
            Sep_2.BackColor = Drawing.Color.Red
            er = True
        Else
            Sep_2.BackColor = Drawing.Color.White
        End If
        If Oct_1.Text.Trim.Length < 1 Then
            Oct_1.BackColor = Drawing.Color.Red
            er = True
        Else
            Oct_1.BackColor = Drawing.Color.White
        End If
        If Oct_2.Text.Trim.Length < 1 Then
            Oct_2.BackColor = Drawing.Color.Red
            er = True
        Else
            Oct_2.BackColor = Drawing.Color.White
        End If
        If Nov_1.Text.Trim.Length < 1 Then
            Nov_1.BackColor = Drawing.Color.Red
            er = True
        Else
            Nov_1.BackColor = Drawing.Color.White
        End If
        If Nov_2.Text.Trim.Length < 1 Then
            Nov_2.BackColor = Drawing.Color.Red
            er = True
        Else
            Nov_2.BackColor = Drawing.Color.White
        End If
        If Dec_1.Text.Trim.Length < 1 Then
            Dec_1.BackColor = Drawing.Color.Red
            er = True
        Else
            Dec_1.BackColor = Drawing.Color.White
        End If
        If Dec_2.Text.Trim.Length < 1 Then
            Dec_2.BackColor = Drawing.Color.Red
            er = True
        Else
            Dec_2.BackColor = Drawing.Color.White
        End If
        ' The OK state and the message are decided only after every box has been checked. This
        ' overwrites the enable set at the top of the method, so that earlier line has no lasting
        ' effect.
        If er Then
            Err_Txt.Text = "Please enter a value for Day"
            OK_Button.Enabled = False
        Else
            ' Clearing the message when all boxes are filled removes any error text left by an
            ' earlier blank state.
            Err_Txt.Text = ""
            OK_Button.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Load-time setup that clears the message label and brings colours and button state into line
    ''' with the initial text.
    ''' </summary>
    Private Sub Set_Days_of_Week_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Err_Txt.Text = ""
        ' Calling the handler directly runs the check before the user types anything. This works
        ' with Me and Nothing because the handler reads neither argument. Without this call,
        ' pre-filled blank boxes would stay white and OK would stay enabled until the first edit.
        Month_TextChanged(Me, Nothing)
    End Sub
End Class
