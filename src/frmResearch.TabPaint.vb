' Paints the research form's tree tabs and fills in the hover details. Four handlers fill their
' tab with slate gray, then outline the heading label, the base option, and each further option
' whose prerequisite flags on Player(Current) are True, so outlines appear as the tree unlocks.
' Five handlers fill their tab with purple and join picture boxes with lines from the bottom
' centre of one to the top centre of another. One mouse-move handler, shared by four picture
' boxes, sizes and places TextBox1 with requirements text and sets txtTree from Tips_Display.
' Flags are read only when a handler runs, so a changed flag shows after the next repaint.
Option Strict Off
Option Explicit On 

Partial Public Class frmResearch
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Every outline here uses Left-1, Top-1, Width+1, Height+1, and a one-pixel pen draws both the
	''' x and x+width edges. For a control at Left 10, Width 100, lines land at x 9 and x 110 while
	''' the control covers 10 to 109. The box therefore sits one pixel outside the control on every
	''' side.
	''' </summary>
	Private Sub TabPage2_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles TabPage2.Paint

        ' The background fill must come first, because drawing it after the outlines would paint
        ' over them.
        e.Graphics.FillRectangle(Brushes.LightSlateGray, 0, 0, TabPage2.Width, TabPage2.Height)

        'Draw the rectangle for military research
        e.Graphics.DrawRectangle(Pens.Black, lMilitaryResearch.Left - 1, lMilitaryResearch.Top - 1, lMilitaryResearch.Width + 1, lMilitaryResearch.Height + 1)

        'Draw the rectangle for laser research
        e.Graphics.DrawRectangle(Pens.Black, rbLaserResearch.Left - 1, rbLaserResearch.Top - 1, rbLaserResearch.Width + 1, rbLaserResearch.Height + 1)
        'Draw the rectangle for plasma Research
        If Player(Current).LaserResearched = True Then e.Graphics.DrawRectangle(Pens.Black, rbPlasmaResearch.Left - 1, rbPlasmaResearch.Top - 1, rbPlasmaResearch.Width + 1, rbPlasmaResearch.Height + 1)

        'Draw the rectangle for mech Research
        If Player(Current).PlasmaResearched = True Then e.Graphics.DrawRectangle(Pens.Black, rbMechResearch.Left - 1, rbMechResearch.Top - 1, rbMechResearch.Width + 1, rbMechResearch.Height + 1)

        'Draw the rectangle for bio Research   'changed to need mech weapons researched too - since agricultural science not triggered at start, to delay
        If Player(Current).MechResearched = True And Player(Current).Missile2Researched = True Then e.Graphics.DrawRectangle(Pens.Black, rbBioResearch.Left - 1, rbBioResearch.Top - 1, rbBioResearch.Width + 1, rbBioResearch.Height + 1)

        'Draw the rectangle for Long Bio Research
        'Draw the rectangle for Ion Research
        If Player(Current).BioRocketResearched = True Then
            ' Long Bio and Ion share one prerequisite, so one check gates both outlines.
            e.Graphics.DrawRectangle(Pens.Black, rbLongBioResearch.Left - 1, rbLongBioResearch.Top - 1, rbLongBioResearch.Width + 1, rbLongBioResearch.Height + 1)
            e.Graphics.DrawRectangle(Pens.Black, rbIonResearch.Left - 1, rbIonResearch.Top - 1, rbIonResearch.Width + 1, rbIonResearch.Height + 1)
        End If

        'Draw the rectangle for Long Ion Research
        If Player(Current).BeamResearched = True Then e.Graphics.DrawRectangle(Pens.Black, rbLongIonResearch.Left - 1, rbLongIonResearch.Top - 1, rbLongIonResearch.Width + 1, rbLongIonResearch.Height + 1)

    End Sub


    ''' <summary>
    ''' Unlocks on this tab depend on flags from other branches, Missile2Researched and
    ''' MechResearched, not only on earlier options on this tab.
    ''' </summary>
    Private Sub TabPage3_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles TabPage3.Paint

        ' Drawn first so the conditional outlines below land on top of the fill.
        e.Graphics.FillRectangle(Brushes.LightSlateGray, 0, 0, TabPage3.Width, TabPage3.Height)

        'Draw the rectangle for War Research
        e.Graphics.DrawRectangle(Pens.Black, lWarResearch.Left - 1, lWarResearch.Top - 1, lWarResearch.Width + 1, lWarResearch.Height + 1)

        'Draw the rectangle for Shields 1 Research
        e.Graphics.DrawRectangle(Pens.Black, rbShields1Research.Left - 1, rbShields1Research.Top - 1, rbShields1Research.Width + 1, rbShields1Research.Height + 1)

        'Draw the rectangle for Shields 2 Research
        'Draw the rectangle for Ship Capacity Research
        If Player(Current).ShipShield1Researched = True Then
            e.Graphics.DrawRectangle(Pens.Black, rbShields2Research.Left - 1, rbShields2Research.Top - 1, rbShields2Research.Width + 1, rbShields2Research.Height + 1)
            e.Graphics.DrawRectangle(Pens.Black, rbShipCapacityResearch.Left - 1, rbShipCapacityResearch.Top - 1, rbShipCapacityResearch.Width + 1, rbShipCapacityResearch.Height + 1)
        End If

        'Draw the rectangle for Ultra Warp Research
        If (Player(Current).BigShipResearched = True Or Player(Current).ShipShield2Researched = True) And Player(Current).Missile2Researched = True And Player(Current).MechResearched = True Then
            ' The parentheses matter because VB's And binds tighter than Or. Without them,
            ' BigShipResearched alone would unlock Ultra Warp. With them, the outline needs either
            ' ship flag plus both Missile2 and Mech. For example, BigShip False, Shield2 True,
            ' Missile2 True and Mech False still draws nothing.
            e.Graphics.DrawRectangle(Pens.Black, rbUltraWarpResearch.Left - 1, rbUltraWarpResearch.Top - 1, rbUltraWarpResearch.Width + 1, rbUltraWarpResearch.Height + 1)
        End If

        'Draw the rectangle for Cloak Research
        If Player(Current).UltraWarpResearched = True Then e.Graphics.DrawRectangle(Pens.Black, rbCloakResearch.Left - 1, rbCloakResearch.Top - 1, rbCloakResearch.Width + 1, rbCloakResearch.Height + 1)

        'Draw the rectangle for Probe & Shields
        If Player(Current).CloakingResearched = True Then
            ' Probe drive and shields unlock together on CloakingResearched, so both outlines
            ' share one If block.
            e.Graphics.DrawRectangle(Pens.Black, rbShieldsResearch.Left - 1, rbShieldsResearch.Top - 1, rbShieldsResearch.Width + 1, rbShieldsResearch.Height + 1)

            ' The outline is drawn from rbProbDriveResearch's own bounds, so moving that control
            ' in the designer moves the outline with it.
            e.Graphics.DrawRectangle(Pens.Black, rbProbDriveResearch.Left - 1, rbProbDriveResearch.Top - 1, rbProbDriveResearch.Width + 1, rbProbDriveResearch.Height + 1)
        End If

        'Draw the rectangle for worm hole
        If Player(Current).WormholeResearchAvailable = True Then e.Graphics.DrawRectangle(Pens.Black, rbWormHoleResearch.Left - 1, rbWormHoleResearch.Top - 1, rbWormHoleResearch.Width + 1, rbWormHoleResearch.Height + 1)

    End Sub

    ''' <summary>
    ''' The resource tree is a chain: Bio Hazard needs two flags, then each farm type needs the one
    ''' before it.
    ''' </summary>
    Private Sub TabPage4_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles TabPage4.Paint

        ' Filled before any outline so the outlines stay visible.
        e.Graphics.FillRectangle(Brushes.LightSlateGray, 0, 0, TabPage4.Width, TabPage4.Height)

        'Draw the rectangle for Resource Research
        e.Graphics.DrawRectangle(Pens.Black, lResourceResearch.Left - 1, lResourceResearch.Top - 1, lResourceResearch.Width + 1, lResourceResearch.Height + 1)

        'Draw the rectangle for Improved Resource Research
        e.Graphics.DrawRectangle(Pens.Black, rbImpResProdResearch.Left - 1, rbImpResProdResearch.Top - 1, rbImpResProdResearch.Width + 1, rbImpResProdResearch.Height + 1)

        'Draw the rectangle for Bio Hazard Research
        If Player(Current).BioRocketResearched = True And Player(Current).ResourcesResearched = True Then
            ' Both BioRocketResearched and ResourcesResearched must be True, and And evaluates
            ' both sides.
            e.Graphics.DrawRectangle(Pens.Black, rbBioHazardResearch.Left - 1, rbBioHazardResearch.Top - 1, rbBioHazardResearch.Width + 1, rbBioHazardResearch.Height + 1)
        End If

        'Draw the rectangle for Aqua Farm Research
        If Player(Current).BioCleanupResearched = True Then
            ' BioCleanupResearched gates Aqua here; the Barren outline below depends on
            ' AquaFarmResearched in turn.
            e.Graphics.DrawRectangle(Pens.Black, rbAquaResearch.Left - 1, rbAquaResearch.Top - 1, rbAquaResearch.Width + 1, rbAquaResearch.Height + 1)
        End If

        'Draw the rectangle for Barren Farm Research
        If Player(Current).AquaFarmResearched = True Then e.Graphics.DrawRectangle(Pens.Black, rbBarrenResearch.Left - 1, rbBarrenResearch.Top - 1, rbBarrenResearch.Width + 1, rbBarrenResearch.Height + 1)

    End Sub

    ''' <summary>
    ''' LR scanning unlocks on ScannerResearched, and two later options share DeepScannerResearched.
    ''' </summary>
    Private Sub TabPage5_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles TabPage5.Paint

        ' Drawn first so the outlines below stay visible.
        e.Graphics.FillRectangle(Brushes.LightSlateGray, 0, 0, TabPage5.Width, TabPage5.Height)

        'Draw the rectangle for Scanner Research
        e.Graphics.DrawRectangle(Pens.Black, lScannerResearch.Left - 1, lScannerResearch.Top - 1, lScannerResearch.Width + 1, lScannerResearch.Height + 1)

        'Draw the rectangle for SR Scanner Research
        e.Graphics.DrawRectangle(Pens.Black, rbSRScannerReasearch.Left - 1, rbSRScannerReasearch.Top - 1, rbSRScannerReasearch.Width + 1, rbSRScannerReasearch.Height + 1)

        'Draw the rectangle for LR Scanner Research
        If Player(Current).ScannerResearched = True Then
            ' Only the ScannerResearched flag gates this outline.
            e.Graphics.DrawRectangle(Pens.Black, rbLRScannerResearch.Left - 1, rbLRScannerResearch.Top - 1, rbLRScannerResearch.Width + 1, rbLRScannerResearch.Height + 1)
        End If

        'Draw the rectangle for SJ Device Research
        'Draw the rectangle for Warp Scanner Research
        If Player(Current).DeepScannerResearched = True Then
            ' SJ Device and Warp Scanner share one gate, so both outlines appear together.
            e.Graphics.DrawRectangle(Pens.Black, rbSJDeviceResearch.Left - 1, rbSJDeviceResearch.Top - 1, rbSJDeviceResearch.Width + 1, rbSJDeviceResearch.Height + 1)
            e.Graphics.DrawRectangle(Pens.Black, rbWarpScannerResearch.Left - 1, rbWarpScannerResearch.Top - 1, rbWarpScannerResearch.Width + 1, rbWarpScannerResearch.Height + 1)
        End If

    End Sub

    ''' <summary>
    ''' The purple tabs use connecting lines instead of outlines. Each line runs from a box's
    ''' horizontal centre at its Bottom to the next box's centre at its Top.
    ''' </summary>
    Private Sub TabPage6_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles TabPage6.Paint

        ' This fill also clears lines from an earlier paint before the connector is drawn.
        e.Graphics.FillRectangle(Brushes.MediumPurple, 0, 0, TabPage6.Width, TabPage6.Height)

        'Draw line between Signet 1 & Signet 2
        e.Graphics.DrawLine(Pens.Black, (PictureBox1.Left + PictureBox1.Right) \ 2, PictureBox1.Bottom, (PictureBox4.Left + PictureBox4.Right) \ 2, PictureBox4.Top)

    End Sub

    ''' <summary>
    ''' PictureBox8 fans out to PictureBox9 and PictureBox10, so two lines start at the same
    ''' bottom-centre point.
    ''' </summary>
    Private Sub TabPage7_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles TabPage7.Paint

        ' Background first, then connectors on top.
        e.Graphics.FillRectangle(Brushes.MediumPurple, 0, 0, TabPage7.Width, TabPage7.Height)

        'Draw line between Signet 1 & Signet 2
        e.Graphics.DrawLine(Pens.Black, (PictureBox5.Left + PictureBox5.Right) \ 2, PictureBox5.Bottom, (PictureBox8.Left + PictureBox8.Right) \ 2, PictureBox8.Top)

        'Draw line between Signet 2 & Signet 3
        e.Graphics.DrawLine(Pens.Black, (PictureBox8.Left + PictureBox8.Right) \ 2, PictureBox8.Bottom, (PictureBox9.Left + PictureBox9.Right) \ 2, PictureBox9.Top)

        'Draw line between Signet 2 & Signet 4
        e.Graphics.DrawLine(Pens.Black, (PictureBox8.Left + PictureBox8.Right) \ 2, PictureBox8.Bottom, (PictureBox10.Left + PictureBox10.Right) \ 2, PictureBox10.Top)

        'Draw line between Signet 4 & Signet 5
        e.Graphics.DrawLine(Pens.Black, (PictureBox10.Left + PictureBox10.Right) \ 2, PictureBox10.Bottom, (PictureBox11.Left + PictureBox11.Right) \ 2, PictureBox11.Top)

    End Sub

    ''' <summary>
    ''' PictureBox15 receives lines from both PictureBox13 and PictureBox14, and PictureBox16
    ''' branches to 17 and 18. Every line is computed from current control bounds, so moving a box
    ''' in the designer keeps the joins correct.
    ''' </summary>
    Private Sub TabPage8_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles TabPage8.Paint

        ' Filled first so the connectors are not covered.
        e.Graphics.FillRectangle(Brushes.MediumPurple, 0, 0, TabPage8.Width, TabPage8.Height)

        'Draw line between Cloak 1 & Cloak 2
        e.Graphics.DrawLine(Pens.Black, (PictureBox12.Left + PictureBox12.Right) \ 2, PictureBox12.Bottom, (PictureBox13.Left + PictureBox13.Right) \ 2, PictureBox13.Top)

        'Draw line between Cloak 1 & Cloak 3
        e.Graphics.DrawLine(Pens.Black, (PictureBox12.Left + PictureBox12.Right) \ 2, PictureBox12.Bottom, (PictureBox14.Left + PictureBox14.Right) \ 2, PictureBox14.Top)

        'Draw line between Cloak 2 & Cloak 4
        e.Graphics.DrawLine(Pens.Black, (PictureBox13.Left + PictureBox13.Right) \ 2, PictureBox13.Bottom, (PictureBox15.Left + PictureBox15.Right) \ 2, PictureBox15.Top)

        'Draw line between Cloak 3 & Cloak 4
        e.Graphics.DrawLine(Pens.Black, (PictureBox14.Left + PictureBox14.Right) \ 2, PictureBox14.Bottom, (PictureBox15.Left + PictureBox15.Right) \ 2, PictureBox15.Top)

        'Draw line between Cloak 4 & Cloak 6
        e.Graphics.DrawLine(Pens.Black, (PictureBox15.Left + PictureBox15.Right) \ 2, PictureBox15.Bottom, (PictureBox16.Left + PictureBox16.Right) \ 2, PictureBox16.Top)

        'Draw line between Cloak 6 & Cloak 7
        e.Graphics.DrawLine(Pens.Black, (PictureBox16.Left + PictureBox16.Right) \ 2, PictureBox16.Bottom, (PictureBox17.Left + PictureBox17.Right) \ 2, PictureBox17.Top)

        'Draw line between Cloak 6 & Cloak 8
        e.Graphics.DrawLine(Pens.Black, (PictureBox16.Left + PictureBox16.Right) \ 2, PictureBox16.Bottom, (PictureBox18.Left + PictureBox18.Right) \ 2, PictureBox18.Top)

    End Sub

    ''' <summary>
    ''' A single connector joins PictureBox19 to PictureBox22.
    ''' </summary>
    Private Sub TabPage9_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles TabPage9.Paint

        ' Filled first so the connector stays visible.
        e.Graphics.FillRectangle(Brushes.MediumPurple, 0, 0, TabPage9.Width, TabPage9.Height)

        'Draw line between AGSB 1 & AGSB 2
        e.Graphics.DrawLine(Pens.Black, (PictureBox19.Left + PictureBox19.Right) \ 2, PictureBox19.Bottom, (PictureBox22.Left + PictureBox22.Right) \ 2, PictureBox22.Top)

    End Sub

    ''' <summary>
    ''' PictureBox24 is the branch point, with lines to both PictureBox25 and PictureBox26.
    ''' </summary>
    Private Sub TabPage10_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles TabPage10.Paint

        ' Filled first so the connectors stay visible.
        e.Graphics.FillRectangle(Brushes.MediumPurple, 0, 0, TabPage10.Width, TabPage10.Height)

        'Draw line between MT 1 & MT 2
        e.Graphics.DrawLine(Pens.Black, (PictureBox23.Left + PictureBox23.Right) \ 2, PictureBox23.Bottom, (PictureBox24.Left + PictureBox24.Right) \ 2, PictureBox24.Top)

        'Draw line between MT 2 & MT 3
        e.Graphics.DrawLine(Pens.Black, (PictureBox24.Left + PictureBox24.Right) \ 2, PictureBox24.Bottom, (PictureBox25.Left + PictureBox25.Right) \ 2, PictureBox25.Top)

        'Draw line between MT 2 & MT 4
        e.Graphics.DrawLine(Pens.Black, (PictureBox24.Left + PictureBox24.Right) \ 2, PictureBox24.Bottom, (PictureBox26.Left + PictureBox26.Right) \ 2, PictureBox26.Top)

    End Sub

    ''' <summary>
    ''' One handler serves all four boxes and tells them apart by reference with Is. Each mouse move
    ''' rewrites TextBox1's position, size and text, and txtTree, for the box under the pointer.
    ''' TextBox1 is a single shared control, so the last box hovered wins.
    ''' </summary>
    Private Sub PictureBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove, PictureBox2.MouseMove, PictureBox3.MouseMove, PictureBox4.MouseMove
        ' Each branch that matches sender assigns this before it is copied into TextBox1.
        Dim Text2Display As String
        ' The box spans the tab width less 10 pixels, whichever box is hovered.
        Dim TextBoxWidth As Integer = TabPage1.Width - 10
        ' Height is 15 pixels per line, so the default 3 lines gives 45. Branches with longer text
        ' raise the count before sizing.
        Dim NoOfLines As Integer = 3

        ' Visible and BringToFront together let the box show over the picture boxes on the tab.
        TextBox1.Visible = True
        TextBox1.BringToFront()

        If sender Is PictureBox1 Then
            Text2Display = "Requirements: None" & vbCrLf & "Purchase required/available: Missile Base."
            ' The box starts 24 pixels below the hovered box's top and 11 pixels in from
            ' TabPage1's left.
            TextBox1.Location = New Point(TabPage1.Left + 11, PictureBox1.Top + 24)
            TextBox1.Size = New Size(TextBoxWidth, 15 * NoOfLines)
            TextBox1.Text = Text2Display

            ' The title is followed by whatever Tips_Display returns for this option's done and
            ' researched flags.
            txtTree.Text = "Level-1 Missiles" & Tips_Display(Player(Current).Missile1ResearchDone, Player(Current).Missile1Researched)

        ElseIf sender Is PictureBox2 Then
            ' Four lines give a 60-pixel height to fit the longer upgrade note.
            NoOfLines = 4
            Text2Display = "Requirements: Level I Missiles" & vbCrLf & "Purchase required/available: Missile Base - all existing missile bases are automatically upgraded to Level II."
            TextBox1.Location = New Point(TabPage1.Left + 11, PictureBox2.Top + 24)
            TextBox1.Size = New Size(TextBoxWidth, 15 * NoOfLines)
            TextBox1.Text = Text2Display

            ' Same pattern with the Missile2 flag pair.
            txtTree.Text = "Level-2 Missiles" & Tips_Display(Player(Current).Missile2ResearchDone, Player(Current).Missile2Researched)

        ElseIf sender Is PictureBox3 Then
            Text2Display = "Requirements: Level II Missiles" & vbCrLf & "Purchase required/available: Planetary Shield."
            TextBox1.Location = New Point(TabPage1.Left + 11, PictureBox3.Top + 24)
            TextBox1.Size = New Size(TextBoxWidth, 15 * NoOfLines)
            TextBox1.Text = Text2Display

            ' Uses the default three lines, 45 pixels, and the Shield flag pair.
            txtTree.Text = "Planetary shield" & Tips_Display(Player(Current).ShieldResearchDone, Player(Current).ShieldResearched)

        ElseIf sender Is PictureBox4 Then
            ' Five lines give a 75-pixel height for the longest text.
            NoOfLines = 5
            Text2Display = "Requirements: Planetary Shield" & vbCrLf & "Purchase required/available: Plasma Shield - all existing planetary shields are automatically upgraded to Plasma Shields."
            ' This box is placed above the picture instead of below it. With Top 300, it runs from
            ' 233 to 308, covering the picture's top 8 pixels.
            TextBox1.Location = New Point(TabPage1.Left + 11, PictureBox4.Top - 67)
            TextBox1.Size = New Size(TextBoxWidth, 15 * NoOfLines)
            TextBox1.Text = Text2Display

            ' Uses the PlasmaShield flag pair for the tree text.
            txtTree.Text = "Plasma shield" & Tips_Display(Player(Current).PlasmaShieldResearchDone, Player(Current).PlasmaShieldResearched)

        End If

    End Sub

End Class
