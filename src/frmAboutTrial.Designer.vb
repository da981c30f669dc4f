<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAboutTrial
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
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents BuyBtn As System.Windows.Forms.Button
	Public WithEvents CloseBtn As System.Windows.Forms.Button
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Line2 As Microsoft.VisualBasic.PowerPacks.LineShape
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Line1 As Microsoft.VisualBasic.PowerPacks.LineShape
	Public WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAboutTrial))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
		Me.Line2 = New Microsoft.VisualBasic.PowerPacks.LineShape()
		Me.Line1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
		Me.BuyBtn = New System.Windows.Forms.Button()
		Me.CloseBtn = New System.Windows.Forms.Button()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.Label8 = New System.Windows.Forms.Label()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
		Me.SuspendLayout()
		'
		'ShapeContainer1
		'
		Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
		Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
		Me.ShapeContainer1.Name = "ShapeContainer1"
		Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.Line2, Me.Line1})
		Me.ShapeContainer1.Size = New System.Drawing.Size(591, 343)
		Me.ShapeContainer1.TabIndex = 11
		Me.ShapeContainer1.TabStop = False
		'
		'Line2
		'
		Me.Line2.BorderColor = System.Drawing.Color.Black
		Me.Line2.Name = "Line2"
		Me.Line2.X1 = 17
		Me.Line2.X2 = 377
		Me.Line2.Y1 = 44
		Me.Line2.Y2 = 44
		'
		'Line1
		'
		Me.Line1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Line1.Name = "Line1"
		Me.Line1.X1 = 24
		Me.Line1.X2 = 299
		Me.Line1.Y1 = 310
		Me.Line1.Y2 = 310
		'
		'BuyBtn
		'
		Me.BuyBtn.BackgroundImage = CType(resources.GetObject("BuyBtn.BackgroundImage"), System.Drawing.Image)
		Me.BuyBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.BuyBtn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.BuyBtn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		Me.BuyBtn.Location = New System.Drawing.Point(412, 301)
		Me.BuyBtn.Name = "BuyBtn"
		Me.BuyBtn.Size = New System.Drawing.Size(168, 31)
		Me.BuyBtn.TabIndex = 7
		Me.BuyBtn.Text = "Buy it!"
		'
		'CloseBtn
		'
		Me.CloseBtn.BackgroundImage = CType(resources.GetObject("CloseBtn.BackgroundImage"), System.Drawing.Image)
		Me.CloseBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.CloseBtn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.CloseBtn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		Me.CloseBtn.Location = New System.Drawing.Point(413, 255)
		Me.CloseBtn.Name = "CloseBtn"
		Me.CloseBtn.Size = New System.Drawing.Size(167, 31)
		Me.CloseBtn.TabIndex = 6
		Me.CloseBtn.Text = "Close"
		'
		'Label5
		'
		Me.Label5.BackColor = System.Drawing.Color.Transparent
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.ForeColor = System.Drawing.Color.Red
		Me.Label5.Location = New System.Drawing.Point(15, 90)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(137, 29)
		Me.Label5.TabIndex = 8
		Me.Label5.Text = "Trial Edition"
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.Color.Transparent
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(12, 128)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(443, 65)
		Me.Label1.TabIndex = 5
		Me.Label1.Text = "This is a trial edition of HTML Forms Data Loader. It is restricted to load not m" &
	"ore than 25 rows. To remove this restriction please purchase it"
		'
		'Label6
		'
		Me.Label6.AutoSize = True
		Me.Label6.BackColor = System.Drawing.Color.Transparent
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(14, 48)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Size = New System.Drawing.Size(400, 16)
		Me.Label6.TabIndex = 3
		Me.Label6.Text = "Tool to Automate filling of HTML forms by loading data from text files"
		'
		'Label8
		'
		Me.Label8.AutoSize = True
		Me.Label8.BackColor = System.Drawing.Color.Transparent
		Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label8.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label8.ForeColor = System.Drawing.Color.Black
		Me.Label8.Location = New System.Drawing.Point(15, 21)
		Me.Label8.Name = "Label8"
		Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label8.Size = New System.Drawing.Size(248, 22)
		Me.Label8.TabIndex = 2
		Me.Label8.Text = "HTML Forms Data Loader"
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.BackColor = System.Drawing.Color.Transparent
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(69, Byte), Integer))
		Me.Label4.Location = New System.Drawing.Point(24, 294)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(232, 14)
		Me.Label4.TabIndex = 1
		Me.Label4.Text = "For Help and Support Please Visit our Website:"
		'
		'LinkLabel1
		'
		Me.LinkLabel1.AutoSize = True
		Me.LinkLabel1.BackColor = System.Drawing.Color.Transparent
		Me.LinkLabel1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LinkLabel1.Location = New System.Drawing.Point(23, 315)
		Me.LinkLabel1.Name = "LinkLabel1"
		Me.LinkLabel1.Size = New System.Drawing.Size(188, 16)
		Me.LinkLabel1.TabIndex = 27
		Me.LinkLabel1.TabStop = True
		Me.LinkLabel1.Text = "www.product-site.example"
		'
		'frmAboutTrial
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(10.0!, 19.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Window
		Me.BackgroundImage = My.Resources.Resources.splash_bgnd3
		Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.ClientSize = New System.Drawing.Size(591, 343)
		Me.ControlBox = False
		Me.Controls.Add(Me.LinkLabel1)
		Me.Controls.Add(Me.BuyBtn)
		Me.Controls.Add(Me.CloseBtn)
		Me.Controls.Add(Me.Label5)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.Label6)
		Me.Controls.Add(Me.Label8)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.ShapeContainer1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(15, 92)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmAboutTrial"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
#End Region
End Class
