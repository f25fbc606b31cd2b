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
        Me.AgonyHelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnterYourNameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnterWestNameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnterNorthNameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnterEastNameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GameStatisticsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NumberWonLostToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteStatisticsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.TSPlayersPoints = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TSWestPoints = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TSNorthPoints = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TSEastPoints = New System.Windows.Forms.ToolStripStatusLabel()
        Me.LblSuit = New System.Windows.Forms.Label()
        Me.ImgSuits = New System.Windows.Forms.PictureBox()
        Me.LblNName = New System.Windows.Forms.Label()
        Me.lblWname = New System.Windows.Forms.Label()
        Me.LblEName = New System.Windows.Forms.Label()
        Me.LblSname = New System.Windows.Forms.Label()
        Me.LblDeck = New System.Windows.Forms.Label()
        Me.CmdPass = New System.Windows.Forms.Button()
        Me.CmdSend = New System.Windows.Forms.Button()
        Me.GBSuits = New System.Windows.Forms.GroupBox()
        Me.BtnOK = New System.Windows.Forms.Button()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.LblInfo = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.LblPlayedEast = New System.Windows.Forms.Label()
        Me.LblPlayedWest = New System.Windows.Forms.Label()
        Me.LblPlayedSouth = New System.Windows.Forms.Label()
        Me.LblPlayedNorth = New System.Windows.Forms.Label()
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.ImgSuits, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GBSuits.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.Orange
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PlayToolStripMenuItem, Me.HelpToolStripMenuItem, Me.OptionsToolStripMenuItem, Me.AboutToolStripMenuItem1, Me.GameStatisticsToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(9, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(634, 24)
        Me.MenuStrip1.TabIndex = 243
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'PlayToolStripMenuItem
        '
        Me.PlayToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewGameToolStripMenuItem1, Me.ExitToolStripMenuItem1})
        Me.PlayToolStripMenuItem.Name = "PlayToolStripMenuItem"
        Me.PlayToolStripMenuItem.Size = New System.Drawing.Size(59, 20)
        Me.PlayToolStripMenuItem.Text = "Play F2 "
        '
        'NewGameToolStripMenuItem1
        '
        Me.NewGameToolStripMenuItem1.Name = "NewGameToolStripMenuItem1"
        Me.NewGameToolStripMenuItem1.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.NewGameToolStripMenuItem1.Size = New System.Drawing.Size(152, 22)
        Me.NewGameToolStripMenuItem1.Text = "New Game"
        '
        'ExitToolStripMenuItem1
        '
        Me.ExitToolStripMenuItem1.Name = "ExitToolStripMenuItem1"
        Me.ExitToolStripMenuItem1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.ExitToolStripMenuItem1.Size = New System.Drawing.Size(152, 22)
        Me.ExitToolStripMenuItem1.Text = "Exit"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AgonyHelpToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(61, 20)
        Me.HelpToolStripMenuItem.Text = "Help-F1"
        '
        'AgonyHelpToolStripMenuItem
        '
        Me.AgonyHelpToolStripMenuItem.Name = "AgonyHelpToolStripMenuItem"
        Me.AgonyHelpToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.AgonyHelpToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.AgonyHelpToolStripMenuItem.Text = "Agony Help"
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
        'AboutToolStripMenuItem1
        '
        Me.AboutToolStripMenuItem1.Name = "AboutToolStripMenuItem1"
        Me.AboutToolStripMenuItem1.Size = New System.Drawing.Size(52, 20)
        Me.AboutToolStripMenuItem1.Text = "About"
        '
        'GameStatisticsToolStripMenuItem
        '
        Me.GameStatisticsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NumberWonLostToolStripMenuItem, Me.DeleteStatisticsToolStripMenuItem})
        Me.GameStatisticsToolStripMenuItem.Name = "GameStatisticsToolStripMenuItem"
        Me.GameStatisticsToolStripMenuItem.ShortcutKeyDisplayString = "F4"
        Me.GameStatisticsToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.GameStatisticsToolStripMenuItem.Size = New System.Drawing.Size(99, 20)
        Me.GameStatisticsToolStripMenuItem.Text = "Game Statistics"
        '
        'NumberWonLostToolStripMenuItem
        '
        Me.NumberWonLostToolStripMenuItem.Name = "NumberWonLostToolStripMenuItem"
        Me.NumberWonLostToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.NumberWonLostToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.NumberWonLostToolStripMenuItem.Text = "Number Won Lost"
        '
        'DeleteStatisticsToolStripMenuItem
        '
        Me.DeleteStatisticsToolStripMenuItem.Name = "DeleteStatisticsToolStripMenuItem"
        Me.DeleteStatisticsToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.DeleteStatisticsToolStripMenuItem.Text = "Delete Statistics"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.Orange
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSPlayersPoints, Me.TSWestPoints, Me.TSNorthPoints, Me.TSEastPoints})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 537)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(2, 0, 21, 0)
        Me.StatusStrip1.ShowItemToolTips = True
        Me.StatusStrip1.Size = New System.Drawing.Size(634, 24)
        Me.StatusStrip1.TabIndex = 244
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'TSPlayersPoints
        '
        Me.TSPlayersPoints.AutoToolTip = True
        Me.TSPlayersPoints.BackColor = System.Drawing.Color.DodgerBlue
        Me.TSPlayersPoints.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Top
        Me.TSPlayersPoints.BorderStyle = System.Windows.Forms.Border3DStyle.RaisedOuter
        Me.TSPlayersPoints.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSPlayersPoints.ForeColor = System.Drawing.Color.Aqua
        Me.TSPlayersPoints.Name = "TSPlayersPoints"
        Me.TSPlayersPoints.Size = New System.Drawing.Size(95, 19)
        Me.TSPlayersPoints.Text = "Players's Points"
        Me.TSPlayersPoints.ToolTipText = "The number of points you are losing"
        '
        'TSWestPoints
        '
        Me.TSWestPoints.AutoToolTip = True
        Me.TSWestPoints.BackColor = System.Drawing.Color.Wheat
        Me.TSWestPoints.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.TSWestPoints.BorderStyle = System.Windows.Forms.Border3DStyle.RaisedOuter
        Me.TSWestPoints.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSWestPoints.Name = "TSWestPoints"
        Me.TSWestPoints.Size = New System.Drawing.Size(85, 19)
        Me.TSWestPoints.Text = "West's Points"
        Me.TSWestPoints.ToolTipText = "The number of points West is losing"
        '
        'TSNorthPoints
        '
        Me.TSNorthPoints.AutoToolTip = True
        Me.TSNorthPoints.BackColor = System.Drawing.Color.Thistle
        Me.TSNorthPoints.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.TSNorthPoints.BorderStyle = System.Windows.Forms.Border3DStyle.RaisedOuter
        Me.TSNorthPoints.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSNorthPoints.Name = "TSNorthPoints"
        Me.TSNorthPoints.Size = New System.Drawing.Size(89, 19)
        Me.TSNorthPoints.Text = "North's Points"
        Me.TSNorthPoints.ToolTipText = "The number of points North is losing"
        '
        'TSEastPoints
        '
        Me.TSEastPoints.AutoToolTip = True
        Me.TSEastPoints.BackColor = System.Drawing.Color.Fuchsia
        Me.TSEastPoints.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.TSEastPoints.BorderStyle = System.Windows.Forms.Border3DStyle.RaisedOuter
        Me.TSEastPoints.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSEastPoints.Name = "TSEastPoints"
        Me.TSEastPoints.Size = New System.Drawing.Size(78, 19)
        Me.TSEastPoints.Text = "East's Points"
        Me.TSEastPoints.ToolTipText = "The Number of points East is losing"
        '
        'LblSuit
        '
        Me.LblSuit.AutoSize = True
        Me.LblSuit.BackColor = System.Drawing.Color.Transparent
        Me.LblSuit.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblSuit.ForeColor = System.Drawing.Color.Yellow
        Me.LblSuit.Location = New System.Drawing.Point(483, 26)
        Me.LblSuit.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LblSuit.Name = "LblSuit"
        Me.LblSuit.Size = New System.Drawing.Size(89, 16)
        Me.LblSuit.TabIndex = 263
        Me.LblSuit.Text = "Current Suit"
        '
        'ImgSuits
        '
        Me.ImgSuits.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ImgSuits.Image = My.Resources.Resources.QuestionTrumps
        Me.ImgSuits.Location = New System.Drawing.Point(547, 45)
        Me.ImgSuits.Name = "ImgSuits"
        Me.ImgSuits.Size = New System.Drawing.Size(57, 57)
        Me.ImgSuits.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImgSuits.TabIndex = 264
        Me.ImgSuits.TabStop = False
        '
        'LblNName
        '
        Me.LblNName.AutoSize = True
        Me.LblNName.BackColor = System.Drawing.Color.Thistle
        Me.LblNName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblNName.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblNName.ForeColor = System.Drawing.Color.Black
        Me.LblNName.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblNName.Location = New System.Drawing.Point(0, 24)
        Me.LblNName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LblNName.Name = "LblNName"
        Me.LblNName.Size = New System.Drawing.Size(50, 18)
        Me.LblNName.TabIndex = 266
        Me.LblNName.Text = "North"
        Me.LblNName.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblWname
        '
        Me.lblWname.AutoSize = True
        Me.lblWname.BackColor = System.Drawing.Color.Wheat
        Me.lblWname.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblWname.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWname.ForeColor = System.Drawing.Color.Black
        Me.lblWname.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblWname.Location = New System.Drawing.Point(9, 122)
        Me.lblWname.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblWname.Name = "lblWname"
        Me.lblWname.Size = New System.Drawing.Size(113, 18)
        Me.lblWname.TabIndex = 270
        Me.lblWname.Text = "Left Opponent"
        Me.lblWname.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LblEName
        '
        Me.LblEName.AutoSize = True
        Me.LblEName.BackColor = System.Drawing.Color.Fuchsia
        Me.LblEName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblEName.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblEName.ForeColor = System.Drawing.Color.Black
        Me.LblEName.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblEName.Location = New System.Drawing.Point(402, 122)
        Me.LblEName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LblEName.Name = "LblEName"
        Me.LblEName.Size = New System.Drawing.Size(122, 18)
        Me.LblEName.TabIndex = 272
        Me.LblEName.Text = "Right Opponent"
        Me.LblEName.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LblSname
        '
        Me.LblSname.AutoSize = True
        Me.LblSname.BackColor = System.Drawing.Color.DodgerBlue
        Me.LblSname.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblSname.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSname.ForeColor = System.Drawing.Color.Aqua
        Me.LblSname.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblSname.Location = New System.Drawing.Point(9, 460)
        Me.LblSname.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LblSname.Name = "LblSname"
        Me.LblSname.Size = New System.Drawing.Size(59, 18)
        Me.LblSname.TabIndex = 274
        Me.LblSname.Text = "Played"
        Me.LblSname.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LblDeck
        '
        Me.LblDeck.AutoSize = True
        Me.LblDeck.BackColor = System.Drawing.Color.Transparent
        Me.LblDeck.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblDeck.ForeColor = System.Drawing.Color.Yellow
        Me.LblDeck.Location = New System.Drawing.Point(9, 366)
        Me.LblDeck.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LblDeck.Name = "LblDeck"
        Me.LblDeck.Size = New System.Drawing.Size(46, 16)
        Me.LblDeck.TabIndex = 276
        Me.LblDeck.Text = "Stock"
        '
        'CmdPass
        '
        Me.CmdPass.AutoSize = True
        Me.CmdPass.BackColor = System.Drawing.Color.NavajoWhite
        Me.CmdPass.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.CmdPass.Location = New System.Drawing.Point(231, 446)
        Me.CmdPass.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdPass.Name = "CmdPass"
        Me.CmdPass.Size = New System.Drawing.Size(112, 32)
        Me.CmdPass.TabIndex = 277
        Me.CmdPass.Text = "Pass"
        Me.ToolTip1.SetToolTip(Me.CmdPass, "Pass")
        Me.CmdPass.UseVisualStyleBackColor = False
        Me.CmdPass.Visible = False
        '
        'CmdSend
        '
        Me.CmdSend.AutoSize = True
        Me.CmdSend.BackColor = System.Drawing.Color.NavajoWhite
        Me.CmdSend.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.CmdSend.Location = New System.Drawing.Point(231, 481)
        Me.CmdSend.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdSend.Name = "CmdSend"
        Me.CmdSend.Size = New System.Drawing.Size(174, 32)
        Me.CmdSend.TabIndex = 278
        Me.CmdSend.Text = "Send To West"
        Me.ToolTip1.SetToolTip(Me.CmdSend, "Send card to West Player")
        Me.CmdSend.UseVisualStyleBackColor = False
        Me.CmdSend.Visible = False
        '
        'GBSuits
        '
        Me.GBSuits.BackColor = System.Drawing.Color.BurlyWood
        Me.GBSuits.Controls.Add(Me.BtnOK)
        Me.GBSuits.Controls.Add(Me.RadioButton4)
        Me.GBSuits.Controls.Add(Me.RadioButton3)
        Me.GBSuits.Controls.Add(Me.RadioButton2)
        Me.GBSuits.Controls.Add(Me.RadioButton1)
        Me.GBSuits.Font = New System.Drawing.Font("Verdana", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBSuits.Location = New System.Drawing.Point(448, 409)
        Me.GBSuits.Name = "GBSuits"
        Me.GBSuits.Size = New System.Drawing.Size(186, 125)
        Me.GBSuits.TabIndex = 279
        Me.GBSuits.TabStop = False
        Me.GBSuits.Text = "Choose your Trumps"
        Me.GBSuits.Visible = False
        '
        'BtnOK
        '
        Me.BtnOK.BackColor = System.Drawing.Color.LimeGreen
        Me.BtnOK.Location = New System.Drawing.Point(102, 64)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(66, 27)
        Me.BtnOK.TabIndex = 4
        Me.BtnOK.Text = "O.K"
        Me.BtnOK.UseVisualStyleBackColor = False
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(20, 98)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(73, 18)
        Me.RadioButton4.TabIndex = 3
        Me.RadioButton4.TabStop = True
        Me.RadioButton4.Text = "Spades"
        Me.ToolTip1.SetToolTip(Me.RadioButton4, "Choose Spades")
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(20, 73)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(69, 18)
        Me.RadioButton3.TabIndex = 2
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "Hearts"
        Me.ToolTip1.SetToolTip(Me.RadioButton3, "Choose Hearts")
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(20, 48)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(61, 18)
        Me.RadioButton2.TabIndex = 1
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "Clubs"
        Me.ToolTip1.SetToolTip(Me.RadioButton2, "Choose Clubs")
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(20, 22)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(90, 18)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Diamonds"
        Me.ToolTip1.SetToolTip(Me.RadioButton1, "Choose Diamonds")
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 500
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 100
        Me.ToolTip1.ToolTipTitle = "Agony"
        '
        'LblInfo
        '
        Me.LblInfo.AutoSize = True
        Me.LblInfo.BackColor = System.Drawing.Color.Transparent
        Me.LblInfo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblInfo.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblInfo.ForeColor = System.Drawing.Color.Yellow
        Me.LblInfo.Location = New System.Drawing.Point(131, 325)
        Me.LblInfo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LblInfo.Name = "LblInfo"
        Me.LblInfo.Size = New System.Drawing.Size(176, 20)
        Me.LblInfo.TabIndex = 281
        Me.LblInfo.Text = "General Information"
        Me.ToolTip1.SetToolTip(Me.LblInfo, "General instructions and information")
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.CardBack
        Me.PictureBox1.Location = New System.Drawing.Point(169, 347)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(54, 73)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 285
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.CardBackEast
        Me.PictureBox2.Location = New System.Drawing.Point(169, 139)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(73, 53)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 286
        Me.PictureBox2.TabStop = False
        Me.PictureBox2.Visible = False
        '
        'LblPlayedEast
        '
        Me.LblPlayedEast.AutoSize = True
        Me.LblPlayedEast.BackColor = System.Drawing.Color.Fuchsia
        Me.LblPlayedEast.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblPlayedEast.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPlayedEast.ForeColor = System.Drawing.Color.Black
        Me.LblPlayedEast.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblPlayedEast.Location = New System.Drawing.Point(402, 104)
        Me.LblPlayedEast.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LblPlayedEast.Name = "LblPlayedEast"
        Me.LblPlayedEast.Size = New System.Drawing.Size(59, 18)
        Me.LblPlayedEast.TabIndex = 287
        Me.LblPlayedEast.Text = "Played"
        Me.LblPlayedEast.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LblPlayedWest
        '
        Me.LblPlayedWest.AutoSize = True
        Me.LblPlayedWest.BackColor = System.Drawing.Color.Wheat
        Me.LblPlayedWest.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblPlayedWest.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPlayedWest.ForeColor = System.Drawing.Color.Black
        Me.LblPlayedWest.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblPlayedWest.Location = New System.Drawing.Point(9, 104)
        Me.LblPlayedWest.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LblPlayedWest.Name = "LblPlayedWest"
        Me.LblPlayedWest.Size = New System.Drawing.Size(59, 18)
        Me.LblPlayedWest.TabIndex = 288
        Me.LblPlayedWest.Text = "Played"
        Me.LblPlayedWest.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LblPlayedSouth
        '
        Me.LblPlayedSouth.AutoSize = True
        Me.LblPlayedSouth.BackColor = System.Drawing.Color.DodgerBlue
        Me.LblPlayedSouth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblPlayedSouth.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPlayedSouth.ForeColor = System.Drawing.Color.Aqua
        Me.LblPlayedSouth.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblPlayedSouth.Location = New System.Drawing.Point(9, 441)
        Me.LblPlayedSouth.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LblPlayedSouth.Name = "LblPlayedSouth"
        Me.LblPlayedSouth.Size = New System.Drawing.Size(56, 18)
        Me.LblPlayedSouth.TabIndex = 289
        Me.LblPlayedSouth.Text = "Player"
        Me.LblPlayedSouth.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LblPlayedNorth
        '
        Me.LblPlayedNorth.AutoSize = True
        Me.LblPlayedNorth.BackColor = System.Drawing.Color.Thistle
        Me.LblPlayedNorth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblPlayedNorth.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPlayedNorth.ForeColor = System.Drawing.Color.Black
        Me.LblPlayedNorth.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblPlayedNorth.Location = New System.Drawing.Point(0, 42)
        Me.LblPlayedNorth.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LblPlayedNorth.Name = "LblPlayedNorth"
        Me.LblPlayedNorth.Size = New System.Drawing.Size(59, 18)
        Me.LblPlayedNorth.TabIndex = 290
        Me.LblPlayedNorth.Text = "Played"
        Me.LblPlayedNorth.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Table
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(634, 561)
        Me.Controls.Add(Me.LblPlayedNorth)
        Me.Controls.Add(Me.LblPlayedSouth)
        Me.Controls.Add(Me.LblPlayedWest)
        Me.Controls.Add(Me.LblPlayedEast)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.LblInfo)
        Me.Controls.Add(Me.GBSuits)
        Me.Controls.Add(Me.CmdPass)
        Me.Controls.Add(Me.CmdSend)
        Me.Controls.Add(Me.LblDeck)
        Me.Controls.Add(Me.LblSname)
        Me.Controls.Add(Me.LblEName)
        Me.Controls.Add(Me.lblWname)
        Me.Controls.Add(Me.LblNName)
        Me.Controls.Add(Me.ImgSuits)
        Me.Controls.Add(Me.LblSuit)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "Table"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Agony"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.ImgSuits, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GBSuits.ResumeLayout(False)
        Me.GBSuits.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents PlayToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewGameToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnterYourNameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnterWestNameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnterNorthNameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnterEastNameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GameStatisticsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NumberWonLostToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteStatisticsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AgonyHelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents TSPlayersPoints As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TSWestPoints As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TSNorthPoints As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TSEastPoints As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents LblSuit As System.Windows.Forms.Label
    Friend WithEvents ImgSuits As System.Windows.Forms.PictureBox
    Friend WithEvents LblNName As System.Windows.Forms.Label
    Friend WithEvents lblWname As System.Windows.Forms.Label
    Friend WithEvents LblEName As System.Windows.Forms.Label
    Friend WithEvents LblSname As System.Windows.Forms.Label
    Friend WithEvents LblDeck As System.Windows.Forms.Label
    Friend WithEvents CmdPass As System.Windows.Forms.Button
    Friend WithEvents CmdSend As System.Windows.Forms.Button
    Friend WithEvents GBSuits As System.Windows.Forms.GroupBox
    Friend WithEvents BtnOK As System.Windows.Forms.Button
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents LblInfo As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents LblPlayedEast As System.Windows.Forms.Label
    Friend WithEvents LblPlayedWest As System.Windows.Forms.Label
    Friend WithEvents LblPlayedSouth As System.Windows.Forms.Label
    Friend WithEvents LblPlayedNorth As System.Windows.Forms.Label

End Class
