' Shortens medication text, derives AES keys, builds workstation ids and sorts shared records for
' the Non_SQL class. Apply_Med_Abbreviation_Wo_Formatting first strips bracketed text, then
' rewrites each abbreviation's search term in list order, so a later abbreviation sees the text an
' earlier one produced. The string AES methods wrap the byte methods, which derive a key and IV
' from Secure_Pw and pass them to the key-and-IV overloads. GetVirtualWorkstationId joins machine,
' user and session details, then hashes them through FileSafeHashBase64Url. The session helpers
' query the session with WTSQuerySessionInformation and free the returned buffer in Finally.
Imports Common.Math.MathConstants
Imports System.IO
Imports System.Reflection
Imports System.Security.Cryptography
Imports System.Text.RegularExpressions
Imports System.Windows.Forms

Partial Public Class Non_SQL
    Implements IDisposable

    ''' <summary>
    ''' Both byte-level AES methods use this as the password for key derivation. Changing it stops
    ''' older ciphertext from decrypting, and AES_Decrypt(String) then returns that ciphertext
    ''' unchanged instead of failing.
    ''' </summary>
    Public Const Secure_Pw As String = "ENCRYPTION_PASSWORD_PLACEHOLDER"

    ''' <summary>
    ''' Works in two passes. The first removes parenthesised groups, and the second substitutes each
    ''' abbreviation under six patterns. Matching ignores case, but the replacement text is inserted
    ''' exactly as stored. For example, "Take 1 (one) tablet" loses "(one)" and becomes "Take 1
    ''' tablet" before any abbreviation is applied.
    ''' </summary>
    Public Function Apply_Med_Abbreviation_Wo_Formatting(ByVal Data As String, ByVal Abbreviations As List(Of Abbreviations_Struc)) As String
        Dim Rep_Count As Integer = 0
        Dim Ind As Integer = 0
        Dim Op As Integer = Data.IndexOf("(")
        Dim Cl As Integer = Data.IndexOf(")")
        Dim strt As Integer = -1
        ' Stops once no ")" follows the first "(". In "a) b (c)" the first ")" comes before the
        ' "(", so no group is removed at all.
        Do While Op >= 0 And Cl >= 1 And Cl > Op
            ' Uses the last "(" before the first ")", which removes the innermost group first. "a
            ' (b (c) d) e" loses "(c)" on one pass and the rest of the outer group on the next.
            strt = Op
            For i As Integer = Op To Cl
                If Data.Substring(i, 1) = "(" Then strt = i
            Next

            ' The removed group is replaced by one space so the words on either side stay apart.
            ' The next line narrows the double spaces this creates.
            Data = Data.Substring(0, strt) & " " & Data.Substring(Cl + 1, Data.Length - Cl - 1)
            Data = Data.Replace("  ", " ")
            Op = Data.IndexOf("(")
            Cl = Data.IndexOf(")")
        Loop

        Dim Search As String = ""
        Dim rep As String = ""

        For n As Integer = 0 To Abbreviations.Count - 1
            ' Patterns: 1 is the term between spaces, 2 is a leading space only at the end of the
            ' text, and 3 is a trailing space only at the start. Patterns 4 to 6 are the term
            ' followed by ";", "-" or "/".
            For m As Integer = 1 To 6
                If m = 1 Then
                    Search = " " & Abbreviations(n).Search_Term & " "
                    rep = " " & Abbreviations(n).Abbrev & " "
                ElseIf m = 2 And Not Abbreviations(n).Whole_Word_Only Then
                    Search = " " & Abbreviations(n).Search_Term
                    rep = " " & Abbreviations(n).Abbrev
                ElseIf m = 3 And Not Abbreviations(n).Whole_Word_Only Then
                    Search = Abbreviations(n).Search_Term & " "
                    rep = Abbreviations(n).Abbrev & " "
                ElseIf m = 4 Then
                    Search = Abbreviations(n).Search_Term & ";"
                    rep = Abbreviations(n).Abbrev & ";"
                ElseIf m = 5 Then
                    Search = Abbreviations(n).Search_Term & "-"
                    rep = Abbreviations(n).Abbrev & "-"
                ElseIf m = 6 Then
                    Search = Abbreviations(n).Search_Term & "/"
                    rep = Abbreviations(n).Abbrev & "/"
                End If
                Try
                    Rep_Count = 0
                    ' Each pattern is applied to one abbreviation at most three times.
                    Do While Data.ToLower.IndexOf(Search.ToLower) > -1
                        ' Pattern 2 is only valid at the very end of the text, so it takes the
                        ' last occurrence.
                        Ind = If(m = 2, Data.ToLower.LastIndexOf(Search.ToLower), Data.ToLower.IndexOf(Search.ToLower))
                        ' Index 0 can only match patterns that do not start with a space, unless
                        ' the text itself starts with a space.
                        If Ind = 0 And Abbreviations(n).Not_On_First_Word Then
                            Exit Do
                        End If
                        ' When the position check fails, nothing is replaced but the count still
                        ' rises. The three-pass cap then ends the loop instead of repeating the
                        ' same search forever.
                        If m = 1 Or m >= 4 Or (m = 3 And Ind = 0) Or (m = 2 And Ind = Data.Length - Search.Length) Then
                            Data = Data.Substring(0, Ind) & rep &
                                    Data.Substring(Ind + Search.Length, Data.Length - Search.Length - Ind)
                        End If
                        Rep_Count = Rep_Count + 1
                        ' The cap also ends the loop when rep still contains Search, which would
                        ' otherwise match again every pass.
                        If Rep_Count = 3 Then Exit Do
                    Loop
                Catch ex As Exception
                End Try
            Next

            ' Spaces are collapsed after each abbreviation so the space-delimited patterns of the
            ' next one can match.
            Do While Data.Contains("  ")
                Data = Data.Replace("  ", " ")
            Loop
        Next

        Do While Data.Contains("  ")
            Data = Data.Replace("  ", " ")
        Loop
        ' Capitalises the first character only when the trimmed text is longer than one character.
        ' "tab" becomes "Tab", while "t" stays as it is.
        If Data.Trim.Length > 1 Then Data = Data.Trim.Substring(0, 1).ToUpper & Data.Trim.Substring(1)

        Return Data.Trim
    End Function

    Public Class NameParts
        Public Property FirstName As String = ""
        Public Property LastName As String = ""
        Public Property MiddleInitials As String = ""
        Public Property MiddleNames As String = ""
        Public Property Title As String = ""
        Public Property TitlePosition As String = ""
        Public Property Appellation As String = ""
        Public Property AppellationPosition As String = ""
        Public Property NameSuffix As String = ""
    End Class

    Public Class NameDisplay
        Public Property Value As String = ""
    End Class

    Public Class NameDisplayVariants
        Public Property FirstLast As New NameDisplay
        Public Property LastFirst As New NameDisplay
    End Class

    ''' <summary>
    ''' Holds six display sets: standard, first-initial and last-initial styles, each with and
    ''' without titles. Each set has a first-last and a last-first string.
    ''' </summary>
    Public Class NameVariantsGroup
        Public Property Standard As New NameDisplayVariants
        Public Property StandardWithTitles As New NameDisplayVariants

        Public Property FirstInitial As New NameDisplayVariants
        Public Property FirstInitialWithTitles As New NameDisplayVariants

        Public Property LastInitial As New NameDisplayVariants
        Public Property LastInitialWithTitles As New NameDisplayVariants

        ''' <summary>
        ''' The style selects the set pair and useTitles selects the titled member. Any order other
        ''' than FirstLast returns LastFirst, and an unlisted style returns "".
        ''' </summary>
        Public Function GetVariant(ByVal style As NameStyle, ByVal order As NameOrder, ByVal useTitles As Boolean) As String
            Dim variantSet As NameDisplayVariants

            Select Case style
                Case NameStyle.Standard
                    variantSet = If(useTitles, StandardWithTitles, Standard)
                Case NameStyle.FirstInitial
                    variantSet = If(useTitles, FirstInitialWithTitles, FirstInitial)
                Case NameStyle.LastInitial
                    variantSet = If(useTitles, LastInitialWithTitles, LastInitial)
                Case Else
                    Return ""
            End Select

            Return If(
            order = NameOrder.FirstLast,
            variantSet.FirstLast.Value,
            variantSet.LastFirst.Value
        )
        End Function
    End Class

    Public Class NameVariants
        Public Property OriginalName As String
        Public Property Progressive As New Dictionary(Of ReductionLevel, NameVariantsGroup)

        ''' <summary>
        ''' A reduction level that was never added returns "" rather than throwing.
        ''' </summary>
        Public Function GetProgressiveVariant(ByVal level As ReductionLevel, ByVal style As NameStyle, ByVal order As NameOrder, ByVal useTitles As Boolean) As String
            If Progressive.ContainsKey(level) Then
                Return Progressive(level).GetVariant(style, order, useTitles)
            Else
                Return ""
            End If
        End Function
    End Class


    ''' <summary>
    ''' The plaintext is encoded as UTF-8, and the ciphertext is returned as Base64 text.
    ''' </summary>
    Public Function AES_Encrypt(input As String) As String
        Dim dataToEncrypt As Byte() = Text.Encoding.UTF8.GetBytes(input)
        Return Convert.ToBase64String(AES_Encrypt(dataToEncrypt))
    End Function

    Public Function AES_Encrypt(input As Byte()) As Byte()
        ' The derived bytes are read in order, 32 for the key and then 16 for the IV. AES_Decrypt
        ' must read them in that same order. Password and salt never change, so equal input always
        ' gives equal output.
        Dim df As New System.Security.Cryptography.Rfc2898DeriveBytes(Secure_Pw, Text.Encoding.UTF8.GetBytes("SALT_PLACEHOLDER"))
        Return AES_Encrypt(input, df.GetBytes(32), df.GetBytes(16))
    End Function

    ''' <summary>
    ''' Returns input unchanged when it is not valid Base64 or when decryption fails, so callers can
    ''' pass text that may or may not be encrypted.
    ''' </summary>
    Public Function AES_Decrypt(input As String) As String
        ' Base64 text always has a length that is a multiple of four. Any other length skips
        ' straight to returning input.
        If input.Length Mod 4 <> 0 Then GoTo Incorrect_Length

        If Not Regex.IsMatch(input, "^([A-Za-z0-9+/]{4})*([A-Za-z0-9+/]{3}=|[A-Za-z0-9+/]{2}==)?$") Then GoTo No_Regex_Match
        Try
            Dim dataBytes As Byte() = Convert.FromBase64String(input)
            Dim decryptedBytes As Byte() = AES_Decrypt(dataBytes)
            ' The byte overload hands back the same array object when decryption fails. This
            ' reference check catches that case.
            If decryptedBytes Is dataBytes Then Return input
            Return Text.Encoding.UTF8.GetString(decryptedBytes)
        Catch ex As Exception
        End Try
Incorrect_Length:
No_Regex_Match:
        Return input
    End Function

    Public Function AES_Decrypt(input As Byte()) As Byte()
        Dim df As New System.Security.Cryptography.Rfc2898DeriveBytes(Secure_Pw, Text.Encoding.UTF8.GetBytes("SALT_PLACEHOLDER"))
        Return AES_Decrypt(input, df.GetBytes(32), df.GetBytes(16))
    End Function

    ''' <summary>
    ''' Aes defaults to CBC mode with PKCS7 padding, and a 32-byte key selects AES-256. The cast
    ''' requires Aes.Create to return an AesCryptoServiceProvider.
    ''' </summary>
    Public Function AES_Encrypt(clearData As Byte(), Key As Byte(), IV As Byte()) As Byte()
        Dim encryptedBytes As Byte() = Nothing

        Using ms As New MemoryStream()
            Using aesProvider As AesCryptoServiceProvider = CType(Aes.Create(), AesCryptoServiceProvider)
                aesProvider.Key = Key
                aesProvider.IV = IV

                Using CS = New CryptoStream(ms, aesProvider.CreateEncryptor(), CryptoStreamMode.Write)
                    CS.Write(clearData, 0, clearData.Length)
                    ' Closing the CryptoStream writes the final padded block, so ms.ToArray must
                    ' come after it.
                    CS.Close()
                End Using

                encryptedBytes = ms.ToArray()
            End Using
        End Using

        Return encryptedBytes
    End Function

    ''' <summary>
    ''' Any failure, such as a wrong key, bad padding or a length that is not whole blocks, returns
    ''' the cipherData array itself. AES_Decrypt(String) relies on that reference.
    ''' </summary>
    Public Function AES_Decrypt(cipherData As Byte(), Key As Byte(), IV As Byte()) As Byte()
        Try
            Dim decryptedBytes As Byte() = Nothing

            Using ms As New MemoryStream()
                Using aesProvider As AesCryptoServiceProvider = CType(Aes.Create(), AesCryptoServiceProvider)
                    aesProvider.Key = Key
                    aesProvider.IV = IV

                    Using CS = New CryptoStream(ms, aesProvider.CreateDecryptor(), CryptoStreamMode.Write)
                        CS.Write(cipherData, 0, cipherData.Length)
                        CS.Close()
                    End Using

                    decryptedBytes = ms.ToArray()
                End Using
            End Using

            Return decryptedBytes
        Catch
        End Try

        Return cipherData
    End Function

    ''' <summary>
    ''' On a console session, for example, machine "PC1", user "ann" and session 1 give
    ''' "PC1ann1CUNK" before hashing. Terminal sessions add the protocol and client name instead.
    ''' </summary>
    Public Function GetVirtualWorkstationId() As String
        Dim machine = Environment.MachineName
        Dim userName = Environment.UserName
        Dim sessionId = GetCurrentSessionIdSafely()

        Dim isTerminalSession = SystemInformation.TerminalServerSession
        Dim protocol = If(isTerminalSession, GetProtocol(sessionId), "C")

        ' When SafeGetString returns Nothing, String.Format writes an empty string in its place.
        Dim rawId = String.Format("{0}{1}{2}{3}{4}", machine, userName, sessionId, protocol, If(isTerminalSession, SafeGetString(sessionId, WTS_INFO_CLASS.WTSClientName), "UNK"))

        ' Removing these characters changes the hashed input. Editing this list changes the id of
        ' every workstation.
        For Each badChar As Char In {"\"c, "/"c, ":"c, "*"c, "?"c, """"c, "<"c, ">"c, "|"c, "-"c}
            rawId = rawId.Replace(badChar, "")
        Next

        rawId = rawId.Trim().TrimEnd("."c)
        Return FileSafeHashBase64Url(rawId)
    End Function

    ''' <summary>
    ''' A SHA-256 hash is 32 bytes, which is 44 Base64 characters. After "+", "/" and "=" are
    ''' replaced, the first 32 characters are returned.
    ''' </summary>
    Public Function FileSafeHashBase64Url(input As String) As String
        Using sha As SHA256 = SHA256.Create()
            Dim bytes = Text.Encoding.UTF8.GetBytes(input)
            Dim hash = sha.ComputeHash(bytes)
            Dim base64 = Convert.ToBase64String(hash) _
            .Replace("+", "z").Replace("/", "1").Replace("=", "c")
            If base64.Length < 32 Then Return base64
            Return base64.Substring(0, 32)
        End Using
    End Function

    ''' <summary>
    ''' Falls back to the active console session when the current process's session cannot be read.
    ''' </summary>
    Private Function GetCurrentSessionIdSafely() As Integer
        Try
            Return Process.GetCurrentProcess().SessionId
        Catch
            Return WTSGetActiveConsoleSessionId()
        End Try
    End Function

    ''' <summary>
    ''' Returns Nothing when the query fails or throws. Otherwise it returns the Unicode string with
    ''' nulls and surrounding whitespace trimmed.
    ''' </summary>
    Private Function SafeGetString(ByVal sessionId As Integer, ByVal cls As WTS_INFO_CLASS) As String
        Dim buf As IntPtr = IntPtr.Zero
        Dim len As Integer = 0
        Try
            If Not WTSQuerySessionInformation(WTS_CURRENT_SERVER_HANDLE, sessionId, cls, buf, len) OrElse buf = IntPtr.Zero Then Return Nothing
            Dim s = Runtime.InteropServices.Marshal.PtrToStringUni(buf)
            If s IsNot Nothing Then s = s.Trim(ChrW(0), " "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf)
            Return s
        Catch
            Return Nothing
        Finally
            ' Finally also runs after the early Return Nothing, so the buffer is freed on every
            ' path.
            If buf <> IntPtr.Zero Then WTSFreeMemory(buf)
        End Try
    End Function

    ''' <summary>
    ''' Returns only IPv4 addresses as dotted text. IPv6 yields the literal "IPv6", and any other
    ''' family or failure yields Nothing.
    ''' </summary>
    Private Function GetClientIp(ByVal sessionId As Integer) As String
        Dim buf As IntPtr = IntPtr.Zero
        Dim len As Integer = 0
        Try
            If Not WTSQuerySessionInformation(WTS_CURRENT_SERVER_HANDLE, sessionId,
                                          WTS_INFO_CLASS.WTSClientAddress,
                                          buf, len) OrElse buf = IntPtr.Zero Then
                Return Nothing
            End If

            ' Marshal to WTS_CLIENT_ADDRESS
            Dim raw = Runtime.InteropServices.Marshal.PtrToStructure(buf, GetType(WTS_CLIENT_ADDRESS))
            Dim ad As WTS_CLIENT_ADDRESS = CType(raw, WTS_CLIENT_ADDRESS)

            ' Decode the address
            Select Case ad.AddressFamily
                Case 2 ' AF_INET (IPv4)
                    ' Must be 6 bytes: [0][1] port (ignore), [2..5] IPv4
                    If ad.Address Is Nothing OrElse ad.Address.Length < 6 Then Return Nothing
                    Return String.Format("{0}.{1}.{2}.{3}",
                                         ad.Address(2), ad.Address(3), ad.Address(4), ad.Address(5))
                Case 23 ' AF_INET6 (IPv6)
                    Return "IPv6"
                Case Else
                    Return Nothing
            End Select
        Catch
            Return Nothing
        Finally
            ' Always free
            If buf <> IntPtr.Zero Then WTSFreeMemory(buf)
        End Try
    End Function

    ''' <summary>
    ''' Maps the 16-bit protocol value to "C", "ICA" or "RDP". Any other value becomes "P" followed
    ''' by the number, and a failed query becomes "UNK".
    ''' </summary>
    Private Function GetProtocol(ByVal sessionId As Integer) As String
        Dim buf As IntPtr = IntPtr.Zero, len As Integer = 0
        Try
            If Not WTSQuerySessionInformation(WTS_CURRENT_SERVER_HANDLE, sessionId,
                                          WTS_INFO_CLASS.WTSClientProtocolType,
                                          buf, len) OrElse buf = IntPtr.Zero Then
                Return "UNK"
            End If
            Dim proto = CType(System.Runtime.InteropServices.Marshal.ReadInt16(buf), UShort)
            Select Case proto
                Case 0
                    Return "C"
                Case 1
                    Return "ICA"
                Case 2
                    Return "RDP"
                Case Else
                    Return String.Format("P{0}", proto)
            End Select
        Catch
            Return "UNK"
        Finally
            If buf <> IntPtr.Zero Then WTSFreeMemory(buf)
        End Try
    End Function

    Public Structure SQL_Instance_List
        Implements IComparable
        Public Port As Integer
        Public Ini_File As String
        Public SQL_Exe_File As String
        Public Store_Name As String
        Public SQL_Version As String
        Public Zentaza_Version As String

        ''' <summary>
        ''' Orders instances by Port. The access to obj.port is late bound, so obj must expose a
        ''' Port member at run time.
        ''' </summary>
        Function CompareTo(ByVal obj As Object) As Integer Implements IComparable.CompareTo
            Return Port.CompareTo(obj.port)
        End Function
    End Structure

    Public Structure HL7_Config_Struc
        Implements IDisposable
        Public Use_DB_Desc As Boolean
        Public Drug_Name As Integer
        Public ALL_MEDS As String
        Public Refill_Hold As Boolean
        Public Log_Level As Integer
        Public Log_Size As Integer
        Public HL7_Files_Dir As String
        Public HL7_Processed_Files As String
        Public Fill_List As Boolean
        Public Epic_PRN_TQ1 As Boolean
        Public Frequency_Code_Skip As String
        Public Expired_Retention As Integer
        Public Specialized_Med_As As String
        Public ADT_IP As String
        Public ADT_Port As Integer
        Public RDE_IP As String
        Public RDE_Port As Integer
        Public Facilities As List(Of HL7_Facility_Struc)
        Public Stores As List(Of HL7_Facility_Struc)

        ''' <summary>
        ''' Clears the lists rather than dropping them, so every copy of this value that shares
        ''' those lists sees them empty.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            If Facilities IsNot Nothing Then Me.Facilities.Clear()
            If Stores IsNot Nothing Then Me.Stores.Clear()
        End Sub

        ''' <summary>
        ''' Compares the public fields of val1 and val2 through reflection and never reads Me.
        ''' Facilities and Stores are compared item by item and field by field. Both Nothing counts
        ''' as equal, and only one Nothing counts as different.
        ''' </summary>
        Public Function IsEqual(Of T)(ByVal val1 As T, ByVal val2 As T) As Boolean
            For Each o1 As FieldInfo In val1.GetType.GetFields()
                Dim Var_Struc As New Variance

                Var_Struc.valA = o1.GetValue(val1)
                Var_Struc.valB = o1.GetValue(val2)

                If o1.Name = "Facilities" Or o1.Name = "Stores" Then
                    If Var_Struc.valA Is Nothing OrElse Var_Struc.valB Is Nothing Then
                        If Var_Struc.valA IsNot Var_Struc.valB Then Return False
                        Continue For
                    End If
                    ' Lists of different lengths are unequal before any item is read.
                    If Var_Struc.valB.count <> Var_Struc.valA.count Then
                        Return False
                    End If

                    For j As Object = 0 To Var_Struc.valA.count - 1
                        ' The list indexing is late bound, so each item must convert to
                        ' HL7_Facility_Struc.
                        Dim Facility1 As HL7_Facility_Struc = Var_Struc.valA(j)
                        Dim Facility2 As HL7_Facility_Struc = Var_Struc.valB(j)
                        Dim Inner_Var_Struc As New Variance

                        For Each o2 As FieldInfo In Facility1.GetType.GetFields()
                            Inner_Var_Struc.valA = o2.GetValue(Facility1)
                            Inner_Var_Struc.valB = o2.GetValue(Facility2)

                            If Not Object.Equals(Inner_Var_Struc.valA, Inner_Var_Struc.valB) Then
                                Return False
                            End If
                        Next
                    Next
                Else
                    If Not Object.Equals(Var_Struc.valA, Var_Struc.valB) Then
                        Return False
                    End If
                End If
            Next

            Return True
        End Function
    End Structure

    Public Structure Original_Reprint_List_Struc
        Implements IComparable
        Public TimeStamp As String
        Public Orig_Type As String
        Public Orig_Size As String
        Public Orig_Paper As String
        Public Orig_Config As String
        Public Patient_Name As String
        Public DB_To_Use As String

        Function CompareTo(ByVal obj As Object) As Integer Implements IComparable.CompareTo
            ' The sort key is patient name, then type code, then timestamp. Within one patient,
            ' Type_Standard entries become "1" and sort before Type_PRN entries, which become "2".
            ' Timestamps compare as text, so their format decides the order.
            Return (Patient_Name & Orig_Type.Replace(Type_Standard, "1").Replace(Type_PRN, "2") & TimeStamp).CompareTo(obj.Patient_Name & obj.Orig_Type.Replace(Type_Standard, "1").Replace(Type_PRN, "2") & obj.TimeStamp)
        End Function
    End Structure

    Public Structure Drug_Forms_Struc
        Implements IComparable
        Public Form As String
        Public Desc As String
        Public In_Pack As Boolean
        Public Form_No As Integer

        Function CompareTo(ByVal obj As Object) As Integer Implements IComparable.CompareTo
            ' Upper-casing both sides makes the order ignore case. obj.form resolves to Form
            ' through case-insensitive late binding.
            Return Form.ToUpper.CompareTo(obj.form.ToString.ToUpper)
        End Function
    End Structure

    ''' <summary>
    ''' The list order of these entries is the order in which Apply_Med_Abbreviation_Wo_Formatting
    ''' applies them.
    ''' </summary>
    Public Structure Abbreviations_Struc
        Implements IComparable
        Public Abbrev As String
        Public Search_Term As String
        Public Abbrev_No As Integer
        Public Whole_Word_Only As Boolean
        Public Not_On_First_Word As Boolean

        Function CompareTo(ByVal obj As Object) As Integer Implements IComparable.CompareTo
            ' Sorts by Search_Term alone, and obj.search_Term resolves through case-insensitive
            ' late binding.
            Return Search_Term.CompareTo(obj.search_Term)
        End Function
    End Structure

    Public Structure Facility_Struc
        Implements IComparable
        Public Item_List As List(Of String)
        Public Fac_No As Integer
        Public Facility_ID As String
        Public Facility_name As String
        Public Facility_Adr1 As String
        Public Facility_Adr2 As String
        Public Facility_City As String
        Public Facility_State As String
        Public Facility_Zip As String
        Public Facility_Phone As String
        Public Facility_Intake As String
        Public Facility_Custom_Set As String
        Public Facility_Config As String
        Public Facility_Date_Format As Integer
        Public Facility_GUID As String
        Public Facility_eMAR_Cie As String
        Public Facility_eMAR_2D As Boolean
        Public Facility_eMAR_ACC_Path As String

        Function CompareTo(ByVal obj As Object) As Integer Implements IComparable.CompareTo
            ' Facilities sort by Facility_ID only, so entries with equal IDs keep no fixed order
            ' after a sort.
            Return Facility_ID.CompareTo(obj.Facility_ID)
        End Function
    End Structure

    Partial Public Structure Field_Titles_Struc
        Implements IComparable
        Public Field_Name As String
        Public Show_Name As String
        Public Section As String
        Public Label_Title As String
        Public MAR_MOR_Title As String
        Public POS_Title As String
        Public MDC_MVR_Title As String
        Public RXLIST_Profile_Title As String
        Public SNList_Title As String
        Public Avail As Boolean
    End Structure

End Class
