<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents CaptureBtn As System.Windows.Forms.Button
	Public WithEvents CancelBtn As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.Label1 = New System.Windows.Forms.Label
		Me.CaptureBtn = New System.Windows.Forms.Button
		Me.CancelBtn = New System.Windows.Forms.Button
		Me.SuspendLayout()
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.Color.Transparent
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.Color.Black
		Me.Label1.Location = New System.Drawing.Point(88, 6)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(372, 48)
		Me.Label1.TabIndex = 2
		Me.Label1.Text = "Please navigate to the HTML form in the browser window below and then click Capture"
		'
		'CaptureBtn
		'
		Me.CaptureBtn.BackColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(213, Byte), Integer))
		Me.CaptureBtn.BackgroundImage = My.Resources.Resources.form_top_banner
		Me.CaptureBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.CaptureBtn.Cursor = System.Windows.Forms.Cursors.Default
		Me.CaptureBtn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.CaptureBtn.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CaptureBtn.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CaptureBtn.Image = My.Resources.Resources.ok_icon
		Me.CaptureBtn.ImageAlign = System.Drawing.ContentAlignment.TopCenter
		Me.CaptureBtn.Location = New System.Drawing.Point(3, 3)
		Me.CaptureBtn.Name = "CaptureBtn"
		Me.CaptureBtn.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CaptureBtn.Size = New System.Drawing.Size(79, 51)
		Me.CaptureBtn.TabIndex = 0
		Me.CaptureBtn.Text = "Capture"
		Me.CaptureBtn.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.CaptureBtn.UseVisualStyleBackColor = False
		'
		'CancelBtn
		'
		Me.CancelBtn.BackColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(213, Byte), Integer))
		Me.CancelBtn.BackgroundImage = My.Resources.Resources.form_top_banner
		Me.CancelBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.CancelBtn.Cursor = System.Windows.Forms.Cursors.Default
		Me.CancelBtn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.CancelBtn.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CancelBtn.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CancelBtn.Image = My.Resources.Resources.cancel4
		Me.CancelBtn.ImageAlign = System.Drawing.ContentAlignment.TopCenter
		Me.CancelBtn.Location = New System.Drawing.Point(464, 3)
		Me.CancelBtn.Name = "CancelBtn"
		Me.CancelBtn.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CancelBtn.Size = New System.Drawing.Size(79, 51)
		Me.CancelBtn.TabIndex = 1
		Me.CancelBtn.Text = "Cancel"
		Me.CancelBtn.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.CancelBtn.UseVisualStyleBackColor = False
		'
		'Form1
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.White
		Me.BackgroundImage = My.Resources.Resources.form_top_banner1
		Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.CancelButton = Me.CancelBtn
		Me.ClientSize = New System.Drawing.Size(546, 58)
		Me.Controls.Add(Me.CancelBtn)
		Me.Controls.Add(Me.CaptureBtn)
		Me.Controls.Add(Me.Label1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "Form1"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Capture HTML Form"
		Me.TopMost = True
		Me.ResumeLayout(False)

	End Sub
#End Region
End Class
