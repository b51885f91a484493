' Export_Sqlite lists the tables and hands each one to Export_Table, which writes that table's
' schema, column names and rows through Encode_Value, To_B64 and Encrypt_Line. Import_SqliteFile
' reads those lines back in file order through Decrypt_Line, From_B64 and Decode_Value. Callers
' must fill ExportInfo or ImportInfo before calling, because the password and the progress
' interval are read from there. Each call derives its key once with Make_Key, and every line
' carries its own IV, so each line decrypts on its own. Results come back in the return
' structures, while progress and log text leave only through the events.
Imports System.IO
Imports System.Text
Imports System.Globalization
Imports System.Security.Cryptography
Imports System.Data.SQLite

''' <summary>
''' Backs up and restores the suite's tables. A SQLite table is written to a text file, one entry a
''' line (header, table, its CREATE statements, column names, one line a row, end mark), and each line
''' is AES-encrypted with ExportInfo.EncryptionPassword (plain when it is empty). Import reads it back
''' into DataDir\DB.DB3 with ImportInfo.EncryptionPassword, replacing the table. This build has no
''' MySQL client (Common's MySQL_Table_Exists is always False, so no MySQL table is listed for export):
''' the MySQL calls fail with a message, which the callers report.
''' </summary>
Public Class Main

    ''' <summary>
    ''' Rows_Exported is the sum over every table written.
    ''' </summary>
    Public Structure Backup_Return_Struc
        Public Export_Successful As Boolean
        Public Return_Msg As String
        Public Rows_Exported As Long
    End Structure

    ''' <summary>
    ''' Rows_Imported is set to -1 on any failure.
    ''' </summary>
    Public Structure Import_Return_Struc
        Public Import_Successful As Boolean
        Public Return_Msg As String
        Public Rows_Imported As Long
    End Structure

    ''' <summary>
    ''' Every event passes the same ExportProgressArgs object, updated in place. It is raised once
    ''' per interval and once more when a table ends.
    ''' </summary>
    Public Event SQLite_ExportProgressChanged(Args As ExportProgressArgs)
    Public Event MYSQL_ExportProgressChanged(Args As ExportProgressArgs)
    Public Event ImportProgressChanged(Args As ImportProgressArgs)
    ''' <summary>
    ''' Import messages are also reported through this event.
    ''' </summary>
    Public Event Export_Logs(Msg As String)

    Public ExportInfo As New ExportInformations
    Public ImportInfo As New ImportInformations

    ''' <summary>
    ''' The importer checks only that the decrypted first line starts with this text followed by
    ''' "|". The version and database name after it are not checked.
    ''' </summary>
    Const File_Header As String = "SQLBACKUP"

    ''' <summary>
    ''' For example, DB "DB" gives DataDir\DB plus SqLite_DB_Ext, with every backslash turned into
    ''' the platform's separator.
    ''' </summary>
    Shared Function DB_File(DB As String) As String
        Return (Common.SQL_Cls.DataDir & "\" & DB & Common.SQL_Cls.SqLite_DB_Ext).Replace("\", IO.Path.DirectorySeparatorChar)
    End Function

    ''' <summary>
    ''' Identifiers cannot be SQL parameters, so every table and column name spliced into SQL goes
    ''' through here. For example, my"tab becomes "my""tab".
    ''' </summary>
    Shared Function Quote_Name(Name As String) As String
        Return """" & Name.Replace("""", """""") & """"
    End Function

    ''' <summary>
    ''' Any exception ends the export with Export_Successful False and the exception message. Lines
    ''' already written stay in File.
    ''' </summary>
    Public Function Export_Sqlite(File As String, DB_Name As String) As Backup_Return_Struc
        Dim Ret As Backup_Return_Struc
        Ret.Return_Msg = ""
        Dim Key As Byte() = Make_Key(ExportInfo.EncryptionPassword)
        Try
            ' FailIfMissing turns a missing database into an error instead of creating an empty
            ' file.
            Using Conn As New SQLiteConnection("Data Source=" & DB_File(DB_Name) & ";FailIfMissing=True")
                Conn.Open()
                Dim Tables As New List(Of String)
                ' A non-empty list limits the export to those names, in that order. A name that
                ' does not exist makes Export_Table throw, which fails the whole export.
                If ExportInfo.TablesToBeExportedList IsNot Nothing AndAlso ExportInfo.TablesToBeExportedList.Count > 0 Then
                    Tables.AddRange(ExportInfo.TablesToBeExportedList)
                Else
                    Using Cmd As SQLiteCommand = Conn.CreateCommand()
                        Cmd.CommandText = "SELECT name FROM sqlite_master WHERE type = 'table' AND name NOT LIKE 'sqlite_%' ORDER BY name"
                        Using Rdr As SQLiteDataReader = Cmd.ExecuteReader()
                            While Rdr.Read
                                Tables.Add(Rdr.GetString(0))
                            End While
                        End Using
                    End Using
                End If
                Using Writer As New StreamWriter(File, False)
                    Writer.WriteLine(Encrypt_Line(File_Header & "|V4|" & DB_Name, Key))
                    For Each Tb As String In Tables
                        RaiseEvent Export_Logs("Exporting " & DB_Name & "." & Tb)
                        Ret.Rows_Exported += Export_Table(Conn, Tb, Writer, Key)
                    Next
                    ' The end line holds the total row count over all tables. Import compares it
                    ' with its own count, so a file cut short before this line, or one with rows
                    ' missing, is refused.
                    Writer.WriteLine(Encrypt_Line("E|" & Ret.Rows_Exported.ToString, Key))
                End Using
            End Using
            Ret.Export_Successful = True
        Catch ex As Exception
            Ret.Export_Successful = False
            Ret.Return_Msg = ex.Message
            RaiseEvent Export_Logs("Export of " & DB_Name & " failed : " & ex.Message)
        End Try
        Return Ret
    End Function

    ''' <summary>
    ''' Returns the number of rows written for Tb, which the caller adds to the running total.
    ''' </summary>
    Function Export_Table(Conn As SQLiteConnection, Tb As String, Writer As StreamWriter, Key As Byte()) As Long
        Dim Args As New ExportProgressArgs
        Dim Columns As New List(Of String)
        Using Cmd As SQLiteCommand = Conn.CreateCommand()
            ' Sorting on type = 'table' DESC puts CREATE TABLE before the indexes and triggers
            ' that depend on it, because the import runs them in file order. Automatic indexes
            ' have no sql, so they are left out and are rebuilt by CREATE TABLE itself.
            Cmd.CommandText = "SELECT sql FROM sqlite_master WHERE tbl_name = @Tb AND sql IS NOT NULL ORDER BY type = 'table' DESC"
            Cmd.Parameters.AddWithValue("@Tb", Tb)
            Dim Schema As New List(Of String)
            Using Rdr As SQLiteDataReader = Cmd.ExecuteReader()
                While Rdr.Read
                    Schema.Add(Rdr.GetString(0))
                End While
            End Using
            If Schema.Count = 0 Then Throw New Exception("Table " & Tb & " not found")
            ' Names are written as base64, so a comma or "|" inside a name cannot split the line.
            Writer.WriteLine(Encrypt_Line("T|" & To_B64(Tb), Key))
            For Each S As String In Schema
                Writer.WriteLine(Encrypt_Line("S|" & To_B64(S), Key))
            Next

            Cmd.Parameters.Clear()
            Cmd.CommandText = "PRAGMA table_info(" & Quote_Name(Tb) & ")"
            Using Rdr As SQLiteDataReader = Cmd.ExecuteReader()
                While Rdr.Read
                    Columns.Add(Rdr("name").ToString)
                End While
            End Using
            ' This column order fixes the order of the values on each R line, and the column order
            ' of the INSERT built on import.
            Writer.WriteLine(Encrypt_Line("C|" & String.Join(",", Columns.Select(Function(C) To_B64(C))), Key))

            ' The count costs an extra scan of the table, so it runs only when asked.
            If ExportInfo.GetTotalRowsBeforeExport Then
                Cmd.CommandText = "SELECT COUNT(*) FROM " & Quote_Name(Tb)
                Args.TotalRowsInCurrentTable = CLng(Cmd.ExecuteScalar())
            End If

            ' "+column" is an expression without a declared type, so every value comes back as it is
            ' stored (integer, real, text, blob) and not converted to a date or the like.
            Cmd.CommandText = "SELECT " & String.Join(", ", Columns.Select(Function(C) "+" & Quote_Name(C))) & " FROM " & Quote_Name(Tb)
            Dim Last_Report As Date = Now
            Using Rdr As SQLiteDataReader = Cmd.ExecuteReader()
                While Rdr.Read
                    ' Every encoded value is free of commas, so a plain "," join can be split
                    ' again on import.
                    Dim Values(Columns.Count - 1) As String
                    For i As Integer = 0 To Columns.Count - 1
                        Values(i) = Encode_Value(Rdr.GetValue(i))
                    Next
                    Writer.WriteLine(Encrypt_Line("R|" & String.Join(",", Values), Key))
                    Args.CurrentRowIndexInCurrentTable += 1
                    ' With the default of 100 ms there are at most about ten events a second. An
                    ' interval of 0 reports after every row.
                    If (Now - Last_Report).TotalMilliseconds >= ExportInfo.IntervalForProgressReport Then
                        Last_Report = Now
                        RaiseEvent SQLite_ExportProgressChanged(Args)
                    End If
                End While
            End Using
        End Using
        ' Without a count beforehand, the total is only known once the last row has been read.
        If Not ExportInfo.GetTotalRowsBeforeExport Then Args.TotalRowsInCurrentTable = Args.CurrentRowIndexInCurrentTable
        RaiseEvent SQLite_ExportProgressChanged(Args)
        RaiseEvent Export_Logs(Args.CurrentRowIndexInCurrentTable.ToString & " rows exported from " & Tb)
        Return Args.CurrentRowIndexInCurrentTable
    End Function

    ''' <summary>
    ''' Restores every table in File into DataDir\DB.DB3 in one transaction: each table is dropped and
    ''' made again from its saved CREATE statements, then its rows are inserted. A wrong password, a
    ''' damaged or cut-short file fails with nothing changed.
    ''' </summary>
    Public Function Import_SqliteFile(Backup_Version As String, File As String, DB As String) As Import_Return_Struc
        Dim Ret As Import_Return_Struc
        Ret.Return_Msg = ""
        Dim Key As Byte() = Make_Key(ImportInfo.EncryptionPassword)
        Dim Args As New ImportProgressArgs
        ' Line_No counts the lines after the header, so the line that failed is line Line_No + 1
        ' of the file, as shown in the error message.
        Dim Line_No As Integer = 0
        Dim Ended As Boolean = False
        Try
            Args.TotalBytes = New FileInfo(File).Length
            Using Reader As New StreamReader(File)
                Dim Header As String = Nothing
                ' Bad base64 and wrong-key padding errors are swallowed here, so that both give
                ' the single message below.
                Try
                    Header = Decrypt_Line(Reader.ReadLine(), Key)
                Catch ex As Exception
                End Try
                If Header Is Nothing OrElse Not Header.StartsWith(File_Header & "|") Then
                    Throw New Exception("Invalid encryption password or not a backup file : " & File)
                End If
                RaiseEvent Export_Logs("Importing " & File & " (" & Backup_Version & ") into " & DB)
                ' There is no FailIfMissing here, so SQLite creates the database file if it does
                ' not exist.
                Using Conn As New SQLiteConnection("Data Source=" & DB_File(DB))
                    Conn.Open()
                    ' Every change is made inside this transaction. An exception leaves the Using
                    ' block without Commit, and disposing the transaction rolls it back.
                    Using Trx As SQLiteTransaction = Conn.BeginTransaction()
                        Dim Cmd As SQLiteCommand = Conn.CreateCommand()
                        Dim Ins As SQLiteCommand = Nothing
                        Dim Cur_Table As String = ""
                        Dim Last_Report As Date = Now
                        Do
                            Dim Raw As String = Reader.ReadLine()
                            If Raw Is Nothing Then Exit Do
                            Line_No += 1
                            ' The byte count is approximate. Encrypted lines are base64 and
                            ' therefore ASCII, so their length equals their bytes, and 2 is added
                            ' for the CR LF line break.
                            Args.CurrentBytes += Raw.Length + 2
                            Dim Line As String = Decrypt_Line(Raw, Key)
                            ' The first two characters are the entry tag and the rest is its body.
                            ' A line shorter than two characters throws, which fails the import.
                            Dim Body As String = Line.Substring(2)
                            Select Case Line.Substring(0, 2)
                                Case "T|"
                                    Cur_Table = From_B64(Body)
                                    ' Dropping the table also drops its indexes and triggers, so
                                    ' the S lines that follow can recreate them without name
                                    ' clashes.
                                    Cmd.CommandText = "DROP TABLE IF EXISTS " & Quote_Name(Cur_Table)
                                    Cmd.ExecuteNonQuery()
                                Case "S|"
                                    Cmd.CommandText = From_B64(Body)
                                    Cmd.ExecuteNonQuery()
                                Case "C|"
                                    ' For example, columns id and name give INSERT INTO "t" ("id",
                                    ' "name") VALUES (@p0, @p1), with parameters in the same order
                                    ' as the R values.
                                    Dim Cols As String() = Body.Split(","c).Select(Function(C) From_B64(C)).ToArray()
                                    Ins = Conn.CreateCommand()
                                    Ins.CommandText = "INSERT INTO " & Quote_Name(Cur_Table) & " (" &
                                                      String.Join(", ", Cols.Select(Function(C) Quote_Name(C))) & ") VALUES (" &
                                                      String.Join(", ", Cols.Select(Function(C, i) "@p" & i.ToString)) & ")"
                                    For i As Integer = 0 To Cols.Length - 1
                                        Ins.Parameters.Add(New SQLiteParameter("@p" & i.ToString))
                                    Next
                                Case "R|"
                                    ' Values are matched by position to the parameters of the most
                                    ' recent C line.
                                    Dim Values As String() = Body.Split(","c)
                                    For i As Integer = 0 To Values.Length - 1
                                        Ins.Parameters(i).Value = Decode_Value(Values(i))
                                    Next
                                    Ins.ExecuteNonQuery()
                                    Ret.Rows_Imported += 1
                                Case "E|"
                                    ' For example, a backup whose end line says 120 while only 119
                                    ' rows were inserted throws, and the transaction is rolled
                                    ' back.
                                    If CLng(Body) <> Ret.Rows_Imported Then Throw New Exception("Row count does not match the backup")
                                    Ended = True
                                Case Else
                                    Throw New Exception("Unknown entry")
                            End Select
                            If (Now - Last_Report).TotalMilliseconds >= ImportInfo.IntervalForProgressReport Then
                                Last_Report = Now
                                RaiseEvent ImportProgressChanged(Args)
                            End If
                        Loop
                        ' A file that ends without its E line was cut short, so nothing is
                        ' committed.
                        If Not Ended Then Throw New Exception("Backup file is incomplete")
                        Trx.Commit()
                    End Using
                End Using
            End Using
            ' Setting the byte count to the total makes the final progress event show completion,
            ' even though the per-line counts are approximate.
            Args.CurrentBytes = Args.TotalBytes
            RaiseEvent ImportProgressChanged(Args)
            Ret.Import_Successful = True
            RaiseEvent Export_Logs(Ret.Rows_Imported.ToString & " rows imported into " & DB)
        Catch ex As Exception
            Ret.Import_Successful = False
            Ret.Rows_Imported = -1
            Ret.Return_Msg = "Error Importing " & DB & " from " & Path.GetFileName(File) & If(Line_No > 0, " (line " & (Line_No + 1).ToString & ")", "") & " : " & ex.Message
            RaiseEvent Export_Logs(Ret.Return_Msg)
        End Try
        Return Ret
    End Function

    ''' <summary>
    ''' This always returns Export_Successful False and Rows_Exported 0.
    ''' </summary>
    Public Function Export_MySQL(File As String, DB_Name As String, Port As Integer) As Backup_Return_Struc
        Dim Ret As Backup_Return_Struc
        Ret.Return_Msg = "MySQL export of " & DB_Name & " (port " & Port.ToString & ") is not available: this build uses SQLite only"
        RaiseEvent Export_Logs(Ret.Return_Msg)
        Return Ret
    End Function

    Public Function Import_MySQLFile(Backup_Version As String, File As String, DB As String, Port As Integer) As Import_Return_Struc
        Dim Ret As Import_Return_Struc
        Ret.Rows_Imported = -1
        Ret.Return_Msg = "MySQL import of " & Path.GetFileName(File) & " (port " & Port.ToString & ") is not available: this build uses SQLite only"
        RaiseEvent Export_Logs(Ret.Return_Msg)
        Return Ret
    End Function

    ''' <summary>
    ''' SHA-256 of the UTF-8 password gives 32 bytes, which is an AES-256 key. A Nothing or empty
    ''' password returns Nothing, and then every line is left plain.
    ''' </summary>
    Shared Function Make_Key(Password As String) As Byte()
        If String.IsNullOrEmpty(Password) Then Return Nothing
        Using Sha As SHA256 = SHA256.Create()
            Return Sha.ComputeHash(Encoding.UTF8.GetBytes(Password))
        End Using
    End Function

    ''' <summary>
    ''' Each line gets a fresh random 16-byte IV, so equal lines encrypt differently. The IV is
    ''' placed before the ciphertext, and the result is base64, using the Aes defaults of CBC with
    ''' PKCS7 padding.
    ''' </summary>
    Shared Function Encrypt_Line(Line As String, Key As Byte()) As String
        If Key Is Nothing Then Return Line
        Using Crypt As Aes = Aes.Create()
            Crypt.Key = Key
            Crypt.GenerateIV()
            Dim Plain As Byte() = Encoding.UTF8.GetBytes(Line)
            Using Enc As ICryptoTransform = Crypt.CreateEncryptor()
                Return Convert.ToBase64String(Crypt.IV.Concat(Enc.TransformFinalBlock(Plain, 0, Plain.Length)).ToArray())
            End Using
        End Using
    End Function

    ''' <summary>
    ''' A wrong key usually throws on the padding. Otherwise it yields text that fails the header or
    ''' tag checks.
    ''' </summary>
    Shared Function Decrypt_Line(Line As String, Key As Byte()) As String
        If Key Is Nothing Then Return Line
        Dim Data As Byte() = Convert.FromBase64String(Line)
        Using Crypt As Aes = Aes.Create()
            Crypt.Key = Key
            Crypt.IV = Data.Take(16).ToArray()
            Using Dec As ICryptoTransform = Crypt.CreateDecryptor()
                Return Encoding.UTF8.GetString(Dec.TransformFinalBlock(Data, 16, Data.Length - 16))
            End Using
        End Using
    End Function

    Shared Function To_B64(S As String) As String
        Return Convert.ToBase64String(Encoding.UTF8.GetBytes(S))
    End Function

    Shared Function From_B64(S As String) As String
        Return Encoding.UTF8.GetString(Convert.FromBase64String(S))
    End Function

    ''' <summary>N = null, I = integer, F = real, B = blob, T = text (base64).</summary>
    Shared Function Encode_Value(V As Object) As String
        If V Is Nothing OrElse IsDBNull(V) Then Return "N"
        If TypeOf V Is Long OrElse TypeOf V Is Integer OrElse TypeOf V Is Short OrElse TypeOf V Is Byte OrElse TypeOf V Is Boolean Then Return "I" & CLng(V).ToString(CultureInfo.InvariantCulture)
        ' The "R" format keeps enough digits for Double.Parse to return the same value. Single and
        ' Decimal values are carried as Double.
        If TypeOf V Is Double OrElse TypeOf V Is Single OrElse TypeOf V Is Decimal Then Return "F" & CDbl(V).ToString("R", CultureInfo.InvariantCulture)
        If TypeOf V Is Byte() Then Return "B" & Convert.ToBase64String(DirectCast(V, Byte()))
        ' Text and any other type are converted with the invariant culture and then
        ' base64-encoded, so they contain no commas.
        Return "T" & To_B64(Convert.ToString(V, CultureInfo.InvariantCulture))
    End Function

    Shared Function Decode_Value(S As String) As Object
        ' The first character selects the type. An empty token throws in Substring, and an unknown
        ' tag throws below, so the import fails either way.
        Select Case S.Substring(0, 1)
            Case "N" : Return DBNull.Value
            Case "I" : Return Long.Parse(S.Substring(1), CultureInfo.InvariantCulture)
            Case "F" : Return Double.Parse(S.Substring(1), CultureInfo.InvariantCulture)
            Case "B" : Return Convert.FromBase64String(S.Substring(1))
            Case "T" : Return From_B64(S.Substring(1))
        End Select
        Throw New Exception("Unknown value")
    End Function

End Class

Public Class ExportInformations
    ''' <summary>
    ''' An empty list exports every user table.
    ''' </summary>
    Public TablesToBeExportedList As New List(Of String)
    Public EncryptionPassword As String = ""
    ''' <summary>
    ''' When True, the total row count is known before the table's rows are written.
    ''' </summary>
    Public GetTotalRowsBeforeExport As Boolean = False
    ''' <summary>Milliseconds between progress events.</summary>
    Public IntervalForProgressReport As Integer = 100
End Class

Public Class ImportInformations
    ''' <summary>
    ''' The restore tool sets no password, so this is the one its backups are made with: the same
    ''' value that the service and DispBackup put in ExportInfo.EncryptionPassword.
    ''' </summary>
    Public EncryptionPassword As String = "<BACKUP_ENCRYPTION_PASSWORD>"
    ''' <summary>
    ''' The number of milliseconds between ImportProgressChanged events, checked after each line.
    ''' </summary>
    Public IntervalForProgressReport As Integer = 100
End Class

Public Class ExportProgressArgs
    Inherits EventArgs
    ''' <summary>
    ''' Rows written so far in the current table.
    ''' </summary>
    Public CurrentRowIndexInCurrentTable As Long
    ''' <summary>
    ''' Either the count read before the export, or, once the table ends, the number of rows
    ''' written.
    ''' </summary>
    Public TotalRowsInCurrentTable As Long
End Class

Public Class ImportProgressArgs
    Inherits EventArgs
    ''' <summary>
    ''' The approximate number of bytes read so far, counted from line lengths.
    ''' </summary>
    Public CurrentBytes As Long
    Public TotalBytes As Long
End Class
