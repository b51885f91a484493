Namespace BarCode
    Public NotInheritable Class BarcodeConverter39

        Private Sub New()
        End Sub

        ''' <summary>
        ''' Converts an input string (only valid characters are 0 to 9, A to Z, space, -, ., $, /, +, and %)
        ''' into a string with the corresponding barcode font characters (* and a to z).  When using this 
        ''' font, your input string must start and end with *.
        ''' </summary>
        ''' <param name="value">The input string to convert</param>
        ''' <returns>String with the proper Code 39 barcode font characters</returns>
        Public Shared Function StringToBarcode(ByVal value As String) As String
            Return StringToBarcode(value, False)
        End Function

        ''' <summary>
        ''' Converts an input string (only valid characters are 0 to 9, A to Z, space, -, ., $, /, +, and %
        ''' into a string with the corresponding barcode font characters (* and a to z).  When using this 
        ''' font, your input string must start and end with *.
        ''' </summary>
        ''' <param name="value">The input string to convert</param>
        ''' <param name="addChecksum">Bool flag specifying whether to calculate and include the checksum digit (mod 43)</param>
        ''' <returns>String with the proper Code 39 barcode font characters</returns>
        Public Shared Function StringToBarcode(ByVal value As String, ByVal addChecksum As Boolean) As String
            Dim result As String
            Dim ch1 As Char
            Dim allChars As Boolean = True
            Dim checkTotal As Integer

            result = String.Empty

            checkTotal = 0
            ' Empty input, or any character outside the set checked below, returns an empty
            ' string. Lowercase letters are rejected, not upper-cased.
            If value.Length > 0 Then

                ' First make sure we can use Code 39.
                ' Code 39 only encodes A-Z, 0-9, and - . $ / + % space.
                For aLoop As Integer = 0 To value.Length - 1
                    ch1 = Char.Parse(value.Substring(aLoop, 1))
                    If (ch1 < "0"c OrElse ch1 > "9"c) _
                    AndAlso (ch1 < "A"c OrElse ch1 > "Z"c) _
                    AndAlso (ch1 <> " "c) _
                    AndAlso (ch1 <> "-"c) _
                    AndAlso (ch1 <> "."c) _
                    AndAlso (ch1 <> "$"c) _
                    AndAlso (ch1 <> "/"c) _
                    AndAlso (ch1 <> "+"c) _
                    AndAlso (ch1 <> "%"c) Then
                        allChars = False
                        Exit For
                    End If
                Next

                If allChars Then

                    ' The function adds the * start and stop itself, and * is not an accepted
                    ' input character, so value must come without them.
                    result = "*"   ' start symbol

                    ' Symbol values: 0-9 are 0 to 9, A-Z are 10 to 35, then - 36, . 37, space 38,
                    ' $ 39, / 40, + 41, % 42. In each Case below the AscW difference is zero,
                    ' leaving only that fixed value.
                    For aLoop As Integer = 0 To value.Length - 1

                        ch1 = Char.Parse(value.Substring(aLoop, 1))
                        result = result & ch1.ToString

                        ' Update check total (mod 43).
                        If ch1 >= "0"c AndAlso ch1 <= "9"c Then
                            checkTotal = checkTotal + AscW(ch1) - AscW("0"c)
                        ElseIf ch1 >= "A"c AndAlso ch1 <= "Z"c Then
                            checkTotal = checkTotal + AscW(ch1) - AscW("A"c) + 10
                        Else
                            Select Case ch1
                                Case "-"c
                                    checkTotal = checkTotal + AscW(ch1) - AscW("-"c) + 36
                                Case "."c
                                    checkTotal = checkTotal + AscW(ch1) - AscW("."c) + 37
                                Case "$"c
                                    checkTotal = checkTotal + AscW(ch1) - AscW("$"c) + 39
                                Case "/"c
                                    checkTotal = checkTotal + AscW(ch1) - AscW("/"c) + 40
                                Case "+"c
                                    checkTotal = checkTotal + AscW(ch1) - AscW("+"c) + 41
                                Case "%"c
                                    checkTotal = checkTotal + AscW(ch1) - AscW("%"c) + 42
                                Case " "c
                                    checkTotal = checkTotal + AscW(ch1) - AscW(" "c) + 38
                            End Select
                        End If

                    Next

                    ' The sum is reduced only here. Example: "AB1" gives 10 + 11 + 1 = 22, so the
                    ' check is "M" and the result is "*AB1M*".
                    If addChecksum Then

                        ' Add checksum character
                        checkTotal = checkTotal Mod 43   ' Determine appropriate checksum character (remainder, mod 43, of all characters).
                        ' Maps 0 to 42 back through the same table as the check total.
                        If checkTotal >= 0 AndAlso checkTotal <= 9 Then
                            result = result & (ChrW(checkTotal + AscW("0"c))).ToString
                        ElseIf checkTotal >= 10 AndAlso checkTotal <= 35 Then
                            result = result & (ChrW(checkTotal + AscW("A"c) - 10)).ToString
                        Else
                            Select Case checkTotal
                                Case 36
                                    result = result & "-"
                                Case 37
                                    result = result & "."
                                Case 38
                                    result = result & " "
                                Case 39
                                    result = result & "$"
                                Case 40
                                    result = result & "/"
                                Case 41
                                    result = result & "+"
                                Case 42
                                    result = result & "%"
                            End Select
                        End If

                    End If

                    result = result & "*"   ' stop symbol

                End If

            End If

            ' Return result.
            Return (result)

        End Function

    End Class

End Namespace
