Imports System.Reflection
Imports HDLNet
Imports OpenQA.Selenium

''' <summary>
''' Jobs that drive Chromium: run as an ordinary user, with chromedriver beside the program.
''' </summary>
Public Class BrowserTests

    Private Shared ReadOnly Page As String = "file://" & Path.Combine(Path.GetDirectoryName(GetType(Form2).Assembly.Location), "Index.htm")

    ''' <summary>The document for Index.htm: the given rows of first name, password, comments, country, contact, newsletter, and a submit column.</summary>
    Private Shared Sub PutIndexDocument(ParamArray Rows As String()())
        PutColumn(1, "INPUT", "Text", "firstname", Rows.Select(Function(r) r(0)).ToArray())
        PutColumn(2, "INPUT", "Password", "password", Rows.Select(Function(r) r(1)).ToArray())
        PutColumn(3, "TEXTAREA", "TextArea", "comments", Rows.Select(Function(r) r(2)).ToArray())
        PutColumn(4, "SELECT", "Select", "country", Rows.Select(Function(r) r(3)).ToArray())
        PutColumn(5, "INPUT", "Radio", "contact", Rows.Select(Function(r) r(4)).ToArray())
        Grid.Cell(2, 5).Text = ""
        PutColumn(6, "INPUT", "Checkbox", "newsletter", Rows.Select(Function(r) r(5)).ToArray())
        PutColumn(7, "INPUT", "Submit", "submit1", Rows.Select(Function(r) "1").ToArray())
        Main.FrmURL = Page
    End Sub

    Private Shared Function Driver(Loader As Form32) As IWebDriver
        Return CType(GetType(Form32).GetField("_fff", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Loader), IWebDriver)
    End Function

    ''' <summary>Presses Load, waits for the page, presses Start and answers the loading options with Options.</summary>
    Private Shared Function LoadRows(Options As Action(Of LoadingOptions)) As Form32
        Form2.LoadBtn.PerformClick()
        Dim Loader As Form32 = Global.HDLNet.My.MyProject.Forms.Form32
        Assert.True(WaitFor(Function() Loader.LogTxt.Text.Contains("Finish Loading HTML Page"), 60000), Loader.LogTxt.Text & String.Join(" | ", Messages))
        WhenShown(Of LoadingOptions)(Sub(f)
                                         f.TryTime.Text = "1"
                                         Options(f)
                                         f.OKBtn.PerformClick()
                                     End Sub)
        Loader.StartBtn.PerformClick()
        Return Loader
    End Function

    <Fact>
    Public Sub LoadFillsEachRowIntoThePageAndPaintsIt()
        RunUi(Sub()
                  FreshForm2()
                  PutIndexDocument({"Ann", "pw1", "first", "Canada", "Phone", "1"},
                                   {"Bob", "pw2", "second", "Australia", "Mail", "0"})
                  PutColumn(8, "INPUT", "Text", "nosuchfield", {"", "x"})
                  Dim Settings As Global.HDLNet.My.MySettings = Global.HDLNet.My.MySettings.Default
                  Settings.SkipBlank = "Y"
                  Dim Loader As Form32 = LoadRows(Sub(f)
                                                    End Sub)
                  Try
                      Assert.Equal(Main.RowSuccColor, Grid.Cell(6, 1).BackColor)
                      Assert.Equal(Main.RowErrColor, Grid.Cell(7, 1).BackColor)
                      Assert.Equal(Main.ColErrColor, Grid.Cell(7, 8).BackColor)
                      Assert.Contains("Successfully Loaded 1 Rows", Loader.LogTxt.Text)
                      Assert.Contains("1 Rows got errors", Loader.LogTxt.Text)
                      Dim Received As String = Driver(Loader).FindElement(By.Id("received")).Text
                      Assert.Contains("firstname = Bob", Received)
                      Assert.Contains("password = pw2", Received)
                      Assert.Contains("comments = second", Received)
                      Assert.Contains("country = Australia", Received)
                      Assert.Contains("contact = Mail", Received)
                      Assert.DoesNotContain("newsletter", Received)
                  Finally
                      Settings.SkipBlank = "N"
                      Loader.Close()
                  End Try
              End Sub, 300)
    End Sub

End Class
