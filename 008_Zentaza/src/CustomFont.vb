' Builds Font objects from font data embedded as resources. Each font is loaded into its own
' PrivateFontCollection on first use and kept in a module-level field, so later calls reuse it.
' Both GetInstance overloads load every collection first and then pick one. The first overload
' picks by a short alias; the second picks by the loaded family name. When nothing matches, they
' fall back to Arial Narrow or to a system font with the given name.
Imports System.Drawing.Text

Module CustomFont


    ''' <summary>
    ''' Each collection stays Nothing until LoadFont fills it. If loading throws after the
    ''' collection is created, the field stays non-Nothing but holds no families, and it is not
    ''' retried.
    ''' </summary>
    Public _pfc128 As PrivateFontCollection = Nothing '// Barcode 128
    Public _pfc3of9 As PrivateFontCollection = Nothing

    Public _Bf1 As PrivateFontCollection = Nothing
    Public _bf2 As PrivateFontCollection = Nothing
    Public _bf3 As PrivateFontCollection = Nothing
    Public _bf4 As PrivateFontCollection = Nothing
    Public _bf5 As PrivateFontCollection = Nothing


    ''' <summary>
    ''' The alias is trimmed and upper-cased, so " bf2 " selects the second collection. An unknown
    ''' alias falls through to 8pt regular Arial Narrow.
    ''' </summary>
    Public ReadOnly Property GetInstance(ByVal ResourceFile() As Byte, ByVal Font_Alias As String, ByVal Size As Single, ByVal style As FontStyle) As Font
        Get
            ' Loading every collection on each call costs little after the first call, because
            ' LoadFont returns at once for a collection that is not Nothing.
            LoadFont(My.Resources.Font1, _Bf1)
            LoadFont(My.Resources.Font2, _bf2)
            LoadFont(My.Resources.Font3, _bf3)
            LoadFont(My.Resources.Font4, _bf4)
            LoadFont(My.Resources.Font5, _bf5)

            LoadFont(My.Resources.code128, _pfc128)
            LoadFont(My.Resources.FRE3OF9X, _pfc3of9)

            Try
                Select Case Font_Alias.Trim.ToUpper

                    Case "BF1"
                        ' Only an exact Bold request switches to the system Arial Narrow; combined
                        ' styles such as Bold Or Italic still use the embedded family.
                        If style = FontStyle.Bold Then
                            Return New Font("Arial Narrow", Size, FontStyle.Bold)
                        Else
                            Return New Font(_Bf1.Families(0), Size, style)
                        End If

                    Case "BF2"
                        Return New Font(_bf2.Families(0), Size, style)

                    Case "BF3"
                        Return New Font(_bf3.Families(0), Size, style)

                    Case "BF4"
                        Return New Font(_bf4.Families(0), Size, style)

                    Case "BF5"
                        Return New Font(_bf5.Families(0), Size, style)

                    Case "128"
                        Return New Font(_pfc128.Families(0), Size, style)

                    Case "3OF9"
                        Return New Font(_pfc3of9.Families(0), Size, style)


                End Select

            Catch ex As Exception
                ' Any failure while building the font, such as a collection with no families,
                ' gives the same 8pt fallback as an unmatched alias.
                Return New Font("Arial Narrow", 8, FontStyle.Regular)
            End Try

            Return New Font("Arial Narrow", 8, FontStyle.Regular)
        End Get
    End Property

    ''' <summary>
    ''' Matches the requested name against each collection's first family name rather than an alias.
    ''' Select Case takes the first arm that matches, so the earlier font wins if two embedded fonts
    ''' share a name.
    ''' </summary>
    Public ReadOnly Property [GetInstance]( _
     ByVal Font_Name As String, _
     ByVal Size As Single, _
     ByVal [style] As FontStyle) As Font
        Get
            LoadFont(My.Resources.Font1, _Bf1)
            LoadFont(My.Resources.Font2, _bf2)
            LoadFont(My.Resources.Font3, _bf3)
            LoadFont(My.Resources.Font4, _bf4)
            LoadFont(My.Resources.Font5, _bf5)
            LoadFont(My.Resources.code128, _pfc128)
            LoadFont(My.Resources.FRE3OF9X, _pfc3of9)

            ' There is no Try here, so an empty collection makes a Case expression throw to the
            ' caller.
            Select Case Font_Name.Trim.ToUpper

                Case _Bf1.Families(0).Name.Trim.ToUpper
                    If style = FontStyle.Bold Then
                        Return New Font("Arial Narrow", Size, FontStyle.Bold)
                    Else
                        Return New Font(_Bf1.Families(0), Size, style)
                    End If

                Case _bf2.Families(0).Name.Trim.ToUpper
                    Return New Font(_bf2.Families(0), Size, [style])


                Case _bf3.Families(0).Name.Trim.ToUpper
                    Return New Font(_bf3.Families(0), Size, [style])

                Case _bf4.Families(0).Name.Trim.ToUpper
                    Return New Font(_bf4.Families(0), Size, [style])

                Case _bf5.Families(0).Name.Trim.ToUpper
                    Return New Font(_bf5.Families(0), Size, [style])


                Case _pfc128.Families(0).Name.Trim.ToUpper
                    Return New Font(_pfc128.Families(0), Size, [style])

                ' The 3-of-9 font is matched by this fixed text, not by its family name.
                Case "3_OF_9"
                    Return New Font(_pfc3of9.Families(0), Size, [style])

                Case Else
                    ' Any other name is passed to the Font constructor as a system family name.
                    Return New Font(Font_Name, Size, [style])
            End Select

        End Get

    End Property

    ''' <summary>
    ''' Collection is ByRef so that the newly created collection is stored back into the caller's
    ''' module field.
    ''' </summary>
    Private Sub LoadFont(ByVal FontSource As Byte(), ByRef Collection As PrivateFontCollection)

        ' Every exception is swallowed here; callers see the failure only later, as a collection
        ' with no families.
        Try
            If Collection Is Nothing Then

                Collection = New PrivateFontCollection()

                Dim imgDataPtr As IntPtr
                ' AddMemoryFont takes a pointer, so the bytes are copied into unmanaged memory,
                ' which is freed right after the font is added.
                imgDataPtr = System.Runtime.InteropServices.Marshal.AllocCoTaskMem(FontSource.Length)
                System.Runtime.InteropServices.Marshal.Copy(FontSource, 0, imgDataPtr, FontSource.Length)

                Collection.AddMemoryFont(imgDataPtr, FontSource.Length)

                System.Runtime.InteropServices.Marshal.FreeCoTaskMem(imgDataPtr)

            End If

        Catch ex As Exception

        End Try

    End Sub


End Module
