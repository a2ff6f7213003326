Partial Public Class frmBattle1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "
    'Required by the Windows Form Designer
    'Do not modify this procedure
    'in the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmBattle1))
        Me.pPlanet = New System.Windows.Forms.Panel
        Me.pbShip2 = New System.Windows.Forms.PictureBox
        Me.pbShip1 = New System.Windows.Forms.PictureBox
        Me.pbSoundOff = New System.Windows.Forms.PictureBox
        Me.pbRocket = New System.Windows.Forms.PictureBox
        Me.pbIon = New System.Windows.Forms.PictureBox
        Me.pbGrid = New System.Windows.Forms.PictureBox
        Me.pbSoundOn = New System.Windows.Forms.PictureBox
        Me.pbPlayerPath0 = New System.Windows.Forms.PictureBox
        Me.cmdExtra = New System.Windows.Forms.Button
        Me.cmdStatus = New System.Windows.Forms.Button
        Me.cmdHelp = New System.Windows.Forms.Button
        Me.cmdLaunch2 = New System.Windows.Forms.Button
        Me.cmdLaunch1 = New System.Windows.Forms.Button
        Me.pbPlayerPath7 = New System.Windows.Forms.PictureBox
        Me.pbPlayerPath6 = New System.Windows.Forms.PictureBox
        Me.pbPlayerPath5 = New System.Windows.Forms.PictureBox
        Me.pbPlayerPath4 = New System.Windows.Forms.PictureBox
        Me.pbPlayerPath3 = New System.Windows.Forms.PictureBox
        Me.pbPlayerPath2 = New System.Windows.Forms.PictureBox
        Me.pbPlayerPath1 = New System.Windows.Forms.PictureBox
        Me.pbMain = New System.Windows.Forms.PictureBox
        Me.pbRegenerate = New System.Windows.Forms.PictureBox
        Me.pbDetoxify = New System.Windows.Forms.PictureBox
        Me.pbRepair = New System.Windows.Forms.PictureBox
        Me.pbLaunchIon = New System.Windows.Forms.PictureBox
        Me.cmdAbort = New System.Windows.Forms.Button
        Me.pbBioRocket = New System.Windows.Forms.PictureBox
        Me.pbScan = New System.Windows.Forms.PictureBox
        Me.cmdPlanetName = New System.Windows.Forms.Button
        Me.cmdSaveTurn = New System.Windows.Forms.Button
        Me.pbLaunch = New System.Windows.Forms.PictureBox
        Me.pbJammerUpgrade = New System.Windows.Forms.PictureBox
        Me.pbScannerUpgrade = New System.Windows.Forms.PictureBox
        Me.pbMechUpgrade = New System.Windows.Forms.PictureBox
        Me.pbTroopUpgrade = New System.Windows.Forms.PictureBox
        Me.pbFactoryUpgrade = New System.Windows.Forms.PictureBox
        Me.pbShieldUpgrade = New System.Windows.Forms.PictureBox
        Me.pbMissileUpgrade = New System.Windows.Forms.PictureBox
        Me.P30 = New System.Windows.Forms.PictureBox
        Me.P58 = New System.Windows.Forms.PictureBox
        Me.P57 = New System.Windows.Forms.PictureBox
        Me.P56 = New System.Windows.Forms.PictureBox
        Me.P55 = New System.Windows.Forms.PictureBox
        Me.P54 = New System.Windows.Forms.PictureBox
        Me.P53 = New System.Windows.Forms.PictureBox
        Me.P52 = New System.Windows.Forms.PictureBox
        Me.P51 = New System.Windows.Forms.PictureBox
        Me.P50 = New System.Windows.Forms.PictureBox
        Me.P49 = New System.Windows.Forms.PictureBox
        Me.P48 = New System.Windows.Forms.PictureBox
        Me.P47 = New System.Windows.Forms.PictureBox
        Me.P46 = New System.Windows.Forms.PictureBox
        Me.P40 = New System.Windows.Forms.PictureBox
        Me.P39 = New System.Windows.Forms.PictureBox
        Me.P38 = New System.Windows.Forms.PictureBox
        Me.P37 = New System.Windows.Forms.PictureBox
        Me.P36 = New System.Windows.Forms.PictureBox
        Me.P29 = New System.Windows.Forms.PictureBox
        Me.P28 = New System.Windows.Forms.PictureBox
        Me.P27 = New System.Windows.Forms.PictureBox
        Me.P26 = New System.Windows.Forms.PictureBox
        Me.P25 = New System.Windows.Forms.PictureBox
        Me.P19 = New System.Windows.Forms.PictureBox
        Me.P18 = New System.Windows.Forms.PictureBox
        Me.P17 = New System.Windows.Forms.PictureBox
        Me.P16 = New System.Windows.Forms.PictureBox
        Me.P7 = New System.Windows.Forms.PictureBox
        Me.P5 = New System.Windows.Forms.PictureBox
        Me.P6 = New System.Windows.Forms.PictureBox
        Me.P8 = New System.Windows.Forms.PictureBox
        Me.P9 = New System.Windows.Forms.PictureBox
        Me.P15 = New System.Windows.Forms.PictureBox
        Me.P42 = New System.Windows.Forms.PictureBox
        Me.P41 = New System.Windows.Forms.PictureBox
        Me.P45 = New System.Windows.Forms.PictureBox
        Me.P43 = New System.Windows.Forms.PictureBox
        Me.P44 = New System.Windows.Forms.PictureBox
        Me.P24 = New System.Windows.Forms.PictureBox
        Me.P14 = New System.Windows.Forms.PictureBox
        Me.P4 = New System.Windows.Forms.PictureBox
        Me.P23 = New System.Windows.Forms.PictureBox
        Me.P35 = New System.Windows.Forms.PictureBox
        Me.P34 = New System.Windows.Forms.PictureBox
        Me.P13 = New System.Windows.Forms.PictureBox
        Me.P3 = New System.Windows.Forms.PictureBox
        Me.P33 = New System.Windows.Forms.PictureBox
        Me.P21 = New System.Windows.Forms.PictureBox
        Me.P32 = New System.Windows.Forms.PictureBox
        Me.P31 = New System.Windows.Forms.PictureBox
        Me.P22 = New System.Windows.Forms.PictureBox
        Me.P20 = New System.Windows.Forms.PictureBox
        Me.P12 = New System.Windows.Forms.PictureBox
        Me.P2 = New System.Windows.Forms.PictureBox
        Me.P11 = New System.Windows.Forms.PictureBox
        Me.P1 = New System.Windows.Forms.PictureBox
        Me.P10 = New System.Windows.Forms.PictureBox
        Me.P0 = New System.Windows.Forms.PictureBox
        Me.PictureB2 = New System.Windows.Forms.PictureBox
        Me.cmdResearch = New System.Windows.Forms.Button
        Me.TextB1 = New System.Windows.Forms.TextBox
        Me.PB1 = New System.Windows.Forms.PictureBox
        Me.ContextWrite = New System.Windows.Forms.ContextMenu
        Me.ilPlanets = New System.Windows.Forms.ImageList
        Me.pPlayerStat = New System.Windows.Forms.Panel
        Me.lTurnNum = New System.Windows.Forms.Label
        Me.cmdHBS = New System.Windows.Forms.Button
        Me.txtResPerTurn = New System.Windows.Forms.TextBox
        Me.txtResourcesNum = New System.Windows.Forms.TextBox
        Me.txtAssaultNum = New System.Windows.Forms.TextBox
        Me.txtTroopsNum = New System.Windows.Forms.TextBox
        Me.pbPlayerStat = New System.Windows.Forms.PictureBox
        Me.lHomeBaseSector = New System.Windows.Forms.Label
        Me.Lab2 = New System.Windows.Forms.Label
        Me.Lab3 = New System.Windows.Forms.Label
        Me.Lab4 = New System.Windows.Forms.Label
        Me.Lab5 = New System.Windows.Forms.Label
        Me.Lab6 = New System.Windows.Forms.Label
        Me.txtPlanetsNum = New System.Windows.Forms.TextBox
        Me.pCost = New System.Windows.Forms.Panel
        Me.lhsbValue = New System.Windows.Forms.Label
        Me.cmdCostOK = New System.Windows.Forms.Button
        Me.cmdCostCancel = New System.Windows.Forms.Button
        Me.hsbCost = New System.Windows.Forms.HScrollBar
        Me.txtTotal = New System.Windows.Forms.TextBox
        Me.labCost = New System.Windows.Forms.Label
        Me.labItem = New System.Windows.Forms.Label
        Me.pGeneralInfo = New System.Windows.Forms.Panel
        Me.cmdGenInfo = New System.Windows.Forms.Button
        Me.txtAI = New System.Windows.Forms.TextBox
        Me.lAILevel = New System.Windows.Forms.Label
        Me.txtVictory = New System.Windows.Forms.TextBox
        Me.lVictory = New System.Windows.Forms.Label
        Me.txtGalaxy = New System.Windows.Forms.TextBox
        Me.lGalaxy = New System.Windows.Forms.Label
        Me.txtPlayers = New System.Windows.Forms.TextBox
        Me.lPlayers = New System.Windows.Forms.Label
        Me.lGeneralInfo = New System.Windows.Forms.Label
        Me.PictureBox20 = New System.Windows.Forms.PictureBox
        Me.ilBackGround = New System.Windows.Forms.ImageList
        Me.pbNuclear = New System.Windows.Forms.PictureBox
        '
        'pPlanet
        '
        Me.pPlanet.BackColor = System.Drawing.Color.Black
        Me.pPlanet.Controls.Add(Me.pbShip2)
        Me.pPlanet.Controls.Add(Me.pbShip1)
        Me.pPlanet.Controls.Add(Me.pbSoundOff)
        Me.pPlanet.Controls.Add(Me.pbRocket)
        Me.pPlanet.Controls.Add(Me.pbIon)
        Me.pPlanet.Controls.Add(Me.pbGrid)
        Me.pPlanet.Controls.Add(Me.pbSoundOn)
        Me.pPlanet.Controls.Add(Me.pbPlayerPath0)
        Me.pPlanet.Controls.Add(Me.cmdExtra)
        Me.pPlanet.Controls.Add(Me.cmdStatus)
        Me.pPlanet.Controls.Add(Me.cmdHelp)
        Me.pPlanet.Controls.Add(Me.cmdLaunch2)
        Me.pPlanet.Controls.Add(Me.cmdLaunch1)
        Me.pPlanet.Controls.Add(Me.pbPlayerPath7)
        Me.pPlanet.Controls.Add(Me.pbPlayerPath6)
        Me.pPlanet.Controls.Add(Me.pbPlayerPath5)
        Me.pPlanet.Controls.Add(Me.pbPlayerPath4)
        Me.pPlanet.Controls.Add(Me.pbPlayerPath3)
        Me.pPlanet.Controls.Add(Me.pbPlayerPath2)
        Me.pPlanet.Controls.Add(Me.pbPlayerPath1)
        Me.pPlanet.Controls.Add(Me.pbMain)
        Me.pPlanet.Controls.Add(Me.pbRegenerate)
        Me.pPlanet.Controls.Add(Me.pbDetoxify)
        Me.pPlanet.Controls.Add(Me.pbRepair)
        Me.pPlanet.Controls.Add(Me.pbLaunchIon)
        Me.pPlanet.Controls.Add(Me.cmdAbort)
        Me.pPlanet.Controls.Add(Me.pbBioRocket)
        Me.pPlanet.Controls.Add(Me.pbScan)
        Me.pPlanet.Controls.Add(Me.cmdPlanetName)
        Me.pPlanet.Controls.Add(Me.cmdSaveTurn)
        Me.pPlanet.Controls.Add(Me.pbLaunch)
        Me.pPlanet.Controls.Add(Me.pbJammerUpgrade)
        Me.pPlanet.Controls.Add(Me.pbScannerUpgrade)
        Me.pPlanet.Controls.Add(Me.pbMechUpgrade)
        Me.pPlanet.Controls.Add(Me.pbTroopUpgrade)
        Me.pPlanet.Controls.Add(Me.pbFactoryUpgrade)
        Me.pPlanet.Controls.Add(Me.pbShieldUpgrade)
        Me.pPlanet.Controls.Add(Me.pbMissileUpgrade)
        Me.pPlanet.Controls.Add(Me.P30)
        Me.pPlanet.Controls.Add(Me.P58)
        Me.pPlanet.Controls.Add(Me.P57)
        Me.pPlanet.Controls.Add(Me.P56)
        Me.pPlanet.Controls.Add(Me.P55)
        Me.pPlanet.Controls.Add(Me.P54)
        Me.pPlanet.Controls.Add(Me.P53)
        Me.pPlanet.Controls.Add(Me.P52)
        Me.pPlanet.Controls.Add(Me.P51)
        Me.pPlanet.Controls.Add(Me.P50)
        Me.pPlanet.Controls.Add(Me.P49)
        Me.pPlanet.Controls.Add(Me.P48)
        Me.pPlanet.Controls.Add(Me.P47)
        Me.pPlanet.Controls.Add(Me.P46)
        Me.pPlanet.Controls.Add(Me.P40)
        Me.pPlanet.Controls.Add(Me.P39)
        Me.pPlanet.Controls.Add(Me.P38)
        Me.pPlanet.Controls.Add(Me.P37)
        Me.pPlanet.Controls.Add(Me.P36)
        Me.pPlanet.Controls.Add(Me.P29)
        Me.pPlanet.Controls.Add(Me.P28)
        Me.pPlanet.Controls.Add(Me.P27)
        Me.pPlanet.Controls.Add(Me.P26)
        Me.pPlanet.Controls.Add(Me.P25)
        Me.pPlanet.Controls.Add(Me.P19)
        Me.pPlanet.Controls.Add(Me.P18)
        Me.pPlanet.Controls.Add(Me.P17)
        Me.pPlanet.Controls.Add(Me.P16)
        Me.pPlanet.Controls.Add(Me.P7)
        Me.pPlanet.Controls.Add(Me.P5)
        Me.pPlanet.Controls.Add(Me.P6)
        Me.pPlanet.Controls.Add(Me.P8)
        Me.pPlanet.Controls.Add(Me.P9)
        Me.pPlanet.Controls.Add(Me.P15)
        Me.pPlanet.Controls.Add(Me.P42)
        Me.pPlanet.Controls.Add(Me.P41)
        Me.pPlanet.Controls.Add(Me.P45)
        Me.pPlanet.Controls.Add(Me.P43)
        Me.pPlanet.Controls.Add(Me.P44)
        Me.pPlanet.Controls.Add(Me.P24)
        Me.pPlanet.Controls.Add(Me.P14)
        Me.pPlanet.Controls.Add(Me.P4)
        Me.pPlanet.Controls.Add(Me.P23)
        Me.pPlanet.Controls.Add(Me.P35)
        Me.pPlanet.Controls.Add(Me.P34)
        Me.pPlanet.Controls.Add(Me.P13)
        Me.pPlanet.Controls.Add(Me.P3)
        Me.pPlanet.Controls.Add(Me.P33)
        Me.pPlanet.Controls.Add(Me.P21)
        Me.pPlanet.Controls.Add(Me.P32)
        Me.pPlanet.Controls.Add(Me.P31)
        Me.pPlanet.Controls.Add(Me.P22)
        Me.pPlanet.Controls.Add(Me.P20)
        Me.pPlanet.Controls.Add(Me.P12)
        Me.pPlanet.Controls.Add(Me.P2)
        Me.pPlanet.Controls.Add(Me.P11)
        Me.pPlanet.Controls.Add(Me.P1)
        Me.pPlanet.Controls.Add(Me.P10)
        Me.pPlanet.Controls.Add(Me.P0)
        Me.pPlanet.Controls.Add(Me.PictureB2)
        Me.pPlanet.Controls.Add(Me.cmdResearch)
        Me.pPlanet.Controls.Add(Me.TextB1)
        Me.pPlanet.Controls.Add(Me.PB1)
        Me.pPlanet.Size = New System.Drawing.Size(240, 296)
        '
        'pbShip2
        '
        Me.pbShip2.Location = New System.Drawing.Point(1, 255)
        Me.pbShip2.Size = New System.Drawing.Size(30, 19)
        '
        'pbShip1
        '
        Me.pbShip1.Location = New System.Drawing.Point(1, 237)
        Me.pbShip1.Size = New System.Drawing.Size(30, 19)
        '
        'pbSoundOff
        '
        Me.pbSoundOff.Image = CType(resources.GetObject("pbSoundOff.Image"), System.Drawing.Image)
        Me.pbSoundOff.Location = New System.Drawing.Point(44, 274)
        Me.pbSoundOff.Size = New System.Drawing.Size(22, 22)
        '
        'pbRocket
        '
        Me.pbRocket.Image = CType(resources.GetObject("pbRocket.Image"), System.Drawing.Image)
        Me.pbRocket.Location = New System.Drawing.Point(110, 274)
        Me.pbRocket.Size = New System.Drawing.Size(21, 22)
        '
        'pbIon
        '
        Me.pbIon.Image = CType(resources.GetObject("pbIon.Image"), System.Drawing.Image)
        Me.pbIon.Location = New System.Drawing.Point(88, 274)
        Me.pbIon.Size = New System.Drawing.Size(21, 22)
        '
        'pbGrid
        '
        Me.pbGrid.Image = CType(resources.GetObject("pbGrid.Image"), System.Drawing.Image)
        Me.pbGrid.Location = New System.Drawing.Point(66, 274)
        Me.pbGrid.Size = New System.Drawing.Size(21, 22)
        '
        'pbSoundOn
        '
        Me.pbSoundOn.Image = CType(resources.GetObject("pbSoundOn.Image"), System.Drawing.Image)
        Me.pbSoundOn.Location = New System.Drawing.Point(44, 274)
        Me.pbSoundOn.Size = New System.Drawing.Size(21, 22)
        '
        'pbPlayerPath0
        '
        Me.pbPlayerPath0.Image = CType(resources.GetObject("pbPlayerPath0.Image"), System.Drawing.Image)
        Me.pbPlayerPath0.Location = New System.Drawing.Point(33, 237)
        Me.pbPlayerPath0.Size = New System.Drawing.Size(20, 34)
        Me.pbPlayerPath0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        '
        'cmdExtra
        '
        Me.cmdExtra.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.cmdExtra.Location = New System.Drawing.Point(176, 273)
        Me.cmdExtra.Size = New System.Drawing.Size(40, 23)
        Me.cmdExtra.Text = "Extra"
        '
        'cmdStatus
        '
        Me.cmdStatus.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.cmdStatus.Location = New System.Drawing.Point(131, 273)
        Me.cmdStatus.Size = New System.Drawing.Size(46, 23)
        Me.cmdStatus.Text = "Status"
        '
        'cmdHelp
        '
        Me.cmdHelp.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.cmdHelp.Location = New System.Drawing.Point(215, 273)
        Me.cmdHelp.Size = New System.Drawing.Size(25, 23)
        Me.cmdHelp.Text = "?"
        '
        'cmdLaunch2
        '
        Me.cmdLaunch2.Enabled = False
        Me.cmdLaunch2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.cmdLaunch2.Location = New System.Drawing.Point(210, 252)
        Me.cmdLaunch2.Size = New System.Drawing.Size(30, 22)
        Me.cmdLaunch2.Text = "L2"
        '
        'cmdLaunch1
        '
        Me.cmdLaunch1.Enabled = False
        Me.cmdLaunch1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.cmdLaunch1.Location = New System.Drawing.Point(210, 231)
        Me.cmdLaunch1.Size = New System.Drawing.Size(30, 22)
        Me.cmdLaunch1.Text = "L1"
        '
        'pbPlayerPath7
        '
        Me.pbPlayerPath7.Image = CType(resources.GetObject("pbPlayerPath7.Image"), System.Drawing.Image)
        Me.pbPlayerPath7.Location = New System.Drawing.Point(187, 237)
        Me.pbPlayerPath7.Size = New System.Drawing.Size(20, 34)
        Me.pbPlayerPath7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        '
        'pbPlayerPath6
        '
        Me.pbPlayerPath6.Image = CType(resources.GetObject("pbPlayerPath6.Image"), System.Drawing.Image)
        Me.pbPlayerPath6.Location = New System.Drawing.Point(165, 237)
        Me.pbPlayerPath6.Size = New System.Drawing.Size(20, 34)
        Me.pbPlayerPath6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        '
        'pbPlayerPath5
        '
        Me.pbPlayerPath5.Image = CType(resources.GetObject("pbPlayerPath5.Image"), System.Drawing.Image)
        Me.pbPlayerPath5.Location = New System.Drawing.Point(143, 237)
        Me.pbPlayerPath5.Size = New System.Drawing.Size(20, 34)
        Me.pbPlayerPath5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        '
        'pbPlayerPath4
        '
        Me.pbPlayerPath4.Image = CType(resources.GetObject("pbPlayerPath4.Image"), System.Drawing.Image)
        Me.pbPlayerPath4.Location = New System.Drawing.Point(121, 237)
        Me.pbPlayerPath4.Size = New System.Drawing.Size(20, 34)
        Me.pbPlayerPath4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        '
        'pbPlayerPath3
        '
        Me.pbPlayerPath3.Image = CType(resources.GetObject("pbPlayerPath3.Image"), System.Drawing.Image)
        Me.pbPlayerPath3.Location = New System.Drawing.Point(99, 237)
        Me.pbPlayerPath3.Size = New System.Drawing.Size(20, 34)
        Me.pbPlayerPath3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        '
        'pbPlayerPath2
        '
        Me.pbPlayerPath2.Image = CType(resources.GetObject("pbPlayerPath2.Image"), System.Drawing.Image)
        Me.pbPlayerPath2.Location = New System.Drawing.Point(77, 237)
        Me.pbPlayerPath2.Size = New System.Drawing.Size(20, 34)
        Me.pbPlayerPath2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        '
        'pbPlayerPath1
        '
        Me.pbPlayerPath1.Image = CType(resources.GetObject("pbPlayerPath1.Image"), System.Drawing.Image)
        Me.pbPlayerPath1.Location = New System.Drawing.Point(55, 237)
        Me.pbPlayerPath1.Size = New System.Drawing.Size(20, 34)
        Me.pbPlayerPath1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        '
        'pbMain
        '
        Me.pbMain.Image = CType(resources.GetObject("pbMain.Image"), System.Drawing.Image)
        Me.pbMain.Location = New System.Drawing.Point(163, 191)
        Me.pbMain.Size = New System.Drawing.Size(45, 45)
        '
        'pbRegenerate
        '
        Me.pbRegenerate.Image = CType(resources.GetObject("pbRegenerate.Image"), System.Drawing.Image)
        Me.pbRegenerate.Location = New System.Drawing.Point(140, 214)
        Me.pbRegenerate.Size = New System.Drawing.Size(21, 22)
        '
        'pbDetoxify
        '
        Me.pbDetoxify.Image = CType(resources.GetObject("pbDetoxify.Image"), System.Drawing.Image)
        Me.pbDetoxify.Location = New System.Drawing.Point(117, 214)
        Me.pbDetoxify.Size = New System.Drawing.Size(21, 22)
        '
        'pbRepair
        '
        Me.pbRepair.Image = CType(resources.GetObject("pbRepair.Image"), System.Drawing.Image)
        Me.pbRepair.Location = New System.Drawing.Point(94, 214)
        Me.pbRepair.Size = New System.Drawing.Size(21, 22)
        '
        'pbLaunchIon
        '
        Me.pbLaunchIon.Image = CType(resources.GetObject("pbLaunchIon.Image"), System.Drawing.Image)
        Me.pbLaunchIon.Location = New System.Drawing.Point(71, 214)
        Me.pbLaunchIon.Size = New System.Drawing.Size(21, 22)
        '
        'cmdAbort
        '
        Me.cmdAbort.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.cmdAbort.Location = New System.Drawing.Point(0, 273)
        Me.cmdAbort.Size = New System.Drawing.Size(44, 23)
        Me.cmdAbort.Text = "Exit"
        '
        'pbBioRocket
        '
        Me.pbBioRocket.Image = CType(resources.GetObject("pbBioRocket.Image"), System.Drawing.Image)
        Me.pbBioRocket.Location = New System.Drawing.Point(48, 214)
        Me.pbBioRocket.Size = New System.Drawing.Size(21, 22)
        '
        'pbScan
        '
        Me.pbScan.Image = CType(resources.GetObject("pbScan.Image"), System.Drawing.Image)
        Me.pbScan.Location = New System.Drawing.Point(25, 214)
        Me.pbScan.Size = New System.Drawing.Size(21, 22)
        '
        'cmdPlanetName
        '
        Me.cmdPlanetName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.cmdPlanetName.Location = New System.Drawing.Point(210, 210)
        Me.cmdPlanetName.Size = New System.Drawing.Size(30, 22)
        Me.cmdPlanetName.Text = "M"
        '
        'cmdSaveTurn
        '
        Me.cmdSaveTurn.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.cmdSaveTurn.Location = New System.Drawing.Point(210, 189)
        Me.cmdSaveTurn.Size = New System.Drawing.Size(30, 22)
        Me.cmdSaveTurn.Text = ">"
        '
        'pbLaunch
        '
        Me.pbLaunch.Image = CType(resources.GetObject("pbLaunch.Image"), System.Drawing.Image)
        Me.pbLaunch.Location = New System.Drawing.Point(2, 214)
        Me.pbLaunch.Size = New System.Drawing.Size(21, 22)
        '
        'pbJammerUpgrade
        '
        Me.pbJammerUpgrade.Image = CType(resources.GetObject("pbJammerUpgrade.Image"), System.Drawing.Image)
        Me.pbJammerUpgrade.Location = New System.Drawing.Point(140, 191)
        Me.pbJammerUpgrade.Size = New System.Drawing.Size(21, 22)
        '
        'pbScannerUpgrade
        '
        Me.pbScannerUpgrade.Image = CType(resources.GetObject("pbScannerUpgrade.Image"), System.Drawing.Image)
        Me.pbScannerUpgrade.Location = New System.Drawing.Point(117, 191)
        Me.pbScannerUpgrade.Size = New System.Drawing.Size(21, 22)
        '
        'pbMechUpgrade
        '
        Me.pbMechUpgrade.Image = CType(resources.GetObject("pbMechUpgrade.Image"), System.Drawing.Image)
        Me.pbMechUpgrade.Location = New System.Drawing.Point(94, 191)
        Me.pbMechUpgrade.Size = New System.Drawing.Size(21, 22)
        '
        'pbTroopUpgrade
        '
        Me.pbTroopUpgrade.Image = CType(resources.GetObject("pbTroopUpgrade.Image"), System.Drawing.Image)
        Me.pbTroopUpgrade.Location = New System.Drawing.Point(71, 191)
        Me.pbTroopUpgrade.Size = New System.Drawing.Size(21, 22)
        '
        'pbFactoryUpgrade
        '
        Me.pbFactoryUpgrade.Image = CType(resources.GetObject("pbFactoryUpgrade.Image"), System.Drawing.Image)
        Me.pbFactoryUpgrade.Location = New System.Drawing.Point(48, 191)
        Me.pbFactoryUpgrade.Size = New System.Drawing.Size(21, 22)
        '
        'pbShieldUpgrade
        '
        Me.pbShieldUpgrade.Image = CType(resources.GetObject("pbShieldUpgrade.Image"), System.Drawing.Image)
        Me.pbShieldUpgrade.Location = New System.Drawing.Point(25, 191)
        Me.pbShieldUpgrade.Size = New System.Drawing.Size(21, 22)
        '
        'pbMissileUpgrade
        '
        Me.pbMissileUpgrade.Image = CType(resources.GetObject("pbMissileUpgrade.Image"), System.Drawing.Image)
        Me.pbMissileUpgrade.Location = New System.Drawing.Point(2, 191)
        Me.pbMissileUpgrade.Size = New System.Drawing.Size(21, 22)
        '
        'P30
        '
        Me.P30.Image = CType(resources.GetObject("P30.Image"), System.Drawing.Image)
        Me.P30.Location = New System.Drawing.Point(136, 16)
        Me.P30.Size = New System.Drawing.Size(10, 9)
        '
        'P58
        '
        Me.P58.Image = CType(resources.GetObject("P58.Image"), System.Drawing.Image)
        Me.P58.Location = New System.Drawing.Point(212, 32)
        Me.P58.Size = New System.Drawing.Size(10, 9)
        '
        'P57
        '
        Me.P57.Image = CType(resources.GetObject("P57.Image"), System.Drawing.Image)
        Me.P57.Location = New System.Drawing.Point(152, 24)
        Me.P57.Size = New System.Drawing.Size(10, 9)
        '
        'P56
        '
        Me.P56.Image = CType(resources.GetObject("P56.Image"), System.Drawing.Image)
        Me.P56.Location = New System.Drawing.Point(148, 65)
        Me.P56.Size = New System.Drawing.Size(10, 9)
        '
        'P55
        '
        Me.P55.Image = CType(resources.GetObject("P55.Image"), System.Drawing.Image)
        Me.P55.Location = New System.Drawing.Point(166, 71)
        Me.P55.Size = New System.Drawing.Size(10, 9)
        '
        'P54
        '
        Me.P54.Image = CType(resources.GetObject("P54.Image"), System.Drawing.Image)
        Me.P54.Location = New System.Drawing.Point(208, 103)
        Me.P54.Size = New System.Drawing.Size(10, 9)
        '
        'P53
        '
        Me.P53.Image = CType(resources.GetObject("P53.Image"), System.Drawing.Image)
        Me.P53.Location = New System.Drawing.Point(189, 40)
        Me.P53.Size = New System.Drawing.Size(10, 9)
        '
        'P52
        '
        Me.P52.Image = CType(resources.GetObject("P52.Image"), System.Drawing.Image)
        Me.P52.Location = New System.Drawing.Point(168, 16)
        Me.P52.Size = New System.Drawing.Size(10, 9)
        '
        'P51
        '
        Me.P51.Image = CType(resources.GetObject("P51.Image"), System.Drawing.Image)
        Me.P51.Location = New System.Drawing.Point(201, 21)
        Me.P51.Size = New System.Drawing.Size(10, 9)
        '
        'P50
        '
        Me.P50.Image = CType(resources.GetObject("P50.Image"), System.Drawing.Image)
        Me.P50.Location = New System.Drawing.Point(16, 16)
        Me.P50.Size = New System.Drawing.Size(10, 9)
        '
        'P49
        '
        Me.P49.Image = CType(resources.GetObject("P49.Image"), System.Drawing.Image)
        Me.P49.Location = New System.Drawing.Point(207, 141)
        Me.P49.Size = New System.Drawing.Size(10, 9)
        '
        'P48
        '
        Me.P48.Image = CType(resources.GetObject("P48.Image"), System.Drawing.Image)
        Me.P48.Location = New System.Drawing.Point(192, 133)
        Me.P48.Size = New System.Drawing.Size(10, 9)
        '
        'P47
        '
        Me.P47.Image = CType(resources.GetObject("P47.Image"), System.Drawing.Image)
        Me.P47.Location = New System.Drawing.Point(210, 126)
        Me.P47.Size = New System.Drawing.Size(10, 9)
        '
        'P46
        '
        Me.P46.Image = CType(resources.GetObject("P46.Image"), System.Drawing.Image)
        Me.P46.Location = New System.Drawing.Point(193, 110)
        Me.P46.Size = New System.Drawing.Size(10, 9)
        '
        'P40
        '
        Me.P40.Image = CType(resources.GetObject("P40.Image"), System.Drawing.Image)
        Me.P40.Location = New System.Drawing.Point(184, 24)
        Me.P40.Size = New System.Drawing.Size(10, 9)
        '
        'P39
        '
        Me.P39.Image = CType(resources.GetObject("P39.Image"), System.Drawing.Image)
        Me.P39.Location = New System.Drawing.Point(180, 146)
        Me.P39.Size = New System.Drawing.Size(10, 9)
        '
        'P38
        '
        Me.P38.Image = CType(resources.GetObject("P38.Image"), System.Drawing.Image)
        Me.P38.Location = New System.Drawing.Point(146, 135)
        Me.P38.Size = New System.Drawing.Size(10, 9)
        '
        'P37
        '
        Me.P37.Image = CType(resources.GetObject("P37.Image"), System.Drawing.Image)
        Me.P37.Location = New System.Drawing.Point(168, 121)
        Me.P37.Size = New System.Drawing.Size(10, 9)
        '
        'P36
        '
        Me.P36.Image = CType(resources.GetObject("P36.Image"), System.Drawing.Image)
        Me.P36.Location = New System.Drawing.Point(145, 112)
        Me.P36.Size = New System.Drawing.Size(10, 9)
        '
        'P29
        '
        Me.P29.Image = CType(resources.GetObject("P29.Image"), System.Drawing.Image)
        Me.P29.Location = New System.Drawing.Point(114, 141)
        Me.P29.Size = New System.Drawing.Size(10, 9)
        '
        'P28
        '
        Me.P28.Image = CType(resources.GetObject("P28.Image"), System.Drawing.Image)
        Me.P28.Location = New System.Drawing.Point(126, 126)
        Me.P28.Size = New System.Drawing.Size(10, 9)
        '
        'P27
        '
        Me.P27.Image = CType(resources.GetObject("P27.Image"), System.Drawing.Image)
        Me.P27.Location = New System.Drawing.Point(109, 108)
        Me.P27.Size = New System.Drawing.Size(10, 9)
        '
        'P26
        '
        Me.P26.Image = CType(resources.GetObject("P26.Image"), System.Drawing.Image)
        Me.P26.Location = New System.Drawing.Point(124, 84)
        Me.P26.Size = New System.Drawing.Size(10, 9)
        '
        'P25
        '
        Me.P25.Image = CType(resources.GetObject("P25.Image"), System.Drawing.Image)
        Me.P25.Location = New System.Drawing.Point(113, 60)
        Me.P25.Size = New System.Drawing.Size(10, 9)
        '
        'P19
        '
        Me.P19.Image = CType(resources.GetObject("P19.Image"), System.Drawing.Image)
        Me.P19.Location = New System.Drawing.Point(92, 103)
        Me.P19.Size = New System.Drawing.Size(10, 9)
        '
        'P18
        '
        Me.P18.Image = CType(resources.GetObject("P18.Image"), System.Drawing.Image)
        Me.P18.Location = New System.Drawing.Point(71, 98)
        Me.P18.Size = New System.Drawing.Size(10, 9)
        '
        'P17
        '
        Me.P17.Image = CType(resources.GetObject("P17.Image"), System.Drawing.Image)
        Me.P17.Location = New System.Drawing.Point(89, 76)
        Me.P17.Size = New System.Drawing.Size(10, 9)
        '
        'P16
        '
        Me.P16.Image = CType(resources.GetObject("P16.Image"), System.Drawing.Image)
        Me.P16.Location = New System.Drawing.Point(63, 64)
        Me.P16.Size = New System.Drawing.Size(10, 9)
        '
        'P7
        '
        Me.P7.Image = CType(resources.GetObject("P7.Image"), System.Drawing.Image)
        Me.P7.Location = New System.Drawing.Point(48, 96)
        Me.P7.Size = New System.Drawing.Size(10, 9)
        '
        'P5
        '
        Me.P5.Image = CType(resources.GetObject("P5.Image"), System.Drawing.Image)
        Me.P5.Location = New System.Drawing.Point(40, 72)
        Me.P5.Size = New System.Drawing.Size(10, 9)
        '
        'P6
        '
        Me.P6.Image = CType(resources.GetObject("P6.Image"), System.Drawing.Image)
        Me.P6.Location = New System.Drawing.Point(24, 88)
        Me.P6.Size = New System.Drawing.Size(10, 9)
        '
        'P8
        '
        Me.P8.Image = CType(resources.GetObject("P8.Image"), System.Drawing.Image)
        Me.P8.Location = New System.Drawing.Point(16, 112)
        Me.P8.Size = New System.Drawing.Size(10, 9)
        '
        'P9
        '
        Me.P9.Image = CType(resources.GetObject("P9.Image"), System.Drawing.Image)
        Me.P9.Location = New System.Drawing.Point(55, 117)
        Me.P9.Size = New System.Drawing.Size(10, 9)
        '
        'P15
        '
        Me.P15.Image = CType(resources.GetObject("P15.Image"), System.Drawing.Image)
        Me.P15.Location = New System.Drawing.Point(95, 56)
        Me.P15.Size = New System.Drawing.Size(10, 9)
        '
        'P42
        '
        Me.P42.Image = CType(resources.GetObject("P42.Image"), System.Drawing.Image)
        Me.P42.Location = New System.Drawing.Point(184, 57)
        Me.P42.Size = New System.Drawing.Size(10, 9)
        '
        'P41
        '
        Me.P41.Image = CType(resources.GetObject("P41.Image"), System.Drawing.Image)
        Me.P41.Location = New System.Drawing.Point(207, 48)
        Me.P41.Size = New System.Drawing.Size(10, 9)
        '
        'P45
        '
        Me.P45.Image = CType(resources.GetObject("P45.Image"), System.Drawing.Image)
        Me.P45.Location = New System.Drawing.Point(212, 88)
        Me.P45.Size = New System.Drawing.Size(10, 9)
        '
        'P43
        '
        Me.P43.Image = CType(resources.GetObject("P43.Image"), System.Drawing.Image)
        Me.P43.Location = New System.Drawing.Point(208, 69)
        Me.P43.Size = New System.Drawing.Size(10, 9)
        '
        'P44
        '
        Me.P44.Image = CType(resources.GetObject("P44.Image"), System.Drawing.Image)
        Me.P44.Location = New System.Drawing.Point(183, 84)
        Me.P44.Size = New System.Drawing.Size(10, 9)
        '
        'P24
        '
        Me.P24.Image = CType(resources.GetObject("P24.Image"), System.Drawing.Image)
        Me.P24.Location = New System.Drawing.Point(105, 44)
        Me.P24.Size = New System.Drawing.Size(10, 9)
        '
        'P14
        '
        Me.P14.Image = CType(resources.GetObject("P14.Image"), System.Drawing.Image)
        Me.P14.Location = New System.Drawing.Point(69, 45)
        Me.P14.Size = New System.Drawing.Size(10, 9)
        '
        'P4
        '
        Me.P4.Image = CType(resources.GetObject("P4.Image"), System.Drawing.Image)
        Me.P4.Location = New System.Drawing.Point(16, 64)
        Me.P4.Size = New System.Drawing.Size(10, 9)
        '
        'P23
        '
        Me.P23.Image = CType(resources.GetObject("P23.Image"), System.Drawing.Image)
        Me.P23.Location = New System.Drawing.Point(120, 32)
        Me.P23.Size = New System.Drawing.Size(10, 9)
        '
        'P35
        '
        Me.P35.Image = CType(resources.GetObject("P35.Image"), System.Drawing.Image)
        Me.P35.Location = New System.Drawing.Point(175, 99)
        Me.P35.Size = New System.Drawing.Size(10, 9)
        '
        'P34
        '
        Me.P34.Image = CType(resources.GetObject("P34.Image"), System.Drawing.Image)
        Me.P34.Location = New System.Drawing.Point(139, 78)
        Me.P34.Size = New System.Drawing.Size(10, 9)
        '
        'P13
        '
        Me.P13.Image = CType(resources.GetObject("P13.Image"), System.Drawing.Image)
        Me.P13.Location = New System.Drawing.Point(84, 20)
        Me.P13.Size = New System.Drawing.Size(10, 9)
        '
        'P3
        '
        Me.P3.Image = CType(resources.GetObject("P3.Image"), System.Drawing.Image)
        Me.P3.Location = New System.Drawing.Point(42, 48)
        Me.P3.Size = New System.Drawing.Size(10, 9)
        '
        'P33
        '
        Me.P33.Image = CType(resources.GetObject("P33.Image"), System.Drawing.Image)
        Me.P33.Location = New System.Drawing.Point(166, 56)
        Me.P33.Size = New System.Drawing.Size(10, 9)
        '
        'P21
        '
        Me.P21.Image = CType(resources.GetObject("P21.Image"), System.Drawing.Image)
        Me.P21.Location = New System.Drawing.Point(95, 148)
        Me.P21.Size = New System.Drawing.Size(10, 9)
        '
        'P32
        '
        Me.P32.Image = CType(resources.GetObject("P32.Image"), System.Drawing.Image)
        Me.P32.Location = New System.Drawing.Point(140, 47)
        Me.P32.Size = New System.Drawing.Size(10, 9)
        '
        'P31
        '
        Me.P31.Image = CType(resources.GetObject("P31.Image"), System.Drawing.Image)
        Me.P31.Location = New System.Drawing.Point(166, 40)
        Me.P31.Size = New System.Drawing.Size(10, 9)
        '
        'P22
        '
        Me.P22.Image = CType(resources.GetObject("P22.Image"), System.Drawing.Image)
        Me.P22.Location = New System.Drawing.Point(104, 16)
        Me.P22.Size = New System.Drawing.Size(10, 9)
        '
        'P20
        '
        Me.P20.Image = CType(resources.GetObject("P20.Image"), System.Drawing.Image)
        Me.P20.Location = New System.Drawing.Point(71, 133)
        Me.P20.Size = New System.Drawing.Size(10, 9)
        '
        'P12
        '
        Me.P12.Image = CType(resources.GetObject("P12.Image"), System.Drawing.Image)
        Me.P12.Location = New System.Drawing.Point(48, 148)
        Me.P12.Size = New System.Drawing.Size(10, 9)
        '
        'P2
        '
        Me.P2.Image = CType(resources.GetObject("P2.Image"), System.Drawing.Image)
        Me.P2.Location = New System.Drawing.Point(16, 40)
        Me.P2.Size = New System.Drawing.Size(10, 9)
        '
        'P11
        '
        Me.P11.Image = CType(resources.GetObject("P11.Image"), System.Drawing.Image)
        Me.P11.Location = New System.Drawing.Point(19, 141)
        Me.P11.Size = New System.Drawing.Size(10, 9)
        '
        'P1
        '
        Me.P1.Image = CType(resources.GetObject("P1.Image"), System.Drawing.Image)
        Me.P1.Location = New System.Drawing.Point(53, 32)
        Me.P1.Size = New System.Drawing.Size(10, 9)
        '
        'P10
        '
        Me.P10.Image = CType(resources.GetObject("P10.Image"), System.Drawing.Image)
        Me.P10.Location = New System.Drawing.Point(32, 122)
        Me.P10.Size = New System.Drawing.Size(10, 9)
        '
        'P0
        '
        Me.P0.Image = CType(resources.GetObject("P0.Image"), System.Drawing.Image)
        Me.P0.Location = New System.Drawing.Point(33, 19)
        Me.P0.Size = New System.Drawing.Size(10, 9)
        '
        'PictureB2
        '
        Me.PictureB2.Image = CType(resources.GetObject("PictureB2.Image"), System.Drawing.Image)
        Me.PictureB2.Location = New System.Drawing.Point(0, 190)
        Me.PictureB2.Size = New System.Drawing.Size(210, 83)
        '
        'cmdResearch
        '
        Me.cmdResearch.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.cmdResearch.Location = New System.Drawing.Point(184, 168)
        Me.cmdResearch.Size = New System.Drawing.Size(56, 22)
        Me.cmdResearch.Text = "Research"
        '
        'TextB1
        '
        Me.TextB1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TextB1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TextB1.ForeColor = System.Drawing.Color.Yellow
        Me.TextB1.Location = New System.Drawing.Point(0, 168)
        Me.TextB1.Size = New System.Drawing.Size(186, 21)
        Me.TextB1.Text = ""
        '
        'PB1
        '
        Me.PB1.Image = CType(resources.GetObject("PB1.Image"), System.Drawing.Image)
        Me.PB1.Size = New System.Drawing.Size(240, 168)
        Me.PB1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'ilPlanets
        '
        Me.ilPlanets.Images.Add(CType(resources.GetObject("resource"), System.Drawing.Image))
        Me.ilPlanets.Images.Add(CType(resources.GetObject("resource1"), System.Drawing.Image))
        Me.ilPlanets.Images.Add(CType(resources.GetObject("resource2"), System.Drawing.Image))
        Me.ilPlanets.Images.Add(CType(resources.GetObject("resource3"), System.Drawing.Image))
        Me.ilPlanets.Images.Add(CType(resources.GetObject("resource4"), System.Drawing.Image))
        Me.ilPlanets.ImageSize = New System.Drawing.Size(10, 9)
        '
        'pPlayerStat
        '
        Me.pPlayerStat.BackColor = System.Drawing.Color.Black
        Me.pPlayerStat.Controls.Add(Me.lTurnNum)
        Me.pPlayerStat.Controls.Add(Me.cmdHBS)
        Me.pPlayerStat.Controls.Add(Me.txtResPerTurn)
        Me.pPlayerStat.Controls.Add(Me.txtResourcesNum)
        Me.pPlayerStat.Controls.Add(Me.txtAssaultNum)
        Me.pPlayerStat.Controls.Add(Me.txtTroopsNum)
        Me.pPlayerStat.Controls.Add(Me.pbPlayerStat)
        Me.pPlayerStat.Controls.Add(Me.lHomeBaseSector)
        Me.pPlayerStat.Controls.Add(Me.Lab2)
        Me.pPlayerStat.Controls.Add(Me.Lab3)
        Me.pPlayerStat.Controls.Add(Me.Lab4)
        Me.pPlayerStat.Controls.Add(Me.Lab5)
        Me.pPlayerStat.Controls.Add(Me.Lab6)
        Me.pPlayerStat.Controls.Add(Me.txtPlanetsNum)
        Me.pPlayerStat.Location = New System.Drawing.Point(0, 320)
        Me.pPlayerStat.Size = New System.Drawing.Size(240, 296)
        '
        'lTurnNum
        '
        Me.lTurnNum.ForeColor = System.Drawing.Color.GreenYellow
        Me.lTurnNum.Location = New System.Drawing.Point(48, 232)
        Me.lTurnNum.Size = New System.Drawing.Size(136, 16)
        Me.lTurnNum.Text = "Turn Number : 1"
        Me.lTurnNum.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cmdHBS
        '
        Me.cmdHBS.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.cmdHBS.Location = New System.Drawing.Point(88, 256)
        Me.cmdHBS.Size = New System.Drawing.Size(64, 20)
        Me.cmdHBS.Text = "OK"
        '
        'txtResPerTurn
        '
        Me.txtResPerTurn.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtResPerTurn.Location = New System.Drawing.Point(152, 192)
        Me.txtResPerTurn.Size = New System.Drawing.Size(48, 22)
        Me.txtResPerTurn.Text = ""
        '
        'txtResourcesNum
        '
        Me.txtResourcesNum.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtResourcesNum.Location = New System.Drawing.Point(152, 160)
        Me.txtResourcesNum.Size = New System.Drawing.Size(48, 22)
        Me.txtResourcesNum.Text = ""
        '
        'txtAssaultNum
        '
        Me.txtAssaultNum.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtAssaultNum.Location = New System.Drawing.Point(152, 128)
        Me.txtAssaultNum.Size = New System.Drawing.Size(48, 22)
        Me.txtAssaultNum.Text = ""
        '
        'txtTroopsNum
        '
        Me.txtTroopsNum.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtTroopsNum.Location = New System.Drawing.Point(152, 96)
        Me.txtTroopsNum.Size = New System.Drawing.Size(48, 22)
        Me.txtTroopsNum.Text = ""
        '
        'pbPlayerStat
        '
        Me.pbPlayerStat.Location = New System.Drawing.Point(161, 16)
        Me.pbPlayerStat.Size = New System.Drawing.Size(63, 40)
        '
        'lHomeBaseSector
        '
        Me.lHomeBaseSector.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lHomeBaseSector.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lHomeBaseSector.Location = New System.Drawing.Point(10, 24)
        Me.lHomeBaseSector.Size = New System.Drawing.Size(152, 20)
        Me.lHomeBaseSector.Text = "Home Base Sector: A-1"
        '
        'Lab2
        '
        Me.Lab2.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lab2.Location = New System.Drawing.Point(16, 72)
        Me.Lab2.Size = New System.Drawing.Size(104, 16)
        Me.Lab2.Text = "Planets"
        '
        'Lab3
        '
        Me.Lab3.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lab3.Location = New System.Drawing.Point(16, 104)
        Me.Lab3.Size = New System.Drawing.Size(104, 16)
        Me.Lab3.Text = "Troops"
        '
        'Lab4
        '
        Me.Lab4.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lab4.Location = New System.Drawing.Point(16, 136)
        Me.Lab4.Size = New System.Drawing.Size(104, 16)
        Me.Lab4.Text = "Mechs"
        '
        'Lab5
        '
        Me.Lab5.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lab5.Location = New System.Drawing.Point(16, 168)
        Me.Lab5.Size = New System.Drawing.Size(104, 16)
        Me.Lab5.Text = "Total Resources"
        '
        'Lab6
        '
        Me.Lab6.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lab6.Location = New System.Drawing.Point(16, 200)
        Me.Lab6.Size = New System.Drawing.Size(112, 16)
        Me.Lab6.Text = "Resources Per Turn"
        '
        'txtPlanetsNum
        '
        Me.txtPlanetsNum.BackColor = System.Drawing.SystemColors.Window
        Me.txtPlanetsNum.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtPlanetsNum.Location = New System.Drawing.Point(152, 64)
        Me.txtPlanetsNum.Size = New System.Drawing.Size(48, 22)
        Me.txtPlanetsNum.Text = ""
        '
        'pCost
        '
        Me.pCost.BackColor = System.Drawing.Color.Black
        Me.pCost.Controls.Add(Me.lhsbValue)
        Me.pCost.Controls.Add(Me.cmdCostOK)
        Me.pCost.Controls.Add(Me.cmdCostCancel)
        Me.pCost.Controls.Add(Me.hsbCost)
        Me.pCost.Controls.Add(Me.txtTotal)
        Me.pCost.Controls.Add(Me.labCost)
        Me.pCost.Controls.Add(Me.labItem)
        Me.pCost.Location = New System.Drawing.Point(256, 8)
        Me.pCost.Size = New System.Drawing.Size(240, 160)
        '
        'lhsbValue
        '
        Me.lhsbValue.ForeColor = System.Drawing.Color.GreenYellow
        Me.lhsbValue.Location = New System.Drawing.Point(197, 80)
        Me.lhsbValue.Size = New System.Drawing.Size(24, 17)
        Me.lhsbValue.Text = "0"
        '
        'cmdCostOK
        '
        Me.cmdCostOK.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.cmdCostOK.Location = New System.Drawing.Point(120, 112)
        Me.cmdCostOK.Size = New System.Drawing.Size(48, 20)
        Me.cmdCostOK.Text = "OK"
        '
        'cmdCostCancel
        '
        Me.cmdCostCancel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.cmdCostCancel.Location = New System.Drawing.Point(64, 112)
        Me.cmdCostCancel.Size = New System.Drawing.Size(56, 20)
        Me.cmdCostCancel.Text = "Cancel"
        '
        'hsbCost
        '
        Me.hsbCost.LargeChange = 2
        Me.hsbCost.Location = New System.Drawing.Point(48, 80)
        Me.hsbCost.Maximum = 15
        Me.hsbCost.Size = New System.Drawing.Size(136, 17)
        '
        'txtTotal
        '
        Me.txtTotal.BackColor = System.Drawing.Color.White
        Me.txtTotal.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtTotal.Location = New System.Drawing.Point(128, 17)
        Me.txtTotal.Size = New System.Drawing.Size(56, 22)
        Me.txtTotal.Text = ""
        '
        'labCost
        '
        Me.labCost.ForeColor = System.Drawing.Color.GreenYellow
        Me.labCost.Location = New System.Drawing.Point(56, 18)
        Me.labCost.Size = New System.Drawing.Size(72, 20)
        Me.labCost.Text = "Cost"
        Me.labCost.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'labItem
        '
        Me.labItem.ForeColor = System.Drawing.Color.GreenYellow
        Me.labItem.Location = New System.Drawing.Point(8, 48)
        Me.labItem.Size = New System.Drawing.Size(224, 20)
        Me.labItem.Text = "Item"
        Me.labItem.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'pGeneralInfo
        '
        Me.pGeneralInfo.BackColor = System.Drawing.Color.Black
        Me.pGeneralInfo.Controls.Add(Me.cmdGenInfo)
        Me.pGeneralInfo.Controls.Add(Me.txtAI)
        Me.pGeneralInfo.Controls.Add(Me.lAILevel)
        Me.pGeneralInfo.Controls.Add(Me.txtVictory)
        Me.pGeneralInfo.Controls.Add(Me.lVictory)
        Me.pGeneralInfo.Controls.Add(Me.txtGalaxy)
        Me.pGeneralInfo.Controls.Add(Me.lGalaxy)
        Me.pGeneralInfo.Controls.Add(Me.txtPlayers)
        Me.pGeneralInfo.Controls.Add(Me.lPlayers)
        Me.pGeneralInfo.Controls.Add(Me.lGeneralInfo)
        Me.pGeneralInfo.Location = New System.Drawing.Point(264, 320)
        Me.pGeneralInfo.Size = New System.Drawing.Size(240, 296)
        '
        'cmdGenInfo
        '
        Me.cmdGenInfo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.cmdGenInfo.Location = New System.Drawing.Point(88, 267)
        Me.cmdGenInfo.Size = New System.Drawing.Size(56, 20)
        Me.cmdGenInfo.Text = "OK"
        '
        'txtAI
        '
        Me.txtAI.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtAI.Location = New System.Drawing.Point(10, 240)
        Me.txtAI.Size = New System.Drawing.Size(222, 22)
        Me.txtAI.Text = ""
        '
        'lAILevel
        '
        Me.lAILevel.ForeColor = System.Drawing.Color.GreenYellow
        Me.lAILevel.Location = New System.Drawing.Point(10, 224)
        Me.lAILevel.Size = New System.Drawing.Size(160, 16)
        Me.lAILevel.Text = "Artificial Intelligence Level"
        '
        'txtVictory
        '
        Me.txtVictory.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtVictory.Location = New System.Drawing.Point(10, 192)
        Me.txtVictory.Size = New System.Drawing.Size(222, 22)
        Me.txtVictory.Text = ""
        '
        'lVictory
        '
        Me.lVictory.ForeColor = System.Drawing.Color.GreenYellow
        Me.lVictory.Location = New System.Drawing.Point(10, 176)
        Me.lVictory.Size = New System.Drawing.Size(112, 16)
        Me.lVictory.Text = "Victory Condition"
        '
        'txtGalaxy
        '
        Me.txtGalaxy.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.txtGalaxy.Location = New System.Drawing.Point(10, 144)
        Me.txtGalaxy.Size = New System.Drawing.Size(222, 21)
        Me.txtGalaxy.Text = ""
        '
        'lGalaxy
        '
        Me.lGalaxy.ForeColor = System.Drawing.Color.GreenYellow
        Me.lGalaxy.Location = New System.Drawing.Point(10, 128)
        Me.lGalaxy.Size = New System.Drawing.Size(88, 16)
        Me.lGalaxy.Text = "Galaxy"
        '
        'txtPlayers
        '
        Me.txtPlayers.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtPlayers.Location = New System.Drawing.Point(10, 56)
        Me.txtPlayers.Multiline = True
        Me.txtPlayers.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtPlayers.Size = New System.Drawing.Size(222, 64)
        Me.txtPlayers.Text = ""
        '
        'lPlayers
        '
        Me.lPlayers.ForeColor = System.Drawing.Color.GreenYellow
        Me.lPlayers.Location = New System.Drawing.Point(10, 40)
        Me.lPlayers.Size = New System.Drawing.Size(88, 16)
        Me.lPlayers.Text = "Players"
        '
        'lGeneralInfo
        '
        Me.lGeneralInfo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lGeneralInfo.ForeColor = System.Drawing.Color.White
        Me.lGeneralInfo.Location = New System.Drawing.Point(48, 9)
        Me.lGeneralInfo.Size = New System.Drawing.Size(136, 20)
        Me.lGeneralInfo.Text = "General Information"
        '
        'PictureBox20
        '
        Me.PictureBox20.Location = New System.Drawing.Point(53, 236)
        Me.PictureBox20.Size = New System.Drawing.Size(19, 34)
        '
        'ilBackGround
        '
        Me.ilBackGround.Images.Add(CType(resources.GetObject("resource5"), System.Drawing.Image))
        Me.ilBackGround.Images.Add(CType(resources.GetObject("resource6"), System.Drawing.Image))
        Me.ilBackGround.Images.Add(CType(resources.GetObject("resource7"), System.Drawing.Image))
        Me.ilBackGround.ImageSize = New System.Drawing.Size(240, 166)
        '
        'pbNuclear
        '
        Me.pbNuclear.Image = CType(resources.GetObject("pbNuclear.Image"), System.Drawing.Image)
        Me.pbNuclear.Location = New System.Drawing.Point(272, 200)
        Me.pbNuclear.Size = New System.Drawing.Size(10, 9)
        '
        'frmBattle1
        '
        Me.BackColor = System.Drawing.Color.Black
        Me.ForeColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(240, 296)
        Me.Controls.Add(Me.pbNuclear)
        Me.Controls.Add(Me.pGeneralInfo)
        Me.Controls.Add(Me.pCost)
        Me.Controls.Add(Me.pPlayerStat)
        Me.Controls.Add(Me.pPlanet)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Text = "Pocket 4000 AD"

    End Sub
#End Region

End Class
