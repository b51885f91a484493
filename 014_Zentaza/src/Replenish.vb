' Parses scanned GS1 element strings on a replenishment dialog, splitting them into batch and
' expiry fields and checking the bottle's code against a drawer's NDC. Regex patterns built from
' four application identifiers are tried in a fixed order of arrangements, and the first that
' matches decides which capture group holds the batch and which holds the expiry. Each text box's
' handler detaches itself while it rewrites the boxes, then reattaches. Drawer_NDC must be set
' before a bottle code is scanned, since the bottle handler reads it, and the caller reads the OK
' or Cancel result.
Imports System.Text.RegularExpressions
Public Class Replenish


    Public Drawer_NDC As String
    ''' <summary>
    ''' Each pattern is one GS1 application identifier with its data, in its own capture group: 01
    ''' with a 14-digit GTIN, 10 with a batch of up to 20 characters, 17 with six expiry digits and
    ''' 21 with a serial.
    ''' </summary>
    Dim GTIN As String = "(01[0-9]{14})"
    Dim Btch As String = "(10[0-9A-Za-z]{1,20})"
    Dim Exp As String = "(17[0-9]{6})"
    Dim SN As String = "(21[0-9A-Za-z]{1,20})"
    ''' <summary>
    ''' The patterns are unanchored, so a match may begin anywhere in the text. Group 1 is always
    ''' the GTIN, and later groups follow the order of letters in the name.
    ''' </summary>
    Dim Reg_GBES = GTIN & Btch & Exp & SN
    Dim Reg_GBE = GTIN & Btch & Exp
    Dim Reg_GS = GTIN & SN
    Dim Reg_GSBE = GTIN & SN & Btch & Exp
    Dim Reg_GSEB = GTIN & SN & Exp & Btch
    Dim Reg_GEB = GTIN & Exp & Btch
    Dim Reg_GESB = GTIN & Exp & SN & Btch
    ''' <summary>
    ''' NDC_10 holds the digits taken from the GTIN, and the three 9-character forms are candidate
    ''' prefixes compared with Drawer_NDC.
    ''' </summary>
    Dim NDC_10 As String
    Dim NDC_9a As String
    Dim NDC_9b As String
    Dim NDC_9c As String

    ''' <summary>
    ''' Focusing and selecting the bottle box makes the first scan replace its contents.
    ''' </summary>
    Private Sub Replenish_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Pill_Bottle.Focus()
        Pill_Bottle.SelectAll()
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' ShowDialog returns this value to the caller.
        DialogResult = Windows.Forms.DialogResult.OK
        Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Close()
    End Sub
    Private Sub Batch_TextChanged(sender As Object, e As EventArgs) Handles Batch.TextChanged
        ' Grp_Match ends as the batch group's index and Grp_SN as the expiry group's. For Reg_GSEB
        ' the groups are GTIN, serial, expiry and batch, which gives 4 and 3. Both stay -1 when no
        ' order matches, and then nothing is changed.
        Dim Grp_Match As Integer = -1
        Dim Grp_SN As Integer = -1
        Dim M As System.Text.RegularExpressions.Match
        Dim Reg As Regex

        If Regex.IsMatch(Batch.Text, Reg_GSEB) Then
            Reg = New Regex(Reg_GSEB)
            Grp_Match = 4
            Grp_SN = 3
        ElseIf Regex.IsMatch(Batch.Text, Reg_GBES) Then
            Reg = New Regex(Reg_GBES)


            Grp_Match = 2
            Grp_SN = 3
        ElseIf Regex.IsMatch(Batch.Text, Reg_GBE) Then
            Reg = New Regex(Reg_GBE)

            Grp_Match = 2
            Grp_SN = 3
        ElseIf Regex.IsMatch(Batch.Text, Reg_GEB) Then
            Reg = New Regex(Reg_GEB)


            Grp_Match = 3
            Grp_SN = 2

        ElseIf Regex.IsMatch(Batch.Text, Reg_GESB) Then
            Reg = New Regex(Reg_GESB)

            Grp_Match = 4
            Grp_SN = 2

        ElseIf Regex.IsMatch(Batch.Text, Reg_GSBE) Then
            Reg = New Regex(Reg_GSBE)

            Grp_Match = 3
            Grp_SN = 4
        End If
        If Grp_Match > 0 Or Grp_SN > 0 Then
            ' Detaching keeps the assignments below from re-entering this handler. Setting
            ' Pill_Bottle.Text still raises that box's handler, which parses the same match again.
            RemoveHandler Batch.TextChanged, AddressOf Batch_TextChanged
            M = Reg.Match(Batch.Text)

            Batch.Text = M.Groups(Grp_Match).Value.ToString

            Batch.Text = Batch.Text.Substring(2, Batch.Text.Length - 2)
            ' Characters 2 to 5 of the expiry group are yyMM, so "17260531" gives "2605", which
            ' parses as 1 May 2026.
            Expiry.Value = Date.ParseExact("20" & M.Groups(Grp_SN).Value.Substring(2, 4), "yyyyMM", Nothing)
            Pill_Bottle.Text = M.Groups(0).Value
            AddHandler Batch.TextChanged, AddressOf Batch_TextChanged
        End If

    End Sub

    Private Sub Pill_Bottle_TextChanged(sender As Object, e As EventArgs) Handles Pill_Bottle.TextChanged
        Dim Grp_Match As Integer = -1
        Dim Grp_SN As Integer = -1
        Dim M As System.Text.RegularExpressions.Match
        Dim Reg As Regex


        ' The order and the group indices are the same as in Batch_TextChanged, applied to the
        ' bottle box.
        If Regex.IsMatch(Pill_Bottle.Text, Reg_GSEB) Then
            Reg = New Regex(Reg_GSEB)
            Grp_Match = 4
            Grp_SN = 3
        ElseIf Regex.IsMatch(Pill_Bottle.Text, Reg_GBES) Then
            Reg = New Regex(Reg_GBES)


            Grp_Match = 2
            Grp_SN = 3
        ElseIf Regex.IsMatch(Pill_Bottle.Text, Reg_GBE) Then
            Reg = New Regex(Reg_GBE)

            Grp_Match = 2
            Grp_SN = 3
        ElseIf Regex.IsMatch(Pill_Bottle.Text, Reg_GEB) Then
            Reg = New Regex(Reg_GEB)

            Grp_Match = 3
            Grp_SN = 2
        ElseIf Regex.IsMatch(Pill_Bottle.Text, Reg_GESB) Then
            Reg = New Regex(Reg_GESB)

            Grp_Match = 4
            Grp_SN = 2
        ElseIf Regex.IsMatch(Pill_Bottle.Text, Reg_GSBE) Then
            Reg = New Regex(Reg_GSBE)

            Grp_Match = 3
            Grp_SN = 4
        End If
        If Grp_Match > 0 Or Grp_SN > 0 Then
            RemoveHandler Pill_Bottle.TextChanged, AddressOf Pill_Bottle_TextChanged
            M = Reg.Match(Pill_Bottle.Text)


            Batch.Text = M.Groups(Grp_Match).Value.ToString
            ' Drops the two characters of the "10" identifier: "100AB12" becomes "0AB12".
            Batch.Text = Batch.Text.Substring(2)
            ' Strips the leading "17" identifier. "17260531" gives "260531", which parses as 31
            ' May 2026, and "17260500" reaches 31 May 2026 through the day-00 branch.
            Dim temp As String = M.Groups(Grp_SN).Value.TrimStart(CChar("1")).TrimStart(CChar("7"))
            ' Six digits parse as yyMMdd and four as yyMM, in the 2000s; a GS1 day of 00 is the last day
            ' of the month. Any other length or a parse failure leaves today's date.
            Try
                If temp.Length = 4 Then
                    Expiry.Value = Date.ParseExact("20" & temp, "yyyyMM", Nothing)
                ElseIf temp.Length = 6 AndAlso temp.EndsWith("00") Then
                    Expiry.Value = Date.ParseExact("20" & temp.Substring(0, 4), "yyyyMM", Nothing).AddMonths(1).AddDays(-1)
                ElseIf temp.Length = 6 Then
                    Expiry.Value = Date.ParseExact("20" & temp, "yyyyMMdd", Nothing)
                Else
                    Expiry.Value = Today()
                End If
            Catch ex As Exception
                Expiry.Value = Today()
            End Try

            ' The box is replaced with only the matched element string, which drops any text
            ' around it.
            Pill_Bottle.Text = M.Groups(0).Value
            If M.Groups(1).Value.ToString.Length = 16 Then
                NDC_10 = M.Groups(1).Value.ToString
                ' Skips "01" and the next three digits. "0100312345678906" gives "1234567890", so
                ' NDC_9a is "123456789", NDC_9b is "012345678" and NDC_9c is "123450678".
                NDC_10 = NDC_10.Substring(5, 10)
                NDC_9a = NDC_10.Substring(0, 9)
                NDC_9b = "0" & NDC_10.Substring(0, 8)
                NDC_9c = NDC_10.Substring(0, 5) & "0" & NDC_10.Substring(5, 3)
                ' A Drawer_NDC shorter than nine characters after trimming skips the check.
                ' Otherwise a warning shows when its first nine characters equal none of the three
                ' forms.
                If Drawer_NDC.Trim.Length >= 9 Then
                    If Drawer_NDC.Substring(0, 9) <> NDC_9a And Drawer_NDC.Substring(0, 9) <> NDC_9b And Drawer_NDC.Substring(0, 9) <> NDC_9c Then
                        MsgBox("WARNING !, The NDC of the bottle does not match the Drawer NDC ", MsgBoxStyle.Critical)
                    End If
                End If

            ElseIf M.Groups(1).Value.ToString.Length = 17 Then
                NDC_10 = M.Groups(1).Value.ToString
                ' The comparison is the same but keeps eleven characters, so NDC_9a and NDC_9b are
                ' equal here.
                NDC_10 = NDC_10.Substring(5, 11)
                NDC_9a = NDC_10.Substring(0, 9)
                NDC_9b = NDC_10.Substring(0, 9)
                NDC_9c = NDC_10.Substring(0, 5) & "0" & NDC_10.Substring(5, 3)
                If Drawer_NDC.Trim.Length >= 9 Then
                    If Drawer_NDC.Substring(0, 9) <> NDC_9a And Drawer_NDC.Substring(0, 9) <> NDC_9b And Drawer_NDC.Substring(0, 9) <> NDC_9c Then
                        MsgBox("WARNING !, The NDC of the bottle does not match the Drawer NDC ", MsgBoxStyle.Critical)
                    End If
                End If
            End If
            ' The handler is reattached only after every rewrite of the boxes, so the next scan is
            ' parsed again.
            AddHandler Pill_Bottle.TextChanged, AddressOf Pill_Bottle_TextChanged
        End If

    End Sub

End Class
