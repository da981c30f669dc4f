''' <summary>
''' Drives one step of a Selenium browser session: GetAndSetItem locates a page element through a
''' chain of fallbacks, then types into it, selects in it, ticks it or clicks it according to the
''' item type, and reports success as a Boolean. Radio buttons go through FindRadioItem, which
''' matches on id, name and value before falling back to XPath. Two module fields carry window state
''' between calls, so a popup that appeared during one step is switched to at the start of the next
''' step and left once it closes. Browser alerts are accepted after each action through
''' isAlertDialogPresent. PaintTheRow colours a grid row by outcome, and tdiff formats the span
''' between two date strings.
''' </summary>
Module CommonCode
    ''' <summary>
    ''' Handle of the window the last step worked in; rewritten at the start of every GetAndSetItem
    ''' call.
    ''' </summary>
    Dim CurWinHndl As String = ""
    ''' <summary>
    ''' Set when a step switched to a newer window, so that the next call can return to the first
    ''' window once the popup has closed and only one handle is left.
    ''' </summary>
    Dim PopupOpened As Boolean = False
    ' finds the item and sets the value as requested
    Function GetAndSetItem(fff As OpenQA.Selenium.IWebDriver, ItemTagName As String, ItemType As String, ItemID As String, ItemName As String,
                           ItemTitle As String, ItemXPath As String, ItemValue As String, RowNum As Integer) As Boolean
        ' A popup from an earlier step has closed, so go back to the only remaining window and
        ' clear the flag before the handles are compared below.
        If PopupOpened And fff.WindowHandles.Count = 1 Then
            fff.SwitchTo.Window(fff.WindowHandles(0))
            Threading.Thread.Sleep(1000)
            PopupOpened = False
        End If
        CurWinHndl = fff.CurrentWindowHandle
        Dim ItmEl As OpenQA.Selenium.IWebElement = Nothing
        ' Any window later in WindowHandles than the current one is treated as a popup and becomes
        ' the target; frame 0 is entered if it exists, and a page with no frames stays at its top
        ' level.
        If CurWinHndl <> fff.WindowHandles(fff.WindowHandles.Count - 1) Then      'there can be popups
            fff.SwitchTo.Window(fff.WindowHandles(fff.WindowHandles.Count - 1))
            Threading.Thread.Sleep(500)
            CurWinHndl = fff.WindowHandles(fff.WindowHandles.Count - 1)
            Try
                fff.SwitchTo.Frame(0)
            Catch ex As Exception
            End Try
            PopupOpened = True
        End If

        ' find an item to work on
        If InStr(LCase(ItemType), "frame") > 0 Then
            fff.SwitchTo.Frame(0)
            Threading.Thread.Sleep(200)
            Return True
        ElseIf UCase(ItemType) = "RADIO" Then
            ' The radio path returns before the alert check at the end, so it accepts an alert
            ' raised by this click itself.
            If FindRadioItem(fff, ItemTagName, ItemType, ItemID, ItemName, ItemTitle, ItemXPath, ItemValue, RowNum, ItmEl) Then
                ' FindRadioItem always sets ItmEl when it returns True, so this click never gets
                ' Nothing.
                ItmEl.Click()
                If isAlertDialogPresent(fff) Then fff.SwitchTo().Alert().Accept()
                Return True
            Else
                Return False
            End If
        Else
            ' The locator fallbacks run in this order: XPath, id, name, then tag scans on title,
            ' value, innerText, innerHTML and href. Each stage runs only while ItmEl is still
            ' Nothing, and a FindElement miss throws, which the Catch turns into an optional log
            ' line.
            Try
                If ItemXPath.Length > 0 Then
                    ItmEl = fff.FindElement(OpenQA.Selenium.By.XPath(ItemXPath))
                End If
            Catch ex As Exception
                If Main.Debugging Then
                    Form32.LogTxt.AppendText(vbCrLf & "Not found through ItemXPath." & ex.Message)
                    Form32.LogTxt.ScrollToCaret()
                End If
            End Try
            Try
                If ItmEl Is Nothing AndAlso ItemID.Length > 0 Then
                    ItmEl = fff.FindElement(OpenQA.Selenium.By.Id(ItemID))
                End If
            Catch ex As Exception
                If Main.Debugging Then
                    Form32.LogTxt.AppendText(vbCrLf & "Not found through ItemXPath and ItemID:" & ItemID & ex.Message)
                    Form32.LogTxt.ScrollToCaret()
                End If
            End Try
            Try
                If ItmEl Is Nothing AndAlso ItemName.Length > 0 Then
                    ItmEl = fff.FindElement(OpenQA.Selenium.By.Name(ItemName))
                End If
            Catch ex As Exception
                If Main.Debugging Then
                    Form32.LogTxt.AppendText(vbCrLf & "Not found through ItemXPath ItemID and Name:" & ItemName & ex.Message)
                    Form32.LogTxt.ScrollToCaret()
                End If
            End Try

            ' just go in the order in the screen
            Try
                ' Title matching ignores case and has no Exit For, so when several elements of
                ' ItemTagName share the title, the last one in page order is used.
                If ItmEl Is Nothing And Len(ItemTitle) > 0 Then       'search through title
                    For Each itm As OpenQA.Selenium.IWebElement In fff.FindElements(OpenQA.Selenium.By.TagName(ItemTagName))
                        If LCase(ItemTitle) = LCase(itm.GetAttribute("title")) Then
                            ItmEl = itm
                        End If
                    Next
                End If
            Catch ex As Exception
                If Main.Debugging Then
                    Form32.LogTxt.AppendText(vbCrLf & "Not found through ItemXPath, ItemID, ItemName and ItemTitle:" & ItemTitle & ex.Message)
                    Form32.LogTxt.ScrollToCaret()
                End If
            End Try
            Try
                ' Like the title scan, the value scan keeps the last match: with ItemValue Save,
                ' the last element whose value is save in any letter case is chosen.
                If ItmEl Is Nothing Then       'search through value
                    For Each itm As OpenQA.Selenium.IWebElement In fff.FindElements(OpenQA.Selenium.By.TagName(ItemTagName))
                        If LCase(ItemValue) = LCase(itm.GetAttribute("value")) Then
                            ItmEl = itm
                        End If
                    Next
                End If
            Catch ex As Exception
                If Main.Debugging Then
                    Form32.LogTxt.AppendText(vbCrLf & "Not found through ItemXPath, ItemID, ItemName,ItemTitle and TagName with ItemValue:" & ItemValue & ex.Message)
                    Form32.LogTxt.ScrollToCaret()
                End If
            End Try
            Try
                ' From here on the scans stop at the first match, so for text and markup the
                ' earliest element in page order wins.
                If ItmEl Is Nothing Then       'search through innerText
                    For Each itm As OpenQA.Selenium.IWebElement In fff.FindElements(OpenQA.Selenium.By.TagName(ItemTagName))
                        If LCase(ItemValue) = LCase(itm.GetAttribute("innerText")) Then
                            ItmEl = itm
                            Exit For
                        End If
                    Next
                End If
            Catch ex As Exception
                If Main.Debugging Then
                    Form32.LogTxt.AppendText(vbCrLf & "Not found through ItemXPath, ItemID, ItemName,ItemTitle and TagName with innerText:" & ItemValue & ex.Message)
                    Form32.LogTxt.ScrollToCaret()
                End If
            End Try
            Try
                If ItmEl Is Nothing Then       'search through innerHTML
                    For Each itm As OpenQA.Selenium.IWebElement In fff.FindElements(OpenQA.Selenium.By.TagName(ItemTagName))
                        ' The whole innerHTML must equal ItemValue after lower-casing, so an
                        ' element with nested tags matches only when ItemValue carries the same
                        ' markup.
                        If LCase(ItemValue) = LCase(itm.GetAttribute("innerHTML")) Then
                            ItmEl = itm
                            Exit For
                        End If
                    Next
                End If
            Catch ex As Exception
                If Main.Debugging Then
                    Form32.LogTxt.AppendText(vbCrLf & "Not found through ItemXPath, ItemID, ItemName,ItemTitle and TagName with innerHTML:" & ItemValue & ex.Message)
                    Form32.LogTxt.ScrollToCaret()
                End If
            End Try
            Try
                ' href is compared with ItemTitle, not ItemValue, and the full attribute text must
                ' match.
                If ItmEl Is Nothing And Len(ItemTitle) > 0 Then       'search through href
                    For Each itm As OpenQA.Selenium.IWebElement In fff.FindElements(OpenQA.Selenium.By.TagName(ItemTagName))
                        If LCase(ItemTitle) = LCase(itm.GetAttribute("href")) Then
                            ItmEl = itm
                            Exit For
                        End If
                    Next
                End If
            Catch ex As Exception
                If Main.Debugging Then
                    Form32.LogTxt.AppendText(vbCrLf & "Not found through ItemXPath, ItemID, ItemName,ItemTitle and TagName with href:" & ItemValue & ex.Message)
                    Form32.LogTxt.ScrollToCaret()
                End If
            End Try
            ' Once an element is found, the item type picks the action; any exception during the
            ' action makes the result False instead of escaping.
            Try
                If ItmEl IsNot Nothing Then
                    If UCase(ItemType) = "TEXT" Or UCase(ItemType) = "TEXTAREA" Or UCase(ItemType) = "PASSWORD" Then
                        ItmEl.Click()
                        ' Clicking first gives the field focus; Clear runs only when the field
                        ' shows text or holds a value.
                        If ItmEl.Text.Length > 0 Or ItmEl.GetAttribute("value").Length > 0 Then
                            ItmEl.Clear()
                        End If
                        ' The marker <HDLNULL>, in any letter case, leaves the field empty after
                        ' the clear instead of typing.
                        If UCase(ItemValue) <> "<HDLNULL>" Then
                            ItmEl.SendKeys(ItemValue)
                        End If
                    ElseIf UCase(ItemType) = "SELECT" Then
                        Dim sselectvalue As New OpenQA.Selenium.Support.UI.SelectElement(ItmEl)
                        ' Matches the option's visible text; a missing option throws, and the step
                        ' then returns False.
                        sselectvalue.SelectByText(ItemValue)
                        ItmEl.SendKeys(OpenQA.Selenium.Keys.Shift)    ' this caused onchange to fire
                        Threading.Thread.Sleep(10)
                    ElseIf UCase(ItemType) = "RADIO" Then
                        ItmEl.Click()
                    ElseIf UCase(ItemType) = "CHECKBOX" Then    ' accepts a value of true or false in the ItemStartX
                        ' CBool accepts True or False or a number, so 1 ticks the box and 0
                        ' unticks it, while other text throws and fails the step. The box is
                        ' clicked only when its state differs, so repeating the step changes
                        ' nothing.
                        If CBool(ItemValue) Then
                            If Not ItmEl.Selected Then ItmEl.Click()
                        Else
                            If ItmEl.Selected Then ItmEl.Click()
                        End If
                    Else    ' assume the rest are buttons etc. that can be clicked
                        Try
                            ItmEl.Click()
                        Catch ex As OpenQA.Selenium.ElementClickInterceptedException
                            ' When another element would receive the click, Enter is sent to this
                            ' element instead.
                            ItmEl.SendKeys(OpenQA.Selenium.Keys.Enter)
                        Catch ex As Exception
                            ' Any other failed click goes to the outer Catch, which fails the step.
                            Throw
                        End Try
                    End If
                    ' some checks
                    GetAndSetItem = True
                    ' For image links whose title contains Search:, the extra pause gives the page
                    ' time before the alert check below.
                    If LCase(ItemType) = "image link" Then      'image links are used in search
                        If InStr(ItemTitle, "Search:") > 0 Then '      I actually hit an alert here
                            Threading.Thread.Sleep(1500)
                        End If
                    End If
                Else
                    GetAndSetItem = False
                End If
            Catch ex As Exception
                GetAndSetItem = False
            End Try
            ' This runs whether or not the action succeeded, so an open alert is accepted before
            ' the next step while the result set above is kept.
            Threading.Thread.Sleep(100)
            If isAlertDialogPresent(fff) Then
                fff.SwitchTo().Alert().Accept()
                Threading.Thread.Sleep(100)
            End If
        End If
    End Function
    ''' <summary>
    ''' Locates a radio input into ItemEl and returns whether one was found; on failure ItemEl is
    ''' reset to Nothing. The stages go from most to least specific, and each runs only if the
    ''' earlier ones failed.
    ''' </summary>
    Private Function FindRadioItem(fff As OpenQA.Selenium.IWebDriver, ItemTagName As String, ItemType As String, ItemID As String, ItemName As String, ItemTitle As String, ItemXPath As String, ItemValue As String,
            RowNum As Integer, ByRef ItemEl As OpenQA.Selenium.IWebElement) As Boolean
        Dim FoundIt As Boolean = False
        FoundIt = False
        Dim ST As String = CStr(System.DateTime.Now)
        Dim ET As String = CStr(System.DateTime.Now)

        ' Every input on the page is scanned; a radio must match both id and value, ignoring case,
        ' and with no Exit For the last match in page order is kept.
        If Len(ItemID) > 0 And FoundIt = False Then     ' ID would be the most specific
            For Each itm As OpenQA.Selenium.IWebElement In fff.FindElements(OpenQA.Selenium.By.TagName("INPUT"))
                If UCase(itm.GetAttribute("type")) = "RADIO" Then
                    If UCase(itm.GetAttribute("id")) = UCase(ItemID) And UCase(itm.GetAttribute("value")) = UCase(ItemValue) Then
                        ItemEl = itm
                        FoundIt = True
                    End If
                End If
            Next
        End If

        If FoundIt = False And Len(ItemName) > 0 Then
            For Each itm As OpenQA.Selenium.IWebElement In fff.FindElements(OpenQA.Selenium.By.TagName("INPUT"))
                If UCase(itm.GetAttribute("type")) = "RADIO" Then
                    If UCase(itm.GetAttribute("name")) = UCase(ItemName) And UCase(itm.GetAttribute("value")) = UCase(ItemValue) Then
                        ItemEl = itm
                        FoundIt = True
                    End If
                End If
            Next
        End If

        ' InStr is case-sensitive here, so only names or ids containing upper-case LOV reach this
        ' stage. It drops the value test and takes the last radio matching the id, or failing that
        ' the name.
        If FoundIt = False And (InStr(ItemName, "LOV") > 0 Or InStr(ItemID, "LOV") > 0) Then
            If Len(ItemID) > 0 Then
                For Each itm As OpenQA.Selenium.IWebElement In fff.FindElements(OpenQA.Selenium.By.TagName("INPUT"))
                    If UCase(itm.GetAttribute("type")) = "RADIO" Then
                        If UCase(itm.GetAttribute("id")) = UCase(ItemID) Then
                            ItemEl = itm
                            FoundIt = True
                        End If
                    End If
                Next
            End If
            If FoundIt = False And Len(ItemName) > 0 Then
                For Each itm As OpenQA.Selenium.IWebElement In fff.FindElements(OpenQA.Selenium.By.TagName("INPUT"))
                    If UCase(itm.GetAttribute("type")) = "RADIO" Then
                        If UCase(itm.GetAttribute("name")) = UCase(ItemName) Then
                            ItemEl = itm
                            FoundIt = True
                        End If
                    End If
                Next
            End If
        End If

        If FoundIt = False Then
            Try
                ' XPath is tried after the attribute scans, and any element it returns counts as
                ' found, even if it is not a radio.
                If ItemXPath.Length > 0 Then
                    ItemEl = fff.FindElement(OpenQA.Selenium.By.XPath(ItemXPath))
                    If Main.Debugging Then
                        Form32.LogTxt.AppendText(vbCrLf & "Radio Item found through XPath.")
                        Form32.LogTxt.ScrollToCaret()
                    End If
                    FoundIt = True
                End If
            Catch ex As Exception
                If Main.Debugging Then
                    Form32.LogTxt.AppendText(vbCrLf & "Radio Item Not found through ItemXPath." & ex.Message)
                    Form32.LogTxt.ScrollToCaret()
                End If
            End Try
        End If

        ' This is the last resort, matching id alone and ignoring value. It is reached, for
        ' example, when an id is given with a value that differs from the radio's value attribute
        ' and no XPath matches.
        If FoundIt = False And Len(ItemID) > 0 Then ' Id Only
            For Each itm As OpenQA.Selenium.IWebElement In fff.FindElements(OpenQA.Selenium.By.TagName("INPUT"))
                If UCase(itm.GetAttribute("type")) = "RADIO" Then
                    If UCase(itm.GetAttribute("id")) = UCase(ItemID) Then
                        ItemEl = itm
                        FoundIt = True
                    End If
                End If
            Next
        End If


        If FoundIt Then
            Return True
        Else
            ItemEl = Nothing
            Return False
        End If
    End Function

    ''' <summary>
    ''' Colours grid row RowNum by outcome and marks the grid as unsaved so that the save controls
    ''' become available.
    ''' </summary>
    Public Sub PaintTheRow(RowFlag As Boolean, RowNum As Integer)
        ' Any error in grid access is skipped, so the save controls below are still enabled even
        ' for an invalid RowNum.
        On Error Resume Next
        If RowFlag Then
            ' Success repaints columns 1 to Cols - 1 as one range, replacing any error colours
            ' already there.
            Form2.Grid1.Range(RowNum, 1, RowNum, Form2.Grid1.Cols - 1).BackColor = RowSuccColor
        ElseIf RowFlag = False Then
            For icol = 1 To Form2.Grid1.Cols - 1
                ' On failure, cells already in ColErrColor keep it, so column error marks stay
                ' visible; the other cells turn RowErrColor.
                If Form2.Grid1.Cell(RowNum, icol).BackColor <> ColErrColor Then Form2.Grid1.Cell(RowNum, icol).BackColor = RowErrColor

            Next
        End If
        Form2.mSave.Enabled = True
        Form2.SaveBtn.Enabled = True
        Form2.SavedChanges = False
    End Sub
    Private Function isAlertDialogPresent(driver As OpenQA.Selenium.IWebDriver) As Boolean
        ' AlertIsPresent returns the alert, or Nothing when none is open, instead of throwing, so
        ' this check does not wait.
        If SeleniumExtras.WaitHelpers.ExpectedConditions.AlertIsPresent().Invoke(driver) Is Nothing Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Returns the span from startdate to enddate as text, folding whole days into hours; both
    ''' strings are read by Date.Parse under the current culture.
    ''' </summary>
    Public Function tdiff(startdate As String, enddate As String) As String
        Dim tmkdate As TimeSpan = Date.Parse(enddate) - Date.Parse(startdate)
        Dim tdifer As String = ""
        ' For example, a span of 1 day 2 hours 3 minutes 4 seconds gives 26 hours: 3 minutes 4
        ' Seconds 0 Milliseconds; with no whole days, both branches give the same text.
        If tmkdate.Days > 0 Then
            tdifer = String.Format("{0} hours: {1} minutes {2} Seconds {3} Milliseconds", (tmkdate.Days * 24) + tmkdate.Hours, tmkdate.Minutes, tmkdate.Seconds, tmkdate.Milliseconds)
        Else
            tdifer = String.Format("{0} hours: {1} minutes {2} Seconds {3} Milliseconds", tmkdate.Hours, tmkdate.Minutes, tmkdate.Seconds, tmkdate.Milliseconds)
        End If

        Return tdifer
    End Function
End Module
