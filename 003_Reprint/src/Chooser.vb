' Exports the rows of the dgv_List grid to a report in the program's data folder. The report is
' either an Excel workbook, built through Excel's COM automation, or a comma-separated text file.
' Both export handlers walk every grid row and column. On each row they advance ProgressBar1 and
' call Common.DoEvents so the form keeps responding. Each writes to a fixed file name under
' SQL_Cls.DataDir, replacing any earlier report. A failure shows a message, sets a flag and jumps
' to a shared Ending label, which hides the progress bar and offers to open the file only when no
' step failed.
Imports System.Runtime.InteropServices
Imports System.Data.SQLite
Imports System.IO
Imports System.Windows.Forms.DataGridView
Imports Common
Imports Reprint_Module

Public Class Chooser
#Region "Variables"
    Dim myreader As StringReader
    Dim count As Integer = 0
#End Region

#Region "Initialisation"
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub

#End Region

#Region "Buttons"

    Private Sub but_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles but_Close.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Hides the form rather than closing it, so the instance stays alive and can be shown again.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        but_Close.Visible = False
        Me.Hide()
        Exit Sub
    End Sub
#End Region

#Region "Export2Excel"
    Private Sub but_Export2Excel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles but_Export2Excel.Click
        Dim oSheet As Microsoft.Office.Interop.Excel.Worksheet
        Dim oExcel As Microsoft.Office.Interop.Excel.Application
        Dim oBooks As Microsoft.Office.Interop.Excel.Workbook
        Dim misValue As Object = System.Reflection.Missing.Value
        Dim x As Integer
        Dim y As Integer
        Dim err As Boolean = False

        oExcel = New Microsoft.Office.Interop.Excel.Application
        oBooks = oExcel.Workbooks.Add(misValue)
        ProgressBar1.Value = 0
        ProgressBar1.Visible = True

        Try
            ' A new workbook's first sheet is named after Excel's display language. The code tries
            ' the English default name, then the French one, and abandons the export if neither
            ' exists.
            oSheet = oBooks.Sheets("Sheet1")
        Catch ex As Exception
            Try
                oSheet = oBooks.Sheets("Feuil1")
            Catch ex1 As Exception
                MsgBox("Unable to Export Results : " & ex.Message)
                err = True
                GoTo Ending
            End Try
        End Try

        Dim row As Integer
        Dim column As Integer

        Try
            For row = 0 To dgv_List.RowCount - 1
                For column = 0 To dgv_List.ColumnCount - 1
                    ' Excel column width is the grid column's pixel width divided by five, so a
                    ' 100-pixel column gets width 20. It is set again on every row.
                    oSheet.Columns(column + 1).ColumnWidth = dgv_List.Columns(column).Width / 5
                    For i As Integer = 1 To dgv_List.Columns.Count
                        If dgv_List.Item(column, row).Value IsNot Nothing Then
                            ' Data starts on worksheet row 2, leaving row 1 empty. The leading
                            ' apostrophe makes Excel store each value as text, so numbers and
                            ' dates keep the grid's formatting.
                            oSheet.Cells(row + 2, column + 1) = "'" & dgv_List.Item(column, row).Value.ToString()
                        End If
                    Next i
                Next column

                ' The percentage is computed before the row counts as done. With four rows the bar
                ' shows 0, 25, 50 and 75, never reaching 100.
                ProgressBar1.Value = ((row) / dgv_List.RowCount) * 100
                Common.DoEvents()

            Next row

        Catch ex As Exception
            MsgBox("Unable to Export Results : " & ex.Message)
            err = True
            GoTo Ending
        End Try

        Try
            ' Removes the previous report first, so the save below does not run into an existing
            ' file.
            If My.Computer.FileSystem.FileExists(SQL_Cls.DataDir & "\Activity_Report.xlsx") = True Then
                My.Computer.FileSystem.DeleteFile(SQL_Cls.DataDir & "\Activity_Report.xlsx")
            End If

        Catch ex As Exception
            MsgBox("Error deleting Previous Activity Report : " & ex.Message)
            err = True
            GoTo Ending
        End Try

        Try
            oSheet.SaveAs(SQL_Cls.DataDir & "\Activity_Report.xlsx")
        Catch ex As Exception
            MsgBox("Error saving Activity Report : " & ex.Message)
            err = True
            GoTo Ending
        End Try

        Try
            oBooks.Close()
        Catch ex As Exception
            MsgBox("Error Closing WorkBook : " & ex.Message)
            err = True
            GoTo Ending
        End Try

        Try
            oExcel.Quit()
        Catch ex As Exception
            err = True
            MsgBox("Error quitting App : " & ex.Message)
        End Try

