Imports System.IO
Imports Microsoft.Win32

''' <summary>
''' State shared by the forms, and the routines they call without a qualifier.
''' </summary>
Module Main

    Public Structure ItemInfo
        Dim ItemName As String
        Dim ID As Integer
    End Structure

    Public Structure ChoiceInfo
        Dim Name As String
        Dim Text As String
        Dim Value As String
    End Structure

    Public Structure FormInfo
        Dim FormID As Integer
    End Structure

    Public Structure POINT_TYPE
        Dim x As Integer
        Dim y As Integer
    End Structure

    Public Const AppTitle As String = "HTML Forms Data Loader"
    Public Debugging As Boolean = False
    ' The driver executables sit in the program's own folder.
    Public DrvFolder As String = My.Application.Info.DirectoryPath
    Public TempPath As String = Path.GetTempPath().TrimEnd(Path.DirectorySeparatorChar)
    ' CommandArg(1) is the file named on the command line.
    Public CommandArg() As String = Environment.GetCommandLineArgs()
    Public CommandPassed As Boolean = Environment.GetCommandLineArgs().Length > 1

    Public TextQ As String
    Public FrmURL As String = ""
    Public G_Wb_IE As String = "IE"
    Public PopupOpt As Integer

    Public StartRow, EndRow, LastN As Integer
    Public SpeedTime As Integer = 100
    Public RetryTime As Integer
    Public TryOption As String
    Public NavEachRow, SkipSuccessRows, WaitFlag, ProcessLineItems As Boolean
    Public WaitSubmit As String
    Public StepMode, StepFlag As Boolean
    Public StepModeAns As String
    Public CancelLoading, FinishLoading, EndTimer As Boolean
    Public DemoMode As Boolean
    Public DemoID As Integer
    Public CopyPasteKey As String
    Public ImgLinkTry As Integer
    Public GotFirstTime As Boolean
    Public GotIndex As Integer
    Public IsIFrame, IsIFrame2 As Boolean
    Public InsertMissingFields As Boolean
    Public BrowserStartedSuccessfully As Boolean

    ' Only frmSplash's licence check sets another edition.
    Public HDLEdition As String = "T"
    Public HDLLimitRows As Integer = 25
    Public HDLLimitMsg As String = "This trial edition loads not more than " & HDLLimitRows & " rows. To remove this restriction please purchase it"

    Public RowSuccColor As Color = Color.FromArgb(144, 238, 144)
    Public RowErrColor As Color = Color.FromArgb(255, 192, 192)
    Public ColErrColor As Color = Color.FromArgb(255, 96, 96)

    Public MyX, MyY As Integer
    Public MouseLRButton As String

    Public IArr() As ItemInfo
    Public ChoArray() As ChoiceInfo
    Public FrmArray() As FormInfo

    ''' <summary>
    ''' Lays out Form2's grid as a new document: six fixed rows (tag, type, id, name, heading,
    ''' XPath), labelled in column 0. Rows 0, 2, 3 and 5 stay hidden unless Debugging.
    ''' </summary>
    Public Sub InitGrid()
        Dim Labels() As String = {"TAGNAME", "Type", "ID", "Name", "Heading", "XPath"}
        Form2.Grid1.FixedRows = 6
        For r As Integer = 0 To 5
            Form2.Grid1.Cell(r, 0).Text = Labels(r)
        Next
        For Each r As Integer In {0, 2, 3, 5}
            Form2.Grid1.Row(r).Height = If(Debugging, 20, 0)
        Next
    End Sub

    ''' <summary>
    ''' The extension without its dot: "a\b.hdl2" gives "hdl2", a name without one gives "".
    ''' </summary>
    Public Function GetExt(ByVal FileName As String) As String
        Dim Dot As Integer = InStrRev(FileName, ".")
        If Dot = 0 OrElse InStr(Dot, FileName, "\") > 0 OrElse InStr(Dot, FileName, "/") > 0 Then Return ""
        Return Mid(FileName, Dot + 1)
    End Function

    Public Sub ShowHDLHelp()
        ShellExecute(0, "open", Path.Combine(My.Application.Info.DirectoryPath, "HDLHelp.htm"), "", "", SW_SHOWNORMAL)
    End Sub

    ''' <summary>
    ''' Opens a document or address as the shell does. A failure returns 31 (no program for it),
    ''' as the Windows call returns 32 or less, and never throws.
    ''' </summary>
    Public Function ShellExecute(ByVal hWnd As Integer, ByVal Operation As String, ByVal File As String, ByVal Parameters As String, ByVal Directory As String, ByVal ShowCmd As Integer) As Integer
        Try
            Dim Info As ProcessStartInfo
            If Environment.OSVersion.Platform = PlatformID.Unix Then
                ' Linux desktops open documents and addresses with xdg-open.
                Info = New ProcessStartInfo("xdg-open", """" & File & """")
            Else
                Info = New ProcessStartInfo(File, Parameters)
                Info.UseShellExecute = True
                Info.Verb = Operation
            End If
            Info.WorkingDirectory = Directory
            Process.Start(Info)
            Return 42
        Catch ex As Exception
            Return 31
        End Try
    End Function

    ''' <summary>
    ''' Ends the driver process of that browser after a failed start.
    ''' </summary>
    Public Sub KillConsoleWindow(ByVal Browser As String)
        Dim DriverName As String
        Select Case UCase(Browser)
            Case "CHROME"
                DriverName = "chromedriver"
            Case "EDGE"
                DriverName = "msedgedriver"
            Case Else
                DriverName = "geckodriver"
        End Select
        For Each p As Process In Process.GetProcessesByName(DriverName)
            Try
                p.Kill()
            Catch ex As Exception
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Presses Key with the named modifiers held, in the window that has the focus.
    ''' </summary>
    Public Sub SendSystem_keys(ByVal Key As String, ByVal WindowTitle As String, ByVal AltKey As Boolean, ByVal CtrlKey As Boolean, ByVal ShiftKey As Boolean)
        SendKeys.SendWait(If(AltKey, "%", "") & If(CtrlKey, "^", "") & If(ShiftKey, "+", "") & Key)
    End Sub

    ''' <summary>
    ''' The pointer's position on the screen. Returns non-zero, as the Windows call does.
    ''' </summary>
    Public Function GetCursorPos(ByRef lpPoint As POINT_TYPE) As Integer
        lpPoint.x = Cursor.Position.X
        lpPoint.y = Cursor.Position.Y
        Return 1
    End Function

End Module

''' <summary>
''' Key presses. Releasing Print Screen (&amp;H2C) puts a picture of the screen on the clipboard.
''' </summary>
Module KeyboardEvent
    Public Sub keybd_event(ByVal bVk As Byte, ByVal bScan As Byte, ByVal dwFlags As Integer, ByVal dwExtraInfo As Integer)
        If bVk = &H2C And (dwFlags And &H2) <> 0 Then
            Dim Area As Rectangle = SystemInformation.VirtualScreen
            Dim Shot As New Bitmap(Area.Width, Area.Height)
            Using g As Graphics = Graphics.FromImage(Shot)
                g.CopyFromScreen(Area.Location, Point.Empty, Area.Size)
            End Using
            Clipboard.SetImage(Shot)
        End If
    End Sub
End Module

Module ReadRegistryModule
    ''' <summary>
    ''' Reads a value under a root key given by its handle (&amp;H80000002 is HKEY_LOCAL_MACHINE).
    ''' A DWORD comes back as three digits, so 1 reads "001"; a missing value reads "".
    ''' </summary>
    Public Function ReadRegistry(ByVal Group As Integer, ByVal Section As String, ByVal Key As String) As String
        Dim Root As RegistryKey
        Select Case Group
            Case &H80000000
                Root = Registry.ClassesRoot
            Case &H80000001
                Root = Registry.CurrentUser
            Case &H80000003
                Root = Registry.Users
            Case &H80000005
                Root = Registry.CurrentConfig
            Case Else
                Root = Registry.LocalMachine
        End Select
        Try
            Using Sub_Key As RegistryKey = Root.OpenSubKey(Section.TrimEnd("\"c), False)
                If Sub_Key Is Nothing Then Return ""
                Dim Value As Object = Sub_Key.GetValue(Key)
                If Value Is Nothing Then Return ""
                If Sub_Key.GetValueKind(Key) = RegistryValueKind.DWord Then Return Format(CInt(Value), "000")
                Return CStr(Value)
            End Using
        Catch ex As Exception
            Return ""
        End Try
    End Function
End Module
