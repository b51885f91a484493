' Shows every distinct FILENAME from the IMAGES table as a picker, twelve pictures per page, and
' returns the one the user double-clicks. Load fills Img_List and draws page 1. Fill_Page maps
' list indexes onto the twelve picture boxes and stores each filename in its box's Tag.
' Set_Buttons then shows or hides the paging controls from Page_No and the list count. A
' double-click returns the box's Tag through Final_Image with DialogResult OK, while Button3
' closes with Cancel and an emptied Final_Image.
Imports Common_Module.Common

Public Class Choose_DB_Image
    ''' <summary>
    ''' Holds filenames in the order the reader returned them. Fill_Page, Set_Buttons and both
    ''' paging handlers read it together with the 1-based Page_No.
    ''' </summary>
    Dim Img_List As New List(Of String)
    Dim Page_No As Integer = 1

    ''' <summary>
    ''' Callers read this after the form closes. Only the two closing handlers assign it.
    ''' </summary>
    Public Final_Image As String = ""

    Private Sub Choose_DB_Image_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = Common_Module.Common.Get_App_Icon(False)

        Dim SQL_Com As New Common.SQL_Cls.SQL_Connectors(1)

        ' Resetting the list and page on every load means a reused form instance neither
        ' duplicates filenames nor reopens on an old page.
        Img_List.Clear()
        Page_No = 1

        ' If the connection fails, the list stays empty. Fill_Page still runs, so Set_Buttons
        ' shows Label2 with both paging buttons hidden.
        If Common_Module.Common.OpenConnection2(SQL_Com.Conn, Common.Image_DataBase, True) = True Then
            SQL_Com.Cmd.CommandText = "SELECT DISTINCT FILENAME FROM IMAGES"
            SQL_Com.Rdr = SQL_Com.Cmd.ExecuteReader
            Do While SQL_Com.Rdr.Read
                Img_List.Add(SQL_Com.Rdr.Item(0).ToString)
            Loop

            SQL_Com.Rdr.Close()
            SQL_Com.Conn.Close()
        End If

        SQL_Com.Dispose()

        Fill_Page(Page_No)
    End Sub

    Sub Fill_Page(Page As Integer)
        ' Index of the first image on the page. For example, page 3 starts at 24 and covers
        ' indexes 24 to 35.
        Dim Start_Count As Integer = (Page - 1) * 12

        'First of all clear the boxes
        PictureBox1.Image = Nothing
        PictureBox2.Image = Nothing
        PictureBox3.Image = Nothing
        PictureBox4.Image = Nothing
        PictureBox8.Image = Nothing
        PictureBox7.Image = Nothing
        PictureBox6.Image = Nothing
        PictureBox5.Image = Nothing

        PictureBox12.Image = Nothing
        PictureBox11.Image = Nothing
        PictureBox10.Image = Nothing
        PictureBox9.Image = Nothing

        ' Hiding all twelve boxes first keeps unused boxes hidden on a short last page.
        PictureBox1.Visible = False
        PictureBox2.Visible = False
        PictureBox3.Visible = False
        PictureBox4.Visible = False
        PictureBox5.Visible = False
        PictureBox6.Visible = False
        PictureBox7.Visible = False
        PictureBox8.Visible = False
        PictureBox9.Visible = False
        PictureBox10.Visible = False
        PictureBox11.Visible = False
        PictureBox12.Visible = False

        For I = Start_Count To Start_Count + 11
            ' With 30 filenames, page 3 fills boxes 1 to 6 from indexes 24 to 29, and boxes 7 to
            ' 12 stay hidden.
            If I < Img_List.Count Then
                ' The remainder is the slot within the page. For example, index 25 Mod 12 = 1 goes
                ' to PictureBox2.
                Select Case I Mod 12
                    Case 0
                        PictureBox1.Image = Common.Get_DB_Image(Img_List.Item(I))
                        PictureBox1.Tag = Img_List.Item(I)
                        PictureBox1.Visible = True
                    Case 1
                        PictureBox2.Image = Common.Get_DB_Image(Img_List.Item(I))
                        PictureBox2.Tag = Img_List.Item(I)
                        PictureBox2.Visible = True
                    Case 2
                        PictureBox3.Image = Common.Get_DB_Image(Img_List.Item(I))
                        PictureBox3.Tag = Img_List.Item(I)
                        PictureBox3.Visible = True
                    Case 3
                        PictureBox4.Image = Common.Get_DB_Image(Img_List.Item(I))
                        PictureBox4.Tag = Img_List.Item(I)
                        PictureBox4.Visible = True
                    Case 4
                        PictureBox5.Image = Common.Get_DB_Image(Img_List.Item(I))
                        PictureBox5.Tag = Img_List.Item(I)
                        PictureBox5.Visible = True
                    Case 5
                        PictureBox6.Image = Common.Get_DB_Image(Img_List.Item(I))
                        PictureBox6.Tag = Img_List.Item(I)
                        PictureBox6.Visible = True
                    Case 6
                        PictureBox7.Image = Common.Get_DB_Image(Img_List.Item(I))
                        PictureBox7.Tag = Img_List.Item(I)
                        PictureBox7.Visible = True
                    Case 7
                        PictureBox8.Image = Common.Get_DB_Image(Img_List.Item(I))
                        PictureBox8.Tag = Img_List.Item(I)
                        PictureBox8.Visible = True
                    Case 8
                        PictureBox9.Image = Common.Get_DB_Image(Img_List.Item(I))
                        PictureBox9.Tag = Img_List.Item(I)
                        PictureBox9.Visible = True
                    Case 9
                        PictureBox10.Image = Common.Get_DB_Image(Img_List.Item(I))
                        PictureBox10.Tag = Img_List.Item(I)
                        PictureBox10.Visible = True
                    Case 10
                        PictureBox11.Image = Common.Get_DB_Image(Img_List.Item(I))
                        PictureBox11.Tag = Img_List.Item(I)
                        PictureBox11.Visible = True
                    Case 11
                        PictureBox12.Image = Common.Get_DB_Image(Img_List.Item(I))
                        PictureBox12.Tag = Img_List.Item(I)
                        PictureBox12.Visible = True
                End Select
            End If
        Next

        ' Button state depends on Page_No, which the caller has already updated before calling
        ' Fill_Page.
        Set_Buttons()
    End Sub

    Sub Set_Buttons()
        If Img_List.Count = 0 Then
            Label2.Visible = True
            Prev_Btn.Visible = False
            Next_Btn.Visible = False
            Exit Sub
        End If

        Label2.Visible = False

        If Page_No = 1 Then
            Prev_Btn.Visible = False
        Else
            Prev_Btn.Visible = True
        End If

        ' Next hides once this page reaches the last index. With 24 images, page 2 gives 24 >= 24,
        ' so Next hides. With 25 images, Next stays visible for a third page holding one picture.
        If Page_No * 12 >= Img_List.Count Then
            Next_Btn.Visible = False
        Else
            Next_Btn.Visible = True
        End If
    End Sub

    Private Sub PictureBox_DoubleClick(sender As Object, e As EventArgs) Handles PictureBox12.DoubleClick, PictureBox11.DoubleClick, PictureBox10.DoubleClick, PictureBox9.DoubleClick, PictureBox8.DoubleClick, PictureBox7.DoubleClick, PictureBox6.DoubleClick, PictureBox5.DoubleClick, PictureBox4.DoubleClick, PictureBox3.DoubleClick, PictureBox2.DoubleClick, PictureBox1.DoubleClick
        DialogResult = System.Windows.Forms.DialogResult.OK
        ' The Tag holds the filename that Fill_Page stored. It is read late-bound from the clicked
        ' box, and only visible boxes, which carry current filenames, can receive the
        ' double-click.
        Final_Image = sender.tag
        Me.Close()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Final_Image = ""
        Me.Close()
    End Sub

    Private Sub Prev_Btn_Click(sender As Object, e As EventArgs) Handles Prev_Btn.Click
        ' Prev_Btn is visible only when Page_No is above 1, so this never goes below page 1.
        Page_No -= 1
        Fill_Page(Page_No)
    End Sub

    Private Sub Next_Btn_Click(sender As Object, e As EventArgs) Handles Next_Btn.Click
        ' Next_Btn is visible only while images remain past the current page, so the new page
        ' always has at least one picture.
        Page_No += 1
        Fill_Page(Page_No)
    End Sub
End Class
