''' <summary>
''' Shows up to nine tracked applications from the shared Running_Apps list, one label and one icon
''' per slot, and watches them until they end. On load the form shrinks to fit the entries and draws
''' the slots. A timer then polls each still-running entry by process ID, marks vanished ones as not
''' running in place, redraws, and closes the form once no entry is running. A button lets the user
''' close the form early after a Yes/No warning. Running_Apps must keep its order, since index n-1
''' always feeds slot n.
''' </summary>
Public Class RunningApp
    Dim pList() As Process

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each of the nine blocks fills one slot: index n-1 feeds Icon n and Txt n. A running entry
    ''' hides the icon and writes its process name. A stopped entry keeps its last name in the label
    ''' and shows the icon, reset to Icon1's InitialImage, which every slot uses. Slots past the end
    ''' of the list hide both controls, and nothing here makes a label visible again. Entries beyond
    ''' the ninth are never drawn.
    ''' </summary>
    Public Sub Set_Running_Apps_And_Icons()
        If Running_Apps.Count >= 1 Then
            If Running_Apps(0).Running = True Then
                Icon1.Visible = False
                Txt1.Text = Running_Apps(0).Process_Name
            Else
                Icon1.Image = Icon1.InitialImage
                Icon1.Visible = True
            End If
        Else
            Icon1.Visible = False
            Txt1.Visible = False
        End If


        If Running_Apps.Count >= 2 Then
            If Running_Apps(1).Running = True Then
                Icon2.Visible = False
                Txt2.Text = Running_Apps(1).Process_Name
            Else
                Icon2.Image = Icon1.InitialImage
                Icon2.Visible = True
            End If
        Else
            Icon2.Visible = False
            Txt2.Visible = False
        End If


        If Running_Apps.Count >= 3 Then
            If Running_Apps(2).Running = True Then
                Icon3.Visible = False
                Txt3.Text = Running_Apps(2).Process_Name
            Else
                Icon3.Image = Icon1.InitialImage
                Icon3.Visible = True
            End If
        Else
            Icon3.Visible = False
            Txt3.Visible = False
        End If


        If Running_Apps.Count >= 4 Then
            If Running_Apps(3).Running = True Then
                Icon4.Visible = False
                Txt4.Text = Running_Apps(3).Process_Name
            Else
                Icon4.Image = Icon1.InitialImage
                Icon4.Visible = True
            End If
        Else
            Icon4.Visible = False
            Txt4.Visible = False
        End If


        If Running_Apps.Count >= 5 Then
            If Running_Apps(4).Running = True Then
                Icon5.Visible = False
                Txt5.Text = Running_Apps(4).Process_Name
            Else
                Icon5.Image = Icon1.InitialImage
                Icon5.Visible = True
            End If
        Else
            Icon5.Visible = False
            Txt5.Visible = False
        End If


        If Running_Apps.Count >= 6 Then
            If Running_Apps(5).Running = True Then
                Icon6.Visible = False
                Txt6.Text = Running_Apps(5).Process_Name
            Else
                Icon6.Image = Icon1.InitialImage
                Icon6.Visible = True
            End If
        Else
            Icon6.Visible = False
            Txt6.Visible = False
        End If


        If Running_Apps.Count >= 7 Then
            If Running_Apps(6).Running = True Then
                Icon7.Visible = False
                Txt7.Text = Running_Apps(6).Process_Name
            Else
                Icon7.Image = Icon1.InitialImage
                Icon7.Visible = True
            End If
        Else
            Icon7.Visible = False
            Txt7.Visible = False
        End If


        If Running_Apps.Count >= 8 Then
            If Running_Apps(7).Running = True Then
                Icon8.Visible = False
                Txt8.Text = Running_Apps(7).Process_Name
            Else
                Icon8.Image = Icon1.InitialImage
                Icon8.Visible = True
            End If
        Else
            Icon8.Visible = False
            Txt8.Visible = False
        End If


        If Running_Apps.Count >= 9 Then
            If Running_Apps(8).Running = True Then
                Icon9.Visible = False
                Txt9.Text = Running_Apps(8).Process_Name
            Else
                Icon9.Image = Icon1.InitialImage
                Icon9.Visible = True
            End If
        Else
            Icon9.Visible = False
            Txt9.Visible = False
        End If

    End Sub

    Private Sub RunningApp_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Each unused slot below nine takes 30 pixels off the height: with 4 apps, (9 - 4) * 30 =
        ' 150. Math.Max keeps the reduction at zero when ten or more apps are listed, so the form
        ' never grows.
        Me.Size -= New System.Drawing.Size(0, Math.Max(0, 9 - Running_Apps.Count) * 30)
        Set_Running_Apps_And_Icons()
        Timer1.Start()
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' The timer is stopped during the check and restarted at the end unless every app has closed, so the next check comes
        ' a full interval after this one finishes.
        Timer1.Stop()
        Dim i As Integer

        ' Entries already marked as closed are skipped, so their process IDs are never checked
        ' again.
        For i = 0 To Running_Apps.Count - 1 Step 1
            If Running_Apps(i).Running Then
                Try
                    ' GetProcessById throws if no process with that ID is running; under Mono it may still
                    ' find one that has ended, whose name then throws. Any exception here counts the app as closed.
                    Dim Name As String = Process.GetProcessById(CInt(Running_Apps(i).ProcessID)).ProcessName
                Catch ex As Exception
                    ' The entry is copied out, changed and put back at the same index, which
                    ' stores the change even when the element is a value type whose indexer
                    ' returns a copy. Remove followed by Insert leaves Count and every position
                    ' unchanged, so the loop bounds stay valid.
                    Dim MyRunningApp As Running_Process_Struc = Running_Apps(i)
                    MyRunningApp.Running = False
                    Running_Apps.RemoveAt(i)
                    Running_Apps.Insert(i, MyRunningApp)
                End Try
            End If
        Next

        ' The redraw shows the icon in each slot whose app was found closed on this tick.
        Set_Running_Apps_And_Icons()

        Dim bAllClosed As Boolean
        bAllClosed = True

        For i = 0 To Running_Apps.Count - 1 Step 1
            If Running_Apps(i).Running Then bAllClosed = False
        Next

        ' An empty list also counts as all closed, so the form closes on the first tick.
        If bAllClosed Then Me.Close() Else Timer1.Start()
    End Sub


    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Only a Yes answer closes the form, even while tracked apps are still running; No leaves
        ' the form open and polling.
        If MsgBox("Forcing to End the Processes can cause Data Loss." & vbCrLf & vbCrLf & "Are you sure you want to continue ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Me.Close()
        End If
    End Sub
End Class
