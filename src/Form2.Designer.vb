Partial Class Form2
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form2))
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.mFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.mOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.mSaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.mSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mExport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mImport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mSep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mUndo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mSep4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mCut = New System.Windows.Forms.ToolStripMenuItem()
        Me.mCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.mSep5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mPaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.mSep6 = New System.Windows.Forms.ToolStripSeparator()
        Me.mPasteSkip = New System.Windows.Forms.ToolStripMenuItem()
        Me.mSep7 = New System.Windows.Forms.ToolStripSeparator()
        Me.mClear = New System.Windows.Forms.ToolStripMenuItem()
        Me.mClearSep = New System.Windows.Forms.ToolStripSeparator()
        Me.mAppendCol = New System.Windows.Forms.ToolStripMenuItem()
        Me.mSep18 = New System.Windows.Forms.ToolStripSeparator()
        Me.mCaptureMissingItems = New System.Windows.Forms.ToolStripMenuItem()
        Me.mInsMissSep = New System.Windows.Forms.ToolStripSeparator()
        Me.mInsert = New System.Windows.Forms.ToolStripMenuItem()
        Me.mHotKey = New System.Windows.Forms.ToolStripMenuItem()
        Me.mKeyStroke = New System.Windows.Forms.ToolStripMenuItem()
        Me.mTimeDelay = New System.Windows.Forms.ToolStripMenuItem()
        Me.mDataColumn = New System.Windows.Forms.ToolStripMenuItem()
        Me.mSep8 = New System.Windows.Forms.ToolStripSeparator()
        Me.mNewFormField = New System.Windows.Forms.ToolStripMenuItem()
        Me.mSep15 = New System.Windows.Forms.ToolStripSeparator()
        Me.mGoForwardLink = New System.Windows.Forms.ToolStripMenuItem()
        Me.mGoBack = New System.Windows.Forms.ToolStripMenuItem()
        Me.mWaitrefresh = New System.Windows.Forms.ToolStripMenuItem()
        Me.mWaitSep = New System.Windows.Forms.ToolStripSeparator()
        Me.mMouseClick = New System.Windows.Forms.ToolStripMenuItem()
        Me.mInsertRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.mSep9 = New System.Windows.Forms.ToolStripSeparator()
        Me.mDeleteRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.mDeleteColumn = New System.Windows.Forms.ToolStripMenuItem()
        Me.mSep10 = New System.Windows.Forms.ToolStripSeparator()
        Me.mFill = New System.Windows.Forms.ToolStripMenuItem()
        Me.fDown = New System.Windows.Forms.ToolStripMenuItem()
        Me.fDownSelection = New System.Windows.Forms.ToolStripMenuItem()
        Me.fUp = New System.Windows.Forms.ToolStripMenuItem()
        Me.fUpSelection = New System.Windows.Forms.ToolStripMenuItem()
        Me.fRight = New System.Windows.Forms.ToolStripMenuItem()
        Me.fRightSelection = New System.Windows.Forms.ToolStripMenuItem()
        Me.fLeft = New System.Windows.Forms.ToolStripMenuItem()
        Me.fLeftSelection = New System.Windows.Forms.ToolStripMenuItem()
        Me.mResetWidthSep = New System.Windows.Forms.ToolStripSeparator()
        Me.mResetColWidth = New System.Windows.Forms.ToolStripMenuItem()
        Me.mResetSep = New System.Windows.Forms.ToolStripSeparator()
        Me.mMarkRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.mMarkRowNotLoaded = New System.Windows.Forms.ToolStripMenuItem()
        Me.mMarkRowLoaded = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetMouseCoordSep = New System.Windows.Forms.ToolStripSeparator()
        Me.mGetMouseCoord = New System.Windows.Forms.ToolStripMenuItem()
        Me.mAutoFill = New System.Windows.Forms.ToolStripMenuItem()
        Me.mAutoFillAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.mHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mContents = New System.Windows.Forms.ToolStripMenuItem()
        Me.mSep11 = New System.Windows.Forms.ToolStripSeparator()
        Me.mDemo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mSep12 = New System.Windows.Forms.ToolStripSeparator()
        Me.mAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.mSep13 = New System.Windows.Forms.ToolStripSeparator()
        Me.mVisitWebsite = New System.Windows.Forms.ToolStripMenuItem()
        Me.mOtherProducts = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.HeadBtn = New System.Windows.Forms.Button()
        Me.LoadBtn = New System.Windows.Forms.Button()
        Me.OpenBtn = New System.Windows.Forms.Button()
        Me.SaveBtn = New System.Windows.Forms.Button()
        Me.HlpBtn = New System.Windows.Forms.Button()
        Me.CapBtn = New System.Windows.Forms.Button()
        Me.SetBtn = New System.Windows.Forms.Button()
        Me.DemoBtn = New System.Windows.Forms.Button()
        Me.FSwitch = New System.Windows.Forms.ComboBox()
        Me.DescTBox = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Image1 = New System.Windows.Forms.PictureBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Grid1 = New FlexCell.Grid()
        Me.cdSave = New System.Windows.Forms.SaveFileDialog()
        Me.cdOpen = New System.Windows.Forms.OpenFileDialog()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Undo1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mCut1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mEditSep11 = New System.Windows.Forms.ToolStripSeparator()
        Me.mCopy1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mPaste1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mPasteSkip1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mEditSep21 = New System.Windows.Forms.ToolStripSeparator()
        Me.mClear1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SepbeforeInsertCol1 = New System.Windows.Forms.ToolStripSeparator()
        Me.appCol1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.mCaptureMissingItems1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mInsert1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mHotKey1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mKeyStroke1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mTimeDelay1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mDataColumn1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mNewFormField1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mGoForwardLink1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mGoBack1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mWaitrefresh1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mMouseClick1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.addRow1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.delRow1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.delCol1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mSep21 = New System.Windows.Forms.ToolStripSeparator()
        Me.mFill1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.fDownSelection1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.fDown1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.fUpSelection1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.fUp1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.fRightSelection1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.fRight1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.fLeftSelection1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.fLeft1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mSepBeforeMark1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mResetColWidth1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mSepResetCol11 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.mMarkRow1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mMarkRowNotLoaded1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mMarkRowLoaded1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.mGetMouseCoord1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mUpdateDrivers = New System.Windows.Forms.ToolStripMenuItem()
        Me.mSep14 = New System.Windows.Forms.ToolStripSeparator()
        Me.MainMenu1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mFile, Me.mEdit, Me.mAutoFill, Me.mHelp})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(953, 24)
        Me.MainMenu1.TabIndex = 16
        '
        'mFile
        '
        Me.mFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mNew, Me.mOpen, Me.mSep1, Me.mSave, Me.mSaveAs, Me.mSep2, Me.mExport, Me.mImport, Me.mSep3, Me.mExit})
        Me.mFile.Name = "mFile"
        Me.mFile.Size = New System.Drawing.Size(37, 20)
        Me.mFile.Text = "File"
        '
        'mNew
        '
        Me.mNew.Name = "mNew"
        Me.mNew.Size = New System.Drawing.Size(209, 22)
        Me.mNew.Text = "&Capture New HTML Form"
        '
        'mOpen
        '
        Me.mOpen.Name = "mOpen"
        Me.mOpen.Size = New System.Drawing.Size(209, 22)
        Me.mOpen.Text = "&Open"
        '
        'mSep1
        '
        Me.mSep1.Name = "mSep1"
        Me.mSep1.Size = New System.Drawing.Size(206, 6)
        '
        'mSave
        '
        Me.mSave.Enabled = False
        Me.mSave.Name = "mSave"
        Me.mSave.Size = New System.Drawing.Size(209, 22)
        Me.mSave.Text = "&Save"
        '
        'mSaveAs
        '
        Me.mSaveAs.Name = "mSaveAs"
        Me.mSaveAs.Size = New System.Drawing.Size(209, 22)
        Me.mSaveAs.Text = "Save &As"
        '
        'mSep2
        '
        Me.mSep2.Name = "mSep2"
        Me.mSep2.Size = New System.Drawing.Size(206, 6)
        '
        'mExport
        '
        Me.mExport.Name = "mExport"
        Me.mExport.Size = New System.Drawing.Size(209, 22)
        Me.mExport.Text = "&Export as CSV"
        '
        'mImport
        '
        Me.mImport.Name = "mImport"
        Me.mImport.Size = New System.Drawing.Size(209, 22)
        Me.mImport.Text = "&Import"
        '
        'mSep3
        '
        Me.mSep3.Name = "mSep3"
        Me.mSep3.Size = New System.Drawing.Size(206, 6)
        '
        'mExit
        '
        Me.mExit.Name = "mExit"
        Me.mExit.Size = New System.Drawing.Size(209, 22)
        Me.mExit.Text = "E&xit"
        '
        'mEdit
        '
        Me.mEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mUndo, Me.mSep4, Me.mCut, Me.mCopy, Me.mSep5, Me.mPaste, Me.mSep6, Me.mPasteSkip, Me.mSep7, Me.mClear, Me.mClearSep, Me.mAppendCol, Me.mSep18, Me.mCaptureMissingItems, Me.mInsMissSep, Me.mInsert, Me.mInsertRow, Me.mSep9, Me.mDeleteRow, Me.mDeleteColumn, Me.mSep10, Me.mFill, Me.mResetWidthSep, Me.mResetColWidth, Me.mResetSep, Me.mMarkRow, Me.GetMouseCoordSep, Me.mGetMouseCoord})
        Me.mEdit.Name = "mEdit"
        Me.mEdit.Size = New System.Drawing.Size(39, 20)
        Me.mEdit.Text = "&Edit"
        '
        'mUndo
        '
        Me.mUndo.Enabled = False
        Me.mUndo.Name = "mUndo"
        Me.mUndo.Size = New System.Drawing.Size(247, 22)
        Me.mUndo.Text = "Undo"
        '
        'mSep4
        '
        Me.mSep4.Name = "mSep4"
        Me.mSep4.Size = New System.Drawing.Size(244, 6)
        '
        'mCut
        '
        Me.mCut.Name = "mCut"
        Me.mCut.Size = New System.Drawing.Size(247, 22)
        Me.mCut.Text = "Cut"
        '
        'mCopy
        '
        Me.mCopy.Name = "mCopy"
        Me.mCopy.Size = New System.Drawing.Size(247, 22)
        Me.mCopy.Text = "&Copy"
        '
        'mSep5
        '
        Me.mSep5.Name = "mSep5"
        Me.mSep5.Size = New System.Drawing.Size(244, 6)
        '
        'mPaste
        '
        Me.mPaste.Name = "mPaste"
        Me.mPaste.Size = New System.Drawing.Size(247, 22)
        Me.mPaste.Text = "&Paste"
        '
        'mSep6
        '
        Me.mSep6.Name = "mSep6"
        Me.mSep6.Size = New System.Drawing.Size(244, 6)
        '
        'mPasteSkip
        '
        Me.mPasteSkip.Name = "mPasteSkip"
        Me.mPasteSkip.Size = New System.Drawing.Size(247, 22)
        Me.mPasteSkip.Text = "Paste in Text Columns Only"
        '
        'mSep7
        '
        Me.mSep7.Name = "mSep7"
        Me.mSep7.Size = New System.Drawing.Size(244, 6)
        '
        'mClear
        '
        Me.mClear.Name = "mClear"
        Me.mClear.Size = New System.Drawing.Size(247, 22)
        Me.mClear.Text = "Clear"
        '
        'mClearSep
        '
        Me.mClearSep.Name = "mClearSep"
        Me.mClearSep.Size = New System.Drawing.Size(244, 6)
        '
        'mAppendCol
        '
        Me.mAppendCol.Name = "mAppendCol"
        Me.mAppendCol.Size = New System.Drawing.Size(247, 22)
        Me.mAppendCol.Text = "&Append Column"
        '
        'mSep18
        '
        Me.mSep18.Name = "mSep18"
        Me.mSep18.Size = New System.Drawing.Size(244, 6)
        '
        'mCaptureMissingItems
        '
        Me.mCaptureMissingItems.Name = "mCaptureMissingItems"
        Me.mCaptureMissingItems.Size = New System.Drawing.Size(247, 22)
        Me.mCaptureMissingItems.Text = "Capture and Insert Missing Items"
        '
        'mInsMissSep
        '
        Me.mInsMissSep.Name = "mInsMissSep"
        Me.mInsMissSep.Size = New System.Drawing.Size(244, 6)
        '
        'mInsert
        '
        Me.mInsert.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mHotKey, Me.mKeyStroke, Me.mTimeDelay, Me.mDataColumn, Me.mSep8, Me.mNewFormField, Me.mSep15, Me.mGoForwardLink, Me.mGoBack, Me.mWaitrefresh, Me.mWaitSep, Me.mMouseClick})
        Me.mInsert.Name = "mInsert"
        Me.mInsert.Size = New System.Drawing.Size(247, 22)
        Me.mInsert.Text = "&Insert Column"
        '
        'mHotKey
        '
        Me.mHotKey.Name = "mHotKey"
        Me.mHotKey.Size = New System.Drawing.Size(215, 22)
        Me.mHotKey.Text = "&Hot Key Stroke"
        '
        'mKeyStroke
        '
        Me.mKeyStroke.Name = "mKeyStroke"
        Me.mKeyStroke.Size = New System.Drawing.Size(215, 22)
        Me.mKeyStroke.Text = "&Key Stroke Column"
        '
        'mTimeDelay
        '
        Me.mTimeDelay.Name = "mTimeDelay"
        Me.mTimeDelay.Size = New System.Drawing.Size(215, 22)
        Me.mTimeDelay.Text = "&Time Delay Column"
        '
        'mDataColumn
        '
        Me.mDataColumn.Name = "mDataColumn"
        Me.mDataColumn.Size = New System.Drawing.Size(215, 22)
        Me.mDataColumn.Text = "&Data Column"
        '
        'mSep8
        '
        Me.mSep8.Name = "mSep8"
        Me.mSep8.Size = New System.Drawing.Size(212, 6)
        '
        'mNewFormField
        '
        Me.mNewFormField.Name = "mNewFormField"
        Me.mNewFormField.Size = New System.Drawing.Size(215, 22)
        Me.mNewFormField.Text = "&New Form Field"
        '
        'mSep15
        '
        Me.mSep15.Name = "mSep15"
        Me.mSep15.Size = New System.Drawing.Size(212, 6)
        '
        'mGoForwardLink
        '
        Me.mGoForwardLink.Name = "mGoForwardLink"
        Me.mGoForwardLink.Size = New System.Drawing.Size(215, 22)
        Me.mGoForwardLink.Text = "Go Forward Link"
        '
        'mGoBack
        '
        Me.mGoBack.Name = "mGoBack"
        Me.mGoBack.Size = New System.Drawing.Size(215, 22)
        Me.mGoBack.Text = "Go Back Link"
        '
        'mWaitrefresh
        '
        Me.mWaitrefresh.Name = "mWaitrefresh"
        Me.mWaitrefresh.Size = New System.Drawing.Size(215, 22)
        Me.mWaitrefresh.Text = "Wait Till Page Refresh Field"
        Me.mWaitrefresh.Visible = False
        '
        'mWaitSep
        '
        Me.mWaitSep.Name = "mWaitSep"
        Me.mWaitSep.Size = New System.Drawing.Size(212, 6)
        '
        'mMouseClick
        '
        Me.mMouseClick.Name = "mMouseClick"
        Me.mMouseClick.Size = New System.Drawing.Size(215, 22)
        Me.mMouseClick.Text = "Mouse Click"
        '
        'mInsertRow
        '
        Me.mInsertRow.Name = "mInsertRow"
        Me.mInsertRow.Size = New System.Drawing.Size(247, 22)
        Me.mInsertRow.Text = "Insert &Row"
        '
        'mSep9
        '
        Me.mSep9.Name = "mSep9"
        Me.mSep9.Size = New System.Drawing.Size(244, 6)
        '
        'mDeleteRow
        '
        Me.mDeleteRow.Name = "mDeleteRow"
        Me.mDeleteRow.Size = New System.Drawing.Size(247, 22)
        Me.mDeleteRow.Text = "Delete &Rows"
        '
        'mDeleteColumn
        '
        Me.mDeleteColumn.Name = "mDeleteColumn"
        Me.mDeleteColumn.Size = New System.Drawing.Size(247, 22)
        Me.mDeleteColumn.Text = "Delete &Column"
        '
        'mSep10
        '
        Me.mSep10.Name = "mSep10"
        Me.mSep10.Size = New System.Drawing.Size(244, 6)
        '
        'mFill
        '
        Me.mFill.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.fDown, Me.fDownSelection, Me.fUp, Me.fUpSelection, Me.fRight, Me.fRightSelection, Me.fLeft, Me.fLeftSelection})
        Me.mFill.Name = "mFill"
        Me.mFill.Size = New System.Drawing.Size(247, 22)
        Me.mFill.Text = "Fill"
        '
        'fDown
        '
        Me.fDown.Name = "fDown"
        Me.fDown.Size = New System.Drawing.Size(156, 22)
        Me.fDown.Text = "Down"
        '
        'fDownSelection
        '
        Me.fDownSelection.Name = "fDownSelection"
        Me.fDownSelection.Size = New System.Drawing.Size(156, 22)
        Me.fDownSelection.Text = "Down Selection"
        '
        'fUp
        '
        Me.fUp.Name = "fUp"
        Me.fUp.Size = New System.Drawing.Size(156, 22)
        Me.fUp.Text = "Up"
        '
        'fUpSelection
        '
        Me.fUpSelection.Name = "fUpSelection"
        Me.fUpSelection.Size = New System.Drawing.Size(156, 22)
        Me.fUpSelection.Text = "Up Selection"
        '
        'fRight
        '
        Me.fRight.Name = "fRight"
        Me.fRight.Size = New System.Drawing.Size(156, 22)
        Me.fRight.Text = "Right"
        '
        'fRightSelection
        '
        Me.fRightSelection.Name = "fRightSelection"
        Me.fRightSelection.Size = New System.Drawing.Size(156, 22)
        Me.fRightSelection.Text = "Right Selection"
        '
        'fLeft
        '
        Me.fLeft.Name = "fLeft"
        Me.fLeft.Size = New System.Drawing.Size(156, 22)
        Me.fLeft.Text = "Left"
        '
        'fLeftSelection
        '
        Me.fLeftSelection.Name = "fLeftSelection"
        Me.fLeftSelection.Size = New System.Drawing.Size(156, 22)
        Me.fLeftSelection.Text = "Left Selection"
        '
        'mResetWidthSep
        '
        Me.mResetWidthSep.Name = "mResetWidthSep"
        Me.mResetWidthSep.Size = New System.Drawing.Size(244, 6)
        '
        'mResetColWidth
        '
        Me.mResetColWidth.Name = "mResetColWidth"
        Me.mResetColWidth.Size = New System.Drawing.Size(247, 22)
        Me.mResetColWidth.Text = "Reset Column Width"
        '
        'mResetSep
        '
        Me.mResetSep.Name = "mResetSep"
        Me.mResetSep.Size = New System.Drawing.Size(244, 6)
        '
        'mMarkRow
        '
        Me.mMarkRow.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mMarkRowNotLoaded, Me.mMarkRowLoaded})
        Me.mMarkRow.Name = "mMarkRow"
        Me.mMarkRow.Size = New System.Drawing.Size(247, 22)
        Me.mMarkRow.Text = "Mark Row"
        '
        'mMarkRowNotLoaded
        '
        Me.mMarkRowNotLoaded.Name = "mMarkRowNotLoaded"
        Me.mMarkRowNotLoaded.Size = New System.Drawing.Size(136, 22)
        Me.mMarkRowNotLoaded.Text = "Not Loaded"
        '
        'mMarkRowLoaded
        '
        Me.mMarkRowLoaded.Name = "mMarkRowLoaded"
        Me.mMarkRowLoaded.Size = New System.Drawing.Size(136, 22)
        Me.mMarkRowLoaded.Text = "Loaded"
        '
        'GetMouseCoordSep
        '
        Me.GetMouseCoordSep.Name = "GetMouseCoordSep"
        Me.GetMouseCoordSep.Size = New System.Drawing.Size(244, 6)
        '
        'mGetMouseCoord
        '
        Me.mGetMouseCoord.Name = "mGetMouseCoord"
        Me.mGetMouseCoord.Size = New System.Drawing.Size(247, 22)
        Me.mGetMouseCoord.Text = "Get Mouse Screen Coordinates"
        '
        'mAutoFill
        '
        Me.mAutoFill.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mAutoFillAll})
        Me.mAutoFill.Name = "mAutoFill"
        Me.mAutoFill.Size = New System.Drawing.Size(34, 20)
        Me.mAutoFill.Text = "F&ill"
        '
        'mAutoFillAll
        '
        Me.mAutoFillAll.Name = "mAutoFillAll"
        Me.mAutoFillAll.Size = New System.Drawing.Size(118, 22)
        Me.mAutoFillAll.Text = "Auto Fill"
        '
        'mHelp
        '
        Me.mHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mContents, Me.mSep11, Me.mDemo, Me.mSep12, Me.mUpdateDrivers, Me.mSep13, Me.mVisitWebsite, Me.mOtherProducts, Me.mSep14, Me.mAbout})
        Me.mHelp.Name = "mHelp"
        Me.mHelp.Size = New System.Drawing.Size(44, 20)
        Me.mHelp.Text = "&Help"
        '
        'mContents
        '
        Me.mContents.Name = "mContents"
        Me.mContents.Size = New System.Drawing.Size(180, 22)
        Me.mContents.Text = "Contents"
        '
        'mSep11
        '
        Me.mSep11.Name = "mSep11"
        Me.mSep11.Size = New System.Drawing.Size(177, 6)
        '
        'mDemo
        '
        Me.mDemo.Name = "mDemo"
        Me.mDemo.Size = New System.Drawing.Size(180, 22)
        Me.mDemo.Text = "Demo"
        '
        'mSep12
        '
        Me.mSep12.Name = "mSep12"
        Me.mSep12.Size = New System.Drawing.Size(177, 6)
        '
        'mAbout
        '
        Me.mAbout.Name = "mAbout"
        Me.mAbout.Size = New System.Drawing.Size(180, 22)
        Me.mAbout.Text = "About"
        '
        'mSep13
        '
        Me.mSep13.Name = "mSep13"
        Me.mSep13.Size = New System.Drawing.Size(177, 6)
        '
        'mVisitWebsite
        '
        Me.mVisitWebsite.Name = "mVisitWebsite"
        Me.mVisitWebsite.Size = New System.Drawing.Size(180, 22)
        Me.mVisitWebsite.Text = "Visit Our Website"
        '
        'mOtherProducts
        '
        Me.mOtherProducts.Name = "mOtherProducts"
        Me.mOtherProducts.Size = New System.Drawing.Size(180, 22)
        Me.mOtherProducts.Text = "Our Other Products"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.HeadBtn)
        Me.Panel1.Controls.Add(Me.LoadBtn)
        Me.Panel1.Controls.Add(Me.OpenBtn)
        Me.Panel1.Controls.Add(Me.SaveBtn)
        Me.Panel1.Controls.Add(Me.HlpBtn)
        Me.Panel1.Controls.Add(Me.CapBtn)
        Me.Panel1.Controls.Add(Me.SetBtn)
        Me.Panel1.Controls.Add(Me.DemoBtn)
        Me.Panel1.Controls.Add(Me.FSwitch)
        Me.Panel1.Controls.Add(Me.DescTBox)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Image1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 24)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(953, 86)
        Me.Panel1.TabIndex = 31
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(175, Byte), Integer), CType(CType(196, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(7, 72)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(0, 14)
        Me.Label1.TabIndex = 43
        '
        'HeadBtn
        '
        Me.HeadBtn.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.HeadBtn.Cursor = System.Windows.Forms.Cursors.Default
        Me.HeadBtn.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeadBtn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.HeadBtn.Image = CType(resources.GetObject("HeadBtn.Image"), System.Drawing.Image)
        Me.HeadBtn.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.HeadBtn.Location = New System.Drawing.Point(276, 5)
        Me.HeadBtn.Name = "HeadBtn"
        Me.HeadBtn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HeadBtn.Size = New System.Drawing.Size(60, 64)
        Me.HeadBtn.TabIndex = 42
        Me.HeadBtn.Text = "Edit Headings"
        Me.HeadBtn.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.HeadBtn.UseVisualStyleBackColor = False
        '
        'LoadBtn
        '
        Me.LoadBtn.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.LoadBtn.Cursor = System.Windows.Forms.Cursors.Default
        Me.LoadBtn.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LoadBtn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LoadBtn.Image = CType(resources.GetObject("LoadBtn.Image"), System.Drawing.Image)
        Me.LoadBtn.Location = New System.Drawing.Point(336, 5)
        Me.LoadBtn.Name = "LoadBtn"
        Me.LoadBtn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LoadBtn.Size = New System.Drawing.Size(42, 64)
        Me.LoadBtn.TabIndex = 41
        Me.LoadBtn.Text = "Load"
        Me.LoadBtn.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.LoadBtn.UseVisualStyleBackColor = False
        '
        'OpenBtn
        '
        Me.OpenBtn.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.OpenBtn.Cursor = System.Windows.Forms.Cursors.Default
        Me.OpenBtn.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OpenBtn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OpenBtn.Image = CType(resources.GetObject("OpenBtn.Image"), System.Drawing.Image)
        Me.OpenBtn.Location = New System.Drawing.Point(0, 5)
        Me.OpenBtn.Name = "OpenBtn"
        Me.OpenBtn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OpenBtn.Size = New System.Drawing.Size(42, 64)
        Me.OpenBtn.TabIndex = 40
        Me.OpenBtn.Text = "Open"
        Me.OpenBtn.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.OpenBtn.UseVisualStyleBackColor = False
        '
        'SaveBtn
        '
        Me.SaveBtn.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.SaveBtn.Cursor = System.Windows.Forms.Cursors.Default
        Me.SaveBtn.Enabled = False
        Me.SaveBtn.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SaveBtn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SaveBtn.Image = CType(resources.GetObject("SaveBtn.Image"), System.Drawing.Image)
        Me.SaveBtn.Location = New System.Drawing.Point(42, 5)
        Me.SaveBtn.Name = "SaveBtn"
        Me.SaveBtn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SaveBtn.Size = New System.Drawing.Size(42, 64)
        Me.SaveBtn.TabIndex = 39
        Me.SaveBtn.Text = "Save"
        Me.SaveBtn.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.SaveBtn.UseVisualStyleBackColor = False
        '
        'HlpBtn
        '
        Me.HlpBtn.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.HlpBtn.Cursor = System.Windows.Forms.Cursors.Default
        Me.HlpBtn.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HlpBtn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.HlpBtn.Image = CType(resources.GetObject("HlpBtn.Image"), System.Drawing.Image)
        Me.HlpBtn.Location = New System.Drawing.Point(192, 5)
        Me.HlpBtn.Name = "HlpBtn"
        Me.HlpBtn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HlpBtn.Size = New System.Drawing.Size(42, 64)
        Me.HlpBtn.TabIndex = 38
        Me.HlpBtn.Text = "Help"
        Me.HlpBtn.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.HlpBtn.UseVisualStyleBackColor = False
        '
        'CapBtn
        '
        Me.CapBtn.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.CapBtn.Cursor = System.Windows.Forms.Cursors.Default
        Me.CapBtn.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CapBtn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CapBtn.Image = CType(resources.GetObject("CapBtn.Image"), System.Drawing.Image)
        Me.CapBtn.Location = New System.Drawing.Point(84, 5)
        Me.CapBtn.Name = "CapBtn"
        Me.CapBtn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CapBtn.Size = New System.Drawing.Size(53, 64)
        Me.CapBtn.TabIndex = 37
        Me.CapBtn.Text = "Capture"
        Me.CapBtn.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CapBtn.UseVisualStyleBackColor = False
        '
        'SetBtn
        '
        Me.SetBtn.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.SetBtn.Cursor = System.Windows.Forms.Cursors.Default
        Me.SetBtn.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SetBtn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SetBtn.Image = CType(resources.GetObject("SetBtn.Image"), System.Drawing.Image)
        Me.SetBtn.Location = New System.Drawing.Point(137, 5)
        Me.SetBtn.Name = "SetBtn"
        Me.SetBtn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SetBtn.Size = New System.Drawing.Size(55, 64)
        Me.SetBtn.TabIndex = 36
        Me.SetBtn.Text = "Settings"
        Me.SetBtn.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.SetBtn.UseVisualStyleBackColor = False
        '
        'DemoBtn
        '
        Me.DemoBtn.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.DemoBtn.Cursor = System.Windows.Forms.Cursors.Default
        Me.DemoBtn.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DemoBtn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DemoBtn.Image = CType(resources.GetObject("DemoBtn.Image"), System.Drawing.Image)
        Me.DemoBtn.Location = New System.Drawing.Point(234, 5)
        Me.DemoBtn.Name = "DemoBtn"
        Me.DemoBtn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DemoBtn.Size = New System.Drawing.Size(42, 64)
        Me.DemoBtn.TabIndex = 35
        Me.DemoBtn.Text = "Demo"
        Me.DemoBtn.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.DemoBtn.UseVisualStyleBackColor = False
        '
        'FSwitch
        '
        Me.FSwitch.BackColor = System.Drawing.Color.White
        Me.FSwitch.Cursor = System.Windows.Forms.Cursors.Default
        Me.FSwitch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FSwitch.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FSwitch.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FSwitch.Items.AddRange(New Object() {"Tab Key", "Enter Key"})
        Me.FSwitch.Location = New System.Drawing.Point(384, 32)
        Me.FSwitch.Name = "FSwitch"
        Me.FSwitch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FSwitch.Size = New System.Drawing.Size(75, 22)
        Me.FSwitch.TabIndex = 33
        '
        'DescTBox
        '
        Me.DescTBox.AcceptsReturn = True
        Me.DescTBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DescTBox.BackColor = System.Drawing.SystemColors.Window
        Me.DescTBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DescTBox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.DescTBox.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DescTBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.DescTBox.Location = New System.Drawing.Point(535, 5)
        Me.DescTBox.MaxLength = 0
        Me.DescTBox.Multiline = True
        Me.DescTBox.Name = "DescTBox"
        Me.DescTBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DescTBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DescTBox.Size = New System.Drawing.Size(415, 47)
        Me.DescTBox.TabIndex = 31
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label3.Location = New System.Drawing.Point(384, 15)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(48, 14)
        Me.Label3.TabIndex = 34
        Me.Label3.Text = "Hot Key"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(459, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(70, 14)
        Me.Label2.TabIndex = 32
        Me.Label2.Text = "Description"
        '
        'Image1
        '
        Me.Image1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image1.Image = CType(resources.GetObject("Image1.Image"), System.Drawing.Image)
        Me.Image1.Location = New System.Drawing.Point(1, 4)
        Me.Image1.Name = "Image1"
        Me.Image1.Size = New System.Drawing.Size(951, 85)
        Me.Image1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Image1.TabIndex = 30
        Me.Image1.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Grid1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 110)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(953, 437)
        Me.Panel2.TabIndex = 32
        '
        'Grid1
        '
        Me.Grid1.BackColorBkg = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Grid1.BackColorFixed = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.Grid1.BackColorFixedSel = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Grid1.BackColorSel = System.Drawing.Color.FromArgb(CType(CType(182, Byte), Integer), CType(CType(189, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.Grid1.CheckedImage = Nothing
        Me.Grid1.Cols = 20
        Me.Grid1.DisplayRowNumber = True
        Me.Grid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Grid1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Grid1.GridColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Grid1.Location = New System.Drawing.Point(0, 0)
        Me.Grid1.Name = "Grid1"
        Me.Grid1.Rows = 101
        Me.Grid1.Size = New System.Drawing.Size(953, 437)
        Me.Grid1.TabIndex = 31
        Me.Grid1.UncheckedImage = Nothing
        '
        'cdOpen
        '
        Me.cdOpen.FileName = "OpenFileDialog1"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Undo1, Me.mCut1, Me.mEditSep11, Me.mCopy1, Me.mPaste1, Me.mPasteSkip1, Me.mEditSep21, Me.mClear1, Me.SepbeforeInsertCol1, Me.appCol1, Me.ToolStripSeparator6, Me.mCaptureMissingItems1, Me.ToolStripSeparator5, Me.mInsert1, Me.addRow1, Me.ToolStripSeparator1, Me.delRow1, Me.delCol1, Me.mSep21, Me.mFill1, Me.mSepBeforeMark1, Me.mResetColWidth1, Me.mSepResetCol11, Me.ToolStripSeparator7, Me.mMarkRow1, Me.ToolStripSeparator8, Me.mGetMouseCoord1})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(248, 422)
        '
        'Undo1
        '
        Me.Undo1.Enabled = False
        Me.Undo1.Name = "Undo1"
        Me.Undo1.Size = New System.Drawing.Size(247, 22)
        Me.Undo1.Text = "Undo"
        '
        'mCut1
        '
        Me.mCut1.Name = "mCut1"
        Me.mCut1.Size = New System.Drawing.Size(247, 22)
        Me.mCut1.Text = "Cut"
        '
        'mEditSep11
        '
        Me.mEditSep11.Name = "mEditSep11"
        Me.mEditSep11.Size = New System.Drawing.Size(244, 6)
        '
        'mCopy1
        '
        Me.mCopy1.Name = "mCopy1"
        Me.mCopy1.Size = New System.Drawing.Size(247, 22)
        Me.mCopy1.Text = "&Copy"
        '
        'mPaste1
        '
        Me.mPaste1.Name = "mPaste1"
        Me.mPaste1.Size = New System.Drawing.Size(247, 22)
        Me.mPaste1.Text = "&Paste"
        '
        'mPasteSkip1
        '
        Me.mPasteSkip1.Name = "mPasteSkip1"
        Me.mPasteSkip1.Size = New System.Drawing.Size(247, 22)
        Me.mPasteSkip1.Text = "Paste Skipping Key Columns"
        '
        'mEditSep21
        '
        Me.mEditSep21.Name = "mEditSep21"
        Me.mEditSep21.Size = New System.Drawing.Size(244, 6)
        '
        'mClear1
        '
        Me.mClear1.Name = "mClear1"
        Me.mClear1.Size = New System.Drawing.Size(247, 22)
        Me.mClear1.Text = "Clea&r"
        '
        'SepbeforeInsertCol1
        '
        Me.SepbeforeInsertCol1.Name = "SepbeforeInsertCol1"
        Me.SepbeforeInsertCol1.Size = New System.Drawing.Size(244, 6)
        '
        'appCol1
        '
        Me.appCol1.Name = "appCol1"
        Me.appCol1.Size = New System.Drawing.Size(247, 22)
        Me.appCol1.Text = "Append Column"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(244, 6)
        '
        'mCaptureMissingItems1
        '
        Me.mCaptureMissingItems1.Name = "mCaptureMissingItems1"
        Me.mCaptureMissingItems1.Size = New System.Drawing.Size(247, 22)
        Me.mCaptureMissingItems1.Text = "Capture and Insert Missing Items"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(244, 6)
        '
        'mInsert1
        '
        Me.mInsert1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mHotKey1, Me.mKeyStroke1, Me.mTimeDelay1, Me.mDataColumn1, Me.ToolStripSeparator2, Me.mNewFormField1, Me.ToolStripSeparator3, Me.mGoForwardLink1, Me.mGoBack1, Me.mWaitrefresh1, Me.ToolStripSeparator4, Me.mMouseClick1})
        Me.mInsert1.Name = "mInsert1"
        Me.mInsert1.Size = New System.Drawing.Size(247, 22)
        Me.mInsert1.Text = "&Insert Column"
        '
        'mHotKey1
        '
        Me.mHotKey1.Name = "mHotKey1"
        Me.mHotKey1.Size = New System.Drawing.Size(215, 22)
        Me.mHotKey1.Text = "&Hot Key Stroke"
        '
        'mKeyStroke1
        '
        Me.mKeyStroke1.Name = "mKeyStroke1"
        Me.mKeyStroke1.Size = New System.Drawing.Size(215, 22)
        Me.mKeyStroke1.Text = "&Key Stroke Column"
        '
        'mTimeDelay1
        '
        Me.mTimeDelay1.Name = "mTimeDelay1"
        Me.mTimeDelay1.Size = New System.Drawing.Size(215, 22)
        Me.mTimeDelay1.Text = "&Time Delay Column"
        '
        'mDataColumn1
        '
        Me.mDataColumn1.Name = "mDataColumn1"
        Me.mDataColumn1.Size = New System.Drawing.Size(215, 22)
        Me.mDataColumn1.Text = "&Data Column"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(212, 6)
        '
        'mNewFormField1
        '
        Me.mNewFormField1.Name = "mNewFormField1"
        Me.mNewFormField1.Size = New System.Drawing.Size(215, 22)
        Me.mNewFormField1.Text = "&New Form Field"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(212, 6)
        '
        'mGoForwardLink1
        '
        Me.mGoForwardLink1.Name = "mGoForwardLink1"
        Me.mGoForwardLink1.Size = New System.Drawing.Size(215, 22)
        Me.mGoForwardLink1.Text = "Go Forward Link"
        '
        'mGoBack1
        '
        Me.mGoBack1.Name = "mGoBack1"
        Me.mGoBack1.Size = New System.Drawing.Size(215, 22)
        Me.mGoBack1.Text = "Go Back Link"
        '
        'mWaitrefresh1
        '
        Me.mWaitrefresh1.Name = "mWaitrefresh1"
        Me.mWaitrefresh1.Size = New System.Drawing.Size(215, 22)
        Me.mWaitrefresh1.Text = "Wait Till Page Refresh Field"
        Me.mWaitrefresh1.Visible = False
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(212, 6)
        '
        'mMouseClick1
        '
        Me.mMouseClick1.Name = "mMouseClick1"
        Me.mMouseClick1.Size = New System.Drawing.Size(215, 22)
        Me.mMouseClick1.Text = "Mouse Click"
        '
        'addRow1
        '
        Me.addRow1.Name = "addRow1"
        Me.addRow1.Size = New System.Drawing.Size(247, 22)
        Me.addRow1.Text = "Insert Row"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(244, 6)
        '
        'delRow1
        '
        Me.delRow1.Name = "delRow1"
        Me.delRow1.Size = New System.Drawing.Size(247, 22)
        Me.delRow1.Text = "Delete Row"
        '
        'delCol1
        '
        Me.delCol1.Name = "delCol1"
        Me.delCol1.Size = New System.Drawing.Size(247, 22)
        Me.delCol1.Text = "Delete Column"
        '
        'mSep21
        '
        Me.mSep21.Name = "mSep21"
        Me.mSep21.Size = New System.Drawing.Size(244, 6)
        '
        'mFill1
        '
        Me.mFill1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.fDownSelection1, Me.fDown1, Me.fUpSelection1, Me.fUp1, Me.fRightSelection1, Me.fRight1, Me.fLeftSelection1, Me.fLeft1})
        Me.mFill1.Name = "mFill1"
        Me.mFill1.Size = New System.Drawing.Size(247, 22)
        Me.mFill1.Text = "Fill"
        '
        'fDownSelection1
        '
        Me.fDownSelection1.Name = "fDownSelection1"
        Me.fDownSelection1.Size = New System.Drawing.Size(152, 22)
        Me.fDownSelection1.Text = "Down Selected"
        '
        'fDown1
        '
        Me.fDown1.Name = "fDown1"
        Me.fDown1.Size = New System.Drawing.Size(152, 22)
        Me.fDown1.Text = "Down "
        '
        'fUpSelection1
        '
        Me.fUpSelection1.Name = "fUpSelection1"
        Me.fUpSelection1.Size = New System.Drawing.Size(152, 22)
        Me.fUpSelection1.Text = "Up Selected"
        '
        'fUp1
        '
        Me.fUp1.Name = "fUp1"
        Me.fUp1.Size = New System.Drawing.Size(152, 22)
        Me.fUp1.Text = "Fill Up"
        '
        'fRightSelection1
        '
        Me.fRightSelection1.Name = "fRightSelection1"
        Me.fRightSelection1.Size = New System.Drawing.Size(152, 22)
        Me.fRightSelection1.Text = "Right Selected"
        '
        'fRight1
        '
        Me.fRight1.Name = "fRight1"
        Me.fRight1.Size = New System.Drawing.Size(152, 22)
        Me.fRight1.Text = "Fill Right"
        '
        'fLeftSelection1
        '
        Me.fLeftSelection1.Name = "fLeftSelection1"
        Me.fLeftSelection1.Size = New System.Drawing.Size(152, 22)
        Me.fLeftSelection1.Text = "Left Selected"
        '
        'fLeft1
        '
        Me.fLeft1.Name = "fLeft1"
        Me.fLeft1.Size = New System.Drawing.Size(152, 22)
        Me.fLeft1.Text = "Fill Left"
        '
        'mSepBeforeMark1
        '
        Me.mSepBeforeMark1.Name = "mSepBeforeMark1"
        Me.mSepBeforeMark1.Size = New System.Drawing.Size(244, 6)
        '
        'mResetColWidth1
        '
        Me.mResetColWidth1.Name = "mResetColWidth1"
        Me.mResetColWidth1.Size = New System.Drawing.Size(247, 22)
        Me.mResetColWidth1.Text = "Reset Column Width"
        '
        'mSepResetCol11
        '
        Me.mSepResetCol11.Name = "mSepResetCol11"
        Me.mSepResetCol11.Size = New System.Drawing.Size(244, 6)
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(244, 6)
        '
        'mMarkRow1
        '
        Me.mMarkRow1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mMarkRowNotLoaded1, Me.mMarkRowLoaded1})
        Me.mMarkRow1.Name = "mMarkRow1"
        Me.mMarkRow1.Size = New System.Drawing.Size(247, 22)
        Me.mMarkRow1.Text = "Mark Row"
        '
        'mMarkRowNotLoaded1
        '
        Me.mMarkRowNotLoaded1.Name = "mMarkRowNotLoaded1"
        Me.mMarkRowNotLoaded1.Size = New System.Drawing.Size(136, 22)
        Me.mMarkRowNotLoaded1.Text = "Not Loaded"
        '
        'mMarkRowLoaded1
        '
        Me.mMarkRowLoaded1.Name = "mMarkRowLoaded1"
        Me.mMarkRowLoaded1.Size = New System.Drawing.Size(136, 22)
        Me.mMarkRowLoaded1.Text = "Loaded"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(244, 6)
        '
        'mGetMouseCoord1
        '
        Me.mGetMouseCoord1.Name = "mGetMouseCoord1"
        Me.mGetMouseCoord1.Size = New System.Drawing.Size(247, 22)
        Me.mGetMouseCoord1.Text = "Get Mouse Screen Coordinates"
        '
        'mUpdateDrivers
        '
        Me.mUpdateDrivers.Name = "mUpdateDrivers"
        Me.mUpdateDrivers.Size = New System.Drawing.Size(180, 22)
        Me.mUpdateDrivers.Text = "Update Drivers"
        '
        'mSep14
        '
        Me.mSep14.Name = "mSep14"
        Me.mSep14.Size = New System.Drawing.Size(177, 6)
        '
        'Form2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(953, 547)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.MainMenu1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form2"
        Me.Text = "HTML Forms Data Loader"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
