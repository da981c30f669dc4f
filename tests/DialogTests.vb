Imports System.Reflection
Imports HDLNet

''' <summary>
''' The dialogs Form2 opens: mouse coordinates, settings, help, about, links, driver updates.
''' </summary>
Public Class DialogTests

    ''' <summary>
    ''' Inserting a mouse-click column with Yes to the coordinate question opens the MouseCoord
    ''' window. A right button release over its picture should then write "*MR(123,45)" into the
    ''' active cell (6,2) and "MouseClick" into row 1 of that column. Only one message is expected,
    ''' and Form2 must still be visible afterwards.
    ''' </summary>
    <Fact>
    Public Sub MouseClickColumnTakesTheClickedScreenPoint()
        RunUi(Sub()
                  FreshForm2()
                  ' Row 6 is the first row below the six fixed header rows, so the new column's
                  ' value lands in the first data row.
                  SelectCells(6, 2)
                  ' Yes here asks for screen coordinates. The insert table in EditTests answers No
                  ' to the same question and expects an empty row 6 instead.
                  AnswerMsgBox(DialogResult.Yes)
                  WhenShown(Of MouseCoord)(Sub(f)
                                               ' The cursor is moved before the event because the
                                               ' expected text carries the screen position
                                               ' (123,45), not the event's own (5,5).
                                               Cursor.Position = New Point(123, 45)
                                               ' OnMouseUp is protected, so reflection is used to
                                               ' raise a right button release on Picture1 as if the
                                               ' user had clicked there.
                                               GetType(Control).GetMethod("OnMouseUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.Picture1, {New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0)})
                                           End Sub)
                  ' The handler is called directly with the menu item as sender. The MouseCoord
                  ' callback above is registered first so that it is in place when the window
                  ' appears.
                  Form2.mMouseClick_Click(Form2.mMouseClick, EventArgs.Empty)
                  ' Only the coordinate question may appear; if more messages come, the joined
                  ' list shows in the failure text.
                  Assert.True(Messages.Count = 1, String.Join(" | ", Messages))
                  Assert.Equal("MouseClick", Grid.Cell(1, 2).Text)
                  Assert.Equal("*MR(123,45)", Grid.Cell(6, 2).Text)
                  ' Form2 must be shown again once the coordinate window has done its work.
                  Assert.True(Form2.Visible)
              End Sub)
    End Sub

    ''' <summary>
    ''' OK stores the check boxes as "Y" or "N" strings, and Cancel stores nothing. The starting
    ''' values are set opposite to what the dialog will choose, so any change is visible.
    ''' </summary>
    <Fact>
    Public Sub SettingsAreSavedOnOkAndLeftOnCancel()
        RunUi(Sub()
                  FreshForm2()
                  ' The default settings object is shared, so whatever is written here persists
                  ' past this test; hence the reset and Save at the end.
                  Dim Settings As Global.HDLNet.My.MySettings = Global.HDLNet.My.MySettings.Default
                  Settings.SkipBlank = "N"
                  Settings.HideBrowWin = "Y"
                  WhenShown(Of OptionsFrm)(Sub(f)
                                               f.SkipBlankChk.Checked = True
                                               f.HideBrowChk.Checked = False
                                               f.OKBtn.PerformClick()
                                           End Sub)
                  Form2.SetBtn.PerformClick()
                  ' A checked SkipBlank box is stored as "Y", and an unchecked HideBrow box is
                  ' stored as "N".
                  Assert.Equal("Y", Settings.SkipBlank)
                  Assert.Equal("N", Settings.HideBrowWin)

                  ' The second opening unchecks SkipBlank but cancels, so the stored value must
                  ' remain "Y".
                  WhenShown(Of OptionsFrm)(Sub(f)
                                               f.SkipBlankChk.Checked = False
                                               f.CancelBtn.PerformClick()
                                           End Sub)
                  Form2.SetBtn.PerformClick()
                  Assert.Equal("Y", Settings.SkipBlank)
                  ' Puts back the starting values and saves them, so later runs begin from the
                  ' same settings.
                  Settings.SkipBlank = "N"
                  Settings.HideBrowWin = "Y"
                  Settings.Save()
              End Sub)
    End Sub

    ''' <summary>
    ''' Help should open a page named HDLHelp.htm that exists on disk; the opened target is read
    ''' back as text.
    ''' </summary>
    <Fact>
    Public Sub HelpOpensThePageBesideTheProgram()
        RunUi(Sub()
                  FreshForm2()
                  ' The list of opened targets is removed first, so only what this click opens is
                  ' read back.
                  File.Delete(OpenedList)
                  Form2.HlpBtn.PerformClick()
                  Dim Page As String = Opened().Trim()
                  Assert.EndsWith("HDLHelp.htm", Page)
                  Assert.True(File.Exists(Page))
              End Sub)
    End Sub

    ''' <summary>
    ''' By default the trial About window is expected, and its label mentions the 25-row limit. With
    ''' HDLEdition set to "S", the full About window shows the product name and version instead.
    ''' </summary>
    <Fact>
    Public Sub AboutShowsTheEditionItRunsIn()
        RunUi(Sub()
                  FreshForm2()
                  Dim Told As String = ""
                  WhenShown(Of frmAboutTrial)(Sub(f)
                                                  Told = f.Label1.Text
                                                  f.CloseBtn.PerformClick()
                                              End Sub)
                  Form2.mAbout_Click(Form2.mAbout, EventArgs.Empty)
                  Assert.Contains("not more than 25 rows", Told)

                  ' Switches to edition "S"; the Finally restores "T" so that tests run later see
                  ' the trial edition again, even if the assertion fails.
                  Main.HDLEdition = "S"
                  Try
                      WhenShown(Of frmAbout)(Sub(f)
                                                 Told = f.Label8.Text
                                                 f.CloseBtn.PerformClick()
                                             End Sub)
                      Form2.mAbout_Click(Form2.mAbout, EventArgs.Empty)
                      Assert.Equal("HTML Forms Data Loader Ver. 1.0", Told)
                  Finally
                      Main.HDLEdition = "T"
                  End Try
              End Sub)
    End Sub

    ''' <summary>
    ''' Visit Website must open the vendor address. Other Products is run with a PATH that can find
    ''' nothing, and it must return without an exception.
    ''' </summary>
    <Fact>
    Public Sub LinksOpenTheirAddressAndSurviveNoBrowser()
        RunUi(Sub()
                  FreshForm2()
                  File.Delete(OpenedList)
                  Form2.mVisitWebsite_Click(Form2.mVisitWebsite, EventArgs.Empty)
                  Assert.Equal("https://www.vendor-site.example", Opened().Trim())

                  ' PATH is saved and then pointed at a folder that does not exist, so no browser
                  ' program can be found; the Finally puts it back.
                  Dim Path_ As String = Environment.GetEnvironmentVariable("PATH")
                  Environment.SetEnvironmentVariable("PATH", "/nonexistent")
                  Try
                      Form2.mOtherProducts_Click(Form2.mOtherProducts, EventArgs.Empty)
                      ' A ShellExecute result of 32 or less means failure. This shows that opening
                      ' the products link really fails under this PATH, so the click above went
                      ' through its failure path.
                      Assert.True(Main.ShellExecute(0, "open", "https://www.products.example/our_products.htm", "", "", SW_SHOWNORMAL) <= 32)
                  Finally
                      Environment.SetEnvironmentVariable("PATH", Path_)
                  End Try
              End Sub)
    End Sub

    ''' <summary>
    ''' The manual update window reports that the Chrome, Edge and Firefox versions could not be
    ''' verified. Its Button1 leaves the Chrome label unchanged. A Chrome update window opened
    ''' directly then shows its Button1 enabled.
    ''' </summary>
    <Fact>
    Public Sub UpdateDriversShowsVersionsAndItsErrorPaths()
        RunUi(Sub()
                  FreshForm2()
                  Dim Shown As New List(Of String)
                  WhenShown(Of UpdDrvManually)(Sub(f)
                                                   Shown.Add(f.Label2.Text)
                                                   Shown.Add(f.Label3.Text)
                                                   Shown.Add(f.Label5.Text)
                                                   ' The OK answer is queued before Button1 because
                                                   ' Button1 raises the first of the two chrome-version
                                                   ' messages counted at the end.
                                                   AnswerMsgBox(DialogResult.OK)
                                                   f.Button1.PerformClick()
                                                   Shown.Add(f.Label2.Text)
                                                   f.Button4.PerformClick()
                                               End Sub)
                  Form2.mUpdateDrivers.PerformClick()
                  ' The Chrome driver update that a driver mismatch opens says why it stops, and its button then closes it.
                  AnswerMsgBox(DialogResult.OK)
                  ' Close from within the shown callback ends the modal ShowDialog below.
                  WhenShown(Of UpdChromeFrm)(Sub(c)
                                                 Shown.Add(CStr(c.Button1.Enabled))
                                                 c.Close()
                                             End Sub)
                  ' The form is reached through the My.Forms default instance and shown modally.
                  ' Its message is the second one answered OK above.
                  Global.HDLNet.My.MyProject.Forms.UpdChromeFrm.ShowDialog()
                  Assert.Equal({"Unable to verify the current Chrome Browser version.",
                                "Unable to verify the current MS Edge browser version",
                                "Unable to verify the current FireFox browser version",
                                "Unable to verify the current Chrome Browser version.", "True"}, Shown)
                  ' Two messages in all: one from Button1 in the manual window and one from the
                  ' Chrome update window.
                  Assert.Equal(2, Messages.Count)
                  Assert.True(Messages.All(Function(m) m.StartsWith("Unable to get the current version of chrome browser.")))
              End Sub)
    End Sub

End Class
