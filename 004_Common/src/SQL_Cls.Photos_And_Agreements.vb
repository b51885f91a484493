' Stores pill photos and links them to NDC records, clears those links, and saves patient photos,
' grouping and extra data, license keys and agreement acceptance, all as members of SQL_Cls. Each
' method creates its own connector, opens it with OpenConnection2, runs SQL built from strings,
' reports failures through Send_Error, and closes and disposes the connector before returning. The
' pill photo methods treat every NDC that shares its first nine characters as one family, so a
' photo is linked to or unlinked from the whole family at once. The agreement methods pick their
' table row by the version that Get_Agreement_Version reads from agreement file names in DataDir.
Imports System.IO

Partial Public Class SQL_Cls
    Implements IDisposable

    ''' <summary>
    ''' Returns the photo ID the image was stored under, or -1 on bad input or a failure in the main
    ''' block. An NDC that already has a nonzero PHOTO_ID keeps it; otherwise a new ID is allocated.
    ''' The image is written to Pill_Photo_DataBase, every family NDC is pointed at the ID, and the
    ''' image is then also inserted into Manual_Photo_DataBase.
    ''' </summary>
    Function Save_Pill_Photo(ByVal NDC As String, Img_Str As String) As Integer
        '-------------------------------------------------------------------------------------
        '   Purpose:    save pill image in database.
        '   Inputs:     NDC number
        '               string of image | image number
        '-------------------------------------------------------------------------------------
        Dim Commande As String
        ' Holds the UPDATE statements built while the reader is open, so they can run after it
        ' closes.
        Dim Responses As New List(Of String)
        Dim NewPhotoID As Integer
        Dim i As Integer

        ' A Nothing NDC returns -1 before any connection is made.
        If NDC Is Nothing Then
            Return -1
        End If

        ' At least nine non-blank characters are needed, because the family search later takes
        ' NDC.Substring(0, 9).
        If NDC.Trim.Length < 9 Then
            Return -1
        End If

        Dim PillCn As New SQL_Connectors(1)
        Dim DrugCn As New SQL_Connectors(1)
        ' Both databases must open for the photo to be saved. Because And is not short-circuiting,
        ' both opens are attempted even when the first fails.
        If OpenConnection2(PillCn.Conn, Pill_Photo_DataBase, True, True) And
           OpenConnection2(DrugCn.Conn, Drug_DataBase, True, True) Then

            Try
                ' COALESCE turns a NULL PHOTO_ID into -1. When no NDC row matches, ExecuteScalar
                ' returns Nothing and CType gives 0, so the next test treats both cases as having
                ' no photo yet.
                DrugCn.Cmd.CommandText = "SELECT COALESCE(PHOTO_ID,-1) FROM NDC WHERE NDC_NO = '" & NDC.Replace("'", "''") & "'"
                NewPhotoID = CType(DrugCn.Cmd.ExecuteScalar, Integer)

                If NewPhotoID = -1 Or NewPhotoID = 0 Then
                    DrugCn.Cmd.CommandText = "SELECT MAX(PHOTO_ID) FROM NDC"
                    ' A new ID is one above the current maximum but never below 5000000. For
                    ' example, a maximum of 4200 gives 4201, which is raised to 5000000, while a
                    ' maximum of 5000123 gives 5000124.
                    NewPhotoID = CType(DrugCn.Cmd.ExecuteScalar + 1, Integer)
                    If NewPhotoID < 5000000 Then NewPhotoID = 5000000
                End If
                '------------------------------------------------------------------------
                '       Re-write photo in local file
                '------------------------------------------------------------------------
                PillCn.Trx = PillCn.Conn.BeginTransaction
                ' The command has to be enlisted in the transaction before it runs any statement
                ' on that connection.
                PillCn.Cmd.Transaction = PillCn.Trx
                ' Deleting before inserting leaves one photo row for the ID when this is a reused
                ' ID. The delete and the insert commit together.
                PillCn.Cmd.CommandText = "DELETE FROM PILL_PHOTOS WHERE PHOTO_ID = " & NewPhotoID.ToString
                PillCn.Cmd.ExecuteNonQuery()

                PillCn.Cmd.CommandText = "INSERT INTO PILL_PHOTOS (PHOTO_ID, PHOTO, LAST_UPDT) VALUES " &
                                        "('" & NewPhotoID.ToString & "','" & Img_Str.Replace("'", "''") & "','" & Format(Now(), "yyyy-MM-dd HH:mm:ss") & "')"
                PillCn.Cmd.ExecuteNonQuery()
                PillCn.Trx.Commit()

                '------------------------------------------------------------------------
                '       Find every NDC with same initial 9 digits
                '------------------------------------------------------------------------
                DrugCn.Cmd.CommandText = "SELECT MANUAL_STATUS, NDC_NO, PHOTO_ID FROM NDC WHERE NDC_NO LIKE '" & NDC.Substring(0, 9).Replace("'", "''") & "%'"

                ' The reader returns every NDC whose number begins with the same nine characters,
                ' including the NDC that was passed in.
                DrugCn.Rdr = DrugCn.Cmd.ExecuteReader
                ' Statements are only collected here. They run after Rdr.Close, because the same
                ' command and connection are busy while the reader is open.
                While DrugCn.Rdr.Read
                    Commande = "UPDATE NDC SET LAST_UPDT = '" & Format(Now(), "yyyy-MM-dd HH:mm:ss") & "', MANUAL_STATUS = '"
                    ' Adds the P flag once. For example, status "AB" becomes "ABP", "APB" stays
                    ' "APB", and an empty status becomes "P".
                    If Not DrugCn.Rdr.Item(0).ToString.Contains("P") Then
                        Commande = Commande & DrugCn.Rdr.Item(0).ToString & "P',"
                    Else
                        Commande = Commande & DrugCn.Rdr.Item(0).ToString & "',"
                    End If
                    ' The WHERE clause uses the NDC_NO read from each row, so every family member
                    ' gets the same PHOTO_ID.
                    Commande = Commande &
                            " PHOTO_ID = " & NewPhotoID.ToString & " WHERE NDC_NO = '" & DrugCn.Rdr.Item(1).ToString & "'"

                    Responses.Add(Commande)
                End While
                DrugCn.Rdr.Close()

                ' All family updates run in one transaction and are committed together after the
                ' loop.
                DrugCn.Trx = DrugCn.Conn.BeginTransaction
                DrugCn.Cmd.Transaction = DrugCn.Trx

                For i = 0 To Responses.Count - 1
                    DrugCn.Cmd.CommandText = Responses(i)
                    DrugCn.Cmd.ExecuteNonQuery()
                Next

                DrugCn.Trx.Commit()

            Catch ex As Exception
                Send_Error(System.Reflection.MethodBase.GetCurrentMethod.Name, PillCn.Cmd.CommandText, ex.Message)
                ' Any exception in the block makes the method return -1, including one raised
                ' after the photo row was already committed.
                NewPhotoID = -1
            End Try

            PillCn.Conn.Close()
            DrugCn.Conn.Close()

        End If

        ' PillCn.Conn is reopened on Manual_Photo_DataBase and receives the same image and ID.
        ' This insert has no prior delete and no transaction. Its errors are logged but do not
        ' change the returned ID.
        If OpenConnection2(PillCn.Conn, Manual_Photo_DataBase, True, True) Then
            PillCn.Cmd.CommandText = "INSERT INTO PILL_PHOTOS (PHOTO_ID, PHOTO, LAST_UPDT) VALUES " &
                        "('" & NewPhotoID.ToString & "','" & Img_Str.Replace("'", "''") & "','" & Format(Now(), "yyyy-MM-dd HH:mm:ss") & "')"
            Try
                PillCn.Cmd.ExecuteNonQuery()

            Catch ex As Exception
                Send_Error(System.Reflection.MethodBase.GetCurrentMethod.Name, PillCn.Cmd.CommandText, ex.Message)
            End Try
            PillCn.Conn.Close()
        End If
        PillCn.Dispose()
        DrugCn.Dispose()

        Return NewPhotoID
    End Function
    ''' <summary>
    ''' For every NDC in the nine-character family, removes the P flag and sets PHOTO_ID to 0. The
    ''' photo rows themselves are left in place. Returns False only when the trimmed NDC is shorter
    ''' than nine characters. In every other case, including a failed connection or update, it
    ''' returns True.
    ''' </summary>
    Function Clear_Pill_Photo(ByVal NDC As String) As Boolean
        '-------------------------------------------------------------------------------------
        '   Purpose:    Clears pill photo number.
        '               Clears pill photo in NDC
        '   Inputs:     Complete NDC number
        '-------------------------------------------------------------------------------------

        Dim Commande As String
        Dim Responses As New List(Of String)
        Dim i As Integer

        NDC = NDC.Trim
        ' The trimmed value is checked because the family prefix is taken from it with
        ' Substring(0, 9).
        If NDC.Length < 9 Then Return False

        Dim DrugCn As New SQL_Cls.SQL_Connectors(1)
        If OpenConnection2(DrugCn.Conn, Drug_DataBase, True, True) Then

            '---------------------------------------------------------------------------
            '       Get all NDC with the same prefix
            '---------------------------------------------------------------------------
            Try
                DrugCn.Cmd.CommandText = "SELECT MANUAL_STATUS, NDC_NO, PHOTO_ID FROM NDC WHERE NDC_NO LIKE '" & NDC.Substring(0, 9).Replace("'", "''") & "%'"
                DrugCn.Rdr = DrugCn.Cmd.ExecuteReader

                While DrugCn.Rdr.Read

                    ' Every P is removed, not only a trailing one. For example, "APB" becomes
                    ' "AB".
                    Commande = "UPDATE NDC SET MANUAL_STATUS = '" & DrugCn.Rdr.Item(0).ToString.Replace("P", "") & "',"
                    Commande = Commande &
                            " PHOTO_ID = 0 WHERE NDC_NO = '" & DrugCn.Rdr.Item(1).ToString & "'"
                    If Not IsDBNull(DrugCn.Rdr.Item(2)) Then i = CType(DrugCn.Rdr.Item(2), Integer)
                    Responses.Add(Commande)

                End While
                ' The reader is closed before the updates run, because the command and connection
                ' are shared.
                If Not DrugCn.Rdr Is Nothing Then DrugCn.Rdr.Close()

                '-----------------------------------------------------------------------
                '       Update Data
                '-----------------------------------------------------------------------

                DrugCn.Trx = DrugCn.Conn.BeginTransaction
                ' The updates are collected first and then applied in one transaction, so the
                ' whole family is committed together.
                DrugCn.Cmd.Transaction = DrugCn.Trx

                For i = 0 To Responses.Count - 1
                    DrugCn.Cmd.CommandText = Responses(i)
                    DrugCn.Cmd.ExecuteNonQuery()
                Next

                DrugCn.Trx.Commit()

            Catch ex As Exception
                Send_Error(System.Reflection.MethodBase.GetCurrentMethod.Name, DrugCn.Cmd.CommandText, ex.Message)
            End Try
            DrugCn.Conn.Close()
        End If
        DrugCn.Dispose()


        Return True
    End Function
    ''' <summary>
    ''' Replaces the photo stored for a patient ID. The old row is deleted and committed first, then
    ''' the new image is inserted. Passing the literal string "NOTHING" only removes the photo.
    ''' Returns False when the connection, the delete or the insert fails.
    ''' </summary>
    Function Save_Patient_Photo(ByVal Img As String, ByVal IDNO As Integer) As Boolean
        '-------------------------------------------------------------------------------------
        '   Purpose:    save patient image in database.
        '               patient image is linked to the patient ID
        '   Inputs:     string of the image and patient ID
        '-------------------------------------------------------------------------------------
        Dim Cn As New SQL_Connectors(1)
        Dim Success As Boolean = True

        If OpenConnection2(Cn.Conn, Manual_Interface_DataBase, True, True) Then

            Cn.Trx = Cn.Conn.BeginTransaction
            Cn.Cmd.Transaction = Cn.Trx

            ' The delete runs even when no photo exists yet. In that case it affects no rows, and
            ' the insert that follows creates the first row.
            Cn.Cmd.CommandText = "DELETE FROM PATIENT_PHOTOS WHERE IDNO = " & IDNO.ToString
            Try
                Cn.Cmd.ExecuteNonQuery()
                Cn.Trx.Commit()
            Catch ex As Exception
                Send_Error(System.Reflection.MethodBase.GetCurrentMethod.Name, Cn.Cmd.CommandText, ex.Message)
                Success = False
                ' After a failed delete, the jump skips the insert and goes straight to closing
                ' the connection.
                GoTo Trt
            End Try


            ' "NOTHING" is compared as text, so a Nothing reference for Img is not the same case
            ' as this string.
            If Img <> "NOTHING" Then
                Try
                    Cn.Cmd.CommandText = "INSERT INTO PATIENT_PHOTOS (IDNO, PHOTO) VALUES (" & IDNO.ToString & ",'" & Img.Replace("'", "''") & "')"
                    Cn.Cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Send_Error(System.Reflection.MethodBase.GetCurrentMethod.Name, Cn.Cmd.CommandText, ex.Message)
                    Success = False
                End Try
            End If

Trt:
            Cn.Conn.Close()
        Else
            Success = False
        End If
        Cn.Dispose()
        Return Success
    End Function

    ''' <summary>
    ''' Adds one MED_GROUPING row for the patient. It only inserts and does not remove earlier rows
    ''' for that IDNO; Delete_Patient_Grouping removes them. Errors are logged and not returned.
    ''' </summary>
    Sub Save_Patient_Grouping(ByVal IDNO As Integer, ByVal SPC As String, ByVal Int_Time As String, ByVal LasT_Tstmp As String, ByVal Config As String)
        Dim Cn As New SQL_Connectors(1)

        If OpenConnection2(Cn.Conn, Manual_Interface_DataBase, True, True) Then
            Try
                Cn.Trx = Cn.Conn.BeginTransaction
                Cn.Cmd.Transaction = Cn.Trx
                Cn.Cmd.CommandText = "INSERT INTO MED_GROUPING (IDNO, SPC_PROCESS, INTAKE_TIMES, LAST_TSTMP, CONFIG) VALUES ( "
                Cn.Cmd.CommandText &= IDNO.ToString & ",'" & SPC.Replace("'", "''") & "','"
                Cn.Cmd.CommandText &= Int_Time.Replace("'", "''") & "','"
                Cn.Cmd.CommandText &= LasT_Tstmp.Replace("'", "''") & "','"
                Cn.Cmd.CommandText &= Config.Replace("'", "''") & "')"
                Cn.Cmd.ExecuteNonQuery()
                Cn.Trx.Commit()
            Catch ex As Exception
                Send_Error(System.Reflection.MethodBase.GetCurrentMethod.Name, Cn.Cmd.CommandText, ex.Message)
                ' On failure, the jump lands past Conn.Close, so only Dispose runs afterwards.
                GoTo Trt
            End Try

            Cn.Conn.Close()
        End If
Trt:
        Cn.Dispose()
    End Sub
    ''' <summary>
    ''' Removes every MED_GROUPING row for the IDNO inside a transaction. Errors are logged only.
    ''' </summary>
    Sub Delete_Patient_Grouping(ByVal IDNO As Integer)
        Dim Cn As New SQL_Connectors(1)

        If OpenConnection2(Cn.Conn, Manual_Interface_DataBase, True, True) Then
            Try
                Cn.Trx = Cn.Conn.BeginTransaction
                Cn.Cmd.Transaction = Cn.Trx
                Cn.Cmd.CommandText = " DELETE FROM MED_GROUPING "
                Cn.Cmd.CommandText &= " WHERE IDNO = " & IDNO.ToString
                Cn.Cmd.ExecuteNonQuery()
                Cn.Trx.Commit()
            Catch ex As Exception
                Send_Error(System.Reflection.MethodBase.GetCurrentMethod.Name, Cn.Cmd.CommandText, ex.Message)
                GoTo Trt
            End Try

            Cn.Conn.Close()
        End If
