' STAND-IN for Microsoft Excel and its interop types (Microsoft.Office.Interop.Excel is not served and
' there is no COM here). Compiled into 003 Zentaza Reprint for the Chooser export. Only the members
' Chooser calls; the workbook is written as a real .xlsx through ClosedXML. As in Excel, a value that
' starts with an apostrophe is stored as text without it.
Namespace Global.Microsoft.Office.Interop.Excel

    <System.Runtime.InteropServices.ProgId("Excel.Application")>
    Public Class Application
        Public ReadOnly Property Workbooks As New Workbooks
        Public Sub Quit()
        End Sub
    End Class

    Public Class Workbooks
        Public Function Add(Optional Template As Object = Nothing) As Workbook
            Return New Workbook
        End Function
    End Class

    Public Class Workbook
        Friend ReadOnly Book As New ClosedXML.Excel.XLWorkbook
        Public Sub New()
            Book.Worksheets.Add("Sheet1")
        End Sub
        Public ReadOnly Property Sheets(Index As Object) As Worksheet
            Get
                Return New Worksheet(Me, Book.Worksheet(CStr(Index)))
            End Get
        End Property
        Public Sub Close(Optional SaveChanges As Object = Nothing)
        End Sub
    End Class

    Public Class Worksheet
        Private ReadOnly Parent As Workbook
        Private ReadOnly Sheet As ClosedXML.Excel.IXLWorksheet
        Friend Sub New(Owner As Workbook, Ws As ClosedXML.Excel.IXLWorksheet)
            Parent = Owner
            Sheet = Ws
        End Sub
        Public ReadOnly Property Columns(Index As Integer) As Column
            Get
                Return New Column(Sheet.Column(Index))
            End Get
        End Property
        Public Property Cells(Row As Integer, Col As Integer) As Object
            Get
                Return Sheet.Cell(Row, Col).Value
            End Get
            Set(Value As Object)
                Dim Text As String = CStr(Value)
                If Text.StartsWith("'") Then
                    Sheet.Cell(Row, Col).SetValue(Text.Substring(1))
                Else
                    Sheet.Cell(Row, Col).Value = Value
                End If
            End Set
        End Property
        Public Sub SaveAs(Filename As String)
            Parent.Book.SaveAs(Filename)
        End Sub
    End Class

    Public Class Column
        Private ReadOnly Col As ClosedXML.Excel.IXLColumn
        Friend Sub New(C As ClosedXML.Excel.IXLColumn)
            Col = C
        End Sub
        Public Property ColumnWidth As Double
            Get
                Return Col.Width
            End Get
            Set(Value As Double)
                Col.Width = Value
            End Set
        End Property
    End Class

End Namespace
