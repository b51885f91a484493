' Keeps configuration records and error records for the program in two kinds of store: local
' SQLite databases reached through OpenConnection2, and server databases reached through
' OpenConnection_Port on a chosen port. Each database method opens its own connector, runs
' parameterized commands, reports failures through Send_Error and disposes the connector before
' returning. The common-config save and delete methods read the old value first. They may record
' the change in the config log, and they then call Update_Config_Chg_Tstmp.
' Get_Last_Config_Chg_Tstmp reads those stamps back so that other code can find the components
' that changed after a given time. The remaining methods reset structures to defaults or read a
' legacy HL7 ini file into an HL7 configuration.
Imports System.ComponentModel
Imports System.IO
Imports System.Net.Mail
Imports System.Security.Cryptography
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Management
Imports System.Math
Imports Non_SQL

Partial Public Class SQL_Cls

    Implements IDisposable

#Region "Declarations (12000 - 12999)"

#End Region

#Region "Local_Errors (12000 - 12099)"
    ''' <summary>
    ''' Records a web error in WEB_ERROR, folding repeats into one row. A row for the same method
    ''' whose ERROR starts with Msg gets its CNT raised and its TO_TSTMP moved forward. If no row
    ''' matches, a new row is inserted with CNT 1 and equal FROM and TO stamps.
    ''' </summary>
    Public Sub Save_Local_Web_Error(ByVal Thread As String, ByVal Method As String, ByVal Msg As String, ByVal Arguments As String)

        ' Messages about 401, 403 or 404 responses, or containing "forbid" or "unauthorize" in any
        ' case, are dropped without touching the database. The "(4xx)" checks are case-sensitive,
        ' but the word checks upper-case the message first.
        If (Not Msg.Contains("(403)")) And Not Msg.ToUpper.Contains("FORBID") And Not Msg.Contains("(401)") And Not Msg.Contains("(404)") And Not Msg.ToUpper.Contains("UNAUTHORIZE") Then

            Dim cnt2 As Integer = 0
            Dim SQL_Error As New SQLite_Connectors(1)
            If OpenConnection2(SQL_Error.Conn, Error_DataBase, True, True) Then
                SQL_Error.Cmd.CommandText = "UPDATE WEB_ERROR SET CNT = CNT + 1, "
                SQL_Error.Cmd.CommandText &= " TO_TSTMP = @to_ts"
                SQL_Error.Cmd.CommandText &= " WHERE METHOD = @method AND ERROR LIKE @msg"
                SQL_Error.Cmd.Parameters.AddWithValue("@to_ts", Format(Now, "yyyy-MM-dd HH:mm:ss"))
                SQL_Error.Cmd.Parameters.AddWithValue("@method", Method)
                ' The trailing % makes the match a prefix match: a stored error "Timeout" followed
                ' by more text still matches a new message "Timeout".
                SQL_Error.Cmd.Parameters.AddWithValue("@msg", Msg & "%")
                Try
                    cnt2 = SQL_Error.Cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, SQL_Error.Cmd.CommandText, ex.Message)
                End Try

                ' cnt2 is still 0 when the UPDATE matched nothing or threw, so in either case an
                ' INSERT is attempted.
                If cnt2 = 0 Then
                    Try
                        ' The UPDATE's parameters are cleared because the INSERT binds a different
                        ' set, including a full @msg without the wildcard.
                        SQL_Error.Cmd.Parameters.Clear()
                        SQL_Error.Cmd.CommandText = "INSERT INTO WEB_ERROR (THREAD, METHOD, ERROR, ARG, FROM_TSTMP, TO_TSTMP, CNT) VALUES ("
                        SQL_Error.Cmd.CommandText &= "@thread,"
                        SQL_Error.Cmd.CommandText &= "@method,"
                        SQL_Error.Cmd.CommandText &= "@msg,"
                        SQL_Error.Cmd.CommandText &= "@arg,"
                        SQL_Error.Cmd.CommandText &= "@from_ts,"
                        SQL_Error.Cmd.CommandText &= "@to_ts,1)"
                        SQL_Error.Cmd.Parameters.AddWithValue("@thread", Thread)
                        SQL_Error.Cmd.Parameters.AddWithValue("@method", Method)
                        SQL_Error.Cmd.Parameters.AddWithValue("@msg", Msg)
                        SQL_Error.Cmd.Parameters.AddWithValue("@arg", Arguments)
                        SQL_Error.Cmd.Parameters.AddWithValue("@from_ts", Format(Now, "yyyy-MM-dd HH:mm:ss"))
                        SQL_Error.Cmd.Parameters.AddWithValue("@to_ts", Format(Now, "yyyy-MM-dd HH:mm:ss"))
                        cnt2 = SQL_Error.Cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, SQL_Error.Cmd.CommandText, ex.Message)
                    End Try

                End If

                ' Only after a row was actually written does this create ERROR.LOG holding the
                ' line "Errors!". An existing file is left unchanged, so it works as a marker that
                ' errors exist, not as a log of them. Failures while creating it are ignored.
                If cnt2 > 0 Then
                    Try
                        If Not My.Computer.FileSystem.FileExists(DataDir & "\ERROR.LOG") Then
                            Dim F As New StreamWriter(DataDir & "\ERROR.LOG", True)
                            F.WriteLine("Errors!")
                            F.Close()
                            F.Dispose()
                        End If
                    Catch ex As Exception

                    End Try
                End If

                SQL_Error.Conn.Close()
            End If
            SQL_Error.Dispose()
        End If

    End Sub

#End Region

#Region "Config_Tstmp (20000 - 20999)"

    ''' <summary>
    ''' Removes every LCL_CONFIG row whose ITEM equals Item from the local config database. It
    ''' returns nothing, so a failed delete is seen only through Send_Error.
    ''' </summary>
    Public Sub Delete_Local_Config_Element(ByVal Item As String)

        Dim SQL_Connect As New SQLite_Connectors(1)

        If OpenConnection2(SQL_Connect.Conn, Local_Config_DataBase, True, True) Then
            SQL_Connect.Cmd.CommandText = "DELETE FROM LCL_CONFIG WHERE ITEM = @item"
            SQL_Connect.Cmd.Parameters.AddWithValue("@item", Item)
            Try
                SQL_Connect.Cmd.ExecuteNonQuery()

            Catch ex As Exception
                Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, SQL_Connect.Cmd.CommandText, ex.Message)
            End Try

            SQL_Connect.Conn.Close()

        End If

        SQL_Connect.Dispose()

    End Sub

    ''' <summary>
    ''' Stamps a component as changed by writing "timestamp|machine name" into CONFIG_UPDT. If no
    ''' row for Component was updated, a row is inserted. A PortNo of -1 means the port from
    ''' MySQL_Auth.
    ''' </summary>
    Public Sub Update_Config_Chg_Tstmp(ByVal Component As String, Optional ByVal PortNo As Integer = -1)

        If PortNo = -1 Then
            PortNo = MySQL_Auth.Port
        End If

        ' The stamp format yyyy-MM-dd HH:mm:ss.ff sorts as text in time order.
        ' Get_Last_Config_Chg_Tstmp relies on this when it compares VALUECHAR with a string, and
        ' the hundredths keep rapid successive saves apart.
        Dim St As String = Format(Now, "yyyy-MM-dd HH:mm:ss.ff") & "|" & Environment.MachineName
        Dim SQL_Connect As New SQL_Connectors(1)
        If OpenConnection_Port(SQL_Connect.Conn, "CFGUPDT", PortNo) Then
            Try
                SQL_Connect.Cmd.CommandText = "UPDATE CONFIG_UPDT SET VALUECHAR = @st WHERE COMPONENT = @component"
                SQL_Connect.Cmd.Parameters.AddWithValue("@st", St)
                SQL_Connect.Cmd.Parameters.AddWithValue("@component", Component)
                If SQL_Connect.Cmd.ExecuteNonQuery = 0 Then
                    ' The INSERT reuses @st and @component, which are still bound on the command
                    ' from the UPDATE.
                    SQL_Connect.Cmd.CommandText = "INSERT INTO CONFIG_UPDT (VALUECHAR, COMPONENT) VALUES (@st,@component)"
                    SQL_Connect.Cmd.ExecuteNonQuery()
                End If
                SQL_Connect.Conn.Close()
            Catch ex As Exception
                Dim st2 As New System.Diagnostics.StackTrace(ex, True)
                Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, SQL_Connect.Cmd.CommandText, ex.Message, st2)
            End Try
        End If
        SQL_Connect.Dispose()
    End Sub

    ''' <summary>
    ''' Returns one entry per CONFIG_UPDT component whose stamp is later than Last_Tstmp. The list
    ''' is empty if the connection fails or nothing is newer. If an error occurs part-way, the rows
    ''' read before it stay in the returned list.
    ''' </summary>
    Public Function Get_Last_Config_Chg_Tstmp(ByVal Last_Tstmp As DateTime, Optional PortNo As Integer = -1) As List(Of Config_Change_Info_Struc)

        Dim LCC_list As New List(Of Config_Change_Info_Struc)
        Dim LCC As Config_Change_Info_Struc

        If PortNo = -1 Then
            PortNo = MySQL_Auth.Port
        End If

        Dim SQL_Connect As New SQL_Connectors(1)
        If OpenConnection_Port(SQL_Connect.Conn, "CFGUPDT", PortNo) Then

            Try
                SQL_Connect.Cmd.CommandText = "SELECT COMPONENT, VALUECHAR FROM CONFIG_UPDT WHERE VALUECHAR > @ts"
                ' Last_Tstmp is formatted exactly as Update_Config_Chg_Tstmp writes its stamps, so
                ' the text comparison in the query orders them by time. A stored value "…|PC1"
                ' compares on its leading timestamp, because the suffix comes after it.
                SQL_Connect.Cmd.Parameters.AddWithValue("@ts", Format(Last_Tstmp, "yyyy-MM-dd HH:mm:ss.ff"))
                SQL_Connect.Rdr = SQL_Connect.Cmd.ExecuteReader()

                Do While SQL_Connect.Rdr.Read
                    LCC.Component = SQL_Connect.Rdr(0)
                    ' The stored value is split on "|": the first part is parsed as the date, and
                    ' the second, if present, is the machine that made the change. A value without
                    ' "|" gets an empty machine name.
                    Dim St As String() = Split(CStr(SQL_Connect.Rdr(1)), "|")
                    LCC.Tstamp = CDate(St(0))
                    If St.Length >= 2 Then
                        LCC.Machine_Name = St(1)
                    Else
                        LCC.Machine_Name = ""
                    End If
                    LCC_list.Add(LCC)
                Loop
                SQL_Connect.Rdr.Close()
                SQL_Connect.Conn.Close()
            Catch ex As Exception
                Dim st2 As New System.Diagnostics.StackTrace(ex, True)
                Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, SQL_Connect.Cmd.CommandText, ex.Message, st2)
            End Try
        End If

        SQL_Connect.Dispose()

        Return LCC_list

    End Function

#End Region

#Region "Config_HL7 (20500 - 20599)"

    ''' <summary>
    ''' Adds IP to IP_LIST in the CFGUPDT database reached through OpenConnection2.
    ''' </summary>
    Public Sub Save_Listening_IP(ByVal IP As String)

        Dim SQL_Connect As New SQL_Connectors(1)
        If OpenConnection2(SQL_Connect.Conn, "CFGUPDT", True, True) Then
            Try
                SQL_Connect.Cmd.CommandText = "INSERT INTO IP_LIST (IPADR) VALUES (@ip)"
                SQL_Connect.Cmd.Parameters.AddWithValue("@ip", IP)
                SQL_Connect.Cmd.ExecuteNonQuery()
                SQL_Connect.Conn.Close()
            Catch ex As Exception
                Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, SQL_Connect.Cmd.CommandText, ex.Message)
            End Try
        End If
        SQL_Connect.Dispose()

    End Sub

    ''' <summary>
    ''' Deletes every IP_LIST row with this exact IPADR value.
    ''' </summary>
    Public Sub Delete_Listening_IP(ByVal IP As String)

        Dim SQL_Connect As New SQL_Connectors(1)
        If OpenConnection2(SQL_Connect.Conn, "CFGUPDT", True, True) Then
            Try
                SQL_Connect.Cmd.CommandText = "DELETE FROM IP_LIST WHERE IPADR = @ip"
                SQL_Connect.Cmd.Parameters.AddWithValue("@ip", IP)
                SQL_Connect.Cmd.ExecuteNonQuery()
                SQL_Connect.Conn.Close()
            Catch ex As Exception
                Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, SQL_Connect.Cmd.CommandText, ex.Message)
            End Try
        End If

        SQL_Connect.Dispose()

    End Sub

#End Region

#Region "Config_Common (21000 - 21099)"

    ''' <summary>
    ''' Saves a common config item in CMN_CONFIG. The method writes only when the new value differs
    ''' from the stored one, optionally logs the change under Logon_User_ID, and then stamps
    ''' component "C". It returns False only when the read or the write throws. When the values are
    ''' equal, or the connection cannot be opened, the result stays True.
    ''' </summary>
    Public Function Save_Common_Config_Element(ByVal Item As String, ByVal ValueChar As String, ByVal ValueInt As Integer, ByVal Keep As String, ByVal Logon_User_ID As String, ByVal Apply_Logs As Boolean, Optional PortNo As Integer = -1) As Boolean

        Dim SQL_Connect As New SQL_Connectors(1)
        Save_Common_Config_Element = True
        Dim OldValuec As String = ""
        Dim OldValuei As Integer = -1
        Dim Exists As Boolean = False

        If PortNo = -1 Then
            PortNo = MySQL_Auth.Port
        End If

        If OpenConnection_Port(SQL_Connect.Conn, Config_DataBase, PortNo) Then
            SQL_Connect.Cmd.CommandText = " SELECT VALUECHAR, VALUEINT FROM CMN_CONFIG "
            SQL_Connect.Cmd.CommandText &= " WHERE ITEM = @item"
            SQL_Connect.Cmd.Parameters.AddWithValue("@item", Item)
            Try
                ' A missing item leaves Exists False with the defaults "" and -1. A NULL in either
                ' column fails the conversion inside this Try, so the method reports it and
                ' returns False.
                SQL_Connect.Rdr = SQL_Connect.Cmd.ExecuteReader()
                If SQL_Connect.Rdr.Read Then
                    Exists = True
                    OldValuec = SQL_Connect.Rdr(0)
                    OldValuei = SQL_Connect.Rdr(1)
                End If
            Catch ex As Exception
                Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, SQL_Connect.Cmd.CommandText, ex.Message)
                If SQL_Connect.Rdr IsNot Nothing Then SQL_Connect.Rdr.Close()
                SQL_Connect.Conn.Close()
                SQL_Connect.Dispose()
                Return False
            End Try
            If SQL_Connect.Rdr IsNot Nothing Then SQL_Connect.Rdr.Close()

            Dim PrevChgs As New List(Of Config_Change_Struct)
            Dim C As Config_Change_Struct
            C.Component = "COMMON"
            C.Sub_Component = ""
            C.Field = Item
            ' ValueChar decides which column is compared and logged: text if it is non-blank,
            ' otherwise the integer as a string. For example, ValueChar "" with ValueInt 5 against
            ' a stored VALUEINT of 5 gives "5" = "5", so nothing is written and no stamp is set.
            If ValueChar.Trim.Length > 0 Then
                C.New_Value = ValueChar
                C.Old_Value = OldValuec
            Else
                C.New_Value = ValueInt.ToString
                C.Old_Value = OldValuei.ToString
            End If
            PrevChgs.Add(C)

            ' Equal values skip the write, the log and the timestamp entirely. Because a missing
            ' item defaults to -1, a blank ValueChar with ValueInt -1 also counts as unchanged and
            ' inserts nothing.
            If C.Old_Value = C.New_Value Then

            Else
                If Exists Then

                    SQL_Connect.Cmd.CommandText = " UPDATE CMN_CONFIG SET "
                    SQL_Connect.Cmd.CommandText &= " VALUECHAR = @valuechar,"
                    SQL_Connect.Cmd.CommandText &= " VALUEINT = @valueint,"
                    SQL_Connect.Cmd.CommandText &= " KEEP = @keep"
                    SQL_Connect.Cmd.CommandText &= " WHERE ITEM = @item"

                Else
                    SQL_Connect.Cmd.CommandText = "INSERT INTO CMN_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP) "
                    SQL_Connect.Cmd.CommandText &= " VALUES (@item,@valuechar,"
                    SQL_Connect.Cmd.CommandText &= "@valueint,@keep)"
                End If
                ' @item is still bound from the SELECT, so both the UPDATE and the INSERT get only
                ' the three value parameters added here.
                SQL_Connect.Cmd.Parameters.AddWithValue("@valuechar", ValueChar)
                SQL_Connect.Cmd.Parameters.AddWithValue("@valueint", ValueInt)
                SQL_Connect.Cmd.Parameters.AddWithValue("@keep", Keep)
                Try
                    SQL_Connect.Cmd.ExecuteNonQuery()

                Catch ex As Exception
                    Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, SQL_Connect.Cmd.CommandText, ex.Message)
                    Save_Common_Config_Element = False
                End Try
                ' A change log is written only when the save succeeded, a user ID was given and
                ' Apply_Logs is set. Insert_Config_Log returns the log id, and the detail rows are
                ' attached to that id.
                If Save_Common_Config_Element And Logon_User_ID.Trim.Length > 0 And Apply_Logs Then
                    Dim ConfiLogId_Prev As Integer = Insert_Config_Log("ALL", Logon_User_ID, PortNo)
                    Insert_Config_Log_Details(ConfiLogId_Prev, PrevChgs, PortNo)
                End If
                ' The stamp is written even when the write failed, so readers of CONFIG_UPDT may
                ' reload an unchanged item.
                Update_Config_Chg_Tstmp("C", PortNo)

            End If

            SQL_Connect.Conn.Close()
        End If

        SQL_Connect.Dispose()

    End Function

    ''' <summary>
    ''' Deletes a common config item after reading its old value for the change log, then stamps
    ''' component "C". Like the save, it returns False only when the read or the delete throws.
    ''' </summary>
    Public Function Delete_Common_Config_Element(ByVal Item As String, ByVal Logon_User_ID As String, ByVal Apply_Logs As Boolean, Optional PortNo As Integer = -1) As Boolean

        Dim SQL_Connect As New SQL_Connectors(1)
        Delete_Common_Config_Element = True
        Dim OldValuec As String = ""
        Dim OldValuei As Integer = -1

        If PortNo = -1 Then
            PortNo = MySQL_Auth.Port
        End If

        If OpenConnection_Port(SQL_Connect.Conn, Config_DataBase, PortNo) Then
            SQL_Connect.Cmd.CommandText = " SELECT VALUECHAR, VALUEINT FROM CMN_CONFIG "
            SQL_Connect.Cmd.CommandText &= " WHERE ITEM = @item"
            SQL_Connect.Cmd.Parameters.AddWithValue("@item", Item)
            Try
                SQL_Connect.Rdr = SQL_Connect.Cmd.ExecuteReader()
                If SQL_Connect.Rdr.Read Then
                    OldValuec = SQL_Connect.Rdr(0)
                    OldValuei = SQL_Connect.Rdr(1)
                End If
            Catch ex As Exception
                Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, SQL_Connect.Cmd.CommandText, ex.Message)
                If SQL_Connect.Rdr IsNot Nothing Then SQL_Connect.Rdr.Close()
                SQL_Connect.Conn.Close()
                SQL_Connect.Dispose()
                Return False
            End Try
            If SQL_Connect.Rdr IsNot Nothing Then SQL_Connect.Rdr.Close()

            Dim PrevChgs As New List(Of Config_Change_Struct)
            Dim C As Config_Change_Struct
            C.Component = "COMMON"
            C.Sub_Component = ""
            C.Field = Item
            ' The old text value is logged if it is non-blank, otherwise the old integer. For an
            ' item that did not exist, this logs "-1" as the old value with "DELETED !" as the new
            ' one.
            If OldValuec.Trim.Length > 0 Then
                C.New_Value = "DELETED !"
                C.Old_Value = OldValuec
            Else
                C.New_Value = "DELETED !"
                C.Old_Value = OldValuei.ToString
            End If
            PrevChgs.Add(C)

            ' The DELETE runs whether or not the item was found, and it reuses the @item parameter
            ' bound for the SELECT.
            SQL_Connect.Cmd.CommandText = " DELETE FROM CMN_CONFIG WHERE ITEM = @item"
            Try
                SQL_Connect.Cmd.ExecuteNonQuery()

            Catch ex As Exception
                Send_Error(System.Reflection.MethodBase.GetCurrentMethod().Name, SQL_Connect.Cmd.CommandText, ex.Message)
                Delete_Common_Config_Element = False
            End Try
            If Delete_Common_Config_Element And Logon_User_ID.Trim.Length > 0 And Apply_Logs Then
                Dim ConfiLogId_Prev As Integer = Insert_Config_Log("ALL", Logon_User_ID, PortNo)
                Insert_Config_Log_Details(ConfiLogId_Prev, PrevChgs, PortNo)
            End If
            ' Unlike the save, the stamp is set on every call that reaches the database, including
            ' deletes of missing items and failed deletes.
            Update_Config_Chg_Tstmp("C", PortNo)
            SQL_Connect.Conn.Close()
        End If

        SQL_Connect.Dispose()

    End Function

#End Region

#Region "Config_Pharmacy (20700 - 20799)"

    ''' <summary>
    ''' Blanks every pharmacy field and returns the result, so callers use the returned value. The
    ''' number is set to -1, and the pharmacist and item lists are replaced with new empty lists
    ''' instead of being cleared.
    ''' </summary>
    Public Function Reset_Pharmacy(ByVal PIS As Pharmacy_Struc) As Pharmacy_Struc

        PIS.Pharm_Name = ""
        PIS.Pharm_Adr1 = ""
        PIS.Pharm_Adr2 = ""
        PIS.Pharm_City = ""
        PIS.Pharm_State = ""
        PIS.Pharm_State_Print = 0
        PIS.Pharm_Zip = ""
        PIS.Pharm_Phone = ""
        PIS.Pharm_Fax = ""
        PIS.Pharm_DEA = ""
        PIS.Pharm_NPI = ""
        PIS.Pharm_eMail = ""
        PIS.Pharm_No = -1
        PIS.Pharmacist = New List(Of Pharmacist_Struc)
        PIS.Item_list = New List(Of String)

        Return PIS

    End Function

