Partial Class frmStart
    Inherits System.Windows.Forms.Form

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents cbSound As System.Windows.Forms.CheckBox
    Friend WithEvents lSound As System.Windows.Forms.Label
    Friend WithEvents pIntel As System.Windows.Forms.Panel
    Friend WithEvents cmdIntelOK As System.Windows.Forms.Button
    Friend WithEvents cmdIntelligence As System.Windows.Forms.Button
    Friend WithEvents cmdResources As System.Windows.Forms.Button
    Friend WithEvents lMessage As System.Windows.Forms.Label
    Friend WithEvents cmdDefences As System.Windows.Forms.Button
    Friend WithEvents cmdTroops As System.Windows.Forms.Button
    Friend WithEvents ContextRead As System.Windows.Forms.ContextMenu
    Friend WithEvents pbIntelBack As System.Windows.Forms.PictureBox
    Friend WithEvents lIntel As System.Windows.Forms.Label
    Friend WithEvents lEventName As System.Windows.Forms.Label
    Friend WithEvents cmdIntelYes As System.Windows.Forms.Button
    Friend WithEvents cmdIntelNo As System.Windows.Forms.Button

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmStart))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lSound = New System.Windows.Forms.Label
        Me.cbSound = New System.Windows.Forms.CheckBox
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.ContextRead = New System.Windows.Forms.ContextMenu
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.pIntel = New System.Windows.Forms.Panel
        Me.cmdIntelNo = New System.Windows.Forms.Button
        Me.cmdIntelYes = New System.Windows.Forms.Button
        Me.lEventName = New System.Windows.Forms.Label
        Me.lIntel = New System.Windows.Forms.Label
        Me.lMessage = New System.Windows.Forms.Label
        Me.cmdIntelOK = New System.Windows.Forms.Button
        Me.pbIntelBack = New System.Windows.Forms.PictureBox
        Me.cmdIntelligence = New System.Windows.Forms.Button
        Me.cmdResources = New System.Windows.Forms.Button
        Me.cmdDefences = New System.Windows.Forms.Button
        Me.cmdTroops = New System.Windows.Forms.Button
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Black
        Me.Panel1.Controls.Add(Me.lSound)
        Me.Panel1.Controls.Add(Me.cbSound)
        Me.Panel1.Controls.Add(Me.PictureBox4)
        Me.Panel1.Controls.Add(Me.PictureBox3)
        Me.Panel1.Controls.Add(Me.PictureBox2)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Size = New System.Drawing.Size(240, 296)
        '
        'lSound
        '
        Me.lSound.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lSound.ForeColor = System.Drawing.Color.GreenYellow
        Me.lSound.Location = New System.Drawing.Point(72, 257)
        Me.lSound.Size = New System.Drawing.Size(96, 16)
        Me.lSound.Text = "Demo Version"
        '
        'cbSound
        '
        Me.cbSound.Location = New System.Drawing.Point(88, 256)
        Me.cbSound.Size = New System.Drawing.Size(16, 20)
        Me.cbSound.Text = "CheckBox1"
        Me.cbSound.Visible = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(18, 188)
        Me.PictureBox4.Size = New System.Drawing.Size(80, 16)
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(18, 161)
        Me.PictureBox3.Size = New System.Drawing.Size(80, 16)
        '
        'PictureBox2
        '
        Me.PictureBox2.ContextMenu = Me.ContextRead
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(17, 134)
        Me.PictureBox2.Size = New System.Drawing.Size(80, 16)
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Size = New System.Drawing.Size(240, 248)
        '
        'pIntel
        '
        Me.pIntel.BackColor = System.Drawing.Color.Black
        Me.pIntel.Controls.Add(Me.cmdIntelNo)
        Me.pIntel.Controls.Add(Me.cmdIntelYes)
        Me.pIntel.Controls.Add(Me.lEventName)
        Me.pIntel.Controls.Add(Me.lIntel)
        Me.pIntel.Controls.Add(Me.lMessage)
        Me.pIntel.Controls.Add(Me.cmdIntelOK)
        Me.pIntel.Controls.Add(Me.pbIntelBack)
        Me.pIntel.Controls.Add(Me.cmdIntelligence)
        Me.pIntel.Controls.Add(Me.cmdResources)
        Me.pIntel.Controls.Add(Me.cmdDefences)
        Me.pIntel.Controls.Add(Me.cmdTroops)
        Me.pIntel.Location = New System.Drawing.Point(280, 0)
        Me.pIntel.Size = New System.Drawing.Size(240, 296)
        '
        'cmdIntelNo
        '
        Me.cmdIntelNo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.cmdIntelNo.Location = New System.Drawing.Point(184, 56)
        Me.cmdIntelNo.Size = New System.Drawing.Size(40, 20)
        Me.cmdIntelNo.Text = "No"
        '
        'cmdIntelYes
        '
        Me.cmdIntelYes.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.cmdIntelYes.Location = New System.Drawing.Point(184, 32)
        Me.cmdIntelYes.Size = New System.Drawing.Size(40, 20)
        Me.cmdIntelYes.Text = "Yes"
        '
        'lEventName
        '
        Me.lEventName.ForeColor = System.Drawing.Color.GreenYellow
        Me.lEventName.Location = New System.Drawing.Point(76, 42)
        Me.lEventName.Size = New System.Drawing.Size(88, 14)
        Me.lEventName.Text = "Event Name"
        Me.lEventName.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lIntel
        '
        Me.lIntel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lIntel.ForeColor = System.Drawing.Color.GreenYellow
        Me.lIntel.Location = New System.Drawing.Point(80, 24)
        Me.lIntel.Size = New System.Drawing.Size(80, 16)
        Me.lIntel.Text = "Intel Report"
        Me.lIntel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lMessage
        '
        Me.lMessage.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.lMessage.ForeColor = System.Drawing.Color.GreenYellow
        Me.lMessage.Location = New System.Drawing.Point(16, 82)
        Me.lMessage.Size = New System.Drawing.Size(208, 64)
        '
        'cmdIntelOK
        '
        Me.cmdIntelOK.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.cmdIntelOK.Location = New System.Drawing.Point(96, 248)
        Me.cmdIntelOK.Size = New System.Drawing.Size(48, 20)
        Me.cmdIntelOK.Text = "OK"
        '
        'pbIntelBack
        '
        Me.pbIntelBack.Image = CType(resources.GetObject("pbIntelBack.Image"), System.Drawing.Image)
        Me.pbIntelBack.Size = New System.Drawing.Size(240, 168)
        '
        'cmdIntelligence
        '
        Me.cmdIntelligence.Enabled = False
        Me.cmdIntelligence.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.cmdIntelligence.Location = New System.Drawing.Point(21, 228)
        Me.cmdIntelligence.Size = New System.Drawing.Size(192, 20)
        Me.cmdIntelligence.Text = "Intelligence Report"
        Me.cmdIntelligence.Visible = False
        '
        'cmdResources
        '
        Me.cmdResources.Enabled = False
        Me.cmdResources.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.cmdResources.Location = New System.Drawing.Point(21, 208)
        Me.cmdResources.Size = New System.Drawing.Size(192, 20)
        Me.cmdResources.Text = "Resource Production Facilities"
        Me.cmdResources.Visible = False
        '
        'cmdDefences
        '
        Me.cmdDefences.Enabled = False
        Me.cmdDefences.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.cmdDefences.Location = New System.Drawing.Point(21, 188)
        Me.cmdDefences.Size = New System.Drawing.Size(192, 20)
        Me.cmdDefences.Text = "Planetary Defences"
        Me.cmdDefences.Visible = False
        '
        'cmdTroops
        '
        Me.cmdTroops.Enabled = False
        Me.cmdTroops.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.cmdTroops.Location = New System.Drawing.Point(21, 168)
        Me.cmdTroops.Size = New System.Drawing.Size(192, 20)
        Me.cmdTroops.Text = "Military Forces"
        Me.cmdTroops.Visible = False
        '
        'frmStart
        '
        Me.BackColor = System.Drawing.Color.Black
        Me.ForeColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(240, 296)
        Me.Controls.Add(Me.pIntel)
        Me.Controls.Add(Me.Panel1)
        Me.Text = "Start"

    End Sub

End Class