' After a failure, the workbook is closed without saving and Excel is told to quit. Each call sits
' in its own empty Try, because either object may already be closed or unusable.
Ending:
        If err Then
            Try
                oBooks.Close(False)
            Catch
            End Try
            Try
                oExcel.Quit()
            Catch
            End Try
        End If
        ' Every path, success or failure, passes through here, so all three COM references are
        ' released.
        releaseObject(oExcel)
        releaseObject(oBooks)
        releaseObject(oSheet)
        ProgressBar1.Visible = False
        If err = False Then
            If MsgBox("Process completed, Would you like to open file?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                System.Diagnostics.Process.Start(SQL_Cls.DataDir & "\Activity_Report.xlsx")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Releases the COM wrapper for one Excel object. GC.Collect sits in Finally, so it runs even
    ''' when the release throws.
    ''' </summary>
    Private Sub releaseObject(ByVal obj As Object)
        Try
            Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            GC.Collect()
        End Try
    End Sub

    ''' <summary>
    ''' Only visible columns are exported, and the first line is built from their header texts.
    ''' </summary>
    Private Sub CSV_Export_Click(sender As System.Object, e As System.EventArgs) Handles CSV_Export.Click
        Dim err As Boolean = False
        ProgressBar1.Value = 0
        ProgressBar1.Visible = True
        Dim rowstring As String = ""
        Dim List As New List(Of String)

        Try
            rowstring = ""
            For column = 0 To dgv_List.ColumnCount - 1
                If dgv_List.Columns(column).Visible = True Then
                    rowstring = rowstring & dgv_List.Columns(column).HeaderText & ","
                End If
            Next column

            ' TrimEnd removes every trailing comma, not just the last one. A row "a,,," becomes
            ' "a", so trailing empty fields are dropped.
            List.Add(rowstring.TrimEnd(","))

            For row = 0 To dgv_List.RowCount - 1
                rowstring = ""
                For column = 0 To dgv_List.Columns.Count - 1
                    If dgv_List.Columns(column).Visible = True Then
                        If dgv_List.Item(column, row).Value IsNot Nothing Then
                            ' Commas inside a value are replaced with spaces so the value stays in
                            ' one field. For example, "1,5" is written as "1 5".
                            rowstring = rowstring & dgv_List(column, row).Value.ToString().Replace(",", " ") & ","
                        Else
                            ' An empty cell still writes a separator, which keeps later fields
                            ' under the right header.
                            rowstring = rowstring & ","
                        End If

                    End If
                Next column
                List.Add(rowstring.TrimEnd(","))
                ProgressBar1.Value = ((row) / dgv_List.RowCount) * 100
                Common.DoEvents()

            Next row
        Catch ex As Exception
            MsgBox("Unable to Export Results : " & ex.Message)
            err = True
            GoTo Ending
        End Try

        Try
            ' False opens the file for overwrite, replacing any earlier CSV report.
            Using Writer As New System.IO.StreamWriter(SQL_Cls.DataDir & "\Activity_Report.csv", False)
                For i = 0 To List.Count - 1
                    Writer.WriteLine(List(i))
                Next i
                Writer.Close()
                Writer.Dispose()
            End Using

        Catch ex As Exception
            MsgBox("Error saving Activity Report : " & ex.Message)
            err = True
            GoTo Ending
        End Try

' Shared exit for success and failure; the offer to open the file appears only when both steps
' succeeded.
Ending:
        ProgressBar1.Visible = False
        If err = False Then
            If MsgBox("Process completed, Would you like to open file?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                System.Diagnostics.Process.Start(SQL_Cls.DataDir & "\Activity_Report.csv")
            End If
        End If

    End Sub

#End Region

End Class
