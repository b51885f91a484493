' Loads the shared configuration record in one pass over several sources: first the server
' database tables (CMN_CONFIG, then STORES, FACILITIES, INT_TIMES, PRESCRIBERS and SIGS), then the
' local SQLite LCL_CONFIG table, and finally a block of derived values and defaults. Each table is
' read as ITEM/VALUECHAR/VALUEINT rows, and a Select Case on ITEM routes each row into fields of
' the ByRef Config structure. Grouped tables use VALUEINT or STORE_NO as the group key and rely on
' their ORDER BY to keep a group's rows together. Config is reset first, so every call rebuilds it
' from scratch. Later stages read fields set by earlier ones, such as ExtractFileName, No_Ping,
' Interface_Name, Drug_Forms and Languages. Keys with no matching case are collected in NotFound
' lists instead of raising errors.
Imports System.Data.SQLite
Partial Public Class SQL_Cls
    Implements IDisposable


    ''' <summary>
    ''' Fills Config in place. PortNo = -1 means "use MySQL_Auth.Port". The chosen port is also
    ''' passed to DBMS_Table_Exists, Get_Config_List and Save_Modified_Languages, so all of them
    ''' work against the same server. If the server connection cannot be opened, every server table
    ''' is skipped and Config holds only reset values, local SQLite values and the defaults added at
    ''' the end. Failures inside most read loops are reported through Send_Error and end only that
    ''' table's loop. Rows already read stay in Config.
    ''' </summary>
    Public Sub Exec_Load_Common_Config(ByRef Config As Non_SQL.Common_Config_Struc, Optional ByVal PortNo As Integer = -1)

        ' This one connection, command and reader serve every server query below. Each query
        ' reassigns CommandText on the same command object, so the previous reader is closed
        ' before the next ExecuteReader or ExecuteNonQuery runs on the connection.
        Dim MySQL As New SQL_Connectors(1)
        Dim ItemStr As String
        Dim ValueCharStr As String
        Dim ValueIntInt As Integer
        Dim ValueDate As Date
        ' Counts the STORES rows read so far. Zero identifies the first row, where the store list
        ' is cleared and the first store number is taken.
        Dim Store_Value As Integer
        ' These record structures are reused from row to row. Each branch sets the fields it
        ' stores before adding the record, so values left over from an earlier row are
        ' overwritten, not carried forward.
        Dim Drug_Form_Rec As Non_SQL.Drug_Forms_Struc
        Dim Abbrev_Rec As Non_SQL.Abbreviations_Struc
        Dim Pharmacist_Rec As Non_SQL.Pharmacist_Struc
        ' Set when Apply_Language reports a translation or when Add_Default_Languages grows the
        ' list. Only when it is True is the language list written back at the end.
        Dim Languages_Updated As Boolean = False
        Dim Color_Rec As Non_SQL.PTL_Qty_Color_Struc
        Dim Talvoria_Rec As Non_SQL.Talvoria_Inventory_Struc
        Dim Pharmacy_Rec As Non_SQL.Pharmacy_Struc
        ' Set when any pharmacy key is still found in CMN_CONFIG. That triggers the copy of those
        ' keys into STORES and their removal from CMN_CONFIG.
        Dim Pharmacy_Loaded As Boolean = False
        Dim SQLite As SQLite_Connectors
        Dim Prt_Offsets As Non_SQL.Printer_OffSets_Struc
        Dim Facility_Rec As Non_SQL.Facility_Struc
        ' The value -1 means "no facility row read yet". It stops the group-boundary test from
        ' pushing an empty record on the first row. The same sentinel idea is used for Int_No and
        ' Prescriber_No.
        Dim Fac_No As Integer = -1
        Dim Intake_Times_Rec As Non_SQL.Int_Times_Struc
        Dim Int_No As Integer = -1
        ' Filled while scanning the loaded intake-time sets, to decide whether the built-in named
        ' set must be appended and whether it should become the default.
        Dim Zentaza_Cfg As Boolean
        Dim Has_Default As Boolean
        Dim Max_Int_No As Integer
        Dim Prescriber_Rec As Non_SQL.Prescribers_Struc
        Dim Prescriber_No As Integer = -1
        Dim SIGS_Count As Integer
        Dim SIG_Rec As Non_SQL.SIGS_Struc

        ' Resetting first empties the lists and gives default values to every field that no table
        ' row sets. Because Config is ByRef, the caller's variable is replaced by the rebuilt
        ' record.
        Config = Reset_Common_Config(Config)
        'COMMON CONFIG TABLE
        If PortNo = -1 Then
            PortNo = MySQL_Auth.Port
        End If
        ' Everything up to the matching End If needs the server connection. On failure the whole
        ' block is skipped silently, and the local SQLite stage still runs.
        If OpenConnection_Port(MySQL.Conn, Config_DataBase, PortNo) Then
            Try
                ' ORDER BY 1, 3 sorts by ITEM and then by VALUEINT. Multi-row keys such as DRUG
                ' FORM, ABBREVIATION, LANGUAGE and COLOR SET therefore arrive in number order. For
                ' single-valued keys, a later duplicate row overwrites the earlier value. This
                ' alphabetical order also decides which of two overlapping keys is applied last.
                MySQL.Cmd.CommandText = "SELECT ITEM, VALUECHAR, VALUEINT FROM CMN_CONFIG ORDER BY 1, 3"
                MySQL.Rdr = MySQL.Cmd.ExecuteReader
                While MySQL.Rdr.Read
                    ItemStr = MySQL.Rdr.Item(0).ToString
                    ValueCharStr = MySQL.Rdr.Item(1).ToString
                    ' VALUEINT is converted to Integer by late binding. A value that cannot be
                    ' converted throws here, and the Catch below then ends the whole CMN_CONFIG
                    ' loop, leaving all later keys unread.
                    ValueIntInt = MySQL.Rdr.Item(2)
                    ' Every key read is recorded, including keys with no case. Numbered keys also
                    ' get a second entry, such as "DRUG FORM3", added in their own branch.
                    Config.Item_List.Add(ItemStr)
                    Select Case ItemStr
                        Case "LOGOFILE"
                            Config.LogoFileName = ValueCharStr
                        Case "PHARM_ID"
                            Config.Pharm_ID = ValueCharStr
                        Case "BIRTHDATE RESET"
                            ' CBool on text accepts "True"/"False" in any case, or numeric text (0
                            ' is False). Any other text, including an empty string, throws and
                            ' aborts the rest of this table's loop.
                            Config.BirthDate_Reset = CBool(ValueCharStr)
                        Case "BACKUP OTHER SOLUTION"
                            Config.Backup_Other_Solution = CBool(ValueCharStr)
                        Case "BACKUP FOLDER"
                            Config.Backup_Folder = ValueCharStr
                        Case "BACKUP ALERT"
                            Config.Backup_Alert = ValueCharStr
                        Case "BACKUP TIME"
                            Config.Backup_Time = ValueCharStr
                        Case "BACKUP USERID"
                            Config.Backup_Userid = ValueCharStr
                        Case "BACKUP CORPORATE"
                            Config.Backup_Corporate = CBool(ValueCharStr)
                        Case "BACKUP PASSWORD"
                            ' The password is stored encrypted, and Cmn_NonSQL.AES_Decrypt turns
                            ' it back into plain text as it is loaded.
                            Config.Backup_Password = Cmn_NonSQL.AES_Decrypt(ValueCharStr)
                        Case "BACKUP ARCHIVE"
                            Config.Backup_Archive = CBool(ValueCharStr)
                        Case "BACKUP CHECK"
                            Config.Backup_Check = CBool(ValueCharStr)
                        Case "BACKUP FREQUENCY"
                            Config.Backup_Frequency = ValueCharStr
                        Case "BACKUP DAY"
                            Config.Backup_Day = ValueCharStr
                        Case "BACKUP COPIES"
                            Config.Backup_Copies = ValueIntInt
                        Case "BACKUP DRUG DB"
                            Config.Backup_Drug_DB = CBool(ValueCharStr)
                        Case "BACKUP PILL PHOTOS"
                            Config.Backup_Pill_Photos = CBool(ValueCharStr)
                        Case "BACKUP IN PROGRESS"
                            Config.Backup_In_Progress = ValueCharStr
                        Case "ICON AM"
                            Config.Icon_AM = ValueCharStr
                        Case "ICON PM"
                            Config.Icon_PM = ValueCharStr
                        Case "ICON SP"
                            Config.Icon_SP = ValueCharStr
                        Case "ICON HS"
                            Config.Icon_HS = ValueCharStr
                        Case "ICON PRN"
                            Config.Icon_PRN = ValueCharStr
                        Case "MAX VERSION"
                            Config.MAX_Version = ValueCharStr
                        Case "MAN INT SYNCHRO"
                            Config.Man_Int_Main_Synchro = CBool(ValueCharStr)
                        Case "PHARMASERV DUPLICATES"
                            Config.Interface_Dups = CBool(ValueCharStr)
                        Case "LAST DRUG REFRESH"
                            ' Dates are stored as text, and Cmn_NonSQL.Return_Date converts the
                            ' stored text to a Date value.
                            Config.Last_Drug_Refresh = Cmn_NonSQL.Return_Date(ValueCharStr)
                        Case "LAST PHARM ID RESET"
                            Config.Last_PharmID_Reset = Cmn_NonSQL.Return_Date(ValueCharStr)
                        Case "LAST PHOTO REFRESH"
                            Config.Last_Photo_Refresh = Cmn_NonSQL.Return_Date(ValueCharStr)
                        Case "LAST VALIDATE PATCH"
                            Config.Last_Validate_Patch = Cmn_NonSQL.Return_Date(ValueCharStr)
                        Case "LAST CONFIG SETTINGS"
                            Config.Last_Config_Settings = Cmn_NonSQL.Return_Date(ValueCharStr)
                        Case "INTERFACE"
                            Config.Interface_Name = ValueCharStr
                            ' One particular stored interface name is replaced with another. Every
                            ' later comparison against Interface_Name, in this method and
                            ' elsewhere, therefore sees only the replacement.
                            If Config.Interface_Name = "MicroMerchant" Then Config.Interface_Name = "PrimeRx Enterprise"
                        Case "RETENTION PERIOD"
                            Config.Retention_Period = ValueIntInt
                        Case "ARCHIVE PERIOD"
                            Config.Archive_Period = ValueIntInt
                        Case "ARCHIVE ERRORS"
                            Config.Archive_Errors = CBool(ValueCharStr)
                        Case "ARCHIVE CLEANUP"
                            Config.Archive_Cleanup = CBool(ValueCharStr)
                        Case "HISTORY ERRORS"
                            Config.History_Errors = CBool(ValueCharStr)
                        Case "SECURITY USE"
                            Config.Security = CBool(ValueCharStr)
                        Case "SECURITY TV USE"
                            Config.Security_TV_Use = CBool(ValueCharStr)
                        Case "SECURITY ENCRYPT AT REST"
                            Config.Security_Encrypt_At_Rest = CBool(ValueCharStr)
                        Case "SECURITY PASSWORD"
                            ' A VALUEINT of 2 applies a whole preset of password rules, and any
                            ' other value changes nothing. "PASSWORD ..." and "SECURITY DOUBLE
                            ' LOGON" keys sort before "SECURITY PASSWORD". So the preset
                            ' overwrites any of those individual settings read earlier in the
                            ' loop.
                            If ValueIntInt = 2 Then
                                Config.Security_Chars = 8
                                Config.Security_Double_Logon = True
                                Config.Security_Force_PW_Change = 365
                                Config.Security_No_Reuse_Cnt = 4
                                Config.Security_Number = False
                                Config.Security_Revoke_Tries = 0
                                Config.Security_Sepcial_Char = True
                                Config.Security_Upper_Lower = True
                                Config.Security_Consecutive = 2
                            End If
                        Case "SECURITY STRONG PASSWORD"
                            ' This compares exactly against "True", case-sensitively. The preset
                            ' matches the one above except Security_Consecutive is 3 instead of 2.
                            ' "SECURITY STRONG PASSWORD" sorts after "SECURITY PASSWORD", so when
                            ' both are enabled this preset wins and Consecutive ends at 3.
                            If ValueCharStr = "True" Then
                                Config.Security_Chars = 8
                                Config.Security_Double_Logon = True
                                Config.Security_Force_PW_Change = 365
                                Config.Security_No_Reuse_Cnt = 4
                                Config.Security_Number = False
                                Config.Security_Revoke_Tries = 0
                                Config.Security_Sepcial_Char = True
                                Config.Security_Upper_Lower = True
                                Config.Security_Consecutive = 3
                            End If
                        Case "SECURITY AUTO_LOGOFF"
                            Config.Security_Auto_Logoff = ValueIntInt
                        Case "PASSWORD CHARS"
                            Config.Security_Chars = ValueIntInt
                        Case "PASSWORD FORCE CHANGE"
                            Config.Security_Force_PW_Change = ValueIntInt
                        Case "PASSWORD NO REUSE"
                            Config.Security_No_Reuse_Cnt = ValueIntInt
                        Case "PASSWORD REVOKE TRIES"
                            Config.Security_Revoke_Tries = ValueIntInt
                        Case "PASSWORD UPPER LOWER"
                            Config.Security_Upper_Lower = CBool(ValueCharStr)
                        Case "PASSWORD NUMBER"
                            Config.Security_Number = CBool(ValueCharStr)
                        Case "PASSWORD SPECIAL"
                            Config.Security_Sepcial_Char = CBool(ValueCharStr)
                        Case "PASSWORD CONSECUTIVE"
                            Config.Security_Consecutive = ValueIntInt
                        Case "SECURITY DOUBLE LOGON"
                            Config.Security_Double_Logon = CBool(ValueCharStr)
                        Case "SECURITY LOGON"
                            Config.Security_Logon_Function = CBool(ValueCharStr)
                        Case "SECURITY CONFIG"
                            Config.Security_Config_Function = CBool(ValueCharStr)
                        ' Both SECURITY CONFIG and SECURITY CMN_CONFIG write the same field.
                        ' "SECURITY CMN_CONFIG" sorts first, so when both rows exist the SECURITY
                        ' CONFIG value is the one kept.
                        Case "SECURITY CMN_CONFIG"
                            Config.Security_Config_Function = CBool(ValueCharStr)
                        Case "SECURITY MANUAL"
                            Config.Security_Manual_Function = CBool(ValueCharStr)
                        Case "SECURITY MEDS"
                            Config.Security_Meds_Function = CBool(ValueCharStr)
                        Case "SECURITY REPRINT"
                            Config.Security_Reprint_Function = CBool(ValueCharStr)
                        Case "MAIL_USERID"
                            Config.MAil_Userid = ValueCharStr
                        Case "MAIL_PASSWORD"
                            Config.Mail_password = ValueCharStr
                        Case "SUPPORT USERIDS"
                            Config.Support_Userids = ValueCharStr
                        Case "ALWAYS IMPORT"
                            Config.Always_Import = CBool(ValueCharStr)
                        Case "ALWAYS ABBREV"
                            Config.Abbrev_Always = CBool(ValueCharStr)
                        Case "FORCE GUID"
                            Config.Force_GUID = ValueCharStr
                        Case "FORCE GUID MACHINE NAME"
                            Config.Force_GUID_Machine_Name = ValueCharStr
                        Case "IMPORT OPTION"
                            Config.Import_Option = ValueCharStr
                        Case "DRUG FORM"
                            Dim DrugForm As String()
                            ' The value has the form "FORM|DESC|INPACK", and VALUEINT is the form
                            ' number. The first segment is the form code. Text without a pipe
                            ' yields a single segment, which is the whole value.
                            DrugForm = Split(ValueCharStr, "|")
                            Drug_Form_Rec.Form_No = ValueIntInt
                            Dim Match_Found As Boolean = False
                            ' A form whose code already appears in Drug_Forms (compared in upper
                            ' case) is not added again. The numbered Item_List entry is still
                            ' recorded for it.
                            For TestCnt = 0 To Config.Drug_Forms.Count - 1
                                If Config.Drug_Forms(TestCnt).Form.ToUpper = DrugForm(0).ToUpper Then Match_Found = True
                            Next
                            Config.Item_List.Add("DRUG FORM" & ValueIntInt.ToString)
                            If Not Match_Found Then
                                If ValueCharStr.Contains("|") Then
                                    DrugForm = Split(ValueCharStr, "|")
                                    Drug_Form_Rec.Form = DrugForm(0)
                                    Drug_Form_Rec.Desc = DrugForm(1)
                                    ' The third segment counts as True only when its trimmed,
                                    ' upper-cased text is "TRUE". When it is missing, In_Pack
                                    ' defaults to True. Example: "TAB|Tablet" gives Form TAB, Desc
                                    ' Tablet, In_Pack True. "CAP|Capsule| false" gives In_Pack
                                    ' False.
                                    If DrugForm.Length >= 3 Then
                                        Drug_Form_Rec.In_Pack = (DrugForm(2).Trim.ToUpper = "TRUE")
                                    Else
                                        Drug_Form_Rec.In_Pack = True
                                    End If
                                    Config.Drug_Forms.Add(Drug_Form_Rec)
                                Else
                                    ' A value without a pipe is used as both code and description
                                    ' and is treated as in-pack. Example: "PATCH" gives Form and
                                    ' Desc both "PATCH".
                                    Drug_Form_Rec.Form = ValueCharStr
                                    Drug_Form_Rec.Desc = ValueCharStr
                                    Drug_Form_Rec.In_Pack = True
                                    Config.Drug_Forms.Add(Drug_Form_Rec)
                                End If
                            End If
                        Case "ABBREVIATION"
                            Dim Abbrev As String()
                            ' The value has the form "SEARCH|ABBREV|W|F", and VALUEINT is the
                            ' abbreviation number. A value with any other number of segments is
                            ' dropped, though its numbered Item_List entry is still recorded.
                            Abbrev = Split(ValueCharStr, "|")
                            Abbrev_Rec.Abbrev_No = ValueIntInt
                            Config.Item_List.Add("ABBREVIATION" & ValueIntInt.ToString)
                            If Abbrev.Length = 4 Then
                                Abbrev_Rec.Search_Term = Abbrev(0)
                                Abbrev_Rec.Abbrev = Abbrev(1)
                                ' A flag is True only for the exact letter "T". Example:
                                ' "TABLET|TAB|T|F" gives whole-word matching on, and replacement
                                ' is allowed on the first word.
                                Abbrev_Rec.Whole_Word_Only = Abbrev(2) = "T"
                                Abbrev_Rec.Not_On_First_Word = Abbrev(3) = "T"
                                Config.Abbreviations.Add(Abbrev_Rec)
                            End If
                        Case "LANGUAGE"
                            Dim LangaugeList As Non_SQL.Language_Struc
                            ' Apply_Language builds the language record from the stored text and
                            ' number. Its Translation_Done flag marks that the record changed, and
                            ' that change later causes Save_Modified_Languages to run.
                            LangaugeList = Apply_Language(ValueCharStr, ValueIntInt)
                            If LangaugeList.Translation_Done Then Languages_Updated = True
                            Config.Languages.Add(LangaugeList)
                            Config.Item_List.Add(LangaugeList.Full)
                        Case "PRESC STATE FORMAT"
                            Config.Presc_State_Format = ValueIntInt
                        Case "PRESC VIEW FORMAT"
                            Config.Presc_View_Format = ValueIntInt
                        Case "USE PILL PHOTOS"
                            Config.Use_Pill_Photos = CBool(ValueCharStr)
                        Case "REPORT DEFAULTS ADDED"
                            'VERSION DB* Only way to get here is if they are not already added, so assume they aere added
                            Config.Report_Defaults_Added = True
                        Case "PILL_PHOTOS_WEBCAM"
                            Config.Photos_WebCam = CBool(ValueCharStr)
                        Case "MULTIUSER"
                            Config.Multi_User = ValueCharStr
                        Case "COLOR SET"
                            Dim Color_Set_Rec As Non_SQL.Color_Set_Struc
                            Dim ColorSet As String()
                            ' The value has the form "NAME|AM|PM|SP|HS|PRN": a name followed by
                            ' five integer colour values. Other segment counts are ignored. A
                            ' non-integer segment makes CInt throw, which ends the loop.
                            ColorSet = Split(ValueCharStr, "|")
                            If ColorSet.Length = 6 Then
                                Color_Set_Rec.Color_Set_No = ValueIntInt
                                Color_Set_Rec.Color_Set_Name = ColorSet(0)
                                Color_Set_Rec.Color_AM = CInt(ColorSet(1))
                                Color_Set_Rec.Color_PM = CInt(ColorSet(2))
                                Color_Set_Rec.Color_SP = CInt(ColorSet(3))
                                Color_Set_Rec.Color_HS = CInt(ColorSet(4))
                                Color_Set_Rec.Color_PRN = CInt(ColorSet(5))
                                Config.Color_Sets.Add(Color_Set_Rec)
                                ' Unlike DRUG FORM and ABBREVIATION, this Item_List entry is keyed
                                ' by the set's name, not its number. Example: name "Basic" is
                                ' recorded as "COLORSETBasic".
                                Config.Item_List.Add("COLORSET" & ColorSet(0))
                            End If
                        Case "LAST_SAVE", "LAST_SERIAL"
                            'Just used for grid saving
                        Case "HL7_ALL_MEDS", "HL7_REFILL_HOLD", "HL7_USE_DB_DESC", "HL7_DRUG_NAME", "HL7_FILES", "HL7_PROCESSED_FILES", "HL7_RDE_PORT", "HL7_RDE_IP", "HL7_ADT_PORT", "HL7_ADT_IP", "HL7_FILL_LIST", "HL7_EPIC_PRN_TQ1", "HL7_FREQUENCY_CODE_SKIP", "HL7_EXPIRED_RETENTION", "HL7_SPECIALIZED_MED_AS", "HL7_FACILITY", "HL7_STORES", "HL7_LOG_LEVEL", "HL7_LOG_SIZE"
                            'Read by Exec_Load_HL7_Config
                        Case "SERVER MEMORY"
                            Config.Server_Memory = ValueIntInt
                        Case "DB_INFO"
                            Config.DB_Info = ValueCharStr
                        Case "ALERT DRUG DB"
                            Config.Alert_Drug_DB = ValueIntInt
                        Case "ALERT PILL PHOTOS"
                            Config.Alert_Pill_Photos = ValueIntInt
                        Case "MYSQL_PERF"
                            Config.MySQL_Perf = ValueIntInt
                        ' The pharmacy keys are not stored in Config here. They only raise the
                        ' flag, because their rows are copied into STORES and then deleted from
                        ' CMN_CONFIG after the loop.
                        Case "PHARMNAME", "PHARMADR1", "PHARMADR2", "PHARMCITY", "PHARMSTATE", "PHARM STATE PRINT", "PHARMZIP", "PHARMPHONE", "PHARMDEA", "PHARM NPI", "PHARM_EMAIL", "PHARMFAX", "PHARMACIST"
                            Pharmacy_Loaded = True
                        Case "HL7 SOCKET READER"
                            Config.HL7_Socket_Reader_Active = ValueCharStr
                        Case "HL7 SERVICE ACTIVE"
                            Config.HL7_Service_Active = CBool(ValueCharStr)
                        Case "TALVORIA INVENTORY"
                            Dim Cassette As String()
                            ' The value has the form "NDC|drug name", and VALUEINT is the cassette
                            ' number. Values without exactly two segments are skipped.
                            Cassette = Split(ValueCharStr, "|")
                            If Cassette.Length = 2 Then
                                Talvoria_Rec.NDC = Cassette(0)
                                Talvoria_Rec.DrugName = Cassette(1)
                                Talvoria_Rec.Cassette_No = ValueIntInt
                                Config.Yuy_Inventory.Add(Talvoria_Rec)
                            End If
                        Case Else
                            ' Keys with no matching case are kept so they remain visible to other
                            ' code, and reading does not fail because of them.
                            Config.NotFound_Item_List.Add(ItemStr)
                    End Select
                End While
            Catch ex As Exception
                Dim st As StackTrace = New StackTrace(ex, True)
                Send_Error(System.Reflection.MethodBase.GetCurrentMethod.Name, MySQL.Cmd.CommandText, ex.Message, st)
            End Try
            ' The reader is closed here whether the loop finished normally or left through the
            ' Catch. STORES is queried on the same connection next.
            If Not MySQL.Rdr Is Nothing Then
                If Not MySQL.Rdr Is Nothing Then MySQL.Rdr.Close()
            End If

            ' Moves pharmacy keys out of CMN_CONFIG. STORES is created if it is missing. The keys
            ' are copied as store 0 only when store 0 has no rows yet, so existing store data is
            ' never overwritten. The keys are then deleted from CMN_CONFIG either way, so this
            ' flag stays False on later loads. These statements are not inside a Try, so a failure
            ' here reaches the caller.
            If Pharmacy_Loaded Then
                If Not DBMS_Table_Exists(Config_DataBase, "STORES", PortNo) Then Create_Table(Config_DataBase, "STORES")
                MySQL.Cmd.CommandText = "SELECT COUNT(*) FROM STORES WHERE STORE_NO = 0"
                ' ExecuteScalar returns an Object, and the comparison with 0 is done by late
                ' binding on the count it returns.
                If MySQL.Cmd.ExecuteScalar = 0 Then
                    MySQL.Cmd.CommandText = "INSERT INTO STORES (ITEM, VALUEINT, VALUECHAR, STORE_NO) SELECT ITEM, VALUEINT, VALUECHAR, 0 FROM CMN_CONFIG WHERE ITEM IN ("
                    MySQL.Cmd.CommandText &= "'PHARMNAME','PHARMADR1','PHARMADR2','PHARMCITY','PHARMSTATE','PHARM STATE PRINT','PHARMZIP','PHARMPHONE','PHARMDEA','PHARM NPI','PHARM_EMAIL','PHARMFAX','PHARMACIST')"
                    MySQL.Cmd.ExecuteNonQuery()
                End If
                MySQL.Cmd.CommandText = "DELETE FROM CMN_CONFIG WHERE ITEM IN ('PHARMNAME','PHARMADR1','PHARMADR2','PHARMCITY','PHARMSTATE','PHARM STATE PRINT','PHARMZIP','PHARMPHONE','PHARMDEA','PHARM NPI','PHARM_EMAIL','PHARMFAX','PHARMACIST')"
                MySQL.Cmd.ExecuteNonQuery()
            End If

            ' Starts the first store record. Later records are created at each change of STORE_NO.
            Pharmacy_Rec = Reset_Pharmacy(Pharmacy_Rec)
            Store_Value = 0
            Try
                ' Sorting by STORE_NO first keeps each store's rows contiguous. A change in that
                ' column then marks where one store ends and the next begins.
                MySQL.Cmd.CommandText = "SELECT ITEM, VALUECHAR, VALUEINT, STORE_NO FROM STORES ORDER BY 4,1,3"
                MySQL.Rdr = MySQL.Cmd.ExecuteReader

                While MySQL.Rdr.Read
                    ItemStr = MySQL.Rdr.Item(0).ToString
                    ValueCharStr = MySQL.Rdr.Item(1).ToString
                    ValueIntInt = MySQL.Rdr.Item(2)
                    ' On the first row, the record takes that row's store number, and any
                    ' Pharm_Info entries already present are discarded. The list then holds only
                    ' stores read from this table.
                    If Store_Value = 0 Then
                        Pharmacy_Rec.Pharm_No = CInt(MySQL.Rdr.Item(3))
                        Config.Pharm_Info(0).Pharmacist.Clear()
                        Config.Pharm_Info.Clear()
                    ElseIf Pharmacy_Rec.Pharm_No <> MySQL.Rdr.Item(3) Then
                        Config.Pharm_Info.Add(Pharmacy_Rec)
                        Pharmacy_Rec = New Non_SQL.Pharmacy_Struc
                        Pharmacy_Rec = Reset_Pharmacy(Pharmacy_Rec)
                        Pharmacy_Rec.Pharm_No = MySQL.Rdr.Item(3)
                    End If
                    Store_Value += 1
                    Pharmacy_Rec.Item_list.Add(ItemStr)
                    Select Case ItemStr
                        Case "PHARMNAME"
                            Pharmacy_Rec.Pharm_Name = ValueCharStr
                        Case "PHARMADR1"
                            Pharmacy_Rec.Pharm_Adr1 = ValueCharStr
                        Case "PHARMADR2"
                            Pharmacy_Rec.Pharm_Adr2 = ValueCharStr
                        Case "PHARMCITY"
                            Pharmacy_Rec.Pharm_City = ValueCharStr
                        Case "PHARMSTATE"
                            Pharmacy_Rec.Pharm_State = ValueCharStr
                            ' When the Cmn_NonSQL employee check is true and DataDir has no
                            ' AUTOTEST.TXT file, the stored state is replaced with a fixed value
                            ' for this session. Only the loaded copy changes, not the table.
                            If Cmn_NonSQL.Is_Zentaza_Employee() AndAlso Not My.Computer.FileSystem.FileExists(DataDir & "\AUTOTEST.TXT") Then
                                Pharmacy_Rec.Pharm_State = "ZZ - Other"
                            End If
                        Case "PHARM STATE PRINT"
                            Pharmacy_Rec.Pharm_State_Print = ValueIntInt
                        Case "PHARMZIP"
                            Pharmacy_Rec.Pharm_Zip = ValueCharStr
                        Case "PHARMPHONE"
                            Pharmacy_Rec.Pharm_Phone = ValueCharStr
                        Case "PHARMDEA"
                            Pharmacy_Rec.Pharm_DEA = ValueCharStr
                        Case "PHARM NPI"
                            'VERSION DB* 7/1/2019 The PHARM NPI is now actually populated with the NPI. The PHARM NPI in all SQL is still the PHARM DEA.
                            Pharmacy_Rec.Pharm_NPI = ValueCharStr
                        Case "PHARM_EMAIL"
                            Pharmacy_Rec.Pharm_eMail = ValueCharStr
                        Case "PHARMFAX"
                            Pharmacy_Rec.Pharm_Fax = ValueCharStr
                        Case "PHARMACIST"
                            ' Blank pharmacist names are skipped, so a store can end the loop with
                            ' an empty pharmacist list. The loop below handles that case.
                            If ValueCharStr.Trim.Length > 0 Then
                                Pharmacist_Rec.Pharmacist = ValueCharStr
                                Pharmacist_Rec.Pharmacist_No = ValueIntInt
                                Pharmacy_Rec.Pharmacist.Add(Pharmacist_Rec)
                            End If
                    End Select

                End While
                If Not MySQL.Rdr Is Nothing Then
                    If Not MySQL.Rdr Is Nothing Then MySQL.Rdr.Close()
                End If
                ' The store being built when the loop ends is added here, because the boundary
                ' test adds a record only when the next store starts. If STORES has no rows, a
                ' freshly reset record is still added.
                Config.Pharm_Info.Add(Pharmacy_Rec)
                Pharmacist_Rec.Pharmacist = ""
                Pharmacist_Rec.Pharmacist_No = 0
                ' Each store with no pharmacists gets one blank entry (name "", number 0). Every
                ' Pharmacist list therefore has at least one element after loading.
                For Cnt = 0 To Config.Pharm_Info.Count - 1
                    If Config.Pharm_Info(Cnt).Pharmacist.Count = 0 Then Config.Pharm_Info(Cnt).Pharmacist.Add(Pharmacist_Rec)
                Next
            Catch ex As Exception
                Dim st As StackTrace = New StackTrace(ex, True)
                Send_Error(System.Reflection.MethodBase.GetCurrentMethod.Name, MySQL.Cmd.CommandText, ex.Message, st)
                If Not MySQL.Rdr Is Nothing Then MySQL.Rdr.Close()
            End Try

            'FACILITIES TABLE
            Fac_No = -1
            Facility_Rec = Cmn_NonSQL.Reset_Facility()
            ' Facilities are grouped by VALUEINT, which holds the facility number. The ORDER BY
            ' keeps each facility's rows together.
            MySQL.Cmd.CommandText = "Select ITEM, VALUECHAR, VALUEINT FROM FACILITIES ORDER BY 3"
            Try
                MySQL.Rdr = MySQL.Cmd.ExecuteReader
                While MySQL.Rdr.Read
                    ItemStr = MySQL.Rdr.Item(0).ToString
                    ValueCharStr = MySQL.Rdr.Item(1).ToString
                    ValueIntInt = MySQL.Rdr.Item(2)
                    ' Starting a new facility number finishes the previous record. Example: rows
                    ' numbered 1, 1, 2 add facility 1 when the first row of 2 arrives, and
                    ' facility 2 is added after the loop.
                    If ValueIntInt <> Fac_No And Fac_No <> -1 Then
                        Config.Facilities.Add(Facility_Rec)
                        Facility_Rec = Cmn_NonSQL.Reset_Facility()
                    End If
                    Facility_Rec.Item_List.Add(ItemStr)
                    Fac_No = ValueIntInt
                    Facility_Rec.Fac_No = ValueIntInt
                    Select Case ItemStr
                        Case "FAC ID"
                            Facility_Rec.Facility_ID = ValueCharStr
                        Case "FAC NAME"
                            Facility_Rec.Facility_name = ValueCharStr
                        Case "FAC ADR1"
                            Facility_Rec.Facility_Adr1 = ValueCharStr
                        Case "FAC ADR2"
                            Facility_Rec.Facility_Adr2 = ValueCharStr
                        Case "FAC CITY"
                            Facility_Rec.Facility_City = ValueCharStr
                        Case "FAC STATE"
                            Facility_Rec.Facility_State = ValueCharStr
                        Case "FAC ZIP"
                            Facility_Rec.Facility_Zip = ValueCharStr
                        Case "FAC PHONE"
                            ' The phone number is normalised by Cmn_NonSQL.Format_Phone as it is
                            ' loaded, not stored as typed.
                            Facility_Rec.Facility_Phone = Cmn_NonSQL.Format_Phone(ValueCharStr)
                        Case "FAC INTAKE"
                            Facility_Rec.Facility_Intake = ValueCharStr
                        Case "FAC CUSTOM_SET"
                            Facility_Rec.Facility_Custom_Set = ValueCharStr
                        Case "FAC CONFIG"
                            Facility_Rec.Facility_Config = ValueCharStr
                        Case "FAC GUID"
                            Facility_Rec.Facility_GUID = ValueCharStr
                        Case "FAC EMAR CIE"
                            Facility_Rec.Facility_eMAR_Cie = ValueCharStr
                        Case "FAC EMAR 2D"
                            ' The flag is True only when the trimmed value equals "TRUE" in any
                            ' case. Anything else, including an empty value, gives False.
                            Facility_Rec.Facility_eMAR_2D = (ValueCharStr.ToUpper.Trim = "TRUE")
                        Case "FAC ACC PATH"
                            Facility_Rec.Facility_eMAR_ACC_Path = ValueCharStr
                        Case "FAC DATE FORMAT"
                            ' Four named values map to fixed integer codes. Any other value must
                            ' be integer text. Non-numeric text makes CInt throw, which ends the
                            ' facilities loop and drops the facility being built.
                            Select Case ValueCharStr
                                Case "DATE+DAY"
                                    Facility_Rec.Facility_Date_Format = 30
                                Case "DAY"
                                    Facility_Rec.Facility_Date_Format = 23
                                Case "NOTHING"
                                    Facility_Rec.Facility_Date_Format = 0
                                Case "STD"
                                    Facility_Rec.Facility_Date_Format = -1
                                Case Else
                                    Facility_Rec.Facility_Date_Format = CInt(ValueCharStr)
                            End Select
                    End Select
                End While
                If Not MySQL.Rdr Is Nothing Then
                    If Not MySQL.Rdr Is Nothing Then MySQL.Rdr.Close()
                End If
            Catch ex As Exception
                Dim st As StackTrace = New StackTrace(ex, True)
                Send_Error(System.Reflection.MethodBase.GetCurrentMethod.Name, MySQL.Cmd.CommandText, ex.Message, st)
                If Not MySQL.Rdr Is Nothing Then MySQL.Rdr.Close()
            End Try
            ' The last facility is added only if at least one row was read. The list is then
            ' sorted using Facility_Struc's default ordering.
            If Fac_No <> -1 Then Config.Facilities.Add(Facility_Rec)
            Config.Facilities.Sort()

            'INT_TIMES TABLE
            Int_No = -1
            Intake_Times_Rec = Cmn_NonSQL.Reset_Intake_Times()
            ' Intake-time sets are grouped by VALUEINT, which holds the set number, in the same
            ' way as facilities.
            MySQL.Cmd.CommandText = "SELECT ITEM, VALUECHAR, VALUEINT FROM INT_TIMES ORDER BY 3"
            Try
                MySQL.Rdr = MySQL.Cmd.ExecuteReader
                While MySQL.Rdr.Read
                    ItemStr = MySQL.Rdr.Item(0).ToString
                    ValueCharStr = MySQL.Rdr.Item(1).ToString
                    ' When a new set number appears, the finished set is added and a freshly reset
                    ' one is started. The new row's ITEM is then recorded in the fresh set.
                    ValueIntInt = MySQL.Rdr.Item(2)
                    If ValueIntInt <> Int_No And Int_No <> -1 Then
                        Config.Intake_Times.Add(Intake_Times_Rec)
                        Intake_Times_Rec = Cmn_NonSQL.Reset_Intake_Times()
                    End If
                    Int_No = ValueIntInt
                    Intake_Times_Rec.Int_No = ValueIntInt
                    Intake_Times_Rec.Item_List.Add(ItemStr)
                    Select Case ItemStr
                        Case "AM SHORT"
                            Intake_Times_Rec.AM_Short_Desc = ValueCharStr
                        Case "INT COLOR SET"
                            Intake_Times_Rec.Int_Color_Set = ValueCharStr
                        Case "INT DEFAULT"
                            Intake_Times_Rec.Defaut = (ValueCharStr.ToUpper = "TRUE")
                        Case "AM LONG"
                            Intake_Times_Rec.AM_Long_Desc = ValueCharStr
                        Case "AM CUSTOM"
                            Intake_Times_Rec.AM_Custom_Desc = ValueCharStr
                        Case "AM CUSTOM SHORT"
                            Intake_Times_Rec.AM_Custom_Shrt_Desc = ValueCharStr
                        Case "PM SHORT"
                            Intake_Times_Rec.PM_Short_Desc = ValueCharStr
                        Case "PM LONG"
                            Intake_Times_Rec.PM_Long_Desc = ValueCharStr
                        Case "PM CUSTOM"
                            Intake_Times_Rec.PM_Custom_Desc = ValueCharStr
                        Case "PM CUSTOM SHORT"
                            Intake_Times_Rec.PM_Custom_Shrt_Desc = ValueCharStr
                        Case "SP SHORT"
                            Intake_Times_Rec.SP_Short_Desc = ValueCharStr
                        Case "SP LONG"
                            Intake_Times_Rec.SP_Long_Desc = ValueCharStr
                        Case "SP CUSTOM"
                            Intake_Times_Rec.SP_Custom_Desc = ValueCharStr
                        Case "SP CUSTOM SHORT"
                            Intake_Times_Rec.SP_Custom_Shrt_Desc = ValueCharStr
                        Case "HS SHORT"
                            Intake_Times_Rec.HS_Short_Desc = ValueCharStr
                        Case "HS LONG"
                            Intake_Times_Rec.HS_Long_Desc = ValueCharStr
                        Case "HS CUSTOM"
                            Intake_Times_Rec.HS_Custom_Desc = ValueCharStr
                        Case "HS CUSTOM SHORT"
                            Intake_Times_Rec.HS_Custom_Shrt_Desc = ValueCharStr
                        Case "INTAKE NAME"
                            Intake_Times_Rec.Int_Name = ValueCharStr
                        Case "AM START"
                            ' The start time is stored as "M/d/yyyy HH:mm". In a custom format,
                            ' "/" stands for the chosen culture's date separator. So text
                            ' containing a dash is parsed with culture_FR, and all other text with
                            ' culture_US. Example: "1/1/2011 07:30" under culture_US gives 07:30.
                            ' Culture is not declared in this method, so the last choice stays in
                            ' effect after it returns.
                            Try
                                If ValueCharStr.Contains("-") Then
                                    Culture = culture_FR
                                Else
                                    Culture = culture_US
                                End If
                                ValueDate = Date.ParseExact(ValueCharStr, "M/d/yyyy HH:mm", Culture)
                                Intake_Times_Rec.AM_Start_Time = ValueDate
                            Catch ex As Exception
                                ' If the text fails to parse, a fixed 04:00 start is used, so a
                                ' bad stored value never leaves the time unset.
                                Intake_Times_Rec.AM_Start_Time = #1/1/2011 4:00:00 AM#
                            End Try
                        Case "NOON START"
                            If ValueCharStr.Contains("-") Then
                                Culture = culture_FR
                            Else
                                Culture = culture_US
                            End If
                            Try
                                ValueDate = Date.ParseExact(ValueCharStr, "M/d/yyyy HH:mm", Culture)
                                Intake_Times_Rec.PM_Start_Time = ValueDate
                            Catch ex As Exception
                                ' The fallback for NOON START is 12:00.
                                Intake_Times_Rec.PM_Start_Time = #1/1/2011 12:00:00 PM#
                            End Try
                        Case "EV START"
                            If ValueCharStr.Contains("-") Then
                                Culture = culture_FR
                            Else
                                Culture = culture_US
                            End If
                            Try
                                ValueDate = Date.ParseExact(ValueCharStr, "M/d/yyyy HH:mm", Culture)
                                Intake_Times_Rec.SP_Start_Time = ValueDate
                            Catch ex As Exception
                                ' The fallback for EV START is 16:00.
                                Intake_Times_Rec.SP_Start_Time = #1/1/2011 4:00:00 PM#
                            End Try
                        Case "BED START"
                            If ValueCharStr.Contains("-") Then
                                Culture = culture_FR
                            Else
                                Culture = culture_US
                            End If
                            Try
                                ValueDate = Date.ParseExact(ValueCharStr, "M/d/yyyy HH:mm", Culture)
                                Intake_Times_Rec.HS_Start_Time = ValueDate
                            Catch ex As Exception
                                ' The fallback for BED START is 20:00.
                                Intake_Times_Rec.HS_Start_Time = #1/1/2011 8:00:00 PM#
                            End Try
                    End Select
                End While
                If Not MySQL.Rdr Is Nothing Then
                    If Not MySQL.Rdr Is Nothing Then MySQL.Rdr.Close()
                End If
                ' The last set is added only inside the Try. If the read fails, the partly built
                ' set is dropped, but sets added earlier remain.
                If Int_No <> -1 Then Config.Intake_Times.Add(Intake_Times_Rec)
            Catch ex As Exception
                Dim st As StackTrace = New StackTrace(ex, True)
                Send_Error(System.Reflection.MethodBase.GetCurrentMethod.Name, MySQL.Cmd.CommandText, ex.Message, st)
                If Not MySQL.Rdr Is Nothing Then MySQL.Rdr.Close()
            End Try
            Zentaza_Cfg = False
            Has_Default = False
            Max_Int_No = 0
            ' Finds the highest set number, whether the built-in named set already exists, and
            ' whether any set is marked as default. Max_Int_No starts at 0, so negative set
            ' numbers never raise it.
            For Cnt = 0 To Config.Intake_Times.Count - 1
                Max_Int_No = Math.Max(Max_Int_No, Config.Intake_Times(Cnt).Int_No)
                If Config.Intake_Times(Cnt).Int_Name = "Zentaza" Then Zentaza_Cfg = True
                If Config.Intake_Times(Cnt).Defaut Then Has_Default = True
            Next
            ' Adds the built-in named set when it is missing. It is numbered one above the highest
            ' existing set and becomes the default only if no other set is. Example: sets 1 and 3
            ' with no default produce set 4, marked default. With no sets at all, the new set is
            ' number 1.
            If Not Zentaza_Cfg Then
                Intake_Times_Rec = Cmn_NonSQL.Reset_Intake_Times()
                Intake_Times_Rec.Int_Name = "Zentaza"
                Intake_Times_Rec.Int_No = Max_Int_No + 1
                If Not Has_Default Then Intake_Times_Rec.Defaut = True
                Config.Intake_Times.Add(Intake_Times_Rec)
            End If

            'PRESCRIBERS TABLE
            Prescriber_No = -1
            Prescriber_Rec = Cmn_NonSQL.Reset_Prescriber()
            ' Rows whose VALUECHAR begins with "Choose one" are filtered out in SQL, so those
            ' values never reach the Select below. Prescribers are grouped by VALUEINT, like
            ' facilities.
            MySQL.Cmd.CommandText = "SELECT ITEM, VALUECHAR, VALUEINT FROM PRESCRIBERS where valuechar not like 'Choose one%' ORDER BY 3"
            Try
                MySQL.Rdr = MySQL.Cmd.ExecuteReader
                While MySQL.Rdr.Read
                    ItemStr = MySQL.Rdr.Item(0).ToString
                    ValueCharStr = MySQL.Rdr.Item(1).ToString
                    ValueIntInt = MySQL.Rdr.Item(2)
                    ' A change of number finishes the previous prescriber. The group number itself
                    ' is not stored in the record; only PRESC ID sets Presc_ID.
                    If ValueIntInt <> Prescriber_No And Prescriber_No <> -1 Then
                        Config.Prescribers.Add(Prescriber_Rec)
                        Prescriber_Rec = Cmn_NonSQL.Reset_Prescriber()
                    End If
                    Prescriber_No = ValueIntInt
                    Prescriber_Rec.Item_List.Add(ItemStr)
                    Select Case ItemStr
                        Case "PRESC ID"
                            Prescriber_Rec.Presc_ID = ValueIntInt
                        Case "PRESC FIRSTNAME"
                            Prescriber_Rec.Prescriber_FirstName = ValueCharStr
                        Case "PRESC LASTNAME"
                            Prescriber_Rec.Prescriber_LastName = ValueCharStr
                        Case "PRESC APPEL"
                            Prescriber_Rec.Prescriber_Appelation = ValueCharStr
                        Case "PRESC TITLE"
                            Prescriber_Rec.Prescriber_Title = ValueCharStr
                            ' Numeric title codes are expanded here. "0" clears the title. "1" and
                            ' "2" set the appellation and clear the title. "3" and "4" both become
                            ' "Dr.". Any other text is kept as typed. Rows within a prescriber are
                            ' ordered only by VALUEINT, so a PRESC APPEL row read after this one
                            ' can overwrite the appellation set here.
                            Select Case Prescriber_Rec.Prescriber_Title
                                Case "0"
                                    Prescriber_Rec.Prescriber_Title = ""
                                Case "1"
                                    Prescriber_Rec.Prescriber_Appelation = "Mr."
                                    Prescriber_Rec.Prescriber_Title = ""
                                Case "2"
                                    Prescriber_Rec.Prescriber_Appelation = "Mrs."
                                    Prescriber_Rec.Prescriber_Title = ""
                                Case "3"
                                    Prescriber_Rec.Prescriber_Title = "Dr."
                                Case "4"
                                    Prescriber_Rec.Prescriber_Title = "Dr."
                                Case "5"
                                    Prescriber_Rec.Prescriber_Title = "Md."
                                Case "6"
                                    Prescriber_Rec.Prescriber_Title = "Ph.D"
                                Case "7"
                                    Prescriber_Rec.Prescriber_Title = "N.P."
                            End Select
                        Case "PRESC ADR1"
                            Prescriber_Rec.Prescriber_Adr1 = ValueCharStr
                        Case "PRESC ADR2"
                            Prescriber_Rec.Prescriber_Adr2 = ValueCharStr
                        Case "PRESC CITY"
                            Prescriber_Rec.Prescriber_City = ValueCharStr
                        Case "PRESC STATE"
                            ' A state beginning with "CHOOSE", in any case, leaves the state from
                            ' Reset_Prescriber unchanged.
                            If Not ValueCharStr.ToUpper.StartsWith("CHOOSE") Then
                                Prescriber_Rec.Prescriber_State = ValueCharStr
                            End If
                        Case "PRESC ZIP"
                            Prescriber_Rec.Prescriber_Zip = ValueCharStr
                        Case "PRESC PHONE"
                            Prescriber_Rec.Prescriber_Phone = ValueCharStr
                        Case "PRESC FAX"
                            Prescriber_Rec.Prescriber_Fax = ValueCharStr
                        Case "PRESC EMAIL"
                            Prescriber_Rec.Prescriber_eMail = ValueCharStr
                    End Select
                End While
                If Not MySQL.Rdr Is Nothing Then
                    If Not MySQL.Rdr Is Nothing Then MySQL.Rdr.Close()
                End If
            Catch ex As Exception
                Dim st As StackTrace = New StackTrace(ex, True)
                Send_Error(System.Reflection.MethodBase.GetCurrentMethod.Name, MySQL.Cmd.CommandText, ex.Message, st)
                If Not MySQL.Rdr Is Nothing Then MySQL.Rdr.Close()
                ' On failure the partly built prescriber is not added and sorting is skipped.
                ' Prescribers already added stay in the list in read order.
                GoTo Skip_Sort
            End Try
            ' The last prescriber is added only if at least one row was read, and the list is then
            ' sorted by Prescribers_Struc's default ordering.
            If Prescriber_No <> -1 Then Config.Prescribers.Add(Prescriber_Rec)
            Config.Prescribers.Sort()
