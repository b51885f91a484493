''' <summary>
''' The pill rack as it stands in the rack setup: 12 rows of 20 drawers (drawer = (row - 1) * 20 +
''' column), each cell with the med(s) set up in that drawer.
''' </summary>
Public Class Rack_View
    Private Sub Rack_View_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Rack_Grid.Columns.Clear()
        For Col As Integer = 1 To 20
            Rack_Grid.Columns.Add("C" & Col.ToString, Col.ToString)
            Rack_Grid.Columns(Col - 1).Width = 55
        Next
        Rack_Grid.Rows.Add(12)
        For Row As Integer = 1 To 12
            Rack_Grid.Rows(Row - 1).HeaderCell.Value = Row.ToString
            Rack_Grid.Rows(Row - 1).Height = 40
            For Col As Integer = 1 To 20
                Rack_Grid.Rows(Row - 1).Cells(Col - 1).Value = ((Row - 1) * 20 + Col).ToString
            Next
        Next
        For Each Rack As PTL_Rack_Struc In PTL_Rack
            If Rack.Drawer_No >= 1 And Rack.Drawer_No <= 240 Then
                With Rack_Grid.Rows((Rack.Drawer_No - 1) \ 20).Cells((Rack.Drawer_No - 1) Mod 20)
                    .Value &= vbCrLf & Rack.Name
                    .Style.BackColor = Color.LightGreen
                End With
            End If
        Next
    End Sub
End Class
