<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrefBrowser
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ffRadButt = New System.Windows.Forms.RadioButton()
        Me.ChrRadButt = New System.Windows.Forms.RadioButton()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.IEButton = New System.Windows.Forms.RadioButton()
        Me.EdgeButton = New System.Windows.Forms.RadioButton()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(197, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Which browser you want to use?"
        '
        'ffRadButt
        '
        Me.ffRadButt.AutoSize = True
        Me.ffRadButt.BackColor = System.Drawing.Color.Transparent
        Me.ffRadButt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ffRadButt.Location = New System.Drawing.Point(53, 42)
        Me.ffRadButt.Name = "ffRadButt"
        Me.ffRadButt.Size = New System.Drawing.Size(66, 20)
        Me.ffRadButt.TabIndex = 1
        Me.ffRadButt.TabStop = True
        Me.ffRadButt.Text = "Firefox"
        Me.ffRadButt.UseVisualStyleBackColor = False
        '
        'ChrRadButt
        '
        Me.ChrRadButt.AutoSize = True
        Me.ChrRadButt.BackColor = System.Drawing.Color.Transparent
        Me.ChrRadButt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChrRadButt.Location = New System.Drawing.Point(53, 103)
        Me.ChrRadButt.Name = "ChrRadButt"
        Me.ChrRadButt.Size = New System.Drawing.Size(121, 20)
        Me.ChrRadButt.TabIndex = 2
        Me.ChrRadButt.TabStop = True
        Me.ChrRadButt.Text = "Google Chrome"
        Me.ChrRadButt.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Image = My.Resources.Resources.ok_icon
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(337, 253)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(94, 36)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "OK"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.Location = New System.Drawing.Point(16, 233)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(127, 17)
        Me.CheckBox1.TabIndex = 5
        Me.CheckBox1.Text = "Don't show this again"
        Me.CheckBox1.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(34, 253)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(253, 36)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "You can later on choose the preferred browser by clicking on Settings button"
        '
        'IEButton
        '
        Me.IEButton.AutoSize = True
        Me.IEButton.BackColor = System.Drawing.Color.Transparent
        Me.IEButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IEButton.Location = New System.Drawing.Point(309, 90)
        Me.IEButton.Name = "IEButton"
        Me.IEButton.Size = New System.Drawing.Size(122, 20)
        Me.IEButton.TabIndex = 9
        Me.IEButton.TabStop = True
        Me.IEButton.Text = "Internet Explorer"
        Me.IEButton.UseVisualStyleBackColor = False
        Me.IEButton.Visible = False
        '
        'EdgeButton
        '
        Me.EdgeButton.AutoSize = True
        Me.EdgeButton.BackColor = System.Drawing.Color.Transparent
        Me.EdgeButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EdgeButton.Location = New System.Drawing.Point(53, 167)
        Me.EdgeButton.Name = "EdgeButton"
        Me.EdgeButton.Size = New System.Drawing.Size(116, 20)
        Me.EdgeButton.TabIndex = 10
        Me.EdgeButton.TabStop = True
        Me.EdgeButton.Text = "Microsoft Edge"
        Me.EdgeButton.UseVisualStyleBackColor = False
        '
        'PrefBrowser
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(443, 295)
        Me.Controls.Add(Me.EdgeButton)
        Me.Controls.Add(Me.IEButton)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.ChrRadButt)
        Me.Controls.Add(Me.ffRadButt)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PrefBrowser"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "HTML Data Loader "
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ffRadButt As System.Windows.Forms.RadioButton
    Friend WithEvents ChrRadButt As System.Windows.Forms.RadioButton
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents IEButton As System.Windows.Forms.RadioButton
    Friend WithEvents EdgeButton As System.Windows.Forms.RadioButton
End Class
