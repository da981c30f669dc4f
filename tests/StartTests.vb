Imports System.Reflection
Imports HDLNet

Public Class StartTests

    <Fact>
    Public Sub StartShowsTheSplashThatRefusesWithoutAKey()
        RunUi(Sub()
                  Dim App As New Global.HDLNet.My.MyApplication()
                  ' OnCreateMainForm and the MainForm property are non-public, so reflection is
                  ' the only way to build the startup form and read it back without running the
                  ' whole application.
                  GetType(Global.HDLNet.My.MyApplication).GetMethod("OnCreateMainForm", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(App, Nothing)
                  Dim Splash As frmSplash = CType(GetType(Microsoft.VisualBasic.ApplicationServices.WindowsFormsApplicationBase).GetProperty("MainForm", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(App), frmSplash)
                  Splash.Show()
                  ' Pumps pending messages so the splash's load and show handlers run before its
                  ' state is checked.
                  Application.DoEvents()
                  Assert.Equal("Product Not Activated", Splash.Label1.Text)
                  Assert.True(Splash.ActiButt.Visible)
                  Assert.False(Splash.Timer1.Enabled)
                  ' With no key, the edition is expected to be left at "T".
                  Assert.Equal("T", Main.HDLEdition)
                  Splash.Close()
              End Sub)
    End Sub

    <Fact>
    Public Sub BrowserChoiceIsSavedInTheSettings()
        RunUi(Sub()
                  Dim Settings As Global.HDLNet.My.MySettings = Global.HDLNet.My.MySettings.Default
                  ' Save below writes to the user's config file, so the earlier browser is put
                  ' back afterwards, even when an assertion fails.
                  Dim Before As String = Settings.HDLBrowser
                  ' "Y" makes Form2 put the browser question on start; answering it is expected to
                  ' turn this to "N".
                  Settings.BrowChoice = "Y"
                  StartForm2(Sub(f) f.EdgeButton.Checked = True)
                  Try
                      Assert.Equal("EDGE", Settings.HDLBrowser)
                      Assert.Equal("N", Settings.BrowChoice)
                  Finally
                      Settings.HDLBrowser = Before
                      Settings.Save()
                  End Try
              End Sub)
    End Sub

    <Fact>
    Public Sub BrowserAnswerSavesEverySettingAsTheProgramReadsIt()
        RunUi(Sub()
                  Dim Settings As Global.HDLNet.My.MySettings = Global.HDLNet.My.MySettings.Default
                  ' a user who has no saved settings yet
                  For Each Saved As String In Directory.GetFiles(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "user.config", SearchOption.AllDirectories).Where(Function(p) p.Contains("HDLNet.Tests"))
                      File.Delete(Saved)
                  Next
                  Settings.Reload()
                  StartForm2(Sub(f) f.CheckBox1.Checked = False)
                  ' Reloading again reads what was written to disk, so the assertion checks the
                  ' persisted values rather than the in-memory ones.
                  Settings.Reload()
                  Assert.Equal(New String() {"Y", "Y", "N", "CH"}, New String() {Settings.BrowChoice, Settings.HideBrowWin, Settings.SkipBlank, Settings.HDLBrowser})
              End Sub)
    End Sub

    ''' <summary>Shows Form2 anew, as at a start with no file passed; the browser question, if it comes, is set by Answer and then answered OK.</summary>
    Private Sub StartForm2(Answer As Action(Of PrefBrowser))
        ' A Form2 left open by an earlier test is marked saved so that closing it asks nothing;
        ' Show then brings up the default instance again.
        If Application.OpenForms.OfType(Of Form2).Any() Then
            Form2.SavedChanges = True
            Form2.Close()
        End If
        Main.CommandPassed = False
        ' The answer is queued before Show because the browser question can appear while Form2 is
        ' showing, and the poll timer then answers it.
        WhenShown(Of PrefBrowser)(Sub(f)
                                      Answer(f)
                                      f.Button1.PerformClick()
                                  End Sub)
        Form2.Show()
    End Sub

    <Fact>
    Public Sub ClosingWithUnsavedChangesAsksFirst()
        RunUi(Sub()
                  FreshForm2()
                  Dim Other As New frmAbout()
                  Other.Show()
                  ' Both the grid and the description are edited so that Form2 has unsaved
                  ' changes.
                  Grid.Cell(6, 1).Text = "x"
                  Form2.DescTBox.Text = "changed"
                  ' Cancel must keep Form2 and the other open form up, and exactly one message box
                  ' must have been shown.
                  AnswerMsgBox(DialogResult.Cancel)
                  Form2.Close()
                  Assert.Equal("Do you want to save the changes?", Messages.Single())
                  Assert.True(Form2.Visible)
                  Assert.True(Other.Visible)

                  ' No closes without saving; the other form is then expected to be gone or hidden
                  ' as well.
                  AnswerMsgBox(DialogResult.No)
                  Form2.Close()
                  Assert.False(Application.OpenForms.OfType(Of Form2).Any())
                  Assert.True(Other.IsDisposed OrElse Not Other.Visible)
              End Sub)
    End Sub

    <Fact>
    Public Sub UnhandledErrorShowsItsMessageAndEnds()
        ' Runs this test assembly again under mono, where ChildProcess.Main builds the failing
        ' start; stdout is redirected so the message box text it prints can be read.
        Dim Child As New ProcessStartInfo("mono", """" & GetType(StartTests).Assembly.Location & """ unhandled-error") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using Run As Process = Process.Start(Child)
            ' The output is read to its end before waiting, so a full pipe cannot stall the child;
            ' the run must then end with exit code 0.
            Dim Said As String = Run.StandardOutput.ReadToEnd()
            Assert.True(Run.WaitForExit(60000))
            Assert.Equal(0, Run.ExitCode)
            Assert.Contains("We are Sorry, HTML Data Loader has encountered an error", Said)
            Assert.Contains("failed while loading", Said)
            Assert.Contains("Application will now terminate", Said)
        End Using
    End Sub

End Class

''' <summary>
''' The process that UnhandledErrorShowsItsMessageAndEnds starts: the program's application
''' framework with a main form that fails while it loads. Its message box is printed and answered.
''' </summary>
Friend Class ChildProcess
    Shared Sub Main(Args As String())
        If Args.Length = 0 OrElse Args(0) <> "unhandled-error" Then Return
        Dim Answer As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler Answer.Tick, Sub()
                                    ' The list is copied first because setting DialogResult closes
                                    ' the box, which changes OpenForms during the loop.
                                    For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                        If f.GetType().Name = "MessageBoxForm" Then
                                            Console.WriteLine(MessageText(f))
                                            f.DialogResult = DialogResult.OK
                                        End If
                                    Next
                                End Sub
        Answer.Start()
        ' Run blocks until the application ends; the exception thrown by FailingForm's load
        ' reaches the program's handler for unhandled errors.
        Call New FailingStart().Run(Args)
    End Sub
End Class

Friend Class FailingStart
    Inherits Global.HDLNet.My.MyApplication

    Protected Overrides Sub OnCreateMainForm()
        ' The program's main form is swapped for one that throws as it loads.
        MainForm = New FailingForm()
    End Sub
End Class

Friend Class FailingForm
    Inherits Form

    Protected Overrides Sub OnLoad(e As EventArgs)
        Throw New InvalidOperationException("failed while loading")
    End Sub
End Class
