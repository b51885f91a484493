''' <summary>
''' A dialog for editing the six title strings of each entry in the shared
''' Common_Module.Field_Titles list. On load, the available entries are split into three list boxes
''' by Section. Picking a name in any list finds the matching entry, shows its titles in the text
''' boxes and records its position in Cur_Index. When any title box loses focus, all six box values
''' are written back into the entry at Cur_Index. Switching tabs selects the first name in that
''' tab's list, so Cur_Index follows the visible tab.
''' </summary>
Public Class Hdr_Titles
  Dim Cur_Index = 0
  ''' <summary>
  ''' Edits are already stored in the shared list by Title_Leave, so this only reports OK to the
  ''' caller and closes.
  ''' </summary>
  Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
    Me.DialogResult = System.Windows.Forms.DialogResult.OK
    Me.Close()
  End Sub

  Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.Close()
  End Sub

  Private Sub Hdr_Titles_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Me.Icon = Common_Module.Common.Get_App_Icon(False) 'Set the Icon 
    ListBox1.Items.Clear()
    ListBox2.Items.Clear()
    ListBox3.Items.Clear()
    ' Entries with Avail false are not listed and cannot be edited here. Section "M" goes to
    ' ListBox1, "P" to ListBox2, and any other value to ListBox3.
    For i = 0 To Common_Module.Field_Titles.Count - 1
      If Common_Module.Field_Titles(i).Avail Then
        If Common_Module.Field_Titles(i).Section = "M" Then
          ListBox1.Items.Add(Common_Module.Field_Titles(i).Field_Name)
        ElseIf Common_Module.Field_Titles(i).Section = "P" Then
          ListBox2.Items.Add(Common_Module.Field_Titles(i).Field_Name)
        Else
          ListBox3.Items.Add(Common_Module.Field_Titles(i).Field_Name)
        End If
      End If
    Next

    ' This raises ListBox1_SelectedIndexChanged, which fills the boxes and sets Cur_Index. It
    ' needs at least one available "M" entry, because setting index 0 on an empty list throws.
    ListBox1.SelectedIndex = 0
    Label1.Visible = True
    Lbl_Title.Visible = True
  End Sub

  Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
    ' The match is made by Field_Name rather than list position, because each list box holds only
    ' a filtered subset. The loop does not stop at a match, so if names repeat at indexes 2 and 5,
    ' Cur_Index ends as 5.
    For i = 0 To Common_Module.Field_Titles.Count - 1
      If Common_Module.Field_Titles(i).Field_Name = ListBox1.Text Then
        Lbl_Title.Text = Common_Module.Field_Titles(i).Label_Title
        MAR_MOR_Title.Text = Common_Module.Field_Titles(i).MAR_MOR_Title
        MVR_Serial_Title.Text = Common_Module.Field_Titles(i).MDC_MVR_Title
        POS_Title.Text = Common_Module.Field_Titles(i).POS_Title
        RxList_Profile_Title.Text = Common_Module.Field_Titles(i).RXLIST_Profile_Title
        Serial_List_Title.Text = Common_Module.Field_Titles(i).SNList_Title
        Cur_Index = i
      End If
    Next
  End Sub

  ''' <summary>
  ''' This is the same lookup as for ListBox1, applied to the "P" entries.
  ''' </summary>
  Private Sub ListBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox2.SelectedIndexChanged
    For i = 0 To Common_Module.Field_Titles.Count - 1
      If Common_Module.Field_Titles(i).Field_Name = ListBox2.Text Then
        Lbl_Title.Text = Common_Module.Field_Titles(i).Label_Title
        MAR_MOR_Title.Text = Common_Module.Field_Titles(i).MAR_MOR_Title
        MVR_Serial_Title.Text = Common_Module.Field_Titles(i).MDC_MVR_Title
        POS_Title.Text = Common_Module.Field_Titles(i).POS_Title
        RxList_Profile_Title.Text = Common_Module.Field_Titles(i).RXLIST_Profile_Title
        Serial_List_Title.Text = Common_Module.Field_Titles(i).SNList_Title
        Cur_Index = i
      End If
    Next
  End Sub

  ''' <summary>
  ''' This is the same lookup, applied to entries whose Section is neither "M" nor "P".
  ''' </summary>
  Private Sub ListBox3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox3.SelectedIndexChanged
    For i = 0 To Common_Module.Field_Titles.Count - 1
      If Common_Module.Field_Titles(i).Field_Name = ListBox3.Text Then
        Lbl_Title.Text = Common_Module.Field_Titles(i).Label_Title
        MAR_MOR_Title.Text = Common_Module.Field_Titles(i).MAR_MOR_Title
        MVR_Serial_Title.Text = Common_Module.Field_Titles(i).MDC_MVR_Title
        POS_Title.Text = Common_Module.Field_Titles(i).POS_Title
        RxList_Profile_Title.Text = Common_Module.Field_Titles(i).RXLIST_Profile_Title
        Serial_List_Title.Text = Common_Module.Field_Titles(i).SNList_Title
        Cur_Index = i
      End If
    Next
  End Sub

  ''' <summary>
  ''' All six boxes are saved on any single Leave. The entry is rebuilt from the current one, so
  ''' Section, Avail and Field_Name carry over unchanged.
  ''' </summary>
  Private Sub Title_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lbl_Title.Leave, MAR_MOR_Title.Leave, MVR_Serial_Title.Leave,
                                                                                              POS_Title.Leave, RxList_Profile_Title.Leave, Serial_List_Title.Leave
    Dim StructSave As New Common.Non_SQL.Field_Titles_Struc

    StructSave = Common_Module.Field_Titles(Cur_Index)
    StructSave.Label_Title = Lbl_Title.Text
    StructSave.MAR_MOR_Title = MAR_MOR_Title.Text
    StructSave.POS_Title = POS_Title.Text
    StructSave.MDC_MVR_Title = MVR_Serial_Title.Text
    StructSave.RXLIST_Profile_Title = RxList_Profile_Title.Text
    StructSave.SNList_Title = Serial_List_Title.Text
    ' Removing and inserting at the same index replaces the entry in place and keeps the list
    ' order that the lookups rely on.
    Common_Module.Field_Titles.RemoveAt(Cur_Index)
    Common_Module.Field_Titles.Insert(Cur_Index, StructSave)
  End Sub

  Private Sub TabControl1_TabIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
    Select Case TabControl1.SelectedIndex
      Case 0
        If ListBox1.Items.Count > 0 Then
          ' Setting Text selects the first item. The handler is also called directly, so the boxes
          ' and Cur_Index refresh even when that item was already selected. An empty list leaves
          ' Cur_Index unchanged, so the next Leave writes to the previously shown entry.
          ListBox1.Text = ListBox1.Items(0).ToString
          ListBox1_SelectedIndexChanged(Me, Nothing)
        End If
      Case 1
        If ListBox2.Items.Count > 0 Then
          ListBox2.Text = ListBox2.Items(0).ToString
          ListBox2_SelectedIndexChanged(Me, Nothing)
        End If
      Case 2
        If ListBox3.Items.Count > 0 Then
          ListBox3.Text = ListBox3.Items(0).ToString
          ListBox3_SelectedIndexChanged(Me, Nothing)
        End If
    End Select
  End Sub
End Class
