' Exercises SQLBackup.Main's export and import of one table through a test data folder. Export
' builds a PATIENT table with an index and rows holding text, NULLs, empty values, reals and
' blobs, then exports it with a password. Rows renders every row so that a restore can be compared
' value for value. One test imports a copy into a fresh folder; the other checks that a wrong
' password or a truncated file fails and leaves the rows as they were.
Imports System.IO
Imports System.Data.SQLite
Imports Xunit

' SQLBackup.Main, the backup library of DispBackup, the service and Zentaza Restore.
Public Class SQLBackup_Tests

    Private Shared Function Sample_DB() As SQLiteConnection
        Dim Conn As New SQLiteConnection("Data Source=" & Path.Combine(Common.SQL_Cls.DataDir, "SAMPLE.DB3"))
        Conn.Open()
        Return Conn
    End Function

    Private Shared Function Rows() As String
        Using Conn = Sample_DB(), Cmd = Conn.CreateCommand()
            ' quote() keeps NULL, empty text, empty blobs and their types apart. For example, row
            ' 2 renders as 2:'O''Neil,|x':NULL:NULL:NULL, so a NULL that came back as '' would
            ' change the string.
            Cmd.CommandText = "SELECT group_concat(ID || ':' || quote(NAME) || ':' || quote(SEEN) || ':' || quote(DOSE) || ':' || quote(PIC), '|') FROM PATIENT"
            Return Cmd.ExecuteScalar().ToString
        End Using
    End Function

    Private Shared Function Export(Password As String) As String
        TestData.New_DataDir()
        Using Conn = Sample_DB(), Cmd = Conn.CreateCommand()
            Cmd.CommandText = "CREATE TABLE PATIENT (ID INTEGER PRIMARY KEY, NAME VARCHAR(40), SEEN DATETIME, DOSE REAL, PIC BLOB);" &
                              "CREATE INDEX PATIENT_NAME ON PATIENT (NAME);" &
                              "INSERT INTO PATIENT VALUES (1, 'Smith, John', '2024-01-02 03:04:05', 2.5, X'00FF10'), (2, 'O''Neil,|x', NULL, NULL, NULL), (3, '', '', 0.1, X'')"
            Cmd.ExecuteNonQuery()
        End Using
        Dim Mb As New SQLBackup.Main
        Mb.ExportInfo.TablesToBeExportedList = New List(Of String) From {"PATIENT"}
        Mb.ExportInfo.EncryptionPassword = Password
        Dim File As String = Path.Combine(Common.SQL_Cls.DataDir, "SAMPLE-PATIENT.SQLITEBKP")
        Dim Ret = Mb.Export_Sqlite(File, "SAMPLE")
        ' The Return_Msg is passed as the assertion message, so a failed export shows the
        ' library's own reason.
        Assert.True(Ret.Export_Successful, Ret.Return_Msg)
        Assert.Equal(3L, Ret.Rows_Exported)
        Return File
    End Function

    <Fact>
    Public Sub Export_Then_Import_Restores_Rows_Into_Empty_DataDir()
        Dim File As String = Export("pw")
        Dim Before As String = Rows()
        ' The name in row 1 must not appear in the file's text, so the rows cannot be stored in
        ' plain form.
        Assert.DoesNotContain("Smith", IO.File.ReadAllText(File))
        Dim Backup As String = File & ".copy"
        ' The import reads a copy, so the test does not depend on the exported file surviving the
        ' second New_DataDir call.
        IO.File.Copy(File, Backup)
        TestData.New_DataDir()
        Dim Mb As New SQLBackup.Main
        Mb.ImportInfo.EncryptionPassword = "pw"
        Dim Ret = Mb.Import_SqliteFile("V4", Backup, "SAMPLE")
        Assert.True(Ret.Import_Successful, Ret.Return_Msg)
        Assert.Equal(3L, Ret.Rows_Imported)
        Assert.Equal(Before, Rows())
        Using Conn = Sample_DB(), Cmd = Conn.CreateCommand()
            ' Checks the stored types as well as the text: SEEN must come back as text and PIC as
            ' a blob, and the PATIENT_NAME index must be recreated.
            Cmd.CommandText = "SELECT typeof(SEEN) || typeof(PIC) FROM PATIENT WHERE ID = 1"
            Assert.Equal("textblob", Cmd.ExecuteScalar())
            Cmd.CommandText = "SELECT COUNT(*) FROM sqlite_master WHERE name = 'PATIENT_NAME'"
            Assert.Equal(1L, Cmd.ExecuteScalar())
        End Using
    End Sub

    ' A wrong password and a cut-short file both fail, and the table keeps what it had.
    <Fact>
    Public Sub Wrong_Password_Or_Cut_File_Fails_And_Keeps_Table()
        Dim File As String = Export("pw")
        Dim Before As String = Rows()
        Dim Mb As New SQLBackup.Main
        Mb.ImportInfo.EncryptionPassword = "other"
        Dim Ret = Mb.Import_SqliteFile("V4", File, "SAMPLE")
        Assert.False(Ret.Import_Successful)
        Assert.Equal(-1L, Ret.Rows_Imported)
        Assert.Contains("password", Ret.Return_Msg)

        ' Dropping the last line cuts the file short. The import must call it incomplete and leave
        ' the three exported rows exactly as Rows read them before.
        Dim Lines = IO.File.ReadAllLines(File)
        IO.File.WriteAllLines(File, Lines.Take(Lines.Length - 1))
        Mb.ImportInfo.EncryptionPassword = "pw"
        Ret = Mb.Import_SqliteFile("V4", File, "SAMPLE")
        Assert.False(Ret.Import_Successful)
        Assert.Contains("incomplete", Ret.Return_Msg)
        Assert.Equal(Before, Rows())
    End Sub

End Class
