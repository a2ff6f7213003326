Partial Class frmAnnounce
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents pWinGame As System.Windows.Forms.Panel
    Friend WithEvents lWin As System.Windows.Forms.Label
    Friend WithEvents cmdContinue As System.Windows.Forms.Button
    Friend WithEvents pbPlasmaRifle As System.Windows.Forms.PictureBox
    Friend WithEvents cmdEnd As System.Windows.Forms.Button
    Friend WithEvents lMessage As System.Windows.Forms.Label
    Friend WithEvents lLoss As System.Windows.Forms.Label
    Friend WithEvents pbWin As System.Windows.Forms.PictureBox
    Friend WithEvents pbLoss As System.Windows.Forms.PictureBox
    Friend WithEvents lDefeat As System.Windows.Forms.Label
    Friend WithEvents cmdLossOK As System.Windows.Forms.Button
    Friend WithEvents pLossGame As System.Windows.Forms.Panel
    Friend WithEvents lDefeatName As System.Windows.Forms.Label
    Friend WithEvents lTech As System.Windows.Forms.Label
    Friend WithEvents pbTech As System.Windows.Forms.PictureBox
    Friend WithEvents lTechDesc As System.Windows.Forms.Label
    Friend WithEvents cmdTechOK As System.Windows.Forms.Button
    Friend WithEvents pTech As System.Windows.Forms.Panel
    Friend WithEvents pbUltraWarp As System.Windows.Forms.PictureBox
    Friend WithEvents pAnnounce As System.Windows.Forms.Panel
    Friend WithEvents pbAnnounce As System.Windows.Forms.PictureBox
    Friend WithEvents lAnn1 As System.Windows.Forms.Label
    Friend WithEvents lAnn2 As System.Windows.Forms.Label
    Friend WithEvents lAnn3 As System.Windows.Forms.Label
    Friend WithEvents lAnn4 As System.Windows.Forms.Label
    Friend WithEvents cmdAnnOK As System.Windows.Forms.Button
    Friend WithEvents pbJammer As System.Windows.Forms.PictureBox
    Friend WithEvents pbCloaking As System.Windows.Forms.PictureBox
    Friend WithEvents pbScience1 As System.Windows.Forms.PictureBox
    Friend WithEvents pbScience2 As System.Windows.Forms.PictureBox
    Friend WithEvents pbWarpScan As System.Windows.Forms.PictureBox
    Friend WithEvents pbBioRocket As System.Windows.Forms.PictureBox
    Friend WithEvents pbMissile1 As System.Windows.Forms.PictureBox
    Friend WithEvents pbSabotage As System.Windows.Forms.PictureBox
    Friend WithEvents pbShield As System.Windows.Forms.PictureBox
    Friend WithEvents pbAquaFarm As System.Windows.Forms.PictureBox
    Friend WithEvents pbPlasmaShipShield As System.Windows.Forms.PictureBox
    Friend WithEvents pbProbabilityDrive As System.Windows.Forms.PictureBox
    Friend WithEvents pbWormHole As System.Windows.Forms.PictureBox
    Friend WithEvents pbMech As System.Windows.Forms.PictureBox
    Friend WithEvents pbPlanetShield As System.Windows.Forms.PictureBox
    Friend WithEvents pbResource As System.Windows.Forms.PictureBox
    Friend WithEvents pbLaser As System.Windows.Forms.PictureBox
    Friend WithEvents pbPlasmaShield As System.Windows.Forms.PictureBox
    Friend WithEvents pbBeam As System.Windows.Forms.PictureBox
    Friend WithEvents pbExpanding As System.Windows.Forms.PictureBox
    Friend WithEvents pbBeamFailed As System.Windows.Forms.PictureBox
    Friend WithEvents pbBeamImpact As System.Windows.Forms.PictureBox
    Friend WithEvents pbDeepImpact As System.Windows.Forms.PictureBox
    Friend WithEvents pbContracting As System.Windows.Forms.PictureBox
    Friend WithEvents pbInvasionFail As System.Windows.Forms.PictureBox
    Friend WithEvents pbExplosion As System.Windows.Forms.PictureBox
    Friend WithEvents pbOverRun As System.Windows.Forms.PictureBox
    Friend WithEvents pbVictorious As System.Windows.Forms.PictureBox
    Friend WithEvents pbCaptured As System.Windows.Forms.PictureBox
    Friend WithEvents pbBioFailed As System.Windows.Forms.PictureBox
    Friend WithEvents pbDeepScanner As System.Windows.Forms.PictureBox

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmAnnounce))
        Me.pWinGame = New System.Windows.Forms.Panel()
        Me.cmdEnd = New System.Windows.Forms.Button()
        Me.cmdContinue = New System.Windows.Forms.Button()
        Me.lMessage = New System.Windows.Forms.Label()
        Me.lWin = New System.Windows.Forms.Label()
        Me.pbWin = New System.Windows.Forms.PictureBox()
        Me.pLossGame = New System.Windows.Forms.Panel()
        Me.cmdLossOK = New System.Windows.Forms.Button()
        Me.lDefeatName = New System.Windows.Forms.Label()
        Me.lDefeat = New System.Windows.Forms.Label()
        Me.pbLoss = New System.Windows.Forms.PictureBox()
        Me.lLoss = New System.Windows.Forms.Label()
        Me.pTech = New System.Windows.Forms.Panel()
        Me.cmdTechOK = New System.Windows.Forms.Button()
        Me.lTechDesc = New System.Windows.Forms.Label()
        Me.pbTech = New System.Windows.Forms.PictureBox()
        Me.lTech = New System.Windows.Forms.Label()
        Me.pAnnounce = New System.Windows.Forms.Panel()
        Me.cmdAnnOK = New System.Windows.Forms.Button()
        Me.lAnn4 = New System.Windows.Forms.Label()
        Me.lAnn3 = New System.Windows.Forms.Label()
        Me.lAnn2 = New System.Windows.Forms.Label()
        Me.lAnn1 = New System.Windows.Forms.Label()
        Me.pbAnnounce = New System.Windows.Forms.PictureBox()
        Me.pbJammer = New System.Windows.Forms.PictureBox()
        Me.pbCloaking = New System.Windows.Forms.PictureBox()
        Me.pbScience1 = New System.Windows.Forms.PictureBox()
        Me.pbScience2 = New System.Windows.Forms.PictureBox()
        Me.pbWarpScan = New System.Windows.Forms.PictureBox()
        Me.pbMissile1 = New System.Windows.Forms.PictureBox()
        Me.pbShield = New System.Windows.Forms.PictureBox()
        Me.pbAquaFarm = New System.Windows.Forms.PictureBox()
        Me.pbPlasmaShipShield = New System.Windows.Forms.PictureBox()
        Me.pbProbabilityDrive = New System.Windows.Forms.PictureBox()
        Me.pbWormHole = New System.Windows.Forms.PictureBox()
        Me.pbMech = New System.Windows.Forms.PictureBox()
        Me.pbPlanetShield = New System.Windows.Forms.PictureBox()
        Me.pbResource = New System.Windows.Forms.PictureBox()
        Me.pbLaser = New System.Windows.Forms.PictureBox()
        Me.pbBioRocket = New System.Windows.Forms.PictureBox()
        Me.pbUltraWarp = New System.Windows.Forms.PictureBox()
        Me.pbPlasmaRifle = New System.Windows.Forms.PictureBox()
        Me.pbPlasmaShield = New System.Windows.Forms.PictureBox()
        Me.pbBeam = New System.Windows.Forms.PictureBox()
        Me.pbExpanding = New System.Windows.Forms.PictureBox()
        Me.pbBeamFailed = New System.Windows.Forms.PictureBox()
        Me.pbBeamImpact = New System.Windows.Forms.PictureBox()
        Me.pbDeepImpact = New System.Windows.Forms.PictureBox()
        Me.pbContracting = New System.Windows.Forms.PictureBox()
        Me.pbInvasionFail = New System.Windows.Forms.PictureBox()
        Me.pbExplosion = New System.Windows.Forms.PictureBox()
        Me.pbOverRun = New System.Windows.Forms.PictureBox()
        Me.pbVictorious = New System.Windows.Forms.PictureBox()
        Me.pbCaptured = New System.Windows.Forms.PictureBox()
        Me.pbSabotage = New System.Windows.Forms.PictureBox()
        Me.pbBioFailed = New System.Windows.Forms.PictureBox()
        Me.pbDeepScanner = New System.Windows.Forms.PictureBox()
        '
        'pWinGame
        '
        Me.pWinGame.BackColor = System.Drawing.Color.Black
        Me.pWinGame.Controls.Add(Me.cmdEnd)
        Me.pWinGame.Controls.Add(Me.cmdContinue)
        Me.pWinGame.Controls.Add(Me.lMessage)
        Me.pWinGame.Controls.Add(Me.lWin)
        Me.pWinGame.Controls.Add(Me.pbWin)
        Me.pWinGame.Location = New System.Drawing.Point(264, 0)
        Me.pWinGame.Size = New System.Drawing.Size(240, 296)
        '
        'cmdEnd
        '
        Me.cmdEnd.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.cmdEnd.Location = New System.Drawing.Point(128, 261)
        Me.cmdEnd.Size = New System.Drawing.Size(96, 20)
        Me.cmdEnd.Text = "End Game"
        '
        'cmdContinue
        '
        Me.cmdContinue.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.cmdContinue.Location = New System.Drawing.Point(16, 261)
        Me.cmdContinue.Size = New System.Drawing.Size(104, 20)
        Me.cmdContinue.Text = "Continue Game"
        '
        'lMessage
        '
        Me.lMessage.ForeColor = System.Drawing.Color.GreenYellow
        Me.lMessage.Location = New System.Drawing.Point(18, 194)
        Me.lMessage.Size = New System.Drawing.Size(208, 55)
        Me.lMessage.Text = "As the winner, you have the option " + _
        "of stopping now or continuing to play the game."
        Me.lMessage.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lWin
        '
        Me.lWin.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lWin.ForeColor = System.Drawing.Color.GreenYellow
        Me.lWin.Location = New System.Drawing.Point(56, 13)
        Me.lWin.Size = New System.Drawing.Size(120, 16)
        Me.lWin.Text = "You Have Won !"
        Me.lWin.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'pbWin
        '
        Me.pbWin.Image = CType(resources.GetObject("pbWin.Image"), System.Drawing.Image)
        Me.pbWin.Location = New System.Drawing.Point(12, 31)
        Me.pbWin.Size = New System.Drawing.Size(216, 152)
        '
        'pLossGame
        '
        Me.pLossGame.BackColor = System.Drawing.Color.Black
        Me.pLossGame.Controls.Add(Me.cmdLossOK)
        Me.pLossGame.Controls.Add(Me.lDefeatName)
        Me.pLossGame.Controls.Add(Me.lDefeat)
        Me.pLossGame.Controls.Add(Me.pbLoss)
        Me.pLossGame.Controls.Add(Me.lLoss)
        Me.pLossGame.Size = New System.Drawing.Size(240, 296)
        '
        'cmdLossOK
        '
        Me.cmdLossOK.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.cmdLossOK.Location = New System.Drawing.Point(81, 256)
        Me.cmdLossOK.Text = "OK"
        '
        'lDefeatName
        '
        Me.lDefeatName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lDefeatName.ForeColor = System.Drawing.Color.GreenYellow
        Me.lDefeatName.Location = New System.Drawing.Point(40, 233)
        Me.lDefeatName.Size = New System.Drawing.Size(152, 14)
        Me.lDefeatName.Text = "Label1"
        Me.lDefeatName.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lDefeat
        '
        Me.lDefeat.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.lDefeat.ForeColor = System.Drawing.Color.GreenYellow
        Me.lDefeat.Location = New System.Drawing.Point(48, 213)
        Me.lDefeat.Size = New System.Drawing.Size(144, 16)
        Me.lDefeat.Text = "You have been defeated by"
        Me.lDefeat.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'pbLoss
        '
        Me.pbLoss.Image = CType(resources.GetObject("pbLoss.Image"), System.Drawing.Image)
        Me.pbLoss.Location = New System.Drawing.Point(12, 37)
        Me.pbLoss.Size = New System.Drawing.Size(216, 168)
        '
        'lLoss
        '
        Me.lLoss.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lLoss.ForeColor = System.Drawing.Color.GreenYellow
        Me.lLoss.Location = New System.Drawing.Point(56, 16)
        Me.lLoss.Size = New System.Drawing.Size(128, 16)
        Me.lLoss.Text = "A Humiliating Loss !"
        '
        'pTech
        '
        Me.pTech.BackColor = System.Drawing.Color.Black
        Me.pTech.Controls.Add(Me.cmdTechOK)
        Me.pTech.Controls.Add(Me.lTechDesc)
        Me.pTech.Controls.Add(Me.pbTech)
        Me.pTech.Controls.Add(Me.lTech)
        Me.pTech.Location = New System.Drawing.Point(0, 328)
        Me.pTech.Size = New System.Drawing.Size(240, 296)
        '
        'cmdTechOK
        '
        Me.cmdTechOK.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.cmdTechOK.Location = New System.Drawing.Point(199, 267)
        Me.cmdTechOK.Size = New System.Drawing.Size(32, 20)
        Me.cmdTechOK.Text = "OK"
        '
        'lTechDesc
        '
        Me.lTechDesc.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.lTechDesc.ForeColor = System.Drawing.Color.GreenYellow
        Me.lTechDesc.Location = New System.Drawing.Point(10, 187)
        Me.lTechDesc.Size = New System.Drawing.Size(220, 96)
        Me.lTechDesc.Text = "Label1"
        '
        'pbTech
        '
        Me.pbTech.Location = New System.Drawing.Point(10, 35)
        Me.pbTech.Size = New System.Drawing.Size(220, 150)
        '
        'lTech
        '
        Me.lTech.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lTech.ForeColor = System.Drawing.Color.GreenYellow
        Me.lTech.Location = New System.Drawing.Point(10, 7)
        Me.lTech.Size = New System.Drawing.Size(220, 28)
        Me.lTech.Text = "Technology Announcement"
        Me.lTech.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'pAnnounce
        '
        Me.pAnnounce.BackColor = System.Drawing.Color.Black
        Me.pAnnounce.Controls.Add(Me.cmdAnnOK)
        Me.pAnnounce.Controls.Add(Me.lAnn4)
        Me.pAnnounce.Controls.Add(Me.lAnn3)
        Me.pAnnounce.Controls.Add(Me.lAnn2)
        Me.pAnnounce.Controls.Add(Me.lAnn1)
        Me.pAnnounce.Controls.Add(Me.pbAnnounce)
        Me.pAnnounce.Location = New System.Drawing.Point(264, 328)
        Me.pAnnounce.Size = New System.Drawing.Size(240, 296)
        '
        'cmdAnnOK
        '
        Me.cmdAnnOK.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.cmdAnnOK.Location = New System.Drawing.Point(88, 266)
        Me.cmdAnnOK.Size = New System.Drawing.Size(56, 20)
        Me.cmdAnnOK.Text = "OK"
        '
        'lAnn4
        '
        Me.lAnn4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.lAnn4.ForeColor = System.Drawing.Color.GreenYellow
        Me.lAnn4.Location = New System.Drawing.Point(16, 240)
        Me.lAnn4.Size = New System.Drawing.Size(216, 26)
        Me.lAnn4.Text = "Label4"
        '
        'lAnn3
        '
        Me.lAnn3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.lAnn3.ForeColor = System.Drawing.Color.GreenYellow
        Me.lAnn3.Location = New System.Drawing.Point(16, 213)
        Me.lAnn3.Size = New System.Drawing.Size(215, 26)
        Me.lAnn3.Text = "Label3"
        '
        'lAnn2
        '
        Me.lAnn2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.lAnn2.ForeColor = System.Drawing.Color.GreenYellow
        Me.lAnn2.Location = New System.Drawing.Point(16, 185)
        Me.lAnn2.Size = New System.Drawing.Size(216, 26)
        Me.lAnn2.Text = "Label2"
        '
        'lAnn1
        '
        Me.lAnn1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.lAnn1.ForeColor = System.Drawing.Color.GreenYellow
        Me.lAnn1.Location = New System.Drawing.Point(16, 159)
        Me.lAnn1.Size = New System.Drawing.Size(216, 26)
        Me.lAnn1.Text = "Label1"
        '
        'pbAnnounce
        '
        Me.pbAnnounce.Location = New System.Drawing.Point(9, 8)
        Me.pbAnnounce.Size = New System.Drawing.Size(220, 150)
        Me.pbAnnounce.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        '
        'pbJammer
        '
        Me.pbJammer.Image = CType(resources.GetObject("pbJammer.Image"), System.Drawing.Image)
        Me.pbJammer.Location = New System.Drawing.Point(640, 8)
        '
        'pbCloaking
        '
        Me.pbCloaking.Image = CType(resources.GetObject("pbCloaking.Image"), System.Drawing.Image)
        Me.pbCloaking.Location = New System.Drawing.Point(752, 8)
        '
        'pbScience1
        '
        Me.pbScience1.Image = CType(resources.GetObject("pbScience1.Image"), System.Drawing.Image)
        Me.pbScience1.Location = New System.Drawing.Point(528, 64)
        '
        'pbScience2
        '
        Me.pbScience2.Image = CType(resources.GetObject("pbScience2.Image"), System.Drawing.Image)
        Me.pbScience2.Location = New System.Drawing.Point(640, 64)
        '
        'pbWarpScan
        '
        Me.pbWarpScan.Image = CType(resources.GetObject("pbWarpScan.Image"), System.Drawing.Image)
        Me.pbWarpScan.Location = New System.Drawing.Point(752, 64)
        '
        'pbMissile1
        '
        Me.pbMissile1.Image = CType(resources.GetObject("pbMissile1.Image"), System.Drawing.Image)
        Me.pbMissile1.Location = New System.Drawing.Point(528, 120)
        '
        'pbShield
        '
        Me.pbShield.Image = CType(resources.GetObject("pbShield.Image"), System.Drawing.Image)
        Me.pbShield.Location = New System.Drawing.Point(640, 120)
        '
        'pbAquaFarm
        '
        Me.pbAquaFarm.Image = CType(resources.GetObject("pbAquaFarm.Image"), System.Drawing.Image)
        Me.pbAquaFarm.Location = New System.Drawing.Point(752, 120)
        '
        'pbPlasmaShipShield
        '
        Me.pbPlasmaShipShield.Image = CType(resources.GetObject("pbPlasmaShipShield.Image"), System.Drawing.Image)
        Me.pbPlasmaShipShield.Location = New System.Drawing.Point(528, 176)
        '
        'pbProbabilityDrive
        '
        Me.pbProbabilityDrive.Image = CType(resources.GetObject("pbProbabilityDrive.Image"), System.Drawing.Image)
        Me.pbProbabilityDrive.Location = New System.Drawing.Point(640, 176)
        '
        'pbWormHole
        '
        Me.pbWormHole.Image = CType(resources.GetObject("pbWormHole.Image"), System.Drawing.Image)
        Me.pbWormHole.Location = New System.Drawing.Point(752, 176)
        '
        'pbMech
        '
        Me.pbMech.Image = CType(resources.GetObject("pbMech.Image"), System.Drawing.Image)
        Me.pbMech.Location = New System.Drawing.Point(528, 232)
        '
        'pbPlanetShield
        '
        Me.pbPlanetShield.Image = CType(resources.GetObject("pbPlanetShield.Image"), System.Drawing.Image)
        Me.pbPlanetShield.Location = New System.Drawing.Point(640, 232)
        '
        'pbResource
        '
        Me.pbResource.Image = CType(resources.GetObject("pbResource.Image"), System.Drawing.Image)
        Me.pbResource.Location = New System.Drawing.Point(752, 232)
        '
        'pbLaser
        '
        Me.pbLaser.Image = CType(resources.GetObject("pbLaser.Image"), System.Drawing.Image)
        Me.pbLaser.Location = New System.Drawing.Point(528, 288)
        '
        'pbBioRocket
        '
        Me.pbBioRocket.Image = CType(resources.GetObject("pbBioRocket.Image"), System.Drawing.Image)
        Me.pbBioRocket.Location = New System.Drawing.Point(640, 288)
        '
        'pbUltraWarp
        '
        Me.pbUltraWarp.Image = CType(resources.GetObject("pbUltraWarp.Image"), System.Drawing.Image)
        Me.pbUltraWarp.Location = New System.Drawing.Point(752, 288)
        '
        'pbPlasmaRifle
        '
        Me.pbPlasmaRifle.Image = CType(resources.GetObject("pbPlasmaRifle.Image"), System.Drawing.Image)
        Me.pbPlasmaRifle.Location = New System.Drawing.Point(528, 344)
        '
        'pbPlasmaShield
        '
        Me.pbPlasmaShield.Image = CType(resources.GetObject("pbPlasmaShield.Image"), System.Drawing.Image)
        Me.pbPlasmaShield.Location = New System.Drawing.Point(640, 344)
        '
        'pbBeam
        '
        Me.pbBeam.Image = CType(resources.GetObject("pbBeam.Image"), System.Drawing.Image)
        Me.pbBeam.Location = New System.Drawing.Point(752, 344)
        '
        'pbExpanding
        '
        Me.pbExpanding.Image = CType(resources.GetObject("pbExpanding.Image"), System.Drawing.Image)
        Me.pbExpanding.Location = New System.Drawing.Point(528, 400)
        '
        'pbBeamFailed
        '
        Me.pbBeamFailed.Image = CType(resources.GetObject("pbBeamFailed.Image"), System.Drawing.Image)
        Me.pbBeamFailed.Location = New System.Drawing.Point(640, 400)
        '
        'pbBeamImpact
        '
        Me.pbBeamImpact.Image = CType(resources.GetObject("pbBeamImpact.Image"), System.Drawing.Image)
        Me.pbBeamImpact.Location = New System.Drawing.Point(752, 400)
        '
        'pbDeepImpact
        '
        Me.pbDeepImpact.Image = CType(resources.GetObject("pbDeepImpact.Image"), System.Drawing.Image)
        Me.pbDeepImpact.Location = New System.Drawing.Point(528, 456)
        '
        'pbContracting
        '
        Me.pbContracting.Image = CType(resources.GetObject("pbContracting.Image"), System.Drawing.Image)
        Me.pbContracting.Location = New System.Drawing.Point(640, 456)
        '
        'pbInvasionFail
        '
        Me.pbInvasionFail.Image = CType(resources.GetObject("pbInvasionFail.Image"), System.Drawing.Image)
        Me.pbInvasionFail.Location = New System.Drawing.Point(752, 456)
        '
        'pbExplosion
        '
        Me.pbExplosion.Image = CType(resources.GetObject("pbExplosion.Image"), System.Drawing.Image)
        Me.pbExplosion.Location = New System.Drawing.Point(640, 512)
        '
        'pbOverRun
        '
        Me.pbOverRun.Image = CType(resources.GetObject("pbOverRun.Image"), System.Drawing.Image)
        Me.pbOverRun.Location = New System.Drawing.Point(752, 512)
        '
        'pbVictorious
        '
        Me.pbVictorious.Image = CType(resources.GetObject("pbVictorious.Image"), System.Drawing.Image)
        Me.pbVictorious.Location = New System.Drawing.Point(528, 568)
        '
        'pbCaptured
        '
        Me.pbCaptured.Image = CType(resources.GetObject("pbCaptured.Image"), System.Drawing.Image)
        Me.pbCaptured.Location = New System.Drawing.Point(528, 512)
        '
        'pbSabotage
        '
        Me.pbSabotage.Image = CType(resources.GetObject("pbSabotage.Image"), System.Drawing.Image)
        Me.pbSabotage.Location = New System.Drawing.Point(640, 568)
        '
        'pbBioFailed
        '
        Me.pbBioFailed.Image = CType(resources.GetObject("pbBioFailed.Image"), System.Drawing.Image)
        Me.pbBioFailed.Location = New System.Drawing.Point(752, 568)
        '
        'pbDeepScanner
        '
        Me.pbDeepScanner.Image = CType(resources.GetObject("pbDeepScanner.Image"), System.Drawing.Image)
        Me.pbDeepScanner.Location = New System.Drawing.Point(528, 8)
        '
        'frmAnnounce
        '
        Me.BackColor = System.Drawing.Color.Black
        Me.ForeColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(240, 296)
        Me.Controls.Add(Me.pbBioFailed)
        Me.Controls.Add(Me.pbSabotage)
        Me.Controls.Add(Me.pbCaptured)
        Me.Controls.Add(Me.pbVictorious)
        Me.Controls.Add(Me.pbOverRun)
        Me.Controls.Add(Me.pbExplosion)
        Me.Controls.Add(Me.pbInvasionFail)
        Me.Controls.Add(Me.pbContracting)
        Me.Controls.Add(Me.pbDeepImpact)
        Me.Controls.Add(Me.pbBeamImpact)
        Me.Controls.Add(Me.pbBeamFailed)
        Me.Controls.Add(Me.pbExpanding)
        Me.Controls.Add(Me.pbBeam)
        Me.Controls.Add(Me.pbPlasmaShield)
        Me.Controls.Add(Me.pbPlasmaRifle)
        Me.Controls.Add(Me.pbUltraWarp)
        Me.Controls.Add(Me.pbBioRocket)
        Me.Controls.Add(Me.pbLaser)
        Me.Controls.Add(Me.pbResource)
        Me.Controls.Add(Me.pbPlanetShield)
        Me.Controls.Add(Me.pbMech)
        Me.Controls.Add(Me.pbWormHole)
        Me.Controls.Add(Me.pbProbabilityDrive)
        Me.Controls.Add(Me.pbPlasmaShipShield)
        Me.Controls.Add(Me.pbAquaFarm)
        Me.Controls.Add(Me.pbShield)
        Me.Controls.Add(Me.pbMissile1)
        Me.Controls.Add(Me.pbWarpScan)
        Me.Controls.Add(Me.pbScience2)
        Me.Controls.Add(Me.pbScience1)
        Me.Controls.Add(Me.pbCloaking)
        Me.Controls.Add(Me.pbJammer)
        Me.Controls.Add(Me.pbDeepScanner)
        Me.Controls.Add(Me.pAnnounce)
        Me.Controls.Add(Me.pTech)
        Me.Controls.Add(Me.pLossGame)
        Me.Controls.Add(Me.pWinGame)
        Me.Text = "Announcement"
    End Sub

End Class
