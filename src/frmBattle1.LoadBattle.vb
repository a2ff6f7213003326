' Runs the start-of-turn processing for the current player in the battle form, then hands off to
' Active_Battle. Load_Battle clears the per-turn flags and resets the path picture row. It
' resolves BioRocket and Ion Beam arrivals through Detonation and BeamImpact, adds income, and
' refreshes the stats panel. It then finishes research and shows queued news by filling
' MessageType and Announceline1-4 before each fAnnounce call. Those two impact methods set the
' BioFailed and BeamFailed flags that the later news loops read and clear, so their calls must
' stay ahead of those loops.
Partial Public Class frmBattle1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The order is fixed: impacts first, so their flags and resource losses reach the income and
    ''' news steps; Active_Battle last, once all announcements have been shown.
    ''' </summary>
    Private Sub Load_Battle()

        ' One generator is shared by all the news loops; each Next(1, 4) call picks one of three
        ' phrasings, 1 to 3, since the upper bound is exclusive.
        Dim rs As Random = New Random()
        Dim rn As Integer = 0

        Try

            'First set all planets to .JustLanded = false.
            '(this is a new feature added to solve a problem where planets taken over
            'could not then be invaded inthe same round because the defending fleet
            'would be taken over AND attacked in the same turn.  Now planets taken
            'over can first be invaded and attacked in the NEXT round)

            Dim Lcount As Integer
            ' Every planet loop in this file walks indices 0 to 58, so the Planet array must hold
            ' at least 59 entries.
            For Lcount = 0 To 58
                Planet(Lcount).JustLanded = False
            Next

            Dim countB As Integer
            ' Slot 0 shows picsPlanet(0), slots 6 and 7 show picsPlanet(1) and picsPlanet(2), and
            ' slots 1 to 5 are emptied.
            For countB = 0 To 7   'set planet tree back to first image
                Select Case countB
                Case 0
                    picPlayerPath(countB).Image = picsPlanet(0).Image
                    ' Each slot drops PlayerPath_Paint and is invalidated, so the next repaint
                    ' draws only the image just set; removing a handler that is not attached does
                    ' nothing.
                    RemoveHandler picPlayerPath(countB).Paint, AddressOf Me.PlayerPath_Paint
                    picPlayerPath(countB).Invalidate()
                ' Slots 1 to 5 get no image, leaving them blank after the repaint.
                Case 1, 2, 3, 4, 5
                    picPlayerPath(countB).Image = Nothing
                    RemoveHandler picPlayerPath(countB).Paint, AddressOf Me.PlayerPath_Paint
                    picPlayerPath(countB).Invalidate()
                Case 6
                    picPlayerPath(countB).Image = picsPlanet(1).Image
                    RemoveHandler picPlayerPath(countB).Paint, AddressOf Me.PlayerPath_Paint
                    picPlayerPath(countB).Invalidate()
                Case 7
                    picPlayerPath(countB).Image = picsPlanet(2).Image
                    RemoveHandler picPlayerPath(countB).Paint, AddressOf Me.PlayerPath_Paint
                    picPlayerPath(countB).Invalidate()
                End Select
            Next
            
            ' Arrivals are matched by exact equality with TurnNumber, so a weapon whose ETA turn
            ' has already passed never fires from here.
            Dim fcountA As Integer
            For fcountA = 0 To 58
                ' Both checks run for every planet whatever its owner; Detonation and BeamImpact
                ' apply damage only to the current player's planets and otherwise just announce.
                If Planet(fcountA).BioRocketETA = TurnNumber Then
                    Call Detonation(fcountA)
                End If
                If Planet(fcountA).BeamETA = TurnNumber Then
                    Call BeamImpact(fcountA)
                End If
            Next
            ' Income is added after the impacts, so resources cut by a detonation this turn
            ' already count in this turn's total.
            Call UpdateResources()

            ' Runs after UpdateResources so the panel shows the new resource total and a fresh
            ' planet count.
            Call UpdatePlayerStats()

            ' The launch buttons are only ever enabled here, never disabled, so a button left
            ' enabled stays enabled through this method.
            If Ships(Player(Current).Ship1).Launched Then
                cmdLaunch1.Enabled = True
            End If
            If Ships(Player(Current).Ship2).Launched Then
                cmdLaunch2.Enabled = True
            End If
            ' Each finished project sets its Researched flag and TechLevel, then calls
            ' ShowTechDone; if several finish on one turn, every one is shown, each with its own
            ' TechLevel value.
            If Player(Current).MechResearchDone = TurnNumber Then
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
            ' Missile2 changes planet strength, so SetCombatStrength is rerun, but only for the
            ' current player's planets that have missiles.
            If Player(Current).Missile2ResearchDone = TurnNumber Then
                TechLevel = 12
                Player(Current).Missile2Researched = True
                ' need to update all missile planet direct combat strength
                Dim xcount As Integer
                For xcount = 0 To 58
                    If Planet(xcount).Owner = Current Then
                        If Planet(xcount).HaveMissiles = True Then
                            Call SetCombatStrength(xcount)
                        End If
                    End If
                Next
                fAnnounce.ShowTechDone()
            End If
            ' Laser affects every owned planet, so strength is recalculated for all of them,
            ' unlike the missile and shield cases.
            If Player(Current).LaserResearchDone = TurnNumber Then
                TechLevel = 13
                Player(Current).LaserResearched = True
                ' need to update all planet direct combat strength
                Dim xcount As Integer
                For xcount = 0 To 58
                    If Planet(xcount).Owner = Current Then
                        Call SetCombatStrength(xcount)

                    End If
                Next
                fAnnounce.ShowTechDone()
            End If
            ' Plasma uses the same all-planets recalculation as Laser.
            If Player(Current).PlasmaResearchDone = TurnNumber Then
                TechLevel = 14
                Player(Current).PlasmaResearched = True
                Dim xcount As Integer
                For xcount = 0 To 58
                    If Planet(xcount).Owner = Current Then
                        Call SetCombatStrength(xcount)

                    End If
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
                ' AquaFarm uses level 23 although it is checked before Regeneration's 20, so
                ' TechLevel values do not follow the order of the checks.
                TechLevel = 23
                Player(Current).AquaFarmResearched = True
                fAnnounce.ShowTechDone()
            End If

            ' Regeneration, WarpScanner, PlasmaShield, Probability and LongBeam each add one to
            ' WormholeAvailabilityCounter when they finish; the other projects do not touch it.
            If Player(Current).RegenerationResearchDone = TurnNumber Then
                TechLevel = 20
                Player(Current).RegenerationResearched = True
                Player(Current).WormholeAvailabilityCounter = Player(Current).WormholeAvailabilityCounter + 1

                fAnnounce.ShowTechDone()
            End If


            If Player(Current).WarpScannerResearchDone = TurnNumber Then
                TechLevel = 21
                Player(Current).WarpScannerResearched = True
                Player(Current).WormholeAvailabilityCounter = Player(Current).WormholeAvailabilityCounter + 1
                fAnnounce.ShowTechDone()
            End If

            ' Only shielded planets of the current player are recalculated here, and that happens
            ' before the wormhole counter is raised.
            If Player(Current).PlasmaShieldResearchDone = TurnNumber Then
                TechLevel = 22
                Player(Current).PlasmaShieldResearched = True
                Dim xcount As Integer
                For xcount = 0 To 58
                    If Planet(xcount).Owner = Current Then
                        If Planet(xcount).HaveShields Then
                            Call SetCombatStrength(xcount)
                        End If
                    End If
                Next
                Player(Current).WormholeAvailabilityCounter = Player(Current).WormholeAvailabilityCounter + 1
                fAnnounce.ShowTechDone()
            End If

            If Player(Current).ProbabilityResearchDone = TurnNumber Then
                TechLevel = 24
                Player(Current).ProbabilityResearched = True
                Player(Current).WormholeAvailabilityCounter = Player(Current).WormholeAvailabilityCounter + 1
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
                Player(Current).WormholeAvailabilityCounter = Player(Current).WormholeAvailabilityCounter + 1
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

            ' Others holds four player slots; any entry above 3 jumps to NoMessage, which skips
            ' both the size news and the capture loop for that slot.
            Dim ncount As Integer
            For ncount = 0 To 3
                If Others(ncount) > 3 Then
                    GoTo NoMessage
                Else
                    If Player(Others(ncount)).NumPlanets > 9 Then
                        ' Message1Given and Message2Given are never reset in this method, so each
                        ' size warning is shown to the current player at most once, whichever
                        ' opponent triggers it first.
                        If Player(Current).Message1Given = False Then
                            MessageType = "Expanding"
                            Announceline1 = "Reports Show " & Player(Others(ncount)).Name & "'s Reach"
                            Announceline2 = "Has Extended Across " & Player(Others(ncount)).NumPlanets & " Systems."
                            Announceline3 = " "
                            Announceline4 = " "
                            fAnnounce.ShowAnnounce()
                            Player(Current).Message1Given = True
                        End If
                    End If
                    ' A count of 20 or more passes both checks, so on one turn the player can see
                    ' the above-9 and the above-19 messages back to back.
                    If Player(Others(ncount)).NumPlanets > 19 Then
                        If Player(Current).Message2Given = False Then
                            MessageType = "Expanding"
                            Announceline1 = Player(Others(ncount)).Name & "'s Empire Now Spans " & Player(Others(ncount)).NumPlanets & " Systems."
                            Announceline2 = "Your People Demand Action!"
                            Announceline3 = " "
                            Announceline4 = " "
                            fAnnounce.ShowAnnounce()
                            Player(Current).Message2Given = True
                            ' WasBig is set only when the second warning is actually shown, which
                            ' arms the crumbling message below.
                            Player(Others(ncount)).WasBig = True
                        End If
                    End If
                    ' Falling under 12 owned planets triggers the crumbling news only for an
                    ' opponent marked WasBig; clearing the flag afterwards makes it a one-time
                    ' message until the opponent grows past 19 again.
                    If Player(Others(ncount)).NumPlanets < 12 Then
                        ' if they were once big, but then fall below 12 planets
                        If Player(Others(ncount)).WasBig Then
                            MessageType = "Contracting"
                            Announceline1 = Player(Others(ncount)).Name & "'s Empire is Crumbling -"
                            Announceline2 = "Fewer Than 15 Systems Remain..."
                            Announceline3 = "Victory Is At Hand!"
                            Announceline4 = " "
                            fAnnounce.ShowAnnounce()
                            Player(Others(ncount)).WasBig = False
                        End If
                    End If
                End If
                Dim ccount As Integer
                Dim AvengeWords1 As String
                Dim AvengeWords2 As String
                Dim AvengeWords3 As String
                ' A capture is announced for planets now held by this opponent whose Captured flag
                ' is still set; the flag is cleared after the announcement, so each capture is
                ' reported only once.
                For ccount = 0 To 58
                    If Planet(ccount).Owner = Others(ncount) Then
                        If Planet(ccount).Captured = True Then
                            MessageType = "Captured"
                            Dim PName As String = Planet(ccount).Name
                            Dim OName As String = Player(Others(ncount)).Name
                            Announceline1 = OName & " has triumphed over our forces"
                            Announceline2 = "stationed on " & PName & " ---"
                            Announceline3 = " "
                            Announceline4 = " "
                            ' Announceline3 was set to a blank first, and the Select overwrites it
                            ' with one of the three lines for rn 1, 2 or 3.
                            rn = rs.Next(1, 4)

                            AvengeWords1 = "We must avenge them!"
                            AvengeWords2 = "This humiliation cannot be accepted..."
                            AvengeWords3 = "We must reclaim this world for the Empire!"
                            Select Case rn
                                Case 1
                                    Announceline3 = AvengeWords1
                                Case 2
                                    Announceline3 = AvengeWords2
                                Case 3
                                    Announceline3 = AvengeWords3
                            End Select
                            Announceline4 = " "
                            fAnnounce.ShowAnnounce()
                            Planet(ccount).Captured = False
                        End If
                    End If
                Next
