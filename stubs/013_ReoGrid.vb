' STAND-IN for unvell.ReoGrid.Editor.ReoGridEditor (the ReoGrid spreadsheet editor, not served by a
' package registry). Compiled into 013 Zentaza Patient Profile. Only what 013 calls: New(file, title),
' ShowDialog, Dispose. It shows the first worksheet of the .xlsx in a plain grid (columns A..Z, 100
' rows) and writes the edited cells back to the same file through ClosedXML when the window closes.
Imports ClosedXML.Excel

Namespace Global.unvell.ReoGrid.Editor

    Public Class ReoGridEditor
        Inherits System.Windows.Forms.Form

        Private ReadOnly File_Name As String
        Private ReadOnly Grid As New System.Windows.Forms.DataGridView With {.Dock = System.Windows.Forms.DockStyle.Fill, .AllowUserToAddRows = False}

        Public Sub New(ByVal File As String, ByVal Title As String)
            File_Name = File
            Text = Title
            Size = New System.Drawing.Size(900, 600)
            StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
            Controls.Add(Grid)
            For C As Integer = 0 To 25
                Grid.Columns.Add(ChrW(65 + C), ChrW(65 + C))
            Next
            Grid.Rows.Add(100)
            For R As Integer = 0 To 99
                Grid.Rows(R).HeaderCell.Value = (R + 1).ToString
            Next
            If IO.File.Exists(File_Name) Then
                Using Book As New XLWorkbook(File_Name)
                    For Each Cell In Book.Worksheet(1).CellsUsed()
                        If Cell.Address.RowNumber <= 100 And Cell.Address.ColumnNumber <= 26 Then
                            Grid.Rows(Cell.Address.RowNumber - 1).Cells(Cell.Address.ColumnNumber - 1).Value = Cell.GetFormattedString()
                        End If
                    Next
                End Using
            End If
        End Sub

        Protected Overrides Sub OnFormClosing(e As System.Windows.Forms.FormClosingEventArgs)
            Grid.EndEdit()
            Using Book As XLWorkbook = If(IO.File.Exists(File_Name), New XLWorkbook(File_Name), New XLWorkbook())
                Dim Sheet As IXLWorksheet = If(Book.Worksheets.Count > 0, Book.Worksheet(1), Book.Worksheets.Add("Sheet1"))
                For R As Integer = 0 To 99
                    For C As Integer = 0 To 25
                        Dim Value = Grid.Rows(R).Cells(C).Value
                        If Value IsNot Nothing AndAlso Value.ToString.Length > 0 Then
                            Sheet.Cell(R + 1, C + 1).Value = Value.ToString
                        ElseIf Not Sheet.Cell(R + 1, C + 1).IsEmpty Then
                            Sheet.Cell(R + 1, C + 1).Clear()
                        End If
                    Next
                Next
                Book.SaveAs(File_Name)
            End Using
            MyBase.OnFormClosing(e)
        End Sub
    End Class

End Namespace
