' Resolves a ship's arrival at a planet: either an armed landing that captures an alien world or
' costs the attacker its force, or a sabotage landing whose result depends on the planet's owner,
' a percentage roll and a target picked in the intel dialog. It also targets the ion beam and
' charges its cost. It removes the ion-beam lines, bio-rocket lines and range circles drawn over
' PB1 by detaching their Paint handlers and clearing the matching flags on planets 0 to 58.
' Results go straight into the shared Planet, Player and Ships arrays and the form-level loss
' counters, then the stats panel and map are refreshed. Choices pass through shared fields:
' Invoke_Intel, IntelType and Intel_Sabotage are set before fIntel is shown modally, and
' SabotageChoice is read only after ShowDialog returns.
Imports System.Drawing.Bitmap
Imports System.Drawing.Color
Imports System.Drawing.Pen
Imports System.Drawing.Drawing2D
Imports Pocket4000.modBattle

Partial Public Class frmBattle1
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

#End Region


#Region "Battle and Bombing Sub Routines"


    ''' <summary>
    ''' Resolves a landing by the active ship. If the ship's combat strength beats the planet's, the
    ''' planet changes owner and is garrisoned by the surviving troops. Otherwise the whole landing
    ''' force is written off and the defenders take random losses. In both outcomes the ship's
    ''' launch button is disabled, its warp-path marker is cleared and the ship is reset.
    ''' </summary>
    Sub AttackAliens(ByVal Index As Integer)

        Dim Damage As Double
        Dim NumGuns As Integer
        Dim NumTroops As Integer
        Dim NumAssaultTroops As Integer
        Dim Liberated As Boolean
        Dim TroopDamage As Integer
        Dim Diff As Integer
        Dim rand As New Random
        ' The comparison of these two form-level strengths fixes the branch before any losses are
        ' applied.
        AttackStrength = Ships(activeship).CombatStrength
        DefenceStrength = Planet(Index).CombatStrength
        NumTroops = Ships(activeship).Troops
        NumAssaultTroops = Ships(activeship).AssaultTroops
        NumGuns = Planet(Index).Troops
        TroopDamage = Planet(Index).AssaultTroops
        ' Keeps the planet's mech count from before the battle, because TroopDamage is reduced
        ' below if the defenders lose.
        InitialNumberofMechs = TroopDamage
        PlaySound(GetPath() & "\attack.wav")
        If AttackStrength > DefenceStrength Then
            Planet(Index).JustLanded = True
            ' Losses are applied only when the planet had some defence. An undefended planet is
            ' taken with no casualties, and TroopLosses keeps its previous value.
            If NumTroops > 0 And DefenceStrength > 0 Then
                ' rand.Next(1, 5) yields 1 to 4, so 10 to 40 percent of the troops are lost. The
                ' result is stored back into an Integer: 10 troops at 0.3 leaves 7, and
                ' TroopLosses becomes 30.
                Damage = rand.Next(1, 5)
                Damage = Damage / 10.0
                NumTroops = NumTroops - (NumTroops * Damage)
                TroopLosses = Damage * 100
            End If
            If NumAssaultTroops > 0 And DefenceStrength > 0 Then
                ' An upper bound of 4 gives rolls of 1 to 3, so mechs lose 10 to 30 percent and
                ' AssaultLosses is 10, 20 or 30.
                Damage = rand.Next(1, 4)
                Damage = Damage / 10.0
                NumAssaultTroops = NumAssaultTroops - (NumAssaultTroops * Damage)
                AssaultLosses = Damage * 100
            End If
            ' The surviving ship forces replace whatever garrison the planet had.
            Planet(Index).Troops = NumTroops
            Planet(Index).AssaultTroops = NumAssaultTroops

            ' Owner and ActivePlanet are set before pbMain_Click runs, so that call works on the
            ' captured planet under its new owner.
            Planet(Index).Owner = Current
            ActivePlanet = Index
            pbMain_Click()

            MessageBox.Show(strPlayers(Current) & "'s ship succesfully landed on alien planet :" & Planet(Index).Name, "Ship Landed")
            ' Combat strength is recomputed only after the new garrison is in place.
            SetCombatStrength(Index)
            UpdatePlayerStats()
            ClearPanel()
            pbShip1.Enabled = True
            pbShip2.Enabled = True
        ElseIf AttackStrength <= Planet(Index).CombatStrength Then
            Player(Current).NumTroops = Player(Current).NumTroops - NumTroops
            Player(Current).NumAssaultTroops = Player(Current).NumAssaultTroops - NumAssaultTroops

            ' The defenders still lose 10 to 40 percent of their troops, with a separate roll for
            ' their mechs. In this branch NumGuns and TroopDamage hold the planet's counts, not
            ' the ship's.
            If Planet(Index).Troops > 0 Then
                Damage = rand.Next(1, 5)
                Damage = Damage / 10.0
                NumGuns = NumGuns - (NumGuns * Damage)
                TroopLosses = Damage * 100
                Planet(Index).Troops = NumGuns
            End If
            If Planet(Index).AssaultTroops > 0 Then
                Damage = rand.Next(1, 5)
                Damage = Damage / 10.0
                TroopDamage = TroopDamage - (TroopDamage * Damage)
                AssaultLosses = Damage * 100
                Planet(Index).AssaultTroops = TroopDamage
            End If
            ' Strength is recomputed from the reduced defender counts before the panel and map
            ' refresh.
            SetCombatStrength(Index)
            UpdatePlayerStats()
            ClearPanel()
            pbShip1.Enabled = True
            pbShip2.Enabled = True
            ActivePlanet = Index
            pbMain_Click()
            MessageBox.Show(strPlayers(Current) & " failed to land ship on alien planet :" & Planet(Index).Name, "Ship Failed")
        End If
        ' Only the ship matching activeship is handled. Its launch button is disabled, and the
        ' path box at WarpPosition - 1 loses its image and Paint handler; Invalidate then repaints
        ' it blank. WarpPosition must be at least 1 for this index to be valid.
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
        ' The ship is reset only after its WarpPosition has been used above to find its path box.
        ReInitializeShip(activeship)
        RefreshWarpPath()

    End Sub

    ''' <summary>
    ''' Copies the active ship's troop and mech counts onto the planet, overwriting its garrison.
    ''' </summary>
    Sub ReInitializePlanet(ByVal Index As Integer)
        Planet(Index).Troops = Ships(activeship).Troops
        Planet(Index).AssaultTroops = Ships(activeship).AssaultTroops

    End Sub
    ''' <summary>
    ''' Runs a sabotage landing, with the planet's owner choosing the branch. Inside this method,
    ''' the activeship parameter hides the form field of the same name.
    ''' </summary>
    Sub SabotageLanding(ByVal Index As Integer, ByVal activeship As Integer)
        Dim Num As Integer
        Dim TroopDamage As Integer
        Dim MilitaryDamage As Integer
        Dim FactoryDamage As Integer
        Dim UpgradeDamage As Integer
        Dim NukeDamage As Integer
        Dim CombatDamage As Integer
        Dim DefenseDamage As Integer
        Dim Choice As Integer
        Dim OrdnanceRoll As Integer
        Dim OrdnanceHit As Boolean
        Dim AquaFarmDamage As Integer
        Dim SabotageFactory As Boolean
        Dim SabotageAquaFarm As Boolean

        Dim rand As New Random
        Dim ChoicePick As String
        Dim Diff As Integer
        Dim att As Integer
        Dim DamagePercentage As Object
        Dim LaunchDamage As String
        Dim Option1 As String
        Dim Option2 As String
        Dim Mission As String

        Dim owner As Integer
        Dim Visit As Integer = Current
        owner = Planet(Index).Owner
        ' Cases are tried in order, so a planet owned by the current player is treated as allied
        ' even if Current also matches a later case.
        Select Case owner
            Case Visit
                ' On an allied planet, the only effect is the abort message.
                PlaySound(GetPath() & "\Quiet.wav")
                Invoke_Intel = "Intel"
                fIntel.Intel_Battle("Sabotage Mission", "Sabotage mission aborted: landed on allied planet")
                PlaySound(GetPath() & "\button3.wav")
                fIntel.ShowDialog()
            ' Owners 4 to 7 get the target dialog with no success roll. Each target button is
            ' enabled only when the planet has something of that kind.
            Case Is = 4, 5, 6, 7
                IntelType = "Sabotage"
                ActivePlanet = Index
                If Planet(Index).Troops > 0 Or Planet(Index).AssaultTroops > 0 Then fIntel.cmdTroops.Enabled = True
                If Planet(Index).HaveMissiles = True Then fIntel.cmdDefences.Enabled = True
                If Planet(Index).HaveShields = True Then fIntel.cmdDefences.Enabled = True
                If Planet(Index).ImprovedResources = True Then fIntel.cmdResources.Enabled = True
                fIntel.cmdIntelligence.Enabled = True
                PlaySound(GetPath() & "\button3.wav")
                Invoke_Intel = "Intel"
                Intel_Sabotage = "Sabotage"
                fIntel.Intel_BattleAlien("Sabotage", "Select Target:")
                fIntel.ShowDialog()

                ' SabotageChoice is read only after ShowDialog returns, because the dialog is what
                ' sets it.
                ChoicePick = SabotageChoice
                Select Case ChoicePick

                    ' Every result here puts the planet on high alert. In the rival-owned branch
                    ' below, high alert costs 45 points of success chance.
                    Case "Resources"
                        Planet(Index).OnHighAlert = True
                        Planet(Index).Resources = 0

                        PlaySound(GetPath() & "\Quiet.wav")
                        Invoke_Intel = "Intel"
                        fIntel.Intel_Battle("Sabotage Mission", "Alien resource production facilities on " & Planet(Index).Name & " destroyed")
                        PlaySound(GetPath() & "\subspace.wav")
                        fIntel.ShowDialog()
                    Case "Troops"
                        Planet(Index).OnHighAlert = True
                        If Planet(Index).Troops > 0 Then
                            ' Kills 1 to 3 troops and 0 to 2 mechs, each capped at what the planet
                            ' has so no count goes below zero. Combat strength is then recomputed
                            ' from the new counts.
                            TroopDamage = rand.Next(1, 4)
                            If TroopDamage > Planet(Index).Troops Then TroopDamage = Planet(Index).Troops
                            Planet(Index).Troops = Planet(Index).Troops - TroopDamage
                        End If
                        If Planet(Index).AssaultTroops > 0 Then
                            MilitaryDamage = rand.Next(0, 3)
                            If MilitaryDamage > Planet(Index).AssaultTroops Then MilitaryDamage = Planet(Index).AssaultTroops
                            Planet(Index).AssaultTroops = Planet(Index).AssaultTroops - MilitaryDamage
                        End If
                        SetCombatStrength(Index)
                        PlaySound(GetPath() & "\Quiet.wav")
                        Invoke_Intel = "Intel"
                        fIntel.Intel_Battle("Sabotage Mission", _
                        "Assassination Results on " & Planet(Index).Name & ":" & vbCrLf & vbCrLf & "Troops killed:" & TroopDamage & vbCr & _
                        "Mechs destroyed:" & MilitaryDamage)
                        PlaySound(GetPath() & "\subspace.wav")
                        fIntel.ShowDialog()
                    Case "Defenses"
                        Planet(Index).OnHighAlert = True
                        If Planet(Index).HaveShields = True Then
                            ' Shields lose 5 to 15 strength points and missile defences a flat 5.
                            ' CombatStrength is reduced directly and is not clamped at zero.
                            DefenseDamage = rand.Next(5, 16)
                            Planet(Index).CombatStrength = Planet(Index).CombatStrength - DefenseDamage

                            PlaySound(GetPath() & "\Quiet.wav")
                            Invoke_Intel = "Intel"
                            fIntel.Intel_Battle("Sabotage Mission", "Planetary Shields on " & Planet(Index).Name & _
                            " have been reduced by" & DefenseDamage & " units - We should attack now before they are restored!")
                            PlaySound(GetPath() & "\subspace.wav")
                            fIntel.ShowDialog()
                        Else
                            DefenseDamage = 5
                            Planet(Index).CombatStrength = Planet(Index).CombatStrength - DefenseDamage
                            PlaySound(GetPath() & "\Quiet.wav")
                            Invoke_Intel = "Intel"
                            fIntel.Intel_Battle("Sabotage Mission", "Missile Defenses on " & Planet(Index).Name & _
                            " have been reduced by" & DefenseDamage & " units - We must strike now before they are repaired!")
                            PlaySound(GetPath() & "\subspace.wav")
                            fIntel.ShowDialog()
                        End If
                    Case "Intelligence"
                        ShowIntelligence = True
                        ActivePlanet = Index
                        PlaySound(GetPath() & "\subspace.wav")
                        ' Planet info is shown only for indices 0 to 58, the same range the loops
                        ' in this file walk.
                        If ActivePlanet >= 0 And ActivePlanet < 59 Then ShowPlanetInfo(ActivePlanet)
                End Select
            ' A planet owned by 8 ends the mission with no effect.
            Case Is = 8
                PlaySound(GetPath() & "\Quiet.wav")
                Invoke_Intel = "Intel"
                fIntel.Intel_Battle("Sabotage Mission", "Mission failed: " & Planet(Index).Name & " is an undeveloped planet")
                PlaySound(GetPath() & "\button3.wav")
                fIntel.ShowDialog()
            ' Rival-owned planets need a success roll, and the mission goes ahead only when the
            ' owner is below Klang.
            Case Is = Others(0), Others(1), Others(2), Others(3)
                If Planet(Index).Owner < Klang Then
                    ' Success chance starts at 95 and drops for each defence. For example, 8
                    ' troops (-2), 3 mechs (-3), missiles without Missile2 (-2), plasma shields
                    ' (-10) and a scanner (-5) leave 73. High alert takes a further 45.
                    att = 95
                    Select Case Planet(Index).Troops
                        Case 0 To 5 : att = att - 1
                        Case 6 To 10 : att = att - 2
                        Case 11 To 15 : att = att - 4
                        Case Else : att = att - 6
                    End Select
                    Select Case Planet(Index).AssaultTroops
                        Case 0 To 1 : att -= 1
                        Case 2 To 5 : att -= 3
                        Case Else : att -= 5
                    End Select

                    If Planet(Index).HaveMissiles = True Then
                        If Player(Planet(Index).Owner).Missile2Researched = True Then
                            att = att - 4
                        Else
                            att = att - 2
                        End If
                    End If
                    If Planet(Index).HaveShields = True Then
                        If Player(Planet(Index).Owner).PlasmaShieldResearched = True Then
                            att = att - 10
                        Else
                            att = att - 5
                        End If
                    End If
                    If Planet(Index).HaveScanner = True Then att = att - 5
                    If Planet(Index).OnHighAlert = True Then att = att - 45
                    ' rand.Next(1, 101) gives 1 to 100, so att is a direct percent chance. With at
                    ' least one troop and one mech penalty always applied, it can be at most 93.
                    Diff = rand.Next(1, 101)
                    If Diff <= att Then
                        IntelType = "Sabotage"
                        ActivePlanet = Index
                        If Planet(Index).Troops > 0 Or Planet(Index).AssaultTroops > 0 Then fIntel.cmdTroops.Enabled = True
                        If Planet(Index).HaveMissiles = True Then fIntel.cmdDefences.Enabled = True
                        If Planet(Index).HaveShields = True Then fIntel.cmdDefences.Enabled = True
                        ' Unlike the alien branch, an aqua farm alone is enough to enable the
                        ' resource target.
                        If Planet(Index).ImprovedResources = True Or Planet(Index).HaveAquaFarm = True Then fIntel.cmdResources.Enabled = True
                        fIntel.cmdIntelligence.Enabled = True
                        PlaySound(GetPath() & "\button3.wav")
                        Invoke_Intel = "Intel"
                        Intel_Sabotage = "Sabotage"
                        fIntel.Intel_BattleAlien("Sabotage", "Select Target:")
                        fIntel.ShowDialog()
                        ChoicePick = SabotageChoice
                        Select Case ChoicePick
                            Case "Resources"
                                Planet(Index).OnHighAlert = True
                                Option1 = "Advanced production facilities destroyed!"
                                Option2 = "Planet's resource production eliminated!"
                                ' Improved resources are removed first, for 2 to 6 points of
                                ' damage. Only without them is an aqua farm removed, for 2 or 3.
                                ' With neither, FactoryDamage stays 0.
                                If Planet(Index).ImprovedResources = True Then
                                    Planet(Index).ImprovedResources = False
                                    SabotageFactory = True
                                    FactoryDamage = rand.Next(2, 7)
                                    Planet(Index).SabotagedFactory = True

                                ElseIf Planet(Index).HaveAquaFarm = True Then
                                    Planet(Index).HaveAquaFarm = False
                                    SabotageAquaFarm = True
                                    FactoryDamage = rand.Next(2, 4)
                                    Planet(Index).SabotagedAquaFarm = True
                                End If
                                ' The percentage is taken against resources before the damage is
                                ' subtracted: 4 damage on 10 resources gives 0.4, stored as 40.
                                ' Fewer than 1 resource stores -1 instead, which avoids dividing
                                ' by zero.
                                If Planet(Index).Resources < 1 Then
                                    DamagePercentage = -1
                                Else
                                    DamagePercentage = CDbl(FactoryDamage) / CDbl(Planet(Index).Resources)
                                    DamagePercentage = CInt(DamagePercentage * 100)
                                End If
                                ' Resources are floored at zero. The message shown depends on
                                ' whether any resources remain and whether a facility was removed.
                                Planet(Index).Resources = Planet(Index).Resources - FactoryDamage
                                If Planet(Index).Resources < 0 Then Planet(Index).Resources = 0
                                If Planet(Index).Resources > 0 And (SabotageFactory = True Or SabotageAquaFarm = True) Then
                                    PlaySound(GetPath() & "\Quiet.wav")
                                    Invoke_Intel = "Intel"
                                    fIntel.Intel_Battle("Sabotage Mission", "Mission accomplished: " & Option1 & " Resource production on " _
                                    & Planet(Index).Name & " reduced by " & DamagePercentage & "%")
                                    PlaySound(GetPath() & "\subspace.wav")
                                    fIntel.ShowDialog()

                                ElseIf Planet(Index).Resources > 0 And SabotageFactory = False And SabotageAquaFarm = False Then
                                    PlaySound(GetPath() & "\Quiet.wav")
                                    Invoke_Intel = "Intel"
                                    fIntel.Intel_Battle("Sabotage Mission", "Resource production on " & Planet(Index).Name & " reduced by" & DamagePercentage & "%")
                                    PlaySound(GetPath() & "\subspace.wav")
                                    fIntel.ShowDialog()
                                ElseIf Planet(Index).Resources <= 0 Then
                                    PlaySound(GetPath() & "\Quiet.wav")
                                    Invoke_Intel = "Intel"
                                    fIntel.Intel_Battle("Sabotage Mission", "Resource production facilities on " & Planet(Index).Name & " have been destroyed!")
                                    PlaySound(GetPath() & "\subspace.wav")
                                    fIntel.ShowDialog()
                                End If

                                ' The percentage, or -1, is recorded in SabotageReduction together
                                ' with the Sabotaged and Damaged flags.
                                Planet(Index).Sabotaged = True
                                Planet(Index).SabotageReduction = DamagePercentage
                                Planet(Index).Damaged = True
                            Case "Defenses"
                                Planet(Index).OnHighAlert = True
                                ' Researched plasma shields lose 10 to 25 points and plain shields
                                ' 5 to 15. Without shields, missile losses are a fixed 10 with
                                ' Missile2 and 5 without.
                                If Planet(Index).HaveShields = True Then
                                    If Player(Planet(Index).Owner).PlasmaShieldResearched = True Then
                                        DefenseDamage = rand.Next(10, 26)
                                        Planet(Index).CombatStrength = Planet(Index).CombatStrength - DefenseDamage
                                    Else
                                        DefenseDamage = rand.Next(5, 16)
                                        Planet(Index).CombatStrength = Planet(Index).CombatStrength - DefenseDamage
                                    End If

                                    Planet(Index).Sabotaged = True
                                    PlaySound(GetPath() & "\Quiet.wav")
                                    Invoke_Intel = "Intel"
                                    fIntel.Intel_Battle("Sabotage Mission", "Planetary Shields on " & Planet(Index).Name & _
                                    " have been reduced by" & DefenseDamage & " units - We should attack now before they are restored!")
                                    PlaySound(GetPath() & "\subspace.wav")
                                    fIntel.ShowDialog()
                                Else
                                    If Player(Planet(Index).Owner).Missile2Researched = True Then
                                        DefenseDamage = 10
                                        Planet(Index).CombatStrength = Planet(Index).CombatStrength - DefenseDamage
                                    Else
                                        DefenseDamage = 5
                                        Planet(Index).CombatStrength = Planet(Index).CombatStrength - DefenseDamage
                                    End If
                                    Planet(Index).Sabotaged = True

                                    PlaySound(GetPath() & "\Quiet.wav")
                                    Invoke_Intel = "Intel"
                                    fIntel.Intel_Battle("Sabotage Mission", "Missile Defenses on " & Planet(Index).Name & _
                                    " have been reduced by" & DefenseDamage & " units - We must strike now before they are repaired!")
                                    PlaySound(GetPath() & "\subspace.wav")
                                    fIntel.ShowDialog()
                                End If
                                Planet(Index).Sabotaged = True
                                ' SabotageReduction holds a different kind of value per outcome: a
                                ' percentage or -1 for resources, the fixed 666 for defences, a
                                ' packed number for troops, and 0 after a failed roll.
                                Planet(Index).SabotageReduction = 666
                            Case "Troops"
                                Planet(Index).OnHighAlert = True
                                If Planet(Index).Troops > 0 Then
                                    TroopDamage = rand.Next(1, 4)
                                    If TroopDamage > Planet(Index).Troops Then TroopDamage = Planet(Index).Troops
                                    Planet(Index).Troops = Planet(Index).Troops - TroopDamage
                                End If
                                If Planet(Index).AssaultTroops > 0 Then
                                    MilitaryDamage = Int(rand.Next(0, 3))
                                    If MilitaryDamage > Planet(Index).AssaultTroops Then MilitaryDamage = Planet(Index).AssaultTroops
                                    Planet(Index).AssaultTroops = Planet(Index).AssaultTroops - MilitaryDamage
                                End If
                                SetCombatStrength(Index)
                                Planet(Index).Sabotaged = True
                                Dim LaunchDamageVal As String
                                ' Packs both losses behind a leading 1: 2 troops and 1 mech give
                                ' "121", which Val turns into 121. Each loss is a single digit
                                ' (troops 0 to 3, mechs 0 to 2), so the digits stay separable, and
                                ' the leading 1 keeps a zero troop loss from vanishing.
                                LaunchDamageVal = "1" & TroopDamage & MilitaryDamage

                                Dim LaunchDamage2 As Integer
                                LaunchDamage2 = Val(LaunchDamageVal)
                                Planet(Index).SabotageReduction = LaunchDamage2
                                PlaySound(GetPath() & "\Quiet.wav")
                                Invoke_Intel = "Intel"
                                fIntel.Intel_Battle("Sabotage Mission", _
                                "Assassination Results on " & Planet(Index).Name & ":" & vbCr & vbCr & "Troops killed:" & TroopDamage & vbCrLf & _
                                "Mechs destroyed:" & MilitaryDamage)
                                PlaySound(GetPath() & "\subspace.wav")
                                fIntel.ShowDialog()
                            ' In this branch Intelligence calls pbMain_Click for the chosen
                            ' planet, instead of ShowPlanetInfo as in the alien branch.
                            Case "Intelligence"
                                ShowIntelligence = True
                                ActivePlanet = Index

                                PlaySound(GetPath() & "\subspace.wav")
                                pbMain_Click()
                        End Select


                    ElseIf Diff > att Then
                        Planet(Index).OnHighAlert = True
                        PlaySound(GetPath() & "\Quiet.wav")
                        Invoke_Intel = "Intel"
                        fIntel.Intel_Battle("Sabotage Mission", "Mission failed: ship destroyed" & vbCr & "in orbit around " & Planet(Index).Name)
                        PlaySound(GetPath() & "\button3.wav")
                        fIntel.ShowDialog()
                        Planet(Index).Sabotaged = True
                        Planet(Index).SabotageReduction = 0
                        If Planet(Index).SabotagedFactory = True Then Exit Select
                        Planet(Index).SabotagedFactory = False
                    End If
                End If

        End Select
    End Sub
    ''' <summary>
    ''' Acts only while beam mode is on. It sets the beam's arrival turn, announces the ETA by voice
    ''' clip and dialog, charges 30 resources and clears the beam overlay.
    ''' </summary>
    Sub TargetIonBeam(ByVal Index As Integer)
        Dim CostBeam As Integer = 30
        Dim Turns As Integer
        Dim Message As String
        If BeamOn = True Then
            ' Distance divided by 300 is rounded to a whole number of turns, so 450 gives 2 and
            ' 400 gives 1. Anything that rounds to 0 is raised to 1, so BeamETA is always later
            ' than TurnNumber.
            Turns = Planet(Index).BeamDistance / 300
            If Turns = 0 Then Turns = 1
            Planet(Index).BeamETA = TurnNumber + Turns
            ' Voice clips exist only for 1 to 7 turns, and longer trips play none.
            If Sound = True Then
                Select Case Turns
                    Case 1 : PlaySound(GetPath() & "\1TURN.wav")
                    Case 2 : PlaySound(GetPath() & "\2turns.wav")
                    Case 3 : PlaySound(GetPath() & "\3turns.wav")
                    Case 4 : PlaySound(GetPath() & "\4turns.wav")
                    Case 5 : PlaySound(GetPath() & "\5turns.wav")
                    Case 6 : PlaySound(GetPath() & "\6turns.wav")
                    Case 7 : PlaySound(GetPath() & "\7turns.wav")
                End Select
            End If
            If Turns = 1 Then
                Message = " turn"
            Else
                Message = " turns"
            End If
            PlaySound(GetPath() & "\button3.wav")
            Invoke_Intel = "Intel"
            fIntel.Intel_Battle("Ion Beam Launch", "Planet " & Planet(Index).Name & " targeted" & vbCr & vbCr & "Ion Beam ETA:" & Turns & Message)
            fIntel.ShowDialog()
            ' The cost is charged after the dialog closes and is not compared with the player's
            ' resources here.
            Player(Current).NumResources = Player(Current).NumResources - CostBeam
            UpdatePlayerStats()
            EraseIonLines()
            ClearPanel()
        Else
        End If

    End Sub
    ''' <summary>
    ''' Clears beam-range marks on all 59 planets, clears the launch-site mark and turns beam mode
    ''' off. It then detaches the cyan line painter, so the next repaint of PB1 draws no beam lines.
    ''' </summary>
    Sub EraseIonLines()
        Dim i As Integer
        For i = 0 To 58
            Planet(i).InBeamRange = False
        Next i
        ' Exits at the first launch site found, so only one mark is cleared.
        For i = 0 To 58
            If Planet(i).BeamLaunchSite = True Then
                Planet(i).BeamLaunchSite = False
                Exit For
            End If
        Next
        BeamOn = False
        ' IonPlanet is pointed at PB1 so that RemoveHandler and Invalidate both act on PB1.
        IonPlanet = PB1
        RemoveHandler IonPlanet.Paint, AddressOf IonPlanet_Paint
        IonPlanet.Invalidate()
    End Sub
    ''' <summary>
    ''' Draws a cyan line from the launch point (Ionx1, Iony1) to the centre of each planet box
    ''' listed in EllipseCount, skipping entries equal to 0. Integer division keeps the centre in
    ''' whole pixels.
    ''' </summary>
    Private Sub IonPlanet_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim i As Integer
        For Each i In EllipseCount
            If i <> 0 Then
                With picPlanet(i)
                    e.Graphics.DrawLine(New Pen(Color.Cyan), Ionx1, Iony1, .Left + .Width \ 2, .Top + .Height \ 2)
                End With
            End If
        Next

    End Sub
    ''' <summary>
    ''' Bio-rocket counterpart of EraseIonLines: it clears InBioRange and the first LaunchSite
    ''' found, turns BioRocketOn off and removes the magenta line painter from PB1.
    ''' </summary>
    Sub EraseLines()
        Dim i As Integer
        For i = 0 To 58
            Planet(i).InBioRange = False
        Next i
        For i = 0 To 58
            If Planet(i).LaunchSite = True Then
                Planet(i).LaunchSite = False
                Exit For
            End If
        Next
        BioRocketOn = False
        PBPlanet = PB1
        RemoveHandler PBPlanet.Paint, AddressOf PBPlanet_Paint
        PBPlanet.Invalidate()
    End Sub

    ''' <summary>
    ''' Magenta counterpart of IonPlanet_Paint, drawing from (picPlanetx1, picPlanety1) to the
    ''' centre of each listed planet box except entry 0.
    ''' </summary>
    Private Sub PBPlanet_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim i As Integer
        Dim L As Integer
        For Each i In EllipseCount
            If i <> 0 Then
                With picPlanet(i)
                    e.Graphics.DrawLine(New Pen(Color.Magenta), picPlanetx1, picPlanety1, .Left + .Width \ 2, .Top + .Height \ 2)
                End With
            End If
        Next

    End Sub

    ''' <summary>
    ''' Removes the range-circle painter from PB1 and repaints it, clears InRange on every planet
    ''' and resets both ReadyToLand flags to False.
    ''' </summary>
    Sub EraseCircles()
        RemoveHandler PB1.Paint, AddressOf DrawEllipse
        PB1.Invalidate()
        display_Rectangle()
        Dim i As Integer
        For i = 0 To 58
            Planet(i).InRange = False
        Next i
        ReadyToLand1 = False
        ReadyToLand2 = False
    End Sub
#End Region

End Class
