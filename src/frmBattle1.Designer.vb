Partial Public Class frmBattle1
    Inherits System.Windows.Forms.Form

    Dim picsPlanet(2) As System.Windows.Forms.PictureBox
    Dim Aliens(3) As String
    Dim fEnd As New frmEND()
    Dim fBattle2 As New frmBattle2(Me)
    Dim fResearch As New frmResearch(Me)
    Dim fAnnounce As New frmAnnounce(Me)
    Dim picPlanet(58) As System.Windows.Forms.PictureBox
    Dim picPlayerPath(7) As System.Windows.Forms.PictureBox
    Dim EllipseCount(58) As Integer
    Dim togg As Boolean = True

    Friend WithEvents lGalaxy As System.Windows.Forms.Label
    Friend WithEvents txtGalaxy As System.Windows.Forms.TextBox
    Friend WithEvents lVictory As System.Windows.Forms.Label
    Friend WithEvents txtVictory As System.Windows.Forms.TextBox
    Friend WithEvents txtAI As System.Windows.Forms.TextBox
    Friend WithEvents cmdGenInfo As System.Windows.Forms.Button
    Friend WithEvents pbRegenerate As System.Windows.Forms.PictureBox
    Friend WithEvents pbDetoxify As System.Windows.Forms.PictureBox
    Friend WithEvents pbRepair As System.Windows.Forms.PictureBox
    Friend WithEvents pbLaunchIon As System.Windows.Forms.PictureBox
    Friend WithEvents pbBioRocket As System.Windows.Forms.PictureBox
    Friend WithEvents pbScan As System.Windows.Forms.PictureBox
    Friend WithEvents pbLaunch As System.Windows.Forms.PictureBox
    Friend WithEvents pbJammerUpgrade As System.Windows.Forms.PictureBox
    Friend WithEvents pbScannerUpgrade As System.Windows.Forms.PictureBox
    Friend WithEvents pbMechUpgrade As System.Windows.Forms.PictureBox
    Friend WithEvents pbTroopUpgrade As System.Windows.Forms.PictureBox
    Friend WithEvents pbFactoryUpgrade As System.Windows.Forms.PictureBox
    Friend WithEvents pbShieldUpgrade As System.Windows.Forms.PictureBox
    Friend WithEvents pbMissileUpgrade As System.Windows.Forms.PictureBox
    Friend WithEvents pbPlayerPath1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox20 As System.Windows.Forms.PictureBox
    Friend WithEvents pbPlayerPath0 As System.Windows.Forms.PictureBox
    Friend WithEvents pbPlayerPath7 As System.Windows.Forms.PictureBox
    Friend WithEvents pbPlayerPath6 As System.Windows.Forms.PictureBox
    Friend WithEvents pbPlayerPath5 As System.Windows.Forms.PictureBox
    Friend WithEvents pbPlayerPath4 As System.Windows.Forms.PictureBox
    Friend WithEvents pbPlayerPath3 As System.Windows.Forms.PictureBox
    Friend WithEvents pbPlayerPath2 As System.Windows.Forms.PictureBox
    Friend WithEvents lhsbValue As System.Windows.Forms.Label
    Friend WithEvents hsbCost As System.Windows.Forms.HScrollBar
    Friend WithEvents pbMain As System.Windows.Forms.PictureBox
    Friend WithEvents pbGrid As System.Windows.Forms.PictureBox
    Friend WithEvents pbIon As System.Windows.Forms.PictureBox
    Friend WithEvents pbRocket As System.Windows.Forms.PictureBox
    Friend WithEvents pbSoundOn As System.Windows.Forms.PictureBox
    Friend WithEvents pbSoundOff As System.Windows.Forms.PictureBox
    Friend WithEvents cmdPlanetName As System.Windows.Forms.Button
    Friend WithEvents cmdSaveTurn As System.Windows.Forms.Button
    Friend WithEvents lAILevel As System.Windows.Forms.Label
    Friend WithEvents lGeneralInfo As System.Windows.Forms.Label
    Friend WithEvents labItem As System.Windows.Forms.Label
    Friend WithEvents labCost As System.Windows.Forms.Label
    Friend WithEvents ilBackGround As System.Windows.Forms.ImageList
    Friend WithEvents pbShip1 As System.Windows.Forms.PictureBox
    Friend WithEvents pbNuclear As System.Windows.Forms.PictureBox
    Friend WithEvents ContextWrite As System.Windows.Forms.ContextMenu
    Private WithEvents menu1 As System.Windows.Forms.MenuItem
    Private WithEvents menu2 As System.Windows.Forms.MenuItem
    Private WithEvents menu3 As System.Windows.Forms.MenuItem
    Private WithEvents menu4 As System.Windows.Forms.MenuItem

    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub
End Class
