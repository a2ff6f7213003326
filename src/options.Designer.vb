Partial Public Class options
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbNH As System.Windows.Forms.ComboBox
    Friend WithEvents cbSW As System.Windows.Forms.ComboBox
    Friend WithEvents cbSE As System.Windows.Forms.ComboBox
    Friend WithEvents cbNE As System.Windows.Forms.ComboBox
    Friend WithEvents cbNW As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtNW As System.Windows.Forms.TextBox
    Friend WithEvents txtNE As System.Windows.Forms.TextBox
    Friend WithEvents txtSE As System.Windows.Forms.TextBox
    Friend WithEvents txtSW As System.Windows.Forms.TextBox
    Friend WithEvents txtNH As System.Windows.Forms.TextBox
    Friend WithEvents cmdSave1 As System.Windows.Forms.Button
    Friend WithEvents cmdCancel1 As System.Windows.Forms.Button
    Friend WithEvents cmdSave2 As System.Windows.Forms.Button
    Friend WithEvents cmdCancel2 As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtHome As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cbAI As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents chkVictory As System.Windows.Forms.CheckBox
    Friend WithEvents chkRandom As System.Windows.Forms.CheckBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents cbGalaxy As System.Windows.Forms.ComboBox
    Friend WithEvents cmdStart As System.Windows.Forms.Button
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents rbOption1 As System.Windows.Forms.RadioButton
    Friend WithEvents rbOption2 As System.Windows.Forms.RadioButton
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents rbOption3 As System.Windows.Forms.RadioButton
    Friend WithEvents rbOption4 As System.Windows.Forms.RadioButton
    Friend WithEvents rbOption5 As System.Windows.Forms.RadioButton
    Friend WithEvents cmdVictory As System.Windows.Forms.Button
    Friend WithEvents cbCondition3 As System.Windows.Forms.ComboBox
    Friend WithEvents lVictory As System.Windows.Forms.Label
    Friend WithEvents lRandom As System.Windows.Forms.Label
    Friend WithEvents lOption1 As System.Windows.Forms.Label
    Friend WithEvents lOption2 As System.Windows.Forms.Label
    Friend WithEvents cbCondition1 As System.Windows.Forms.ComboBox
    Friend WithEvents lOption3 As System.Windows.Forms.Label
    Friend WithEvents cbCondition2 As System.Windows.Forms.ComboBox
    Friend WithEvents lOption4 As System.Windows.Forms.Label
    Friend WithEvents lOption5 As System.Windows.Forms.Label
    Friend WithEvents lChoose As System.Windows.Forms.Label
    Friend WithEvents lPlayerNames As System.Windows.Forms.Label
    Friend WithEvents pChoosePlayer As System.Windows.Forms.Panel
    Friend WithEvents pPlayerName As System.Windows.Forms.Panel
    Friend WithEvents pGameOptions As System.Windows.Forms.Panel
    Friend WithEvents pVictory As System.Windows.Forms.Panel
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents InputPanel1 As Microsoft.WindowsCE.Forms.InputPanel

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(options))
        Me.pChoosePlayer = New System.Windows.Forms.Panel
        Me.lChoose = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.cmdSave1 = New System.Windows.Forms.Button
        Me.cmdCancel1 = New System.Windows.Forms.Button
        Me.cbNH = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.cbSW = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cbSE = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cbNE = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cbNW = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.pPlayerName = New System.Windows.Forms.Panel
        Me.lPlayerNames = New System.Windows.Forms.Label
        Me.txtNH = New System.Windows.Forms.TextBox
        Me.txtSW = New System.Windows.Forms.TextBox
        Me.txtSE = New System.Windows.Forms.TextBox
        Me.txtNE = New System.Windows.Forms.TextBox
        Me.txtNW = New System.Windows.Forms.TextBox
        Me.cmdSave2 = New System.Windows.Forms.Button
        Me.cmdCancel2 = New System.Windows.Forms.Button
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.pGameOptions = New System.Windows.Forms.Panel
        Me.lRandom = New System.Windows.Forms.Label
        Me.lVictory = New System.Windows.Forms.Label
        Me.cmdStart = New System.Windows.Forms.Button
        Me.cbGalaxy = New System.Windows.Forms.ComboBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.chkRandom = New System.Windows.Forms.CheckBox
        Me.chkVictory = New System.Windows.Forms.CheckBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.cbAI = New System.Windows.Forms.ComboBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtHome = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.pVictory = New System.Windows.Forms.Panel
        Me.lOption5 = New System.Windows.Forms.Label
        Me.lOption4 = New System.Windows.Forms.Label
        Me.cbCondition2 = New System.Windows.Forms.ComboBox
        Me.lOption3 = New System.Windows.Forms.Label
        Me.cbCondition1 = New System.Windows.Forms.ComboBox
        Me.lOption2 = New System.Windows.Forms.Label
        Me.lOption1 = New System.Windows.Forms.Label
        Me.cmdVictory = New System.Windows.Forms.Button
        Me.rbOption5 = New System.Windows.Forms.RadioButton
        Me.Label20 = New System.Windows.Forms.Label
        Me.cbCondition3 = New System.Windows.Forms.ComboBox
        Me.rbOption4 = New System.Windows.Forms.RadioButton
        Me.rbOption3 = New System.Windows.Forms.RadioButton
        Me.rbOption1 = New System.Windows.Forms.RadioButton
        Me.Label19 = New System.Windows.Forms.Label
        Me.rbOption2 = New System.Windows.Forms.RadioButton
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.InputPanel1 = New Microsoft.WindowsCE.Forms.InputPanel
        '
        'pChoosePlayer
        '
        Me.pChoosePlayer.BackColor = System.Drawing.Color.Black
        Me.pChoosePlayer.Controls.Add(Me.lChoose)
        Me.pChoosePlayer.Controls.Add(Me.Label9)
        Me.pChoosePlayer.Controls.Add(Me.Label8)
        Me.pChoosePlayer.Controls.Add(Me.Label7)
        Me.pChoosePlayer.Controls.Add(Me.Label6)
        Me.pChoosePlayer.Controls.Add(Me.PictureBox4)
        Me.pChoosePlayer.Controls.Add(Me.PictureBox3)
        Me.pChoosePlayer.Controls.Add(Me.PictureBox2)
        Me.pChoosePlayer.Controls.Add(Me.PictureBox1)
        Me.pChoosePlayer.Controls.Add(Me.cmdSave1)
        Me.pChoosePlayer.Controls.Add(Me.cmdCancel1)
        Me.pChoosePlayer.Controls.Add(Me.cbNH)
        Me.pChoosePlayer.Controls.Add(Me.Label5)
        Me.pChoosePlayer.Controls.Add(Me.cbSW)
        Me.pChoosePlayer.Controls.Add(Me.Label4)
        Me.pChoosePlayer.Controls.Add(Me.cbSE)
        Me.pChoosePlayer.Controls.Add(Me.Label3)
        Me.pChoosePlayer.Controls.Add(Me.cbNE)
        Me.pChoosePlayer.Controls.Add(Me.Label2)
        Me.pChoosePlayer.Controls.Add(Me.cbNW)
        Me.pChoosePlayer.Controls.Add(Me.Label1)
        Me.pChoosePlayer.Size = New System.Drawing.Size(240, 264)
        '
        'lChoose
        '
        Me.lChoose.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lChoose.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lChoose.Location = New System.Drawing.Point(76, 9)
        Me.lChoose.Size = New System.Drawing.Size(100, 14)
        Me.lChoose.Text = "Choose Players"
        '
        'Label9
        '
        Me.Label9.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.Label9.Location = New System.Drawing.Point(174, 192)
        Me.Label9.Size = New System.Drawing.Size(56, 20)
        Me.Label9.Text = "Hrspa"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label8
        '
        Me.Label8.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.Label8.Location = New System.Drawing.Point(110, 192)
        Me.Label8.Size = New System.Drawing.Size(56, 20)
        Me.Label8.Text = "Xen"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label7
        '
        Me.Label7.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.Label7.Location = New System.Drawing.Point(174, 104)
        Me.Label7.Size = New System.Drawing.Size(56, 20)
        Me.Label7.Text = "Klang"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label6
        '
        Me.Label6.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.Label6.Location = New System.Drawing.Point(110, 104)
        Me.Label6.Size = New System.Drawing.Size(56, 20)
        Me.Label6.Text = "Vletto"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(174, 136)
        Me.PictureBox4.Size = New System.Drawing.Size(56, 50)
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(112, 136)
        Me.PictureBox3.Size = New System.Drawing.Size(56, 50)
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(174, 48)
        Me.PictureBox2.Size = New System.Drawing.Size(56, 50)
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(110, 48)
        Me.PictureBox1.Size = New System.Drawing.Size(56, 50)
        '
        'cmdSave1
        '
        Me.cmdSave1.Location = New System.Drawing.Point(123, 234)
        Me.cmdSave1.Text = "Save"
        '
        'cmdCancel1
        '
        Me.cmdCancel1.Location = New System.Drawing.Point(43, 233)
        Me.cmdCancel1.Text = "Back"
        '
        'cbNH
        '
        Me.cbNH.Enabled = False
        Me.cbNH.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.cbNH.Location = New System.Drawing.Point(8, 203)
        Me.cbNH.Size = New System.Drawing.Size(100, 22)
        '
        'Label5
        '
        Me.Label5.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label5.Location = New System.Drawing.Point(8, 187)
        Me.Label5.Text = "#5 No Home"
        '
        'cbSW
        '
        Me.cbSW.Enabled = False
        Me.cbSW.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.cbSW.Location = New System.Drawing.Point(8, 164)
        Me.cbSW.Size = New System.Drawing.Size(100, 22)
        '
        'Label4
        '
        Me.Label4.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label4.Location = New System.Drawing.Point(8, 148)
        Me.Label4.Text = "#4 South West"
        '
        'cbSE
        '
        Me.cbSE.Enabled = False
        Me.cbSE.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.cbSE.Location = New System.Drawing.Point(8, 124)
        Me.cbSE.Size = New System.Drawing.Size(100, 22)
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label3.Location = New System.Drawing.Point(8, 108)
        Me.Label3.Text = "#3 South East"
        '
        'cbNE
        '
        Me.cbNE.DisplayMember = "2"
        Me.cbNE.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.cbNE.Location = New System.Drawing.Point(8, 84)
        Me.cbNE.Size = New System.Drawing.Size(100, 22)
        Me.cbNE.ValueMember = "2"
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label2.Location = New System.Drawing.Point(8, 68)
        Me.Label2.Text = "#2 North East"
        '
        'cbNW
        '
        Me.cbNW.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.cbNW.Location = New System.Drawing.Point(8, 44)
        Me.cbNW.Size = New System.Drawing.Size(100, 22)
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label1.Location = New System.Drawing.Point(8, 28)
        Me.Label1.Text = "#1 North West"
        '
        'pPlayerName
        '
        Me.pPlayerName.BackColor = System.Drawing.Color.Black
        Me.pPlayerName.Controls.Add(Me.lPlayerNames)
        Me.pPlayerName.Controls.Add(Me.txtNH)
        Me.pPlayerName.Controls.Add(Me.txtSW)
        Me.pPlayerName.Controls.Add(Me.txtSE)
        Me.pPlayerName.Controls.Add(Me.txtNE)
        Me.pPlayerName.Controls.Add(Me.txtNW)
        Me.pPlayerName.Controls.Add(Me.cmdSave2)
        Me.pPlayerName.Controls.Add(Me.cmdCancel2)
        Me.pPlayerName.Controls.Add(Me.Label14)
        Me.pPlayerName.Controls.Add(Me.Label13)
        Me.pPlayerName.Controls.Add(Me.Label12)
        Me.pPlayerName.Controls.Add(Me.Label11)
        Me.pPlayerName.Controls.Add(Me.Label10)
        Me.pPlayerName.Location = New System.Drawing.Point(256, 0)
        Me.pPlayerName.Size = New System.Drawing.Size(240, 264)
        '
        'lPlayerNames
        '
        Me.lPlayerNames.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lPlayerNames.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lPlayerNames.Location = New System.Drawing.Point(49, 11)
        Me.lPlayerNames.Size = New System.Drawing.Size(136, 20)
        Me.lPlayerNames.Text = "Enter Players' Names"
        '
        'txtNH
        '
        Me.txtNH.Enabled = False
        Me.txtNH.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtNH.Location = New System.Drawing.Point(128, 200)
        Me.txtNH.Text = "None"
        '
        'txtSW
        '
        Me.txtSW.Enabled = False
        Me.txtSW.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtSW.Location = New System.Drawing.Point(128, 160)
        Me.txtSW.Text = "None"
        '
        'txtSE
        '
        Me.txtSE.Enabled = False
        Me.txtSE.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtSE.Location = New System.Drawing.Point(128, 120)
        Me.txtSE.Text = "None"
        '
        'txtNE
        '
        Me.txtNE.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtNE.Location = New System.Drawing.Point(128, 80)
        Me.txtNE.Text = "Player 2"
        '
        'txtNW
        '
        Me.txtNW.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtNW.Location = New System.Drawing.Point(128, 40)
        Me.txtNW.Text = "Player 1"
        '
        'cmdSave2
        '
        Me.cmdSave2.Location = New System.Drawing.Point(120, 232)
        Me.cmdSave2.Text = "Save"
        '
        'cmdCancel2
        '
        Me.cmdCancel2.Location = New System.Drawing.Point(40, 232)
        Me.cmdCancel2.Text = "Back"
        '
        'Label14
        '
        Me.Label14.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label14.Location = New System.Drawing.Point(8, 200)
        Me.Label14.Text = "#5 No Home"
        '
        'Label13
        '
        Me.Label13.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label13.Location = New System.Drawing.Point(8, 160)
        Me.Label13.Text = "#4 South West"
        '
        'Label12
        '
        Me.Label12.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label12.Location = New System.Drawing.Point(8, 120)
        Me.Label12.Text = "#3 South East"
        '
        'Label11
        '
        Me.Label11.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label11.Location = New System.Drawing.Point(8, 80)
        Me.Label11.Text = "#2 North East"
        '
        'Label10
        '
        Me.Label10.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label10.Location = New System.Drawing.Point(8, 40)
        Me.Label10.Text = "#1 North West"
        '
        'pGameOptions
        '
        Me.pGameOptions.BackColor = System.Drawing.Color.Black
        Me.pGameOptions.Controls.Add(Me.lRandom)
        Me.pGameOptions.Controls.Add(Me.lVictory)
        Me.pGameOptions.Controls.Add(Me.cmdStart)
        Me.pGameOptions.Controls.Add(Me.cbGalaxy)
        Me.pGameOptions.Controls.Add(Me.Label18)
        Me.pGameOptions.Controls.Add(Me.chkRandom)
        Me.pGameOptions.Controls.Add(Me.chkVictory)
        Me.pGameOptions.Controls.Add(Me.Label17)
        Me.pGameOptions.Controls.Add(Me.cbAI)
        Me.pGameOptions.Controls.Add(Me.Label16)
        Me.pGameOptions.Controls.Add(Me.txtHome)
        Me.pGameOptions.Controls.Add(Me.Label15)
        Me.pGameOptions.Location = New System.Drawing.Point(0, 320)
        Me.pGameOptions.Size = New System.Drawing.Size(240, 264)
        '
        'lRandom
        '
        Me.lRandom.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.lRandom.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lRandom.Location = New System.Drawing.Point(56, 157)
        Me.lRandom.Size = New System.Drawing.Size(128, 16)
        Me.lRandom.Text = "Allow Random Events"
        '
        'lVictory
        '
        Me.lVictory.Enabled = False
        Me.lVictory.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.lVictory.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lVictory.Location = New System.Drawing.Point(56, 134)
        Me.lVictory.Size = New System.Drawing.Size(128, 16)
        Me.lVictory.Text = "Set Victory Conditions"
        '
        'cmdStart
        '
        Me.cmdStart.Location = New System.Drawing.Point(47, 233)
        Me.cmdStart.Size = New System.Drawing.Size(152, 20)
        Me.cmdStart.Text = "Start New Game"
        '
        'cbGalaxy
        '
        Me.cbGalaxy.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.cbGalaxy.Items.Add("Spiral=Resources:25,Troops:15,Planets:20")
        Me.cbGalaxy.Items.Add("Orion=Resources:15,Troops:15,Planets:30")
        Me.cbGalaxy.Items.Add("Messier=Resources:10,Troops:10,Planets:50")
        Me.cbGalaxy.Location = New System.Drawing.Point(8, 203)
        Me.cbGalaxy.Size = New System.Drawing.Size(224, 21)
        '
        'Label18
        '
        Me.Label18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label18.Location = New System.Drawing.Point(16, 177)
        Me.Label18.Size = New System.Drawing.Size(128, 20)
        Me.Label18.Text = "#4 Select galaxy size"
        '
        'chkRandom
        '
        Me.chkRandom.Checked = True
        Me.chkRandom.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkRandom.Location = New System.Drawing.Point(40, 154)
        Me.chkRandom.Size = New System.Drawing.Size(16, 20)
        '
        'chkVictory
        '
        Me.chkVictory.Enabled = False
        Me.chkVictory.Location = New System.Drawing.Point(40, 131)
        Me.chkVictory.Size = New System.Drawing.Size(16, 20)
        '
        'Label17
        '
        Me.Label17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label17.Location = New System.Drawing.Point(16, 110)
        Me.Label17.Size = New System.Drawing.Size(144, 20)
        Me.Label17.Text = "#3 Set gameplay options"
        '
        'cbAI
        '
        Me.cbAI.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.cbAI.Items.Add("Weak")
        Me.cbAI.Items.Add("Normal")
        Me.cbAI.Items.Add("Expert")
        Me.cbAI.Location = New System.Drawing.Point(40, 79)
        '
        'Label16
        '
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label16.Location = New System.Drawing.Point(16, 57)
        Me.Label16.Size = New System.Drawing.Size(184, 20)
        Me.Label16.Text = "#2 Artificial Intelligence level"
        '
        'txtHome
        '
        Me.txtHome.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtHome.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtHome.Location = New System.Drawing.Point(40, 32)
        Me.txtHome.Text = "Home"
        '
        'Label15
        '
        Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label15.Location = New System.Drawing.Point(16, 10)
        Me.Label15.Size = New System.Drawing.Size(152, 20)
        Me.Label15.Text = "#1 Home planet name"
        '
        'pVictory
        '
        Me.pVictory.BackColor = System.Drawing.Color.Black
        Me.pVictory.Controls.Add(Me.lOption5)
        Me.pVictory.Controls.Add(Me.lOption4)
        Me.pVictory.Controls.Add(Me.cbCondition2)
        Me.pVictory.Controls.Add(Me.lOption3)
        Me.pVictory.Controls.Add(Me.cbCondition1)
        Me.pVictory.Controls.Add(Me.lOption2)
        Me.pVictory.Controls.Add(Me.lOption1)
        Me.pVictory.Controls.Add(Me.cmdVictory)
        Me.pVictory.Controls.Add(Me.rbOption5)
        Me.pVictory.Controls.Add(Me.Label20)
        Me.pVictory.Controls.Add(Me.cbCondition3)
        Me.pVictory.Controls.Add(Me.rbOption4)
        Me.pVictory.Controls.Add(Me.rbOption3)
        Me.pVictory.Controls.Add(Me.rbOption1)
        Me.pVictory.Controls.Add(Me.Label19)
        Me.pVictory.Controls.Add(Me.rbOption2)
        Me.pVictory.Location = New System.Drawing.Point(256, 320)
        Me.pVictory.Size = New System.Drawing.Size(241, 264)
        '
        'lOption5
        '
        Me.lOption5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.lOption5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lOption5.Location = New System.Drawing.Point(24, 200)
        Me.lOption5.Size = New System.Drawing.Size(152, 18)
        Me.lOption5.Text = "No Special Victory Conditions"
        '
        'lOption4
        '
        Me.lOption4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.lOption4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lOption4.Location = New System.Drawing.Point(24, 150)
        Me.lOption4.Size = New System.Drawing.Size(120, 20)
        Me.lOption4.Text = "First Player to Produce"
        '
        'cbCondition2
        '
        Me.cbCondition2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.cbCondition2.Items.Add("50")
        Me.cbCondition2.Items.Add("100")
        Me.cbCondition2.Items.Add("150")
        Me.cbCondition2.Items.Add("200")
        Me.cbCondition2.Items.Add("250")
        Me.cbCondition2.Items.Add("300")
        Me.cbCondition2.Items.Add("350")
        Me.cbCondition2.Items.Add("400")
        Me.cbCondition2.Items.Add("450")
        Me.cbCondition2.Items.Add("500")
        Me.cbCondition2.Location = New System.Drawing.Point(122, 116)
        Me.cbCondition2.Size = New System.Drawing.Size(48, 22)
        '
        'lOption3
        '
        Me.lOption3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.lOption3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lOption3.Location = New System.Drawing.Point(24, 118)
        Me.lOption3.Size = New System.Drawing.Size(208, 20)
        Me.lOption3.Text = "First Player to Reach                  Resources"
        '
        'cbCondition1
        '
        Me.cbCondition1.DisplayMember = "3"
        Me.cbCondition1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.cbCondition1.Items.Add("5")
        Me.cbCondition1.Items.Add("10")
        Me.cbCondition1.Items.Add("15")
        Me.cbCondition1.Items.Add("20")
        Me.cbCondition1.Items.Add("25")
        Me.cbCondition1.Items.Add("30")
        Me.cbCondition1.Items.Add("35")
        Me.cbCondition1.Items.Add("40")
        Me.cbCondition1.Items.Add("45")
        Me.cbCondition1.Items.Add("50")
        Me.cbCondition1.Location = New System.Drawing.Point(131, 85)
        Me.cbCondition1.Size = New System.Drawing.Size(40, 22)
        Me.cbCondition1.ValueMember = "3"
        '
        'lOption2
        '
        Me.lOption2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular)
        Me.lOption2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lOption2.Location = New System.Drawing.Point(24, 87)
        Me.lOption2.Size = New System.Drawing.Size(206, 20)
        Me.lOption2.Text = "First Player to Control                 Planets"
        '
        'lOption1
        '
        Me.lOption1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.lOption1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lOption1.Location = New System.Drawing.Point(24, 54)
        Me.lOption1.Size = New System.Drawing.Size(168, 20)
        Me.lOption1.Text = "Capture Enemy Home Planet(s)"
        '
        'cmdVictory
        '
        Me.cmdVictory.Location = New System.Drawing.Point(88, 230)
        Me.cmdVictory.Text = "OK"
        '
        'rbOption5
        '
        Me.rbOption5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.rbOption5.Location = New System.Drawing.Point(8, 196)
        Me.rbOption5.Size = New System.Drawing.Size(16, 20)
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Label20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label20.Location = New System.Drawing.Point(24, 170)
        Me.Label20.Size = New System.Drawing.Size(112, 20)
        Me.Label20.Text = "Resources Per Turn"
        '
        'cbCondition3
        '
        Me.cbCondition3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.cbCondition3.Items.Add("50")
        Me.cbCondition3.Items.Add("100")
        Me.cbCondition3.Items.Add("150")
        Me.cbCondition3.Items.Add("200")
        Me.cbCondition3.Location = New System.Drawing.Point(144, 149)
        Me.cbCondition3.Size = New System.Drawing.Size(48, 22)
        '
        'rbOption4
        '
        Me.rbOption4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.rbOption4.Location = New System.Drawing.Point(8, 147)
        Me.rbOption4.Size = New System.Drawing.Size(16, 20)
        Me.rbOption4.Text = "First Player to Produce"
        '
        'rbOption3
        '
        Me.rbOption3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.rbOption3.Location = New System.Drawing.Point(8, 114)
        Me.rbOption3.Size = New System.Drawing.Size(16, 20)
        Me.rbOption3.Text = "First Player to Reach                  Resources"
        '
        'rbOption1
        '
        Me.rbOption1.Checked = True
        Me.rbOption1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.rbOption1.Location = New System.Drawing.Point(8, 50)
        Me.rbOption1.Size = New System.Drawing.Size(16, 20)
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label19.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label19.Location = New System.Drawing.Point(53, 24)
        Me.Label19.Size = New System.Drawing.Size(144, 20)
        Me.Label19.Text = "Set Victory Conditions"
        '
        'rbOption2
        '
        Me.rbOption2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.rbOption2.Location = New System.Drawing.Point(8, 82)
        Me.rbOption2.Size = New System.Drawing.Size(16, 20)
        Me.rbOption2.Text = "First Player to Control                 Planets"
        '
        'options
        '
        Me.BackColor = System.Drawing.Color.Black
        Me.ForeColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(240, 296)
        Me.Controls.Add(Me.pGameOptions)
        Me.Controls.Add(Me.pChoosePlayer)
        Me.Controls.Add(Me.pPlayerName)
        Me.Controls.Add(Me.pVictory)
        Me.Menu = Me.MainMenu1
        Me.Text = "Options"

    End Sub

End Class
