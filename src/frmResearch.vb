' Holds the field declarations of a Windows Forms form: radio buttons for research options,
' labels, tab controls and tab pages, panels, picture boxes, two text boxes, three buttons, a
' private status string and a public reference to a frmBattle1 form. Because the class is Partial,
' these fields are shared with every other declaration of frmResearch, which can read, assign and
' handle them directly.
Partial Public Class frmResearch
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Declared WithEvents, so any method with a Handles clause naming this field is attached to
    ''' the control's events, and is reattached automatically whenever a different control is
    ''' assigned to the field.
    ''' </summary>
    Friend WithEvents txtTree As System.Windows.Forms.TextBox
    ''' <summary>
    ''' A Dim at class level is Private, so only members of frmResearch can read or write this
    ''' string, and it holds Nothing until some member assigns it.
    ''' </summary>
    Dim ResearchStat As String
    Friend WithEvents cmdBackResearch As System.Windows.Forms.Button
    ''' <summary>
    ''' Public rather than Friend, so code outside this assembly can also set it; it is not
    ''' WithEvents, so no Handles clause can bind to the referenced form's events through this
    ''' field, and it stays Nothing until assigned.
    ''' </summary>
    Public frmParentResearch As frmBattle1
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmdTechTreeResearch As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    ''' <summary>
    ''' A TabPage is shown only after it is added to a TabControl's TabPages collection, and only
    ''' the selected page of each TabControl is visible at one time.
    ''' </summary>
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents lPlanetResearch As System.Windows.Forms.Label
    ''' <summary>
    ''' Radio buttons that share one parent container clear each other when one is checked, so which
    ''' of these options exclude each other depends on the tab page or panel that each is placed in.
    ''' </summary>
    Friend WithEvents rbLaserResearch As System.Windows.Forms.RadioButton
    Friend WithEvents rbPlasmaResearch As System.Windows.Forms.RadioButton
    Friend WithEvents rbMechResearch As System.Windows.Forms.RadioButton
    Friend WithEvents rbBioResearch As System.Windows.Forms.RadioButton
    Friend WithEvents rbLongBioResearch As System.Windows.Forms.RadioButton
    Friend WithEvents rbIonResearch As System.Windows.Forms.RadioButton
    Friend WithEvents rbLongIonResearch As System.Windows.Forms.RadioButton
    Friend WithEvents lMilitaryResearch As System.Windows.Forms.Label
    Friend WithEvents lWarResearch As System.Windows.Forms.Label
    Friend WithEvents rbShields1Research As System.Windows.Forms.RadioButton
    Friend WithEvents rbShields2Research As System.Windows.Forms.RadioButton
    Friend WithEvents rbShipCapacityResearch As System.Windows.Forms.RadioButton
    Friend WithEvents rbPlasmaShieldResearch As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents cmdTreeOK As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents lScannerResearch As System.Windows.Forms.Label
    Friend WithEvents TabPage10 As System.Windows.Forms.TabPage
    Friend WithEvents rbPlanetShieldResearch As System.Windows.Forms.RadioButton
    Friend WithEvents rbSJDeviceResearch As System.Windows.Forms.RadioButton
    Friend WithEvents rbLRScannerResearch As System.Windows.Forms.RadioButton
    Friend WithEvents rbSRScannerReasearch As System.Windows.Forms.RadioButton
    Friend WithEvents TabPage9 As System.Windows.Forms.TabPage
    Friend WithEvents rbBarrenResearch As System.Windows.Forms.RadioButton
    Friend WithEvents lResourceResearch As System.Windows.Forms.Label
    Friend WithEvents rbBioHazardResearch As System.Windows.Forms.RadioButton
    Friend WithEvents rbImpResProdResearch As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents rbWormHoleResearch As System.Windows.Forms.RadioButton
    Friend WithEvents rbProbDriveResearch As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents rbShieldsResearch As System.Windows.Forms.RadioButton
    Friend WithEvents rbCloakResearch As System.Windows.Forms.RadioButton
    Friend WithEvents rbUltraWarpResearch As System.Windows.Forms.RadioButton
    Friend WithEvents rbMissileBase2Research As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
End Class
