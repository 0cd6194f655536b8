<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMessageBox
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LblTitle = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.RTBMessage = New System.Windows.Forms.RichTextBox()
        Me.BtnOne = New System.Windows.Forms.Button()
        Me.BtnTwo = New System.Windows.Forms.Button()
        Me.BtnThree = New System.Windows.Forms.Button()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LblTitle
        '
        Me.LblTitle.BackColor = System.Drawing.Color.Turquoise
        Me.LblTitle.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTitle.Location = New System.Drawing.Point(0, 0)
        Me.LblTitle.Name = "LblTitle"
        Me.LblTitle.Size = New System.Drawing.Size(380, 24)
        Me.LblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(12, 40)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabStop = False
        '
        'RTBMessage
        '
        Me.RTBMessage.BackColor = System.Drawing.Color.LightYellow
        Me.RTBMessage.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RTBMessage.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RTBMessage.Location = New System.Drawing.Point(72, 40)
        Me.RTBMessage.Name = "RTBMessage"
        Me.RTBMessage.ReadOnly = True
        Me.RTBMessage.Size = New System.Drawing.Size(296, 96)
        Me.RTBMessage.TabStop = False
        '
        'BtnOne
        '
        Me.BtnOne.BackColor = System.Drawing.Color.GreenYellow
        Me.BtnOne.Location = New System.Drawing.Point(48, 148)
        Me.BtnOne.Name = "BtnOne"
        Me.BtnOne.Size = New System.Drawing.Size(90, 26)
        Me.BtnOne.TabIndex = 0
        Me.BtnOne.UseVisualStyleBackColor = False
        '
        'BtnTwo
        '
        Me.BtnTwo.BackColor = System.Drawing.Color.GreenYellow
        Me.BtnTwo.Location = New System.Drawing.Point(145, 148)
        Me.BtnTwo.Name = "BtnTwo"
        Me.BtnTwo.Size = New System.Drawing.Size(90, 26)
        Me.BtnTwo.TabIndex = 1
        Me.BtnTwo.UseVisualStyleBackColor = False
        Me.BtnTwo.Visible = False
        '
        'BtnThree
        '
        Me.BtnThree.BackColor = System.Drawing.Color.GreenYellow
        Me.BtnThree.Location = New System.Drawing.Point(242, 148)
        Me.BtnThree.Name = "BtnThree"
        Me.BtnThree.Size = New System.Drawing.Size(90, 26)
        Me.BtnThree.TabIndex = 2
        Me.BtnThree.UseVisualStyleBackColor = False
        Me.BtnThree.Visible = False
        '
        'FrmMessageBox
        '
        Me.BackColor = System.Drawing.Color.LightYellow
        Me.ClientSize = New System.Drawing.Size(380, 186)
        Me.Controls.Add(Me.LblTitle)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.RTBMessage)
        Me.Controls.Add(Me.BtnOne)
        Me.Controls.Add(Me.BtnTwo)
        Me.Controls.Add(Me.BtnThree)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.ControlBox = False
        Me.Name = "FrmMessageBox"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LblTitle As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents RTBMessage As System.Windows.Forms.RichTextBox
    Friend WithEvents BtnOne As System.Windows.Forms.Button
    Friend WithEvents BtnTwo As System.Windows.Forms.Button
    Friend WithEvents BtnThree As System.Windows.Forms.Button
End Class
