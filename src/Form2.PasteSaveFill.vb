' Handles the grid's editing and file commands: plain and column-aware paste, fills in several
' directions, inserting TimeDelay and WaitForRefresh columns, saving, and loading a demo. Before
' an undoable edit the whole grid is written to tmphdl.cel in TempPath, and mUndo_Click reloads
' that single snapshot, so only the latest edit can be undone. Row 1 of each column holds its
' type, which paste and the demo scan read, and data rows start at row 6. Save and Save As append
' four trailer rows, write the file and take the rows off again; ViewDemo reads and strips the
' same layout when it opens a demo.
Option Explicit On
Imports FlexCell

Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Snapshots the grid before the paste so mUndo_Click can restore it; the paste itself is left
    ''' to the grid's selection.
    ''' </summary>
    Public Sub mPaste_Click(eventSender As Object, eventArgs As EventArgs) Handles mPaste.Click, mPaste1.Click
        Grid1.SaveFile(TempPath & "\tmphdl.cel")
        Grid1.Selection.PasteData()

        mUndo.Text = "Undo Paste"
        mUndo.Enabled = True
    End Sub

    ''' <summary>
    ''' Pastes tab- and line-separated clipboard text from the active cell, putting values only in
    ''' columns whose row-1 type is text. Example: lines "a&lt;tab&gt;b" and "c&lt;tab&gt;d", active
    ''' cell at row 6 column 2, types TEXT, CHECKBOX, TEXT in columns 2 to 4: a goes to (6,2), b
    ''' skips column 3 to (6,4), and c and d land in (7,2) and (7,4).
    ''' </summary>
    Public Sub mPasteSkip_Click(eventSender As Object, eventArgs As EventArgs) Handles mPasteSkip.Click, mPasteSkip1.Click

        Dim J, I As Integer
        Dim S() As String
        Dim S1() As String
        Dim CurrRow, CurrCol As Integer
        Dim StartCol As Integer

        ' Errors are ignored and the next statement runs, so a cell write that fails is skipped
        ' rather than ending the paste.
        On Error Resume Next

        'Save UNdo file
        Grid1.SaveFile(TempPath & "\tmphdl.cel")
        mUndo.Text = "Undo Paste"
        mUndo.Enabled = True

        CurrRow = Grid1.ActiveCell.Row
        CurrCol = Grid1.ActiveCell.Col
        StartCol = CurrCol

        ' A trailing line break yields one more, empty line, which writes an empty string into the
        ' first text column of the row after the last pasted one.
        S = Split(My.Computer.Clipboard.GetText, vbCrLf)

        For I = 0 To UBound(S)
            S1 = Split(S(I), vbTab)
            ' Widens the grid when a line has more values than there are columns; a line of 5
            ' values in a 4-column grid sets Cols to 6.
            If Grid1.Cols < UBound(S1) + 1 Then
                Grid1.Cols = UBound(S1) + 2
            End If

            For J = 0 To UBound(S1)
                'Start pasting data in the next available potential text field.
                CurrCol = GetNextColToPaste(CurrCol)
                ' No text column remains at or right of CurrCol, so the rest of this line is
                ' dropped and the next line starts again at StartCol.
                If CurrCol = -1 Then
                    Exit For
                End If

                Grid1.Cell(CurrRow, CurrCol).Text = S1(J)
                ' Moves past the column just filled so the next search starts to its right.
                CurrCol = CurrCol + 1
            Next

            CurrRow = CurrRow + 1
            ' Each clipboard line restarts at the column of the original active cell, one row
            ' lower.
            CurrCol = StartCol
        Next I

    End Sub

    ''' <summary>
    ''' Returns the first column at or after C whose row-1 type passes ColIsText, or -1 when none
    ''' does up to the last column.
    ''' </summary>
    Private Function GetNextColToPaste(ByVal C As Integer) As Integer
        Dim I As Integer
        Dim RetColNum As Integer

        'Return column number where the text is allowed 
        'Option b/w text / checkbox / button
        RetColNum = -1

        For I = C To Grid1.Cols - 1

            If ColIsText(Grid1.Cell(1, I).Text) Then
                RetColNum = I
                Exit For
            End If
        Next

        GetNextColToPaste = RetColNum

    End Function

    ''' <summary>
    ''' Comparison is case-insensitive: "text" and "TextArea" count, while every other type,
    ''' including an empty one, does not.
    ''' </summary>
    Private Function ColIsText(ByVal GCol As String) As Boolean
        Dim RetVal As Boolean = False

        Select Case UCase(GCol)
            Case "TEXT", "TEXTAREA"
                RetVal = True
            Case Else

        End Select
        ColIsText = RetVal

    End Function

    Public Sub mResetColWidth_Click(eventSender As Object, eventArgs As EventArgs) Handles mResetColWidth.Click, mResetColWidth1.Click
        ' Sets the active column back to a width of 100.
        Grid1.Column(Grid1.ActiveCell.Col).Width = 100
    End Sub

    ''' <summary>
    ''' With no file name yet this defers to Save As. Otherwise it appends four rows holding, in
    ''' column 1 from the bottom up, FrmURL, the description, PopupOpt and G_Wb_IE, writes the grid
    ''' and removes them; ViewDemo depends on this order when it reads the description two rows from
    ''' the end.
    ''' </summary>
    Public Sub mSave_Click(eventSender As Object, eventArgs As EventArgs) Handles mSave.Click
        ' Stays 0 until the rows are really added, so Err_Handler removes nothing if the error
        ' comes before that.
        Dim TrailerRows As Integer = 0

        If Len(Me.FileName) = 0 Then 'Treat As Save As
            mSaveAs_Click(mSaveAs, New System.EventArgs())
        Else
            On Error GoTo Err_Handler

            Me.Grid1.Rows = Me.Grid1.Rows + 4
            TrailerRows = 4
            Me.Grid1.Cell(Me.Grid1.Rows - 1, 1).Text = FrmURL
            Me.Grid1.Cell(Me.Grid1.Rows - 2, 1).Text = Me.DescTBox.Text
            Me.Grid1.Cell(Me.Grid1.Rows - 3, 1).Text = PopupOpt
            Me.Grid1.Cell(Me.Grid1.Rows - 4, 1).Text = G_Wb_IE
            Me.Grid1.SaveFile(Me.FileName)

            ' The trailer rows come out again after SaveFile, here or in Err_Handler when it
            ' fails, so the grid on screen never shows them.
            Me.Grid1.Rows = Me.Grid1.Rows - 4
            ' A successful save disables both save controls and marks the form saved; EnableSave
            ' does the reverse.
            Me.mSave.Enabled = False
            Me.SaveBtn.Enabled = False
            Me.SavedChanges = True
        End If
        Exit Sub

