' Holds the menu click handlers for the form's Grid1 sheet. In that sheet, row 1 names each
' column's type, data starts at row 6, and the file's last four rows carry settings. Most editing
' handlers first save the grid to tmphdl.cel under TempPath, then make the change, then relabel
' and enable mUndo so the step can be reversed. Some handlers also call EnableSave. The capture
' handlers hide the form, push a keystroke, and take the clipboard image into the MouseCoord
' dialog. They then write the coordinates that dialog leaves in MyX, MyY and MouseLRButton into
' the grid. Opening a file checks the header, pulls out the trailing setting rows, then trims them
' off the grid.
Imports System.Threading

Partial Public Class Form2
    Inherits System.Windows.Forms.Form


#Region "ClassicMenus"
    ''' <summary>
    ''' Fills blank cells in each column that ColIsText rejects with the value and font of row 6,
    ''' then recolors them by the column type in row 1. For example, if column 3 has text in rows 6
    ''' to 9 but row 8 is blank, row 8 gets row 6's text. TEXT, SELECT and TEXTAREA cells keep their
    ''' background. Errors are skipped silently.
    ''' </summary>
    Public Sub mAutoFillAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mAutoFillAll.Click
        On Error Resume Next
        Dim ClF As Integer
        Dim ClC As Integer
        Dim RpF As Integer
        Dim RpC As Integer
        ' The snapshot is taken before any cell is touched, so Undo Autofill restores the grid as
        ' it was.
        Grid1.SaveFile(TempPath + "\tmphdl.cel")
        'check how many rows has data
        For ClF = 1 To (Grid1.Rows - 1)
            For ClC = 1 To (Grid1.Cols - 1)
                If Len(Grid1.Cell(ClF, ClC).Text) > 0 Then
                    RpF = ClF
                End If
            Next
        Next
        'check how many cols have data
        For ClF = 1 To (Grid1.Cols - 1)
            For ClC = 1 To (Grid1.Rows - 1)
                If Len(Grid1.Cell(ClC, ClF).Text) > 0 Then
                    RpC = ClF
                End If
            Next
        Next
        For ClC = 1 To RpC
            If ColIsText(Grid1.Cell(1, ClC).Text) = False Then
                ' Rows below 6 are header or hidden rows and are never filled.
                For ClF = 6 To RpF
                    If Len(Trim(Grid1.Cell(ClF, ClC).Text)) = 0 Then
                        Grid1.Cell(ClF, ClC).Text = (Grid1.Cell(6, ClC).Text)
                        Select Case UCase(Grid1.Cell(1, ClC).Text)
                            Case "TEXT"
                            Case "SELECT"
                            Case "TEXTAREA"
                            Case "TIMEDELAY"
                                Grid1.Cell(ClF, ClC).BackColor = Color.FromArgb(198, 255, 198) 'System.Drawing.Color.LightGreen
                            Case "KEYSTROKE"
                                Grid1.Cell(ClF, ClC).BackColor = Color.FromArgb(255, 255, 200) 'System.Drawing.Color.LightYellow
                            Case Else
                                'All the rest go in gray
                                Grid1.Cell(ClF, ClC).BackColor = Color.FromArgb(225, 225, 225)
                        End Select
                        Grid1.Cell(ClF, ClC).ForeColor = Grid1.Cell(6, ClC).ForeColor
                        Grid1.Cell(ClF, ClC).Font = Grid1.Cell(6, ClC).Font
                        Grid1.Cell(ClF, ClC).FontSize = Grid1.Cell(6, ClC).FontSize
                    End If
                Next
                ' Autofit runs once per filled column, after its cells have new text.
                Grid1.Column(ClC).AutoFit()
            End If
        Next
        mUndo.Text = "Undo Autofill"
        mUndo.Enabled = True
    End Sub
    ''' <summary>
    ''' Switches to Form1 in insert mode. It only does this once a URL has been captured and a cell
    ''' has been chosen.
    ''' </summary>
    Public Sub mCaptureMissingItems_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mCaptureMissingItems.Click
        If Len(FrmURL) = 0 Then
            MsgBox("Please click Capture button on toolbar first to record")
            Exit Sub
        End If
        If Grid1.ActiveCell.Col = 0 Then
            MsgBox("Please first select the cell where you want to insert items and then click right button")
            Exit Sub
        End If
        Me.WindowState = FormWindowState.Minimized
        ' InsertMissingFields and NewOrInsertMissing = "I" are set before Form1 is shown, so Form1
        ' can see that this is an insert rather than a new capture.
        InsertMissingFields = True
        Form1.NewOrInsertMissing = "I"
        Form1.Show()
    End Sub
    ''' <summary>
    ''' Clears the selected cells' contents. It then resets the background across whole rows, column
    ''' by column, based on the type in row 1.
    ''' </summary>
    Public Sub mClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mClear.Click, mClear1.Click
        Grid1.SaveFile((TempPath + "\tmphdl.cel"))
        Grid1.Selection.ClearAll()
        ' Whole rows are painted white first; the loop below only repaints the typed columns.
        ' Columns of any other type stay white here, unlike the gray used by Mark As Not Loaded.
        Grid1.Range(Grid1.Selection.FirstRow, 1, Grid1.Selection.LastRow, Grid1.Cols - 1).BackColor = Color.White
        For ClickRow As Integer = Grid1.Selection.FirstRow To Grid1.Selection.LastRow
            For ClickCol As Integer = 1 To Grid1.Cols - 1

                Select Case UCase(Grid1.Cell(1, ClickCol).Text)
                    Case "TEXT", "SELECT", "TEXTAREA", "PASSWORD"
                        Grid1.Cell(ClickRow, ClickCol).BackColor = Color.White
                    Case "TIMEDELAY"
                        Grid1.Cell(ClickRow, ClickCol).BackColor = Color.FromArgb(198, 255, 198) 'Color.LightGreen
                    Case "KEYSTROKE", "MOUSECLICK"
                        Grid1.Cell(ClickRow, ClickCol).BackColor = Color.FromArgb(255, 255, 200) 'Color.LightYellow
                End Select
            Next
        Next
        mUndo.Text = "Undo Clear"
        mUndo.Enabled = True
    End Sub
    Public Sub mContents_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mContents.Click
        ShowHDLHelp()
    End Sub
    Public Sub mCopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mCopy.Click, mCopy1.Click
        Grid1.Selection.CopyData()
    End Sub
    ''' <summary>
    ''' The snapshot and Undo setup happen before CutData, so the cut can be undone.
    ''' </summary>
    Public Sub mCut_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mCut.Click, mCut1.Click
        Grid1.SaveFile((TempPath + "\tmphdl.cel"))
        mUndo.Text = "Undo Cut"
        mUndo.Enabled = True
        Grid1.Selection.CutData()
    End Sub
    ''' <summary>
    ''' Inserts a column headed DataColumn at the active column and shades it from row 5 down.
    ''' </summary>
    Public Sub mDataColumn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mDataColumn.Click
        Grid1.SaveFile((TempPath + "\tmphdl.cel"))
        ' The grid needs at least two fixed rows. FixedRows is raised directly here, where the
        ' other insert handlers call InitGrid instead.
        If Grid1.FixedRows <= 1 Then Grid1.FixedRows = 2
        Grid1.Selection.InsertCols()
        UnSetLockCol()
        mUndo.Text = "Undo Insert Col"
        mUndo.Enabled = True

        Grid1.Range(5, Grid1.ActiveCell.Col, (Grid1.Rows - 1), Grid1.ActiveCell.Col).BackColor = Color.FromArgb(255, 255, 240)
        Grid1.Cell(1, Grid1.ActiveCell.Col).Text = "DataColumn"

    End Sub
    ''' <summary>
    ''' Deletes the active column only after a Yes answer. The snapshot is taken inside that branch,
    ''' so answering No changes nothing.
    ''' </summary>
    Public Sub mDeleteColumn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mDeleteColumn.Click, delCol1.Click
        If MsgBox("Are you sure you want to delete this column?" + vbCrLf + "If you delete a Form Field Column then your load will not work properly", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Grid1.SaveFile((TempPath + "\tmphdl.cel"))
            ' The range starts at row 0, so the column's hidden and header rows are removed along
            ' with its data.
            Grid1.Range(0, Grid1.ActiveCell.Col, Grid1.Rows - 1, Grid1.ActiveCell.Col).DeleteByCol()
            mUndo.Text = "Undo Delete Col"
            mUndo.Enabled = True
            EnableSave()
        End If

    End Sub
    Public Sub mDeleteRow_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mDeleteRow.Click, delRow1.Click
        Grid1.SaveFile((TempPath + "\tmphdl.cel"))
        Grid1.Selection.DeleteByRow()
        mUndo.Text = "Undo Delete Rows"
        mUndo.Enabled = True
        EnableSave()

    End Sub
    Public Sub mDemo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mDemo.Click
        ViewDemo()
    End Sub
    Public Sub mExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mExit.Click
        System.Windows.Forms.Application.Exit()
    End Sub
    ''' <summary>
    ''' Exports the grid to a CSV file chosen in cdSave. It then puts back whatever file name both
    ''' dialogs held, so later Save and Open still point at the loaded file.
    ''' </summary>
    Public Sub mExport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mExport.Click
        On Error GoTo mExport_Error
        Dim MyFN As String
        MyFN = ""
        cdOpen.Filter = "Comman Seperated Values (*.csv)|*.csv|All Files (*.*)|*.*"
        cdSave.Filter = "Comman Seperated Values (*.csv)|*.csv|All Files (*.*)|*.*"
        ' When a file is already open, its name is kept in MyFN and offered back with a csv
        ' extension as the default export name.
        If Len(cdOpen.FileName) > 0 Then 'someone opened a hdl file
            MyFN = cdOpen.FileName
            cdOpen.FileName = Replace(cdOpen.FileName, GetExt(cdOpen.FileName), "csv")
            cdSave.FileName = Replace(cdOpen.FileName, GetExt(cdOpen.FileName), "csv")
        End If
        If cdSave.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then cdSave.FileName = ""
        cdOpen.FileName = cdSave.FileName
        ' A cancelled dialog leaves an empty name, and then nothing is exported.
        If Len(cdOpen.FileName) > 0 Then
            Grid1.ExportToCSV(cdOpen.FileName, False, False)
        End If
        cdOpen.FileName = MyFN
        cdSave.FileName = MyFN
        Exit Sub
mExport_Error:
        ' Error 2 is passed over without a message; any other error is shown. Both paths restore
        ' the dialogs' file names.
        If Err.Number <> 2 Then
            MsgBox(Err.Description)
        End If
        cdOpen.FileName = MyFN
        cdSave.FileName = MyFN
    End Sub
    ''' <summary>
    ''' Captures a screen position into the active cell. It only works when row 1 of that column
    ''' reads exactly MouseClick, the text that mMouseClick writes.
    ''' </summary>
    Public Sub mGetMouseCoord_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mGetMouseCoord.Click
        If Grid1.Cell(1, Grid1.ActiveCell.Col).Text <> "MouseClick" Then
            MsgBox("You can get Mouse Coordinates only if the active cell is in Mouse Click column." + vbCrLf + "Please place the cursor in Mouse Click column cell and click Get Mouse Coordinate again" + vbCrLf + vbCrLf + "Note: You can insert a Mouse Click Column by clicking Edit / Insert Column Menu option")
            Exit Sub
        End If

        ' The form is hidden, and DoEvents runs, so the form is gone from the screen before the
        ' image is taken.
        Me.Visible = False
        Application.DoEvents()
        ' The clipboard is cleared first, so the image read afterward can only come from the
        ' simulated key press.
        My.Computer.Clipboard.Clear()
        Thread.Sleep(150)
        ' Two keybd_event calls press and then release the same key; flag &H2 marks the release.
        ' The sleeps and DoEvents give the system time to place the image on the clipboard.
        KeyboardEvent.keybd_event(&H2C, &H0, &H0, &H0)
        Application.DoEvents()
        Thread.Sleep(150)
        KeyboardEvent.keybd_event(&H2C, &H0, &H2, &H0)
        Application.DoEvents()

        MouseCoord.Picture1.BackgroundImageLayout = ImageLayout.None
        MouseCoord.Picture1.BackgroundImage = My.Computer.Clipboard.GetImage
        Application.DoEvents()
        Thread.Sleep(100)

        ' ShowDialog blocks until MouseCoord closes. MyX, MyY and MouseLRButton are read only
        ' after that.
        MouseCoord.ShowDialog()
        ' An R button gives text such as *MR(120,45); any other value gives *MC(120,45).
        If MouseLRButton = "R" Then
            Grid1.ActiveCell.Text = "*MR(" & MyX & "," & MyY & ")"
        Else
            Grid1.ActiveCell.Text = "*MC(" & MyX & "," & MyY & ")"
        End If
    End Sub
    ''' <summary>
    ''' Inserts a User Link column whose row-6 value is GoBack, styled blue and underlined down to
    ''' the last row. InitGrid runs first if the grid has too few fixed rows.
    ''' </summary>
    Public Sub mGoBack_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mGoBack.Click
        Grid1.SaveFile((TempPath + "\tmphdl.cel"))
        If Grid1.FixedRows <= 1 Then InitGrid()
        Grid1.Selection.InsertCols()
        UnSetLockCol()
        Grid1.Cell(1, Grid1.ActiveCell.Col).Text = "User Link"
        Grid1.Cell(6, Grid1.ActiveCell.Col).Text = "GoBack"
        Grid1.Range(6, Grid1.ActiveCell.Col, Grid1.Rows - 1, Grid1.ActiveCell.Col).ForeColor = Color.Blue
        Grid1.Range(6, Grid1.ActiveCell.Col, Grid1.Rows - 1, Grid1.ActiveCell.Col).FontUnderline = True
        mUndo.Text = "Undo Insert Col"
        mUndo.Enabled = True

    End Sub
    ''' <summary>
    ''' Same as mGoBack_Click, but the row-6 value is GoForward.
    ''' </summary>
    Public Sub mGoForwardLink_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mGoForwardLink.Click
        Grid1.SaveFile((TempPath + "\tmphdl.cel"))
        If Grid1.FixedRows <= 1 Then InitGrid()
        Grid1.Selection.InsertCols()
        UnSetLockCol()
        Grid1.Cell(1, Grid1.ActiveCell.Col).Text = "User Link"
        Grid1.Cell(6, Grid1.ActiveCell.Col).Text = "GoForward"
        Grid1.Range(6, Grid1.ActiveCell.Col, Grid1.Rows - 1, Grid1.ActiveCell.Col).ForeColor = Color.Blue
        Grid1.Range(6, Grid1.ActiveCell.Col, Grid1.Rows - 1, Grid1.ActiveCell.Col).FontUnderline = True
        mUndo.Text = "Undo Insert Col"
        mUndo.Enabled = True
    End Sub
    ''' <summary>
    ''' Inserts a KeyStroke column shaded yellow and prefills it through DoFill. FSwitch index 0
    ''' gives \{TAB} and index 1 gives \{ENTER}; any other index leaves the column empty.
    ''' </summary>
    Public Sub mHotKey_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mHotKey.Click
        Grid1.SaveFile((TempPath + "\tmphdl.cel"))
        If Grid1.FixedRows <= 1 Then InitGrid()
        Grid1.Selection.InsertCols()
        UnSetLockCol()

        Grid1.Cell(1, Grid1.ActiveCell.Col).Text = "KeyStroke"
        Grid1.Range(6, Grid1.ActiveCell.Col, Grid1.Rows - 1, Grid1.ActiveCell.Col).BackColor = Color.FromArgb(255, 255, 200)
        If FSwitch.SelectedIndex = 0 Then
            DoFill("\{TAB}", 6, Grid1.ActiveCell.Col, "DK")
        ElseIf FSwitch.SelectedIndex = 1 Then
            DoFill("\{ENTER}", 6, Grid1.ActiveCell.Col, "DK")
        End If
        mUndo.Text = "Undo Insert Hot Key"
        mUndo.Enabled = True
    End Sub
    Public Sub mImport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mImport.Click
        Form11.ShowDialog()
    End Sub
    ''' <summary>
    ''' Inserts rows at the selection after taking the snapshot, and marks the document as changed.
    ''' </summary>
    Public Sub mInsertRow_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mInsertRow.Click, addRow1.Click
        Grid1.SaveFile((TempPath + "\tmphdl.cel"))
        Grid1.Selection.InsertRows()
        mUndo.Text = "Undo Insert Row"
        mUndo.Enabled = True
        EnableSave()
    End Sub
    ''' <summary>
    ''' Inserts an empty KeyStroke column, shaded yellow from row 6 down.
    ''' </summary>
    Public Sub mKeyStroke_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mKeyStroke.Click
        Grid1.SaveFile((TempPath + "\tmphdl.cel"))
        If Grid1.FixedRows <= 1 Then InitGrid()
        Grid1.Selection.InsertCols()
        UnSetLockCol()
        Grid1.Cell(1, Grid1.ActiveCell.Col).Text = "KeyStroke"
        Grid1.Range(6, Grid1.ActiveCell.Col, Grid1.Rows - 1, Grid1.ActiveCell.Col).BackColor = Color.FromArgb(255, 255, 200)
        mUndo.Text = "Undo Insert Col"
        mUndo.Enabled = True
    End Sub
    ''' <summary>
    ''' Paints every non-fixed column of the selected rows with RowSuccColor to mark them as loaded.
    ''' </summary>
    Public Sub mMarkRowLoaded_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mMarkRowLoaded.Click
        Grid1.SaveFile((TempPath + "\tmphdl.cel"))
        Grid1.Range(Grid1.Selection.FirstRow, 1, Grid1.Selection.LastRow, Grid1.Cols - 1).BackColor = RowSuccColor
        mUndo.Text = "Undo Mark As Loaded"
        mUndo.Enabled = True
        EnableSave()
    End Sub
    ''' <summary>
    ''' Undoes the loaded coloring. Rows go white, then each cell gets the color of its column type.
    ''' Unlike Clear, unlisted types get gray.
    ''' </summary>
    Public Sub mMarkRowNotLoaded_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mMarkRowNotLoaded.Click
        Dim ColNumber As Object
        Grid1.SaveFile((TempPath + "\tmphdl.cel"))
        Grid1.Range(Grid1.Selection.FirstRow, 1, Grid1.Selection.LastRow, Grid1.Cols - 1).BackColor = Color.White
        For RowNumber As Short = Grid1.Selection.FirstRow To Grid1.Selection.LastRow
            For ColNumber = 1 To Grid1.Cols - 1
                Select Case UCase(Grid1.Cell(1, ColNumber).Text)
                    Case "TEXT", "SELECT", "TEXTAREA"
                        Grid1.Cell(RowNumber, ColNumber).BackColor = Color.White
                    Case "TIMEDELAY"
                        Grid1.Cell(RowNumber, ColNumber).BackColor = Color.FromArgb(198, 255, 198) 'System.Drawing.Color.LightGreen
                    Case "KEYSTROKE"
                        Grid1.Cell(RowNumber, ColNumber).BackColor = Color.FromArgb(255, 255, 200) 'System.Drawing.Color.LightYellow
                    Case Else
                        Grid1.Cell(RowNumber, ColNumber).BackColor = Color.FromArgb(225, 225, 225)
                End Select
            Next
        Next
        mUndo.Text = "Undo Mark As Not Loaded"
        mUndo.Enabled = True
        EnableSave()
    End Sub
    ''' <summary>
    ''' Inserts a MouseClick column and can optionally capture a screen position into its row-6
    ''' cell, using the same capture steps as mGetMouseCoord_Click.
    ''' </summary>
    Public Sub mMouseClick_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mMouseClick.Click
        On Error GoTo MouseClick_Error
        Grid1.SaveFile((TempPath + "\tmphdl.cel"))
        If Grid1.FixedRows <= 1 Then InitGrid()
        Grid1.Selection.InsertCols()
        UnSetLockCol()
        Grid1.Cell(1, Grid1.ActiveCell.Col).Text = "MouseClick"
        Grid1.Range(6, Grid1.ActiveCell.Col, Grid1.Rows - 1, Grid1.ActiveCell.Col).BackColor = Color.FromArgb(255, 255, 200) 'System.Drawing.Color.LightYellow
        If MsgBox("Do you want to get screen coordinates for this mouse click?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Me.Visible = False
            Application.DoEvents()
            My.Computer.Clipboard.Clear()
            Thread.Sleep(100)
            KeyboardEvent.keybd_event(&H2C, &H0, &H0, &H0)
            Application.DoEvents()
            Thread.Sleep(200)
            KeyboardEvent.keybd_event(&H2C, &H0, &H2, &H0)
            Application.DoEvents()
            MouseCoord.Picture1.BackgroundImageLayout = ImageLayout.None
            MouseCoord.Picture1.BackgroundImage = My.Computer.Clipboard.GetImage
            Application.DoEvents()
            MouseCoord.ShowDialog()
            If MouseLRButton = "R" Then
                Grid1.Cell(6, Grid1.ActiveCell.Col).Text = "*MR(" + CStr(MyX) + "," + CStr(MyY) + ")"
            Else
                Grid1.Cell(6, Grid1.ActiveCell.Col).Text = "*MC(" + CStr(MyX) + "," + CStr(MyY) + ")"
            End If
        End If
        mUndo.Text = "Undo Get Mouse Coordinate"
        mUndo.Enabled = True
        Exit Sub
' On any error the coordinate dialog is closed and the form is shown again, so the user is not
' left with a hidden window.
MouseClick_Error:
        MsgBox("Error Getting Screen Coordinates")
        MouseCoord.Close()
        Me.Visible = True
        Me.Show()

    End Sub
    ''' <summary>
    ''' Starts a new capture in Form1. If there are unsaved changes, it offers to save first.
    ''' </summary>
    Public Sub mNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mNew.Click
        If Not (SavedChanges) Then
            Dim Response As MsgBoxResult = MsgBox("Do you want to save the changes?", MsgBoxStyle.YesNoCancel)
            If Response = MsgBoxResult.Yes Then
                ' mSave_Click reports success only through SavedChanges. If that is still False,
                ' the user backed out of saving, so no new capture starts.
                mSave_Click(mSave, New System.EventArgs())
                If Not (SavedChanges) Then
                    Exit Sub
                End If
            ElseIf Response = vbCancel Then
                Exit Sub
            End If
        End If
        Me.WindowState = FormWindowState.Minimized
        Form1.Show()
        ' Form1 is closed again when BrowserStartedSuccessfully is False.
        If BrowserStartedSuccessfully = False Then Form1.Close()
    End Sub
    Public Sub mNewFormField_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mNewFormField.Click
        AddFormFieldFrm.ShowDialog()
    End Sub
    ''' <summary>
    ''' Loads an .hdl2 file into Grid1, either from the command-line argument or from the Open
    ''' dialog. It then checks the header and reads the settings kept in the file's last four rows.
    ''' </summary>
    Public Sub mOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mOpen.Click
        Dim ClickYesNo As Object
        Dim Action As Boolean = False
        If Not (SavedChanges) Then
            ClickYesNo = MsgBox("Do you want to save the changes?", MsgBoxStyle.YesNoCancel)
            If ClickYesNo = MsgBoxResult.Yes Then
                mSave_Click(mSave, New System.EventArgs())
                If Not (SavedChanges) Then
                    'User cancelled out of the SaveAs dialogue
                    Exit Sub
                Else
                    'They entered a file name
                End If
            ElseIf ClickYesNo = MsgBoxResult.Cancel Then
                Exit Sub
            End If
        End If
        On Error GoTo mOpen_Error
        ' The command-line file is used once, because CommandPassed is cleared; later opens go
        ' through the dialog.
        If CommandPassed Then
            cdOpen.FileName = ChopQ(CommandArg(1), """")
            cdSave.FileName = ChopQ(CommandArg(1), """")
            CommandPassed = False
        Else
            cdOpen.Filter = "HTML Forms Data Loader (*.hdl2)|*.hdl2"
            cdSave.Filter = "HTML Forms Data Loader (*.hdl2)|*.hdl2"
            Action = False
            If cdOpen.ShowDialog = System.Windows.Forms.DialogResult.Cancel Then
                Action = True
            End If
            cdSave.FileName = cdOpen.FileName
        End If
        If Action = True Then Exit Sub
        ' The extension is compared exactly with .hdl2 before the grid is loaded.
        If My.Computer.FileSystem.GetFileInfo(cdOpen.FileName).Extension <> ".hdl2" Then
            MsgBox("This version of HTML Data Loader supports only .hdl2 files")
            Action = True
            Exit Sub
        End If
        Grid1.OpenFile(cdOpen.FileName)
        ' Cell(0,0) tells file formats apart. FIELD NAME and DOC ID mark older formats, and
        ' anything but TAGNAME is rejected. Every rejection resets the grid and URL and stops.
        If UCase(Trim(Grid1.Cell(0, 0).Text)) = "FIELD NAME" Then  'old VERSION
            MsgBox("This file is saved in Old version of HTML Forms Data Loader." + vbCrLf + "It is not compatable with this version of HDL")
            Grid1.NewFile()
            InitGrid()
            FrmURL = ""
            Label1.Text = ""
            Exit Sub
        End If
        If UCase(Trim(Grid1.Cell(0, 0).Text)) = "DOC ID" Then  'old VERSION
            MsgBox("This HDL file belongs to a previous version of HTML Data Loader." + vbCrLf + "It is not compatable with this version of HDL")
            Grid1.NewFile()
            InitGrid()
            FrmURL = ""
            Label1.Text = ""
            Exit Sub
        End If
        If UCase(Trim(Grid1.Cell(0, 0).Text)) <> "TAGNAME" Then    'not a valid version
            MsgBox("Invalid HDL file.")
            Grid1.NewFile()
            InitGrid()
            FrmURL = ""
            Label1.Text = ""
            Exit Sub
        End If
        'If it crashed during a run, is this a good time to allow user to terminate IE. Refresh.
        'This should not be under tagname
        FrmURL = Grid1.Cell(Grid1.Rows - 1, 1).Text
        DescTBox.Text = Grid1.Cell(Grid1.Rows - 2, 1).Text
        ' An empty popup cell sets PopupOpt to 3; otherwise the cell's value is read.
        PopupOpt = IIf(Len(Grid1.Cell(Grid1.Rows - 3, 1).Text) > 0, Val(Grid1.Cell(Grid1.Rows - 3, 1).Text), 3)
        ' Only WB, in any case, selects WB. Any other text, or an empty cell, gives IE.
        If Len(Grid1.Cell(Grid1.Rows - 4, 1).Text) > 0 Then
            If UCase(Grid1.Cell(Grid1.Rows - 4, 1).Text) = "WB" Then
                G_Wb_IE = "WB"
            Else
                G_Wb_IE = "IE"
            End If
        Else
            G_Wb_IE = "IE" 'In case it is not filled for some reason in old hdl files
        End If

        Label1.Text = "URL:" & FrmURL
        ' Dropping the last four rows removes the settings rows, so they never show as data.
        ' Saving must write them back.
        Grid1.Rows = Grid1.Rows - 4
        ' Rows 0, 2, 3 and 5 are hidden, using height 0, unless Debugging is on.
        If Debugging = False Then
            Grid1.Row(0).Height = 0 'Hack for bug in flexcell
            Grid1.Row(2).Height = 0
            Grid1.Row(3).Height = 0
            Grid1.Row(5).Height = 0
        Else
            Grid1.Row(0).Height = 20
            Grid1.Row(2).Height = 20
            Grid1.Row(3).Height = 20
            Grid1.Row(5).Height = 20
        End If

        FileName = cdOpen.FileName
        Me.Text = AppTitle + ":" + FileName
        ' A freshly opened file counts as saved, so both save controls are disabled until the next
        ' edit.
        SavedChanges = True
        mSave.Enabled = False
        SaveBtn.Enabled = False
        Exit Sub
mOpen_Error:
        ' Error 2 only sets Action and closes silently; other errors show their description.
        If Err.Number = 2 Then
            Action = True
        Else
            MsgBox(Err.Description)
        End If
    End Sub
    ''' <summary>
    ''' Opens the products web page in the default handler, through ShellExecute with a normal
    ''' window.
    ''' </summary>
    Public Sub mOtherProducts_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mOtherProducts.Click
        ShellExecute(Handle.ToInt32, "open", "https://www.products.example/our_products.htm", "", "", SW_SHOWNORMAL)
    End Sub

#End Region

End Class
