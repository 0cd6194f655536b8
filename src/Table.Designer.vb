<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Table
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Table))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.PlayF3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PlayF2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpF1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChangeYourNameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChangeWestNameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChangeNorthNameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChangeEastNameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChangeSpeedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FastToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SlowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MediumToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GameStatisticsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GamesWonRecordToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteStatisticsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusArea = New System.Windows.Forms.RichTextBox()
        Me.LblNameS = New System.Windows.Forms.Label()
        Me.LblBidS = New System.Windows.Forms.Label()
        Me.LblNameW = New System.Windows.Forms.Label()
        Me.LblBidW = New System.Windows.Forms.Label()
        Me.LblNameN = New System.Windows.Forms.Label()
        Me.LblBidN = New System.Windows.Forms.Label()
        Me.LblNameEast = New System.Windows.Forms.Label()
        Me.LblBidE = New System.Windows.Forms.Label()
        Me.LblRounds = New System.Windows.Forms.Label()
        Me.FramScores = New System.Windows.Forms.GroupBox()
        Me.LblHandScoreN = New System.Windows.Forms.Label()
        Me.LblHandScoreE = New System.Windows.Forms.Label()
        Me.LblHandScoreW = New System.Windows.Forms.Label()
        Me.LblGameScoreE = New System.Windows.Forms.Label()
        Me.LblGameScoreN = New System.Windows.Forms.Label()
        Me.LblGameScoreW = New System.Windows.Forms.Label()
        Me.LblHandScoreS = New System.Windows.Forms.Label()
        Me.LblGameScoreS = New System.Windows.Forms.Label()
        Me.LblTrumps = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.BidBox = New System.Windows.Forms.GroupBox()
        Me.BtnBid = New System.Windows.Forms.Button()
        Me.TBbid = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Fake = New System.Windows.Forms.PictureBox()
        Me.MenuStrip1.SuspendLayout()
        Me.FramScores.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BidBox.SuspendLayout()
        CType(Me.Fake, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.Turquoise
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(746, 24)
        Me.MenuStrip1.TabIndex = 358
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'PlayF3ToolStripMenuItem
        '
        Me.PlayF3ToolStripMenuItem.Name = "PlayF3ToolStripMenuItem"
        Me.PlayF3ToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.PlayF3ToolStripMenuItem.Size = New System.Drawing.Size(107, 20)
        Me.PlayF3ToolStripMenuItem.Text = "Play Oh Hell - F3"
        Me.PlayF3ToolStripMenuItem.ToolTipText = "Click here to play Oh Hell"
        '
        'PlayF2ToolStripMenuItem
        '
        Me.PlayF2ToolStripMenuItem.Name = "PlayF2ToolStripMenuItem"
        Me.PlayF2ToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.PlayF2ToolStripMenuItem.Size = New System.Drawing.Size(110, 20)
        Me.PlayF2ToolStripMenuItem.Text = "Play Blackout -F2"
        Me.PlayF2ToolStripMenuItem.ToolTipText = "Click here to Play Blackout'"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(88, 20)
        Me.ExitToolStripMenuItem.Text = "Exit - Ctrl + X"
        Me.ExitToolStripMenuItem.ToolTipText = "Click here to exit the game"
        '
        'HelpF1ToolStripMenuItem
        '
        Me.HelpF1ToolStripMenuItem.Name = "HelpF1ToolStripMenuItem"
        Me.HelpF1ToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.HelpF1ToolStripMenuItem.Size = New System.Drawing.Size(67, 20)
        Me.HelpF1ToolStripMenuItem.Text = "Help - F1"
        Me.HelpF1ToolStripMenuItem.ToolTipText = "Click here for help file"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ChangeYourNameToolStripMenuItem, Me.ChangeWestNameToolStripMenuItem, Me.ChangeNorthNameToolStripMenuItem, Me.ChangeEastNameToolStripMenuItem, Me.ChangeSpeedToolStripMenuItem})
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(81, 20)
        Me.OptionsToolStripMenuItem.Text = "Options -F4"
        Me.OptionsToolStripMenuItem.ToolTipText = "Click here for Options"
        '
        'ChangeYourNameToolStripMenuItem
        '
        Me.ChangeYourNameToolStripMenuItem.Name = "ChangeYourNameToolStripMenuItem"
        Me.ChangeYourNameToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.ChangeYourNameToolStripMenuItem.Text = "Change your name"
        '
        'ChangeWestNameToolStripMenuItem
        '
        Me.ChangeWestNameToolStripMenuItem.Name = "ChangeWestNameToolStripMenuItem"
        Me.ChangeWestNameToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.ChangeWestNameToolStripMenuItem.Text = "Change West name"
        '
        'ChangeNorthNameToolStripMenuItem
        '
        Me.ChangeNorthNameToolStripMenuItem.Name = "ChangeNorthNameToolStripMenuItem"
        Me.ChangeNorthNameToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.ChangeNorthNameToolStripMenuItem.Text = "Change North name"
        '
        'ChangeEastNameToolStripMenuItem
        '
        Me.ChangeEastNameToolStripMenuItem.Name = "ChangeEastNameToolStripMenuItem"
        Me.ChangeEastNameToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.ChangeEastNameToolStripMenuItem.Text = "Change East name"
        '
        'ChangeSpeedToolStripMenuItem
        '
        Me.ChangeSpeedToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FastToolStripMenuItem, Me.SlowToolStripMenuItem, Me.MediumToolStripMenuItem})
        Me.ChangeSpeedToolStripMenuItem.Name = "ChangeSpeedToolStripMenuItem"
        Me.ChangeSpeedToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.ChangeSpeedToolStripMenuItem.Text = "Change Speed Card Play"
        '
        'FastToolStripMenuItem
        '
        Me.FastToolStripMenuItem.Name = "FastToolStripMenuItem"
        Me.FastToolStripMenuItem.Size = New System.Drawing.Size(119, 22)
        Me.FastToolStripMenuItem.Text = "Fast"
        '
        'SlowToolStripMenuItem
        '
        Me.SlowToolStripMenuItem.Name = "SlowToolStripMenuItem"
        Me.SlowToolStripMenuItem.Size = New System.Drawing.Size(119, 22)
        Me.SlowToolStripMenuItem.Text = "Slow"
        '
        'MediumToolStripMenuItem
        '
        Me.MediumToolStripMenuItem.Name = "MediumToolStripMenuItem"
        Me.MediumToolStripMenuItem.Size = New System.Drawing.Size(119, 22)
        Me.MediumToolStripMenuItem.Text = "Medium"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(52, 20)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'GameStatisticsToolStripMenuItem
        '
        Me.GameStatisticsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GamesWonRecordToolStripMenuItem, Me.DeleteStatisticsToolStripMenuItem})
        Me.GameStatisticsToolStripMenuItem.Name = "GameStatisticsToolStripMenuItem"
        Me.GameStatisticsToolStripMenuItem.Size = New System.Drawing.Size(99, 20)
        Me.GameStatisticsToolStripMenuItem.Text = "Game Statistics"
        Me.GameStatisticsToolStripMenuItem.ToolTipText = "See how many games you have won or lost"
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PlayF3ToolStripMenuItem, Me.PlayF2ToolStripMenuItem, Me.ExitToolStripMenuItem, Me.HelpF1ToolStripMenuItem, Me.OptionsToolStripMenuItem, Me.AboutToolStripMenuItem, Me.GameStatisticsToolStripMenuItem})
        '
        'GamesWonRecordToolStripMenuItem
        '
        Me.GamesWonRecordToolStripMenuItem.Name = "GamesWonRecordToolStripMenuItem"
        Me.GamesWonRecordToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.GamesWonRecordToolStripMenuItem.Text = "Games Won Record"
        '
        'DeleteStatisticsToolStripMenuItem
        '
        Me.DeleteStatisticsToolStripMenuItem.Name = "DeleteStatisticsToolStripMenuItem"
        Me.DeleteStatisticsToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.DeleteStatisticsToolStripMenuItem.Text = "Delete Statistics"
        '
        'StatusArea
        '
        Me.StatusArea.BackColor = System.Drawing.Color.DarkBlue
        Me.StatusArea.CausesValidation = False
        Me.StatusArea.DetectUrls = False
        Me.StatusArea.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusArea.ForeColor = System.Drawing.Color.Cyan
        Me.StatusArea.Location = New System.Drawing.Point(0, 567)
        Me.StatusArea.Name = "StatusArea"
        Me.StatusArea.ReadOnly = True
        Me.StatusArea.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.StatusArea.Size = New System.Drawing.Size(744, 53)
        Me.StatusArea.TabIndex = 389
        Me.StatusArea.Text = ""
        '
        'LblNameS
        '
        Me.LblNameS.AutoSize = True
        Me.LblNameS.BackColor = System.Drawing.Color.Yellow
        Me.LblNameS.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblNameS.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblNameS.ForeColor = System.Drawing.Color.Black
        Me.LblNameS.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblNameS.Location = New System.Drawing.Point(49, 546)
        Me.LblNameS.Name = "LblNameS"
        Me.LblNameS.Size = New System.Drawing.Size(102, 18)
        Me.LblNameS.TabIndex = 404
        Me.LblNameS.Text = "Player Name"
        Me.LblNameS.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LblBidS
        '
        Me.LblBidS.AutoSize = True
        Me.LblBidS.BackColor = System.Drawing.Color.Transparent
        Me.LblBidS.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblBidS.ForeColor = System.Drawing.Color.Black
        Me.LblBidS.Location = New System.Drawing.Point(174, 546)
        Me.LblBidS.Name = "LblBidS"
        Me.LblBidS.Size = New System.Drawing.Size(77, 16)
        Me.LblBidS.TabIndex = 405
        Me.LblBidS.Text = "Bid South"
        Me.ToolTip1.SetToolTip(Me.LblBidS, "Bid you have made and tricks made")
        '
        'LblNameW
        '
        Me.LblNameW.AutoSize = True
        Me.LblNameW.BackColor = System.Drawing.Color.Yellow
        Me.LblNameW.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblNameW.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblNameW.ForeColor = System.Drawing.Color.Black
        Me.LblNameW.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblNameW.Location = New System.Drawing.Point(0, 296)
        Me.LblNameW.Name = "LblNameW"
        Me.LblNameW.Size = New System.Drawing.Size(93, 18)
        Me.LblNameW.TabIndex = 408
        Me.LblNameW.Text = "West Name"
        Me.LblNameW.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LblBidW
        '
        Me.LblBidW.BackColor = System.Drawing.Color.Transparent
        Me.LblBidW.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblBidW.ForeColor = System.Drawing.Color.Black
        Me.LblBidW.Location = New System.Drawing.Point(-3, 314)
        Me.LblBidW.Name = "LblBidW"
        Me.LblBidW.Size = New System.Drawing.Size(137, 68)
        Me.LblBidW.TabIndex = 409
        Me.LblBidW.Text = "Bid West"
        Me.ToolTip1.SetToolTip(Me.LblBidW, "Bid made by West Player and tricks made")
        '
        'LblNameN
        '
        Me.LblNameN.AutoSize = True
        Me.LblNameN.BackColor = System.Drawing.Color.Yellow
        Me.LblNameN.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblNameN.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblNameN.ForeColor = System.Drawing.Color.Black
        Me.LblNameN.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblNameN.Location = New System.Drawing.Point(101, 24)
        Me.LblNameN.Name = "LblNameN"
        Me.LblNameN.Size = New System.Drawing.Size(96, 18)
        Me.LblNameN.TabIndex = 410
        Me.LblNameN.Text = "North Name"
        Me.LblNameN.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LblBidN
        '
        Me.LblBidN.BackColor = System.Drawing.Color.Transparent
        Me.LblBidN.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblBidN.ForeColor = System.Drawing.Color.Black
        Me.LblBidN.Location = New System.Drawing.Point(203, 24)
        Me.LblBidN.Name = "LblBidN"
        Me.LblBidN.Size = New System.Drawing.Size(137, 56)
        Me.LblBidN.TabIndex = 411
        Me.LblBidN.Text = "Bid North"
        Me.ToolTip1.SetToolTip(Me.LblBidN, "Bid made by North Player and tricks made")
        '
        'LblNameEast
        '
        Me.LblNameEast.AutoSize = True
        Me.LblNameEast.BackColor = System.Drawing.Color.Yellow
        Me.LblNameEast.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblNameEast.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblNameEast.ForeColor = System.Drawing.Color.Black
        Me.LblNameEast.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblNameEast.Location = New System.Drawing.Point(628, 300)
        Me.LblNameEast.Name = "LblNameEast"
        Me.LblNameEast.Size = New System.Drawing.Size(88, 18)
        Me.LblNameEast.TabIndex = 412
        Me.LblNameEast.Text = "East Name"
        Me.LblNameEast.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LblBidE
        '
        Me.LblBidE.BackColor = System.Drawing.Color.Transparent
        Me.LblBidE.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblBidE.ForeColor = System.Drawing.Color.White
        Me.LblBidE.Location = New System.Drawing.Point(625, 318)
        Me.LblBidE.Name = "LblBidE"
        Me.LblBidE.Size = New System.Drawing.Size(119, 68)
        Me.LblBidE.TabIndex = 413
        Me.LblBidE.Text = "Bid East"
        Me.ToolTip1.SetToolTip(Me.LblBidE, "Bid made by East Player and tricks made")
        '
        'LblRounds
        '
        Me.LblRounds.AutoSize = True
        Me.LblRounds.BackColor = System.Drawing.Color.Yellow
        Me.LblRounds.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblRounds.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblRounds.ForeColor = System.Drawing.Color.Black
        Me.LblRounds.Location = New System.Drawing.Point(582, 546)
        Me.LblRounds.Name = "LblRounds"
        Me.LblRounds.Size = New System.Drawing.Size(76, 16)
        Me.LblRounds.TabIndex = 414
        Me.LblRounds.Text = "Round No."
        Me.ToolTip1.SetToolTip(Me.LblRounds, "Cards Dealt this hand")
        '
        'FramScores
        '
        Me.FramScores.BackColor = System.Drawing.Color.IndianRed
        Me.FramScores.Controls.Add(Me.LblHandScoreN)
        Me.FramScores.Controls.Add(Me.LblHandScoreE)
        Me.FramScores.Controls.Add(Me.LblHandScoreW)
        Me.FramScores.Controls.Add(Me.LblGameScoreE)
        Me.FramScores.Controls.Add(Me.LblGameScoreN)
        Me.FramScores.Controls.Add(Me.LblGameScoreW)
        Me.FramScores.Controls.Add(Me.LblHandScoreS)
        Me.FramScores.Controls.Add(Me.LblGameScoreS)
        Me.FramScores.Font = New System.Drawing.Font("Verdana", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FramScores.ForeColor = System.Drawing.Color.White
        Me.FramScores.Location = New System.Drawing.Point(532, 24)
        Me.FramScores.Name = "FramScores"
        Me.FramScores.Size = New System.Drawing.Size(214, 116)
        Me.FramScores.TabIndex = 415
        Me.FramScores.TabStop = False
        Me.FramScores.Text = "Game Score       Hand Score"
        '
        'LblHandScoreN
        '
        Me.LblHandScoreN.BackColor = System.Drawing.Color.Yellow
        Me.LblHandScoreN.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblHandScoreN.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblHandScoreN.ForeColor = System.Drawing.Color.Black
        Me.LblHandScoreN.Location = New System.Drawing.Point(155, 64)
        Me.LblHandScoreN.Name = "LblHandScoreN"
        Me.LblHandScoreN.Size = New System.Drawing.Size(29, 16)
        Me.LblHandScoreN.TabIndex = 7
        Me.LblHandScoreN.Text = "0"
        Me.LblHandScoreN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LblHandScoreN, "North player's hand score")
        '
        'LblHandScoreE
        '
        Me.LblHandScoreE.BackColor = System.Drawing.Color.Yellow
        Me.LblHandScoreE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblHandScoreE.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblHandScoreE.ForeColor = System.Drawing.Color.Black
        Me.LblHandScoreE.Location = New System.Drawing.Point(155, 88)
        Me.LblHandScoreE.Name = "LblHandScoreE"
        Me.LblHandScoreE.Size = New System.Drawing.Size(29, 16)
        Me.LblHandScoreE.TabIndex = 6
        Me.LblHandScoreE.Text = "0"
        Me.LblHandScoreE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LblHandScoreE, "East player's hand score")
        '
        'LblHandScoreW
        '
        Me.LblHandScoreW.BackColor = System.Drawing.Color.Yellow
        Me.LblHandScoreW.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblHandScoreW.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblHandScoreW.ForeColor = System.Drawing.Color.Black
        Me.LblHandScoreW.Location = New System.Drawing.Point(155, 40)
        Me.LblHandScoreW.Name = "LblHandScoreW"
        Me.LblHandScoreW.Size = New System.Drawing.Size(29, 16)
        Me.LblHandScoreW.TabIndex = 5
        Me.LblHandScoreW.Text = "0"
        Me.LblHandScoreW.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LblHandScoreW, "West player's hand score")
        '
        'LblGameScoreE
        '
        Me.LblGameScoreE.AutoSize = True
        Me.LblGameScoreE.BackColor = System.Drawing.Color.MediumBlue
        Me.LblGameScoreE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblGameScoreE.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblGameScoreE.Location = New System.Drawing.Point(12, 88)
        Me.LblGameScoreE.Name = "LblGameScoreE"
        Me.LblGameScoreE.Size = New System.Drawing.Size(37, 16)
        Me.LblGameScoreE.TabIndex = 4
        Me.LblGameScoreE.Text = "East"
        '
        'LblGameScoreN
        '
        Me.LblGameScoreN.AutoSize = True
        Me.LblGameScoreN.BackColor = System.Drawing.Color.MediumBlue
        Me.LblGameScoreN.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblGameScoreN.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblGameScoreN.Location = New System.Drawing.Point(12, 64)
        Me.LblGameScoreN.Name = "LblGameScoreN"
        Me.LblGameScoreN.Size = New System.Drawing.Size(46, 16)
        Me.LblGameScoreN.TabIndex = 3
        Me.LblGameScoreN.Text = "North"
        '
        'LblGameScoreW
        '
        Me.LblGameScoreW.AutoSize = True
        Me.LblGameScoreW.BackColor = System.Drawing.Color.MediumBlue
        Me.LblGameScoreW.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblGameScoreW.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblGameScoreW.Location = New System.Drawing.Point(12, 40)
        Me.LblGameScoreW.Name = "LblGameScoreW"
        Me.LblGameScoreW.Size = New System.Drawing.Size(43, 16)
        Me.LblGameScoreW.TabIndex = 2
        Me.LblGameScoreW.Text = "West"
        '
        'LblHandScoreS
        '
        Me.LblHandScoreS.BackColor = System.Drawing.Color.Yellow
        Me.LblHandScoreS.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblHandScoreS.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblHandScoreS.ForeColor = System.Drawing.Color.Black
        Me.LblHandScoreS.Location = New System.Drawing.Point(155, 18)
        Me.LblHandScoreS.Name = "LblHandScoreS"
        Me.LblHandScoreS.Size = New System.Drawing.Size(29, 16)
        Me.LblHandScoreS.TabIndex = 1
        Me.LblHandScoreS.Text = "0"
        Me.LblHandScoreS.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LblHandScoreS, "Your hand score")
        '
        'LblGameScoreS
        '
        Me.LblGameScoreS.AutoSize = True
        Me.LblGameScoreS.BackColor = System.Drawing.Color.MediumBlue
        Me.LblGameScoreS.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblGameScoreS.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblGameScoreS.Location = New System.Drawing.Point(12, 18)
        Me.LblGameScoreS.Name = "LblGameScoreS"
        Me.LblGameScoreS.Size = New System.Drawing.Size(52, 16)
        Me.LblGameScoreS.TabIndex = 0
        Me.LblGameScoreS.Text = "Player"
        '
        'LblTrumps
        '
        Me.LblTrumps.AutoSize = True
        Me.LblTrumps.BackColor = System.Drawing.Color.Yellow
        Me.LblTrumps.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblTrumps.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTrumps.ForeColor = System.Drawing.Color.Black
        Me.LblTrumps.Location = New System.Drawing.Point(423, 546)
        Me.LblTrumps.Name = "LblTrumps"
        Me.LblTrumps.Size = New System.Drawing.Size(58, 16)
        Me.LblTrumps.TabIndex = 416
        Me.LblTrumps.Text = "Trumps"
        Me.ToolTip1.SetToolTip(Me.LblTrumps, "Trumps this Hand")
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(184, 160)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(352, 243)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 417
        Me.PictureBox2.TabStop = False
        '
        'BidBox
        '
        Me.BidBox.BackColor = System.Drawing.Color.LightSalmon
        Me.BidBox.Controls.Add(Me.BtnBid)
        Me.BidBox.Controls.Add(Me.TBbid)
        Me.BidBox.Controls.Add(Me.Label1)
        Me.BidBox.Font = New System.Drawing.Font("Verdana", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BidBox.ForeColor = System.Drawing.Color.Yellow
        Me.BidBox.Location = New System.Drawing.Point(257, 192)
        Me.BidBox.Name = "BidBox"
        Me.BidBox.Size = New System.Drawing.Size(224, 190)
        Me.BidBox.TabIndex = 418
        Me.BidBox.TabStop = False
        Me.BidBox.Text = "Make your bid here"
        Me.BidBox.Visible = False
        '
        'BtnBid
        '
        Me.BtnBid.BackColor = System.Drawing.Color.GreenYellow
        Me.BtnBid.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnBid.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnBid.ForeColor = System.Drawing.Color.Black
        Me.BtnBid.Location = New System.Drawing.Point(64, 161)
        Me.BtnBid.Name = "BtnBid"
        Me.BtnBid.Size = New System.Drawing.Size(75, 23)
        Me.BtnBid.TabIndex = 4
        Me.BtnBid.Text = "Ma&ke Bid"
        Me.BtnBid.UseVisualStyleBackColor = False
        '
        'TBbid
        '
        Me.TBbid.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TBbid.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBbid.Location = New System.Drawing.Point(162, 62)
        Me.TBbid.Name = "TBbid"
        Me.TBbid.Size = New System.Drawing.Size(34, 22)
        Me.TBbid.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(6, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(150, 140)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Please enter your bid for this hand. It must be a number between 0 and 13. If you " & _
    "make a mistake press left arrow key."
        Me.ToolTip1.SetToolTip(Me.Label1, "Instructions for bidding")
        '
        'Fake
        '
        Me.Fake.BackColor = System.Drawing.Color.Black
        Me.Fake.Image = Global.OHBII.My.Resources.Resources.CBS
        Me.Fake.Location = New System.Drawing.Point(321, 459)
        Me.Fake.Name = "Fake"
        Me.Fake.Padding = New System.Windows.Forms.Padding(1)
        Me.Fake.Size = New System.Drawing.Size(57, 81)
        Me.Fake.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Fake.TabIndex = 419
        Me.Fake.TabStop = False
        Me.Fake.Visible = False
        '
        'Table
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(746, 618)
        Me.Controls.Add(Me.Fake)
        Me.Controls.Add(Me.BidBox)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.LblTrumps)
        Me.Controls.Add(Me.FramScores)
        Me.Controls.Add(Me.LblRounds)
        Me.Controls.Add(Me.LblBidE)
        Me.Controls.Add(Me.LblNameEast)
        Me.Controls.Add(Me.LblBidN)
        Me.Controls.Add(Me.LblNameN)
        Me.Controls.Add(Me.LblBidW)
        Me.Controls.Add(Me.LblNameW)
        Me.Controls.Add(Me.LblBidS)
        Me.Controls.Add(Me.LblNameS)
        Me.Controls.Add(Me.StatusArea)
        Me.Controls.Add(Me.MenuStrip1)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Table"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Oh Hell and BlackOut"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.FramScores.ResumeLayout(False)
        Me.FramScores.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BidBox.ResumeLayout(False)
        Me.BidBox.PerformLayout()
        CType(Me.Fake, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents PlayF2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PlayF3ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GameStatisticsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GamesWonRecordToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteStatisticsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusArea As System.Windows.Forms.RichTextBox
    Friend WithEvents LblNameS As System.Windows.Forms.Label
    Friend WithEvents LblBidS As System.Windows.Forms.Label
    Friend WithEvents LblNameW As System.Windows.Forms.Label
    Friend WithEvents LblBidW As System.Windows.Forms.Label
    Friend WithEvents LblNameN As System.Windows.Forms.Label
    Friend WithEvents LblBidN As System.Windows.Forms.Label
    Friend WithEvents LblNameEast As System.Windows.Forms.Label
    Friend WithEvents LblBidE As System.Windows.Forms.Label
    Friend WithEvents LblRounds As System.Windows.Forms.Label
    Friend WithEvents FramScores As System.Windows.Forms.GroupBox
    Friend WithEvents LblHandScoreN As System.Windows.Forms.Label
    Friend WithEvents LblHandScoreE As System.Windows.Forms.Label
    Friend WithEvents LblHandScoreW As System.Windows.Forms.Label
    Friend WithEvents LblGameScoreE As System.Windows.Forms.Label
    Friend WithEvents LblGameScoreN As System.Windows.Forms.Label
    Friend WithEvents LblGameScoreW As System.Windows.Forms.Label
    Friend WithEvents LblHandScoreS As System.Windows.Forms.Label
    Friend WithEvents LblGameScoreS As System.Windows.Forms.Label
    Friend WithEvents LblTrumps As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpF1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BidBox As System.Windows.Forms.GroupBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents BtnBid As System.Windows.Forms.Button
    Friend WithEvents TBbid As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Fake As System.Windows.Forms.PictureBox
    Friend WithEvents ChangeYourNameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChangeWestNameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChangeNorthNameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChangeEastNameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChangeSpeedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FastToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SlowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MediumToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    End Class
