' Checks a scanned pill-bottle barcode against the NDC of the current drawer, which the caller
' puts in Lookup_NDC before showing this modal form. Each edit of Pill_Bottle picks the first
' matching GS1 or digit-run pattern, cuts a 10-digit code from the match, and builds three 9-digit
' variants to compare with Lookup_NDC. A match closes the form with OK. A failure shows an error
' and reveals the manual entry button, which passes Lookup_NDC to Manual_NDC.
Imports System.Windows.Forms
Imports System.Text.RegularExpressions

Public Class NDC_Validation
    ''' <summary>
    ''' Only the 9-digit variants are ever compared with this, so a value of any other length never
    ''' matches.
    ''' </summary>
    Public Lookup_NDC As String
    Dim Valid_Bottle As Boolean = False


    ''' <summary>
    ''' Each fragment is a GS1 application identifier followed by its data. The patterns are not
    ''' anchored, so they also match inside longer input.
    ''' </summary>
    Private GTIN As String = "(01[0-9]{14})"
    Private Btch As String = "(10[0-9A-Za-z]{1,20})"
    Private Exp As String = "(17[0-9]{6})"
    Private SN As String = "(21[0-9A-Za-z]{1,20})"

    'UPC Versions
    Private Reg_UPC As String = "([0-9]{11})"
    Private Reg_UPC2 As String = "([0-9]{12})"
    Private Reg_UPC3 As String = "([0-9]{10})"

    ''' <summary>
    ''' Group 1 of every composite is the GTIN with its 01 prefix, always 16 characters long.
    ''' </summary>
    Private Reg_GBES = GTIN + Btch + Exp + SN
    Private Reg_GBE = GTIN + Btch + Exp
    Private Reg_GS = GTIN + SN
    Private Reg_GSBE = GTIN + SN + Btch + Exp
    Private Reg_GSEB = GTIN + SN + Exp + Btch
    Private Reg_GEB = GTIN + Exp + Btch
    Private Reg_GESB = GTIN + Exp + SN + Btch


    'NDC versions
    Dim NDC_10 As String
    Dim NDC_9a As String
    Dim NDC_9b As String
    Dim NDC_9c As String


    ''' <summary>
    ''' The form closes only when the manual dialog returns OK; otherwise it stays open for another
    ''' scan.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Manual_NDC_Btn.Click
        Manual_NDC.Lookup_NDC = Lookup_NDC   'Send current drawer selection to manual NDC gather
        If (Manual_NDC.ShowDialog() = DialogResult.OK) Then
            DialogResult = DialogResult.OK
            Pill_Bottle.Text = ""
            Msg2.Text = ""
            Me.Close()
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cancel_Button.Click
        DialogResult = DialogResult.Cancel
        Pill_Bottle.Text = ""
        Msg2.Text = ""
        Me.Close()
    End Sub


    Private Sub Pill_Bottle_TextChanged(sender As Object, e As EventArgs) Handles Pill_Bottle.TextChanged
        Valid_Bottle = False
        Msg2.Text = ""
        NDC_9a = ""
        NDC_9b = ""
        NDC_9c = ""
        NDC_10 = ""
        Dim matches As Match
        Dim Reg As Regex = Nothing

        ' The GS1 composites are tried first because a GS1 string also contains 10–12 digit runs.
        ' The first pattern that matches wins.
        If System.Text.RegularExpressions.Regex.IsMatch(Pill_Bottle.Text, Reg_GSEB) Then
            Reg = New Regex(Reg_GSEB)
        ElseIf System.Text.RegularExpressions.Regex.IsMatch(Pill_Bottle.Text, Reg_GBES) Then
            Reg = New Regex(Reg_GBES)
        ElseIf System.Text.RegularExpressions.Regex.IsMatch(Pill_Bottle.Text, Reg_GBE) Then
            Reg = New Regex(Reg_GBE)
        ElseIf System.Text.RegularExpressions.Regex.IsMatch(Pill_Bottle.Text, Reg_GEB) Then
            Reg = New Regex(Reg_GEB)
        ElseIf System.Text.RegularExpressions.Regex.IsMatch(Pill_Bottle.Text, Reg_GESB) Then
            Reg = New Regex(Reg_GESB)
        ElseIf System.Text.RegularExpressions.Regex.IsMatch(Pill_Bottle.Text, Reg_GSBE) Then
            Reg = New Regex(Reg_GSBE)
        ElseIf System.Text.RegularExpressions.Regex.IsMatch(Pill_Bottle.Text, Reg_UPC2) Then
            Reg = New Regex(Reg_UPC2)
            matches = Reg.Match(Pill_Bottle.Text)
            NDC_10 = matches.Groups(1).Value.ToString
            NDC_10 = NDC_10.Substring(1, 10)
            NDC_9a = NDC_10.Substring(0, 9)
            NDC_9b = "0" + NDC_10.Substring(0, 8)
            NDC_9c = NDC_10.Substring(0, 5) + "0" + NDC_10.Substring(5, 3)
        ElseIf System.Text.RegularExpressions.Regex.IsMatch(Pill_Bottle.Text, Reg_UPC3) AndAlso Not System.Text.RegularExpressions.Regex.IsMatch(Pill_Bottle.Text, Reg_UPC) Then
            Reg = New Regex(Reg_UPC3)
            matches = Reg.Match(Pill_Bottle.Text)
            NDC_10 = matches.Groups(1).Value.ToString
            NDC_9a = NDC_10.Substring(0, 9)
            NDC_9b = "0" + NDC_10.Substring(0, 8)
            NDC_9c = NDC_10.Substring(0, 5) + "0" + NDC_10.Substring(5, 3)
        ElseIf System.Text.RegularExpressions.Regex.IsMatch(Pill_Bottle.Text, Reg_UPC) Then
            Reg = New Regex(Reg_UPC)
            matches = Reg.Match(Pill_Bottle.Text)
            NDC_10 = matches.Groups(1).Value.ToString
            ' In this case 9b is the same as 9a, so only two distinct variants are compared.
            NDC_10 = NDC_10.Substring(0, 10)
            NDC_9a = NDC_10.Substring(0, 9)
            NDC_9b = NDC_10.Substring(0, 9)
            NDC_9c = NDC_10.Substring(0, 5) + "0" + NDC_10.Substring(5, 3)

        End If

        If Reg Is Nothing Then
            Msg2.Text = "Invalid Pill Bottle Barcode Scanned !"
        Else
            'GS1 Variations
            matches = Reg.Match(Pill_Bottle.Text)
            If matches.Groups(1).Value.ToString().Length = 16 Then
                NDC_10 = matches.Groups(1).Value.ToString
                ' This skips the "01" prefix and the next three GTIN digits. "0100312345678906"
                ' gives "1234567890".
                NDC_10 = NDC_10.Substring(5, 10)
                NDC_9a = NDC_10.Substring(0, 9)
                NDC_9b = "0" + NDC_10.Substring(0, 8)
                NDC_9c = NDC_10.Substring(0, 5) + "0" + NDC_10.Substring(5, 3)

            ElseIf matches.Groups(1).Value.ToString().Length = 17 Then
                NDC_10 = matches.Groups(1).Value.ToString
                NDC_10 = NDC_10.Substring(5, 11)
                NDC_9a = NDC_10.Substring(0, 9)
                NDC_9b = NDC_10.Substring(0, 9)
                NDC_9c = NDC_10.Substring(0, 5) + "0" + NDC_10.Substring(5, 3)

            End If


            If Lookup_NDC = NDC_9a Or Lookup_NDC = NDC_9b Or Lookup_NDC = NDC_9c Then
                Valid_Bottle = True
                ' This processes pending Windows messages, such as queued keystrokes, before the
                ' form closes.
                System.Windows.Forms.SendKeys.Flush()
            Else 'NDC not equal
                If Pill_Bottle.Text.Trim.Length > 0 Then
                    Msg2.Text = "Invalid Pill Bottle Barcode Scanned !"
                End If
            End If
        End If

        If Valid_Bottle Then
            DialogResult = DialogResult.OK
            Pill_Bottle.Text = ""
            ' Clearing Pill_Bottle runs the TextChanged handler again, and that run sets the
            ' invalid message. Msg2 must therefore be cleared afterwards, as in the other close
            ' paths.
            Msg2.Text = ""
            Me.Close()
        Else
            ' Stays visible after the first failed scan until Load runs again.
            Manual_NDC_Btn.Visible = True
        End If
    End Sub
 
    ''' <summary>
    ''' Resets the fields and focuses the textbox so scanner keystrokes go straight into it.
    ''' </summary>
    Private Sub Barcode_Validation_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Pill_Bottle.Text = ""
        Msg2.Text = ""
        Manual_NDC_Btn.Visible = False
        Pill_Bottle.Focus()
    End Sub

  
End Class
