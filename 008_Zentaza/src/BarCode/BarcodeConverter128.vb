Imports System.Text

Namespace BarCode
    Public NotInheritable Class BarcodeConverter128

        Private Sub New()
        End Sub

        ''' <summary>
        ''' Converts an input string (only valid characters are ASCII 32 to 
        ''' 126 (inclusive)) into a string with the corresponding Code 128
        ''' barcode font characters.
        ''' 
        ''' This function will accept a simple text string and convert it
        ''' into a Code 128 barcode automatically, beginning with Set B and
        ''' switching to Set C for numbers if and when appropriate, and ends
        ''' it with the checksum character followed by the stop character.
        ''' </summary>
        ''' <param name="value">The input string to convert</param>
        ''' <returns>String with the proper Code 128 barcode font characters</returns>
        Public Shared Function StringToBarcode(ByVal value As String) As String
            Dim aLoop As Integer
            Dim cLoop As Integer
            Dim chValue As Integer
            Dim bCodeC As Boolean
            Dim bAllNumbers As Boolean
            Dim DoOutString As String

            bCodeC = True
            bAllNumbers = True
            DoOutString = String.Empty

            ' Empty input returns an empty string with no start, check or stop character.
            If value.Length > 0 Then

                ' First make sure we can use Code 128.
                ' Code 128 only encodes the ASCII 0 to 127 range
                ' This code assumes we are using Code 128 (not B and not C)
                For aLoop = 0 To value.Length - 1
                    chValue = AscW(Char.Parse(value.Substring(aLoop, 1)))
                    ' One character outside 32 to 126 leaves the whole result empty.
                    If chValue < 32 OrElse chValue > 126 Then
                        bAllNumbers = False
                        Exit For
                    End If
                Next

                If bAllNumbers Then

                    cLoop = 0
                    ' bCodeC is True while single characters go out in Set B, and False while
                    ' digit pairs go out in Set C.
                    While cLoop < value.Length
                        ' Set C needs 4 digits at the start, or when exactly 4 characters remain,
                        ' and 6 otherwise. Example: "AB1234" switches with "Ç" at position 2, then
                        ' sends 12 and 34.
                        If bCodeC Then
                            ' Must start with A, B, or C and then move forward with C when appropriate
                            If cLoop = 0 OrElse cLoop + 4 = value.Length Then
                                chValue = 4
                            Else
                                chValue = 6
                            End If
                            ' The result is negative only when the whole window fits in the string
                            ' and is all digits.
                            chValue = IsNumber(value, cLoop, chValue)

                            If chValue < 0 Then
                                ' Use mode C 
                                If cLoop = 0 Then
                                    ' Start symbol for mode C
                                    DoOutString = "Í"
                                Else
                                    ' Switch to mode C
                                    DoOutString = DoOutString + "Ç"
                                End If
                                bCodeC = False
                            ElseIf cLoop = 0 Then
                                ' Start symbol for mode B
                                DoOutString = "Ì"
                            End If
                        End If

                        If Not bCodeC Then
                            ' Check next 2 numbers
                            chValue = 2
                            chValue = IsNumber(value, cLoop, chValue)

                            ' A lone trailing digit fails this test, so Set B resumes before it.
                            If chValue < 0 Then
                                ' Remain in mode C only if two numbers
                                chValue = Int32.Parse(value.Substring(cLoop, 2))

                                ' Examples: "12" gives "," (44), and "97" gives ChrW(197).
                                If chValue < 95 Then
                                    ' This will get me from 00-94 to " "-"~"
                                    chValue = chValue + 32
                                Else
                                    ' This will get me from 95-99 to FNC 3, FNC 2, SHIFT, CODE C, and CODE B
                                    chValue = chValue + 100
                                End If

                                DoOutString = DoOutString & ChrW(chValue)

                                ' I should advance the cLoop pointer here
                                cLoop = cLoop + 2
                            Else
                                ' Switch to mode B
                                DoOutString = DoOutString + "È"
                                ' Setting bCodeC here lets the block below send the current
                                ' character in Set B during this same pass.
                                bCodeC = True
                            End If

                        End If

                        'If bCodeC = True, this has to be outside the above "If" statement
                        ' This is because the above "If" could change bCodeC to true
                        If bCodeC Then
                            ' Add single character and increment counter
                            ' Adds characters from input string one at a time
                            DoOutString = DoOutString & value.Substring(cLoop, 1)
                            cLoop = cLoop + 1
                        End If
                    End While
                    'End While is matching "cLoop < value.Length" from way before

                    ' Calculate the checksum symbol - start from the 
                    ' beginning and work to the end.  Multiply each 
                    ' position's character value by the current position, 
                    ' summing as we go along.  Then divide that sum 
                    ' by 103 and use the remainder as the checksum character.
                    cLoop = 0
                    ' Reverse mapping: below 127 subtract 32, otherwise subtract 100, so the start
                    ' "Ì" is 104. Example: "A" gives 104 + 1 × 33 = 137, and 137 mod 103 = 34, so
                    ' the check is "B" and the output is "ÌABÎ".
                    For aLoop = 0 To DoOutString.Length - 1
                        'get the next characters value
                        chValue = AscW(Char.Parse(DoOutString.Substring(aLoop, 1)))

                        If chValue < 127 Then
                            chValue -= 32
                        Else
                            chValue -= 100
                        End If

                        'do the weighting
                        If aLoop = 0 Then
                            ' Start value is the first position's character value
                            cLoop = chValue
                        Else
                            cLoop = (cLoop + (aLoop * chValue)) Mod 103
                        End If
                    Next

                    ' Return the ASCII character with the same value as our checksum value
                    If cLoop < 95 Then
                        cLoop = cLoop + 32
                    Else
                        cLoop = cLoop + 100
                    End If


                    ' The 0 to 102 check value is mapped like the digit pairs, and "Î" is the stop
                    ' character.
                    DoOutString = DoOutString & ChrW(cLoop) & "Î"
                End If

            End If

            ' Return result.
            Return DoOutString
        End Function

        ''' <summary>
        ''' Callers test only the sign. The result is -1 when every character in the window is a
        ''' digit, MinCharPos - 1 when the window runs past the end, and otherwise the offset of the
        ''' rightmost non-digit.
        ''' </summary>
        Private Shared Function IsNumber(ByVal InputValue As String, ByVal CharPos As Integer, ByVal MinCharPos As Integer) As Integer
            ' Look forward by MinCharPos from CharPos and see if all the digits are numbers
            ' If any of the digits (CharPos to CharPos+MinCharPos) are non-numerical, return CharPos+MinCharPos-1
            '    will be set to -1 if function made it all the way through
            MinCharPos = MinCharPos - 1
            If CharPos + MinCharPos < InputValue.Length Then
                While MinCharPos >= 0
                    If Char.Parse(InputValue.Substring(CharPos + MinCharPos, 1)) < "0"c OrElse Char.Parse(InputValue.Substring(CharPos + MinCharPos, 1)) > "9"c Then
                        Exit While
                    End If
                    MinCharPos = MinCharPos - 1
                End While
            End If
            Return MinCharPos
        End Function
    End Class
End Namespace
