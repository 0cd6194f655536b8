<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Help1
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.RTBRules = New System.Windows.Forms.RichTextBox()
        Me.BtnClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'RTBRules
        '
        Me.RTBRules.BackColor = System.Drawing.Color.LightYellow
        Me.RTBRules.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RTBRules.Location = New System.Drawing.Point(12, 12)
        Me.RTBRules.Name = "RTBRules"
        Me.RTBRules.ReadOnly = True
        Me.RTBRules.Size = New System.Drawing.Size(496, 400)
        Me.RTBRules.TabStop = False
        '
        'BtnClose
        '
        Me.BtnClose.BackColor = System.Drawing.Color.GreenYellow
        Me.BtnClose.Location = New System.Drawing.Point(215, 422)
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.Size = New System.Drawing.Size(90, 26)
        Me.BtnClose.TabIndex = 0
        Me.BtnClose.Text = "&Close"
        Me.BtnClose.UseVisualStyleBackColor = False
        '
        'Help1
        '
        Me.ClientSize = New System.Drawing.Size(520, 460)
        Me.Controls.Add(Me.RTBRules)
        Me.Controls.Add(Me.BtnClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Help1"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Rules of Oh Hell and Blackout"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RTBRules As System.Windows.Forms.RichTextBox
    Friend WithEvents BtnClose As System.Windows.Forms.Button
End Class
