Partial Public Class frmResearch
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmResearch))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.pbSoundOnResearch = New System.Windows.Forms.PictureBox
        Me.pbSoundOffResearch = New System.Windows.Forms.PictureBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.lPlanetResearch = New System.Windows.Forms.Label
        Me.rbPlasmaShieldResearch = New System.Windows.Forms.RadioButton
        Me.rbPlanetShieldResearch = New System.Windows.Forms.RadioButton
        Me.rbMissileBase2Research = New System.Windows.Forms.RadioButton
        Me.rbMissileBase1Research = New System.Windows.Forms.RadioButton
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.lMilitaryResearch = New System.Windows.Forms.Label
        Me.rbLongIonResearch = New System.Windows.Forms.RadioButton
        Me.rbIonResearch = New System.Windows.Forms.RadioButton
        Me.rbLongBioResearch = New System.Windows.Forms.RadioButton
        Me.rbBioResearch = New System.Windows.Forms.RadioButton
        Me.rbMechResearch = New System.Windows.Forms.RadioButton
        Me.rbPlasmaResearch = New System.Windows.Forms.RadioButton
        Me.rbLaserResearch = New System.Windows.Forms.RadioButton
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.rbWormHoleResearch = New System.Windows.Forms.RadioButton
        Me.rbProbDriveResearch = New System.Windows.Forms.RadioButton
        Me.rbShieldsResearch = New System.Windows.Forms.RadioButton
        Me.rbCloakResearch = New System.Windows.Forms.RadioButton
        Me.rbUltraWarpResearch = New System.Windows.Forms.RadioButton
        Me.rbShipCapacityResearch = New System.Windows.Forms.RadioButton
        Me.rbShields2Research = New System.Windows.Forms.RadioButton
        Me.rbShields1Research = New System.Windows.Forms.RadioButton
        Me.lWarResearch = New System.Windows.Forms.Label
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.rbBarrenResearch = New System.Windows.Forms.RadioButton
        Me.rbAquaResearch = New System.Windows.Forms.RadioButton
        Me.rbBioHazardResearch = New System.Windows.Forms.RadioButton
        Me.rbImpResProdResearch = New System.Windows.Forms.RadioButton
        Me.lResourceResearch = New System.Windows.Forms.Label
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.rbWarpScannerResearch = New System.Windows.Forms.RadioButton
        Me.rbSJDeviceResearch = New System.Windows.Forms.RadioButton
        Me.rbLRScannerResearch = New System.Windows.Forms.RadioButton
        Me.rbSRScannerReasearch = New System.Windows.Forms.RadioButton
        Me.lScannerResearch = New System.Windows.Forms.Label
        Me.cmdTechTreeResearch = New System.Windows.Forms.Button
        Me.cmdBackResearch = New System.Windows.Forms.Button
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.TabControl2 = New System.Windows.Forms.TabControl
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.TabPage7 = New System.Windows.Forms.TabPage
        Me.PictureBox11 = New System.Windows.Forms.PictureBox
        Me.PictureBox10 = New System.Windows.Forms.PictureBox
        Me.PictureBox9 = New System.Windows.Forms.PictureBox
        Me.PictureBox8 = New System.Windows.Forms.PictureBox
        Me.PictureBox7 = New System.Windows.Forms.PictureBox
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.TabPage8 = New System.Windows.Forms.TabPage
        Me.PictureBox18 = New System.Windows.Forms.PictureBox
        Me.PictureBox17 = New System.Windows.Forms.PictureBox
        Me.PictureBox16 = New System.Windows.Forms.PictureBox
        Me.PictureBox15 = New System.Windows.Forms.PictureBox
        Me.PictureBox14 = New System.Windows.Forms.PictureBox
        Me.PictureBox13 = New System.Windows.Forms.PictureBox
        Me.PictureBox12 = New System.Windows.Forms.PictureBox
        Me.TabPage9 = New System.Windows.Forms.TabPage
        Me.PictureBox22 = New System.Windows.Forms.PictureBox
        Me.PictureBox21 = New System.Windows.Forms.PictureBox
        Me.PictureBox20 = New System.Windows.Forms.PictureBox
        Me.PictureBox19 = New System.Windows.Forms.PictureBox
        Me.TabPage10 = New System.Windows.Forms.TabPage
        Me.PictureBox26 = New System.Windows.Forms.PictureBox
        Me.PictureBox25 = New System.Windows.Forms.PictureBox
        Me.PictureBox24 = New System.Windows.Forms.PictureBox
        Me.PictureBox23 = New System.Windows.Forms.PictureBox
        Me.cmdTreeOK = New System.Windows.Forms.Button
        Me.txtTree = New System.Windows.Forms.TextBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.pAmount = New System.Windows.Forms.Panel
        Me.cmdCancelAllocation = New System.Windows.Forms.Button
        Me.txtTechTree = New System.Windows.Forms.Button
        Me.cmdResearch = New System.Windows.Forms.Button
        Me.txtTotal = New System.Windows.Forms.TextBox
        Me.lTotal = New System.Windows.Forms.Label
        Me.hsbAmount = New System.Windows.Forms.HScrollBar
        Me.lName = New System.Windows.Forms.Label
        Me.txtAvailResource = New System.Windows.Forms.TextBox
        Me.txtCostPerTeam = New System.Windows.Forms.TextBox
        Me.lAvail = New System.Windows.Forms.Label
        Me.lCost = New System.Windows.Forms.Label
        Me.lRTAllocation = New System.Windows.Forms.Label
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Black
        Me.Panel1.Controls.Add(Me.pbSoundOnResearch)
        Me.Panel1.Controls.Add(Me.pbSoundOffResearch)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.cmdTechTreeResearch)
        Me.Panel1.Controls.Add(Me.cmdBackResearch)
        Me.Panel1.Size = New System.Drawing.Size(240, 296)
        '
        'pbSoundOnResearch
        '
        Me.pbSoundOnResearch.Image = CType(resources.GetObject("pbSoundOnResearch.Image"), System.Drawing.Image)
        Me.pbSoundOnResearch.Location = New System.Drawing.Point(67, 264)
        Me.pbSoundOnResearch.Size = New System.Drawing.Size(21, 21)
        '
        'pbSoundOffResearch
        '
        Me.pbSoundOffResearch.Image = CType(resources.GetObject("pbSoundOffResearch.Image"), System.Drawing.Image)
        Me.pbSoundOffResearch.Location = New System.Drawing.Point(66, 264)
        Me.pbSoundOffResearch.Size = New System.Drawing.Size(21, 21)
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Black
        Me.Panel2.Controls.Add(Me.TabControl1)
        Me.Panel2.Location = New System.Drawing.Point(8, 8)
        Me.Panel2.Size = New System.Drawing.Size(224, 252)
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.ForeColor = System.Drawing.Color.Black
        Me.TabControl1.Size = New System.Drawing.Size(224, 252)
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.lPlanetResearch)
        Me.TabPage1.Controls.Add(Me.rbPlasmaShieldResearch)
        Me.TabPage1.Controls.Add(Me.rbPlanetShieldResearch)
        Me.TabPage1.Controls.Add(Me.rbMissileBase2Research)
        Me.TabPage1.Controls.Add(Me.rbMissileBase1Research)
        Me.TabPage1.Location = New System.Drawing.Point(4, 4)
        Me.TabPage1.Size = New System.Drawing.Size(562, 226)
        Me.TabPage1.Text = "Planetary"
        '
        'lPlanetResearch
        '
        Me.lPlanetResearch.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lPlanetResearch.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lPlanetResearch.Location = New System.Drawing.Point(48, 16)
        Me.lPlanetResearch.Size = New System.Drawing.Size(128, 20)
        Me.lPlanetResearch.Text = "Planetary Research"
        Me.lPlanetResearch.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'rbPlasmaShieldResearch
        '
        Me.rbPlasmaShieldResearch.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.rbPlasmaShieldResearch.Location = New System.Drawing.Point(16, 144)
        Me.rbPlasmaShieldResearch.Size = New System.Drawing.Size(192, 20)
        Me.rbPlasmaShieldResearch.Text = "Plasma Shield"
        '
        'rbPlanetShieldResearch
        '
        Me.rbPlanetShieldResearch.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.rbPlanetShieldResearch.Location = New System.Drawing.Point(16, 112)
        Me.rbPlanetShieldResearch.Size = New System.Drawing.Size(192, 20)
        Me.rbPlanetShieldResearch.Text = "Planetary Shield"
        '
        'rbMissileBase2Research
        '
        Me.rbMissileBase2Research.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.rbMissileBase2Research.Location = New System.Drawing.Point(16, 80)
        Me.rbMissileBase2Research.Size = New System.Drawing.Size(192, 20)
        Me.rbMissileBase2Research.Text = "Missile Base - Level 2"
        '
        'rbMissileBase1Research
        '
        Me.rbMissileBase1Research.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.rbMissileBase1Research.Location = New System.Drawing.Point(16, 48)
        Me.rbMissileBase1Research.Size = New System.Drawing.Size(192, 20)
        Me.rbMissileBase1Research.Text = "Missile Base - Level 1"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.lMilitaryResearch)
        Me.TabPage2.Controls.Add(Me.rbLongIonResearch)
        Me.TabPage2.Controls.Add(Me.rbIonResearch)
        Me.TabPage2.Controls.Add(Me.rbLongBioResearch)
        Me.TabPage2.Controls.Add(Me.rbBioResearch)
        Me.TabPage2.Controls.Add(Me.rbMechResearch)
        Me.TabPage2.Controls.Add(Me.rbPlasmaResearch)
        Me.TabPage2.Controls.Add(Me.rbLaserResearch)
        Me.TabPage2.Location = New System.Drawing.Point(4, 4)
        Me.TabPage2.Size = New System.Drawing.Size(562, 226)
        Me.TabPage2.Text = "Military"
        '
        'lMilitaryResearch
        '
        Me.lMilitaryResearch.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lMilitaryResearch.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lMilitaryResearch.Location = New System.Drawing.Point(56, 16)
        Me.lMilitaryResearch.Size = New System.Drawing.Size(120, 20)
        Me.lMilitaryResearch.Text = "Military Research"
        Me.lMilitaryResearch.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'rbLongIonResearch
        '
        Me.rbLongIonResearch.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.rbLongIonResearch.Location = New System.Drawing.Point(16, 192)
        Me.rbLongIonResearch.Size = New System.Drawing.Size(192, 16)
        Me.rbLongIonResearch.Text = "Long-Range Ion Beam"
        '
        'rbIonResearch
        '
        Me.rbIonResearch.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.rbIonResearch.Location = New System.Drawing.Point(16, 168)
        Me.rbIonResearch.Size = New System.Drawing.Size(192, 16)
        Me.rbIonResearch.Text = "Ion Beam"
        '
        'rbLongBioResearch
        '
        Me.rbLongBioResearch.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.rbLongBioResearch.Location = New System.Drawing.Point(16, 144)
        Me.rbLongBioResearch.Size = New System.Drawing.Size(192, 16)
        Me.rbLongBioResearch.Text = "Long-Range BioHazard Rocket"
        '
        'rbBioResearch
        '
        Me.rbBioResearch.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.rbBioResearch.Location = New System.Drawing.Point(16, 120)
        Me.rbBioResearch.Size = New System.Drawing.Size(192, 16)
        Me.rbBioResearch.Text = "BioHazard Rocket"
        '
        'rbMechResearch
        '
        Me.rbMechResearch.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.rbMechResearch.Location = New System.Drawing.Point(16, 96)
        Me.rbMechResearch.Size = New System.Drawing.Size(192, 16)
        Me.rbMechResearch.Text = "Mechanized Assault Units"
        '
        'rbPlasmaResearch
        '
        Me.rbPlasmaResearch.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.rbPlasmaResearch.Location = New System.Drawing.Point(16, 72)
        Me.rbPlasmaResearch.Size = New System.Drawing.Size(192, 16)
        Me.rbPlasmaResearch.Text = "Plasma Rifle"
        '
        'rbLaserResearch
        '
        Me.rbLaserResearch.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.rbLaserResearch.Location = New System.Drawing.Point(16, 48)
        Me.rbLaserResearch.Size = New System.Drawing.Size(192, 16)
        Me.rbLaserResearch.Text = "Laser Rifle"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.rbWormHoleResearch)
        Me.TabPage3.Controls.Add(Me.rbProbDriveResearch)
        Me.TabPage3.Controls.Add(Me.rbShieldsResearch)
        Me.TabPage3.Controls.Add(Me.rbCloakResearch)
        Me.TabPage3.Controls.Add(Me.rbUltraWarpResearch)
        Me.TabPage3.Controls.Add(Me.rbShipCapacityResearch)
        Me.TabPage3.Controls.Add(Me.rbShields2Research)
        Me.TabPage3.Controls.Add(Me.rbShields1Research)
        Me.TabPage3.Controls.Add(Me.lWarResearch)
        Me.TabPage3.Location = New System.Drawing.Point(4, 4)
        Me.TabPage3.Size = New System.Drawing.Size(562, 226)
        Me.TabPage3.Text = "War Ships"
        '
        'rbWormHoleResearch
        '
        Me.rbWormHoleResearch.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.rbWormHoleResearch.Location = New System.Drawing.Point(16, 204)
        Me.rbWormHoleResearch.Size = New System.Drawing.Size(192, 20)
        Me.rbWormHoleResearch.Text = "Worm Hole Generator"
        '
        'rbProbDriveResearch
        '
        Me.rbProbDriveResearch.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.rbProbDriveResearch.Location = New System.Drawing.Point(16, 180)
        Me.rbProbDriveResearch.Size = New System.Drawing.Size(192, 20)
        Me.rbProbDriveResearch.Text = "Probability Drive"
        '
        'rbShieldsResearch
        '
        Me.rbShieldsResearch.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.rbShieldsResearch.Location = New System.Drawing.Point(16, 156)
        Me.rbShieldsResearch.Size = New System.Drawing.Size(192, 20)
        Me.rbShieldsResearch.Text = "Shields- Plasma"
        '
        'rbCloakResearch
        '
        Me.rbCloakResearch.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.rbCloakResearch.Location = New System.Drawing.Point(16, 132)
        Me.rbCloakResearch.Size = New System.Drawing.Size(192, 20)
        Me.rbCloakResearch.Text = "Cloaking Device"
        '
        'rbUltraWarpResearch
        '
        Me.rbUltraWarpResearch.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.rbUltraWarpResearch.Location = New System.Drawing.Point(16, 108)
        Me.rbUltraWarpResearch.Size = New System.Drawing.Size(192, 20)
        Me.rbUltraWarpResearch.Text = "Ultra-Warp Ships Engine"
        '
        'rbShipCapacityResearch
        '
        Me.rbShipCapacityResearch.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.rbShipCapacityResearch.Location = New System.Drawing.Point(16, 84)
        Me.rbShipCapacityResearch.Size = New System.Drawing.Size(192, 20)
        Me.rbShipCapacityResearch.Text = "Expand Ship Capacity"
        '
        'rbShields2Research
        '
        Me.rbShields2Research.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.rbShields2Research.Location = New System.Drawing.Point(16, 60)
        Me.rbShields2Research.Size = New System.Drawing.Size(192, 20)
        Me.rbShields2Research.Text = "Shields - Level 2"
        '
        'rbShields1Research
        '
        Me.rbShields1Research.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.rbShields1Research.Location = New System.Drawing.Point(16, 36)
        Me.rbShields1Research.Size = New System.Drawing.Size(192, 20)
        Me.rbShields1Research.Text = "Shields - Level 1"
        '
        'lWarResearch
        '
        Me.lWarResearch.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lWarResearch.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lWarResearch.Location = New System.Drawing.Point(48, 12)
        Me.lWarResearch.Size = New System.Drawing.Size(128, 20)
        Me.lWarResearch.Text = "War Ship Research"
        Me.lWarResearch.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.rbBarrenResearch)
        Me.TabPage4.Controls.Add(Me.rbAquaResearch)
        Me.TabPage4.Controls.Add(Me.rbBioHazardResearch)
        Me.TabPage4.Controls.Add(Me.rbImpResProdResearch)
        Me.TabPage4.Controls.Add(Me.lResourceResearch)
        Me.TabPage4.Location = New System.Drawing.Point(4, 4)
        Me.TabPage4.Size = New System.Drawing.Size(562, 226)
        Me.TabPage4.Text = "Resources"
        '
        'rbBarrenResearch
        '
        Me.rbBarrenResearch.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.rbBarrenResearch.Location = New System.Drawing.Point(8, 144)
        Me.rbBarrenResearch.Size = New System.Drawing.Size(200, 20)
        Me.rbBarrenResearch.Text = "Regenerate Barren Environment"
        '
        'rbAquaResearch
        '
        Me.rbAquaResearch.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.rbAquaResearch.Location = New System.Drawing.Point(8, 112)
        Me.rbAquaResearch.Size = New System.Drawing.Size(200, 20)
        Me.rbAquaResearch.Text = "AquaFarming"
        '
        'rbBioHazardResearch
        '
        Me.rbBioHazardResearch.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.rbBioHazardResearch.Location = New System.Drawing.Point(8, 80)
        Me.rbBioHazardResearch.Size = New System.Drawing.Size(200, 20)
        Me.rbBioHazardResearch.Text = "BioHazard De-Toxification"
        '
        'rbImpResProdResearch
        '
        Me.rbImpResProdResearch.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.rbImpResProdResearch.Location = New System.Drawing.Point(8, 48)
        Me.rbImpResProdResearch.Size = New System.Drawing.Size(200, 20)
        Me.rbImpResProdResearch.Text = "Improved Resource Production"
        '
        'lResourceResearch
        '
        Me.lResourceResearch.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lResourceResearch.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lResourceResearch.Location = New System.Drawing.Point(40, 16)
        Me.lResourceResearch.Size = New System.Drawing.Size(136, 20)
        Me.lResourceResearch.Text = "Resources Research"
        Me.lResourceResearch.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.rbWarpScannerResearch)
        Me.TabPage5.Controls.Add(Me.rbSJDeviceResearch)
        Me.TabPage5.Controls.Add(Me.rbLRScannerResearch)
        Me.TabPage5.Controls.Add(Me.rbSRScannerReasearch)
        Me.TabPage5.Controls.Add(Me.lScannerResearch)
        Me.TabPage5.Location = New System.Drawing.Point(4, 4)
        Me.TabPage5.Size = New System.Drawing.Size(562, 226)
        Me.TabPage5.Text = "Scanners"
        '
        'rbWarpScannerResearch
        '
        Me.rbWarpScannerResearch.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.rbWarpScannerResearch.Location = New System.Drawing.Point(16, 144)
        Me.rbWarpScannerResearch.Size = New System.Drawing.Size(192, 20)
        Me.rbWarpScannerResearch.Text = "Warp Scanner"
        '
        'rbSJDeviceResearch
        '
        Me.rbSJDeviceResearch.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.rbSJDeviceResearch.Location = New System.Drawing.Point(16, 112)
        Me.rbSJDeviceResearch.Size = New System.Drawing.Size(192, 20)
        Me.rbSJDeviceResearch.Text = "Scanner Jamming Device"
        '
        'rbLRScannerResearch
        '
        Me.rbLRScannerResearch.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.rbLRScannerResearch.Location = New System.Drawing.Point(16, 80)
        Me.rbLRScannerResearch.Size = New System.Drawing.Size(192, 20)
        Me.rbLRScannerResearch.Text = "Long-Range Scanner"
        '
        'rbSRScannerReasearch
        '
        Me.rbSRScannerReasearch.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.rbSRScannerReasearch.Location = New System.Drawing.Point(16, 48)
        Me.rbSRScannerReasearch.Size = New System.Drawing.Size(192, 20)
        Me.rbSRScannerReasearch.Text = "Short-Range Scanner"
        '
        'lScannerResearch
        '
        Me.lScannerResearch.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lScannerResearch.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lScannerResearch.Location = New System.Drawing.Point(48, 16)
        Me.lScannerResearch.Size = New System.Drawing.Size(120, 20)
        Me.lScannerResearch.Text = "Scanner Research"
        Me.lScannerResearch.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cmdTechTreeResearch
        '
        Me.cmdTechTreeResearch.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.cmdTechTreeResearch.Location = New System.Drawing.Point(89, 263)
        Me.cmdTechTreeResearch.Size = New System.Drawing.Size(144, 23)
        Me.cmdTechTreeResearch.Text = "Technology Tree"
        '
        'cmdBackResearch
        '
        Me.cmdBackResearch.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.cmdBackResearch.Location = New System.Drawing.Point(8, 263)
        Me.cmdBackResearch.Size = New System.Drawing.Size(57, 23)
        Me.cmdBackResearch.Text = "Back"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Black
        Me.Panel3.Controls.Add(Me.Panel4)
        Me.Panel3.Controls.Add(Me.cmdTreeOK)
        Me.Panel3.Controls.Add(Me.txtTree)
        Me.Panel3.Location = New System.Drawing.Point(0, 312)
        Me.Panel3.Size = New System.Drawing.Size(240, 296)
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Black
        Me.Panel4.Controls.Add(Me.TabControl2)
        Me.Panel4.Location = New System.Drawing.Point(8, 8)
        Me.Panel4.Size = New System.Drawing.Size(224, 252)
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage6)
        Me.TabControl2.Controls.Add(Me.TabPage7)
        Me.TabControl2.Controls.Add(Me.TabPage8)
        Me.TabControl2.Controls.Add(Me.TabPage9)
        Me.TabControl2.Controls.Add(Me.TabPage10)
        Me.TabControl2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.ForeColor = System.Drawing.Color.Black
        Me.TabControl2.Size = New System.Drawing.Size(224, 252)
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.PictureBox4)
        Me.TabPage6.Controls.Add(Me.PictureBox3)
        Me.TabPage6.Controls.Add(Me.PictureBox2)
        Me.TabPage6.Controls.Add(Me.PictureBox1)
        Me.TabPage6.Location = New System.Drawing.Point(4, 4)
        Me.TabPage6.Size = New System.Drawing.Size(562, 226)
        Me.TabPage6.Text = "Planetary"
        '
        'PictureBox4
        '
        Me.PictureBox4.Location = New System.Drawing.Point(64, 168)
        Me.PictureBox4.Size = New System.Drawing.Size(106, 16)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        '
        'PictureBox3
        '
        Me.PictureBox3.Location = New System.Drawing.Point(64, 128)
        Me.PictureBox3.Size = New System.Drawing.Size(106, 16)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(64, 80)
        Me.PictureBox2.Size = New System.Drawing.Size(106, 16)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(64, 32)
        Me.PictureBox1.Size = New System.Drawing.Size(106, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.PictureBox11)
        Me.TabPage7.Controls.Add(Me.PictureBox10)
        Me.TabPage7.Controls.Add(Me.PictureBox9)
        Me.TabPage7.Controls.Add(Me.PictureBox8)
        Me.TabPage7.Controls.Add(Me.PictureBox7)
        Me.TabPage7.Controls.Add(Me.PictureBox6)
        Me.TabPage7.Controls.Add(Me.PictureBox5)
        Me.TabPage7.Location = New System.Drawing.Point(4, 4)
        Me.TabPage7.Size = New System.Drawing.Size(562, 226)
        Me.TabPage7.Text = "Military"
        '
        'PictureBox11
        '
        Me.PictureBox11.Location = New System.Drawing.Point(112, 184)
        Me.PictureBox11.Size = New System.Drawing.Size(104, 32)
        Me.PictureBox11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        '
        'PictureBox10
        '
        Me.PictureBox10.Location = New System.Drawing.Point(117, 152)
        Me.PictureBox10.Size = New System.Drawing.Size(96, 16)
        Me.PictureBox10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        '
        'PictureBox9
        '
        Me.PictureBox9.Location = New System.Drawing.Point(8, 152)
        Me.PictureBox9.Size = New System.Drawing.Size(104, 32)
        Me.PictureBox9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        '
        'PictureBox8
        '
        Me.PictureBox8.Location = New System.Drawing.Point(64, 120)
        Me.PictureBox8.Size = New System.Drawing.Size(106, 16)
        Me.PictureBox8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        '
        'PictureBox7
        '
        Me.PictureBox7.Location = New System.Drawing.Point(64, 88)
        Me.PictureBox7.Size = New System.Drawing.Size(106, 16)
        Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        '
        'PictureBox6
        '
        Me.PictureBox6.Location = New System.Drawing.Point(64, 56)
        Me.PictureBox6.Size = New System.Drawing.Size(106, 16)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        '
        'PictureBox5
        '
        Me.PictureBox5.Location = New System.Drawing.Point(64, 24)
        Me.PictureBox5.Size = New System.Drawing.Size(106, 16)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.PictureBox18)
        Me.TabPage8.Controls.Add(Me.PictureBox17)
        Me.TabPage8.Controls.Add(Me.PictureBox16)
        Me.TabPage8.Controls.Add(Me.PictureBox15)
        Me.TabPage8.Controls.Add(Me.PictureBox14)
        Me.TabPage8.Controls.Add(Me.PictureBox13)
        Me.TabPage8.Controls.Add(Me.PictureBox12)
        Me.TabPage8.Location = New System.Drawing.Point(4, 4)
        Me.TabPage8.Size = New System.Drawing.Size(562, 226)
        Me.TabPage8.Text = "War Ships"
        '
        'PictureBox18
        '
        Me.PictureBox18.Location = New System.Drawing.Point(112, 184)
        Me.PictureBox18.Size = New System.Drawing.Size(106, 16)
        '
        'PictureBox17
        '
        Me.PictureBox17.Location = New System.Drawing.Point(2, 184)
        Me.PictureBox17.Size = New System.Drawing.Size(106, 16)
        '
        'PictureBox16
        '
        Me.PictureBox16.Location = New System.Drawing.Point(56, 144)
        Me.PictureBox16.Size = New System.Drawing.Size(106, 16)
        '
        'PictureBox15
        '
        Me.PictureBox15.Location = New System.Drawing.Point(56, 104)
        Me.PictureBox15.Size = New System.Drawing.Size(107, 16)
        '
        'PictureBox14
        '
        Me.PictureBox14.Location = New System.Drawing.Point(112, 64)
        Me.PictureBox14.Size = New System.Drawing.Size(107, 16)
        '
        'PictureBox13
        '
        Me.PictureBox13.Location = New System.Drawing.Point(2, 64)
        Me.PictureBox13.Size = New System.Drawing.Size(106, 16)
        '
        'PictureBox12
        '
        Me.PictureBox12.Location = New System.Drawing.Point(56, 24)
        Me.PictureBox12.Size = New System.Drawing.Size(106, 16)
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.PictureBox22)
        Me.TabPage9.Controls.Add(Me.PictureBox21)
        Me.TabPage9.Controls.Add(Me.PictureBox20)
        Me.TabPage9.Controls.Add(Me.PictureBox19)
        Me.TabPage9.Location = New System.Drawing.Point(4, 4)
        Me.TabPage9.Size = New System.Drawing.Size(562, 226)
        Me.TabPage9.Text = "Resources"
        '
        'PictureBox22
        '
        Me.PictureBox22.Location = New System.Drawing.Point(50, 174)
        Me.PictureBox22.Size = New System.Drawing.Size(120, 32)
        '
        'PictureBox21
        '
        Me.PictureBox21.Location = New System.Drawing.Point(50, 131)
        Me.PictureBox21.Size = New System.Drawing.Size(120, 24)
        '
        'PictureBox20
        '
        Me.PictureBox20.Location = New System.Drawing.Point(50, 88)
        Me.PictureBox20.Size = New System.Drawing.Size(120, 32)
        '
        'PictureBox19
        '
        Me.PictureBox19.Location = New System.Drawing.Point(50, 40)
        Me.PictureBox19.Size = New System.Drawing.Size(120, 32)
        '
        'TabPage10
        '
        Me.TabPage10.Controls.Add(Me.PictureBox26)
        Me.TabPage10.Controls.Add(Me.PictureBox25)
        Me.TabPage10.Controls.Add(Me.PictureBox24)
        Me.TabPage10.Controls.Add(Me.PictureBox23)
        Me.TabPage10.Location = New System.Drawing.Point(4, 4)
        Me.TabPage10.Size = New System.Drawing.Size(562, 226)
        Me.TabPage10.Text = "Scanners"
        '
        'PictureBox26
        '
        Me.PictureBox26.Location = New System.Drawing.Point(128, 152)
        Me.PictureBox26.Size = New System.Drawing.Size(88, 16)
        '
        'PictureBox25
        '
        Me.PictureBox25.Location = New System.Drawing.Point(8, 152)
        Me.PictureBox25.Size = New System.Drawing.Size(112, 16)
        '
        'PictureBox24
        '
        Me.PictureBox24.Location = New System.Drawing.Point(45, 104)
        Me.PictureBox24.Size = New System.Drawing.Size(127, 16)
        '
        'PictureBox23
        '
        Me.PictureBox23.Location = New System.Drawing.Point(45, 56)
        Me.PictureBox23.Size = New System.Drawing.Size(127, 16)
        '
        'cmdTreeOK
        '
        Me.cmdTreeOK.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.cmdTreeOK.Location = New System.Drawing.Point(200, 263)
        Me.cmdTreeOK.Size = New System.Drawing.Size(32, 22)
        Me.cmdTreeOK.Text = "OK"
        '
        'txtTree
        '
        Me.txtTree.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.txtTree.ForeColor = System.Drawing.Color.Black
        Me.txtTree.Location = New System.Drawing.Point(8, 263)
        Me.txtTree.Multiline = True
        Me.txtTree.Size = New System.Drawing.Size(192, 22)
        Me.txtTree.Text = ""
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TextBox1.ForeColor = System.Drawing.Color.Blue
        Me.TextBox1.Location = New System.Drawing.Point(320, 392)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Size = New System.Drawing.Size(100, 20)
        Me.TextBox1.Text = ""
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'pAmount
        '
        Me.pAmount.BackColor = System.Drawing.Color.Black
        Me.pAmount.Controls.Add(Me.cmdCancelAllocation)
        Me.pAmount.Controls.Add(Me.txtTechTree)
        Me.pAmount.Controls.Add(Me.cmdResearch)
        Me.pAmount.Controls.Add(Me.txtTotal)
        Me.pAmount.Controls.Add(Me.lTotal)
        Me.pAmount.Controls.Add(Me.hsbAmount)
        Me.pAmount.Controls.Add(Me.lName)
        Me.pAmount.Controls.Add(Me.txtAvailResource)
        Me.pAmount.Controls.Add(Me.txtCostPerTeam)
        Me.pAmount.Controls.Add(Me.lAvail)
        Me.pAmount.Controls.Add(Me.lCost)
        Me.pAmount.Controls.Add(Me.lRTAllocation)
        Me.pAmount.Location = New System.Drawing.Point(272, 0)
        Me.pAmount.Size = New System.Drawing.Size(240, 296)
        '
        'cmdCancelAllocation
        '
        Me.cmdCancelAllocation.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.cmdCancelAllocation.Location = New System.Drawing.Point(180, 240)
        Me.cmdCancelAllocation.Size = New System.Drawing.Size(50, 24)
        Me.cmdCancelAllocation.Text = "Cancel"
        '
        'txtTechTree
        '
        Me.txtTechTree.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.txtTechTree.Location = New System.Drawing.Point(76, 240)
        Me.txtTechTree.Size = New System.Drawing.Size(103, 24)
        Me.txtTechTree.Text = "Technology Tree"
        '
        'cmdResearch
        '
        Me.cmdResearch.Enabled = False
        Me.cmdResearch.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.cmdResearch.Location = New System.Drawing.Point(10, 240)
        Me.cmdResearch.Size = New System.Drawing.Size(65, 24)
        Me.cmdResearch.Text = "Research"
        '
        'txtTotal
        '
        Me.txtTotal.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtTotal.Location = New System.Drawing.Point(152, 200)
        Me.txtTotal.Size = New System.Drawing.Size(56, 22)
        Me.txtTotal.Text = ""
        '
        'lTotal
        '
        Me.lTotal.ForeColor = System.Drawing.Color.GreenYellow
        Me.lTotal.Location = New System.Drawing.Point(32, 200)
        Me.lTotal.Size = New System.Drawing.Size(104, 20)
        Me.lTotal.Text = "Total"
        '
        'hsbAmount
        '
        Me.hsbAmount.LargeChange = 1
        Me.hsbAmount.Location = New System.Drawing.Point(56, 160)
        Me.hsbAmount.Maximum = 15
        Me.hsbAmount.Size = New System.Drawing.Size(128, 16)
        '
        'lName
        '
        Me.lName.ForeColor = System.Drawing.Color.White
        Me.lName.Location = New System.Drawing.Point(24, 112)
        Me.lName.Size = New System.Drawing.Size(184, 40)
        Me.lName.Text = "****"
        Me.lName.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtAvailResource
        '
        Me.txtAvailResource.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtAvailResource.Location = New System.Drawing.Point(152, 80)
        Me.txtAvailResource.Size = New System.Drawing.Size(56, 22)
        Me.txtAvailResource.Text = ""
        '
        'txtCostPerTeam
        '
        Me.txtCostPerTeam.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtCostPerTeam.Location = New System.Drawing.Point(152, 46)
        Me.txtCostPerTeam.Size = New System.Drawing.Size(56, 22)
        Me.txtCostPerTeam.Text = ""
        '
        'lAvail
        '
        Me.lAvail.ForeColor = System.Drawing.Color.GreenYellow
        Me.lAvail.Location = New System.Drawing.Point(32, 80)
        Me.lAvail.Size = New System.Drawing.Size(112, 20)
        Me.lAvail.Text = "Available Resources"
        '
        'lCost
        '
        Me.lCost.ForeColor = System.Drawing.Color.GreenYellow
        Me.lCost.Location = New System.Drawing.Point(32, 48)
        Me.lCost.Size = New System.Drawing.Size(112, 20)
        Me.lCost.Text = "Cost Per Team"
        '
        'lRTAllocation
        '
        Me.lRTAllocation.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lRTAllocation.ForeColor = System.Drawing.Color.White
        Me.lRTAllocation.Location = New System.Drawing.Point(16, 16)
        Me.lRTAllocation.Size = New System.Drawing.Size(208, 20)
        Me.lRTAllocation.Text = "Resource Team Allocation"
        Me.lRTAllocation.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frmResearch
        '
        Me.BackColor = System.Drawing.Color.Black
        Me.ForeColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(240, 296)
        Me.Controls.Add(Me.pAmount)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Text = "Research"

    End Sub

#End Region

End Class
