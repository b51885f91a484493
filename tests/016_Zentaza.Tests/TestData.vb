Imports System.IO
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Each test gets its own DataDir with the databases RptConfig uses, built through the code's own
' schema path from the shipped DISPDDL.DB3; Start then opens Form1 as the program does.
Public Class TestData
    Public Shared Function New_DataDir() As String
        Return Test_DB.New_DataDir("zentaza016_", Function(Cmn) {Cmn.Drug_DataBase, Cmn.History_DataBase, Cmn.Image_DataBase})
    End Function

    ' Form1 shown: its Load runs Initialize_Form.
    Public Shared Sub Start(ParamArray Sql() As String)
        New_DataDir()
        For Each Cmd In Sql
            Exec(Main_Module.Common.Config_DataBase, Cmd)
        Next
        If Zentaza.My.MyProject.Forms.Form1.Visible Then Zentaza.My.MyProject.Forms.Form1.Close()
        Form1.Show()
        Application.DoEvents()
    End Sub

    ' Acts on the next modal window (MsgBox, a dialog) once it is open: Act gets that window.
    ' Kind names the window's class, to wait for one kind only (MessageBoxForm is Mono's MsgBox).
    Public Shared Sub On_Modal(ByVal Act As Action(Of Form), Optional ByVal Kind As String = Nothing)
        Dim Tmr As New Timer With {.Interval = 300}
        AddHandler Tmr.Tick, Sub()
                                 Dim Modal = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(F) F.Modal AndAlso (Kind Is Nothing OrElse F.GetType.Name = Kind))
                                 If Modal Is Nothing Then Return
                                 Tmr.Stop()
                                 Act(Modal)
                             End Sub
        Tmr.Start()
    End Sub

    ' Types a file name into Mono's open-file window and presses its Open button.
    Public Shared Sub Pick_File(ByVal Dialog As FileDialog, ByVal File_Name As String)
        Dim Field = Function(Name As String) GetType(FileDialog).GetField(Name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(Dialog)
        DirectCast(Field("fileNameComboBox"), ComboBox).Text = File_Name
        DirectCast(Field("openSaveButton"), Button).PerformClick()
    End Sub

    ' Picks a size in Mono's font window and presses its OK button.
    Public Shared Sub Pick_Font_Size(ByVal Dialog As FontDialog, ByVal Size As String)
        Dim Field = Function(Name As String) GetType(FontDialog).GetField(Name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(Dialog)
        Dim Sizes = DirectCast(Field("fontsizeListBox"), ListBox)
        Sizes.SelectedIndex = Sizes.FindStringExact(Size)
        DirectCast(Field("okButton"), Button).PerformClick()
    End Sub

    ' Raises a control's event the way Windows Forms does, through its protected On... method.
    Public Shared Sub Raise(ByVal Ctl As Control, ByVal On_Method As String, ByVal Args As EventArgs)
        Ctl.GetType.GetMethod(On_Method, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Ctl, {Args})
    End Sub
End Class

Public Module Forms016
    ' The program's default instance of its start form.
    Public ReadOnly Property Form1 As Zentaza.Form1
        Get
            Return Zentaza.My.MyProject.Forms.Form1
        End Get
    End Property
End Module