Skip_Sort:

            'SIGS TABLE
            MySQL.Cmd.CommandText = "SELECT UPPER(SIG), VALUE FROM SIGS ORDER BY 1"
            Try
                MySQL.Rdr = MySQL.Cmd.ExecuteReader
                ' SIG keys are upper-cased and sorted by the query. SIG_No is the 1-based position
                ' in that sorted order, not a stored identifier, so adding or removing a SIG
                ' renumbers the ones after it.
                SIGS_Count = 0
                ' A new list replaces whatever Config held. If the reader fails, the list holds
                ' only the rows read before the failure.
                Config.SIGS = New List(Of Non_SQL.SIGS_Struc)
                While MySQL.Rdr.Read
                    SIGS_Count += 1
                    SIG_Rec.SIG = MySQL.Rdr.Item(0).ToString
                    SIG_Rec.SIG_No = SIGS_Count
                    SIG_Rec.Texte = CStr(MySQL.Rdr.Item(1))
                    Config.SIGS.Add(SIG_Rec)
                End While
                If Not MySQL.Rdr Is Nothing Then
                    If Not MySQL.Rdr Is Nothing Then MySQL.Rdr.Close()
                End If
            Catch ex As Exception
                Send_Error(System.Reflection.MethodBase.GetCurrentMethod.Name, MySQL.Cmd.CommandText, ex.Message)
            End Try

            ' The server connection is closed here, after the last server table. The local
            ' configuration is read from a separate SQLite connection.
            MySQL.Conn.Close()
        End If

        ' A fresh printer-offset record is prepared before the local read. Each "0_OFFSET_NAME"
        ' row replaces it with a new, reset record.
        SQLite = New SQLite_Connectors(1)
        Prt_Offsets = Reset_Printer_Offsets()
        If OpenConnection2(SQLite.Conn, Local_Config_DataBase, True, True) Then
            Try
                Dim CfgList As New List(Of Non_SQL.Cfg_Mgr_Struc)
                ' Removes local rows that belong to positive configuration numbers no longer
                ' returned by Get_Config_List. The numbers are joined with commas. Example:
                ' configurations 1 and 3 give "1,3", and rows for 2 or 4 are deleted. Rows with
                ' numbers of 0 or less are never touched. Any exception is swallowed, and the
                ' cleanup is simply skipped.
                CfgList.AddRange(Get_Config_List(PortNo))
                Dim CfgStr As String = ""
                For x = 0 To CfgList.Count - 1
                    CfgStr &= CfgList(x).Cfg_No.ToString & ","
                Next
                CfgStr = CfgStr.TrimEnd(CChar(","))
                SQLite.Cmd.CommandText = "DELETE FROM LCL_CONFIG WHERE CONFIG_NO > 0 AND CONFIG_NO NOT IN (" & CfgStr & ")"
                SQLite.Cmd.ExecuteNonQuery()
            Catch ex As Exception
            End Try

            ' Only rows with a negative CONFIG_NO are loaded here. Sorting by config number, then
            ' item, then value keeps each configuration's keys together in alphabetical order.
            SQLite.Cmd.CommandText = "Select ITEM, VALUECHAR, VALUEINT, CONFIG_NO FROM LCL_CONFIG WHERE CONFIG_NO < 0 ORDER BY 4,1,3"
            Try
                SQLite.Rdr = SQLite.Cmd.ExecuteReader
                While SQLite.Rdr.Read
                    ItemStr = SQLite.Rdr.Item(0).ToString
                    ValueCharStr = SQLite.Rdr.Item(1).ToString
                    ValueIntInt = SQLite.Rdr.Item(2)
                    Config.Item_List.Add(ItemStr)
                    Select Case ItemStr
                        Case "INSTALL_INFO"
                            Config.Installation_Info = ValueCharStr
                        Case "LOGOFILE"
                            ' The local logo is a fallback, used only when the server value is
                            ' blank after trimming.
                            If Config.LogoFileName.Trim.Length = 0 Then
                                Config.LogoFileName = ValueCharStr
                            End If
                        Case "PATCHES INFO"
                            Config.Patches_Info = ValueCharStr
                        Case "LAST INSTALLATION INFO"
                            Config.Last_Installation_Info = Cmn_NonSQL.Return_Date(ValueCharStr)
                        Case "MACHINE GUID"
                            Config.Machine_GUID = ValueCharStr
                        Case "DEBUG ACTIVE"
                            Config.Debug_Active = CBool(ValueCharStr)
                        Case "STATIC WS_ID"
                            Config.Static_Machine_GUID = ValueCharStr
                        Case "PHOTO DIR"
                            Config.Patient_Photo_Dir = ValueCharStr
                        Case "EXTRACTFILE"
                            Config.ExtractFileName = ValueCharStr
                        Case "EXTRACT MANUAL PICK"
                            ' Only four modes are accepted. Any other text, including blank, falls
                            ' back to "AUTO". The extract-path logic below depends on this value.
                            If ValueCharStr = "AUTO" Or ValueCharStr = "MANUAL" Or ValueCharStr = "ON DEMAND" Or ValueCharStr = "TERMINAL" Then
                                Config.Extract_Manual_Pick = ValueCharStr
                            Else
                                Config.Extract_Manual_Pick = "AUTO"
                            End If
                        Case "SHOWPRTSEL"
                            ' Older boolean text is converted to a mode: "True" becomes "ALL" and
                            ' "False" becomes "NO". Any other text is kept as the mode itself.
                            If ValueCharStr = "True" Then
                                Config.ShowPrtSel = "ALL"
                            ElseIf ValueCharStr = "False" Then
                                Config.ShowPrtSel = "NO"
                            Else
                                Config.ShowPrtSel = ValueCharStr
                            End If
                        Case "PRT PREVIEW"
                            ' The text "True" is read as preview level 1. Any other text uses the
                            ' stored VALUEINT as the level.
                            If ValueCharStr = "True" Then
                                Config.Prt_Preview = 1
                            Else
                                Config.Prt_Preview = ValueIntInt
                            End If
                        Case "COMM METHOD"
                            Config.Comm_Method = ValueCharStr
                            ' Short method codes are normalised and the matching service URL is
                            ' chosen. "W" and "WG" become "WG1", "WP" becomes "WP1", and "S"
                            ' becomes "SOC". "SOC" and "N" have no URL. Any unknown code is turned
                            ' into "N" with a blank URL. Set_Web_Server_URL runs after every COMM
                            ' METHOD row, using the values just set.
                            Select Case Config.Comm_Method
                                Case "W" 'NGROK
                                    Config.Zentaza_Service_URL = Cmn_NonSQL.URL_Ngrok
                                    Config.Comm_Method = "WG1"
                                Case "WG" 'NGROK1
                                    Config.Zentaza_Service_URL = Cmn_NonSQL.URL_Ngrok
                                    Config.Comm_Method = "WG1"
                                Case "WG1" 'NGROK1
                                    'For NGROK we will always set this
                                    Config.Zentaza_Service_URL = Cmn_NonSQL.URL_Ngrok
                                Case "WG2" 'NGROK2
                                    Config.Zentaza_Service_URL = Cmn_NonSQL.URL_Ngrok2
                                Case "WP" 'PAGEKITE
                                    Config.Zentaza_Service_URL = Cmn_NonSQL.URL_PageKite
                                    Config.Comm_Method = "WP1"
                                Case "WP1" 'PAGEKITE
                                    'For PAGEKITE we will always set this
                                    Config.Zentaza_Service_URL = Cmn_NonSQL.URL_PageKite
                                Case "SOC" 'SOCKET
                                    Config.Zentaza_Service_URL = ""
                                Case "S" 'Socket
                                    Config.Zentaza_Service_URL = ""
                                    Config.Comm_Method = "SOC"
                                Case "N" 'NOTHING
                                    Config.Zentaza_Service_URL = ""
                                Case Else
                                    Config.Zentaza_Service_URL = ""   'This will turn off the buttons
                                    Config.Comm_Method = "N" 'N
                            End Select
                            Set_Web_Server_URL(Config)
                        Case "NO PING"
                            Config.No_Ping = CBool(ValueCharStr)
                        Case "COMM DISABLED"
                            Config.Comm_Method_Disabled = ValueCharStr
                            ' The value "12PS" blanks the service URL and switches the method to
                            ' "N", overriding what COMM METHOD chose. Any other value is only
                            ' stored.
                            If ValueCharStr = "12PS" Then
                                Config.Zentaza_Service_URL = ""   'This will turn off the buttons
                                Config.Comm_Method = "N"
                            End If
                        Case "VERSION"
                            Config.Version = ValueCharStr
                        Case "NEW_VERSION"
                            Config.New_Version = ValueCharStr
                        Case "INSTALL UPDATE"
                            Config.Can_Install_Update = CBool(ValueCharStr)
                        Case "PTL_QTY_COLOR"
                            Dim PTL As String()
                            ' The value has the form "QTY^^COLOR". Val reads the leading number of
                            ' the text and returns 0 for non-numeric text: "3abc" gives 3 and
                            ' "abc" gives 0. Values without exactly two parts are ignored.
                            PTL = Split(ValueCharStr, "^^")
                            If PTL.Length = 2 Then
                                Color_Rec.Color = PTL(1)
                                Try
                                    Color_Rec.Qty = Val(PTL(0))
                                Catch ex As Exception
                                    Color_Rec.Qty = 99
                                End Try
                                Config.Pick_to_Light_Colors.Add(Color_Rec)
                            End If
                        Case "PTL_BRIGHT"
                            ' CByte throws for values outside 0 to 255, which ends the local read
                            ' loop.
                            Config.PTL_Brightness = CByte(ValueIntInt)
                        Case "CAMERA_CALIBRATION"
                            Dim LocInfo As String()
                            LocInfo = Split(ValueCharStr, "|")
                            ' Four integers are read in the order x|y|width|height and become the
                            ' calibration Rectangle. Any other segment count leaves the existing
                            ' value in place.
                            If LocInfo.Length = 4 Then
                                Config.Camera_Calibration = New Rectangle(CInt(LocInfo(0)), CInt(LocInfo(1)), CInt(LocInfo(2)), CInt(LocInfo(3)))
                            End If
                        Case "CAMERA_GUID"
                            Config.Camera_GUID = ValueCharStr
                        Case "CAMERA_RESOLUTION"
                            Config.Camera_Resolution = ValueIntInt
                        Case "YUY_SORT"
                            Config.Yuy_Sort = ValueCharStr
                        Case "YUY_SORT_ORDER"
                            Config.Yuy_Sort_Order = ValueCharStr
                        Case "PTL_PHOTO"
                            Config.PTL_Photo = CByte(ValueIntInt)
                        Case "PTL_PHOTO_PACK"
                            Config.PTL_Photo_Pack = CBool(ValueCharStr)
                        Case "PTL_NDC_LEVEL"
                            Config.PTL_NDC_Level = ValueIntInt '1 NDC; 2 NDC + SEQ; 3 NDC + SEQ + FILL#*
                        Case "PTL_COLOR_USE"
                            Config.PTL_Color_Use = ValueCharStr
                        Case "PTL_NDC_CHK"
                            Config.PTL_NDC_Chk = CBool(ValueCharStr)
                        Case "PTL_SORT"
                            Config.PTL_Sort = ValueCharStr '0 = SORTED; 1 = NOTHING FILLED FROM FRONT
                        Case "PTL_SORT_ORDER"
                            Config.PTL_Sort_Order = ValueCharStr 'NDC (Top ot Bottom) SEQ (Right to Left)
                        Case "PTL_FILLED"
                            Config.PTL_Filled = ValueIntInt
                        ' These three keys are matched but ignored, so they are kept out of
                        ' NotFound_LocalItem_List.
                        Case "PTL_SIZE" 'Remove as of Version 6.2 And Up
                        Case "PTL_RACK_NDC" 'Remove as of Version 6.2 And Up
                        Case "PTL_PUMPSPEED_NDC" 'Remove as of Version 6.2 And Up
                        Case "YUY_IN_LOC"
                            Config.Yuy_In_Loc = ValueCharStr
                        Case "YUY_ACK_LOC"
                            Config.Yuy_Ack_Loc = ValueCharStr
                        Case "VFA_COLOR_USE"
                            Config.Visual_Filler_Color_Use = ValueCharStr
                        Case "VFA_NDC_CHK"
                            Config.Visual_Filler_NDC_Chk = CBool(ValueCharStr)
                        Case "VFA_QTY_COLOR"
                            Dim VFA As String()
                            VFA = Split(ValueCharStr, "^^")
                            If VFA.Length = 2 Then
                                Color_Rec.Color = VFA(1)
                                Try
                                    Color_Rec.Qty = Val(VFA(0))
                                Catch ex As Exception
                                    Color_Rec.Qty = 99
                                End Try
                                Config.Visual_Filler_Aid_Colors.Add(Color_Rec)
                            End If
                        Case "USE PICK TO LIGHT"
                            Config.Use_Pick_to_Light = CBool(ValueCharStr)
                        Case "USE TALVORIA"
                            Config.Use_Talvoria = CBool(ValueCharStr)
                        Case "ACTIVE PHARMACIST"
                            Config.Active_Pharmacist = ValueCharStr
                        Case "ACTIVE STORE"
                            Config.Active_Store = ValueIntInt
                        Case "IMPORT OLD"
                            Config.Import_Old_Way = CBool(ValueCharStr)
                        Case "ADDHDR PLAIN PAPER"
                            Config.AddHdr_Plain_Paper = CBool(ValueCharStr)
                        ' Each printer starts with this key. "0" sorts before "8" and before
                        ' letters, so within one CONFIG_NO the printer entry exists before its
                        ' offset and tray rows are applied.
                        Case "0_OFFSET_NAME"
                            Prt_Offsets = New Non_SQL.Printer_OffSets_Struc
                            Prt_Offsets = Reset_Printer_Offsets()
                            Prt_Offsets.PrinterName = ValueCharStr
                            Prt_Offsets.Printer_No = ValueIntInt
                            Config.Printer_List.Add(Prt_Offsets)
                        Case "OFFSETRIGHT", "OFFSETDOWN", "STARTPOS32", "OFFSETDOWN32", "OFFSETRIGHT32", "STARTPOS28", "MAR_OFFSET", "MAR OFFSET RIGHT", "COLORTRAY", "PRNTRAY", "PLAIN TRAY", "YELLOW BLUE TRAY", "8-DAY WHITE TRAY", "8-DAY YELLOW TRAY", "8-DAY ORANGE TRAY", "8-DAY BLUE TRAY", "8-DAY COLOR TRAY", "8-DAY YB TRAY", "ADD COLOR 28", "ADD COLOR 32", "ADD WHITE 28", "ADD WHITE 32", "ADD YB 28", "ADD YB 32", "ADD ORANGE 32", "ADD YELLOW 32", "ADD BLUE 32"
                            ' Each offset or tray key is handed, with its integer and text values,
                            ' to Assign_Value_to_Printer_Settings together with the whole
                            ' Printer_List.
                            Assign_Value_to_Printer_Settings(Config.Printer_List, ItemStr, ValueIntInt, ValueCharStr)
                        Case "DATA REMINDER"
                            Config.Data_Reminder = Cmn_NonSQL.Return_Date(ValueCharStr)
                        Case "LAST PRINTER USED"
                            Config.Last_Printer_Used = ValueCharStr
                        Case Else
                            Config.NotFound_LocalItem_List.Add(ItemStr)
                    End Select
                End While
                ' The reader is closed only when the loop ends normally. The connection close
                ' below runs in either case.
                SQLite.Rdr.Close()
            Catch ex As Exception
                Dim st As StackTrace = New StackTrace(ex, True)
                Send_Error(System.Reflection.MethodBase.GetCurrentMethod.Name, SQLite.Cmd.CommandText, ex.Message, st)

            End Try
            SQLite.Conn.Close()
        End If

        ' Guarantees at least one printer entry, a reset one, when no local printer rows were
        ' loaded or the local database could not be opened.
        If Config.Printer_List.Count = 0 Then
            Config.Printer_List.Add(Reset_Printer_Offsets())
        End If

        ' For one named interface, the drug file name is set to a wildcard pattern. It is used
        ' below as DrugFile_Filter.
        If Config.Interface_Name = "QS/1" Then
            Config.Interface_DrugFile_Name = "drug*"
        End If

        ' A "*" in the extract name means a file pattern rather than one file, so the type is
        ' "MULTI". Anything else is "SINGLE".
        If Config.ExtractFileName.Contains("*") Then
            Config.Interface_File_Type = "MULTI"
        Else
            Config.Interface_File_Type = "SINGLE"
        End If

        ' A UNC path counts as network. Otherwise a single drive letter before ":" is checked with
        ' DriveInfo. Example: "F:\exports\rx.txt" gives "F", which counts as network only if that
        ' drive is a network drive. Errors are ignored, leaving the flag unchanged.
        If Config.ExtractFileName.StartsWith("\\") Then
            Config.Interface_Network = True
        Else
            Try
                Dim Path_Parts As String()
                Path_Parts = Split(Config.ExtractFileName, ":")
                If Path_Parts.Length > 1 Then
                    If Path_Parts(0).Trim.Length = 1 Then
                        Dim DrvInfo As New IO.DriveInfo(Path_Parts(0))
                        If DrvInfo.DriveType = IO.DriveType.Network Then
                            Config.Interface_Network = True
                        End If
                    End If
                End If
            Catch ex As Exception
            End Try
        End If

        ' The path and filter are split only for automatic modes ("AUTO" or "ON DEMAND") with a
        ' non-blank name. If the file exists, the filter is its name and the path is its folder
        ' plus "\". Otherwise characters are moved from the end into the filter until a backslash
        ' is reached. Example: "C:\in\rx*.txt" gives path "C:\in\" and filter "rx*.txt". A name
        ' with no backslash ends with an empty path and the whole name as the filter.
        If Config.ExtractFileName.Trim.Length > 0 And Config.Extract_Manual_Pick <> "MANUAL" And Config.Extract_Manual_Pick <> "TERMINAL" Then
            If Cmn_NonSQL.File_Exists(Config.ExtractFileName, Config.No_Ping) Then
                Dim File As IO.FileInfo
                File = My.Computer.FileSystem.GetFileInfo(Config.ExtractFileName)
                Config.ExtractFile_Filter = File.Name
                Config.ExtractFile_Path = File.DirectoryName & "\"
            Else
                Config.ExtractFile_Filter = ""
                Config.ExtractFile_Path = Config.ExtractFileName.Trim
                While Not Config.ExtractFile_Path.EndsWith("\") And Config.ExtractFile_Path.Length > 0
                    Config.ExtractFile_Filter = Config.ExtractFile_Path.Substring(Config.ExtractFile_Path.Length - 1, 1) & Config.ExtractFile_Filter
                    Config.ExtractFile_Path = Config.ExtractFile_Path.Substring(0, Config.ExtractFile_Path.Length - 1)
                End While
            End If
        Else
            Config.ExtractFile_Filter = ""
            Config.ExtractFile_Path = ""
        End If

        ' A photo folder that does not exist, or cannot be checked, is cleared. Later code then
        ' sees only a usable folder or an empty string.
        If Config.Patient_Photo_Dir.Trim.Length > 0 Then
            Try
                Dim dir As New IO.DirectoryInfo(Config.Patient_Photo_Dir)
                If dir.Exists = False Then
                    Config.Patient_Photo_Dir = ""
                End If
            Catch ex As Exception
                Config.Patient_Photo_Dir = ""
            End Try
        End If

        ' The drug file is looked for in the same folder as the extract file, using the
        ' interface's drug file pattern as the filter.
        If Config.Interface_DrugFile_Name.Trim.Length > 0 Then
            Config.DrugFile_Filter = Config.Interface_DrugFile_Name
            Config.DrugFile_Path = Config.ExtractFile_Path
        Else
            Config.DrugFile_Filter = ""
            Config.DrugFile_Path = ""
        End If

        ' Add_Default_Drug_Forms receives the forms loaded so far, and whatever it returns is
        ' appended before sorting by Drug_Forms_Struc's default ordering.
        Config.Drug_Forms.AddRange(Add_Default_Drug_Forms(Config.Drug_Forms))
        Config.Drug_Forms.Sort()

        ' With no local colours, six defaults are used, ending with MAGENTA at quantity 99.
        If Config.Pick_to_Light_Colors.Count = 0 Then
            Color_Rec.Color = "BLUE"
            Color_Rec.Qty = 1
            Config.Pick_to_Light_Colors.Add(Color_Rec)
            Color_Rec.Color = "RED"
            Color_Rec.Qty = 2
            Config.Pick_to_Light_Colors.Add(Color_Rec)
            Color_Rec.Color = "GREEN"
            Color_Rec.Qty = 2 / 4
            Config.Pick_to_Light_Colors.Add(Color_Rec)
            Color_Rec.Color = "YELLOW"
            Color_Rec.Qty = 3 / 2
            Config.Pick_to_Light_Colors.Add(Color_Rec)
            Color_Rec.Color = "WHITE"
            Color_Rec.Qty = 5 / 2
            Config.Pick_to_Light_Colors.Add(Color_Rec)
            Color_Rec.Color = "MAGENTA"
            Color_Rec.Qty = 99
            Config.Pick_to_Light_Colors.Add(Color_Rec)
        End If

        ' A list of exactly five colours is extended to six. The fifth entry is removed and WHITE
        ' and MAGENTA are appended. Example: five loaded colours keep their first four, then add
        ' WHITE and MAGENTA.
        If Config.Pick_to_Light_Colors.Count = 5 Then
            Config.Pick_to_Light_Colors.RemoveAt(4)
            Color_Rec.Color = "WHITE"
            Color_Rec.Qty = 5 / 2
            Config.Pick_to_Light_Colors.Add(Color_Rec)
            Color_Rec.Color = "MAGENTA"
            Color_Rec.Qty = 99
            Config.Pick_to_Light_Colors.Add(Color_Rec)
        End If

        ' With no visual-filler colours loaded, seven defaults are added, ending with MAGENTA at
        ' quantity 99.
        If Config.Visual_Filler_Aid_Colors.Count = 0 Then
            Color_Rec.Color = "BLUE"
            Color_Rec.Qty = 1
            Config.Visual_Filler_Aid_Colors.Add(Color_Rec)
            Color_Rec.Color = "RED"
            Color_Rec.Qty = 2
            Config.Visual_Filler_Aid_Colors.Add(Color_Rec)
            Color_Rec.Color = "GREEN"
            Color_Rec.Qty = 2 / 4
            Config.Visual_Filler_Aid_Colors.Add(Color_Rec)
            Color_Rec.Color = "YELLOW"
            Color_Rec.Qty = 3 / 2
            Config.Visual_Filler_Aid_Colors.Add(Color_Rec)
            Color_Rec.Color = "KHAKI"
            Color_Rec.Qty = 3
            Config.Visual_Filler_Aid_Colors.Add(Color_Rec)
            Color_Rec.Color = "PINK"
            Color_Rec.Qty = 2 / 8
            Config.Visual_Filler_Aid_Colors.Add(Color_Rec)
            Color_Rec.Color = "MAGENTA"
            Color_Rec.Qty = 99
            Config.Visual_Filler_Aid_Colors.Add(Color_Rec)
        End If

        ' The retention period is capped at 92. Smaller values, including 0, are kept as they are.
        If Config.Retention_Period > 92 Then
            Config.Retention_Period = 92
        End If

        ' The count is taken before defaults are added. If Add_Default_Languages returns a longer
        ' list, the languages are marked as changed and saved.
        Dim LangCount As Integer = Config.Languages.Count
        Config.Languages = Add_Default_Languages(Config.Languages)
        If Config.Languages.Count > LangCount Then Languages_Updated = True

        ' Languages are written back only when something changed, through the same port as the
        ' server read.
        If Languages_Updated Then Save_Modified_Languages(Config.Languages, PortNo)

        ' When no colour set was loaded, one built-in set numbered 0 is added. Its colours come
        ' from named Color values and one fixed ARGB integer.
        If Config.Color_Sets.Count = 0 Then
            Dim Color_Set_Rec As Non_SQL.Color_Set_Struc
            Color_Set_Rec.Color_Set_Name = "Zentaza"
            Color_Set_Rec.Color_Set_No = 0
            Color_Set_Rec.Color_AM = Color.Yellow.ToArgb
            Color_Set_Rec.Color_PM = Color.White.ToArgb
            Color_Set_Rec.Color_SP = -16846
            Color_Set_Rec.Color_HS = Color.LightBlue.ToArgb
            Color_Set_Rec.Color_PRN = Color.LightGray.ToArgb
            Config.Color_Sets.Add(Color_Set_Rec)
        End If

        ' Abbreviations are loaded in number order and re-sorted here by Sort_Abbreviations.
        Sort_Abbreviations(Config.Abbreviations)


        ' Both connector objects are disposed on every path, whether or not their connections were
        ' opened.
        MySQL.Dispose()
        SQLite.Dispose()

    End Sub

End Class
