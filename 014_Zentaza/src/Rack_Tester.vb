' A Windows Forms tester that lights one position on a 12-row by 20-column rack device. The
' position can be chosen with row/column combo boxes, a drawer-number list, or arrow keys pressed
' in a text box. The row/column and drawer selections are kept in step, and each handler detaches
' the other's SelectedIndexChanged handler while writing to it so the update does not bounce back.
' Before lighting or clearing, any running BG_Flash worker is disposed and waited on.
Imports System.Windows.Forms

Public Class Rack_Tester
    ''' <summary>
    ''' Set once a flash run starts, so later actions know to stop BGW before touching the device.
    ''' </summary>
    Dim Blinking As Boolean = False
    Dim WithEvents BGW As New Zentaza.BG_Flash

    ''' <summary>
    ''' Converts the row/column pair to a drawer number as (row - 1) * 20 + column. Index 0 in
    ''' either box means no selection, so the rack is cleared and the drawer list is reset.
    ''' </summary>
    Private Sub Rack_Row_Column(sender As Object, e As EventArgs)
        ' Disposes the flash worker and polls every 100 ms until it reports disposed, so it stops
        ' writing before this handler writes.
        If Blinking Then
            BGW.Dispose()
            Do
                Threading.Thread.Sleep(100)
            Loop While Not (BGW Is Nothing Or BGW.disposed)
        End If

        If (Rack_Row.SelectedIndex > 0 And Rack_Column.SelectedIndex > 0) Then
            ' For example, row 3 and column 20 give (3 - 1) * 20 + 20 = 60.
            Light_Up_Rack(((Rack_Row.SelectedIndex - 1) * 20) + Rack_Column.SelectedIndex)
            ' Drawer list index equals drawer number because of the placeholder at index 0. The
            ' handler is detached so setting the index does not re-run the reverse mapping and
            ' light the rack a second time.
            RemoveHandler Drawer_No.SelectedIndexChanged, AddressOf Drawer_selectedIndexChanged
            Drawer_No.SelectedIndex = ((Rack_Row.SelectedIndex - 1) * 20) + Rack_Column.SelectedIndex
            AddHandler Drawer_No.SelectedIndexChanged, AddressOf Drawer_selectedIndexChanged
        Else
            Form1.PTL_Rack.Clear_PTL_Rack_Device()
            RemoveHandler Drawer_No.SelectedIndexChanged, AddressOf Drawer_selectedIndexChanged
            Drawer_No.SelectedIndex = 0
            AddHandler Drawer_No.SelectedIndexChanged, AddressOf Drawer_selectedIndexChanged
        End If
    End Sub

    ''' <summary>
    ''' Opens the device, writes the drawer number as a single byte, then closes it. If
    ''' initialization fails, nothing is written.
    ''' </summary>
    Public Sub Light_Up_Rack(ByVal S As Byte)
        If Form1.PTL_Rack.Initialize_Device(Form1.PTL_Rack.Device_No) Then
            Form1.PTL_Rack.FT_Status = Form1.PTL_Rack.Write_Byte_to_Device(S, 1, False)
            Form1.PTL_Rack.Close_Device()
        End If
    End Sub

    Public Sub Drawer_selectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If Drawer_No.SelectedIndex > 0 Then
            RemoveHandler Rack_Row.SelectedIndexChanged, AddressOf Rack_Row_Column
            RemoveHandler Rack_Column.SelectedIndexChanged, AddressOf Rack_Row_Column

            ' Multiples of 20 sit in column 20 of row n / 20, so 40 maps to row 2, column 20.
            ' Other values use integer division plus one for the row and the remainder for the
            ' column, so 45 maps to row 3, column 5.
            If CDbl(Drawer_No.Text) Mod 20 = 0 Then
                Rack_Row.SelectedIndex = CInt(Drawer_No.Text) \ 20
                Rack_Column.SelectedIndex = 20
            Else
                Rack_Row.SelectedIndex = (CInt(Drawer_No.Text) \ 20) + 1
                Rack_Column.SelectedIndex = CInt(Drawer_No.Text) Mod 20
            End If

            Light_Up_Rack(CByte(Drawer_No.Text))

            AddHandler Rack_Row.SelectedIndexChanged, AddressOf Rack_Row_Column
            AddHandler Rack_Column.SelectedIndexChanged, AddressOf Rack_Row_Column
        Else
            ' The row/column handlers are still attached here, so this reset runs Rack_Row_Column,
            ' which clears the rack.
            Rack_Row.SelectedIndex = 0
            Rack_Column.SelectedIndex = 0
        End If
    End Sub
    Private Sub Rack_Flash_In_Order(sender As Object, e As EventArgs) Handles Button9.Click
        If Blinking Then
            BGW.Dispose()
            Do
                Threading.Thread.Sleep(100)
            Loop While Not (BGW Is Nothing Or BGW.disposed)
        End If

        ' A new worker is created because the previous one has been disposed.
        BGW = New Zentaza.BG_Flash
        Blinking = True
        BGW.Flash_Them("RACK FLASH", Form1.PTL_Rack.Device_No, "32")
    End Sub
    Private Sub Tester_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = Main_Module.Common.Get_App_Icon(False)

        Rack_Row.SelectedIndex = 0
        Rack_Column.SelectedIndex = 0

        Drawer_No.Items.Clear()
        ' Adds 240 entries, 20 columns times 12 rows, before inserting the placeholder at index 0.
        For i = 1 To 20 * 12
            Drawer_No.Items.Add(i.ToString)
        Next
        Drawer_No.Items.Insert(0, "-- Selection -- ")

        TextBox1.Focus()
        ' Set before the handlers are attached so loading the form does not write to the device.
        Drawer_No.SelectedIndex = 0
        AddHandler Rack_Row.SelectedIndexChanged, AddressOf Rack_Row_Column
        AddHandler Rack_Column.SelectedIndexChanged, AddressOf Rack_Row_Column
        AddHandler Drawer_No.SelectedIndexChanged, AddressOf Drawer_selectedIndexChanged


    End Sub

    Private Sub Rack_Clear_Click(sender As Object, e As EventArgs) Handles Button8.Click
        If Blinking Then
            BGW.Dispose()
            Do
                Threading.Thread.Sleep(100)
            Loop While Not (BGW Is Nothing Or BGW.disposed)
        End If

        Form1.PTL_Rack.Clear_PTL_Rack_Device()
        Rack_Column.SelectedIndex = 0
        Rack_Row.SelectedIndex = 0

    End Sub

    Private Sub Tester_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Detached first so the combo-box resets in Rack_Clear_Click trigger no further lighting.
        RemoveHandler Rack_Row.SelectedIndexChanged, AddressOf Rack_Row_Column
        RemoveHandler Rack_Column.SelectedIndexChanged, AddressOf Rack_Row_Column
        RemoveHandler Drawer_No.SelectedIndexChanged, AddressOf Drawer_selectedIndexChanged
        Rack_Clear_Click(Me, Nothing)
    End Sub

    Private Sub TextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox1.KeyDown
        If (e.KeyCode = Windows.Forms.Keys.Left) Or (e.KeyCode = Windows.Forms.Keys.Right) Or (e.KeyCode = Windows.Forms.Keys.Up) Or (e.KeyCode = Windows.Forms.Keys.Down) Then
            ' If there is no full selection, any arrow key starts at row 1, column 1. After that,
            ' the column stays within 1 to 20, the row within 1 to 12, and Up raises the row
            ' index.
            If ((Rack_Column.SelectedIndex = 0) Or (Rack_Row.SelectedIndex = 0)) Then
                Rack_Column.SelectedIndex = 1
                Rack_Row.SelectedIndex = 1
            Else
                If e.KeyCode = Windows.Forms.Keys.Left Then
                    If Rack_Column.SelectedIndex >= 2 Then
                        Rack_Column.SelectedIndex -= 1
                    End If
                ElseIf e.KeyCode = Windows.Forms.Keys.Right Then
                    If Rack_Column.SelectedIndex <= 19 Then
                        Rack_Column.SelectedIndex += 1
                    End If
                ElseIf e.KeyCode = Windows.Forms.Keys.Up Then
                    If Rack_Row.SelectedIndex <= 11 Then
                        Rack_Row.SelectedIndex += 1
                    End If
                Else
                    If Rack_Row.SelectedIndex > 1 Then
                        Rack_Row.SelectedIndex -= 1
                    End If
                End If
            End If
        End If

        ' Emptied after every key so the box serves only to capture arrow keys.
        TextBox1.Text = ""
    End Sub


    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub


End Class
