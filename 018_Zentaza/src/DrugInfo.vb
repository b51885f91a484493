Imports Common.Non_SQL

''' <summary>
''' Read-only details of the medication picked in the fill grid (View_Med_Click hands in the patient
''' and one MedInfo entry). 013's DrugInfo is the editing form of the Patient Profile; this one only
''' shows the values.
''' </summary>
Public Class DrugInfo
    Public PatientInfo As Patient_Info_Struc
    Public MedInfo As New List(Of Med_Info_Struc)

    Private Sub DrugInfo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = Common.Get_App_Icon(False)
        Details.Clear()
        For Each Med As Med_Info_Struc In MedInfo
            Drug_Name.Text = Med.NAME
            Details.AppendText("NDC: " & Med.NDC & vbCrLf & "Rx #: " & Med.RXNO & vbCrLf &
                               "Description: " & Med.DESCRIPTION & vbCrLf & "Form: " & Med.DRUG_FORM & vbCrLf &
                               "Brand: " & Med.BRAND_NAME & vbCrLf & "Generic: " & Med.GENERIC & vbCrLf &
                               "Manufacturer: " & Med.MANUFACTURER & vbCrLf & "Imprint: " & Med.IMPRINT & vbCrLf &
                               "Prescriber: " & Med.PRESCRIBER & vbCrLf & "Intake code: " & Med.INTAKE_Code & vbCrLf &
                               "Start: " & Med.START_DATE.ToShortDateString & "   End: " & Med.END_DATE.ToShortDateString & vbCrLf &
                               "Instructions: " & Med.INSTRUCTIONS & vbCrLf & "Indication: " & Med.MAIN_INDICATION & vbCrLf &
                               "Side effects: " & Med.Side_Effects & vbCrLf & "Caution: " & Med.Cautionary_Statement & vbCrLf)
        Next
    End Sub

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        Me.Close()
    End Sub
End Class
