Imports Xunit
Imports Common

' Issue 46, group g3 (SQL_Cls.14 to .26): the mends whose faults a plain run shows.
Public Class G3_Mend_Tests

    Private Shared Sub Exec(ByVal Cmn As SQL_Cls, ByVal DB As String, ByVal Sql As String)
        Dim Cnx As New SQL_Cls.SQL_Connectors(1)
        Assert.True(Cmn.OpenConnection2(Cnx.Conn, DB, False, True))
        Cnx.Cmd.CommandText = Sql
        Cnx.Cmd.ExecuteNonQuery()
        Cnx.Dispose()
    End Sub

    Private Shared Function Query(ByVal Cmn As SQL_Cls, ByVal DB As String, ByVal Sql As String) As List(Of String)
        Dim Cnx As New SQL_Cls.SQL_Connectors(1)
        Dim Rows As New List(Of String)
        Assert.True(Cmn.OpenConnection2(Cnx.Conn, DB, False, True))
        Cnx.Cmd.CommandText = Sql
        Cnx.Rdr = Cnx.Cmd.ExecuteReader
        While Cnx.Rdr.Read
            Rows.Add(Cnx.Rdr(0).ToString & "." & Cnx.Rdr(1).ToString)
        End While
        Cnx.Rdr.Close()
        Cnx.Dispose()
        Return Rows
    End Function

    ' 017's upgrade renumbers the security IDs 4 to 99: a user's link to a built-in role (1 to 3)
    ' keeps that role, and a built-in user's link to a renumbered role follows the role.
    <Fact>
    Public Sub Renumber_Security_ID_Keeps_User_Role_Links()
        TestData.New_DataDir(True)
        Dim Cmn As New SQL_Cls(Nothing)
        Exec(Cmn, SQL_Cls.SECURITY_DB, "INSERT INTO USERS (USER_ID, LOGON_USER_ID) VALUES (1, 'admin'), (5, 'jane')")
        Exec(Cmn, SQL_Cls.SECURITY_DB, "INSERT INTO ROLES (ROLE_ID, ROLE_NAME) VALUES (2, 'Pharmacist'), (7, 'Technician')")
        Exec(Cmn, SQL_Cls.SECURITY_DB, "INSERT INTO USER_BY_ROLES (USER_ID, ROLE_ID) VALUES (5, 2), (1, 7)")

        Assert.True(Cmn.Renumber_Security_ID())

        Assert.Equal({"1.107", "105.2"}, Query(Cmn, SQL_Cls.SECURITY_DB, "SELECT USER_ID, ROLE_ID FROM USER_BY_ROLES ORDER BY USER_ID"))
        Assert.Equal({"2.Pharmacist", "107.Technician"}, Query(Cmn, SQL_Cls.SECURITY_DB, "SELECT ROLE_ID, ROLE_NAME FROM ROLES ORDER BY ROLE_ID"))
    End Sub

    ' 013's import merges an incoming line with its stored med: a stored name or instruction
    ' holding a lone line feed or carriage return comes back on one line.
    <Fact>
    Public Sub Search_Med_Flattens_Lone_Line_Breaks()
        TestData.New_DataDir(True)
        Dim Cmn As New SQL_Cls(Nothing)
        Cmn.Validate_SQlite_Database(Cmn.Manual_Interface_DataBase)
        Exec(Cmn, Cmn.Manual_Interface_DataBase, "INSERT INTO MEDS (IDNO, PILL_NO, NAME, INSTRUCTIONS) VALUES (1, 1, 'ASPIRIN' || char(10) || '81 MG', 'TAKE ONE' || char(13) || 'DAILY')")
        Dim Line As Non_SQL.Med_Info_Struc = New Non_SQL().Reset_Med_Info()
        Line.IDNO = 1
        Line.Med_No = 1

        Dim Merged = Cmn.Search_Med(Line, "")

        Assert.Equal(1, Merged.Med_No)
        Assert.Equal("ASPIRIN 81 MG", Merged.NAME)
        Assert.Equal("TAKE ONE DAILY", Merged.INSTRUCTIONS)
    End Sub

    ' 003's serial list (old format) for a patient's printout filled twice with the same PRN med:
    ' each fill writes its own F, HDR and M lines once, with that fill's serial.
    <Fact>
    Public Sub Serial_List_Writes_Each_PRN_Fill_Once()
        TestData.New_DataDir(True)
        Dim Cmn As New SQL_Cls(Nothing)
        Cmn.Validate_SQlite_Database(Cmn.History_DataBase)
        Cmn.Validate_SQlite_Database(Cmn.Drug_DataBase)
        For Each Fill In {"1", "2"}
            Dim Tstmp As String = "2026-12-0" & Fill & " 10:00:00.00"
            Exec(Cmn, Cmn.History_DataBase, "INSERT INTO HISTORY (NAME, LABEL_TYPE, FILENAME, F_LINE, FACILITY, CALL_TSTMP) VALUES ('SMITH, JOHN', 'PRN', 'F1.PDF', 'F1,SMITH,JOHN', 'FAC1', '" & Tstmp & "')")
            Exec(Cmn, Cmn.History_DataBase, "INSERT INTO HIST_SERIAL (CALL_TSTMP, SERIAL, SHEET_NO) VALUES ('" & Tstmp & "', 'S" & Fill & "', 1)")
            Exec(Cmn, Cmn.History_DataBase, "INSERT INTO HIST_DETAIL (CALL_TSTMP, DATERANGE, SERIAL, PRN_DRUG_NAME, PRN_NB_CELLS) VALUES ('" & Tstmp & "', 'As Needed', 'S" & Fill & "', 'ASPIRIN', 7)")
            Exec(Cmn, Cmn.History_DataBase, "INSERT INTO HIST_SOFTFILE (CALL_TSTAMP, LINE, SEQ) VALUES ('" & Tstmp & "', 'F1,SMITH,JOHN', 1), ('" & Tstmp & "', 'M1,ASPIRIN,TAB,81 MG', 2)")
        Next
        Dim Entry As New SQL_Cls.SNList_Data_Struc
        Entry.Patient = "SMITH, JOHN"
        Entry.PRTFile = "F1.PDF"
        Dim Output As String = IO.Path.Combine(SQL_Cls.DataDir, "SNLIST.TXT")

        Assert.True(Cmn.SNList_File_Generate_Old(New List(Of SQL_Cls.SNList_Data_Struc) From {Entry}, Output, Cmn.History_DataBase))

        Dim Lines = New Non_SQL().AES_Decrypt(IO.File.ReadAllText(Output)).Split({vbCrLf}, StringSplitOptions.None)
        Assert.Equal({"HDR:### SMITH, JOHN### PRN### FAC1### S1 ### 7### M1,ASPIRIN,TAB,81 MG", "HDR:### SMITH, JOHN### PRN### FAC1### S2 ### 7### M1,ASPIRIN,TAB,81 MG"},
                     Lines.Where(Function(L) L.StartsWith("HDR")))
        Assert.Equal(2, Lines.Count(Function(L) L.StartsWith("M1")))
    End Sub

End Class
