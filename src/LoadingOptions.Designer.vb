<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LoadingOptions
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents SkipSuccessRowsChk As System.Windows.Forms.CheckBox
	Public WithEvents RangeOption3 As System.Windows.Forms.RadioButton
	Public WithEvents FromRows As System.Windows.Forms.TextBox
	Public WithEvents ToRows As System.Windows.Forms.TextBox
	Public WithEvents RangeOption1 As System.Windows.Forms.RadioButton
	Public WithEvents RangeOption2 As System.Windows.Forms.RadioButton
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents Frame5 As System.Windows.Forms.GroupBox
	Public WithEvents TryOpt2 As System.Windows.Forms.RadioButton
	Public WithEvents TryOpt1 As System.Windows.Forms.RadioButton
	Public WithEvents Frame4 As System.Windows.Forms.Panel
	Public WithEvents TryTime As System.Windows.Forms.ComboBox
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	Public WithEvents StepModeChk As System.Windows.Forms.CheckBox
	Public WithEvents ProcessLineItemsChk As System.Windows.Forms.CheckBox
	Public WithEvents WaitChk As System.Windows.Forms.CheckBox
	Public WithEvents SL1 As System.Windows.Forms.TrackBar
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents NavChk As System.Windows.Forms.CheckBox
	Public WithEvents URLTbox As System.Windows.Forms.TextBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents HelpBtn As System.Windows.Forms.Button
    Friend WithEvents CancelBtn As System.Windows.Forms.Button
    Friend WithEvents OKBtn As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LoadingOptions))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.StepModeChk = New System.Windows.Forms.CheckBox()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ProcessLineItemsChk = New System.Windows.Forms.CheckBox()
        Me.WaitChk = New System.Windows.Forms.CheckBox()
        Me.SL1 = New System.Windows.Forms.TrackBar()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.NavChk = New System.Windows.Forms.CheckBox()
        Me.URLTbox = New System.Windows.Forms.TextBox()
        Me.Frame5 = New System.Windows.Forms.GroupBox()
        Me.SkipSuccessRowsChk = New System.Windows.Forms.CheckBox()
        Me.RangeOption3 = New System.Windows.Forms.RadioButton()
        Me.FromRows = New System.Windows.Forms.TextBox()
        Me.ToRows = New System.Windows.Forms.TextBox()
        Me.RangeOption1 = New System.Windows.Forms.RadioButton()
        Me.RangeOption2 = New System.Windows.Forms.RadioButton()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.Frame4 = New System.Windows.Forms.Panel()
        Me.TryOpt2 = New System.Windows.Forms.RadioButton()
        Me.TryOpt1 = New System.Windows.Forms.RadioButton()
        Me.TryTime = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.OKBtn = New System.Windows.Forms.Button()
        Me.CancelBtn = New System.Windows.Forms.Button()
        Me.HelpBtn = New System.Windows.Forms.Button()
        Me.Frame2.SuspendLayout()
        CType(Me.SL1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame5.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'StepModeChk
        '
        Me.StepModeChk.BackColor = System.Drawing.SystemColors.Window
        Me.StepModeChk.Cursor = System.Windows.Forms.Cursors.Default
        Me.StepModeChk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.StepModeChk.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StepModeChk.ForeColor = System.Drawing.SystemColors.WindowText
        Me.StepModeChk.Location = New System.Drawing.Point(6, 347)
        Me.StepModeChk.Name = "StepModeChk"
        Me.StepModeChk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StepModeChk.Size = New System.Drawing.Size(162, 17)
        Me.StepModeChk.TabIndex = 7
        Me.StepModeChk.Text = "Step by Step Loading"
        Me.ToolTip1.SetToolTip(Me.StepModeChk, "Select this for debugging loads")
        Me.StepModeChk.UseVisualStyleBackColor = False
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Window
        Me.Frame2.Controls.Add(Me.Label4)
        Me.Frame2.Controls.Add(Me.ProcessLineItemsChk)
        Me.Frame2.Controls.Add(Me.WaitChk)
        Me.Frame2.Controls.Add(Me.SL1)
        Me.Frame2.Controls.Add(Me.Label5)
        Me.Frame2.Controls.Add(Me.Label3)
        Me.Frame2.Controls.Add(Me.Label2)
        Me.Frame2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Frame2.Location = New System.Drawing.Point(5, 85)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(502, 113)
        Me.Frame2.TabIndex = 3
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "( Speed Control )"
        Me.ToolTip1.SetToolTip(Me.Frame2, "Speed Control")
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label4.Location = New System.Drawing.Point(47, 46)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(413, 40)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Select Faster speed for pages which load faster. Otherwise if page loads slow som" & _
    "e fields may be skipped"
        '
        'ProcessLineItemsChk
        '
        Me.ProcessLineItemsChk.BackColor = System.Drawing.SystemColors.Window
        Me.ProcessLineItemsChk.Cursor = System.Windows.Forms.Cursors.Default
        Me.ProcessLineItemsChk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ProcessLineItemsChk.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProcessLineItemsChk.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ProcessLineItemsChk.Location = New System.Drawing.Point(7, 86)
        Me.ProcessLineItemsChk.Name = "ProcessLineItemsChk"
        Me.ProcessLineItemsChk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ProcessLineItemsChk.Size = New System.Drawing.Size(153, 25)
        Me.ProcessLineItemsChk.TabIndex = 31
        Me.ProcessLineItemsChk.Text = "Master-Detail Form"
        Me.ToolTip1.SetToolTip(Me.ProcessLineItemsChk, "Check this if you want to load multiple line items in Master Detail Form")
        Me.ProcessLineItemsChk.UseVisualStyleBackColor = False
        Me.ProcessLineItemsChk.Visible = False
        '
        'WaitChk
        '
        Me.WaitChk.BackColor = System.Drawing.SystemColors.Window
        Me.WaitChk.Cursor = System.Windows.Forms.Cursors.Default
        Me.WaitChk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WaitChk.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WaitChk.ForeColor = System.Drawing.SystemColors.WindowText
        Me.WaitChk.Location = New System.Drawing.Point(253, 90)
        Me.WaitChk.Name = "WaitChk"
        Me.WaitChk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.WaitChk.Size = New System.Drawing.Size(243, 17)
        Me.WaitChk.TabIndex = 22
        Me.WaitChk.Text = "Wait for page refresh after processing each cell"
        Me.ToolTip1.SetToolTip(Me.WaitChk, "UnCheck this if the load opens Popup Windows")
        Me.WaitChk.UseVisualStyleBackColor = False
        '
        'SL1
        '
        Me.SL1.Location = New System.Drawing.Point(124, 11)
        Me.SL1.Maximum = 2000
        Me.SL1.Minimum = 10
        Me.SL1.Name = "SL1"
        Me.SL1.Size = New System.Drawing.Size(247, 45)
        Me.SL1.TabIndex = 9
        Me.SL1.TickFrequency = 50
        Me.SL1.Value = 10
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label5.Location = New System.Drawing.Point(7, 52)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(32, 14)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Note:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Window
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label3.Location = New System.Drawing.Point(88, 14)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(38, 14)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Faster"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Window
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label2.Location = New System.Drawing.Point(376, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(42, 14)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Slower"
        '
        'NavChk
        '
        Me.NavChk.BackColor = System.Drawing.SystemColors.Window
        Me.NavChk.Checked = True
        Me.NavChk.CheckState = System.Windows.Forms.CheckState.Checked
        Me.NavChk.Cursor = System.Windows.Forms.Cursors.Default
        Me.NavChk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.NavChk.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NavChk.ForeColor = System.Drawing.SystemColors.WindowText
        Me.NavChk.Location = New System.Drawing.Point(252, 16)
        Me.NavChk.Name = "NavChk"
        Me.NavChk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NavChk.Size = New System.Drawing.Size(236, 18)
        Me.NavChk.TabIndex = 8
        Me.NavChk.Text = "Navigate to this URL after loading each row"
        Me.ToolTip1.SetToolTip(Me.NavChk, "Check this if you want to HDL to load the start page again after loading each row" & _
        "")
        Me.NavChk.UseVisualStyleBackColor = False
        '
        'URLTbox
        '
        Me.URLTbox.AcceptsReturn = True
        Me.URLTbox.BackColor = System.Drawing.SystemColors.Window
        Me.URLTbox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.URLTbox.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.URLTbox.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.URLTbox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.URLTbox.Location = New System.Drawing.Point(10, 38)
        Me.URLTbox.MaxLength = 0
        Me.URLTbox.Name = "URLTbox"
        Me.URLTbox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.URLTbox.Size = New System.Drawing.Size(478, 20)
        Me.URLTbox.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.URLTbox, "The URL used to navigate to Form Web Page after loading each row")
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.SystemColors.Window
        Me.Frame5.Controls.Add(Me.SkipSuccessRowsChk)
        Me.Frame5.Controls.Add(Me.RangeOption3)
        Me.Frame5.Controls.Add(Me.FromRows)
        Me.Frame5.Controls.Add(Me.ToRows)
        Me.Frame5.Controls.Add(Me.RangeOption1)
        Me.Frame5.Controls.Add(Me.RangeOption2)
        Me.Frame5.Controls.Add(Me.Label9)
        Me.Frame5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Frame5.Location = New System.Drawing.Point(6, 281)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame5.Size = New System.Drawing.Size(501, 62)
        Me.Frame5.TabIndex = 23
        Me.Frame5.TabStop = False
        Me.Frame5.Text = "( Range )"
        '
        'SkipSuccessRowsChk
        '
        Me.SkipSuccessRowsChk.BackColor = System.Drawing.SystemColors.Window
        Me.SkipSuccessRowsChk.Checked = True
        Me.SkipSuccessRowsChk.CheckState = System.Windows.Forms.CheckState.Checked
        Me.SkipSuccessRowsChk.Cursor = System.Windows.Forms.Cursors.Default
        Me.SkipSuccessRowsChk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SkipSuccessRowsChk.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SkipSuccessRowsChk.ForeColor = System.Drawing.SystemColors.WindowText
        Me.SkipSuccessRowsChk.Location = New System.Drawing.Point(318, 39)
        Me.SkipSuccessRowsChk.Name = "SkipSuccessRowsChk"
        Me.SkipSuccessRowsChk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SkipSuccessRowsChk.Size = New System.Drawing.Size(179, 20)
        Me.SkipSuccessRowsChk.TabIndex = 30
        Me.SkipSuccessRowsChk.Text = "Skip Successfully Loaded Rows"
        Me.SkipSuccessRowsChk.UseVisualStyleBackColor = False
        '
        'RangeOption3
        '
        Me.RangeOption3.BackColor = System.Drawing.SystemColors.Window
        Me.RangeOption3.Cursor = System.Windows.Forms.Cursors.Default
        Me.RangeOption3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RangeOption3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.RangeOption3.Location = New System.Drawing.Point(239, 16)
        Me.RangeOption3.Name = "RangeOption3"
        Me.RangeOption3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RangeOption3.Size = New System.Drawing.Size(100, 17)
        Me.RangeOption3.TabIndex = 28
        Me.RangeOption3.TabStop = True
        Me.RangeOption3.Text = "Load Rows From"
        Me.RangeOption3.UseVisualStyleBackColor = False
        '
        'FromRows
        '
        Me.FromRows.AcceptsReturn = True
        Me.FromRows.BackColor = System.Drawing.SystemColors.Window
        Me.FromRows.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FromRows.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.FromRows.Enabled = False
        Me.FromRows.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FromRows.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FromRows.Location = New System.Drawing.Point(341, 13)
        Me.FromRows.MaxLength = 0
        Me.FromRows.Name = "FromRows"
        Me.FromRows.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FromRows.Size = New System.Drawing.Size(44, 20)
        Me.FromRows.TabIndex = 27
        '
        'ToRows
        '
        Me.ToRows.AcceptsReturn = True
        Me.ToRows.BackColor = System.Drawing.SystemColors.Window
        Me.ToRows.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ToRows.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ToRows.Enabled = False
        Me.ToRows.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToRows.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ToRows.Location = New System.Drawing.Point(419, 13)
        Me.ToRows.MaxLength = 0
        Me.ToRows.Name = "ToRows"
        Me.ToRows.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ToRows.Size = New System.Drawing.Size(44, 20)
        Me.ToRows.TabIndex = 26
        '
        'RangeOption1
        '
        Me.RangeOption1.BackColor = System.Drawing.SystemColors.Window
        Me.RangeOption1.Checked = True
        Me.RangeOption1.Cursor = System.Windows.Forms.Cursors.Default
        Me.RangeOption1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RangeOption1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.RangeOption1.Location = New System.Drawing.Point(11, 17)
        Me.RangeOption1.Name = "RangeOption1"
        Me.RangeOption1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RangeOption1.Size = New System.Drawing.Size(124, 19)
        Me.RangeOption1.TabIndex = 25
        Me.RangeOption1.TabStop = True
        Me.RangeOption1.Text = "Load all Rows"
        Me.RangeOption1.UseVisualStyleBackColor = False
        '
        'RangeOption2
        '
        Me.RangeOption2.BackColor = System.Drawing.SystemColors.Window
        Me.RangeOption2.Cursor = System.Windows.Forms.Cursors.Default
        Me.RangeOption2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RangeOption2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.RangeOption2.Location = New System.Drawing.Point(11, 36)
        Me.RangeOption2.Name = "RangeOption2"
        Me.RangeOption2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RangeOption2.Size = New System.Drawing.Size(147, 23)
        Me.RangeOption2.TabIndex = 24
        Me.RangeOption2.TabStop = True
        Me.RangeOption2.Text = "Load only Selected Rows"
        Me.RangeOption2.UseVisualStyleBackColor = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Window
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label9.Location = New System.Drawing.Point(395, 19)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(18, 14)
        Me.Label9.TabIndex = 29
        Me.Label9.Text = "To"
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Window
        Me.Frame3.Controls.Add(Me.Frame4)
        Me.Frame3.Controls.Add(Me.TryTime)
        Me.Frame3.Controls.Add(Me.Label8)
        Me.Frame3.Controls.Add(Me.Label7)
        Me.Frame3.Controls.Add(Me.Label6)
        Me.Frame3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Frame3.Location = New System.Drawing.Point(6, 199)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(500, 81)
        Me.Frame3.TabIndex = 14
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "( Error Control )"
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Window
        Me.Frame4.Controls.Add(Me.TryOpt2)
        Me.Frame4.Controls.Add(Me.TryOpt1)
        Me.Frame4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Frame4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Frame4.Location = New System.Drawing.Point(268, 27)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(191, 47)
        Me.Frame4.TabIndex = 18
        '
        'TryOpt2
        '
        Me.TryOpt2.BackColor = System.Drawing.SystemColors.Window
        Me.TryOpt2.Cursor = System.Windows.Forms.Cursors.Default
        Me.TryOpt2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TryOpt2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TryOpt2.Location = New System.Drawing.Point(3, 22)
        Me.TryOpt2.Name = "TryOpt2"
        Me.TryOpt2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TryOpt2.Size = New System.Drawing.Size(128, 24)
        Me.TryOpt2.TabIndex = 20
        Me.TryOpt2.TabStop = True
        Me.TryOpt2.Text = "pause the loading"
        Me.TryOpt2.UseVisualStyleBackColor = False
        '
        'TryOpt1
        '
        Me.TryOpt1.BackColor = System.Drawing.SystemColors.Window
        Me.TryOpt1.Checked = True
        Me.TryOpt1.Cursor = System.Windows.Forms.Cursors.Default
        Me.TryOpt1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TryOpt1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TryOpt1.Location = New System.Drawing.Point(3, 3)
        Me.TryOpt1.Name = "TryOpt1"
        Me.TryOpt1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TryOpt1.Size = New System.Drawing.Size(179, 18)
        Me.TryOpt1.TabIndex = 19
        Me.TryOpt1.TabStop = True
        Me.TryOpt1.Text = "skip the field and mark the row"
        Me.TryOpt1.UseVisualStyleBackColor = False
        '
        'TryTime
        '
        Me.TryTime.BackColor = System.Drawing.SystemColors.Window
        Me.TryTime.Cursor = System.Windows.Forms.Cursors.Default
        Me.TryTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TryTime.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TryTime.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TryTime.Location = New System.Drawing.Point(119, 31)
        Me.TryTime.Name = "TryTime"
        Me.TryTime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TryTime.Size = New System.Drawing.Size(44, 22)
        Me.TryTime.TabIndex = 16
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label8.Location = New System.Drawing.Point(63, 35)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(50, 14)
        Me.Label8.TabIndex = 21
        Me.Label8.Text = "Retry for"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label7.Location = New System.Drawing.Point(173, 34)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(94, 14)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "seconds and then"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(19, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(170, 14)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "If not able to find a field in a page"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Window
        Me.Frame1.Controls.Add(Me.NavChk)
        Me.Frame1.Controls.Add(Me.URLTbox)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Frame1.Location = New System.Drawing.Point(5, 6)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(502, 74)
        Me.Frame1.TabIndex = 0
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "( Form Web Page URL )"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.Location = New System.Drawing.Point(11, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(95, 14)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Form URL"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.CancelBtn)
        Me.Panel1.Controls.Add(Me.HelpBtn)
        Me.Panel1.Controls.Add(Me.OKBtn)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 370)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(514, 60)
        Me.Panel1.TabIndex = 27
        '
        'OKBtn
        '
        Me.OKBtn.BackgroundImage = CType(resources.GetObject("OKBtn.BackgroundImage"), System.Drawing.Image)
        Me.OKBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.OKBtn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.OKBtn.Image = My.Resources.Resources.ok_icon
        Me.OKBtn.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.OKBtn.Location = New System.Drawing.Point(393, 10)
        Me.OKBtn.Name = "OKBtn"
        Me.OKBtn.Size = New System.Drawing.Size(99, 38)
        Me.OKBtn.TabIndex = 26
        Me.OKBtn.Text = "OK"
        Me.OKBtn.UseVisualStyleBackColor = True
        '
        'CancelBtn
        '
        Me.CancelBtn.BackgroundImage = CType(resources.GetObject("CancelBtn.BackgroundImage"), System.Drawing.Image)
        Me.CancelBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CancelBtn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CancelBtn.Image = My.Resources.Resources.cancel4
        Me.CancelBtn.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CancelBtn.Location = New System.Drawing.Point(182, 10)
        Me.CancelBtn.Name = "CancelBtn"
        Me.CancelBtn.Size = New System.Drawing.Size(101, 38)
        Me.CancelBtn.TabIndex = 25
        Me.CancelBtn.Text = "Cancel"
        Me.CancelBtn.UseVisualStyleBackColor = True
        '
        'HelpBtn
        '
        Me.HelpBtn.BackgroundImage = CType(resources.GetObject("HelpBtn.BackgroundImage"), System.Drawing.Image)
        Me.HelpBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.HelpBtn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.HelpBtn.Image = My.Resources.Resources.help4
        Me.HelpBtn.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.HelpBtn.Location = New System.Drawing.Point(19, 10)
        Me.HelpBtn.Name = "HelpBtn"
        Me.HelpBtn.Size = New System.Drawing.Size(91, 38)
        Me.HelpBtn.TabIndex = 24
        Me.HelpBtn.Text = "Help"
        Me.HelpBtn.UseVisualStyleBackColor = True
        '
        'LoadingOptions
        '
        Me.AcceptButton = Me.OKBtn
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(514, 430)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Frame5)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.StepModeChk)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(184, 250)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "LoadingOptions"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Loading Options"
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        CType(Me.SL1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame5.ResumeLayout(False)
        Me.Frame5.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame4.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
