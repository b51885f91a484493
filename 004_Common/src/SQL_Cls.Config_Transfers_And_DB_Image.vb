' Moves configuration rows between tables and databases, renames legacy 'Default' values, and
' stores or loads images referenced by configuration. Each migration method opens its own
' connection on the given port, or on MySQL_Auth.Port when the port is -1. It runs its SQL,
' reports failures through Send_Error, then closes and disposes its SQL_Connectors.
' Transfer_Images_in_DB gathers image file paths from REPORTING, CMN_CONFIG, LCL_CONFIG and
' CUSTOMSET, and inserts each through Insert_Config_Image_in_DB. Because it reads REPORTING rather
' than CONFIG, report image items are only picked up after Transfer_Reporting_Config has moved
' them. Get_DB_Image reads a stored image back by its FILENAME key and falls back to files on
' disk.
Imports System.Data.SQLite
Imports System.ServiceProcess
Imports System.IO
Imports Microsoft.Win32.TaskScheduler
Imports System.Security.Cryptography
Imports System.Windows.Forms
Imports Common.Cmn_NonSQL
Imports System.Security.AccessControl
Imports Common.CmnFunctions

Partial Public Class SQL_Cls
    Implements IDisposable

#Region "Management"

    ''' <summary>
    ''' Moves every CONFIG row whose ITEM begins with "FAC " (such as 'FAC CONFIG') into FACILITIES.
    ''' The copy and delete run in one transaction. The result starts as True and only the Catch
    ''' clears it, so an unopened connection also returns True.
    ''' </summary>
    Function Transfer_Facilities_In_Config(Optional PortNo As Integer = -1) As Boolean

        If PortNo = -1 Then PortNo = Me.MySQL_Auth.Port
        Dim SQLCons As New SQL_Connectors(1)
        Transfer_Facilities_In_Config = True

        If OpenConnection_Port(SQLCons.Conn, Config_DataBase, PortNo) Then

            Try
                SQLCons.Trx = SQLCons.Conn.BeginTransaction
                SQLCons.Cmd.Transaction = SQLCons.Trx

                SQLCons.Cmd.CommandText = " INSERT INTO FACILITIES ( ITEM, VALUECHAR, VALUEINT) Select ITEM, VALUECHAR, VALUEINT FROM CONFIG WHERE ITEM Like 'FAC %' "
                ' The delete runs only when the insert copied at least one row. A second call
                ' finds no FAC rows left in CONFIG and changes nothing.
                If SQLCons.Cmd.ExecuteNonQuery > 0 Then

                    SQLCons.Cmd.CommandText = " DELETE FROM CONFIG WHERE ITEM LIKE 'FAC %' "
                    SQLCons.Cmd.ExecuteNonQuery()

                End If

                ' The commit makes the copy and the delete take effect together. On any error, the
                ' rollback below undoes the insert as well.
                SQLCons.Trx.Commit()

            Catch ex As Exception
                Send_Error(System.Reflection.MethodInfo.GetCurrentMethod.Name, SQLCons.Cmd.CommandText, ex.Message)
                Transfer_Facilities_In_Config = False
                SQLCons.Trx.Rollback()
            End Try

            SQLCons.Conn.Close()
        End If

        SQLCons.Dispose()

    End Function

    ''' <summary>
    ''' Shifts user and role IDs in the range 4 to 99 up by 100 across USERS, USER_BY_ROLES, ROLES
    ''' and FUNCTION_BY_ROLES in one transaction. IDs 1 to 3 and anything from 100 up stay as they
    ''' are. For example, USER_ID 7 becomes 107, and a later call leaves 107 alone.
    ''' </summary>
    Function Renumber_Security_ID(Optional PortNo As Integer = -1) As Boolean

        If PortNo = -1 Then PortNo = Me.MySQL_Auth.Port
        Dim SQLCons As New SQL_Connectors(1)
        Renumber_Security_ID = True

        If OpenConnection_Port(SQLCons.Conn, SECURITY_DB, PortNo) Then

            Try
                SQLCons.Trx = SQLCons.Conn.BeginTransaction
                SQLCons.Cmd.Transaction = SQLCons.Trx

                ' Every statement uses the same range and the same offset, so link-table
                ' references keep pointing at the moved master rows. If any statement fails, the
                ' rollback undoes all five.
                SQLCons.Cmd.CommandText = " UPDATE USERS SET USER_ID = USER_ID + 100 WHERE USER_ID > 3 AND USER_ID < 100"
                SQLCons.Cmd.ExecuteNonQuery()

                SQLCons.Cmd.CommandText = " UPDATE USER_BY_ROLES SET USER_ID = USER_ID + 100 WHERE USER_ID > 3 AND USER_ID < 100"
                SQLCons.Cmd.ExecuteNonQuery()

                SQLCons.Cmd.CommandText = " UPDATE USER_BY_ROLES SET ROLE_ID = ROLE_ID + 100 WHERE ROLE_ID > 3 AND ROLE_ID < 100"
                SQLCons.Cmd.ExecuteNonQuery()

                SQLCons.Cmd.CommandText = " UPDATE ROLES SET ROLE_ID = ROLE_ID + 100 WHERE ROLE_ID > 3 AND ROLE_ID < 100"
                SQLCons.Cmd.ExecuteNonQuery()

                SQLCons.Cmd.CommandText = " UPDATE FUNCTION_BY_ROLES SET ROLE_ID = ROLE_ID + 100 WHERE ROLE_ID > 3 AND ROLE_ID < 100"
                SQLCons.Cmd.ExecuteNonQuery()

                SQLCons.Trx.Commit()

            Catch ex As Exception
                Send_Error(System.Reflection.MethodInfo.GetCurrentMethod.Name, SQLCons.Cmd.CommandText, ex.Message)
                Renumber_Security_ID = False
                SQLCons.Trx.Rollback()
            End Try

            SQLCons.Conn.Close()
        End If

        SQLCons.Dispose()

    End Function

    ''' <summary>
    ''' Replaces 'Default' values in several configuration tables with fixed names and renames one
    ''' CONFIG value. It also removes "Foreign " from LNG_INSTR values. There is no Catch at this
    ''' level, so a failing statement before the per-statement Try blocks sends the exception to the
    ''' caller. The Finally still closes and disposes the connectors.
    ''' </summary>
    Public Sub Change_Default_To_Standard_Cfg(Optional PortNo As Integer = -1)

        If PortNo = -1 Then PortNo = Me.MySQL_Auth.Port
        Dim SQLCons As New SQL_Connectors(1)

        Try
        If OpenConnection_Port(SQLCons.Conn, Config_DataBase, PortNo) Then

            ' Only rows still holding 'Default' for these items are changed, so a repeated call
            ' finds nothing to update.
            SQLCons.Cmd.CommandText = " UPDATE CMN_CONFIG SET VALUECHAR = 'Zentaza'"
            SQLCons.Cmd.CommandText += " WHERE VALUECHAR = 'Default'"
            SQLCons.Cmd.CommandText += " And Item in ('COLOR SET NAME','INT COLOR SET')"
            SQLCons.Cmd.ExecuteNonQuery()

            ' 'FAC CONFIG' and 'FAC INTAKE' are read from FACILITIES, so they are only found there
            ' after Transfer_Facilities_In_Config has moved them.
            SQLCons.Cmd.CommandText = " UPDATE FACILITIES Set VALUECHAR = '-- Standard --'"
            SQLCons.Cmd.CommandText += " WHERE VALUECHAR = 'Default'"
            SQLCons.Cmd.CommandText += " And Item = 'FAC CONFIG'"
            SQLCons.Cmd.ExecuteNonQuery()

            SQLCons.Cmd.CommandText = " UPDATE FACILITIES SET VALUECHAR = '-- Standard --'"
            SQLCons.Cmd.CommandText += " WHERE VALUECHAR = 'Default'"
            SQLCons.Cmd.CommandText += " And Item = 'FAC INTAKE'"
            SQLCons.Cmd.ExecuteNonQuery()

            SQLCons.Cmd.CommandText = " UPDATE INT_TIMES SET VALUECHAR = 'Zentaza'"
            SQLCons.Cmd.CommandText += " WHERE VALUECHAR = 'Default'"
            SQLCons.Cmd.CommandText += " And Item in ('INTAKE NAME','INT COLOR SET')"
            SQLCons.Cmd.ExecuteNonQuery()

            SQLCons.Cmd.CommandText = " UPDATE CONFIG SET VALUECHAR = '#5 - Med Photos Small' WHERE VALUECHAR = '#5 - Med Photos'"
            ' Wrapped on its own so a failure is logged and the remaining steps still run.
            Try
                SQLCons.Cmd.ExecuteNonQuery()
            Catch ex As Exception
                Send_Error(System.Reflection.MethodInfo.GetCurrentMethod.Name, SQLCons.Cmd.CommandText, ex.Message)
            End Try

            Dim TestList As New List(Of String)
            ' All matches are read first and turned into UPDATE statements. The reader is closed
            ' before any of them runs on the same connection.
            SQLCons.Cmd.CommandText = " SELECT VALUECHAR, VALUEINT, CONFIG_NO FROM CONFIG WHERE VALUECHAR LIKE 'LNG_INSTR%Foreign%'"
            SQLCons.Rdr = SQLCons.Cmd.ExecuteReader
            While SQLCons.Rdr.Read
                ' For example, 'LNG_INSTR Foreign X' becomes 'LNG_INSTR X'. Only "Foreign"
                ' followed by a space is removed. Quotes are doubled for the SQL literal, and the
                ' row is picked by CONFIG_NO together with VALUEINT.
                TestList.Add("UPDATE CONFIG SET VALUECHAR ='" & SQLCons.Rdr(0).ToString.Replace("Foreign ", "").Replace("'", "''") & "' WHERE CONFIG_NO = " & SQLCons.Rdr(2).ToString & " AND VALUEINT = " & SQLCons.Rdr(1).ToString)
            End While
            If SQLCons.Rdr IsNot Nothing Then
                SQLCons.Rdr.Close()
            End If

            For x = 0 To TestList.Count - 1
                ' Each update has its own Try, so one failing row is logged and the rest are still
                ' applied.
                Try
                    SQLCons.Cmd.CommandText = TestList(x)
                    SQLCons.Cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Send_Error(System.Reflection.MethodInfo.GetCurrentMethod.Name, SQLCons.Cmd.CommandText, ex.Message)
                End Try
            Next
            TestList.Clear()

            SQLCons.Conn.Close()
        End If

        Finally
        SQLCons.Conn.Close()
        SQLCons.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Applies the same 'Default' renames to PATIENT rows in the manual interface database and
    ''' changes language code 'GR' to 'EL'. There is no Try here, so a failing statement sends the
    ''' exception to the caller and the remaining updates do not run.
    ''' </summary>
    Public Sub Change_Default_To_Standard_MI(Optional PortNo As Integer = -1)

        If PortNo = -1 Then PortNo = Me.MySQL_Auth.Port
        Dim SQLCons As New SQL_Connectors(1)

        If OpenConnection_Port(SQLCons.Conn, Manual_Interface_DataBase, PortNo) Then

            SQLCons.Cmd.CommandText = " UPDATE PATIENT SET INTAKE_TIMES = 'Zentaza'"
            SQLCons.Cmd.CommandText += " where INTAKE_TIMES = 'Default'"
            SQLCons.Cmd.ExecuteNonQuery()

            SQLCons.Cmd.CommandText = " UPDATE PATIENT SET CONFIG_NAME = '-- Standard --'"
            SQLCons.Cmd.CommandText += " where CONFIG_NAME = 'Default'"
            SQLCons.Cmd.ExecuteNonQuery()

            SQLCons.Cmd.CommandText = " UPDATE PATIENT SET LANGUAGE = 'EL' WHERE LANGUAGE = 'GR'"
            SQLCons.Cmd.ExecuteNonQuery()

            SQLCons.Conn.Close()
        End If

        SQLCons.Dispose()

    End Sub

    ''' <summary>
    ''' Copies the listed report items from CONFIG into REPORTING, then deletes them from CONFIG.
    ''' The insert and delete are separate statements without a transaction. The function returns
    ''' False only when the Catch runs.
    ''' </summary>
    Function Transfer_Reporting_Config(Optional Portno As Integer = -1) As Boolean

        If Portno = -1 Then Portno = Me.MySQL_Auth.Port
        Dim SQLCons As New SQL_Connectors(1)
        Transfer_Reporting_Config = True

        ' This single list feeds both the insert and the delete, so only items named here move. A
        ' new report item must be added here to be transferred.
        Dim List_Of_Cfg_Items As String = " 'HDR2 AUTOMATIC','HDR2 BOT IMAGE','HDR2 TOP1 IMAGE','HEADER 2 COPIES','MAR ADDRESS','MAR ALL MEDS','MAR ALLERG 1','MAR ALLERG 2','MAR ALLERG 3','MAR ALLERGY SECTION','MAR AUTOMATIC','MAR BEDTIME',
            'MAR BIRTH','MAR BOT1 IMAGE','MAR BRAND','MAR CSA COLOR','MAR CSA TEXT','MAR CTRL SUBST','MAR DATE BLOCK REPEAT','MAR DESC NO MEDS','MAR DOCTOR','MAR DRUG DESC','MAR DRUGNAME AS RECEIVED',
            'MAR EACH PRN SEPARATE PAGE','MAR EMPTY SECTION','MAR EVENING','MAR EXPIRY','MAR FACILITY','MAR FINAL CNT1','MAR FINAL CNT2','MAR FINAL CNT3','MAR FINAL IMAGE HEIGHT','MAR FINAL IMAGE',
            'MAR FINAL NEXT PAGE','MAR FINAL PRN ONLY','MAR FINAL TEXT1','MAR FINAL TEXT2','MAR FINAL TEXT3','MAR FONT BOT','MAR FONT SIG','MAR FONT TOP','MAR FONT TOP2','MAR GENDER',
            'MAR INSTR ASIS','MAR INTAKE','MAR MAIN IND','MAR MED GROUPING','MAR MED QTY','MAR MORNING','MAR NB TITLE','MAR NDC','MAR NO PRN','MAR NO USED','MAR NON BLISTER ALL SEPARATE','MAR NON BLISTER APPLY PRN',
            'MAR NON BLISTER EACH SEPARATE','MAR NON BLISTER TOGETHER','MAR NOON','MAR ORIENTATION','MAR PHARM ADDRESS','MAR PRESCRIBER','MAR PRN INTAKE TEXT','MAR PRN SEPARATE PAGE','MAR PRN TITLE',
            'MAR PRN WITH OTHERS','MAR RX NUMBER','MAR SEQ MEDS','MAR SEQ OTHER','MAR SEQ PRN','MAR SEQ TREATMENT','MAR SIDE EFFECTS','MAR SIG IMAGE','MAR SMALL FONT','MAR SORT SEQUENCE','MAR START END DATES',
            'MAR TEXT UNUSED','MAR TITLE','MAR TOP1 IMAGE','MAR TOP2 IMAGE','MAR TYPE','MAR X UNUSED','MDC AUTOMATIC','MDC BOT IMAGE','MDC BOT','MDC FIELD','MDC FONT BOT','MDC FONT TOP','MDC PATIENT ADRESS',
            'MDC SPLIT PATIENT','MDC TOP IMAGE','MDC TOP','MFR ALL MEDS','MFR SECTIONS','MOR ALL MEDS','MOR CLOCK','MOR DATE BLOCK QTY','MOR DATE BLOCK','MOR DOCTOR','MOR DRUG DESC',
            'MOR DRUGNAME AS RECEIVED','MOR FACILITY','MOR INITIALS','MOR INSTR ASIS','MOR NO PRN','MOR PATIENT BIRTH','MOR PHARM ADRESS','MOR PHOTO','MOR PRESCRIBER','MOR REPEAT DATE BLOCK','MOR RX NUMBER',
            'MOR SIDE EFFECTS','MOR SPLIT BY TIME','MOR START END DATES','MOR X DATE BLOCK','MVR ALL MEDS','MVR AUTOMATIC','MVR BOT IMAGE','MVR BOT','MVR FONT BOT','MVR FONT TOP','MVR SORT SEQUENCE',
            'MVR SPLIT PATIENT','MVR TOP IMAGE','MVR TOP','PHOTO MAR','POS ADDRESS','POS ALL MEDS','POS ALLERGIES','POS AUTOMATIC','POS BIRTH','POS BOT IMAGE','POS CHECKLIST','POS FACILITY',
            'POS FONT BOT','POS FONT TOP','POS GENDER','POS INSTR ASIS','POS MAIN IND','POS NDC','POS PHOTO','POS PRESCRIBED QTY','POS QTY','POS REFILLS','POS REGROUP','POS RXTYPE',
            'POS SIDE EFFECTS','POS SPLIT BY PRESC','POS START END DATES','POS TITLE','POS TOP1 IMAGE','PRN SHEET','PRN_MED_SHEET ALL MEDS','PRN_MED_SHEET BOT IMAGE','PRN_MED_SHEET BOT','PRN_MED_SHEET COLUMNS',
            'PRN_MED_SHEET FONT BOT','PRN_MED_SHEET FONT TOP','PRN_MED_SHEET TOP IMAGE','PRN_MED_SHEET TOP','PROFILE ALL MEDS','PROFILE AUTOMATIC','PROFILE BOT IMAGE','PROFILE BOT','PROFILE FONT BOT',
            'PROFILE FONT TOP','PROFILE SIGNOFF','PROFILE TOP IMAGE','PROFILE TOP','RXLIST ALL MEDS','RXLIST ALLERGIES','RXLIST AUTOMATIC','RXLIST BATCH EXPIRY','RXLIST BIRTH',
            'RXLIST BOT IMAGE','RXLIST BOT','RXLIST FACILITY','RXLIST FIELD','RXLIST FONT BOT','RXLIST FONT TOP','RXLIST GENDER','RXLIST LOCATION','RXLIST MAIN IND','RXLIST MFG',
            'RXLIST NDC','RXLIST ORIG RXDATE','RXLIST PATIENT ADR','RXLIST PATIENT ID','RXLIST PATIENT PHOTO','RXLIST PHARM ADR','RXLIST RXNO FONT','RXLIST RXNO','RXLIST SORT SEQUENCE','RXLIST TOP IMAGE',
            'RXLIST TOP','RXLIST TREATMENTS','SCR CA 1','HDR2 BOT','HDR2 TOP','MAR BOT1 1','MAR SIG 1','MAR TOP1 1','MAR TOP2 1','POS BOT 1','POS TOP1 1'"

        If OpenConnection_Port(SQLCons.Conn, Config_DataBase, Portno) Then

            Try
                ' The transfer happens only while REPORTING holds nothing but 'RXLIST FIELD' rows.
                ' For example, with only RXLIST FIELD rows present the count is 0 and the move
                ' runs. Once any other item exists, later calls skip it, which prevents duplicate
                ' copies.
                SQLCons.Cmd.CommandText = " SELECT COUNT(*) FROM REPORTING WHERE ITEM <> 'RXLIST FIELD'"
                If CInt(SQLCons.Cmd.ExecuteScalar) = 0 Then
                    SQLCons.Cmd.CommandText = " INSERT INTO REPORTING ( ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO ) SELECT ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO FROM CONFIG WHERE ITEM IN (" & List_Of_Cfg_Items & ")"
                    ' CONFIG rows are deleted only if at least one row was copied.
                    If SQLCons.Cmd.ExecuteNonQuery > 0 Then

                        SQLCons.Cmd.CommandText = " DELETE FROM CONFIG WHERE ITEM IN (" & List_Of_Cfg_Items & ")"
                        SQLCons.Cmd.ExecuteNonQuery()
                    End If
                End If

            Catch ex As Exception
                Send_Error(System.Reflection.MethodInfo.GetCurrentMethod.Name, SQLCons.Cmd.CommandText, ex.Message)
                Transfer_Reporting_Config = False
            End Try

            SQLCons.Conn.Close()
        End If

        SQLCons.Dispose()

    End Function
