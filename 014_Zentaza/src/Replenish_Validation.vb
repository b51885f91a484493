' Checks a drawer barcode and a pill bottle barcode against lookup values the caller sets. Each
' field's TextChanged handler recomputes its own flag, and whichever handler finds both flags true
' sets DialogResult to OK and closes the form. The bottle handler takes the first GS1 or digit-run
' pattern found and cuts nine- and ten-character code variants from it. It passes on an exact text
' match, or when a variant equals the first nine characters of Lookup_Barcode.
Imports System.Text.RegularExpressions.Regex
Imports System.Text.RegularExpressions
Imports Common_Non_SQL

Public Class Replenish_Validation


    ''' <summary>
    ''' Every handler calls Trim on both lookups, also while the form is made (setting the Mask raises
    ''' TextChanged), so they start empty; the caller sets them before ShowDialog. An empty value
    ''' skips that check.
    ''' </summary>
    Public Lookup_Barcode As String = ""
    Public Lookup_Pill_Bottle As String = ""

    ''' <summary>
    ''' Each handler resets its own flag and reads both; Load seeds them so that a check with an
    ''' empty lookup counts as passed.
    ''' </summary>
    Private Valid_Barcode As Boolean = False
    Private Valid_Bottle As Boolean = False

    ''' <summary>
    ''' Each piece is a two-digit prefix and its data; in every combined pattern below, group 1 is
    ''' the 16-character GTIN piece, which the bottle handler relies on.
    ''' </summary>
    Dim GTIN As String = "(01[0-9]{14})"
    Dim Btch As String = "(10[0-9A-Za-z]{1,20})"
    Dim Exp As String = "(17[0-9]{6})"
    Dim SN As String = "(21[0-9A-Za-z]{1,20})"
    Dim Reg_UPC As String = "([0-9]{11})"
    Dim Reg_UPC2 As String = "([0-9]{12})"
    ''' <summary>
    ''' The combined patterns have no separators or anchors, so they match anywhere inside the
    ''' scanned text.
    ''' </summary>
    Dim Reg_GBES = GTIN & Btch & Exp & SN
    Dim Reg_GBE = GTIN & Btch & Exp
    Dim Reg_GS = GTIN & SN
    Dim Reg_GSBE = GTIN & SN & Btch & Exp
    Dim Reg_GSEB = GTIN & SN & Exp & Btch
    Dim Reg_GEB = GTIN & Exp & Btch
    Dim Reg_GESB = GTIN & Exp & SN & Btch

    ''' <summary>
    ''' Cleared on every bottle change and compared with the first nine characters of
    ''' Lookup_Barcode.
    ''' </summary>
    Private NDC_10 As String
    Private NDC_9a As String
    Private NDC_9b As String
    Private NDC_9c As String

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click

        DialogResult = Windows.Forms.DialogResult.Cancel
        Drawer_Barcode.Focus()
        ' Flush handles messages still queued, such as pending keystrokes, before the fields are
        ' cleared.
        SendKeys.Flush()
        ' Clearing a field raises its TextChanged handler, which may set an error label, so the
        ' labels are cleared afterwards.
        Drawer_Barcode.Text = ""
        Pill_Bottle.Text = ""
        MSg.Text = ""
        Msg2.Text = ""
        Me.Close()
    End Sub

    Private Sub Drawer_Barcode_TextChanged(sender As Object, e As EventArgs) Handles Drawer_Barcode.TextChanged

        MSg.Text = ""

        Valid_Barcode = False

        ' The typed text is read from the mask: under Mono, Text gives the PasswordChar stars during
        ' TextChanged.
        Dim Scan As String = Drawer_Barcode.MaskedTextProvider.ToString(False, False)
        If Lookup_Barcode.Trim.Length > 0 Then
            ' The scan must end in "$-$" and the rest must equal the lookup; lookup "123456789" is
            ' accepted from "123456789$-$", twelve characters.
            If ((Scan.Trim.Length = 12) Or (Scan.Trim.Length = 14)) And Scan.EndsWith("$-$") Then

                If Scan.Substring(0, Scan.Length - 3) = Lookup_Barcode Then

                    Valid_Barcode = True

                    Pill_Bottle.Focus()
                Else
                    MSg.Text = "Invalid Drawer Barcode Scanned !"

                End If
                SendKeys.Flush()

            Else
                MSg.Text = "Invalid Drawer Barcode Scanned !"

            End If
        Else
            Valid_Barcode = True

        End If
        If Valid_Bottle And Valid_Barcode Then
            DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If

    End Sub

    Private Sub Pill_Bottle_TextChanged(sender As Object, e As EventArgs) Handles Pill_Bottle.TextChanged

        Dim m As Match
        Dim rgx As Regex = Nothing

        Valid_Bottle = False

        Msg2.Text = ""
        NDC_9a = ""
        NDC_9b = ""
        NDC_9c = ""
        NDC_10 = ""

        ' The first pattern found wins. GS1 patterns come first because a GTIN's 14 digits would
        ' also match the digit-run patterns, and 12 digits come before 11 because any 12-digit run
        ' contains an 11-digit one.
        If Regex.IsMatch(Pill_Bottle.Text, Reg_GSEB) Then

            rgx = New Regex(Reg_GSEB)


        ElseIf Regex.IsMatch(Pill_Bottle.Text, Reg_GBES) Then

            rgx = New Regex(Reg_GBES)


        ElseIf Regex.IsMatch(Pill_Bottle.Text, Reg_GBE) Then

            rgx = New Regex(Reg_GBE)


        ElseIf Regex.IsMatch(Pill_Bottle.Text, Reg_GEB) Then

            rgx = New Regex(Reg_GEB)


        ElseIf Regex.IsMatch(Pill_Bottle.Text, Reg_GESB) Then

            rgx = New Regex(Reg_GESB)


        ElseIf Regex.IsMatch(Pill_Bottle.Text, Reg_GSBE) Then

            rgx = New Regex(Reg_GSBE)

        ElseIf Regex.IsMatch(Pill_Bottle.Text, Reg_UPC2) = True Then

            rgx = New Regex(Reg_UPC2)

            m = rgx.Match(Pill_Bottle.Text)

            NDC_10 = m.Groups(1).Value.ToString

            ' Keeps the middle ten of the twelve digits.
            NDC_10 = NDC_10.Substring(1, 10)

            NDC_9a = NDC_10.Substring(0, 9)
            NDC_9b = NDC_10.Substring(0, 9)
            ' From NDC_10 "1234567890" this gives "123450678": a zero after the fifth character,
            ' and the last two characters dropped.
            NDC_9c = NDC_10.Substring(0, 5) & "0" & NDC_10.Substring(5, 3)


        ElseIf Regex.IsMatch(Pill_Bottle.Text, Reg_UPC) = True Then

            rgx = New Regex(Reg_UPC)

            m = rgx.Match(Pill_Bottle.Text)

            NDC_10 = m.Groups(1).Value.ToString

            NDC_10 = NDC_10.Substring(0, 10)

            NDC_9a = NDC_10.Substring(0, 9)
            NDC_9b = NDC_10.Substring(0, 9)
            NDC_9c = NDC_10.Substring(0, 5) & "0" & NDC_10.Substring(5, 3)
        End If


        If rgx Is Nothing Then
            Msg2.Text = "Invalid Pill Bottle Barcode Scanned !"
        Else

            ' The match is taken again for every pattern; a digit-run group is 12 or 11 long, so
            ' neither length test fires and the variants set above stay.
            m = rgx.Match(Pill_Bottle.Text)

            If m.Groups(1).Value.ToString.Length = 16 Then

                NDC_10 = m.Groups(1).Value.ToString

                ' Drops the "01" prefix and the next three digits; from "1234567890" NDC_9a is
                ' "123456789" and NDC_9b is "012345678".
                NDC_10 = NDC_10.Substring(5, 10)

                NDC_9a = NDC_10.Substring(0, 9)
                NDC_9b = "0" & NDC_10.Substring(0, 8)
                NDC_9c = NDC_10.Substring(0, 5) & "0" & NDC_10.Substring(5, 3)


            ElseIf m.Groups(1).Value.ToString.Length = 17 Then

                NDC_10 = m.Groups(1).Value.ToString

                NDC_10 = NDC_10.Substring(5, 11)

                NDC_9a = NDC_10.Substring(0, 9)
                NDC_9b = NDC_10.Substring(0, 9)
                NDC_9c = NDC_10.Substring(0, 5) & "0" & NDC_10.Substring(5, 3)


            End If

            ' With no bottle lookup, any recognized pattern passes.
            If Lookup_Pill_Bottle.Trim.Length > 0 Then

                ' The NDC comparisons are made only when Lookup_Barcode is at least nine characters
                ' long.
                If (Pill_Bottle.Text = Lookup_Pill_Bottle) OrElse (Lookup_Barcode.Length >= 9 AndAlso ((Lookup_Barcode.Substring(0, 9) = NDC_9a) _
                   Or (Lookup_Barcode.Substring(0, 9) = NDC_9b) Or (Lookup_Barcode.Substring(0, 9) = NDC_9c))) Then

                    Valid_Bottle = True
                    SendKeys.Flush()
                Else
                    ' An empty field, as after clearing, shows no error.
                    If Pill_Bottle.Text.Trim.Length > 0 Then Msg2.Text = "Invalid Pill Bottle Barcode Scanned !"

                End If
            Else
                Valid_Bottle = True

            End If


        End If

        ' DialogResult is set first. Clearing the fields re-enters both handlers, which reset the
        ' flags and may set error labels, so the labels are cleared last.
        If Valid_Bottle And Valid_Barcode Then
            DialogResult = Windows.Forms.DialogResult.OK
            Drawer_Barcode.Text = ""
            Pill_Bottle.Text = ""
            MSg.Text = ""
            Msg2.Text = ""
            Me.Close()
        End If

    End Sub

    Private Sub Barcode_Validation_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Drawer_Barcode.Text = ""
        Drawer_Barcode.SelectionStart = 0
        Pill_Bottle.Text = ""
        MSg.Text = ""
        Msg2.Text = ""
        ' An empty lookup skips its check: its field is disabled, so no scan would set the flag.
        Valid_Barcode = (Lookup_Barcode.Trim.Length = 0)
        Valid_Bottle = (Lookup_Pill_Bottle.Trim.Length = 0)

        If Lookup_Barcode.Trim.Length = 0 Then
            Drawer_Barcode.Enabled = False
            Pill_Bottle.Focus()
        Else
            Drawer_Barcode.Enabled = True
            Drawer_Barcode.Focus()
        End If
        If Lookup_Pill_Bottle.Trim.Length = 0 Then

            Pill_Bottle.Enabled = False
            Drawer_Barcode.Focus()
        Else

            Pill_Bottle.Enabled = True
        End If
    End Sub

End Class
