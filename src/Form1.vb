Imports OpenQA.Selenium
Imports OpenQA.Selenium.Chrome
Imports OpenQA.Selenium.Firefox
Imports OpenQA.Selenium.Edge

''' <summary>
''' The capture window: it starts a browser under Selenium, lets the user reach a form, then runs
''' CaptureScript on the newest window and writes one Form2 grid column per field. Closing it, with
''' or without a capture, quits the browser.
''' </summary>
Friend Class Form1
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' "I" inserts only the fields missing from Form2's grid; anything else records a new form.
	''' </summary>
	Public NewOrInsertMissing As String = ""
	''' <summary>
	''' The driver made by one of the three Setup functions in Form1_Load. It is Nothing after a
	''' failed start and after closing, and every other method here uses it.
	''' </summary>
	Private ff As IWebDriver

	''' <summary>
	''' Returns one entry per field in document order: tag, type, id, name, heading, XPath and a
	''' list (option texts of a select, values of a radio group). Radios sharing a name make one
	''' entry.
	''' </summary>
	Private Const CaptureScript As String = _
		"var ids = {}, all = document.getElementsByTagName('*');" & _
		"for (var i = 0; i < all.length; i++) { var d = all[i].getAttribute('id'); if (d) ids[d] = (ids[d] || 0) + 1; }" & _
		"function txt(s) { return (s || '').replace(/\s+/g, ' ').trim(); }" & _
		"function xp(e) {" & _
		"  var p = '';" & _
		"  for (; e && e.nodeType == 1; e = e.parentNode) {" & _
		"    var d = e.getAttribute('id');" & _
		"    if (d && ids[d] == 1 && d.indexOf('\'') < 0) return '//*[@id=\'' + d + '\']' + p;" & _
		"    var n = 1;" & _
		"    for (var s = e.previousElementSibling; s; s = s.previousElementSibling) if (s.nodeName == e.nodeName) n++;" & _
		"    p = '/' + e.nodeName.toLowerCase() + '[' + n + ']' + p;" & _
		"  }" & _
		"  return p;" & _
		"}" & _
		"function lab(e) {" & _
		"  if (!e.labels || !e.labels.length) return '';" & _
		"  var c = e.labels[0].cloneNode(true), q = c.querySelectorAll('input,select,textarea,button');" & _
		"  for (var i = 0; i < q.length; i++) q[i].parentNode.removeChild(q[i]);" & _
		"  return txt(c.textContent).replace(/\s*:$/, '');" & _
		"}" & _
		"var texts = ['text', 'email', 'number', 'tel', 'url', 'search', 'date', 'time', 'datetime-local', 'month', 'week'];" & _
		"var out = [], radios = {}, els = document.querySelectorAll('input,select,textarea,button,a[href]');" & _
		"for (var i = 0; i < els.length; i++) {" & _
		"  var e = els[i], tag = e.tagName.toUpperCase(), ty = '';" & _
		"  var t = (tag == 'INPUT' || tag == 'BUTTON') ? String(e.type).toLowerCase() : '';" & _
		"  var id = e.getAttribute('id') || '', nm = e.getAttribute('name') || '';" & _
		"  if (tag == 'INPUT') {" & _
		"    if (t == 'password') ty = 'Password'; else if (t == 'checkbox') ty = 'Checkbox'; else if (t == 'radio') ty = 'Radio';" & _
		"    else if (t == 'submit') ty = 'Submit'; else if (t == 'button') ty = 'Button'; else if (t == 'reset') ty = 'Reset';" & _
		"    else if (t == 'image') ty = 'Image Link'; else if (texts.indexOf(t) >= 0) ty = 'Text';" & _
		"  } else if (tag == 'SELECT') ty = 'Select';" & _
		"  else if (tag == 'TEXTAREA') ty = 'TextArea';" & _
		"  else if (tag == 'BUTTON') ty = t == 'reset' ? 'Reset' : (t == 'button' ? 'Button' : 'Submit');" & _
		"  else if (tag == 'A') ty = e.querySelector('img') ? 'Image Link' : 'Link';" & _
		"  if (!ty) continue;" & _
		"  if (ty == 'Radio') {" & _
		"    var k = nm ? 'n:' + nm : 'i:' + (id || i);" & _
		"    if (radios[k]) { radios[k][6].push(e.value); continue; }" & _
		"    radios[k] = [tag, ty, id, nm, txt(e.title) || nm || id, xp(e), [e.value]];" & _
		"    out.push(radios[k]); continue;" & _
		"  }" & _
		"  var h = lab(e) || txt(e.title);" & _
		"  if (!h && tag == 'INPUT' && ty != 'Text' && ty != 'Password' && ty != 'Checkbox') h = txt(e.value || e.alt);" & _
		"  if (!h && (tag == 'BUTTON' || tag == 'A')) h = txt(e.innerText || e.textContent);" & _
		"  if (!h && tag == 'A') { var im = e.querySelector('img'); if (im) h = txt(im.alt || im.title); }" & _
		"  var o = [];" & _
		"  if (ty == 'Select') for (var j = 0; j < e.options.length; j++) o.push(e.options[j].text);" & _
		"  out.push([tag, ty, id, nm, h || nm || id, xp(e), o]);" & _
		"}" & _
		"return out;"

	''' <summary>
	''' The browser is started here, before Show returns, because mNew_Click reads
	''' BrowserStartedSuccessfully right after Show.
	''' </summary>
	Private Sub Form1_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim Success As Boolean
		' An error after the browser has started, such as a failed navigation to FrmURL, only
		' shows its message. BrowserStartedSuccessfully is already True by then, so the window
		' stays open.
		On Error GoTo InitError
		' Cleared first so that any early exit leaves it False for Form1_Shown and for mNew_Click.
		BrowserStartedSuccessfully = False
		Me.Top = 0
		Me.Left = 0
		If NewOrInsertMissing = "I" Then
			Label1.Text = "Please bring the form with the missing fields up in the browser window below and then click Capture"
		Else
			Label1.Text = "Please navigate to the HTML form in the browser window below and then click Capture"
		End If
		' Any setting other than "CH" or "EDGE", including an empty one, starts Firefox.
		If My.Settings.HDLBrowser = "CH" Then
			Success = SetupChromeForCapture()
		ElseIf My.Settings.HDLBrowser = "EDGE" Then
			Success = SetupEdgeForCapture()
		Else
			Success = SetupFireFoxForCapture()
		End If
		' A failed Setup function has already shown its message and quit its driver, so only the
		' flag is left to report the failure.
		If Not Success Then
			Exit Sub
		End If
		BrowserStartedSuccessfully = True
		If NewOrInsertMissing = "I" Then
			' In insert mode the browser opens at the saved form URL; a new capture starts on a
			' blank page.
			ff.Navigate().GoToUrl(FrmURL)
		Else
			ff.Navigate().GoToUrl("about:blank")
		End If
		Exit Sub
InitError:
		MsgBox(Err.Description)
	End Sub

	''' <summary>
	''' Capture missing items is shown without a check of the start, so a failed start closes the
	''' window here.
	''' </summary>
	Private Sub Form1_Shown(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Shown
		If Not BrowserStartedSuccessfully Then Me.Close()
	End Sub

	Private Function SetupChromeForCapture() As Boolean
		On Error GoTo ChromeErr
		Dim Options As ChromeOptions = New ChromeOptions
		' The driver executable is looked for in DrvFolder. HideCommandPromptWindow hides the
		' driver's console window when HideBrowWin is "Y".
		Dim service As ChromeDriverService = ChromeDriverService.CreateDefaultService(DrvFolder)
		If My.Settings.HideBrowWin = "Y" Then
			service.HideCommandPromptWindow = True
		Else
			service.HideCommandPromptWindow = False
		End If
		ff = New ChromeDriver(service, Options)
		PlaceBrowser()
		Return True
ChromeErr:
		Me.TopMost = True
		' Errors are sorted by lower-cased message text: a missing browser, a driver version
		' mismatch, and anything else.
		If InStr(LCase(Err.Description), "cannot find chrome binary") > 0 Then
			MsgBox("Error in starting Chrome Browser" & vbCrLf & Err.Description & vbCrLf & "Please download and intall Chrome browser and try again")
		ElseIf InStr(LCase(Err.Description), "this version of chromedriver only supports") > 0 Then
			' On Yes the driver update dialog opens modally in "Capture" mode. Either way the
			' function still returns False, so this window closes in Form1_Shown.
			If MsgBox("Error in starting Chrome Browser" & vbCrLf & Err.Description & vbCrLf & vbCrLf & "Please download and intall matching Chrome Driver and try again" & vbCrLf & vbCrLf & "Do you want to download and install the matching Chrome Driver now?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
				KillConsoleWindow("Chrome")
				UpdChromeFrm.CallMode = "Capture"
				UpdChromeFrm.ShowDialog()
			End If
		Else
			MsgBox("Error in starting browser" & vbCrLf & Err.Description)
		End If
		' ff is still Nothing if the constructor threw. If the browser did start but PlaceBrowser
		' failed, it is quit here so no browser window is left open.
		If Not (ff Is Nothing) Then
			ff.Quit()
			ff = Nothing
		End If
		KillConsoleWindow("Chrome")
		Return False
	End Function

	Private Function SetupFireFoxForCapture() As Boolean
		On Error GoTo FFErr
		Dim Options As FirefoxOptions = New FirefoxOptions
		' Firefox is started from the path that UpdDrvManually.GetFireFoxPath returns, not from a
		' path Selenium finds by itself.
		Options.BrowserExecutableLocation = UpdDrvManually.GetFireFoxPath
		Dim service As FirefoxDriverService = FirefoxDriverService.CreateDefaultService(DrvFolder)
		If My.Settings.HideBrowWin = "Y" Then
			service.HideCommandPromptWindow = True
		Else
			service.HideCommandPromptWindow = False
		End If
		ff = New FirefoxDriver(service, Options)
		PlaceBrowser()
		Return True
FFErr:
		Me.TopMost = True
		If InStr(LCase(Err.Description), "expected browser binary location") > 0 Then
			MsgBox("Error in starting Firefox Browser:" & vbCrLf & Err.Description & vbCrLf & "Please download and intall Firefox browser and try again")
		Else
			MsgBox("Error in starting FireFox browser:" & vbCrLf & Err.Description)
		End If
		If Not (ff Is Nothing) Then
			ff.Quit()
			ff = Nothing
		End If
		KillConsoleWindow("Firefox")
		Return False
	End Function

	Private Function SetupEdgeForCapture() As Boolean
		On Error GoTo EdgeErr
		Dim Options As EdgeOptions = New EdgeOptions
		Dim service As EdgeDriverService = EdgeDriverService.CreateDefaultService(DrvFolder)
		If My.Settings.HideBrowWin = "Y" Then
			service.HideCommandPromptWindow = True
		Else
			service.HideCommandPromptWindow = False
		End If
		ff = New EdgeDriver(service, Options)
		PlaceBrowser()
		Return True
EdgeErr:
		Me.TopMost = True
		If InStr(LCase(Err.Description), "cannot find msedge binary") > 0 Then
			MsgBox("Error in starting Edge Browser" & vbCrLf & Err.Description & vbCrLf & "Please download and intall MS Edge browser and try again")
		ElseIf InStr(LCase(Err.Description), "this version of microsoft edge webdriver only supports") > 0 Or InStr(LCase(Err.Description), "this version of msedgedriver only supports") > 0 Or InStr(LCase(Err.Description), "the driver can be downloaded") > 0 Then
			If MsgBox("Error in starting MS Edge Browser" & vbCrLf & Err.Description & vbCrLf & vbCrLf & "Please download and intall matching MS Edge Driver and try again" & vbCrLf & vbCrLf & "Do you want to download and install the matching MS Edge Driver now?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
				KillConsoleWindow("EDGE")
				UpdEdgeDriver.CallMode = "Capture"
				UpdEdgeDriver.EdgeVer = ""
				UpdEdgeDriver.ShowDialog()
			End If
		Else
			MsgBox("Error in starting browser" & vbCrLf & Err.Description)
		End If
		If Not (ff Is Nothing) Then
			ff.Quit()
			ff = Nothing
		End If
		KillConsoleWindow("Edge")
		Return False
	End Function

	''' <summary>
	''' The browser fills the screen under this window, which stays on top of it.
	''' </summary>
	Private Sub PlaceBrowser()
		Dim NewPosition As Drawing.Point
		NewPosition.X = 0
		' Example: with this window 200 px tall on a 1920x1080 screen, the browser goes to (0,
		' 190) at 1920x865. That is 1080 - 200 - 15, so it overlaps this window by 10 px at the
		' top.
		NewPosition.Y = Me.Height - 10
		ff.Manage().Window.Position = NewPosition
		Dim mySize As New Drawing.Size(System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width, System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height - Me.Height - 15)
		ff.Manage().Window.Size = mySize
	End Sub

	Private Sub CaptureBtn_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles CaptureBtn.Click
		Dim Flds As Object
		On Error GoTo CaptureErr
		' The page may have opened in a new window or tab: the newest one is read.
		ff.SwitchTo().Window(ff.WindowHandles(ff.WindowHandles.Count - 1))
		' The script's array comes back as a collection whose entries are nested collections. Flds
		' is an Object, so the Flds(i)(j) and .Count uses below are late-bound.
		Flds = CType(ff, IJavaScriptExecutor).ExecuteScript(CaptureScript)
		If NewOrInsertMissing = "I" Then
			InsertMissing(Flds)
		Else
			NewCapture(Flds)
		End If
		' Resetting the mode makes the next opening of this window a new capture unless the caller
		' sets "I" again. The grid is then marked as having unsaved changes.
		NewOrInsertMissing = ""
		Form2.mSave.Enabled = True
		Form2.SaveBtn.Enabled = True
		Form2.SavedChanges = False
		Me.Close()
		Exit Sub
