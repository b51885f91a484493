' Converts between encrypted wire messages and the stats and key structures, and encodes, decodes
' and checks license keys. Incoming replies are unescaped, cut out of their XML wrapper, passed to
' AES_Decrypt and split on "##", and the field count picks the layout. Outgoing structures are
' joined with "{|}", tagged STATS or KEY and passed to AES_Encrypt. License keys go through
' Generate_Key and Encrypt_Key one way and through Decrypt_License or Is_Valid_License the other,
' each using a private copy of CodeKeyArray that RotateArrayRight shifts after every character.
' Abbrev_RxName separately shortens drug names with a list of abbreviation rules.
Imports System.Text.RegularExpressions
Imports System.Management
Imports System.Text
Imports System.Security.Cryptography

Partial Public Class Non_SQL : Implements IDisposable

    Public Function Return_HTTP_Stats_Response(ByVal return_msg As String) As Xmit_Stats_Data_Struc
        Dim Tempstr As String
        Dim idx As Integer
        Dim Parts() As String
        Dim new_reply_detail As New List(Of String)
        Dim outStruc As Xmit_Stats_Data_Struc
        Dim reply_detail As New List(Of String)

        ' "&amp;" is replaced first, so a doubly escaped "&amp;lt;" becomes "&lt;" and then "<";
        ' changing the order changes what such input decodes to.
        return_msg = return_msg.Replace("&amp;", "&").Replace("&gt;", ">").Replace("&lt;", "<")
        idx = return_msg.IndexOf("<Zentaza_MessageResult>")
        If idx > 0 Then
            ' 23 is the length of the opening result tag, so the payload starts right after it and
            ' ends at the next "</"; with no tag found the whole message is treated as the
            ' encrypted payload.
            return_msg = return_msg.Substring(idx + 23, return_msg.Length - idx - 23)
            idx = return_msg.IndexOf("</")
            return_msg = return_msg.Substring(0, idx)
        End If

        ' The decrypted text is a "##"-separated field list, and only the number of fields decides
        ' which layout below is applied.
        Tempstr = AES_Decrypt(return_msg)
        Parts = Split(Tempstr, "##")
        reply_detail.AddRange(Parts)

        ' Defaults are set first so every branch returns filled strings; the error and invalid
        ' branches leave the text fields empty.
        outStruc.Processed_Ok = True
        outStruc.Version = ""
        outStruc.Task = ""
        outStruc.Parameters = ""
        outStruc.Status_Active = True
        outStruc.Version = ""
        outStruc.Pharm_Name = ""
        outStruc.Pharm_Phone = ""
        outStruc.DEA = ""
        outStruc.Return_Msg = ""
        ' A lone field containing the error marker is an error reply; the text before the marker,
        ' trimmed of spaces and a trailing carriage return, becomes Return_Msg and both flags go
        ' False.
        If reply_detail.Count = 1 AndAlso reply_detail(0).Contains("ERR_NGROK") Then
            outStruc.Processed_Ok = False
            outStruc.Status_Active = False
            outStruc.Return_Msg = reply_detail(0).Substring(0, reply_detail(0).IndexOf("ERR_NGROK")).Trim.TrimEnd(ControlChars.Cr)
        ElseIf reply_detail.Count = 8 Then
            outStruc.Task = reply_detail(0)
            outStruc.Parameters = reply_detail(1)
            ' The flags compare case-insensitively with "TRUE", so "true" or "True" give True and
            ' any other text gives False.
            outStruc.Processed_Ok = reply_detail(2).ToUpper = "TRUE"
            outStruc.Status_Active = reply_detail(3).ToUpper = "TRUE"
            outStruc.Version = reply_detail(4)
            outStruc.Return_Msg = reply_detail(5)
            outStruc.Pharm_Name = reply_detail(6)
            If reply_detail(7).Contains("|") Then
                Dim new_parts() As String = Split(reply_detail(7), "|")
                outStruc.Pharm_Phone = new_parts(0)
                outStruc.DEA = new_parts(1)
            Else
                outStruc.Pharm_Phone = reply_detail(7)
                outStruc.DEA = ""
            End If
        ElseIf reply_detail.Count = 9 Then
            outStruc.Task = reply_detail(0)
            outStruc.Parameters = reply_detail(1)

            outStruc.Processed_Ok = reply_detail(2).ToUpper = "TRUE"
            outStruc.Status_Active = reply_detail(3).ToUpper = "TRUE"
            outStruc.Version = reply_detail(4)
            outStruc.Return_Msg = reply_detail(5)
            outStruc.Pharm_Name = reply_detail(6)
            outStruc.Pharm_Phone = reply_detail(7)
            outStruc.DEA = reply_detail(8)
        Else
            outStruc.Return_Msg = "Invalid Reply"
            outStruc.Processed_Ok = False
            outStruc.Status_Active = True
        End If

        Return outStruc
    End Function
    Public Function Return_HTTP_Key_Response(ByVal RcvMsg As String) As Xmit_Key_Data_Struc
        Dim idx As Integer
        Dim Tempstr As String
        Dim reply_detail() As String
        Dim outStruc As Xmit_Key_Data_Struc


        RcvMsg = RcvMsg.Replace("&amp;", "&").Replace("&gt;", ">").Replace("&lt;", "<")

        ' Same extraction as the stats reply, with the 5-character "<Msg>" tag and the payload
        ' ending at "</Msg".
        idx = RcvMsg.IndexOf("<Msg>")
        If idx > 0 Then
            RcvMsg = RcvMsg.Substring(idx + 5, RcvMsg.Length - idx - 5)
            idx = RcvMsg.IndexOf("</Msg")
            RcvMsg = RcvMsg.Substring(0, idx)
        End If

        Tempstr = AES_Decrypt(RcvMsg)
        reply_detail = Split(Tempstr, "##")

        outStruc.Return_Msg = ""
        outStruc.Valid_Call = True
        outStruc.Key_Status = "A"c
        outStruc.Task = ""
        outStruc.Pharm_Name = ""
        outStruc.Pharm_Phone = ""
        outStruc.CPU_Id = ""
        outStruc.Pharm_ID = ""
        outStruc.In_Key = ""
        outStruc.Parameters = ""
        outStruc.Return_Key = ""
        outStruc.Version = ""
        ' An error-marker reply marks the call invalid and sets Key_Status "I" (the value every
        ' rejection here uses) with the text before the marker as the message.
        If reply_detail.Count = 1 AndAlso reply_detail(0).Contains("ERR_NGROK") Then
            outStruc.Valid_Call = False
            outStruc.Key_Status = "I"c
            outStruc.Return_Msg = reply_detail(0).Substring(0, reply_detail(0).IndexOf("ERR_NGROK")).Trim.TrimEnd(ControlChars.Cr)
        ElseIf reply_detail.Length = 12 Then
            outStruc.Task = reply_detail(0)
            outStruc.In_Key = reply_detail(4)
            outStruc.Parameters = reply_detail(5)
            outStruc.Valid_Call = reply_detail(6).ToUpper = "TRUE"
            ' CChar keeps only the first character of the status field, so "Active" would give
            ' "A"; an empty field would fail the conversion.
            outStruc.Key_Status = CChar(reply_detail(7))
            outStruc.Pharm_Phone = ""
            outStruc.Pharm_Name = reply_detail(1)
            outStruc.CPU_Id = reply_detail(2)
            outStruc.Pharm_ID = reply_detail(3)
            outStruc.Return_Key = reply_detail(8)
            outStruc.Return_Msg = reply_detail(9)
            outStruc.Version = reply_detail(10)
            outStruc.Pharm_Phone = reply_detail(11)
        ElseIf reply_detail.Length = 10 Then
            outStruc.Task = reply_detail(0)
            outStruc.Pharm_Name = reply_detail(2)
            outStruc.Pharm_Phone = ""
            outStruc.CPU_Id = reply_detail(3)
            outStruc.Pharm_ID = reply_detail(3)
            outStruc.In_Key = reply_detail(4)
            outStruc.Parameters = reply_detail(5)
            outStruc.Valid_Call = reply_detail(6).ToUpper = "TRUE"
            outStruc.Key_Status = CChar(reply_detail(7))
            outStruc.Return_Key = reply_detail(8)
            outStruc.Return_Msg = reply_detail(9)
        Else
            outStruc.Return_Msg = "Invalid Reply"
            outStruc.Valid_Call = False
            outStruc.Key_Status = "I"c
        End If

        ' A reply that names a CPU id but no pharmacy id gets the CPU id copied in, so callers can
        ' rely on Pharm_ID whenever CPU_Id is set.
        If outStruc.CPU_Id.Trim.Length > 0 And outStruc.Pharm_ID.Trim.Length = 0 Then
            outStruc.Pharm_ID = outStruc.CPU_Id
        End If

        Return outStruc
    End Function
    ''' <summary>
    ''' Builds the outgoing stats message: nine fields plus a trailing STATS tag joined by "{|}",
    ''' then encrypted; this delimiter and layout differ from the "##" reply read by
    ''' Return_HTTP_Stats_Response.
    ''' </summary>
    Public Function Return_Socket_Msg(ByVal In_Struc As Xmit_Stats_Data_Struc) As String
        Dim tempstr As String
        Dim Del As String = "{|}"

        ' Parameters is later read with .ToString, which throws on Nothing, so the empty-string
        ' defaults must come before the concatenation.
        If In_Struc.Parameters Is Nothing Then In_Struc.Parameters = ""
        If In_Struc.Return_Msg Is Nothing Then In_Struc.Return_Msg = ""
        If In_Struc.Task Is Nothing Then In_Struc.Task = ""
        ' A missing or blank version is filled with the running application's version, so the
        ' receiver always gets one.
        If In_Struc.Version Is Nothing Then
            In_Struc.Version = My.Application.Info.Version.ToString
        ElseIf In_Struc.Version.Trim.Length = 0 Then
            In_Struc.Version = My.Application.Info.Version.ToString
        End If
        If In_Struc.Pharm_Name Is Nothing Then In_Struc.Pharm_Name = ""
        If In_Struc.Pharm_Phone Is Nothing Then In_Struc.Pharm_Phone = ""
        If In_Struc.DEA Is Nothing Then In_Struc.DEA = ""

        ' Boolean.ToString writes "True" or "False", the same words the reply parsers accept
        ' case-insensitively.
        tempstr = In_Struc.Task & Del &
                  In_Struc.Parameters.ToString & Del &
                  In_Struc.Processed_Ok.ToString & Del &
                  In_Struc.Status_Active.ToString & Del &
                  In_Struc.Version & Del &
                  In_Struc.Return_Msg & Del &
                  In_Struc.Pharm_Name & Del &
                  In_Struc.Pharm_Phone & Del &
                  In_Struc.DEA & Del &
                  "STATS"

        Return AES_Encrypt(tempstr)

    End Function
    ''' <summary>
    ''' Builds the outgoing key message: twelve fields plus a trailing KEY tag joined by "{|}", then
    ''' encrypted.
    ''' </summary>
    Public Function Return_Socket_Msg(ByVal xmit_key As Xmit_Key_Data_Struc) As String
        Dim tempstr As String
        Dim Del As String = "{|}"

        If xmit_key.Valid_Call = Nothing Then xmit_key.Valid_Call = True

        If xmit_key.Return_Msg = Nothing Then xmit_key.Return_Msg = ""
        If xmit_key.CPU_Id = Nothing Then xmit_key.CPU_Id = ""
        If xmit_key.In_Key = Nothing Then xmit_key.In_Key = ""
        ' An unset Char is character code 0, which is replaced by a space so the status field is
        ' never empty.
        If xmit_key.Key_Status = Nothing Then xmit_key.Key_Status = " "c
        If xmit_key.Parameters = Nothing Then xmit_key.Parameters = ""
        If xmit_key.Pharm_ID = Nothing Then xmit_key.Pharm_ID = ""
        If xmit_key.Pharm_Name = Nothing Then xmit_key.Pharm_Name = ""
        If xmit_key.Pharm_Phone = Nothing Then xmit_key.Pharm_Phone = ""
        If xmit_key.Return_Key = Nothing Then xmit_key.Return_Key = ""
        If xmit_key.Return_Msg = Nothing Then xmit_key.Return_Msg = ""
        If xmit_key.Version = Nothing Then xmit_key.Version = ""

        ' The field order here is the same one the twelve-field branch of Return_HTTP_Key_Response
        ' reads back.
        tempstr = xmit_key.Task & Del &
                     xmit_key.Pharm_Name & Del &
                     xmit_key.CPU_Id & Del &
                     xmit_key.Pharm_ID & Del &
                     xmit_key.In_Key & Del &
                     xmit_key.Parameters & Del &
                     xmit_key.Valid_Call.ToString & Del &
                      xmit_key.Key_Status & Del &
                     xmit_key.Return_Key & Del &
                     xmit_key.Return_Msg & Del &
                     xmit_key.Version & Del &
                     xmit_key.Pharm_Phone & Del &
                     "KEY"

        Return AES_Encrypt(tempstr)
    End Function
    ''' <summary>
    ''' Decodes a key string back into license fields; the incoming structure is copied into the
    ''' result first, and each failed step returns early with Status "I" and a message.
    ''' </summary>
    Public Function Decrypt_License(ByVal In_Key As Zentaza_Key) As Zentaza_Key
        Dim decrypt_str As String = ""
        Dim asciinumber As Integer
        Dim CodeKey As Char() = New Char(62) {}
        Dim Parts As String()

        Decrypt_License = In_Key
        If In_Key.Key.Trim.Length = 0 Then
            Decrypt_License.Msg = "Invalid License"
            Decrypt_License.Status = "I"c
            Exit Function
        End If

        ' The table is cloned so rotations never alter the shared CodeKeyArray, and it is first
        ' rotated by the code of the key's first character, which Encrypt_Key writes unencoded as
        ' a seed.
        CodeKey = CodeKeyArray.Clone()
        CodeKey = RotateArrayRight(CodeKey, Asc(In_Key.Key(0)))

        For I As Integer = 1 To In_Key.Key.Length - 1
            ' "a" in an encoded key stands for a "-" field separator and causes no rotation,
            ' matching Encrypt_Key.
            If In_Key.Key(I) = "a" Then
                decrypt_str = decrypt_str & "-"
            Else
                ' The decoded value is the position of the key character in the current rotated
                ' table.
                For idx As Integer = 0 To 61
                    If In_Key.Key(I) = CodeKey(idx) Then
                        asciinumber = idx
                        Exit For
                    End If
                Next
                ' Positions map back to characters: 0–9 become "0"–"9" (+&H30), 10–35 become
                ' "A"–"Z" (+&H37, so 11 gives 66, "B"), and 36–61 become "a"–"z" (+61, so 36 gives
                ' 97).
                If asciinumber <= 9 Then
                    asciinumber = asciinumber + &H30
                ElseIf asciinumber >= 10 And asciinumber <= 35 Then
                    asciinumber = asciinumber + &H37
                Else
                    asciinumber = asciinumber + 61
                End If
                decrypt_str = decrypt_str & Chr(asciinumber)
                ' Rotating by the decoded plain character mirrors Encrypt_Key, which rotates by
                ' each plain character after encoding it, so both sides stay on the same table.
                CodeKey = RotateArrayRight(CodeKey, Asc(Chr(asciinumber)))
            End If
        Next
        Decrypt_License.Msg = ""
        Parts = Split(decrypt_str, "-")
        ' Generate_Key writes exactly seven dash-separated fields; any other count means the key
        ' did not decode to that layout.
        If Parts.Length <> 7 Then
            Decrypt_License.Msg = "Invalid License Format"
            Decrypt_License.Status = "I"c
            Decrypt_License.About_To_Expire = False
            Exit Function
        End If
        Try
            Decrypt_License.WorkStation = Parts(0)
        Catch ex As Exception
            Decrypt_License.Msg = "Invalid Workstation :   " & Parts(0)
            Decrypt_License.Status = "I"c
            Exit Function
        End Try
        Try
            Decrypt_License.Duration = Parts(3)
        Catch ex As Exception
            Decrypt_License.Msg = "Invalid Duration : " & Parts(3).ToString
            Decrypt_License.Status = "I"c
            Exit Function
        End Try
        Try
            Decrypt_License.Location = Parts(1)
        Catch ex As Exception
            Decrypt_License.Msg = "Invalid Location - Expecting L or S : " & Parts(1)
            Decrypt_License.Status = "I"c
            Exit Function
        End Try
        ' A location with none of S, L, R or Q is replaced by "L" here, whereas Is_Valid_License
        ' rejects it.
        If Decrypt_License.Location.IndexOfAny("SLRQ") < 0 Then Decrypt_License.Location = "L"
        Try
            ' Generate_Key writes the start date as yyyyMMdd; any conversion failure is caught and
            ' reported as an invalid start date.
            Decrypt_License.Start_Date = Return_Date(Parts(2), #12/31/2099#)
        Catch ex As Exception
            Decrypt_License.Msg = "Invalid Start_Date : " & Parts(2)
            Decrypt_License.Status = "I"c
            Exit Function
        End Try
        Try
            Decrypt_License.Support_Type = Parts(4)
        Catch ex As Exception
            Decrypt_License.Msg = "Invalid Support Type : " & Parts(4)
            Decrypt_License.Status = "I"c
            Exit Function
        End Try
        Try
            Decrypt_License.Fonctions = Parts(5)
        Catch ex As Exception
            Decrypt_License.Msg = "Invalid Functions : " & Parts(5)
            Decrypt_License.Status = "I"c
            Exit Function
        End Try
        Try
            ' Only the first character of the status field is kept.
            Decrypt_License.Status = Parts(6).Substring(0, 1)
        Catch ex As Exception
            Decrypt_License.Msg = "Invalid Status : " & Parts(6)
            Decrypt_License.Status = "I"c
            Exit Function
        End Try

        Decrypt_License.About_To_Expire = False
        ' The end date is Start_Date plus Duration days; for example a start 10 days ago with
        ' Duration 25 ends 15 days from today, a difference of 15, so the license is flagged as
        ' about to expire (1 to 20 days left).
        If DateDiff(DateInterval.Day, Today, Decrypt_License.Start_Date.AddDays(Decrypt_License.Duration)) <= 20 And
           DateDiff(DateInterval.Day, Today, Decrypt_License.Start_Date.AddDays(Decrypt_License.Duration)) > 0 Then
            Decrypt_License.About_To_Expire = True
        ElseIf Decrypt_License.Status = "A" And DateDiff(DateInterval.Day, Today, Decrypt_License.Start_Date.AddDays(Decrypt_License.Duration)) < 0 Then
            Decrypt_License.Status = "E"c
            Decrypt_License.Msg = "License Expired on " & Format(Decrypt_License.Start_Date.AddDays(Decrypt_License.Duration), Non_SQL.Print_Date_Format)
        End If

    End Function
    ''' <summary>
    ''' Decodes a key the same way as Decrypt_License but only answers whether it is usable on
    ''' workstation WS; every failed check, and any exception while decoding or parsing, returns
    ''' False.
    ''' </summary>
    Public Function Is_Valid_License(ByVal In_Key As String, ByVal WS As String) As Boolean
        Dim r_code As Boolean
        Dim decrypt_str As String = ""
        Dim asciinumber As Integer
        Dim tDisp As Zentaza_Key
        Dim DashLoc As Integer = 0
        Dim CodeKey As Char() = New Char(62) {}
        Dim Parts() As String


        tDisp = Reset_License()
        CodeKey = CodeKeyArray.Clone()
        CodeKey = RotateArrayRight(CodeKey, Asc(In_Key(0)))
        Try

            For I As Integer = 1 To In_Key.Length - 1
                If In_Key(I) = "a" Then
                    decrypt_str = decrypt_str & "-"
                Else
                    For idx As Integer = 0 To 61
                        If In_Key(I) = CodeKey(idx) Then
                            asciinumber = idx
                            Exit For
                        End If
                    Next
                    If asciinumber <= 9 Then
                        asciinumber = asciinumber + &H30
                    ElseIf asciinumber >= 10 And asciinumber <= 35 Then
                        asciinumber = asciinumber + &H37
                    Else
                        asciinumber = asciinumber + 61
                    End If
                    decrypt_str = decrypt_str & Chr(asciinumber)
                    CodeKey = RotateArrayRight(CodeKey, Asc(Chr(asciinumber)))
                End If
            Next
            Parts = Split(decrypt_str, "-")
            If Parts.Length <> 7 Then
                r_code = False
                Return r_code
            End If

            tDisp.WorkStation = Parts(0)
            tDisp.Duration = Parts(3)
            tDisp.Location = Parts(1)
            ' The date must be exactly eight digits in yyyyMMdd form; anything else throws and is
            ' caught below as an invalid key.
            tDisp.Start_Date = Date.ParseExact(Parts(2), "yyyyMMdd", Nothing)
            tDisp.Support_Type = Parts(4)
            tDisp.Fonctions = Parts(5)
            tDisp.Status = Parts(6)

            ' A key is valid only if it names this workstation, has a Duration of 30 to 9999 days,
            ' a location containing S, L, R or Q, a start date not in the future, and status "A".
            If tDisp.WorkStation <> WS Then
                r_code = False
                Return r_code
            End If
            If tDisp.Duration < 30 Or tDisp.Duration > 9999 Then
                r_code = False
                Return r_code
            End If
            If tDisp.Location.IndexOfAny("SLRQ") < 0 Then
                r_code = False
                Return r_code
            End If
            If tDisp.Start_Date > Today Then
                r_code = False
                Return r_code
            End If
            ' The whole status field must equal "A", whereas Decrypt_License keeps only its first
            ' character.
            If tDisp.Status <> "A" Then
                r_code = False
                Return r_code
            End If
            r_code = True
            Return r_code
        Catch ex As Exception
            r_code = False
        End Try
        Return r_code
    End Function
    Public Function Generate_Key(ByVal Key_to_Gen As Zentaza_Key) As String
        Dim tempChar As Char
        Dim SubResult As String

        ' Randomize seeds the generator from the system timer, so repeated keys for the same data
        ' get different seed characters.
        Randomize()
        Do
            ' Rnd with a positive argument returns the next number in [0, 1); times 100, rounded
            ' and plus &H30 gives codes 48 to 148, and the loop keeps only digits, "A"–"Z" and
            ' "b"–"z", never "a".
            tempChar = ChrW(CInt(Rnd(75) * 100) + &H30)
        Loop Until (Asc(tempChar) >= &H30 And Asc(tempChar) <= &H39) Or (Asc(tempChar) >= &H41 And Asc(tempChar) <= &H5A) Or (Asc(tempChar) >= &H62 And Asc(tempChar) <= &H7A)

        ' The field order here is the order both decoders read back; a field containing "-" would
        ' add an extra part and make the key fail the seven-part check.
        SubResult = Encrypt_Key(tempChar & Key_to_Gen.WorkStation & "-" &
                     Key_to_Gen.Location & "-" &
                     Format(Key_to_Gen.Start_Date, "yyyyMMdd") & "-" &
                     Key_to_Gen.Duration.ToString & "-" &
                     Key_to_Gen.Support_Type & "-" &
                     Key_to_Gen.Fonctions & "-" &
                     Key_to_Gen.Status)

        Return SubResult
    End Function
    Public Function Encrypt_Key(ByVal Texte As String) As String
        Dim Result As String = ""
        Dim Code As Char() = New Char(62) {}

        ' The seed character is copied unencoded and rotates the cloned table, so the same text
        ' with a different seed encodes differently.
        Code = CodeKeyArray.Clone()
        Code = RotateArrayRight(Code, Asc(Texte(0)))
        Result = Result & Texte(0)

        For I As Integer = 1 To Texte.ToString.Length - 1
            ' Separators become "a" and do not rotate the table, matching the decoders.
            If Texte(I) = "-" Then
                Result = Result & "a"
            Else
                ' Lowercase maps to table positions 36–61, uppercase to 10–35 and digits to 0–9;
                ' for example "B" (66) picks Code(11).
                Select Case Asc(Texte(I))
                    Case Is >= 97
                        Result = Result & Code(Asc(Texte(I)) - 97 + 36)
                    Case Is >= 65
                        Result = Result & Code(Asc(Texte(I)) - 65 + 10)
                    Case Is >= 48
                        Result = Result & Code(Asc(Texte(I)) - 48)
                End Select
                ' The table rotates by the plain character's code after each character, so every
                ' output character depends on all the characters before it.
                Code = RotateArrayRight(Code, Asc(Texte(I)))
            End If
        Next
        Return Result
    End Function
    ''' <summary>
    ''' Returns a new array in which element i is the input element at (i + places) Mod length; for
    ''' example A,B,C,D,E rotated by 7 gives C,D,E,A,B.
    ''' </summary>
    Public Function RotateArrayRight(ByVal ArrayToRotate() As Char, ByVal iPlacesToRotate As Integer) As Char()
        Dim iSourceIndex As Integer
        Dim iDestIndex As Integer

        Dim iNumItemsInArray As Integer = ArrayToRotate.Length
        Dim aRetVal(iNumItemsInArray - 1) As Char

        ' Only the remainder matters, so rotating a 62-entry table by 66 equals rotating it by 4,
        ' and any multiple of the length returns an unchanged copy.
        iPlacesToRotate = iPlacesToRotate Mod iNumItemsInArray

        ' Copy the elements from iPlacesToRotate up to the end of the array
        ' to the start of the result
        iSourceIndex = iPlacesToRotate
        iDestIndex = 0
        Do While iSourceIndex < iNumItemsInArray
            aRetVal(iDestIndex) = ArrayToRotate(iSourceIndex)
            iSourceIndex += 1
            iDestIndex += 1
        Loop

        ' Wrap back the elements from the start of the array
        iSourceIndex = 0
        Do While iSourceIndex < iPlacesToRotate
            aRetVal(iDestIndex) = ArrayToRotate(iSourceIndex)
            iSourceIndex += 1
            iDestIndex += 1
        Loop

        Return aRetVal

    End Function

