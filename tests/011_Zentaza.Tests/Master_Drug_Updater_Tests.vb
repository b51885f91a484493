' Builds a package holding a small master drug database and a large padding file, and puts it in
' the folder the local server hands out. It then runs the updater form and checks that the
' package's NDC rows reach the drug database. A second run, after the package is deleted, must
' report a failed download. Stub_Server provides the data folder and the port, and its Wait_For
' keeps processing UI messages while the form's timer-driven download runs.
Imports System.Data.SQLite
Imports System.IO
Imports System.IO.Compression
Imports Xunit

Public Class Master_Drug_Updater_Tests

    ' The package as the download server holds it: MASTER_DRUG.DB3 with two NDCs, and a photo that brings it past
    ' the size check.
    Private Shared Sub Make_Package(Zip As String)
        ' A GUID file name keeps runs from sharing a database file; the file is deleted at the end
        ' once it has been zipped.
        Dim Db As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString("N") & ".DB3")
        Using Cn As New SQLiteConnection("Data Source=" & Db)
            Cn.Open()
            Using Cmd As SQLiteCommand = Cn.CreateCommand
                ' The SQLite command runs all these statements in order. The number columns of NDC
                ' (DRUG_MFG, GENERIC_NAME, BRAND_NAME, SIDE_EFFECTS) hold 1, matching the ID 1
                ' rows of the lookup tables, and OBSOLETE stays empty.
                Cmd.CommandText = "CREATE TABLE NDC (NDC_NO TEXT, DRUG_FORM TEXT, DRUG_NAME TEXT, DRUG_DESC TEXT, DRUG_MFG INT, IMPRINT TEXT, GENERIC_NAME INT, VERIFIED_STATUS TEXT, BRAND_NAME INT, CSA_SCHEDULE TEXT, SIDE_EFFECTS INT, LAST_UPDT TEXT, PHOTO_ID INT, OTC TEXT, HD_GROUP TEXT);" &
                    "CREATE TABLE SIDE_EFFECTS (ID INT, SIDE_EFFECT TEXT); CREATE TABLE MANUFACTURER (ID INT, MFG_NAME TEXT);" &
                    "CREATE TABLE GENERIC (ID INT, GENERIC_NAME TEXT); CREATE TABLE BRAND (ID INT, BRAND_NAME TEXT); CREATE TABLE OBSOLETE (NDC_NO TEXT);" &
                    "INSERT INTO SIDE_EFFECTS VALUES (1, 'Drowsiness'); INSERT INTO MANUFACTURER VALUES (1, 'ACME');" &
                    "INSERT INTO GENERIC VALUES (1, 'ACETAMINOPHEN'); INSERT INTO BRAND VALUES (1, 'TYLENOL');" &
                    "INSERT INTO NDC VALUES ('00000111122', 'TAB', 'TYLENOL 500MG', 'WHITE ROUND', 1, 'T500', 1, 'V', 1, 'N', 1, '2030-01-01 00:00:00.00', 0, 'N', 'N');" &
                    "INSERT INTO NDC VALUES ('00000333344', 'CAP', 'TYLENOL 325MG', 'RED CAPSULE', 1, 'T325', 1, 'V', 1, 'N', 1, '2030-01-01 00:00:00.00', 0, 'N', 'N');"
                Cmd.ExecuteNonQuery()
            End Using
        End Using
        ' Releases pooled connections so the DB3 file is not held open while it is zipped and then
        ' deleted.
        SQLiteConnection.ClearAllPools()
        ' A VB array bound is inclusive, so Pad holds 7,200,001 bytes. Seed 1 gives the same bytes
        ' on every run, and NoCompression keeps the entry at about 7.2 MB.
        Dim Pad(7200000) As Byte
        Call New Random(1).NextBytes(Pad)
        Using Archive As ZipArchive = ZipFile.Open(Zip, ZipArchiveMode.Create)
            Archive.CreateEntryFromFile(Db, "MASTER_DRUG.DB3")
            Using S As Stream = Archive.CreateEntry("zentaza_1.jpg", CompressionLevel.NoCompression).Open()
                S.Write(Pad, 0, Pad.Length)
            End Using
        End Using
        File.Delete(Db)
    End Sub

    Private Shared Function Run_Updater() As Form1
        Dim F As New Form1
        F.Show()                                                    ' Timer1 starts the download one second later
        ' ok_Button appearing marks the end of a run. Wait_For returns False after its default 60
        ' seconds, which fails the test instead of hanging it.
        Assert.True(Stub_Server.Wait_For(Function() F.ok_Button.Visible))
        Return F
    End Function

    <Fact>
    Public Sub Served_Package_Ends_As_NDC_Rows_And_A_Failed_Download_Is_Reported()
        Using Srv As New Stub_Server
            Dim Cmn As Common.SQL_Cls = Srv.New_DataDir("ZENTAZA")
            Make_Package(Path.Combine(Srv.Root, "download", "MASTER_DRUG.zip"))

            Dim F As Form1 = Run_Updater()
            Assert.Equal(0, F.Error_Box.Items.Count)
            ' The default instance of Update_Detail reports 2 new NDCs, one for each row in the
            ' package.
            Assert.Equal("2", Global.Zentaza.My.MyProject.Forms.Update_Detail.New_NDC.Text)
            Dim Cn As New Common.SQL_Cls.SQL_Connectors(1)
            Assert.True(Cmn.OpenConnection2(Cn.Conn, Cmn.Drug_DataBase, True, True))
            Cn.Cmd.CommandText = "SELECT DRUG_NAME FROM NDC WHERE NDC_NO = '00000333344'"
            Assert.Equal("TYLENOL 325MG", Cn.Cmd.ExecuteScalar())
            Cn.Conn.Close()
            ' The first form must be gone before the second run creates another; this allows 15
            ' seconds.
            Assert.True(Stub_Server.Wait_For(Function() F.IsDisposed, 15))     ' closes itself 5 seconds later

            ' With the zip removed, the server has nothing to send, so the second download fails.
            File.Delete(Path.Combine(Srv.Root, "download", "MASTER_DRUG.zip"))
            F = Run_Updater()
            Assert.StartsWith("Error Downloading the latest Drug Database", F.Error_Box.Items(0).ToString)
            Assert.Equal("Error Downloading File from Zentaza-USA", F.Update_Result.Text)
            F.Dispose()
        End Using
    End Sub
End Class