Err_Handler:
        ' A failed SaveFile takes the trailer rows back out of the grid.
        Me.Grid1.Rows = Me.Grid1.Rows - TrailerRows
        ' Leaves SavedChanges false so a caller such as ViewDemo can tell the save did not happen.
        Me.SavedChanges = False
        MsgBox(Err.Description)

    End Sub


    ''' <summary>
    ''' Asks for a .hdl2 path, writes the grid with the same four trailer rows as mSave_Click, then
    ''' makes that path the form's FileName and shows it in the title.
    ''' </summary>
    Public Sub mSaveAs_Click(eventSender As Object, eventArgs As EventArgs) Handles mSaveAs.Click

        Dim UserCancel As Boolean
        Dim TrailerRows As Integer = 0

        On Error GoTo Err_Handler

        cdSave.OverwritePrompt = True
        cdOpen.CheckPathExists = True
        cdSave.CheckPathExists = True
        cdOpen.Filter = "HTML Forms Data Loader (*.hdl2)|*.hdl2"
        cdSave.Filter = "HTML Forms Data Loader (*.hdl2)|*.hdl2"
        UserCancel = False
        cdOpen.FileName = Me.FileName
        ' Both dialogs start at the current file name; cdOpen then carries the chosen name, and
        ' that is the name written below.
        cdSave.FileName = Me.FileName

        If cdSave.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            UserCancel = True
            ' A cancelled dialog counts as unsaved, which stops ViewDemo after it asked for a
            ' save.
            Me.SavedChanges = False
            Exit Sub
        Else
            cdOpen.FileName = cdSave.FileName
        End If

        If UserCancel = False Then
            Me.Grid1.Rows = Me.Grid1.Rows + 4
            TrailerRows = 4
            Me.Grid1.Cell(Me.Grid1.Rows - 1, 1).Text = FrmURL
            Me.Grid1.Cell(Me.Grid1.Rows - 2, 1).Text = Me.DescTBox.Text
            Me.Grid1.Cell(Me.Grid1.Rows - 3, 1).Text = PopupOpt
            Me.Grid1.Cell(Me.Grid1.Rows - 4, 1).Text = G_Wb_IE
            Me.Grid1.SaveFile(cdOpen.FileName)

            Me.Grid1.Rows = Me.Grid1.Rows - 4
            Me.FileName = cdOpen.FileName
            Me.mSave.Enabled = False
            Me.SaveBtn.Enabled = False
            Me.Text = AppTitle & ":" & Me.FileName
        End If

        Me.SavedChanges = True
        Exit Sub

