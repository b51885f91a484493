' STAND-IN for the Windows video-capture API (avicap32.dll: capGetDriverDescriptionA, capCreateCaptureWindowA;
' user32.dll: SendMessage, SetWindowPos, DestroyWindow) that 010 Drug Database's WebCam form calls. There is no
' camera here: one capture driver is listed, and a grabbed frame is a made picture (the date and time drawn on a
' plain background) put on the clipboard, where the WebCam form reads it as it would from a real driver.
' Compiled into 010 only.
Module WebCam_Device

    Public Const WM_CAP_START As Integer = &H400
    Public Const WM_CAP_DRIVER_CONNECT As Integer = WM_CAP_START + 10
    Public Const WM_CAP_DRIVER_DISCONNECT As Integer = WM_CAP_START + 11
    Public Const WM_CAP_SET_PREVIEW As Integer = WM_CAP_START + 50
    Public Const WM_CAP_SET_PREVIEWRATE As Integer = WM_CAP_START + 52
    Public Const WM_CAP_SET_SCALE As Integer = WM_CAP_START + 53
    Public Const WM_CAP_GRAB_FRAME_NOSTOP As Integer = WM_CAP_START + 61
    Public Const WS_CHILD As Integer = &H40000000
    Public Const WS_VISIBLE As Integer = &H10000000
    Public Const HWND_BOTTOM As Integer = 1
    Public Const SWP_NOMOVE As Integer = &H2
    Public Const SWP_NOZORDER As Integer = &H4

    Private ReadOnly Connected As New Dictionary(Of Integer, Boolean)
    Private Next_Handle As Integer = 1

    Public Function capGetDriverDescriptionA(ByVal wDriver As Short, ByRef lpszName As String, ByVal cbName As Integer, ByRef lpszVer As String, ByVal cbVer As Integer) As Boolean
        If wDriver <> 0 Then Return False
        lpszName = "Stand-in Camera"
        lpszVer = "1.0"
        Return True
    End Function

    Public Function capCreateCaptureWindowA(ByVal lpszWindowName As String, ByVal dwStyle As Integer, ByVal x As Integer, ByVal y As Integer, ByVal nWidth As Integer, ByVal nHeight As Short, ByVal hWndParent As Integer, ByVal nID As Integer) As Integer
        Next_Handle += 1
        Connected(Next_Handle) = False
        Return Next_Handle
    End Function

    Public Function SendMessage(ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Object, ByVal lParam As Object) As Boolean
        If Not Connected.ContainsKey(hwnd) Then Return False
        Select Case wMsg
            Case WM_CAP_DRIVER_CONNECT
                Connected(hwnd) = (CInt(wParam) = 0)
            Case WM_CAP_DRIVER_DISCONNECT
                Connected(hwnd) = False
                Return True
            Case WM_CAP_GRAB_FRAME_NOSTOP
                If Not Connected(hwnd) Then Return False
                Dim Frame As New Bitmap(640, 480)
                Using G As Graphics = Graphics.FromImage(Frame)
                    G.Clear(Color.SteelBlue)
                    G.DrawString(Format(Now, "yyyy-MM-dd HH:mm:ss"), New Font("Arial", 28), Brushes.White, 40, 200)
                End Using
                Clipboard.SetDataObject(New DataObject(Frame))
        End Select
        Return Connected(hwnd)
    End Function

    Public Function SetWindowPos(ByVal hwnd As Integer, ByVal hWndInsertAfter As Integer, ByVal x As Integer, ByVal y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Integer
        Return If(Connected.ContainsKey(hwnd), 1, 0)
    End Function

    Public Function DestroyWindow(ByVal hndw As Integer) As Boolean
        Return Connected.Remove(hndw)
    End Function

End Module
