' Runs the battle screen's start-of-turn work for the current player. Active_Battle resets the
' landing flags and redraws warp paths through RefreshWarpPath. It then marks contaminated
' planets, applies contamination losses through BioDamage, may raise a random event or an
' alien-artifact notice, and checks victory through CheckVictoryConditions. TargetBioRocket stores
' an absolute arrival turn in the target planet, and BioDamage compares it with TurnNumber to skip
' damage on that turn. The win routines record the outcome in shared fields (Winner,
' VictoryMessageGiven, Announce), then show fAnnounce and hide this form. RefreshWarpPath fills
' label strings and coordinates before attaching PlayerPath_Paint to a path box and invalidating
' it, so the next repaint draws them.
Imports System.Drawing.Color
Imports System.IO


Partial Public Class frmBattle1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Schedules a bio rocket against planet Index and returns at once when BioRocketOn is False.
    ''' Otherwise it stores the arrival turn in the planet and announces the ETA by sound and
    ''' dialog. It then subtracts 30 resources from the current player and clears drawn lines and
    ''' the panel.
    ''' </summary>
    Public Sub TargetBioRocket(ByVal Index As Integer)

        Dim BioETA As Integer
        ' Fixed price in resources, subtracted from the current player only after the ETA dialog
        ' has been closed.
        Dim BioCost As Integer = 30

        'cancel bio rocket if it is off
        If BioRocketOn = False Then Exit Sub

        'calculate bioeta
        BioETA = Planet(Index).BioDistance / 300
        ' The division gives a fraction that is rounded to the nearest whole number when stored in
        ' an Integer, with halves going to even. A distance of 450 gives 1.5 → 2, 750 gives 2.5 →
        ' 2, and 150 or less gives 0, which this line raises to a minimum of one turn.
        If BioETA = 0 Then BioETA = 1
        ' Stored as an absolute turn rather than a countdown, and BioDamage compares it with
        ' TurnNumber. For example, a launch on turn 12 with ETA 2 stores 14.
        Planet(Index).BioRocketETA = TurnNumber + BioETA

        'play bio rocket-launch sound for eta
        Select Case BioETA
            ' Only ETAs from 1 to 7 have a voice clip. A longer ETA plays no launch sound here but
            ' still gets the text message below.
            Case 1
                PlaySound(GetPath() & "\1TURN.wav")
            Case 2
                PlaySound(GetPath() & "\2turns.wav")
            Case 3
                PlaySound(GetPath() & "\3turns.wav")
            Case 4
                PlaySound(GetPath() & "\4turns.wav")
            Case 5
                PlaySound(GetPath() & "\5turns.wav")
            Case 6
                PlaySound(GetPath() & "\6turns.wav")
            Case 7
                PlaySound(GetPath() & "\7turns.wav")
        End Select

        'show bio rocket eta message
        Dim TurnMessage As String
        ' Picks singular or plural wording, so the dialog ends "ETA:1 turn." or "ETA:3 turns.".
        If BioETA = 1 Then
            TurnMessage = " turn."
        Else
            TurnMessage = " turns."
        End If
        PlaySound(GetPath() & "\button3.wav")
        Invoke_Intel = "Intel"
        fIntel.Intel_Battle("BioHazard Rocket", "Planet " & Planet(Index).Name & " targeted" & ControlChars.Cr & ControlChars.Cr & "BioHazard Rocket ETA:" & (BioETA) & TurnMessage)
        ' ShowDialog blocks until the player closes the message, so the cost deduction and screen
        ' clearing below only run afterwards.
        fIntel.ShowDialog()

        'deduct bio rocket cost from player resources
        Player(Current).NumResources -= BioCost
        ' Refreshes the displayed totals so they include the deduction just made.
        UpdatePlayerStats()

        'erase all lines if necessary
        EraseLines()
        ClearPanel()

    End Sub

    ''' <summary>
    ''' Prepares the screen for the current player's turn. Warp paths and launch buttons are set up
    ''' first, then contamination effects, the random event, the artifact notice and the victory
    ''' check run, and the turn label comes last. Several steps open modal dialogs, so each later
    ''' step waits until the previous dialog closes.
    ''' </summary>
    Public Sub Active_Battle()

        CreatePlanetIndex(Me, fAnnounce)
        ' Both landing flags start False every time the turn screen is prepared.
        ReadyToLand1 = False
        ReadyToLand2 = False

        'calls procedure to display highlight rectangles
        display_Rectangle()

        'calls procedure to set warp path strings
        RefreshWarpPath()

        'enables ship launch buttons for launched ships
        If Ships(Player(Current).Ship1).Launched Then cmdLaunch1.Enabled = True
        ' Runs after RefreshWarpPath, which enables at most one launch button. These lines
        ' re-enable every button whose ship is launched, so both are on when both ships are in
        ' flight.
        If Ships(Player(Current).Ship2).Launched Then cmdLaunch2.Enabled = True
        pbShip1.Enabled = True
        pbShip2.Enabled = True

        'set planets contaminated with nuclear armageddon picture
        Dim I As Integer
        ' Planets are indexed 0 to 58, 59 in all, and every planet loop in this file uses that
        ' range. Contaminated planets get the nuclear image, but this loop never restores the
        ' image of an uncontaminated planet.
        For I = 0 To 58
            If Planet(I).Contaminated = True Then
                picPlanet(I).Image = pbNuclear.Image
            End If
        Next I

        'apply contamination damage to own contaminated planets
        Dim Random As Random
        ' The flag is read once before the loop, so BioDamage setting it partway through does not
        ' stop damage to the remaining planets in this pass. While the flag stays True, later
        ' calls apply no damage.
        If ContaminationWarningGiven = False Then
            For I = 0 To 58
                If Planet(I).Owner = Current AndAlso Planet(I).Contaminated Then
                    BioDamage(I)
                End If
            Next I
        End If

        Random = New Random()
        ' A random event is considered only when the player owns at least one planet, none has
        ' shown this turn, events are allowed and the game is past turn 10.
        If Player(Current).NumPlanets > 0 AndAlso RandomEventShownThisTurn = False AndAlso RandomEventsAllowed AndAlso TurnNumber > 10 Then

            Dim Percent As Integer = 12
            ' Next(1, 101) returns 1 to 100, so comparing the roll with Percent gives a 12 percent
            ' chance.
            Dim MyRand As Integer = Random.Next(1, 101)

            ' At least five turns must separate events. With lastRandom 20, turn 25 qualifies (25
            ' − 20 = 5 > 4) but turn 24 does not.
            If TurnNumber - lastRandom > 4 Then
                If turnRandom = True AndAlso MyRand <= Percent Then
                    lastRandom = TurnNumber
                    RandomEventShownThisTurn = True
                    IntelType = "Random Event"
                    Invoke_Intel = "Intel"
                    ' This dialog is prepared only through IntelType and Invoke_Intel; no
                    ' Intel_Battle text is set for it.
                    fIntel.ShowDialog()
                End If
            End If

            ' Cleared whether or not the roll succeeded, so a failed roll is not retried until
            ' turnRandom is True again.
            turnRandom = False
        End If

        'check wormhole research availability and display message if true
        Dim Message As String
        ' The flag is set before the conditions are tested, so this check runs once per player
        ' even when the conditions fail. A player who meets them later is not re-tested here while
        ' the flag stays True.
        If Player(Current).WormholeAvailabilityMessageGiven = False Then
            Player(Current).WormholeAvailabilityMessageGiven = True
            ' All four must hold: the artifact, a counter of at least 3, and both listed
            ' researches. Only then does wormhole research become available.
            If Player(Current).HaveWormholeArtifact = True AndAlso Player(Current).WormholeAvailabilityCounter >= 3 AndAlso _
            Player(Current).ProbabilityResearched = True AndAlso Player(Current).LongBeamResearched = True Then
                Player(Current).WormholeResearchAvailable = True
                PlaySound(GetPath() & "\button3.wav")
                ' Next(1, 3) yields 1 or 2, so one of the two messages is always chosen.
                Select Case Random.Next(1, 3)
                    Case 1
                        Message = "Our scientists have determined that the alien artifact is an advanced propulsion system - research is required to adapt this device for our ships."
                    Case 2
                        Message = "Preliminary research shows the artifact creates a massive disturbance in space-time. With more research we can equip our ships with this device."
                End Select
                Invoke_Intel = "Intel"
                fIntel.Intel_Battle("Alien Artifact", Message)
                fIntel.ShowDialog()
            End If
        End If

        'if victory condition false check victory conditions
        If VictoryConditionsOn Then
            ' The check runs only until a victory is recorded, and the win routines set that flag.
            ' If the current player has just won, Winner equals Current and the loss branch below
            ' is skipped.
            If VictoryMessageGiven = False Then CheckVictoryConditions()
            ' Reached when Winner holds a value other than Current, including an alien race.
            ' LossMessageGiven and LoseFormLoaded keep the loss screen from opening twice.
            If VictoryMessageGiven AndAlso Winner <> Current Then
                If LossMessageGiven = False Then
                    LossMessageGiven = True
                    If LoseFormLoaded = False Then
                        Announce = "Loss"
                        ' Announce is set before fAnnounce is shown, and this form is hidden
                        ' rather than closed, the same pattern the win routines use.
                        fAnnounce.Show()
                        Me.Hide()
                        LoseFormLoaded = True
                    End If
                End If
            End If
        End If

        'write player's name & ready status to info window
        TextB1.ForeColor = Color.Yellow
        ' Writes the current player's name from strPlayers with a leading space and the suffix "'s
        ' turn".
        TextB1.Text = " " & strPlayers(Current) & "'s turn"

        'enables send msg button for hotseat play
        EnableSendMsgButton()

    End Sub

    ''' <summary>
    ''' Applies one turn of contamination losses to the troops on planet x. Planets with no troops,
    ''' or where a bio rocket arrives this turn, are skipped and have BioRocketETA reset to 0. After
    ''' that reset the planet is no longer spared on later turns. Otherwise it sets
    ''' ContaminationWarningGiven and removes troops by one of two rules depending on garrison size.
    ''' </summary>
    Public Sub BioDamage(ByVal x As Integer)

        ' Or evaluates both sides, and either condition alone leads to the reset and exit.
        If Planet(x).Troops = 0 Or Planet(x).BioRocketETA = TurnNumber Then
            Planet(x).BioRocketETA = 0
            Exit Sub
        End If

        'showing contamination warning message for this turn
        ContaminationWarningGiven = True

        'randomly remove troops
        Dim TroopsKilled As Integer
        Dim Random As Random = New Random()

        ' Garrisons of 1 or 2 lose exactly one troop. A count of 2 becomes 1 with a "1 troop dead"
        ' warning, and 1 becomes 0 with an "All troops dead" message.
        If Planet(x).Troops <= 2 Then
            Planet(x).Troops -= 1
            If Planet(x).Troops <= 0 Then
                PlaySound(GetPath() & "\Quiet.wav")
                Invoke_Intel = "Intel"
                fIntel.Intel_Battle(Planet(x).Name, "Contamination warning:  All troops dead.")
                PlaySound(GetPath() & "\button3.wav")
                fIntel.ShowDialog()
                ' Forces the stored count to exactly zero.
                Planet(x).Troops = 0
            Else
                If Planet(x).BioRocketETA = TurnNumber Then Exit Sub
                PlaySound(GetPath() & "\warning.wav")
                Invoke_Intel = "Intel"
                fIntel.Intel_Battle(Planet(x).Name, "Contamination warning:  1 troop dead.")
                PlaySound(GetPath() & "\button3.wav")
                fIntel.ShowDialog()
            End If
        ElseIf Planet(x).Troops > 2 Then
            ' Larger garrisons lose between 25 and 50 percent, because Next(25, 51) returns 25 to
            ' 50.
            Dim Percent As Integer = Random.Next(25, 51)
            TroopsKilled = Planet(x).Troops * Percent
            ' The / operator gives a Double, and CType rounds it to the nearest integer with
            ' halves to even. For example, 10 troops at 33 percent gives 330 / 100 = 3.3 → 3, and
            ' 7 troops at 50 percent gives 3.5 → 4.
            TroopsKilled = CType(TroopsKilled / 100, Integer)
            If TroopsKilled < 1 Then TroopsKilled = 1
            Planet(x).Troops -= TroopsKilled
            If Planet(x).Troops <= 0 Then
                Planet(x).Troops = 0
            End If

            Dim PluralMessage As String
            ' Singular wording is used only when exactly one troop died.
            If TroopsKilled = 1 Then PluralMessage = " troop dead" Else PluralMessage = " troops dead"

            ' The troops have already been removed at this point, so this exit only skips the
            ' warning sound and dialog.
            If Planet(x).BioRocketETA = TurnNumber Then Exit Sub
            PlaySound(GetPath() & "\warning.wav")
            Invoke_Intel = "Intel"
            fIntel.Intel_Battle(Planet(x).Name, "Contamination warning: " & TroopsKilled.ToString() & PluralMessage)
            PlaySound(GetPath() & "\button3.wav")
            fIntel.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' Tests the current player's win condition, chosen by VictoryType and its threshold
    ''' VictoryNumber, and calls a ShowWin routine when it is met. "None" and any unmatched type
    ''' string do nothing. VictoryMessageGiven then stays False, and Active_Battle calls this again
    ''' on its next run.
    ''' </summary>
    Public Sub CheckVictoryConditions()

        Select Case VictoryType
            Case "None"
                'shouldn't get here if implemented correctly
            Case "CaptureHomePlanet"
                ' Maps the current player's home planet to the rival home planet that must be
                ' captured. The pairs are symmetric: 0 with 49, 9 with 40, 11 with 48, and 18 with
                ' 32. A home planet outside these eight indices never produces a win here.
                Select Case Player(Current).HomePlanet
                    Case 0
                        ShowWinHP(49)
                    Case 9
                        ShowWinHP(40)
                    Case 11
                        ShowWinHP(48)
                    Case 18
                        ShowWinHP(32)
                    Case 32
                        ShowWinHP(18)
                    Case 40
                        ShowWinHP(9)
                    Case 48
                        ShowWinHP(11)
                    Case 49
                        ShowWinHP(0)
                End Select
            Case "NumPlanets"
                ' Uses the player's stored NumPlanets count instead of counting the planet array.
                If Player(Current).NumPlanets >= VictoryNumber Then
                    ShowWinElse()
                Else : 'check to see if any aliens own that number
                    ' Local Integers start at 0, so the four alien tallies are rebuilt from
                    ' scratch on every call.
                    Dim Alien4, Alien5, Alien6, Alien7 As Integer
                    Dim I As Integer
                    For I = 0 To 58
                        Select Case Planet(I).Owner
                            Case Klang
                                Alien4 += 1
                            Case Xen
                                Alien5 += 1
                            Case Hrspa
                                Alien6 += 1
                            Case Vletto
                                Alien7 += 1
                        End Select
                    Next I
                    ' Aliens are checked in a fixed order, so if two reach the target together the
                    ' one listed first wins. Exit Sub stops after the first win.
                    If Alien4 >= VictoryNumber Then ShowWinElse(Klang) : Exit Sub
                    If Alien5 >= VictoryNumber Then ShowWinElse(Xen) : Exit Sub
                    If Alien6 >= VictoryNumber Then ShowWinElse(Hrspa) : Exit Sub
                    If Alien7 >= VictoryNumber Then ShowWinElse(Vletto) : Exit Sub
                End If
            Case "NumResources"
                ' Compares the resources currently held by the player, not their production.
                If Player(Current).NumResources >= VictoryNumber Then ShowWinElse()
            Case "ResourceProduction"
                Dim R As Integer
                Dim I As Integer
                ' Sums the Resources value of each planet the current player owns. For example,
                ' planets yielding 5, 8 and 12 give R = 25, which wins when VictoryNumber is 25 or
                ' less.
                For I = 0 To 58
                    If Planet(I).Owner = Current Then
                        R += Planet(I).Resources
                    End If
                Next I
                If R >= VictoryNumber Then ShowWinElse()
        End Select

    End Sub

    ''' <summary>
    ''' Declares a win only if the current player owns the planet at Index; otherwise nothing
    ''' changes.
    ''' </summary>
    Public Sub ShowWinHP(ByVal Index As Integer)

        If Planet(Index).Owner = Current Then
            ShowWinElse()
        End If

    End Sub

    ''' <summary>
    ''' Records the current player as Winner and sets VictoryMessageGiven so Active_Battle stops
    ''' checking. It then shows fAnnounce and hides this form.
    ''' </summary>
    Public Sub ShowWinElse()

        Winner = Current
        VictoryMessageGiven = True
        Announce = "Win"
        fAnnounce.Show()
        Me.Hide()

    End Sub

    ''' <summary>
    ''' Overload for an alien race: Winner takes the alien's owner value and Announce is "WinAlien".
    ''' On the same Active_Battle pass, the loss branch then runs whenever that value is not
    ''' Current.
    ''' </summary>
    Public Sub ShowWinElse(ByVal Alien As Integer)

        Winner = Alien
        VictoryMessageGiven = True
        Announce = "WinAlien"
        fAnnounce.Show()
        Me.Hide()

    End Sub

    ''' <summary>
    ''' Rebuilds the warp-path display for the current player's two ships. It resets every label
    ''' string and detaches the Paint handler from the eight path boxes. If both ships are launched
    ''' at the same warp position, one box shows both ships, with ship 1 labels on the top row and
    ''' ship 2 labels on the bottom. Otherwise each launched ship is handled on its own. Positions 7
    ''' and 8 raise the disintegration warnings, and at position 8 each ship whose LostInSpace count
    ''' is zero goes through ReInitializeShip.
    ''' </summary>
    Public Sub RefreshWarpPath()

        'initiallize strings
        ship1Path = ""
        ' Empty strings leave nothing to draw until the sections below fill them in.
        ship2Path = ""
        pathShip1Worm = ""
        pathShip2Worm = ""
        pathShip1Sab = ""
        pathShip2Sab = ""
        pathShip1Worm1 = ""
        pathShip2Worm2 = ""
        pathShip1Sab1 = ""
        pathShip2Sab2 = ""

        'erase all warp paths
        Dim I As Integer
        ' Boxes 0 to 7 correspond to warp positions 1 to 8. Removing the handler and invalidating
        ' each box makes it repaint without labels.
        For I = 0 To 7
            PlayerPath = picPlayerPath(I)
            RemoveHandler PlayerPath.Paint, AddressOf PlayerPath_Paint
            PlayerPath.Invalidate()
        Next I

        'check if both ships are launched and at the same warp position
        Dim Ship1Pos As Integer = Ships(Player(Current).Ship1).WarpPosition
        Dim Ship2Pos As Integer = Ships(Player(Current).Ship2).WarpPosition
        Dim Message As String
        If Ships(Player(Current).Ship1).Launched AndAlso _
            Ships(Player(Current).Ship2).Launched AndAlso Ship1Pos = Ship2Pos Then
            ' Warp7WarningGiven and Warp8WarningGiven are shared by both ships and both branches,
            ' so each warning appears once while its flag stays True.
            If Ship1Pos = 7 AndAlso Warp7WarningGiven = False Then
                Message = "Your ships must land next turn. Be advised"
                Message &= " of the risk that no suitable planets will be"
                Message &= " in range before the warp path disintegrates."
                Warp7WarningGiven = True
                PlaySound(GetPath() & "\disintegrate.wav")
                MessageBox.Show(Message, "Warp Path Warning", _
                    MessageBoxButtons.OK, MessageBoxIcon.Warning, _
                    MessageBoxDefaultButton.Button1)
            End If

            If Ship1Pos = 8 AndAlso Warp8WarningGiven = False Then
                Warp8WarningGiven = True
                PlaySound(GetPath() & "\disintegrate.wav")
                ' Both counts are zeroed before LostInSpace, so a zero afterwards leads to that
                ' ship's "No planets within the range" message and reset.
                NumPlanets1 = 0
                NumPlanets2 = 0
                LostInSpace()
                If NumPlanets1 = 0 Then
                    PlaySound(GetPath() & "\warning.wav")
                    MessageBox.Show("No planets within the range. Ship-1 destroyed.", _
                        "Warp Path Disintegration")
                    ReInitializeShip(Player(Current).Ship1)
                End If
                If NumPlanets2 = 0 Then
                    PlaySound(GetPath() & "\disintegrate.wav")
                    MessageBox.Show("No planets within the range. Ship-2 destroyed.", _
                        "Warp Path Disintegration")
                    ReInitializeShip(Player(Current).Ship2)
                End If
                ' The "must land this turn" notice appears only when both ships still have a
                ' nonzero count.
                If NumPlanets1 > 0 AndAlso NumPlanets2 > 0 Then
                    PlaySound(GetPath() & "\disintegrate.wav")
                    MessageBox.Show("Your ships must land this turn.", _
                        "Warp Path Disintegrating!")
                End If

            End If

            'if at least one ship launched show warp path
            If Ships(Player(Current).Ship1).Launched Or _
                Ships(Player(Current).Ship2).Launched Then
                ' Positions 1 to 6 share one image, and 7 and 8 each have their own. The box index
                ' is the position minus one, so position 3 draws in box 2.
                Select Case Ship1Pos
                    Case 1 To 6
                        picPlayerPath(Ship1Pos - 1).Image = fBattle2.PictureBox12.Image
                    Case 7
                        picPlayerPath(Ship1Pos - 1).Image = fBattle2.PictureBox13.Image
                    Case 8
                        picPlayerPath(Ship1Pos - 1).Image = fBattle2.PictureBox14.Image
                End Select

                'set wormhole version strings & follow path
                If Ships(Player(Current).Ship1).Launched Then
                    If Ships(Player(Current).Ship1).HaveWormholeGenerator Then
                        ' "W" replaces the coordinate label when the ship carries a wormhole
                        ' generator.
                        pathShip1Worm = "W"
                        pathShip1WormX = 0
                        pathShip1WormY = 0
                    Else
                        pathShip1Worm = Ships(Player(Current).Ship1).Coordinate
                        pathShip1WormX = 0
                        pathShip1WormY = 0
                    End If

                    'set sabotage string & determine direction
                    If Ships(Player(Current).Ship1).Sabotage Then
                        pathShip1Sab = "S"
                        ' The label is right-aligned, and its offset from the right edge grows
                        ' with the digit count of CombatStrength: 7 for one digit, 9 for two, 11
                        ' for three or more. For example, strength 45 in a 60-pixel box starts at
                        ' X = 51. "S" uses the one-character offset.
                        pathShip1SabX = picPlayerPath(Ship1Pos - 1).Width - 7
                        pathShip1SabY = 0
                    Else
                        If Ships(Player(Current).Ship1).CombatStrength > 99 Then
                            pathShip1Sab = Ships(Player(Current).Ship1).CombatStrength
                            pathShip1SabX = picPlayerPath(Ship1Pos - 1).Width - 11
                            pathShip1SabY = 0
                        ElseIf Ships(Player(Current).Ship1).CombatStrength > 9 Then
                            pathShip1Sab = Ships(Player(Current).Ship1).CombatStrength
                            pathShip1SabX = picPlayerPath(Ship1Pos - 1).Width - 9
                            pathShip1SabY = 0
                        Else
                            pathShip1Sab = Ships(Player(Current).Ship1).CombatStrength
                            pathShip1SabX = picPlayerPath(Ship1Pos - 1).Width - 7
                            pathShip1SabY = 0
                        End If
                    End If

                    'paint warp path
                    ship1Path = "path" & (Ship1Pos - 1)
                    ' ship1Path names the box being drawn; position 3 gives "path2".
                    PlayerPath = picPlayerPath(Ship1Pos - 1)
                    AddHandler PlayerPath.Paint, AddressOf PlayerPath_Paint
                    ' The handler is attached and Invalidate is called after the strings and
                    ' coordinates above are set, so the queued repaint draws them.
                    PlayerPath.Invalidate()
                End If

                'set wormhole version strings
                If Ships(Player(Current).Ship2).Launched Then
                    If Ships(Player(Current).Ship2).HaveWormholeGenerator Then
                        pathShip2Worm = "W"
                        pathShip2WormX = 0
                        ' In this branch ship 2 shares ship 1's box, so its labels use Ship1Pos
                        ' and sit 14 pixels above the bottom edge.
                        pathShip2WormY = picPlayerPath(Ship1Pos - 1).Height - 14
                    Else
                        pathShip2Worm = Ships(Player(Current).Ship2).Coordinate
                        pathShip2WormX = 0
                        pathShip2WormY = picPlayerPath(Ship1Pos - 1).Height - 14
                    End If

                    'set sabotage string & determine direction
                    If Ships(Player(Current).Ship2).Sabotage Then
                        pathShip2Sab = "S"
                        pathShip2SabX = picPlayerPath(Ship1Pos - 1).Width - 7
                        pathShip2SabY = picPlayerPath(Ship1Pos - 1).Height - 14
                    Else
                        If Ships(Player(Current).Ship2).CombatStrength > 99 Then
                            pathShip2Sab = Ships(Player(Current).Ship2).CombatStrength
                            pathShip2SabX = picPlayerPath(Ship1Pos - 1).Width - 11
                            pathShip2SabY = picPlayerPath(Ship1Pos - 1).Height - 14
                        ElseIf Ships(Player(Current).Ship2).CombatStrength > 9 Then
                            pathShip2Sab = Ships(Player(Current).Ship2).CombatStrength
                            pathShip2SabX = picPlayerPath(Ship1Pos - 1).Width - 9
                            pathShip2SabY = picPlayerPath(Ship1Pos - 1).Height - 14
                        Else
                            pathShip2Sab = Ships(Player(Current).Ship2).CombatStrength
                            pathShip2SabX = picPlayerPath(Ship1Pos - 1).Width - 7
                            pathShip2SabY = picPlayerPath(Ship1Pos - 1).Height - 14
                        End If
                    End If

                    'paint warp path
                    ship2Path = "path" & (Ship1Pos - 1)
                    PlayerPath = picPlayerPath(Ship1Pos - 1)
                    AddHandler PlayerPath.Paint, AddressOf PlayerPath_Paint
                    PlayerPath.Invalidate()
                End If
            End If
        Else
            ' Walks every ship index from the player's Ship1 to Ship2 inclusive, and the Launched
            ' test picks the ones to show. Ship1Pos is reused here to hold ship I's own position.
            For I = Player(Current).Ship1 To Player(Current).Ship2
                If Ships(I).Launched = True Then
                    Ship1Pos = Ships(I).WarpPosition
                    ' Singular wording is used because this branch covers ships that do not share
                    ' a position.
                    If Ship1Pos = 7 AndAlso Warp7WarningGiven = False Then
                        Message = "Your ship must land next turn. Be advised"
                        Message &= " of the risk that no suitable planet will be"
                        Message &= " in range before the warp path disintegrates."
                        Warp7WarningGiven = True
                        PlaySound(GetPath() & "\disintegrate.wav")
                        MessageBox.Show(Message, "Warp Path Warning", _
                            MessageBoxButtons.OK, MessageBoxIcon.Warning, _
                            MessageBoxDefaultButton.Button1)
                    End If

                    If Ship1Pos = 8 AndAlso Warp8WarningGiven = False Then
                        Warp8WarningGiven = True
                        PlaySound(GetPath() & "\disintegrate.wav")
                        NumPlanets1 = 0
                        NumPlanets2 = 0
                        LostInSpace()
                        ' After LostInSpace both of the player's ships are tested and possibly
                        ' reset, not only ship I.
                        If NumPlanets1 = 0 Then
                            PlaySound(GetPath() & "\warning.wav")
                            MessageBox.Show("No planets within the range. Ship-1 destroyed.", _
                                "Warp Path Disintegration")
                            ReInitializeShip(Player(Current).Ship1)
                        End If
                        If NumPlanets2 = 0 Then
                            PlaySound(GetPath() & "\warning.wav")
                            MessageBox.Show("No planets within the range. Ship-2 destroyed.", _
                                "Warp Path Disintegration")
                            ReInitializeShip(Player(Current).Ship2)
                        End If
                        If NumPlanets1 > 0 AndAlso NumPlanets2 > 0 Then
                            PlaySound(GetPath() & "\warning.wav")
                            MessageBox.Show("Your ship must land this turn", _
                                "Warp Path Disintegrating!", MessageBoxButtons.OK, _
                                MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                        End If
                    End If

                    'if at least one ship launched show warp path
                    If Ships(I).Launched = True Then
                        Select Case Ship1Pos
                            Case 1 To 6
                                picPlayerPath(Ship1Pos - 1).Image = fBattle2.PictureBox12.Image
                            Case 7
                                picPlayerPath(Ship1Pos - 1).Image = fBattle2.PictureBox13.Image
                            Case 8
                                picPlayerPath(Ship1Pos - 1).Image = fBattle2.PictureBox14.Image
                        End Select

                        ' Even ship indices fill the first label set and odd ones the second.
                        ' Indices above 9 match neither and draw nothing.
                        If I = 0 Or I = 2 Or I = 4 Or I = 6 Or I = 8 Then
                            'player 1 shipnumber
                            pathShip1Num = Ships(I).ShipNumber + 1
                            pathShipNumX = picPlayerPath(Ship1Pos - 1).Width - 10
                            ' pathShipNumX/Y, pathShipWormX/Y and pathShipSabX/Y are shared by
                            ' both label sets. The last ship processed therefore sets the
                            ' positions both sets use.
                            pathShipNumY = 0
                            'wormhole
                            If Ships(I).HaveWormholeGenerator Then
                                pathShip1Worm1 = "W"
                                pathShipWormX = 0
                                pathShipWormY = picPlayerPath(Ship1Pos - 1).Height - 14
                            Else
                                pathShip1Worm1 = Ships(I).Coordinate
                                pathShipWormX = 0
                                pathShipWormY = picPlayerPath(Ship1Pos - 1).Height - 14
                            End If
                            'sabotage
                            If Ships(I).Sabotage Then
                                pathShip1Sab1 = "S"
                                pathShipSabX = picPlayerPath(Ship1Pos - 1).Width - 7
                                pathShipSabY = picPlayerPath(Ship1Pos - 1).Height - 14
                            Else
                                If Ships(I).CombatStrength > 99 Then
                                    pathShip1Sab1 = Ships(I).CombatStrength
                                    pathShipSabX = picPlayerPath(Ship1Pos - 1).Width - 11
                                    pathShipSabY = picPlayerPath(Ship1Pos - 1).Height - 14
                                ElseIf Ships(I).CombatStrength > 9 Then
                                    pathShip1Sab1 = Ships(I).CombatStrength
                                    pathShipSabX = picPlayerPath(Ship1Pos - 1).Width - 9
                                    pathShipSabY = picPlayerPath(Ship1Pos - 1).Height - 14
                                Else
                                    pathShip1Sab1 = Ships(I).CombatStrength
                                    pathShipSabX = picPlayerPath(Ship1Pos - 1).Width - 7
                                    pathShipSabY = picPlayerPath(Ship1Pos - 1).Height - 14
                                End If
                            End If

                            'paint warp path
                            ship1Path = "path" & (Ship1Pos - 1)
                            PlayerPath = picPlayerPath(Ship1Pos - 1)
                            AddHandler PlayerPath.Paint, AddressOf PlayerPath_Paint
                            PlayerPath.Invalidate()
                        ElseIf I = 1 Or I = 3 Or I = 5 Or I = 7 Or I = 9 Then
                            'player 2 shipnumber
                            pathShip2Num = Ships(I).ShipNumber + 1
                            pathShipNumX = picPlayerPath(Ship1Pos - 1).Width - 10
                            pathShipNumY = 0
                            'wormhole
                            If Ships(I).HaveWormholeGenerator Then
                                pathShip2Worm2 = "W"
                                pathShipWormX = 0
                                pathShipWormY = picPlayerPath(Ship1Pos - 1).Height - 14
                            Else
                                pathShip2Worm2 = Ships(I).Coordinate
                                pathShipWormX = 0
                                pathShipWormY = picPlayerPath(Ship1Pos - 1).Height - 14
                            End If
                            'sabotage
                            If Ships(I).Sabotage Then
                                pathShip2Sab2 = "S"
                                pathShipSabX = picPlayerPath(Ship1Pos - 1).Width - 7
                                pathShipSabY = picPlayerPath(Ship1Pos - 1).Height - 14
                            Else
                                If Ships(I).CombatStrength > 99 Then
                                    pathShip2Sab2 = Ships(I).CombatStrength
                                    pathShipSabX = picPlayerPath(Ship1Pos - 1).Width - 11
                                    pathShipSabY = picPlayerPath(Ship1Pos - 1).Height - 14
                                ElseIf Ships(I).CombatStrength > 9 Then
                                    pathShip2Sab2 = Ships(I).CombatStrength
                                    pathShipSabX = picPlayerPath(Ship1Pos - 1).Width - 9
                                    pathShipSabY = picPlayerPath(Ship1Pos - 1).Height - 14
                                Else
                                    pathShip2Sab2 = Ships(I).CombatStrength
                                    pathShipSabX = picPlayerPath(Ship1Pos - 1).Width - 7
                                    pathShipSabY = picPlayerPath(Ship1Pos - 1).Height - 14
                                End If
                            End If

                            'paint warp path
                            ship2Path = "path" & (Ship1Pos - 1)
                            PlayerPath = picPlayerPath(Ship1Pos - 1)
                            AddHandler PlayerPath.Paint, AddressOf PlayerPath_Paint
                            PlayerPath.Invalidate()
                        End If
                    End If
                End If
            Next I
        End If

        'enable launch button for a launched ship
        cmdLaunch1.Enabled = False
        cmdLaunch2.Enabled = False
        ' Both buttons were just disabled, and at most one is re-enabled here. Ship 1 takes
        ' priority, so cmdLaunch2 stays off whenever ship 1 is launched. Active_Battle re-enables
        ' both after calling this.
        If Ships(Player(Current).Ship1).Launched Then
            cmdLaunch1.Enabled = True
        ElseIf Ships(Player(Current).Ship2).Launched Then
            cmdLaunch2.Enabled = True
        End If

        'update highlight rectangles
        display_Rectangle()


    End Sub

End Class
