Imports Xunit
Imports Zentaza
Imports Zentaza.My
Imports System.Windows.Forms

' Job 15, the label designer (CS_Maker), started as Config_Tests starts it: it opens with an intake-time
' icon whose file is gone, its editor follows the field chosen, and its grid buttons work at the ends
' of a grid.
Public Class Designer_Tests

    ' An icon chosen from a file that was later moved: the designer opens with the built-in icon.
    <Fact>
    Public Sub Designer_Opens_When_An_Intake_Icon_Is_Gone()
        Config_Tests.Start("DELETE FROM CMN_CONFIG WHERE ITEM = 'ICON AM'",
                           "INSERT INTO CMN_CONFIG (ITEM, VALUECHAR, VALUEINT) VALUES ('ICON AM','C:\Icons\Sunrise.bmp',0)")
        Dim Cs = MyProject.Forms.CS_Maker
        ' A failed load puts up an error box: it is noted and closed.
        Dim Boxes As New List(Of String)
        Dim T As New Timer With {.Interval = 200}
        AddHandler T.Tick, Sub()
                               For Each Frm As Form In Application.OpenForms.Cast(Of Form).ToList
                                   If Frm.Modal Then Boxes.Add(Frm.Text) : Frm.Close()
                               Next
                           End Sub
        T.Start()
        Try
            Cs.Show()
            Application.DoEvents()
        Finally
            T.Stop()
        End Try
        Assert.Empty(Boxes)
        Dim Icons = CType(GetType(CS_Maker).GetField("Intake_Time_Icons", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Cs), Drawing.Image())
        Dim Opened As Boolean = Cs.Visible
        Cs.Close()
        Assert.True(Opened)
        Assert.All(Icons, Sub(Icon) Assert.NotNull(Icon))
    End Sub

    ' A photo field offers photo sizes and keeps the size chosen; the next RX field offers the RX
    ' formats again.
    <Fact>
    Public Sub Format_List_Follows_The_Header_Field()
        Config_Tests.Start()
        Dim Cs = MyProject.Forms.CS_Maker
        Cs.Show()
        Cs.TabControl1.SelectedIndex = 1
        Config_Tests.Click(Cs.New_Field)
        Cs.cbo_Info.SelectedItem = "RXNO"
        Cs.cbo_Info.SelectedItem = "RX_PHOTO"
        Dim Photo_Sizes As Boolean = Cs.cb_format.Items.Contains("20")
        Cs.cbo_Info.SelectedItem = "RXNAME"
        Dim Rx_Formats = Cs.cb_format.Items.Cast(Of Object).Select(Function(I) CStr(I)).ToList
        Cs.cbo_Info.SelectedItem = "RX_PHOTO"
        Cs.cb_format.SelectedItem = "20"
        Config_Tests.Click(Cs.but_Add)
        Dim Photo_Row = Cs.dgvHdr1.Rows.Cast(Of DataGridViewRow).LastOrDefault(Function(R) CStr(R.Cells(0).Value) = "RX_PHOTO")
        Dim Stored As String = If(Photo_Row Is Nothing, Nothing, CStr(Photo_Row.Cells(8).Value))
        Cs.Close()
        Assert.True(Photo_Sizes)
        Assert.Equal({"", "CAPS"}, Rx_Formats)
        Assert.Equal("20", Stored)
    End Sub

    ' The PRN table of the preview: a drug form wider than its column, with no space, hyphen, period or
    ' comma to break at, still prints, cut at the column's width.
    <Fact>
    Public Sub Long_Form_Without_A_Space_Prints_In_The_Prn_Table()
        Config_Tests.Start()
        Dim Cs = MyProject.Forms.CS_Maker
        Cs.Show()
        Dim Fld = GetType(CS_Maker).GetField("M_Line1", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Dim Med As Global.Common.Non_SQL.M_Line_Struc = Fld.GetValue(Cs)
        Dim Ink As New List(Of Integer)
        For Each Form_Name As String In {"", "SUSPENSION"}
            Med.RX_Form = Form_Name
            Fld.SetValue(Cs, Med)
            Using Bmp As New Drawing.Bitmap(800, 300), G As Drawing.Graphics = Drawing.Graphics.FromImage(Bmp)
                G.Clear(Drawing.Color.White)
                Cs.Print_Header_PRN(G, 1)
                ' Dark dots inside the Form column (345 to 375).
                Ink.Add(Enumerable.Range(347, 27).Sum(Function(X) Enumerable.Range(0, 300).Count(Function(Y) Bmp.GetPixel(X, Y).GetBrightness < 0.5)))
            End Using
        Next
        Cs.Close()
        Assert.True(Ink(1) > Ink(0))
    End Sub

    ' Remove pressed again once the grid is empty, and the right button of an RXAM block that ends
    ' the grid: nothing moves and nothing fails.
    <Fact>
    Public Sub Grid_Buttons_At_The_Ends_Of_A_Grid()
        Config_Tests.Start()
        Dim Cs = MyProject.Forms.CS_Maker
        Cs.Show()
        Cs.TabControl1.SelectedIndex = 0
        For N As Integer = 1 To 100
            If Cs.dgvTopHD.RowCount = 0 Then Exit For
            Config_Tests.Click(Cs.but_Remove)
        Next
        Assert.Equal(0, Cs.dgvTopHD.RowCount)
        Config_Tests.Click(Cs.but_Remove)
        Assert.Equal(0, Cs.dgvTopHD.RowCount)

        Cs.TabControl1.SelectedIndex = 1
        Cs.dgvHdr1.Rows.Clear()
        Dim X As Integer = 0
        For Each Info As String In {"RXAM", "RXPM", "RXSP", "RXHS"}
            Cs.dgvHdr1.Rows.Add({Info, X, 0, 25, "Arial Narrow", 8, "REGULAR", "LEFT", "", ""})
            X += 25
        Next
        Cs.dgvHdr1.ClearSelection()
        Cs.dgvHdr1.CurrentCell = Cs.dgvHdr1.Rows(0).Cells(0)
        Cs.dgvHdr1.Rows(0).Selected = True
        Dim Right_Offered As Boolean = Cs.RightBtn.Visible
        Config_Tests.Click(Cs.RightBtn)
        Dim Order = Cs.dgvHdr1.Rows.Cast(Of DataGridViewRow).Select(Function(R) CStr(R.Cells(0).Value)).ToList
        Cs.Close()
        Assert.False(Right_Offered)
        Assert.Equal({"RXAM", "RXPM", "RXSP", "RXHS"}, Order)
    End Sub

End Class
