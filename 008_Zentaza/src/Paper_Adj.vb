' Lets the user view and edit the per-printer paper offsets for the printer currently chosen in
' Form1's Printer_List. On load, the matching entry's offsets are copied into the dialog's
' controls. OK writes the control values back into that entry and raises Print_Options_Changed,
' while Cancel discards them.
Imports Common.Non_SQL

Public Class Paper_Adj

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        Dim x_Option As Integer = 0
        Dim Config_Item As Printer_OffSets_Struc
        ' Takes the index of the entry whose PrinterName matches Form1's selected printer text. If
        ' several match, the last one wins; if none match, it stays 0 and the first entry is
        ' edited, so the list must hold at least one entry.
        For i1 = 0 To Config.Common.Printer_List.Count - 1
            If Config.Common.Printer_List(i1).PrinterName = Form1.Printer_List.Text Then x_Option = i1
        Next

        Config_Item = Config.Common.Printer_List(x_Option)

        ' CInt rounds any fraction to the nearest integer, with halves going to even, so 2.5 is
        ' stored as 2.
        Config_Item.Add_Color_28 = CInt(Color_28.Value)
        Config_Item.Add_Color_32 = CInt(Color_32.Value)
        Config_Item.Add_White_28 = CInt(White_28.Value)
        Config_Item.Add_White_32 = CInt(White_32.Value)
        Config_Item.Add_YB_28 = CInt(YB_28.Value)
        Config_Item.Add_YB_32 = CInt(YB_32.Value)
        Config_Item.Add_Orange_32 = CInt(Orange_32.Value)
        Config_Item.Add_Blue_32 = CInt(Blue_32.Value)
        Config_Item.Add_Yellow_32 = CInt(Yellow_32.Value)

        ' The edited item is put back at the same index, which keeps the list order so the lookup
        ' finds it again next time.
        Config.Common.Printer_List.RemoveAt(x_Option)
        Config.Common.Printer_List.Insert(x_Option, Config_Item)
        ' Signals to other code that the print options were changed.
        Print_Options_Changed = True

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click

        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' This only resets the controls; the stored offsets stay unchanged until OK is pressed.
        Color_28.Value = 0
        Color_32.Value = 0
        White_28.Value = 0
        White_32.Value = 0
        YB_28.Value = 0
        YB_32.Value = 0
        Yellow_32.Value = 0
        Orange_32.Value = 0
        Blue_32.Value = 0
    End Sub

    Private Sub Paper_Adj_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim x_Option As Integer = 0
        ' Uses the same lookup as OK so both read and write the same entry.
        For i1 = 0 To Config.Common.Printer_List.Count - 1
            If Config.Common.Printer_List(i1).PrinterName = Form1.Printer_List.Text Then x_Option = i1
        Next

        Color_28.Value = Config.Common.Printer_List(x_Option).Add_Color_28
        Color_32.Value = Config.Common.Printer_List(x_Option).Add_Color_32
        White_28.Value = Config.Common.Printer_List(x_Option).Add_White_28
        White_32.Value = Config.Common.Printer_List(x_Option).Add_White_32
        YB_28.Value = Config.Common.Printer_List(x_Option).Add_YB_28
        YB_32.Value = Config.Common.Printer_List(x_Option).Add_YB_32
        Orange_32.Value = Config.Common.Printer_List(x_Option).Add_Orange_32
        Blue_32.Value = Config.Common.Printer_List(x_Option).Add_Blue_32
        Yellow_32.Value = Config.Common.Printer_List(x_Option).Add_Yellow_32

    End Sub

End Class