NoMessage:
            Next

            Dim xCount7 As Integer
            ' FailedInvasion, with its troop and mech loss counts, stays on the planet until the
            ' owner's next turn runs through here, and is reset to false and zero once announced.
            For xCount7 = 0 To 58
                If Planet(xCount7).Owner = Current Then
                    If Planet(xCount7).FailedInvasion = True Then
                        MessageType = "Failed Invasion"
                        rn = rs.Next(1, 4)
                        Dim FailedInvasionWords1 As String = "Our Forces on " & Planet(xCount7).Name & " have stopped an invasion!"
                        Dim FailedInvasionWords2 As String = Planet(xCount7).Name & " reports a failed invasion!"
                        Dim FailedInvasionWords3 As String = "Opponent was turned back at " & Planet(xCount7).Name & "!"
                        Select Case rn
                            Case 1
                                Announceline1 = FailedInvasionWords1
                            Case 2
                                Announceline1 = FailedInvasionWords2
                            Case 3
                                Announceline1 = FailedInvasionWords3
                        End Select
                        Announceline2 = "Troop Losses: " & Planet(xCount7).FailedInvasionTroopLosses
                        ' The mech loss line is shown only after the current player has researched
                        ' mechs; otherwise it is left empty.
                        If Player(Current).MechResearched = True Then
                            Announceline3 = "Mech Losses: " & Planet(xCount7).FailedInvasionMechLosses
                        Else
                            Announceline3 = ""
                        End If
                        Announceline4 = ""
                        fAnnounce.ShowAnnounce()
                        Planet(xCount7).FailedInvasion = False
                        Planet(xCount7).FailedInvasionTroopLosses = 0
                        Planet(xCount7).FailedInvasionMechLosses = 0
                    End If
                End If
            Next



            'First, check to see if any of Current's planets have a serious condition.
            Dim aCount7 As Integer
            ' BioFailed is set by Detonation when a rocket misses, including one resolved earlier
            ' in this call, so a miss against the current player's own planet is announced on the
            ' same turn.
            For aCount7 = 0 To 58
                If Planet(aCount7).Owner = Current Then
                    If Planet(aCount7).BioFailed Then
                        MessageType = "BioFailed"
                        'the message will be "BioFailed"
                        Announceline1 = "Leaders on " & Planet(aCount7).Name & " confirm the destruction"
                        Announceline2 = "of an incoming BioChemical Rocket"


                        rn = rs.Next(1, 4)

                        Dim BioFailedWords1 As String = "A catastrophe has been narrowly avoided!"
                        Dim BioFailedWords2 As String = "A swift reprisal is demanded!"
                        Dim BioFailedWords3 As String = "The planet is saved!"

                        Select Case rn
                            Case 1
                                Announceline3 = BioFailedWords1
                            Case 2
                                Announceline3 = BioFailedWords2
                            Case 3
                                Announceline3 = BioFailedWords3
                        End Select
                        Announceline4 = " "
                        fAnnounce.ShowAnnounce()
                        ' Clearing the flag after the message stops it from being announced again
                        ' on a later turn.
                        Planet(aCount7).BioFailed = False
                    End If
                End If
            Next
            Dim aCount9 As Integer
            ' Works like the BioFailed loop, using the BeamFailed flag that BeamImpact sets when a
            ' beam misses.
            For aCount9 = 0 To 58
                If Planet(aCount9).Owner = Current Then
                    If Planet(aCount9).BeamFailed Then
                        MessageType = "Beam Failed"

                        'the message will be "BeamFailed"
                        Announceline1 = "Sensors on " & Planet(aCount9).Name & " indicate the destruction"
                        Announceline2 = "of an incoming Ion Beam"


                        rn = rs.Next(1, 4)

                        Dim BeamFailedWords1 As String = "No damage to mechanized assault troops reported"
                        Dim BeamFailedWords2 As String = "Planetary leaders demand a counter-attack!"
                        Dim BeamFailedWords3 As String = "This must not go unpunished!"

                        Select Case rn
                            Case 1
                                Announceline3 = BeamFailedWords1
                            Case 2
                                Announceline3 = BeamFailedWords2
                            Case 3
                                Announceline3 = BeamFailedWords3
                        End Select

                        Announceline4 = " "
                        fAnnounce.ShowAnnounce()
                        Planet(aCount9).BeamFailed = False
                    End If
                End If
            Next

            Dim num1 As Integer
            Dim mechnum As String
            Dim troopnum As String
            Dim mtstring As String

            For num1 = 0 To 58
                ' The value is read before the owner check so the branches below can decode it
                ' after they have already replaced the announcement text.
                Dim reduction As Integer = Planet(num1).SabotageReduction
                If Planet(num1).Owner = Current Then
                    If Planet(num1).Sabotaged Then
                        ' A zero reduction on a sabotaged planet means the attempt failed; a value
                        ' above zero or exactly -1 means it succeeded. Any other negative value
                        ' matches neither branch, so the flags stay set and nothing is announced.
                        If Planet(num1).SabotageReduction = 0 Then
                            MessageType = "Sabotage Failed"
                            Announceline1 = "Reports from " & Planet(num1).Name & " confirm that enemy"
                            Announceline2 = "forces tried to sabotage its resource production --"

                            rn = rs.Next(1, 4)

                            Dim rsd1 As String = "They were destroyed in orbit!"
                            Dim rsd2 As String = "The cowards were destroyed!"
                            Dim rsd3 As String = "We showed them no mercy!"

                            Select Case rn
                                Case 1
                                    Announceline3 = rsd1
                                Case 2
                                    Announceline3 = rsd2
                                Case 3
                                    Announceline3 = rsd3
                            End Select

                            Announceline4 = ""
                            fAnnounce.ShowAnnounce()
                            Planet(num1).Sabotaged = False
                            Planet(num1).SabotageReduction = 0
                            Planet(num1).SabotagedFactory = False
                            Planet(num1).SabotagedAquaFarm = False
                        ElseIf Planet(num1).SabotageReduction > 0 Or Planet(num1).SabotageReduction = -1 Then
                            MessageType = "Sabotage"
                            Announceline1 = "Reports from " & Planet(num1).Name & " confirm that saboteurs"
                            If Planet(num1).SabotagedFactory And Not Planet(num1).SabotagedAquaFarm Then
                                Announceline2 = "have destroyed their advanced production factory!"
                                Announceline3 = "Resource production reduced to " & Planet(num1).Resources
                                ' Losses are shown only when the reduction is neither -1 nor 666
                                ' or more. They are taken from the fourth and fifth characters of
                                ' its decimal text padded to five digits: the troop and mech digits
                                ' of a troops mission's 1TM value. In other cases the line is blank.
                                If reduction < 666 And reduction <> -1 Then
                                    ' Worked example: a reduction of 12 pads to 00012, which gives
                                    ' troop losses 1 and mech losses 2.
                                    mtstring = CType(reduction, String).PadLeft(5, "0"c)
                                    troopnum = mtstring.Substring(3, 1)
                                    mechnum = mtstring.Substring(4, 1)
                                    Announceline4 = "Troop Losses: " & troopnum.ToString & "  " & "Mechs Destroyed: " & mechnum.ToString
                                Else
                                    Announceline4 = " "
                                End If
                            ElseIf Planet(num1).SabotagedFactory And Planet(num1).SabotagedAquaFarm Then
                                Announceline2 = "have destroyed all advanced production facilities!"
                                Announceline3 = "Resource production reduced to " & Planet(num1).Resources
                                If reduction < 666 And reduction <> -1 Then
                                    mtstring = CType(reduction, String).PadLeft(5, "0"c)
                                    troopnum = mtstring.Substring(3, 1)
                                    mechnum = mtstring.Substring(4, 1)
                                    Announceline4 = "Troop Losses: " & troopnum.ToString & "  " & "Mechs Destroyed: " & mechnum.ToString
                                Else
                                    Announceline4 = " "
                                End If
                            ElseIf Planet(num1).SabotagedAquaFarm And Not Planet(num1).SabotagedFactory Then
                                Announceline2 = "have destroyed their AquaFarming facility!"
                                Announceline3 = "Resource production reduced to " & Planet(num1).Resources
                                If reduction < 666 And reduction <> -1 Then
                                    mtstring = CType(reduction, String).PadLeft(5, "0"c)
                                    troopnum = mtstring.Substring(3, 1)
                                    mechnum = mtstring.Substring(4, 1)
                                    Announceline4 = "Troop Losses: " & troopnum.ToString & "  " & "Mechs Destroyed: " & mechnum.ToString
                                Else
                                    Announceline4 = " "
                                End If
                            Else
                                Announceline2 = "have breached the security perimeter!"
                                If reduction < 666 And reduction <> -1 Then
                                    mtstring = CType(reduction, String).PadLeft(5, "0"c)
                                    troopnum = mtstring.Substring(3, 1)
                                    mechnum = mtstring.Substring(4, 1)
                                    Announceline3 = "Troop Losses: " & troopnum.ToString
                                    Announceline4 = "Mechs Destroyed: " & mechnum.ToString
                                Else
                                    Announceline3 = " "
                                    Announceline4 = " "
                                End If
                            End If

                            fAnnounce.ShowAnnounce()
                            ' All four sabotage fields are reset after the message, so a new
                            ' sabotage must set them again to be reported.
                            Planet(num1).Sabotaged = False
                            Planet(num1).SabotageReduction = 0
                            Planet(num1).SabotagedFactory = False
                            Planet(num1).SabotagedAquaFarm = False
                        End If
                    End If
                End If
            Next
            ' This is reached only when nothing above throws; an exception skips Active_Battle and
            ' shows its message instead.
            Call Active_Battle()

        Catch ex As Exception
            ' The error text is all that is shown; any flags changed before the failure stay
            ' changed.
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)

        End Try


    End Sub
    ''' <summary>
    ''' Adds the summed Resources of every planet the current player owns to NumResources; calling
    ''' it twice in one turn would pay the income twice.
    ''' </summary>
    Public Sub UpdateResources()
        Dim num
        For num = 0 To 58
            If Planet(num).Owner = Current Then
                Player(Current).NumResources = Player(Current).NumResources + _
                Planet(num).Resources
            End If
        Next
    End Sub
    ''' <summary>
    ''' Resolves a BioRocket arriving at planet X. A roll from 0 to 99 succeeds when it is at most
    ''' SurviveChance, which starts at 100 and is lowered by the defences found on the planet.
    ''' </summary>
    Public Sub Detonation(ByVal X As Integer)
        Dim dts As Random = New Random()
        Dim SurviveChance As Integer
        SurviveChance = 100
        Dim Chance As Integer
        Dim TroopsKilled As Integer
        Dim ResourcesDestroyed As Integer
        ' The defence checks read the current player's research flags, not those of the planet's
        ' owner.
        If Planet(X).HaveMissiles = True Then
            If Player(Current).Missile1Researched = True Then
                SurviveChance = SurviveChance - 2
            End If
            If Player(Current).Missile2Researched = True Then
                SurviveChance = SurviveChance - 3
            End If
        End If
        If Planet(X).HaveShields = True Then
            If Player(Current).PlasmaShieldResearched = True Then
                SurviveChance = SurviveChance - 12
            Else
                SurviveChance = SurviveChance - 7
            End If
        End If
        If Planet(X).HaveScanner = True Then
            If Player(Current).DeepScannerResearched = True Then
                SurviveChance = SurviveChance - 5
            Else
                SurviveChance = SurviveChance - 2
            End If
        End If
        ' Example: shields without PlasmaShield and a scanner without DeepScanner give 100 - 7 - 2
        ' = 91, so rolls 0 to 91 (92 of 100) detonate; with no defences every roll succeeds.
        Chance = dts.Next(0, 100)
        If Chance <= SurviveChance Then 'successful detonation
            If Planet(X).Owner = Current Then
                'set number of Troops killed, Mechanized troops and resources
                'then destroyed
                If Planet(X).Troops > 0 Then
                    ' Between 25 and 50 percent of the troops die. The / result is converted on
                    ' assignment, so 10 troops at 37 gives 3.7, stored as 4; any garrison of at
                    ' least one loses at least one.
                    Dim TurnsWorth As Integer = dts.Next(25, 51)
                    TroopsKilled = Planet(X).Troops * TurnsWorth
                    TroopsKilled = TroopsKilled / 100
                    If TroopsKilled < 1 Then TroopsKilled = 1
                    Planet(X).Troops = Planet(X).Troops - TroopsKilled
                End If
                ' Next(3, 9) removes 3 to 8 resources, floored at zero. Factory and aqua farm
                ' upgrades are also lost.
                ResourcesDestroyed = dts.Next(3, 9)
                Planet(X).Resources = Planet(X).Resources - ResourcesDestroyed
                If Planet(X).Resources < 0 Then Planet(X).Resources = 0
                Planet(X).ImprovedResources = False
                Planet(X).HaveAquaFarm = False
            End If
            MessageType = "Explosion"

            If Planet(X).Owner = Current Then
                Announceline1 = "A Massive Explosion On " & Planet(X).Name & "!"
                ' When the planet had no troops, TroopsKilled stays 0 and the message reports zero
                ' losses.
                Announceline2 = "Troop Losses: " & TroopsKilled
                Announceline3 = "Resource Production Reduced To:" & Planet(X).Resources
                Announceline4 = " "
                ' BioRocketETA is cleared on a hit only when Current is 3; otherwise it keeps its
                ' turn value, which can no longer match a later TurnNumber.
                If Current = 3 Then Planet(X).BioRocketETA = 0
            Else
                Announceline1 = "Successful BioRocket Detonation On " & Planet(X).Name & "!"
                Announceline2 = " "
                Announceline3 = " "
                Announceline4 = " "

                If Current = 3 Then Planet(X).BioRocketETA = 0
            End If
            fAnnounce.ShowAnnounce()

            ' Contamination, the nuked flag and the nuclear image are applied on any hit, whoever
            ' owns the planet, even though damage is only dealt to the current player's planets.
            Planet(X).Contaminated = True
            Planet(X).NukedResources = True
            picPlanet(X).Image = pbNuclear.Image
        Else
            ' A miss plays a sound instead of showing a message and sets BioFailed, which the
            ' owner's news loop announces later, and always clears the ETA.
            PlaySound(GetPath() & "\Quiet.wav")
            Planet(X).BioFailed = True
            Planet(X).BioRocketETA = 0
        End If
    End Sub
    ''' <summary>
    ''' Resolves an Ion Beam at planet X with the same threshold arithmetic and roll as Detonation,
    ''' but a hit only kills assault troops and changes no resources or planet image.
    ''' </summary>
    Public Sub BeamImpact(ByVal X As Integer)
        Dim frs As Random = New Random()
        Dim SurviveChance As Integer
        SurviveChance = 100
        Dim Chance As Integer
        Dim TroopsKilled As Integer
        If Planet(X).HaveMissiles = True Then
            If Player(Current).Missile1Researched = True Then
                SurviveChance = SurviveChance - 2
            End If
            If Player(Current).Missile2Researched = True Then
                SurviveChance = SurviveChance - 3
            End If
        End If
        If Planet(X).HaveShields = True Then
            If Player(Current).PlasmaShieldResearched = True Then
                SurviveChance = SurviveChance - 12
            Else
                SurviveChance = SurviveChance - 7
            End If
        End If
        If Planet(X).HaveScanner = True Then
            If Player(Current).DeepScannerResearched = True Then
                SurviveChance = SurviveChance - 5
            Else
                SurviveChance = SurviveChance - 2
            End If
        End If
        Chance = frs.Next(0, 100)
        ' Rolls 0 to 99 hit when at most SurviveChance, so a planet with every top defence still
        ' lets 100 - 5 - 12 - 5 = 78, plus one, that is 79 of 100 rolls through.
        If Chance <= SurviveChance Then 'successful beam impact
            If Planet(X).Owner = Current Then

                'set number of Troops killed, Mechanized troops and resources
                'then destroyed
                If Planet(X).AssaultTroops > 0 Then
                    ' Example: 20 assault troops at 30 percent gives 600 / 100 = 6 mechs lost,
                    ' with at least one lost whenever any are present.
                    Dim TurnsWorth As Integer = frs.Next(25, 51)
                    TroopsKilled = Planet(X).AssaultTroops * TurnsWorth
                    TroopsKilled = TroopsKilled / 100
                    If TroopsKilled < 1 Then TroopsKilled = 1
                    Planet(X).AssaultTroops = Planet(X).AssaultTroops - TroopsKilled
                End If
            End If
            MessageType = "Beam Impact"
            ' The message reports the result as mech losses; for a planet not owned by the current
            ' player, only the impact itself is announced.
            If Planet(X).Owner = Current Then
                Announceline1 = "An Ion Beam has struck " & Planet(X).Name & "!"
                Announceline2 = "Mech Losses: " & TroopsKilled
                Announceline3 = " "
                Announceline4 = " "
                If Current = 3 Then Planet(X).BeamETA = 0
            Else
                Announceline1 = " Ion Beam Impact On " & Planet(X).Name & "!"
                Announceline2 = " "
                Announceline3 = " "
                Announceline4 = " "

                If Current = 3 Then Planet(X).BeamETA = 0
            End If
            fAnnounce.ShowAnnounce()
        Else
            PlaySound(GetPath() & "\Quiet.wav")
            ' Like a failed rocket, a missed beam is not announced here; BeamFailed waits for the
            ' owner's news loop.
            Planet(X).BeamFailed = True
            Planet(X).BeamETA = 0
        End If
    End Sub

    ''' <summary>
    ''' Shows the player status panel in place of the planet panel, after setting the home-base
    ''' label and refreshing the figures.
    ''' </summary>
    Private Sub cmdStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStatus.Click
        pbPlayerStat.Image = pbMain.Image
        ' Only home planets 0, 40, 49 and 11 have a sector label; any other value leaves the
        ' previous label text in place.
        Select Case (Player(Current).HomePlanet)
            Case 0
                lHomeBaseSector.Text = "Home Base Sector: A-1"
            Case 40
                lHomeBaseSector.Text = "Home Base Sector: E-1"
            Case 49
                lHomeBaseSector.Text = "Home Base Sector: E-5"
            Case 11
                lHomeBaseSector.Text = "Home Base Sector: A-5"
        End Select

        UpdatePlayerStats()

        pPlanet.Visible = False
        pPlayerStat.Visible = True
        ' The panel is moved to the form's top-left corner each time it is opened.
        pPlayerStat.Left = 0
        pPlayerStat.Top = 0
    End Sub
    ''' <summary>
    ''' Copies the current player's totals into the stats text boxes; planet counts are refreshed
    ''' first, and income per turn is recomputed from the planets.
    ''' </summary>
    Public Sub UpdatePlayerStats()
        ' Must run before NumPlanets is read, or the box would show the count from before this
        ' turn's captures and losses.
        UpdateNumPlanets()
        txtPlanetsNum.Text = Player(Current).NumPlanets
        txtTroopsNum.Text = Player(Current).NumTroops
        txtResourcesNum.Text = Player(Current).NumResources
        txtAssaultNum.Text = Player(Current).NumAssaultTroops
        Dim Num As Integer
        Dim ResPerTurn As Integer = 0
        ' This is the same owned-planet sum that UpdateResources adds to NumResources, shown here
        ' without adding it again.
        For Num = 0 To 58
            If Planet(Num).Owner = Current Then
                ResPerTurn = ResPerTurn + Planet(Num).Resources
            End If
        Next
        txtResPerTurn.Text = ResPerTurn

        lTurnNum.Text = "Turn Number : " & TurnNumber
    End Sub
End Class
