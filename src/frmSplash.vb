' Decides on load whether the product is activated by reading a serial from the registry and
' mapping one of its characters to an edition. A recognised serial sets HDLEdition and starts
' Timer1, whose tick closes the splash and shows Form2. A missing or unrecognised serial shows the
' activate and exit buttons instead. The activate button checks several framework install flags
' through ReadRegistryModule before launching an executable from the application folder with the
' argument FDL.
Option Strict On
Option Explicit On
Imports Microsoft.Win32

Public Class frmSplash
    Public Sub New()
        InitializeComponent()
    End Sub
    Private Sub ActiButt_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles ActiButt.Click
        ' Any error below jumps to ErrorHandler, which shows the error text and adds a framework
        ' hint when the text mentions a failure to initialise.
        On Error GoTo ErrorHandler

        Dim KeyStr As String
        Dim KeyStr1 As String
        Dim KeyStr2 As String
        Dim KeyStr3 As String

        KeyStr = ReadRegistryModule.ReadRegistry(&H80000002, "SOFTWARE\Microsoft\NET Framework Setup\NDP\v2.0.50727\", "Install")
        KeyStr1 = ReadRegistryModule.ReadRegistry(&H80000002, "SOFTWARE\Microsoft\NET Framework Setup\NDP\v3.0\", "Install")
        KeyStr2 = ReadRegistryModule.ReadRegistry(&H80000002, "SOFTWARE\Microsoft\NET Framework Setup\NDP\v3.5\", "Install")
        KeyStr3 = ReadRegistryModule.ReadRegistry(&H80000002, "SOFTWARE\Microsoft\NET Framework Setup\NDP\v4\Client\", "Install")

        ' One flag equal to the string 001 is enough; otherwise the message is shown and the form
        ' stays open.
        If KeyStr = "001" Or KeyStr1 = "001" Or KeyStr2 = "001" Or KeyStr3 = "001" Then
            ShellExecute(Me.Handle.ToInt32, "open", My.Application.Info.DirectoryPath & "\dlact.exe", "FDL", My.Application.Info.DirectoryPath, 1)
        Else
            MsgBox("This Program requires .NET Framework 2.0. Please download and install .NET Framework and then retry", vbCritical, ".NET Required")
            Exit Sub
        End If
        ' The splash closes only after a launch, never after the missing-framework message.
        Close()
        Exit Sub
ErrorHandler:
        If InStr(LCase(Err.Description), "the application failed to initialize properly") > 0 Then
            MsgBox(Err.Description & vbCrLf & vbCrLf & "This application requires .NET Framework 2.0. Please install .NET and then continue")
        Else
            MsgBox(Err.Description)
        End If
    End Sub

    Private Sub ExitButt_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles ExitButt.Click
        Close()
    End Sub

    Private Sub frmSplash_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim sno As String
        Label8.Text = Label8.Text + " Ver. " + CStr(My.Application.Info.Version.Major) + "." + CStr(My.Application.Info.Version.Minor)

        sno = ""

        ' An empty result means either a missing key or value or a failed read, and all of these
        ' are treated as not activated.
        sno = GetHKLMKey("FDL", "SKey")

        If Len(sno) = 0 Then
            ActiButt.Visible = True
            ExitButt.Visible = True
            Label1.Text = "Product Not Activated"
            Label1.ForeColor = Color.Red
            Label1.Left = 10
            Label2.Visible = True
            Timer1.Enabled = False
            Exit Sub
        End If
        Dim Str As String
        Str = GetDLEditionFromSno(sno)

        ' P and E keep the timer's designer interval. S waits 3000 ms so Label2's message can be
        ' read. The T returned for an unknown character falls to the Else branch.
        If Str = "P" Or Str = "E" Then
            HDLEdition = "S"
            Timer1.Enabled = True
        ElseIf Str = "S" Then
            HDLEdition = "T"
            Timer1.Interval = 3000
            Timer1.Enabled = True
            Label2.Text = "Not available in Standard Editon." + vbCrLf + "This tool is available only in Professional Edition" + vbCrLf + "Switching to Trial Edition"
            Label2.Visible = True
        Else
            ActiButt.Visible = True
            ExitButt.Visible = True
            Label1.Text = "Product Not Activated"
            Label1.ForeColor = Color.Red
            Label1.Left = 10
            Label2.Visible = True
            Timer1.Enabled = False
            Exit Sub
        End If

    End Sub

    Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
        Me.Close()
        My.Forms.Form2.Show()
    End Sub

    Public Function GetDLEditionFromSno(ByVal sKey As String) As String
        Dim Str1 As String
        Dim OutStr As String

        ' The inner Mid yields characters 13 to 17 and the outer takes the second of those, so
        ' this is character 14. For example, a 14th character of Q yields P. A key shorter than 14
        ' characters gives an empty string and maps to T.
        Str1 = Mid(Mid(sKey, 13, 5), 2, 1)
        OutStr = ""

        If Str1 = "F" Then
            OutStr = "E"
        ElseIf Str1 = "Q" Then
            OutStr = "P"
        ElseIf Str1 = "T" Then
            OutStr = "S"
        Else
            OutStr = "T"
        End If

        GetDLEditionFromSno = OutStr
    End Function
    Function GetHKLMKey(ByVal AppName As String, ByVal ValueName As String) As String
        GetHKLMKey = ""
        Try
            ' The key is opened read-only, and a missing key returns Nothing.
            Using key As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\LanroVex\" + AppName, False)

                If Not (key Is Nothing) Then
                    GetHKLMKey = CStr(key.GetValue(ValueName))
                Else
                    GetHKLMKey = ""
                End If
            End Using
        Catch ex As Exception
        End Try
    End Function

End Class
