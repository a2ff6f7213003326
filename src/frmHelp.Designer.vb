Partial Public Class frmHelp
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents txtHelp As System.Windows.Forms.TextBox
    Friend WithEvents pbHelp1 As System.Windows.Forms.PictureBox
    Friend WithEvents pbHelp2 As System.Windows.Forms.PictureBox
    Friend WithEvents pBHelp3 As System.Windows.Forms.PictureBox
    Friend WithEvents pbHelp4 As System.Windows.Forms.PictureBox
    Friend WithEvents pbHelp5 As System.Windows.Forms.PictureBox
    Friend WithEvents pbHelp6 As System.Windows.Forms.PictureBox
    Friend WithEvents pbHelp7 As System.Windows.Forms.PictureBox
    Friend WithEvents pbHelp8 As System.Windows.Forms.PictureBox
    Friend WithEvents pbHelp9 As System.Windows.Forms.PictureBox
    Friend WithEvents pbHelp10 As System.Windows.Forms.PictureBox
    Friend WithEvents pbHelp11 As System.Windows.Forms.PictureBox
    Friend WithEvents pbHelp12 As System.Windows.Forms.PictureBox
    Friend WithEvents pbHelp13 As System.Windows.Forms.PictureBox
    Friend WithEvents pbHelp14 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmHelp))
        Me.btnOK = New System.Windows.Forms.Button
        Me.txtHelp = New System.Windows.Forms.TextBox
        Me.pbHelp1 = New System.Windows.Forms.PictureBox
        Me.pbHelp2 = New System.Windows.Forms.PictureBox
        Me.pBHelp3 = New System.Windows.Forms.PictureBox
        Me.pbHelp4 = New System.Windows.Forms.PictureBox
        Me.pbHelp5 = New System.Windows.Forms.PictureBox
        Me.pbHelp6 = New System.Windows.Forms.PictureBox
        Me.pbHelp7 = New System.Windows.Forms.PictureBox
        Me.pbHelp8 = New System.Windows.Forms.PictureBox
        Me.pbHelp9 = New System.Windows.Forms.PictureBox
        Me.pbHelp10 = New System.Windows.Forms.PictureBox
        Me.pbHelp11 = New System.Windows.Forms.PictureBox
        Me.pbHelp12 = New System.Windows.Forms.PictureBox
        Me.pbHelp13 = New System.Windows.Forms.PictureBox
        Me.pbHelp14 = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnOK.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnOK.Location = New System.Drawing.Point(92, 248)
        Me.btnOK.Size = New System.Drawing.Size(56, 20)
        Me.btnOK.Text = "OK"
        Me.txtHelp.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.txtHelp.Location = New System.Drawing.Point(33, 152)
        Me.txtHelp.Multiline = True
        Me.txtHelp.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtHelp.Size = New System.Drawing.Size(176, 88)
        Me.txtHelp.Text = ""
        Me.pbHelp1.Image = CType(resources.GetObject("pbHelp1.Image"), System.Drawing.Image)
        Me.pbHelp1.Location = New System.Drawing.Point(39, 80)
        Me.pbHelp1.Size = New System.Drawing.Size(21, 22)
        Me.pbHelp2.Image = CType(resources.GetObject("pbHelp2.Image"), System.Drawing.Image)
        Me.pbHelp2.Location = New System.Drawing.Point(63, 80)
        Me.pbHelp2.Size = New System.Drawing.Size(21, 22)
        Me.pBHelp3.Image = CType(resources.GetObject("pBHelp3.Image"), System.Drawing.Image)
        Me.pBHelp3.Location = New System.Drawing.Point(87, 80)
        Me.pBHelp3.Size = New System.Drawing.Size(21, 22)
        Me.pbHelp4.Image = CType(resources.GetObject("pbHelp4.Image"), System.Drawing.Image)
        Me.pbHelp4.Location = New System.Drawing.Point(111, 80)
        Me.pbHelp4.Size = New System.Drawing.Size(21, 22)
        Me.pbHelp5.Image = CType(resources.GetObject("pbHelp5.Image"), System.Drawing.Image)
        Me.pbHelp5.Location = New System.Drawing.Point(135, 80)
        Me.pbHelp5.Size = New System.Drawing.Size(21, 22)
        Me.pbHelp6.Image = CType(resources.GetObject("pbHelp6.Image"), System.Drawing.Image)
        Me.pbHelp6.Location = New System.Drawing.Point(159, 80)
        Me.pbHelp6.Size = New System.Drawing.Size(21, 22)
        Me.pbHelp7.Image = CType(resources.GetObject("pbHelp7.Image"), System.Drawing.Image)
        Me.pbHelp7.Location = New System.Drawing.Point(183, 80)
        Me.pbHelp7.Size = New System.Drawing.Size(21, 22)
        Me.pbHelp8.Image = CType(resources.GetObject("pbHelp8.Image"), System.Drawing.Image)
        Me.pbHelp8.Location = New System.Drawing.Point(39, 104)
        Me.pbHelp8.Size = New System.Drawing.Size(21, 22)
        Me.pbHelp9.Image = CType(resources.GetObject("pbHelp9.Image"), System.Drawing.Image)
        Me.pbHelp9.Location = New System.Drawing.Point(63, 104)
        Me.pbHelp9.Size = New System.Drawing.Size(21, 22)
        Me.pbHelp10.Image = CType(resources.GetObject("pbHelp10.Image"), System.Drawing.Image)
        Me.pbHelp10.Location = New System.Drawing.Point(87, 104)
        Me.pbHelp10.Size = New System.Drawing.Size(21, 22)
        Me.pbHelp11.Image = CType(resources.GetObject("pbHelp11.Image"), System.Drawing.Image)
        Me.pbHelp11.Location = New System.Drawing.Point(111, 104)
        Me.pbHelp11.Size = New System.Drawing.Size(21, 22)
        Me.pbHelp12.Image = CType(resources.GetObject("pbHelp12.Image"), System.Drawing.Image)
        Me.pbHelp12.Location = New System.Drawing.Point(135, 104)
        Me.pbHelp12.Size = New System.Drawing.Size(21, 22)
        Me.pbHelp13.Image = CType(resources.GetObject("pbHelp13.Image"), System.Drawing.Image)
        Me.pbHelp13.Location = New System.Drawing.Point(159, 104)
        Me.pbHelp13.Size = New System.Drawing.Size(21, 22)
        Me.pbHelp14.Image = CType(resources.GetObject("pbHelp14.Image"), System.Drawing.Image)
        Me.pbHelp14.Location = New System.Drawing.Point(183, 104)
        Me.pbHelp14.Size = New System.Drawing.Size(21, 22)
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.Label1.Location = New System.Drawing.Point(48, 24)
        Me.Label1.Size = New System.Drawing.Size(136, 20)
        Me.Label1.Text = "Pocket 4000 AD Help"
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Label2.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.Label2.Location = New System.Drawing.Point(36, 56)
        Me.Label2.Size = New System.Drawing.Size(160, 16)
        Me.Label2.Text = "Click icons to get information"
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Label3.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.Label3.Location = New System.Drawing.Point(34, 136)
        Me.Label3.Size = New System.Drawing.Size(100, 16)
        Me.Label3.Text = "Information"
        Me.BackColor = System.Drawing.Color.Black
        Me.ForeColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(240, 279)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.pbHelp14)
        Me.Controls.Add(Me.pbHelp13)
        Me.Controls.Add(Me.pbHelp12)
        Me.Controls.Add(Me.pbHelp11)
        Me.Controls.Add(Me.pbHelp10)
        Me.Controls.Add(Me.pbHelp9)
        Me.Controls.Add(Me.pbHelp8)
        Me.Controls.Add(Me.pbHelp7)
        Me.Controls.Add(Me.pbHelp6)
        Me.Controls.Add(Me.pbHelp5)
        Me.Controls.Add(Me.pbHelp4)
        Me.Controls.Add(Me.pBHelp3)
        Me.Controls.Add(Me.pbHelp2)
        Me.Controls.Add(Me.pbHelp1)
        Me.Controls.Add(Me.txtHelp)
        Me.Controls.Add(Me.btnOK)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Text = "Help"

    End Sub

End Class
