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
        Me.PlayToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewGameToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnterYourNameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnterWestNameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnterNorthNameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnterEastNameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatisticsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewGameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RulesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteStatisticsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LblTrumps = New System.Windows.Forms.Label()
        Me.ImgTrumps = New System.Windows.Forms.PictureBox()
        Me.DealerWest = New System.Windows.Forms.Label()
        Me.lblWname = New System.Windows.Forms.Label()
        Me.DealerNorth = New System.Windows.Forms.Label()
        Me.LbNName = New System.Windows.Forms.Label()
        Me.DealerEast = New System.Windows.Forms.Label()
        Me.LblEName = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LblEUnits = New System.Windows.Forms.Label()
        Me.LblNUnits = New System.Windows.Forms.Label()
        Me.LblWUnits = New System.Windows.Forms.Label()
        Me.LblSUnits = New System.Windows.Forms.Label()
        Me.CmdNextTrick = New System.Windows.Forms.Button()
        Me.DealerSouth = New System.Windows.Forms.Label()
        Me.LblSname = New System.Windows.Forms.Label()
        Me.StatusArea = New System.Windows.Forms.RichTextBox()
        Me.LblInfo = New System.Windows.Forms.Label()
        Me.LblDetailsBidWinner = New System.Windows.Forms.Label()
        Me.NorthPlayed = New System.Windows.Forms.Label()
        Me.EastPlayed = New System.Windows.Forms.Label()
        Me.SouthPlayed = New System.Windows.Forms.Label()
        Me.WestPlayed = New System.Windows.Forms.Label()
        Me.TimerSouth = New System.Windows.Forms.Timer(Me.components)
        Me.LblDummy = New System.Windows.Forms.Label()
        Me.TimerWest = New System.Windows.Forms.Timer(Me.components)
        Me.TimerNorth = New System.Windows.Forms.Timer(Me.components)
        Me.TimerEast = New System.Windows.Forms.Timer(Me.components)
        Me.SpecialAfterRegistrationOfferToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.ImgTrumps, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PlayToolStripMenuItem, Me.HelpToolStripMenuItem, Me.OptionsToolStripMenuItem, Me.StatisticsToolStripMenuItem, Me.AboutToolStripMenuItem1, Me.SpecialAfterRegistrationOfferToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(879, 24)
        Me.MenuStrip1.TabIndex = 214
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'PlayToolStripMenuItem
        '
        Me.PlayToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewGameToolStripMenuItem1, Me.ExitToolStripMenuItem1})
        Me.PlayToolStripMenuItem.Name = "PlayToolStripMenuItem"
        Me.PlayToolStripMenuItem.Size = New System.Drawing.Size(41, 20)
        Me.PlayToolStripMenuItem.Text = "Play"
        '
        'NewGameToolStripMenuItem1
        '
        Me.NewGameToolStripMenuItem1.Name = "NewGameToolStripMenuItem1"
        Me.NewGameToolStripMenuItem1.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.NewGameToolStripMenuItem1.Size = New System.Drawing.Size(151, 22)
        Me.NewGameToolStripMenuItem1.Text = "New Game"
        '
        'ExitToolStripMenuItem1
        '
        Me.ExitToolStripMenuItem1.Name = "ExitToolStripMenuItem1"
        Me.ExitToolStripMenuItem1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.ExitToolStripMenuItem1.Size = New System.Drawing.Size(151, 22)
        Me.ExitToolStripMenuItem1.Text = "Exit"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(61, 20)
        Me.HelpToolStripMenuItem.Text = "Help-F1"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.EnterYourNameToolStripMenuItem, Me.EnterWestNameToolStripMenuItem, Me.EnterNorthNameToolStripMenuItem, Me.EnterEastNameToolStripMenuItem})
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(100, 20)
        Me.OptionsToolStripMenuItem.Text = "Change Names"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(170, 22)
        '
        'EnterYourNameToolStripMenuItem
        '
        Me.EnterYourNameToolStripMenuItem.Name = "EnterYourNameToolStripMenuItem"
        Me.EnterYourNameToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.EnterYourNameToolStripMenuItem.Text = "Enter your name"
        '
        'EnterWestNameToolStripMenuItem
        '
        Me.EnterWestNameToolStripMenuItem.Name = "EnterWestNameToolStripMenuItem"
        Me.EnterWestNameToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.EnterWestNameToolStripMenuItem.Text = "Enter West Name"
        '
        'EnterNorthNameToolStripMenuItem
        '
        Me.EnterNorthNameToolStripMenuItem.Name = "EnterNorthNameToolStripMenuItem"
        Me.EnterNorthNameToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.EnterNorthNameToolStripMenuItem.Text = "Enter North Name"
        '
        'EnterEastNameToolStripMenuItem
        '
        Me.EnterEastNameToolStripMenuItem.Name = "EnterEastNameToolStripMenuItem"
        Me.EnterEastNameToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.EnterEastNameToolStripMenuItem.Text = "Enter East Name"
        '
        'StatisticsToolStripMenuItem
        '
        Me.StatisticsToolStripMenuItem.Name = "StatisticsToolStripMenuItem"
        Me.StatisticsToolStripMenuItem.Size = New System.Drawing.Size(102, 20)
        Me.StatisticsToolStripMenuItem.Text = "Re-Set Statistics"
        '
        'AboutToolStripMenuItem1
        '
        Me.AboutToolStripMenuItem1.Name = "AboutToolStripMenuItem1"
        Me.AboutToolStripMenuItem1.Size = New System.Drawing.Size(52, 20)
        Me.AboutToolStripMenuItem1.Text = "About"
        '
        'NewGameToolStripMenuItem
        '
        Me.NewGameToolStripMenuItem.Name = "NewGameToolStripMenuItem"
        Me.NewGameToolStripMenuItem.ShortcutKeyDisplayString = "F2"
        Me.NewGameToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.NewGameToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.NewGameToolStripMenuItem.Text = "&New Game"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.ExitToolStripMenuItem.Text = "E&xit"
        Me.ExitToolStripMenuItem.ToolTipText = "Click here to exit the game"
        '
        'RulesToolStripMenuItem
        '
        Me.RulesToolStripMenuItem.Name = "RulesToolStripMenuItem"
        Me.RulesToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.RulesToolStripMenuItem.Size = New System.Drawing.Size(130, 22)
        Me.RulesToolStripMenuItem.Text = "&Rules..."
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(130, 22)
        Me.AboutToolStripMenuItem.Text = "&About..."
        '
        'DeleteStatisticsToolStripMenuItem
        '
        Me.DeleteStatisticsToolStripMenuItem.Name = "DeleteStatisticsToolStripMenuItem"
        Me.DeleteStatisticsToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.DeleteStatisticsToolStripMenuItem.Text = "Delete Statistics"
        '
        'LblTrumps
        '
        Me.LblTrumps.AutoSize = True
        Me.LblTrumps.Font = New System.Drawing.Font("Verdana", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTrumps.ForeColor = System.Drawing.Color.OldLace
        Me.LblTrumps.Location = New System.Drawing.Point(12, 96)
        Me.LblTrumps.Name = "LblTrumps"
        Me.LblTrumps.Size = New System.Drawing.Size(65, 16)
        Me.LblTrumps.TabIndex = 218
        Me.LblTrumps.Text = "TRUMPS"
        '
        'ImgTrumps
        '
        Me.ImgTrumps.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ImgTrumps.Location = New System.Drawing.Point(15, 126)
        Me.ImgTrumps.Name = "ImgTrumps"
        Me.ImgTrumps.Size = New System.Drawing.Size(68, 68)
        Me.ImgTrumps.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImgTrumps.TabIndex = 219
        Me.ImgTrumps.TabStop = False
        '
        'DealerWest
        '
        Me.DealerWest.AutoSize = True
        Me.DealerWest.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.DealerWest.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DealerWest.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold)
        Me.DealerWest.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DealerWest.Location = New System.Drawing.Point(83, 33)
        Me.DealerWest.Name = "DealerWest"
        Me.DealerWest.Size = New System.Drawing.Size(54, 19)
        Me.DealerWest.TabIndex = 220
        Me.DealerWest.Text = "Dealer"
        Me.DealerWest.Visible = False
        '
        'lblWname
        '
        Me.lblWname.AutoSize = True
        Me.lblWname.BackColor = System.Drawing.Color.DarkGreen
        Me.lblWname.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblWname.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWname.ForeColor = System.Drawing.Color.Bisque
        Me.lblWname.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblWname.Location = New System.Drawing.Point(83, 62)
        Me.lblWname.Name = "lblWname"
        Me.lblWname.Size = New System.Drawing.Size(113, 18)
        Me.lblWname.TabIndex = 221
        Me.lblWname.Text = "Left Opponent"
        Me.lblWname.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'DealerNorth
        '
        Me.DealerNorth.AutoSize = True
        Me.DealerNorth.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.DealerNorth.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DealerNorth.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold)
        Me.DealerNorth.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DealerNorth.Location = New System.Drawing.Point(229, 32)
        Me.DealerNorth.Name = "DealerNorth"
        Me.DealerNorth.Size = New System.Drawing.Size(54, 19)
        Me.DealerNorth.TabIndex = 222
        Me.DealerNorth.Text = "Dealer"
        Me.DealerNorth.Visible = False
        '
        'LbNName
        '
        Me.LbNName.AutoSize = True
        Me.LbNName.BackColor = System.Drawing.Color.DarkGreen
        Me.LbNName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbNName.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbNName.ForeColor = System.Drawing.Color.Bisque
        Me.LbNName.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LbNName.Location = New System.Drawing.Point(289, 33)
        Me.LbNName.Name = "LbNName"
        Me.LbNName.Size = New System.Drawing.Size(126, 18)
        Me.LbNName.TabIndex = 223
        Me.LbNName.Text = "Player's Partner"
        Me.LbNName.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'DealerEast
        '
        Me.DealerEast.AutoSize = True
        Me.DealerEast.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.DealerEast.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DealerEast.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold)
        Me.DealerEast.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DealerEast.Location = New System.Drawing.Point(470, 32)
        Me.DealerEast.Name = "DealerEast"
        Me.DealerEast.Size = New System.Drawing.Size(54, 19)
        Me.DealerEast.TabIndex = 224
        Me.DealerEast.Text = "Dealer"
        Me.DealerEast.Visible = False
        '
        'LblEName
        '
        Me.LblEName.AutoSize = True
        Me.LblEName.BackColor = System.Drawing.Color.DarkGreen
        Me.LblEName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblEName.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblEName.ForeColor = System.Drawing.Color.Bisque
        Me.LblEName.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblEName.Location = New System.Drawing.Point(530, 33)
        Me.LblEName.Name = "LblEName"
        Me.LblEName.Size = New System.Drawing.Size(122, 18)
        Me.LblEName.TabIndex = 225
        Me.LblEName.Text = "Right Opponent"
        Me.LblEName.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'GroupBox1
        '
        Me.GroupBox1.AutoSize = True
        Me.GroupBox1.BackColor = System.Drawing.Color.DarkGreen
        Me.GroupBox1.Controls.Add(Me.LblEUnits)
        Me.GroupBox1.Controls.Add(Me.LblNUnits)
        Me.GroupBox1.Controls.Add(Me.LblWUnits)
        Me.GroupBox1.Controls.Add(Me.LblSUnits)
        Me.GroupBox1.Font = New System.Drawing.Font("Verdana", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Yellow
        Me.GroupBox1.Location = New System.Drawing.Point(0, 218)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(127, 130)
        Me.GroupBox1.TabIndex = 234
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Units Gained"
        '
        'LblEUnits
        '
        Me.LblEUnits.AutoSize = True
        Me.LblEUnits.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblEUnits.Location = New System.Drawing.Point(11, 95)
        Me.LblEUnits.Name = "LblEUnits"
        Me.LblEUnits.Size = New System.Drawing.Size(86, 16)
        Me.LblEUnits.TabIndex = 0
        Me.LblEUnits.Text = "East Units:"
        '
        'LblNUnits
        '
        Me.LblNUnits.AutoSize = True
        Me.LblNUnits.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblNUnits.Location = New System.Drawing.Point(12, 70)
        Me.LblNUnits.Name = "LblNUnits"
        Me.LblNUnits.Size = New System.Drawing.Size(94, 16)
        Me.LblNUnits.TabIndex = 0
        Me.LblNUnits.Text = "North Units:"
        '
        'LblWUnits
        '
        Me.LblWUnits.AutoSize = True
        Me.LblWUnits.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblWUnits.Location = New System.Drawing.Point(11, 45)
        Me.LblWUnits.Name = "LblWUnits"
        Me.LblWUnits.Size = New System.Drawing.Size(91, 16)
        Me.LblWUnits.TabIndex = 0
        Me.LblWUnits.Text = "West Units:"
        '
        'LblSUnits
        '
        Me.LblSUnits.AutoSize = True
        Me.LblSUnits.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSUnits.Location = New System.Drawing.Point(11, 20)
        Me.LblSUnits.Name = "LblSUnits"
        Me.LblSUnits.Size = New System.Drawing.Size(96, 16)
        Me.LblSUnits.TabIndex = 0
        Me.LblSUnits.Text = "South Units:"
        '
        'CmdNextTrick
        '
        Me.CmdNextTrick.BackColor = System.Drawing.Color.Lime
        Me.CmdNextTrick.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdNextTrick.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdNextTrick.ForeColor = System.Drawing.Color.Black
        Me.CmdNextTrick.Location = New System.Drawing.Point(326, 268)
        Me.CmdNextTrick.Name = "CmdNextTrick"
        Me.CmdNextTrick.Size = New System.Drawing.Size(89, 27)
        Me.CmdNextTrick.TabIndex = 235
        Me.CmdNextTrick.Text = "Ca&rry On"
        Me.CmdNextTrick.UseVisualStyleBackColor = False
        Me.CmdNextTrick.Visible = False
        '
        'DealerSouth
        '
        Me.DealerSouth.AutoSize = True
        Me.DealerSouth.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.DealerSouth.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DealerSouth.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold)
        Me.DealerSouth.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DealerSouth.Location = New System.Drawing.Point(0, 422)
        Me.DealerSouth.Name = "DealerSouth"
        Me.DealerSouth.Size = New System.Drawing.Size(54, 19)
        Me.DealerSouth.TabIndex = 236
        Me.DealerSouth.Text = "Dealer"
        Me.DealerSouth.Visible = False
        '
        'LblSname
        '
        Me.LblSname.AutoSize = True
        Me.LblSname.BackColor = System.Drawing.Color.DarkGreen
        Me.LblSname.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblSname.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSname.ForeColor = System.Drawing.Color.Bisque
        Me.LblSname.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblSname.Location = New System.Drawing.Point(0, 441)
        Me.LblSname.Name = "LblSname"
        Me.LblSname.Size = New System.Drawing.Size(56, 18)
        Me.LblSname.TabIndex = 237
        Me.LblSname.Text = "Player"
        Me.LblSname.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'StatusArea
        '
        Me.StatusArea.BackColor = System.Drawing.Color.DarkGreen
        Me.StatusArea.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.StatusArea.CausesValidation = False
        Me.StatusArea.DetectUrls = False
        Me.StatusArea.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
        Me.StatusArea.ForeColor = System.Drawing.Color.LemonChiffon
        Me.StatusArea.Location = New System.Drawing.Point(674, 27)
        Me.StatusArea.Name = "StatusArea"
        Me.StatusArea.ReadOnly = True
        Me.StatusArea.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.StatusArea.Size = New System.Drawing.Size(199, 561)
        Me.StatusArea.TabIndex = 238
        Me.StatusArea.Text = "Cards Played"
        '
        'LblInfo
        '
        Me.LblInfo.AutoSize = True
        Me.LblInfo.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblInfo.ForeColor = System.Drawing.Color.Aquamarine
        Me.LblInfo.Location = New System.Drawing.Point(80, 575)
        Me.LblInfo.Name = "LblInfo"
        Me.LblInfo.Size = New System.Drawing.Size(56, 16)
        Me.LblInfo.TabIndex = 239
        Me.LblInfo.Text = "Label1"
        '
        'LblDetailsBidWinner
        '
        Me.LblDetailsBidWinner.AutoSize = True
        Me.LblDetailsBidWinner.BackColor = System.Drawing.Color.Turquoise
        Me.LblDetailsBidWinner.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDetailsBidWinner.Location = New System.Drawing.Point(330, 450)
        Me.LblDetailsBidWinner.Name = "LblDetailsBidWinner"
        Me.LblDetailsBidWinner.Size = New System.Drawing.Size(86, 16)
        Me.LblDetailsBidWinner.TabIndex = 240
        Me.LblDetailsBidWinner.Text = "Bid Winner"
        '
        'NorthPlayed
        '
        Me.NorthPlayed.Image = My.Resources.Resources.CardBack
        Me.NorthPlayed.Location = New System.Drawing.Point(326, 153)
        Me.NorthPlayed.Name = "NorthPlayed"
        Me.NorthPlayed.Size = New System.Drawing.Size(85, 93)
        Me.NorthPlayed.TabIndex = 241
        Me.NorthPlayed.Visible = False
        '
        'EastPlayed
        '
        Me.EastPlayed.Image = My.Resources.Resources.CardBack
        Me.EastPlayed.Location = New System.Drawing.Point(421, 242)
        Me.EastPlayed.Name = "EastPlayed"
        Me.EastPlayed.Size = New System.Drawing.Size(85, 93)
        Me.EastPlayed.TabIndex = 242
        Me.EastPlayed.Visible = False
        '
        'SouthPlayed
        '
        Me.SouthPlayed.Image = My.Resources.Resources.CardBack
        Me.SouthPlayed.Location = New System.Drawing.Point(330, 326)
        Me.SouthPlayed.Name = "SouthPlayed"
        Me.SouthPlayed.Size = New System.Drawing.Size(85, 93)
        Me.SouthPlayed.TabIndex = 243
        Me.SouthPlayed.Visible = False
        '
        'WestPlayed
        '
        Me.WestPlayed.Image = My.Resources.Resources.CardBack
        Me.WestPlayed.Location = New System.Drawing.Point(235, 242)
        Me.WestPlayed.Name = "WestPlayed"
        Me.WestPlayed.Size = New System.Drawing.Size(85, 93)
        Me.WestPlayed.TabIndex = 244
        Me.WestPlayed.Visible = False
        '
        'TimerSouth
        '
        Me.TimerSouth.Interval = 5
        '
        'LblDummy
        '
        Me.LblDummy.Image = My.Resources.Resources.CardBack
        Me.LblDummy.Location = New System.Drawing.Point(331, 233)
        Me.LblDummy.Name = "LblDummy"
        Me.LblDummy.Size = New System.Drawing.Size(85, 93)
        Me.LblDummy.TabIndex = 245
        Me.LblDummy.Visible = False
        '
        'TimerWest
        '
        Me.TimerWest.Interval = 5
        '
        'TimerNorth
        '
        Me.TimerNorth.Interval = 5
        '
        'TimerEast
        '
        Me.TimerEast.Interval = 5
        '
        'SpecialAfterRegistrationOfferToolStripMenuItem
        '
        Me.SpecialAfterRegistrationOfferToolStripMenuItem.Enabled = False
        Me.SpecialAfterRegistrationOfferToolStripMenuItem.Name = "SpecialAfterRegistrationOfferToolStripMenuItem"
        Me.SpecialAfterRegistrationOfferToolStripMenuItem.Size = New System.Drawing.Size(179, 20)
        Me.SpecialAfterRegistrationOfferToolStripMenuItem.Text = "Special after Registration Offer"
        '
        'Table
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DarkGreen
        Me.ClientSize = New System.Drawing.Size(879, 600)
        Me.Controls.Add(Me.LblDummy)
        Me.Controls.Add(Me.WestPlayed)
        Me.Controls.Add(Me.SouthPlayed)
        Me.Controls.Add(Me.EastPlayed)
        Me.Controls.Add(Me.NorthPlayed)
        Me.Controls.Add(Me.LblDetailsBidWinner)
        Me.Controls.Add(Me.LblInfo)
        Me.Controls.Add(Me.StatusArea)
        Me.Controls.Add(Me.LblSname)
        Me.Controls.Add(Me.DealerSouth)
        Me.Controls.Add(Me.CmdNextTrick)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.LblEName)
        Me.Controls.Add(Me.DealerEast)
        Me.Controls.Add(Me.LbNName)
        Me.Controls.Add(Me.DealerNorth)
        Me.Controls.Add(Me.lblWname)
        Me.Controls.Add(Me.DealerWest)
        Me.Controls.Add(Me.ImgTrumps)
        Me.Controls.Add(Me.LblTrumps)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Table"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Solo Whist"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.ImgTrumps, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents NewGameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RulesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteStatisticsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PlayToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatisticsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LblTrumps As System.Windows.Forms.Label
    Friend WithEvents ImgTrumps As System.Windows.Forms.PictureBox
    Friend WithEvents DealerWest As System.Windows.Forms.Label
    Friend WithEvents lblWname As System.Windows.Forms.Label
    Friend WithEvents DealerNorth As System.Windows.Forms.Label
    Friend WithEvents LbNName As System.Windows.Forms.Label
    Friend WithEvents DealerEast As System.Windows.Forms.Label
    Friend WithEvents LblEName As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents LblEUnits As System.Windows.Forms.Label
    Friend WithEvents LblNUnits As System.Windows.Forms.Label
    Friend WithEvents LblWUnits As System.Windows.Forms.Label
    Friend WithEvents LblSUnits As System.Windows.Forms.Label
    Friend WithEvents CmdNextTrick As System.Windows.Forms.Button
    Friend WithEvents DealerSouth As System.Windows.Forms.Label
    Friend WithEvents LblSname As System.Windows.Forms.Label
    Friend WithEvents StatusArea As System.Windows.Forms.RichTextBox
    Friend WithEvents LblInfo As System.Windows.Forms.Label
    Friend WithEvents LblDetailsBidWinner As System.Windows.Forms.Label
    Friend WithEvents NorthPlayed As System.Windows.Forms.Label
    Friend WithEvents EastPlayed As System.Windows.Forms.Label
    Friend WithEvents SouthPlayed As System.Windows.Forms.Label
    Friend WithEvents WestPlayed As System.Windows.Forms.Label
    Friend WithEvents NewGameToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnterYourNameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnterWestNameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnterNorthNameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnterEastNameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TimerSouth As System.Windows.Forms.Timer
    Friend WithEvents LblDummy As System.Windows.Forms.Label
    Friend WithEvents TimerWest As System.Windows.Forms.Timer
    Friend WithEvents TimerNorth As System.Windows.Forms.Timer
    Friend WithEvents TimerEast As System.Windows.Forms.Timer
    Friend WithEvents SpecialAfterRegistrationOfferToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
