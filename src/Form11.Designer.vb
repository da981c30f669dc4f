<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form11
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
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	Public WithEvents Command1 As System.Windows.Forms.Button
	Public WithEvents NxtButt As System.Windows.Forms.Button
	Public WithEvents CnclButt As System.Windows.Forms.Button
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents TQ As System.Windows.Forms.ComboBox
	Public WithEvents TextPreview As System.Windows.Forms.TextBox
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Picture1 As System.Windows.Forms.Panel
	Public cdOpen As System.Windows.Forms.OpenFileDialog
	Public WithEvents ChkNames As System.Windows.Forms.CheckBox
	Public WithEvents OthChr As System.Windows.Forms.TextBox
	Public WithEvents _Option1_3 As System.Windows.Forms.RadioButton
	Public WithEvents _Option1_2 As System.Windows.Forms.RadioButton
	Public WithEvents _Option1_1 As System.Windows.Forms.RadioButton
	Public WithEvents _Option1_0 As System.Windows.Forms.RadioButton
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents TxtFile As System.Windows.Forms.TextBox
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Image1 As System.Windows.Forms.PictureBox
	Public WithEvents Option1 As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
    <Global.System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form11))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Command1 = New System.Windows.Forms.Button()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.NxtButt = New System.Windows.Forms.Button()
        Me.CnclButt = New System.Windows.Forms.Button()
        Me.TQ = New System.Windows.Forms.ComboBox()
        Me.TextPreview = New System.Windows.Forms.TextBox()
        Me.Picture1 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cdOpen = New System.Windows.Forms.OpenFileDialog()
        Me.ChkNames = New System.Windows.Forms.CheckBox()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.OthChr = New System.Windows.Forms.TextBox()
        Me._Option1_3 = New System.Windows.Forms.RadioButton()
        Me._Option1_2 = New System.Windows.Forms.RadioButton()
        Me._Option1_1 = New System.Windows.Forms.RadioButton()
        Me._Option1_0 = New System.Windows.Forms.RadioButton()
        Me.TxtFile = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Image1 = New System.Windows.Forms.PictureBox()
        Me.Option1 = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.ColGrid = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.HelpButt = New System.Windows.Forms.Button()
        Me.Frame1.SuspendLayout()
        Me.Picture1.SuspendLayout()
        Me.Frame2.SuspendLayout()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Option1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ColGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Command1
        '
        Me.Command1.Location = New System.Drawing.Point(451, 37)
        Me.Command1.Name = "Command1"
        Me.Command1.Size = New System.Drawing.Size(28, 24)
        Me.Command1.TabIndex = 21
        Me.Command1.Text = "..."
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.Color.White
        Me.Frame1.Controls.Add(Me.NxtButt)
        Me.Frame1.Controls.Add(Me.CnclButt)
        Me.Frame1.Controls.Add(Me.HelpButt)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Frame1.Location = New System.Drawing.Point(0, 355)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(542, 47)
        Me.Frame1.TabIndex = 17
        Me.Frame1.TabStop = False
        '
        'NxtButt
        '
        Me.NxtButt.Location = New System.Drawing.Point(434, 10)
        Me.NxtButt.Name = "NxtButt"
        Me.NxtButt.Size = New System.Drawing.Size(104, 34)
        Me.NxtButt.TabIndex = 20
        Me.NxtButt.Text = "Next"
        '
        'CnclButt
        '
        Me.CnclButt.Location = New System.Drawing.Point(321, 10)
        Me.CnclButt.Name = "CnclButt"
        Me.CnclButt.Size = New System.Drawing.Size(105, 34)
        Me.CnclButt.TabIndex = 19
        Me.CnclButt.Text = "Cancel"
        '
        'TQ
        '
        Me.TQ.BackColor = System.Drawing.SystemColors.Window
        Me.TQ.Cursor = System.Windows.Forms.Cursors.Default
        Me.TQ.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TQ.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TQ.Location = New System.Drawing.Point(436, 217)
        Me.TQ.Name = "TQ"
        Me.TQ.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TQ.Size = New System.Drawing.Size(94, 22)
        Me.TQ.TabIndex = 12
        '
        'TextPreview
        '
        Me.TextPreview.AcceptsReturn = True
        Me.TextPreview.BackColor = System.Drawing.Color.White
        Me.TextPreview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextPreview.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextPreview.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextPreview.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextPreview.Location = New System.Drawing.Point(125, 72)
        Me.TextPreview.MaxLength = 0
        Me.TextPreview.Multiline = True
        Me.TextPreview.Name = "TextPreview"
        Me.TextPreview.ReadOnly = True
        Me.TextPreview.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextPreview.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextPreview.Size = New System.Drawing.Size(406, 101)
        Me.TextPreview.TabIndex = 11
        Me.TextPreview.WordWrap = False
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(56, Byte), Integer))
        Me.Picture1.Controls.Add(Me.Label5)
        Me.Picture1.Controls.Add(Me.Label4)
        Me.Picture1.Controls.Add(Me.Label3)
        Me.Picture1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture1.Location = New System.Drawing.Point(3, 4)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1.Size = New System.Drawing.Size(112, 350)
        Me.Picture1.TabIndex = 10
        Me.Picture1.TabStop = True
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(4, 242)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(96, 68)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "Preview the Delimited Data and then click Next to Continue"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(5, 128)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(97, 61)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "Choose The Delimiting Character and Text Qualifier Character."
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(4, 15)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(95, 66)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Specify the text filename from where the Data should be copied"
        '
        'ChkNames
        '
        Me.ChkNames.BackColor = System.Drawing.Color.White
        Me.ChkNames.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkNames.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ChkNames.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkNames.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ChkNames.Location = New System.Drawing.Point(125, 218)
        Me.ChkNames.Name = "ChkNames"
        Me.ChkNames.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkNames.Size = New System.Drawing.Size(169, 16)
        Me.ChkNames.TabIndex = 8
        Me.ChkNames.Text = "First Row has column names"
        Me.ChkNames.UseVisualStyleBackColor = False
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.Color.White
        Me.Frame2.Controls.Add(Me.OthChr)
        Me.Frame2.Controls.Add(Me._Option1_3)
        Me.Frame2.Controls.Add(Me._Option1_2)
        Me.Frame2.Controls.Add(Me._Option1_1)
        Me.Frame2.Controls.Add(Me._Option1_0)
        Me.Frame2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Frame2.Location = New System.Drawing.Point(126, 174)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(405, 36)
        Me.Frame2.TabIndex = 1
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "File Delimited by :"
        '
        'OthChr
        '
        Me.OthChr.AcceptsReturn = True
        Me.OthChr.BackColor = System.Drawing.Color.White
        Me.OthChr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.OthChr.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.OthChr.Enabled = False
        Me.OthChr.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OthChr.ForeColor = System.Drawing.SystemColors.WindowText
        Me.OthChr.Location = New System.Drawing.Point(308, 11)
        Me.OthChr.MaxLength = 0
        Me.OthChr.Name = "OthChr"
        Me.OthChr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OthChr.Size = New System.Drawing.Size(25, 20)
        Me.OthChr.TabIndex = 6
        '
        '_Option1_3
        '
        Me._Option1_3.BackColor = System.Drawing.Color.White
        Me._Option1_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option1_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Option1_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Option1.SetIndex(Me._Option1_3, CType(3, Short))
        Me._Option1_3.Location = New System.Drawing.Point(257, 14)
        Me._Option1_3.Name = "_Option1_3"
        Me._Option1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option1_3.Size = New System.Drawing.Size(55, 15)
        Me._Option1_3.TabIndex = 5
        Me._Option1_3.TabStop = True
        Me._Option1_3.Text = "Other"
        Me._Option1_3.UseVisualStyleBackColor = False
        '
        '_Option1_2
        '
        Me._Option1_2.BackColor = System.Drawing.Color.White
        Me._Option1_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option1_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Option1_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Option1.SetIndex(Me._Option1_2, CType(2, Short))
        Me._Option1_2.Location = New System.Drawing.Point(168, 14)
        Me._Option1_2.Name = "_Option1_2"
        Me._Option1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option1_2.Size = New System.Drawing.Size(79, 15)
        Me._Option1_2.TabIndex = 4
        Me._Option1_2.TabStop = True
        Me._Option1_2.Text = "Semicolon"
        Me._Option1_2.UseVisualStyleBackColor = False
        '
        '_Option1_1
        '
        Me._Option1_1.BackColor = System.Drawing.Color.White
        Me._Option1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option1_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Option1_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Option1.SetIndex(Me._Option1_1, CType(1, Short))
        Me._Option1_1.Location = New System.Drawing.Point(100, 14)
        Me._Option1_1.Name = "_Option1_1"
        Me._Option1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option1_1.Size = New System.Drawing.Size(55, 15)
        Me._Option1_1.TabIndex = 3
        Me._Option1_1.TabStop = True
        Me._Option1_1.Text = "Tab"
        Me._Option1_1.UseVisualStyleBackColor = False
        '
        '_Option1_0
        '
        Me._Option1_0.BackColor = System.Drawing.Color.White
        Me._Option1_0.Checked = True
        Me._Option1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option1_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Option1_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Option1.SetIndex(Me._Option1_0, CType(0, Short))
        Me._Option1_0.Location = New System.Drawing.Point(16, 14)
        Me._Option1_0.Name = "_Option1_0"
        Me._Option1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option1_0.Size = New System.Drawing.Size(55, 15)
        Me._Option1_0.TabIndex = 2
        Me._Option1_0.TabStop = True
        Me._Option1_0.Text = "Comma"
        Me._Option1_0.UseVisualStyleBackColor = False
        '
        'TxtFile
        '
        Me.TxtFile.AcceptsReturn = True
        Me.TxtFile.BackColor = System.Drawing.Color.White
        Me.TxtFile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtFile.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtFile.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtFile.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtFile.Location = New System.Drawing.Point(127, 37)
        Me.TxtFile.MaxLength = 0
        Me.TxtFile.Name = "TxtFile"
        Me.TxtFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtFile.Size = New System.Drawing.Size(322, 20)
        Me.TxtFile.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label2.Location = New System.Drawing.Point(367, 223)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(70, 14)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Text Qualifier"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(129, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(340, 13)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Enter the name of delimited file from where you want to load the data"
        '
        'Image1
        '
        Me.Image1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image1.Location = New System.Drawing.Point(0, 0)
        Me.Image1.Name = "Image1"
        Me.Image1.Size = New System.Drawing.Size(559, 153)
        Me.Image1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Image1.TabIndex = 22
        Me.Image1.TabStop = False
        '
        'ColGrid
        '
        Me.ColGrid.Location = New System.Drawing.Point(125, 246)
        Me.ColGrid.Name = "ColGrid"
        Me.ColGrid.OcxState = CType(resources.GetObject("ColGrid.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ColGrid.Size = New System.Drawing.Size(406, 108)
        Me.ColGrid.TabIndex = 23
        '
        'HelpButt
        '
        Me.HelpButt.Location = New System.Drawing.Point(5, 10)
        Me.HelpButt.Name = "HelpButt"
        Me.HelpButt.Size = New System.Drawing.Size(115, 36)
        Me.HelpButt.TabIndex = 18
        Me.HelpButt.Text = "Help"
        '
        'Form11
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(544, 404)
        Me.Controls.Add(Me.ColGrid)
        Me.Controls.Add(Me.Command1)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.TQ)
        Me.Controls.Add(Me.TextPreview)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.ChkNames)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.TxtFile)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Image1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form11"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Import CSV or Delimited File"
        Me.Frame1.ResumeLayout(False)
        Me.Picture1.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Option1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ColGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ColGrid As AxMSFlexGridLib.AxMSFlexGrid
    Public WithEvents HelpButt As System.Windows.Forms.Button
#End Region
End Class