Err_Handler:
        ' A failed SaveFile takes the trailer rows back out of the grid.
        Me.Grid1.Rows = Me.Grid1.Rows - TrailerRows
        Me.SavedChanges = False
        ' Error number 2 ends the save without a message; every other error is shown to the user.
        If Err.Number = 2 Then 'File does not exist
            UserCancel = True
        Else
            MsgBox(Err.Description)
        End If

    End Sub

    ''' <summary>
    ''' Inserts a TimeDelay column at the selection, shades its data rows green and fills them with
    ''' #100. The snapshot comes before the insert and the fill uses direction DK, which takes no
    ''' snapshot of its own, so undo removes the whole column rather than only the fill.
    ''' </summary>
    Public Sub mTimeDelay_Click(eventSender As Object, eventArgs As EventArgs) Handles mTimeDelay.Click
        'Format Column cells 
        Grid1.SaveFile(TempPath & "\tmphdl.cel")

        ' InitGrid must run before InsertCols when the grid has at most one fixed row.
        If Grid1.FixedRows <= 1 Then 'No Columns added so far.
            InitGrid()
        End If
        Grid1.Selection.InsertCols()

        'Remove lock & change back color for current column
        UnSetLockCol()

        Grid1.Cell(1, Grid1.ActiveCell.Col).Text = "TimeDelay"
        Grid1.Range(6, Grid1.ActiveCell.Col, Grid1.Rows - 1, Grid1.ActiveCell.Col).BackColor = Color.FromArgb(198, 255, 198)
        ' Fills from row 6 down to the last row holding any text; the cells take the green back
        ' color just set on row 6.
        DoFill("#100", 6, Grid1.ActiveCell.Col, "DK")

        mUndo.Text = "Undo Insert TimeDelay"
        mUndo.Enabled = True
    End Sub

    ''' <summary>
    ''' Reloads the one snapshot and disables undo, so a second undo waits until another edit takes
    ''' a new snapshot.
    ''' </summary>
    Public Sub mUndo_Click(eventSender As Object, eventArgs As EventArgs) Handles mUndo.Click, Undo1.Click
        Grid1.OpenFile(TempPath & "\tmphdl.cel")
        mUndo.Enabled = False
    End Sub

    Public Sub mVisitWebsite_Click(eventSender As Object, eventArgs As EventArgs) Handles mVisitWebsite.Click
        ' Opens the address with the shell's default handler, with this form as owner window.
        ShellExecute(Me.Handle.ToInt32, "open", "https://www.vendor-site.example", "", "", SW_SHOWNORMAL)
    End Sub

    ''' <summary>
    ''' Like mTimeDelay_Click, but the column is WaitForRefresh: only row 6 gets the text Wait,
    ''' while every data row turns blue and underlined. With no fill step, undo restores the grid
    ''' from before the insert.
    ''' </summary>
    Public Sub mWaitrefresh_Click(eventSender As Object, eventArgs As EventArgs) Handles mWaitrefresh.Click
        'Format Column cells 
        Grid1.SaveFile(TempPath & "\tmphdl.cel")

        If Grid1.FixedRows <= 1 Then 'No Columns added so far.
            InitGrid()
        End If
        Grid1.Selection.InsertCols()

        'Remove lock & change back color for current column
        UnSetLockCol()

        Grid1.Cell(1, Grid1.ActiveCell.Col).Text = "WaitForRefresh"
        Grid1.Cell(6, Grid1.ActiveCell.Col).Text = "Wait"

        Grid1.Range(6, Grid1.ActiveCell.Col, Grid1.Rows - 1, Grid1.ActiveCell.Col).ForeColor = Color.Blue
        Grid1.Range(6, Grid1.ActiveCell.Col, Grid1.Rows - 1, Grid1.ActiveCell.Col).FontUnderline = True

        mUndo.Text = "Undo Insert New Col"
        mUndo.Enabled = True
    End Sub

    ''' <summary>
    ''' Copies Txt and the formatting of the cell at (Curr_Row, Curr_Col) along one line of cells,
    ''' starting with that cell itself. D, U, DS and US run down or up the column to the last row,
    ''' the first non-fixed row or the selection's edge, copy row 6's back color and refit the
    ''' column; R, L, RS and LS run along the row without back color or refit. Every direction but
    ''' DK snapshots first, and every call marks GridChange.
    ''' </summary>
    Private Sub DoFill(ByVal Txt As String, ByVal Curr_Row As Double, ByVal Curr_Col As Short, ByVal Direction As String)
        Dim J, K, RStart, REnd As Integer
        Dim I, CellColor, CellCommentsVis, CellValue, CellFontColor, CellFontName, CellFontSize
        Dim r, c As Integer


        If Direction <> "DK" Then
            'Save Undo file
            Grid1.SaveFile(TempPath & "\tmphdl.cel")
            mUndo.Text = "Undo Fill"
            mUndo.Enabled = True
        End If

        If Direction = "D" Then
            ' Example: starting at row 8 in a 20-row grid this writes rows 8 to 19.
            For J = Curr_Row To Grid1.Rows - 1
                Grid1.Cell(J, Curr_Col).Text = Txt
                Grid1.Cell(J, Curr_Col).BackColor = Grid1.Cell(6, Curr_Col).BackColor
                Grid1.Cell(J, Curr_Col).ForeColor = Grid1.Cell(Curr_Row, Curr_Col).ForeColor
                Grid1.Cell(J, Curr_Col).FontName = Grid1.Cell(Curr_Row, Curr_Col).Font.Name
                Grid1.Cell(J, Curr_Col).FontSize = Grid1.Cell(Curr_Row, Curr_Col).Font.Size
                Grid1.Column(Curr_Col).AutoFit()

            Next

        ElseIf Direction = "DS" Then
            ' When the selection ends above Curr_Row the loop runs zero times and only the
            ' snapshot and GridChange take effect.
            REnd = Grid1.Selection.LastRow
            For J = Curr_Row To REnd
                Grid1.Cell(J, Curr_Col).Text = Txt
                Grid1.Cell(J, Curr_Col).BackColor = Grid1.Cell(6, Curr_Col).BackColor
                Grid1.Cell(J, Curr_Col).ForeColor = Grid1.Cell(Curr_Row, Curr_Col).ForeColor
                Grid1.Cell(J, Curr_Col).FontName = Grid1.Cell(Curr_Row, Curr_Col).Font.Name
                Grid1.Cell(J, Curr_Col).FontSize = Grid1.Cell(Curr_Row, Curr_Col).Font.Size
                Grid1.Column(Curr_Col).AutoFit()
            Next

        ElseIf Direction = "U" Then
            ' "U" runs up to the first data row, so the header rows keep the column's layout; "L"
            ' runs to column 1.
            For J = Curr_Row To Grid1.FixedRows Step -1
                Grid1.Cell(J, Curr_Col).Text = Txt
                Grid1.Cell(J, Curr_Col).BackColor = Grid1.Cell(6, Curr_Col).BackColor
                Grid1.Cell(J, Curr_Col).ForeColor = Grid1.Cell(Curr_Row, Curr_Col).ForeColor
                Grid1.Cell(J, Curr_Col).FontName = Grid1.Cell(Curr_Row, Curr_Col).Font.Name
                Grid1.Cell(J, Curr_Col).FontSize = Grid1.Cell(Curr_Row, Curr_Col).Font.Size
                Grid1.Column(Curr_Col).AutoFit()
            Next


        ElseIf Direction = "US" Then
            RStart = Grid1.Selection.FirstRow
            For J = Curr_Row To RStart Step -1
                Grid1.Cell(J, Curr_Col).Text = Txt
                Grid1.Cell(J, Curr_Col).BackColor = Grid1.Cell(6, Curr_Col).BackColor
                Grid1.Cell(J, Curr_Col).ForeColor = Grid1.Cell(Curr_Row, Curr_Col).ForeColor
                Grid1.Cell(J, Curr_Col).FontName = Grid1.Cell(Curr_Row, Curr_Col).Font.Name
                Grid1.Cell(J, Curr_Col).FontSize = Grid1.Cell(Curr_Row, Curr_Col).Font.Size
                Grid1.Column(Curr_Col).AutoFit()
            Next

        ElseIf Direction = "R" Then
            'Go to each col from current one to the last col 
            For J = Curr_Col To Grid1.Cols - 1
                ' Horizontal fills copy text, fore color and font only; back color is left as it
                ' was.
                Grid1.Cell(Curr_Row, J).Text = Txt
                Grid1.Cell(Curr_Row, J).ForeColor = Grid1.Cell(Curr_Row, Curr_Col).ForeColor
                Grid1.Cell(Curr_Row, J).FontName = Grid1.Cell(Curr_Row, Curr_Col).Font.Name
                Grid1.Cell(Curr_Row, J).FontSize = Grid1.Cell(Curr_Row, Curr_Col).Font.Size

            Next

        ElseIf Direction = "RS" Then
            'Go to each col from current one to the last col 
            REnd = Grid1.Selection.LastCol
            For J = Curr_Col To REnd
                Grid1.Cell(Curr_Row, J).Text = Txt
                Grid1.Cell(Curr_Row, J).ForeColor = Grid1.Cell(Curr_Row, Curr_Col).ForeColor
                Grid1.Cell(Curr_Row, J).FontName = Grid1.Cell(Curr_Row, Curr_Col).Font.Name
                Grid1.Cell(Curr_Row, J).FontSize = Grid1.Cell(Curr_Row, Curr_Col).Font.Size
            Next

        ElseIf Direction = "L" Then
            For J = Curr_Col To 1 Step -1
                Grid1.Cell(Curr_Row, J).Text = Txt
                Grid1.Cell(Curr_Row, J).ForeColor = Grid1.Cell(Curr_Row, Curr_Col).ForeColor
                Grid1.Cell(Curr_Row, J).FontName = Grid1.Cell(Curr_Row, Curr_Col).Font.Name
                Grid1.Cell(Curr_Row, J).FontSize = Grid1.Cell(Curr_Row, Curr_Col).Font.Size
            Next

        ElseIf Direction = "LS" Then
            'Go to each col from current one to the first selected col 
            RStart = Grid1.Selection.FirstCol
            For J = Curr_Col To RStart Step -1
                Grid1.Cell(Curr_Row, J).Text = Txt
                Grid1.Cell(Curr_Row, J).ForeColor = Grid1.Cell(Curr_Row, Curr_Col).ForeColor
                Grid1.Cell(Curr_Row, J).FontName = Grid1.Cell(Curr_Row, Curr_Col).Font.Name
                Grid1.Cell(Curr_Row, J).FontSize = Grid1.Cell(Curr_Row, Curr_Col).Font.Size
            Next
        ElseIf Direction = "DK" Then
            'Find the last row, which is not a complete blank row
            For J = 1 To Grid1.Rows - 1
                For I = 1 To Grid1.Cols - 1
                    ' LastN is the shared field also read by ViewDemo; it ends as the highest row,
                    ' header rows included, with text in any column from 1 on.
                    If Len(Grid1.Cell(J, I).Text) > 0 Then
                        'Found non blank cell 
                        LastN = J
                    End If
                Next
            Next


            'Set the value for all rows between current & the last row
            For J = Curr_Row To Math.Max(LastN, Curr_Row)
                ' Math.Max makes the loop write at least Curr_Row: with Curr_Row 6 and last text
                ' in row 12 rows 6 to 12 are filled, with last text in row 3 only row 6. Unlike
                ' the other vertical fills, back color comes from Curr_Row, not row 6.
                Grid1.Cell(J, Curr_Col).Text = Txt
                Grid1.Cell(J, Curr_Col).BackColor = Grid1.Cell(Curr_Row, Curr_Col).BackColor
                Grid1.Cell(J, Curr_Col).ForeColor = Grid1.Cell(Curr_Row, Curr_Col).ForeColor
                Grid1.Cell(J, Curr_Col).FontName = Grid1.Cell(Curr_Row, Curr_Col).Font.Name
                Grid1.Cell(J, Curr_Col).FontSize = Grid1.Cell(Curr_Row, Curr_Col).Font.Size
                Grid1.Column(Curr_Col).AutoFit()

            Next

        End If
        ' Set on every call, whatever the direction.
        GridChange = True
    End Sub


    Public Sub fDown_Click(eventSender As Object, eventArgs As EventArgs) Handles fDown1.Click, fDown.Click
        ' Every fill handler passes the active cell's own text, row and column, so the fill starts
        ' at and includes the active cell.
        DoFill(Grid1.ActiveCell.Text, Grid1.ActiveCell.Row, Grid1.ActiveCell.Col, "D")
    End Sub


    Public Sub fDownSelection_Click(eventSender As Object, eventArgs As EventArgs) Handles fDownSelection.Click, fDownSelection1.Click
        DoFill(Grid1.ActiveCell.Text, Grid1.ActiveCell.Row, Grid1.ActiveCell.Col, "DS")
    End Sub


    Public Sub fLeft_Click(eventSender As Object, eventArgs As EventArgs) Handles fLeft1.Click, fLeft.Click
        DoFill(Grid1.ActiveCell.Text, Grid1.ActiveCell.Row, Grid1.ActiveCell.Col, "L")
    End Sub

    Public Sub fLeftSelection_Click(eventSender As Object, eventArgs As EventArgs) Handles fLeftSelection.Click, fLeftSelection1.Click
        DoFill(Grid1.ActiveCell.Text, Grid1.ActiveCell.Row, Grid1.ActiveCell.Col, "LS")
    End Sub


    Public Sub fRight_Click(eventSender As Object, eventArgs As EventArgs) Handles fRight1.Click, fRight.Click
        DoFill(Grid1.ActiveCell.Text, Grid1.ActiveCell.Row, Grid1.ActiveCell.Col, "R")
    End Sub

    Public Sub fRightSelection_Click(eventSender As Object, eventArgs As EventArgs) Handles fRightSelection.Click, fRightSelection1.Click
        DoFill(Grid1.ActiveCell.Text, Grid1.ActiveCell.Row, Grid1.ActiveCell.Col, "RS")
    End Sub


    Public Sub fUp_Click(eventSender As Object, eventArgs As EventArgs) Handles fUp1.Click, fUp.Click
        DoFill(Grid1.ActiveCell.Text, Grid1.ActiveCell.Row, Grid1.ActiveCell.Col, "U")
    End Sub

    Public Sub fUpSelection_Click(eventSender As Object, eventArgs As EventArgs) Handles fUpSelection.Click, fUpSelection1.Click
        DoFill(Grid1.ActiveCell.Text, Grid1.ActiveCell.Row, Grid1.ActiveCell.Col, "US")
    End Sub


    ''' <summary>
    ''' Re-enables both save controls and marks the form unsaved, the reverse of a successful save.
    ''' </summary>
    Private Sub EnableSave()
        mSave.Enabled = True
        SaveBtn.Enabled = True
        SavedChanges = False
    End Sub

    ''' <summary>
    ''' Offers to save unsaved work, lets the user pick a demo in DemoFrm, opens demo1.hdl2 or
    ''' demo2.hdl2 from the application folder, then strips the four trailer rows, points FrmURL at
    ''' Index.htm in that folder and works out the rows to play.
    ''' </summary>
    Private Sub ViewDemo()
        Dim I As Integer
        Dim J As Integer
        Dim UserResp

        'Check whether current file is saved, first before proceeding with the demo file
        If SavedChanges = False Then
            UserResp = MsgBox("Do you want to save the changes?", MsgBoxStyle.YesNoCancel)
            Select Case UserResp
                Case MsgBoxResult.Yes
                    mSave_Click(mSave, New System.EventArgs())
                    ' mSave_Click leaves SavedChanges false when the save fails or is cancelled,
                    ' so the demo is abandoned and the current work stays on screen; answering No
                    ' goes on without saving.
                    If SavedChanges = False Then
                        Exit Sub
                    End If
                Case MsgBoxResult.Cancel
                    Exit Sub
            End Select
        End If

        ' Cleared before the dialog so that only a value set while it is open starts a load; 0
        ' afterwards loads nothing.
        DemoID = 0
        DemoFrm.ShowDialog()

        If DemoID <> 0 Then
            On Error GoTo Err_Handler
            If DemoID = 1 Then
                ' Dir$ returns an empty string when no such file exists; the separator is added
                ' only when the folder path lacks a trailing backslash.
                If Dir$(My.Application.Info.DirectoryPath & _
                    IIf(Microsoft.VisualBasic.Right(My.Application.Info.DirectoryPath, 1) = "\", "", "\") & _
                        "demo1.hdl2", FileAttribute.Normal) = "" Then

                    MsgBox("Demo File does not exist. Reinstalling the software  may fix the problem")
                    Exit Sub
                End If

                Grid1.OpenFile(My.Application.Info.DirectoryPath & "\demo1.hdl2")

            ElseIf DemoID = 2 Then
                If Dir$(My.Application.Info.DirectoryPath & _
                    IIf(Microsoft.VisualBasic.Right(My.Application.Info.DirectoryPath, 1) = "\", "", "\") & _
                        "demo2.hdl2", FileAttribute.Normal) = "" Then

                    MsgBox("Demo File does not exist. Reinstalling the software may fix the problem")
                    Exit Sub
                End If

                Grid1.OpenFile(My.Application.Info.DirectoryPath & "\demo2.hdl2")
            End If

            'Get the FrmURL
            FrmURL = "file:///" + My.Application.Info.DirectoryPath + _
                     IIf(Microsoft.VisualBasic.Right(My.Application.Info.DirectoryPath, 1) = "\", "", "\") _
                     & "Index.htm"

            'Get the description
            DescTBox.Text = Grid1.Cell(Grid1.Rows - 2, 1).Text
            ' The description was read two rows from the end, where the save code stores it, so
            ' that read has to come before the four trailer rows are removed.
            Label1.Text = "URL:" & FrmURL

            'Hide the row information 
            Grid1.Rows = Grid1.Rows - 4

            If DemoID = 1 Then
                FileName = My.Application.Info.DirectoryPath & "\Demo1.hdl2"
            ElseIf DemoID = 2 Then
                FileName = My.Application.Info.DirectoryPath & "\Demo2.hdl2"
            End If
            Me.Text = AppTitle & ":" & FileName
            ' The freshly opened demo counts as saved, so save stays disabled until EnableSave
            ' runs.
            SavedChanges = True
            mSave.Enabled = False
            SaveBtn.Enabled = False

            'Get the last row so that the demo entry can be played
            DemoMode = True
            IsIFrame = False
            IsIFrame2 = False
            ' Starting at 5, one above the first data row, leaves EndRow at 5 when no data row
            ' counts.
            LastN = 5
            For J = 6 To Grid1.Rows - 1
                For I = 1 To Grid1.Cols - 1
                    If Len(Grid1.Cell(J, I).Text) > 0 Then
                        'Found non blank cell 
                        If UCase(Grid1.Cell(1, I).Text) = "CHECKBOX" Or UCase(Grid1.Cell(1, I).Text) = "BUTTON" Then
                            ' In CHECKBOX and BUTTON columns only a numeric value equal to 1
                            ' counts: a row whose only entry is a checkbox 0 does not move LastN,
                            ' one with 1 does. Any other non-empty cell counts.
                            If IsNumeric(Grid1.Cell(J, I).Text) Then
                                If CDbl(Grid1.Cell(J, I).Text) = 1 Then
                                    LastN = J
                                End If
                            End If
                        Else

                            LastN = J
                        End If
                    End If
                Next
            Next

            ' The rows to play run from the first non-fixed row through LastN.
            StartRow = Grid1.FixedRows
            EndRow = LastN
            ' When G_Wb_IE is WB nothing more happens here; for any other value the form minimizes
            ' and Form32 is shown.
            If G_Wb_IE = "WB" Then
            Else
                Me.WindowState = FormWindowState.Minimized
                Form32.Show()
            End If
        End If
        Exit Sub

Err_Handler:
        ' Any error after the demo choice, such as a failed open, is shown as a message and the
        ' rest of the load is skipped.
        MsgBox(Err.Description)
    End Sub

    Private Sub UnSetLockCol()
        ' Turns rows 5 to the last of the active column white and unlocks that column so it can be
        ' typed into.
        Grid1.Range(5, Grid1.ActiveCell.Col, Grid1.Rows - 1, Grid1.ActiveCell.Col).BackColor = Color.White
        Grid1.Column(Grid1.ActiveCell.Col).Locked = False
    End Sub

End Class
