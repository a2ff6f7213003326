' Handles the research-allocation step of the research form for the current player. Each
' technology radio button hands Research_Options a display name, that technology's researched flag
' and due-turn field, and a cost figure. The scroll bar then turns a team count into a total in
' txtTotal using UnitCost. The Research button reads that total and the name in lName back, sets
' the matching due turn and deducts the cost from Player(Current).NumResources. Other handlers
' switch between the overlapping panels, toggle sound and paint the tab control background.
Partial Public Class frmResearch
    Inherits System.Windows.Forms.Form

    Private Sub rbLongIonResearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbLongIonResearch.Click
        ' Every handler passes the current player's flag and due-turn field for one technology.
        ' The name string must match a Case label in cmdResearch_Click character for character,
        ' because that method picks the technology by comparing lName.Text against these same
        ' strings; an unmatched name charges nothing.
        Call Research_Options("Long-Range Ion Beam", Player(Current).LongBeamResearched, Player(Current).LongBeamResearchDone, 25)
    End Sub

    Private Sub rbShields1Research_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbShields1Research.Click
        Call Research_Options("Shields - Level I", Player(Current).ShipShield1Researched, Player(Current).ShipShield1ResearchDone, 10)
    End Sub

    Private Sub rbShields2Research_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbShields2Research.Click
        Call Research_Options("Shields - Level II", Player(Current).ShipShield2Researched, Player(Current).ShipShield2ResearchDone, 15)
    End Sub

    Private Sub rbShipCapacityResearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbShipCapacityResearch.Click
        Call Research_Options("Expand Ship Capacity", Player(Current).BigShipResearched, Player(Current).BigShipResearchDone, 15)
    End Sub

    Private Sub rbUltraWarpResearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbUltraWarpResearch.Click
        Call Research_Options("UltraWarp Ship Engines", Player(Current).UltraWarpResearched, Player(Current).UltraWarpResearchDone, 20)
    End Sub

    Private Sub rbCloakResearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbCloakResearch.Click
        Call Research_Options("Cloaking Device", Player(Current).CloakingResearched, Player(Current).CloakingResearchDone, 20)
    End Sub

    Private Sub rbShieldsResearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbShieldsResearch.Click
        Call Research_Options("Shields - Plasma", Player(Current).PlasmaShipShieldResearched, Player(Current).PlasmaShipShieldResearchDone, 20)
    End Sub

    Private Sub rbProbDriveResearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbProbDriveResearch.Click
        Call Research_Options("Probability Drive", Player(Current).ProbabilityResearched, Player(Current).ProbabilityResearchDone, 20)
    End Sub

    Private Sub rbWormHoleResearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbWormHoleResearch.Click
        ' The Wormhole Generator case in cmdResearch_Click tests PurchasePrice against 35 and 70,
        ' which are one and two times the 35 passed here. If this figure changes, those Case
        ' values no longer line up.
        Call Research_Options("Wormhole Generator", Player(Current).WormholeResearched, Player(Current).WormholeResearchDone, 35)
    End Sub

    Private Sub rbImpResProdResearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbImpResProdResearch.Click
        Call Research_Options("Improved Resource Production", Player(Current).ResourcesResearched, Player(Current).ResourceResearchDone, 20)
    End Sub

    Private Sub rbBioHazardResearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbBioHazardResearch.Click
        Call Research_Options("BioHazard Detoxification", Player(Current).BioCleanupResearched, Player(Current).BioCleanupResearchDone, 15)
    End Sub

    Private Sub rbAquaResearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbAquaResearch.Click
        Call Research_Options("AquaFarming", Player(Current).AquaFarmResearched, Player(Current).AquaFarmResearchDone, 15)
    End Sub

    Private Sub rbBarrenResearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbBarrenResearch.Click
        Call Research_Options("Regenerate Barren Environments", Player(Current).RegenerationResearched, Player(Current).RegenerationResearchDone, 15)
    End Sub

    Private Sub rbSRScannerReasearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbSRScannerReasearch.Click
        Call Research_Options("Short-Range Scanner", Player(Current).ScannerResearched, Player(Current).ScannerResearchDone, 10)
    End Sub

    Private Sub rbLRScannerResearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbLRScannerResearch.Click
        Call Research_Options("Long-Range Scanner", Player(Current).DeepScannerResearched, Player(Current).DeepScannerResearchDone, 15)
    End Sub

    Private Sub rbSJDeviceResearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbSJDeviceResearch.Click
        Call Research_Options("Scanner Jamming Device", Player(Current).JammerResearched, Player(Current).JammerResearchDone, 15)
    End Sub

    Private Sub rbWarpScannerResearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbWarpScannerResearch.Click
        Call Research_Options("Warp Scanner", Player(Current).WarpScannerResearched, Player(Current).WarpScannerResearchDone, 15)
    End Sub

    ''' <summary>
    ''' Turns the allocation shown in txtTotal into a due turn for the technology named in
    ''' lName.Text and charges that amount to the current player.
    ''' </summary>
    Private Sub cmdResearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResearch.Click

        ' PlaySound also checks Sound, so on this path its Quiet.wav branch is never reached.
        If Sound = True Then
            PlaySound(GetPath() & "\button4.wav")
        End If
        ' A new Random is created on each click and seeded from the system clock, so consecutive
        ' purchases do not share a sequence.
        Dim rndX As Random = New Random
        Dim tString As String

        ' txtTotal is filled by hsbAmount_ValueChanged. The button is enabled only while the
        ' scroll value is above zero, so PurchasePrice is normally the positive team count times
        ' UnitCost.
        PurchasePrice = CInt(txtTotal.Text)
        tString = lName.Text

        ' Only names listed below have an effect. Any other text skips every case, leaving
        ' resources and due turns untouched, while the panel reset after the Select still runs.
        Select Case tString
            Case "Missile Base - Level I"
                ' Random.Next(n) returns 0 to n-1, so spending more narrows the delay. With a
                ' price of 10, CInt(30/10)=3 gives TurnNumber+2 to +4. At 20, 1.5 rounds to 2
                ' (CInt rounds halves to even), giving +2 or +3. At 61 or more, the quotient
                ' rounds to 0, Next(0) returns 0 and the result is exactly TurnNumber+2.
                Player(Current).Missile1ResearchDone = TurnNumber + (rndX.Next(CInt(30 / PurchasePrice))) + 2
                ' Each case sets the due turn first and then subtracts the full PurchasePrice. The
                ' same pair repeats in every branch, so a new technology needs both lines.
                Player(Current).NumResources = Player(Current).NumResources - PurchasePrice
            Case "Missile Base - Level II"
                Player(Current).Missile2ResearchDone = TurnNumber + (rndX.Next(CInt(45 / PurchasePrice))) + 2
                Player(Current).NumResources = Player(Current).NumResources - PurchasePrice
            Case "Planetary Shield"
                ' The shield and heavier weapon cases add 3 instead of 2. With 30 as the
                ' numerator, the earliest completion is TurnNumber+3, reached once the price
                ' passes 60.
                Player(Current).ShieldResearchDone = TurnNumber + (rndX.Next(CInt(30 / PurchasePrice))) + 3
                Player(Current).NumResources = Player(Current).NumResources - PurchasePrice
            Case "Plasma Shield"
                Player(Current).PlasmaShieldResearchDone = TurnNumber + (rndX.Next(CInt(30 / PurchasePrice))) + 3
                Player(Current).NumResources = Player(Current).NumResources - PurchasePrice
            Case "Laser Rifle"
                Player(Current).LaserResearchDone = TurnNumber + (rndX.Next(CInt(20 / PurchasePrice))) + 2
                Player(Current).NumResources = Player(Current).NumResources - PurchasePrice
            Case "Plasma Rifle"
                Player(Current).PlasmaResearchDone = TurnNumber + (rndX.Next(CInt(30 / PurchasePrice))) + 2
                Player(Current).NumResources = Player(Current).NumResources - PurchasePrice
            Case "Mechanized Assault Troops"
                Player(Current).MechResearchDone = TurnNumber + (rndX.Next(CInt(45 / PurchasePrice))) + 2
                Player(Current).NumResources = Player(Current).NumResources - PurchasePrice
            Case "BioHazard Rocket"
                ' With a numerator of 75, a price of 25 gives CInt(3)=3, so completion falls in
                ' TurnNumber+3 to +5. Only spending above 150 pins it to +3.
                Player(Current).BioRocketResearchDone = TurnNumber + (rndX.Next(CInt(75 / PurchasePrice))) + 3
                Player(Current).NumResources = Player(Current).NumResources - PurchasePrice
            Case "Long-Range BioHazard Rocket"
                Player(Current).LongBioResearchDone = TurnNumber + (rndX.Next(CInt(50 / PurchasePrice))) + 2
                Player(Current).NumResources = Player(Current).NumResources - PurchasePrice
            Case "Ion Beam"
                Player(Current).BeamResearchDone = TurnNumber + (rndX.Next(CInt(75 / PurchasePrice))) + 3
                Player(Current).NumResources = Player(Current).NumResources - PurchasePrice
            Case "Long-Range Ion Beam"
                Player(Current).LongBeamResearchDone = TurnNumber + (rndX.Next(CInt(50 / PurchasePrice))) + 2
                Player(Current).NumResources = Player(Current).NumResources - PurchasePrice
            Case "Shields - Level I"
                Player(Current).ShipShield1ResearchDone = TurnNumber + (rndX.Next(CInt(20 / PurchasePrice))) + 2
                Player(Current).NumResources = Player(Current).NumResources - PurchasePrice
            Case "Shields - Level II"
                Player(Current).ShipShield2ResearchDone = TurnNumber + (rndX.Next(CInt(30 / PurchasePrice))) + 2
                Player(Current).NumResources = Player(Current).NumResources - PurchasePrice
            Case "Expand Ship Capacity"
                Player(Current).BigShipResearchDone = TurnNumber + (rndX.Next(CInt(60 / PurchasePrice))) + 2
                Player(Current).NumResources = Player(Current).NumResources - PurchasePrice
            Case "UltraWarp Ship Engines"
                Player(Current).UltraWarpResearchDone = TurnNumber + (rndX.Next(CInt(60 / PurchasePrice))) + 2
                Player(Current).NumResources = Player(Current).NumResources - PurchasePrice
            Case "Cloaking Device"
                Player(Current).CloakingResearchDone = TurnNumber + (rndX.Next(CInt(60 / PurchasePrice))) + 3
                Player(Current).NumResources = Player(Current).NumResources - PurchasePrice
            Case "Shields - Plasma"
                Player(Current).PlasmaShipShieldResearchDone = TurnNumber + (rndX.Next(CInt(60 / PurchasePrice))) + 3
                Player(Current).NumResources = Player(Current).NumResources - PurchasePrice
            Case "Probability Drive"
                Player(Current).ProbabilityResearchDone = TurnNumber + (rndX.Next(CInt(60 / PurchasePrice))) + 3
                Player(Current).NumResources = Player(Current).NumResources - PurchasePrice
            Case "Wormhole Generator"
                ' The wormhole delay has no random part and depends only on the exact total. For
                ' example, 35 gives 6 turns, 70 gives 5, and any other amount, such as 105, gives
                ' 4.
                Select Case PurchasePrice
                    Case 35
                        Player(Current).WormholeResearchDone = TurnNumber + 6
                    Case 70
                        Player(Current).WormholeResearchDone = TurnNumber + 5
                    Case Else
                        Player(Current).WormholeResearchDone = TurnNumber + 4
                End Select
                Player(Current).NumResources = Player(Current).NumResources - PurchasePrice
            Case "Improved Resource Production"
                Player(Current).ResourceResearchDone = TurnNumber + (rndX.Next(CInt(60 / PurchasePrice))) + 3
                Player(Current).NumResources = Player(Current).NumResources - PurchasePrice
            Case "BioHazard Detoxification"
                Player(Current).BioCleanupResearchDone = TurnNumber + (rndX.Next(CInt(30 / PurchasePrice))) + 2
                Player(Current).NumResources = Player(Current).NumResources - PurchasePrice
            Case "AquaFarming"
                Player(Current).AquaFarmResearchDone = TurnNumber + (rndX.Next(CInt(30 / PurchasePrice))) + 2
                Player(Current).NumResources = Player(Current).NumResources - PurchasePrice
            Case "Regenerate Barren Environments"
                Player(Current).RegenerationResearchDone = TurnNumber + (rndX.Next(CInt(30 / PurchasePrice))) + 2
                Player(Current).NumResources = Player(Current).NumResources - PurchasePrice
            Case "Short-Range Scanner"
                Player(Current).ScannerResearchDone = TurnNumber + (rndX.Next(CInt(20 / PurchasePrice))) + 2
                Player(Current).NumResources = Player(Current).NumResources - PurchasePrice
            Case "Long-Range Scanner"
                Player(Current).DeepScannerResearchDone = TurnNumber + (rndX.Next(CInt(45 / PurchasePrice))) + 2
                Player(Current).NumResources = Player(Current).NumResources - PurchasePrice
            Case "Scanner Jamming Device"
                Player(Current).JammerResearchDone = TurnNumber + (rndX.Next(CInt(45 / PurchasePrice))) + 2
                Player(Current).NumResources = Player(Current).NumResources - PurchasePrice
            Case "Warp Scanner"
                Player(Current).WarpScannerResearchDone = TurnNumber + (rndX.Next(CInt(30 / PurchasePrice))) + 3
                Player(Current).NumResources = Player(Current).NumResources - PurchasePrice
        End Select

        ' SetTexts runs after the resource deduction so it can show the new totals. Disabling
        ' cmdResearch blocks a second charge until the scroll bar moves again.
        Call SetTexts()
        cmdResearch.Enabled = False
        Call Clear_Options()
        pAmount.Visible = False
        ' The allocation panel is hidden and Panel1 is placed back at the form origin, where the
        ' panels overlap.
        Panel1.Visible = True
        Panel1.Left = 0 : Panel1.Top = 0

    End Sub

    ''' <summary>
    ''' Panel3 shares the origin with the other panels, so BringToFront is needed to show it above
    ''' them.
    ''' </summary>
    Private Sub txtTechTree_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTechTree.Click
        pAmount.Visible = False
        Panel3.Visible = True
        Panel3.Left = 0 : Panel3.Top = 0
        Panel3.BringToFront()
    End Sub

    ''' <summary>
    ''' Cancelling charges nothing and sets no due turn. It only disables and hides pAmount, returns
    ''' Panel1 to the front and calls Clear_Options.
    ''' </summary>
    Private Sub cmdCancelAllocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelAllocation.Click
        pAmount.Enabled = False
        pAmount.Visible = False
        Panel1.Visible = True
        Panel1.Left = 0 : Panel1.Top = 0
        Panel1.BringToFront()
        Call Clear_Options()
    End Sub

    ''' <summary>
    ''' Keeps the team label and txtTotal in step with the scroll bar. For example, a value of 3
    ''' with UnitCost 15 writes "45", which cmdResearch_Click later reads as PurchasePrice.
    ''' </summary>
    Private Sub hsbAmount_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hsbAmount.ValueChanged
        lRTAllocation.Text = "Research Team Allocated : " & CStr(hsbAmount.Value)
        txtTotal.Text = CStr(hsbAmount.Value * UnitCost)
        ' A value of zero disables the Research button and any positive value enables it, so
        ' cmdResearch_Click never sees a total of zero from this path.
        If hsbAmount.Value = 0 Then cmdResearch.Enabled = False
        If hsbAmount.Value > 0 Then cmdResearch.Enabled = True
    End Sub

    ''' <summary>
    ''' The two sound images act as one toggle. Clicking the visible "on" image clears Sound and
    ''' swaps in the "off" image; the handler below does the reverse.
    ''' </summary>
    Private Sub pbSoundOnResearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbSoundOnResearch.Click
        Sound = False
        pbSoundOffResearch.Visible = True
        pbSoundOnResearch.Visible = False
    End Sub

    Private Sub pbSoundOffResearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbSoundOffResearch.Click
        Sound = True
        pbSoundOnResearch.Visible = True
        pbSoundOffResearch.Visible = False
    End Sub

    ''' <summary>
    ''' When Sound is False, this plays Quiet.wav in place of the requested file rather than
    ''' skipping playback. Both paths resolve their files through GetPath().
    ''' </summary>
    Private Sub PlaySound(ByVal str As String)
        ' Purpose: play a sound file.
        If Sound = True Then
            WCE_PlaySound(str, IntPtr.Zero, 0)    ' Play sound using a file path
        Else
            WCE_PlaySound(GetPath() & "\Quiet.wav", IntPtr.Zero, 0)    ' Play sound using a file path
        End If

    End Sub
    ''' <summary>
    ''' Runs on each repaint of the tab control and fills the whole control rectangle, from 0,0 to
    ''' its width and height, with LightSlateGray.
    ''' </summary>
    Private Sub TabControl1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles TabControl1.Paint
        ' this changes the tab color to match the background
        e.Graphics.FillRectangle(Brushes.LightSlateGray, 0, 0, TabControl1.Width, TabControl1.Height)
    End Sub
End Class
