Partial Class frmBattle2
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Friend WithEvents pLaunch As System.Windows.Forms.Panel
    Friend WithEvents cmdShips2 As System.Windows.Forms.Button
    Friend WithEvents cmdShips1 As System.Windows.Forms.Button
    Friend WithEvents lSelectShip As System.Windows.Forms.Label
    Friend WithEvents pbCombat As System.Windows.Forms.PictureBox
    Friend WithEvents pbLaunch As System.Windows.Forms.PictureBox
    Friend WithEvents lPersonnel As System.Windows.Forms.Label
    Friend WithEvents lTroops As System.Windows.Forms.Label
    Friend WithEvents hsbTroops As System.Windows.Forms.HScrollBar
    Friend WithEvents hsbMechs As System.Windows.Forms.HScrollBar
    Friend WithEvents lTroopsNum As System.Windows.Forms.Label
    Friend WithEvents lMechsNum As System.Windows.Forms.Label
    Friend WithEvents lAdvTactics As System.Windows.Forms.Label
    Friend WithEvents cbSabotage As System.Windows.Forms.CheckBox
    Friend WithEvents cbUltraWarp As System.Windows.Forms.CheckBox
    Friend WithEvents pbRocket3 As System.Windows.Forms.PictureBox
    Friend WithEvents cbCloak As System.Windows.Forms.CheckBox
    Friend WithEvents cmdLaunch As System.Windows.Forms.Button
    Friend WithEvents lIon3 As System.Windows.Forms.Label
    Friend WithEvents lIon2 As System.Windows.Forms.Label
    Friend WithEvents cmdLaunchCancel As System.Windows.Forms.Button
    Friend WithEvents lMechs As System.Windows.Forms.Label
    Friend WithEvents lUltraWarp As System.Windows.Forms.Label
    Friend WithEvents lCloak As System.Windows.Forms.Label
    Friend WithEvents pPlanetView As System.Windows.Forms.Panel
    Friend WithEvents lAdvMissile As System.Windows.Forms.Label
    Friend WithEvents pbAdvMissile As System.Windows.Forms.PictureBox
    Friend WithEvents lIon1 As System.Windows.Forms.Label
    Friend WithEvents lSatellite As System.Windows.Forms.Label
    Friend WithEvents pbSatellite As System.Windows.Forms.PictureBox
    Friend WithEvents lJammer As System.Windows.Forms.Label
    Friend WithEvents pbJammer As System.Windows.Forms.PictureBox
    Friend WithEvents lMech As System.Windows.Forms.Label
    Friend WithEvents pbMech As System.Windows.Forms.PictureBox
    Friend WithEvents lMissile As System.Windows.Forms.Label
    Friend WithEvents pbMissile As System.Windows.Forms.PictureBox
    Friend WithEvents lScanner As System.Windows.Forms.Label
    Friend WithEvents pbScanner As System.Windows.Forms.PictureBox
    Friend WithEvents lBarrack As System.Windows.Forms.Label
    Friend WithEvents pbBarrack As System.Windows.Forms.PictureBox
    Friend WithEvents pbTroop As System.Windows.Forms.PictureBox
    Friend WithEvents lTroop As System.Windows.Forms.Label
    Friend WithEvents pbPlanetView As System.Windows.Forms.PictureBox
    Friend WithEvents lSabotageMission As System.Windows.Forms.Label
    Friend WithEvents cbWormHole As System.Windows.Forms.CheckBox
    Friend WithEvents lRocket3 As System.Windows.Forms.Label
    Friend WithEvents lRocket2 As System.Windows.Forms.Label
    Friend WithEvents lRocket1 As System.Windows.Forms.Label
    Friend WithEvents pbRocketETA As System.Windows.Forms.PictureBox
    Friend WithEvents lTargetRocket As System.Windows.Forms.Label
    Friend WithEvents pRocketETA As System.Windows.Forms.Panel
    Friend WithEvents pbIonETA As System.Windows.Forms.PictureBox
    Friend WithEvents lTargetIon As System.Windows.Forms.Label
    Friend WithEvents pIonETA As System.Windows.Forms.Panel
    Friend WithEvents lWormHole As System.Windows.Forms.Label
    Friend WithEvents pbRocket2 As System.Windows.Forms.PictureBox
    Friend WithEvents lRHomon3 As System.Windows.Forms.Label
    Friend WithEvents lRHomon2 As System.Windows.Forms.Label
    Friend WithEvents lRHomon1 As System.Windows.Forms.Label
    Friend WithEvents lIHomon3 As System.Windows.Forms.Label
    Friend WithEvents lIHomon2 As System.Windows.Forms.Label
    Friend WithEvents lIHomon1 As System.Windows.Forms.Label
    Friend WithEvents cmdIonOK As System.Windows.Forms.Button
    Friend WithEvents cmdRocketOK As System.Windows.Forms.Button
    Friend WithEvents pbRocket1 As System.Windows.Forms.PictureBox
    Friend WithEvents lIonStatus As System.Windows.Forms.Label
    Friend WithEvents lRocketStatus As System.Windows.Forms.Label
    Friend WithEvents cmdPlanetView As System.Windows.Forms.Button
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox11 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox12 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox13 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox14 As System.Windows.Forms.PictureBox
    Friend WithEvents pbLand1 As System.Windows.Forms.PictureBox
    Friend WithEvents pbLand2 As System.Windows.Forms.PictureBox
    Friend WithEvents pbLand3 As System.Windows.Forms.PictureBox
    Friend WithEvents pbLand4 As System.Windows.Forms.PictureBox
    Friend WithEvents pbLand5 As System.Windows.Forms.PictureBox
    Friend WithEvents pbIon3 As System.Windows.Forms.PictureBox
    Friend WithEvents pbIon2 As System.Windows.Forms.PictureBox
    Friend WithEvents pbIon1 As System.Windows.Forms.PictureBox
    Friend WithEvents path0 As System.Windows.Forms.PictureBox
    Friend WithEvents path6 As System.Windows.Forms.PictureBox
    Friend WithEvents path7 As System.Windows.Forms.PictureBox

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmBattle2))
        Me.pLaunch = New System.Windows.Forms.Panel
        Me.lWormHole = New System.Windows.Forms.Label
        Me.cbWormHole = New System.Windows.Forms.CheckBox
        Me.lSabotageMission = New System.Windows.Forms.Label
        Me.lCloak = New System.Windows.Forms.Label
        Me.lUltraWarp = New System.Windows.Forms.Label
        Me.cmdLaunchCancel = New System.Windows.Forms.Button
        Me.cmdLaunch = New System.Windows.Forms.Button
        Me.cbCloak = New System.Windows.Forms.CheckBox
        Me.cbUltraWarp = New System.Windows.Forms.CheckBox
        Me.cbSabotage = New System.Windows.Forms.CheckBox
        Me.lAdvTactics = New System.Windows.Forms.Label
        Me.lMechsNum = New System.Windows.Forms.Label
        Me.lTroopsNum = New System.Windows.Forms.Label
        Me.hsbMechs = New System.Windows.Forms.HScrollBar
        Me.hsbTroops = New System.Windows.Forms.HScrollBar
        Me.lMechs = New System.Windows.Forms.Label
        Me.lTroops = New System.Windows.Forms.Label
        Me.lPersonnel = New System.Windows.Forms.Label
        Me.cmdShips2 = New System.Windows.Forms.Button
        Me.cmdShips1 = New System.Windows.Forms.Button
        Me.lSelectShip = New System.Windows.Forms.Label
        Me.pbCombat = New System.Windows.Forms.PictureBox
        Me.pbLaunch = New System.Windows.Forms.PictureBox
        Me.pPlanetView = New System.Windows.Forms.Panel
        Me.cmdPlanetView = New System.Windows.Forms.Button
        Me.lAdvMissile = New System.Windows.Forms.Label
        Me.pbAdvMissile = New System.Windows.Forms.PictureBox
        Me.lSatellite = New System.Windows.Forms.Label
        Me.pbSatellite = New System.Windows.Forms.PictureBox
        Me.lJammer = New System.Windows.Forms.Label
        Me.pbJammer = New System.Windows.Forms.PictureBox
        Me.lMech = New System.Windows.Forms.Label
        Me.pbMech = New System.Windows.Forms.PictureBox
        Me.lMissile = New System.Windows.Forms.Label
        Me.pbMissile = New System.Windows.Forms.PictureBox
        Me.lScanner = New System.Windows.Forms.Label
        Me.pbScanner = New System.Windows.Forms.PictureBox
        Me.lBarrack = New System.Windows.Forms.Label
        Me.pbBarrack = New System.Windows.Forms.PictureBox
        Me.pbTroop = New System.Windows.Forms.PictureBox
        Me.lTroop = New System.Windows.Forms.Label
        Me.pbPlanetView = New System.Windows.Forms.PictureBox
        Me.pIonETA = New System.Windows.Forms.Panel
        Me.lIHomon3 = New System.Windows.Forms.Label
        Me.lIHomon2 = New System.Windows.Forms.Label
        Me.lIHomon1 = New System.Windows.Forms.Label
        Me.cmdIonOK = New System.Windows.Forms.Button
        Me.lIonStatus = New System.Windows.Forms.Label
        Me.lIon3 = New System.Windows.Forms.Label
        Me.lIon2 = New System.Windows.Forms.Label
        Me.lIon1 = New System.Windows.Forms.Label
        Me.lTargetIon = New System.Windows.Forms.Label
        Me.pbIon3 = New System.Windows.Forms.PictureBox
        Me.pbIon2 = New System.Windows.Forms.PictureBox
        Me.pbIon1 = New System.Windows.Forms.PictureBox
        Me.pbIonETA = New System.Windows.Forms.PictureBox
        Me.pRocketETA = New System.Windows.Forms.Panel
        Me.lRHomon3 = New System.Windows.Forms.Label
        Me.lRHomon2 = New System.Windows.Forms.Label
        Me.lRHomon1 = New System.Windows.Forms.Label
        Me.cmdRocketOK = New System.Windows.Forms.Button
        Me.lRocketStatus = New System.Windows.Forms.Label
        Me.lRocket3 = New System.Windows.Forms.Label
        Me.lRocket2 = New System.Windows.Forms.Label
        Me.lRocket1 = New System.Windows.Forms.Label
        Me.lTargetRocket = New System.Windows.Forms.Label
        Me.pbRocket3 = New System.Windows.Forms.PictureBox
        Me.pbRocket2 = New System.Windows.Forms.PictureBox
        Me.pbRocket1 = New System.Windows.Forms.PictureBox
        Me.pbRocketETA = New System.Windows.Forms.PictureBox
        Me.PictureBox7 = New System.Windows.Forms.PictureBox
        Me.PictureBox8 = New System.Windows.Forms.PictureBox
        Me.PictureBox9 = New System.Windows.Forms.PictureBox
        Me.PictureBox10 = New System.Windows.Forms.PictureBox
        Me.PictureBox11 = New System.Windows.Forms.PictureBox
        Me.PictureBox12 = New System.Windows.Forms.PictureBox
        Me.PictureBox13 = New System.Windows.Forms.PictureBox
        Me.PictureBox14 = New System.Windows.Forms.PictureBox
        Me.pbLand1 = New System.Windows.Forms.PictureBox
        Me.pbLand2 = New System.Windows.Forms.PictureBox
        Me.pbLand3 = New System.Windows.Forms.PictureBox
        Me.pbLand4 = New System.Windows.Forms.PictureBox
        Me.pbLand5 = New System.Windows.Forms.PictureBox
        Me.path0 = New System.Windows.Forms.PictureBox
        Me.path6 = New System.Windows.Forms.PictureBox
        Me.path7 = New System.Windows.Forms.PictureBox
        Me.pLaunch.BackColor = System.Drawing.Color.Black
        Me.pLaunch.Controls.Add(Me.lWormHole)
        Me.pLaunch.Controls.Add(Me.cbWormHole)
        Me.pLaunch.Controls.Add(Me.lSabotageMission)
        Me.pLaunch.Controls.Add(Me.lCloak)
        Me.pLaunch.Controls.Add(Me.lUltraWarp)
        Me.pLaunch.Controls.Add(Me.cmdLaunchCancel)
        Me.pLaunch.Controls.Add(Me.cmdLaunch)
        Me.pLaunch.Controls.Add(Me.cbCloak)
        Me.pLaunch.Controls.Add(Me.cbUltraWarp)
        Me.pLaunch.Controls.Add(Me.cbSabotage)
        Me.pLaunch.Controls.Add(Me.lAdvTactics)
        Me.pLaunch.Controls.Add(Me.lMechsNum)
        Me.pLaunch.Controls.Add(Me.lTroopsNum)
        Me.pLaunch.Controls.Add(Me.hsbMechs)
        Me.pLaunch.Controls.Add(Me.hsbTroops)
        Me.pLaunch.Controls.Add(Me.lMechs)
        Me.pLaunch.Controls.Add(Me.lTroops)
        Me.pLaunch.Controls.Add(Me.lPersonnel)
        Me.pLaunch.Controls.Add(Me.cmdShips2)
        Me.pLaunch.Controls.Add(Me.cmdShips1)
        Me.pLaunch.Controls.Add(Me.lSelectShip)
        Me.pLaunch.Controls.Add(Me.pbCombat)
        Me.pLaunch.Controls.Add(Me.pbLaunch)
        Me.pLaunch.Size = New System.Drawing.Size(240, 296)
        Me.lWormHole.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lWormHole.ForeColor = System.Drawing.Color.Yellow
        Me.lWormHole.Location = New System.Drawing.Point(39, 267)
        Me.lWormHole.Size = New System.Drawing.Size(128, 20)
        Me.lWormHole.Text = "WormHole Generator"
        Me.cbWormHole.Enabled = False
        Me.cbWormHole.Location = New System.Drawing.Point(16, 266)
        Me.cbWormHole.Size = New System.Drawing.Size(16, 16)
        Me.lSabotageMission.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lSabotageMission.ForeColor = System.Drawing.Color.Yellow
        Me.lSabotageMission.Location = New System.Drawing.Point(40, 218)
        Me.lSabotageMission.Size = New System.Drawing.Size(112, 16)
        Me.lSabotageMission.Text = "Sabotage Mission"
        Me.lCloak.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lCloak.ForeColor = System.Drawing.Color.Yellow
        Me.lCloak.Location = New System.Drawing.Point(40, 250)
        Me.lCloak.Size = New System.Drawing.Size(100, 16)
        Me.lCloak.Text = "Cloaking Device"
        Me.lUltraWarp.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lUltraWarp.ForeColor = System.Drawing.Color.Yellow
        Me.lUltraWarp.Location = New System.Drawing.Point(40, 234)
        Me.lUltraWarp.Size = New System.Drawing.Size(112, 16)
        Me.lUltraWarp.Text = "Ultra Warp Engine"
        Me.cmdLaunchCancel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.cmdLaunchCancel.Location = New System.Drawing.Point(168, 253)
        Me.cmdLaunchCancel.Size = New System.Drawing.Size(56, 20)
        Me.cmdLaunchCancel.Text = "Cancel"
        Me.cmdLaunch.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.cmdLaunch.Location = New System.Drawing.Point(168, 226)
        Me.cmdLaunch.Size = New System.Drawing.Size(56, 20)
        Me.cmdLaunch.Text = "Launch"
        Me.cbCloak.Enabled = False
        Me.cbCloak.Location = New System.Drawing.Point(16, 250)
        Me.cbCloak.Size = New System.Drawing.Size(16, 16)
        Me.cbUltraWarp.Enabled = False
        Me.cbUltraWarp.Location = New System.Drawing.Point(16, 234)
        Me.cbUltraWarp.Size = New System.Drawing.Size(16, 16)
        Me.cbSabotage.Enabled = False
        Me.cbSabotage.Location = New System.Drawing.Point(16, 218)
        Me.cbSabotage.Size = New System.Drawing.Size(16, 16)
        Me.lAdvTactics.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.lAdvTactics.ForeColor = System.Drawing.Color.GreenYellow
        Me.lAdvTactics.Location = New System.Drawing.Point(16, 194)
        Me.lAdvTactics.Size = New System.Drawing.Size(88, 16)
        Me.lAdvTactics.Text = "Advanced Tactics"
        Me.lMechsNum.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lMechsNum.ForeColor = System.Drawing.Color.Yellow
        Me.lMechsNum.Location = New System.Drawing.Point(192, 170)
        Me.lMechsNum.Size = New System.Drawing.Size(24, 16)
        Me.lMechsNum.Text = "0"
        Me.lTroopsNum.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lTroopsNum.ForeColor = System.Drawing.Color.Yellow
        Me.lTroopsNum.Location = New System.Drawing.Point(192, 154)
        Me.lTroopsNum.Size = New System.Drawing.Size(24, 16)
        Me.lTroopsNum.Text = "0"
        Me.hsbMechs.Enabled = False
        Me.hsbMechs.LargeChange = 2
        Me.hsbMechs.Location = New System.Drawing.Point(80, 170)
        Me.hsbMechs.Maximum = 1000
        Me.hsbTroops.Enabled = False
        Me.hsbTroops.LargeChange = 2
        Me.hsbTroops.Location = New System.Drawing.Point(80, 154)
        Me.hsbTroops.Maximum = 1000
        Me.lMechs.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lMechs.ForeColor = System.Drawing.Color.Yellow
        Me.lMechs.Location = New System.Drawing.Point(16, 170)
        Me.lMechs.Size = New System.Drawing.Size(56, 16)
        Me.lMechs.Text = "Mechs"
        Me.lTroops.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lTroops.ForeColor = System.Drawing.Color.Yellow
        Me.lTroops.Location = New System.Drawing.Point(16, 154)
        Me.lTroops.Size = New System.Drawing.Size(64, 16)
        Me.lTroops.Text = "Troops"
        Me.lPersonnel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.lPersonnel.ForeColor = System.Drawing.Color.GreenYellow
        Me.lPersonnel.Location = New System.Drawing.Point(16, 138)
        Me.lPersonnel.Size = New System.Drawing.Size(64, 16)
        Me.lPersonnel.Text = "Personnel"
        Me.cmdShips2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.cmdShips2.Location = New System.Drawing.Point(176, 111)
        Me.cmdShips2.Size = New System.Drawing.Size(48, 19)
        Me.cmdShips2.Text = "Ship2"
        Me.cmdShips1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.cmdShips1.Location = New System.Drawing.Point(176, 92)
        Me.cmdShips1.Size = New System.Drawing.Size(48, 19)
        Me.cmdShips1.Text = "Ship1"
        Me.lSelectShip.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.lSelectShip.ForeColor = System.Drawing.Color.GreenYellow
        Me.lSelectShip.Location = New System.Drawing.Point(172, 75)
        Me.lSelectShip.Size = New System.Drawing.Size(60, 15)
        Me.lSelectShip.Text = "Select Ship"
        Me.pbCombat.Image = CType(resources.GetObject("pbCombat.Image"), System.Drawing.Image)
        Me.pbCombat.Location = New System.Drawing.Point(173, 18)
        Me.pbCombat.Size = New System.Drawing.Size(55, 52)
        Me.pbLaunch.Image = CType(resources.GetObject("pbLaunch.Image"), System.Drawing.Image)
        Me.pbLaunch.Location = New System.Drawing.Point(10, 10)
        Me.pbLaunch.Size = New System.Drawing.Size(150, 122)
        Me.pPlanetView.BackColor = System.Drawing.Color.Black
        Me.pPlanetView.Controls.Add(Me.cmdPlanetView)
        Me.pPlanetView.Controls.Add(Me.lAdvMissile)
        Me.pPlanetView.Controls.Add(Me.pbAdvMissile)
        Me.pPlanetView.Controls.Add(Me.lSatellite)
        Me.pPlanetView.Controls.Add(Me.pbSatellite)
        Me.pPlanetView.Controls.Add(Me.lJammer)
        Me.pPlanetView.Controls.Add(Me.pbJammer)
        Me.pPlanetView.Controls.Add(Me.lMech)
        Me.pPlanetView.Controls.Add(Me.pbMech)
        Me.pPlanetView.Controls.Add(Me.lMissile)
        Me.pPlanetView.Controls.Add(Me.pbMissile)
        Me.pPlanetView.Controls.Add(Me.lScanner)
        Me.pPlanetView.Controls.Add(Me.pbScanner)
        Me.pPlanetView.Controls.Add(Me.lBarrack)
        Me.pPlanetView.Controls.Add(Me.pbBarrack)
        Me.pPlanetView.Controls.Add(Me.pbTroop)
        Me.pPlanetView.Controls.Add(Me.lTroop)
        Me.pPlanetView.Controls.Add(Me.pbPlanetView)
        Me.pPlanetView.Location = New System.Drawing.Point(0, 320)
        Me.pPlanetView.Size = New System.Drawing.Size(240, 296)
        Me.cmdPlanetView.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.cmdPlanetView.Location = New System.Drawing.Point(96, 264)
        Me.cmdPlanetView.Size = New System.Drawing.Size(48, 20)
        Me.cmdPlanetView.Text = "OK"
        Me.lAdvMissile.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.lAdvMissile.ForeColor = System.Drawing.Color.GreenYellow
        Me.lAdvMissile.Location = New System.Drawing.Point(168, 232)
        Me.lAdvMissile.Size = New System.Drawing.Size(64, 20)
        Me.lAdvMissile.Text = "A.Missile"
        Me.pbAdvMissile.Image = CType(resources.GetObject("pbAdvMissile.Image"), System.Drawing.Image)
        Me.pbAdvMissile.Location = New System.Drawing.Point(128, 232)
        Me.pbAdvMissile.Size = New System.Drawing.Size(40, 24)
        Me.lSatellite.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.lSatellite.ForeColor = System.Drawing.Color.GreenYellow
        Me.lSatellite.Location = New System.Drawing.Point(168, 201)
        Me.lSatellite.Size = New System.Drawing.Size(64, 20)
        Me.lSatellite.Text = "Satellite "
        Me.pbSatellite.Image = CType(resources.GetObject("pbSatellite.Image"), System.Drawing.Image)
        Me.pbSatellite.Location = New System.Drawing.Point(128, 201)
        Me.pbSatellite.Size = New System.Drawing.Size(40, 24)
        Me.lJammer.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.lJammer.ForeColor = System.Drawing.Color.GreenYellow
        Me.lJammer.Location = New System.Drawing.Point(168, 177)
        Me.lJammer.Size = New System.Drawing.Size(64, 20)
        Me.lJammer.Text = "Jammer "
        Me.pbJammer.Image = CType(resources.GetObject("pbJammer.Image"), System.Drawing.Image)
        Me.pbJammer.Location = New System.Drawing.Point(128, 177)
        Me.pbJammer.Size = New System.Drawing.Size(40, 24)
        Me.lMech.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.lMech.ForeColor = System.Drawing.Color.GreenYellow
        Me.lMech.Location = New System.Drawing.Point(168, 153)
        Me.lMech.Size = New System.Drawing.Size(64, 20)
        Me.lMech.Text = "Mechs"
        Me.pbMech.Image = CType(resources.GetObject("pbMech.Image"), System.Drawing.Image)
        Me.pbMech.Location = New System.Drawing.Point(128, 153)
        Me.pbMech.Size = New System.Drawing.Size(40, 24)
        Me.lMissile.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.lMissile.ForeColor = System.Drawing.Color.GreenYellow
        Me.lMissile.Location = New System.Drawing.Point(56, 232)
        Me.lMissile.Size = New System.Drawing.Size(72, 20)
        Me.lMissile.Text = "Missile    "
        Me.pbMissile.Image = CType(resources.GetObject("pbMissile.Image"), System.Drawing.Image)
        Me.pbMissile.Location = New System.Drawing.Point(16, 232)
        Me.pbMissile.Size = New System.Drawing.Size(40, 24)
        Me.lScanner.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.lScanner.ForeColor = System.Drawing.Color.GreenYellow
        Me.lScanner.Location = New System.Drawing.Point(56, 201)
        Me.lScanner.Size = New System.Drawing.Size(72, 20)
        Me.lScanner.Text = "Scanner "
        Me.pbScanner.Image = CType(resources.GetObject("pbScanner.Image"), System.Drawing.Image)
        Me.pbScanner.Location = New System.Drawing.Point(16, 201)
        Me.pbScanner.Size = New System.Drawing.Size(40, 24)
        Me.lBarrack.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.lBarrack.ForeColor = System.Drawing.Color.GreenYellow
        Me.lBarrack.Location = New System.Drawing.Point(56, 177)
        Me.lBarrack.Size = New System.Drawing.Size(72, 20)
        Me.lBarrack.Text = "Barracks"
        Me.pbBarrack.Image = CType(resources.GetObject("pbBarrack.Image"), System.Drawing.Image)
        Me.pbBarrack.Location = New System.Drawing.Point(16, 177)
        Me.pbBarrack.Size = New System.Drawing.Size(40, 24)
        Me.pbTroop.Image = CType(resources.GetObject("pbTroop.Image"), System.Drawing.Image)
        Me.pbTroop.Location = New System.Drawing.Point(16, 153)
        Me.pbTroop.Size = New System.Drawing.Size(40, 24)
        Me.lTroop.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.lTroop.ForeColor = System.Drawing.Color.GreenYellow
        Me.lTroop.Location = New System.Drawing.Point(56, 153)
        Me.lTroop.Size = New System.Drawing.Size(72, 20)
        Me.lTroop.Text = "Troops   "
        Me.pbPlanetView.Image = CType(resources.GetObject("pbPlanetView.Image"), System.Drawing.Image)
        Me.pbPlanetView.Location = New System.Drawing.Point(11, 12)
        Me.pbPlanetView.Size = New System.Drawing.Size(218, 136)
        Me.pIonETA.BackColor = System.Drawing.Color.Black
        Me.pIonETA.Controls.Add(Me.lIHomon3)
        Me.pIonETA.Controls.Add(Me.lIHomon2)
        Me.pIonETA.Controls.Add(Me.lIHomon1)
        Me.pIonETA.Controls.Add(Me.cmdIonOK)
        Me.pIonETA.Controls.Add(Me.lIonStatus)
        Me.pIonETA.Controls.Add(Me.lIon3)
        Me.pIonETA.Controls.Add(Me.lIon2)
        Me.pIonETA.Controls.Add(Me.lIon1)
        Me.pIonETA.Controls.Add(Me.lTargetIon)
        Me.pIonETA.Controls.Add(Me.pbIon3)
        Me.pIonETA.Controls.Add(Me.pbIon2)
        Me.pIonETA.Controls.Add(Me.pbIon1)
        Me.pIonETA.Controls.Add(Me.pbIonETA)
        Me.pIonETA.Location = New System.Drawing.Point(264, 152)
        Me.pIonETA.Size = New System.Drawing.Size(304, 104)
        Me.lIHomon3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.lIHomon3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lIHomon3.Location = New System.Drawing.Point(0, 64)
        Me.lIHomon3.Size = New System.Drawing.Size(66, 16)
        Me.lIHomon3.Text = "Homonculon X"
        Me.lIHomon2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.lIHomon2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lIHomon2.Location = New System.Drawing.Point(0, 48)
        Me.lIHomon2.Size = New System.Drawing.Size(66, 16)
        Me.lIHomon2.Text = "Homonculon X"
        Me.lIHomon1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.lIHomon1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lIHomon1.Location = New System.Drawing.Point(0, 32)
        Me.lIHomon1.Size = New System.Drawing.Size(66, 20)
        Me.lIHomon1.Text = "Homonculon X [D5]"
        Me.cmdIonOK.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.cmdIonOK.Location = New System.Drawing.Point(201, 74)
        Me.cmdIonOK.Size = New System.Drawing.Size(32, 20)
        Me.cmdIonOK.Text = "OK"
        Me.lIonStatus.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.lIonStatus.ForeColor = System.Drawing.Color.Yellow
        Me.lIonStatus.Location = New System.Drawing.Point(10, 46)
        Me.lIonStatus.Size = New System.Drawing.Size(182, 16)
        Me.lIonStatus.Text = "No ions are launched or within range"
        Me.lIonStatus.Visible = False
        Me.lIon3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lIon3.ForeColor = System.Drawing.Color.Yellow
        Me.lIon3.Location = New System.Drawing.Point(72, 12)
        Me.lIon3.Size = New System.Drawing.Size(16, 16)
        Me.lIon3.Text = "3"
        Me.lIon2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lIon2.ForeColor = System.Drawing.Color.Yellow
        Me.lIon2.Location = New System.Drawing.Point(104, 12)
        Me.lIon2.Size = New System.Drawing.Size(16, 16)
        Me.lIon2.Text = "2"
        Me.lIon1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lIon1.ForeColor = System.Drawing.Color.Yellow
        Me.lIon1.Location = New System.Drawing.Point(136, 12)
        Me.lIon1.Size = New System.Drawing.Size(16, 16)
        Me.lIon1.Text = "1"
        Me.lTargetIon.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lTargetIon.ForeColor = System.Drawing.Color.Yellow
        Me.lTargetIon.Location = New System.Drawing.Point(16, 12)
        Me.lTargetIon.Size = New System.Drawing.Size(48, 14)
        Me.lTargetIon.Text = "Target"
        Me.pbIon3.Image = CType(resources.GetObject("pbIon3.Image"), System.Drawing.Image)
        Me.pbIon3.Location = New System.Drawing.Point(256, 64)
        Me.pbIon3.Size = New System.Drawing.Size(40, 16)
        Me.pbIon3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pbIon2.Image = CType(resources.GetObject("pbIon2.Image"), System.Drawing.Image)
        Me.pbIon2.Location = New System.Drawing.Point(256, 40)
        Me.pbIon2.Size = New System.Drawing.Size(40, 16)
        Me.pbIon2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pbIon1.Image = CType(resources.GetObject("pbIon1.Image"), System.Drawing.Image)
        Me.pbIon1.Location = New System.Drawing.Point(256, 16)
        Me.pbIon1.Size = New System.Drawing.Size(40, 16)
        Me.pbIon1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pbIonETA.Image = CType(resources.GetObject("pbIonETA.Image"), System.Drawing.Image)
        Me.pbIonETA.Location = New System.Drawing.Point(160, 10)
        Me.pbIonETA.Size = New System.Drawing.Size(72, 84)
        Me.pbIonETA.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pRocketETA.BackColor = System.Drawing.Color.Black
        Me.pRocketETA.Controls.Add(Me.lRHomon3)
        Me.pRocketETA.Controls.Add(Me.lRHomon2)
        Me.pRocketETA.Controls.Add(Me.lRHomon1)
        Me.pRocketETA.Controls.Add(Me.cmdRocketOK)
        Me.pRocketETA.Controls.Add(Me.lRocketStatus)
        Me.pRocketETA.Controls.Add(Me.lRocket3)
        Me.pRocketETA.Controls.Add(Me.lRocket2)
        Me.pRocketETA.Controls.Add(Me.lRocket1)
        Me.pRocketETA.Controls.Add(Me.lTargetRocket)
        Me.pRocketETA.Controls.Add(Me.pbRocket3)
        Me.pRocketETA.Controls.Add(Me.pbRocket2)
        Me.pRocketETA.Controls.Add(Me.pbRocket1)
        Me.pRocketETA.Controls.Add(Me.pbRocketETA)
        Me.pRocketETA.Location = New System.Drawing.Point(264, 24)
        Me.pRocketETA.Size = New System.Drawing.Size(304, 104)
        Me.lRHomon3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.lRHomon3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lRHomon3.Location = New System.Drawing.Point(0, 64)
        Me.lRHomon3.Size = New System.Drawing.Size(66, 16)
        Me.lRHomon3.Text = "Homonculon X"
        Me.lRHomon2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.lRHomon2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lRHomon2.Location = New System.Drawing.Point(0, 48)
        Me.lRHomon2.Size = New System.Drawing.Size(66, 20)
        Me.lRHomon2.Text = "Homonculon X"
        Me.lRHomon1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.lRHomon1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lRHomon1.Location = New System.Drawing.Point(0, 32)
        Me.lRHomon1.Size = New System.Drawing.Size(66, 16)
        Me.lRHomon1.Text = "Homonculon X [D5]"
        Me.cmdRocketOK.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.cmdRocketOK.Location = New System.Drawing.Point(201, 74)
        Me.cmdRocketOK.Size = New System.Drawing.Size(32, 20)
        Me.cmdRocketOK.Text = "OK"
        Me.lRocketStatus.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.lRocketStatus.ForeColor = System.Drawing.Color.Yellow
        Me.lRocketStatus.Location = New System.Drawing.Point(10, 46)
        Me.lRocketStatus.Size = New System.Drawing.Size(198, 16)
        Me.lRocketStatus.Text = "No rockets are launched or within range"
        Me.lRocketStatus.Visible = False
        Me.lRocket3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lRocket3.ForeColor = System.Drawing.Color.Yellow
        Me.lRocket3.Location = New System.Drawing.Point(72, 12)
        Me.lRocket3.Size = New System.Drawing.Size(16, 16)
        Me.lRocket3.Text = "3"
        Me.lRocket2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lRocket2.ForeColor = System.Drawing.Color.Yellow
        Me.lRocket2.Location = New System.Drawing.Point(104, 12)
        Me.lRocket2.Size = New System.Drawing.Size(16, 16)
        Me.lRocket2.Text = "2"
        Me.lRocket1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lRocket1.ForeColor = System.Drawing.Color.Yellow
        Me.lRocket1.Location = New System.Drawing.Point(136, 12)
        Me.lRocket1.Size = New System.Drawing.Size(16, 16)
        Me.lRocket1.Text = "1"
        Me.lTargetRocket.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lTargetRocket.ForeColor = System.Drawing.Color.Yellow
        Me.lTargetRocket.Location = New System.Drawing.Point(16, 12)
        Me.lTargetRocket.Size = New System.Drawing.Size(48, 14)
        Me.lTargetRocket.Text = "Target"
        Me.pbRocket3.Image = CType(resources.GetObject("pbRocket3.Image"), System.Drawing.Image)
        Me.pbRocket3.Location = New System.Drawing.Point(256, 64)
        Me.pbRocket3.Size = New System.Drawing.Size(40, 16)
        Me.pbRocket3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pbRocket2.Image = CType(resources.GetObject("pbRocket2.Image"), System.Drawing.Image)
        Me.pbRocket2.Location = New System.Drawing.Point(256, 40)
        Me.pbRocket2.Size = New System.Drawing.Size(40, 16)
        Me.pbRocket2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pbRocket1.Image = CType(resources.GetObject("pbRocket1.Image"), System.Drawing.Image)
        Me.pbRocket1.Location = New System.Drawing.Point(256, 16)
        Me.pbRocket1.Size = New System.Drawing.Size(40, 16)
        Me.pbRocket1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pbRocketETA.Image = CType(resources.GetObject("pbRocketETA.Image"), System.Drawing.Image)
        Me.pbRocketETA.Location = New System.Drawing.Point(160, 10)
        Me.pbRocketETA.Size = New System.Drawing.Size(72, 84)
        Me.pbRocketETA.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox7.Image = CType(resources.GetObject("PictureBox7.Image"), System.Drawing.Image)
        Me.PictureBox7.Location = New System.Drawing.Point(288, 344)
        Me.PictureBox7.Size = New System.Drawing.Size(64, 48)
        Me.PictureBox8.Image = CType(resources.GetObject("PictureBox8.Image"), System.Drawing.Image)
        Me.PictureBox8.Location = New System.Drawing.Point(288, 400)
        Me.PictureBox8.Size = New System.Drawing.Size(56, 48)
        Me.PictureBox9.Image = CType(resources.GetObject("PictureBox9.Image"), System.Drawing.Image)
        Me.PictureBox9.Location = New System.Drawing.Point(288, 456)
        Me.PictureBox9.Size = New System.Drawing.Size(64, 48)
        Me.PictureBox10.Image = CType(resources.GetObject("PictureBox10.Image"), System.Drawing.Image)
        Me.PictureBox10.Location = New System.Drawing.Point(288, 512)
        Me.PictureBox10.Size = New System.Drawing.Size(64, 48)
        Me.PictureBox11.Image = CType(resources.GetObject("PictureBox11.Image"), System.Drawing.Image)
        Me.PictureBox11.Location = New System.Drawing.Point(288, 568)
        Me.PictureBox11.Size = New System.Drawing.Size(64, 50)
        Me.PictureBox12.Image = CType(resources.GetObject("PictureBox12.Image"), System.Drawing.Image)
        Me.PictureBox12.Location = New System.Drawing.Point(384, 344)
        Me.PictureBox12.Size = New System.Drawing.Size(40, 40)
        Me.PictureBox13.Image = CType(resources.GetObject("PictureBox13.Image"), System.Drawing.Image)
        Me.PictureBox13.Location = New System.Drawing.Point(384, 392)
        Me.PictureBox13.Size = New System.Drawing.Size(40, 40)
        Me.PictureBox14.Image = CType(resources.GetObject("PictureBox14.Image"), System.Drawing.Image)
        Me.PictureBox14.Location = New System.Drawing.Point(384, 440)
        Me.PictureBox14.Size = New System.Drawing.Size(40, 40)
        Me.pbLand1.Image = CType(resources.GetObject("pbLand1.Image"), System.Drawing.Image)
        Me.pbLand1.Location = New System.Drawing.Point(448, 344)
        Me.pbLand1.Size = New System.Drawing.Size(72, 48)
        Me.pbLand2.Image = CType(resources.GetObject("pbLand2.Image"), System.Drawing.Image)
        Me.pbLand2.Location = New System.Drawing.Point(448, 400)
        Me.pbLand2.Size = New System.Drawing.Size(72, 48)
        Me.pbLand3.Image = CType(resources.GetObject("pbLand3.Image"), System.Drawing.Image)
        Me.pbLand3.Location = New System.Drawing.Point(448, 456)
        Me.pbLand3.Size = New System.Drawing.Size(72, 48)
        Me.pbLand4.Image = CType(resources.GetObject("pbLand4.Image"), System.Drawing.Image)
        Me.pbLand4.Location = New System.Drawing.Point(448, 512)
        Me.pbLand4.Size = New System.Drawing.Size(72, 48)
        Me.pbLand5.Image = CType(resources.GetObject("pbLand5.Image"), System.Drawing.Image)
        Me.pbLand5.Location = New System.Drawing.Point(448, 568)
        Me.pbLand5.Size = New System.Drawing.Size(72, 48)
        Me.path0.Image = CType(resources.GetObject("path0.Image"), System.Drawing.Image)
        Me.path0.Location = New System.Drawing.Point(352, 264)
        Me.path0.Size = New System.Drawing.Size(24, 40)
        Me.path6.Image = CType(resources.GetObject("path6.Image"), System.Drawing.Image)
        Me.path6.Location = New System.Drawing.Point(400, 264)
        Me.path6.Size = New System.Drawing.Size(24, 40)
        Me.path7.Image = CType(resources.GetObject("path7.Image"), System.Drawing.Image)
        Me.path7.Location = New System.Drawing.Point(448, 264)
        Me.path7.Size = New System.Drawing.Size(24, 40)
        Me.BackColor = System.Drawing.Color.Black
        Me.ForeColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(240, 296)
        Me.Controls.Add(Me.path7)
        Me.Controls.Add(Me.path6)
        Me.Controls.Add(Me.path0)
        Me.Controls.Add(Me.pbLand5)
        Me.Controls.Add(Me.pbLand4)
        Me.Controls.Add(Me.pbLand3)
        Me.Controls.Add(Me.pbLand2)
        Me.Controls.Add(Me.pbLand1)
        Me.Controls.Add(Me.PictureBox14)
        Me.Controls.Add(Me.PictureBox13)
        Me.Controls.Add(Me.PictureBox12)
        Me.Controls.Add(Me.PictureBox11)
        Me.Controls.Add(Me.PictureBox10)
        Me.Controls.Add(Me.PictureBox9)
        Me.Controls.Add(Me.PictureBox8)
        Me.Controls.Add(Me.PictureBox7)
        Me.Controls.Add(Me.pIonETA)
        Me.Controls.Add(Me.pRocketETA)
        Me.Controls.Add(Me.pPlanetView)
        Me.Controls.Add(Me.pLaunch)
        Me.Text = "Pocket 4000 AD"

    End Sub

#End Region

End Class
