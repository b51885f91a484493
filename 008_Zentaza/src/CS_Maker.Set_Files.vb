' Imports sets of twelve-value rows from text files into the custom database and handles several
' form events. Valid_Set_File checks a file's lines against a twelve-value pattern.
' Insert_Set_From_File picks the next set number, parses each line with Parse_Values_Line and
' inserts the values as parameters in one transaction. That transaction also adds a SETS row and
' is committed only if no step failed. After an import or a configuration change,
' Get_All_Custom_Sets reloads the FilterName list so the matching set can be selected.
Imports Common.Non_SQL
Imports System.Text
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Drawing.Text
Imports System.IO
Imports System.Data.SQLite
Imports System.Drawing
Imports System.Globalization
Imports System.Collections.Generic
Imports Common

Partial Public Class CS_Maker
    Inherits System.Windows.Forms.Form

#Region " Click sur 'Crée un Set depuis un fichier' ; "

    ''' <summary>
    ''' Returns False if any line fails the pattern, but still reads the file to its end.
    ''' </summary>
    Public Function Valid_Set_File(Set_File As String) As Boolean
        Dim Read_File As New StreamReader(Set_File)
        Dim Info_Line As String

        Dim Valid_File As Boolean = True
        Do While Not Read_File.EndOfStream
            ' Double quotes become single quotes so the pattern only has to accept single-quoted
            ' strings.
            Info_Line = Read_File.ReadLine.Trim.Replace("""", "'").Trim
            ' Needs "(", eleven values each followed by a comma, one more value, then ")". A value
            ' is 1 to 3 digits or a quoted string. The match is unanchored, so text around the
            ' parentheses is accepted. A blank line has no "(" and fails.
            If Not System.Text.RegularExpressions.Regex.IsMatch(Info_Line, "[(]{1}((([0-9]{1,3}|\'.{0,}\'))\,{1}){11}((([0-9]{1,3}|\'.{0,}\')))[)]{1}") Then
                Valid_File = False
            End If
        Loop
        Read_File.Close()
        Read_File.Dispose()

        Return Valid_File
    End Function

#End Region

#Region " cb_FontName_DrawItem ; Dessine les noms de police avec leur police ; "

    Private Sub cb_FontName_DrawItem(sender As Object, e As System.Windows.Forms.DrawItemEventArgs) Handles cb_FontName.DrawItem
        Dim cmb_box As ComboBox
        Dim Tmp_Dsgn_Font As Font
        Dim Font_Name As String

        ' Index is -1 when the combo draws with no item, and nothing is drawn then.
        If e.Index >= 0 Then
            cmb_box = CType(sender, ComboBox)
            Font_Name = CStr(cmb_box.Items(e.Index))
            ' Each item is drawn in its own font at size 10, and that font is disposed right after
            ' drawing.
            Tmp_Dsgn_Font = New Font(Font_Name, 10, FontStyle.Regular)

            e.DrawBackground()
            e.Graphics.DrawString(Font_Name, Tmp_Dsgn_Font, Brushes.Black, e.Bounds.X, e.Bounds.Y)
            Tmp_Dsgn_Font.Dispose()
        End If
    End Sub

#End Region

#Region " Insert_Set_From_File ; Créer un Set (format Custom) à partir d'un fichier ; "

    ''' <summary>
    ''' The value count each import line must have; it matches the twelve values checked by
    ''' Valid_Set_File.
    ''' </summary>
    Private Const Insert_Field_Count As Integer = 12

    ''' <summary>
    ''' Splits "(v1,v2,...)" into typed values or returns Nothing on any malformed input. For
    ''' example, "(1,'O''Brien',2.5,NULL);" gives 1 as Long, "O'Brien", 2.5 as Double, and DBNull.
    ''' </summary>
    Private Shared Function Parse_Values_Line(Line As String) As List(Of Object)
        Dim Values As New List(Of Object)
        Dim Txt As String = Line.Trim
        Dim Pos As Integer = 0

        If Txt.EndsWith(";") Then Txt = Txt.Substring(0, Txt.Length - 1).TrimEnd()
        ' Without surrounding parentheses the line is rejected; "()" is rejected later because its
        ' single empty token is not a number or NULL.
        If Txt.Length < 2 OrElse Not Txt.StartsWith("(") OrElse Not Txt.EndsWith(")") Then Return Nothing
        Txt = Txt.Substring(1, Txt.Length - 2)

        Do
            While Pos < Txt.Length AndAlso Char.IsWhiteSpace(Txt(Pos))
                Pos += 1
            End While
            If Pos < Txt.Length AndAlso (Txt(Pos) = "'"c OrElse Txt(Pos) = """"c) Then
                Dim Quote As Char = Txt(Pos)
                Dim Sb As New StringBuilder
                Pos += 1
                Do
                    ' The closing quote was never found.
                    If Pos >= Txt.Length Then Return Nothing
                    If Txt(Pos) = Quote Then
                        ' A doubled quote inside a quoted string stands for one literal quote. A
                        ' single quote ends the string.
                        If Pos + 1 < Txt.Length AndAlso Txt(Pos + 1) = Quote Then
                            Sb.Append(Quote)
                            Pos += 2
                        Else
                            Pos += 1
                            Exit Do
                        End If
                    Else
                        Sb.Append(Txt(Pos))
                        Pos += 1
                    End If
                Loop
                Values.Add(Sb.ToString)
            Else
                Dim Start As Integer = Pos
                While Pos < Txt.Length AndAlso Txt(Pos) <> ","c
                    Pos += 1
                End While
                Dim Token As String = Txt.Substring(Start, Pos - Start).Trim
                Dim L_Value As Long
                Dim D_Value As Double
                ' Long is tried first, so "3" stays an integer and only "2.5" or "1e3" become
                ' Double. Invariant culture keeps "." as the decimal separator.
                If Long.TryParse(Token, NumberStyles.Integer, CultureInfo.InvariantCulture, L_Value) Then
                    Values.Add(L_Value)
                ElseIf Double.TryParse(Token, NumberStyles.Float, CultureInfo.InvariantCulture, D_Value) Then
                    Values.Add(D_Value)
                ElseIf Token.ToUpperInvariant = "NULL" Then
                    Values.Add(DBNull.Value)
                Else
                    ' An empty token, for example from "(1,)", or any bare word other than NULL
                    ' rejects the line.
                    Return Nothing
                End If
            End If
            While Pos < Txt.Length AndAlso Char.IsWhiteSpace(Txt(Pos))
                Pos += 1
            End While
            If Pos >= Txt.Length Then Exit Do
            ' After a value, only a comma or the end of the text may follow.
            If Txt(Pos) <> ","c Then Return Nothing
            Pos += 1
        Loop

        Return Values
    End Function

    ''' <summary>
    ''' Returns True only if every line was inserted and the SETS row was added. Otherwise all
    ''' inserts are rolled back.
    ''' </summary>
    Public Function Insert_Set_From_File(Set_File As String, Set_Name As String) As Boolean
        Dim CS_SQL_Opt As New SQL_Cls.SQL_Connectors(1)
        Dim Info_Line As String
        Dim Valid_Connect As Boolean = True
        Dim Set_No As Integer = 1
        Dim Pos_Start_Text As Int32

        If Common.OpenConnection2(CS_SQL_Opt.Conn, Common.Custom_DataBase, True, True) Then
            CS_SQL_Opt.Cmd.CommandText = "SELECT MAX(SET_NO) FROM SETS"
            Try
                ' On an empty SETS table, MAX returns NULL and CInt throws, which selects the
                ' catch branch.
                Set_No = CInt(CS_SQL_Opt.Cmd.ExecuteScalar)
                Set_No += 1
            Catch ex As Exception
                Set_No = 1
                ' With no sets yet, leftover CUSTOMSET rows are deleted in a separate committed
                ' transaction before the import starts.
                CS_SQL_Opt.Cmd.CommandText = "DELETE FROM CUSTOMSET"
                CS_SQL_Opt.Trx = CS_SQL_Opt.Conn.BeginTransaction
                CS_SQL_Opt.Cmd.Transaction = CS_SQL_Opt.Trx
                CS_SQL_Opt.Cmd.ExecuteNonQuery()
                CS_SQL_Opt.Trx.Commit()
            End Try

            Dim Read_File As New StreamReader(Set_File)

            Try
                CS_SQL_Opt.Trx = CS_SQL_Opt.Conn.BeginTransaction
                CS_SQL_Opt.Cmd.Transaction = CS_SQL_Opt.Trx
                Do While Not Read_File.EndOfStream
                    ' Récupère la ligne qui ne contient pas la section et info et remplace le # de set "XXXX," ;
                    Info_Line = Read_File.ReadLine
                    ' Everything before the first double quote is replaced by the new set number.
                    ' With Set_No 12, the line (7,"HDR",...) becomes (12,"HDR",...). A line
                    ' without a double quote keeps its own first value.
                    Pos_Start_Text = Info_Line.IndexOf("""", 0)
                    If Pos_Start_Text >= 0 Then
                        Info_Line = "(" + Set_No.ToString + "," + Info_Line.Substring(Pos_Start_Text)
                    End If
                    ' The first blank line ends the import; later lines are ignored.
                    If Info_Line.Trim.Length > 0 Then
                        Dim Line_Values As List(Of Object) = Parse_Values_Line(Info_Line)
                        If Line_Values Is Nothing OrElse Line_Values.Count <> Insert_Field_Count Then
                            Valid_Connect = False
                            GoTo Sortie
                        End If
                        Dim Param_Names As New List(Of String)
                        CS_SQL_Opt.Cmd.Parameters.Clear()
                        ' Values are bound as @p0 to @p11 and appended as the VALUES list to
                        ' Insert_Cmd, so quoted text never enters the SQL directly.
                        For p As Integer = 0 To Line_Values.Count - 1
                            Param_Names.Add("@p" + p.ToString)
                            CS_SQL_Opt.Cmd.Parameters.AddWithValue("@p" + p.ToString, Line_Values(p))
                        Next
                        CS_SQL_Opt.Cmd.CommandText = Insert_Cmd
                        CS_SQL_Opt.Cmd.CommandText += "(" + String.Join(",", Param_Names) + ")"
                        Try
                            CS_SQL_Opt.Cmd.ExecuteNonQuery()
                        Catch ex As Exception
                            Valid_Connect = False
                            GoTo Sortie
                        End Try
                    Else
                        Exit Do
                    End If
                Loop

' Reached both after the last line and on a parse or insert failure.
Sortie:
                Read_File.Close()
                Read_File.Dispose()
                CS_SQL_Opt.Cmd.Parameters.Clear()

                'On ajoute le set à la liste des sets custom ; 
                CS_SQL_Opt.Cmd.CommandText = "INSERT INTO SETS (SET_NO, SET_NAME) VALUES (" + Set_No.ToString + ",'" + Set_Name.Replace("'", "''") + "')"
                ' This insert runs in the import transaction, so a rollback also removes the SETS
                ' row.
                Try
                    CS_SQL_Opt.Cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Valid_Connect = False
                End Try

            Catch ex As Exception
                MsgBox("Erreur SQL : " + ex.Message)
                Valid_Connect = False
            End Try

            If Not Valid_Connect Then
                Try
                    ' Any rollback error is ignored so the connection is still closed.
                    CS_SQL_Opt.Trx.Rollback()
                Catch ex As Exception

                End Try
            Else
                CS_SQL_Opt.Trx.Commit()
            End If
            CS_SQL_Opt.Conn.Close()
        Else
            Valid_Connect = False
        End If
        CS_SQL_Opt.Dispose()

        ' The list is reloaded even after a failure; the named set is selected only if it exists.
        Get_All_Custom_Sets()
        Dim Set_Index As Integer = FilterName.FindStringExact(Set_Name)
        If Set_Index >= 0 Then FilterName.SelectedIndex = Set_Index

        Return Valid_Connect
    End Function

#End Region

#Region " Mise à jours du texte ou de la largeur ; "

    ''' <summary>
    ''' The column constant goes to Change_Info_In_Cell with text here and -1 as the number; the
    ''' width handler passes a number and Nothing.
    ''' </summary>
    Private Sub Texte_Changed(sender As Object, e As EventArgs)
        Change_Info_In_Cell(C_Texte, -1, tb_Text.Text)
    End Sub

    Private Sub Width_Changed(sender As Object, e As EventArgs)
        Change_Info_In_Cell(C_MaxWidth, Convert.ToInt32(Num_Max_Wdth.Value), Nothing)
    End Sub

    Private Sub Toggle_Hdr_Click(sender As Object, e As EventArgs)
        ' Any value other than "1" switches back to "1" and tab 1.
        If Config.Std.Hdr_Format = "1" Then
            Config.Std.Hdr_Format = "2"
            TabControl1.SelectedIndex = 2
        Else
            Config.Std.Hdr_Format = "1"
            TabControl1.SelectedIndex = 1
        End If
    End Sub

    Public Structure Custom_Print_Struc : Implements IComparable
        Public SECTION As String
        Public INFO As String
        Public FORMAT As String
        Public LOC_X As Int32
        Public LOC_Y As Int32
        Public FONTNAME As String
        Public FONTSTYLE As String
        Public FONTSIZE As Int32
        Public MAX_WIDTH As Int32
        Public JUSTIFY As String
        Public TEXT As String

        ''' <summary>
        ''' Sorts by SECTION and INFO joined into one string, so "A"+"BC" and "AB"+"C" both give
        ''' "ABC" and compare equal. obj is late-bound and must have SECTION and INFO members.
        ''' </summary>
        Public Function CompareTo(obj As Object) As Integer Implements System.IComparable.CompareTo
            Dim s1 As String
            Dim s2 As String

            s1 = SECTION + INFO
            s2 = obj.SECTION + obj.INFO

            Return s1.CompareTo(s2)

        End Function

    End Structure

    Public Structure CPS_Info_Struc
        Public Alignment As StringFormat
    End Structure

    Public Structure Custom_Sets_Struc
        Public Set_No As Integer
        Public Set_Name As String
    End Structure

    Private Sub Config_List_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Config_List.SelectedIndexChanged
        Dim i As Int32
        Dim Filter_Found As Boolean

        ' The full configuration is reloaded before the selected entry is looked up, so Config
        ' picks up the stored values.
        Common.Exec_Load_Config(Full_Config, True, True, False, False, -1)

        Config.Common = Full_Config.Common

        ' If several entries share the name, the last one wins.
        For i = 0 To Full_Config.Std.Count - 1
            If Config_List.Text = Full_Config.Std(i).Config_Name Then
                Config.Std = Full_Config.Std(i)
            End If
        Next

        Get_All_Custom_Sets()

        Filter_Found = False
        ' The comparison ignores case and surrounding spaces; the last matching item stays
        ' selected.
        For i = 0 To FilterName.Items.Count - 1
            If FilterName.Items(i).ToString.Trim.ToUpper = Config.Std.FilterName.ToUpper.Trim Then
                FilterName.SelectedIndex = i
                Filter_Found = True
            End If
        Next
        ' With no match, index 4 is used when there are more than four items, otherwise index 0.
        If Not Filter_Found Then
            If FilterName.Items.Count > 4 Then
                FilterName.SelectedIndex = 4
            Else
                FilterName.SelectedIndex = 0
            End If
        End If

        redrawAll(sender, e)

    End Sub

#End Region

End Class
