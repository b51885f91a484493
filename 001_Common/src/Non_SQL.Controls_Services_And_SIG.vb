' Gathers file, form, service, path and text helpers used across the program. File checks ping a
' UNC server before touching it, and the executable helpers search and rename files in one folder.
' The security pass walks a form's control tree through FindControlRecursive and asks Set_Enabled,
' for each control, whether editing stays allowed. The service routines stop or start a fixed
' Windows service and wait on its status. The UNC routines turn a mapped-drive path into its share
' path through WMI, and Cleanup_SIG reduces free-text medication directions to a short uppercase
' form through ordered strip and replace passes.
Imports System.Management
Imports System.ServiceProcess
Imports System.Text.RegularExpressions
Imports System.IO
Imports System.Threading

Partial Public Class Non_SQL 
    Implements IDisposable

#Region "File Related functions" 

    ''' <summary>
    ''' Returns whether the file exists. For a UNC path the server is pinged first unless NO_PING is
    ''' True, so an unreachable server gives False without a file-system call; a null name gives
    ''' False.
    ''' </summary>
    Public Function File_Exists(ByVal FileName As String, ByVal NO_PING As Boolean) As Boolean
        If FileName Is Nothing Then Return False 
        If FileName.StartsWith("\\") And NO_PING = False Then 
            ' TrimStart removes the leading backslashes, so for \\server\share\file.txt the first
            ' split element is the server name.
            Dim Server() As String = Split(FileName.TrimStart("\"),"\")
            Try
                ' A failed ping and any exception from the ping, for example an unknown host, both
                ' end in False.
                If My.Computer.Network.Ping(Server(0)) = True Then 
                    Return My.Computer.FileSystem.FileExists(FileName)  
                End If 
                Return False 
            Catch Ex As Exception
                Return False 
            End Try
        End If

        Return My.Computer.FileSystem.FileExists(FileName) 
    End Function

    ''' <summary>
    ''' Returns the full path of the first file in Dir's top level that matches the name pattern. It
    ''' returns an empty string when nothing matches or the file's info can't be read; the value is
    ''' always a String although the declared type is Object.
    ''' </summary>
    Public Function Get_TeamViewer_Exe(ByVal Dir As String) As Object
        Dim FList As System.Collections.ObjectModel.ReadOnlyCollection(Of String) = My.Computer.FileSystem.GetFiles(Dir, Microsoft.VisualBasic.FileIO.SearchOption.SearchTopLevelOnly, "TeamViewer*.*") 
        If FList.Count > 0 Then 
            Try
                Return My.Computer.FileSystem.GetFileInfo(FList(0)).FullName
            Catch ex As Exception
                Return "" 
            End Try
        End If 
        Return "" 
    End Function

    ''' <summary>
    ''' Decides whether one control may be edited. With Enable True every control is editable;
    ''' otherwise only a control whose form and field names appear together in one Leave_Open entry
    ''' stays editable, compared trimmed and case-insensitively.
    ''' </summary>
    Public Function Set_Enabled(ByVal Enable As Boolean, ByVal Leave_Open As List(Of Visibility_Struc), ByVal Form As String, ByVal Field As String) As Boolean
        If Enable = True

            Return True

        End If
        For i As Integer =0 To Leave_Open.Count - 1

            If Field.ToUpper.Trim = Leave_Open(i).Field.ToUpper.Trim.ToUpper And Form.Trim.ToUpper = Leave_Open(i).Form.Trim.ToUpper

                Return True

            End If

        Next
        Return False 

    End Function 

    ''' <summary>
    ''' Switches the executable in folder Pgm between its .exe name and a short .dat name. With
    ''' Security_TV_Use on and no executable present, the first short-name .dat file is renamed to
    ''' the long prefix with an .exe extension. With the flag off, the first executable is renamed
    ''' the other way. Calling again with the flag flipped reverses the rename, and all errors,
    ''' including a missing folder, are swallowed.
    ''' </summary>
    Public Sub Set_TV_File(ByVal Cfg As Common_Config_Struc, ByVal Pgm As String) 
        Try
            Dim FList As System.Collections.ObjectModel.ReadOnlyCollection(Of String)


            If Cfg.Security_TV_Use = True 
                FList = My.Computer.FileSystem.GetFiles(Pgm, Microsoft.VisualBasic.FileIO.SearchOption.SearchTopLevelOnly, "TeamViewer*.exe") 
                If FList.Count = 0 

                    FList = My.Computer.FileSystem.GetFiles(Pgm, Microsoft.VisualBasic.FileIO.SearchOption.SearchTopLevelOnly, "TV*.dat") 
                    If FList.Count > 0 

                        Try
                            Dim Dta As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(FList(0))
                            ' RenameFile takes only the new file name, not a path, so the file
                            ' stays in the same folder.
                            My.Computer.FileSystem.RenameFile(Dta.FullName, Dta.Name.Replace("TV","TeamViewer").Replace(".dat",".exe"))
 
                        Catch Ex As Exception 
                        End Try
                    End If 

                End If 
                ' Leaving here keeps the flag-on case from falling through to the rename-to-.dat
                ' branch below.
                Exit Sub 

            End If 

            FList = My.Computer.FileSystem.GetFiles(Pgm, Microsoft.VisualBasic.FileIO.SearchOption.SearchTopLevelOnly, "TeamViewer*.exe") 
            If FList.Count > 0 

                Try
                    Dim Dta As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(FList(0))
                    My.Computer.FileSystem.RenameFile(Dta.FullName, Dta.Name.Replace("TeamViewer","TV").Replace(".exe",".dat"))
                Catch Ex As Exception 
                End Try
            End If 

        Catch Ex As Exception
        End Try
    End Sub 

    ''' <summary>
    ''' Applies edit rights to every supported control type on the form. Text and masked boxes are
    ''' made read-only, so their content stays visible and selectable, while the other types are
    ''' disabled. Each control's decision comes from Set_Enabled with the form's name and the
    ''' control's name.
    ''' </summary>
    Public Sub Set_Field_Visibility_Based_On_Security(ByVal MyForm As System.Windows.Forms.Form, ByVal Leave_Open_List As List(Of Visibility_Struc), ByVal Can_Edit As Boolean)
        Dim List As New List(Of Control)

        For Each Field As TextBox In FindControlRecursive(List, MyForm, GetType(TextBox))
            Field.ReadOnly = Not Set_Enabled(Can_Edit, Leave_Open_List, MyForm.Name,Field.Name)
        Next
        ' The same list is reused as FindControlRecursive's accumulator. Clearing it between types
        ' is required, because leftover controls of the previous type would fail the cast in the
        ' next For Each.
        List.Clear() 

        For Each Field As MaskedTextBox In FindControlRecursive(List, MyForm, GetType(MaskedTextBox))
            Field.ReadOnly = Not Set_Enabled(Can_Edit, Leave_Open_List, MyForm.Name,Field.Name)
        Next
        List.Clear() 

        For Each Field As NumericUpDown In FindControlRecursive(List, MyForm, GetType(NumericUpDown))
            Field.Enabled = Set_Enabled(Can_Edit, Leave_Open_List, MyForm.Name,Field.Name)
        Next
        List.Clear() 

        For Each Field As ComboBox In FindControlRecursive(List, MyForm, GetType(ComboBox))
            Field.Enabled = Set_Enabled(Can_Edit, Leave_Open_List, MyForm.Name,Field.Name)
        Next
        List.Clear() 

        For Each Field As CheckBox In FindControlRecursive(List, MyForm, GetType(CheckBox))
            Field.Enabled = Set_Enabled(Can_Edit, Leave_Open_List, MyForm.Name,Field.Name)
        Next
        List.Clear()
        For Each Field As RadioButton In FindControlRecursive(List, MyForm, GetType(RadioButton))
            Field.Enabled = Set_Enabled(Can_Edit, Leave_Open_List, MyForm.Name,Field.Name)
        Next
        List.Clear() 

        For Each Field As DataGridView In FindControlRecursive(List, MyForm, GetType(DataGridView))
            Field.Enabled = Set_Enabled(Can_Edit, Leave_Open_List, MyForm.Name,Field.Name)
        Next
        List.Clear() 

        For Each Field As Button In FindControlRecursive(List, MyForm, GetType(Button))
            Field.Enabled = Set_Enabled(Can_Edit, Leave_Open_List, MyForm.Name,Field.Name)
        Next
        List.Clear() 

        For Each Field As DateTimePicker In FindControlRecursive(List, MyForm, GetType(DateTimePicker))
            Field.Enabled = Set_Enabled(Can_Edit, Leave_Open_List, MyForm.Name,Field.Name)
        Next
        List.Clear() 

        For Each Field As Pabo.Calendar.MonthCalendar In FindControlRecursive(List, MyForm, GetType(Pabo.Calendar.MonthCalendar))
            Field.Enabled = Set_Enabled(Can_Edit, Leave_Open_List, MyForm.Name,Field.Name)
        Next
        List.Clear() 

        For Each Field As CheckedListBox In FindControlRecursive(List, MyForm, GetType(CheckedListBox))
            Field.Enabled = Set_Enabled(Can_Edit, Leave_Open_List, MyForm.Name,Field.Name)
        Next
        List.Clear() 

        For Each Field As ListView In FindControlRecursive(List, MyForm, GetType(ListView))
            Field.Enabled = Set_Enabled(Can_Edit, Leave_Open_List, MyForm.Name,Field.Name)
        Next
    End Sub

    ''' <summary>
    ''' Does a depth-first walk that appends every control in parent's tree whose runtime type is
    ''' exactly ctrlType, parent included; derived types don't match. The caller's list is both
    ''' filled and returned.
    ''' </summary>
    Public Function FindControlRecursive(ByVal list As List(Of Control), ByVal parent As Control, ByVal ctrlType As System.Type) As List(Of Control)
        If parent Is Nothing Then Return list
        If parent.[GetType]() Is ctrlType Then
            list.Add(parent)
        End If
        For Each child As Control In parent.Controls
            FindControlRecursive(list, child, ctrlType) 
        Next child
        Return list
    End Function

    ''' <summary>
    ''' Collects the controls below parent with an explicit stack instead of recursion. Only
    ''' controls without children are added. A control that has children is pushed so its own
    ''' children get visited, but the container itself never enters the list, and neither does
    ''' parent.
    ''' </summary>
    Public Function FindAllControlsIterative(ByRef parent As Control) As List(Of Control)
        Dim list As New List(Of Control)
        Dim stack As New Stack(Of Control)()
        stack.Push(parent)

        While stack.Count > 0
            For Each child As Control In stack.Pop().Controls
                If child.HasChildren Then
                    stack.Push(child)
                Else
                    list.Add(child)
                End If
            Next child
        End While
        Return list
    End Function

#End Region

#Region "SERVICE"

    ''' <summary>
    ''' Stops the service under its underscored name and falls back to the name without the
    ''' underscore when the first attempt throws, for example because no service has that name. Stop
    ''' only requests the stop, so the 2-second sleep gives the service time to shut down; the sleep
    ''' runs even when nothing was stopped.
    ''' </summary>
    Public Sub Stop_Service() 
        Try
            Using service As New ServiceController("Zentaza_Service")
                ' StartPending is treated like Running, so a service that is still starting is
                ' also asked to stop.
                If service.Status.Equals(ServiceControllerStatus.Running) Or service.Status.Equals(ServiceControllerStatus.StartPending) Then
                    service.Stop()
                End If
            End Using
        Catch Ex As Exception
            Try
                Using service As New ServiceController("ZentazaService")
                    If service.Status.Equals(ServiceControllerStatus.Running) Or service.Status.Equals(ServiceControllerStatus.StartPending) Then
                        service.Stop()
                    End If
                End Using
            Catch
            End Try
        End Try
        Threading.Thread.Sleep(2000)

    End Sub

    ''' <summary>
    ''' Starts the service if it isn't running and waits for it. It returns an empty string on
    ''' success or when the service was already running, the exception message when the start fails,
    ''' and a timeout message when the service never reaches Running.
    ''' </summary>
    Public Function Start_Service() As String 
        Dim service As New ServiceController("Zentaza_Service")
        Try
            If Not service.Status.Equals(ServiceControllerStatus.Running) Then
                service.Start()
                Thread.Sleep(2000)
            Else
                service.Dispose() 
                Return ""
            End If
        Catch Ex As Exception 
            service.Dispose()
            Return Ex.Message
        End Try
        Dim Number_of_Waits As Integer = 0
        service.Dispose() 
        ' ServiceController keeps the status it has read, so a new controller is created before
        ' each check in order to see the current state.
        service = New ServiceController("Zentaza_Service")
        Do Until service.Status.Equals(ServiceControllerStatus.Running)
            Threading.Thread.Sleep(1000)
            Number_of_Waits += 1
            ' The check comes after the increment, so the loop gives up on the 16th one-second
            ' wait, about 18 seconds after the start request when the first 2-second sleep is
            ' counted.
            If Number_of_Waits > 15 Then
                service.Dispose()
                Return "Too long delay for Service Start"
            End If
            service.Dispose() 
            service = New ServiceController("Zentaza_Service") 
        Loop
        service.Dispose() 
        Return ""
    End Function


