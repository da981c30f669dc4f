<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DemoFrm
	Inherits System.Windows.Forms.Form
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
	Public WithEvents Demo1Opt As System.Windows.Forms.RadioButton
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Demo2Opt As System.Windows.Forms.RadioButton
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents OKBtn As System.Windows.Forms.Button
	Public WithEvents CancelBtn As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.Demo1Opt = New System.Windows.Forms.RadioButton()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Demo2Opt = New System.Windows.Forms.RadioButton()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.OKBtn = New System.Windows.Forms.Button()
		Me.CancelBtn = New System.Windows.Forms.Button()
		Me.SuspendLayout()
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.Color.Transparent
		Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.Location = New System.Drawing.Point(12, 9)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(218, 16)
		Me.Label1.TabIndex = 0
		Me.Label1.Text = "Which demo do you want to see?"
		'
		'Demo1Opt
		'
		Me.Demo1Opt.AutoSize = True
		Me.Demo1Opt.BackColor = System.Drawing.Color.Transparent
		Me.Demo1Opt.Checked = True
		Me.Demo1Opt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Demo1Opt.Location = New System.Drawing.Point(30, 40)
		Me.Demo1Opt.Name = "Demo1Opt"
		Me.Demo1Opt.Size = New System.Drawing.Size(72, 20)
		Me.Demo1Opt.TabIndex = 1
		Me.Demo1Opt.TabStop = True
		Me.Demo1Opt.Text = "Demo 1"
		Me.Demo1Opt.UseVisualStyleBackColor = False
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.Color.Transparent
		Me.Label2.Location = New System.Drawing.Point(48, 63)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(370, 17)
		Me.Label2.TabIndex = 2
		Me.Label2.Text = "Fills text, password and text area fields and submits the form."
		'
		'Demo2Opt
		'
		Me.Demo2Opt.AutoSize = True
		Me.Demo2Opt.BackColor = System.Drawing.Color.Transparent
		Me.Demo2Opt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Demo2Opt.Location = New System.Drawing.Point(30, 92)
		Me.Demo2Opt.Name = "Demo2Opt"
		Me.Demo2Opt.Size = New System.Drawing.Size(72, 20)
		Me.Demo2Opt.TabIndex = 3
		Me.Demo2Opt.Text = "Demo 2"
		Me.Demo2Opt.UseVisualStyleBackColor = False
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.Color.Transparent
		Me.Label3.Location = New System.Drawing.Point(48, 115)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(370, 30)
		Me.Label3.TabIndex = 4
		Me.Label3.Text = "Picks from a drop-down list, radio buttons and a check box, waits with a time delay and submits the form."
		'
		'OKBtn
		'
		Me.OKBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.OKBtn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.OKBtn.Image = My.Resources.Resources.ok_icon
		Me.OKBtn.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.OKBtn.Location = New System.Drawing.Point(224, 160)
		Me.OKBtn.Name = "OKBtn"
		Me.OKBtn.Size = New System.Drawing.Size(94, 36)
		Me.OKBtn.TabIndex = 5
		Me.OKBtn.Text = "OK"
		Me.OKBtn.UseVisualStyleBackColor = True
		'
		'CancelBtn
		'
		Me.CancelBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.CancelBtn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.CancelBtn.Image = My.Resources.Resources.cancel4
		Me.CancelBtn.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.CancelBtn.Location = New System.Drawing.Point(328, 160)
		Me.CancelBtn.Name = "CancelBtn"
		Me.CancelBtn.Size = New System.Drawing.Size(94, 36)
		Me.CancelBtn.TabIndex = 6
		Me.CancelBtn.Text = "Cancel"
		Me.CancelBtn.UseVisualStyleBackColor = True
		'
		'DemoFrm
		'
		Me.AcceptButton = Me.OKBtn
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.White
		Me.CancelButton = Me.CancelBtn
		Me.ClientSize = New System.Drawing.Size(434, 208)
		Me.Controls.Add(Me.CancelBtn)
		Me.Controls.Add(Me.OKBtn)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.Demo2Opt)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Demo1Opt)
		Me.Controls.Add(Me.Label1)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "DemoFrm"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Demo"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region
End Class
