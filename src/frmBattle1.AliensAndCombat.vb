' Runs a player's alien-invasion phase, the turn-start resolution of bio-rocket and beam impacts
' and finished research, purchases made on the cost panel, and several screen handlers, all on the
' same form. CheckAlienInvasions rolls for weakly held planets and records the outcome in
' Planet(...).AlienInvasion (1 for overrun, 2 for repelled), and CheckForAliens later reads and
' clears that flag for planets owned by Current. State is shared through the Planet array (indices
' 0 to 58), Player(Current), TurnNumber and AILevel. Messages go out by filling MessageType and
' Announceline1 to Announceline4 before calling fAnnounce.ShowAnnounce. Clicks on the planet
' pictures are turned into a planet index and passed to picPlanet_Click.
Partial Public Class frmBattle1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Resolves pending invasion flags only on planets owned by Current. A flag of 1 hands the
    ''' planet to the Alien owner with freshly rolled troops and resources. A flag of 2 costs the
    ''' defender a few troops and mechs. Both cases clear the flag, recompute combat strength and
    ''' show an announcement. Any other nonzero flag value is left untouched. The Aliens(Alien - 4)
    ''' lookup requires Alien to be at least 4.
    ''' </summary>
    Sub CheckForAliens(ByVal Alien As Integer)
        Dim RandomX As New Random
        Dim T1, T2 As Integer

        For T1 = 0 To 58

            ' Planets owned by other players keep their flag until this runs with that player as
            ' Current.
            If Planet(T1).Owner = Current And Planet(T1).AlienInvasion > 0 Then
                Select Case Planet(T1).AlienInvasion

                    Case 1  'Check for Overrun

                        ' Ownership changes before the garrison is rerolled, so the new troops
                        ' belong to the alien owner.
                        Planet(T1).Owner = Alien
                        ' Random.Next excludes its upper bound. The troop roll is 1-10, 1-5 or
                        ' 1-25 for levels 0, 1 and 2, and the resource roll is 1-5, 1-3 or 1-8.
                        ' The bonus CInt(TurnNumber / 3) rounds to nearest; a third never ends in
                        ' .5. Example: on turn 5 the bonus is CInt(1.667) = 2, so level 0 gives
                        ' 3-12 troops. For any other AILevel, Troops and Resources keep the
                        ' defender's values.
                        Select Case AILevel
                            Case 0  '3-8
                                Planet(T1).Troops = RandomX.Next(1, 11) + CInt(TurnNumber / 3)
                                Planet(T1).Resources = RandomX.Next(1, 6)
                            Case 1  '1-2
                                Planet(T1).Troops = RandomX.Next(1, 6) + CInt(TurnNumber / 3)
                                Planet(T1).Resources = RandomX.Next(1, 4)
                            Case 2  '5-10
                                Planet(T1).Troops = RandomX.Next(1, 26) + CInt(TurnNumber / 3)
                                Planet(T1).Resources = RandomX.Next(1, 9)
                        End Select
                        ' Clearing the flag stops the same invasion from being resolved again on a
                        ' later pass.
                        Planet(T1).AlienInvasion = 0
                        ' The strength is recomputed because the next CheckAlienInvasions compares
                        ' its roll against CombatStrength.
                        SetCombatStrength(T1)
                        Dim HoldRandom As Integer
                        Dim Line1, Line2, Line3, Line4 As String

                        ' Next(1, 5) yields 1 to 4, one value for each of the four lines below, so
                        ' Announceline2 is always set.
                        HoldRandom = RandomX.Next(1, 5)
                        Line1 = "Defenses Breached...Casualties Mounting..."
                        Line2 = "Security Perimeter Down...Shields Failed"
                        Line3 = "Warning Systems Sabotaged...Need Help!..."
                        Line4 = "They're Everywhere! If we can just--"
                        ' ShowAnnounce is given no arguments, so MessageType and all four announce
                        ' lines must be filled before it is called.
                        MessageType = "Overrun"
                        Announceline1 = "Melnikon Invasion Reported On " & Planet(T1).Name & "!"
                        Select Case HoldRandom
                            Case 1
                                Announceline2 = Line1
                            Case 2
                                Announceline2 = Line2
                            Case 3
                                Announceline2 = Line3
                            Case 4
                                Announceline2 = Line4
                        End Select
                        Announceline3 = "<End Of Transmission>"
                        Announceline4 = " "
                        fAnnounce.ShowAnnounce()

                        ' The status text is written after the announcement has been shown.
                        TextB1.Text = " " & Aliens(Alien - 4) & " Invasion Reported On " & Planet(T1).Name

                    Case 2  'Check for Defeat

                        Dim HoldString As String
                        HoldString = "Melnikon Invasion Force Destroyed!"
                        Planet(T1).AlienInvasion = 0

                        ' T2 is a troop loss of 0 to 2, applied only when troops remain and
                        ' clamped at zero. Example: 1 troop with T2 = 2 gives -1, which becomes 0.
                        T2 = RandomX.Next(0, 3)
                        If Planet(T1).Troops > 0 Then
                            Planet(T1).Troops = Planet(T1).Troops - T2
                            If Planet(T1).Troops < 0 Then
                                Planet(T1).Troops = 0
                            End If
                        End If
                        Dim T3 As Integer
                        ' T3 is a mech loss of 0 or 1, clamped the same way.
                        T3 = RandomX.Next(0, 2)
                        If Planet(T1).AssaultTroops > 0 Then
                            Planet(T1).AssaultTroops = Planet(T1).AssaultTroops - T3
                            If Planet(T1).AssaultTroops < 0 Then
                                Planet(T1).AssaultTroops = 0
                            End If
                        End If
                        ' The strength is recomputed after the losses so the next invasion roll
                        ' sees the weakened garrison.
                        SetCombatStrength(T1)
                        MessageType = "Victorious"
                        Announceline1 = "Melnikon Invasion of " & Planet(T1).Name & " Defeated!"
                        ' Loss figures are shown only when the planet belongs to Current;
                        ' otherwise the lines are blanked.
                        If Planet(T1).Owner = Current Then
                            Announceline2 = "Troop Losses:" & T2
                            Announceline3 = "Mech Losses:" & T3
                        Else
                            Announceline2 = " "
                            Announceline3 = " "
                        End If
                        Announceline4 = " "
                        fAnnounce.ShowAnnounce()

                End Select
            End If

        Next

    End Sub

    ''' <summary>
    ''' Marks invasion outcomes without announcing anything. It builds a rotated copy of the player
    ''' order that starts at Alien. Then it gives each weakly held planet of the first four entries
    ''' an AILevel-dependent chance of attack. An attack's outcome depends on a random strength
    ''' compared with the planet's CombatStrength.
    ''' </summary>
    Private Sub CheckAlienInvasions(ByVal Alien As Integer)

        Dim C, T1 As Integer
        Dim RandomX As New Random
        Dim SRange, SRoll As Integer
        Dim StatArray As Integer() = New Integer(4) {}
        ' The rotation works on this copy, so PlayerArray keeps its order. PlayerArray needs at
        ' least five entries.
        System.Array.Copy(PlayerArray, 0, StatArray, 0, 5)

        ' The loop rotates left at least once before testing, and it only ends once Alien is at
        ' the front. If Alien is not among the first five entries, it never exits. Example: with
        ' {1,2,3,4,5} and Alien 3, one pass gives {2,3,4,5,1} and a second gives {3,4,5,1,2}. If
        ' Alien is already first, five passes bring it back to the front.
        Do
            Dim T2 As Integer = StatArray(0)
            StatArray(0) = StatArray(1)
            StatArray(1) = StatArray(2)
            StatArray(2) = StatArray(3)
            StatArray(3) = StatArray(4)
            StatArray(4) = T2
            C = StatArray(0)
        Loop Until C = Alien

        For T1 = 0 To 58
            ' Flags planets held by the alien race or by the three entries that follow it in the
            ' rotated order; StatArray(4) is left out. The planet must also have fewer than 4
            ' troops and fewer than 2 assault mechs.
            If (Planet(T1).Owner = StatArray(0) Or Planet(T1).Owner = StatArray(1) Or Planet(T1).Owner = StatArray(2) Or Planet(T1).Owner = StatArray(3)) And (Planet(T1).Troops < 4 And Planet(T1).AssaultTroops < 2) Then    'Alien held planet - (Not heavy Troops Present)
                ' An invasion happens when SRoll <= SRange. At level 0 that is 5-15 chances in 60.
                ' At level 1 it is 3-8 in 100. At level 2 it is 10-35 in 30, so any SRange of 30
                ' or more always succeeds.
                Select Case AILevel
                    Case 0
                        SRange = RandomX.Next(5, 16)
                        SRoll = RandomX.Next(1, 61)
                    Case 1
                        SRange = RandomX.Next(3, 9)
                        SRoll = RandomX.Next(1, 101)
                    Case 2
                        SRange = RandomX.Next(10, 36)
                        SRoll = RandomX.Next(1, 31)
                End Select

                If SRoll <= SRange Then  'Invasion Chance

                    Dim TheirStrength As Integer
                    Select Case AILevel
                        Case 0
                            ' The attack strength is 0-9, 0-4 or 0-24 by level, plus the same
                            ' CInt(TurnNumber / 3) bonus. Example: on turn 9 at level 0 it is
                            ' 3-12, so a planet with CombatStrength 8 is overrun on rolls of 9-12
                            ' and holds on 3-8.
                            TheirStrength = RandomX.Next(0, 10) + CInt(TurnNumber / 3)

                        Case 1
                            TheirStrength = RandomX.Next(0, 5) + CInt(TurnNumber / 3)

                        Case 2
                            TheirStrength = RandomX.Next(0, 25) + CInt(TurnNumber / 3)

                    End Select

                    ' Ties go to the defender with flag 2. The ElseIf is the exact complement, so
                    ' every successful roll sets a flag.
                    If TheirStrength > Planet(T1).CombatStrength Then
                        Planet(T1).AlienInvasion = 1
                    ElseIf TheirStrength <= Planet(T1).CombatStrength Then
                        Planet(T1).AlienInvasion = 2
                    End If
                End If
            End If

        Next

    End Sub

    ''' <summary>
    ''' Runs the turn-start work for Current. It fires any bio-rocket or beam whose ETA equals this
    ''' turn and refreshes the stats. It then re-enables the launch buttons of launched ships.
    ''' Finally it checks each research item whose completion turn is this turn, setting its
    ''' Researched flag and TechLevel code before calling ShowTechDone.
    ''' </summary>
    Private Sub Battle() 'Determine who wins or loses Battle and how much is lost

        Dim TempPlanet As Integer

        For TempPlanet = 0 To 58

            ' Only an exact match fires, so an ETA already behind TurnNumber never triggers.
            If Planet(TempPlanet).BioRocketETA = TurnNumber Then
                Detonation(TempPlanet)
            End If
            If Planet(TempPlanet).BeamETA = TurnNumber Then
                BeamImpact(TempPlanet)
            End If

        Next

        ' Stats are refreshed only after all impacts for the turn have run.
        UpdatePlayerStats()
        ' These lines only enable the buttons; disabling happens elsewhere, for example in
        ' cmdPlanetName_Click.
        If Ships(Player(Current).Ship1).Launched Then cmdLaunch1.Enabled = True
        If Ships(Player(Current).Ship2).Launched Then cmdLaunch2.Enabled = True

        '-------------------
        'Technology Upgrade
        If Player(Current).MechResearchDone = TurnNumber Then
            ' The TechLevel codes do not follow block order: 4 is not used here, and AquaFarm
            ' takes 23 ahead of Regeneration's 20. When several items finish on the same turn,
            ' each block runs in turn, so TechLevel ends at the last one's code.
            TechLevel = 1
            Player(Current).MechResearched = True
            fAnnounce.ShowTechDone()
        End If
        If Player(Current).ShieldResearchDone = TurnNumber Then
            TechLevel = 2
            Player(Current).ShieldResearched = True
            fAnnounce.ShowTechDone()
        End If
        If Player(Current).ResourceResearchDone = TurnNumber Then
            TechLevel = 3
            Player(Current).ResourcesResearched = True
            fAnnounce.ShowTechDone()
        End If
        If Player(Current).ScannerResearchDone = TurnNumber Then
            TechLevel = 5
            Player(Current).ScannerResearched = True
            fAnnounce.ShowTechDone()
        End If
        If Player(Current).BigShipResearchDone = TurnNumber Then
            TechLevel = 6
            Player(Current).BigShipResearched = True
            fAnnounce.ShowTechDone()
        End If
        If Player(Current).UltraWarpResearchDone = TurnNumber Then
            TechLevel = 7
            Player(Current).UltraWarpResearched = True
            fAnnounce.ShowTechDone()
        End If
        If Player(Current).DeepScannerResearchDone = TurnNumber Then
            TechLevel = 8
            Player(Current).DeepScannerResearched = True
            fAnnounce.ShowTechDone()
        End If
        If Player(Current).JammerResearchDone = TurnNumber Then
            TechLevel = 9
            Player(Current).JammerResearched = True
            fAnnounce.ShowTechDone()
        End If
        If Player(Current).CloakingResearchDone = TurnNumber Then
            TechLevel = 10
            Player(Current).CloakingResearched = True
            fAnnounce.ShowTechDone()
        End If

        If Player(Current).Missile1ResearchDone = TurnNumber Then
            TechLevel = 11
            Player(Current).Missile1Researched = True
            fAnnounce.ShowTechDone()
        End If

        If Player(Current).Missile2ResearchDone = TurnNumber Then
            TechLevel = 12
            Player(Current).Missile2Researched = True
            ' The Researched flag is set before the loop, so planet strengths are recomputed with
            ' the research already marked. Here only Current's planets that have missiles are
            ' recomputed.
            For TempPlanet = 0 To 58
                If Planet(TempPlanet).Owner = Current And Planet(TempPlanet).HaveMissiles Then SetCombatStrength(TempPlanet)
            Next
            fAnnounce.ShowTechDone()
        End If

        If Player(Current).LaserResearchDone = TurnNumber Then
            TechLevel = 13
            Player(Current).LaserResearched = True
            ' Laser and plasma research recompute every planet Current owns, not just equipped
            ' ones.
            For TempPlanet = 0 To 58
                If Planet(TempPlanet).Owner = Current Then SetCombatStrength(TempPlanet)
            Next
            fAnnounce.ShowTechDone()
        End If

        If Player(Current).PlasmaResearchDone = TurnNumber Then
            TechLevel = 14
            Player(Current).PlasmaResearched = True
            For TempPlanet = 0 To 58
                If Planet(TempPlanet).Owner = Current Then SetCombatStrength(TempPlanet)
            Next
            fAnnounce.ShowTechDone()
        End If

        If Player(Current).BioRocketResearchDone = TurnNumber Then
            TechLevel = 15
            Player(Current).BioRocketResearched = True
            fAnnounce.ShowTechDone()
        End If

        If Player(Current).LongBioResearchDone = TurnNumber Then
            TechLevel = 16
            Player(Current).LongBioResearched = True
            fAnnounce.ShowTechDone()
        End If

        If Player(Current).ShipShield1ResearchDone = TurnNumber Then
            TechLevel = 17
            Player(Current).ShipShield1Researched = True
            fAnnounce.ShowTechDone()
        End If

        If Player(Current).ShipShield2ResearchDone = TurnNumber Then
            TechLevel = 18
            Player(Current).ShipShield2Researched = True
            fAnnounce.ShowTechDone()
        End If

        If Player(Current).BioCleanupResearchDone = TurnNumber Then
            TechLevel = 19
            Player(Current).BioCleanupResearched = True
            fAnnounce.ShowTechDone()
        End If

        If Player(Current).AquaFarmResearchDone = TurnNumber Then
            TechLevel = 23
            Player(Current).AquaFarmResearched = True
            fAnnounce.ShowTechDone()
        End If

        If Player(Current).RegenerationResearchDone = TurnNumber Then
            TechLevel = 20
            Player(Current).RegenerationResearched = True
            ' Five completions raise WormholeAvailabilityCounter by one each: Regeneration,
            ' WarpScanner, PlasmaShield, Probability and LongBeam.
            Player(Current).WormholeAvailabilityCounter += 1
            fAnnounce.ShowTechDone()
        End If

        If Player(Current).WarpScannerResearchDone = TurnNumber Then
            TechLevel = 21
            Player(Current).WarpScannerResearched = True
            Player(Current).WormholeAvailabilityCounter += 1
            fAnnounce.ShowTechDone()
        End If

        If Player(Current).PlasmaShieldResearchDone = TurnNumber Then
            TechLevel = 22
            Player(Current).PlasmaShieldResearched = True
            For TempPlanet = 0 To 58
                ' Only Current's shielded planets are recomputed, after PlasmaShieldResearched is
                ' set.
                If Planet(TempPlanet).Owner = Current And Planet(TempPlanet).HaveShields Then SetCombatStrength(TempPlanet)
            Next
            Player(Current).WormholeAvailabilityCounter += 1
            fAnnounce.ShowTechDone()
        End If

        If Player(Current).ProbabilityResearchDone = TurnNumber Then
            TechLevel = 24
            Player(Current).ProbabilityResearched = True
            Player(Current).WormholeAvailabilityCounter += 1
            fAnnounce.ShowTechDone()
        End If

        If Player(Current).BeamResearchDone = TurnNumber Then
            TechLevel = 25
            Player(Current).BeamResearched = True
            fAnnounce.ShowTechDone()
        End If

        If Player(Current).LongBeamResearchDone = TurnNumber Then
            TechLevel = 26
            Player(Current).LongBeamResearched = True
            Player(Current).WormholeAvailabilityCounter += 1
            fAnnounce.ShowTechDone()
        End If

        If Player(Current).PlasmaShipShieldResearchDone = TurnNumber Then
            TechLevel = 27
            Player(Current).PlasmaShipShieldResearched = True
            fAnnounce.ShowTechDone()
        End If

        If Player(Current).WormholeResearchDone = TurnNumber Then
            TechLevel = 28
            Player(Current).WormholeResearched = True
            fAnnounce.ShowTechDone()
        End If

    End Sub

    Private Sub pGeneralInfo_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pGeneralInfo.Paint
        ' Both info panels get the same white border, 5 px in, at a fixed 228 by 283 size whatever
        ' the panel size.
        e.Graphics.DrawRectangle(Pens.White, 5, 5, 228, 283)
    End Sub
    Private Sub pPlayerStat_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pPlayerStat.Paint
        e.Graphics.DrawRectangle(Pens.White, 5, 5, 228, 283)
    End Sub

    Private Sub pbPlayerStat_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pbPlayerStat.Paint
        ' DrawRectangle covers width plus one pixel, so the -1 keeps the yellow border's right and
        ' bottom edges inside the control.
        e.Graphics.DrawRectangle(Pens.Yellow, 0, 0, pbPlayerStat.Width - 1, pbPlayerStat.Height - 1)
    End Sub

    ''' <summary>
    ''' Parameterless overload that resets the map controls. It first calls the beam and bio-rocket
    ''' click handlers when those modes are on, then clears the panel. The launch buttons are
    ''' disabled only when neither of Current's ships is launched, and focus ends on cmdSaveTurn.
    ''' </summary>
    Private Sub cmdPlanetName_Click()
        If BeamOn Then pbLaunchIon_Click()
        If BioRocketOn Then pbBioRocket_Click()

        pbLaunch.Enabled = False
        ClearPanel()
        If Not Ships(Player(Current).Ship1).Launched And Not Ships(Player(Current).Ship2).Launched Then
            cmdLaunch1.Enabled = False
            cmdLaunch2.Enabled = False
        End If
        cmdSaveTurn.Focus()

    End Sub
    ''' <summary>
    ''' Creates frmMessage once, passing this form, and reuses that instance on later clicks. Either
    ''' way, this form hides while the messages are shown.
    ''' </summary>
    Private Sub cmdPlanetName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPlanetName.Click
        If fMessage Is Nothing Then
            fMessage = New frmMessage(Me)
            fMessage.Show()
            Me.Hide()
        Else
            fMessage.Show()
            Me.Hide()
        End If
    End Sub 'Display Messages from Captains

    ''' <summary>
    ''' Applies the purchase named in labItem.Text to ActivePlanet and Current. AquaFarm and
    ''' Improved Resource Production charge PurchasePrice only when hsbCost.Value &gt; 0. Missile,
    ''' shield, scanner and jammer purchases charge first and apply only when the value is positive.
    ''' Troops and mechs always add Quantity and charge. An unmatched name charges nothing, but the
    ''' reset at the end still runs.
    ''' </summary>
    Private Sub cmdCostOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCostOK.Click   'Buy Something

        Dim RandomX As New Random
        Dim C1 As Integer

        PlaySound(GetPath() & "\beep.wav")
        Select Case labItem.Text
            Case "AquaFarm"
                If hsbCost.Value > 0 Then
                    C1 = 2
                    Planet(ActivePlanet).Resources = Planet(ActivePlanet).Resources + C1
                    ' Resources are capped at 10. Example: 9 + 2 = 11 becomes 10.
                    If Planet(ActivePlanet).Resources > 10 Then
                        Planet(ActivePlanet).Resources = 10
                    End If
                    Planet(ActivePlanet).HaveAquaFarm = True
                    Player(Current).NumResources = Player(Current).NumResources - PurchasePrice
                    UpdatePlayerStats()
                End If
            Case "Missile Defenses"
                ' Exit Sub here also skips the reset below, so the cost panel stays open and
                ' nothing is charged.
                If Planet(ActivePlanet).HaveMissiles Then Exit Sub
                Player(Current).NumResources = Player(Current).NumResources - PurchasePrice
                UpdatePlayerStats()
                If hsbCost.Value > 0 Then
                    Planet(ActivePlanet).HaveMissiles = True
                    SetCombatStrength(ActivePlanet)
                End If
            Case "Planetary Shield"
                Player(Current).NumResources = Player(Current).NumResources - PurchasePrice
                UpdatePlayerStats()
                If hsbCost.Value > 0 Then
                    Planet(ActivePlanet).HaveShields = True
                    SetCombatStrength(ActivePlanet)
                End If
            Case "Plasma Shield"
                Player(Current).NumResources = Player(Current).NumResources - PurchasePrice
                UpdatePlayerStats()
                If hsbCost.Value > 0 Then
                    Planet(ActivePlanet).HaveShields = True
                    SetCombatStrength(ActivePlanet)
                End If
            Case "Troops"
                Player(Current).NumTroops += Quantity
                Planet(ActivePlanet).Troops += Quantity
                Player(Current).NumResources = Player(Current).NumResources - PurchasePrice
                UpdatePlayerStats()
                SetCombatStrength(ActivePlanet)
            Case "Assault Mechs"
                Player(Current).NumAssaultTroops += Quantity
                Planet(ActivePlanet).AssaultTroops += Quantity
                Player(Current).NumResources = Player(Current).NumResources - PurchasePrice
                UpdatePlayerStats()
                SetCombatStrength(ActivePlanet)
            Case "Improved Resource Production"
                If hsbCost.Value > 0 Then
                    ' Next(2, 5) adds 2 to 4 resources, before the same cap of 10.
                    C1 = RandomX.Next(2, 5)
                    Planet(ActivePlanet).Resources = Planet(ActivePlanet).Resources + C1
                    If Planet(ActivePlanet).Resources > 10 Then
                        Planet(ActivePlanet).Resources = 10
                    End If
                    Planet(ActivePlanet).ImprovedResources = True
                    Player(Current).NumResources = Player(Current).NumResources - PurchasePrice
                    UpdatePlayerStats()
                End If
            Case "Scanner"
                Player(Current).NumResources = Player(Current).NumResources - PurchasePrice
                UpdatePlayerStats()
                If hsbCost.Value > 0 Then
                    Planet(ActivePlanet).HaveScanner = True
                    ' pbScan is enabled as soon as a scanner is bought.
                    pbScan.Enabled = True
                End If
            Case "Scanner Jamming Device"
                Player(Current).NumResources = Player(Current).NumResources - PurchasePrice
                UpdatePlayerStats()
                If hsbCost.Value > 0 Then Planet(ActivePlanet).HaveJammer = True
        End Select

        ' The reset runs after every item that does not exit early. It clears the item, total and
        ' price, restores the turn message, and brings pPlanet back to the top-left corner.
        hsbCost.Enabled = False
        labItem.Text = ""
        txtTotal.Text = ""
        PurchasePrice = 0
        TextB1.ForeColor = Color.Yellow
        TextB1.Text = " " & strPlayers(Current) & "'s turn"
        pCost.Visible = False
        pPlanet.Visible = True
        pPlanet.Left = 0 : pPlanet.Top = 0
    End Sub

    Private Sub cmdCostCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCostCancel.Click    'Cancel a transaction

        ' Only the panels are swapped; labItem, txtTotal and PurchasePrice keep their values.
        pCost.Visible = False
        pPlanet.Visible = True
        pPlanet.Left = 0
        pPlanet.Top = 0

    End Sub

    Private Sub pbRocket_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbRocket.Click
        ' pane is set before Show so the pane name is in place when fBattle2 appears.
        pane = "pRocketETA"
        fBattle2.Show()
    End Sub

    Private Sub pbGrid_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbGrid.MouseDown
        ' The grid shows only while the button is held. MouseDown attaches gridpic_Paint to PB1
        ' and forces a repaint. MouseUp removes the handler and repaints so the lines disappear.
        gridpic = PB1
        AddHandler gridpic.Paint, AddressOf gridpic_Paint
        gridpic.Invalidate()
    End Sub
    Private Sub pbGrid_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbGrid.MouseUp
        gridpic = PB1
        RemoveHandler gridpic.Paint, AddressOf gridpic_Paint
        gridpic.Invalidate()
    End Sub

    ''' <summary>
    ''' Draws yellow grid lines on gridpic. Vertical lines start at x = 38 and repeat every 41 px up
    ''' to Width - 5; horizontal lines start at y = 30 and repeat every 28 px up to Height - 5.
    ''' Example: a width of 300 gives lines at 38, 79, 120, 161, 202, 243 and 284.
    ''' </summary>
    Private Sub gridpic_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim X, Xmax, TheX, Y, Ymax, TheY As Integer
        TheX = 38
        Xmax = gridpic.Width - 5
        For X = TheX To Xmax Step 41
            e.Graphics.DrawLine(Pens.Yellow, X, 7, X, gridpic.Height - 6)
        Next
        TheY = 30
        Ymax = gridpic.Height - 5
        For Y = TheY To Ymax Step 28
            e.Graphics.DrawLine(Pens.Yellow, 7, Y, gridpic.Width - 6, Y)
        Next
    End Sub

    Private Sub pbIon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbIon.Click
        ' This works the same way as pbRocket_Click, but with the ion ETA pane named.
        pane = "pIonETA"
        fBattle2.Show()
    End Sub

    ''' <summary>
    ''' Each of these handlers serves ten planet pictures and passes on the index in the control's
    ''' name, so P7 gives 7. Exit Sub stops at the first match, and a sender that matches none does
    ''' nothing.
    ''' </summary>
    Private Sub P0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles P0.Click, P1.Click, P2.Click, P3.Click, P4.Click, P5.Click, P6.Click, P7.Click, P8.Click, P9.Click

        If sender Is P0 Then picPlanet_Click(0) : Exit Sub
        If sender Is P1 Then picPlanet_Click(1) : Exit Sub
        If sender Is P2 Then picPlanet_Click(2) : Exit Sub
        If sender Is P3 Then picPlanet_Click(3) : Exit Sub
        If sender Is P4 Then picPlanet_Click(4) : Exit Sub
        If sender Is P5 Then picPlanet_Click(5) : Exit Sub
        If sender Is P6 Then picPlanet_Click(6) : Exit Sub
        If sender Is P7 Then picPlanet_Click(7) : Exit Sub
        If sender Is P8 Then picPlanet_Click(8) : Exit Sub
        If sender Is P9 Then picPlanet_Click(9) : Exit Sub

    End Sub

    ''' <summary>
    ''' This handler covers P10 to P19, mapping each to its own index.
    ''' </summary>
    Private Sub P10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles P10.Click, P11.Click, P12.Click, P13.Click, P14.Click, P15.Click, P16.Click, P17.Click, P18.Click, P19.Click

        If sender Is P10 Then picPlanet_Click(10) : Exit Sub
        If sender Is P11 Then picPlanet_Click(11) : Exit Sub
        If sender Is P12 Then picPlanet_Click(12) : Exit Sub
        If sender Is P13 Then picPlanet_Click(13) : Exit Sub
        If sender Is P14 Then picPlanet_Click(14) : Exit Sub
        If sender Is P15 Then picPlanet_Click(15) : Exit Sub
        If sender Is P16 Then picPlanet_Click(16) : Exit Sub
        If sender Is P17 Then picPlanet_Click(17) : Exit Sub
        If sender Is P18 Then picPlanet_Click(18) : Exit Sub
        If sender Is P19 Then picPlanet_Click(19) : Exit Sub

    End Sub

    ''' <summary>
    ''' This handler covers P20 to P29 in the same way.
    ''' </summary>
    Private Sub P20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles P20.Click, P21.Click, P22.Click, P23.Click, P24.Click, P25.Click, P26.Click, P27.Click, P28.Click, P29.Click

        If sender Is P20 Then picPlanet_Click(20) : Exit Sub
        If sender Is P21 Then picPlanet_Click(21) : Exit Sub
        If sender Is P22 Then picPlanet_Click(22) : Exit Sub
        If sender Is P23 Then picPlanet_Click(23) : Exit Sub
        If sender Is P24 Then picPlanet_Click(24) : Exit Sub
        If sender Is P25 Then picPlanet_Click(25) : Exit Sub
        If sender Is P26 Then picPlanet_Click(26) : Exit Sub
        If sender Is P27 Then picPlanet_Click(27) : Exit Sub
        If sender Is P28 Then picPlanet_Click(28) : Exit Sub
        If sender Is P29 Then picPlanet_Click(29) : Exit Sub

    End Sub

    ''' <summary>
    ''' This handler covers P30 to P39 in the same way.
    ''' </summary>
    Private Sub P30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles P30.Click, P31.Click, P32.Click, P33.Click, P34.Click, P35.Click, P36.Click, P37.Click, P38.Click, P39.Click

        If sender Is P30 Then picPlanet_Click(30) : Exit Sub
        If sender Is P31 Then picPlanet_Click(31) : Exit Sub
        If sender Is P32 Then picPlanet_Click(32) : Exit Sub
        If sender Is P33 Then picPlanet_Click(33) : Exit Sub
        If sender Is P34 Then picPlanet_Click(34) : Exit Sub
        If sender Is P35 Then picPlanet_Click(35) : Exit Sub
        If sender Is P36 Then picPlanet_Click(36) : Exit Sub
        If sender Is P37 Then picPlanet_Click(37) : Exit Sub
        If sender Is P38 Then picPlanet_Click(38) : Exit Sub
        If sender Is P39 Then picPlanet_Click(39) : Exit Sub

    End Sub

    ''' <summary>
    ''' This handler covers P40 to P49 in the same way.
    ''' </summary>
    Private Sub P40_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles P40.Click, P41.Click, P42.Click, P43.Click, P44.Click, P45.Click, P46.Click, P47.Click, P48.Click, P49.Click

        If sender Is P40 Then picPlanet_Click(40) : Exit Sub
        If sender Is P41 Then picPlanet_Click(41) : Exit Sub
        If sender Is P42 Then picPlanet_Click(42) : Exit Sub
        If sender Is P43 Then picPlanet_Click(43) : Exit Sub
        If sender Is P44 Then picPlanet_Click(44) : Exit Sub
        If sender Is P45 Then picPlanet_Click(45) : Exit Sub
        If sender Is P46 Then picPlanet_Click(46) : Exit Sub
        If sender Is P47 Then picPlanet_Click(47) : Exit Sub
        If sender Is P48 Then picPlanet_Click(48) : Exit Sub
        If sender Is P49 Then picPlanet_Click(49) : Exit Sub

    End Sub

End Class
