Imports Xunit
Imports Common

Public Class Non_SQL_Tests

    Private ReadOnly Cmn_NonSQL As New Non_SQL

    ' The placeholder code key maps every character to the same one, so a key made with
    ' Generate_Key cannot carry a start date or an "A" status; only the format rule is reachable.
    <Fact>
    Public Sub Decrypt_License_Rejects_Too_Few_Parts()
        Dim Key As Non_SQL.Zentaza_Key = Cmn_NonSQL.Reset_License()
        Key.Key = Cmn_NonSQL.Encrypt_Key("XWS1-L-20200101-30")
        Key = Cmn_NonSQL.Decrypt_License(Key)
        Assert.Equal("I"c, Key.Status)
        Assert.Equal("Invalid License Format", Key.Msg)
    End Sub

    <Theory>
    <InlineData("smith, JOHN A", "John", "Smith", "A.", "", "")>
    <InlineData("Dr. John de la Cruz Jr", "John", "De La Cruz", "", "Dr", "Jr")>
    Public Sub FormatName_Splits_Names(ByVal Raw As String, ByVal First As String, ByVal Last As String, ByVal Initials As String, ByVal Title As String, ByVal Suffix As String)
        Dim N As Non_SQL.NameParts = Cmn_NonSQL.FormatName(Raw)
        Assert.Equal({First, Last, Initials, Title, Suffix}, {N.FirstName, N.LastName, N.MiddleInitials, N.Title, N.NameSuffix})
    End Sub

    <Fact>
    Public Sub AES_Round_Trip()
        Dim Msg As String = "Validate{|}Pharm é{|}STATS"
        Dim Encrypted As String = Cmn_NonSQL.AES_Encrypt(Msg)
        Assert.NotEqual(Msg, Encrypted)
        Assert.Equal(Msg, Cmn_NonSQL.AES_Decrypt(Encrypted))
        Assert.Equal("not base64!", Cmn_NonSQL.AES_Decrypt("not base64!"))
    End Sub

    <Fact>
    Public Sub Patient_DetailedCompare_Skips_Doctor_Id()
        Dim A As Non_SQL.Patient_Info_Struc = Cmn_NonSQL.Reset_PAtient_Info()
        Dim B As Non_SQL.Patient_Info_Struc = A
        B.LastName = "Smith"
        B.PATIENT_DR_ID = 7
        Dim Diffs = A.DetailedCompare(A, B)
        Assert.Equal("LastName", Diffs.Single.Prop)
        Assert.Equal("Smith", Diffs.Single.valB)
    End Sub

    ' Comma-separated names that FormatName once threw on or left unsplit (Transfer_Prescribers_Config
    ' keeps only prescribers with both a first and a last name).
    <Theory>
    <InlineData("SMITH, JOHN, JR", "John", "Smith", "Jr")>
    <InlineData("Mary Ann, Van Dyke, Lee", "Mary Ann", "Lee", "")>
    Public Sub FormatName_Splits_Comma_Segments(ByVal Raw As String, ByVal First As String, ByVal Last As String, ByVal Suffix As String)
        Dim N As Non_SQL.NameParts = Cmn_NonSQL.FormatName(Raw)
        Assert.Equal({First, Last, Suffix}, {N.FirstName, N.LastName, N.NameSuffix})
    End Sub

    ' HOA times read from an M line go through Return_Time.
    <Fact>
    Public Sub Return_Time_Reads_Six_Digits()
        Assert.Equal("08:30", Cmn_NonSQL.Return_Time("083000", "HH:mm"))
    End Sub

    ' The cleaned sig is the key UAC_Zentaza stores in SIG_CONVERT.
    <Theory>
    <InlineData("Take 1 tablet by mouth with meals", "1")>
    <InlineData("Take 5 mls by mouth daily", "5 DAILY")>
    Public Sub Cleanup_SIG_Leaves_No_Stray_Letters(ByVal Sig As String, ByVal Cleaned As String)
        Assert.Equal(Cleaned, Cmn_NonSQL.Cleanup_SIG(Sig).Trim)
    End Sub

    <Fact>
    Public Sub Cleanup_SIG_Reads_Dotted_Meridiem()
        Assert.Equal(Cmn_NonSQL.Cleanup_SIG("Take 1 tablet at 8 am daily"), Cmn_NonSQL.Cleanup_SIG("Take 1 tablet at 8 a.m. daily"))
    End Sub

End Class
