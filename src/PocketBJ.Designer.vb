Partial Class PocketBJ
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents lblWelcome1 As System.Windows.Forms.Label
    Friend WithEvents M10Bt As System.Windows.Forms.Button
    Friend WithEvents mnuRules As System.Windows.Forms.MenuItem
    Friend WithEvents ClLbl As System.Windows.Forms.Label
    Friend WithEvents mnuFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNuova As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDouble As System.Windows.Forms.MenuItem
    Public WithEvents Rules1 As System.Windows.Forms.Label
    Friend WithEvents P10Bt As System.Windows.Forms.Button
    Friend WithEvents mnuOption As System.Windows.Forms.MenuItem
    Friend WithEvents mnuBanco As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSoloUna As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDueCarte As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSound As System.Windows.Forms.MenuItem
    Friend WithEvents mnuLabel As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAutore As System.Windows.Forms.MenuItem
    Friend WithEvents PostoCl2 As System.Windows.Forms.Label
    Friend WithEvents PostoCl1 As System.Windows.Forms.Label
    Friend WithEvents PostoCl3 As System.Windows.Forms.Label
    Friend WithEvents pnlBtn As System.Windows.Forms.Panel
    Friend WithEvents mnuAnyTwo As System.Windows.Forms.MenuItem
    Friend WithEvents CommentoStb As System.Windows.Forms.StatusBar
    Friend WithEvents PrincipaleMnu As System.Windows.Forms.MainMenu
    Public WithEvents PostoBanco As System.Windows.Forms.Label
    Friend WithEvents BancoLbl As System.Windows.Forms.Label
    Friend WithEvents SemiIml As System.Windows.Forms.ImageList
    Friend WithEvents mnuLinea1 As System.Windows.Forms.MenuItem
    Friend WithEvents pnlDealer As System.Windows.Forms.Panel
    Friend WithEvents pnlCl1 As System.Windows.Forms.Panel
    Friend WithEvents pnlCl2 As System.Windows.Forms.Panel
    Friend WithEvents mnu91011 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuLightGreen As System.Windows.Forms.MenuItem
    Friend WithEvents pnlCl3 As System.Windows.Forms.Panel
    Public WithEvents lblInsAvailable As System.Windows.Forms.Label
    Friend WithEvents mnuGray As System.Windows.Forms.MenuItem
    Friend WithEvents lblBetIns As System.Windows.Forms.Label
    Friend WithEvents lblBet1 As System.Windows.Forms.Label
    Friend WithEvents lblBet2 As System.Windows.Forms.Label
    Friend WithEvents lblBet3 As System.Windows.Forms.Label
    Friend WithEvents lblBet5 As System.Windows.Forms.Label
    Friend WithEvents Insurancecmd As System.Windows.Forms.Button
    Friend WithEvents Splitcmd As System.Windows.Forms.Button
    Friend WithEvents DoubleDowncmd As System.Windows.Forms.Button
    Friend WithEvents Cllbl2 As System.Windows.Forms.Label
    Friend WithEvents M1Bt As System.Windows.Forms.Button
    Friend WithEvents Standcmd As System.Windows.Forms.Button
    Friend WithEvents Hitcmd As System.Windows.Forms.Button
    Friend WithEvents mnuMagenta As System.Windows.Forms.MenuItem
    Friend WithEvents GrandeLbl As System.Windows.Forms.Label
    Friend WithEvents lblDeck As System.Windows.Forms.Label
    Friend WithEvents pgbDeck As System.Windows.Forms.ProgressBar
    Friend WithEvents Dealcmd As System.Windows.Forms.Button
    Friend WithEvents mnuBlue As System.Windows.Forms.MenuItem
    Friend WithEvents mnuGreen As System.Windows.Forms.MenuItem
    Friend WithEvents mnuBackground As System.Windows.Forms.MenuItem
    Friend WithEvents lblWelcome3 As System.Windows.Forms.Label
    Friend WithEvents lblWelcome2 As System.Windows.Forms.Label
    Friend WithEvents Cllbl3 As System.Windows.Forms.Label
    Friend WithEvents lblBet As System.Windows.Forms.Label
    Friend WithEvents pnlWelcome As System.Windows.Forms.Panel
    Friend WithEvents lblIns As System.Windows.Forms.Label
    Friend WithEvents pnlCash As System.Windows.Forms.Panel
    Friend WithEvents picCash As System.Windows.Forms.PictureBox
    Friend WithEvents lblWelcome4 As System.Windows.Forms.Label
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelpRules As System.Windows.Forms.MenuItem
    Friend WithEvents P1Bt As System.Windows.Forms.Button
    Friend WithEvents mnuFeedback As System.Windows.Forms.MenuItem

    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(PocketBJ))
        Me.PrincipaleMnu = New System.Windows.Forms.MainMenu
        Me.mnuFile = New System.Windows.Forms.MenuItem
        Me.mnuNuova = New System.Windows.Forms.MenuItem
        Me.mnuLinea1 = New System.Windows.Forms.MenuItem
        Me.mnuExit = New System.Windows.Forms.MenuItem
        Me.mnuOption = New System.Windows.Forms.MenuItem
        Me.mnuSound = New System.Windows.Forms.MenuItem
        Me.mnuLabel = New System.Windows.Forms.MenuItem
        Me.mnuBackground = New System.Windows.Forms.MenuItem
        Me.mnuGreen = New System.Windows.Forms.MenuItem
        Me.mnuLightGreen = New System.Windows.Forms.MenuItem
        Me.mnuBlue = New System.Windows.Forms.MenuItem
        Me.mnuMagenta = New System.Windows.Forms.MenuItem
        Me.mnuGray = New System.Windows.Forms.MenuItem
        Me.mnuRules = New System.Windows.Forms.MenuItem
        Me.mnuBanco = New System.Windows.Forms.MenuItem
        Me.mnuSoloUna = New System.Windows.Forms.MenuItem
        Me.mnuDueCarte = New System.Windows.Forms.MenuItem
        Me.mnuDouble = New System.Windows.Forms.MenuItem
        Me.mnuAnyTwo = New System.Windows.Forms.MenuItem
        Me.mnu91011 = New System.Windows.Forms.MenuItem
        Me.mnuHelp = New System.Windows.Forms.MenuItem
        Me.mnuHelpRules = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.mnuFeedback = New System.Windows.Forms.MenuItem
        Me.mnuAutore = New System.Windows.Forms.MenuItem
        Me.Rules1 = New System.Windows.Forms.Label
        Me.PostoBanco = New System.Windows.Forms.Label
        Me.M1Bt = New System.Windows.Forms.Button
        Me.P1Bt = New System.Windows.Forms.Button
        Me.M10Bt = New System.Windows.Forms.Button
        Me.P10Bt = New System.Windows.Forms.Button
        Me.ClLbl = New System.Windows.Forms.Label
        Me.BancoLbl = New System.Windows.Forms.Label
        Me.PostoCl2 = New System.Windows.Forms.Label
        Me.PostoCl1 = New System.Windows.Forms.Label
        Me.PostoCl3 = New System.Windows.Forms.Label
        Me.CommentoStb = New System.Windows.Forms.StatusBar
        Me.SemiIml = New System.Windows.Forms.ImageList
        Me.pnlDealer = New System.Windows.Forms.Panel
        Me.pnlCl1 = New System.Windows.Forms.Panel
        Me.pnlCl2 = New System.Windows.Forms.Panel
        Me.pnlCl3 = New System.Windows.Forms.Panel
        Me.lblBetIns = New System.Windows.Forms.Label
        Me.lblBet1 = New System.Windows.Forms.Label
        Me.lblBet2 = New System.Windows.Forms.Label
        Me.lblBet3 = New System.Windows.Forms.Label
        Me.lblBet5 = New System.Windows.Forms.Label
        Me.pgbDeck = New System.Windows.Forms.ProgressBar
        Me.pnlBtn = New System.Windows.Forms.Panel
        Me.pnlCash = New System.Windows.Forms.Panel
        Me.GrandeLbl = New System.Windows.Forms.Label
        Me.picCash = New System.Windows.Forms.PictureBox
        Me.lblBet = New System.Windows.Forms.Label
        Me.DoubleDowncmd = New System.Windows.Forms.Button
        Me.Standcmd = New System.Windows.Forms.Button
        Me.Hitcmd = New System.Windows.Forms.Button
        Me.Dealcmd = New System.Windows.Forms.Button
        Me.Insurancecmd = New System.Windows.Forms.Button
        Me.Splitcmd = New System.Windows.Forms.Button
        Me.lblDeck = New System.Windows.Forms.Label
        Me.lblIns = New System.Windows.Forms.Label
        Me.lblWelcome1 = New System.Windows.Forms.Label
        Me.pnlWelcome = New System.Windows.Forms.Panel
        Me.lblWelcome4 = New System.Windows.Forms.Label
        Me.lblWelcome3 = New System.Windows.Forms.Label
        Me.lblWelcome2 = New System.Windows.Forms.Label
        Me.lblInsAvailable = New System.Windows.Forms.Label
        Me.Cllbl2 = New System.Windows.Forms.Label
        Me.Cllbl3 = New System.Windows.Forms.Label
        '
        'PrincipaleMnu
        '
        Me.PrincipaleMnu.MenuItems.Add(Me.mnuFile)
        Me.PrincipaleMnu.MenuItems.Add(Me.mnuOption)
        Me.PrincipaleMnu.MenuItems.Add(Me.mnuRules)
        Me.PrincipaleMnu.MenuItems.Add(Me.mnuHelp)
        '
        'mnuFile
        '
        Me.mnuFile.MenuItems.Add(Me.mnuNuova)
        Me.mnuFile.MenuItems.Add(Me.mnuLinea1)
        Me.mnuFile.MenuItems.Add(Me.mnuExit)
        Me.mnuFile.Text = "&File"
        '
        'mnuNuova
        '
        Me.mnuNuova.Text = "&New"
        '
        'mnuLinea1
        '
        Me.mnuLinea1.Text = "-"
        '
        'mnuExit
        '
        Me.mnuExit.Text = "&Exit"
        '
        'mnuOption
        '
        Me.mnuOption.MenuItems.Add(Me.mnuSound)
        Me.mnuOption.MenuItems.Add(Me.mnuLabel)
        Me.mnuOption.MenuItems.Add(Me.mnuBackground)
        Me.mnuOption.Text = "&Options"
        '
        'mnuSound
        '
        Me.mnuSound.Text = "&Sounds"
        '
        'mnuLabel
        '
        Me.mnuLabel.Checked = True
        Me.mnuLabel.Text = "Labels"
        '
        'mnuBackground
        '
        Me.mnuBackground.MenuItems.Add(Me.mnuGreen)
        Me.mnuBackground.MenuItems.Add(Me.mnuLightGreen)
        Me.mnuBackground.MenuItems.Add(Me.mnuBlue)
        Me.mnuBackground.MenuItems.Add(Me.mnuMagenta)
        Me.mnuBackground.MenuItems.Add(Me.mnuGray)
        Me.mnuBackground.Text = "Background"
        '
        'mnuGreen
        '
        Me.mnuGreen.Checked = True
        Me.mnuGreen.Text = "Green"
        '
        'mnuLightGreen
        '
        Me.mnuLightGreen.Text = "Light Green"
        '
        'mnuBlue
        '
        Me.mnuBlue.Text = "Blue"
        '
        'mnuMagenta
        '
        Me.mnuMagenta.Text = "Magenta"
        '
        'mnuGray
        '
        Me.mnuGray.Text = "Gray"
        '
        'mnuRules
        '
        Me.mnuRules.MenuItems.Add(Me.mnuBanco)
        Me.mnuRules.MenuItems.Add(Me.mnuDouble)
        Me.mnuRules.Text = "Rules"
        '
        'mnuBanco
        '
        Me.mnuBanco.MenuItems.Add(Me.mnuSoloUna)
        Me.mnuBanco.MenuItems.Add(Me.mnuDueCarte)
        Me.mnuBanco.Text = "&Dealer"
        '
        'mnuSoloUna
        '
        Me.mnuSoloUna.Text = "One Card Only"
        '
        'mnuDueCarte
        '
        Me.mnuDueCarte.Checked = True
        Me.mnuDueCarte.Text = "Two Cards"
        '
        'mnuDouble
        '
        Me.mnuDouble.MenuItems.Add(Me.mnuAnyTwo)
        Me.mnuDouble.MenuItems.Add(Me.mnu91011)
        Me.mnuDouble.Text = "DoubleDown"
        '
        'mnuAnyTwo
        '
        Me.mnuAnyTwo.Text = "Any Two"
        '
        'mnu91011
        '
        Me.mnu91011.Checked = True
        Me.mnu91011.Text = "9,10,11"
        '
        'mnuHelp
        '
        Me.mnuHelp.MenuItems.Add(Me.mnuHelpRules)
        Me.mnuHelp.MenuItems.Add(Me.MenuItem1)
        Me.mnuHelp.MenuItems.Add(Me.mnuFeedback)
        Me.mnuHelp.MenuItems.Add(Me.mnuAutore)
        Me.mnuHelp.Text = "&Help"
        '
        'mnuHelpRules
        '
        Me.mnuHelpRules.Text = "Rules"
        '
        'MenuItem1
        '
        Me.MenuItem1.Text = "-"
        '
        'mnuFeedback
        '
        Me.mnuFeedback.Text = "Feedback"
        '
        'mnuAutore
        '
        Me.mnuAutore.Text = "&About"
        '
        'Rules1
        '
        Me.Rules1.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Rules1.ForeColor = System.Drawing.Color.OrangeRed
        Me.Rules1.Location = New System.Drawing.Point(8, 60)
        Me.Rules1.Size = New System.Drawing.Size(160, 14)
        Me.Rules1.Text = "BLACK JACK PAYS 3 TO 2"
        Me.Rules1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PostoBanco
        '
        Me.PostoBanco.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Underline)
        Me.PostoBanco.ForeColor = System.Drawing.Color.Yellow
        Me.PostoBanco.Location = New System.Drawing.Point(4, 7)
        Me.PostoBanco.Size = New System.Drawing.Size(44, 17)
        Me.PostoBanco.Text = "Dealer"
        '
        'M1Bt
        '
        Me.M1Bt.Font = New System.Drawing.Font("Verdana", 6.0!, System.Drawing.FontStyle.Regular)
        Me.M1Bt.Location = New System.Drawing.Point(36, 79)
        Me.M1Bt.Size = New System.Drawing.Size(28, 16)
        Me.M1Bt.Text = "-1"
        '
        'P1Bt
        '
        Me.P1Bt.Font = New System.Drawing.Font("Verdana", 6.0!, System.Drawing.FontStyle.Regular)
        Me.P1Bt.Location = New System.Drawing.Point(8, 79)
        Me.P1Bt.Size = New System.Drawing.Size(28, 16)
        Me.P1Bt.Text = "+1"
        '
        'M10Bt
        '
        Me.M10Bt.Font = New System.Drawing.Font("Verdana", 6.0!, System.Drawing.FontStyle.Regular)
        Me.M10Bt.Location = New System.Drawing.Point(36, 95)
        Me.M10Bt.Size = New System.Drawing.Size(28, 16)
        Me.M10Bt.Text = "-10"
        '
        'P10Bt
        '
        Me.P10Bt.Font = New System.Drawing.Font("Verdana", 6.0!, System.Drawing.FontStyle.Regular)
        Me.P10Bt.Location = New System.Drawing.Point(8, 95)
        Me.P10Bt.Size = New System.Drawing.Size(28, 16)
        Me.P10Bt.Text = "+10"
        '
        'ClLbl
        '
        Me.ClLbl.Font = New System.Drawing.Font("Verdana", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.ClLbl.ForeColor = System.Drawing.Color.Gold
        Me.ClLbl.Location = New System.Drawing.Point(58, 102)
        Me.ClLbl.Size = New System.Drawing.Size(55, 16)
        Me.ClLbl.Text = "10/12"
        '
        'BancoLbl
        '
        Me.BancoLbl.Font = New System.Drawing.Font("Verdana", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.BancoLbl.ForeColor = System.Drawing.Color.Gold
        Me.BancoLbl.Location = New System.Drawing.Point(47, 7)
        Me.BancoLbl.Size = New System.Drawing.Size(56, 16)
        Me.BancoLbl.Text = "10/12"
        '
        'PostoCl2
        '
        Me.PostoCl2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Underline)
        Me.PostoCl2.Location = New System.Drawing.Point(8, 87)
        Me.PostoCl2.Size = New System.Drawing.Size(48, 16)
        Me.PostoCl2.Text = "Hand 2"
        '
        'PostoCl1
        '
        Me.PostoCl1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Underline)
        Me.PostoCl1.ForeColor = System.Drawing.Color.Yellow
        Me.PostoCl1.Location = New System.Drawing.Point(64, 87)
        Me.PostoCl1.Size = New System.Drawing.Size(48, 16)
        Me.PostoCl1.Text = "Hand 1"
        '
        'PostoCl3
        '
        Me.PostoCl3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Underline)
        Me.PostoCl3.Location = New System.Drawing.Point(120, 87)
        Me.PostoCl3.Size = New System.Drawing.Size(48, 16)
        Me.PostoCl3.Text = "Hand 3"
        '
        'CommentoStb
        '
        Me.CommentoStb.Font = New System.Drawing.Font("Verdana", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.CommentoStb.Location = New System.Drawing.Point(0, 248)
        Me.CommentoStb.Size = New System.Drawing.Size(234, 16)
        '
        'SemiIml
        '
        Me.SemiIml.Images.Add(CType(resources.GetObject("resource"), System.Drawing.Image))
        Me.SemiIml.Images.Add(CType(resources.GetObject("resource1"), System.Drawing.Image))
        Me.SemiIml.Images.Add(CType(resources.GetObject("resource2"), System.Drawing.Image))
        Me.SemiIml.Images.Add(CType(resources.GetObject("resource3"), System.Drawing.Image))
        Me.SemiIml.ImageSize = New System.Drawing.Size(16, 16)
        '
        'pnlDealer
        '
        Me.pnlDealer.BackColor = System.Drawing.Color.Green
        Me.pnlDealer.Location = New System.Drawing.Point(7, 26)
        Me.pnlDealer.Size = New System.Drawing.Size(168, 16)
        Me.pnlDealer.Visible = False
        '
        'pnlCl1
        '
        Me.pnlCl1.BackColor = System.Drawing.Color.Green
        Me.pnlCl1.Location = New System.Drawing.Point(72, 123)
        Me.pnlCl1.Size = New System.Drawing.Size(32, 96)
        Me.pnlCl1.Visible = False
        '
        'pnlCl2
        '
        Me.pnlCl2.BackColor = System.Drawing.Color.Green
        Me.pnlCl2.Location = New System.Drawing.Point(16, 123)
        Me.pnlCl2.Size = New System.Drawing.Size(32, 96)
        Me.pnlCl2.Visible = False
        '
        'pnlCl3
        '
        Me.pnlCl3.BackColor = System.Drawing.Color.Green
        Me.pnlCl3.Location = New System.Drawing.Point(128, 123)
        Me.pnlCl3.Size = New System.Drawing.Size(32, 96)
        Me.pnlCl3.Visible = False
        '
        'lblBetIns
        '
        Me.lblBetIns.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblBetIns.ForeColor = System.Drawing.Color.Gold
        Me.lblBetIns.Location = New System.Drawing.Point(27, 60)
        Me.lblBetIns.Size = New System.Drawing.Size(25, 16)
        Me.lblBetIns.Text = "Ins"
        Me.lblBetIns.Visible = False
        '
        'lblBet1
        '
        Me.lblBet1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblBet1.ForeColor = System.Drawing.Color.Gold
        Me.lblBet1.Location = New System.Drawing.Point(64, 74)
        Me.lblBet1.Size = New System.Drawing.Size(48, 16)
        Me.lblBet1.Text = "Bet1"
        '
        'lblBet2
        '
        Me.lblBet2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblBet2.ForeColor = System.Drawing.Color.Gold
        Me.lblBet2.Location = New System.Drawing.Point(8, 74)
        Me.lblBet2.Size = New System.Drawing.Size(48, 14)
        Me.lblBet2.Text = "Bet2"
        '
        'lblBet3
        '
        Me.lblBet3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblBet3.ForeColor = System.Drawing.Color.Gold
        Me.lblBet3.Location = New System.Drawing.Point(120, 74)
        Me.lblBet3.Size = New System.Drawing.Size(48, 16)
        Me.lblBet3.Text = "Bet3"
        '
        'lblBet5
        '
        Me.lblBet5.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblBet5.ForeColor = System.Drawing.Color.Gold
        Me.lblBet5.Location = New System.Drawing.Point(39, 62)
        Me.lblBet5.Size = New System.Drawing.Size(24, 16)
        Me.lblBet5.Text = "Bet5"
        Me.lblBet5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'pgbDeck
        '
        Me.pgbDeck.Location = New System.Drawing.Point(45, 47)
        Me.pgbDeck.Maximum = 312
        Me.pgbDeck.Size = New System.Drawing.Size(115, 8)
        '
        'pnlBtn
        '
        Me.pnlBtn.BackColor = System.Drawing.Color.DarkGreen
        Me.pnlBtn.Controls.Add(Me.M10Bt)
        Me.pnlBtn.Controls.Add(Me.P10Bt)
        Me.pnlBtn.Controls.Add(Me.M1Bt)
        Me.pnlBtn.Controls.Add(Me.P1Bt)
        Me.pnlBtn.Controls.Add(Me.pnlCash)
        Me.pnlBtn.Controls.Add(Me.lblBet)
        Me.pnlBtn.Controls.Add(Me.DoubleDowncmd)
        Me.pnlBtn.Controls.Add(Me.Standcmd)
        Me.pnlBtn.Controls.Add(Me.Hitcmd)
        Me.pnlBtn.Controls.Add(Me.Dealcmd)
        Me.pnlBtn.Controls.Add(Me.Insurancecmd)
        Me.pnlBtn.Controls.Add(Me.Splitcmd)
        Me.pnlBtn.Controls.Add(Me.lblBet5)
        Me.pnlBtn.Location = New System.Drawing.Point(168, 0)
        Me.pnlBtn.Size = New System.Drawing.Size(104, 352)
        '
        'pnlCash
        '
        Me.pnlCash.BackColor = System.Drawing.Color.White
        Me.pnlCash.Controls.Add(Me.GrandeLbl)
        Me.pnlCash.Controls.Add(Me.picCash)
        Me.pnlCash.Location = New System.Drawing.Point(11, 8)
        Me.pnlCash.Size = New System.Drawing.Size(50, 50)
        '
        'GrandeLbl
        '
        Me.GrandeLbl.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GrandeLbl.ForeColor = System.Drawing.Color.Firebrick
        Me.GrandeLbl.Location = New System.Drawing.Point(10, 18)
        Me.GrandeLbl.Size = New System.Drawing.Size(30, 15)
        Me.GrandeLbl.Text = "1000"
        Me.GrandeLbl.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'picCash
        '
        Me.picCash.Image = CType(resources.GetObject("picCash.Image"), System.Drawing.Image)
        Me.picCash.Size = New System.Drawing.Size(50, 50)
        '
        'lblBet
        '
        Me.lblBet.ForeColor = System.Drawing.Color.Goldenrod
        Me.lblBet.Location = New System.Drawing.Point(8, 63)
        Me.lblBet.Size = New System.Drawing.Size(28, 16)
        Me.lblBet.Text = "Bet:"
        '
        'DoubleDowncmd
        '
        Me.DoubleDowncmd.Location = New System.Drawing.Point(8, 177)
        Me.DoubleDowncmd.Size = New System.Drawing.Size(56, 20)
        Me.DoubleDowncmd.Text = "Do&uble"
        '
        'Standcmd
        '
        Me.Standcmd.Location = New System.Drawing.Point(8, 155)
        Me.Standcmd.Size = New System.Drawing.Size(56, 20)
        Me.Standcmd.Text = "&Stand"
        '
        'Hitcmd
        '
        Me.Hitcmd.Location = New System.Drawing.Point(8, 135)
        Me.Hitcmd.Size = New System.Drawing.Size(56, 18)
        Me.Hitcmd.Text = "&Hit"
        '
        'Dealcmd
        '
        Me.Dealcmd.Location = New System.Drawing.Point(8, 115)
        Me.Dealcmd.Size = New System.Drawing.Size(56, 18)
        Me.Dealcmd.Text = "&Deal"
        '
        'Insurancecmd
        '
        Me.Insurancecmd.Location = New System.Drawing.Point(8, 221)
        Me.Insurancecmd.Size = New System.Drawing.Size(56, 20)
        Me.Insurancecmd.Text = "&Insur."
        '
        'Splitcmd
        '
        Me.Splitcmd.Location = New System.Drawing.Point(8, 199)
        Me.Splitcmd.Size = New System.Drawing.Size(56, 20)
        Me.Splitcmd.Text = "S&plit"
        '
        'lblDeck
        '
        Me.lblDeck.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular)
        Me.lblDeck.Location = New System.Drawing.Point(8, 44)
        Me.lblDeck.Size = New System.Drawing.Size(32, 11)
        Me.lblDeck.Text = "Deck"
        '
        'lblIns
        '
        Me.lblIns.ForeColor = System.Drawing.Color.Goldenrod
        Me.lblIns.Location = New System.Drawing.Point(2, 59)
        Me.lblIns.Size = New System.Drawing.Size(27, 16)
        Me.lblIns.Text = "Ins."
        Me.lblIns.Visible = False
        '
        'lblWelcome1
        '
        Me.lblWelcome1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblWelcome1.ForeColor = System.Drawing.Color.Yellow
        Me.lblWelcome1.Size = New System.Drawing.Size(152, 16)
        Me.lblWelcome1.Text = "Welcome to Pocket BJ!"
        '
        'pnlWelcome
        '
        Me.pnlWelcome.BackColor = System.Drawing.Color.Green
        Me.pnlWelcome.Controls.Add(Me.lblWelcome4)
        Me.pnlWelcome.Controls.Add(Me.lblWelcome3)
        Me.pnlWelcome.Controls.Add(Me.lblWelcome2)
        Me.pnlWelcome.Controls.Add(Me.lblWelcome1)
        Me.pnlWelcome.Location = New System.Drawing.Point(8, 107)
        Me.pnlWelcome.Size = New System.Drawing.Size(152, 125)
        '
        'lblWelcome4
        '
        Me.lblWelcome4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblWelcome4.ForeColor = System.Drawing.Color.Yellow
        Me.lblWelcome4.Location = New System.Drawing.Point(100, 110)
        Me.lblWelcome4.Size = New System.Drawing.Size(48, 16)
        Me.lblWelcome4.Text = "Enjoy!"
        '
        'lblWelcome3
        '
        Me.lblWelcome3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic)
        Me.lblWelcome3.ForeColor = System.Drawing.Color.Gold
        Me.lblWelcome3.Location = New System.Drawing.Point(0, 48)
        Me.lblWelcome3.Size = New System.Drawing.Size(152, 72)
        Me.lblWelcome3.Text = "Real BJ player? Rules vary depending on casino, let me know your casino rules. I wait for your feedback."
        '
        'lblWelcome2
        '
        Me.lblWelcome2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic)
        Me.lblWelcome2.ForeColor = System.Drawing.Color.Gold
        Me.lblWelcome2.Location = New System.Drawing.Point(0, 16)
        Me.lblWelcome2.Size = New System.Drawing.Size(152, 28)
        Me.lblWelcome2.Text = "First time you play BJ? Check rules in help section."
        '
        'lblInsAvailable
        '
        Me.lblInsAvailable.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblInsAvailable.ForeColor = System.Drawing.Color.Brown
        Me.lblInsAvailable.Location = New System.Drawing.Point(74, 27)
        Me.lblInsAvailable.Size = New System.Drawing.Size(96, 17)
        Me.lblInsAvailable.Text = "Ins. Available"
        Me.lblInsAvailable.Visible = False
        '
        'Cllbl2
        '
        Me.Cllbl2.Font = New System.Drawing.Font("Verdana", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.Cllbl2.ForeColor = System.Drawing.Color.Gold
        Me.Cllbl2.Location = New System.Drawing.Point(2, 102)
        Me.Cllbl2.Size = New System.Drawing.Size(55, 16)
        Me.Cllbl2.Text = "10/12"
        '
        'Cllbl3
        '
        Me.Cllbl3.Font = New System.Drawing.Font("Verdana", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.Cllbl3.ForeColor = System.Drawing.Color.Gold
        Me.Cllbl3.Location = New System.Drawing.Point(114, 102)
        Me.Cllbl3.Size = New System.Drawing.Size(55, 16)
        Me.Cllbl3.Text = "10/12"
        '
        'PocketBJ
        '
        Me.BackColor = System.Drawing.Color.Green
        Me.ClientSize = New System.Drawing.Size(234, 264)
        Me.Controls.Add(Me.CommentoStb)
        Me.Controls.Add(Me.pnlBtn)
        Me.Controls.Add(Me.Cllbl3)
        Me.Controls.Add(Me.Cllbl2)
        Me.Controls.Add(Me.lblInsAvailable)
        Me.Controls.Add(Me.lblDeck)
        Me.Controls.Add(Me.lblIns)
        Me.Controls.Add(Me.pgbDeck)
        Me.Controls.Add(Me.ClLbl)
        Me.Controls.Add(Me.lblBet3)
        Me.Controls.Add(Me.lblBet2)
        Me.Controls.Add(Me.lblBet1)
        Me.Controls.Add(Me.lblBetIns)
        Me.Controls.Add(Me.pnlCl1)
        Me.Controls.Add(Me.pnlCl3)
        Me.Controls.Add(Me.pnlCl2)
        Me.Controls.Add(Me.pnlDealer)
        Me.Controls.Add(Me.PostoCl3)
        Me.Controls.Add(Me.PostoCl1)
        Me.Controls.Add(Me.PostoCl2)
        Me.Controls.Add(Me.BancoLbl)
        Me.Controls.Add(Me.PostoBanco)
        Me.Controls.Add(Me.Rules1)
        Me.Controls.Add(Me.pnlWelcome)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Menu = Me.PrincipaleMnu
        Me.Text = "Pocket BJ"

    End Sub
#End Region

End Class
