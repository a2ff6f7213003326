' Runs the battle form's planet-upgrade buttons: ion-beam aiming, industry repair, detoxification,
' regeneration, and the missile and shield purchases. The beam and scanner handlers toggle a mode
' flag, attach or detach a Paint handler on PB1, and mark planets within range by measuring pixel
' distance between picture-box centres and scaling it by 15. Repair, detoxify and regenerate check
' research and funds, take the cost from Player(Current) at once, and then adjust
' Planet(ActivePlanet). The missile and shield buttons charge nothing themselves; they set
' UnitCost and open the pCost slider panel. UpgradeButtons_Click must run first, because it resets
' that panel and turns off a running scanner.
Option Strict Off
Option Explicit On
Partial Public Class frmBattle1
	Inherits System.Windows.Forms.Form
	
	'===============================================================================================
	'Scanner variables
	'===============================================================================================
	'===============================================================================================
	
	
	'Rocket variables

    Private Sub pbLaunchIon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles pbLaunchIon.Click
        Dim beamy1, beamx1 As Integer
        Dim g As Integer
        Dim max As Integer
        Dim number, count As Integer

        count = 0
        ' Empties the previous beam target list before it is rebuilt; count restarts at zero
        ' alongside it.
        Array.Clear(EllipseCount, 0, 58)
        ' While a bio rocket is being aimed, the click is ignored completely: no sound, no toggle
        ' and no range pass.
        If BioRocketOn = True Then
            Exit Sub
        Else
            IonPlanet = PB1
            'Unit cost of Ionbeam is 30
            PlaySound(GetPath & "\button4.wav")
            ' The 30-unit cost is only checked against the player's resources here; nothing in
            ' this method subtracts it.
            g = 30
            ' A second click switches beam mode off again. The range pass below still runs after
            ' that, but with the paint handler detached the repaint shows no beam targets.
            If BeamOn = True Then
                BeamOn = False
                Planet(ActivePlanet).BeamLaunchSite = False
                pbLaunch.Enabled = True
                RemoveHandler IonPlanet.Paint, AddressOf IonPlanet_Paint
            ElseIf BeamOn = False Then
                BeamOn = True
                Planet(ActivePlanet).BeamLaunchSite = True
                pbLaunch.Enabled = False
                AddHandler IonPlanet.Paint, AddressOf IonPlanet_Paint
            End If
            ' This test fails both for a player without the research and for one short of funds,
            ' so both cases get the funds message below.
            If Player(Current).BeamResearched = True And Player(Current).NumResources >= g Then
                Dim i As Integer
                '================================================================================================
                '===============================================================================================
                'Distance equation between two points - d^2 = (x2-x1)^2 + (y2 -y1)^2
                'Condensed from Microsoft technical site "Defining a line with Two Points"
                '===============================================================================================
                Dim t As Integer

                ' Ranges are in light years, the same unit as number below.
                If Player(Current).LongBeamResearched = True Then
                    max = 1200 'Long Beam Ranged
                Else
                    max = 750 'Beam Range
                End If

                'for each selected planet
                For i = 0 To 58
                    ' Clears the marks from any earlier aim so that only this pass's results
                    ' remain.
                    Planet(i).InBeamRange = False
                Next i
                'Get the middle of the selected planet
                Ionx1 = picPlanet(ActivePlanet).Left + picPlanet(ActivePlanet).Width / 2
                Iony1 = picPlanet(ActivePlanet).Top + picPlanet(ActivePlanet).Height / 2
                ' Checks every planet, including the launch site itself, which lies at distance 0
                ' and is only dropped later if the current player owns it.
                For t = 0 To 58
                    'find teh center of other planet
                    Ionx2 = picPlanet(t).Left + picPlanet(t).Width / 2
                    Iony2 = picPlanet(t).Top + picPlanet(t).Height / 2
                    'find the distance between the two points (the change in x and y)
                    beamx1 = Math.Abs(Ionx1 - Ionx2)
                    ' The distance is rounded to whole pixels before the multiply by 15, so values
                    ' move in steps of 15. For example, centres 30 px apart in x and 40 in y give
                    ' sqrt(2500) = 50, and 50 * 15 = 750. That is exactly the basic range, and it
                    ' still counts because the test is <=.
                    beamy1 = Math.Abs(Iony1 - Iony2)
                    'Multiply the distance of each pixel by 15 to get the amount of light years 
                    'between two planets.
                    number = CInt(Math.Sqrt((beamx1 ^ 2) + (beamy1 ^ 2))) * 15
                    'If the total distance is within range, then the nearby planet's InBeamRange becomes true
                    If number <= max Then
                        ' Hidden planets never become targets, even when close enough.
                        If picPlanet(t).Visible = True Then
                            Planet(t).InBeamRange = True
                            Planet(t).BeamDistance = number
                        End If
                    End If
                Next
                'for each target planet
                For t = 0 To 58
                    ' Planets owned by the firing player are never targets, so the launch site
                    ' drops out here as well.
                    If Planet(t).Owner = Current Then
                        Planet(t).InBeamRange = False
                    End If
                Next t
                'Once the InBeamRange ends up being true, it will be redrawn
                For t = 0 To 58
                    If Planet(t).InBeamRange = True Then
                        If picPlanet(t).Visible Then
                            Ionx2 = picPlanet(t).Left + picPlanet(t).Width / 2
                            Iony2 = picPlanet(t).Top + picPlanet(t).Height / 2
                            ' EllipseCount receives target indices in ascending planet order, and
                            ' count ends as the number of entries filled.
                            EllipseCount(count) = t
                            count = count + 1
                        End If
                    End If
                Next t
                ' Forces PB1 to repaint so that the attached handler can draw the targets just
                ' collected.
                IonPlanet.Invalidate()
            Else
                PlaySound(GetPath() & "\Quiet.wav")
                MessageBox.Show("Insufficient funds - Ion Beams" & vbCrLf & _
                    "cost 30 resource units each", "Firing Cancelled", MessageBoxButtons.OK, _
                    MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                ' If the beam cannot be afforded, beam mode and the launch-site flag are switched
                ' off again, its drawing is detached, and Launch, which the aiming disabled, works
                ' again.
                BeamOn = False
                Planet(ActivePlanet).BeamLaunchSite = False
                pbLaunch.Enabled = True
                RemoveHandler IonPlanet.Paint, AddressOf IonPlanet_Paint
            End If
        End If
    End Sub

    Private Sub pbRepair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles pbRepair.Click
        Dim msg As String
        Dim tmp As Integer

        ' Nothing happens unless the planet is marked damaged.
        If Planet(ActivePlanet).Damaged Then
            UnitCost = 10
            If Player(Current).NumResources >= UnitCost Then
                ' The charge is taken before the outcome is known, so a repair that leaves the
                ' planet still damaged is paid for anyway.
                Player(Current).NumResources = Player(Current).NumResources - UnitCost
                UpdatePlayerStats()
                Dim RanNum As Random = New Random
                ' Only planets producing 3 or fewer units gain anything; Next(2, 4) yields 2 or 3.
                ' For example, 1 + 2 = 3 stays damaged, while 2 + 3 = 5 completes the repair.
                If Planet(ActivePlanet).Resources <= 3 Then
                    tmp = RanNum.Next(2, 4)
                    Planet(ActivePlanet).Resources = Planet(ActivePlanet).Resources + tmp
                    If Planet(ActivePlanet).Resources > 10 Then
                        Planet(ActivePlanet).Resources = 10
                    End If
                End If
                ' Production above 3 counts as repaired. If it was already above 3 on entry, tmp
                ' is still 0, so the message reports an increase of 0 while the damage clears.
                If Planet(ActivePlanet).Resources > 3 Then
                    msg = "Resource Production on " & Planet(ActivePlanet).Name & " increased by" & tmp & " to" & Planet(ActivePlanet).Resources & " units" & Chr(13)
                    msg = msg & "Further improvements can be made with Advanced Resource Production and AquaFarm Facilities"
                    PlaySound(GetPath() & "\Quiet.wav")
                    MessageBox.Show(msg, "Industry Repair Results", MessageBoxButtons.OK, _
                        MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                    Planet(ActivePlanet).Damaged = False
                    pbRepair.Enabled = False
                Else
                    ' Damaged stays True in this branch, so the Repair button remains usable for
                    ' another paid attempt.
                    msg = "Resource Production on " & Planet(ActivePlanet).Name & " increased by" & tmp & " to" & Planet(ActivePlanet).Resources & " units" & Chr(13)
                    msg = msg & "Further repairs are possible."
                    PlaySound(GetPath() & "\Quiet.wav")
                    MessageBox.Show(msg, "Industry Repair Results", MessageBoxButtons.OK, _
                         MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                End If
            Else
                PlaySound(GetPath() & "\Quiet.wav")
                MessageBox.Show("Repairs cost 10 resource units", "Insufficient Resources", MessageBoxButtons.OK, _
                   MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            End If
        End If
    End Sub

    Private Sub pbDetoxify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles pbDetoxify.Click
        Dim tmp As Integer
        Dim RanNum As Random = New Random
        Dim Settled As Boolean
        Dim msg As String
        ' Nothing happens, and no message is shown, unless the planet is contaminated and the
        ' player has researched bio cleanup.
        If Planet(ActivePlanet).Contaminated = True Then
            If Player(Current).BioCleanupResearched = True Then
                UnitCost = 10
                If Player(Current).NumResources >= UnitCost Then
                    PlaySound(GetPath() & "\button1.wav")
                    ' Answering No leaves resources and contamination untouched.
                    If MessageBox.Show("Detoxify this planet?", "", MessageBoxButtons.YesNo, _
                    MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                        Player(Current).NumResources = Player(Current).NumResources - UnitCost
                        UpdatePlayerStats()
                        Planet(ActivePlanet).Contaminated = False
                        'New Feature - minimum resources for detoxification
                        If Planet(ActivePlanet).Resources < 2 Then
                            ' Next(1, 3) adds 1 or 2, so a planet at 0 ends at 1 or 2, and one at
                            ' 1 ends at 2 or 3.
                            tmp = RanNum.Next(1, 3)
                            Planet(ActivePlanet).Resources = Planet(ActivePlanet).Resources + tmp
                            Settled = True
                        End If
                        'End New Feature - minimum resources for detoxification
                        msg = "Detoxification complete: planetary environment now suitable for Troops"
                        ' Settled is set only when the minimum-resource bonus applied, so the
                        ' production line appears only in that case.
                        If Settled Then
                            msg = msg & Chr(13) + Chr(10) & "Resource Production increased to " & Planet(ActivePlanet).Resources
                            Settled = False
                        End If
                        PlaySound(GetPath() & "\Quiet.wav")
                        MessageBox.Show(msg, "Detoxification complete", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                        ' BackGround values 1 to 5 map to the images P0 to P4; any other value
                        ' leaves the picture unchanged.
                        Select Case Planet(ActivePlanet).BackGround
                            Case 1
                                picPlanet(ActivePlanet).Image = P0.Image
                            Case 2
                                picPlanet(ActivePlanet).Image = P1.Image
                            Case 3
                                picPlanet(ActivePlanet).Image = P2.Image
                            Case 4
                                picPlanet(ActivePlanet).Image = P3.Image
                            Case 5
                                picPlanet(ActivePlanet).Image = P4.Image
                        End Select
                        ' Regeneration is offered after detoxifying only with the research;
                        ' pbRegenerate_Click still separately requires the planet to be nuked.
                        If Player(Current).RegenerationResearched = True Then
                            pbRegenerate.Enabled = True
                        End If
                        pbDetoxify.Enabled = False

                    End If
                Else
                    PlaySound(GetPath() & "\Quiet.wav")
                    MessageBox.Show("Detoxification costs 10 resource units", "Insufficient Resources", MessageBoxButtons.OK, _
                         MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                    ' UnitCost is set back to the detox price after a refused purchase, just as it
                    ' was before the check.
                    UnitCost = 10
                End If
            End If
        End If

    End Sub

    Private Sub pbRegenerate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles pbRegenerate.Click
        Dim RanNum As Random = New Random
        Dim tmp As Integer

        'Regeneration resarch needed to regenerate planet


        'Make sure planet has been nuked

        If Planet(ActivePlanet).NukedResources = True Then
            ' Without the research the click does nothing and shows no message.
            If Player(Current).RegenerationResearched = True Then
                UnitCost = 15

                'make sure player has enough money
                If Player(Current).NumResources >= UnitCost Then
                    ' Answering No in the dialog that follows leaves resources and the nuked
                    ' status as they were.
                    PlaySound(GetPath() & "\button2.wav")
                    'Ask player if they want to regenerate nuked planet
                    If MessageBox.Show("Regenerate this planet?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, _
                        MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                        'subtract cost from player's resources
                        Player(Current).NumResources = Player(Current).NumResources - UnitCost
                        UpdatePlayerStats()
                        'Give planet random resources ranging from 2-5
                        tmp = RanNum.Next(2, 6)
                        'Add resources to nuked planet
                        Planet(ActivePlanet).Resources = Planet(ActivePlanet).Resources + tmp
                        ' Production is capped at 8 after the gain; for example, 6 + 4 = 10 is cut
                        ' back to 8.
                        If Planet(ActivePlanet).Resources > 8 Then
                            Planet(ActivePlanet).Resources = 8
                        End If
                        PlaySound(GetPath() & "\Quiet.wav")
                        PlaySound(GetPath() & "\button3.wav")
                        MessageBox.Show("Resource regeneration successful." & Chr(13) & _
                            "Production Capacity Now" & Planet(ActivePlanet).Resources & " Resources/Turn", "Regeneration Complete", _
                            MessageBoxButtons.OK, MessageBoxIcon.None, MessageBoxDefaultButton.Button1)
                        'reset planet's nuked status
                        Planet(ActivePlanet).NukedResources = False
                        ' With NukedResources cleared, a further click would do nothing even if
                        ' the button were re-enabled.
                        pbRegenerate.Enabled = False
                        'regeneration over
                    End If
                Else
                    'player needs to purchase money
                    PlaySound(GetPath() & "\Quiet.wav")
                    MessageBox.Show("Regeneration costs 15 resource units", "Insufficient Resources", MessageBoxButtons.OK, _
                         MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                    UnitCost = 15
                End If
            End If
        End If

    End Sub

    Private Sub pbMissileUpgrade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles pbMissileUpgrade.Click

        ' Runs before any check so that even a cancelled purchase resets the cost panel and stops
        ' the scanner.
        UpgradeButtons_Click()

        If Planet(ActivePlanet).HaveMissiles Then
            PlaySound(GetPath() & "\Quiet.wav")
            MessageBox.Show("This planet is already" & vbCrLf & "equipped with missiles", _
                "Transaction Cancelled", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        ' UnitCost records the price for the cost panel; this check only requires that one unit is
        ' affordable.
        If Player(Current).Missile1Researched Then
            UnitCost = 10
            If Player(Current).NumResources >= UnitCost Then
                ' Opens the quantity slider at 0 with a maximum of 2. Value is set before Maximum,
                ' so the 0 is always accepted.
                hsbCost.Enabled = True
                hsbCost.Value = 0
                labItem.Text = "Missile Defenses"
                ' Assigning the integer Value to Text relies on the implicit conversion allowed by
                ' Option Strict Off.
                lhsbValue.Text = hsbCost.Value
                txtTotal.Text = hsbCost.Value
                hsbCost.Maximum = 2
                pCost.BringToFront()
                pCost.Visible = True
                pCost.Left = 10
                pCost.Top = 10
            Else
                PlaySound(GetPath() & "\Quiet.wav")
                MessageBox.Show("Insufficient resources", "Transaction Denied", MessageBoxButtons.OK, _
                MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            End If
        Else
            PlaySound(GetPath() & "\Quiet.wav")
            MessageBox.Show("You do not have this technology", "Access Denied", MessageBoxButtons.OK, _
            MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        End If


    End Sub

    ''' <summary>
    ''' Shared reset for every upgrade button; it plays the beep, clears the cost panel fields and
    ''' PurchasePrice, and shuts the scanner off.
    ''' </summary>
    Private Sub UpgradeButtons_Click()
        'If user presses any button in upgrade
        'screen, this stops the scanner if scanner
        'is running, disables hsbCost and resets 'values


        PlaySound(GetPath() & "\beep.wav")
        hsbCost.Enabled = False
        labItem.Text = ""
        lhsbValue.Text = ""
        txtTotal.Text = ""
        PurchasePrice = 0

        ' pbScan_Click toggles the flag, so calling it while the scanner is on turns it off,
        ' re-enables the ship buttons and detaches the ring drawing; the next line sets the flag
        ' False again.
        If ScannerOn = True Then
            pbScan_Click()
            ScannerOn = False
        End If
    End Sub

    ''' <summary>
    ''' Toggles scanner mode, then marks which planets the active planet can see and stores the
    ''' centre and radius used to draw its range ring.
    ''' </summary>
    Private Sub pbScan_Click()

        Dim x1, y1 As Integer
        Dim h, k As Integer
        Dim x2, y2 As Integer
        Dim max As Integer
        Dim number As Integer


        ' Each call flips the mode, so calls alternate between on and off.
        If ScannerOn = True Then
            ScannerOn = False
        ElseIf ScannerOn = False Then
            ScannerOn = True
        End If

        PBScanDraw = PB1
        'only invokes when scanner button is pushed
        If ScannerOn = True Then
            PlaySound(GetPath() & "\probe.wav")
            ' Ship selection is locked while the scanner is on and unlocked when it is switched
            ' off.
            pbShip1.Enabled = False
            pbShip2.Enabled = False
            AddHandler PBScanDraw.Paint, AddressOf PBScanDraw_Paint
        ElseIf ScannerOn = False Then
            pbShip1.Enabled = True
            pbShip2.Enabled = True
            ' When the scanner is switched off, only the launch buttons of ships whose Launched
            ' flag is set are re-enabled.
            If Ships(Player(Current).Ship1).Launched = True Then
                cmdLaunch1.Enabled = True
            End If
            If Ships(Player(Current).Ship2).Launched = True Then
                cmdLaunch2.Enabled = True
            End If
            RemoveHandler PBScanDraw.Paint, AddressOf PBScanDraw_Paint
        End If

        ' Clears marks from the previous scan, including on the call that turns the scanner off.
        For k = 0 To 58
            Planet(k).InScannerRange = False
        Next k


        ' Scanner ranges are in light years, like the beam ranges above.
        If Player(Current).DeepScannerResearched Then
            max = 1800
        Else
            max = 1200
        End If

        'center of selected planet
        PBScanx1 = CInt(picPlanet(ActivePlanet).Left + picPlanet(ActivePlanet).Width / 2)
        PBScany1 = CInt(picPlanet(ActivePlanet).Top + picPlanet(ActivePlanet).Height / 2)
        For h = 0 To 58
            x2 = CInt(picPlanet(h).Left + picPlanet(h).Width / 2)
            y2 = CInt(picPlanet(h).Top + picPlanet(h).Height / 2)
            x1 = Math.Abs(PBScanx1 - x2)
            y1 = Math.Abs(PBScany1 - y2)
            ' Uses the same rounding and 15-to-1 scale as the beam. The active planet sits at
            ' distance 0 and is marked too, unless it has a jammer.
            number = CInt(Math.Sqrt((x1 ^ 2) + (y1 ^ 2))) * 15
            If (number <= max) Then
                ' A jammer hides a planet regardless of its distance.
                If Planet(h).HaveJammer Then
                    Planet(h).InScannerRange = False
                ElseIf Not Planet(h).HaveJammer Then
                    Planet(h).InScannerRange = True

                End If
            End If
        Next
        ' Turns the range back into pixels for the ring: 1200 / 15 = 80 px, and 1800 / 15 = 120
        ' px.
        PBScanRadius = CInt(max / 15) 'convert to pixels
        ' When the scanner has just been switched off, the handler is already detached, so this
        ' repaint removes the ring.
        PBScanDraw.Invalidate() 'draws red circle
    End Sub

    ''' <summary>
    ''' Reads the centre and radius stored by the latest pbScan_Click, so it draws correctly only
    ''' after that method has set them.
    ''' </summary>
    Private Sub PBScanDraw_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        ' PBScanRadius is the range in pixels, so the bounding box reaches that far on each side of
        ' the active planet.
        e.Graphics.DrawEllipse(New Pen(Color.Red), PBScanx1 - PBScanRadius, PBScany1 - PBScanRadius, 2 * PBScanRadius, 2 * PBScanRadius)
    End Sub

    Private Sub pbShieldUpgrade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles pbShieldUpgrade.Click
        ' Same reset as the missile button; it runs before the existing-shield check.
        UpgradeButtons_Click()

        If Planet(ActivePlanet).HaveShields Then
            'planetary shields override pshields,
            '!nuArmor and !nuCapture if active
            PlaySound(GetPath() & "\Quiet.wav")
            MessageBox.Show("This planet is already protected by a planetary shield", _
                "Transaction Cancelled", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        ' Plasma research is tested first, so a player with both technologies is always offered
        ' the Plasma Shield. Both options cost 15 and open the same panel; only the label differs.
        If Player(Current).PlasmaShieldResearched Then
            UnitCost = 15
            If Player(Current).NumResources >= UnitCost Then
                hsbCost.Enabled = True
                hsbCost.Value = 0
                labItem.Text = "Plasma Shield"
                lhsbValue.Text = hsbCost.Value
                txtTotal.Text = hsbCost.Value
                hsbCost.Maximum = 2
                pCost.BringToFront()
                pCost.Visible = True
                pCost.Left = 10
                pCost.Top = 10
            Else
                PlaySound(GetPath() & "\Quiet.wav")
                MessageBox.Show("Insufficient resources", "Transaction Denied", MessageBoxButtons.OK, _
            MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            End If
        ElseIf Player(Current).ShieldResearched Then
            ' Reached only when plasma shields are not researched; the setup matches the plasma
            ' branch apart from the item label.
            UnitCost = 15
            If Player(Current).NumResources >= UnitCost Then
                hsbCost.Enabled = True
                hsbCost.Value = 0
                labItem.Text = "Planetary Shield"
                lhsbValue.Text = hsbCost.Value
                txtTotal.Text = hsbCost.Value
                hsbCost.Maximum = 2
                pCost.BringToFront()
                pCost.Visible = True
                pCost.Left = 10
                pCost.Top = 10
            Else
                PlaySound(GetPath() & "\Quiet.wav")
                MessageBox.Show("Insufficient resources", "Transaction Denied", MessageBoxButtons.OK, _
         MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            End If
        Else
            ' Reached when neither shield technology is researched.
            PlaySound(GetPath() & "\Quiet.wav")
            MessageBox.Show("You do not have this technology", "Access Denied", MessageBoxButtons.OK, _
        MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        End If

    End Sub

End Class