#Region "IDisposable Support"

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' The encryption key, IV and code table are released here, so the key-encoding methods
        ' above, which clone CodeKeyArray, cannot be used after Dispose.
        If Not Me.disposedValue Then
            If disposing Then
                Std_Drug_Forms = Nothing
                key = Nothing
                iv = Nothing
                CodeKeyArray = Nothing
                Date_Format_Code = Nothing
                Rx_List_Avail_Fields = Nothing
                MDC_Avail_Fields = Nothing
                Language_List.Clear()
            End If
        End If
        ' The flag is set after cleanup so that a second Dispose call skips the release.
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

    ''' <summary>
    ''' Shortens a drug name: drops parenthesised text, applies each abbreviation rule through up to
    ''' three regex patterns, then applies the chosen capitalisation style.
    ''' </summary>
    Public Function Abbrev_RxName(ByVal data As String, ByVal abbreviations As List(Of Abbreviations_Struc), ByVal formatting As String) As String
        ' "As Received" returns the name untouched, skipping even the parenthesis removal.
        If formatting = "As Received" Then Return data

        ' Parenthesised text and its surrounding spaces become one space, so "ALBENZA
        ' (ALBENDAZOLE) TAB" becomes "ALBENZA TAB".
        data = System.Text.RegularExpressions.Regex.Replace(data, "\s*\(.*?\)\s*", " ")
        data = System.Text.RegularExpressions.Regex.Replace(data, "\s{2,}", " ").Trim()

        For Each item In abbreviations
            ' The search term is escaped so characters such as "." or "+" match literally instead
            ' of acting as regex syntax.
            Dim tempstr = System.Text.RegularExpressions.Regex.Escape(item.Search_Term)
            Dim replacement = item.Abbrev
            Dim patterns As New List(Of String) 'Patterns are tried in order, one at a time.
            '1. Exact match only 
            patterns.Add(String.Format("\b{0}\b", tempstr))
            If (Not item.Whole_Word_Only) Then
                '2. StartingSearchTerm;AnyAdddlTxt/Frm  'Expected this to be the most common case /Frm shows substring in Frm column
                'ALBENZA;TAB      ALBENZA TAB
                'Preceded by begin, space, / ; or -  Followed by Space / ; - or end.
                patterns.Add(String.Format("\b{0}(?=[/;\-])", tempstr))
                '3. AnyAdddlTxt/WholeSearchTermThatEndsImmediatlelyBeforeA/;-
                'BACLOFEN TAB     mg GUARDIAN DRUG CO/LILLY       LIORESAL
                'The `(?<=x) notation requires that x matches ending at the current location but the location is before x
                'each match takes care of both sides of the slash because after match 1st half, 2nd half matched as 1st.
                patterns.Add(String.Format("(?<=[/;\-]){0}\b", tempstr))
            End If
            Dim looptime As Integer = 0 'Once 3 replacements are counted, the remaining patterns are skipped.
            For Each item3 In patterns
                ' Each pattern runs over the text produced by the previous pattern and rule, so
                ' earlier abbreviations can affect later matches.
                data = System.Text.RegularExpressions.Regex.Replace(data, item3, Function(v)
                                                                                     ' A match at the very start whose length equals the
                                                                                     ' escaped term is replaced without being counted,
                                                                                     ' and every other match adds one to looptime; for
                                                                                     ' example "BACLOFEN/BACLOFEN" under the whole-word
                                                                                     ' pattern counts only the second match.
                                                                                     If v.Index = 0 And v.Length = tempstr.Length Then
                                                                                         Return item.Abbrev
                                                                                     Else
                                                                                         looptime += 1 'keep track of if tempstr matches > abbreviationStr
                                                                                         Return replacement
                                                                                     End If
                                                                                 End Function, RegexOptions.IgnoreCase)

                ' The counter is shared by all patterns of one rule, so three counted replacements
                ' skip that rule's remaining patterns.
                If looptime >= 3 Then Exit For
            Next
        Next

        data = System.Text.RegularExpressions.Regex.Replace(data, "\s{2,}", " ").Trim() 'Final clean up
        ' The first letter is capitalised before the style choice, so the "Optimized ( Default )"
        ' case, which changes nothing, keeps this result.
        If data.Length > 0 Then data = Char.ToUpper(data(0)) & data.Substring(1)
        Select Case formatting
            Case "Optimized ( Default )"
            Case "All UpperCase" : data = data.ToUpperInvariant
            Case "All LowerCase" : data = data.ToLowerInvariant
            Case Blister_Meds_1st_letter ' "1st letter in Capitals"
                If data.Length > 0 Then data = Char.ToUpper(data(0)) & data.Substring(1).ToLowerInvariant
            Case Blister_Meds_all_1st_letter ' "1st letter of each word in capitals"
                ' The text is lowered first because ProperCase capitalises each word's first
                ' letter, so "BACLOFEN TAB" becomes "Baclofen Tab".
                data = StrConv(data.ToLowerInvariant, VbStrConv.ProperCase)
        End Select
        Return data.Trim
    End Function

    ' One field that differs between two values compared by DetailedCompare / HL7_Compare.
    Public Class Variance
        Public Prop As String
        Public valA As Object
        Public valB As Object
    End Class

End Class