#End Region

#Region "UNC"


    ''' <summary>
    ''' Rewrites a drive-letter path to its UNC form when the drive is mapped to a share; blank,
    ''' relative and already-UNC paths come back unchanged. Example: with Z: mapped to \\srv\data,
    ''' Z:\docs\a.txt gives root \\srv\data and drive Z:, so the result is \\srv\data\docs\a.txt.
    ''' </summary>
    Public Function ResolveToUNC(ByVal path1 As String) As String
        If String.IsNullOrWhiteSpace(path1) Then Return path1
        If Not Path.IsPathRooted(path1) Then Return path1
        If path1.StartsWith("\\") Then Return path1
        Dim root As String = ResolveToRootUNC(path1)
        ' A local drive's root is the path's own root, such as C:\, so the path already starts
        ' with it and is returned as is.
        If path1.StartsWith(root) Then Return path1
        Return path1.Replace(GetDriveLetter(path1), root)
    End Function

    ''' <summary>
    ''' Returns the root to use for path1. That is the share path for a network drive, the drive
    ''' root such as C:\ for any other drive, the directory root for a UNC path, and path1 itself
    ''' when the WMI lookup throws.
    ''' </summary>
    Public Function ResolveToRootUNC(ByVal path1 As String) As String
        If String.IsNullOrWhiteSpace(path1) Then Return path1
        If Not Path.IsPathRooted(path1) Then Return path1
        If path1.StartsWith("\\") Then Return Directory.GetDirectoryRoot(path1)

        Try
            Dim pathRoot As String = GetDriveLetter(path1)
            Using share As New ManagementObject()
                ' Binds directly to the Win32_LogicalDisk instance whose key is the drive letter
                ' with its colon, for example Win32_LogicalDisk='Z:'.
                share.Path = New ManagementPath(String.Format("Win32_LogicalDisk='{0}'", pathRoot))
                Dim shareType As Integer = CUInt(share("DriveType"))
                Dim shareName As String = Convert.ToString(share("ProviderName"))

                ' In WMI, DriveType 4 is a network drive, and ProviderName then holds the share's
                ' UNC path.
                If shareType = 4 Then
                    Return shareName
                End If

                Return pathRoot & Path.DirectorySeparatorChar
            End Using
        Catch ex As Exception
            Return path1
        End Try


    End Function

    ''' <summary>
    ''' Returns the drive part of a rooted local path without its separator: C:\temp\x gives the
    ''' root C:\ and then C:. Blank, relative and UNC paths come back unchanged.
    ''' </summary>
    Public Function GetDriveLetter(ByVal path1 As String) As String
        If String.IsNullOrWhiteSpace(path1) Then Return path1
        If Not Path.IsPathRooted(path1) Then Return path1

        If (path1.StartsWith("\\")) Then Return path1

        Dim pathRoot As String = Directory.GetDirectoryRoot(path1)

        Return pathRoot.Replace(Path.DirectorySeparatorChar.ToString(), "")
    End Function

