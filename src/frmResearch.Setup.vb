' Drives the research-selection screen of the form, deciding which research options the current
' player sees, which are locked as done, and what each one's label says. initResearch puts every
' option back to hidden and enabled. Each time the form is activated, the Activated handler reads
' the current player's researched flags to reveal the next options in each chain and disable
' finished ones, then SetTexts relabels the options from that Enabled state and the player's
' progress counters. The remaining handlers swap between Panel1 and Panel3, draw panel borders,
' and keep the sound icons in step with the shared Sound flag.
Imports Microsoft.VisualBasic
Imports System
Imports System.Drawing
Imports System.ComponentModel
Imports System.Windows.Forms
Partial Public Class frmResearch
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

#End Region


    ''' <summary>
    ''' Resets the screen before it is shown for a player. The Activated handler only ever makes
    ''' options visible and mostly only disables them, so without this reset one player's unlocked
    ''' and finished options would carry over to the next player. It covers 27 option buttons and
    ''' also hides pAmount.
    ''' </summary>
    Public Sub initResearch()
        pAmount.Visible = False
        rbMissileBase1Research.Visible = False
        rbMissileBase2Research.Visible = False
        rbPlanetShieldResearch.Visible = False
        rbPlasmaShieldResearch.Visible = False
        rbLaserResearch.Visible = False
        rbPlasmaResearch.Visible = False
        rbMechResearch.Visible = False
        rbBioResearch.Visible = False
        rbLongBioResearch.Visible = False
        rbIonResearch.Visible = False
        rbLongIonResearch.Visible = False
        rbShields1Research.Visible = False
        rbShields2Research.Visible = False
        rbShipCapacityResearch.Visible = False
        rbUltraWarpResearch.Visible = False
        rbCloakResearch.Visible = False
        rbShieldsResearch.Visible = False
        rbProbDriveResearch.Visible = False
        rbWormHoleResearch.Visible = False
        rbImpResProdResearch.Visible = False
        rbBioHazardResearch.Visible = False
        rbAquaResearch.Visible = False
        rbBarrenResearch.Visible = False
        rbSRScannerReasearch.Visible = False
        rbLRScannerResearch.Visible = False
        rbSJDeviceResearch.Visible = False
        rbWarpScannerResearch.Visible = False

        ' SetTexts treats Enabled = False as "finished", so every button must start enabled here.
        ' Otherwise a stale disabled state would drop the progress suffix from its label.
        rbMissileBase1Research.Enabled = True
        rbMissileBase2Research.Enabled = True
        rbPlanetShieldResearch.Enabled = True
        rbPlasmaShieldResearch.Enabled = True
        rbLaserResearch.Enabled = True
        rbPlasmaResearch.Enabled = True
        rbMechResearch.Enabled = True
        rbBioResearch.Enabled = True
        rbLongBioResearch.Enabled = True
        rbIonResearch.Enabled = True
        rbLongIonResearch.Enabled = True
        rbShields1Research.Enabled = True
        rbShields2Research.Enabled = True
        rbShipCapacityResearch.Enabled = True
        rbUltraWarpResearch.Enabled = True
        rbCloakResearch.Enabled = True
        rbShieldsResearch.Enabled = True
        rbProbDriveResearch.Enabled = True
        rbWormHoleResearch.Enabled = True
        rbImpResProdResearch.Enabled = True
        rbBioHazardResearch.Enabled = True
        rbAquaResearch.Enabled = True
        rbBarrenResearch.Enabled = True
        rbSRScannerReasearch.Enabled = True
        rbLRScannerResearch.Enabled = True
        rbSJDeviceResearch.Enabled = True
        rbWarpScannerResearch.Enabled = True
    End Sub

    ''' <summary>
    ''' Draws a white frame inset 5 pixels, running from (5,5) to (233,288). The same geometry is
    ''' used for Panel3 and pAmount, so resizing any of these panels means changing the numbers in
    ''' all three handlers.
    ''' </summary>
    Private Sub Panel1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint
        e.Graphics.DrawRectangle(Pens.White, 5, 5, 228, 283)
    End Sub

    Private Sub Panel3_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel3.Paint
        e.Graphics.DrawRectangle(Pens.White, 5, 5, 228, 283)
    End Sub

    Private Sub pAmount_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pAmount.Paint
        e.Graphics.DrawRectangle(Pens.White, 5, 5, 228, 283)
    End Sub

    ''' <summary>
    ''' Swaps the research list for the tech-tree view. Panel3 is moved to the form's top-left
    ''' corner and brought to the front so it fully covers the spot where Panel1 sits.
    ''' </summary>
    Private Sub cmdTechTreeResearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTechTreeResearch.Click
        Panel1.Visible = False
        Panel3.Visible = True
        Panel3.Left = 0
        Panel3.Top = 0
        Panel3.BringToFront()
    End Sub

    ''' <summary>
    ''' Returns from the tech-tree view and clears txtTree so the next visit starts empty. Panel1 is
    ''' not brought to the front, so it shows only because Panel3 is now hidden.
    ''' </summary>
    Private Sub cmdTreeOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTreeOK.Click
        txtTree.Text = ""
        TextBox1.Visible = False
        Panel3.Visible = False
        Panel1.Visible = True
        Panel1.Left = 0
        Panel1.Top = 0
    End Sub

    ''' <summary>
    ''' Runs on every activation, not just the first one, so the option state is rebuilt from the
    ''' player's flags each time the form regains focus. Each check below follows one pattern: a
    ''' finished flag reveals the next option or options in its chain and disables its own button.
    ''' Some unlocks need flags from other chains as well.
    ''' </summary>
    Private Sub frmResearch_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        ' The two picture boxes are kept mutually exclusive, so exactly one sound icon is visible
        ' for the current value of Sound.
        If Sound Then
            pbSoundOnResearch.Visible = True : pbSoundOffResearch.Visible = False
        Else
            pbSoundOffResearch.Visible = True : pbSoundOnResearch.Visible = False
        End If

        ' These five options start their chains and are shown whatever the player's progress. All
        ' other options depend on at least one flag.
        rbMissileBase1Research.Visible = True
        rbLaserResearch.Visible = True
        rbShields1Research.Visible = True
        rbImpResProdResearch.Visible = True
        rbSRScannerReasearch.Visible = True

        If Player(Current).Missile1Researched Then
            rbMissileBase2Research.Visible = True
            rbMissileBase1Research.Enabled = False
        End If
        If Player(Current).Missile2Researched Then
            rbPlanetShieldResearch.Visible = True
            rbMissileBase2Research.Enabled = False
        End If
        If Player(Current).ShieldResearched Then
            rbPlanetShieldResearch.Enabled = False
            rbPlasmaShieldResearch.Enabled = True
            rbPlasmaShieldResearch.Visible = True
        End If

        If Player(Current).PlasmaShieldResearched Then
            rbPlasmaShieldResearch.Enabled = False
        End If
        If Player(Current).LaserResearched Then
            rbPlasmaResearch.Visible = True
            rbLaserResearch.Enabled = False
        End If
        If Player(Current).PlasmaResearched Then
            rbMechResearch.Visible = True
            rbPlasmaResearch.Enabled = False
        End If
        If Player(Current).MechResearched And Player(Current).Missile2Researched Then
            rbBioResearch.Visible = True
            rbMechResearch.Enabled = False
        End If
        If Player(Current).MechResearched Then
            rbMechResearch.Enabled = False
        End If
        ' Bio rocket reveals two follow-on options at once: the long-range bio rocket and the ion
        ' beam.
        If Player(Current).BioRocketResearched Then
            rbLongBioResearch.Visible = True
            rbIonResearch.Visible = True
            rbBioResearch.Enabled = False
        End If
        If Player(Current).LongBioResearched Then
            rbLongBioResearch.Enabled = False
        End If
        If Player(Current).BeamResearched Then
            rbLongIonResearch.Visible = True
            rbIonResearch.Enabled = False
        End If
        If Player(Current).LongBeamResearched Then
            rbLongIonResearch.Enabled = False
        End If
        If Player(Current).ShipShield1Researched Then
            rbShields2Research.Visible = True
            rbShipCapacityResearch.Visible = True
            rbShields1Research.Enabled = False
        End If
        ' Ultra-warp needs either shields II or bigger ships, plus missile level II and mech.
        ' Example: BigShip true, Shield2 false, Missile2 true, Mech true shows ultra-warp,
        ' disables ship capacity, and leaves shields II enabled.
        If (Player(Current).BigShipResearched Or Player(Current).ShipShield2Researched) And Player(Current).Missile2Researched And Player(Current).MechResearched Then
            rbUltraWarpResearch.Visible = True
            If Player(Current).ShipShield2Researched Then
                rbShields2Research.Enabled = False
            Else
                rbShields2Research.Enabled = True
            End If
            If Player(Current).BigShipResearched Then
                rbShipCapacityResearch.Enabled = False
            Else
                rbShipCapacityResearch.Enabled = True
            End If
        End If
        ' These repeat the disabling outside the combined condition above. That way shields II and
        ' ship capacity are still locked when finished, even if missile II or mech is not yet
        ' done.
        If Player(Current).ShipShield2Researched Then
            rbShields2Research.Enabled = False
        End If
        If Player(Current).BigShipResearched Then
            rbShipCapacityResearch.Enabled = False
        End If
        If Player(Current).UltraWarpResearched Then
            rbCloakResearch.Visible = True
            rbUltraWarpResearch.Enabled = False
        End If
        If Player(Current).CloakingResearched Then
            rbCloakResearch.Enabled = False
        End If
        ' Cloaking reveals two branches together, the probability drive and the plasma ship
        ' shields. Each branch is disabled on its own flag below.
        If Player(Current).CloakingResearched Then
            rbProbDriveResearch.Visible = True
            rbShieldsResearch.Visible = True
            rbCloakResearch.Enabled = False
        End If
        If Player(Current).ProbabilityResearched Then
            rbProbDriveResearch.Enabled = False
        End If
        If Player(Current).PlasmaShipShieldResearched Then
            rbShieldsResearch.Enabled = False
        End If

        ' The wormhole option depends only on this availability flag. Nothing here disables it, so
        ' it stays enabled from initResearch.
        If Player(Current).WormholeResearchAvailable Then
            rbWormHoleResearch.Visible = True
        End If
        If Player(Current).BioRocketResearched And Player(Current).ResourcesResearched Then
            rbBioHazardResearch.Visible = True
            rbImpResProdResearch.Enabled = False
        End If
        If Player(Current).BioCleanupResearched Then
            rbAquaResearch.Visible = True
            rbBioHazardResearch.Enabled = False
        End If
        If Player(Current).AquaFarmResearched Then
            rbBarrenResearch.Visible = True
            rbAquaResearch.Enabled = False
        End If
        If Player(Current).RegenerationResearched Then
            rbBarrenResearch.Enabled = False
        End If
        ' Scanner chain: short-range reveals long-range, and long-range reveals both the jammer
        ' and the warp scanner.
        If Player(Current).ScannerResearched Then
            rbLRScannerResearch.Visible = True
            rbSRScannerReasearch.Enabled = False
        End If
        If Player(Current).DeepScannerResearched Then
            rbSJDeviceResearch.Visible = True
            rbWarpScannerResearch.Visible = True
            rbLRScannerResearch.Enabled = False
        End If
        If Player(Current).JammerResearched Then
            rbSJDeviceResearch.Enabled = False
        End If
        If Player(Current).WarpScannerResearched Then
            rbWarpScannerResearch.Enabled = False
        End If
        If Player(Current).ResourcesResearched Then
            rbImpResProdResearch.Enabled = False
        End If
        ' Must run last, because SetTexts chooses each label from the Enabled values set above.
        SetTexts()

    End Sub

    ''' <summary>
    ''' Runs once when the form first loads. Turning off ControlBox removes the title-bar control
    ''' box, so the window buttons are not offered. ResearchStat starts as the single space that
    ''' Tips_Display also uses for "no progress".
    ''' </summary>
    Private Sub frmResearch_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.ControlBox = False
        If Sound Then
            pbSoundOnResearch.Visible = True : pbSoundOffResearch.Visible = False
        Else
            pbSoundOffResearch.Visible = True : pbSoundOnResearch.Visible = False
        End If
        ResearchStat = " "
    End Sub

    ''' <summary>
    ''' Each group first writes base labels, then relabels each button. A disabled (finished) button
    ''' gets its plain label. An enabled button whose matching ...ResearchDone counter is above zero
    ''' gets a suffixed label. Otherwise the base label stays. Example: laser enabled with
    ''' LaserResearchDone = 3 gives "Laser Rifle (UW)", and LaserResearchDone = 0 leaves "Laser
    ''' Rifle".
    ''' </summary>
    Private Sub SetTexts()

        rbMissileBase1Research.Text = "Missile Base Level I"
        rbMissileBase2Research.Text = "Missile Base Level II"
        rbPlanetShieldResearch.Text = "Planetary Shield"
        rbPlasmaShieldResearch.Text = "Plasma Shield"
        If rbMissileBase1Research.Enabled = False Then
            rbMissileBase1Research.Text = "Missile Base Level I"
        ElseIf Player(Current).Missile1ResearchDone > 0 Then
            rbMissileBase1Research.Text = "Missile Base Level I(UW)"
        End If

        If rbMissileBase2Research.Enabled = False Then
            rbMissileBase2Research.Text = "Missile Base Level II"
        ElseIf Player(Current).Missile2ResearchDone > 0 Then
            rbMissileBase2Research.Text = "Missile Base Level II(UW)"
        End If

        If rbPlanetShieldResearch.Enabled = False Then
            rbPlanetShieldResearch.Text = "Planetary Shield"
        ElseIf Player(Current).ShieldResearchDone > 0 Then
            rbPlanetShieldResearch.Text = "Planetary Shield (UW)"
        End If

        If rbPlasmaShieldResearch.Enabled = False Then
            rbPlasmaShieldResearch.Text = "Plasma Shield"
        ElseIf Player(Current).PlasmaShieldResearchDone > 0 Then
            rbPlasmaShieldResearch.Text = "Plasma Shield (UW)"
        End If

        rbLaserResearch.Text = "Laser Rifle"
        rbPlasmaResearch.Text = "Plasma Rifle"
        rbMechResearch.Text = "Mechanized Assault Units"
        rbBioResearch.Text = "BioHazard Rocket"
        rbLongBioResearch.Text = "Long-Range BioHazard Rocket"
        rbIonResearch.Text = "Ion Beam"
        rbLongIonResearch.Text = "Long-Range Ion Beam"

        If rbLaserResearch.Enabled = False Then
            rbLaserResearch.Text = "Laser Rifle"
        ElseIf Player(Current).LaserResearchDone > 0 Then
            rbLaserResearch.Text = "Laser Rifle (UW)"
        End If

        If rbPlasmaResearch.Enabled = False Then
            rbPlasmaResearch.Text = "Plasma Rifle"
        ElseIf Player(Current).PlasmaResearchDone > 0 Then
            rbPlasmaResearch.Text = "Plasma Rifle (UW)"
        End If

        If rbMechResearch.Enabled = False Then
            rbMechResearch.Text = "Mechanized Assault Units"
        ElseIf Player(Current).MechResearchDone > 0 Then
            rbMechResearch.Text = "Mechanized Assault Unit(UW)"
        End If

        If rbBioResearch.Enabled = False Then
            rbBioResearch.Text = "BioHazard Rocket"
        ElseIf Player(Current).BioRocketResearchDone > 0 Then
            rbBioResearch.Text = "BioHazard Rocket (UW)"
        End If

        If rbLongBioResearch.Enabled = False Then
            rbLongBioResearch.Text = "LongRange BioHazard Rocket"
        ElseIf Player(Current).LongBioResearchDone > 0 Then
            rbLongBioResearch.Text = "LongRange Hazard Rocket(UW)"
        End If

        If rbIonResearch.Enabled = False Then
            rbIonResearch.Text = "Ion Beam"
        ElseIf Player(Current).BeamResearchDone > 0 Then
            rbIonResearch.Text = "Ion Beam (Underway)"
        End If

        If rbLongIonResearch.Enabled = False Then
            rbLongIonResearch.Text = "Long-Range Ion Beam"
        ElseIf Player(Current).LongBeamResearchDone > 0 Then
            rbLongIonResearch.Text = "LongRange Ion Beam (UW)"
        End If

        rbShields1Research.Text = "Shields - Level I"
        rbShields2Research.Text = "Shields - Level II"
        rbShipCapacityResearch.Text = "Expand Ship Capacity"
        rbUltraWarpResearch.Text = "Ultra-Warp Ship Engines"
        rbCloakResearch.Text = "Cloaking Device"
        rbShieldsResearch.Text = "Shields - Plasma"
        rbProbDriveResearch.Text = "Probability Drive"
        rbWormHoleResearch.Text = "Wormhole Generator"

        If rbShields1Research.Enabled = False Then
            rbShields1Research.Text = "Shields - Level I"
        ElseIf Player(Current).ShipShield1ResearchDone > 0 Then
            rbShields1Research.Text = "Shields - Level I (UW)"
        End If

        If rbShields2Research.Enabled = False Then
            rbShields2Research.Text = "Shields - Level II"
        ElseIf Player(Current).ShipShield2ResearchDone > 0 Then
            rbShields2Research.Text = "Shields - Level II (UW)"
        End If
        If rbShipCapacityResearch.Enabled = False Then
            rbShipCapacityResearch.Text = "Expand Ship Capacity"
        ElseIf Player(Current).BigShipResearchDone > 0 Then
            rbShipCapacityResearch.Text = "Expand Ship Capacity(UW)"
        End If
        If rbUltraWarpResearch.Enabled = False Then
            rbUltraWarpResearch.Text = "Ultra-Warp Ship Engines"
        ElseIf Player(Current).UltraWarpResearchDone > 0 Then
            rbUltraWarpResearch.Text = "UltraWarp Ship Engines(UW)"
        End If
        If rbCloakResearch.Enabled = False Then
            rbCloakResearch.Text = "Cloaking Device"
        ElseIf Player(Current).CloakingResearchDone > 0 Then
            rbCloakResearch.Text = "Cloaking Device (UW)"
        End If
        If rbShieldsResearch.Enabled = False Then
            rbShieldsResearch.Text = "Shields - Plasma"
        ElseIf Player(Current).PlasmaShipShieldResearchDone > 0 Then
            rbShieldsResearch.Text = "Shields - Plasma (UW)"
        End If
        If rbProbDriveResearch.Enabled = False Then
            rbProbDriveResearch.Text = "Probability Drive"
        ElseIf Player(Current).ProbabilityResearchDone > 0 Then
            rbProbDriveResearch.Text = "Probability Drive (UW)"
        End If
        If rbWormHoleResearch.Enabled = False Then
            rbWormHoleResearch.Text = "WormHole Generator"
        ElseIf Player(Current).WormholeResearchDone > 0 Then
            rbWormHoleResearch.Text = "WormHole Generator (UW)"
        End If
        rbImpResProdResearch.Text = "Improved Resource Production"
        rbBioHazardResearch.Text = "BioHazard Detoxification"
        rbAquaResearch.Text = "AquaFarming"
        rbBarrenResearch.Text = "Regenerate Barren Environments"
        If rbImpResProdResearch.Enabled = False Then
            rbImpResProdResearch.Text = "Improved Resource Production"
        ElseIf Player(Current).ResourceResearchDone > 0 Then
            rbImpResProdResearch.Text = "Impr. Resource Production(UW)"
        End If
        If rbBioHazardResearch.Enabled = False Then
            rbBioHazardResearch.Text = "BioHazard Detoxification"
        ElseIf Player(Current).BioCleanupResearchDone > 0 Then
            rbBioHazardResearch.Text = "BioHazard Detoxification(UW)"
        End If
        If rbAquaResearch.Enabled = False Then
            rbAquaResearch.Text = "AquaFarming"
        ElseIf Player(Current).AquaFarmResearchDone > 0 Then
            rbAquaResearch.Text = "AquaFarming (UW)"
        End If
        ' This option uses a trailing asterisk rather than the suffix used by the other options
        ' for a nonzero progress counter.
        If rbBarrenResearch.Enabled = False Then
            rbBarrenResearch.Text = "RegenerateBarrenEnvironments"
        ElseIf Player(Current).RegenerationResearchDone > 0 Then
            rbBarrenResearch.Text = "RegenerateBarrenEnvironments*"
        End If

        rbSRScannerReasearch.Text = "Short-Range Scanner"
        rbLRScannerResearch.Text = "Long-Range Scanner"
        rbSJDeviceResearch.Text = "Scanner Jamming Device"
        rbWarpScannerResearch.Text = "Warp Scanner"

        If rbSRScannerReasearch.Enabled = False Then
            rbSRScannerReasearch.Text = "Short-Range Scanner"
        ElseIf Player(Current).ScannerResearchDone > 0 Then
            rbSRScannerReasearch.Text = "ShortRange Scanner (UW)"
        End If
        If rbLRScannerResearch.Enabled = False Then
            rbLRScannerResearch.Text = "Long-Range Scanner"
        ElseIf Player(Current).DeepScannerResearchDone > 0 Then
            rbLRScannerResearch.Text = "LongRange Scanner (UW)"
        End If
        If rbSJDeviceResearch.Enabled = False Then
            rbSJDeviceResearch.Text = "Scanner Jamming Device"
        ElseIf Player(Current).JammerResearchDone > 0 Then
            rbSJDeviceResearch.Text = "Scanner Jamming Device(UW)"
        End If
        If rbWarpScannerResearch.Enabled = False Then
            rbWarpScannerResearch.Text = "Warp Scanner"
        ElseIf Player(Current).WarpScannerResearchDone > 0 Then
            rbWarpScannerResearch.Text = "Warp Scanner (UW)"
        End If

    End Sub

    ''' <summary>
    ''' Maps a progress counter and a finished flag to a status string, stores it in the shared
    ''' ResearchStat, and returns it. A counter above zero gives "(Completed)" when finished and
    ''' "(Underway)" when not. A counter of zero or below gives a single space, whatever the flag
    ''' says: for example (0, True) returns " ". The ByRef arguments are only read, never changed.
    ''' </summary>
    Private Function Tips_Display(ByRef research_done As Integer, ByRef researched As Boolean) As String
        If research_done > 0 And researched = True Then
            ResearchStat = "(Completed)"
        ElseIf research_done > 0 And researched = False Then
            ResearchStat = "(Underway)"
        Else : ResearchStat = " "
        End If
        Tips_Display = ResearchStat
    End Function

End Class