Trt:
        Cn.Dispose()
    End Sub

    ''' <summary>
    ''' Replaces the PATIENT_EXTRA row for a patient. The delete and the insert share one
    ''' transaction, and it is committed only after the insert succeeds.
    ''' </summary>
    Sub Save_Patient_Extra(ByVal idno As Integer, ByVal Extra_Info As String)
        Dim Cn As New SQL_Connectors(1)

        If OpenConnection2(Cn.Conn, Manual_Interface_DataBase, True, True) Then

            Try
                Cn.Trx = Cn.Conn.BeginTransaction
                Cn.Cmd.Transaction = Cn.Trx
                Cn.Cmd.CommandText = " DELETE FROM PATIENT_EXTRA "
                Cn.Cmd.CommandText &= " WHERE IDNO = " & idno.ToString
                Cn.Cmd.ExecuteNonQuery()
            Catch ex As Exception
                Send_Error(System.Reflection.MethodBase.GetCurrentMethod.Name, Cn.Cmd.CommandText, ex.Message)
                ' A failed delete skips the insert, so the transaction is never committed.
                GoTo Trt
            End Try

            Try
                Cn.Cmd.CommandText = "INSERT INTO PATIENT_EXTRA (IDNO, S_SHEET) VALUES ( "
                Cn.Cmd.CommandText &= idno.ToString & ",'" & Extra_Info.Replace("'", "''") & "')"
                Cn.Cmd.ExecuteNonQuery()
                ' The commit is reached only when both statements succeeded, so the delete and the
                ' insert take effect together.
                Cn.Trx.Commit()
            Catch ex As Exception
                Send_Error(System.Reflection.MethodBase.GetCurrentMethod.Name, Cn.Cmd.CommandText, ex.Message)
                GoTo Trt
            End Try

            Cn.Conn.Close()
        End If
