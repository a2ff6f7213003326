' Lets the current player pick a facility or unit purchase for the active planet, ends the turn,
' and moves the alien races. Each upgrade button checks the planet, the player's research and
' NumResources against a UnitCost, then opens the shared pCost panel with the scrollbar reset and
' its range set. Ending a turn lands pending ships, destroys ships sitting at warp position 8 once
' the player confirms, and advances launched ships. It then rotates PlayerArray to the next player
' below 4 and, when play returns to First_Player, runs each enabled alien race in a fixed order
' and advances TurnNumber. Afterwards it reapplies the red enemy borders and reloads the battle
' view.
Imports System.Math

Partial Public Class frmBattle1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Production has two tiers that share a cost of 15. A planet without ImprovedResources is
    ''' offered "Improved Resource Production". A planet that already has it is offered "AquaFarm",
    ''' unless Resources is above 9 or an AquaFarm exists. A contaminated or nuked planet gets
    ''' neither.
    ''' </summary>
    Private Sub pbFactoryUpgrade_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbFactoryUpgrade.Click
        ' Each upgrade handler calls this before any check, so it runs even when the purchase is
        ' then refused.
        UpgradeButtons_Click()
        If Planet(ActivePlanet).Contaminated Or Planet(ActivePlanet).NukedResources Then
            Call PlaySound(GetPath() & "\Quiet.wav")
            MessageBox.Show("planet must be detoxified and regenerated before resource production facilities can be built", "Can't Add Factory")
            Exit Sub
        End If
        If Planet(ActivePlanet).ImprovedResources Then
            If Planet(ActivePlanet).Resources > 9 Then
                PlaySound(GetPath() & "\Quiet.wav")
                MessageBox.Show("This planet has already maximized its production capacity", _
                                "Transaction Cancelled", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            ElseIf Planet(ActivePlanet).HaveAquaFarm Then
                MessageBox.Show("This planet has already maximized its production capacity", _
                                "Transaction Cancelled", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Else
                If Player(Current).AquaFarmResearched Then
                    ' UnitCost is set before the affordability test and is left set after the
                    ' handler returns, whether or not the panel opens.
                    UnitCost = 15
                    If Player(Current).NumResources < UnitCost Then
                        'INSUFFICIENT RESOURCES
                        PlaySound(GetPath() & "\Quiet.wav")
                        MessageBox.Show("Insufficient resources", _
                                        "Transaction Denied", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                        Exit Sub
                    End If
                    hsbCost.Enabled = True
                    hsbCost.Value = 0
                    labItem.Text = "AquaFarm"
                    lhsbValue.Text = hsbCost.Value
                    txtTotal.Text = hsbCost.Value
                    ' Single facilities use a fixed scrollbar maximum of 2, while troops and mechs
                    ' scale the maximum with the player's resources.
                    hsbCost.Maximum = 2
                    pCost.BringToFront()
                    pCost.Visible = True
                    pCost.Left = 10
                    pCost.Top = 10
                Else
                    PlaySound(GetPath() & "\Quiet.wav")
                    MessageBox.Show("You do not have this technology" & vbCr & Space(12) & "(AquaFarming)", _
                                    "Don't Have Aqua Tech", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                End If
            End If
        Else
            If Player(Current).ResourcesResearched Then
                UnitCost = 15
                If Player(Current).NumResources < UnitCost Then
                    'INSUFFICIENT RESOURCES
                    PlaySound(GetPath() & "\Quiet.wav")
                    MessageBox.Show("Insufficient resources", _
                                    "Transaction Denied", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                    Exit Sub
                End If
                hsbCost.Enabled = True
                hsbCost.Value = 0
                labItem.Text = "Improved Resource Production"
                lhsbValue.Text = hsbCost.Value
                txtTotal.Text = hsbCost.Value
                hsbCost.Maximum = 2
                pCost.BringToFront()
                pCost.Visible = True
                pCost.Left = 10
                pCost.Top = 10
            Else
                PlaySound(GetPath() & "\Quiet.wav")
                MessageBox.Show("You do not have this technology", _
                                "Access Denied", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Troops need no research and cost 1 each, so any player with at least 1 resource can open the
    ''' panel.
    ''' </summary>
    Private Sub pbTroopUpgrade_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbTroopUpgrade.Click
        UpgradeButtons_Click()
        UnitCost = 1
        If Player(Current).NumResources < UnitCost Then
            'INSUFFICIENT RESOURCES
            PlaySound(GetPath() & "\Quiet.wav")
            MessageBox.Show("Insufficient resources", _
                            "Transaction Denied", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        hsbCost.Enabled = True
        hsbCost.Value = 0
        labItem.Text = "Troops"
        lhsbValue.Text = hsbCost.Value
        txtTotal.Text = hsbCost.Value
        ' The range grows with what the player can afford. For example, 25 resources at a cost of
        ' 1 gives Floor(25) + 1 = 26.
        hsbCost.Maximum = Floor((Player(Current).NumResources) / UnitCost) + 1
        pCost.BringToFront()
        pCost.Visible = True
        pCost.Left = 10
        pCost.Top = 10
    End Sub

    Private Sub pbMechUpgrade_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbMechUpgrade.Click
        UpgradeButtons_Click()
        If Player(Current).MechResearched Then
            ' Mechs cost 4 each, so 25 resources gives Floor(6.25) + 1 = 7 as the scrollbar
            ' maximum.
            UnitCost = 4
            If Player(Current).NumResources < UnitCost Then
                'INSUFFICIENT RESOURCES
                PlaySound(GetPath() & "\Quiet.wav")
                MessageBox.Show("Insufficient resources", _
                                "Transaction Denied", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                Exit Sub
            End If
            hsbCost.Enabled = True
            hsbCost.Value = 0
            labItem.Text = "Assault Mechs"
            lhsbValue.Text = hsbCost.Value
            txtTotal.Text = hsbCost.Value
            hsbCost.Maximum = Floor((Player(Current).NumResources) / UnitCost) + 1
            pCost.BringToFront()
            pCost.Visible = True
            pCost.Left = 10
            pCost.Top = 10
        Else
            PlaySound(GetPath() & "\Quiet.wav")
            MessageBox.Show("You do not have this technology", _
                            "Access Denied", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
        End If
    End Sub

    Private Sub pbScannerUpgrade_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbScannerUpgrade.Click
        UpgradeButtons_Click()
        ' A planet can hold only one scanner, and the scanner costs 25.
        If Planet(ActivePlanet).HaveScanner Then
            'SCANNER ALREADY ON PLANET
            PlaySound(GetPath() & "\Quiet.wav")
            MessageBox.Show("This planet already has a scanner", _
            "Transaction Cancelled")
        Else
            If Player(Current).ScannerResearched Then
                UnitCost = 25
                If Player(Current).NumResources < UnitCost Then
                    'INSUFFICIENT RESOURCES
                    PlaySound(GetPath() & "\Quiet.wav")
                    MessageBox.Show("Insufficient resources", _
                                    "Transaction Denied", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                    Exit Sub
                End If
                hsbCost.Enabled = True
                hsbCost.Value = 0
                labItem.Text = "Scanner"
                lhsbValue.Text = hsbCost.Value
                txtTotal.Text = hsbCost.Value
                hsbCost.Maximum = 2
                pCost.BringToFront()
                pCost.Visible = True
                pCost.Left = 10
                pCost.Top = 10
            Else
                PlaySound(GetPath() & "\Quiet.wav")
                MessageBox.Show("You do not have this technology", _
                                "Access Denied", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            End If
        End If
    End Sub

    Private Sub pbJammerUpgrade_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbJammerUpgrade.Click
        UpgradeButtons_Click()
        ' A planet can hold only one jammer, and the jammer costs 15.
        If Planet(ActivePlanet).HaveJammer Then
            'JAMMER ALREADY ON PLANET
            PlaySound(GetPath() & "\Quiet.wav")
            MessageBox.Show("This planet already has a jamming device", _
                            "Transaction Cancelled")
        Else
            If Player(Current).JammerResearched Then
                UnitCost = 15
                If Player(Current).NumResources < UnitCost Then
                    'INSUFFICIENT RESOURCES
                    PlaySound(GetPath() & "\Quiet.wav")
                    MessageBox.Show("Insufficient resources", _
                                    "Transaction Denied", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                    Exit Sub
                End If
                hsbCost.Enabled = True
                hsbCost.Value = 0
                labItem.Text = "Scanner Jamming Device"
                lhsbValue.Text = hsbCost.Value
                txtTotal.Text = hsbCost.Value
                hsbCost.Maximum = 2
                pCost.BringToFront()
                pCost.Visible = True
                pCost.Left = 10
                pCost.Top = 10
            Else
                PlaySound(GetPath() & "\Quiet.wav")
                MessageBox.Show("You do not have this technology", _
                                "Access Denied", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The order of steps matters. Pending landings and the scanner are settled before the
    ''' confirmation box, so they take effect even if the player answers No. Only a Yes advances
    ''' ships and players and, on a new round, runs the aliens.
    ''' </summary>
    Private Sub cmdSaveTurn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSaveTurn.Click

        If ReadyToLand1 Then
            ' A ship flagged as ready to land is committed through the launch button's own handler
            ' before the turn can end.
            Call cmdLaunch1_Click()
        End If

        If ReadyToLand2 Then
            Call cmdLaunch2_Click()
        End If


        ' The scanner is switched off through its own click handler, so its drawing is undone
        ' before the flag is cleared.
        If ScannerOn Then
            pbScan_Click()
            ScannerOn = False
            pbScan.Enabled = False
        End If
        If MessageBox.Show("Shift to Next Player?", "Ending Turn", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
            Dim st As String
            ' A ship at warp position 8 is destroyed by ending the turn. Declining the second box
            ' leaves through Exit Sub, which also skips reselecting the home planet and the
            ' message check below.
            If Ships(Player(Current).Ship1).WarpPosition = 8 Or Ships(Player(Current).Ship2).WarpPosition = 8 Then
                Call PlaySound(GetPath() & "\disintegrate.wav")
                ' The wording is plural only when both ships are at position 8.
                If Ships(Player(Current).Ship1).WarpPosition = 8 AndAlso Ships(Player(Current).Ship2).WarpPosition = 8 Then
                    st = "ships. "
                Else
                    st = "ship. "
                End If
                If MessageBox.Show("Shifting to next player will destroy your " & st & _
               "Do you want to continue?", "Warp Path", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                    Call PlaySound(GetPath() & "\warning.wav")
                    If Ships(Player(Current).Ship1).WarpPosition = 8 AndAlso Ships(Player(Current).Ship2).WarpPosition = 8 Then
                        MessageBox.Show("Ships destroyed.", _
                        "Warp Path Disintegration")
                        ReInitializeShip(Player(Current).Ship1)
                        ReInitializeShip(Player(Current).Ship2)
                    ElseIf Ships(Player(Current).Ship1).WarpPosition = 8 Then
                        MessageBox.Show("Ship-1 destroyed.", _
                        "Warp Path Disintegration")
                        ReInitializeShip(Player(Current).Ship1)
                    ElseIf Ships(Player(Current).Ship2).WarpPosition = 8 Then
                        MessageBox.Show("Ship-2 destroyed.", _
                        "Warp Path Disintegration")
                        ReInitializeShip(Player(Current).Ship2)
                    End If
                    RefreshWarpPath()
                Else : Exit Sub
                End If
            End If
            ' Both warp warning flags are cleared so the next player gets their own warnings.
            Warp7WarningGiven = False
            Warp8WarningGiven = False
            Dim y As Integer
            ' The path strip is reset to its default state. Slot 0 and slots 6 and 7 get their
            ' default planet images only when empty, and slots 1 to 5 are always cleared.
            For y = 0 To 7
                Select Case y
                    Case 0
                        If picPlayerPath(y).Image Is Nothing Then
                            picPlayerPath(y).Image = picsPlanet(0).Image
                        End If
                    Case 1 To 5
                        picPlayerPath(y).Image = Nothing
                    Case 6
                        If picPlayerPath(y).Image Is Nothing Then
                            picPlayerPath(y).Image = picsPlanet(1).Image
                        End If
                    Case 7
                        If picPlayerPath(y).Image Is Nothing _
                            Then picPlayerPath(y).Image = picsPlanet(2).Image
                End Select
            Next y

            ' Detaching an overlay handler that is not attached does nothing, so all four are
            ' removed without checking. Each Invalidate makes PB1 repaint without that overlay.
            RemoveHandler PB1.Paint, AddressOf Me.DrawEllipse
            PB1.Invalidate()
            RemoveHandler PB1.Paint, AddressOf Me.PBScanDraw_Paint
            PB1.Invalidate()
            RemoveHandler PB1.Paint, AddressOf Me.PBPlanet_Paint
            PB1.Invalidate()
            RemoveHandler PB1.Paint, AddressOf Me.IonPlanet_Paint
            PB1.Invalidate()
            Dim i As Integer
            ' Every ship index from Ship1 through Ship2 is visited, and only launched ships move
            ' one step. A ship at 7 reaches 8 here and is caught by the destruction check when
            ' this player next ends a turn.
            For i = Player(Current).Ship1 To Player(Current).Ship2
                If Ships(i).Launched Then Ships(i).WarpPosition = Ships(i).WarpPosition + 1
            Next i
            If ScannerOn Then
                pbScan_Click()
                ScannerOn = False
                pbScan.Enabled = False
            End If
            Dim pl, j As Integer
            ' PlayerArray is rotated left by one until the front entry is below 4, so entries of 4
            ' or more are skipped. For example, {1,5,2,6,0} becomes {5,2,6,0,1}, which is skipped,
            ' then {2,6,0,1,5}, giving Current = 2. At least one entry must be below 4 or the loop
            ' never ends.
            Do
                pl = PlayerArray(0)
                PlayerArray(0) = PlayerArray(1)
                PlayerArray(1) = PlayerArray(2)
                PlayerArray(2) = PlayerArray(3)
                PlayerArray(3) = PlayerArray(4)
                PlayerArray(4) = pl
                Current = PlayerArray(0)
            Loop Until Current < 4
            PlayerName = strPlayers(Current)
            If PlayerName <> "None" Then
                ' The hand-over notice appears only when more than one player is counted and the
                ' seat is not named "None".
                If PlayerCtr > 1 Then
                    MessageBox.Show("You're about to view the turn of " & PlayerName, "New Turn")
                End If
            End If
            ' Reaching First_Player again marks the start of a new round. All 59 planets have
            ' AlienInvasion cleared, and each enabled race then runs its four steps in order,
            ' races going Klang, Xen, Hrspa, Vletto.
            If Current = First_Player Then
                RandomEventShownThisTurn = False
                turnRandom = True
                For j = 0 To 58
                    Planet(j).AlienInvasion = 0
                Next
                'CALCULATED MOVEMENT OF ALIENS
                TextB1.ForeColor = Color.Red
                cmdPlanetName_Click()
                ' Research stays disabled while the aliens move and is re-enabled once all races
                ' have finished.
                cmdResearch.Enabled = False
                If KlangOn Then
                    TextB1.Text = "Klangs are making their move"
                    MessageBox.Show("Klangs are making their move", "Klangs")
                    CheckAlienInvasions(Klang)
                    CheckForAliens(Klang)
                    UpdateAliens(Klang)
                    AlienExpansion(Klang)
                End If
                If XenOn Then
                    TextB1.Text = "Xens are making their move"
                    MessageBox.Show("Xens are making their move", "Xens")
                    CheckAlienInvasions(Xen)
                    CheckForAliens(Xen)
                    UpdateAliens(Xen)
                    AlienExpansion(Xen)
                End If
                If HrspaOn Then
                    TextB1.Text = "Hrspas are making their move"
                    MessageBox.Show("Hrspas are making their move", "Hrspas")
                    CheckAlienInvasions(Hrspa)
                    CheckForAliens(Hrspa)
                    UpdateAliens(Hrspa)
                    AlienExpansion(Hrspa)
                End If
                If VlettoOn Then
                    TextB1.Text = "Vlettos are making their move"
                    MessageBox.Show("Vlettos are making their move", "Vlettos")
                    CheckAlienInvasions(Vletto)
                    CheckForAliens(Vletto)
                    UpdateAliens(Vletto)
                    AlienExpansion(Vletto)
                End If
                cmdResearch.Enabled = True
                TextB1.ForeColor = Color.Yellow
                TextB1.Text = " " & strPlayers(Current) & "'s turn"
                TurnNumber = TurnNumber + 1

                ' After round 13 the end form takes over and this form is hidden. The hidden form
                ' then skips the home-planet reselect below.
                If TurnNumber > 13 Then
                    fEnd.Show()
                    Me.Hide()
                End If
            End If

            ' Others holds the four PlayerArray entries that follow the new current player.
            ' EnableSendMsgButton reads it.
            Others(0) = PlayerArray(1)
            Others(1) = PlayerArray(2)
            Others(2) = PlayerArray(3)
            Others(3) = PlayerArray(4)

            ' Red borders are first removed from all 59 planet boxes, so no border from the
            ' previous player's view survives.
            For i = 0 To 58
                enemyPlanet = picPlanet(i)
                RemoveHandler enemyPlanet.Paint, AddressOf Me.DrawEnemyCircles
                enemyPlanet.Invalidate()
            Next i

            For i = 0 To 58
                ' Only planets held by one of the four alien races get a border. Neutral planets
                ' and the current player's planets are excluded.
                If Planet(i).Owner <> Current And Planet(i).Owner <> Neutral _
                And (Planet(i).Owner = Vletto Or Planet(i).Owner = Hrspa _
                Or Planet(i).Owner = Xen Or Planet(i).Owner = Klang) Then
                    enemyPlanet = picPlanet(i)
                    AddHandler enemyPlanet.Paint, AddressOf Me.DrawEnemyCircles
                    enemyPlanet.Invalidate()
                End If
            Next i

            PlayerName = " "
            ' PlayerName is blanked before the battle view is reloaded and its rectangle redrawn.
            Call Load_Battle()
            Call display_Rectangle()
        End If

        ' Runs whether or not the turn was ended. Answering No still reselects the current
        ' player's home planet. When the turn setup has handed the screen to the loss or demo-end
        ' form, a lost home planet's "Not your planet" box would hold that form disabled.
        If Me.Visible Then picPlanet_Click(Player(Current).HomePlanet)

        ' When fMessage reports waiting messages for the new current player, it is shown in
        ' display mode and this form is hidden.
        If Not fMessage Is Nothing Then
            If fMessage.checkExits(Current) Then
                fMessage.displayPanel = "display"
                fMessage.Show()
                Me.Hide()
            End If
        End If

        EnableSendMsgButton()


    End Sub

    ''' <summary>
    ''' Enables cmdPlanetName when any entry in Others is below 4, which is how a player code is
    ''' recognised in the turn rotation.
    ''' </summary>
    Private Sub EnableSendMsgButton()
        ' If all players are dead then disable this button
        Dim Players As Boolean = False

        For i As Integer = 0 To 3
            If Others(i) < 4 Then
                Players = True
                Exit For
            End If
        Next
        cmdPlanetName.Enabled = Players

    End Sub

    ''' <summary>
    ''' The outline is drawn one pixel inside the width and height of whichever control the
    ''' enemyPlanet field holds at paint time, not the sender.
    ''' </summary>
    Public Sub DrawEnemyCircles(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        e.Graphics.DrawRectangle(Pens.Red, 0, 0, enemyPlanet.Width - 1, enemyPlanet.Height - 1)

    End Sub


    ''' <summary>
    ''' A single call lands on at most one planet. Planets are scanned in index order, and each
    ''' source needs more than 20 troops. Its neutral, visible neighbours within three indices,
    ''' clamped to 0..58, are tried in turn. The first random roll n that is at most r moves 5 to 9
    ''' troops there and returns.
    ''' </summary>
    Public Sub AlienExpansion(ByVal Alien As Integer)
        Dim i, j, k, m As Integer, n As Integer, p As Integer, r As Integer
        Dim AlienRandom As New Random
        For i = 0 To 58
            If Planet(i).Owner = Alien And Planet(i).Troops > 20 Then
                ' Random.Next excludes its upper bound, so the term is 2..TurnNumber. With
                ' TurnNumber 6, r is 12..16 at level 0, 7..11 at level 1 and 22..26 at level 2.
                ' Against rolls of 0..60, 0..100 and 0..30, level 2 lands most often and level 1
                ' least.
                Select Case AILevel
                    Case 0
                        r = 10 + (AlienRandom.Next(1, TurnNumber) + 1)
                    Case 1
                        r = 5 + (AlienRandom.Next(1, TurnNumber) + 1)
                    Case 2
                        r = 20 + (AlienRandom.Next(1, TurnNumber) + 1)
                End Select
                j = i - 3
                If j < 0 Then j = 0
                k = i + 3
                If k > 58 Then k = 58
                For m = j To k
                    If Planet(m).Owner = Neutral And picPlanet(m).Visible Then
                        Select Case AILevel
                            Case 0
                                n = AlienRandom.Next(0, 61)
                            Case 1
                                n = AlienRandom.Next(0, 101)
                            Case 2
                                n = AlienRandom.Next(0, 31)
                        End Select
                        If n <= r Then
                            'landing successful
                            p = AlienRandom.Next(5, 10)
                            Planet(m).Owner = Alien
                            Planet(m).Troops = p
                            Planet(i).Troops = Planet(i).Troops - p
                            TextB1.Text = " " & Aliens(Alien - 4) & "s landed on " & Planet(m).Name
                            Exit Sub
                        End If
                    End If
                Next m
            End If
        Next i
    End Sub

    Public Sub UpdateAliens(ByVal Alien As Integer)
        Dim i As Integer, Rando As New Random
        For i = 0 To 58
            If Planet(i).Owner = Alien Then
                ' Growth per planet is 1 plus a roll below CInt(TurnNumber / 4), and CInt rounds
                ' halves to even. At turn 6 that is CInt(1.5) = 2, so growth is 1 or 2. At turns
                ' below 2 the bound is 0, Next returns 0, and growth is exactly 1.
                Planet(i).Troops = Planet(i).Troops + Rando.Next(0, CInt(TurnNumber / 4)) + 1
                ' The cap is 15 troops per resource point, with 10 used when Resources is zero or
                ' negative.
                Dim n As Integer = Planet(i).Resources * 15
                If n <= 0 Then n = 10
                If Planet(i).Troops > n Then
                    ' Over the cap, troops are reset to within -5..+4 of it. For example,
                    ' Resources 2 gives a cap of 30, and 33 troops become 25..34. The result can
                    ' stay slightly above the cap, and the next line clamps a negative result to
                    ' zero.
                    Planet(i).Troops = n + Rando.Next(0, 10) - 5
                End If
                If Planet(i).Troops < 0 Then Planet(i).Troops = 0
                ' After turn 15, assault troops are rerolled by troop band: 1..8 above 50, 1..5
                ' above 30 and 1..3 above 20. Planets with 20 or fewer troops keep their previous
                ' value.
                If TurnNumber > 15 Then
                    If Planet(i).Troops > 50 Then
                        Planet(i).AssaultTroops = Rando.Next(1, 9)
                    ElseIf Planet(i).Troops > 30 Then
                        Planet(i).AssaultTroops = Rando.Next(1, 6)
                    ElseIf Planet(i).Troops > 20 Then
                        Planet(i).AssaultTroops = Rando.Next(1, 4)
                    End If
                End If
                ' Missiles, improved resources and shields switch on after turns 10, 20 and 30
                ' respectively, and none of them is switched back off.
                If TurnNumber > 10 Then
                    Planet(i).HaveMissiles = True
                End If
                If TurnNumber > 20 Then
                    Planet(i).ImprovedResources = True
                End If
                If TurnNumber > 30 Then
                    Planet(i).HaveShields = True
                End If
                ' Combat strength is recomputed after all changes to the planet, so it reflects
                ' the new troops and equipment.
                SetCombatStrength(i)
            End If
        Next i
    End Sub

End Class
