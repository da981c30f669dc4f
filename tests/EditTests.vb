Imports System.Reflection
Imports HDLNet

''' <summary>Jobs 9 to 21: the Edit, AutoFill and Headings commands of Form2 on its grid.</summary>
Public Class EditTests

    ''' <summary>
    ''' Back colours the tests expect from column types: yellow for KeyStroke and MouseClick, green
    ''' for TimeDelay, and gray for checkbox data cells, as the clear, mark and auto-fill tests
    ''' assert.
    ''' </summary>
    Private ReadOnly Yellow As Color = Color.FromArgb(255, 255, 200)
    Private ReadOnly Green As Color = Color.FromArgb(198, 255, 198)
    Private ReadOnly Gray As Color = Color.FromArgb(225, 225, 225)

    ''' <summary>Selects (Row1, Col1)-(Row2, Col2) with (ActiveRow, ActiveCol) as the active cell.</summary>
    Private Sub SelectFrom(ActiveRow As Integer, ActiveCol As Integer, Row1 As Integer, Col1 As Integer, Row2 As Integer, Col2 As Integer)
        ' The grid's first control is a DataGridView. Selecting its cells directly builds a
        ' selection whose active cell need not be the top-left corner; note that the DataGridView
        ' indexer takes the column first.
        Dim View As DataGridView = CType(Grid.Controls(0), DataGridView)
        SelectCells(ActiveRow, ActiveCol)
        For r As Integer = Row1 To Row2
            For c As Integer = Col1 To Col2
                View(c, r).Selected = True
            Next
        Next
    End Sub

    ''' <summary>
    ''' Reads row by row, left to right, so Texts(6,1,7,2) gives (6,1), (6,2), (7,1), (7,2).
    ''' </summary>
    Private Function Texts(Row1 As Integer, Col1 As Integer, Row2 As Integer, Col2 As Integer) As String()
        Dim Found As New List(Of String)
        For r As Integer = Row1 To Row2
            For c As Integer = Col1 To Col2
                Found.Add(Grid.Cell(r, c).Text)
            Next
        Next
        Return Found.ToArray()
    End Function

    Private Function Back(Row As Integer, Col As Integer) As Integer
        Return Grid.Cell(Row, Col).BackColor.ToArgb()
    End Function

    ''' <summary>A document of two captured text fields with three data rows.</summary>
    Private Sub TwoColumns()
        FreshForm2()
        PutColumn(1, "INPUT", "text", "name", {"Ann", "Bob", "Cy"})
        PutColumn(2, "INPUT", "text", "city", {"Rome", "Oslo", "Graz"})
    End Sub

    ''' <summary>The special column inserts of the Edit > Insert menu: handler, row-1 type, row 6 and row 8 fill, back and fore colour.</summary>
    Private Function Inserts() As (Name As String, Act As Action, Type As String, Fill6 As String, Fill8 As String, BackColor As Color, ForeColor As Color)()
        Dim NoArgs As EventArgs = EventArgs.Empty
        ' Each handler works on the active cell's column, inserting a new column there. The tests
        ' read row 1 for Type, row 6 for Fill6 and row 8 for Fill8 and its colours. Fill8 empty
        ' means only row 6 is written.
        Return {("Hot key Tab", Sub() Form2.mHotKey_Click(Form2.mHotKey, NoArgs), "KeyStroke", "\{TAB}", "\{TAB}", Yellow, Color.Black),
                ("Hot key Enter", Sub()
                                      ' Index 1 of FSwitch gives Enter instead of Tab. It is set
                                      ' back to 0 so that later entries start from Tab again.
                                      Form2.FSwitch.SelectedIndex = 1
                                      Form2.mHotKey_Click(Form2.mHotKey, NoArgs)
                                      Form2.FSwitch.SelectedIndex = 0
                                  End Sub, "KeyStroke", "\{ENTER}", "\{ENTER}", Yellow, Color.Black),
                ("Keystroke", Sub() Form2.mKeyStroke_Click(Form2.mKeyStroke, NoArgs), "KeyStroke", "", "", Yellow, Color.Black),
                ("Time delay", Sub() Form2.mTimeDelay_Click(Form2.mTimeDelay, NoArgs), "TimeDelay", "#100", "#100", Green, Color.Black),
                ("Data column", Sub() Form2.mDataColumn_Click(Form2.mDataColumn, NoArgs), "DataColumn", "", "", Color.FromArgb(255, 255, 240), Color.Black),
                ("Go forward", Sub() Form2.mGoForwardLink_Click(Form2.mGoForwardLink, NoArgs), "User Link", "GoForward", "", Color.White, Color.Blue),
                ("Go back", Sub() Form2.mGoBack_Click(Form2.mGoBack, NoArgs), "User Link", "GoBack", "", Color.White, Color.Blue),
                ("Wait for refresh", Sub() Form2.mWaitrefresh_Click(Form2.mWaitrefresh, NoArgs), "WaitForRefresh", "Wait", "", Color.White, Color.Blue),
                ("Mouse click", Sub()
                                    ' No to the coordinate question leaves the mouse-click cell
                                    ' empty. This question is the one message the insert test
                                    ' expects over the whole table.
                                    AnswerMsgBox(DialogResult.No)
                                    Form2.mMouseClick_Click(Form2.mMouseClick, NoArgs)
                                End Sub, "MouseClick", "", "", Yellow, Color.Black)}
    End Function

    ''' <summary>
    ''' Deleting column 1 moves city into column 1. Undo must then restore the exact snapshot and
    ''' disable itself.
    ''' </summary>
    <Fact>
    Public Sub UndoGivesBackTheDeletedColumn()
        RunUi(Sub()
                  TwoColumns()
                  Dim Before As List(Of String) = Snapshot()
                  SelectCells(6, 1)
                  AnswerMsgBox(DialogResult.Yes)
                  Form2.mDeleteColumn_Click(Form2.mDeleteColumn, EventArgs.Empty)
                  Assert.Equal("city", Grid.Cell(2, 1).Text)
                  Assert.True(Form2.mUndo.Enabled)
                  Form2.mUndo_Click(Form2.mUndo, EventArgs.Empty)
                  Assert.Equal(Before, Snapshot())
                  Assert.False(Form2.mUndo.Enabled)
              End Sub)
    End Sub

    <Fact>
    Public Sub CutCopyAndPasteGoThroughTheClipboardAsTabSeparatedText()
        RunUi(Sub()
                  TwoColumns()
                  ' Copy writes cells tab separated and rows on CRLF-separated lines, with no line
                  ' break after the last row.
                  SelectCells(6, 1, 7, 2)
                  Form2.mCopy_Click(Form2.mCopy, EventArgs.Empty)
                  Assert.Equal("Ann" & vbTab & "Rome" & vbCrLf & "Bob" & vbTab & "Oslo", Clipboard.GetText())

                  ' Paste from a single active cell spreads the clipboard's 2 by 2 block to rows
                  ' 10 and 11, columns 1 and 2.
                  SelectCells(10, 1)
                  Form2.mPaste_Click(Form2.mPaste, EventArgs.Empty)
                  Assert.Equal({"Ann", "Rome", "Bob", "Oslo"}, Texts(10, 1, 11, 2))

                  SelectCells(8, 1, 8, 2)
                  ' Cut copies the same way as Copy and then empties the cut cells.
                  Form2.mCut_Click(Form2.mCut, EventArgs.Empty)
                  Assert.Equal("Cy" & vbTab & "Graz", Clipboard.GetText())
                  Assert.Equal({"", ""}, Texts(8, 1, 8, 2))

                  ' A right click opens the context menu where the pointer is, below the menu bar and tool bar.
                  ' The window manager may still be placing the window: wait until the grid stands still.
                  Assert.True(WaitFor(Function()
                                          ' Each probe reads the grid's screen position, lets 200
                                          ' ms of messages run, and reports whether the position
                                          ' stayed the same.
                                          Dim Was As Point = Grid.PointToScreen(Point.Empty)
                                          Application.DoEvents()
                                          Threading.Thread.Sleep(200)
                                          Application.DoEvents()
                                          Return Was = Grid.PointToScreen(Point.Empty)
                                      End Function))
                  ' The expected spot is taken once the grid has settled: the click point (40,30)
                  ' in screen coordinates.
                  Dim Pointer As Point = Grid.PointToScreen(New Point(40, 30))
                  Dim Up As MethodInfo = GetType(Control).GetMethod("OnMouseUp", BindingFlags.NonPublic Or BindingFlags.Instance)
                  ' OnMouseUp is protected, so reflection raises a right button release at (40,30)
                  ' in grid coordinates.
                  Up.Invoke(Grid, {New MouseEventArgs(MouseButtons.Right, 1, 40, 30, 0)})
                  Try
                      Assert.True(WaitFor(Function() Form2.ContextMenuStrip1.Visible))
                      Assert.Equal(Pointer, Form2.ContextMenuStrip1.Bounds.Location)
                  Finally
                      ' Closed in the Finally so that the menu goes away even when an assertion
                      ' fails.
                      Form2.ContextMenuStrip1.Close()
                  End Try
              End Sub)
    End Sub

    ''' <summary>
    ''' Clipboard values go only into text and textarea columns: checkbox and select columns are
    ''' skipped. "Ann" lands in column 1 and "hello" in column 3. "extra" finds no further text
    ''' column and is dropped, so column 5 stays empty.
    ''' </summary>
    <Fact>
    Public Sub PasteSkipPutsValuesOnlyInTextColumns()
        RunUi(Sub()
                  FreshForm2()
                  PutColumn(1, "INPUT", "text", "name", {})
                  PutColumn(2, "INPUT", "checkbox", "ok", {})
                  PutColumn(3, "TEXTAREA", "textarea", "note", {})
                  PutColumn(4, "SELECT", "select", "city", {})
                  Clipboard.SetText("Ann" & vbTab & "hello" & vbTab & "extra" & vbCrLf & "Bob" & vbTab & "bye")
                  SelectCells(6, 1)
                  Form2.mPasteSkip_Click(Form2.mPasteSkip, EventArgs.Empty)
                  Assert.Equal({"Ann", "", "hello", "", "Bob", "", "bye", ""}, Texts(6, 1, 7, 4))
                  Assert.Equal("", Grid.Cell(6, 5).Text)
              End Sub)
    End Sub

    <Fact>
    Public Sub ClearEmptiesTheSelectionAndResetsColoursByColumnType()
        RunUi(Sub()
                  FreshForm2()
                  PutColumn(1, "INPUT", "text", "name", {"Ann", "Bob"})
                  PutColumn(2, "", "TimeDelay", "", {"#100", "#100"})
                  PutColumn(3, "", "KeyStroke", "", {"\{TAB}", "\{TAB}"})
                  PutColumn(4, "", "MouseClick", "", {"*MC(1,2)", "*MC(1,2)"})
                  ' Both data rows are painted the success colour first so that any colour reset
                  ' is visible.
                  Grid.Range(6, 1, 7, Grid.Cols - 1).BackColor = RowSuccColor
                  SelectCells(6, 1, 6, 3)
                  Form2.mClear_Click(Form2.mClear, EventArgs.Empty)
                  ' Only (6,1) to (6,3) is emptied; the mouse-click text in column 4 and all of
                  ' row 7 are kept.
                  Assert.Equal({"", "", "", "*MC(1,2)"}, Texts(6, 1, 6, 4))
                  Assert.Equal({"Bob", "#100"}, Texts(7, 1, 7, 2))
                  ' The colour reset covers the whole of row 6, column 4 outside the selection
                  ' included: white for text, green for delay, yellow for keystroke and mouse
                  ' click. Row 7 keeps the success colour.
                  Assert.Equal({Color.White.ToArgb(), Green.ToArgb(), Yellow.ToArgb(), Yellow.ToArgb()}, {Back(6, 1), Back(6, 2), Back(6, 3), Back(6, 4)})
                  Assert.Equal(RowSuccColor.ToArgb(), Back(7, 1))
              End Sub)
    End Sub

    <Fact>
    Public Sub AppendColumnInsertRowDeleteRowAndDeleteColumnChangeTheShape()
        RunUi(Sub()
                  TwoColumns()
                  Dim Cols As Integer = Grid.Cols, Rows As Integer = Grid.Rows
                  Form2.mAppendCol_Click(Form2.mAppendCol, EventArgs.Empty)
                  Assert.Equal(Cols + 1, Grid.Cols)

                  SelectCells(7, 1)
                  ' The empty row goes in at the active row 7, moving Bob down to 8.
                  Form2.mInsertRow_Click(Form2.mInsertRow, EventArgs.Empty)
                  Assert.Equal(Rows + 1, Grid.Rows)
                  Assert.Equal({"Ann", "", "Bob"}, Texts(6, 1, 8, 1))

                  SelectCells(6, 1)
                  ' After the insert rows 6 to 9 hold Ann, empty, Bob and Cy; deleting row 6
                  ' removes Ann.
                  Form2.mDeleteRow_Click(Form2.mDeleteRow, EventArgs.Empty)
                  Assert.Equal(Rows, Grid.Rows)
                  Assert.Equal({"", "Bob", "Cy"}, Texts(6, 1, 8, 1))

                  SelectCells(6, 1)
                  AnswerMsgBox(DialogResult.Yes)
                  ' Column deletion asks to confirm first. Afterwards the column count is back to
                  ' Cols, since one column was appended earlier and one removed.
                  Form2.mDeleteColumn_Click(Form2.mDeleteColumn, EventArgs.Empty)
                  Assert.StartsWith("Are you sure you want to delete this column?", Messages.Single())
                  Assert.Equal(Cols, Grid.Cols)
                  ' City, the old column 2, now fills column 1, with the field name repeated in
                  ' rows 2 to 4.
                  Assert.Equal({"INPUT", "text", "city", "city", "city"}, Texts(0, 1, 4, 1))
                  ' The document is left marked as unsaved.
                  Assert.False(Form2.SavedChanges)
              End Sub)
    End Sub

    <Fact>
    Public Sub InsertSpecialColumnsWriteTheirTypeFillAndColours()
        RunUi(Sub()
                  ' Each entry starts from a fresh two-column document with (6,2) active, so every
                  ' insert pushes city to column 3.
                  For Each i In Inserts()
                      TwoColumns()
                      SelectCells(6, 2)
                      i.Act()
                      ' Row 9 is the first row past the three data rows and must stay empty. The
                      ' entry name is put in front of both strings so that a failure shows which
                      ' insert differs.
                      Dim Got As String = String.Join("/", {Grid.Cell(1, 2).Text, Grid.Cell(6, 2).Text, Grid.Cell(8, 2).Text, Grid.Cell(9, 2).Text, Back(8, 2), Grid.Cell(8, 2).ForeColor.ToArgb(), Grid.Cell(2, 3).Text})
                      Assert.Equal(i.Name & ": " & String.Join("/", {i.Type, i.Fill6, i.Fill8, "", i.BackColor.ToArgb(), i.ForeColor.ToArgb(), "city"}), i.Name & ": " & Got)
                  Next
                  Assert.Equal({"Do you want to get screen coordinates for this mouse click?"}, Messages)
              End Sub)
    End Sub

    ''' <summary>
    ''' Saving with neither an ID nor a name is refused with one message and no new column. The
    ''' second shown callback records the column count after that refusal and then saves valid
    ''' values into rows 0 to 5 of a new column 2, which pushes city to column 3.
    ''' </summary>
    <Fact>
    Public Sub NewFormFieldTakesRows0To5FromTheDialogAndRefusesNoIdAndName()
        RunUi(Sub()
                  TwoColumns()
                  Dim Cols As Integer = Grid.Cols, ColsWhenRefused As Integer = -1
                  SelectCells(6, 2)
                  WhenShown(Of AddFormFieldFrm)(Sub(f)
                                                    f.FieldType.SelectedItem = "Text"
                                                    f.FieldID.Text = ""
                                                    f.FieldName.Text = ""
                                                    ' BeginInvoke queues the Save click so that it runs
                                                    ' after this shown callback has returned.
                                                    f.BeginInvoke(Sub() f.SaveBtn.PerformClick())
                                                End Sub)
                  ' OK answers the refusal message raised by the empty save.
                  AnswerMsgBox(DialogResult.OK)
                  WhenShown(Of AddFormFieldFrm)(Sub(f)
                                                    ColsWhenRefused = Grid.Cols
                                                    f.FieldID.Text = "email"
                                                    f.FieldName.Text = "mail"
                                                    f.UFldName.Text = "E-mail"
                                                    f.XPathFld.Text = "//input[@id='email']"
                                                    f.BeginInvoke(Sub() f.SaveBtn.PerformClick())
                                                End Sub)
                  Try
                      Form2.mNewFormField_Click(Form2.mNewFormField, EventArgs.Empty)
                  Finally
                      ' Disposed now with the message box it owns; left to the finaliser, Mono fails at exit.
                      Global.HDLNet.My.MyProject.Forms.AddFormFieldFrm = Nothing
                  End Try
                  Assert.Equal({"Please Enter either Field ID or Field Name"}, Messages)
                  Assert.Equal(Cols, ColsWhenRefused)
                  Assert.Equal(Cols + 1, Grid.Cols)
                  Assert.Equal({"Input", "Text", "email", "mail", "E-mail", "//input[@id='email']"}, Texts(0, 2, 5, 2))
                  Assert.Equal("city", Grid.Cell(2, 3).Text)
              End Sub)
    End Sub

    <Fact>
    Public Sub FillCopiesTheActiveCellInEachDirection()
        RunUi(Sub()
                  FreshForm2()
                  Grid.Cell(6, 1).Text = "top"
                  ' Each step writes the text into the active cell and then runs the handler with
                  ' mFill as sender, so every fill copies the active cell's text.
                  Dim Fill = Sub(Text As String, Handler As EventHandler)
                                 Grid.ActiveCell.Text = Text
                                 Handler(Form2.mFill, EventArgs.Empty)
                             End Sub
                  SelectCells(7, 1)
                  ' Down fills from the active row 7 to the last grid row; "top" above it at row 6
                  ' stays.
                  Fill("d", AddressOf Form2.fDown_Click)
                  Assert.Equal({"top", "d", "d"}, Texts(6, 1, 8, 1))
                  Assert.Equal("d", Grid.Cell(Grid.Rows - 1, 1).Text)

                  SelectCells(6, 2, 8, 2)
                  ' DownSelection fills only the selected rows 6 to 8, and row 9 stays empty.
                  Fill("ds", AddressOf Form2.fDownSelection_Click)
                  Assert.Equal({"ds", "ds", "ds", ""}, Texts(6, 2, 9, 2))

                  ' The active cell (9,4) is the bottom of the selection, so UpSelection fills
                  ' rows 7 and 8 above it and leaves row 6.
                  SelectFrom(9, 4, 7, 4, 9, 4)
                  Fill("us", AddressOf Form2.fUpSelection_Click)
                  Assert.Equal({"", "us", "us", "us"}, Texts(6, 4, 9, 4))

                  SelectCells(20, 3)
                  ' Right fills from column 3 to the last column, Cols-3 cells in all, and column
                  ' 2 to its left stays empty.
                  Fill("r", AddressOf Form2.fRight_Click)
                  Assert.Equal("", Grid.Cell(20, 2).Text)
                  Assert.Equal(Enumerable.Repeat("r", Grid.Cols - 3).ToArray(), Texts(20, 3, 20, Grid.Cols - 1))

                  SelectCells(21, 3, 21, 5)
                  Fill("rs", AddressOf Form2.fRightSelection_Click)
                  Assert.Equal({"", "rs", "rs", "rs", ""}, Texts(21, 2, 21, 6))

                  SelectCells(22, 3)
                  ' Left fills back to column 1 and stops there: column 0 and column 4 stay empty.
                  Fill("l", AddressOf Form2.fLeft_Click)
                  Assert.Equal({"", "l", "l", "l", ""}, Texts(22, 0, 22, 4))

                  SelectFrom(23, 4, 23, 2, 23, 4)
                  Fill("ls", AddressOf Form2.fLeftSelection_Click)
                  ' Column 1 shows "d" from the earlier Fill Down to the last row, untouched
                  ' because the left fill stays within the selection.
                  Assert.Equal({"d", "ls", "ls", "ls", ""}, Texts(23, 1, 23, 5))
              End Sub)
    End Sub

    <Fact>
    Public Sub ResetColumnWidthSetsTheActiveColumnTo100()
        RunUi(Sub()
                  TwoColumns()
                  Grid.Column(2).Width = 250
                  SelectCells(6, 2)
                  Form2.mResetColWidth_Click(Form2.mResetColWidth, EventArgs.Empty)
                  ' Only the active column is reset, and its width becomes 100.
                  Assert.Equal(100, Grid.Column(2).Width)
              End Sub)
    End Sub

    <Fact>
    Public Sub MarkRowsLoadedAndNotLoadedRepaintTheRows()
        RunUi(Sub()
                  FreshForm2()
                  PutColumn(1, "INPUT", "text", "name", {"Ann", "Bob", "Cy"})
                  PutColumn(2, "", "TimeDelay", "", {"#100", "#100", "#100"})
                  PutColumn(3, "", "KeyStroke", "", {"\{TAB}", "\{TAB}", "\{TAB}"})
                  PutColumn(4, "INPUT", "checkbox", "ok", {"1", "0", "1"})
                  SelectCells(6, 1, 7, 2)
                  ' Marking a selection as loaded paints the whole row of each selected cell, out
                  ' to the last column, in the success colour. Row 8 lies outside the selection
                  ' and stays white.
                  Form2.mMarkRowLoaded_Click(Form2.mMarkRowLoaded, EventArgs.Empty)
                  Assert.All({Back(6, 1), Back(6, 4), Back(7, 2), Back(7, Grid.Cols - 1)}, Sub(b) Assert.Equal(RowSuccColor.ToArgb(), b))
                  Assert.Equal(Color.White.ToArgb(), Back(8, 1))
                  Assert.False(Form2.SavedChanges)

                  SelectCells(6, 1)
                  ' Not loaded on row 6 gives back the type colours: white for text, green for
                  ' delay, yellow for keystroke, gray for checkbox. Row 7 keeps the success
                  ' colour.
                  Form2.mMarkRowNotLoaded_Click(Form2.mMarkRowNotLoaded, EventArgs.Empty)
                  Assert.Equal({Color.White.ToArgb(), Green.ToArgb(), Yellow.ToArgb(), Gray.ToArgb()}, {Back(6, 1), Back(6, 2), Back(6, 3), Back(6, 4)})
                  Assert.Equal(RowSuccColor.ToArgb(), Back(7, 1))
              End Sub)
    End Sub

    <Fact>
    Public Sub AutoFillAllFillsEmptyCellsOfNonTextColumnsFromRow6()
        RunUi(Sub()
                  FreshForm2()
                  PutColumn(1, "INPUT", "text", "name", {"Ann", "", "Cy", "Dee"})
                  PutColumn(2, "INPUT", "checkbox", "ok", {"1", "", "0", ""})
                  PutColumn(3, "", "TimeDelay", "", {"#100"})
                  PutColumn(4, "SELECT", "select", "city", {"Rome"})
                  ' Empty cells of non-text columns take the value above them, down to row 9, the
                  ' last row holding any data here. The text column keeps its gap at row 7, and
                  ' row 10 stays empty everywhere.
                  Form2.mAutoFillAll_Click(Form2.mAutoFillAll, EventArgs.Empty)
                  Assert.Equal({"Ann", "", "Cy", "Dee", ""}, Texts(6, 1, 10, 1))
                  Assert.Equal({"1", "1", "0", "1", ""}, Texts(6, 2, 10, 2))
                  Assert.Equal({"#100", "#100", "#100", "#100"}, Texts(6, 3, 9, 3))
                  Assert.Equal({"Rome", "Rome", "Rome", "Rome"}, Texts(6, 4, 9, 4))
                  ' Filled cells get their column's colour: gray for the checkbox cell at (7,2)
                  ' and green for the delay at (9,3).
                  Assert.Equal({Gray.ToArgb(), Green.ToArgb()}, {Back(7, 2), Back(9, 3)})
              End Sub)
    End Sub

    <Fact>
    Public Sub HeadingsDialogWritesTheEditedHeadingsToRow4()
        RunUi(Sub()
                  TwoColumns()
                  Dim Shown As String() = Nothing
                  WhenShown(Of HeadingsFrm)(Sub(f)
                                                ' The dialog is expected to show the captured field
                                                ' names "name" and "city".
                                                Shown = {f.HeadGrid1.Cell(0, 1).Text, f.HeadGrid1.Cell(1, 2).Text}
                                                Dim View As DataGridView = CType(f.HeadGrid1.Controls(0), DataGridView)
                                                View.CurrentCell = View(1, 1)
                                                ' The edit goes through BeginEdit, the editing
                                                ' control and EndEdit, so the new value is committed
                                                ' the way typing would commit it.
                                                View.BeginEdit(True)
                                                View.EditingControl.Text = "First name"
                                                View.EndEdit()
                                                f.OKBtn.PerformClick()
                                            End Sub)
                  Try
                      Form2.HeadBtn.PerformClick()
                  Finally
                      ' Dropping the default instance means that a later use gets a new
                      ' HeadingsFrm.
                      Global.HDLNet.My.MyProject.Forms.HeadingsFrm = Nothing
                  End Try
                  Assert.Equal({"name", "city"}, Shown)
                  ' The edited heading goes into row 4 of column 1, column 2 keeps "city", and the
                  ' document is marked unsaved.
                  Assert.Equal({"First name", "city"}, Texts(4, 1, 4, 2))
                  Assert.False(Form2.SavedChanges)
              End Sub)
    End Sub

    ' ---- rules these jobs rest on ----

    <Fact>
    Public Sub UndoAfterEachSpecialInsertGivesBackTheGridBeforeIt()
        ' An empty row is inserted at 7 first so that the grid differs from a fresh one. After
        ' each special insert, one Undo must match the snapshot exactly. Inserts that fail are
        ' collected so that the assertion lists all of them at once.
        RunUi(Sub()
                  Dim Wrong As New List(Of String)
                  For Each i In Inserts()
                      TwoColumns()
                      SelectCells(7, 1)
                      Form2.mInsertRow_Click(Form2.mInsertRow, EventArgs.Empty)
                      Dim Before As List(Of String) = Snapshot()
                      SelectCells(6, 2)
                      i.Act()
                      Form2.mUndo_Click(Form2.mUndo, EventArgs.Empty)
                      If Not Before.SequenceEqual(Snapshot()) Then Wrong.Add(i.Name)
                  Next
                  Assert.Empty(Wrong)
              End Sub)
    End Sub

    <Fact>
    Public Sub HotKeyAndTimeDelayFillRow6BeforeAnyDataIsEntered()
        RunUi(Sub()
                  Dim Wrong As New List(Of String)
                  ' Only entries with a row 8 fill are checked: the two hot keys and the time
                  ' delay. The column has no data rows, yet the insert at (6,1) must still write
                  ' its row 6 fill.
                  For Each i In Inserts().Where(Function(x) x.Fill8 <> "")
                      FreshForm2()
                      PutColumn(1, "INPUT", "text", "name", {})
                      SelectCells(6, 1)
                      i.Act()
                      If Grid.Cell(6, 1).Text <> i.Fill6 Then Wrong.Add(i.Name & " gave '" & Grid.Cell(6, 1).Text & "'")
                  Next
                  Assert.Empty(Wrong)
              End Sub)
    End Sub

    <Fact>
    Public Sub FillUpStopsAtTheFirstDataRowAndKeepsTheHeaderRows()
        RunUi(Sub()
                  TwoColumns()
                  SelectCells(8, 1)
                  ' Fill Up from (8,1) copies "Cy" up to row 6 and no further. Rows 0 to 5 keep
                  ' the header values, with row 5 empty.
                  Form2.fUp_Click(Form2.fUp, EventArgs.Empty)
                  Assert.Equal({"Cy", "Cy", "Cy"}, Texts(6, 1, 8, 1))
                  Assert.Equal({"INPUT", "text", "name", "name", "name", ""}, Texts(0, 1, 5, 1))
              End Sub)
    End Sub

End Class