CaptureErr:
		' After a failure the window stays open, so the user can adjust the page and click Capture
		' again.
		MsgBox("Error capturing the form" & vbCrLf & Err.Description)
	End Sub

	''' <summary>
	''' A fresh document with one column per field, from column 1.
	''' </summary>
	Private Sub NewCapture(ByVal Flds As Object)
		Dim i As Integer
		Form2.Grid1.NewFile()
		InitGrid()
		' The column count only grows. For example, with 20 columns and 12 fields, columns 1 to 12
		' are written and columns 13 to 19 keep whatever the grid holds.
		If Form2.Grid1.Cols < Flds.Count + 1 Then Form2.Grid1.Cols = Flds.Count + 1
		For i = 0 To Flds.Count - 1
			WriteField(i + 1, Flds(i))
		Next
		' The URL is read after the switch in CaptureBtn_Click, so it is the address of the newest
		' window.
		FrmURL = ff.Url
		Form2.Label1.Text = "URL:" & FrmURL
		Form2.FileName = ""
		Form2.Text = AppTitle
		Form2.DescTBox.Text = ""
	End Sub

	''' <summary>
	''' Fields that no column has yet (same id, name or XPath) are inserted at the active column,
	''' in page order.
	''' </summary>
	Private Sub InsertMissing(ByVal Flds As Object)
		Dim i, c, InsCol As Integer
		Dim Found As Boolean
		' Column 0 is not a field column, so an active cell there makes insertion start at column
		' 1.
		InsCol = Form2.Grid1.ActiveCell.Col
		If InsCol < 1 Then InsCol = 1
		For i = 0 To Flds.Count - 1
			Found = False
			For c = 1 To Form2.Grid1.Cols - 1
				' Grid rows 2, 3 and 5 hold id, name and XPath, as WriteField writes them from
				' entries 2, 3 and 5. A field counts as present when any one of its non-empty
				' values equals the cell text.
				If (Len(Flds(i)(2)) > 0 And Form2.Grid1.Cell(2, c).Text = Flds(i)(2)) Or (Len(Flds(i)(3)) > 0 And Form2.Grid1.Cell(3, c).Text = Flds(i)(3)) Or (Len(Flds(i)(5)) > 0 And Form2.Grid1.Cell(5, c).Text = Flds(i)(5)) Then
					Found = True
					Exit For
				End If
			Next
			If Not Found Then
				' Each insert pushes the later columns right. Moving InsCol forward keeps page
				' order: with active column 3, two missing fields land in 3 and 4 and the old
				' column 3 moves to 5.
				Form2.Grid1.InsertCol(InsCol, 1)
				WriteField(InsCol, Flds(i))
				InsCol = InsCol + 1
			End If
		Next
		' This module-level flag is cleared once the merge is done, and again in
		' Form1_FormClosing.
		InsertMissingFields = False
	End Sub

	''' <summary>
	''' Rows 0 to 5 of the column, then its cell kind and colours: text-like columns white, the
	''' others gray, links blue and underlined. Clicked items are left empty: 1 in a row clicks.
	''' </summary>
	Private Sub WriteField(ByVal Col As Integer, ByVal Fld As Object)
		Dim j As Integer
		For j = 0 To 5
			' Entries 0 to 5 are tag, type, id, name, heading and XPath. Entry 6, the option or
			' value list, is not written as cell text.
			Form2.Grid1.Cell(j, Col).Text = CStr(Fld(j))
		Next
		Form2.Grid1.Column(Col).Locked = False
		' The type in entry 1 picks the style. Submit, Button, Reset and any other type fall to
		' Case Else and get only the gray background.
		Select Case UCase(CStr(Fld(1)))
			Case "TEXT", "PASSWORD", "TEXTAREA"
				Form2.Grid1.Range(6, Col, Form2.Grid1.Rows - 1, Col).BackColor = Color.White
			Case "SELECT"
				Form2.Grid1.Range(6, Col, Form2.Grid1.Rows - 1, Col).BackColor = Color.White
				Form2.Grid1.Column(Col).CellType = FlexCell.CellTypeEnum.ComboBox
				' A select's option texts, like a radio group's values below, become the column's
				' drop-down items. They are added to whatever items the column's combo box already
				' holds.
				For j = 0 To Fld(6).Count - 1
					Form2.Grid1.ComboBox(Col).Items.Add(CStr(Fld(6)(j)))
				Next
			Case "RADIO"
				Form2.Grid1.Range(6, Col, Form2.Grid1.Rows - 1, Col).BackColor = Color.FromArgb(225, 225, 225)
				Form2.Grid1.Column(Col).CellType = FlexCell.CellTypeEnum.ComboBox
				For j = 0 To Fld(6).Count - 1
					Form2.Grid1.ComboBox(Col).Items.Add(CStr(Fld(6)(j)))
				Next
			Case "CHECKBOX"
				Form2.Grid1.Range(6, Col, Form2.Grid1.Rows - 1, Col).BackColor = Color.FromArgb(225, 225, 225)
				Form2.Grid1.Column(Col).CellType = FlexCell.CellTypeEnum.CheckBox
			Case "LINK", "IMAGE LINK"
				Form2.Grid1.Range(6, Col, Form2.Grid1.Rows - 1, Col).BackColor = Color.FromArgb(225, 225, 225)
				Form2.Grid1.Range(6, Col, Form2.Grid1.Rows - 1, Col).ForeColor = Color.Blue
				Form2.Grid1.Range(6, Col, Form2.Grid1.Rows - 1, Col).FontUnderline = True
			Case Else
				Form2.Grid1.Range(6, Col, Form2.Grid1.Rows - 1, Col).BackColor = Color.FromArgb(225, 225, 225)
		End Select
		Form2.Grid1.Column(Col).Width = 100
	End Sub

	Private Sub CancelBtn_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles CancelBtn.Click
		Me.Close()
	End Sub

	''' <summary>
	''' Captured or not, the browser is quit and Form2 comes back.
	''' </summary>
	Private Sub Form1_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		' Errors are skipped so that a browser the user has already closed cannot stop the flags
		' from being reset or Form2 from coming back.
		On Error Resume Next
		If Not (ff Is Nothing) Then
			ff.Quit()
			ff = Nothing
		End If
		NewOrInsertMissing = ""
		InsertMissingFields = False
		Form2.WindowState = FormWindowState.Maximized
		Form2.Show()
	End Sub
End Class
