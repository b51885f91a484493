' Prints a recap of STD and PRN history records that fall between the two date pickers. The Print
' handler first checks that the range holds any records. It then reads each DATA line with its
' call timestamp and formats it as a fixed-width row in the shared aryLines array, where slot 0
' holds the title. Finally it starts PrtDoc on a paper sized from the row count, and PrtDoc's
' PrintPage event runs Print_Next_Page, which draws from LineNum onward.
Imports System.IO
Imports Common
Imports Common_Non_SQL
Imports System.Drawing.Printing
Public Class Activity_Rpt


    Private Sub Exit_Button_Click(sender As Object, e As EventArgs) Handles Exit_Button.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' Draws every remaining entry of aryLines, starting at LineNum, in the 10-point font and
    ''' stacks the lines by their measured height. There is no bottom-of-page test, so all lines
    ''' land on this page and the paper height set in PrintButton_Click must fit them.
    ''' </summary>
    Private Sub Print_Next_Page(sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        Dim FoNT1 As New Font(FONT_NAME, 12, FontStyle.Regular)
        Dim FoNT2 As New Font(FONT_NAME, 10, FontStyle.Regular)
        Dim FoNTwgt As New Font(FONT_NAME, 8, FontStyle.Regular)
        Dim FoNT3 As New Font(FONT_NAME, 16, FontStyle.Regular)


        NewY = TopMargin + FoNT2.GetHeight(e.Graphics)
        While LineNum <= UBound(aryLines)

            e.Graphics.DrawString(aryLines(LineNum), FoNT2, Brushes.Black, LeftMargin, NewY)
            NewY += e.Graphics.MeasureString(aryLines(LineNum), FoNT2).Height

            LineNum += 1

        End While

        If LineNum < UBound(aryLines) Then
            e.HasMorePages = True
        Else
            e.HasMorePages = False
            ' PrintButton_Click resets LineNum to 0 before each job, so this end marker does not
            ' carry into the next print.
            LineNum = -1
        End If
        FoNT1.Dispose()
        FoNT2.Dispose()
        FoNTwgt.Dispose()
        FoNT3.Dispose()
    End Sub


    Private Sub PrintButton_Click(sender As Object, e As EventArgs) Handles Print_Button.Click


        If Not Common.Print_In_Progress() Then

            Dim Connection As New SQL_Cls.SQL_Connectors(1)
            Dim FileBuffer As New List(Of String)
            Dim RptLine, Data, Tstamp As String
            Dim FltR, FltH, FltL As String
            Dim FStruc As New List(Of Non_SQL.F_Line_Struc)
            Dim i As Int32

            '
            '   Reports Consist of a Report Header for the Report File, each user's record is a section within this report
            '   Each Section has a Header, A Data Section and a footer and can span multiple pages.  
            '
            LeftMargin = 10
            TopMargin = 30
            RightMargin = 0
            LineNum = 0

            ' With OriginAtMargins on and zero margins, coordinates start at the paper corner, and
            ' Print_Next_Page adds LeftMargin and TopMargin itself.
            PrtDoc.OriginAtMargins = True
            PrtDoc.DefaultPageSettings.Margins.Left = 0 'We will handle our own margins since this is OriginAtMargins 
            PrtDoc.DefaultPageSettings.Margins.Top = 0


            Try
            If Common.OpenConnection2(Connection.Conn, Common.History_DataBase) Then

                '------------ We want the Report headers to appear in the order we added the records -------------
                '-------- Which is the Serial Number order. not the sequential order in the database -----------
                Connection.Cmd.CommandText = "SELECT FACILITY, F_LINE FROM HISTORY "
                ' STAMP is compared as text with DateTime.ToString() output, so the filter relies
                ' on STAMP being stored in that same culture-dependent form.
                Connection.Cmd.CommandText &= "WHERE STAMP >= '" & DTP1.Value.ToString() & "' AND STAMP <= '" & DTP2.Value.ToString() & "' "
                Connection.Cmd.CommandText &= "AND LABEL_TYPE IN ('PRN','STD') "
                Connection.Cmd.CommandText &= "ORDER BY CALL_TSTMP, SEQ"
                Connection.Rdr = Connection.Cmd.ExecuteReader
                While Connection.Rdr.Read
                    MAIN_FUNCTIONS.Set_Facility_Info(DirectCast(Connection.Rdr("FACILITY"), String)) ' Load Facility Configuration for this Facility.
                    FStruc.Add(Common.Read_F_Line(Connection.Rdr.Item(1), False, 0))
                    '
                End While
                Connection.Rdr.Close()

                ' The first query's rows serve only as this emptiness check; nothing is printed
                ' when the range holds none.
                If FStruc.Count = 0 Then
                    MsgBox("No entries to print for this selection.", vbInformation)
                Else


                    '
                    '
                    '------------- Then We select ALL entries to print. -------------
                    '----------- That includes each Resident and all tehir entries --------
                    Connection.Cmd.CommandText = "SELECT SEQ, DATA, CALL_TSTMP FROM HISTORY "
                    Connection.Cmd.CommandText &= "WHERE LABEL_TYPE IN ('STD','PRN') "
                    Connection.Cmd.CommandText &= "AND STAMP >= '" & DTP1.Value.ToString() & "' AND STAMP <= '" & DTP2.Value.ToString() & "' "
                    Connection.Cmd.CommandText &= "ORDER BY CALL_TSTMP, SEQ"
                    Connection.Rdr = Connection.Cmd.ExecuteReader

                    While Connection.Rdr.Read() 'Load our data in a list
                        Data = DirectCast(Connection.Rdr("DATA"), String)
                        Tstamp = DirectCast(Connection.Rdr("CALL_TSTMP"), String)
                        If Data.Trim.Length > 0 Then
                            FileBuffer.Add(Data & "||" & Tstamp)
                        End If
                    End While
                    Connection.Rdr.Close()


                    '------------- For Each Record in our List Find the corresponding F_Line to print the correct header
                    '----------- this will group the records as they were initially loaded 


                    aryLines = Array.CreateInstance(GetType(String), FileBuffer.Count + 1)
                    ' Slot 0 is the title block, so buffered record i goes to aryLines(i + 1) and
                    ' the array has one slot more than the buffer.
                    aryLines(0) = "ACTIVITY REPORT RECAP" & vbCrLf
                    aryLines(0) &= "From : " & DTP1.Value.ToString("MM/dd/yyyy") & " TO : " & DTP2.Value.ToString("MM/dd/yyyy") & vbCrLf & vbCrLf
                    ' FltH keeps the facility from the last F record, so the M records that follow
                    ' print it in the second column until the next F record.
                    FltR = ""
                    FltH = ""
                    For i = 0 To FileBuffer.Count - 1
                        Data = FileBuffer(i)
                        ' Mid is 1-based and IndexOf is 0-based. For "AB||XY", IndexOf is 2,
                        ' Mid(Data, 5, ...) gives "XY" and Mid(Data, 1, 2) gives "AB".
                        Tstamp = Mid(Data, Data.IndexOf("||") + 3, Data.Length)
                        Data = Mid(Data, 1, Data.IndexOf("||"))
                        FltL = ""
                        If Data.Length > 0 Then
                            If Data.Substring(0, 1) = "F" Then
                                FltR = Mid(Data, 2, Data.Length)
                                FltH = " " & Common.Read_F_Line(FltR).Facility.ToUpper
                                FltR = Common.Read_F_Line(FltR).LastName.ToUpper & ", " & Common.Read_F_Line(FltR).FirstName.ToUpper
                            ElseIf Data.Substring(0, 1) = "M" Then
                                FltL = ""
                                If Data.Split(",")(Pos_LblType) = "STD" Then
                                    FltR = Mid(Data, 1, Data.Length)
                                    FltR = Common.Read_M_Line(FltR, False).Short_Desc & " " & Common.Read_M_Line(FltR, False).Strength
                                    ' STD takes the first 9 characters of the Pos_Dates field. The
                                    ' other branch takes everything from character 13 on, so a
                                    ' 23-character field yields its last 10.
                                    FltL = Data.Split(",")(Pos_Dates).Substring(0, 9)
                                Else
                                    FltR = Mid(Data, 1, Data.Length)
                                    FltR = Common.Read_M_Line(FltR, False).Short_Desc & " " & Common.Read_M_Line(FltR, False).Strength
                                    FltL = Data.Split(",")(Pos_Dates).Substring(13, Data.Split(",")(Pos_Dates).Length - 13)
                                End If
                            ElseIf Data.Substring(0, 4) <> "P###" Then
                                FltR = "**" & Mid(Data, 1, Data.Length)
                            Else
                                aryLines(i + 1) = ""
                                Continue For
                            End If
                        End If
                        ' Columns are 26, 22, 10 and 29 characters wide, left-aligned and
                        ' truncated. A 30-character name keeps 26 characters; a 5-character one
                        ' gets 21 spaces of padding.
                        RptLine = String.Format("{0,-26}", FltR.Substring(0, Math.Min(26, FltR.Length)))
                        RptLine &= String.Format("{0,-22}", FltH.ToString.Substring(0, Math.Min(FltH.Length, 22)))
                        RptLine &= String.Format("{0,-10}", FltL.Substring(0, Math.Min(FltL.Length, 10)))
                        RptLine &= String.Format("{0,-29}", Tstamp.Substring(0, Math.Min(Tstamp.Length, 29)))
                        aryLines(i + 1) = RptLine
                    Next

                    ' PaperSize units are hundredths of an inch: 3 inches wide, and 0.16 inch per
                    ' entry plus two spare rows. For example, 50 entries give 52 × 16 = 832, about
                    ' 8.3 inches.
                    PrtDoc.DefaultPageSettings.PaperSize = New PaperSize("Zentaza", 300, (aryLines.Count + 2) * 16)
                    PrtDoc.DefaultPageSettings.Landscape = Config.Common.Print_Landscape
                    PrtDoc.PrinterSettings.PrinterName = Config.Common.Reports_Printer

                    ' Removing then adding keeps exactly one PrintPage handler however often the
                    ' button is pressed; removing a handler that is not attached does nothing.
                    RemoveHandler PrtDoc.PrintPage, AddressOf Me.Print_Next_Page
                    AddHandler PrtDoc.PrintPage, AddressOf Me.Print_Next_Page
                    PrtDoc.Print()
                End If

                '
                Connection.Conn.Close()
            Else
                MsgBox("Error Generating Activity Report")
            End If
            Finally
                If Connection.Rdr IsNot Nothing Then Connection.Rdr.Close()
                Connection.Conn.Close()
                Connection.Dispose()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Equal dates still allow printing. Any change also restarts the auto-logoff count.
    ''' </summary>
    Private Sub TextChanged(sender As Object, e As EventArgs) Handles DTP1.ValueChanged, DTP2.ValueChanged

        Reset_Auto_Logoff_Timer()
        If DTP1.Value <= DTP2.Value Then
            Print_Button.Enabled = True
        Else
            Print_Button.Enabled = False
        End If
    End Sub

End Class