#End Region 

#Region "CLEAN UP SIG" 

    ''' <summary>
    ''' Returns False only when the abbreviation begins with two dashes.
    ''' </summary>
    Public Function AWS_Language(ByVal Lng_Abbrev As String) As Boolean
        If Lng_Abbrev.StartsWith("--") = False 
            Return True 
        End If 
        Return False 
    End Function

    ''' <summary>
    ''' Joins the address parts into one comma-separated line and skips blank parts. Example: 12
    ''' Main, an empty second line, Town, ST and 00000 give 12 Main, Town, ST, 00000.
    ''' </summary>
    Public Function Build_Full_Adress(ByVal Info As Patient_Info_Struc) As String
        Dim Adr As String = "" 
        Adr = Info.ADRESS1 
        ' The first address line is used untrimmed; only the blank check trims it.
        If Adr.Trim.Length > 0 
            Adr = Adr & ", "
        End If 
        If Info.ADRESS2.Trim.Length > 0
            Adr = Adr & Info.ADRESS2.Trim & ", " 
        End If 

        If Info.CITY.Trim.Length > 0 
            Adr = Adr & Info.CITY.Trim & ", "
        End If 
        If Info.STATE.Trim.Length > 0 
            Adr = Adr & Info.STATE.Trim & ", "
        End If 
        If Info.ZIP.Trim.Length > 0 

            Adr = Adr & Info.ZIP 
        End If                                                           
        ' Trim followed by TrimEnd removes the separator left after the last non-blank part, for
        ' example when the ZIP is blank.
        Adr = Adr.Trim.TrimEnd(",")

        Return Adr 

    End Function 

    ''' <summary>
    ''' Shortens medication direction text in fixed stages. It removes parenthesized parts, turns
    ''' clock times into day-part phrases, deletes every No_Good phrase, applies the Change
    ''' replacements and drops a short trailing FOR n DAYS. Then it cuts parentheses once more,
    ''' trims punctuation and quotes, and returns uppercase text. Example: Take one tablet by mouth
    ''' once a day loses TAKE, TABLET and BY MOUTH; ONE becomes 1 and ONCE A DAY becomes DAILY,
    ''' which gives 1 DAILY.
    ''' </summary>
    Public Function Cleanup_SIG(ByVal SIG As String) As String

        Dim No_Good As New List(Of String)
        Dim Change As New List(Of String)

        No_Good.Add(";")
        No_Good.Add("by oral route")
        No_Good.Add("by inhalation route")

        'THIS PART OF SIG PHRASE SHOULD BE REMOVED

        No_Good.Add("capsules")
        No_Good.Add("capsule")
        No_Good.Add("capLETs")
        No_Good.Add("caplet")
        No_Good.Add("caps")
        ' Leading and trailing spaces limit a short token to a standalone word. The removal loop
        ' pads the text with spaces so such a token also matches at the start or the end.
        No_Good.Add(" cap ")
        ' Longer forms come before the shorter forms they contain, as tablets before tablet, so
        ' the whole word is removed instead of leaving a stray s.
        No_Good.Add("tablets")
        No_Good.Add("tablet")
        No_Good.Add("tabs")
        No_Good.Add(" tab ")
        No_Good.Add("take")
        No_Good.Add("by mouth")
        No_Good.Add("orally")
        No_Good.Add("imprinted with")
        No_Good.Add("capsule-shaped")
        No_Good.Add("On an empty stomach")
        No_Good.Add("On empty stomach")

        No_Good.Add("with breakfast")
        No_Good.Add("with a meal")
        No_Good.Add("with meals")
        No_Good.Add("with meal")
        No_Good.Add("for pain")
        No_Good.Add("for anxiety")
        No_Good.Add("for headache")
        No_Good.Add("for nausea")
        No_Good.Add("for insomnia")
        No_Good.Add("for smoking cessation")
        No_Good.Add("for blood thinning")
        No_Good.Add("with food")
        No_Good.Add("glass of")
        No_Good.Add("water")
        No_Good.Add("milk")
        No_Good.Add("juice")
        No_Good.Add("as directed by doctor")
        No_Good.Add("as directed")
        No_Good.Add("inhale")
        No_Good.Add("injection")
        No_Good.Add("inject")
        No_Good.Add("instill")
        No_Good.Add("place")
        No_Good.Add(" EYEs ")
        No_Good.Add(" EYE ")
        No_Good.Add(" LEFT")
        No_Good.Add(" right ")
        No_Good.Add(" both ")
        No_Good.Add("into ")
        No_Good.Add(" drops ")
        No_Good.Add(" drop ")
        No_Good.Add(" ear ")
        No_Good.Add(" ears ")
        No_Good.Add("SUBCUTANEOUSLY")
        No_Good.Add("puffs")
        No_Good.Add("puff")
        No_Good.Add("units")
        No_Good.Add("affected")
        No_Good.Add(" the ")
        No_Good.Add(" each ")
        No_Good.Add(" in ")
        No_Good.Add("vaginally")
        No_Good.Add("until")
        No_Good.Add("gone")
        No_Good.Add("finished ")
        No_Good.Add("finish")
        ' Matching is a plain case-insensitive substring test, so entries such as MG or ml are
        ' also removed from inside longer words.
        No_Good.Add("MG")
        No_Good.Add("mls")
        No_Good.Add("ml")
        No_Good.Add("Gm")
        No_Good.Add("gms")
        No_Good.Add("grams")
        No_Good.Add("via g-tube ")
        No_Good.Add("via nebulizer ")
        No_Good.Add("via g tube ")
        No_Good.Add("via handihaler ")
        No_Good.Add("via gtube ")
        No_Good.Add("TEASPOONful")
        No_Good.Add("TEASPOON")
        No_Good.Add("SURGICAL")
        No_Good.Add("INSERT")
        No_Good.Add("RECTALLY")
        No_Good.Add("TEST ")
        No_Good.Add("BLOOD ")
        No_Good.Add("SUGAR")
        No_Good.Add("use")
        No_Good.Add("vials")
        No_Good.Add("vial")

        No_Good.Add("chew")
        No_Good.Add("And swallow")
        No_Good.Add("swallow")
        No_Good.Add("to lower")
        No_Good.Add("to prevent")
        No_Good.Add("cholesterol")
        No_Good.Add("to reduce")

        'THIS STRING SHOULD BE CHANGED
        Change.Add("ONE |1")
        ' Each entry holds the text to find and its replacement, split at the bar. The trailing
        ' space in the find text keeps the number word a separate token, and a space is appended
        ' to the replacement when it is applied.
        Change.Add("TWO |2")
        Change.Add("THREE |3")
        Change.Add("FOUR |4")
        Change.Add("FIVE |5")
        Change.Add("SIX |6")
        Change.Add("SEVEN |7")
        Change.Add("EIGHT |8")
        Change.Add("NINE |9")
        Change.Add("TEN |10")
        Change.Add("1 And 1 HALF|1.5")
        Change.Add("1 And ONE-HALF|1.5")
        Change.Add("1 And HALF|1.5")
        Change.Add("2 And 1 HALF|2.5")
        Change.Add("3 And 1 HALF|3.5") 
        Change.Add("1 & 1 HALF|1.5")
        Change.Add("2 & 1 HALF|2.5")
        Change.Add("3 & 1 HALF|3.5")
        Change.Add("1 & 1/2|1.5")
        Change.Add("1 & 1/4|1.25")
        Change.Add("2 & 1/4|2.25")
        Change.Add("2 & 1/2|2.5")
        ' Fraction forms become decimals, for instance 1 1/2 becomes 1.5 and 2 1/4 becomes 2.25.
        Change.Add("1 1/2|1.5")
        Change.Add("1 1/4|1.25")
        Change.Add("2 1/4|2.25")
        Change.Add("2 1/2|2.5")

        Change.Add("WITH BREAKFAST|IN THE MORNING")
        Change.Add("WITH DINNER|IN THE EVENING")
        Change.Add("ONCE A DAY|DAILY")

        Change.Add("1 ONCE |1 ")
        ' By this point the number words have become digits. A digit pair such as 1 2 gets its
        ' first digit spelled out again, giving ONE 2 followed by a space.
        Change.Add("1 1 |ONE 1")
        Change.Add("1 2 |ONE 2")
        Change.Add("1 3 |ONE 3")
        Change.Add("1 4 |ONE 4")

        Change.Add("2 1 |TWO 1")
        Change.Add("2 2 |TWO 2")
        Change.Add("2 3 |TWO 3")
        Change.Add("2 4 |TWO 4")

        Change.Add("3 1 |THREE 1")
        Change.Add("3 2 |THREE 2")
        Change.Add("3 3 |THREE 3")
        Change.Add("3 4 |THREE 4")

        Change.Add("4 1 |FOUR 1")
        Change.Add("4 2 |FOUR 2")
        Change.Add("4 3 |FOUR 3")
        Change.Add("4 4 |FOUR 4")

        Change.Add("5 1 |FIVE 1")
        Change.Add("5 2 |FIVE 2")
        Change.Add("5 3 |FIVE 3")
        Change.Add("5 4 |FIVE 4")

        ' Removes parenthesized text repeatedly; each pass cuts from the first ( to the first )
        ' and rejoins the rest. Example: 1 TAB (500 MG) DAILY (WITH FOOD) becomes 1 TAB DAILY
        ' (WITH FOOD) and then 1 TAB DAILY. The loop stops when a ) comes before the first (.
        Do While SIG.ToUpper.Trim.Contains("(") And SIG.ToUpper.Contains(")")
            Dim Begin As Integer = SIG.IndexOf("(")
            ' This is the position of the first ) in the text, not the last one.
            Dim LastUTC As Integer = SIG.IndexOf(")")
            If LastUTC > Begin
                ' Be sure for last one ')'
                If LastUTC = SIG.Length - 1 
                    SIG = SIG.Substring(0, Begin).Trim
                Else
                    SIG = SIG.Substring(0, Begin).Trim & SIG.Substring(LastUTC + 1)
                End If
            Else
                Exit Do
            End If


        Loop

        Dim Wrd As String = ""
        Dim Rep As String = ""

        ' Converts clock times to day-part phrases for each hour from 1 to 12 and each of A and P,
        ' using the table below. For example AT 9 PM, AT 9PM and AT 9 P.M. become IN THE EVENING,
        ' and AT 8 AM becomes IN THE MORNING.
        For Group As Integer = 1 To 12
            For AM_PM As Integer = 1 To 2

                Select Case AM_PM
                    Case 1
                        Wrd = "A"
                        Select Case Group
                            Case 1
                                Rep = "AT BEDTIME"
                            Case 2
                                Rep = "AT NIGHT"
                            Case 3
                                Rep = "AT NIGHT"
                            Case 4
                                Rep = "AT NIGHT"
                            Case 5
                                Rep = "AT NIGHT"
                            Case 6
                                Rep = "IN THE MORNING"
                            Case 7
                                Rep = "IN THE MORNING"
                            Case 8
                                Rep = "IN THE MORNING"
                            Case 9
                                Rep = "IN THE MORNING"
                            Case 10
                                Rep = "IN THE MORNING"
                            Case 11
                                Rep = "AT NOON"
                            Case 12
                                Rep = "AT NOON"
                        End Select

                    Case 2
                        Wrd = "P"
                        Select Case Group
                            Case 1
                                Rep = "AT NOON"
                            Case 2
                                Rep = "IN THE AFTERNOON"
                            Case 3
                                Rep = "IN THE AFTERNOON"
                            Case 4
                                Rep = "IN THE AFTERNOON"
                            Case 5
                                Rep = "IN THE EVENING"
                            Case 6
                                Rep = "IN THE EVENING"
                            Case 7
                                Rep = "IN THE EVENING"
                            Case 8
                                Rep = "IN THE EVENING"
                            Case 9
                                Rep = "IN THE EVENING"
                            Case 10
                                Rep = "AT BEDTIME"
                            Case 11
                                Rep = "AT BEDTIME"
                            Case 12
                                Rep = "AT BEDTIME"
                        End Select

                End Select

                ' Only the first spelling found for a given hour and half-day is replaced, and any
                ' replacement also uppercases the whole text. The form with the final dot is
                ' tested before the form without it, so no stray dot is left behind.
                If SIG.ToUpper.Contains("AT " & Group.ToString & " " & Wrd & "M") Then

                    SIG = SIG.ToUpper.Replace("AT " & Group.ToString & " " & Wrd & "M", Rep)

                    ElseIf SIG.ToUpper.Contains("AT " & Group.ToString & Wrd & "M") Then

                    SIG = SIG.ToUpper.Replace("AT " & Group.ToString & Wrd & "M", Rep)

                    ElseIf SIG.ToUpper.Contains("AT " & Group.ToString & " " & Wrd & ".M.") Then

                        SIG = SIG.ToUpper.Replace("AT " & Group.ToString & " " & Wrd & ".M.", Rep)

                    ElseIf SIG.ToUpper.Contains("AT " & Group.ToString & Wrd & ".M.") Then

                        SIG = SIG.ToUpper.Replace("AT " & Group.ToString & Wrd & ".M.", Rep)

                    ElseIf SIG.ToUpper.Contains("AT " & Group.ToString & " " & Wrd & ".M") Then

                        SIG = SIG.ToUpper.Replace("AT " & Group.ToString & " " & Wrd & ".M", Rep)

                    ElseIf SIG.ToUpper.Contains("AT " & Group.ToString & Wrd & ".M") Then

                        SIG = SIG.ToUpper.Replace("AT " & Group.ToString & Wrd & ".M", Rep)

                End If

            Next
        Next

        ' Removes each phrase in list order, so a phrase removed here can no longer be matched by
        ' a later entry or by the Change list.
        For w As Integer = 0 To No_Good.Count - 1

            ' Padding lets space-bounded entries match at the edges. The padding added on each
            ' pass is reduced again by the double-space loop below.
            SIG = " " & SIG & " "

            ' Replacing runs until no occurrence is left, because removing one match can join its
            ' neighbours into a new match.
            Do While SIG.ToUpper.Contains(No_Good(w).ToUpper)

                SIG = SIG.ToUpper.Replace(No_Good(w).ToUpper, "")

            Loop

            Do While SIG.ToUpper.Contains("  ")

                SIG = SIG.ToUpper.Replace("  ", " ")

            Loop

        Next

        Dim N() As String

        ' Applies the replacements in list order, so the number words become digits before the
        ' fraction, time-phrase and digit-pair entries are tested.
        For w As Integer = 0 To Change.Count - 1

            N = Split(Change(w), "|")

            Do While SIG.ToUpper.Contains(N(0).ToUpper)

                ' A space follows each replacement to keep it apart from the next word; doubled
                ' spaces are collapsed just below.
                SIG = SIG.ToUpper.Replace(N(0).ToUpper, N(1).ToUpper & " ")

            Loop

            Do While SIG.ToUpper.Contains("  ")

                SIG = SIG.ToUpper.Replace("  ", " ")

            Loop

        Next

        ' Drops a closing duration only when FOR sits within the last seven characters before
        ' DAYS. Example: 1 DAILY FOR 10 DAYS gives S = 1 DAILY FOR 10, J = 7 and S.Length - 7 = 7,
        ' so the text becomes 1 DAILY.
        If SIG.ToUpper.Trim.EndsWith("DAYS") And SIG.ToUpper.Contains(" FOR ") Then

            Dim S As String = SIG.ToUpper.Trim.Substring(0, SIG.Trim.Length - 4).Trim
            Dim J As Integer = S.IndexOf(" FOR ")

            If J >= S.Length - 7 Then SIG = S.Substring(0, J).Trim

        End If


        ' Applies the same cut as the opening loop, but only once, so it removes at most one more
        ' pair.
        If SIG.ToUpper.Trim.Contains("(") And SIG.ToUpper.Contains(")") Then

            Dim Begin As Integer = SIG.IndexOf("(")

            Dim LastUTC As Integer = SIG.IndexOf(")")

            If LastUTC > Begin

                If LastUTC = SIG.Length - 1 Then

                    SIG = SIG.Substring(0, Begin).Trim

                Else

                    SIG = SIG.Substring(0, Begin).Trim & SIG.Substring(LastUTC + 1)

                End If

            End If

        End If

        ' Trailing commas and periods are trimmed first and then quotes at either end. Example: "1
        ' DAILY." loses its closing quote, then the period, then the opening quote, which gives 1
        ' DAILY.
        SIG = SIG.Trim.TrimEnd(",").TrimEnd(".")

        SIG = SIG.Trim.TrimEnd(",").TrimEnd(".")
        SIG = SIG.Trim.TrimEnd(Chr(34)).TrimEnd(".") 
        SIG = SIG.Trim.TrimStart(Chr(34)).Trim

        No_Good.Clear()

        ' The replace passes have usually uppercased the text already; ToUpper also covers input
        ' where nothing matched.
        Return SIG.ToUpper

    End Function

#End Region

End Class
