' A test form that lets the user draw a 7-row by 4-column on/off pattern with check boxes, copy it
' into the shared Main_Module.PTL_Matrix and send it through Form1, or start canned flash
' sequences on Form1.PTL28 through a BG_Flash worker. Every action first stops a running sequence
' by disposing the worker and polling the Blinking flag until the worker's PTL_Stopped_Flashing
' event clears it. Starting a sequence sets Blinking, creates a fresh BG_Flash and calls
' Flash_Them with a sequence name, the device number and "28".
Imports System.Threading

Public Class Tester_7
    ''' <summary>
    ''' True from just before a Flash_Them call until PTL_Stopped_Flash runs; the stop loops in the
    ''' click handlers wait on it.
    ''' </summary>
    Dim Blinking As Boolean = False
    ''' <summary>
    ''' Because BGW is WithEvents, assigning a new BG_Flash to it moves the Handles
    ''' BGW.PTL_Stopped_Flashing hookup to the new object, so each new worker can still clear
    ''' Blinking.
    ''' </summary>
    Private WithEvents BGW As New BG_Flash

    ''' <summary>
    ''' Maps grid coordinates to a check box: the box number is Colonne * 8 + Rows + 1, so Colonne
    ''' 2, Rows 3 gives CheckBox20, and Colonne 1, Rows 0 gives CheckBox9.
    ''' </summary>
    Public Function Get_Value(ByVal Colonne As Integer, ByVal Rows As Integer) As Boolean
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
                End If
        End Select
        ' Reached for any Colonne outside 0 to 3 or Rows outside 0 to 6, so such cells read as
        ' unchecked.
        Return False
    End Function


    ''' <summary>
    ''' Inverts each box in column 0 instead of setting them, so a mixed column stays mixed; two
    ''' buttons share the handler.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click, Button2.Click
        CheckBox1.Checked = Not CheckBox1.Checked
        CheckBox2.Checked = Not CheckBox2.Checked
        CheckBox3.Checked = Not CheckBox3.Checked
        CheckBox4.Checked = Not CheckBox4.Checked
        CheckBox5.Checked = Not CheckBox5.Checked
        CheckBox6.Checked = Not CheckBox6.Checked
        CheckBox7.Checked = Not CheckBox7.Checked
    End Sub

    ''' <summary>
    ''' Same inversion for column 1 (CheckBox9 to CheckBox15).
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click, Button11.Click
        CheckBox9.Checked = Not CheckBox9.Checked
        CheckBox10.Checked = Not CheckBox10.Checked
        CheckBox11.Checked = Not CheckBox11.Checked
        CheckBox12.Checked = Not CheckBox12.Checked
        CheckBox13.Checked = Not CheckBox13.Checked
        CheckBox14.Checked = Not CheckBox14.Checked
        CheckBox15.Checked = Not CheckBox15.Checked

    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click, Button12.Click
        CheckBox17.Checked = Not CheckBox17.Checked
        CheckBox18.Checked = Not CheckBox18.Checked
        CheckBox19.Checked = Not CheckBox19.Checked
        CheckBox20.Checked = Not CheckBox20.Checked
        CheckBox21.Checked = Not CheckBox21.Checked
        CheckBox22.Checked = Not CheckBox22.Checked
        CheckBox23.Checked = Not CheckBox23.Checked
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click, Button13.Click
        CheckBox25.Checked = Not CheckBox25.Checked
        CheckBox26.Checked = Not CheckBox26.Checked
        CheckBox27.Checked = Not CheckBox27.Checked
        CheckBox28.Checked = Not CheckBox28.Checked
        CheckBox29.Checked = Not CheckBox29.Checked
        CheckBox30.Checked = Not CheckBox30.Checked
        CheckBox31.Checked = Not CheckBox31.Checked
    End Sub

    ''' <summary>
    ''' Unchecks all 28 boxes of the grid; the device is not touched until the matrix is sent.
    ''' </summary>
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click, Button14.Click
        CheckBox1.Checked = False
        CheckBox2.Checked = False
        CheckBox3.Checked = False
        CheckBox4.Checked = False
        CheckBox5.Checked = False
        CheckBox6.Checked = False
        CheckBox7.Checked = False

        CheckBox9.Checked = False
        CheckBox10.Checked = False
        CheckBox11.Checked = False
        CheckBox12.Checked = False
        CheckBox13.Checked = False
        CheckBox14.Checked = False
        CheckBox15.Checked = False

        CheckBox17.Checked = False
        CheckBox18.Checked = False
        CheckBox19.Checked = False
        CheckBox20.Checked = False
        CheckBox21.Checked = False
        CheckBox22.Checked = False
        CheckBox23.Checked = False

        CheckBox25.Checked = False
        CheckBox26.Checked = False
        CheckBox27.Checked = False
        CheckBox28.Checked = False
        CheckBox29.Checked = False
        CheckBox30.Checked = False
        CheckBox31.Checked = False

    End Sub

    ''' <summary>
    ''' Stops any sequence, fills the matrix from the grid and sends it to the device.
    ''' </summary>
    Private Sub Send_Matrix_Click(sender As Object, e As EventArgs) Handles Send_Matrix.Click
        ' Dispose alone does not end the wait; the loop blocks this thread in 100 ms steps until
        ' PTL_Stopped_Flash sets Blinking to False.
        If Blinking = True Then
            BGW.Dispose()
            Do
                Thread.Sleep(100)
            Loop Until Blinking = False
        End If

        ' The 4-column pattern is tiled 12 times across matrix columns 0 to 47, for rows 0 to 6.
        ' Example: CheckBox20 (Colonne 2, Rows 3) is written to PTL_Matrix(3, 2), (3, 6), (3, 10)
        ' and so on up to (3, 46).
        For Rows = 0 To 6
            For Colonne = 0 To 3
                Main_Module.PTL_Matrix(Rows, Colonne) = Get_Value(Colonne, Rows)
                Main_Module.PTL_Matrix(Rows, Colonne + 4) = Get_Value(Colonne, Rows)
                Main_Module.PTL_Matrix(Rows, Colonne + 8) = Get_Value(Colonne, Rows)
                Main_Module.PTL_Matrix(Rows, Colonne + 12) = Get_Value(Colonne, Rows)
                Main_Module.PTL_Matrix(Rows, Colonne + 16) = Get_Value(Colonne, Rows)
                Main_Module.PTL_Matrix(Rows, Colonne + 20) = Get_Value(Colonne, Rows)
                Main_Module.PTL_Matrix(Rows, Colonne + 24) = Get_Value(Colonne, Rows)
                Main_Module.PTL_Matrix(Rows, Colonne + 28) = Get_Value(Colonne, Rows)
                Main_Module.PTL_Matrix(Rows, Colonne + 32) = Get_Value(Colonne, Rows)
                Main_Module.PTL_Matrix(Rows, Colonne + 36) = Get_Value(Colonne, Rows)
                Main_Module.PTL_Matrix(Rows, Colonne + 40) = Get_Value(Colonne, Rows)
                Main_Module.PTL_Matrix(Rows, Colonne + 44) = Get_Value(Colonne, Rows)

            Next
        Next


        ' Sending happens only after the whole matrix is filled, so the device gets one complete
        ' pattern.
        Form1.Send_Matrix_To_Device("28", "", "")
    End Sub

    ''' <summary>
    ''' Each flash button follows the same order: stop and wait for any running worker, mark
    ''' Blinking, create a new worker, then start the named sequence.
    ''' </summary>
    Private Sub All_Colors_Click(sender As Object, e As EventArgs) Handles Test_All_Colors.Click
        If Blinking = True Then
            BGW.Dispose()
            Do
                Thread.Sleep(100)
            Loop Until Blinking = False
        End If
        ' Set before Flash_Them so that a later click waits for this worker's stop event.
        Blinking = True
        BGW = New BG_Flash
        BGW.Flash_Them("ALL COLORS", Form1.PTL28.Device_No, "28")
    End Sub

    ''' <summary>
    ''' Starts the "CYAN BLINK" sequence, although the button is named White_Blink.
    ''' </summary>
    Private Sub Blink_Click(sender As Object, e As EventArgs) Handles White_Blink.Click
        If Blinking = True Then
            BGW.Dispose()
            Do
                Thread.Sleep(100)
            Loop Until Blinking = False
        End If
        Blinking = True
        BGW = New BG_Flash
        BGW.Flash_Them("CYAN BLINK", Form1.PTL28.Device_No, "28")
    End Sub

    ''' <summary>
    ''' Starts the "RANDOM BLINK" sequence on the same device.
    ''' </summary>
    Private Sub Random_Blink_Click(sender As Object, e As EventArgs) Handles Test_Random.Click
        If Blinking = True Then
            BGW.Dispose()
            Do
                Thread.Sleep(100)
            Loop Until Blinking = False
        End If
        Blinking = True
        BGW = New BG_Flash
        BGW.Flash_Them("RANDOM BLINK", Form1.PTL28.Device_No, "28")
    End Sub

    ''' <summary>
    ''' The only place that clears Blinking, which releases the wait loops in the other handlers.
    ''' </summary>
    Public Sub PTL_Stopped_Flash() Handles BGW.PTL_Stopped_Flashing
        Blinking = False
    End Sub

    ''' <summary>
    ''' Creates the worker before setting Blinking; both happen before Flash_Them, so the result is
    ''' the same as in the other handlers.
    ''' </summary>
    Private Sub Only_1_Click(sender As Object, e As EventArgs) Handles Only_1_Light.Click
        If Blinking = True Then
            BGW.Dispose()
            Do
                Thread.Sleep(100)
            Loop Until Blinking = False
        End If
        BGW = New BG_Flash
        Blinking = True
        BGW.Flash_Them("ONLY 1", Form1.PTL28.Device_No, "28")
    End Sub

    ''' <summary>
    ''' Stops any sequence, then clears the device.
    ''' </summary>
    Private Sub Clear_Click(sender As Object, e As EventArgs) Handles Clear_Btn.Click
        If Blinking = True Then
            BGW.Dispose()
            Do
                Thread.Sleep(100)
            Loop Until Blinking = False
        End If
        ' Device_Cleared keeps repeated clicks from clearing the device again; it is set to True
        ' whether or not a clear was needed.
        If Form1.PTL28.Device_Cleared = False Then Form1.PTL28.Clear_PTL_Device()
        Form1.PTL28.Device_Cleared = True
    End Sub

    ''' <summary>
    ''' Starts the "ONE BY ONE" sequence.
    ''' </summary>
    Private Sub One_by_One(sender As Object, e As EventArgs) Handles Test_1_by_1.Click
        If Blinking = True Then
            BGW.Dispose()
            Do
                Thread.Sleep(100)
            Loop Until Blinking = False
        End If
        Blinking = True
        BGW = New BG_Flash
        BGW.Flash_Them("ONE BY ONE", Form1.PTL28.Device_No, "28")
    End Sub

    ''' <summary>
    ''' Takes the window icon from the shared helper.
    ''' </summary>
    Private Sub Tester_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = Main_Module.Common.Get_App_Icon(False)
    End Sub

    ''' <summary>
    ''' Reuses the Clear handler, which ignores its arguments, so a running sequence is stopped and
    ''' the device cleared before the form closes.
    ''' </summary>
    Private Sub Tester_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Clear_Click(Me, Nothing)
    End Sub
End Class
