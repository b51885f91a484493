' Runs one NDC lookup as soon as the form is shown, then closes itself. It reports the outcome
' through DialogResult, or through the NDCRes field for REVAL calls.
Imports Common.Non_SQL
Imports Medinfo_Module
Public Class RxNav_Search
    Public ndc As String = ""
    Public RxNAvFunction As String = ""
    Public ndc_found As Boolean = False
    Public NDCRes As RxNav_NDCData_Struc


    Private Sub RxNav_Search_Load(sender As Object, e As EventArgs) Handles Me.Shown


        Icon = Medinfo_Module.Common.Get_App_Icon(False)
        Medinfo_Module.Common.DoEvents()

        Dim res As String = "N"
        Call Load_Form_List()

        ndc_found = False
        ' REVAL fills NDCRes and leaves DialogResult unset. Otherwise a nonblank ndc maps
        ' Load_NDC11's "Y", "?" and any other reply to OK, Retry and Cancel.
        If RxNAvFunction = "REVAL" Then
            NDCRes = Find_Single_NDC11(ndc)
        ElseIf ndc <> "" Then
            res = Load_NDC11(ndc)
            If res = "Y" Then
                Me.DialogResult = DialogResult.OK
            ElseIf res = "?" Then
                Me.DialogResult = DialogResult.Retry
            Else
                Me.DialogResult = DialogResult.Cancel
            End If
        End If
        Me.Close()

    End Sub

End Class
