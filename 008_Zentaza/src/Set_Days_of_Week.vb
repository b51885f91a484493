''' <summary>
''' Windows Forms dialog with two text boxes for each of the seven days. Every box is checked again
''' whenever any of them changes, so OK is enabled only when all fourteen pass. Load clears the
''' message and runs the same check once, so prefilled values are judged before the user types. OK
''' and Cancel set DialogResult and close, so a caller using ShowDialog can read the choice.
''' </summary>
Public Class Set_Days_of_Week

    ''' <summary>
    ''' Setting DialogResult before Close is what lets the caller see OK as the outcome.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' One shared handler checks every box, not just the sender, so colors and the OK state always
    ''' match the whole form. Each _1 box needs at least one character and each _2 box at least
    ''' three, counted after Trim; for example "  ab " trims to "ab", length 2, so a _2 box holding
    ''' it turns red.
    ''' </summary>
    Private Sub Day_TextChanged(sender As Object, e As EventArgs) Handles Sat_1.TextChanged, Fri_1.TextChanged, Thu_1.TextChanged,
         Wed_1.TextChanged, Tue_1.TextChanged, Mon_1.TextChanged, Sun_1.TextChanged, Sun_2.TextChanged, Sat_2.TextChanged, Fri_2.TextChanged,
         Thu_2.TextChanged, Wed_2.TextChanged, Tue_2.TextChanged, Mon_2.TextChanged

        OK_Button.Enabled = True
        ' A single failing box is enough to block OK, while the remaining boxes are still colored.
        Dim err As Boolean = False
        If Mon_1.Text.Trim.Length < 1 Then
            Mon_1.BackColor = Color.Red
            err = True
        Else
            Mon_1.BackColor = Color.White
        End If
        If Mon_2.Text.Trim.Length < 3 Then
            Mon_2.BackColor = Color.Red
            err = True
        Else
            Mon_2.BackColor = Color.White
        End If

        If Tue_1.Text.Trim.Length < 1 Then
            Tue_1.BackColor = Color.Red
            err = True
        Else
            Tue_1.BackColor = Color.White
        End If
        If Tue_2.Text.Trim.Length < 3 Then
            Tue_2.BackColor = Color.Red
            err = True
        Else
            Tue_2.BackColor = Color.White
        End If

        If Wed_1.Text.Trim.Length < 1 Then
            Wed_1.BackColor = Color.Red
            err = True
        Else
            Wed_1.BackColor = Color.White
        End If
        If Wed_2.Text.Trim.Length < 3 Then
            Wed_2.BackColor = Color.Red
            err = True
        Else
            Wed_2.BackColor = Color.White
        End If

        If Thu_1.Text.Trim.Length < 1 Then
            Thu_1.BackColor = Color.Red
            err = True
        Else
            Thu_1.BackColor = Color.White
        End If
        If Thu_2.Text.Trim.Length < 3 Then
            Thu_2.BackColor = Color.Red
            err = True
        Else
            Thu_2.BackColor = Color.White
        End If

        If Fri_1.Text.Trim.Length < 1 Then
            Fri_1.BackColor = Color.Red
            err = True
        Else
            Fri_1.BackColor = Color.White
        End If
        If Fri_2.Text.Trim.Length < 3 Then
            Fri_2.BackColor = Color.Red
            err = True
        Else
            Fri_2.BackColor = Color.White
        End If

        If Sat_1.Text.Trim.Length < 1 Then
            Sat_1.BackColor = Color.Red
            err = True
        Else
            Sat_1.BackColor = Color.White
        End If
        If Sat_2.Text.Trim.Length < 3 Then
            Sat_2.BackColor = Color.Red
            err = True
        Else
            Sat_2.BackColor = Color.White
        End If

        If Sun_1.Text.Trim.Length < 1 Then
            Sun_1.BackColor = Color.Red
            err = True
        Else
            Sun_1.BackColor = Color.White
        End If
        If Sun_2.Text.Trim.Length < 3 Then
            Sun_2.BackColor = Color.Red
            err = True
        Else
            Sun_2.BackColor = Color.White
        End If

        ' The message and the OK state are set once, after all fourteen boxes have been checked.
        If err Then
            Err_Txt.Text = "Please enter longer Value for Day"
            OK_Button.Enabled = False
        Else
            Err_Txt.Text = ""
            OK_Button.Enabled = True
        End If
    End Sub

    Private Sub Set_Days_of_Week_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Err_Txt.Text = ""
        ' The handler reads neither argument, so passing Nothing is harmless here.
        Day_TextChanged(Me, Nothing)
    End Sub
End Class
