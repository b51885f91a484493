' A dialog reads a scanned code typed into Pill_Bottle, pulls out the batch and expiry, and checks
' the embedded product code against Drawer_NDC, which the caller sets before the scan. Every text
' change clears the outputs and tries six fixed orders of the four element patterns. On the first
' order that matches, the handler fills Batch and Expiry, cuts the box down to the matched span
' and shows a match or mismatch icon. OK stays hidden until such a match, and OK and Cancel close
' the dialog with the matching DialogResult.
Imports System.Text.RegularExpressions
Public Class QR_Scan
	Public Drawer_NDC As String
	''' <summary>
	''' Each element is a two-digit prefix plus content, and the prefix stays inside the captured
	''' group, so this group is always 16 characters.
	''' </summary>
	Dim GTIN As String = "(01[0-9]{14})"
	Dim Btch As String = "(10[0-9A-Za-z]{1,20})"
	Dim Exp As String = "(17[0-9]{6})"
	Dim SN As String = "(21[0-9A-Za-z]{1,20})"
	''' <summary>
	''' The patterns have no anchors or separators, so they can match anywhere in the text, and
	''' group 1 is always the GTIN.
	''' </summary>
	Dim Reg_GBES As String = GTIN + Btch + Exp + SN
	Dim Reg_GBE As String = GTIN + Btch + Exp
	Dim Reg_GSBE As String = GTIN + SN + Btch + Exp
	Dim Reg_GSEB As String = GTIN + SN + Exp + Btch
	Dim Reg_GEB As String = GTIN + Exp + Btch
	Dim Reg_GESB As String = GTIN + Exp + SN + Btch
	Dim NDC_10 As String
	Dim NDC_9a As String
	Dim NDC_9b As String
	Dim NDC_9c As String

	Private Sub QR_Scan_Load(sender As Object, e As EventArgs) Handles MyBase.Load
		Pill_Bottle.Text = ""
		OK_Button.Visible = False
		Batch.Text = ""
		Expiry.Text = ""
	End Sub

	Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
		Me.DialogResult = System.Windows.Forms.DialogResult.OK
		Me.Close()
	End Sub

	Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
		Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.Close()
	End Sub

    Private Sub Pill_Bottle_TextChanged(sender As Object, e As EventArgs) Handles Pill_Bottle.TextChanged
        Dim Btch_Pos As Integer = -1
        Dim Exp_Pos As Integer = -1
        OK_Button.Visible = False
        Batch.Text = ""
        Expiry.Text = ""
		Match_Icon.Visible = False
        Dim pill_match As Match
        Dim Reg_test As Regex = Nothing

        ' Order matters: text is taken by the first pattern that fits, and GBES is tried before
        ' GBE because any GBES text also satisfies GBE.
        If Regex.IsMatch(Pill_Bottle.Text, Reg_GSEB) Then
            Reg_test = New Regex(Reg_GSEB)
            Btch_Pos = 4
            Exp_Pos = 3
        ElseIf Regex.IsMatch(Pill_Bottle.Text, Reg_GBES) Then
            Reg_test = New Regex(Reg_GBES)
            Btch_Pos = 2
            Exp_Pos = 3
        ElseIf Regex.IsMatch(Pill_Bottle.Text, Reg_GBE) Then
            Reg_test = New Regex(Reg_GBE)
            Btch_Pos = 2
            Exp_Pos = 3
        ElseIf Regex.IsMatch(Pill_Bottle.Text, Reg_GEB) Then
            Reg_test = New Regex(Reg_GEB)
            Btch_Pos = 3
            Exp_Pos = 2
        ElseIf Regex.IsMatch(Pill_Bottle.Text, Reg_GESB) Then
            Reg_test = New Regex(Reg_GESB)
            Btch_Pos = 4
            Exp_Pos = 2
        ElseIf Regex.IsMatch(Pill_Bottle.Text, Reg_GSBE) Then
            Reg_test = New Regex(Reg_GSBE)
            Btch_Pos = 3
            Exp_Pos = 4
        End If
        ' Both positions stay -1 when nothing matched, so Reg_test is set whenever this block
        ' runs.
        If Btch_Pos > 0 Or Exp_Pos > 0 Then
			' Detaching stops the rewrite of Pill_Bottle.Text below from re-entering this handler.
			RemoveHandler Pill_Bottle.TextChanged, AddressOf Pill_Bottle_TextChanged
			pill_match = Reg_test.Match(Pill_Bottle.Text)
			Batch.Text = pill_match.Groups(Btch_Pos).Value.ToString
			Batch.Text = Batch.Text.Substring(2)
			Dim pill_Match_2 As String = pill_match.Groups(Exp_Pos).Value.TrimStart("1").TrimStart("7")
			Try
				If pill_Match_2.Length = 4 Then
					' A four-character value is read as year and month, so the shown day is the
					' 1st.
					Expiry.Text = Format$(DateTime.ParseExact("20" & pill_Match_2, "yyyyMM", Nothing), "MM/dd/yyyy")
				ElseIf pill_Match_2.Length = 6 AndAlso pill_Match_2.EndsWith("00") Then
					' Day 00 stands for the last day of the month.
					Expiry.Text = Format$(DateTime.ParseExact("20" & pill_Match_2.Substring(0, 4), "yyyyMM", Nothing).AddMonths(1).AddDays(-1), "MM/dd/yyyy")
				ElseIf pill_Match_2.Length = 6 Then
					Expiry.Text = Format$(DateTime.ParseExact("20" & pill_Match_2, "yyyyMMdd", Nothing), "MM/dd/yyyy")
				Else
					Expiry.Text = ""
				End If
			Catch ex As Exception
				' Any date that fails to parse leaves Expiry blank, but the scan is still
				' accepted.
				Expiry.Text = ""
			End Try
			Pill_Bottle.Text = pill_match.Groups(0).Value

			If pill_match.Groups(1).Value.ToString.Length = 16 Then
				NDC_10 = pill_match.Groups(1).Value.ToString
				' For example, "0100312345678906" gives "1234567890", then 9a "123456789", 9b
				' "012345678" and 9c "123450678".
				NDC_10 = NDC_10.Substring(5, 10)
				NDC_9a = NDC_10.Substring(0, 9)
				NDC_9b = "0" + NDC_10.Substring(0, 8)
				NDC_9c = NDC_10.Substring(0, 5) + "0" + NDC_10.Substring(5, 3)
				' If Drawer_NDC is shorter than 9 characters after trimming, the icon stays
				' hidden. The compare uses the untrimmed first 9 characters.
				If Drawer_NDC.Trim.Length >= 9 Then
					If (Drawer_NDC.Substring(0, 9) <> NDC_9a And Drawer_NDC.Substring(0, 9) <> NDC_9b And Drawer_NDC.Substring(0, 9) <> NDC_9c) Then
						Match_Icon.Image = Match_Icon.ErrorImage
					Else
						Match_Icon.Image = Match_Icon.InitialImage
					End If
					Match_Icon.Visible = True
				End If
            ElseIf pill_match.Groups(1).Value.ToString.Length = 17 Then
                NDC_10 = pill_match.Groups(1).Value.ToString
                NDC_10 = NDC_10.Substring(5, 11)
                NDC_9a = NDC_10.Substring(0, 9)
                NDC_9b = NDC_10.Substring(0, 9)
                NDC_9c = NDC_10.Substring(0, 5) + "0" + NDC_10.Substring(5, 3)
                If Drawer_NDC.Trim.Length >= 9 Then
                    If (Drawer_NDC.Substring(0, 9) <> NDC_9a And Drawer_NDC.Substring(0, 9) <> NDC_9b And Drawer_NDC.Substring(0, 9) <> NDC_9c) Then
                        Match_Icon.Image = Match_Icon.ErrorImage
                    Else
                        Match_Icon.Image = Match_Icon.InitialImage
                    End If
                    Match_Icon.Visible = True
                End If
            End If
			AddHandler Pill_Bottle.TextChanged, AddressOf Pill_Bottle_TextChanged
			' OK becomes visible only after a pattern has matched.
			OK_Button.Visible = True
        End If
    End Sub
End Class
