' Converts a DataGridView to an HTML table string. DataTableToHTMLTable places the header row from
' GetHeader and the body rows from GetBody between the table tags, and each helper builds its own
' fragment in a StringBuilder.
Imports System.Text

Public Class Rpt_to_HTML

    Public Function DataTableToHTMLTable(ByVal inTable As DataGridView) As String
        Dim strHTML As StringBuilder = New StringBuilder()
        strHTML.Append("<table>")
        strHTML.Append(GetHeader(inTable))
        strHTML.Append(GetBody(inTable))
        strHTML.Append("</table>")
        Return strHTML.ToString()
    End Function

    Private Function GetHeader(ByVal dTable As DataGridView) As String
        Dim sb As StringBuilder = New StringBuilder()
        sb.Append("<thead><tr align=left>")

        For Each column As DataGridViewColumn In dTable.Columns
            ' Header text is the column's Name, not its HeaderText.
            sb.AppendFormat("<th align=left>{0}</th>", column.Name)
        Next

        sb.Append("</tr></thead>")
        Return sb.ToString()
    End Function

    Private Function GetBody(ByVal dTable As DataGridView) As String
        Dim sb As New StringBuilder()
        sb.Append("<tbody>")

        For Each element As DataGridViewRow In dTable.Rows
            sb.Append("<tr>")

            ' Walks every column by index, so each body row has as many cells as the header.
            For index As Integer = 0 To dTable.Columns.Count - 1 Step 1
                ' Each value goes into the cell as its ToString text, unchanged.
                sb.AppendFormat("<td rowspan=""1"" style=""text-align:left;vertical-align:top;padding:0.5em;padding-bottom:1.5em"">{0}</td>", element.Cells(index).Value.ToString())
            Next
            sb.Append("</tr>")
        Next

        sb.Append("</tbody>")
        Return sb.ToString()
    End Function
End Class
