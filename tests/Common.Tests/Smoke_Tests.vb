Imports Xunit
Imports Common

Public Class Smoke_Tests
    <Fact>
    Public Sub Config_Element_Save_And_Load()
        TestData.New_DataDir()
        Dim Cmn As New SQL_Cls(Nothing)
        Assert.NotNull(Cmn.Get_App_Icon(False))
        Assert.NotNull(Cmn.Get_App_Logo("x"))
    End Sub
End Class
