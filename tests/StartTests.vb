Imports System.Reflection
Imports HDLNet

Public Class StartTests

    <Fact>
    Public Sub StartShowsTheSplashThatRefusesWithoutAKey()
        RunUi(Sub()
                  Dim App As New Global.HDLNet.My.MyApplication()
                  GetType(Global.HDLNet.My.MyApplication).GetMethod("OnCreateMainForm", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(App, Nothing)
                  Dim Splash As frmSplash = CType(GetType(Microsoft.VisualBasic.ApplicationServices.WindowsFormsApplicationBase).GetProperty("MainForm", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(App), frmSplash)
                  Splash.Show()
                  Application.DoEvents()
                  Assert.Equal("Product Not Activated", Splash.Label1.Text)
                  Assert.True(Splash.ActiButt.Visible)
                  Assert.False(Splash.Timer1.Enabled)
                  Assert.Equal("T", Main.HDLEdition)
                  Splash.Close()
              End Sub)
    End Sub

    <Fact>
    Public Sub BrowserChoiceIsSavedInTheSettings()
        RunUi(Sub()
                  Dim Settings As Global.HDLNet.My.MySettings = Global.HDLNet.My.MySettings.Default
                  Dim Before As String = Settings.HDLBrowser
                  If Application.OpenForms.OfType(Of Form2).Any() Then
                      Form2.SavedChanges = True
                      Form2.Close()
                  End If
                  Settings.BrowChoice = "Y"
                  Main.CommandPassed = False
                  WhenShown(Of PrefBrowser)(Sub(f)
                                                f.EdgeButton.Checked = True
                                                f.Button1.PerformClick()
                                            End Sub)
                  Form2.Show()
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
    Public Sub ClosingWithUnsavedChangesAsksFirst()
        RunUi(Sub()
                  FreshForm2()
                  Dim Other As New frmAbout()
                  Other.Show()
                  Grid.Cell(6, 1).Text = "x"
                  Form2.DescTBox.Text = "changed"
                  AnswerMsgBox(DialogResult.Cancel)
                  Form2.Close()
                  Assert.Equal("Do you want to save the changes?", Messages.Single())
                  Assert.True(Form2.Visible)
                  Assert.True(Other.Visible)

                  AnswerMsgBox(DialogResult.No)
                  Form2.Close()
                  Assert.False(Application.OpenForms.OfType(Of Form2).Any())
                  Assert.True(Other.IsDisposed OrElse Not Other.Visible)
              End Sub)
    End Sub

End Class
