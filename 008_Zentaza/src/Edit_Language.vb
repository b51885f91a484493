''' <summary>
''' Lets the user edit the text fields of a language record held in LNG1. Load copies its values
''' into text boxes, and OK writes them back with every ':' turned into "&amp;colon". Each edit of
''' the six required boxes repaints blank ones red and re-runs Set_Buttons, so OK is enabled only
''' while all six hold non-blank text and Err_Msg is empty. The day and month buttons fill the
''' Set_Days_of_Week and Set_Months dialogs from LNG1 and copy their text back only when that dialog
''' returns OK.
''' </summary>
Public Class Edit_Language

    ''' <summary>
    ''' Blank means empty after Trim, so a box holding only spaces counts as missing. Lng_Name is
    ''' not among the checked boxes, and any non-empty Err_Msg also disables OK.
    ''' </summary>
    Private Sub Set_Buttons()
        If AM.Text.Trim.Length < 1 Or PM.Text.Trim.Length < 1 Or _
            SP.Text.Trim.Length < 1 Or HS.Text.Trim.Length < 1 Or unused.Text.Trim.Length < 1 Or _
            PRN.Text.Trim.Length < 1 Or Err_Msg.Text.Trim.Length > 0 Then ok_Button.Enabled = False _
            Else ok_Button.Enabled = True
    End Sub

    ''' <summary>
    ''' Copies the seven boxes into LNG1, escaping colons; for example "10:30" is stored as
    ''' "10&amp;colon30". Day and month names are not touched here, because the sub-dialogs already
    ''' wrote them into LNG1.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ok_Button.Click
        LNG1.AM_Long = AM.Text.Replace(":", "&colon")
        LNG1.PM_Long = PM.Text.Replace(":", "&colon")
        LNG1.SP_Long = SP.Text.Replace(":", "&colon")
        LNG1.HS_Long = HS.Text.Replace(":", "&colon")
        LNG1.PRN_Text = PRN.Text.Replace(":", "&colon")
        LNG1.Unused_Text = unused.Text.Replace(":", "&colon")
        LNG1.Full = Lng_Name.Text.Replace(":", "&colon")
        ' Only OK writes the seven box values into LNG1, so Cancel leaves them out of it. Day and
        ' month changes accepted earlier through the sub-dialogs stay in LNG1 either way.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Record shared with the caller: it is read by Load and by the day and month buttons, and
    ''' written by OK and by those buttons.
    ''' </summary>
    Public LNG1 As Common.Non_SQL.Language_Struc
    Private Abbrev As String = ""

    ''' <summary>
    ''' Fills each box from LNG1 and resets its colour, after clearing Err_Msg so that it cannot
    ''' keep OK disabled. Stored text is shown as it is, so any "&amp;colon" sequence appears
    ''' literally rather than as ':'.
    ''' </summary>
    Private Sub Edit_Language_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = Common_Module.Common.Get_App_Icon(False)
        Err_Msg.Text = ""
        AM.Text = LNG1.AM_Long
        AM.BackColor = Color.White
        PM.Text = LNG1.PM_Long
        PM.BackColor = Color.White
        SP.Text = LNG1.SP_Long
        SP.BackColor = Color.White
        HS.Text = LNG1.HS_Long
        HS.BackColor = Color.White
        unused.Text = LNG1.Unused_Text
        unused.BackColor = Color.White
        PRN.Text = LNG1.PRN_Text
        PRN.BackColor = Color.White
        Lng_Name.Text = LNG1.Full
        ' Calling the shared TextChanged handler once, after all boxes are filled, sets every
        ' colour and the OK state from the loaded values. It does not depend on which boxes raised
        ' TextChanged while being filled.
        PRN_TextChanged(Me, Nothing)
    End Sub


    ''' <summary>
    ''' One handler serves all six required boxes. It rechecks every box, not just the sender, so
    ''' sender and e are unused and Load can pass Nothing.
    ''' </summary>
    Private Sub PRN_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
      PRN.TextChanged, HS.TextChanged, SP.TextChanged, unused.TextChanged, PM.TextChanged, AM.TextChanged

        ' Each block paints a box red when its trimmed text is empty and white otherwise; for
        ' example "   " trims to length 0 and turns red.
        If AM.Text.Trim.Length < 1 Then
            AM.BackColor = Color.Red
        Else
            AM.BackColor = Color.White
        End If

        If PM.Text.Trim.Length < 1 Then
            PM.BackColor = Color.Red
        Else
            PM.BackColor = Color.White
        End If

        If SP.Text.Trim.Length < 1 Then
            SP.BackColor = Color.Red
        Else
            SP.BackColor = Color.White
        End If

        If HS.Text.Trim.Length < 1 Then
            HS.BackColor = Color.Red
        Else
            HS.BackColor = Color.White
        End If

        If PRN.Text.Trim.Length < 1 Then
            PRN.BackColor = Color.Red
        Else
            PRN.BackColor = Color.White
        End If

        If unused.Text.Trim.Length < 1 Then
            unused.BackColor = Color.Red
        Else
            unused.BackColor = Color.White
        End If

        ' Runs after the colours are set, so the OK state follows the same blank test as the
        ' colours.
        Set_Buttons()
    End Sub

    ''' <summary>
    ''' Index 0 of Days_Short and Days_Long pairs with the Sun boxes, and 1 to 6 pair with Mon to
    ''' Sat. The dialog is a shared default instance, so its boxes are refilled from LNG1 every time
    ''' it opens.
    ''' </summary>
    Private Sub Dow_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Dow_btn.Click
        Set_Days_of_Week.Mon_1.Text = LNG1.Days_Short(1)
        Set_Days_of_Week.Tue_1.Text = LNG1.Days_Short(2)
        Set_Days_of_Week.Wed_1.Text = LNG1.Days_Short(3)
        Set_Days_of_Week.Thu_1.Text = LNG1.Days_Short(4)
        Set_Days_of_Week.Fri_1.Text = LNG1.Days_Short(5)
        Set_Days_of_Week.Sat_1.Text = LNG1.Days_Short(6)
        Set_Days_of_Week.Sun_1.Text = LNG1.Days_Short(0)

        Set_Days_of_Week.Mon_2.Text = LNG1.Days_Long(1)
        Set_Days_of_Week.Tue_2.Text = LNG1.Days_Long(2)
        Set_Days_of_Week.Wed_2.Text = LNG1.Days_Long(3)
        Set_Days_of_Week.Thu_2.Text = LNG1.Days_Long(4)
        Set_Days_of_Week.Fri_2.Text = LNG1.Days_Long(5)
        Set_Days_of_Week.Sat_2.Text = LNG1.Days_Long(6)
        Set_Days_of_Week.Sun_2.Text = LNG1.Days_Long(0)

        ' Only an OK result copies the text back; any other result leaves LNG1 unchanged. Accepted
        ' values land in LNG1 at once, before this form's own OK or Cancel.
        If Set_Days_of_Week.ShowDialog() = Windows.Forms.DialogResult.OK Then
            LNG1.Days_Short(1) = Set_Days_of_Week.Mon_1.Text.Replace(":", "&colon")
            LNG1.Days_Short(2) = Set_Days_of_Week.Tue_1.Text.Replace(":", "&colon")
            LNG1.Days_Short(3) = Set_Days_of_Week.Wed_1.Text.Replace(":", "&colon")
            LNG1.Days_Short(4) = Set_Days_of_Week.Thu_1.Text.Replace(":", "&colon")
            LNG1.Days_Short(5) = Set_Days_of_Week.Fri_1.Text.Replace(":", "&colon")
            LNG1.Days_Short(6) = Set_Days_of_Week.Sat_1.Text.Replace(":", "&colon")
            LNG1.Days_Short(0) = Set_Days_of_Week.Sun_1.Text.Replace(":", "&colon")


            LNG1.Days_Long(0) = Set_Days_of_Week.Sun_2.Text.Replace(":", "&colon")
            LNG1.Days_Long(1) = Set_Days_of_Week.Mon_2.Text.Replace(":", "&colon")
            LNG1.Days_Long(2) = Set_Days_of_Week.Tue_2.Text.Replace(":", "&colon")
            LNG1.Days_Long(3) = Set_Days_of_Week.Wed_2.Text.Replace(":", "&colon")
            LNG1.Days_Long(4) = Set_Days_of_Week.Thu_2.Text.Replace(":", "&colon")
            LNG1.Days_Long(5) = Set_Days_of_Week.Fri_2.Text.Replace(":", "&colon")
            LNG1.Days_Long(6) = Set_Days_of_Week.Sat_2.Text.Replace(":", "&colon")
        End If
    End Sub

    ''' <summary>
    ''' Months use indexes 1 to 12, paired with the Jan to Dec boxes; index 0 is neither shown nor
    ''' written here.
    ''' </summary>
    Private Sub Month_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Month_Btn.Click

        Set_Months.Jan_1.Text = LNG1.Month_Short(1)
        Set_Months.Feb_1.Text = LNG1.Month_Short(2)
        Set_Months.Mar_1.Text = LNG1.Month_Short(3)
        Set_Months.Apr_1.Text = LNG1.Month_Short(4)
        Set_Months.May_1.Text = LNG1.Month_Short(5)
        Set_Months.Jun_1.Text = LNG1.Month_Short(6)
        Set_Months.Jul_1.Text = LNG1.Month_Short(7)
        Set_Months.Aug_1.Text = LNG1.Month_Short(8)
        Set_Months.Sep_1.Text = LNG1.Month_Short(9)
        Set_Months.Oct_1.Text = LNG1.Month_Short(10)
        Set_Months.Nov_1.Text = LNG1.Month_Short(11)
        Set_Months.Dec_1.Text = LNG1.Month_Short(12)

        Set_Months.Jan_2.Text = LNG1.Month_Long(1)
        Set_Months.Feb_2.Text = LNG1.Month_Long(2)
        Set_Months.Mar_2.Text = LNG1.Month_Long(3)
        Set_Months.Apr_2.Text = LNG1.Month_Long(4)
        Set_Months.May_2.Text = LNG1.Month_Long(5)
        Set_Months.Jun_2.Text = LNG1.Month_Long(6)
        Set_Months.Jul_2.Text = LNG1.Month_Long(7)
        Set_Months.Aug_2.Text = LNG1.Month_Long(8)
        Set_Months.Sep_2.Text = LNG1.Month_Long(9)
        Set_Months.Oct_2.Text = LNG1.Month_Long(10)
        Set_Months.Nov_2.Text = LNG1.Month_Long(11)
        Set_Months.Dec_2.Text = LNG1.Month_Long(12)

        ' As with the days, colons are escaped and LNG1 is updated only when the dialog returns
        ' OK.
        If Set_Months.ShowDialog() = Windows.Forms.DialogResult.OK Then
            LNG1.Month_Short(1) = Set_Months.Jan_1.Text.Replace(":", "&colon")
            LNG1.Month_Short(2) = Set_Months.Feb_1.Text.Replace(":", "&colon")
            LNG1.Month_Short(3) = Set_Months.Mar_1.Text.Replace(":", "&colon")
            LNG1.Month_Short(4) = Set_Months.Apr_1.Text.Replace(":", "&colon")
            LNG1.Month_Short(5) = Set_Months.May_1.Text.Replace(":", "&colon")
            LNG1.Month_Short(6) = Set_Months.Jun_1.Text.Replace(":", "&colon")
            LNG1.Month_Short(7) = Set_Months.Jul_1.Text.Replace(":", "&colon")
            LNG1.Month_Short(8) = Set_Months.Aug_1.Text.Replace(":", "&colon")
            LNG1.Month_Short(9) = Set_Months.Sep_1.Text.Replace(":", "&colon")
            LNG1.Month_Short(10) = Set_Months.Oct_1.Text.Replace(":", "&colon")
            LNG1.Month_Short(11) = Set_Months.Nov_1.Text.Replace(":", "&colon")
            LNG1.Month_Short(12) = Set_Months.Dec_1.Text.Replace(":", "&colon")

            LNG1.Month_Long(1) = Set_Months.Jan_2.Text.Replace(":", "&colon")
            LNG1.Month_Long(2) = Set_Months.Feb_2.Text.Replace(":", "&colon")
            LNG1.Month_Long(3) = Set_Months.Mar_2.Text.Replace(":", "&colon")
            LNG1.Month_Long(4) = Set_Months.Apr_2.Text.Replace(":", "&colon")
            LNG1.Month_Long(5) = Set_Months.May_2.Text.Replace(":", "&colon")
            LNG1.Month_Long(6) = Set_Months.Jun_2.Text.Replace(":", "&colon")
            LNG1.Month_Long(7) = Set_Months.Jul_2.Text.Replace(":", "&colon")
            LNG1.Month_Long(8) = Set_Months.Aug_2.Text.Replace(":", "&colon")
            LNG1.Month_Long(9) = Set_Months.Sep_2.Text.Replace(":", "&colon")
            LNG1.Month_Long(10) = Set_Months.Oct_2.Text.Replace(":", "&colon")
            LNG1.Month_Long(11) = Set_Months.Nov_2.Text.Replace(":", "&colon")
            LNG1.Month_Long(12) = Set_Months.Dec_2.Text.Replace(":", "&colon")
        End If
    End Sub
End Class
