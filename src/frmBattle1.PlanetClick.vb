' Handles clicks on the 59 planet picture boxes of the battle map and turns each click into a
' single action, checked in a fixed order: bio rocket targeting, ion beam targeting, landing a
' launched ship, and finally opening the planet panel or refusing access. frmBattle1_Activated
' fills the picPlanet and picPlayerPath arrays from the designer controls before anything indexes
' them. When Non_Activate is set, it also starts the battle and simulates a click on the current
' player's home planet. Landing resolves reinforcement, claiming a neutral planet, an alien
' attack, or combat against another player with randomized percentage losses. State passes through
' form-level globals such as Current, activeship, ActivePlanet and PBMainIndex, and the paint
' handler reads PBMainIndex.
Option Strict Off
Option Explicit On

Imports System.Drawing.Drawing2D
Imports System
Imports System.Drawing
Imports Microsoft.VisualBasic
Partial Public Class frmBattle1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on every activation, including each return from a modal dialog such as fIntel, so the
    ''' control arrays are rebuilt every time and the one-off battle start is guarded by the
    ''' Non_Activate flag.
    ''' </summary>
    Private Sub frmBattle1_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' The arrays must be filled first because picPlanet_Click, called below, indexes
        ' picPlayerPath.
        assign_PlanetPlayerPaths()


        ' Shows exactly one of the two sound icons so that they always mirror the Sound setting.
        If Sound = True Then
            pbSoundOn.Visible = True
            pbSoundOff.Visible = False
        Else
            pbSoundOff.Visible = True
            pbSoundOn.Visible = False
        End If
        ' Any non-empty Non_Activate value triggers the start-up sequence once; clearing the flag
        ' afterwards stops later activations from repeating it.
        If Non_Activate <> "" Then
            display_Rectangle()
            Active_Battle()
            ' Simulating a click on the home planet opens the current player's own planet panel
            ' through the normal friendly-planet branch.
            picPlanet_Click(Player(Current).HomePlanet)
            Non_Activate = ""
            Exit Sub
        End If

    End Sub
    ''' <summary>
    ''' Maps array slots to designer controls: planets 0 to 58, matching the For i = 0 To 58 loops
    ''' in picPlanet_Click, and player paths 0 to 7, indexed elsewhere as WarpPosition - 1.
    ''' </summary>
    Private Sub assign_PlanetPlayerPaths()
        picPlanet(0) = P0
        picPlanet(1) = P1
        picPlanet(2) = P2
        picPlanet(3) = P3
        picPlanet(4) = P4
        picPlanet(5) = P5
        picPlanet(6) = P6
        picPlanet(7) = P7
        picPlanet(8) = P8
        picPlanet(9) = P9
        picPlanet(10) = P10
        picPlanet(11) = P11
        picPlanet(12) = P12
        picPlanet(13) = P13
        picPlanet(14) = P14
        picPlanet(15) = P15
        picPlanet(16) = P16
        picPlanet(17) = P17
        picPlanet(18) = P18
        picPlanet(19) = P19
        picPlanet(20) = P20
        picPlanet(21) = P21
        picPlanet(22) = P22
        picPlanet(23) = P23
        picPlanet(24) = P24
        picPlanet(25) = P25
        picPlanet(26) = P26
        picPlanet(27) = P27
        picPlanet(28) = P28
        picPlanet(29) = P29
        picPlanet(30) = P30
        picPlanet(31) = P31
        picPlanet(32) = P32
        picPlanet(33) = P33
        picPlanet(34) = P34
        picPlanet(35) = P35
        picPlanet(36) = P36
        picPlanet(37) = P37
        picPlanet(38) = P38
        picPlanet(39) = P39
        picPlanet(40) = P40
        picPlanet(41) = P41
        picPlanet(42) = P42
        picPlanet(43) = P43
        picPlanet(44) = P44
        picPlanet(45) = P45
        picPlanet(46) = P46
        picPlanet(47) = P47
        picPlanet(48) = P48
        picPlanet(49) = P49
        picPlanet(50) = P50
        picPlanet(51) = P51
        picPlanet(52) = P52
        picPlanet(53) = P53
        picPlanet(54) = P54
        picPlanet(55) = P55
        picPlanet(56) = P56
        picPlanet(57) = P57
        picPlanet(58) = P58

        ' The path slots are one below a ship's warp position, so WarpPosition 1 clears
        ' pbPlayerPath0 and WarpPosition 8 clears pbPlayerPath7.
        picPlayerPath(0) = pbPlayerPath0
        picPlayerPath(1) = pbPlayerPath1
        picPlayerPath(2) = pbPlayerPath2
        picPlayerPath(3) = pbPlayerPath3
        picPlayerPath(4) = pbPlayerPath4
        picPlayerPath(5) = pbPlayerPath5
        picPlayerPath(6) = pbPlayerPath6
        picPlayerPath(7) = pbPlayerPath7
    End Sub
    ''' <summary>
    ''' Chooses one outcome per click and stops there: a targeting mode that is on and covers the
    ''' planet takes priority, then landing, then the plain panel. index is the planet number 0 to
    ''' 58 and is also the Planet() index.
    ''' </summary>
    Private Sub picPlanet_Click(ByVal index As Integer)
        'select target planet!


        Dim intMechs, intTroops As Integer
        Dim i As Integer

        Dim intplayer As Integer
        Dim r As New Random
        intplayer = Current
        ' The active ship's troop and mech counts are copied here, before ReInitializeShip runs in
        ' any landing branch, so the amounts added to or fought with by the planet come from these
        ' locals. Because VB names ignore case, the later IntTroops and IntMechs are these same
        ' locals.
        intMechs = Ships(activeship).AssaultTroops
        intTroops = Ships(activeship).Troops
        ' Clicking a planet that is neither the rocket's launch site nor in bio range, while bio
        ' targeting is on, erases the targeting lines and falls through to the later checks.
        If Planet(index).LaunchSite = False Then
            If Planet(index).InBioRange = False Then
                If BioRocketOn = True Then
                    EraseLines()
                End If
            End If
        End If
        ' In bio targeting mode, a planet in range takes the click entirely; every path through
        ' this block exits the sub.
        If Planet(index).InBioRange = True Then
            If BioRocketOn = True Then
                PlaySound(GetPath() + "\button2.wav")
                Dim result As DialogResult
                result = MessageBox.Show("Target this planet?", "BioHazard Launch", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                If result = Windows.Forms.DialogResult.Yes Then
                    ' A positive BioRocketETA means a rocket is already on its way, so a second
                    ' launch at the same planet is refused and the targeting lines and any landing
                    ' circles are erased.
                    If Planet(index).BioRocketETA > 0 Then
                        PlaySound(GetPath() + "\Quiet.wav")
                        MessageBox.Show("This planet has already been targeted", "BioHazard Launch Aborted")
                        EraseLines()
                        If ReadyToLand1 = True Or ReadyToLand2 = True Then
                            EllipseColor = System.Drawing.Color.Black
                            EraseCircles()
                        End If
                        Exit Sub
                    Else

                        TargetBioRocket(index)
                    End If
                Else
                    ' Answering No calls pbBioRocket_Click and then leaves.
                    pbBioRocket_Click()
                End If
                Exit Sub
            End If
        End If
        ' Mirrors the bio rocket checks for the ion beam, using BeamLaunchSite, InBeamRange and
        ' BeamETA.
        If Planet(index).BeamLaunchSite = False Then
            If Planet(index).InBeamRange = False Then
                If BeamOn = True Then
                    EraseIonLines()
                End If
            End If
        End If
        If Planet(index).InBeamRange = True Then
            If BeamOn = True Then
                PlaySound(GetPath() + "\button2.wav")
                Dim result As DialogResult
                result = MessageBox.Show("Target this planet?", "Ion Beam Launch", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                If result = Windows.Forms.DialogResult.Yes Then
                    If Planet(index).BeamETA > 0 Then
                        PlaySound(GetPath() + "\Quiet.wav")
                        MessageBox.Show("This planet has already" + vbCrLf + _
                            "     been targeted", "Launch Aborted", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)

                        EraseIonLines()
                        If ReadyToLand1 = True Or ReadyToLand2 = True Then
                            EllipseColor = System.Drawing.Color.Black
                            EraseCircles()
                        End If
                        Exit Sub
                    Else
                        TargetIonBeam(index)
                    End If
                Else
                    ' Answering No calls pbLaunchIon_Click and then leaves.
                    pbLaunchIon_Click()
                End If
                Exit Sub
            End If
        End If


        ' Landing needs a ship marked ready to land, the planet inside its range, and the active
        ' ship actually launched. If any of these fails, the click goes to the owner-based panel
        ' logic further down.
        If (ReadyToLand1 = True Or ReadyToLand2 = True) AndAlso Planet(index).InRange = True AndAlso Ships(activeship).Launched = True Then
            PlaySound(GetPath() + "\button1.wav")
            If MessageBox.Show("Do you want to land here?", "Landing", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                EllipseColor = System.Drawing.Color.Black
                ' The landing range circles are redrawn in black, which wipes them from the map
                ' before any outcome is shown.
                EraseCircles()

                If ScannerOn = True Then
                    pbScan_Click()
                End If
                ' A sabotaged ship goes only through SabotageLanding. Its path marker is cleared
                ' and the ship is reset, and none of the owner tests below run for it.
                If Ships(activeship).Sabotage = True Then
                    SabotageLanding(index, activeship)
                    If activeship = Player(Current).Ship1 Then
                        ' Requires WarpPosition to be at least 1, because WarpPosition 0 would
                        ' index picPlayerPath(-1).
                        picPlayerPath(Ships(activeship).WarpPosition - 1).Image = Nothing
                        RemoveHandler picPlayerPath(Ships(activeship).WarpPosition - 1).Paint, AddressOf PlayerPath_Paint
                        picPlayerPath(Ships(activeship).WarpPosition - 1).Invalidate()
                    ElseIf activeship = Player(Current).Ship2 Then
                        picPlayerPath(Ships(activeship).WarpPosition - 1).Image = Nothing
                        RemoveHandler picPlayerPath(Ships(activeship).WarpPosition - 1).Paint, AddressOf PlayerPath_Paint
                        picPlayerPath(Ships(activeship).WarpPosition - 1).Invalidate()
                    End If
                    ReInitializeShip(activeship)
                    Exit Sub
                End If
                '*********************************************************
                '* LANDING TESTS *****************************************
                '*********************************************************
                Select Case Planet(index).Owner
                    ' The first matching Case wins, so a planet owned by the current player is
                    ' always treated as friendly, whatever the later cases contain.
                    Case intplayer  'Landing on friendly planet
                        PlaySound(GetPath() + "\Quiet.wav")
                        MessageBox.Show("Landing successful", "Landing")
                        UpdatePlayerStats()
                        If activeship = Player(Current).Ship1 Then
                            cmdLaunch1.Enabled = False
                            picPlayerPath(Ships(activeship).WarpPosition - 1).Image = Nothing
                            RemoveHandler picPlayerPath(Ships(activeship).WarpPosition - 1).Paint, AddressOf PlayerPath_Paint
                            picPlayerPath(Ships(activeship).WarpPosition - 1).Invalidate()
                        End If
                        If activeship = Player(Current).Ship2 Then
                            cmdLaunch2.Enabled = False
                            picPlayerPath(Ships(activeship).WarpPosition - 1).Image = Nothing
                            RemoveHandler picPlayerPath(Ships(activeship).WarpPosition - 1).Paint, AddressOf PlayerPath_Paint
                            picPlayerPath(Ships(activeship).WarpPosition - 1).Invalidate()
                        End If


                        ' The ship is reset before the troops are added, which works because the
                        ' landed amounts were already copied into intTroops and intMechs.
                        ReInitializeShip(activeship)
                        RefreshWarpPath()

                        ' Reinforcement adds the ship's force to the garrison; SetCombatStrength
                        ' then recalculates the planet's strength from the new totals.
                        Planet(index).Troops += intTroops
                        Planet(index).AssaultTroops += intMechs
                        SetCombatStrength(index)
                        ReInitializeShip(activeship)
                        ClearPanel()
                        pbShip1.Enabled = True
                        pbShip2.Enabled = True

                    ' A range case covering every owner value from Klang through Vletto, handed
                    ' off entirely to AttackAliens.
                    Case Klang To Vletto ' aliens
                        AttackAliens(index)
                    Case Neutral  'unclaimed planet
                        PlaySound(GetPath() + "\Quiet.wav")
                        ' Claiming a neutral planet replaces its garrison with the ship's force
                        ' rather than adding to it, and it marks the planet JustLanded.
                        Planet(index).Owner = Current
                        Planet(index).JustLanded = True
                        Planet(index).Troops = intTroops
                        Planet(index).AssaultTroops = intMechs
                        SetCombatStrength(index)
                        UpdatePlayerStats()
                        ClearPanel()
                        pbShip1.Enabled = True
                        pbShip2.Enabled = True

                        If activeship = Player(Current).Ship1 Then
                            cmdLaunch1.Enabled = False
                            picPlayerPath(Ships(activeship).WarpPosition - 1).Image = Nothing
                            RemoveHandler picPlayerPath(Ships(activeship).WarpPosition - 1).Paint, AddressOf PlayerPath_Paint
                            picPlayerPath(Ships(activeship).WarpPosition - 1).Invalidate()
                        ElseIf activeship = Player(Current).Ship2 Then
                            cmdLaunch2.Enabled = False
                            picPlayerPath(Ships(activeship).WarpPosition - 1).Image = Nothing
                            RemoveHandler picPlayerPath(Ships(activeship).WarpPosition - 1).Paint, AddressOf PlayerPath_Paint
                            picPlayerPath(Ships(activeship).WarpPosition - 1).Invalidate()
                        End If
                        ReInitializeShip(activeship)
                        RefreshWarpPath()
                        ' ActivePlanet is set both before and after the modal intel dialog, so
                        ' pbMain_Click sees this planet even if the dialog changed the global.
                        ActivePlanet = index
                        IntelType = "New Planet"
                        Invoke_Intel = "Intel"
                        fIntel.ShowDialog()
                        ActivePlanet = index
                        pbMain_Click()
                    ' An owner matching any of the four Others entries is an enemy, but the combat
                    ' below runs only when that owner number is below Klang; otherwise nothing in
                    ' this case runs, including the path cleanup.
                    Case Others(0), Others(1), Others(2), Others(3) ' enemy
                        '****************************************************
                        '* ATTACK TEST **************************************
                        '****************************************************

                        Dim InitialEnemyTroopStrength As Integer
                        Dim InitialEnemyMechStrength As Integer

                        If Planet(index).Owner < Klang Then
                            PlaySound(GetPath() + "\attack.wav")
                            ' The planet is captured only if the ship's strength is strictly
                            ' greater than the planet's strength, so a tie counts as a failed
                            ' invasion.
                            AttackStrength = Ships(activeship).CombatStrength
                            DefenceStrength = Planet(index).CombatStrength 'Set Combat Strength of Planet


                            InitialEnemyTroopStrength = Planet(index).Troops
                            InitialEnemyMechStrength = Planet(index).AssaultTroops
                            ' InitialNumberofMechs is a shared field holding the defenders' mech
                            ' count from before the battle, for use outside this sub.
                            InitialNumberofMechs = Planet(index).AssaultTroops

                            If AttackStrength > DefenceStrength Then

                                'FRIENDLY VICTORY
                                Planet(index).Captured = True
                                Planet(index).JustLanded = True
                                '********* Assign Values to Planet index **************
                                TroopLosses = 0
                                ' The attacker's loss percentage is picked at random from a band
                                ' chosen by the defence strength; Random.Next excludes its upper
                                ' bound. For example, DefenceStrength 6 gives r.Next(10, 21), a
                                ' loss of 10 to 20 percent.
                                If IntTroops > 0 Then
                                    If DefenceStrength > 0 Then
                                        Select Case DefenceStrength
                                            Case 0
                                                TroopLosses = 0

                                            Case 1, 2
                                                ' This band gives 0 to 9 percent, because 10 is
                                                ' excluded.
                                                TroopLosses = r.Next(0, 10) 'r.Next() Returns a random number

                                            Case 3, 4
                                                TroopLosses = r.Next(5, 16) 'r.Next() Returns a random number

                                            Case 5 To 7
                                                TroopLosses = r.Next(10, 21) 'r.Next() Returns a random number

                                            Case 8 To 10
                                                TroopLosses = r.Next(15, 26) 'r.Next() Returns a random number

                                            Case 11 To 15
                                                TroopLosses = r.Next(15, 31) 'r.Next() Returns a random number

                                            Case 16 To 200
                                                TroopLosses = r.Next(20, 36) 'r.Next() Returns a random number

                                            ' Reached for defence strengths above 200, giving 20
                                            ' to 45 percent.
                                            Case Else
                                                TroopLosses = r.Next(20, 46) 'r.Next() Returns a random number
                                        End Select
                                        ' With Option Strict Off, the Double result is converted
                                        ' back to Integer with round-half-to-even. For 50 troops
                                        ' and 12 percent: 50 - 6.0 = 44. For 25 troops and 10
                                        ' percent: 25 - 2.5 = 22.5, which is stored as 22.
                                        IntTroops = IntTroops - (IntTroops * (TroopLosses / 100))
                                    End If
                                End If

                                AssaultLosses = 0
                                ' Mech losses use their own, wider strength bands; Case Else
                                ' covers strengths above 250 with 15 to 35 percent.
                                If IntMechs > 0 Then
                                    If DefenceStrength > 0 Then
                                        Select Case DefenceStrength
                                            Case 0
                                                AssaultLosses = 0

                                            Case 1 To 3
                                                AssaultLosses = r.Next(0, 11) 'r.Next() Returns a random number

                                            Case 4 To 7
                                                AssaultLosses = r.Next(0, 16) 'r.Next() Returns a random number

                                            Case 8 To 12
                                                AssaultLosses = r.Next(5, 16) 'r.Next() Returns a random number

                                            Case 13 To 17
                                                AssaultLosses = r.Next(10, 21) 'r.Next() Returns a random number

                                            Case 18 To 250
                                                AssaultLosses = r.Next(15, 26) 'r.Next() Returns a random number

                                            Case Else
                                                AssaultLosses = r.Next(15, 36) 'r.Next() Returns a random number
                                        End Select
                                        ' Same conversion as for troops: 30 mechs at 15 percent
                                        ' gives 30 - 4.5 = 25.5, which rounds to 26.
                                        IntMechs = IntMechs - (IntMechs * (AssaultLosses / 100))


                                    End If
                                End If
                                ' The surviving attackers become the new garrison, and the old
                                ' defenders are discarded.
                                Planet(index).Troops = IntTroops
                                Planet(index).AssaultTroops = IntMechs
                                '********** Subtract from Player who lost armies ************
                                Player(Planet(index).Owner).NumTroops -= InitialEnemyTroopStrength
                                ' The counts are clamped at zero so that a player whose totals
                                ' were already lower than this garrison never shows negative
                                ' troops.
                                If Player(Planet(index).Owner).NumTroops < 0 Then
                                    Player(Planet(index).Owner).NumTroops = 0
                                End If
                                Player(Planet(index).Owner).NumAssaultTroops -= InitialEnemyMechStrength
                                If Player(Planet(index).Owner).NumAssaultTroops < 0 Then
                                    Player(Planet(index).Owner).NumAssaultTroops = 0
                                End If
                                Player(Planet(index).Owner).NumPlanets -= 1
                                ActivePlanet = index
                                Planet(index).Owner = Current

                                SetCombatStrength(index)
                                pbMain_Click()
                                UpdatePlayerStats()
                                ClearPanel()
                                pbShip1.Enabled = True
                                pbShip2.Enabled = True
                            ElseIf AttackStrength <= Planet(index).CombatStrength Then
                                Planet(index).FailedInvasion = True
                                '********** Subtract from Current Player *********
                                Player(Current).NumTroops -= IntTroops
                                Player(Current).NumAssaultTroops -= IntMechs
                                'reduction of planet troops
                                If Planet(index).Troops > 0 Then
                                    TroopLosses = 0

                                    Select Case AttackStrength
                                        Case 0
                                            TroopLosses = 0

                                        Case 1 To 2
                                            TroopLosses = r.Next(0, 11) 'r.Next() Returns a random number

                                        Case 3, 4
                                            TroopLosses = r.Next(0, 16) 'r.Next() Returns a random number

                                        Case 5 To 8
                                            TroopLosses = r.Next(5, 16) 'r.Next() Returns a random number

                                        Case 9 To 12
                                            TroopLosses = r.Next(10, 21) 'r.Next() Returns a random number

                                        Case 13 To 15
                                            TroopLosses = r.Next(10, 31) 'r.Next() Returns a random number

                                        Case 16 To 20
                                            ' This band gives 15 to 34 percent, because 35 is
                                            ' excluded.
                                            TroopLosses = r.Next(15, 35) 'r.Next() Returns a random number

                                        Case 21 To 25
                                            TroopLosses = r.Next(15, 40) 'r.Next() Returns a random number

                                        Case 26 To 35
                                            TroopLosses = r.Next(20, 46) 'r.Next() Returns a random number

                                        Case 36 To 45
                                            TroopLosses = r.Next(25, 41) 'r.Next() Returns a random number

                                        Case Else
                                            TroopLosses = r.Next(25, 51) 'r.Next() Returns a random number
                                    End Select
                                    ' The number of defenders killed is stored on the planet. For
                                    ' 40 troops and 20 percent, CInt(8.0) = 8 are recorded as lost
                                    ' and 32 remain.
                                    Planet(index).FailedInvasionTroopLosses = CInt(InitialEnemyTroopStrength * (TroopLosses / 100))
                                    ' Rounding is done separately for the loss count and the
                                    ' survivor count. For 25 troops at 10 percent, the loss is
                                    ' CInt(2.5) = 2 and the survivors are CInt(22.5) = 22, so the
                                    ' two can differ by one from the original total.
                                    InitialEnemyTroopStrength = CInt(InitialEnemyTroopStrength - InitialEnemyTroopStrength * (TroopLosses / 100))
                                    Planet(index).Troops = InitialEnemyTroopStrength
                                End If

                                If Planet(index).AssaultTroops > 0 Then
                                    AssaultLosses = 0
                                    ' An AttackStrength of 5 or less, including negative values,
                                    ' leaves the defending mechs untouched; above 80, the else
                                    ' branch gives 20 to 40 percent.
                                    If AttackStrength <= 5 Then
                                        AssaultLosses = 0

                                    ElseIf AttackStrength >= 6 AndAlso AttackStrength <= 10 Then
                                        AssaultLosses = r.Next(0, 11) 'r.Next() Returns a random number

                                    ElseIf AttackStrength >= 11 AndAlso AttackStrength <= 15 Then
                                        AssaultLosses = r.Next(0, 16) 'r.Next() Returns a random number

                                    ElseIf AttackStrength >= 16 AndAlso AttackStrength <= 25 Then
                                        AssaultLosses = r.Next(5, 21) 'r.Next() Returns a random number

                                    ElseIf AttackStrength >= 26 AndAlso AttackStrength <= 40 Then
                                        AssaultLosses = r.Next(10, 21) 'r.Next() Returns a random number

                                    ElseIf AttackStrength >= 41 AndAlso AttackStrength <= 60 Then
                                        AssaultLosses = r.Next(15, 31) 'r.Next() Returns a random number

                                    ElseIf AttackStrength >= 61 AndAlso AttackStrength <= 80 Then
                                        AssaultLosses = r.Next(20, 35) 'r.Next() Returns a random number

                                    Else
                                        AssaultLosses = r.Next(20, 41) 'r.Next() Returns a random number
                                    End If
                                    Planet(index).FailedInvasionMechLosses = CInt(InitialEnemyMechStrength * (AssaultLosses / 100))
                                    ' For example, 30 mechs at 12 percent: the loss is CInt(3.6) =
                                    ' 4 and the survivors are CInt(26.4) = 26.
                                    InitialEnemyMechStrength = CInt(InitialEnemyMechStrength - InitialEnemyMechStrength * (AssaultLosses / 100))
                                    Planet(index).AssaultTroops = InitialEnemyMechStrength
                                End If

                                SetCombatStrength(index)
                                UpdatePlayerStats()
                                ClearPanel()
                                pbShip1.Enabled = True
                                pbShip2.Enabled = True
                                ActivePlanet = index
                                pbMain_Click()
                            End If
                            'end of landing on planet
                            If activeship = Player(Current).Ship1 Then
                                cmdLaunch1.Enabled = False
                                picPlayerPath(Ships(activeship).WarpPosition - 1).Image = Nothing
                                RemoveHandler picPlayerPath(Ships(activeship).WarpPosition - 1).Paint, AddressOf PlayerPath_Paint
                                picPlayerPath(Ships(activeship).WarpPosition - 1).Invalidate()
                            ElseIf activeship = Player(Current).Ship2 Then
                                cmdLaunch2.Enabled = False
                                picPlayerPath(Ships(activeship).WarpPosition - 1).Image = Nothing
                                RemoveHandler picPlayerPath(Ships(activeship).WarpPosition - 1).Paint, AddressOf PlayerPath_Paint
                                picPlayerPath(Ships(activeship).WarpPosition - 1).Invalidate()
                            End If
                            ReInitializeShip(activeship)
                            RefreshWarpPath()
                        End If
                End Select
            Else
                ' Declining the landing cancels landing mode for both ships and restores the ship
                ' and launch buttons, so another ship or target can be chosen.
                EllipseColor = System.Drawing.Color.Black
                EraseCircles()
                ReadyToLand1 = False
                ReadyToLand2 = False
                pbShip1.Enabled = True
                pbShip2.Enabled = True
                ' Launch buttons are turned back on only for ships already launched; the others
                ' keep whatever state they had.
                If Ships(Player(Current).Ship1).Launched = True Then
                    cmdLaunch1.Enabled = True
                End If
                If Ships(Player(Current).Ship2).Launched = True Then
                    cmdLaunch2.Enabled = True
                End If
            End If
        Else
            ' Reached when no targeting mode claimed the click and no landing happened, for
            ' example when the planet is out of range or nothing is ready to land.
            Select Case Planet(index).Owner
                Case Current
                    '****************************************************
                    '* FRIENDLY PLANETS *********************************
                    '****************************************************
                    PlaySound(GetPath() + "\ambient3.wav")
                    ClearPanel()
                    '... Launch Screen
                    cmdCostOK.Enabled = True
                    ' The friendly panel opens with the cost slider disabled and the total box
                    ' empty, while both launch buttons are enabled.
                    hsbCost.Enabled = False
                    txtTotal.Text = ""
                    cmdLaunch1.Enabled = True
                    cmdLaunch2.Enabled = True
                    ActivePlanet = index
                    EnableSendMsgButton()
                    ' The background number picks one of five images stored on fBattle2; any value
                    ' outside 1 to 5 leaves the current pbMain image in place.
                    Select Case Planet(index).BackGround
                        Case 1
                            pbMain.Image = fBattle2.PictureBox7.Image
                        Case 2
                            pbMain.Image = fBattle2.PictureBox8.Image
                        Case 3
                            pbMain.Image = fBattle2.PictureBox9.Image
                        Case 4
                            pbMain.Image = fBattle2.PictureBox10.Image
                        Case 5
                            pbMain.Image = fBattle2.PictureBox11.Image
                    End Select

                    ' PBMainIndex must be set before the handler is attached and the box is
                    ' invalidated, because pbMainDraw_Paint reads it to draw the planet name.
                    PBMainIndex = index

                    AddHandler pbMain.Paint, AddressOf pbMainDraw_Paint

                    '..Launch Screen
                    pbMain.Invalidate()
                    ' The launch button is disabled only when both of the player's ships are
                    ' already out.
                    If Ships(Player(Current).Ship1).Launched = True AndAlso Ships(Player(Current).Ship2).Launched = True Then
                        pbLaunch.Enabled = False
                    Else
                        pbLaunch.Enabled = True
                    End If

                    If Planet(index).HaveScanner = True Then
                        pbScan.Enabled = True
                    ElseIf Planet(index).HaveScanner = False Then
                        pbScan.Enabled = False
                    End If
                    ' The repair, weapon, regeneration and detox buttons are only switched on
                    ' here, never off. Regeneration needs the research, nuked resources and no
                    ' contamination, while detox needs the research and contamination.
                    If Planet(index).Damaged = True Then
                        pbRepair.Enabled = True
                    End If
                    If Player(Current).BioRocketResearched = True Then
                        pbBioRocket.Enabled = True
                    End If
                    If Player(Current).BeamResearched = True Then
                        pbLaunchIon.Enabled = True
                    End If
                    If Player(Current).RegenerationResearched = True Then
                        If Planet(index).NukedResources = True Then
                            If Planet(index).Contaminated = False Then
                                pbRegenerate.Enabled = True
                            End If
                        End If
                    End If
                    If Player(Current).BioCleanupResearched = True Then
                        If Planet(index).Contaminated = True Then
                            pbDetoxify.Enabled = True
                        End If
                    End If
                Case Else 'Not Friendly Planet
                    '****************************************************
                    '*NOT A FRIENDLY PLANET *********************************
                    '****************************************************


                    If ScannerOn = True Then
                        If Planet(index).InScannerRange = False Then
                            PlaySound(GetPath() + "\access.wav")
                            MessageBox.Show("Hey! Not your planet", "Access Denied", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                        End If

                    Else 'scanning not on
                        PlaySound(GetPath() + "\access.wav")
                        MessageBox.Show("Hey! Not your planet", "Access Denied", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                    End If
                    ClearPanel()
                    If ReadyToLand1 = True Or ReadyToLand2 = True Then
                        EllipseColor = System.Drawing.Color.Black
                        EraseCircles()
                        ReadyToLand1 = False
                        ReadyToLand2 = False
                    End If

                    ' All scanner range flags are cleared after any click on a planet the player
                    ' does not own, which ends the scan's range display.
                    If ScannerOn = True Then
                        For i = 0 To 58
                            Planet(i).InScannerRange = False
                        Next
                    End If
                    ' EraseLines or EraseIonLines is called once for each planet flagged as a
                    ' launch site, which cancels any rocket or beam targeting display.
                    For i = 0 To 58
                        If Planet(i).LaunchSite = True Then
                            EraseLines()
                        End If
                        If Planet(i).BeamLaunchSite = True Then
                            EraseIonLines()
                        End If
                    Next
                    ' The ship buttons are re-enabled, and launch buttons are restored only for
                    ' ships already in flight, matching the declined-landing branch.
                    pbShip1.Enabled = True
                    pbShip2.Enabled = True
                    If Ships(Player(Current).Ship1).Launched = True Then
                        cmdLaunch1.Enabled = True
                    End If
                    If Ships(Player(Current).Ship2).Launched = True Then
                        cmdLaunch2.Enabled = True
                    End If
            End Select
        End If


    End Sub
    ''' <summary>
    ''' Paints the selected planet's name in white 8-point Arial at the top-left of pbMain. The font
    ''' is created and disposed on each paint by the Using block, and the text follows PBMainIndex,
    ''' not the planet clicked last.
    ''' </summary>
    Private Sub pbMainDraw_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        Using nameFont As New System.Drawing.Font("Arial", 8, FontStyle.Regular)
            e.Graphics.DrawString(Planet(PBMainIndex).Name, nameFont, Brushes.White, 0, 0)
        End Using
    End Sub

End Class
