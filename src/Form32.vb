' Fills web forms from spreadsheet rows by driving Chrome, Edge or Firefox through Selenium. On
' the form's first activation, a setup function picks the browser from a setting and wraps its
' driver in an EventFiringWebDriver. It docks the browser window under this strip-shaped form and
' opens FrmURL. The Start button records the current page, and CallLoading gets options from a
' dialog (or uses fixed demo values). CallLoading then runs LoadGrid, which walks the grid cell by
' cell, setting page fields, sending keys and clicks, retrying and painting rows. StopLoading is
' checked by every wait loop, DoWait depends on WTimer_Tick setting EndTimer, and the script
' events toggle ScriptFlag.
Imports OpenQA.Selenium.Support.UI
Imports OpenQA.Selenium
Imports FlexCell
Imports OpenQA.Selenium.Support.Events
Imports OpenQA.Selenium.Chrome
Imports OpenQA.Selenium.Firefox
Imports OpenQA.Selenium.Edge

Friend Class Form32
	Inherits System.Windows.Forms.Form

	Private Declare Sub Sleep Lib "kernel32" Alias "Sleep" (ByVal dwMilliseconds As Int32)

	''' <summary>
	''' Title of this form, captured on first activation; key sending passes it to SendSystem_keys,
	''' and step mode reactivates it on Continue.
	''' </summary>
	Public TWin As String
	''' <summary>
	''' Set on Load and cleared before browser setup, because Activated fires on every focus gain
	''' and setup must run once.
	''' </summary>
	Public FirstTime As Boolean

	''' <summary>
	''' Cancellation flag; DoWait, DoWaitForRefresh, the retry loop and both grid loops exit when it
	''' is True.
	''' </summary>
	Public StopLoading As Boolean
	Private IsBusy As Boolean
	''' <summary>
	''' Declared WithEvents so the script handlers at the end of the class fire; it is Nothing until
	''' a setup succeeds and is reset to Nothing when setup fails.
	''' </summary>
	Private WithEvents fff As EventFiringWebDriver
	Private CurWinHndl As String = ""
	''' <summary>
	''' True between ScriptExecuting and ScriptExecuted; DoWaitForRefresh waits while it is set.
	''' </summary>
	Private ScriptFlag As Boolean = False
	''' <summary>
	''' URL the browser shows when Start is clicked; CallLoading prefills the options dialog with
	''' it.
	''' </summary>
	Public FinalURL As String
	''' <summary>
	''' Only raises the flag and hides the button; a running load sees it at its next check, which
	''' works because the waits pump messages with DoEvents.
	''' </summary>
	Private Sub CancelButt_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles CancelButt.Click
		If MsgBox("Cancel loading", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
			StopLoading = True
			CancelButt.Visible = False
			Exit Sub
		End If

	End Sub
	''' <summary>
	''' One-time startup: starts the browser, opens FrmURL, waits for the page to finish, then tells
	''' the user to press Start, or starts loading at once in demo mode.
	''' </summary>
	Private Sub Form32_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
		Dim Success As Boolean
		On Error GoTo InitError
		' FirstTime is cleared before setup, so activations raised while the browser starts
		' (message boxes, the new window) skip this block.
		If FirstTime And Len(FrmURL) > 0 Then
			FirstTime = False
			Label3.Text = ""
			Label4.Text = ""
			' "CH" selects Chrome and "EDGE" selects Edge; any other value, empty included,
			' selects Firefox.
			If My.Settings.HDLBrowser = "CH" Then
				Success = SetupChromeForLoading()
			ElseIf My.Settings.HDLBrowser = "EDGE" Then
				Success = SetupEdgeForLoading()
			Else
				Success = SetupFireFoxforLoading()
			End If
			' A failed setup has already shown its message and quit the driver, so fff is Nothing
			' here.
			If Not Success Then
				Exit Sub
			End If
			LogTxt.Text = LogTxt.Text & "Loading Web Page. Please wait...."
			FinishLoading = False
			fff.Navigate().GoToUrl(FrmURL)
			DoWaitForRefresh()

			DoWait(500)
			LogTxt.Text = LogTxt.Text & vbCrLf & "Finish Loading HTML Page. Please Press Start Button to Start Loading if you are in the start page."
			LogTxt.Text = LogTxt.Text & vbCrLf & "otherwise, please navigate to the Form start page and then click Start Loading button"
			LogTxt.SelectionStart = Len(LogTxt.Text)
			' DATACOLUMN cells paste with this key; the leading "^" makes LoadGrid send the last
			' character with the Ctrl flag.
			CopyPasteKey = "^v"
			TWin = Me.Text
			If DemoMode = True Then
				CallLoading()
			End If

			Exit Sub
		End If
		Exit Sub
' Navigation or wait errors are only shown; the browser stays open for the user to click Exit.
InitError: 
		MsgBox(Err.Description)
	End Sub
	''' <summary>
	''' Returns True with fff driving a Chrome window docked below this form; on any error it shows
	''' a message, quits whatever driver was created and returns False.
	''' </summary>
	Private Function SetupChromeForLoading() As Boolean
		On Error GoTo ChromeErr
		Dim Options As ChromeOptions = New ChromeOptions
		Dim ChromeProfilePath As String
		' Only one Chrome instance can use a profile folder at a time, so when Chrome is already
		' running the driver gets its own profile; otherwise the user's default profile is passed
		' through user-data-dir.
		If Process.GetProcessesByName("chrome").Count > 0 Then
			LogTxt.AppendText("Not using the default Chrome Profile because Chrome browser is already running." & "" & vbCrLf & "If you want to use default the Chrome profile, please close all Chrome browser windows and retry" & vbCrLf & vbCrLf)
			LogTxt.ScrollToCaret()
		Else
			ChromeProfilePath = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\Google\Chrome\User Data"
			Options.AddArgument("user-data-dir=" & ChromeProfilePath)
		End If
		' The driver executable is looked for in DrvFolder.
		Dim service As ChromeDriverService = ChromeDriverService.CreateDefaultService(DrvFolder)
		' "Y" hides the driver's console window; any other value shows it.
		If My.Settings.HideBrowWin = "Y" Then
			service.HideCommandPromptWindow = True
		Else
			service.HideCommandPromptWindow = False
		End If
		fff = New EventFiringWebDriver(New ChromeDriver(service, Options))

		Dim Implicit As TimeSpan = fff.Manage().Timeouts().ImplicitWait
		' Placement: this form sits at the top-left, and the browser starts 10 pixels above the
		' form's bottom edge and fills the rest of the screen less 15 pixels. With the form's
		' height of 153 and a 1080-pixel screen, the browser sits at y 143 and is 912 pixels high.
		Me.Top = 0
		Me.Left = 0
		Dim NewPosition As Drawing.Point
		NewPosition.X = 0
		NewPosition.Y = Me.Height - 10
		fff.Manage().Window.Position = NewPosition
		Dim mySize As New Drawing.Size(System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width, System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height - Me.Height - 15)
		fff.Manage().Window.Size = mySize
		CurWinHndl = fff.CurrentWindowHandle
		' Switching TopMost on and off brings this form in front of the new browser window without
		' pinning it there.
		Me.TopMost = True
		Threading.Thread.Sleep(100)
		Me.TopMost = False
		Return True
ChromeErr: 
		Me.TopMost = True
		' Driver errors are told apart by lowercase substrings of their message.
		If InStr(LCase(Err.Description), "cannot find chrome binary") > 0 Then
			MsgBox("Error in starting Chrome Browser" & vbCrLf & Err.Description & vbCrLf & "Please download and intall Chrome browser and try again")
		ElseIf InStr(LCase(Err.Description), "this version of chromedriver only supports") > 0 Then
			' A version mismatch offers to open UpdChromeFrm in "Load" mode; declining only logs
			' the advice.
			If MsgBox("Error in starting Chrome Browser" & vbCrLf & Err.Description & vbCrLf & vbCrLf & "Please download and intall matching Chrome Driver and try again" & vbCrLf & vbCrLf & "Do you want to download and install the matching Chrome Driver now?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
				KillConsoleWindow("Chrome")
				UpdChromeFrm.CallMode = "Load"
				UpdChromeFrm.ShowDialog()
			Else
				LogTxt.Text = LogTxt.Text & vbCrLf & "Driver doesn't match the installed Chrome browser. Please click Exit and retry again."
				LogTxt.SelectionStart = Len(LogTxt.Text)
			End If
		Else
			MsgBox("Error in starting browser" & vbCrLf & Err.Description)
		End If
		' A driver that started before the error is quit, so no browser is left running with fff
		' cleared.
		If Not (fff Is Nothing) Then
			fff.Quit()
			fff = Nothing
		End If
		KillConsoleWindow("Chrome")

		Return False
	End Function
	''' <summary>
	''' Same contract and window docking as the Chrome setup. It uses the Firefox profile named
	''' "selenium" and the browser path from UpdDrvManually.GetFireFoxPath.
	''' </summary>
	Private Function SetupFireFoxforLoading() As Boolean
		On Error GoTo FFErr
		Dim profileManager As FirefoxProfileManager = New FirefoxProfileManager
		' A named profile is used here instead of the default one, so this setup has no check for
		' a running browser.
		Dim myProfile As FirefoxProfile = profileManager.GetProfile("selenium")
		Dim Options As FirefoxOptions = New FirefoxOptions
		Options.Profile = myProfile
        Options.BrowserExecutableLocation = UpdDrvManually.GetFireFoxPath
        Dim service As FirefoxDriverService = FirefoxDriverService.CreateDefaultService(DrvFolder)
		If My.Settings.HideBrowWin = "Y" Then
			service.HideCommandPromptWindow = True
		Else
			service.HideCommandPromptWindow = False
		End If
		fff = New EventFiringWebDriver(New FirefoxDriver(service, Options))
		Dim Implicit As TimeSpan = fff.Manage().Timeouts().ImplicitWait

		Me.Top = 0
		Me.Left = 0
		Dim NewPosition As Drawing.Point
		NewPosition.X = 0
		NewPosition.Y = Me.Height - 10

		fff.Manage().Window.Position = NewPosition
		Dim mySize As New Drawing.Size(System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width, System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height - Me.Height - 15)
		fff.Manage().Window.Size = mySize
		CurWinHndl = fff.CurrentWindowHandle
		Me.TopMost = True
		Threading.Thread.Sleep(100)
		Me.TopMost = False
		Return True
FFErr: 
		Me.TopMost = True
		' A missing Firefox install is recognised by the driver's "expected browser binary
		' location" message.
		If InStr(LCase(Err.Description), "expected browser binary location") > 0 Then
			MsgBox("Error in starting Firefox Browser:" & vbCrLf & Err.Description & vbCrLf & "Please download and intall Firefox browser and try again")
		Else
			MsgBox("Error in starting FireFox browser:" & vbCrLf & Err.Description)
		End If
		Me.TopMost = False
		If Not (fff Is Nothing) Then
			fff.Quit()
			fff = Nothing
		End If
		KillConsoleWindow("Firefox")

		Return False
	End Function
	''' <summary>
	''' Same contract and docking as the Chrome setup, using the msedge process name and the Edge
	''' user-data folder for the default profile.
	''' </summary>
	Private Function SetupEdgeForLoading() As Boolean
		On Error GoTo EdgeErr
		Dim Options As EdgeOptions = New EdgeOptions
		Dim UserProfilePath As String
		If Process.GetProcessesByName("msedge").Count > 0 Then
			LogTxt.AppendText("Not using the default MS Edge profile because Edge browser is already running." & "" & vbCrLf & "If you want to use the default Edge profile, please close all Edge browser windows and retry" & vbCrLf & vbCrLf)
			LogTxt.ScrollToCaret()
		Else
			UserProfilePath = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\Microsoft\Edge\User Data"
			Options.AddArgument("user-data-dir=" & UserProfilePath)
		End If
		Dim service As EdgeDriverService = EdgeDriverService.CreateDefaultService(DrvFolder)
		If My.Settings.HideBrowWin = "Y" Then
			service.HideCommandPromptWindow = True
		Else
			service.HideCommandPromptWindow = False
		End If
		fff = New EventFiringWebDriver(New EdgeDriver(service, Options))

		Dim Implicit As TimeSpan = fff.Manage().Timeouts().ImplicitWait
		Me.Top = 0
		Me.Left = 0
		Dim NewPosition As Drawing.Point
		NewPosition.X = 0
		NewPosition.Y = Me.Height - 10
		fff.Manage().Window.Position = NewPosition
		Dim mySize As New Drawing.Size(System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width, System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height - Me.Height - 15)
		fff.Manage().Window.Size = mySize
		CurWinHndl = fff.CurrentWindowHandle
		Me.TopMost = True
		Threading.Thread.Sleep(100)
		Me.TopMost = False
		Return True

EdgeErr: 
		Me.TopMost = True
		If InStr(LCase(Err.Description), "cannot find msedge binary") > 0 Then
			MsgBox("Error in starting Edge Browser" & vbCrLf & Err.Description & vbCrLf & "Please download and intall MS Edge browser and try again")
		ElseIf InStr(LCase(Err.Description), "this version of microsoft edge webdriver only supports") > 0 Or InStr(LCase(Err.Description), "this version of msedgedriver only supports") > 0 Or InStr(LCase(Err.Description), "the driver can be downloaded") > 0 Then
			If MsgBox("Error in starting MS Edge Browser" & vbCrLf & Err.Description & vbCrLf & vbCrLf & "Please download and intall matching MS Edge Driver and try again" & vbCrLf & vbCrLf & "Do you want to download and install the matching MS Edge Driver now?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
				KillConsoleWindow("EDGE")
				UpdEdgeDriver.CallMode = "Load"
				UpdEdgeDriver.EdgeVer = ""
				UpdEdgeDriver.ShowDialog()
			End If
		Else
			MsgBox("Error in starting browser" & vbCrLf & Err.Description)
		End If
		If Not (fff Is Nothing) Then
			fff.Quit()
			fff = Nothing
		End If
		KillConsoleWindow("Edge")
		Return False

	End Function

	''' <summary>
	''' Makes the form a full-width strip 153 pixels high at the top of the screen; the browser
	''' setups use its height to place the browser under it.
	''' </summary>
	Private Sub Form32_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		FirstTime = True
		Me.Top = 0
		Me.Left = 0
		Me.Height = 153
		Me.Width = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width
	End Sub
	''' <summary>
	''' CancelButt is visible while a load runs, so only then is confirmation asked, and No keeps
	''' the form open. Both exit paths raise StopLoading, quit the browser and bring back Form2
	''' maximized. Resume Next keeps a failing Quit from blocking the close.
	''' </summary>
	Private Sub Form32_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		Dim Cancel As Boolean = eventArgs.Cancel
		On Error Resume Next
		If CancelButt.Visible = True Then
			If MsgBox("Cancel loading and Exit?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
				StopLoading = True
				If Not (fff Is Nothing) Then
					fff.Quit()
				End If
				Form2.WindowState = FormWindowState.Maximized
				Form2.Show()
			Else
				Cancel = True
			End If
		Else
			StopLoading = True
			If Not (fff Is Nothing) Then
				fff.Quit()
			End If
			Form2.WindowState = FormWindowState.Maximized
			Form2.Show()
		End If
		eventArgs.Cancel = Cancel
	End Sub
	Private Sub Form32_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Resize
	End Sub
	''' <summary>
	''' Grid1 rows 0 to 5 describe each column: 0 tag name, 1 field type, 2 id, 3 name, 4 heading
	''' and 5 XPath. Rows StartRow to EndRow hold the data, and columns 1 to Cols - 1 are
	''' processed left to right.
	''' </summary>
	Public Sub LoadGrid(ByVal Grid1 As FlexCell.Grid)
		' IEError logs the error and resumes at the next statement, so one bad cell does not end
		' the load.
		On Error GoTo IEError
		Dim TotRows, j, RowNo As Integer
		Dim Ty, Nm, Heading As String
		Dim CurCellText As String
		Dim CurCmd As String = ""
		Dim S As Short
		Dim S1 As Short
		Dim ColSuc As Boolean
		Dim TagNm, ID, XPath As String
		' Inclusive count: StartRow 7 and EndRow 10 give 4 rows.
		TotRows = EndRow - StartRow + 1
		Dim RowCnt As Integer = 1
		' A LastN below 6 counts as an empty sheet, and the load ends before the browser is
		' touched.
		If LastN < 6 Then
			CancelButt.Visible = False
			MsgBox("No Data is entered in the Spreadsheet")
			Exit Sub
		End If
		PB2.Minimum = 1
		' A single row gets Maximum 2 so the bar's range is not empty.
		PB2.Maximum = IIf(TotRows = 1, 2, TotRows)
		' Rows are logged in the user's numbering: with 7 fixed rows, grid row 7 is shown as row
		' 1.
		LogTxt.Text = LogTxt.Text & vbCrLf & "Loading rows from " & StartRow - (Form2.Grid1.FixedRows - 1) & " to " & EndRow - (Form2.Grid1.FixedRows - 1)
		LogTxt.Text = LogTxt.Text & vbCrLf & "Started Loading of " & TotRows & " Rows at " & Now
		LogTxt.SelectionStart = Len(LogTxt.Text)
		Dim RowsSuccess As Integer = 0
		Dim RowsFailed As Integer = 0
		Dim RowsSkipped As Integer = 0
		' Demo mode pauses once and then clears itself, so later runs follow the normal flow.
		If DemoMode Then
			DoWait(SpeedTime)
			DemoMode = False
		End If

		For RowNo = StartRow To EndRow
			Label3.Text = "Started Loading Row : " & Form2.Grid1.Cell(RowNo, 0).Text
			ColSuc = True
			Lb1.Text = "Loading Row " & RowCnt & " of " & TotRows
			Lb1.Refresh()
			If StopLoading Then
				Exit For
			End If
			' A row whose first data cell has RowSuccColor was loaded earlier; it jumps to
			' CheckRows, so it advances the progress bar but is counted only as skipped.
			If SkipSuccessRows = True Then
				If Form2.Grid1.Cell(RowNo, 1).BackColor = RowSuccColor Then
					RowsSkipped = RowsSkipped + 1
					Label3.Text = "Skipping row..."
					Label3.Refresh()
					GoTo CheckRows
				End If
			End If
			' With NavEachRow, every row after the first reloads FrmURL (page load limited to 10
			' seconds) so it starts on a fresh form; the first row uses the page already open.
			If RowNo > StartRow And NavEachRow Then
				fff.Manage.Timeouts.PageLoad = TimeSpan.FromSeconds(10)
				fff.Navigate().GoToUrl(FrmURL)
				DoWaitForRefresh()
				DoWait(SpeedTime)
			Else
				DoWaitForRefresh()
				DoWait(SpeedTime)
				System.Windows.Forms.Application.DoEvents()
			End If

			' Column 0 holds the row label, so fields start at column 1.
			For j = 1 To Grid1.Cols - 1
				TagNm = Grid1.Cell(0, j).Text
				Ty = Grid1.Cell(1, j).Text
				ID = Grid1.Cell(2, j).Text
				Nm = Grid1.Cell(3, j).Text
				Heading = Grid1.Cell(4, j).Text
				XPath = Grid1.Cell(5, j).Text
				CurCellText = Grid1.Cell(RowNo, j).Text
				Label3.Text = "Processing Cell:" & Ty & " Name:" & Nm
				Label3.Refresh()
				Label4.Text = ""
				System.Windows.Forms.Application.DoEvents()
				' These types name a page element set through GetAndSetItem, with retries; any
				' type starting with "BUTTON" matches.
				If UCase(Ty) = "TEXT" Or UCase(Ty) = "TEXTAREA" Or UCase(Ty) = "PASSWORD" Or UCase(Ty) = "RADIO" Or UCase(Ty) = "CHECKBOX" Or UCase(Ty) = "SELECT" Or UCase(Microsoft.VisualBasic.Left(Ty, 6)) = "BUTTON" Or UCase(Ty) = "SUBMIT" Or UCase(Ty) = "RESET" Or UCase(Ty) = "LINK" Or UCase(Ty) = "IMAGE LINK" Or UCase(Ty) = "TR" Or UCase(Ty) = "TD" Then
					' With SkipBlank "Y", an empty cell leaves its field untouched and goes
					' straight to NxtCell.
					If My.Settings.SkipBlank = "Y" And Len(Form2.Grid1.Cell(RowNo, j).Text) = 0 Then
                        GoTo NxtCell
					End If
					' S is the elapsed retry time in milliseconds, and each failure waits 600 ms.
					' With RetryTime 3000, attempts run at S = 600, 1200, 1800, 2400 and 3000;
					' after the fifth failure S is 3600 and TryOption decides.
					S = 600
					' Counts this cell's failed attempts and starts again at zero for each cell.
					ImgLinkTry = 0
                    While S <= RetryTime And Not StopLoading
                        If GetAndSetItem(fff, TagNm, Ty, ID, Nm, Heading, XPath, CurCellText, RowNo) Then
                            Exit While
                        End If
                        Label4.Visible = True
                        Label4.Text = "Retrying: " & Str(S / 1000) & " seconds"
                        Label4.Refresh()

                        System.Windows.Forms.Application.DoEvents()
                        DoWait(600)
                        S = S + 600
                        ImgLinkTry = ImgLinkTry + 1
                        If S > RetryTime Then
                            ' Pause asks the user: Abort marks the cell and stops the whole load,
                            ' Ignore marks it and moves on, Retry resets S for another full
                            ' period. Skip marks it and moves on. With any other TryOption the
                            ' loop ends on its condition, and the cell is not marked.
                            If TryOption = "Pause" Then
                                S1 = MsgBox("Unable to Process " & Form2.Grid1.Cell(1, j).Text & " field  Name:" & Form2.Grid1.Cell(4, j).Text & " Value:" & Form2.Grid1.Cell(RowNo, j).Text, MsgBoxStyle.AbortRetryIgnore)
                                If S1 = MsgBoxResult.Abort Then
                                    ColSuc = False
                                    Form2.Grid1.Cell(RowNo, j).BackColor = ColErrColor
                                    StopLoading = True
                                    Exit While
                                ElseIf S1 = MsgBoxResult.Ignore Then
                                    ColSuc = False
                                    Form2.Grid1.Cell(RowNo, j).BackColor = ColErrColor
                                    Exit While
                                ElseIf S1 = MsgBoxResult.Retry Then
                                    S = 600
                                End If
                            ElseIf TryOption = "Skip" Then
                                ColSuc = False
                                Form2.Grid1.Cell(RowNo, j).BackColor = ColErrColor
                                Exit While
                            End If
                        End If
                    End While
                    Label4.Visible = False
                ElseIf UCase(Ty) = "KEYSTROKE" Then
                    ' "\" sends the rest of the text as written, so "\^a" sends "^a"; "TAB" and
                    ' "ENTER" become their key codes; any other text sends nothing. The browser
                    ' window is activated by its title first.
                    If Microsoft.VisualBasic.Left(Form2.Grid1.Cell(RowNo, j).Text, 1) = "\" Or Form2.Grid1.Cell(RowNo, j).Text = "TAB" Or Form2.Grid1.Cell(RowNo, j).Text = "ENTER" Then
                        If Microsoft.VisualBasic.Left(Form2.Grid1.Cell(RowNo, j).Text, 1) = "\" Then
                            CurCmd = Microsoft.VisualBasic.Right(Form2.Grid1.Cell(RowNo, j).Text, Len(Form2.Grid1.Cell(RowNo, j).Text) - 1)
                        ElseIf Form2.Grid1.Cell(RowNo, j).Text = "TAB" Then
                            CurCmd = "{TAB}"
                        ElseIf Form2.Grid1.Cell(RowNo, j).Text = "ENT" Or Form2.Grid1.Cell(RowNo, j).Text = "ENTER" Then
                            CurCmd = "{ENTER}"
                        End If
                        AppActivate(fff.Title)
                        SendMyKeys(CurCmd)
                    End If
                ElseIf UCase(Ty) = "TIMEDELAY" Then
                    ' The first character is dropped and the rest, if numeric, is a delay in
                    ' milliseconds: "x2000" waits 2000 ms, within DoWait's 65535 cap.
                    If IsNumeric(Microsoft.VisualBasic.Right(Form2.Grid1.Cell(RowNo, j).Text, Len(Form2.Grid1.Cell(RowNo, j).Text) - 1)) Then
                        DoWait(Microsoft.VisualBasic.Right(Form2.Grid1.Cell(RowNo, j).Text, Len(Form2.Grid1.Cell(RowNo, j).Text) - 1))
                    End If
                ElseIf UCase(Ty) = "MOUSECLICK" Then
                    ProcessMouseClick(Form2.Grid1.Cell(RowNo, j).Text)
                    DoWait(70)

                ElseIf UCase(Ty) = "DATACOLUMN" Then
                    ' The cell text goes through the clipboard and is pasted with CopyPasteKey. A
                    ' "^" prefix sends its last character with the Ctrl flag; any other key string
                    ' goes to SendKeys.SendWait.
                    My.Computer.Clipboard.Clear()
                    DoWait(100)
                    My.Computer.Clipboard.SetText(Form2.Grid1.Cell(RowNo, j).Text)
                    DoWait(100)
                    If Microsoft.VisualBasic.Left(CopyPasteKey, 1) = "^" Then
                        SendSystem_keys(Microsoft.VisualBasic.Right(CopyPasteKey, 1), TWin, False, True, False)
                    Else
                        SendKeys.SendWait(CopyPasteKey)  ' Paste into Current Cell
                    End If
                    DoWait(100)
                ElseIf UCase(Ty) = "WAITFORREFRESH" Then
                    ' Any non-empty cell makes the load wait for the page.
                    If Len(Form2.Grid1.Cell(RowNo, j).Text) > 0 Then DoWaitForRefresh()
                ElseIf UCase(Ty) = "USER LINK" Then
                    If Len(Form2.Grid1.Cell(RowNo, j).Text) > 0 Then
                        If UCase(Form2.Grid1.Cell(RowNo, j).Text) = "GOBACK" Then
                            fff.Navigate.Back()
                            DoWaitForRefresh()
                        ElseIf UCase(Form2.Grid1.Cell(RowNo, j).Text) = "GOFORWARD" Then
                            fff.Navigate.Forward()
                            DoWaitForRefresh()
                        Else
                            fff.Navigate().GoToUrl(Form2.Grid1.Cell(RowNo, j).Text)
                            DoWaitForRefresh()
                        End If
                    End If
                End If
' Every column reaches this point, including blank cells skipped above.
NxtCell: 
                If WaitFlag = True Then
                    DoWaitForRefresh()
                End If
                System.Windows.Forms.Application.DoEvents()
                ' Step mode shows the step dialog after each cell with the next column's type and
                ' data, or "Next Row" at the last column. Cancel stops the load; Continue leaves
                ' step mode and reactivates this form; any other answer keeps stepping. Outside
                ' step mode, cells are SpeedTime apart.
                If StepMode Then
                    Dim NxtCellType, NxtCellData As String
                    If j < Form2.Grid1.Cols - 1 Then
                        NxtCellType = Form2.Grid1.Cell(1, j + 1).Text
                        NxtCellData = Form2.Grid1.Cell(RowNo, j + 1).Text
                    Else
                        NxtCellType = "Next Row"
                        NxtCellData = "Next Row"
                    End If
                    ShowStepFrm(Form2.Grid1.Cell(1, j).Text, Form2.Grid1.Cell(RowNo, j).Text, NxtCellType, NxtCellData)
                    If StepModeAns = "Cancel" Then
                        StopLoading = True
                    ElseIf StepModeAns = "Continue" Then
                        AppActivate(TWin)
                        StepMode = False
                    End If
                Else
                    DoWait(SpeedTime)
                End If
                If StopLoading = True Then
                    Exit For
                End If

            Next j
            ' A cancelled row is left unpainted, but it is still counted below from ColSuc.
            If Not StopLoading Then
                PaintTheRow(ColSuc, RowNo)
            End If
            If ColSuc Then
                RowsSuccess = RowsSuccess + 1
            Else
                RowsFailed = RowsFailed + 1
            End If
            If StopLoading = True Then
                Exit For
            End If
' Skipped rows arrive here as well, so the bar and RowCnt count every row passed.
CheckRows: 
            PB2.Value = RowCnt
            RowCnt += 1
            PB2.Refresh()
            ' Rows already loaded skip the 50 ms pause, so skipping goes quickly.
            If SkipSuccessRows = True And Form2.Grid1.Cell(RowNo, 1).BackColor = RowSuccColor Then

            Else
                DoWait(50)
            End If


            ' Edition "T" stops after HDLLimitRows rows: with a limit of 5, RowCnt reaches 6 after
            ' the fifth row and the loop ends with the message.
            If HDLEdition = "T" Then
                If RowCnt >= HDLLimitRows + 1 Then
                    LogTxt.Text = LogTxt.Text & vbCrLf & HDLLimitMsg
                    Me.Show()
                    Me.TopMost = True
                    Me.TopMost = False
                    On Error GoTo IEError
                    Application.DoEvents()
                    MsgBox(HDLLimitMsg, MsgBoxStyle.OkOnly, "HTML Data Loader")
                    Exit For
                End If
            End If
        Next RowNo
        ' RowCnt - 1 is the number of rows passed, skipped rows included.
        If StopLoading = False Then
            LogTxt.Text = LogTxt.Text & vbCrLf & "Finish Loading " & RowCnt - 1 & " of " & TotRows & " Rows at " & Now
            LogTxt.SelectionStart = Len(LogTxt.Text)
            LogTxt.ScrollToCaret()
            Lb1.Text = "Finish Loading"
            CancelButt.Visible = False
        Else
            LogTxt.Text = LogTxt.Text & vbCrLf & "Cancelled Loading at " & RowCnt & " Row at " & Now
            LogTxt.SelectionStart = Len(LogTxt.Text)
            LogTxt.ScrollToCaret()
            Lb1.Text = "Cancelled Loading"
        End If

        LogTxt.Text = LogTxt.Text & vbCrLf & "Successfully Loaded " & RowsSuccess & " Rows"
        If RowsFailed > 0 Then
            LogTxt.Text = LogTxt.Text & vbCrLf & RowsFailed & " Rows got errors"
        End If
        If RowsSkipped > 0 Then
            LogTxt.Text = LogTxt.Text & vbCrLf & RowsSkipped & " Rows skipped because they were already loaded"
        End If
        LogTxt.SelectionStart = Len(LogTxt.Text)
        LogTxt.ScrollToCaret()
        Exit Sub
' Browser-gone messages ("browsing context has been discarded", "no such window") resume silently.
' Other errors are logged with the cell context and mark the row failed. Resume Next continues at
' the statement after the failing one, so the row loop carries on.
IEError:
        If InStr(LCase(Err.Description), "browsing context has been discarded") > 0 Then
            Resume Next
        ElseIf InStr(LCase(Err.Description), "no such window") > 0 Then
            Resume Next
        Else
            ColSuc = False
            ' The message carries the field's tag, type, name and value, so the log names the
            ' failing cell.
            HandleLoadErr(j, Erl(), TagNm & ",Type:" & Ty & ", Name:" & Nm & ",Value:" & CurCellText & Err.Description)
        End If
        Resume Next
    End Sub
    ''' <summary>
    ''' Logs the error under the column's row-3 name. After the column loop ends, j equals Cols, so
    ''' an error later in the row is logged under the last column.
    ''' </summary>
    Private Sub HandleLoadErr(ByVal Col As Integer, ByVal LineNo As Integer, ByVal ErrorDescription As String)
        On Error GoTo NoMore
        If Col >= Form2.Grid1.Cols Then
            LogTxt.Text = LogTxt.Text & vbCrLf & "Error Occurred while processing " & Form2.Grid1.Cell(3, Form2.Grid1.Cols - 1).Text & vbCrLf & LineNo & "-" & ErrorDescription
        Else
            LogTxt.Text = LogTxt.Text & vbCrLf & "Error Occurred while processing " & Form2.Grid1.Cell(3, Col).Text & vbCrLf & LineNo & "-" & ErrorDescription
        End If
        LogTxt.SelectionStart = Len(LogTxt.Text)
        LogTxt.ScrollToCaret()
        Exit Sub
' If logging fails too, that error's text is appended instead.
NoMore: 
        LogTxt.Text = LogTxt.Text & vbCrLf & Err.Description
        Resume Next
    End Sub

	''' <summary>
	''' Returns the Value of the first ChoArray entry whose Text matches the cell and whose Name
	''' matches the item, ignoring case and outer spaces; returns "" when none matches.
	''' </summary>
	Public Function GetRadioValue(ByVal ItemName As String, ByVal CellText As String) As String
		Dim CurVal As String = ""
		Dim j As Integer
		For j = 0 To UBound(ChoArray)
			If UCase(Trim(ChoArray(j).Text)) = UCase(Trim(CellText)) And UCase(Trim(ChoArray(j).Name)) = UCase(Trim(ItemName)) Then
				CurVal = ChoArray(j).Value
				Exit For
			End If
		Next j
		GetRadioValue = CurVal
	End Function
	Private Sub CloseBtn_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles CloseBtn.Click
		Me.Close()
	End Sub
	''' <summary>
	''' Resets the cancel flags and sets skip-loaded-rows as the default. Normal runs show
	''' LoadingOptions prefilled with FinalURL and SpeedTime, which can set CancelLoading; demo runs
	''' use fixed values. CancelButt is shown first because FormClosing treats it as the "load
	''' running" sign, and it is hidden again if the dialog cancelled.
	''' </summary>
	Private Sub CallLoading()


		CancelLoading = False
		StopLoading = False
		SkipSuccessRows = True
		If DemoMode = False Then
			LoadingOptions.URLTbox.Text = FinalURL
			LoadingOptions.SL1.Value = SpeedTime
			LoadingOptions.ShowDialog()
		Else
			WaitSubmit = "R"
			SpeedTime = 100
			RetryTime = 3000
			TryOption = "Skip"
			SkipSuccessRows = True
			NavEachRow = True
		End If

		CancelButt.Visible = True
		Label1.Text = ""
		If CancelLoading = False Then
			Me.LoadGrid(Form2.Grid1)
		Else
			CancelButt.Visible = False
			StartBtn.Enabled = True
		End If
	End Sub
    ''' <summary>
    ''' Polls document.readyState, first while it is "busy" and then until it is "complete", pumping
    ''' messages each pass. It then waits while ScriptFlag is set. Any exception, such as a closed
    ''' browser, just clears the label and returns.
    ''' </summary>
    Private Sub DoWaitForRefresh()
        Try
            While fff.ExecuteScript("return document.readyState") = "busy" And StopLoading = False
                Me.Label3.Text = "Busy Loading..."
                System.Windows.Forms.Application.DoEvents()
            End While
            While fff.ExecuteScript("return document.readyState") <> "complete" And StopLoading = False
                Me.Label3.Text = "Not Ready. Please wait..."
                System.Windows.Forms.Application.DoEvents()
            End While
            Do While ScriptFlag And Not StopLoading
                Me.Label3.Text = "Waiting for Script to finish..."
            Loop
            Me.Label3.Text = ""
        Catch ex As Exception
            Me.Label3.Text = ""
        End Try
    End Sub
    ''' <summary>
    ''' Waits without blocking the form: it starts WTimer and pumps messages until WTimer_Tick sets
    ''' EndTimer or StopLoading is raised. Longer waits are capped, so 100000 ms waits about 65.5
    ''' seconds.
    ''' </summary>
    Public Sub DoWait(ByVal MSec As Double)
		If MSec > 65535 Then
			WTimer.Interval = 65535
		Else
			WTimer.Interval = MSec
		End If
		EndTimer = False
		WTimer.Enabled = True
		While StopLoading = False And EndTimer = False
			System.Windows.Forms.Application.DoEvents()
		End While
	End Sub
	''' <summary>
	''' Text with "{" is sent to the browser through SendKeys after activating it by title, and
	''' "{SPACE}" is sent as a literal space. A leading "%", "+" or "^" is removed, along with every
	''' other copy of that symbol, and the rest goes to SendSystem_keys with one of three flags set:
	''' "^a" sends "a" with the Ctrl flag. Other text goes to WScript.Shell SendKeys.
	''' </summary>
	Private Sub SendMyKeys(ByVal KS As String)
		Dim wsh As Object
		If InStr(KS, "{") > 0 Then
			If UCase(KS) = "{SPACE}" Then
				AppActivate(fff.Title)
				Threading.Thread.Sleep(50)
				SendKeys.Send(" ")
				Threading.Thread.Sleep(50)
				Exit Sub
			End If
			AppActivate(fff.Title)
			Threading.Thread.Sleep(10)
			SendKeys.Send(KS)
			Threading.Thread.Sleep(10)
			Exit Sub
		End If
		If Microsoft.VisualBasic.Left(KS, 1) = "%" Or Microsoft.VisualBasic.Left(KS, 1) = "+" Or Microsoft.VisualBasic.Left(KS, 1) = "^" Then
			If Microsoft.VisualBasic.Left(KS, 1) = "%" Then
				KS = Microsoft.VisualBasic.Right(KS, Len(KS) - 1)
				KS = Replace(KS, "%", "")
				SendSystem_keys(KS, TWin, True, False, False)
				Exit Sub
			ElseIf Microsoft.VisualBasic.Left(KS, 1) = "+" Then
				KS = Microsoft.VisualBasic.Right(KS, Len(KS) - 1)
				KS = Replace(KS, "+", "")
				SendSystem_keys(KS, TWin, False, False, True)
				Exit Sub
			ElseIf Microsoft.VisualBasic.Left(KS, 1) = "^" Then
				KS = Microsoft.VisualBasic.Right(KS, Len(KS) - 1)
				KS = Replace(KS, "^", "")
				SendSystem_keys(KS, TWin, False, True, False)
				Exit Sub
			End If
		Else
			wsh = CreateObject("WScript.Shell")
			wsh.SendKeys(KS, True)
		End If
	End Sub
	''' <summary>
	''' Looks up the ID of the first IArr entry whose ItemName matches, ignoring case and outer
	''' spaces; returns -1 when none matches.
	''' </summary>
	Private Function GetID(ByVal ItemName As String) As Integer
		Dim j As Integer
		Dim Success As Boolean = False
		For j = 0 To UBound(IArr)
			If UCase(Trim(IArr(j).ItemName)) = UCase(Trim(ItemName)) Then
				GetID = IArr(j).ID
				Success = True
				Exit For
			End If

		Next j
		If Success = False Then
			GetID = -1
		End If
	End Function
	''' <summary>
	''' Shows the step dialog modally at the top-right corner with the last and next cells; LoadGrid
	''' reads StepModeAns once it closes.
	''' </summary>
	Private Sub ShowStepFrm(ByVal CellType As String, ByVal CellData As String, ByVal NxtCelType As String, ByVal NxtCellData As Object)
		StepModeFrm.Left = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width - StepModeFrm.Width
		StepModeFrm.Top = 10
		StepModeFrm.Label1.Text = "Last Cell Type :" & CellType
		StepModeFrm.Label2.Text = "Last Cell Data :" & CellData
		StepModeFrm.Label3.Text = "Next Cell Type :" & NxtCelType
		StepModeFrm.Label4.Text = "Next Cell Data :" & NxtCellData
		StepModeFrm.ShowDialog()
	End Sub

	''' <summary>
	''' "*MC(x,y)" clicks the left and "*MR(x,y)" the right button at screen point x,y, on the page
	''' the browser shows there: the point is moved into the page by the place of its window.
	''' </summary>
	Private Sub ProcessMouseClick(ByVal Cmd As String)
		' Takes the text between the parentheses: for "*MC(300,400)", Mid from 5 for 7 characters
		' gives "300,400".
		Dim XY() As String = Split(Mid(Cmd, 5, Len(Cmd) - 5), ",")
		' Estimates the screen position of the page's top-left corner as half the side border plus
		' screenX, and the browser's top bar height plus screenY. With screenX 0, outer and inner
		' widths 1920 and 1904, screenY 143 and heights 912 and 800, that is (8, 255), so a click
		' at (300,400) lands at (292,145) in the page.
		Dim PageAt As Object = fff.ExecuteScript("return [window.screenX + (window.outerWidth - window.innerWidth) / 2, window.screenY + window.outerHeight - window.innerHeight];")
		Dim Act As New Interactions.Actions(fff.WrappedDriver)
		Act.MoveToLocation(CInt(XY(0)) - CInt(PageAt(0)), CInt(XY(1)) - CInt(PageAt(1)))
		' The third character picks the button: "R" gives a right click, anything else a left
		' click.
		If UCase(Mid(Cmd, 3, 1)) = "R" Then
			Act.ContextClick()
		Else
			Act.Click()
		End If
		Act.Perform()
	End Sub

	''' <summary>
	''' One-shot timer: it disables itself and signals DoWait that the interval has passed.
	''' </summary>
	Private Sub WTimer_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles WTimer.Tick
		EndTimer = True
		WTimer.Enabled = False
	End Sub
	Private Sub StartBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartBtn.Click
		GotFirstTime = False
		IsBusy = False
		' If the browser turns out not to be open, FirstTime stays True, so the next activation of
		' this form runs browser setup again.
		FirstTime = True
		' This captures the page the user navigated to, and CallLoading shows it in the options
		' dialog. fff exists only when the Activated setup started the browser.
		If fff Is Nothing Then
			MsgBox("The browser is not open. Please click Exit and retry.")
			Exit Sub
		End If
		' FirstTime is cleared again so activations while the loading dialogs open and close do
		' not rerun setup.
		FinalURL = fff.Url.ToString()
		FirstTime = False
		CallLoading()

	End Sub
	Private Sub SettingsBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
	End Sub
	Private Sub HelpBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpBtn.Click
		ShowHDLHelp()
	End Sub
	''' <summary>
	''' Closing goes through FormClosing, which quits the browser and shows Form2.
	''' </summary>
	Private Sub ExitBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitBtn.Click
		Me.Close()
	End Sub
	''' <summary>
	''' Fires around every script run on fff, including the readyState polls in DoWaitForRefresh.
	''' </summary>
	Private Sub fff_ScriptExecuting(ByVal sender As Object, ByVal e As WebDriverScriptEventArgs) Handles fff.ScriptExecuting
		ScriptFlag = True
	End Sub

	Private Sub fff_ScriptExecuted(ByVal sender As Object, ByVal e As WebDriverScriptEventArgs) Handles fff.ScriptExecuted
		ScriptFlag = False
	End Sub
End Class
