Imports System.Reflection
Imports HDLNet
Imports OpenQA.Selenium

''' <summary>
''' Jobs that drive Chromium: run as an ordinary user, with chromedriver beside the program.
''' </summary>
Public Class BrowserTests

    ''' <summary>
    ''' Built from the folder of the assembly that defines Form2, so Index.htm is expected beside
    ''' the program. Several tests below point FrmURL or the browser at this one page.
    ''' </summary>
    Private Shared ReadOnly Page As String = "file://" & Path.Combine(Path.GetDirectoryName(GetType(Form2).Assembly.Location), "Index.htm")

    ''' <summary>The document for Index.htm: the given rows of first name, password, comments, country, contact, newsletter, and a submit column.</summary>
    Private Shared Sub PutIndexDocument(ParamArray Rows As String()())
        ' Each column takes the matching entry of every row, so each row passed in needs at least
        ' six entries or the Select throws. The tests below read the rows back from grid row 6
        ' onwards, one grid row per row given.
        PutColumn(1, "INPUT", "Text", "firstname", Rows.Select(Function(r) r(0)).ToArray())
        PutColumn(2, "INPUT", "Password", "password", Rows.Select(Function(r) r(1)).ToArray())
        PutColumn(3, "TEXTAREA", "TextArea", "comments", Rows.Select(Function(r) r(2)).ToArray())
        PutColumn(4, "SELECT", "Select", "country", Rows.Select(Function(r) r(3)).ToArray())
        PutColumn(5, "INPUT", "Radio", "contact", Rows.Select(Function(r) r(4)).ToArray())
        ' The capture test reads ids from grid row 2 and finds this page's radios under id
        ' contact_email with name contact in row 3. Emptying row 2 here keeps the id contact off
        ' the radio column.
        Grid.Cell(2, 5).Text = ""
        PutColumn(6, "INPUT", "Checkbox", "newsletter", Rows.Select(Function(r) r(5)).ToArray())
        ' Every row gets 1 in the submit column, so each row presses submit1 after its fields are
        ' filled. The page then shows what was sent, which the fill test reads from the received
        ' element.
        PutColumn(7, "INPUT", "Submit", "submit1", Rows.Select(Function(r) "1").ToArray())
        ' Set after the columns, so the load runs against Index.htm.
        Main.FrmURL = Page
    End Sub

    Private Shared Function Driver(Loader As Form32) As IWebDriver
        ' Reads the loader's private field _fff by reflection. If that field is renamed, GetField
        ' returns Nothing and the GetValue call throws.
        Return CType(GetType(Form32).GetField("_fff", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Loader), IWebDriver)
    End Function

    ''' <summary>Presses Load, waits for the page, presses Start and answers the loading options with Options.</summary>
    Private Shared Function LoadRows(Options As Action(Of LoadingOptions), Optional Then_ As Action = Nothing) As Form32
        Form2.LoadBtn.PerformClick()
        Dim Loader As Form32 = Global.HDLNet.My.MyProject.Forms.Form32
        ' If the page does not finish loading within the 60000 wait, the test fails and reports
        ' the log and any message texts.
        Assert.True(WaitFor(Function() Loader.LogTxt.Text.Contains("Finish Loading HTML Page"), 60000), Loader.LogTxt.Text & String.Join(" | ", Messages))
        ' Registered before Start so the loading options dialog is answered when it appears. One
        ' try time, step mode off and navigation on are set first, and Options runs after them
        ' before OK is pressed. A caller can therefore override any of them: the step test turns
        ' step mode on and the trial test turns navigation off.
        WhenShown(Of LoadingOptions)(Sub(f)
                                         f.TryTime.Text = "1"
                                         f.StepModeChk.Checked = False
                                         f.NavChk.Checked = True
                                         Options(f)
                                         f.OKBtn.PerformClick()
                                     End Sub)
        ' Runs after the page has loaded and the dialog answer is queued, but before Start. It can
        ' queue further answers or edit the grid from the live page, as the mouse click test does.
        If Then_ IsNot Nothing Then Then_()
        Loader.StartBtn.PerformClick()
        Return Loader
    End Function

    ''' <summary>Loads every row with SkipBlank set, runs Check on the loader, then sets SkipBlank back and closes the loader.</summary>
    Private Shared Sub LoadSkippingBlanks(Check As Action(Of Form32))
        Dim Settings As Global.HDLNet.My.MySettings = Global.HDLNet.My.MySettings.Default
        ' SkipBlank lives in the shared default settings and would stay set for later tests. The
        ' Finally therefore puts N back even when Check fails.
        Settings.SkipBlank = "Y"
        Dim Loader As Form32 = LoadRows(Sub(f)
                                        End Sub)
        Try
            Check(Loader)
        Finally
            Settings.SkipBlank = "N"
            Loader.Close()
        End Try
    End Sub

    <Fact>
    Public Sub LoadFillsEachRowIntoThePageAndPaintsIt()
        RunUi(Sub()
                  FreshForm2()
                  PutIndexDocument({"Ann", "pw1", "first", "Canada", "Phone", "1"},
                                   {"Bob", "pw2", "second", "Australia", "Mail", "0"})
                  ' Column 8 comes after the submit column and names no field on the page. Row 1
                  ' leaves it blank, which SkipBlank skips. Row 2's x fails that row only after
                  ' its values were submitted, so the received text still shows Bob's values.
                  PutColumn(8, "INPUT", "Text", "nosuchfield", {"", "x"})
                  LoadSkippingBlanks(Sub(Loader)
                                         Assert.Equal(Main.RowSuccColor, Grid.Cell(6, 1).BackColor)
                                         Assert.Equal(Main.RowErrColor, Grid.Cell(7, 1).BackColor)
                                         ' The failing cell itself, at grid row 7, column 8, gets
                                         ' the column error colour besides the row colour in
                                         ' column 1.
                                         Assert.Equal(Main.ColErrColor, Grid.Cell(7, 8).BackColor)
                                         Assert.Contains("Successfully Loaded 1 Rows", Loader.LogTxt.Text)
                                         Assert.Contains("1 Rows got errors", Loader.LogTxt.Text)
                                         Dim Received As String = Driver(Loader).FindElement(By.Id("received")).Text
                                         Assert.Contains("firstname = Bob", Received)
                                         Assert.Contains("password = pw2", Received)
                                         Assert.Contains("comments = second", Received)
                                         Assert.Contains("country = Australia", Received)
                                         Assert.Contains("contact = Mail", Received)
                                         ' Bob's newsletter value 0 leaves the box unchecked, so
                                         ' the form sends no newsletter entry.
                                         Assert.DoesNotContain("newsletter", Received)
                                     End Sub)
              End Sub, 300)
    End Sub

    <Fact>
    Public Sub LoadPaintsARowFailedWhenOneOfItsStepsFails()
        RunUi(Sub()
                  FreshForm2()
                  Dim Steps As String = TempFile("steps.htm")
                  File.WriteAllText(Steps, "<html><body><input type=""button"" id=""hidden"" value=""Go"" style=""display:none""><input type=""text"" id=""name"" name=""name""></body></html>")
                  ' The four entries of each column go to grid rows 6 to 9. Row 6 only fills name
                  ' and waits, so it is the one row expected to load.
                  PutColumn(1, "INPUT", "Text", "name", {"Ann", "", "Bob", "Cy"})
                  PutColumn(2, "INPUT", "Button", "hidden", {"", "1", "", ""})
                  PutColumn(3, "INPUT", "Text", "nosuch", {"", "", "x", ""})
                  Grid.Cell(4, 3).Text = ""
                  PutColumn(4, "", "TimeDelay", "", {"#100", "#100", "#100", ""})
                  Main.FrmURL = "file://" & Steps
                  ' A field that cannot be clicked, one that is not found and an empty time delay
                  ' each fail their row.
                  LoadSkippingBlanks(Sub(Loader)
                                         Assert.Equal({Main.RowSuccColor, Main.RowErrColor, Main.RowErrColor, Main.RowErrColor},
                                                      {Grid.Cell(6, 1).BackColor, Grid.Cell(7, 1).BackColor, Grid.Cell(8, 1).BackColor, Grid.Cell(9, 1).BackColor})
                                         Assert.Contains("Successfully Loaded 1 Rows", Loader.LogTxt.Text)
                                         Assert.Contains("3 Rows got errors", Loader.LogTxt.Text)
                                     End Sub)
              End Sub, 300)
    End Sub

    <Fact>
    Public Sub StartIsRefusedWhenTheBrowserDidNotOpen()
        RunUi(Sub()
                  FreshForm2()
                  PutIndexDocument({"Ann", "pw1", "first", "Canada", "Phone", "1"})
                  ' FF selects FireFox, which this test expects to fail to start. The Finally
                  ' restores CH so later tests get Chromium again.
                  Global.HDLNet.My.MySettings.Default.HDLBrowser = "FF"
                  ' Two OK answers are queued: one before Load for the start error and one before
                  ' Start for the refusal. Messages keeps both texts in order.
                  AnswerMsgBox(DialogResult.OK)
                  Form2.LoadBtn.PerformClick()
                  Dim Loader As Form32 = Global.HDLNet.My.MyProject.Forms.Form32
                  Try
                      Assert.True(WaitFor(Function() Messages.Count = 1))
                      Assert.StartsWith("Error in starting FireFox browser", Messages(0))
                      AnswerMsgBox(DialogResult.OK)
                      Loader.StartBtn.PerformClick()
                      Assert.Equal("The browser is not open. Please click Exit and retry.", Messages(1))
                  Finally
                      Global.HDLNet.My.MySettings.Default.HDLBrowser = "CH"
                      Loader.Close()
                  End Try
              End Sub, 300)
    End Sub

    Private Shared Function Recorder() As Form1
        Return Global.HDLNet.My.MyProject.Forms.Form1
    End Function

    <Fact>
    Public Sub CaptureWritesOneColumnPerFieldOfThePage()
        RunUi(Sub()
                  FreshForm2()
                  Form2.CapBtn.PerformClick()
                  Assert.True(Main.BrowserStartedSuccessfully, String.Join(" | ", Messages))
                  ' The recorder keeps its driver in the private field ff. The test navigates it
                  ' itself so the capture runs on Index.htm.
                  Dim Browser As IWebDriver = CType(GetType(Form1).GetField("ff", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Recorder()), IWebDriver)
                  Browser.Navigate().GoToUrl(Page)
                  Recorder().CaptureBtn.PerformClick()
                  Assert.Equal(Page, Main.FrmURL)
                  Assert.Equal("URL:" & Main.FrmURL, Form2.Label1.Text)
                  Assert.False(Form2.SavedChanges)
                  ' Row 2 holds each field's id and row 1 its type, with nine columns in the order
                  ' asserted.
                  Dim Ids As String() = Enumerable.Range(1, 9).Select(Function(c) Grid.Cell(2, c).Text).ToArray()
                  Assert.Equal({"firstname", "lastname", "email", "password", "comments", "country", "contact_email", "newsletter", "submit1"}, Ids)
                  Assert.Equal({"Text", "Text", "Text", "Password", "TextArea", "Select", "Radio", "Checkbox", "Submit"}, Enumerable.Range(1, 9).Select(Function(c) Grid.Cell(1, c).Text).ToArray())
                  ' Radios share one column: id contact_email in row 2, the group name contact in
                  ' row 3, and the three options in that column's combo box.
                  Assert.Equal("contact", Grid.Cell(3, 7).Text)
                  Assert.Equal({"Email", "Phone", "Mail"}, Grid.ComboBox(7).Items.ToArray())
                  Assert.Contains("Canada", Grid.ComboBox(6).Items)
                  Assert.Equal(FlexCell.CellTypeEnum.CheckBox, Grid.Column(8).CellType)
                  Assert.Equal("//*[@id='country']", Grid.Cell(5, 6).Text)
              End Sub, 180)
    End Sub

    <Fact>
    Public Sub CaptureMissingItemsInsertsOnlyTheNewField()
        RunUi(Sub()
                  FreshForm2()
                  ' The page's email field is left out of this list, so capture has exactly one
                  ' field to add.
                  Dim Ids As String() = {"firstname", "lastname", "password", "comments", "country", "contact", "newsletter", "submit1"}
                  For i As Integer = 0 To Ids.Length - 1
                      PutColumn(i + 1, "INPUT", "Text", Ids(i), {})
                  Next
                  Dim Before As Integer = Grid.Cols
                  Main.FrmURL = Page
                  ' With grid row 6, column 3 (password) selected, the new field is expected in
                  ' front of it. Email becomes column 3, password moves to 4, and the column count
                  ' grows by one.
                  SelectCells(6, 3)
                  Form2.mCaptureMissingItems_Click(Form2.mCaptureMissingItems, EventArgs.Empty)
                  Assert.True(Main.BrowserStartedSuccessfully, String.Join(" | ", Messages))
                  Recorder().CaptureBtn.PerformClick()
                  Assert.Equal(Before + 1, Grid.Cols)
                  Assert.Equal({"lastname", "email", "password"}, {Grid.Cell(2, 2).Text, Grid.Cell(2, 3).Text, Grid.Cell(2, 4).Text})
                  ' The insert mode flag is expected to be cleared once the capture is done.
                  Assert.False(Main.InsertMissingFields)
              End Sub, 180)
    End Sub

    <Fact>
    Public Sub StepModeStopsAfterEachCellUntilCancelled()
        RunUi(Sub()
                  FreshForm2()
                  PutIndexDocument({"Ann", "pw1", "first", "Canada", "Phone", "1"})
                  Dim Steps As New List(Of String)
                  Dim Loader As Form32 = LoadRows(Sub(f) f.StepModeChk.Checked = True,
                                                  Sub()
                                                      WhenShown(Of StepModeFrm)(Sub(f)
                                                                                    Steps.Add(f.Label1.Text & " / " & f.Label3.Text)
                                                                                    f.Nxt.PerformClick()
                                                                                End Sub)
                                                      WhenShown(Of StepModeFrm)(Sub(f)
                                                                                    Steps.Add(f.Label1.Text & " / " & f.Label3.Text)
                                                                                    f.Cncl.PerformClick()
                                                                                End Sub)
                                                  End Sub)
                  Try
                      Assert.Equal({"Last Cell Type :Text / Next Cell Type :Password", "Last Cell Type :Password / Next Cell Type :TextArea"}, Steps)
                      Assert.Equal("Ann", Driver(Loader).FindElement(By.Id("firstname")).GetAttribute("value"))
                      Assert.Equal("", Driver(Loader).FindElement(By.Id("comments")).GetAttribute("value"))
                      Assert.Contains("Cancelled Loading", Loader.LogTxt.Text)
                      Assert.NotEqual(Main.RowSuccColor, Grid.Cell(6, 1).BackColor)
                  Finally
                      ' Queued before Close so a message box shown on closing is answered Yes.
                      AnswerMsgBox(DialogResult.Yes)
                      Loader.Close()
                  End Try
              End Sub, 300)
    End Sub

    <Fact>
    Public Sub LoadedRowsAreSkippedAndTheTrialStopsAtItsRowLimit()
        RunUi(Sub()
                  FreshForm2()
                  ' 27 values fill grid rows 6 to 32, Name1 to Name27.
                  PutColumn(1, "INPUT", "Text", "firstname", Enumerable.Range(1, 27).Select(Function(i) "Name" & i).ToArray())
                  Main.FrmURL = Page
                  ' Row 6 (Name1) is marked loaded, so the load skips it.
                  SelectCells(6, 1)
                  Form2.mMarkRowLoaded_Click(Form2.mMarkRowLoaded, EventArgs.Empty)
                  Dim Loader As Form32 = LoadRows(Sub(f)
                                                      f.NavChk.Checked = False
                                                      f.SL1.Value = 10
                                                  End Sub,
                                                  Sub() AnswerMsgBox(DialogResult.OK))
                  Try
                      Assert.Equal(Main.HDLLimitMsg, Messages.Single())
                      Assert.Contains("1 Rows skipped because they were already loaded", Loader.LogTxt.Text)
                      ' Worked through: row 6 is skipped and rows 7 to 30 load (Name2 to Name25,
                      ' 24 rows). The limit then stops the load, so row 31 stays unpainted and the
                      ' page still holds Name25.
                      Assert.Contains("Successfully Loaded 24 Rows", Loader.LogTxt.Text)
                      Assert.Equal(Main.RowSuccColor, Grid.Cell(30, 1).BackColor)
                      Assert.NotEqual(Main.RowSuccColor, Grid.Cell(31, 1).BackColor)
                      Assert.Equal("Name25", Driver(Loader).FindElement(By.Id("firstname")).GetAttribute("value"))
                  Finally
                      Loader.Close()
                  End Try
              End Sub, 300)
    End Sub

    <Fact>
    Public Sub DemoPlaysItsDocumentAgainstTheIndexPage()
        RunUi(Sub()
                  FreshForm2()
                  ' Demo 2 is picked in the demo dialog as soon as Demo opens it.
                  WhenShown(Of DemoFrm)(Sub(f)
                                            f.Demo2Opt.Checked = True
                                            f.OKBtn.PerformClick()
                                        End Sub)
                  Form2.DemoBtn.PerformClick()
                  Dim Loader As Form32 = Global.HDLNet.My.MyProject.Forms.Form32
                  Try
                      ' The demo opens the loader and runs without Start. The test waits up to
                      ' 120000 for the loader label to show Finish Loading.
                      Assert.True(WaitFor(Function() Loader.Lb1.Text = "Finish Loading", 120000), Loader.LogTxt.Text & String.Join(" | ", Messages))
                      Assert.EndsWith("demo2.hdl2", Form2.FileName, StringComparison.OrdinalIgnoreCase)
                      Assert.Equal({Main.RowSuccColor, Main.RowSuccColor, Main.RowSuccColor}, {Grid.Cell(6, 1).BackColor, Grid.Cell(7, 1).BackColor, Grid.Cell(8, 1).BackColor})
                      Dim Received As String = Driver(Loader).FindElement(By.Id("received")).Text
                      Assert.Contains("country = United Kingdom", Received)
                      Assert.Contains("contact = Mail", Received)
                      Assert.Contains("newsletter = Yes", Received)
                  Finally
                      Loader.Close()
                  End Try
              End Sub, 300)
    End Sub

    <Fact>
    Public Sub MouseClickColumnClicksThePageAtItsScreenPoint()
        RunUi(Sub()
                  FreshForm2()
                  ' A placeholder point is written first. The real screen point is only known once
                  ' the page has loaded, so it is put into the cell before Start.
                  PutColumn(1, "", "MouseClick", "", {"*MC(0,0)"})
                  Main.FrmURL = Page
                  Dim Loader As Form32 = LoadRows(Sub(f)
                                                  End Sub,
                                                  Sub()
                                                      ' Computes the screen point of the newsletter
                                                      ' checkbox's centre. x adds half of the extra width
                                                      ' the window frame adds to the page; y adds all of
                                                      ' its extra height, taking the window chrome as
                                                      ' lying above the page. For example, screenX 100,
                                                      ' outerWidth 1216, innerWidth 1200, left 50 and
                                                      ' width 20 give 100 + 8 + 50 + 10 = 168.
                                                      Dim At As Object = CType(Driver(Global.HDLNet.My.MyProject.Forms.Form32), IJavaScriptExecutor).ExecuteScript(
                                                          "var r = document.getElementById('newsletter').getBoundingClientRect();" &
                                                          "return [Math.round(window.screenX + (window.outerWidth - window.innerWidth) / 2 + r.left + r.width / 2), Math.round(window.screenY + window.outerHeight - window.innerHeight + r.top + r.height / 2)];")
                                                      Grid.Cell(6, 1).Text = "*MC(" & At(0) & "," & At(1) & ")"
                                                  End Sub)
                  Try
                      Assert.Contains("Successfully Loaded 1 Rows", Loader.LogTxt.Text)
                      ' A click at that point checks the box.
                      Assert.True(Driver(Loader).FindElement(By.Id("newsletter")).Selected)
                  Finally
                      Loader.Close()
                  End Try
              End Sub, 300)
    End Sub

End Class
