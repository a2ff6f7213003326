Partial Class frmResearch
    Inherits System.Windows.Forms.Form

    Friend WithEvents PictureBox11 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox12 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox13 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox14 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox15 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox16 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox17 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox18 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox19 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox20 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox21 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox22 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox23 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox24 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox25 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox26 As System.Windows.Forms.PictureBox
    Friend WithEvents rbMissileBase1Research As System.Windows.Forms.RadioButton
    Friend WithEvents rbAquaResearch As System.Windows.Forms.RadioButton
    Friend WithEvents rbWarpScannerResearch As System.Windows.Forms.RadioButton
    Friend WithEvents lRTAllocation As System.Windows.Forms.Label
    Friend WithEvents txtCostPerTeam As System.Windows.Forms.TextBox
    Friend WithEvents txtAvailResource As System.Windows.Forms.TextBox
    Friend WithEvents lCost As System.Windows.Forms.Label
    Friend WithEvents lAvail As System.Windows.Forms.Label
    Friend WithEvents lTotal As System.Windows.Forms.Label
    Friend WithEvents txtTotal As System.Windows.Forms.TextBox
    Friend WithEvents txtTechTree As System.Windows.Forms.Button
    Friend WithEvents cmdCancelAllocation As System.Windows.Forms.Button
    Friend WithEvents hsbAmount As System.Windows.Forms.HScrollBar
    Friend WithEvents pAmount As System.Windows.Forms.Panel
    Friend WithEvents cmdResearch As System.Windows.Forms.Button
    Friend WithEvents pbSoundOffResearch As System.Windows.Forms.PictureBox
    Friend WithEvents pbSoundOnResearch As System.Windows.Forms.PictureBox
    Friend WithEvents lName As System.Windows.Forms.Label

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(ByRef frm As System.Windows.Forms.Form)
        frmParentResearch = CType(frm, frmBattle1)
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub
End Class
