Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading

''' <summary>
''' What the tests share: one UI thread that runs every test body (the program's forms live on
''' it), the program's own default form instances, and answers to the dialogs the program opens.
''' </summary>
Module TestSupport

    Private UiThread As Thread
    Private Marshal As Form
    Private WithEvents Poll As System.Windows.Forms.Timer
    Private ReadOnly Pending As New List(Of KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form)))

    ''' <summary>Texts of the message boxes shown since the last Reset.</summary>
    Public ReadOnly Messages As New List(Of String)

    ''' <summary>The file that lists what the program handed to xdg-open, one line each.</summary>
    Public ReadOnly OpenedList As String = TempFile("opened.txt")

    ''' <summary>
    ''' Puts an xdg-open first on the PATH that only notes what it was asked to open, so the
    ''' program's links and help are seen without a desktop opening them.
    ''' </summary>
    Private Sub NoteWhatIsOpened()
        Dim Folder As String = Path.GetDirectoryName(OpenedList)
        File.WriteAllText(Path.Combine(Folder, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" >> '" & OpenedList & "'" & vbLf)
        Process.Start("chmod", "+x " & Path.Combine(Folder, "xdg-open")).WaitForExit()
        Environment.SetEnvironmentVariable("PATH", Folder & ":" & Environment.GetEnvironmentVariable("PATH"))
        File.Delete(OpenedList)
    End Sub

    ''' <summary>What the program has opened through the shell so far.</summary>
    Public Function Opened() As String
        Dim Until As Date = Now.AddSeconds(5)
        While Not File.Exists(OpenedList) AndAlso Now < Until
            Thread.Sleep(50)
        End While
        Thread.Sleep(100)
        Return If(File.Exists(OpenedList), File.ReadAllText(OpenedList), "")
    End Function

    Public ReadOnly Property Form2 As Global.HDLNet.Form2
        Get
            Return Global.HDLNet.My.MyProject.Forms.Form2
        End Get
    End Property

    Public ReadOnly Property Grid As FlexCell.Grid
        Get
            Return Form2.Grid1
        End Get
    End Property

    ''' <summary>Runs Body on the UI thread, with no answers pending and no messages noted, and rethrows what it throws; gives up after TimeoutSec.</summary>
    Public Sub RunUi(Body As Action, Optional TimeoutSec As Integer = 120)
        If UiThread Is Nothing Then
            NoteWhatIsOpened()
            Dim Ready As New ManualResetEvent(False)
            UiThread = New Thread(Sub()
                                      Marshal = New Form()
                                      Dim Made As IntPtr = Marshal.Handle
                                      Poll = New System.Windows.Forms.Timer With {.Interval = 100}
                                      Poll.Start()
                                      Ready.Set()
                                      Application.Run()
                                  End Sub)
            UiThread.SetApartmentState(ApartmentState.STA)
            UiThread.IsBackground = True
            UiThread.Start()
            Ready.WaitOne()
            AddHandler AppDomain.CurrentDomain.DomainUnload, AddressOf EndUi
        End If
        Dim Failure As ExceptionDispatchInfo = Nothing
        Dim Call_ As IAsyncResult = Marshal.BeginInvoke(Sub()
                                                           Pending.Clear()
                                                           Messages.Clear()
                                                           Try
                                                               Body()
                                                           Catch ex As Exception
                                                               Failure = ExceptionDispatchInfo.Capture(ex)
                                                           End Try
                                                       End Sub)
        If Not Call_.AsyncWaitHandle.WaitOne(TimeoutSec * 1000) Then
            Throw New TimeoutException("The program did not return within " & TimeoutSec & " s; open: " & String.Join(", ", OpenFormTexts()))
        End If
        If Failure IsNot Nothing Then Failure.Throw()
    End Sub

    ''' <summary>
    ''' Ends the UI thread's message loop before the test domain is unloaded, so that the unload's
    ''' abort never reaches that thread and the program's handler for unhandled errors.
    ''' </summary>
    Private Sub EndUi(sender As Object, e As EventArgs)
        Marshal.BeginInvoke(New MethodInvoker(AddressOf Application.ExitThread))
        UiThread.Join(30000)
    End Sub

    Private Function OpenFormTexts() As String()
        Return Application.OpenForms.Cast(Of Form).Select(Function(f) f.GetType().Name & " '" & f.Text & "'").ToArray()
    End Function

    ''' <summary>When a form that Match accepts is shown, Act runs on it once (in its modal loop too); answers are taken in the order given.</summary>
    Public Sub WhenShown(Match As Func(Of Form, Boolean), Act As Action(Of Form))
        Pending.Add(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(Match, Act))
    End Sub

    Public Sub WhenShown(Of T As Form)(Act As Action(Of T))
        WhenShown(Function(f) TypeOf f Is T, Sub(f) Act(CType(f, T)))
    End Sub

    ''' <summary>Answers the next message box with Answer.</summary>
    Public Sub AnswerMsgBox(Answer As DialogResult)
        WhenShown(AddressOf IsMessageBox, Sub(f)
                                               Messages.Add(MessageText(f))
                                               f.DialogResult = Answer
                                           End Sub)
    End Sub

    ''' <summary>Types FilePath into the next open or save dialog and presses its OK button.</summary>
    Public Sub AnswerFileDialog(FilePath As String)
        WhenShown(Function(f) f.GetType().Name = "DialogForm", Sub(f)
                                                                    Dim NameBox As ComboBox = f.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                                                                    NameBox.Text = FilePath
                                                                    f.Controls.OfType(Of Button).First(Function(b) b.Text = "Save" OrElse b.Text = "Open").PerformClick()
                                                                End Sub)
    End Sub

    Private Function IsMessageBox(f As Form) As Boolean
        Return f.GetType().Name = "MessageBoxForm"
    End Function

    Public Function MessageText(f As Form) As String
        Return CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f))
    End Function

    Private Sub Poll_Tick(sender As Object, e As EventArgs) Handles Poll.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
            If Not f.Visible Then Continue For
            If Pending.Count > 0 AndAlso Pending(0).Key(f) Then
                Dim Answer = Pending(0)
                Pending.RemoveAt(0)
                If IsMessageBox(f) Then
                    Answer.Value.Invoke(f)
                Else
                    ' Run after this tick, so a dialog that the answer opens is answered too.
                    f.BeginInvoke(Answer.Value, f)
                End If
                Exit For
            ElseIf IsMessageBox(f) Then
                ' A message box nobody expected is noted and closed, so a test fails instead of hanging.
                Messages.Add("(unexpected) " & MessageText(f))
                f.DialogResult = DialogResult.Cancel
            End If
        Next
    End Sub

    ''' <summary>Pumps messages until Done gives True or TimeoutMs pass; returns Done().</summary>
    Public Function WaitFor(Done As Func(Of Boolean), Optional TimeoutMs As Integer = 10000) As Boolean
        Dim Until As Date = Now.AddMilliseconds(TimeoutMs)
        While Not Done() AndAlso Now < Until
            Application.DoEvents()
            Thread.Sleep(20)
        End While
        Return Done()
    End Function

    ''' <summary>
    ''' Shows Form2 as the program does after its start, with a new blank document laid out by
    ''' InitGrid, no file, no URL, nothing unsaved, and no dialogs pending.
    ''' </summary>
    Public Sub FreshForm2()
        Pending.Clear()
        Messages.Clear()
        Global.HDLNet.Main.CommandPassed = False
        If Global.HDLNet.My.MySettings.Default.BrowChoice <> "N" Then Global.HDLNet.My.MySettings.Default.BrowChoice = "N"
        ' the browser this machine has, whatever an earlier run left in the user's settings
        If Global.HDLNet.My.MySettings.Default.HDLBrowser <> "CH" Then Global.HDLNet.My.MySettings.Default.HDLBrowser = "CH"
        Form2.Show()
        Grid.NewFile()
        Global.HDLNet.Main.InitGrid()
        Form2.FileName = ""
        Form2.SavedChanges = True
        Global.HDLNet.Main.FrmURL = ""
        Application.DoEvents()
    End Sub

    ''' <summary>Selects the cells from (Row1, Col1) to (Row2, Col2) as a user drags over them; (Row1, Col1) becomes the active cell.</summary>
    Public Sub SelectCells(Row1 As Integer, Col1 As Integer, Optional Row2 As Integer = -1, Optional Col2 As Integer = -1)
        Dim View As DataGridView = CType(Grid.Controls(0), DataGridView)
        If Row2 < 0 Then Row2 = Row1
        If Col2 < 0 Then Col2 = Col1
        View.CurrentCell = View(Col1, Row1)
        View.ClearSelection()
        For r As Integer = Row1 To Row2
            For c As Integer = Col1 To Col2
                View(c, r).Selected = True
            Next
        Next
    End Sub

    ''' <summary>Writes a document column as the capture lays it out: rows 0..5 and the given data rows from row 6.</summary>
    Public Sub PutColumn(Col As Integer, Tag As String, Type As String, Id As String, Values As String())
        If Grid.Cols <= Col Then Grid.Cols = Col + 1
        Grid.Cell(0, Col).Text = Tag
        Grid.Cell(1, Col).Text = Type
        Grid.Cell(2, Col).Text = Id
        Grid.Cell(3, Col).Text = Id
        Grid.Cell(4, Col).Text = Id
        Grid.Cell(5, Col).Text = ""
        For i As Integer = 0 To Values.Length - 1
            Grid.Cell(6 + i, Col).Text = Values(i)
        Next
    End Sub

    ''' <summary>Every cell of Form2's grid with its text and colours, and the grid's shape.</summary>
    Public Function Snapshot() As List(Of String)
        Dim Cells As New List(Of String) From {Grid.Rows & "x" & Grid.Cols}
        For r As Integer = 0 To Grid.Rows - 1
            For c As Integer = 0 To Grid.Cols - 1
                Cells.Add(r & "," & c & ":" & Grid.Cell(r, c).Text & "|" & Grid.Cell(r, c).BackColor.ToArgb() & "|" & Grid.Cell(r, c).ForeColor.ToArgb())
            Next
        Next
        Return Cells
    End Function

    Public Function TempFile(Name As String) As String
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "hdltests-" & Environment.UserName)
        Directory.CreateDirectory(Folder)
        Return Path.Combine(Folder, Name)
    End Function

End Module
