<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Register
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LblNotice = New System.Windows.Forms.Label()
        Me.BtnRegister = New System.Windows.Forms.Button()
        Me.BtnContinue = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LblNotice
        '
        Me.LblNotice.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblNotice.Location = New System.Drawing.Point(12, 12)
        Me.LblNotice.Name = "LblNotice"
        Me.LblNotice.Size = New System.Drawing.Size(336, 80)
        Me.LblNotice.Text = "This copy of Oh Hell and Blackout is not registered. Please register it to support " & _
    "its development."
        '
        'BtnRegister
        '
        Me.BtnRegister.BackColor = System.Drawing.Color.GreenYellow
        Me.BtnRegister.Location = New System.Drawing.Point(40, 104)
        Me.BtnRegister.Name = "BtnRegister"
        Me.BtnRegister.Size = New System.Drawing.Size(130, 26)
        Me.BtnRegister.TabIndex = 0
        Me.BtnRegister.Text = "&Register now"
        Me.BtnRegister.UseVisualStyleBackColor = False
        '
        'BtnContinue
        '
        Me.BtnContinue.BackColor = System.Drawing.Color.GreenYellow
        Me.BtnContinue.Location = New System.Drawing.Point(190, 104)
        Me.BtnContinue.Name = "BtnContinue"
        Me.BtnContinue.Size = New System.Drawing.Size(130, 26)
        Me.BtnContinue.TabIndex = 1
        Me.BtnContinue.Text = "&Continue"
        Me.BtnContinue.UseVisualStyleBackColor = False
        '
        'Register
        '
        Me.BackColor = System.Drawing.Color.LightYellow
        Me.ClientSize = New System.Drawing.Size(360, 142)
        Me.Controls.Add(Me.LblNotice)
        Me.Controls.Add(Me.BtnRegister)
        Me.Controls.Add(Me.BtnContinue)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Register"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Not Registered"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LblNotice As System.Windows.Forms.Label
    Friend WithEvents BtnRegister As System.Windows.Forms.Button
    Friend WithEvents BtnContinue As System.Windows.Forms.Button
End Class
