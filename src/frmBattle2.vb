' Drives a secondary battle window that shows one of four panels, picked by the shared pane
' string: a planet detail view, a ship launch panel, and two countdown displays for incoming ion
' beams and bio rockets. Load and Activated both refill the land picture array and switch on pane,
' so reshowing the form with a countdown pane rescans the planets. On the launch panel, the ship
' buttons set activeship and the slider limits. The option boxes check costs, the sliders preview
' strength, and cmdLaunch_Click writes the ship, charges the player and hands control back to
' frmParentBattle. Every exit hides this form rather than closing it, so field state carries over
' between showings.
Partial Class frmBattle2

    ''' <summary>
    ''' Option prices charged at launch. Each is set only when its check box is clicked, to 7, 3 and
    ''' 50, so each stays 0 until then. TickedOptionsCost and cmdLaunch_Click read them.
    ''' </summary>
    Public WormholeCost, CloakingCost, UltraWarpCost As Integer
    ''' <summary>
    ''' Set only by the form-taking constructor. The exit paths show it again, and the launch path
    ''' calls its ClearPanel, UpdatePlayerStats, from_Battle2 and Active_Battle.
    ''' </summary>
    Public frmParentBattle As frmBattle1             'The form that called this form
    ''' <summary>
    ''' Planet indexes of ion beams due within three turns, filled from slot 1. Slot 0 and slots
    ''' above 3 are never written.
    ''' </summary>
    Dim IonBeamIndex(10) As Integer
    ''' <summary>
    ''' Count of qualifying ion beams from the last scan. It can exceed 3, and the surplus is only
    ''' reported in a message.
    ''' </summary>
    Dim IonBeamCounter As Integer
    ''' <summary>
    ''' Scratch value holding the turns left until a beam arrives, BeamETA minus TurnNumber.
    ''' </summary>
    Dim IonBeamETATest As Integer
    ''' <summary>
    ''' Same layout as IonBeamIndex, for bio rockets.
    ''' </summary>
    Dim RocketIndex(10) As Integer
    ''' <summary>
    ''' Count of qualifying rockets from the last scan, possibly above 3.
    ''' </summary>
    Dim RocketCounter As Integer
    ''' <summary>
    ''' Scratch turns-left value for rockets, BioRocketETA minus TurnNumber.
    ''' </summary>
    Dim RocketETATest As Integer
    ''' <summary>
    ''' Preview strength for the launch sliders, computed by TallyCombatStrength and drawn by
    ''' pbCombat_Paint.
    ''' </summary>
    Dim CombatTally As Integer              'Tallies combat strength
    ''' <summary>
    ''' Five land images indexed by a planet's Picture value, so Picture must be 0 to 4.
    ''' </summary>
    Dim pbLands(4) As PictureBox            'Pointer to land pictureboxes
    ''' <summary>
    ''' Planet shown in the planet view. pbPlanetView_Paint reads it at paint time, so it must be
    ''' set before the repaint is requested.
    ''' </summary>
    Dim PlanetView_Index As Integer
    ''' <summary>
    ''' Set after the extra-rockets message has shown, so later rescans from Load and Activated
    ''' don't repeat it. cmdRocketOK_Click clears it.
    ''' </summary>
    Dim rocketBool As Boolean
    ''' <summary>
    ''' Ion counterpart of rocketBool, cleared by cmdIonOK_Click.
    ''' </summary>
    Dim ionBool As Boolean

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub
    ''' <summary>
    ''' Casts the caller to frmBattle1 before building the controls. CType throws if a form of
    ''' another type is passed.
    ''' </summary>
    Sub New(ByRef frm As Form)
        MyBase.New()
        'This call is requred by the Windows Form Designer.
        frmParentBattle = CType(frm, frmBattle1)
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Runs each time the form gets focus, including after a Hide and Show, so the countdown panels
    ''' rescan current turn data. On first display it normally follows Load, so the scan runs twice,
    ''' and the extra-count message flags keep the second pass quiet.
    ''' </summary>
    Private Sub frmBattle2_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Dim Str As String


        Land_Scape()

        ' pane is shared state set outside this form. A value matching none of the cases leaves
        ' the panels as they were.
        Str = pane
        Select Case Str

            Case "pPlanetView"
                pPlanetView.BringToFront()
                pPlanetView.Visible = True
                pPlanetView.Left = 0
                pPlanetView.Top = 0
            Case "pLaunch"
                pLaunch.BringToFront()
                pLaunch.Visible = True
                pLaunch.Left = 0
                pLaunch.Top = 0
            Case "pRocketETA"
                ' The countdown panels hide the other panels and sit 90 pixels down, while the
                ' planet and launch panels go to the top-left corner.
                pPlanetView.Visible = False
                pLaunch.Visible = False
                pIonETA.Visible = False
                pRocketETA.BringToFront()
                pRocketETA.Visible = True
                pRocketETA.Left = 0
                pRocketETA.Top = 90

                CreateRocketIndex()
            Case "pIonETA"
                pPlanetView.Visible = False
                pLaunch.Visible = False
                pRocketETA.Visible = False
                pIonETA.BringToFront()
                pIonETA.Visible = True
                pIonETA.Left = 0
                pIonETA.Top = 90
                CreateIonBeamIndex()
        End Select
    End Sub

    ''' <summary>
    ''' Runs once, before the first display. It also hides all six target labels, which Activated
    ''' does not do, so later showings rely on the OK handlers to hide them.
    ''' </summary>
    Private Sub frmBattle2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Str As String

        ' With no title-bar buttons, the form is left only through its own buttons, and each of
        ' them hides it.
        ControlBox = False
        Land_Scape()

        lIHomon1.Visible = False
        lIHomon2.Visible = False
        lIHomon3.Visible = False
        lRHomon1.Visible = False
        lRHomon2.Visible = False
        lRHomon3.Visible = False

        ' Same dispatch as Activated; keep the two in step when adding a pane.
        Str = pane
        Select Case Str

            Case "pPlanetView"
                pPlanetView.BringToFront()
                pPlanetView.Visible = True
                pPlanetView.Left = 0
                pPlanetView.Top = 0
            Case "pLaunch"
                pLaunch.BringToFront()
                pLaunch.Visible = True
                pLaunch.Left = 0
                pLaunch.Top = 0
            Case "pRocketETA"
                pPlanetView.Visible = False
                pLaunch.Visible = False
                pIonETA.Visible = False
                pRocketETA.BringToFront()
                pRocketETA.Visible = True
                pRocketETA.Left = 0
                pRocketETA.Top = 90

                CreateRocketIndex()
            Case "pIonETA"
                pPlanetView.Visible = False
                pLaunch.Visible = False
                pRocketETA.Visible = False
                pIonETA.BringToFront()
                pIonETA.Visible = True
                pIonETA.Left = 0
                pIonETA.Top = 90
                CreateIonBeamIndex()
        End Select
    End Sub

    ''' <summary>
    ''' Must run before pbLands is indexed. The designer controls exist once InitializeComponent has
    ''' run in the constructor, so ShowPlanet can call this even before Load.
    ''' </summary>
    Private Sub Land_Scape()
        pbLands(0) = pbLand1
        pbLands(1) = pbLand2
        pbLands(2) = pbLand3
        pbLands(3) = pbLand4
        pbLands(4) = pbLand5

    End Sub

    ''' <summary>
    ''' Scans planets 0 to 58 for ion beams due in one to three turns and records the first three in
    ''' IonBeamIndex. Only planets whose Owner equals one of Others(0) to Others(3) or Neutral are
    ''' checked. BeamETA holds a turn number, so 0 or a past turn counts as nothing in flight. For
    ''' example, TurnNumber 10 with BeamETA 12 leaves 2 turns and is counted, while BeamETA 14
    ''' leaves 4 and is skipped.
    ''' </summary>
    Public Sub CreateIonBeamIndex()
        Dim Counter As Integer
        ' Both counters are reset on every call, since Load and Activated each rescan.
        IonBeamETATest = 0
        IonBeamCounter = 0

        For Counter = 0 To 58

            If Planet(Counter).Owner = Others(0) Or Planet(Counter).Owner = Others(1) Or Planet(Counter).Owner = Others(2) Or Planet(Counter).Owner = Others(3) Or Planet(Counter).Owner = Neutral Then

                If Planet(Counter).BeamETA > 0 Then
                    If Planet(Counter).BeamETA > TurnNumber Then
                        IonBeamETATest = Planet(Counter).BeamETA - TurnNumber
                        If IonBeamETATest <= 3 Then
                            If IonBeamETATest > 0 Then
                                ' Counting goes on past 3 so the message can report how many beams
                                ' were left out.
                                IonBeamCounter = IonBeamCounter + 1
                                ' Only the three slots that the Show routines read are filled.
                                If IonBeamCounter <= 3 Then IonBeamIndex(IonBeamCounter) = Counter
                            End If
                        End If
                    End If
                End If

            End If

        Next

        ' 0 shows the no-beams label and 1 to 3 call the matching Show routine. Above 3, the first
        ' three found are shown plus a one-time count of the rest; with 5 beams the message
        ' reports 2.
        Select Case IonBeamCounter
            Case 0
                lIonStatus.Visible = True
            Case 1
                Show1IonBeam()
            Case 2
                Show2IonBeams()
            Case 3
                Show3IonBeams()
            Case Else
                Show3IonBeams()
                If ionBool = False Then
                    MessageBox.Show("There are '" & IonBeamCounter - 3 & "' other ion beams in flight, but no further data is available at this time.", "Extra Ions Information")
                    ionBool = True
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Labels slot 1 with the planet name and coordinate and puts its marker on the top row, at
    ''' Height minus 75. The turns left pick x: 1 gives Width minus 195, 2 gives Width minus 225 and
    ''' 3 gives Width minus 245, so the marker moves right as arrival nears. Any other value leaves
    ''' the marker where it was.
    ''' </summary>
    Sub Show1IonBeam()
        lIHomon1.Text = Planet(IonBeamIndex(1)).Name & " (" & _
        Planet(IonBeamIndex(1)).Coordinate & ")"
        lIHomon1.Visible = True

        'Display status of ion beam
        IonBeamETATest = Planet(IonBeamIndex(1)).BeamETA - TurnNumber
        Select Case IonBeamETATest
            Case 1  'Beam will arrive this turn
                pbIon1.Left = pIonETA.Width - 195
                pbIon1.Top = pIonETA.Height - 75
            Case 2
                pbIon1.Left = pIonETA.Width - 225
                pbIon1.Top = pIonETA.Height - 75
            Case 3
                pbIon1.Left = pIonETA.Width - 245
                pbIon1.Top = pIonETA.Height - 75
        End Select
    End Sub

    ''' <summary>
    ''' Same as Show1IonBeam for slot 1, plus slot 2, with pbIon2 on the middle row at Height minus
    ''' 55 and the same x steps.
    ''' </summary>
    Sub Show2IonBeams()
        lIHomon1.Text = Planet(IonBeamIndex(1)).Name & " (" & _
        Planet(IonBeamIndex(1)).Coordinate & ")"
        lIHomon1.Visible = True

        'Display status of ion beam
        IonBeamETATest = Planet(IonBeamIndex(1)).BeamETA - TurnNumber
        Select Case IonBeamETATest
            Case 1  'Beam will arrive this turn
                pbIon1.Left = pIonETA.Width - 195
                pbIon1.Top = pIonETA.Height - 75
            Case 2
                pbIon1.Left = pIonETA.Width - 225
                pbIon1.Top = pIonETA.Height - 75
            Case 3
                pbIon1.Left = pIonETA.Width - 245
                pbIon1.Top = pIonETA.Height - 75
        End Select

        lIHomon2.Text = Planet(IonBeamIndex(2)).Name & " (" & _
        Planet(IonBeamIndex(2)).Coordinate & ")"
        lIHomon2.Visible = True

        'Display status of ion beam
        IonBeamETATest = Planet(IonBeamIndex(2)).BeamETA - TurnNumber
        Select Case IonBeamETATest
            Case 1  'Beam will arrive this turn
                pbIon2.Left = pIonETA.Width - 195
                pbIon2.Top = pIonETA.Height - 55
            Case 2
                pbIon2.Left = pIonETA.Width - 225
                pbIon2.Top = pIonETA.Height - 55
            Case 3
                pbIon2.Left = pIonETA.Width - 245
                pbIon2.Top = pIonETA.Height - 55
        End Select

    End Sub


    ''' <summary>
    ''' Fills all three slots, with slot 3 using pbIon3 on the bottom row at Height minus 35. It is
    ''' also called when more than three beams exist, and then shows only the first three found in
    ''' planet order.
    ''' </summary>
    Sub Show3IonBeams()
        lIHomon1.Text = Planet(IonBeamIndex(1)).Name & " (" & _
        Planet(IonBeamIndex(1)).Coordinate & ")"
        lIHomon1.Visible = True
        IonBeamETATest = Planet(IonBeamIndex(1)).BeamETA - TurnNumber
        Select Case IonBeamETATest
            Case 1  'Ion will arrive this turn
                pbIon1.Left = pIonETA.Width - 195
                pbIon1.Top = pIonETA.Height - 75
            Case 2
                pbIon1.Left = pIonETA.Width - 225
                pbIon1.Top = pIonETA.Height - 75
            Case 3
                pbIon1.Left = pIonETA.Width - 245
                pbIon1.Top = pIonETA.Height - 75
        End Select

        lIHomon2.Text = Planet(IonBeamIndex(2)).Name & " (" & _
        Planet(IonBeamIndex(2)).Coordinate & ")"
        lIHomon2.Visible = True

        IonBeamETATest = Planet(IonBeamIndex(2)).BeamETA - TurnNumber
        Select Case IonBeamETATest
            Case 1  'Ion will arrive this turn
                pbIon2.Left = pIonETA.Width - 195
                pbIon2.Top = pIonETA.Height - 55
            Case 2
                pbIon2.Left = pIonETA.Width - 225
                pbIon2.Top = pIonETA.Height - 55
            Case 3
                pbIon2.Left = pIonETA.Width - 245
                pbIon2.Top = pIonETA.Height - 55
        End Select

        lIHomon3.Text = Planet(IonBeamIndex(3)).Name & " (" & _
        Planet(IonBeamIndex(3)).Coordinate & ")"
        lIHomon3.Visible = True
        IonBeamETATest = Planet(IonBeamIndex(3)).BeamETA - TurnNumber
        Select Case IonBeamETATest
            Case 1  'Ion will arrive this turn
                pbIon3.Left = pIonETA.Width - 195
                pbIon3.Top = pIonETA.Height - 35
            Case 2
                pbIon3.Left = pIonETA.Width - 225
                pbIon3.Top = pIonETA.Height - 35
            Case 3
                pbIon3.Left = pIonETA.Width - 245
                pbIon3.Top = pIonETA.Height - 35
        End Select

    End Sub

    ''' <summary>
    ''' Rocket counterpart of CreateIonBeamIndex. It reads BioRocketETA and fills RocketIndex, using
    ''' the rocket labels, markers and message flag. For example, TurnNumber 20 with BioRocketETA 21
    ''' leaves 1 turn, and that rocket is drawn nearest the right.
    ''' </summary>
    Public Sub CreateRocketIndex()
        Dim Counter As Integer
        RocketETATest = 0
        RocketCounter = 0

        For Counter = 0 To 58

            If Planet(Counter).Owner = Others(0) Or Planet(Counter).Owner = Others(1) Or Planet(Counter).Owner = Others(2) Or Planet(Counter).Owner = Others(3) Or Planet(Counter).Owner = Neutral Then

                If Planet(Counter).BioRocketETA > 0 Then
                    If Planet(Counter).BioRocketETA > TurnNumber Then
                        RocketETATest = Planet(Counter).BioRocketETA - TurnNumber
                        If RocketETATest <= 3 Then
                            If RocketETATest > 0 Then
                                ' Counting goes on past 3 so the message can report the surplus.
                                RocketCounter = RocketCounter + 1
                                ' Only the three slots that the Show routines read are filled.
                                If RocketCounter <= 3 Then RocketIndex(RocketCounter) = Counter
                            End If
                        End If
                    End If
                End If

            End If

        Next

        ' Same dispatch as the ion scan: lRocketStatus for none, the Show routines for 1 to 3, and
        ' the first three plus a one-time message beyond that.
        Select Case RocketCounter
            Case 0
                lRocketStatus.Visible = True
            Case 1
                Show1Rocket()
            Case 2
                Show2Rockets()
            Case 3
                Show3Rockets()
            Case Else
                Show3Rockets()
                If rocketBool = False Then
                    MessageBox.Show("There are '" & RocketCounter - 3 & "' other BioHazard Rockets in flight, but no further data is available at this time.", "Extra Rockets Information")
                    rocketBool = True
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Slot 1 rocket marker, on the row at Height minus 75, with x at Width minus 195, 225 or 245
    ''' for 1, 2 or 3 turns left.
    ''' </summary>
    Sub Show1Rocket()
        lRHomon1.Text = Planet(RocketIndex(1)).Name & " (" & _
        Planet(RocketIndex(1)).Coordinate & ")"
        lRHomon1.Visible = True

        'Display status of missile
        RocketETATest = Planet(RocketIndex(1)).BioRocketETA - TurnNumber
        Select Case RocketETATest
            Case 1  'Missile will arrive this turn
                pbRocket1.Left = pRocketETA.Width - 195
                pbRocket1.Top = pRocketETA.Height - 75
            Case 2
                pbRocket1.Left = pRocketETA.Width - 225
                pbRocket1.Top = pRocketETA.Height - 75
            Case 3
                pbRocket1.Left = pRocketETA.Width - 245
                pbRocket1.Top = pRocketETA.Height - 75
        End Select
    End Sub

    ''' <summary>
    ''' Fills slots 1 and 2. pbRocket2 sits on the row at Height minus 55 with the same x steps.
    ''' </summary>
    Sub Show2Rockets()
        lRHomon1.Text = Planet(RocketIndex(1)).Name & " (" & _
        Planet(RocketIndex(1)).Coordinate & ")"
        lRHomon1.Visible = True

        'Display status of missile
        RocketETATest = Planet(RocketIndex(1)).BioRocketETA - TurnNumber
        Select Case RocketETATest
            Case 1  'Missile will arrive this turn
                pbRocket1.Left = pRocketETA.Width - 195
                pbRocket1.Top = pRocketETA.Height - 75
            Case 2
                pbRocket1.Left = pRocketETA.Width - 225
                pbRocket1.Top = pRocketETA.Height - 75
            Case 3
                pbRocket1.Left = pRocketETA.Width - 245
                pbRocket1.Top = pRocketETA.Height - 75
        End Select

        lRHomon2.Text = Planet(RocketIndex(2)).Name & " (" & _
        Planet(RocketIndex(2)).Coordinate & ")"
        lRHomon2.Visible = True

        'Display status of missile
        RocketETATest = Planet(RocketIndex(2)).BioRocketETA - TurnNumber
        Select Case RocketETATest
            Case 1  'Missile will arrive this turn
                pbRocket2.Left = pRocketETA.Width - 195
                pbRocket2.Top = pRocketETA.Height - 55
            Case 2
                pbRocket2.Left = pRocketETA.Width - 225
                pbRocket2.Top = pRocketETA.Height - 55
            Case 3
                pbRocket2.Left = pRocketETA.Width - 245
                pbRocket2.Top = pRocketETA.Height - 55
        End Select
    End Sub

    ''' <summary>
    ''' Fills all three slots, with pbRocket3 on the row at Height minus 35.
    ''' </summary>
    Sub Show3Rockets()
        lRHomon1.Text = Planet(RocketIndex(1)).Name & " (" & _
        Planet(RocketIndex(1)).Coordinate & ")"
        lRHomon1.Visible = True

        'Display status of missile
        RocketETATest = Planet(RocketIndex(1)).BioRocketETA - TurnNumber
        Select Case RocketETATest
            Case 1  'Missile will arrive this turn
                pbRocket1.Left = pRocketETA.Width - 195
                pbRocket1.Top = pRocketETA.Height - 75
            Case 2
                pbRocket1.Left = pRocketETA.Width - 225
                pbRocket1.Top = pRocketETA.Height - 75
            Case 3
                pbRocket1.Left = pRocketETA.Width - 245
                pbRocket1.Top = pRocketETA.Height - 75
        End Select

        lRHomon2.Text = Planet(RocketIndex(2)).Name & " (" & _
        Planet(RocketIndex(2)).Coordinate & ")"
        lRHomon2.Visible = True

        'Display status of missile
        RocketETATest = Planet(RocketIndex(2)).BioRocketETA - TurnNumber
        Select Case RocketETATest
            Case 1  'Missile will arrive this turn
                pbRocket2.Left = pRocketETA.Width - 195
                pbRocket2.Top = pRocketETA.Height - 55
            Case 2
                pbRocket2.Left = pRocketETA.Width - 225
                pbRocket2.Top = pRocketETA.Height - 55
            Case 3
                pbRocket2.Left = pRocketETA.Width - 245
                pbRocket2.Top = pRocketETA.Height - 55
        End Select

        lRHomon3.Text = Planet(RocketIndex(3)).Name & " (" & _
        Planet(RocketIndex(3)).Coordinate & ")"
        lRHomon3.Visible = True

        'Display status of missile
        RocketETATest = Planet(RocketIndex(3)).BioRocketETA - TurnNumber
        Select Case RocketETATest
            Case 1  'Missile will arrive this turn
                pbRocket3.Left = pRocketETA.Width - 195
                pbRocket3.Top = pRocketETA.Height - 35
            Case 2
                pbRocket3.Left = pRocketETA.Width - 225
                pbRocket3.Top = pRocketETA.Height - 35
            Case 3
                pbRocket3.Left = pRocketETA.Width - 245
                pbRocket3.Top = pRocketETA.Height - 35
        End Select
    End Sub

    ''' <summary>
    ''' Fills the planet view for Planet(Index). It sets the land picture, repaints the name and
    ''' stats over it, and writes the unit and equipment labels.
    ''' </summary>
    Public Sub ShowPlanet(ByVal Index As Integer)
        Dim Counter As Integer

        Land_Scape()

        'Make pPlanetView panel visible
        pPlanetView.Visible = True
        ' Stored before the repaint is requested, because the paint handler reads it later.
        PlanetView_Index = Index

        'Select the appropriate land type
        pbPlanetView.Image = pbLands(Planet(Index).Picture).Image


        ' Removing before adding keeps exactly one Paint subscription however often ShowPlanet
        ' runs. RemoveHandler does nothing when no handler is attached.
        RemoveHandler pbPlanetView.Paint, AddressOf pbPlanetView_Paint
        AddHandler pbPlanetView.Paint, AddressOf pbPlanetView_Paint
        pbPlanetView.Invalidate()


        lTroop.Text = "Troops  : " & Planet(Index).Troops


        'Display barracks
        Counter = 0
        ' The barracks count comes from whichever of troops or mechs passes the highest threshold,
        ' because each later test overwrites the earlier one. For example, 12 troops and 3 mechs
        ' give 2, while 4 troops and 16 mechs give 3.
        If Planet(Index).Troops > 5 Or Planet(Index).AssaultTroops > 5 Then Counter = 1
        If Planet(Index).Troops > 10 Or Planet(Index).AssaultTroops > 10 Then Counter = 2
        If Planet(Index).Troops > 20 Or Planet(Index).AssaultTroops > 15 Then Counter = 3
        If Planet(Index).Troops > 30 Or Planet(Index).AssaultTroops > 20 Then Counter = 4

        lBarrack.Text = "Barracks: " & Counter

        'Display scanner
        If Planet(Index).HaveScanner = True Then
            lScanner.Text = "Scanner : 1"
        Else
            lScanner.Text = "Scanner : 0"
        End If

        'Display missles
        If Planet(Index).HaveMissiles = True Then
            ' Owner is used as a Player index capped at 4, so any owner value above 4 reads
            ' Player(4). The label shows 1 only when the planet has missiles and that owner has
            ' researched the first missile.
            Counter = Planet(Index).Owner
            If Counter > 4 Then Counter = 4
            If Player(Counter).Missile1Researched = True Then
                lMissile.Text = "Missile    : 1"
            Else
                lMissile.Text = "Missile    : 0"
            End If
        Else
            lMissile.Text = "Missile    : 0"
        End If
        lMech.Text = "Mech     : " & Planet(Index).AssaultTroops


        'Display jammer
        If Planet(Index).HaveJammer = True Then
            lJammer.Text = "Jammer  : 1"
        Else
            lJammer.Text = "Jammer  : 0"

        End If


        'Display shield
        If Planet(Index).HaveShields = True Then
            lSatellite.Text = "Satellite  : 1"
        Else
            lSatellite.Text = "Satellite  : 0"

        End If


        'Display advanced missiles
        If Planet(Index).HaveMissiles = True Then
            ' Same owner lookup as the missile label, checking the second missile research
            ' instead.
            Counter = Planet(Index).Owner
            If Counter > 4 Then Counter = 4
            If Player(Counter).Missile2Researched = True Then
                lAdvMissile.Text = "A.Missile: 1"
            Else
                lAdvMissile.Text = "A.Missile: 0"
            End If
        Else
            lAdvMissile.Text = "A.Missile: 0"
        End If

    End Sub
    ''' <summary>
    ''' Frames the picture and draws the planet name at the top left. Resources and combat strength
    ''' go on the bottom two text rows, 131 pixels in from the right edge.
    ''' </summary>
    Private Sub pbPlanetView_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim myBrush As Brush = Brushes.White
        e.Graphics.DrawRectangle(Pens.White, 0, 0, pbPlanetView.Width - 1, pbPlanetView.Height - 1)
        ' The Using block disposes the font after each paint.
        Using myFont As New Font("Arial", 10, System.Drawing.FontStyle.Regular)
            e.Graphics.DrawString(Planet(PlanetView_Index).Name, myFont, myBrush, 5, 5)
            e.Graphics.DrawString("Resources           " & Planet(PlanetView_Index).Resources, myFont, myBrush, pbPlanetView.Width - 131, pbPlanetView.Height - 40)
            e.Graphics.DrawString("Combat Strength " & Planet(PlanetView_Index).CombatStrength, myFont, myBrush, pbPlanetView.Width - 131, pbPlanetView.Height - 20)
        End Using
    End Sub

    ''' <summary>
    ''' Sets up the launch panel. A launched ship's button is disabled, and ship 2 stays disabled
    ''' until ship 1 has launched, so ships go out in order. It also resets the count labels and
    ''' shows the wormhole option only once it has been researched.
    ''' </summary>
    Private Sub Load_LaunchPanel()        'Graphical cues to player on ship launch status
        If Ships(Player(Current).Ship1).Launched = True Then cmdShips1.Enabled = False
        If Ships(Player(Current).Ship2).Launched = True Then cmdShips2.Enabled = False
        If Ships(Player(Current).Ship1).Launched = False Then
            cmdShips2.Enabled = False
        End If


        ' Counts start at 0, matching the sliders that frmLaunch_Unload leaves at 0.
        lTroopsNum.Text = 0
        lMechsNum.Text = 0

        'Show ship abilities if researched
        If Player(Current).WormholeResearched = True Then
            cbWormHole.Visible = True
            lWormHole.Visible = True
        Else
            cbWormHole.Visible = False
            lWormHole.Visible = False
        End If
        pLaunch.BringToFront()
        pLaunch.Visible = True
        pLaunch.Left = 0
        pLaunch.Top = 0
    End Sub

    ''' <summary>
    ''' Nothing is written to the ships, planet or player. The unload step only resets the sliders
    ''' and returns to the parent.
    ''' </summary>
    Private Sub cmdLaunchCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLaunchCancel.Click
        'Cleanup and exit

        frmLaunch_Unload()
    End Sub

    ''' <summary>
    ''' Launch is enabled at a value of 1 or more, but this handler never disables it when the value
    ''' drops back to 0. cmdLaunch_Click refuses an empty ship instead.
    ''' </summary>
    Private Sub hsbTroops_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles hsbTroops.ValueChanged
        lTroopsNum.Text = hsbTroops.Value
        If hsbTroops.Value >= 1 Then cmdLaunch.Enabled = True
        TallyCombatStrength()
    End Sub

    ''' <summary>
    ''' Previews the strength that cmdLaunch_Click will store, using the same formula, so change
    ''' both together. Troops are scaled by 1.15 for laser and then by 1.3 for plasma, with each
    ''' result rounded back to Integer. Each mech counts 5, and the shields add 5, 5 and 10. For
    ''' example, 10 troops with both weapons give 11.5, rounded to 12, then 15.6, rounded to 16.
    ''' With 2 mechs and both basic shields, the tally is 16 + 10 + 10 = 36.
    ''' </summary>
    Sub TallyCombatStrength()
        CombatTally = 0
        Dim Modifier As Integer
        Dim TTroops As Integer = hsbTroops.Value                 'Klude around to modify values
        Dim TMechs As Integer = hsbMechs.Value
        If Player(Current).LaserResearched = True Then
            TTroops = TTroops * 1.15
        End If
        If Player(Current).PlasmaResearched = True Then
            TTroops = TTroops * 1.3
        End If
        CombatTally = TTroops + (5 * TMechs)

        'Modifier for shields
        Modifier = 0
        ' The first shield assigns rather than adds. This gives the same result because Modifier
        ' was just zeroed, so all three shields together give 20.
        If Player(Current).ShipShield1Researched = True Then Modifier = 5
        If Player(Current).ShipShield2Researched = True Then Modifier = Modifier + 5
        If Player(Current).PlasmaShipShieldResearched = True Then Modifier = Modifier + 10
        CombatTally = CombatTally + Modifier


        ' Same single-subscription pattern as the planet view, followed by a repaint that shows
        ' the new tally.
        RemoveHandler pbCombat.Paint, AddressOf pbCombat_Paint
        AddHandler pbCombat.Paint, AddressOf pbCombat_Paint
        pbCombat.Invalidate()

    End Sub
    ''' <summary>
    ''' Draws the tally just left of the box's horizontal center, 16 pixels above its bottom edge.
    ''' </summary>
    Private Sub pbCombat_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        e.Graphics.DrawString(CombatTally, New Font("Arial", 10, System.Drawing.FontStyle.Regular), Brushes.Yellow, pbCombat.Width / 2 - 4, pbCombat.Height - 16)
    End Sub


    ''' <summary>
    ''' Mirrors hsbTroops_ValueChanged for mechs.
    ''' </summary>
    Private Sub hsbMechs_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles hsbMechs.ValueChanged
        lMechsNum.Text = hsbMechs.Value
        If hsbMechs.Value >= 1 Then cmdLaunch.Enabled = True
        TallyCombatStrength()
    End Sub

    ''' <summary>
    ''' Commits a launch. It refuses an empty ship, fills the active ship, charges the ticked
    ''' options, removes the crew from the planet and starts the battle on the parent form.
    ''' </summary>
    Private Sub cmdLaunch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLaunch.Click

        'Clean up and exit Launch Screen
        If hsbTroops.Value = 0 And hsbMechs.Value = 0 Then
            PlaySound(GetPath() & "\Quiet.wav")
            MessageBox.Show("At least one troop or mech is required to operate the ship.", "Empty Ship")
            cmdLaunch.Enabled = False
            Exit Sub
        Else
            ' The ship is marked launched and placed at the planet's coordinate with WarpPosition
            ' 1 before the parent's from_Battle2 runs. ShipNumber, Sabotage and CombatStrength are
            ' set only after that call.
            Ships(activeship).Launched = True

            Ships(activeship).Troops = hsbTroops.Value
            Ships(activeship).AssaultTroops = hsbMechs.Value
            Ships(activeship).Coordinate = Planet(ActivePlanet).Coordinate
            Ships(activeship).WarpPosition = 1
            frmParentBattle.from_Battle2()

            Ships(activeship).ShipNumber = activeship 'Assign ship number

            ' Sabotage is only ever set here, never cleared.
            If cbSabotage.Checked = True Then
                Ships(activeship).Sabotage = True
            End If

            'Tally combat strength
            'Troops
            Ships(activeship).CombatStrength = 0
            ' Same formula as TallyCombatStrength, so the stored strength matches the preview the
            ' player saw.
            Dim Modifier As Integer
            Dim TTroops As Integer = hsbTroops.Value                 'Klude around to modify values
            Dim TMechs As Integer = hsbMechs.Value
            If Player(Current).LaserResearched = True Then
                TTroops = TTroops * 1.15
            End If
            If Player(Current).PlasmaResearched = True Then
                TTroops = TTroops * 1.3
            End If
            Ships(activeship).CombatStrength = TTroops + (5 * TMechs)

            'Modifier for shields
            Modifier = 0
            If Player(Current).ShipShield1Researched = True Then Modifier = 5
            If Player(Current).ShipShield2Researched = True Then Modifier = Modifier + 5
            If Player(Current).PlasmaShipShieldResearched = True Then Modifier = Modifier + 10
            Ships(activeship).CombatStrength = Ships(activeship).CombatStrength + Modifier

            'Don't forget to charge resources
            If cbUltraWarp.Checked = True Then
                Ships(activeship).HaveUltraWarp = True
                Player(Current).NumResources = Player(Current).NumResources - UltraWarpCost
            End If

            If cbCloak.Checked = True Then
                Ships(activeship).HaveCloakingDevice = True
                Player(Current).NumResources = Player(Current).NumResources - CloakingCost
            End If

            If cbWormHole.Checked = True Then
                Ships(activeship).HaveWormholeGenerator = True
                Player(Current).NumResources = Player(Current).NumResources - WormholeCost
            End If
            ' Player stats are refreshed after charging, so the parent shows the reduced
            ' resources.
            frmParentBattle.UpdatePlayerStats()

            ' The crew leaves the planet, and SetCombatStrength then recomputes the planet's
            ' strength from what remains.
            Planet(ActivePlanet).Troops = Planet(ActivePlanet).Troops - hsbTroops.Value
            Planet(ActivePlanet).AssaultTroops = Planet(ActivePlanet).AssaultTroops - hsbMechs.Value
            SetCombatStrength(ActivePlanet)
            frmParentBattle.ClearPanel()
            PlaySound(GetPath() & "\launch3.wav")
            ' ClearPanel runs once more inside frmLaunch_Unload after this.
            frmParentBattle.Active_Battle()             'Launch ship
            frmLaunch_Unload()
        End If

    End Sub
    ''' <summary>
    ''' Shared exit for cancel and launch. It resets both sliders to 0 and disables them so only a
    ''' ship button can re-enable them, re-enables both ship buttons, and hides this form behind the
    ''' parent. When a value actually changes, ValueChanged fires and recomputes the tally.
    ''' </summary>
    Private Sub frmLaunch_Unload()

        'Play sound
        PlaySound(GetPath() & "\button3.wav")

        frmParentBattle.ClearPanel()
        Me.hsbMechs.Value = 0
        hsbMechs.Enabled = False
        hsbTroops.Value = 0
        hsbTroops.Enabled = False
        Me.cmdShips1.Enabled = True
        Me.cmdShips2.Enabled = True
        frmParentBattle.Show()
        Me.Hide()
    End Sub
    ''' <summary>
    ''' Fixed 228 by 283 frame inset 5 pixels; the planet view draws the same frame.
    ''' </summary>
    Private Sub pLaunch_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pLaunch.Paint
        e.Graphics.DrawRectangle(Pens.White, 5, 5, 228, 283)
    End Sub
    Private Sub pPlanetView_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pPlanetView.Paint
        e.Graphics.DrawRectangle(Pens.White, 5, 5, 228, 283)
    End Sub

    ''' <summary>
    ''' Click fires after the box has toggled, so Checked here is the new state. Unticking unlocks
    ''' each slider at 0, but only when the planet has that unit. Ticking requires at least one mech
    ''' on the planet and locks the ship to 0 troops and 1 mech.
    ''' </summary>
    Private Sub cbSabotage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSabotage.Click
        If cbSabotage.Checked = False Then
            If Planet(ActivePlanet).Troops = 0 Then
                hsbTroops.Enabled = False

            Else
                hsbTroops.Value = 0
                lTroopsNum.Text = CStr(0)
                hsbTroops.Enabled = True
            End If
            If Planet(ActivePlanet).AssaultTroops = 0 Then
                hsbMechs.Enabled = False
            Else
                hsbMechs.Value = 0
                lMechsNum.Text = CStr(0)
                hsbMechs.Enabled = True
            End If
            cbSabotage.Checked = False
            ' Unticking sabotage also clears the cloak. The troop and mech counts go back to 0 on
            ' sliders that work again, or the sliders are disabled when the planet has none.
            cbCloak.Checked = False
        End If
        If cbSabotage.Checked = True Then                           'No one on board a sabotage ship
            If Planet(ActivePlanet).AssaultTroops < 1 Then         'Mech required '
                PlaySound(GetPath() & "\Quiet.wav")
                MessageBox.Show("You must have at least one mech to " & Chr(13) & " carry out this mission.", "Mission Failure", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                cbSabotage.Checked = False
            Else
                ' Both sliders are disabled, so the 0-troop, 1-mech load can't be changed while
                ' sabotage stays ticked.
                hsbTroops.Value = 0
                hsbTroops.Enabled = False
                hsbMechs.Value = 1
                hsbMechs.Enabled = False
                cmdLaunch.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' What the ticked options cost together, as cmdLaunch_Click charges them all at launch.
    ''' </summary>
    Private Function TickedOptionsCost() As Integer
        ' IIf returns Object, so the sum is late-bound and converted to Integer on return. For
        ' example, UltraWarp and Cloak ticked give 7 + 3 = 10.
        Return IIf(cbUltraWarp.Checked, UltraWarpCost, 0) + IIf(cbCloak.Checked, CloakingCost, 0) + IIf(cbWormHole.Checked, WormholeCost, 0)
    End Function

    ''' <summary>
    ''' The price is set before the check so TickedOptionsCost counts it. The check is against the
    ''' total of all ticked options, not just this one: with 9 resources and Cloak already ticked,
    ''' ticking UltraWarp needs 10 and is undone, though the message quotes only 7.
    ''' </summary>
    Private Sub cbUltraWarp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbUltraWarp.Click
        UltraWarpCost = 7
        If cbUltraWarp.Checked = True Then
            If Player(Current).NumResources < TickedOptionsCost() Then
                PlaySound(GetPath() & "\Quiet.wav")
                MessageBox.Show("The UltraWarp engine requires" & vbCrLf & " 7 resources to activate", "UltraWarp Not Enabled", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                cbUltraWarp.Checked = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same check as UltraWarp, with a price of 3; unticking needs no check.
    ''' </summary>
    Private Sub cbCloak_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbCloak.Click
        CloakingCost = 3
        If cbCloak.Checked = True Then
            If Player(Current).NumResources < TickedOptionsCost() Then
                PlaySound(GetPath() & "\Quiet.wav")
                MessageBox.Show("The Cloaking Device costs 3 resources to power up", "Device Not Installed", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                cbCloak.Checked = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same check, with a price of 50.
    ''' </summary>
    Private Sub cbWormHole_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbWormHole.Click
        WormholeCost = 50
        If cbWormHole.Checked = True Then
            If Player(Current).NumResources < TickedOptionsCost() Then
                PlaySound(GetPath() & "\Quiet.wav")
                MessageBox.Show("The Wormhole Generator requires" & vbCrLf & "50 resources to operate", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                cbWormHole.Checked = False
            End If
        End If
    End Sub


    ''' <summary>
    ''' Selects ship 1 and sizes the sliders from the active planet. The troop maximum is troops
    ''' plus 1, capped at 26 without BigShip. Mechs need mech research and are capped at 6 without
    ''' BigShip. For example, 40 troops give 26 without BigShip and 41 with it. A slider stays
    ''' disabled when the planet has none of that unit.
    ''' </summary>
    Private Sub cmdShips1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdShips1.Click
        PlaySound(GetPath() & "\beep.wav")
        activeship = Player(Current).Ship1
        If Planet(ActivePlanet).Troops > 0 Then
            hsbTroops.Enabled = True
            If Player(Current).BigShipResearched = False Then
                hsbTroops.Maximum = Planet(ActivePlanet).Troops + 1
                If Planet(ActivePlanet).Troops > 25 Then hsbTroops.Maximum = 26
            ElseIf Player(Current).BigShipResearched = True Then
                hsbTroops.Maximum = Planet(ActivePlanet).Troops + 1
            End If
        End If

        If Player(Current).MechResearched = True Then
            If Planet(ActivePlanet).AssaultTroops > 0 Then
                hsbMechs.Enabled = True
                hsbMechs.Maximum = Planet(ActivePlanet).AssaultTroops + 1
                If Player(Current).BigShipResearched = False Then
                    If Planet(ActivePlanet).AssaultTroops > 5 Then hsbMechs.Maximum = 6
                ElseIf Player(Current).BigShipResearched = True Then
                    hsbMechs.Maximum = Planet(ActivePlanet).AssaultTroops + 1
                End If
            End If
        End If

        'Show ship abilities if researched
        If Player(Current).MechResearched = True And Player(Current).ShipShield1Researched = True Then
            cbSabotage.Enabled = True
        End If
        If Player(Current).UltraWarpResearched = True Then
            cbUltraWarp.Enabled = True
        End If
        If Player(Current).CloakingResearched = True Then
            cbCloak.Enabled = True
        End If
        If Player(Current).WormholeResearched = True Then
            cbWormHole.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Same setup as cmdShips1_Click, for ship 2. The mech test is folded into one condition with
    ''' the same effect.
    ''' </summary>
    Private Sub cmdShips2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdShips2.Click
        PlaySound(GetPath() & "\beep.wav")
        activeship = Player(Current).Ship2
        If Planet(ActivePlanet).Troops > 0 Then
            hsbTroops.Enabled = True
            If Player(Current).BigShipResearched = False Then
                hsbTroops.Maximum = Planet(ActivePlanet).Troops + 1
                If Planet(ActivePlanet).Troops > 25 Then hsbTroops.Maximum = 26
            ElseIf Player(Current).BigShipResearched = True Then
                hsbTroops.Maximum = Planet(ActivePlanet).Troops + 1
            End If
        End If


        If Player(Current).MechResearched = True And Planet(ActivePlanet).AssaultTroops > 0 Then
            hsbMechs.Enabled = True
            hsbMechs.Maximum = Planet(ActivePlanet).AssaultTroops + 1
            If Player(Current).BigShipResearched = False Then
                If Planet(ActivePlanet).AssaultTroops > 5 Then hsbMechs.Maximum = 6
            ElseIf Player(Current).BigShipResearched = True Then
                hsbMechs.Maximum = Planet(ActivePlanet).AssaultTroops + 1
            End If
        End If

        'Show ship abilities if researched
        If Player(Current).MechResearched = True And Player(Current).ShipShield1Researched = True Then
            cbSabotage.Enabled = True
        End If
        If Player(Current).UltraWarpResearched = True Then
            cbUltraWarp.Enabled = True
        End If
        If Player(Current).CloakingResearched = True Then
            cbCloak.Enabled = True
        End If
        If Player(Current).WormholeResearched = True Then
            cbWormHole.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Clears the one-time message flag so the next visit can report extras again. It also hides
    ''' the target labels and parks the markers 50 pixels from the right edge; the Show routines set
    ''' their rows again.
    ''' </summary>
    Private Sub cmdRocketOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRocketOK.Click
        rocketBool = False
        lRocketStatus.Visible = False
        lRHomon1.Visible = False
        lRHomon2.Visible = False
        lRHomon3.Visible = False
        pbRocket1.Left = pRocketETA.Width - 50
        pbRocket2.Left = pRocketETA.Width - 50
        pbRocket3.Left = pRocketETA.Width - 50
        frmParentBattle.Show()
        Me.Hide()

    End Sub
    ''' <summary>
    ''' Ion counterpart of cmdRocketOK_Click.
    ''' </summary>
    Private Sub cmdIonOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdIonOK.Click
        ionBool = False
        lIonStatus.Visible = False
        lIHomon1.Visible = False
        lIHomon2.Visible = False
        lIHomon3.Visible = False
        pbIon1.Left = pIonETA.Width - 50
        pbIon2.Left = pIonETA.Width - 50
        pbIon3.Left = pIonETA.Width - 50
        frmParentBattle.Show()
        Me.Hide()
    End Sub
    ''' <summary>
    ''' A new clock-seeded Random is made for each paint, so the 95 gray star dots land in new
    ''' places on every repaint. The three yellow circles have a diameter of twice the panel height
    ''' and start 50 pixels above the top. The black strips are drawn last and cover anything in the
    ''' top 5 and bottom 6 pixels.
    ''' </summary>
    Private Sub pRocketETA_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pRocketETA.Paint
        Dim Star_Random As Random = New Random

        e.Graphics.DrawEllipse(Pens.Yellow, 130, -50, pRocketETA.Height * 2, pRocketETA.Height * 2)
        e.Graphics.DrawEllipse(Pens.Yellow, 100, -50, pRocketETA.Height * 2, pRocketETA.Height * 2)
        e.Graphics.DrawEllipse(Pens.Yellow, 70, -50, pRocketETA.Height * 2, pRocketETA.Height * 2)

        Dim Counter As Integer

        For Counter = 1 To 95
            Dim tmpX As Integer = Star_Random.Next(pRocketETA.Width)
            Dim tmpY As Integer = Star_Random.Next(pRocketETA.Height)
            e.Graphics.DrawRectangle(Pens.Gray, tmpX, tmpY, 1, 1)
        Next

        e.Graphics.DrawRectangle(Pens.White, 5, 5, 228, 92)

        e.Graphics.FillRectangle(Brushes.Black, 0, 0, pRocketETA.Width, 5)
        e.Graphics.FillRectangle(Brushes.Black, 0, pRocketETA.Height - 6, pRocketETA.Width, 7)


    End Sub
    ''' <summary>
    ''' Same drawing as pRocketETA_Paint, for the ion panel.
    ''' </summary>
    Private Sub pIonETA_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pIonETA.Paint
        Dim Star_Random As Random = New Random

        e.Graphics.DrawEllipse(Pens.Yellow, 130, -50, pIonETA.Height * 2, pIonETA.Height * 2)
        e.Graphics.DrawEllipse(Pens.Yellow, 100, -50, pIonETA.Height * 2, pIonETA.Height * 2)
        e.Graphics.DrawEllipse(Pens.Yellow, 70, -50, pIonETA.Height * 2, pIonETA.Height * 2)

        Dim Counter As Integer

        For Counter = 1 To 95
            Dim tmpX As Integer = Star_Random.Next(pIonETA.Width)
            Dim tmpY As Integer = Star_Random.Next(pIonETA.Height)
            e.Graphics.DrawRectangle(Pens.Gray, tmpX, tmpY, 1, 1)
        Next

        e.Graphics.DrawRectangle(Pens.White, 5, 5, 228, 92)

        e.Graphics.FillRectangle(Brushes.Black, 0, 0, pIonETA.Width, 5)
        e.Graphics.FillRectangle(Brushes.Black, 0, pIonETA.Height - 6, pIonETA.Width, 7)


    End Sub

    ''' <summary>
    ''' With Sound off, it still plays Quiet.wav rather than skipping the call. Either way the path
    ''' is passed with a zero handle and zero flags.
    ''' </summary>
    Private Sub PlaySound(ByVal str As String)
        If Sound = True Then
            Call WCE_PlaySound(str, IntPtr.Zero, 0)
        Else
            Call WCE_PlaySound(GetPath() & "\Quiet.wav", IntPtr.Zero, 0)
        End If

    End Sub

    ''' <summary>
    ''' Only hides this form; unlike the other exits, it does not show the parent.
    ''' </summary>
    Private Sub cmdPlanetView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPlanetView.Click
        Me.Hide()

    End Sub
End Class
