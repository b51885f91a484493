' Builds a photo package the way the server serves it, then checks what Form1 does with it. In the
' accepted case, Form1 downloads the zip from a Stub_Server folder, installs the served rows into
' PILL_PHOTOS while keeping the manual photo rows, sets USE PILL PHOTOS and removes ALERT PILL
' PHOTOS. In the refused case, a package with only 1,000 bytes of photo data brings up
' Update_Error and no PILL_PHOTOS.DB3 is written. Make_Package has to run before Form1 starts,
' because Form1 downloads on its own once shown.
Imports System.Data.SQLite
Imports System.IO
Imports System.IO.Compression
Imports Xunit

Public Class Pill_Photos_Updater_Tests

    ' The photo package as served: MASTER_DRUG_PHOTOS.DB3 with Padding bytes of photo data.
    Private Shared Sub Make_Package(Zip As String, Padding As Integer)
        ' A GUID name in the temp folder keeps each package's database apart from any other run;
        ' the file exists only until it is zipped.
        Dim Db As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString("N") & ".DB3")
        Using Cn As New SQLiteConnection("Data Source=" & Db)
            Cn.Open()
            Using Cmd As SQLiteCommand = Cn.CreateCommand
                ' randomblob fills the one row with Padding random bytes, so Padding alone sets
                ' the package size: 14,200,000 in the accepted test and 1,000 in the refused one.
                Cmd.CommandText = "CREATE TABLE PILL_PHOTOS (PHOTO_ID INT, PHOTO TEXT, LAST_UPDT TEXT); INSERT INTO PILL_PHOTOS VALUES (1, randomblob(" & Padding & "), '2024-01-01')"
                Cmd.ExecuteNonQuery()
            End Using
        End Using
        ' Pooled System.Data.SQLite connections can keep the file open, so the pools are cleared
        ' before the file is read into the zip and deleted.
        SQLiteConnection.ClearAllPools()
        Using Archive As ZipArchive = ZipFile.Open(Zip, ZipArchiveMode.Create)
            ' With no compression, the zip stays about as large as the database, so Padding also
            ' governs the size of the download.
            Archive.CreateEntryFromFile(Db, "MASTER_DRUG_PHOTOS.DB3", CompressionLevel.NoCompression)
        End Using
        File.Delete(Db)
    End Sub

    ''' <summary>
    ''' Opens the named database through the program's own OpenConnection2 and returns the first
    ''' column of the first row; inserts go through it for their effect alone.
    ''' </summary>
    Private Shared Function Query(Cmn As Common.SQL_Cls, DB As String, Sql As String) As Object
        Dim Cn As New Common.SQL_Cls.SQL_Connectors(1)
        Assert.True(Cmn.OpenConnection2(Cn.Conn, DB, True, True))
        Cn.Cmd.CommandText = Sql
        Query = Cn.Cmd.ExecuteScalar()
        Cn.Conn.Close()
    End Function

    <Fact>
    Public Sub Served_Photos_Become_PILL_PHOTOS_And_The_Setting_Is_Set()
        Using Srv As New Stub_Server
            Dim Cmn As Common.SQL_Cls = Srv.New_DataDir("MAN_PHOTOS")
            ' This manual photo row must come through the install, as the PHOTO_ID 900001 check
            ' further down shows.
            Query(Cmn, Cmn.Manual_Photo_DataBase, "INSERT INTO PILL_PHOTOS (PHOTO_ID, PHOTO, LAST_UPDT) VALUES (900001, 'FFD8', '2024-02-02')")
            ' The alert item is seeded so the test can see the install remove it.
            Query(Cmn, Cmn.Config_DataBase, "INSERT INTO CMN_CONFIG (ITEM, VALUECHAR, VALUEINT, KEEP) VALUES ('ALERT PILL PHOTOS', 'Y', 0, 'N')")
            Make_Package(Path.Combine(Srv.Root, "download", "MASTER_DRUG_PHOTOS.zip"), 14200000)

            ' The program's message loop (as My.MyApplication runs it) ends by itself after a successful install; a
            ' guard ends it after 60 s (its quit goes to no window).
            Dim Program As New ApplicationContext(New Form1)
            ' Stays True unless the guard's tick fires first.
            Dim Ended_Itself As Boolean = True
            Dim Guard As New Timer With {.Interval = 60000}
            AddHandler Guard.Tick, Sub()
                                       Ended_Itself = False
                                       Program.MainForm = Nothing
                                       Application.ExitThread()
                                   End Sub
            Guard.Start()
            ' This blocks until the program ends its own loop after installing, or until the guard
            ' ends it.
            Application.Run(Program)
            Guard.Stop()
            Assert.True(Ended_Itself)
            ' SQLite returns COUNT(*) as a 64-bit integer, hence 1L.
            Assert.Equal(1L, Query(Cmn, Cmn.Pill_Photo_DataBase, "SELECT COUNT(*) FROM PILL_PHOTOS WHERE PHOTO_ID = 1"))
            Assert.Equal("FFD8", Query(Cmn, Cmn.Pill_Photo_DataBase, "SELECT PHOTO FROM PILL_PHOTOS WHERE PHOTO_ID = 900001"))
            Assert.Equal("True", Query(Cmn, Cmn.Config_DataBase, "SELECT VALUECHAR FROM CMN_CONFIG WHERE ITEM = 'USE PILL PHOTOS'"))
            Assert.Equal(0L, Query(Cmn, Cmn.Config_DataBase, "SELECT COUNT(*) FROM CMN_CONFIG WHERE ITEM = 'ALERT PILL PHOTOS'"))
        End Using
    End Sub

    <Fact>
    Public Sub A_Too_Small_Package_Is_Refused()
        Using Srv As New Stub_Server
            Srv.New_DataDir("MAN_PHOTOS")
            Make_Package(Path.Combine(Srv.Root, "download", "MASTER_DRUG_PHOTOS.zip"), 1000)
            Dim Shown As String = Nothing
            Dim Answer As New Timer With {.Interval = 200}
            AddHandler Answer.Tick, Sub()
                                        For Each Dlg As Update_Error In Application.OpenForms.OfType(Of Update_Error).ToList
                                            Shown = Dlg.Label1.Text
                                            Dlg.Close()
                                        Next
                                    End Sub
            Answer.Start()
            Dim F As New Form1
            F.Show()
            Assert.True(Stub_Server.Wait_For(Function() F.ok_Button.Visible))
            Answer.Stop()
            Assert.Equal("Error Downloading File from Zentaza-USA - Wrong file Size", Shown)
            Assert.False(File.Exists(Path.Combine(Common.SQL_Cls.DataDir, "PILL_PHOTOS.DB3")))
            F.Dispose()
        End Using
    End Sub
End Class
