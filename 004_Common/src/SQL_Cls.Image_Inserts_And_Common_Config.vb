' Moves image data and configuration rows between databases for the partial SQL_Cls class. The
' image methods re-encode pictures as JPEG and store the bytes as hex text in the IMAGES table,
' keyed by file name, with the next ID taken as MAX(IMAGE_ID)+1. Recreate_Missing_Images_in_DB
' feeds file paths from printout history into Insert_Config_Image_in_DB, and Cleanup_Images_in_DB
' prunes dated rows whose FILENAME begins with 2D-. Transfer_Common_Config splits CONFIG rows into
' the shared CMN_CONFIG and per-configuration LCL_CONFIG tables, then moves machine-specific items
' in the local config database, while Transfer_Prescribers_Config seeds an empty PRESCRIBERS table
' from names found in MEDS. Each method creates its own connector objects, opens and closes its
' own connections, and reports exceptions through Send_Error with the SQL text that was running.
Imports System.IO
Imports System.Data.SQLite
Imports System.Net.Mail
Imports Common.Tables
Imports System.Net.Sockets
Imports System.Data.SqlClient
Imports Microsoft.Win32
Imports System.ServiceProcess

Partial Public Class SQL_Cls
    Implements System.IDisposable

    ''' <summary>
    ''' Deletes IMAGES rows whose file name starts with 2D- and whose TSTMP is on or before
    ''' yesterday's date. Returns False only when the delete throws; if the connection does not
    ''' open, nothing runs and True is returned.
    ''' </summary>
    Public Function Cleanup_Images_in_DB(Optional ByVal PortNo As Integer = -1) As Boolean
        ' -1 is the sentinel for the default port; any other value, including 0, is used as given.
        If PortNo = -1 Then PortNo = MySQL_Auth.Port
        Dim sql As New SQL_Connectors(1)

        Cleanup_Images_in_DB = True
        If OpenConnection_Port(sql.Conn, Image_DataBase, PortNo) Then
            Try
                sql.Trx = sql.Conn.BeginTransaction
                sql.Cmd.Transaction = sql.Trx
                ' The comparison is on yyyy-MM-dd text, matching the date-only TSTMP the insert
                ' methods write, so a row stamped yesterday is removed and one stamped today is
                ' kept.
                sql.Cmd.CommandText = " DELETE FROM IMAGES WHERE FILENAME LIKE '2D-%' AND TSTMP <= '" & Format(Now.AddDays(-1), "yyyy-MM-dd") & "'"
                sql.Cmd.ExecuteNonQuery()
                sql.Trx.Commit()

            Catch ex As Exception
                Send_Error(System.Reflection.MethodBase.GetCurrentMethod.Name, sql.Cmd.CommandText, ex.Message)
                Cleanup_Images_in_DB = False
            End Try
            sql.Conn.Close()
        End If
        sql.Dispose()
    End Function

    ''' <summary>
    ''' Collects the distinct INFO values of image printouts that contain a colon, treats each as a
    ''' file path, and passes it to Insert_Config_Image_in_DB with a 100 KB cap and Replace False,
    ''' so only paths with no IMAGES row yet get inserted.
    ''' </summary>
    Public Function Recreate_Missing_Images_in_DB(Optional ByVal PortNo As Integer = -1) As Boolean
        If PortNo = -1 Then PortNo = MySQL_Auth.Port
        Dim sql As New SQL_Connectors(1)
        Dim Status As Boolean = True
        Dim PKGID_List As New List(Of String)
        If OpenConnection_Port(sql.Conn, History_DataBase, PortNo) Then
            sql.Cmd.CommandText = " SELECT DISTINCT INFO FROM HIST_PRINTOUT WHERE PRINT_TYPE = 'IM' AND INFO LIKE '%:%'"
            Try
                ' Any read error is swallowed here, and the paths gathered before it are still
                ' processed below.
                sql.Rdr = sql.Cmd.ExecuteReader()
                While sql.Rdr.Read
                    Dim Found As Boolean = False
                    ' The linear scan re-checks for duplicates in memory before adding, on top of
                    ' the DISTINCT in the query.
                    For I As Integer = 0 To PKGID_List.Count - 1
                        If PKGID_List.Item(I) = sql.Rdr.Item(0) Then
                            Found = True
                        End If
                    Next
                    If Not Found Then
                        PKGID_List.Add(sql.Rdr.Item(0))
                    End If
                End While
                sql.Rdr.Close()
            Catch ex As Exception
            End Try
            sql.Conn.Close()
        End If
        If PKGID_List.Count > 0 Then
            For I As Integer = 0 To PKGID_List.Count - 1
                ' A path whose file no longer exists is skipped by the FileExists check inside
                ' Insert_Config_Image_in_DB, which then returns True without touching the
                ' database.
                Insert_Config_Image_in_DB(PKGID_List.Item(I), 100, False, PortNo)
            Next
        End If
        sql.Dispose()
        Return Status
    End Function

    ''' <summary>
    ''' Loads the file FN, re-encodes it as JPEG and stores it as hex text under FILENAME = FN.
    ''' Max_KB_Size 0 means no limit; otherwise files at or above the limit are scaled down first.
    ''' With Replace False an existing row is left alone; with True it is deleted and reinserted
    ''' under a new ID. Returns False if any step throws.
    ''' </summary>
    Public Function Insert_Config_Image_in_DB(ByVal FN As String, ByVal Max_KB_Size As Integer, ByVal Replace As Boolean, Optional ByVal PortNo As Integer = -1) As Boolean
        If PortNo = -1 Then PortNo = MySQL_Auth.Port
        Dim sql As New SQL_Connectors(1)
        Dim IMG_ID As Integer = 0
        Insert_Config_Image_in_DB = True
        Dim OrigImg As Image = Nothing
        Dim ImgStr As String
        ImgStr = ""
        If My.Computer.FileSystem.FileExists(FN) Then
            Try
                Dim OrigImgInfo As IO.FileInfo = My.Computer.FileSystem.GetFileInfo(FN)
                OrigImg = Drawing.Image.FromFile(FN)
                ' The limit is tested against the size of the file on disk, not the re-encoded
                ' JPEG: with Max_KB_Size 100, files up to 102399 bytes are stored without
                ' resizing.
                If Max_KB_Size = 0 OrElse OrigImgInfo.Length < Max_KB_Size * 1024 Then
                    Using ms As New MemoryStream
                        OrigImg.Save(ms, System.Drawing.Imaging.ImageFormat.Jpeg)
                        Dim imageBytes As Byte() = ms.ToArray()
                        ' BitConverter yields dash-separated byte pairs such as 0A-1B; removing
                        ' the dashes leaves two hex digits per byte, so the stored text is twice
                        ' the JPEG byte count.
                        ImgStr = BitConverter.ToString(imageBytes).Replace("-", "")
                        ms.Flush()
                        ms.Dispose()
                        imageBytes.Initialize()
                    End Using
                Else

                    Using ms As New MemoryStream
                        ' The multiplier is the square root of limit over actual size: a 400 KB
                        ' file with a 100 KB limit gives sqrt(100/400) = 0.5, which is handed to
                        ' ResizeImage.
                        Dim ImgMult As Single = Math.Sqrt(Max_KB_Size / (OrigImgInfo.Length / 1024))
                        Dim Resized As Image = Cmn_NonSQL.ResizeImage(OrigImg, ImgMult)
                        ' ResizeImage may hand back the same object, so the original is disposed
                        ' only when a different image came back; the Finally block then disposes
                        ' whichever image OrigImg holds.
                        If Resized IsNot OrigImg Then OrigImg.Dispose()
                        OrigImg = Resized
                        OrigImg.Save(ms, System.Drawing.Imaging.ImageFormat.Jpeg)
                        Dim imageBytes As Byte() = ms.ToArray()
                        ImgStr = BitConverter.ToString(imageBytes).Replace("-", "")
                        ms.Flush()
                        ms.Dispose()
                        imageBytes.Initialize()
                    End Using
                End If
                If OpenConnection_Port(sql.Conn, Image_DataBase, PortNo) Then
                    ' IMG_ID briefly holds the row count for FN; it is reassigned to the new ID
                    ' before the insert uses it.
                    sql.Cmd.CommandText = "SELECT COUNT(*) FROM IMAGES WHERE FILENAME = '" & FN.Replace("'", "''") & "'"
                    IMG_ID = sql.Cmd.ExecuteScalar
                    ' Inserts when no row exists, or when one exists and Replace is set; in the
                    ' first case the DELETE below removes nothing.
                    If IMG_ID = 0 Or (IMG_ID > 0 And Replace) Then
                        sql.Trx = sql.Conn.BeginTransaction
                        sql.Cmd.Transaction = sql.Trx
                        sql.Cmd.CommandText = "DELETE FROM IMAGES WHERE FILENAME = '" & FN.Replace("'", "''") & "'"
                        sql.Cmd.ExecuteNonQuery()
                        ' The new ID is one more than the current maximum, or 1 for an empty table
                        ' through COALESCE, and is read inside the same transaction as the insert.
                        sql.Cmd.CommandText = " SELECT COALESCE(MAX(IMAGE_ID),0) FROM IMAGES"
                        IMG_ID = sql.Cmd.ExecuteScalar + 1
                        sql.Cmd.CommandText = "INSERT INTO IMAGES ( IMAGE_ID, IMAGE, FILENAME, TSTMP ) VALUES ("
                        sql.Cmd.CommandText &= IMG_ID.ToString & ","
                        sql.Cmd.CommandText &= "'" & ImgStr & "',"
                        sql.Cmd.CommandText &= "'" & FN.Replace("'", "''") & "',"
                        ' Only the date is stored, which is what Cleanup_Images_in_DB compares
                        ' against.
                        sql.Cmd.CommandText &= "'" & Format(Now, "yyyy-MM-dd") & "')"
                        sql.Cmd.ExecuteNonQuery()
                        sql.Trx.Commit()
                    End If
                    sql.Conn.Close()
                End If
            Catch ex As Exception
                Send_Error(System.Reflection.MethodBase.GetCurrentMethod.Name, sql.Cmd.CommandText, ex.Message)
                Insert_Config_Image_in_DB = False
            Finally
                If OrigImg IsNot Nothing Then OrigImg.Dispose()
            End Try
            sql.Conn.Close()
        End If
        sql.Dispose()
    End Function

    ''' <summary>
    ''' Stores an in-memory image keyed by its Tag text. Tags containing 2D- are saved as a .jpg
    ''' named after the tag in DataDir and reach the database only if that save throws. Other images
    ''' are inserted only when no row has that file name. Returns False only when the database path
    ''' throws.
    ''' </summary>
    Public Function Insert_Image_in_DB(ByVal Img As Drawing.Image) As Boolean
        Dim IMG_ID As Integer = 0
        Insert_Image_in_DB = True
        If Img.Tag.ToString.Contains("2D-") Then
            Try
                Img.Save(SQL_Cls.DataDir & "\" & Img.Tag.ToString & ".jpg", Drawing.Imaging.ImageFormat.Jpeg)
            Catch ex As Exception
                ' The jump enters the Else block from the If branch, so a failed disk write falls
                ' back to storing the image in IMAGES.
                GoTo Changed
            End Try
            ' A successful file save ends the method here with the True set above.
            Exit Function
        Else
Changed:
            Dim sql_Img As New SQL_Connectors(1)
            Try
                Dim ImgStr As String
                Using ms As New MemoryStream
                    Img.Save(ms, System.Drawing.Imaging.ImageFormat.Jpeg)
                    Dim imageBytes As Byte() = ms.ToArray()
                    ImgStr = BitConverter.ToString(imageBytes).Replace("-", "")
                    ms.Flush()
                    ms.Dispose()
                End Using
                ' 10,000,000 hex characters correspond to 5,000,000 JPEG bytes; a larger image
                ' skips the insert and the method still returns True.
                If ImgStr.Length <= 10000000 AndAlso OpenConnection2(sql_Img.Conn, Image_DataBase, False, True) Then

                    sql_Img.Cmd.CommandText = " SELECT COUNT(*) FROM IMAGES WHERE FILENAME = '" & Img.Tag.ToString.Replace("'", "''") & "'"
                    IMG_ID = sql_Img.Cmd.ExecuteScalar
                    ' Unlike Insert_Config_Image_in_DB, there is no replace option and no
                    ' transaction, and an existing row with the same tag is kept.
                    If IMG_ID = 0 Then
                        sql_Img.Cmd.CommandText = " SELECT COALESCE(MAX(IMAGE_ID),0) FROM IMAGES"
                        IMG_ID = sql_Img.Cmd.ExecuteScalar + 1
                        sql_Img.Cmd.CommandText = "INSERT INTO IMAGES ( IMAGE_ID, IMAGE, FILENAME, TSTMP ) VALUES ("
                        sql_Img.Cmd.CommandText &= IMG_ID.ToString & ","
                        sql_Img.Cmd.CommandText &= "'" & ImgStr & "',"
                        sql_Img.Cmd.CommandText &= "'" & Img.Tag.ToString.Replace("'", "''") & "',"
                        sql_Img.Cmd.CommandText &= "'" & Format(Now, "yyyy-MM-dd") & "')"
                        sql_Img.Cmd.ExecuteNonQuery()
                    End If
                    sql_Img.Conn.Close()
                End If
            Catch ex As Exception
                Send_Error(System.Reflection.MethodBase.GetCurrentMethod.Name, sql_Img.Cmd.CommandText, ex.Message)
                Insert_Image_in_DB = False
            End Try
            sql_Img.Dispose()
        End If
    End Function

    ''' <summary>
    ''' Reorganizes configuration rows in two databases. In the config database it drops orphaned
    ''' CONFIG rows, seeds CMN_CONFIG on first run, copies tray and offset items into LCL_CONFIG and
    ''' removes them from CONFIG and CMN_CONFIG, then fans remaining CMN_CONFIG tray rows out to
    ''' each CFG_MGR config number. Two later passes in the local config database move the Include
    ''' items into LCL_CONFIG. Returns False if any stage throws, and the later stages still run.
    ''' </summary>
    Public Function Transfer_Common_Config(Optional ByVal PortNo As Integer = -1) As Boolean
        If PortNo = -1 Then PortNo = MySQL_Auth.Port
        Dim sql As New SQL_Connectors(1)
        Dim sqlite As New SQLite_Connectors(1)
        Dim sql2 As New SQL_Connectors(1)
        Dim WhereClause As String = ""
        Dim WhereClause2 As String = ""
        Dim SQLStr As New List(Of String)
        Dim Phrase As String = ""
        Transfer_Common_Config = True
        ' These items are moved into the shared CMN_CONFIG table when it is first seeded; some
        ' color names appear twice in the list, which does not change the IN result.
        WhereClause = " WHERE ITEM Like 'BACKUP %' OR ITEM LIKE 'HL7%' OR ITEM LIKE 'FACILITY EMAR %' OR ITEM LIKE 'ICON%' OR ITEM IN ( "
        WhereClause &= " 'PHARMNAME','PHARMADR1','PHARMADR2','PHARMCITY','PHARMSTATE','PHARM STATE PRINT','PHARMZIP','PHARMPHONE','PHARMFAX','PHARMDEA',"
        WhereClause &= " 'PHARMACIST','PHARM_EMAIL','RETENTION PERIOD','INTERFACE','ZENTAZA EMAR','EMAR AM HOA','EMAR PM HOA','EMAR SP HOA','EMAR HS HOA',"
        WhereClause &= " 'CHARTMEDS EMAR','EMAR CONFIRM','PHARMACY EMAR ID','MAN INT SYNCHRO','MANUAL INTERFACE LOG','PHARMASERV DUPLICATES', 'PHARM_ID', "
        WhereClause &= " 'LANGUAGE','COLOR SET NAME','COLOR AM','COLOR PM','COLOR SP','COLOR HS','COLOR PRN','DRUG FORM','LAST_SAVE','LOGOFILE',"
        WhereClause &= " 'PHOTO DIR','SHOWPRTSEL','PRT PREVIEW','DEBUG ACTIVE','EXTRACTFILE','EXTRACT MANUAL PICK','FORCE GUID','FORCE GUID MACHINE NAME',"
        WhereClause &= " 'COLOR AM','COLOR SET NAME','COLOR PM','COLOR SP','COLOR HS','COLOR PRN','ALWAYS IMPORT','SILENT IMPORT','IMPORT OPTION')"

        ' Tray and print offset items, which are kept per configuration in LCL_CONFIG with their
        ' CONFIG_NO.
        WhereClause2 = " WHERE ITEM IN ('COLORTRAY','PRNTRAY','PLAIN TRAY','YELLOW BLUE TRAY','8-DAY WHITE TRAY','8-DAY BLUE TRAY','8-DAY ORANGE TRAY',"
        WhereClause2 &= "'8-DAY YELLOW TRAY','8-DAY COLOR TRAY','7-DAY WHITE FOLD TRAY','7-DAY COLOR FOLD TRAY','OFFSETRIGHT','OFFSETDOWN',"
        WhereClause2 &= "'MAR_OFFSET','MAR OFFSET RIGHT')"
        ' VB And evaluates both calls, so the second connection is attempted even when the first
        ' fails, and both must succeed for this block to run.
        If OpenConnection_Port(sql.Conn, Config_DataBase, PortNo) And OpenConnection_Port(sqlite.Conn, Config_DataBase, PortNo) Then
            Try
                sql.Cmd.CommandText = " SELECT COUNT(*) FROM CMN_CONFIG"
                ' The count is taken before the cleanup below and decides whether CMN_CONFIG is
                ' seeded for the first time.
                Dim No_of_Rec As Integer = sql.Cmd.ExecuteScalar()

                ' Negative config numbers such as -1 are spared; only non-negative configs missing
                ' from CFG_MGR are removed.
                sql.Cmd.CommandText = "DELETE From CONFIG Where CONFIG_NO NOT IN (SELECT CONFIG_NO FROM CFG_MGR) AND CONFIG_NO >= 0"
                sql.Cmd.ExecuteNonQuery()

                ' Seeding runs only while CMN_CONFIG is empty, so once it holds rows later calls
                ' skip this block.
                If No_of_Rec = 0 Then
                    sql.Trx = sql.Conn.BeginTransaction
                    sql.Cmd.Transaction = sql.Trx
                    ' The CONFIG_NO -1 rows are moved in their own committed transaction, and the
                    ' named items from the remaining configs follow in a second one.
                    sql.Cmd.CommandText = " INSERT INTO CMN_CONFIG ( ITEM, VALUECHAR, VALUEINT, KEEP) SELECT ITEM, VALUECHAR, VALUEINT, KEEP FROM CONFIG WHERE CONFIG_NO = -1"
                    Dim Rec As Integer = sql.Cmd.ExecuteNonQuery()
                    sql.Cmd.CommandText = " DELETE FROM CONFIG WHERE CONFIG_NO = -1"
                    sql.Cmd.ExecuteNonQuery()
                    sql.Trx.Commit()

                    sql.Trx = sql.Conn.BeginTransaction
                    sql.Cmd.Transaction = sql.Trx
                    sql.Cmd.CommandText = " INSERT INTO CMN_CONFIG ( ITEM, VALUECHAR, VALUEINT, KEEP) SELECT ITEM, VALUECHAR, VALUEINT, KEEP FROM CONFIG "
                    sql.Cmd.CommandText &= WhereClause
                    Rec += sql.Cmd.ExecuteNonQuery()
                    sql.Cmd.CommandText = " DELETE FROM CONFIG "
                    sql.Cmd.CommandText &= WhereClause
                    sql.Cmd.ExecuteNonQuery()
                    sql.Trx.Commit()
                End If

                sql.Cmd.CommandText = "SELECT COUNT(*) FROM CONFIG " & WhereClause2
                No_of_Rec = sql.Cmd.ExecuteScalar
                If No_of_Rec > 0 Then
                    ' Rows are first buffered as INSERT text because the reader holds this
                    ' connection. The inserts then run on the SQLite connector in one transaction,
                    ' with quotes in text columns doubled and VALUEINT and CONFIG_NO written
                    ' unquoted.
                    sql.Cmd.CommandText = "SELECT ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO FROM CONFIG " & WhereClause2
                    sql.Rdr = sql.Cmd.ExecuteReader
                    While sql.Rdr.Read
                        Phrase = "INSERT INTO LCL_CONFIG ( ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO ) VALUES ('"
                        Phrase &= sql.Rdr.Item(0).ToString.Replace("'", "''") & "','"
                        Phrase &= sql.Rdr.Item(1).ToString.Replace("'", "''") & "',"
                        Phrase &= sql.Rdr.Item(2).ToString & ",'"
                        Phrase &= sql.Rdr.Item(3).ToString.Replace("'", "''") & "',"
                        Phrase &= sql.Rdr.Item(4).ToString & ")"
                        SQLStr.Add(Phrase)
                    End While
                    sql.Rdr.Close()
                    sqlite.Trx = sqlite.Conn.BeginTransaction
                    sqlite.Cmd.Transaction = sqlite.Trx
                    For I As Integer = 0 To SQLStr.Count - 1
                        sqlite.Cmd.CommandText = SQLStr.Item(I)
                        sqlite.Cmd.ExecuteNonQuery()
                    Next
                    sqlite.Trx.Commit()

                    ' Once the copy has committed, the originals are removed from CONFIG and
                    ' CMN_CONFIG, so tray items remain only in LCL_CONFIG.
                    sql.Trx = sql.Conn.BeginTransaction
                    sql.Cmd.CommandText = "DELETE FROM CONFIG " & WhereClause2
                    sql.Cmd.ExecuteNonQuery()
                    sql.Cmd.CommandText = "DELETE FROM CMN_CONFIG " & WhereClause2
                    sql.Cmd.ExecuteNonQuery()
                    sql.Trx.Commit()

                End If
                SQLStr.Clear()

                ' Tray rows left in CMN_CONFIG carry no config number, so one copy is made for
                ' each distinct CONFIG_NO in CFG_MGR: with configs 1 and 2 and three tray rows,
                ' six LCL_CONFIG rows result.
                sql.Cmd.CommandText = "SELECT COUNT(*) FROM CMN_CONFIG " & WhereClause2
                No_of_Rec = sql.Cmd.ExecuteScalar()
                If No_of_Rec > 0 Then
                    ' A separate connector reads CFG_MGR and builds the statements before any of
                    ' them run on the SQLite connector.
                    OpenConnection_Port(sql2.Conn, Config_DataBase, PortNo)
                    sql2.Cmd.CommandText = "SELECT DISTINCT CONFIG_NO FROM CFG_MGR"
                    sql2.Rdr = sql2.Cmd.ExecuteReader
                    While sql2.Rdr.Read
                        Phrase = "INSERT INTO LCL_CONFIG ( ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO ) SELECT ITEM, VALUECHAR, VALUEINT, KEEP, " & sql2.Rdr.Item(0).ToString
                        Phrase &= " FROM CMN_CONFIG" & WhereClause2
                        SQLStr.Add(Phrase)
                    End While
                    sql2.Rdr.Close()
                    sql2.Conn.Close()
                    For I As Integer = 0 To SQLStr.Count - 1
                        sqlite.Cmd.CommandText = SQLStr.Item(I)
                        sqlite.Cmd.ExecuteNonQuery()
                    Next

                    sql.Trx = sql.Conn.BeginTransaction
                    sql.Cmd.CommandText = "DELETE FROM CMN_CONFIG " & WhereClause2
                    sql.Cmd.ExecuteNonQuery()
                    sql.Trx.Commit()
                End If
            Catch ex As Exception
                ' Rollback is attempted on the last transaction begun on sql; an exception from
                ' it, for example because it had already committed, is ignored.
                Send_Error(System.Reflection.MethodBase.GetCurrentMethod.Name, sql.Cmd.CommandText, ex.Message)
                Transfer_Common_Config = False
                If sql.Trx IsNot Nothing Then
                    Try
                        sql.Trx.Rollback()
                    Catch
                    End Try
                End If
            End Try
            SQLStr.Clear()
            sql.Conn.Close()
            sqlite.Conn.Close()
        End If

        ' Machine-specific items belonging in LCL_CONFIG; the two passes below move them there,
        ' first from CONFIG and then from CMN_CONFIG, in the local config database.
        Dim Include As String = "('LOGOFILE','PHOTO DIR','SHOWPRTSEL','PRT PREVIEW','EXTRACTFILE','EXTRACT MANUAL PICK','MACHINE GUID','DEBUG ACTIVE','STATIC WS_ID','WEB_SERVICE_2WAY','VERSION','VERSION CHECK')"
        Dim LclCnt As Integer = 0
        If OpenConnection2(sqlite.Conn, Local_Config_DataBase, False, True) Then
            Try
                sqlite.Cmd.CommandText = " Select COUNT(*) FROM CONFIG WHERE ITEM In " & Include
                Dim BundleCnt As Integer = sqlite.Cmd.ExecuteScalar
                sqlite.Cmd.CommandText = " Select COUNT(*) FROM LCL_CONFIG WHERE ITEM In " & Include
                LclCnt = sqlite.Cmd.ExecuteScalar
                ' Copies only when CONFIG holds more of these items than LCL_CONFIG: 3 in each
                ' skips the move, while 4 against 3 copies the items not yet local and then
                ' deletes all Include items from CONFIG.
                If BundleCnt > LclCnt Then
                    sqlite.Trx = sqlite.Conn.BeginTransaction
                    sqlite.Cmd.Transaction = sqlite.Trx
                    ' The Not In subquery keeps an item already in LCL_CONFIG from being added
                    ' again, so the existing local value wins.
                    sqlite.Cmd.CommandText = " INSERT INTO LCL_CONFIG ( ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO)" _
                        & " Select ITEM, VALUECHAR, VALUEINT, KEEP, CONFIG_NO FROM CONFIG WHERE ITEM In " & Include _
                        & " And ITEM Not In " _
                        & " (Select ITEM FROM LCL_CONFIG WHERE ITEM In " & Include & ")"
                    sqlite.Cmd.ExecuteNonQuery()
                    sqlite.Cmd.CommandText = " DELETE FROM CONFIG WHERE ITEM In " & Include
                    sqlite.Cmd.ExecuteNonQuery()
                    sqlite.Trx.Commit()
                End If

            Catch ex As Exception
                Send_Error(System.Reflection.MethodBase.GetCurrentMethod.Name, sqlite.Cmd.CommandText, ex.Message)
                Transfer_Common_Config = False
                If sqlite.Trx IsNot Nothing Then
                    Try
                        sqlite.Trx.Rollback()
                    Catch
                    End Try
                End If
            End Try
            sqlite.Conn.Close()

        End If

        If OpenConnection2(sqlite.Conn, Local_Config_DataBase, False, True) Then
            Try
                sqlite.Cmd.CommandText = " Select COUNT(*) FROM CMN_CONFIG WHERE ITEM In " & Include
                Dim BundleCnt As Integer = sqlite.Cmd.ExecuteScalar
                sqlite.Cmd.CommandText = " Select COUNT(*) FROM LCL_CONFIG WHERE ITEM In " & Include
                LclCnt = sqlite.Cmd.ExecuteScalar
                If BundleCnt > LclCnt Then
                    sqlite.Trx = sqlite.Conn.BeginTransaction
                    sqlite.Cmd.Transaction = sqlite.Trx
                    ' The inserts into CMN_CONFIG shown above never set CONFIG_NO, so none is
                    ' copied into LCL_CONFIG here.
                    sqlite.Cmd.CommandText = " INSERT INTO LCL_CONFIG ( ITEM, VALUECHAR, VALUEINT, KEEP)" _
                        & " Select ITEM, VALUECHAR, VALUEINT, KEEP FROM CMN_CONFIG WHERE ITEM In " & Include _
                        & " And ITEM Not In " _
                        & " (Select ITEM FROM LCL_CONFIG WHERE ITEM In " & Include & ")"
                    sqlite.Cmd.ExecuteNonQuery()
                    sqlite.Cmd.CommandText = " DELETE FROM CMN_CONFIG WHERE ITEM In " & Include
                    sqlite.Cmd.ExecuteNonQuery()
                    sqlite.Trx.Commit()
                End If
            Catch ex As Exception
                Send_Error(System.Reflection.MethodBase.GetCurrentMethod.Name, sqlite.Cmd.CommandText, ex.Message)
                Transfer_Common_Config = False
                If sqlite.Trx IsNot Nothing Then
                    Try
                        sqlite.Trx.Rollback()
                    Catch
                    End Try
                End If
            End Try

            sqlite.Conn.Close()

        End If
        sqlite.Dispose()
        sql.Dispose()
        sql2.Dispose()
    End Function

    ''' <summary>
    ''' Deletes placeholder PRESCRIBERS rows beginning with Choose One and, if the table is then
    ''' empty, rebuilds it from the distinct PRESCRIBER values in MEDS. Each name is upper-cased and
    ''' split by Format_Prescriber_Name; names lacking a first or last name are dropped. Each kept
    ''' prescriber becomes a group of rows sharing one VALUEINT number, all inserted in a single
    ''' transaction.
    ''' </summary>
    Public Sub Transfer_Prescribers_Config(Optional ByVal Portno As Integer = -1)
        If Portno = -1 Then Portno = MySQL_Auth.Port
        Dim SQL As New SQL_Connectors(1)
        Dim sql_MEDS As New SQL_Connectors(1)
        Dim Cmn_NonSQL As New Non_SQL()
        Dim PrescriberList As New List(Of Non_SQL.NameParts)
        If OpenConnection_Port(SQL.Conn, Config_DataBase, Portno) Then
            Try
                SQL.Cmd.CommandText = " DELETE FROM PRESCRIBERS WHERE VALUECHAR LIKE 'Choose One%'"
                SQL.Cmd.ExecuteNonQuery()
                SQL.Cmd.CommandText = " SELECT COUNT(*) FROM PRESCRIBERS"
                ' The rebuild runs only when no prescribers remain, so existing entries are never
                ' merged with names from MEDS.
                If SQL.Cmd.ExecuteScalar = 0 Then

                    If OpenConnection_Port(sql_MEDS.Conn, Manual_Interface_DataBase, Portno) Then
                        ' MEDS is read only if the table exists; otherwise PrescriberList stays
                        ' empty and the transaction below commits with no inserts.
                        If DBMS_Table_Exists(Manual_Interface_DataBase, "MEDS", Portno) Then
                            sql_MEDS.Cmd.CommandText = " SELECT DISTINCT PRESCRIBER FROM MEDS WHERE PRESCRIBER <> ''"
                            sql_MEDS.Rdr = sql_MEDS.Cmd.ExecuteReader
                            While sql_MEDS.Rdr.Read
                                Dim Pr As String = sql_MEDS.Rdr.Item(0).ToString.ToUpper
                                Dim PN As Non_SQL.NameParts = Cmn_NonSQL.Format_Prescriber_Name(Pr)
                                If PN.LastName.Trim.Length > 0 And PN.FirstName.Trim.Length > 0 Then
                                    Dim Mult As Boolean = False
                                    For I As Integer = 0 To PrescriberList.Count - 1
                                        ' Duplicates are judged only on trimmed, lower-cased first
                                        ' and last names, so the title and appellation of the
                                        ' first occurrence are the ones kept.
                                        If PrescriberList(I).FirstName.Trim.ToLower = PN.FirstName.Trim.ToLower And
                                            PrescriberList(I).LastName.Trim.ToLower = PN.LastName.Trim.ToLower Then
                                            Mult = True
                                        End If
                                    Next
                                    If Not Mult Then
                                        PrescriberList.Add(PN)
                                    End If
                                End If
                            End While
                            sql_MEDS.Rdr.Close()
                            sql_MEDS.Conn.Close()
                        End If
                    End If
                    SQL.Trx = SQL.Conn.BeginTransaction
                    SQL.Cmd.Transaction = SQL.Trx
                    For I As Integer = 0 To PrescriberList.Count - 1
                        SQL.Cmd.CommandText = " INSERT INTO PRESCRIBERS ( ITEM, VALUECHAR, VALUEINT) VALUES ('PRESC ID','',"
                        ' VALUEINT ties the rows of one prescriber together: the third kept name
                        ' gets 3 on its ID, last-name, first-name and any title or appellation
                        ' rows.
                        SQL.Cmd.CommandText &= (I + 1).ToString & ")"
                        SQL.Cmd.ExecuteNonQuery()
                        If PrescriberList(I).Title.Trim.Length > 0 Then
                            SQL.Cmd.CommandText = " INSERT INTO PRESCRIBERS ( ITEM, VALUECHAR, VALUEINT) VALUES ('PRESC TITLE','" _
                            & PrescriberList(I).Title.ToString.Replace("'", "''") & "'," & (I + 1).ToString & ")"
                            SQL.Cmd.ExecuteNonQuery()
                        End If
                        If PrescriberList(I).Appellation.Trim.Length > 0 Then
                            SQL.Cmd.CommandText = " INSERT INTO PRESCRIBERS ( ITEM, VALUECHAR, VALUEINT) VALUES ('PRESC APPEL','" _
                                & PrescriberList(I).Appellation.ToString.Replace("'", "''") & "'," & (I + 1).ToString & ")"
                            SQL.Cmd.ExecuteNonQuery()
                        End If
                        SQL.Cmd.CommandText = " INSERT INTO PRESCRIBERS ( ITEM, VALUECHAR, VALUEINT) VALUES ('PRESC LASTNAME','" _
                            & PrescriberList(I).LastName.Replace("'", "''") & "'," & (I + 1).ToString & ")"
                        SQL.Cmd.ExecuteNonQuery()

                        SQL.Cmd.CommandText = " INSERT INTO PRESCRIBERS ( ITEM, VALUECHAR, VALUEINT) VALUES ('PRESC FIRSTNAME','" _
                            & PrescriberList(I).FirstName.Replace("'", "''") & "'," & (I + 1).ToString & ")"
                        SQL.Cmd.ExecuteNonQuery()
                    Next

                    SQL.Trx.Commit()

                End If
            Catch ex As Exception
                ' A stack trace with file information is passed to Send_Error along with the
                ' message and the failing SQL text.
                Dim st As New StackTrace(ex, True)
                Send_Error(System.Reflection.MethodBase.GetCurrentMethod.Name, SQL.Cmd.CommandText, ex.Message, st)
                If SQL.Trx IsNot Nothing Then SQL.Trx.Rollback()
            End Try
            SQL.Conn.Close()
        End If
        SQL.Dispose()
        sql_MEDS.Dispose()
    End Sub

End Class
