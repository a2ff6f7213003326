' Handles the battle form's launch panel: clicks toggle a landing-range display for ship 2, a
' scanner, bio rocket targeting and ion beam targeting, and also drive the purchase slider, the
' sound switch and the hand-off to the fBattle2 launch form. Each toggle flips a shared mode flag
' (ReadyToLand2, ScannerOn, BioRocketOn, BeamOn), then attaches or detaches a Paint handler on PB1
' and calls Invalidate so the map redraws. Range tests compare the pixel distance between two
' controls' centers, multiplied by 15, with a radius in game units. The results are stored as
' per-planet flags in the Planet array. The targeting modes also write matching planet indices
' into the shared EllipseCount array.
Partial Public Class frmBattle1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "
#End Region

    ' Scan

    ' Bio Zone

    ' Ion Beam Zone

    Private Sub cmdLaunch2_Click()

        Dim planetdistance As Integer
        Dim x1 As Integer, x2 As Integer
        Dim Y1 As Integer, y2 As Integer
        Dim EllipseNum As Integer
        Dim radiusmin As Integer, radiusmax As Integer
        Dim Launchx1 As Integer, Launchy1 As Integer
        Dim i As Integer

        ' EllipseCount is shared with the bio rocket and ion beam modes, and each mode refills it
        ' from index 0; Clear zeroes entries 0 through 57 even when the guard below exits.
        System.Array.Clear(EllipseCount, 0, 58)

        ' Landing range is not shown while a bio rocket or ion beam target is being picked, since
        ' those modes also use EllipseCount and PB1's painting.
        If BeamOn Or BioRocketOn Then
            Exit Sub
        End If

        ' On and off alternate on each click, so every AddHandler of DrawEllipse is matched by
        ' exactly one RemoveHandler on the next click.
        If ReadyToLand2 Then
            ReadyToLand2 = False
        ElseIf Not ReadyToLand2 Then
            ReadyToLand2 = True
        End If

        If ReadyToLand2 Then
            cmdLaunch1.Enabled = False
            pbShip1.Enabled = False
            pbShip2.Enabled = False
            AddHandler PB1.Paint, AddressOf DrawEllipse
        ElseIf Not ReadyToLand2 Then
            ' cmdLaunch1 comes back only when ship 1 is already launched, so it stays off for a
            ' ship that is still on a planet.
            If Ships(Player(Current).Ship1).Launched = True Then
                cmdLaunch1.Enabled = True
            End If
            pbShip1.Enabled = True
            pbShip2.Enabled = True
            RemoveHandler PB1.Paint, AddressOf DrawEllipse
        End If

        ' The range search below runs on both the on and the off click, so InRange is rebuilt
        ' either way.
        activeship = Player(Current).Ship2

        For i = 0 To 58
            Planet(i).InRange = False
        Next i

        ' Band in game units; the Wormhole Generator takes precedence over everything else.
        ' Example with WarpPosition 2: no upgrade gives 400 to 700, UltraWarp gives 400 to 1050,
        ' and Probability research gives 0 to 1100 because radiusmin is reset to 0 only after
        ' radiusmax was taken from it.
        If Ships(Player(Current).Ship2).HaveWormholeGenerator Then
            radiusmin = 0
            radiusmax = 10000 'No range restrictions for Wormhole Generator
        ElseIf Player(Current).ProbabilityResearched Then
            radiusmin = Ships(Player(Current).Ship2).WarpPosition * 200
            radiusmax = radiusmin + 700
            radiusmin = 0
        ElseIf Ships(Player(Current).Ship2).HaveUltraWarp Then
            radiusmin = Ships(Player(Current).Ship2).WarpPosition * 200
            radiusmax = radiusmin + 650
        Else
            radiusmin = Ships(Player(Current).Ship2).WarpPosition * 200
            radiusmax = radiusmin + 300
        End If

        Launchx1 = Ships(Player(Current).Ship2).CenterX
        Launchy1 = Ships(Player(Current).Ship2).CenterY

        EllipseNum = 0
        For i = 0 To 58
            ' Width / 2 is a Double converted to Integer with banker's rounding, while the
            ' vertical half is rounded up by Ceiling.
            x2 = picPlanet(i).Left + picPlanet(i).Width / 2
            y2 = picPlanet(i).Top + Math.Ceiling(picPlanet(i).Height / 2)
            x1 = Math.Abs(Launchx1 - x2)
            Y1 = Math.Abs(Launchy1 - y2)

            ' Pixel distance is rounded up, then scaled by 15; offsets of 3 and 4 pixels give 5,
            ' so 75 game units.
            planetdistance = Math.Ceiling(Math.Sqrt((x1 ^ 2) + (Y1 ^ 2))) * 15

            If planetdistance >= radiusmin Then
                If planetdistance <= radiusmax Then
                    ' A hidden planet is never flagged, even inside the band.
                    If picPlanet(i).Visible = True Then
                        Planet(i).InRange = True
                        EllipseColor = Color.White
                        ' Matching indices are stored in ascending planet order, with EllipseNum
                        ' counting them.
                        EllipseCount(EllipseNum) = i
                        EllipseNum = EllipseNum + 1
                    End If
                End If
            End If
        Next i

        ' Forces PB1 to repaint, so DrawEllipse runs when it is attached.
        PB1.Invalidate()

    End Sub

    ''' <summary>
    ''' Price is Quantity times UnitCost, for example 4 at 30 gives 120; UnitCost is a shared field
    ''' that the bio rocket methods also set to 30.
    ''' </summary>
    Private Sub hsbCost_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles hsbCost.ValueChanged
        lhsbValue.Text = hsbCost.Value
        Quantity = hsbCost.Value
        PurchasePrice = Quantity * UnitCost
        txtTotal.Text = PurchasePrice
    End Sub

    ''' <summary>
    ''' The two picture boxes act as one switch: clicking the visible one flips Sound and swaps
    ''' which box is shown.
    ''' </summary>
    Private Sub pbSoundOn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbSoundOn.Click
        Sound = False
        pbSoundOff.Visible = True
        pbSoundOn.Visible = False
    End Sub

    Private Sub pbSoundOff_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbSoundOff.Click
        Sound = True
        pbSoundOn.Visible = True
        pbSoundOff.Visible = False
    End Sub

    ''' <summary>
    ''' Launch is refused while bio rocket or beam mode is on; the other checks run in order: a
    ''' planet that has just landed, then no ship left to send.
    ''' </summary>
    Private Sub pbLaunch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbLaunch.Click
        If BioRocketOn Then
            Exit Sub
        ElseIf BeamOn Then
            Exit Sub
        Else
            PlaySound(GetPath() & "\button4.wav")
            If Planet(CInt(ActivePlanet)).JustLanded Then
                PlaySound(GetPath() & "\Quiet.wav")
                MessageBox.Show("Constructing Launch Facilities:" & ControlChars.CrLf & "Ship cannot launch this turn", "Launch Aborted", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                Exit Sub
            End If

            ' Launched = True marks a ship already in flight, so with both ships out there is
            ' nothing to launch.
            If Ships(Player(Current).Ship1).Launched AndAlso Ships(Player(Current).Ship2).Launched Then
                PlaySound(GetPath() & "\Quiet.wav")
                MessageBox.Show("No ships available for launch", "Launch Cancelled", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                Exit Sub
            End If

            ' pane records the open panel before fBattle2 is set up and shown.
            pane = "pLaunch"
            frmLaunch_Load()
        End If
    End Sub

    ''' <summary>
    ''' Every control on fBattle2 is reset before Show, so the form appears ready for a fresh launch
    ''' while this form hides.
    ''' </summary>
    Private Sub frmLaunch_Load()

        If Ships(Player(Current).Ship1).Launched = True Then
            fBattle2.cmdShips1.Enabled = False
        End If
        If Ships(Player(Current).Ship2).Launched = True Then
            fBattle2.cmdShips2.Enabled = False
        End If
        ' While ship 1 is not launched, cmdShips2 is disabled whatever ship 2's state is, so ship
        ' 2 can only be chosen after ship 1.
        If Ships(Player(Current).Ship1).Launched = False Then
            fBattle2.cmdShips2.Enabled = False
        End If
        ' Troop and mech sliders start disabled with counts of 0, and all option boxes start
        ' unchecked.
        fBattle2.hsbTroops.Enabled = False
        fBattle2.hsbMechs.Enabled = False
        fBattle2.lTroopsNum.Text = CStr(0)
        fBattle2.lMechsNum.Text = CStr(0)
        fBattle2.cbSabotage.Checked = False
        fBattle2.cbUltraWarp.Checked = False
        fBattle2.cbCloak.Checked = False
        fBattle2.cbWormHole.Checked = False

        ' The wormhole option and its label appear only for a player who has researched it.
        If Player(Current).WormholeResearched = True Then
            fBattle2.cbWormHole.Visible = True
            fBattle2.lWormHole.Visible = True
        Else
            fBattle2.cbWormHole.Visible = False
            fBattle2.lWormHole.Visible = False
        End If

        fBattle2.Show()
        Me.Hide()

    End Sub

    ''' <summary>
    ''' PBScanDraw is pointed at PB1 before the handler calls, so AddHandler and RemoveHandler act
    ''' on the same control.
    ''' </summary>
    Private Sub pbScan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbScan.Click

        Dim x1 As Integer, x2 As Integer
        Dim Y1 As Integer, y2 As Integer
        Dim radiustemp As Integer, Scanradius As Integer
        Dim i As Integer

        If ScannerOn Then
            ScannerOn = False
        ElseIf Not ScannerOn Then
            ScannerOn = True
        End If

        PBScanDraw = PB1

        If ScannerOn Then
            PlaySound(GetPath() & "\probe.wav")
            pbShip1.Enabled = False
            pbShip2.Enabled = False
            AddHandler PBScanDraw.Paint, AddressOf PBScanDraw_Paint
        ElseIf Not ScannerOn Then
            ' Turning the scanner off re-enables each launch button only for a ship that is
            ' already launched.
            pbShip1.Enabled = True
            pbShip2.Enabled = True
            If Ships(Player(Current).Ship1).Launched = True Then
                cmdLaunch1.Enabled = True
            End If
            If Ships(Player(Current).Ship2).Launched = True Then
                cmdLaunch2.Enabled = True
            End If
            RemoveHandler PBScanDraw.Paint, AddressOf PBScanDraw_Paint
        End If

        ' Scan flags are cleared and recomputed on both the on and the off click.
        For i = 0 To 58
            Planet(i).InScannerRange = False
        Next i

        If Player(Current).DeepScannerResearched Then
            Scanradius = 1800
        Else : Scanradius = 1200
        End If

        ' The scan center, the active planet's middle, is kept in the shared PBScanx1 and PBScany1
        ' fields.
        PBScanx1 = CInt(picPlanet(CInt(ActivePlanet)).Left + picPlanet(CInt(ActivePlanet)).Width / 2)
        PBScany1 = CInt(picPlanet(CInt(ActivePlanet)).Top + picPlanet(CInt(ActivePlanet)).Height / 2)

        For i = 0 To 58
            x2 = CInt(picPlanet(i).Left + picPlanet(i).Width / 2)
            y2 = CInt(picPlanet(i).Top + picPlanet(i).Height / 2)
            x1 = Math.Abs(PBScanx1 - x2)
            Y1 = Math.Abs(PBScany1 - y2)

            ' Here CInt rounds to the nearest pixel instead of up; offsets of 3 and 4 still give
            ' 75.
            radiustemp = CInt(Math.Sqrt((x1 ^ 2) + (Y1 ^ 2))) * 15

            ' Visibility is not checked; a planet with a jammer is never flagged, and the active
            ' planet at distance 0 is always inside the radius unless it has one.
            If radiustemp <= Scanradius Then
                If Planet(i).HaveJammer Then
                    Planet(i).InScannerRange = False
                ElseIf Not Planet(i).HaveJammer Then
                    Planet(i).InScannerRange = True
                End If
            End If
        Next i

        ' Radius back in pixels: 1200 gives 80, 1800 gives 120.
        PBScanRadius = CInt(Scanradius / 15)

        PBScanDraw.Invalidate()

    End Sub

    Private Sub pbBioRocket_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbBioRocket.Click

        Dim bioCost As Integer = 30
        Dim x1 As Integer, x2 As Integer
        Dim Y1 As Integer, y2 As Integer
        Dim planetdistance As Integer
        Dim bioRadius As Integer
        Dim i As Integer
        Dim EllipseNum As Integer = 0

        System.Array.Clear(EllipseCount, 0, 58)

        ' Bio rocket and ion beam modes exclude each other: each click handler exits while the
        ' other mode is on.
        If BeamOn Then
            Exit Sub
        End If

        PlaySound(GetPath() & "\button4.wav")

        ' PBPlanet must refer to PB1 before the handler is attached or detached below.
        PBPlanet = PB1

        ' The mode is toggled before the research and resource check. The Else branch below
        ' therefore has to undo the flags, the disabled launch button and the paint handler.
        If BioRocketOn = True Then
            BioRocketOn = False
            Planet(CInt(ActivePlanet)).LaunchSite = False
            pbLaunch.Enabled = True
            RemoveHandler PBPlanet.Paint, AddressOf PBPlanet_Paint
        ElseIf BioRocketOn = False Then
            BioRocketOn = True
            Planet(CInt(ActivePlanet)).LaunchSite = True
            pbLaunch.Enabled = False
            AddHandler PBPlanet.Paint, AddressOf PBPlanet_Paint
        End If

        ' NumResources is only compared with bioCost here; this method does not subtract it.
        If Player(Current).BioRocketResearched = True AndAlso Player(Current).NumResources >= bioCost Then

            ' 750 and 1200 game units are 50 and 80 pixels at the factor of 15.
            If Player(Current).LongBioResearched Then
                bioRadius = 1200
            Else : bioRadius = 750
            End If

            For i = 0 To 58
                Planet(i).InBioRange = False
            Next i

            picPlanetx1 = CInt(picPlanet(CInt(ActivePlanet)).Left + picPlanet(CInt(ActivePlanet)).Width / 2)
            picPlanety1 = CInt(picPlanet(CInt(ActivePlanet)).Top + picPlanet(CInt(ActivePlanet)).Height / 2)

            For i = 0 To 58
                picPlanetx2 = CInt(picPlanet(i).Left + picPlanet(i).Width / 2)
                picPlanety2 = CInt(picPlanet(i).Top + picPlanet(i).Height / 2)

                x1 = Math.Abs(picPlanetx1 - picPlanetx2)
                Y1 = Math.Abs(picPlanety1 - picPlanety2)

                ' Rounded distance in game units, kept in BioDistance for every visible planet
                ' within range.
                planetdistance = CInt(Math.Sqrt((x1 ^ 2) + (Y1 ^ 2))) * 15

                If planetdistance <= bioRadius Then
                    If picPlanet(i).Visible Then
                        Planet(i).InBioRange = True
                        Planet(i).BioDistance = planetdistance
                    End If
                End If
            Next i

            ' The current player's own planets, including the launch planet if owned, are dropped
            ' after the distance pass, so their BioDistance may still hold a value.
            For i = 0 To 58
                If Planet(i).Owner = Current Then
                    Planet(i).InBioRange = False
                End If
            Next i

            ' Only flagged, visible planets go into EllipseCount, in ascending index order.
            For i = 0 To 58
                If Planet(i).InBioRange Then
                    If picPlanet(i).Visible Then
                        picPlanetx2 = CInt(picPlanet(i).Left + picPlanet(i).Width / 2)
                        picPlanety2 = CInt(picPlanet(i).Top + picPlanet(i).Height / 2)
                        EllipseCount(EllipseNum) = i
                        EllipseNum = EllipseNum + 1
                    End If
                End If
            Next i

            PBPlanet.Invalidate()
        Else
            PlaySound(GetPath() & "\Quiet.wav")
            ' UnitCost stays 30 after the message, so later hsbCost changes price at 30 per unit.
            UnitCost = 30
            MessageBox.Show("Insufficient Resources" & ControlChars.Cr & "     (Required:" & CStr(UnitCost) & ")", "Procedure Aborted", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            BioRocketOn = False
            Planet(CInt(ActivePlanet)).LaunchSite = False
            pbLaunch.Enabled = True
            RemoveHandler PBPlanet.Paint, AddressOf PBPlanet_Paint
        End If

    End Sub

    ''' <summary>
    ''' Has the same steps as the Click handler but is not bound by Handles; the owner filter runs
    ''' twice, and the second pass changes nothing.
    ''' </summary>
    Private Sub pbBioRocket_Click()

        Dim bioCost As Integer = 30
        Dim x1 As Integer, x2 As Integer
        Dim Y1 As Integer, y2 As Integer
        Dim radius As Integer
        Dim bioRadius As Integer
        Dim i As Integer
        Dim EllipseNum As Integer = 0

        System.Array.Clear(EllipseCount, 0, 58)

        If BeamOn Then
            Exit Sub
        End If

        PBPlanet = PB1

        PlaySound(GetPath() & "\button4.wav")

        ' Toggled before the resource check, as in the handler version; the Else branch undoes it.
        If BioRocketOn = True Then
            BioRocketOn = False
            Planet(CInt(ActivePlanet)).LaunchSite = False
            pbLaunch.Enabled = True
            RemoveHandler PBPlanet.Paint, AddressOf PBPlanet_Paint
        ElseIf BioRocketOn = False Then
            BioRocketOn = True
            Planet(CInt(ActivePlanet)).LaunchSite = True
            pbLaunch.Enabled = False
            AddHandler PBPlanet.Paint, AddressOf PBPlanet_Paint
        End If

        If Player(Current).BioRocketResearched = True AndAlso Player(Current).NumResources >= bioCost Then

            If Player(Current).LongBioResearched Then
                bioRadius = 1200
            Else : bioRadius = 750
            End If

            For i = 0 To 58
                Planet(i).InBioRange = False
            Next i

            picPlanetx1 = CInt(picPlanet(CInt(ActivePlanet)).Left + picPlanet(CInt(ActivePlanet)).Width / 2)
            picPlanety1 = CInt(picPlanet(CInt(ActivePlanet)).Top + picPlanet(CInt(ActivePlanet)).Height / 2)

            For i = 0 To 58
                picPlanetx2 = CInt(picPlanet(i).Left + picPlanet(i).Width / 2)
                picPlanety2 = CInt(picPlanet(i).Top + picPlanet(i).Height / 2)

                x1 = Math.Abs(picPlanetx1 - picPlanetx2)
                Y1 = Math.Abs(picPlanety1 - picPlanety2)

                radius = CInt(Math.Sqrt((x1 ^ 2) + (Y1 ^ 2))) * 15

                If radius <= bioRadius Then
                    If picPlanet(i).Visible Then
                        Planet(i).InBioRange = True
                        Planet(i).BioDistance = radius
                    End If
                End If
            Next i

            For i = 0 To 58
                If Planet(i).Owner = Current Then
                    Planet(i).InBioRange = False
                End If
            Next i

            For i = 0 To 58
                If Planet(i).Owner = Current Then
                    Planet(i).InBioRange = False
                End If
            Next i

            For i = 0 To 58
                If Planet(i).InBioRange Then
                    If picPlanet(i).Visible Then
                        picPlanetx2 = CInt(picPlanet(i).Left + picPlanet(i).Width / 2)
                        picPlanety2 = CInt(picPlanet(i).Top + picPlanet(i).Height / 2)
                        EllipseCount(EllipseNum) = i
                        EllipseNum = EllipseNum + 1
                    End If
                End If
            Next i

            PBPlanet.Invalidate()
        Else
            PlaySound(GetPath() & "\Quiet.wav")
            UnitCost = 30
            MessageBox.Show("Insufficient Resources" & ControlChars.Cr & "     (Required:" & CStr(UnitCost) & ")", "Procedure Aborted", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            BioRocketOn = False
            Planet(CInt(ActivePlanet)).LaunchSite = False
            pbLaunch.Enabled = True
            RemoveHandler PBPlanet.Paint, AddressOf PBPlanet_Paint
        End If
    End Sub

    ''' <summary>
    ''' Ion beam targeting uses the same scheme as the bio rocket mode but with its own flags:
    ''' BeamOn, BeamLaunchSite, InBeamRange and BeamDistance, and the IonPlanet_Paint handler.
    ''' </summary>
    Private Sub pbLaunchIon_Click()

        Dim x1 As Integer, x2 As Integer
        Dim y1 As Integer, y2 As Integer
        Dim Radius As Integer
        Dim i As Integer
        Dim IonNum As Integer = 0
        Dim IonCost As Integer

        System.Array.Clear(EllipseCount, 0, 58)

        ' Blocked while bio rocket mode is on; EllipseCount has already been cleared at this
        ' point.
        If BioRocketOn Then Exit Sub

        ' IonPlanet must refer to PB1 before AddHandler or RemoveHandler run.
        IonPlanet = PB1

        PlaySound(GetPath() & "\button4.wav")

        IonCost = 30

        ' The mode is toggled before the research and resource check. The Else branch resets
        ' BeamOn, the launch site flag, the launch button and the paint handler.
        If BeamOn Then
            BeamOn = False
            Planet(CInt(ActivePlanet)).BeamLaunchSite = False
            pbLaunch.Enabled = True
            RemoveHandler IonPlanet.Paint, AddressOf IonPlanet_Paint
        ElseIf Not BeamOn Then
            BeamOn = True
            Planet(CInt(ActivePlanet)).BeamLaunchSite = True
            pbLaunch.Enabled = False
            AddHandler IonPlanet.Paint, AddressOf IonPlanet_Paint
        End If

        ' IonCost is compared with NumResources but not deducted in this method.
        If Player(Current).BeamResearched AndAlso Player(Current).NumResources >= IonCost Then

            Dim IonRadius As Integer

            ' Long beam research raises reach from 750 to 1200 game units, which is 50 to 80
            ' pixels.
            If Player(Current).LongBeamResearched Then
                IonRadius = 1200
            Else : IonRadius = 750
            End If

            For i = 0 To 58
                Planet(i).InBeamRange = False
            Next i

            ' The beam origin is the active planet's center, kept in the shared Ionx1 and Iony1
            ' fields.
            Ionx1 = CInt(picPlanet(CInt(ActivePlanet)).Left + picPlanet(CInt(ActivePlanet)).Width / 2)
            Iony1 = CInt(picPlanet(CInt(ActivePlanet)).Top + picPlanet(CInt(ActivePlanet)).Height / 2)

            For i = 0 To 58
                Ionx2 = CInt(picPlanet(i).Left + picPlanet(i).Width / 2)
                Iony2 = CInt(picPlanet(i).Top + picPlanet(i).Height / 2)

                x1 = Math.Abs(Ionx1 - Ionx2)
                y1 = Math.Abs(Iony1 - Iony2)

                ' Example: a target 40 pixels away gives 600, inside even the short 750 range.
                Radius = CInt(Math.Sqrt((x1 ^ 2) + (y1 ^ 2))) * 15

                If Radius <= IonRadius Then
                    If picPlanet(i).Visible Then
                        Planet(i).InBeamRange = True
                        Planet(i).BeamDistance = Radius
                    End If
                End If
            Next i

            ' Planets owned by the current player cannot be beam targets, whatever their distance.
            For i = 0 To 58
                If Planet(i).Owner = Current Then
                    Planet(i).InBeamRange = False
                End If
            Next i

            ' IonNum counts targets as EllipseCount is filled from index 0.
            For i = 0 To 58
                If Planet(i).InBeamRange Then
                    If picPlanet(i).Visible Then
                        Ionx2 = CInt(picPlanet(i).Left + picPlanet(i).Width / 2)
                        Iony2 = CInt(picPlanet(i).Top + picPlanet(i).Height / 2)
                        EllipseCount(IonNum) = i
                        IonNum = IonNum + 1
                    End If
                End If
            Next i

            IonPlanet.Invalidate()
        Else
            PlaySound(GetPath() & "\Quiet.wav")
            ' Resets the beam state so a failed click leaves the mode off and the launch button
            ' enabled.
            MessageBox.Show("Insufficient funds - Ion Beams" & ControlChars.CrLf & "cost 30 resource units each", "Firing Cancelled", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            BeamOn = False
            Planet(CInt(ActivePlanet)).BeamLaunchSite = False
            pbLaunch.Enabled = True
            RemoveHandler IonPlanet.Paint, AddressOf IonPlanet_Paint
        End If
    End Sub

End Class
