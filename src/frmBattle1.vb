' Holds the control references and form-level state for a Windows Forms window; only declarations
' appear here, with no methods. The designer region lists the controls: 59 picture boxes named P0
' through P58, plus panels, buttons, labels, text boxes and one image list. After the region come
' private and public fields that start at their type defaults: 0 for Integer, False for Boolean,
' Nothing for strings and object references. Being a Partial class, any other declaration of
' frmBattle1 in the assembly joins this one as a single type.
Partial Public Class frmBattle1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' The P picture boxes appear in no numeric order, but every number from 0 to 58 occurs exactly
    ''' once. WithEvents lets a handler in this class attach to any of them with a Handles clause,
    ''' and Friend makes them reachable from any code in the same assembly.
    ''' </summary>
    Friend WithEvents P24 As System.Windows.Forms.PictureBox
    Friend WithEvents P49 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' pPlanet is one of four panels here, with pGeneralInfo, pCost and pPlayerStat. Controls can
    ''' be grouped inside a panel so they are shown, hidden or moved together.
    ''' </summary>
    Friend WithEvents pPlanet As System.Windows.Forms.Panel
    Friend WithEvents P51 As System.Windows.Forms.PictureBox
    Friend WithEvents P48 As System.Windows.Forms.PictureBox
    Friend WithEvents P52 As System.Windows.Forms.PictureBox
    Friend WithEvents P47 As System.Windows.Forms.PictureBox
    Friend WithEvents P46 As System.Windows.Forms.PictureBox
    Friend WithEvents P53 As System.Windows.Forms.PictureBox
    Friend WithEvents P40 As System.Windows.Forms.PictureBox
    Friend WithEvents P39 As System.Windows.Forms.PictureBox
    Friend WithEvents lTurnNum As System.Windows.Forms.Label
    Friend WithEvents P38 As System.Windows.Forms.PictureBox
    Friend WithEvents P37 As System.Windows.Forms.PictureBox
    Friend WithEvents P54 As System.Windows.Forms.PictureBox
    Friend WithEvents pbShip2 As System.Windows.Forms.PictureBox
    Friend WithEvents P55 As System.Windows.Forms.PictureBox
    Friend WithEvents P36 As System.Windows.Forms.PictureBox
    Friend WithEvents P56 As System.Windows.Forms.PictureBox
    Friend WithEvents cmdExtra As System.Windows.Forms.Button
    Friend WithEvents P57 As System.Windows.Forms.PictureBox
    Friend WithEvents P29 As System.Windows.Forms.PictureBox
    Friend WithEvents P58 As System.Windows.Forms.PictureBox
    Friend WithEvents P28 As System.Windows.Forms.PictureBox
    Friend WithEvents P27 As System.Windows.Forms.PictureBox
    Friend WithEvents P30 As System.Windows.Forms.PictureBox
    Friend WithEvents cmdAbort As System.Windows.Forms.Button
    Friend WithEvents P26 As System.Windows.Forms.PictureBox
    Friend WithEvents P25 As System.Windows.Forms.PictureBox
    Friend WithEvents P19 As System.Windows.Forms.PictureBox
    Friend WithEvents P18 As System.Windows.Forms.PictureBox
    Friend WithEvents P17 As System.Windows.Forms.PictureBox
    Friend WithEvents cmdStatus As System.Windows.Forms.Button
    Friend WithEvents P16 As System.Windows.Forms.PictureBox
    Friend WithEvents P7 As System.Windows.Forms.PictureBox
    Friend WithEvents cmdLaunch1 As System.Windows.Forms.Button
    Friend WithEvents P5 As System.Windows.Forms.PictureBox
    Friend WithEvents P6 As System.Windows.Forms.PictureBox
    Friend WithEvents P8 As System.Windows.Forms.PictureBox
    Friend WithEvents P9 As System.Windows.Forms.PictureBox
    Friend WithEvents P15 As System.Windows.Forms.PictureBox
    Friend WithEvents P42 As System.Windows.Forms.PictureBox
    Friend WithEvents P41 As System.Windows.Forms.PictureBox
    Friend WithEvents P45 As System.Windows.Forms.PictureBox
    Friend WithEvents P43 As System.Windows.Forms.PictureBox
    Friend WithEvents cmdHelp As System.Windows.Forms.Button
    Friend WithEvents P44 As System.Windows.Forms.PictureBox
    Friend WithEvents P14 As System.Windows.Forms.PictureBox
    Friend WithEvents P4 As System.Windows.Forms.PictureBox
    Friend WithEvents txtPlayers As System.Windows.Forms.TextBox
    Friend WithEvents P23 As System.Windows.Forms.PictureBox
    Friend WithEvents lPlayers As System.Windows.Forms.Label
    Friend WithEvents pGeneralInfo As System.Windows.Forms.Panel
    Friend WithEvents P35 As System.Windows.Forms.PictureBox
    Friend WithEvents P34 As System.Windows.Forms.PictureBox
    Friend WithEvents txtTotal As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The cost buttons sit beside the pCost panel and txtTotal, but nothing in these declarations
    ''' puts them inside that panel; that happens only where the controls are added to containers.
    ''' </summary>
    Friend WithEvents cmdCostCancel As System.Windows.Forms.Button
    Friend WithEvents cmdCostOK As System.Windows.Forms.Button
    Friend WithEvents P13 As System.Windows.Forms.PictureBox
    Friend WithEvents pCost As System.Windows.Forms.Panel
    Friend WithEvents cmdHBS As System.Windows.Forms.Button
    Friend WithEvents txtPlanetsNum As System.Windows.Forms.TextBox
    Friend WithEvents Lab6 As System.Windows.Forms.Label
    Friend WithEvents Lab5 As System.Windows.Forms.Label
    Friend WithEvents P3 As System.Windows.Forms.PictureBox
    Friend WithEvents Lab4 As System.Windows.Forms.Label
    Friend WithEvents Lab3 As System.Windows.Forms.Label
    Friend WithEvents Lab2 As System.Windows.Forms.Label
    Friend WithEvents lHomeBaseSector As System.Windows.Forms.Label
    Friend WithEvents P33 As System.Windows.Forms.PictureBox
    Friend WithEvents P21 As System.Windows.Forms.PictureBox
    Friend WithEvents P32 As System.Windows.Forms.PictureBox
    Friend WithEvents cmdLaunch2 As System.Windows.Forms.Button
    Friend WithEvents pbPlayerStat As System.Windows.Forms.PictureBox
    Friend WithEvents txtTroopsNum As System.Windows.Forms.TextBox
    Friend WithEvents txtAssaultNum As System.Windows.Forms.TextBox
    Friend WithEvents P31 As System.Windows.Forms.PictureBox
    Friend WithEvents txtResourcesNum As System.Windows.Forms.TextBox
    Friend WithEvents txtResPerTurn As System.Windows.Forms.TextBox
    Friend WithEvents pPlayerStat As System.Windows.Forms.Panel
    ''' <summary>
    ''' An ImageList keeps its images in an indexed collection, so a picture box can be given an
    ''' image by index or key rather than by loading a file.
    ''' </summary>
    Friend WithEvents ilPlanets As System.Windows.Forms.ImageList
    Friend WithEvents PB1 As System.Windows.Forms.PictureBox
    Friend WithEvents TextB1 As System.Windows.Forms.TextBox
    Friend WithEvents cmdResearch As System.Windows.Forms.Button
    Friend WithEvents P22 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureB2 As System.Windows.Forms.PictureBox
    Friend WithEvents P20 As System.Windows.Forms.PictureBox
    Friend WithEvents P0 As System.Windows.Forms.PictureBox
    Friend WithEvents P10 As System.Windows.Forms.PictureBox
    Friend WithEvents P12 As System.Windows.Forms.PictureBox
    Friend WithEvents P2 As System.Windows.Forms.PictureBox
    Friend WithEvents P1 As System.Windows.Forms.PictureBox
    Friend WithEvents P11 As System.Windows.Forms.PictureBox
    Friend WithEvents P50 As System.Windows.Forms.PictureBox
#End Region
    ''' <summary>
    ''' These three integers are private to the form and start at 0 each time a new frmBattle1 is
    ''' created.
    ''' </summary>
    Private dis1 As Integer
    Private dis2 As Integer
    Private dis3 As Integer
    Private fColor As Color
    Private gridpic As PictureBox
    Private pics As PictureBox
    ''' <summary>
    ''' As a public field this stays Nothing until other code assigns it, so any use before
    ''' assignment throws a NullReferenceException.
    ''' </summary>
    Public fIntel As frmStart 'form with intellegence information
    ''' <summary>
    ''' These public flags start False on every new instance of the form, and any code in the
    ''' assembly can read or reset them.
    ''' </summary>
    Public Warp7WarningGiven As Boolean
    Public Warp8WarningGiven As Boolean
    ''' <summary>
    ''' Both planet counts are public and start at 0; they are not tied to txtPlanetsNum unless code
    ''' copies one into the other.
    ''' </summary>
    Public NumPlanets1 As Integer
    Public NumPlanets2 As Integer
    Public ContaminationWarningGiven As Boolean
    ''' <summary>
    ''' The scan centre and radius start at 0, and PBScanDraw starts as Nothing until something
    ''' assigns it.
    ''' </summary>
    Private PBScanx1 As Integer
    Private PBScany1 As Integer
    Private PBScanRadius As Integer
    Private PBScanDraw As PictureBox 'box to draw scan on
    ''' <summary>
    ''' Every String field in this block starts as Nothing, not as an empty string. VB's &amp;
    ''' operator treats Nothing as empty, so Nothing &amp; "A" gives "A", but calling a member such
    ''' as Length on an unassigned one throws.
    ''' </summary>
    Private path As String
    Private pathX As Integer
    Private pathY As Integer
    Private ship1Path As String
    Private ship2Path As String
    Private pathShip1Num As Integer
    Private pathShip2Num As Integer
    ''' <summary>
    ''' Each string field from here on has matching integer X and Y fields further down, and those
    ''' integers start at 0.
    ''' </summary>
    Private pathShip1Worm1 As String
    Private pathShip2Worm2 As String
    Private pathShip1Sab1 As String
    Private pathShip2Sab2 As String
    Private pathShip1Worm As String
    Private pathShip2Worm As String
    Private pathShip1Sab As String
    Private pathShip2Sab As String
    Private pathShipWorm As String
    Private pathShipSab As String
    Private pathShipNum As Integer
    Private pathShipNumX As Integer
    Private pathShipNumY As Integer
    Private pathShip1WormX As Integer
    Private pathShip2WormX As Integer
    Private pathShip1SabX As Integer
    Private pathShip2SabX As Integer
    Private pathShipWormX As Integer
    Private pathShipSabX As Integer
    Private pathShip1WormY As Integer
    Private pathShip2WormY As Integer
    Private pathShip1SabY As Integer
    Private pathShip2SabY As Integer
    Private pathShipWormY As Integer
    Private pathShipSabY As Integer
    Private PlayerPath As PictureBox 'box to draw path preview
    Private EllipsePlanet As PictureBox 'box to draw battle planet
    ''' <summary>
    ''' The two Color fields start at the default value of the Color structure until they are
    ''' assigned.
    ''' </summary>
    Private EllipseColor As Color
    Private PBMainIndex As Integer
    ''' <summary>
    ''' Both toggles start False when the form is created.
    ''' </summary>
    Private s1_toggle As Boolean
    Private s2_toggle As Boolean
    ''' <summary>
    ''' Like the Ion fields below, these form x1, x2, y1 and y2 integer groups that start at 0,
    ''' beside a PictureBox field that is Nothing until assigned.
    ''' </summary>
    Private picPlanetx1 As Integer
    Private picPlanetx2 As Integer
    Private picPlanety1 As Integer
    Private picPlanety2 As Integer
    Private PBPlanet As PictureBox 'box to draw planets
    Private Ionx1 As Integer
    Private Ionx2 As Integer
    Private Iony1 As Integer
    Private Iony2 As Integer
    Private IonPlanet As PictureBox 'box to draw path preview
    Private enemyPlanet As PictureBox
    ''' <summary>
    ''' lastRandom starts at 0 and turnRandom starts False on each new instance of the form.
    ''' </summary>
    Private lastRandom As Integer
    Private turnRandom As Boolean
    ''' <summary>
    ''' These two form references are private and start as Nothing, so only code in this class can
    ''' create or reuse them.
    ''' </summary>
    Private fHelp As frmHelp
    Private fMessage As frmMessage
End Class
