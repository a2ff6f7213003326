Partial Public Class frmMessage
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub


    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents pnlCompose As System.Windows.Forms.Panel
    Friend WithEvents lPlayers As System.Windows.Forms.Label
    Friend WithEvents lMessage As System.Windows.Forms.Label
    Friend WithEvents txtMessage As System.Windows.Forms.TextBox
    Friend WithEvents btnMessage As System.Windows.Forms.Button
    Friend WithEvents cbPlayers As System.Windows.Forms.ComboBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents ipMessage As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents lDisplay As System.Windows.Forms.Label
    Friend WithEvents pnlDisplay As System.Windows.Forms.Panel
    Friend WithEvents txtDisplay As System.Windows.Forms.TextBox
    Friend WithEvents btnBack As System.Windows.Forms.Button

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.pnlCompose = New System.Windows.Forms.Panel
        Me.btnCancel = New System.Windows.Forms.Button
        Me.cbPlayers = New System.Windows.Forms.ComboBox
        Me.btnMessage = New System.Windows.Forms.Button
        Me.txtMessage = New System.Windows.Forms.TextBox
        Me.lMessage = New System.Windows.Forms.Label
        Me.lPlayers = New System.Windows.Forms.Label
        Me.ipMessage = New Microsoft.WindowsCE.Forms.InputPanel
        Me.pnlDisplay = New System.Windows.Forms.Panel
        Me.btnBack = New System.Windows.Forms.Button
        Me.txtDisplay = New System.Windows.Forms.TextBox
        Me.lDisplay = New System.Windows.Forms.Label
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        '
        'pnlCompose
        '
        Me.pnlCompose.BackColor = System.Drawing.Color.Black
        Me.pnlCompose.Controls.Add(Me.btnCancel)
        Me.pnlCompose.Controls.Add(Me.cbPlayers)
        Me.pnlCompose.Controls.Add(Me.btnMessage)
        Me.pnlCompose.Controls.Add(Me.txtMessage)
        Me.pnlCompose.Controls.Add(Me.lMessage)
        Me.pnlCompose.Controls.Add(Me.lPlayers)
        Me.pnlCompose.Size = New System.Drawing.Size(240, 264)
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(124, 224)
        Me.btnCancel.Text = "Back"
        '
        'cbPlayers
        '
        Me.cbPlayers.Location = New System.Drawing.Point(31, 56)
        Me.cbPlayers.Size = New System.Drawing.Size(184, 21)
        '
        'btnMessage
        '
        Me.btnMessage.Location = New System.Drawing.Point(46, 224)
        Me.btnMessage.Text = "Send"
        '
        'txtMessage
        '
        Me.txtMessage.Location = New System.Drawing.Point(31, 120)
        Me.txtMessage.Multiline = True
        Me.txtMessage.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMessage.Size = New System.Drawing.Size(184, 88)
        Me.txtMessage.Text = ""
        '
        'lMessage
        '
        Me.lMessage.ForeColor = System.Drawing.Color.White
        Me.lMessage.Location = New System.Drawing.Point(32, 96)
        Me.lMessage.Size = New System.Drawing.Size(120, 20)
        Me.lMessage.Text = "Compose Message"
        '
        'lPlayers
        '
        Me.lPlayers.ForeColor = System.Drawing.Color.White
        Me.lPlayers.Location = New System.Drawing.Point(32, 32)
        Me.lPlayers.Size = New System.Drawing.Size(112, 20)
        Me.lPlayers.Text = "List of Players"
        '
        'pnlDisplay
        '
        Me.pnlDisplay.BackColor = System.Drawing.Color.Black
        Me.pnlDisplay.Controls.Add(Me.btnBack)
        Me.pnlDisplay.Controls.Add(Me.txtDisplay)
        Me.pnlDisplay.Controls.Add(Me.lDisplay)
        Me.pnlDisplay.Location = New System.Drawing.Point(264, 0)
        Me.pnlDisplay.Size = New System.Drawing.Size(240, 264)
        '
        'btnBack
        '
        Me.btnBack.Location = New System.Drawing.Point(83, 224)
        Me.btnBack.Text = "Back"
        '
        'txtDisplay
        '
        Me.txtDisplay.Location = New System.Drawing.Point(24, 48)
        Me.txtDisplay.Multiline = True
        Me.txtDisplay.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDisplay.Size = New System.Drawing.Size(192, 160)
        Me.txtDisplay.Text = ""
        '
        'lDisplay
        '
        Me.lDisplay.ForeColor = System.Drawing.Color.White
        Me.lDisplay.Location = New System.Drawing.Point(24, 24)
        Me.lDisplay.Size = New System.Drawing.Size(200, 20)
        Me.lDisplay.Text = "The message(s) you have received "
        '
        'frmMessage
        '
        Me.BackColor = System.Drawing.Color.Black
        Me.ForeColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(240, 296)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlDisplay)
        Me.Controls.Add(Me.pnlCompose)
        Me.Menu = Me.MainMenu1
        Me.Text = "Message"

    End Sub

#End Region

End Class
