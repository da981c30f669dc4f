<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form32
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
	Public WithEvents WTimer As System.Windows.Forms.Timer
	Public WithEvents HelpBtn As System.Windows.Forms.Button
	Public WithEvents LogTxt As System.Windows.Forms.TextBox
	Public WithEvents StartBtn As System.Windows.Forms.Button
	Public WithEvents CloseBtn As System.Windows.Forms.Button
	Public WithEvents ImageList1 As System.Windows.Forms.ImageList
	Public WithEvents PB2 As System.Windows.Forms.ProgressBar
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Lb1 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form32))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.WTimer = New System.Windows.Forms.Timer(Me.components)
		Me.HelpBtn = New System.Windows.Forms.Button
		Me.LogTxt = New System.Windows.Forms.TextBox
		Me.StartBtn = New System.Windows.Forms.Button
		Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
		Me.PB2 = New System.Windows.Forms.ProgressBar
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label4 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.Lb1 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.ExitBtn = New System.Windows.Forms.Button
		Me.CancelButt = New System.Windows.Forms.Button
		Me.SuspendLayout()
		'
		'WTimer
		'
		Me.WTimer.Interval = 1
		'
		'HelpBtn
		'
		Me.HelpBtn.BackColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(213, Byte), Integer))
		Me.HelpBtn.BackgroundImage = My.Resources.Resources.form_top_banner
		Me.HelpBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.HelpBtn.Cursor = System.Windows.Forms.Cursors.Default
		Me.HelpBtn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.HelpBtn.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.HelpBtn.ForeColor = System.Drawing.SystemColors.ControlText
		Me.HelpBtn.Image = My.Resources.Resources.help_yellow3
		Me.HelpBtn.ImageAlign = System.Drawing.ContentAlignment.TopCenter
		Me.HelpBtn.Location = New System.Drawing.Point(83, 3)
		Me.HelpBtn.Name = "HelpBtn"
		Me.HelpBtn.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.HelpBtn.Size = New System.Drawing.Size(41, 51)
		Me.HelpBtn.TabIndex = 10
		Me.HelpBtn.Text = "Help"
		Me.HelpBtn.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.HelpBtn.UseVisualStyleBackColor = False
		'
		'LogTxt
		'
		Me.LogTxt.AcceptsReturn = True
		Me.LogTxt.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.LogTxt.BackColor = System.Drawing.SystemColors.Window
		Me.LogTxt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.LogTxt.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.LogTxt.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LogTxt.ForeColor = System.Drawing.SystemColors.WindowText
		Me.LogTxt.Location = New System.Drawing.Point(554, 3)
		Me.LogTxt.MaxLength = 0
		Me.LogTxt.Multiline = True
		Me.LogTxt.Name = "LogTxt"
		Me.LogTxt.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LogTxt.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.LogTxt.Size = New System.Drawing.Size(368, 87)
		Me.LogTxt.TabIndex = 4
		'
		'StartBtn
		'
		Me.StartBtn.BackColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(213, Byte), Integer))
		Me.StartBtn.BackgroundImage = My.Resources.Resources.form_top_banner
		Me.StartBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.StartBtn.Cursor = System.Windows.Forms.Cursors.Default
		Me.StartBtn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.StartBtn.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.StartBtn.ForeColor = System.Drawing.SystemColors.ControlText
		Me.StartBtn.Image = My.Resources.Resources.playback2
		Me.StartBtn.ImageAlign = System.Drawing.ContentAlignment.TopCenter
		Me.StartBtn.Location = New System.Drawing.Point(3, 3)
		Me.StartBtn.Name = "StartBtn"
		Me.StartBtn.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartBtn.Size = New System.Drawing.Size(79, 51)
		Me.StartBtn.TabIndex = 3
		Me.StartBtn.Text = "Start Loading"
		Me.StartBtn.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.StartBtn.UseVisualStyleBackColor = False
		'
		'ImageList1
		'
		Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
		Me.ImageList1.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.ImageList1.Images.SetKeyName(0, "")
		Me.ImageList1.Images.SetKeyName(1, "")
		Me.ImageList1.Images.SetKeyName(2, "")
		'
		'PB2
		'
		Me.PB2.Location = New System.Drawing.Point(164, 27)
		Me.PB2.Name = "PB2"
		Me.PB2.Size = New System.Drawing.Size(334, 17)
		Me.PB2.TabIndex = 5
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.BackColor = System.Drawing.SystemColors.Window
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label2.Location = New System.Drawing.Point(525, 6)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(25, 14)
		Me.Label2.TabIndex = 11
		Me.Label2.Text = "Log"
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.BackColor = System.Drawing.Color.Transparent
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.Color.Black
		Me.Label4.Location = New System.Drawing.Point(5, 78)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(0, 14)
		Me.Label4.TabIndex = 8
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(205, Byte), Integer))
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label3.Location = New System.Drawing.Point(4, 61)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(0, 14)
		Me.Label3.TabIndex = 7
		'
		'Lb1
		'
		Me.Lb1.AutoSize = True
		Me.Lb1.BackColor = System.Drawing.Color.Transparent
		Me.Lb1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Lb1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Lb1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Lb1.Location = New System.Drawing.Point(165, 8)
		Me.Lb1.Name = "Lb1"
		Me.Lb1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Lb1.Size = New System.Drawing.Size(0, 14)
		Me.Lb1.TabIndex = 6
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.Color.Transparent
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.Color.Black
		Me.Label1.Location = New System.Drawing.Point(0, 93)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(519, 14)
		Me.Label1.TabIndex = 0
		Me.Label1.Text = "Please navigate to the Form page, if you have to logon to the site, by typing th" & _
			"e URL in Address Box below"
		'
		'ExitBtn
		'
		Me.ExitBtn.BackgroundImage = CType(resources.GetObject("ExitBtn.BackgroundImage"), System.Drawing.Image)
		Me.ExitBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.ExitBtn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.ExitBtn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ExitBtn.Location = New System.Drawing.Point(554, 90)
		Me.ExitBtn.Name = "ExitBtn"
		Me.ExitBtn.Size = New System.Drawing.Size(75, 23)
		Me.ExitBtn.TabIndex = 13
		Me.ExitBtn.Text = "Exit"
		Me.ExitBtn.UseVisualStyleBackColor = True
		'
		'CancelButt
		'
		Me.CancelButt.BackgroundImage = My.Resources.Resources.form2_top_banner_grey
		Me.CancelButt.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.CancelButt.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.CancelButt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CancelButt.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.CancelButt.Location = New System.Drawing.Point(632, 90)
		Me.CancelButt.Name = "CancelButt"
		Me.CancelButt.Size = New System.Drawing.Size(75, 23)
		Me.CancelButt.TabIndex = 0
		Me.CancelButt.Text = "Cancel"
		Me.CancelButt.Visible = False
		'
		'Form32
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.White
		Me.BackgroundImage = My.Resources.Resources.form_top_banner1
		Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.ClientSize = New System.Drawing.Size(918, 114)
		Me.Controls.Add(Me.CancelButt)
		Me.Controls.Add(Me.ExitBtn)
		Me.Controls.Add(Me.HelpBtn)
		Me.Controls.Add(Me.LogTxt)
		Me.Controls.Add(Me.StartBtn)
		Me.Controls.Add(Me.PB2)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.Lb1)
		Me.Controls.Add(Me.Label1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(4, 23)
		Me.Name = "Form32"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text = "Load Data"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
    Friend WithEvents ExitBtn As System.Windows.Forms.Button
    Friend WithEvents CancelButt As System.Windows.Forms.Button
#End Region 
End Class
