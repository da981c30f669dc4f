<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OptionsFrm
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
        Me.HideBrowChk = New System.Windows.Forms.CheckBox()
        Me.SkipBlankChk = New System.Windows.Forms.CheckBox()
        Me.BrowChoiceChk = New System.Windows.Forms.CheckBox()
        Me.OKBtn = New System.Windows.Forms.Button()
        Me.CancelBtn = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(68, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Settings"
        '
        'HideBrowChk
        '
        Me.HideBrowChk.AutoSize = True
        Me.HideBrowChk.BackColor = System.Drawing.Color.Transparent
        Me.HideBrowChk.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HideBrowChk.Location = New System.Drawing.Point(30, 42)
        Me.HideBrowChk.Name = "HideBrowChk"
        Me.HideBrowChk.Size = New System.Drawing.Size(216, 20)
        Me.HideBrowChk.TabIndex = 1
        Me.HideBrowChk.Text = "Hide browser driver window"
        Me.HideBrowChk.UseVisualStyleBackColor = False
        '
        'SkipBlankChk
        '
        Me.SkipBlankChk.AutoSize = True
        Me.SkipBlankChk.BackColor = System.Drawing.Color.Transparent
        Me.SkipBlankChk.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SkipBlankChk.Location = New System.Drawing.Point(30, 74)
        Me.SkipBlankChk.Name = "SkipBlankChk"
        Me.SkipBlankChk.Size = New System.Drawing.Size(236, 20)
        Me.SkipBlankChk.TabIndex = 2
        Me.SkipBlankChk.Text = "Skip blank cells when loading"
        Me.SkipBlankChk.UseVisualStyleBackColor = False
        '
        'BrowChoiceChk
        '
        Me.BrowChoiceChk.AutoSize = True
        Me.BrowChoiceChk.BackColor = System.Drawing.Color.Transparent
        Me.BrowChoiceChk.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BrowChoiceChk.Location = New System.Drawing.Point(30, 106)
        Me.BrowChoiceChk.Name = "BrowChoiceChk"
        Me.BrowChoiceChk.Size = New System.Drawing.Size(330, 20)
        Me.BrowChoiceChk.TabIndex = 3
        Me.BrowChoiceChk.Text = "Ask for the preferred browser at the next start"
        Me.BrowChoiceChk.UseVisualStyleBackColor = False
        '
        'OKBtn
        '
        Me.OKBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.OKBtn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OKBtn.Image = My.Resources.Resources.ok_icon
        Me.OKBtn.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.OKBtn.Location = New System.Drawing.Point(233, 147)
        Me.OKBtn.Name = "OKBtn"
        Me.OKBtn.Size = New System.Drawing.Size(94, 36)
        Me.OKBtn.TabIndex = 4
        Me.OKBtn.Text = "OK"
        Me.OKBtn.UseVisualStyleBackColor = True
        '
        'CancelBtn
        '
        Me.CancelBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CancelBtn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CancelBtn.Image = My.Resources.Resources.cancel4
        Me.CancelBtn.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CancelBtn.Location = New System.Drawing.Point(337, 147)
        Me.CancelBtn.Name = "CancelBtn"
        Me.CancelBtn.Size = New System.Drawing.Size(94, 36)
        Me.CancelBtn.TabIndex = 5
        Me.CancelBtn.Text = "Cancel"
        Me.CancelBtn.UseVisualStyleBackColor = True
        '
        'OptionsFrm
        '
        Me.AcceptButton = Me.OKBtn
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.CancelBtn
        Me.ClientSize = New System.Drawing.Size(443, 195)
        Me.Controls.Add(Me.CancelBtn)
        Me.Controls.Add(Me.OKBtn)
        Me.Controls.Add(Me.BrowChoiceChk)
        Me.Controls.Add(Me.SkipBlankChk)
        Me.Controls.Add(Me.HideBrowChk)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "OptionsFrm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Settings"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents HideBrowChk As System.Windows.Forms.CheckBox
    Friend WithEvents SkipBlankChk As System.Windows.Forms.CheckBox
    Friend WithEvents BrowChoiceChk As System.Windows.Forms.CheckBox
    Friend WithEvents OKBtn As System.Windows.Forms.Button
    Friend WithEvents CancelBtn As System.Windows.Forms.Button
End Class
