' Checks a scanned or typed pill-bottle code against the expected value in Lookup_NDC, which the
' caller sets before showing the form. Each text change takes the longest run of 12, 11 or 10
' digits, cuts a ten-digit core from it and builds three nine-character candidates. A match closes
' the dialog with OK; otherwise Msg2 shows an error and the form stays open.
Imports System.Text.RegularExpressions

Public Class Manual_NDC

    Public Lookup_NDC As String
    ''' <summary>
    ''' Reset on every text change, and true only when the current text gives a candidate equal to
    ''' Lookup_NDC.
    ''' </summary>
    Private Valid_Bottle As Boolean = False

    ''' <summary>
    ''' The patterns are tried longest first, because a run of 12 digits also satisfies the shorter
    ''' ones. The digits may sit anywhere in the text.
    ''' </summary>
    Private Reg_UPC As String = "([0-9]{11})"
    Private Reg_UPC2 As String = "([0-9]{12})"
    Private Reg_UPC3 As String = "([0-9]{10})"

    Private NDC_10 As String
    Private NDC_9a As String
    Private NDC_9b As String
    Private NDC_9c As String

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Pill_Bottle.Text = ""
        ' Clearing the text runs the TextChanged handler again, which sets the error for empty
        ' input, so the message is cleared after it.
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

        Dim Match_UPC As Match
        Dim Reg_Match As Regex = Nothing

        If Regex.IsMatch(Pill_Bottle.Text, Reg_UPC2) Then
            Reg_Match = New Regex(Reg_UPC2)
            Match_UPC = Reg_Match.Match(Pill_Bottle.Text)
            NDC_10 = Match_UPC.Groups(1).Value.ToString
            ' Example: 312345678906 gives NDC_10 1234567890, then the candidates 123456789,
            ' 012345678 and 123450678.
            NDC_10 = NDC_10.Substring(1, 10)
            NDC_9a = NDC_10.Substring(0, 9)
            NDC_9b = "0" + NDC_10.Substring(0, 8)
            NDC_9c = NDC_10.Substring(0, 5) + "0" + NDC_10.Substring(5, 3)
        ElseIf Regex.IsMatch(Pill_Bottle.Text, Reg_UPC) Then
            Reg_Match = New Regex(Reg_UPC)
            Match_UPC = Reg_Match.Match(Pill_Bottle.Text)
            NDC_10 = Match_UPC.Groups(1).Value.ToString
            ' With 11 digits the last digit is dropped, and 9a and 9b are both the first nine
            ' digits.
            NDC_10 = NDC_10.Substring(0, 10)
            NDC_9a = NDC_10.Substring(0, 9)
            NDC_9b = NDC_10.Substring(0, 9)
            NDC_9c = NDC_10.Substring(0, 5) + "0" + NDC_10.Substring(5, 3)
        ElseIf Regex.IsMatch(Pill_Bottle.Text, Reg_UPC3) Then
            Reg_Match = New Regex(Reg_UPC3)
            Match_UPC = Reg_Match.Match(Pill_Bottle.Text)
            ' Takes the matched digits, so leading non-digits do not shift the candidates.
            NDC_10 = Match_UPC.Groups(1).Value.ToString
            NDC_9a = NDC_10.Substring(0, 9)
            NDC_9b = "0" + NDC_10.Substring(0, 8)
            NDC_9c = NDC_10.Substring(0, 5) + "0" + NDC_10.Substring(5, 3)
        End If

        If Reg_Match Is Nothing Then
            Msg2.Text = "Invalid NDC !"
        Else
            Match_UPC = Reg_Match.Match(Pill_Bottle.Text)
            If Match_UPC.Groups(1).Value.ToString.Length = 16 Then
                NDC_10 = Match_UPC.Groups(1).Value.ToString
                NDC_10 = NDC_10.Substring(5, 10)
                NDC_9a = NDC_10.Substring(0, 9)
                NDC_9b = "0" + NDC_10.Substring(0, 8)
                NDC_9c = NDC_10.Substring(0, 5) + "0" + NDC_10.Substring(5, 3)
            ElseIf Match_UPC.Groups(1).Value.ToString.Length = 17 Then
                NDC_10 = Match_UPC.Groups(1).Value.ToString
                NDC_10 = NDC_10.Substring(5, 11)
                NDC_9a = NDC_10.Substring(0, 9)
                NDC_9b = NDC_10.Substring(0, 9)
                NDC_9c = NDC_10.Substring(0, 5) + "0" + NDC_10.Substring(5, 3)
            End If

            ' The comparison is on exact text, so Lookup_NDC must be nine characters without
            ' separators.
            If Lookup_NDC = NDC_9a Or Lookup_NDC = NDC_9b Or Lookup_NDC = NDC_9c Then
                Valid_Bottle = True
                SendKeys.Flush()
            Else
                ' Blank or whitespace-only text gets no message here.
                If Pill_Bottle.Text.Trim.Length > 0 Then
                    Msg2.Text = "Invalid NDC !"
                End If
            End If
        End If

        If Valid_Bottle Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            ' The same ordering as in Cancel applies: the text is cleared first, then the message.
            Pill_Bottle.Text = ""
            Msg2.Text = ""
            Me.Close()
        End If

    End Sub

    Private Sub Barcode_Validation_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Pill_Bottle.Text = ""
        Msg2.Text = ""

        Pill_Bottle.Focus()
    End Sub

End Class
