' Turns one colon-delimited language record into a Non_SQL.Language_Struc, with most fields having
' their '&colon' escape turned back into a colon after the split. The field count picks the path.
' Seven fields take the full name from field 6 and a translated unused label. Eight to 45 fields
' take field 7 and translate the unused label only when it is blank. Records of 46 or more fields
' also carry day and month names, and a blank full name is looked up by abbreviation in
' Cmn_NonSQL.Language_List.
Partial Public Class SQL_Cls : Implements IDisposable

    Public Function Apply_Language(S As String, Val_I As Integer) As Non_SQL.Language_Struc
        Apply_Language = New Non_SQL.Language_Struc

        ' An empty string returns a default structure with Lang_No left unset.
        If S.Length > 0 Then
            Dim Pipe_Split = Split(S, ":")
            Apply_Language.Translation_Done = False
            ' A record shorter than eight fields throws at its first missing index, and the empty
            ' Catch keeps the fields already read, so a seven-field record keeps fields 0 to 6.
            Try
                Apply_Language.Abbrev = Pipe_Split(0).Replace("&colon", ":")
                Apply_Language.AM_Long = Pipe_Split(1).Replace("&colon", ":")
                Apply_Language.PM_Long = Pipe_Split(2).Replace("&colon", ":")
                Apply_Language.SP_Long = Pipe_Split(3).Replace("&colon", ":")
                Apply_Language.HS_Long = Pipe_Split(4).Replace("&colon", ":")
                Apply_Language.Unused_Text = Pipe_Split(5).Trim.Replace("&colon", ":")
                Apply_Language.PRN_Text = Pipe_Split(6).Replace("&colon", ":")
                ' Fields 5 and 6 may come in either order, and the one holding '--' is taken as
                ' the unused label; for example, field 5 'Print' and field 6 '-- UNUSED --' are
                ' swapped.
                If Pipe_Split(6).Contains("--") And Not Pipe_Split(5).Contains("--") Then
                    Apply_Language.PRN_Text = Pipe_Split(5).Replace("&colon", ":")
                    Apply_Language.Unused_Text = Pipe_Split(6).Trim.Replace("&colon", ":")
                End If
                Apply_Language.Full = Pipe_Split(7).Trim.Replace("&colon", ":")
            Catch ex As Exception
            End Try
            ' Maps the codes GR, CN and IW to el, zh and he; the full names set here can still be
            ' replaced below by field 6 or 7.
            If Apply_Language.Abbrev.ToUpper = "GR" Then
                Apply_Language.Full = "Greek"
                Apply_Language.Abbrev = "el"
            ElseIf Apply_Language.Abbrev.ToUpper = "CN" Then
                Apply_Language.Full = "Chinese Simplified"
                Apply_Language.Abbrev = "zh"
            ElseIf Apply_Language.Abbrev.ToUpper = "IW" Then
                Apply_Language.Abbrev = "he"
            End If
            ' The unused label is always requested from AWS_Translate here, and '-- UNUSED --' is
            ' used if that call throws.
            If Pipe_Split.Length = 7 Then
                Apply_Language.Full = Pipe_Split(6).Trim
                Try
                    Dim NL_AWS_Language As New AWS_Translate
                    Apply_Language.Unused_Text = NL_AWS_Language.Translate(Apply_Language.Abbrev.ToLower, "unused")
                    Apply_Language.Unused_Text = "-- " & Apply_Language.Unused_Text.ToUpper & " --"
                    Apply_Language.Translation_Done = True
                Catch ex As Exception
                    Apply_Language.Unused_Text = "-- UNUSED --"
                End Try
            ElseIf Pipe_Split.Length >= 8 And Pipe_Split.Length < 46 Then
                Apply_Language.Full = Pipe_Split(7).Trim

                ' A label made only of dashes and spaces, such as '-- --', or the label '-- FR --'
                ' counts as missing; this call has no Try, so a translation failure reaches the
                ' caller.
                If Apply_Language.Unused_Text.Replace("-", "").Replace(" ", "").Trim.Length = 0 Or Apply_Language.Unused_Text = "-- FR --" Then
                    Dim NL_AWS_Language As New AWS_Translate
                    Apply_Language.Unused_Text = NL_AWS_Language.Translate(Apply_Language.Abbrev.ToLower, "unused")
                    Apply_Language.Unused_Text = "-- " & Apply_Language.Unused_Text.ToUpper & " --"
                    Apply_Language.Translation_Done = True
                End If
            End If
            If Apply_Language.Full IsNot Nothing Then
                If Apply_Language.Full.Trim.Length = 0 Then
                    ' The loop does not stop at a match, so the last list entry with the same
                    ' abbreviation wins.
                    For I = 0 To Cmn_NonSQL.Language_List.Count - 1
                        If Cmn_NonSQL.Language_List(I).Abbrev.ToUpper = Apply_Language.Abbrev.ToUpper Then
                            Apply_Language.Full = Cmn_NonSQL.Language_List(I).Full
                        End If
                    Next
                End If
            End If
            Apply_Language.Lang_No = Val_I
            If Pipe_Split.Length >= 46 Then
                Try
                    ' The arrays span indexes 0 to 7 and 0 to 12, but days fill only 0 to 6 and
                    ' months only 1 to 12, leaving month index 0 empty.
                    ReDim Apply_Language.Days_Short(7)
                    ReDim Apply_Language.Days_Long(7)
                    ReDim Apply_Language.Month_Short(12)
                    ReDim Apply_Language.Month_Long(12)
                    For D = 0 To 6
                        ' Fields 8-14 hold short days, 15-21 long days, 22-33 short months and
                        ' 34-45 long months; for example, month 1 reads fields 22 and 34.
                        Apply_Language.Days_Long(D) = StrConv(Pipe_Split(15 + D).Trim, VbStrConv.ProperCase).Replace("&colon", ":")
                        Apply_Language.Days_Short(D) = StrConv(Pipe_Split(8 + D).Trim, VbStrConv.ProperCase).Replace("&colon", ":")
                    Next
                    For M = 1 To 12
                        Apply_Language.Month_Long(M) = StrConv(Pipe_Split(33 + M).Trim, VbStrConv.ProperCase).Replace("&colon", ":")
                        Apply_Language.Month_Short(M) = StrConv(Pipe_Split(21 + M).Trim, VbStrConv.ProperCase).Replace("&colon", ":")
                    Next
                Catch ex As Exception

                End Try
            Else
                Try
                    ' Records with fewer than 46 fields fall back to default day and month names.
                    Apply_Language = Set_Default_Day_Month(Apply_Language)
                Catch ex As Exception

                End Try
            End If
        End If
    End Function


End Class
