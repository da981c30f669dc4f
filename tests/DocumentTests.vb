Imports HDLNet

''' <summary>Jobs 5 to 8: open, save, export and import a document, through Form2's File menu.</summary>
Public Class DocumentTests

    ''' <summary>Writes a document file as a saved one looks: Corner in cell (0,0), two columns, then the four trailer rows.</summary>
    Private Function WriteDocument(Name As String, Corner As String) As Integer
        ' Starts from an empty window so that the columns and trailer are the only content; a
        ' second fresh window before returning lets callers open the file into a clean grid.
        FreshForm2()
        PutColumn(1, "INPUT", "text", "first", {"Ann", "Bob"})
        PutColumn(2, "SELECT", "select", "city", {"Rome", "Oslo"})
        ' The success colour on (6,2) lets the open test check that cell colours are kept in the
        ' file.
        Grid.Cell(6, 2).BackColor = RowSuccColor
        ' The corner text is what open checks: TAGNAME is accepted, while "FIELD NAME", "DOC ID"
        ' and other text each get a refusal message in the open test.
        Grid.Cell(0, 0).Text = Corner
        ' n is the row count before the trailer. It is returned so that the open test can expect
        ' exactly n rows once the trailer has been stripped again.
        Dim n As Integer = Grid.Rows
        Grid.Rows = n + 4
        ' Trailer order, the same order Save writes it: browser at n, popup option at n+1,
        ' description at n+2, URL at n+3.
        Grid.Cell(n, 1).Text = "IE"
        Grid.Cell(n + 1, 1).Text = "3"
        Grid.Cell(n + 2, 1).Text = "People"
        Grid.Cell(n + 3, 1).Text = "http://example.test/form"
        ' Written with the grid's own SaveFile, so the file does not depend on Form2's save logic.
        Grid.SaveFile(TempFile(Name))
        FreshForm2()
        Return n
    End Function

    ''' <summary>
    ''' The path goes in as the second argument, where a command-line start puts it. CommandPassed
    ''' tells mOpen_Click to take it instead of asking through a file dialog, and the open test
    ''' expects the handler to reset the flag to False.
    ''' </summary>
    Private Sub OpenFromCommandLine(FilePath As String)
        Main.CommandArg = {"", FilePath}
        Main.CommandPassed = True
        Form2.mOpen_Click(Form2.mOpen, EventArgs.Empty)
    End Sub

    Private Sub CancelFileDialog()
        ' The file dialog is found by its form class name DialogForm, and its Cancel button is
        ' pressed.
        WhenShown(Function(f) f.GetType().Name = "DialogForm", Sub(f) f.Controls.OfType(Of Button).First(Function(b) b.Text = "Cancel").PerformClick())
    End Sub

    ''' <summary>File > Import of FilePath with the given choices; Check sees the dialog once the preview is shown, then Next is pressed.</summary>
    Private Sub Import(FilePath As String, Names As Boolean, Delimiter As Integer, Qualifier As Integer, Optional Check As Action(Of Form11) = Nothing)
        ' Delimiter indexes the four option buttons 0 to 3, and Qualifier is the index in the TQ
        ' list. Command1 is queued with BeginInvoke so that it runs after this shown callback
        ' returns; the file dialog it opens is then answered with FilePath.
        WhenShown(Of Form11)(Sub(f)
                                 f.ChkNames.Checked = Names
                                 Dim Delimiters As RadioButton() = {f._Option1_0, f._Option1_1, f._Option1_2, f._Option1_3}
                                 Delimiters(Delimiter).Checked = True
                                 f.TQ.SelectedIndex = Qualifier
                                 f.BeginInvoke(Sub() f.Command1.PerformClick())
                             End Sub)
        AnswerFileDialog(FilePath)
        ' The second callback waits until the preview text is filled, meaning the file has been
        ' read. It then lets Check inspect the dialog and queues Next the same way.
        WhenShown(Function(f) TypeOf f Is Form11 AndAlso CType(f, Form11).TextPreview.Text.Length > 0,
                  Sub(f)
                      If Check IsNot Nothing Then Check(CType(f, Form11))
                      f.BeginInvoke(Sub() CType(f, Form11).NxtButt.PerformClick())
                  End Sub)
        Try
            Form2.mImport_Click(Form2.mImport, EventArgs.Empty)
        Finally
            ' The dialog keeps its choices between uses: each import here starts from a new one.
            Global.HDLNet.My.MyProject.Forms.Form11 = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Reads one preview cell by moving the preview grid's current cell. If the row or column lies
    ''' outside the grid it returns "(none)", so a short preview fails the assertion with a readable
    ''' value instead of an exception.
    ''' </summary>
    Private Function Preview(f As Form11, Row As Integer, Col As Integer) As String
        If Row >= f.ColGrid.Rows OrElse Col >= f.ColGrid.Cols Then Return "(none)"
        f.ColGrid.Row = Row
        f.ColGrid.Col = Col
        Return f.ColGrid.Text
    End Function

    ''' <summary>
    ''' Opening strips the four trailer rows back off, so the grid has n rows again. The trailer is
    ''' spread into FrmURL, into Label1 with a "URL:" prefix and into the description box. A freshly
    ''' opened document counts as saved.
    ''' </summary>
    <Fact>
    Public Sub OpenFromTheCommandLineRestoresGridUrlAndDescription()
        RunUi(Sub()
                  Dim n As Integer = WriteDocument("open.hdl2", "TAGNAME")
                  OpenFromCommandLine(TempFile("open.hdl2"))
                  Assert.Empty(Messages)
                  Assert.Equal(n, Grid.Rows)
                  Assert.Equal("city", Grid.Cell(2, 2).Text)
                  ' Data rows start at 6, so Bob, the second value, is at row 7.
                  Assert.Equal("Bob", Grid.Cell(7, 1).Text)
                  Assert.Equal(RowSuccColor.ToArgb(), Grid.Cell(6, 2).BackColor.ToArgb())
                  Assert.Equal("http://example.test/form", Main.FrmURL)
                  Assert.Equal("URL:http://example.test/form", Form2.Label1.Text)
                  Assert.Equal("People", Form2.DescTBox.Text)
                  Assert.Equal(TempFile("open.hdl2"), Form2.FileName)
                  Assert.True(Form2.SavedChanges)
                  Assert.False(Main.CommandPassed)
              End Sub)
    End Sub

    ''' <summary>
    ''' The first Save, with no file name yet, asks for one and stores it in FileName; the second
    ''' Save reuses that name. A raw read of the file shows the trailer, and reopening through the
    ''' menu gives back the grid, URL, description and popup option.
    ''' </summary>
    <Fact>
    Public Sub SaveAsThenSaveWritesTheTrailerAndReopensTheSameGrid()
        RunUi(Sub()
                  FreshForm2()
                  PutColumn(1, "INPUT", "text", "first", {"Ann", "Bob"})
                  PutColumn(2, "INPUT", "checkbox", "ok", {"1"})
                  Grid.Cell(7, 1).BackColor = RowErrColor
                  Grid.Cell(6, 2).ForeColor = Color.Blue
                  Main.FrmURL = "http://example.test/save"
                  Form2.DescTBox.Text = "Saved doc"
                  Main.PopupOpt = 1
                  Dim Doc As String = TempFile("save.hdl2")
                  File.Delete(Doc)
                  Dim n As Integer = Grid.Rows
                  AnswerFileDialog(Doc)
                  Form2.mSave_Click(Form2.mSave, EventArgs.Empty)
                  Assert.Equal(Doc, Form2.FileName)
                  ' The trailer rows exist only while writing: after Save the grid has n rows
                  ' again.
                  Assert.Equal(n, Grid.Rows)

                  Grid.Cell(8, 1).Text = "Cy"
                  ' Marking the grid unsaved first means the next assertion shows that Save itself
                  ' sets SavedChanges back to True.
                  Form2.SavedChanges = False
                  Form2.mSave_Click(Form2.mSave, EventArgs.Empty)
                  Assert.True(Form2.SavedChanges)
                  Assert.Empty(Messages)
                  ' The grid as saved, including the "Cy" edit, to be compared after reopening.
                  Dim Saved As List(Of String) = Snapshot()

                  ' OpenFile reads the file without Form2's open logic, so the trailer rows stay
                  ' visible at n to n+3.
                  Grid.OpenFile(Doc)
                  Assert.Equal(n + 4, Grid.Rows)
                  Assert.Equal("http://example.test/save", Grid.Cell(n + 3, 1).Text)
                  Assert.Equal("Saved doc", Grid.Cell(n + 2, 1).Text)
                  Assert.Equal(CStr(Main.PopupOpt), Grid.Cell(n + 1, 1).Text)
                  Assert.Equal(Main.G_Wb_IE, Grid.Cell(n, 1).Text)

                  FreshForm2()
                  ' PopupOpt is changed to 3 so that the reopen must restore the saved value 1
                  ' from the trailer.
                  Main.PopupOpt = 3
                  AnswerFileDialog(Doc)
                  Form2.mOpen_Click(Form2.mOpen, EventArgs.Empty)
                  Assert.Equal(Saved, Snapshot())
                  Assert.Equal("http://example.test/save", Main.FrmURL)
                  Assert.Equal("Saved doc", Form2.DescTBox.Text)
                  Assert.Equal(1, Main.PopupOpt)
              End Sub)
    End Sub

    ''' <summary>
    ''' Export writes only the data rows, one per line and comma separated. A field containing a
    ''' comma is wrapped in double quotes, and empty cells stay as empty fields. StartsWith is used
    ''' because the grid's further empty columns follow as more commas.
    ''' </summary>
    <Fact>
    Public Sub ExportWritesTheDataRowsAsCsv()
        RunUi(Sub()
                  FreshForm2()
                  PutColumn(1, "INPUT", "text", "name", {"Ann", "Lee, Jo"})
                  PutColumn(2, "SELECT", "select", "city", {"Rome"})
                  Dim Doc As String = TempFile("export.csv")
                  File.Delete(Doc)
                  AnswerFileDialog(Doc)
                  Form2.mExport_Click(Form2.mExport, EventArgs.Empty)
                  Dim Lines As String() = File.ReadAllLines(Doc)
                  ' Two lines for two data rows; the header rows 0 to 5 are not written.
                  Assert.Equal(2, Lines.Length)
                  Assert.StartsWith("Ann,Rome,", Lines(0))
                  Assert.StartsWith("""Lee, Jo"",,", Lines(1))

                  ' With a document open the dialog offers its name as .csv: Cancel writes nothing.
                  File.Delete(Doc)
                  ' Export must not overwrite the open dialog's file name, which is checked after
                  ' the cancelled export.
                  Form2.cdOpen.FileName = TempFile("export.hdl2")
                  CancelFileDialog()
                  Form2.mExport_Click(Form2.mExport, EventArgs.Empty)
                  Assert.False(File.Exists(Doc))
                  Assert.Equal(TempFile("export.hdl2"), Form2.cdOpen.FileName)
              End Sub)
    End Sub

    ''' <summary>
    ''' With the names line on, the preview shows names in row 0 and data from row 1, and the quoted
    ''' "Smith, J" stays one field. The names line is not imported: data goes after Bob at row 7, so
    ''' Smith is at 8, Lee at 9 and row 10 stays empty.
    ''' </summary>
    <Fact>
    Public Sub ImportPreviewsTheColumnsAndAppendsAfterTheLastFilledRow()
        RunUi(Sub()
                  FreshForm2()
                  PutColumn(1, "INPUT", "text", "name", {"Ann", "Bob"})
                  PutColumn(2, "INPUT", "text", "city", {"Rome"})
                  Dim Doc As String = TempFile("import.csv")
                  File.WriteAllText(Doc, "Name,City" & vbCrLf & """Smith, J"",Paris" & vbCrLf & "Lee,Oslo" & vbCrLf)
                  Dim Shown As New List(Of String)
                  ' Preview row 2 holds the file's third line, so (2,1) is "Oslo".
                  Import(Doc, True, 0, 0, Sub(f) Shown.AddRange({Preview(f, 0, 0), Preview(f, 0, 1), Preview(f, 1, 0), Preview(f, 2, 1)}))
                  Assert.Equal({"Name", "City", "Smith, J", "Oslo"}, Shown)
                  Assert.Equal("Bob", Grid.Cell(7, 1).Text)
                  Assert.Equal("Smith, J", Grid.Cell(8, 1).Text)
                  Assert.Equal("Paris", Grid.Cell(8, 2).Text)
                  Assert.Equal("Lee", Grid.Cell(9, 1).Text)
                  Assert.Equal("", Grid.Cell(10, 1).Text)
                  Assert.Empty(Messages)
              End Sub)
    End Sub

    ''' <summary>
    ''' Each refused corner text gets its own message. After any refusal the window is a fresh one:
    ''' TAGNAME corner, six fixed rows, an empty first data row and an empty FrmURL.
    ''' </summary>
    <Fact>
    Public Sub OpenRefusesOldInvalidAndMissingFilesAndKeepsUnsavedWork()
        RunUi(Sub()
                  Dim Cases = {("old.hdl2", "FIELD NAME", "This file is saved in Old version of HTML Forms Data Loader." & vbCrLf & "It is not compatable with this version of HDL"),
                               ("prev.hdl2", "DOC ID", "This HDL file belongs to a previous version of HTML Data Loader." & vbCrLf & "It is not compatable with this version of HDL"),
                               ("bad.hdl2", "SOMETHING", "Invalid HDL file.")}
                  For Each c In Cases
                      WriteDocument(c.Item1, c.Item2)
                      ' FrmURL is set beforehand so that finding it empty shows the refusal reset
                      ' it.
                      Main.FrmURL = "http://before.test"
                      AnswerMsgBox(DialogResult.OK)
                      OpenFromCommandLine(TempFile(c.Item1))
                      Assert.Equal({c.Item3}, Messages)
                      Assert.Equal("TAGNAME", Grid.Cell(0, 0).Text)
                      Assert.Equal(6, Grid.FixedRows)
                      Assert.Equal("", Grid.Cell(6, 1).Text)
                      Assert.Equal("", Main.FrmURL)
                  Next

                  ' Another extension is refused before anything is read.
                  WriteDocument("doc.txt", "TAGNAME")
                  ' This file has a valid TAGNAME corner, so its extension is the only reason for
                  ' the refusal.
                  AnswerMsgBox(DialogResult.OK)
                  OpenFromCommandLine(TempFile("doc.txt"))
                  Assert.Equal({"This version of HTML Data Loader supports only .hdl2 files"}, Messages)

                  ' Unsaved changes: Cancel keeps the grid as it is.
                  WriteDocument("keep.hdl2", "TAGNAME")
                  PutColumn(1, "INPUT", "text", "mine", {"unsaved"})
                  Form2.SavedChanges = False
                  ' Cancel to the save question abandons the open, so the unsaved value stays in
                  ' row 6 and nothing from keep.hdl2 is loaded.
                  AnswerMsgBox(DialogResult.Cancel)
                  OpenFromCommandLine(TempFile("keep.hdl2"))
                  Assert.Equal({"Do you want to save the changes?"}, Messages)
                  Assert.Equal("unsaved", Grid.Cell(6, 1).Text)

                  ' A missing file named on the command line is reported when the main window loads.
                  Messages.Clear()
                  ' Marked as saved so that Form2 closes without asking to save.
                  Form2.SavedChanges = True
                  Form2.Close()
                  Dim Missing As String = TempFile("missing.hdl2")
                  File.Delete(Missing)
                  Main.CommandArg = {"", Missing}
                  Main.CommandPassed = True
                  AnswerMsgBox(DialogResult.OK)
                  ' Showing Form2 again runs its load with CommandPassed set. That load reports
                  ' the missing file by name and leaves FileName empty.
                  Form2.Show()
                  Assert.Equal({"File does not exist: " & Missing}, Messages)
                  Assert.Equal("", Form2.FileName)
              End Sub)
    End Sub

    ''' <summary>
    ''' A cancelled Save As and a failed write both leave SavedChanges False and the grid exactly as
    ''' before, with no leftover trailer rows.
    ''' </summary>
    <Fact>
    Public Sub CancelledSaveAsLeavesTheGridUnsaved()
        RunUi(Sub()
                  FreshForm2()
                  PutColumn(1, "INPUT", "text", "name", {"Ann"})
                  Dim Before As List(Of String) = Snapshot()

                  ' Save As cancelled: nothing written, still unsaved.
                  Form2.SavedChanges = False
                  CancelFileDialog()
                  Form2.mSave_Click(Form2.mSave, EventArgs.Empty)
                  Assert.False(Form2.SavedChanges)
                  Assert.Equal("", Form2.FileName)
                  Assert.Equal(Before, Snapshot())

                  ' Save and Save As to a file that cannot be written: the message, no trailer rows left.
                  Dim Unwritable As String = Path.Combine(TempFile("no-such-folder"), "doc.hdl2")
                  ' The folder part is a temp path that is never created here, so writing a file
                  ' inside it fails.
                  Form2.FileName = Unwritable
                  AnswerMsgBox(DialogResult.OK)
                  ' With FileName set, Save writes straight there and fails with one message. Save
                  ' As then asks for a name, gets the same path and fails again, giving two
                  ' messages in all.
                  Form2.mSave_Click(Form2.mSave, EventArgs.Empty)
                  AnswerFileDialog(Unwritable)
                  AnswerMsgBox(DialogResult.OK)
                  Form2.mSaveAs_Click(Form2.mSaveAs, EventArgs.Empty)
                  Assert.Equal(2, Messages.Count)
                  Assert.False(Form2.SavedChanges)
                  Assert.Equal(Before, Snapshot())
              End Sub)
    End Sub

    <Fact>
    Public Sub ImportRefusesBadTextRespectsChoicesAndWritesOnlyDataRows()
        RunUi(Sub()
                  ' A first line whose qualifier does not close is refused, and Next then refuses the file.
                  FreshForm2()
                  PutColumn(1, "INPUT", "text", "name", {"Ann"})
                  Dim Before As List(Of String) = Snapshot()
                  Dim Doc As String = TempFile("import.txt")
                  ' The first line opens a double quote that never closes, which Command1 refuses
                  ' with "Invalid Text ". Next then refuses the file with "Invalid File", and
                  ' Cancel ends the dialog. The three callbacks are registered in the order the
                  ' dialog is expected to show.
                  File.WriteAllText(Doc, """Smith, J,Paris" & vbCrLf & "Lee,Oslo" & vbCrLf & "Notes" & vbCrLf)
                  WhenShown(Of Form11)(Sub(f) f.BeginInvoke(Sub() f.Command1.PerformClick()))
                  AnswerFileDialog(Doc)
                  AnswerMsgBox(DialogResult.OK)
                  WhenShown(Of Form11)(Sub(f) f.BeginInvoke(Sub() f.NxtButt.PerformClick()))
                  AnswerMsgBox(DialogResult.OK)
                  WhenShown(Of Form11)(Sub(f) f.BeginInvoke(Sub() f.CnclButt.PerformClick()))
                  Try
                      Form2.mImport_Click(Form2.mImport, EventArgs.Empty)
                  Finally
                      Global.HDLNet.My.MyProject.Forms.Form11 = Nothing
                  End Try
                  Assert.Equal({"Invalid Text ", "Invalid File"}, Messages)
                  Assert.Equal(Before, Snapshot())

                  ' Semicolon and single quote chosen, no names line; captured fields without data rows yet.
                  FreshForm2()
                  ' Columns with no data rows, so the import is expected to begin at row 6, as
                  ' checked by R below.
                  PutColumn(1, "INPUT", "text", "name", {})
                  PutColumn(2, "INPUT", "text", "city", {})
                  ' Row 5 holds each field's XPath, as the new-field test in EditTests also shows.
                  Grid.Cell(5, 1).Text = "//*[@id='name']"
                  Grid.Cell(5, 2).Text = "//*[@id='city']"
                  File.WriteAllText(Doc, "'Smith; J';Paris" & vbCrLf & "Lee;'Oslo'" & vbCrLf)
                  Dim Shown As New List(Of String)
                  ' Delimiter 2 and qualifier 1 give semicolon and single quote. With no names
                  ' line, preview row 0 shows a generated name, Col1, and the file's first line
                  ' appears at row 1.
                  Import(Doc, False, 2, 1, Sub(f) Shown.AddRange({Preview(f, 0, 0), Preview(f, 1, 0), Preview(f, 1, 1)}))
                  Assert.Equal({"Col1", "Smith; J", "Paris"}, Shown)
                  Dim R As Integer = Enumerable.Range(0, Grid.Rows).First(Function(i) Grid.Cell(i, 1).Text = "Smith; J")
                  Assert.Equal({"Paris", "Lee", "Oslo"}, {Grid.Cell(R, 2).Text, Grid.Cell(R + 1, 1).Text, Grid.Cell(R + 1, 2).Text})
                  ' R is found by searching first so that a wrong start row still gives the value
                  ' assertions a chance to report; then it is pinned to 6.
                  Assert.Equal(6, R)

                  ' No qualifier: a line with an empty field is imported whole.
                  File.WriteAllText(Doc, ",Graz" & vbCrLf)
                  ' Qualifier index 2 means no qualifier. ",Graz" keeps its empty first field and
                  ' lands on row 8, after Lee on row 7.
                  Import(Doc, False, 0, 2)
                  Assert.Equal({"", "Graz"}, {Grid.Cell(8, 1).Text, Grid.Cell(8, 2).Text})
              End Sub)
    End Sub

End Class
