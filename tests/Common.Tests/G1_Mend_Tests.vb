Imports Xunit
Imports Common

Public Class G1_Mend_Tests

    Private ReadOnly Cmn_NonSQL As New Non_SQL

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