#End Region

#Region "DB Image"

    ''' <summary>
    ''' Looks for an image in a fixed order and returns the first one found, or Nothing when none is
    ''' found. Names containing "2D-" are tried first as a file. Next comes the IMAGES table keyed
    ''' by FN, then FN as a file path, then DataDir\NAME.jpg, then DataDir\NAME.bmp. The Tag of a
    ''' returned image holds the key or path that produced it.
    ''' </summary>
    Function Get_DB_Image(ByVal FN As String) As Image

        Dim IMG As Image = Nothing

        'Grab the file name without any path in case full path passed
        Dim TmpName = FN
        ' Each pass drops everything up to the first backslash. For example, "C:\Data\Logo.png"
        ' becomes "Data\Logo.png" and then "Logo.png". After the uppercasing and extension removal
        ' below, this gives "LOGO".
        While TmpName.Contains("\")
            TmpName = TmpName.Substring(TmpName.IndexOf("\") + 1, TmpName.Length - TmpName.IndexOf("\") - 1)
        End While

        'Remove any extensions from the file name passed
        TmpName = TmpName.ToUpper.Replace(".JPG", "")
        ' Replace removes the extension text wherever it occurs, not only at the end of the name.
        TmpName = TmpName.ToUpper.Replace(".JPEG", "")
        TmpName = TmpName.ToUpper.Replace(".BMP", "")
        TmpName = TmpName.ToUpper.Replace(".PNG", "")

        ' A name starting with "2D" is expanded to a .jpg path under DataDir. Other names
        ' containing "2D-" are tried as given. A failed load is ignored and the later steps
        ' continue.
        If FN.Contains("2D-") Then
            If FN.StartsWith("2D") Then FN = DataDir & "\" & FN & ".jpg"
            Try
                If My.Computer.FileSystem.FileExists(FN) Then IMG = Image.FromFile(FN)
            Catch ex As Exception
            End Try
        End If

        'Now see if it can be got from the database
        If IMG Is Nothing Then
            Dim SQL As New SQL_Connectors(1)
            If OpenConnection2(SQL.Conn, Image_DataBase, False, True) Then

                Try
                ' FILENAME must match FN exactly. Transfer_Images_in_DB checks with the same full
                ' path it collected, so lookups must pass that same path.
                SQL.Cmd.CommandText = " SELECT IMAGE FROM IMAGES WHERE FILENAME = '" & FN.Replace("'", "''") & "'"
                SQL.Rdr = SQL.Cmd.ExecuteReader()
                If SQL.Rdr.Read Then
                    Try
                        ' The image is stored as hex text and converted back to bytes with
                        ' hexToByteArray before decoding.
                        Dim str_Image As String = SQL.Rdr(0).ToString

                        'Convert to bytes
                        Dim imageBytes() As Byte = Cmn_NonSQL.hexToByteArray(str_Image)

                        'Convert to image
                        Using stream As New MemoryStream(imageBytes)
                            Using tmpImg As Image = Image.FromStream(stream)
                                ' Copying into a new Bitmap lets the image outlive the
                                ' MemoryStream. Image.FromStream needs its stream to stay open for
                                ' the life of the image.
                                IMG = New Bitmap(tmpImg)
                            End Using
                            stream.Flush()
                            stream.Dispose()
                        End Using

                    Catch ex As Exception
                        ' A decoding failure leaves IMG as Nothing, so the file fallbacks below
                        ' are still tried. Errors from the query itself are swallowed by the outer
                        ' Try.
                        IMG = Nothing
                    End Try
                End If
                SQL.Rdr.Close()
                Catch ex As Exception
                End Try
                SQL.Conn.Close()
            End If
            SQL.Dispose()
        End If

        If IMG Is Nothing Then
            Try
                ' Tries FN directly as a path on disk.
                If My.Computer.FileSystem.FileExists(FN) Then IMG = Image.FromFile(FN)
            Catch ex As Exception
                IMG = Nothing
            End Try
        End If

        If IMG Is Nothing Then
            Try
                ' Falls back to the bare upper-cased name under DataDir. The .jpg file is tried
                ' before the .bmp file.
                FN = DataDir & "\" & TmpName & ".jpg"
                If My.Computer.FileSystem.FileExists(FN) Then IMG = Image.FromFile(FN)
            Catch ex As Exception
                IMG = Nothing
            End Try
        End If

        If IMG Is Nothing Then
            Try
                FN = DataDir & "\" & TmpName & ".bmp"
                If My.Computer.FileSystem.FileExists(FN) Then IMG = Image.FromFile(FN)
            Catch ex As Exception
                IMG = Nothing
            End Try
        End If

        ' FN holds whichever key or path was tried last. Every step runs only while IMG is
        ' Nothing, so that is the one that produced the image.
        If IMG IsNot Nothing Then IMG.Tag = FN

        Return IMG

    End Function

    ''' <summary>
    ''' Stores in the image database every existing image file referenced by configuration. It
    ''' returns a list of error texts, plus one message for each file that could not be found in
    ''' IMAGES afterwards. An empty list means every collected file was verified.
    ''' </summary>
    Function Transfer_Images_in_DB(Optional Portno As Integer = -1) As List(Of String)

        If Portno = -1 Then Portno = Me.MySQL_Auth.Port
        Dim SQLCons As New SQL_Connectors(1)
        Dim SQLite_Cons As New SQLite_Connectors(1)
        Transfer_Images_in_DB = New List(Of String)

        Dim Imagelist As New List(Of Img_List_Struc)
        Dim Imgs As Img_List_Struc
        ' These items cover header, footer, signature, logo and icon images. A value is only kept
        ' when it names a file that exists.
        Dim List_Of_image_Names As String = "('HDR2 BOT IMAGE','HDR2 TOP1 IMAGE','MAR BOT1 IMAGE','MAR FINAL IMAGE HEIGHT','MAR FINAL IMAGE','MAR SIG IMAGE','MAR TOP1 IMAGE','MAR TOP2 IMAGE',
                                     'MDC BOT IMAGE','MDC TOP IMAGE','MVR BOT IMAGE','MVR TOP IMAGE','POS BOT IMAGE','POS TOP1 IMAGE','PRN_MED_SHEET BOT IMAGE','PROFILE BOT IMAGE',
                                     'RXLIST BOT IMAGE','RXLIST TOP IMAGE', 'LOGOFILE','ICON AM','ICON PM','ICON SP','ICON HS','ICON PRN')"

        If OpenConnection_Port(SQLCons.Conn, Config_DataBase, Portno) Then
            Try
                ' UNION merges the two tables and drops duplicate value and item pairs. Empty
                ' VALUECHAR entries are skipped.
                SQLCons.Cmd.CommandText = " SELECT DISTINCT VALUECHAR, ITEM FROM REPORTING WHERE VALUECHAR <> '' AND ITEM IN " & List_Of_image_Names
                SQLCons.Cmd.CommandText += " UNION "
                SQLCons.Cmd.CommandText += " SELECT DISTINCT VALUECHAR, ITEM FROM CMN_CONFIG WHERE VALUECHAR <> '' AND ITEM IN " & List_Of_image_Names
                SQLCons.Rdr = SQLCons.Cmd.ExecuteReader
                While SQLCons.Rdr.Read
                    If My.Computer.FileSystem.FileExists(CStr(SQLCons.Rdr(0))) Then
                        Imgs.FN = CStr(SQLCons.Rdr(0))
                        Imgs.Cfg_ITEM = SQLCons.Rdr(1).ToString
                        Imagelist.Add(Imgs)
                    End If
                End While
                SQLCons.Rdr.Close()

            Catch ex As Exception
                Send_Error(System.Reflection.MethodBase.GetCurrentMethod.Name, SQLCons.Cmd.CommandText, ex.Message)
                Transfer_Images_in_DB.Add(ex.Message)
            End Try

            ' The same version check below chooses SQLite for the custom database when the major
            ' version is under 10. Only then is VACUUM run on the config connection, and any
            ' VACUUM error is ignored.
            If My.Application.Info.Version.Major < 10 Then
                SQLCons.Cmd.CommandText = "VACUUM"
                Try
                    SQLCons.Cmd.ExecuteNonQuery()
                Catch ex As Exception
                    ' Ignore any vacuum error
                End Try
            End If

            SQLCons.Conn.Close()
        End If

        ' Local settings come from the SQLite local configuration database through its own
        ' connectors.
        If OpenConnection_Port(SQLite_Cons.Conn, Local_Config_DataBase, Portno) Then
            Try
                SQLite_Cons.Cmd.CommandText += " SELECT DISTINCT VALUECHAR, ITEM FROM LCL_CONFIG WHERE VALUECHAR <> '' AND ITEM IN " & List_Of_image_Names
                SQLite_Cons.Rdr = SQLite_Cons.Cmd.ExecuteReader
                While SQLite_Cons.Rdr.Read
                    If My.Computer.FileSystem.FileExists(CStr(SQLite_Cons.Rdr(0))) Then
                        Imgs.FN = CStr(SQLite_Cons.Rdr(0))
                        Imgs.Cfg_ITEM = SQLite_Cons.Rdr(1).ToString
                        Imagelist.Add(Imgs)
                    End If
                End While
                SQLite_Cons.Rdr.Close()

            Catch ex As Exception
                Send_Error(System.Reflection.MethodBase.GetCurrentMethod.Name, SQLite_Cons.Cmd.CommandText, ex.Message)
                Transfer_Images_in_DB.Add(ex.Message)
            End Try

            SQLite_Cons.Conn.Close()
        End If

        Dim Found As Boolean
        ' The table is checked first, so a database without CUSTOMSET adds nothing and produces no
        ' error.
        If My.Application.Info.Version.Major < 10 Then
            Found = SQLite_Table_Exists(Custom_DataBase, "CUSTOMSET")
        Else
            Found = MySQL_Table_Exists(Custom_DataBase, "CUSTOMSET", Portno)
        End If

        If Found Then
            If OpenConnection_Port(SQLCons.Conn, Custom_DataBase, Portno) Then
                Try
                    SQLCons.Cmd.CommandText = "SELECT DISTINCT TEXT from CUSTOMSET where INFO = 'IMAGE'"
                    SQLCons.Rdr = SQLCons.Cmd.ExecuteReader
                    While SQLCons.Rdr.Read
                        If My.Computer.FileSystem.FileExists(CStr(SQLCons.Rdr(0))) Then
                            Imgs.FN = CStr(SQLCons.Rdr(0))
                            ' Custom images have no configuration item, so their "not found"
                            ' message ends with an empty item name.
                            Imgs.Cfg_ITEM = ""
                            Imagelist.Add(Imgs)
                        End If
                    End While
                    SQLCons.Rdr.Close()

                Catch ex As Exception
                    Send_Error(System.Reflection.MethodBase.GetCurrentMethod.Name, SQLCons.Cmd.CommandText, ex.Message)
                    Transfer_Images_in_DB.Add(ex.Message)
                End Try

                SQLCons.Conn.Close()
            End If
        End If

        For x = 0 To Imagelist.Count - 1
            ' Every branch makes the same call, so each collected file is inserted the same way. A
            ' file referenced by several items is passed once per reference.
            Select Case Imagelist(x).Cfg_ITEM
                Case "LOGOFILE"
                    Insert_Config_Image_in_DB(Imagelist(x).FN, 500, False, Portno)
                Case "ICON AM"
                    Insert_Config_Image_in_DB(Imagelist(x).FN, 500, False, Portno)
                Case "ICON PM"
                    Insert_Config_Image_in_DB(Imagelist(x).FN, 500, False, Portno)
                Case "ICON SP"
                    Insert_Config_Image_in_DB(Imagelist(x).FN, 500, False, Portno)
                Case "ICON HS"
                    Insert_Config_Image_in_DB(Imagelist(x).FN, 500, False, Portno)
                Case "ICON PRN"
                    Insert_Config_Image_in_DB(Imagelist(x).FN, 500, False, Portno)
                Case Else
                    Insert_Config_Image_in_DB(Imagelist(x).FN, 500, False, Portno)
            End Select

        Next


        ' Verification counts IMAGES rows for each collected path. Every path with no matching row
        ' adds a message naming the file and its item, so the caller can ask for it to be inserted
        ' again.
        If OpenConnection_Port(SQLCons.Conn, Image_DataBase, Portno) Then
            'Verify that all entries from the config where converted
            For x = 0 To Imagelist.Count - 1
                SQLCons.Cmd.CommandText = "SELECT COUNT(*) FROM IMAGES WHERE FILENAME = '" & Imagelist(x).FN.Replace("'", "''") & "'"
                If SQLCons.Cmd.ExecuteScalar = 0 Then
                    Transfer_Images_in_DB.Add("Image not found in Database, please re-insert " & Imagelist(x).FN & " for " & Imagelist(x).Cfg_ITEM)
                End If
            Next

            SQLCons.Conn.Close()
        End If

        ' The config connectors opened for the custom and image databases are disposed once here,
        ' after the last use. The SQLite connectors are only closed above.
        Imagelist.Clear()
        SQLCons.Dispose()

    End Function

#End Region

End Class