#End Region

#Region "Config_HL7_old (20600 - 20699)"

    ''' <summary>
    ''' Builds an HL7 configuration from the defaults of Reset_HL7_Config, overridden by lines of
    ''' the form KEY#value[#extra] in HL7_Config.ini under DataDir. Without the file, the defaults
    ''' are returned unchanged.
    ''' </summary>
    Public Function Load_Old_HL7_Config() As HL7_Config_Struc

        Dim HOS As HL7_Config_Struc
        Dim AS_Now As DateTime = Now
        Dim Facility As HL7_Facility_Struc
        Dim All_Med As String = ""
        Dim i As Integer = 0

        HOS = Reset_HL7_Config(HOS)

        If My.Computer.FileSystem.FileExists(DataDir & "\HL7_Config.ini") Then
            Dim F As New StreamReader(DataDir & "\HL7_Config.Ini")
            Try
            Do While Not F.EndOfStream
                Dim Parts As String() = Split(F.ReadLine, "#")
                ' Lines with no "#" are skipped. Keys are trimmed and compared in upper case, and
                ' unknown keys are ignored.
                If Parts.Length >= 2 Then
                    Select Case Parts(0).ToUpper.Trim
                        Case "ALL_MEDS"
                            ' Flags are true only for the exact value "1"; any other value sets
                            ' them false.
                            HOS.ALL_MEDS = (Parts(1).Trim = "1")
                            If Parts.Length >= 3 Then
                                ' The optional third field holds a "|"-separated list of facility
                                ' ids, applied after the whole file has been read.
                                All_Med = Parts(2)
                            End If
                        Case "REFILL_HOLD"
                            HOS.Refill_Hold = (Parts(1).Trim = "1")
                        Case "USE_DB_DESC"
                            HOS.Use_DB_Desc = (Parts(1).Trim = "1")
                        Case "DRUG_NAME"
                            ' Only RXE, DB and ZM2 are recognised, mapping to 1, 2 and 0. Any
                            ' other value keeps the current Drug_Name.
                            Select Case Parts(1).Trim
                                Case "RXE"
                                    HOS.Drug_Name = 1
                                Case "DB"
                                    HOS.Drug_Name = 2
                                Case "ZM2"
                                    HOS.Drug_Name = 0
                            End Select
                        Case "HL7_FILES"
                            HOS.HL7_Files_Dir = Parts(1).Trim
                        Case "HL7_PROCESSED_FILES"
                            HOS.HL7_Processed_Files = Parts(1).Trim
                        Case "FILL_LIST"
                            HOS.Fill_List = (Parts(1).Trim = "1")
                        Case "FREQUENCY_CODE_SKIP"
                            HOS.Frequency_Code_Skip = Parts(1).Trim
                        Case "EXPIRED RETENTION"
                            ' This key contains a space, not an underscore, and it has no Try. A
                            ' non-numeric value therefore throws out of the method after Finally
                            ' has closed the file.
                            HOS.Expired_Retention = CInt(Parts(1).Trim)
                        Case "SPECIALIZED_MED_AS"
                            HOS.Specialized_Med_As = Parts(1).Trim
                        Case "FACILITY_CODE"
                            ' "FACILITY_CODE#F1#host" adds facility F1 on host with port 3306,
                            ' active, and numbered by i from 0 in file order. All_Meds is copied
                            ' from ALL_MEDS as read so far, so an ALL_MEDS line placed after a
                            ' facility does not affect that facility. The id and server are stored
                            ' untrimmed.
                            If Parts.Length >= 3 Then
                            Facility.Facility_Id = Parts(1)
                            Facility.Server = Parts(2)
                            Facility.Port = "3306"
                            Facility.Active = True
                            Facility.All_Meds = HOS.ALL_MEDS
                            Facility.Facility_Index = i
                            HOS.Facilities.Add(Facility)
                            i = i + 1
                            End If
                        Case "LOG_LEVEL"
                            Try
                                HOS.Log_Level = CInt(Parts(1).Trim)
                                ' Levels outside 0 to 4, or text that is not a number, fall back
                                ' to 2.
                                If HOS.Log_Level < 0 Or HOS.Log_Level > 4 Then HOS.Log_Level = 2
                            Catch ex As Exception
                                HOS.Log_Level = 2
                            End Try
                        Case "LOG_SIZE"
                            Try
                                HOS.Log_Size = CInt(Parts(1).Trim)
                                ' Sizes outside 100 to 100000, or text that is not a number, fall
                                ' back to 1000.
                                If HOS.Log_Size < 100 Or HOS.Log_Size > 100000 Then HOS.Log_Size = 1000
                            Catch ex As Exception
                                HOS.Log_Size = 1000
                            End Try
                    End Select
                End If
            Loop
            Finally
                F.Close()
                F.Dispose()
            End Try

        End If

        ' Each id listed after ALL_MEDS flips that facility's All_Meds, matched trimmed and
        ' ignoring case. For example, "ALL_MEDS#1#F1|F2" leaves every facility true except F1 and
        ' F2. An id listed twice flips back to its original value.
        If All_Med.Trim.Length > 0 Then
            Dim FA As String() = Split(All_Med, "|")
            For i = 0 To FA.Length - 1
                For k As Integer = 0 To HOS.Facilities.Count - 1
                    If HOS.Facilities(k).Facility_Id.Trim.ToUpper = FA(i).Trim.ToUpper Then
                        ' The entry is replaced through RemoveAt and Insert at the same index k,
                        ' so the facility keeps its position in the list.
                        Facility = HOS.Facilities(k)
                        Facility.All_Meds = Not Facility.All_Meds
                        HOS.Facilities.RemoveAt(k)
                        HOS.Facilities.Insert(k, Facility)
                    End If
                Next
            Next
        End If

        Return HOS

    End Function

    ''' <summary>
    ''' Sets every HL7 setting to its default, including the local RDE and ADT listeners on ports
    ''' 6903 and 6904 and default file directories. New empty facility and store lists are created,
    ''' so facilities read from the ini file start from an empty list.
    ''' </summary>
    Public Function Reset_HL7_Config(ByVal HL7_Config As HL7_Config_Struc) As HL7_Config_Struc

        HL7_Config.ALL_MEDS = "ALL"
        HL7_Config.Use_DB_Desc = False
        HL7_Config.Drug_Name = 1 'Name=RXE-3
        HL7_Config.Log_Level = 2 'Run 0 - Debug Detailed 1 - Debug 2 - Info 3 - Warning 4 - Error
        ' These two directories apply only when the ini file has no HL7_FILES or
        ' HL7_PROCESSED_FILES line.
        HL7_Config.HL7_Files_Dir = "C:\Zentaza\fileout"
        HL7_Config.HL7_Processed_Files = "C:\Zentaza\Processed"
        HL7_Config.Fill_List = False
        HL7_Config.Epic_PRN_TQ1 = False
        HL7_Config.Frequency_Code_Skip = ""
        HL7_Config.Log_Size = 1000
        HL7_Config.Expired_Retention = 730 'default 2 years
        HL7_Config.Specialized_Med_As = ""
        HL7_Config.RDE_Port = 6903
        HL7_Config.ADT_Port = 6904
        HL7_Config.RDE_IP = "127.0.0.1"
        HL7_Config.ADT_IP = "127.0.0.1"
        HL7_Config.Facilities = New List(Of HL7_Facility_Struc)
        HL7_Config.Stores = New List(Of HL7_Facility_Struc)

        Return HL7_Config

    End Function


#End Region


End Class
