''' <summary>
''' A test panel for a 32-light device. It holds 32 check boxes laid out as a 4-column by 8-row
''' grid, which the user edits by hand, toggles one column at a time, or clears. Send_Matrix copies
''' that grid across the shared PTL_Matrix and has Form1 send it. The other buttons start preset
''' light patterns through a BG_Flash worker. Each command first stops any running pattern by
''' disposing the worker and polling the Blinking flag, which only PTL_Stopped_Flash clears. Closing
''' the form runs the same clear as the Clear button.
''' </summary>
Public Class Tester_8

    ''' <summary>
    ''' Set to True just before a pattern starts and back to False only by PTL_Stopped_Flash; the
    ''' stop loops in the handlers wait on it.
    ''' </summary>
    Private Blinking As Boolean = False
    ''' <summary>
    ''' Declared WithEvents, so assigning a new BG_Flash moves the PTL_Stopped_Flashing handler to
    ''' the new instance, and events from the replaced one are no longer handled.
    ''' </summary>
    Private WithEvents BGW As New BG_Flash

    ''' <summary>
    ''' Maps a grid cell to its check box: column C (0-3) and row R (0-7) give CheckBox number
    ''' C*8+R+1, so column 2, row 5 is CheckBox22. Any other column or row falls through every case
    ''' and returns False, the Boolean default.
    ''' </summary>
    Public Function Get_Value(Colonne As Integer, Rows As Integer) As Boolean

        Select Case Colonne
            Case 0
                If Rows = 0 Then
                    Return CheckBox1.Checked
                ElseIf Rows = 1 Then
                    Return CheckBox2.Checked
                ElseIf Rows = 2 Then
                    Return CheckBox3.Checked
                ElseIf Rows = 3 Then
                    Return CheckBox4.Checked
                ElseIf Rows = 4 Then
                    Return CheckBox5.Checked
                ElseIf Rows = 5 Then
                    Return CheckBox6.Checked
                ElseIf Rows = 6 Then
                    Return CheckBox7.Checked
                ElseIf Rows = 7 Then
                    Return CheckBox8.Checked
                End If


            Case 1
                If Rows = 0 Then
                    Return CheckBox9.Checked
                ElseIf Rows = 1 Then
                    Return CheckBox10.Checked
                ElseIf Rows = 2 Then
                    Return CheckBox11.Checked
                ElseIf Rows = 3 Then
                    Return CheckBox12.Checked
                ElseIf Rows = 4 Then
                    Return CheckBox13.Checked
                ElseIf Rows = 5 Then
                    Return CheckBox14.Checked
                ElseIf Rows = 6 Then
                    Return CheckBox15.Checked
                ElseIf Rows = 7 Then
                    Return CheckBox16.Checked
                End If


            Case 2
                If Rows = 0 Then
                    Return CheckBox17.Checked
                ElseIf Rows = 1 Then
                    Return CheckBox18.Checked
                ElseIf Rows = 2 Then
                    Return CheckBox19.Checked
                ElseIf Rows = 3 Then
                    Return CheckBox20.Checked
                ElseIf Rows = 4 Then
                    Return CheckBox21.Checked
                ElseIf Rows = 5 Then
                    Return CheckBox22.Checked
                ElseIf Rows = 6 Then
                    Return CheckBox23.Checked
                ElseIf Rows = 7 Then
                    Return CheckBox24.Checked
                End If


            Case 3
                If Rows = 0 Then
                    Return CheckBox25.Checked
                ElseIf Rows = 1 Then
                    Return CheckBox26.Checked
                ElseIf Rows = 2 Then
                    Return CheckBox27.Checked
                ElseIf Rows = 3 Then
                    Return CheckBox28.Checked
                ElseIf Rows = 4 Then
                    Return CheckBox29.Checked
                ElseIf Rows = 5 Then
                    Return CheckBox30.Checked
                ElseIf Rows = 6 Then
                    Return CheckBox31.Checked
                ElseIf Rows = 7 Then
                    Return CheckBox32.Checked
                End If

        End Select

    End Function
    ''' <summary>
    ''' Button2 and Button3 both invert each box of column 0 (CheckBox1-8) separately, so checked
    ''' boxes become unchecked and unchecked ones become checked.
    ''' </summary>
    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click, Button2.Click
        CheckBox1.Checked = Not CheckBox1.Checked
        CheckBox2.Checked = Not CheckBox2.Checked
        CheckBox3.Checked = Not CheckBox3.Checked
        CheckBox4.Checked = Not CheckBox4.Checked
        CheckBox5.Checked = Not CheckBox5.Checked
        CheckBox6.Checked = Not CheckBox6.Checked
        CheckBox7.Checked = Not CheckBox7.Checked
        CheckBox8.Checked = Not CheckBox8.Checked
    End Sub
    ''' <summary>
    ''' Same per-box inversion for column 1 (CheckBox9-16), wired to Button4 and Button11.
    ''' </summary>
    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click, Button11.Click
        CheckBox9.Checked = Not CheckBox9.Checked
        CheckBox10.Checked = Not CheckBox10.Checked
        CheckBox11.Checked = Not CheckBox11.Checked
        CheckBox12.Checked = Not CheckBox12.Checked
        CheckBox13.Checked = Not CheckBox13.Checked
        CheckBox14.Checked = Not CheckBox14.Checked
        CheckBox15.Checked = Not CheckBox15.Checked
        CheckBox16.Checked = Not CheckBox16.Checked
    End Sub
    ''' <summary>
    ''' Inverts column 2 (CheckBox17-24) for Button5 and Button12.
    ''' </summary>
    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click, Button12.Click
        CheckBox17.Checked = Not CheckBox17.Checked
        CheckBox18.Checked = Not CheckBox18.Checked
        CheckBox19.Checked = Not CheckBox19.Checked
        CheckBox20.Checked = Not CheckBox20.Checked
        CheckBox21.Checked = Not CheckBox21.Checked
        CheckBox22.Checked = Not CheckBox22.Checked
        CheckBox23.Checked = Not CheckBox23.Checked
        CheckBox24.Checked = Not CheckBox24.Checked
    End Sub
    ''' <summary>
    ''' Inverts column 3 (CheckBox25-32) for Button6 and Button13.
    ''' </summary>
    Private Sub Button6_Click(sender As System.Object, e As System.EventArgs) Handles Button6.Click, Button13.Click
        CheckBox25.Checked = Not CheckBox25.Checked
        CheckBox26.Checked = Not CheckBox26.Checked
        CheckBox27.Checked = Not CheckBox27.Checked
        CheckBox28.Checked = Not CheckBox28.Checked
        CheckBox29.Checked = Not CheckBox29.Checked
        CheckBox30.Checked = Not CheckBox30.Checked
        CheckBox31.Checked = Not CheckBox31.Checked
        CheckBox32.Checked = Not CheckBox32.Checked
    End Sub
    ''' <summary>
    ''' Unchecks all 32 boxes; this only changes the form, and the device does not change until
    ''' Send_Matrix is pressed.
    ''' </summary>
    Private Sub Button7_Click(sender As System.Object, e As System.EventArgs) Handles Button7.Click, Button14.Click
        CheckBox1.Checked = False
        CheckBox2.Checked = False
        CheckBox3.Checked = False
        CheckBox4.Checked = False
        CheckBox5.Checked = False
        CheckBox6.Checked = False
        CheckBox7.Checked = False
        CheckBox8.Checked = False
        CheckBox9.Checked = False
        CheckBox10.Checked = False
        CheckBox11.Checked = False
        CheckBox12.Checked = False
        CheckBox13.Checked = False
        CheckBox14.Checked = False
        CheckBox15.Checked = False
        CheckBox16.Checked = False
        CheckBox17.Checked = False
        CheckBox18.Checked = False
        CheckBox19.Checked = False
        CheckBox20.Checked = False
        CheckBox21.Checked = False
        CheckBox22.Checked = False
        CheckBox23.Checked = False
        CheckBox24.Checked = False
        CheckBox25.Checked = False
        CheckBox26.Checked = False
        CheckBox27.Checked = False
        CheckBox28.Checked = False
        CheckBox29.Checked = False
        CheckBox30.Checked = False
        CheckBox31.Checked = False
        CheckBox32.Checked = False
    End Sub
    Private Sub Send_Matrix_Click(sender As System.Object, e As System.EventArgs) Handles Send_Matrix.Click

        ' Stops any running pattern: the worker is disposed, and the loop sleeps in 100 ms steps
        ' until PTL_Stopped_Flash resets Blinking. The worker is not replaced here, so the next
        ' pattern button creates a new one.
        If Blinking Then
            BGW.Dispose()
            Do
                System.Threading.Thread.Sleep(100)
            Loop While Blinking
        End If

        ' Copies the 4x8 grid twelve times across 48 columns, so grid column J lands at J, J+4, …
        ' up to J+44 of row I. For example, CheckBox11 (column 1, row 2) sets PTL_Matrix(2,1),
        ' (2,5) and so on up to (2,45).
        For I = 0 To 7
            For J = 0 To 3
                PTL_Matrix(I, J) = Get_Value(J, I)
                PTL_Matrix(I, J + 4) = Get_Value(J, I)
                PTL_Matrix(I, J + 8) = Get_Value(J, I)
                PTL_Matrix(I, J + 12) = Get_Value(J, I)
                PTL_Matrix(I, J + 16) = Get_Value(J, I)
                PTL_Matrix(I, J + 20) = Get_Value(J, I)
                PTL_Matrix(I, J + 24) = Get_Value(J, I)
                PTL_Matrix(I, J + 28) = Get_Value(J, I)
                PTL_Matrix(I, J + 32) = Get_Value(J, I)
                PTL_Matrix(I, J + 36) = Get_Value(J, I)
                PTL_Matrix(I, J + 40) = Get_Value(J, I)
                PTL_Matrix(I, J + 44) = Get_Value(J, I)

            Next
        Next

        ' The call comes only after both loops have filled every cell of PTL_Matrix.
        Form1.Send_Matrix_To_Device("32", "", "")


    End Sub

    ''' <summary>
    ''' Wired to Test_Device and starts the ALL COLORS pattern after stopping any running one.
    ''' </summary>
    Private Sub All_Colors_Click(sender As System.Object, e As System.EventArgs) Handles Test_Device.Click

        If Blinking Then
            BGW.Dispose()
            Do
                System.Threading.Thread.Sleep(100)
            Loop While Blinking
        End If

        ' The flag is raised before Flash_Them is called, so a stop event that arrives once the
        ' pattern starts resets it to False rather than being overwritten.
        Blinking = True
        BGW = New BG_Flash
        ' The mode text selects the pattern, and the device number comes from Form1.PTL32.
        BGW.Flash_Them("ALL COLORS", Form1.PTL32.Device_No, "32")

    End Sub
    Private Sub Blink_Click(sender As System.Object, e As System.EventArgs) Handles White_Blink.Click

        If Blinking Then
            BGW.Dispose()
            Do
                System.Threading.Thread.Sleep(100)
            Loop While Blinking
        End If

        Blinking = True
        BGW = New BG_Flash
        ' Same stop-then-start sequence as Test_Device, using the CYAN BLINK mode.
        BGW.Flash_Them("CYAN BLINK", Form1.PTL32.Device_No, "32")



    End Sub
    Private Sub Random_Blink_Click(sender As System.Object, e As System.EventArgs) Handles Button10.Click
        If Blinking Then
            BGW.Dispose()
            Do
                System.Threading.Thread.Sleep(100)
            Loop While Blinking
        End If

        Blinking = True
        BGW = New BG_Flash
        ' Same sequence again, using the RANDOM BLINK mode for Button10.
        BGW.Flash_Them("RANDOM BLINK", Form1.PTL32.Device_No, "32")

    End Sub
    ''' <summary>
    ''' This is the only place Blinking is cleared; every stop loop in this form waits for this
    ''' event after the worker is disposed.
    ''' </summary>
    Sub PTL_Stopped_Flash() Handles BGW.PTL_Stopped_Flashing
        Blinking = False
    End Sub
    Private Sub Only_1_Click(sender As System.Object, e As System.EventArgs) Handles Only_1_Light.Click
        If Blinking Then
            BGW.Dispose()
            Do
                System.Threading.Thread.Sleep(100)
            Loop While Blinking
        End If

        ' Here the worker is created before the flag is raised, but both still happen before
        ' Flash_Them, as in the other pattern buttons.
        BGW = New BG_Flash
        Blinking = True
        BGW.Flash_Them("ONLY 1", Form1.PTL32.Device_No, "32")
    End Sub
    Private Sub Clear_Click(sender As System.Object, e As System.EventArgs) Handles Clear_Btn.Click
        If Blinking Then
            BGW.Dispose()
            Do
                System.Threading.Thread.Sleep(100)
            Loop While Blinking
        End If

        ' Device_Cleared skips a repeat clear when the device was already cleared, and it is set
        ' to True afterwards whether or not the clear ran.
        If Not Form1.PTL32.Device_Cleared Then
            Form1.PTL32.Clear_PTL_Device()

        End If
        Form1.PTL32.Device_Cleared = True


    End Sub
    Private Sub One_by_One(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        If Blinking Then
            BGW.Dispose()
            Do
                System.Threading.Thread.Sleep(100)
            Loop While Blinking
        End If
        ' Starts the ONE BY ONE pattern on Button1, with the flag raised before the call.
        Blinking = True
        BGW = New BG_Flash
        BGW.Flash_Them("ONE BY ONE", Form1.PTL32.Device_No, "32")


    End Sub

    Private Sub Tester_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Takes the window icon from Common.Get_App_Icon, passing False.
        Icon = Common.Get_App_Icon(False)
    End Sub

    Private Sub Rack_Clear_Click(sender As System.Object, e As System.EventArgs) Handles Button15.Click
        If Blinking Then
            BGW.Dispose()
            Do
                System.Threading.Thread.Sleep(100)
            Loop While Blinking
        End If
        ' Clears the rack device; unlike Clear_Btn, it neither checks nor sets
        ' PTL32.Device_Cleared.
        Form1.PTL_Rack.Clear_PTL_Rack_Device()
    End Sub

    Private Sub Tester_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Reuses the Clear button path, stopping any pattern and clearing PTL32 before the form
        ' closes; passing Nothing works because Clear_Click reads neither argument.
        Clear_Click(Me, Nothing)
    End Sub
End Class