Trt:
        Cn.Dispose()
    End Sub

    ''' <summary>
    ''' Writes the key for its workstation to the LICENSE table, updating the existing row or
    ''' inserting one. It may also regenerate the pharmacy ID and record a static workstation ID.
    ''' Returns False when the update or the insert throws; a failed connection returns True.
    ''' </summary>
    Function Save_Key(ByVal key As Non_SQL.Zentaza_Key, ByVal Last_Reset As Date) As Boolean
        Dim Cn As New SQL_Connectors(1)
        Dim rc As Integer
        Dim Success As Boolean = True

        If OpenConnection2(Cn.Conn, Stats_DataBase, True, True) Then
            ' An "I" in Fonctions is followed by an eight-character yyyyMMdd date. When that date
            ' is today and the last reset was before today, a new pharmacy ID is generated, so at
            ' most one reset happens per day for a given Last_Reset.
            If key.Fonctions.Contains("I") Then
                Try
                    Dim Key_Reset As Integer = key.Fonctions.IndexOf("I")
                    ' Too few characters after the I, or an unparsable date, throws. The empty
                    ' Catch ignores it, and the license is still saved.
                    If Date.ParseExact(key.Fonctions.Substring(Key_Reset + 1, 8), "yyyyMMdd", Nothing).Date = Today.Date And
                        Last_Reset.Date < Today.Date Then
                        Generate_Pharm_ID()
                    End If
                Catch ex As Exception

                End Try
            End If

            ' The row is matched on the workstation. ACQ_DATE is set to the current time on every
            ' save.
            Cn.Cmd.CommandText = "UPDATE LICENSE SET LICENSE = '" & key.Key.Replace("'", "''") & "',"
            Cn.Cmd.CommandText &=
                " ACQ_DATE = '" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "' WHERE WS_ID = '" & key.WorkStation.Replace("'", "''") & "'"
            Try
                rc = Cn.Cmd.ExecuteNonQuery
            Catch ex As Exception
                Send_Error(System.Reflection.MethodBase.GetCurrentMethod.Name, Cn.Cmd.CommandText, ex.Message)
                Success = False
            End Try

            ' rc stays 0 when the UPDATE matched no row, and also when it threw. In both cases an
            ' insert with LOCAL_USAGE 0 is attempted.
            If rc = 0 Then
                Cn.Cmd.CommandText = "INSERT INTO LICENSE (WS_ID, LICENSE, LOCAL_USAGE, ACQ_DATE) VALUES " &
                "('" & key.WorkStation.Replace("'", "''") & "','" & key.Key.Replace("'", "''") & "',0,'" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "')"
                Try
                    rc = Cn.Cmd.ExecuteNonQuery
                Catch ex As Exception
                    Send_Error(System.Reflection.MethodBase.GetCurrentMethod.Name, Cn.Cmd.CommandText, ex.Message)
                    Success = False
                End Try
            End If

            ' An "S" in Fonctions also stores the workstation as the local STATIC WS_ID
            ' configuration element.
            If key.Fonctions.Contains("S") Then Save_Local_Config_Element("STATIC WS_ID", key.WorkStation, 0, "Y", "", True)

            Cn.Conn.Close()
        End If

        Cn.Dispose()
        Return Success
    End Function

    ''' <summary>
    ''' Marks the EULA row for the current file version as accepted and resets FREE_TIME to 0. It
    ''' only updates: when no row exists for that version, nothing changes and True is still
    ''' returned.
    ''' </summary>
    Function Save_EULA(ByVal User As String, ByVal Signature As String, ByVal Sign_Time As String) As Boolean

        Dim Cn As New SQL_Connectors(1)
        Dim Success As Boolean = True
        If OpenConnection2(Cn.Conn, Stats_DataBase, True, True) Then
            ' The version comes from agreement file names in DataDir, so the row chosen depends on
            ' which files are present.
            Dim version As String = Get_Agreement_Version("EULA", "V")
            Cn.Cmd.CommandText = "UPDATE EULA SET ACCEPTED = 'Y',"
            Cn.Cmd.CommandText &= " ACCEP_BY = '" & Signature.Replace("'", "''") & "',"
            Cn.Cmd.CommandText &= " ACCEP_TIME = '" & Sign_Time.Replace("'", "''") & "',"
            Cn.Cmd.CommandText &= " ACCEP_WSNAME = '" & User.Replace("'", "''") & "',"
            Cn.Cmd.CommandText &= " FREE_TIME = 0"
            Cn.Cmd.CommandText &= " WHERE VERSION = '" & version & "'"
            Try
                Cn.Cmd.ExecuteNonQuery()
            Catch ex As Exception
                Send_Error(System.Reflection.MethodBase.GetCurrentMethod.Name, Cn.Cmd.CommandText, ex.Message)
                Success = False
            End Try

            Cn.Conn.Close()
        End If
        Cn.Dispose()
        Return Success
    End Function

    ''' <summary>
    ''' Records BAA acceptance for the current version. ACCEP_BY holds the first and last name
    ''' joined by a space. When the update matches no row, a new accepted row is inserted with the
    ''' same values.
    ''' </summary>
    Function Save_BAA(ByVal User As String, ByVal FirstName As String, ByVal LastName As String, ByVal eMail As String, ByVal Sign_Time As String) As Boolean

        Dim Cn As New SQL_Connectors(1)
        Dim Success As Boolean = True
        If OpenConnection2(Cn.Conn, Stats_DataBase, True, True) Then

            Dim version As String = Get_Agreement_Version("BAA", "V")
            Cn.Cmd.CommandText = "UPDATE BAA SET ACCEPTED = 'Y',"
            Cn.Cmd.CommandText &= " ACCEP_BY = '" & FirstName.Replace("'", "''") & " " & LastName.Replace("'", "''") & "',"
            Cn.Cmd.CommandText &= " ACCEP_TIME = '" & Sign_Time.Replace("'", "''") & "',"
            Cn.Cmd.CommandText &= " ACCEP_WSNAME = '" & User.Replace("'", "''") & "',"
            Cn.Cmd.CommandText &= " ACCEP_FIRSTNAME = '" & FirstName.Replace("'", "''") & "',"
            Cn.Cmd.CommandText &= " ACCEP_LASTNAME = '" & LastName.Replace("'", "''") & "',"
            Cn.Cmd.CommandText &= " ACCEP_eMAIL = '" & eMail.Replace("'", "''") & "',"
            Cn.Cmd.CommandText &= " FREE_TIME = 0"
            Cn.Cmd.CommandText &= " WHERE VERSION = '" & version & "'"
            Try
                ' ExecuteNonQuery returns the number of rows affected, so 0 means no row exists
                ' yet for this version.
                If Cn.Cmd.ExecuteNonQuery() = 0 Then
                    Cn.Cmd.CommandText = "INSERT INTO BAA (ACCEPTED, ACCEP_BY, ACCEP_TIME, ACCEP_WSNAME, ACCEP_FIRSTNAME, ACCEP_LASTNAME, ACCEP_EMAIL, FREE_TIME, VERSION) VALUES ("
                    Cn.Cmd.CommandText &= "'Y',"
                    Cn.Cmd.CommandText &= "'" & FirstName.Replace("'", "''") & " " & LastName.Replace("'", "''") & "',"
                    Cn.Cmd.CommandText &= "'" & Sign_Time.Replace("'", "''") & "',"
                    Cn.Cmd.CommandText &= "'" & User.Replace("'", "''") & "',"
                    Cn.Cmd.CommandText &= "'" & FirstName.Replace("'", "''") & "',"
                    Cn.Cmd.CommandText &= "'" & LastName.Replace("'", "''") & "',"
                    Cn.Cmd.CommandText &= "'" & eMail.Replace("'", "''") & "',"
                    Cn.Cmd.CommandText &= "0,"
                    Cn.Cmd.CommandText &= "'" & version & "')"
                    Cn.Cmd.ExecuteNonQuery()
                End If

            Catch ex As Exception
                Send_Error(System.Reflection.MethodBase.GetCurrentMethod.Name, Cn.Cmd.CommandText, ex.Message)
                Success = False
            End Try
            Cn.Conn.Close()
        End If
        Cn.Dispose()
        Return Success
    End Function

    ''' <summary>
    ''' Finds the agreement file whose upper-cased path sorts highest among the matches in DataDir.
    ''' With What = "V" it returns that file's version, defaulting to "V1". Otherwise it returns the
    ''' file's path, optionally with a name prefix and a replaced extension.
    ''' </summary>
    Function Get_Agreement_Version(ByVal Agreement As String, What As String, Optional ByVal File_Prefix As String = "",
                               Optional Extension As String = "") As String
        '-------------------------------------------------------------------------------------
        '   Purpose:    get latest Agrement version stored in local directory
        '   Inputs:     agreement name, "V" for the version, optional file prefix and extension.
        '
        '   Outputs:    Agreement Version or agreement file name
        '   Validateions:   None
        '-------------------------------------------------------------------------------------
        Dim File As String
        Dim Mx_File As String
        Dim Files As System.Collections.ObjectModel.ReadOnlyCollection(Of String)
        Dim inf As FileInfo
        Dim Agreement_Version As String = "V1"
        Dim i As Integer

        File = ""
        Mx_File = ""
        ' Only the top level of DataDir is searched. For example, Agreement "BAA" matches names
        ' such as "BAA Agreement - V2.rtf".
        Files = My.Computer.FileSystem.GetFiles(DataDir, FileIO.SearchOption.SearchTopLevelOnly, Agreement & " Agreement* - *.rtf")
        For i = 0 To Files.Count - 1
            ' Ordering uses string comparison of the upper-cased paths, and Mx_File keeps the path
            ' as found. For example, "... - V3.RTF" sorts above "... - V2.RTF".
            If Files(i).ToString.Trim.ToUpper > File Then
                File = Files(i).ToString.Trim.ToUpper
                Mx_File = Files(i).ToString.Trim
            End If
        Next

        ' The version is the two characters just before ".RTF". For example, "EULA AGREEMENT -
        ' V3.RTF" has length L, and Substring(L - 6, 2) gives "V3".
        If File.Trim.Length > 0 Then Agreement_Version = File.Substring(File.Length - 6, 2)
        ' Anything not starting with V falls back to "V1". For example, "... - V12.RTF" yields
        ' "12", which becomes "V1".
        If Not Agreement_Version.StartsWith("V") Then Agreement_Version = "V1"

        If What = "V" Then
            Return Agreement_Version
        End If

        ' File information is read only when the path has to be rewritten.
        If File_Prefix <> "" Or Extension <> "" Then
            inf = My.Computer.FileSystem.GetFileInfo(Mx_File)
        End If

        If File_Prefix <> "" Then
            ' For example prefix "X_" turns "C:\DATA\EULA AGREEMENT - V3.RTF" into "C:\DATA\X_EULA
            ' AGREEMENT - V3.RTF". The path keeps the file's own case.
            Mx_File = inf.DirectoryName & "\" & File_Prefix & inf.Name
        End If
        ' Every occurrence of the file's own extension in the path is replaced. For example,
        ' Extension ".pdf" turns "EULA Agreement - V3.rtf" into "EULA Agreement - V3.pdf".
        If Extension <> "" Then Mx_File = Mx_File.Replace(inf.Extension, Extension)

        Return Mx_File
    End Function
    ''' <summary>
    ''' Stores Delta as FREE_TIME for the current EULA version, inserting an unaccepted row when
    ''' none exists. When EULA is False, the connection is opened and closed without any statement,
    ''' and True is returned.
    ''' </summary>
    Function Set_Agreement_Free_Time(ByVal Delta As Integer, ByVal EULA As Boolean) As Boolean
        '-------------------------------------------------------------------------------------
        '   Purpose:    Set average time it takes to read the agreements so we don't follow 
        '                   user input.
        '   Inputs:     Delta to seconds, EULA indicator
        '   Outputs:    True/False
        '   Validations:    None
        '-------------------------------------------------------------------------------------
        Dim Cn As New SQL_Connectors(1)
        Dim Success As Boolean = True
        Dim version As String = ""

        If OpenConnection2(Cn.Conn, Stats_DataBase, True, True) Then
            If EULA Then
                version = Get_Agreement_Version("EULA", "V")
                Cn.Cmd.CommandText = "Select COUNT(*) FROM EULA WHERE VERSION = '" & version & "'"
                ' Creates an unaccepted ('N') row for the current version when none exists, so the
                ' later Save_EULA update has a row to match. Errors of the COUNT query still reach
                ' the caller, after the connection is closed.
                Dim Cnt As Integer
                Try
                    Cnt = CInt(Cn.Cmd.ExecuteScalar)
                Catch
                    Cn.Conn.Close()
                    Cn.Dispose()
                    Throw
                End Try
                ' A count of 0 inserts a row whose ACCEP_TIME is the current time in the
                ' Std_Date_Tmst format. Otherwise every row of that version gets the new
                ' FREE_TIME.
                If Cnt = 0 Then
                    Cn.Cmd.CommandText = "INSERT INTO EULA (ACCEPTED, ACCEP_BY, ACCEP_TIME, ACCEP_WSNAME, FREE_TIME, VERSION) "
                    Cn.Cmd.CommandText &= " VALUES ('N','','" & Format(Now, Std_Date_Tmst) & "',''," & Delta.ToString & ",'" & version & "')"
                Else
                    Cn.Cmd.CommandText = "UPDATE EULA SET FREE_TIME = " & Delta.ToString
                    Cn.Cmd.CommandText &= " WHERE VERSION = '" & version & "'"
                End If
                Try
                    Cn.Cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Send_Error(System.Reflection.MethodBase.GetCurrentMethod.Name, Cn.Cmd.CommandText, ex.Message)
                    Success = False
                End Try
            End If

            Cn.Conn.Close()
        End If
        Cn.Dispose()
        Return Success
    End Function

    ''' <summary>
    ''' Replaces the pharmacy ID with a new GUID and records the reset time, both through
    ''' Save_Common_Config_Element on the given port.
    ''' </summary>
    Public Sub Generate_Pharm_ID(Optional ByVal PortNo As Integer = -1)
        '-------------------------------------------------------------------------------------
        '   Purpose:    Generates new Pharm ID
        '   Inputs:     optional port number for table interruptions
        '-------------------------------------------------------------------------------------
        If PortNo = -1 Then PortNo = MySQL_Auth.Port
        ' Removing the dashes from the GUID leaves its 32 hexadecimal digits as the new ID.
        Save_Common_Config_Element("PHARM_ID", Guid.NewGuid.ToString.Replace("-", "").Replace(" ", ""), 0, "Y", "Public", False, PortNo)
        ' Today carries no time of day, so the stored reset time always ends in 00:00:00.
        Save_Common_Config_Element("LAST PHARM ID RESET", Format(Today, "yyyy-MM-dd HH:mm:ss"), 0, "Y", "", False, PortNo)

    End Sub

End Class
