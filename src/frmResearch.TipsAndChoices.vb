' Runs the research screen: it shows hover tips for the tech-tree pictures and handles choosing a
' technology to research. Moving the pointer over a tree picture shows the floating TextBox1 with
' that technology's requirements and purchase notes, sized and placed relative to the picture, and
' writes the technology name plus the result of Tips_Display for the current player into txtTree.
' Moving over tab pages or tab controls hides the tip again. Clicking a research radio button goes
' through Research_Options, which either refuses the choice or fills the amount panel with the
' cost and a scrollbar limit based on resources. Switching main tabs resets every choice through
' Clear_Options.
Partial Public Class frmResearch
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One handler serves seven pictures, and the sender's identity picks the branch. In every
    ''' branch Height is a line count and the tip is 15 pixels tall per line, so Height 5 gives 75
    ''' pixels and Height 8 gives 120. Tips for upper pictures start 24 pixels below the picture's
    ''' top. Lower pictures get their tip above instead, and the offset is always 8 - 15*Height: for
    ''' example, 8 lines give 120 - 112 = 8. If a Height is changed, its negative offset must change
    ''' with it.
    ''' </summary>
    Private Sub PictureBox5_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox5.MouseMove, PictureBox6.MouseMove, PictureBox7.MouseMove, PictureBox8.MouseMove, PictureBox9.MouseMove, PictureBox10.MouseMove, PictureBox11.MouseMove
        Dim the_text As String
        ' The tip spans TabPage1 less 10 pixels and starts at TabPage1.Left + 11, whichever tab
        ' actually holds the picture.
        Dim width As Integer = TabPage1.Width - 10
        ' The default of 3 is overwritten in every branch, so it only matters if a sender reaches
        ' no branch.
        Dim Height As Integer = 3
        ' The tip is shown before the branch test. If a picture is added to the Handles list
        ' without its own branch, the tip reappears with its previous text and position.
        TextBox1.Visible = True
        TextBox1.BringToFront()

        If sender Is PictureBox5 Then
            Height = 5
            ' The two parts are joined with vbCrLf, and the wrapped text has to fit within the
            ' five 15-pixel lines set above; longer text needs a larger Height.
            the_text = "Requirements: None" & vbCrLf & "Purchase Available/Required: None - troops are automatically outfitted with the new weapons, increasing their combat strength."
            TextBox1.Location = New Point(TabPage1.Left + 11, PictureBox5.Top + 24)
            TextBox1.Size = New Size(width, 15 * Height)
            TextBox1.Text = the_text
            ' Tips_Display takes the technology's Done counter first and its Researched flag
            ' second. This is the reverse of the order Research_Options uses, so check the order
            ' when copying a branch.
            txtTree.Text = "Laser Rifle" & Tips_Display(Player(Current).LaserResearchDone, Player(Current).LaserResearched)
        ElseIf sender Is PictureBox6 Then
            Height = 5
            the_text = "Requirements: Laser Rifle research" & vbCrLf & "Purchase Available/Required: None - troops are automatically outfitted with the new weapons, further increasing their combat strength."
            TextBox1.Location = New Point(TabPage1.Left + 11, PictureBox6.Top + 24)
            TextBox1.Size = New Size(width, 15 * Height)
            TextBox1.Text = the_text
            txtTree.Text = "Plasma Rifle" & Tips_Display(Player(Current).PlasmaResearchDone, Player(Current).PlasmaResearched)
        ElseIf sender Is PictureBox7 Then
            Height = 5
            the_text = "Requirements: Plasma Rifle research" & vbCrLf & "Purchase Available/Required: Mechs can be produced and placed on any planet, and are required for sabotage missions."
            TextBox1.Location = New Point(TabPage1.Left + 11, PictureBox7.Top + 24)
            TextBox1.Size = New Size(width, 15 * Height)
            TextBox1.Text = the_text
            txtTree.Text = "Assault Mechs" & Tips_Display(Player(Current).MechResearchDone, Player(Current).MechResearched)
        ElseIf sender Is PictureBox8 Then
            Height = 8
            ' This text is longer, so it gets eight lines (120 pixels) instead of five.
            the_text = "Requirements: Mechanized Assault Units, Level II Missiles" & vbCrLf & "Purchase Available/Required: Biohazard rockets can be launched from any planet to enemy planets within range. Troops on the planet will die from contamination until the planet is detoxified."
            TextBox1.Location = New Point(TabPage1.Left + 11, PictureBox8.Top + 24)
            TextBox1.Size = New Size(width, 15 * Height)
            TextBox1.Text = the_text
            txtTree.Text = "Biohazard Rockets" & Tips_Display(Player(Current).BioRocketResearchDone, Player(Current).BioRocketResearched)
        ElseIf sender Is PictureBox9 Then
            Height = 5
            the_text = "Requirements: Biohazard Rocket research" & vbCrLf & "Purchase Available/Required: None - this research extends the range of new Biohazard rockets."
            ' This is the first picture whose tip is placed above it: 5 lines give 75 pixels, and
            ' 75 - 67 puts the tip's bottom 8 pixels below the picture's top.
            TextBox1.Location = New Point(TabPage1.Left + 11, PictureBox9.Top - 67)
            TextBox1.Size = New Size(width, 15 * Height)
            TextBox1.Text = the_text
            txtTree.Text = "Long-Range BioRockets" & Tips_Display(Player(Current).LongBioResearchDone, Player(Current).LongBioResearched)
        ElseIf sender Is PictureBox10 Then
            Height = 8
            the_text = "Requirements: BioHazard Rocket research" & vbCrLf & "Purchase Available/Required: Mech-disabling Ion beams can be sent from any planet to enemy planets within range, destroying mechanized assault units while leaving troops unaffected."
            ' 8 lines give 120 pixels and start 112 above, so the bottom again lands at Top + 8.
            TextBox1.Location = New Point(TabPage1.Left + 11, PictureBox10.Top - 112)
            TextBox1.Size = New Size(width, 15 * Height)
            TextBox1.Text = the_text
            txtTree.Text = "Ion Beam" & Tips_Display(Player(Current).BeamResearchDone, Player(Current).BeamResearched)
        ElseIf sender Is PictureBox11 Then
            Height = 4
            the_text = "Requirements: Ion Beam research" & vbCrLf & "Purchase Available/Required: None - this research extends the range of new ion beams."
            ' 4 lines give 60 pixels, so the offset is 52 to keep the same Top + 8 bottom edge.
            TextBox1.Location = New Point(TabPage1.Left + 11, PictureBox11.Top - 52)
            TextBox1.Size = New Size(width, 15 * Height)
            TextBox1.Text = the_text
            txtTree.Text = "Long-Range Ion Beam" & Tips_Display(Player(Current).LongBeamResearchDone, Player(Current).LongBeamResearched)
        End If
    End Sub

    ''' <summary>
    ''' This is the ship branch of the tree and uses the same sizing and placement rules as the
    ''' handler above: 15 pixels per line, 24 below for upper pictures, and 8 - 15*Height for the
    ''' lower ones.
    ''' </summary>
    Private Sub PictureBox12_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox12.MouseMove, PictureBox13.MouseMove, PictureBox14.MouseMove, PictureBox15.MouseMove, PictureBox16.MouseMove, PictureBox17.MouseMove, PictureBox18.MouseMove
        Dim the_text As String
        Dim width As Integer = TabPage1.Width - 10
        Dim Height As Integer = 3
        TextBox1.Visible = True
        TextBox1.BringToFront()

        If sender Is PictureBox12 Then
            ' Two lines (30 pixels) is the smallest tip; it fits the one-word purchase note.
            Height = 2
            the_text = "Requirements: None" & vbCrLf & "Purchase Available/Required: None."
            TextBox1.Location = New Point(TabPage1.Left + 11, PictureBox12.Top + 24)
            TextBox1.Size = New Size(width, 15 * Height)
            TextBox1.Text = the_text
            txtTree.Text = "Level-1 Shields" & Tips_Display(Player(Current).ShipShield1ResearchDone, Player(Current).ShipShield1Researched)
        ElseIf sender Is PictureBox13 Then
            Height = 4
            the_text = "Requirements: Level I Shields" & vbCrLf & "Purchase Available/Required: None - new ships are automatically upgraded."
            TextBox1.Location = New Point(TabPage1.Left + 11, PictureBox13.Top + 24)
            TextBox1.Size = New Size(width, 15 * Height)
            TextBox1.Text = the_text
            txtTree.Text = "Level-2 Shields" & Tips_Display(Player(Current).ShipShield2ResearchDone, Player(Current).ShipShield2Researched)
        ElseIf sender Is PictureBox14 Then
            Height = 5
            the_text = "Requirements: Level I Shields" & vbCrLf & "Purchase Available/Required: None - new ships are able to carry more than 25 troops and/or mechs onboard."
            TextBox1.Location = New Point(TabPage1.Left + 11, PictureBox14.Top + 24)
            TextBox1.Size = New Size(width, 15 * Height)
            TextBox1.Text = the_text
            txtTree.Text = "Expanded Ship" & Tips_Display(Player(Current).BigShipResearchDone, Player(Current).BigShipResearched)
        ElseIf sender Is PictureBox15 Then
            Height = 7
            ' The requirement text itself wraps, so seven lines (105 pixels) are reserved.
            the_text = "Requirements: Level II Shields or Expanded Ship Capacity, Plus Level II Missiles and Assault Mechs" & vbCrLf & "Purchase Available/Required: 7 resources/launch: Ships are able to travel farther each turn along the warp path."
            TextBox1.Location = New Point(TabPage1.Left + 11, PictureBox15.Top + 24)
            TextBox1.Size = New Size(width, 15 * Height)
            TextBox1.Text = the_text
            txtTree.Text = "Ultra-Warp Engines" & Tips_Display(Player(Current).UltraWarpResearchDone, Player(Current).UltraWarpResearched)
        ElseIf sender Is PictureBox16 Then
            Height = 6
            the_text = "Requirements: Ultra-warp Ship Engines" & vbCrLf & "Purchase Available/Required: The cloaking device must be outfitted on each ship that uses it, at a cost of 3 resources."
            ' 6 lines give 90 pixels, and 90 - 82 leaves the bottom edge 8 pixels into the
            ' picture, matching the other tips placed above.
            TextBox1.Location = New Point(TabPage1.Left + 11, PictureBox16.Top - 82)
            TextBox1.Size = New Size(width, 15 * Height)
            TextBox1.Text = the_text
            txtTree.Text = "Cloaking Device" & Tips_Display(Player(Current).CloakingResearchDone, Player(Current).CloakingResearched)
        ElseIf sender Is PictureBox17 Then
            Height = 6
            the_text = "Requirements: Plasma Rifles & Cloaking Device" & vbCrLf & "Purchase Available/Required: None - All ships are equipped with the new shields, greatly increasing their combat strength."
            TextBox1.Location = New Point(TabPage1.Left + 11, PictureBox17.Top - 82)
            TextBox1.Size = New Size(width, 15 * Height)
            TextBox1.Text = the_text
            txtTree.Text = "Ship Plasma Shields" & Tips_Display(Player(Current).PlasmaShipShieldResearchDone, Player(Current).PlasmaShipShieldResearched)
        ElseIf sender Is PictureBox18 Then
            Height = 6
            the_text = "Requirements: Ultra-warp Ship Engines & Cloaking Device" & vbCrLf & "Purchase Available/Required: None - All ships are outfitted with the new drive, allowing them to land at any point along the warp path."
            TextBox1.Location = New Point(TabPage1.Left + 11, PictureBox18.Top - 82)
            TextBox1.Size = New Size(width, 15 * Height)
            TextBox1.Text = the_text
            txtTree.Text = "Probability Drive" & Tips_Display(Player(Current).ProbabilityResearchDone, Player(Current).ProbabilityResearched)
        End If
    End Sub

    ''' <summary>
    ''' This is the planet-development branch of the tree and uses the same sizing and placement
    ''' rules; only PictureBox22 gets its tip above.
    ''' </summary>
    Private Sub PictureBox19_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox19.MouseMove, PictureBox20.MouseMove, PictureBox21.MouseMove, PictureBox22.MouseMove
        Dim the_text As String
        Dim width As Integer = TabPage1.Width - 10
        Dim Height As Integer = 3
        TextBox1.Visible = True
        TextBox1.BringToFront()

        If sender Is PictureBox19 Then
            Height = 5
            the_text = "Requirements: None" & vbCrLf & "Purchase Available/Required: One factory can be purchased per planet to increase the number of resources produced each turn."
            TextBox1.Location = New Point(TabPage1.Left + 11, PictureBox19.Top + 24)
            TextBox1.Size = New Size(width, 15 * Height)
            TextBox1.Text = the_text
            ' The flag is passed as ResourcesResearched, with the plural, while the counter is
            ' ResourceResearchDone; both belong to this technology.
            txtTree.Text = "Imp. Resource Prod." & Tips_Display(Player(Current).ResourceResearchDone, Player(Current).ResourcesResearched)
        ElseIf sender Is PictureBox20 Then
            Height = 6
            the_text = "Requirements: Biohazard Rocket research" & vbCrLf & "Purchase Available/Required: Planets that have been hit by Biohazard Rockets can be detoxified to allow troops to survive."
            TextBox1.Location = New Point(TabPage1.Left + 11, PictureBox20.Top + 24)
            TextBox1.Size = New Size(width, 15 * Height)
            TextBox1.Text = the_text
            txtTree.Text = "BioHazard DeToxi." & Tips_Display(Player(Current).BioCleanupResearchDone, Player(Current).BioCleanupResearched)
        ElseIf sender Is PictureBox21 Then
            Height = 6
            the_text = "Requirements: Biohazard Detoxification research" & vbCrLf & "Purchase Available/Required: Planets with Improved Resource Production Factories can add AquaFarms to further increase production."
            TextBox1.Location = New Point(TabPage1.Left + 11, PictureBox21.Top + 24)
            TextBox1.Size = New Size(width, 15 * Height)
            TextBox1.Text = the_text
            txtTree.Text = "AquaFarm Facility" & Tips_Display(Player(Current).AquaFarmResearchDone, Player(Current).AquaFarmResearched)
        ElseIf sender Is PictureBox22 Then
            Height = 6
            the_text = "Requirements: Biohazard Detoxification research" & vbCrLf & "Purchase Available/Required: After detoxification, planets must have their atmospheres restored to allow resource production to resume."
            ' Same 6-line, -82 placement used for every six-line tip shown above its picture.
            TextBox1.Location = New Point(TabPage1.Left + 11, PictureBox22.Top - 82)
            TextBox1.Size = New Size(width, 15 * Height)
            TextBox1.Text = the_text
            txtTree.Text = "ReGen. Barren Environ." & Tips_Display(Player(Current).RegenerationResearchDone, Player(Current).RegenerationResearched)
        End If
    End Sub

    ''' <summary>
    ''' This is the scanner branch of the tree; the last two pictures show their tips above.
    ''' </summary>
    Private Sub PictureBox23_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox23.MouseMove, PictureBox24.MouseMove, PictureBox25.MouseMove, PictureBox26.MouseMove
        Dim the_text As String
        Dim width As Integer = TabPage1.Width - 10
        Dim Height As Integer = 3
        TextBox1.Visible = True
        TextBox1.BringToFront()

        If sender Is PictureBox23 Then
            Height = 5
            the_text = "Requirements: None" & vbCrLf & "Purchase Available/Required: Each planet can have a scanner, which shows the military strength of surrounding planets."
            TextBox1.Location = New Point(TabPage1.Left + 11, PictureBox23.Top + 24)
            TextBox1.Size = New Size(width, 15 * Height)
            TextBox1.Text = the_text
            ' The first scanner entry has no requirement, so only its purchase note drives the
            ' five-line height.
            txtTree.Text = "Short-Range Scanner" & Tips_Display(Player(Current).ScannerResearchDone, Player(Current).ScannerResearched)
        ElseIf sender Is PictureBox24 Then
            Height = 6
            the_text = "Requirements: Short-range Scanner research" & vbCrLf & "Purchase Available/Required: None - all new and existing scanners are automatically upgraded to long-range capabilities."
            TextBox1.Location = New Point(TabPage1.Left + 11, PictureBox24.Top + 24)
            TextBox1.Size = New Size(width, 15 * Height)
            TextBox1.Text = the_text
            txtTree.Text = "Long-Range Scanner" & Tips_Display(Player(Current).DeepScannerResearchDone, Player(Current).DeepScannerResearched)
        ElseIf sender Is PictureBox25 Then
            Height = 6
            the_text = "Requirements: Long-range Scanner research" & vbCrLf & "Purchase Available/Required: Each planet can have a scanner jamming device, which can prevent the other player from scanning the planet."
            TextBox1.Location = New Point(TabPage1.Left + 11, PictureBox25.Top - 82)
            TextBox1.Size = New Size(width, 15 * Height)
            TextBox1.Text = the_text
            txtTree.Text = "Scanner Jamming" & Tips_Display(Player(Current).JammerResearchDone, Player(Current).JammerResearched)
        ElseIf sender Is PictureBox26 Then
            Height = 6
            the_text = "Requirements: Long-range Scanner research" & vbCrLf & "Purchase Available/Required: None - shows possible landing sites for enemy ships, and helps to reveal ships with cloaking devices."
            TextBox1.Location = New Point(TabPage1.Left + 11, PictureBox26.Top - 82)
            TextBox1.Size = New Size(width, 15 * Height)
            TextBox1.Text = the_text
            txtTree.Text = "Warp Scanner" & Tips_Display(Player(Current).WarpScannerResearchDone, Player(Current).WarpScannerResearched)
        End If
    End Sub

    ''' <summary>
    ''' A picture's MouseMove does not reach its containing page, so the tip stays up while the
    ''' pointer is over a picture and hides as soon as it reaches the bare page.
    ''' </summary>
    Private Sub TabPage6_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TabPage6.MouseMove
        TextBox1.Visible = False
    End Sub

    Private Sub TabPage7_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TabPage7.MouseMove
        TextBox1.Visible = False
    End Sub

    Private Sub TabPage8_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TabPage8.MouseMove
        TextBox1.Visible = False
    End Sub

    Private Sub TabPage9_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TabPage9.MouseMove
        TextBox1.Visible = False
    End Sub

    Private Sub TabPage10_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TabPage10.MouseMove
        TextBox1.Visible = False
    End Sub

    ''' <summary>
    ''' This covers the pointer crossing the tab strip itself, which none of the page handlers see.
    ''' </summary>
    Private Sub TabControl1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TabControl1.MouseMove
        TextBox1.Visible = False
    End Sub

    Private Sub TabControl2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TabControl2.MouseMove
        TextBox1.Visible = False
    End Sub

    ''' <summary>
    ''' The flag is written before the parent form is shown. Hide keeps this form instance and its
    ''' control state for the next time it is shown.
    ''' </summary>
    Private Sub cmdBackResearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBackResearch.Click
        Non_Activate = "SameBattle"
        frmParentResearch.Show()
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Changing a TabControl2 page only hides the tip; chosen options survive.
    ''' </summary>
    Private Sub TabControl2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl2.SelectedIndexChanged
        TextBox1.Visible = False
    End Sub

    ''' <summary>
    ''' Changing the main tab discards any selection in progress, so a cost from one tab cannot
    ''' carry over to another.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        Clear_Options()
    End Sub

    ''' <summary>
    ''' Resets the amount panel and every research radio button. Each button is unchecked by name,
    ''' so a new button added to the form must also be added here, or it will stay selected after a
    ''' reset. pAmount is only disabled here; the panel visibility set by Research_Options is left
    ''' as it is.
    ''' </summary>
    Private Sub Clear_Options()
        ' The scrollbar value is reset before the text fields are cleared, so any handler it
        ' triggers sees a zero amount.
        hsbAmount.Value = 0
        txtCostPerTeam.Text = ""
        txtTotal.Text = ""
        txtAvailResource.Text = ""
        lName.Text = ""
        pAmount.Enabled = False
        rbMissileBase1Research.Checked = False
        rbMissileBase2Research.Checked = False
        rbPlanetShieldResearch.Checked = False
        rbPlasmaShieldResearch.Checked = False
        rbLaserResearch.Checked = False
        rbPlasmaResearch.Checked = False
        rbMechResearch.Checked = False
        rbBioResearch.Checked = False
        rbLongBioResearch.Checked = False
        rbIonResearch.Checked = False
        rbLongIonResearch.Checked = False
        rbShields1Research.Checked = False
        rbShields2Research.Checked = False
        rbShipCapacityResearch.Checked = False
        rbUltraWarpResearch.Checked = False
        rbCloakResearch.Checked = False
        rbShieldsResearch.Checked = False
        rbProbDriveResearch.Checked = False
        rbWormHoleResearch.Checked = False
        rbImpResProdResearch.Checked = False
        rbBioHazardResearch.Checked = False
        rbAquaResearch.Checked = False
        rbBarrenResearch.Checked = False
        rbSRScannerReasearch.Checked = False
        rbLRScannerResearch.Checked = False
        rbSJDeviceResearch.Checked = False
        rbWarpScannerResearch.Checked = False
    End Sub

    ''' <summary>
    ''' Gives one of three outcomes: already researched, research under way, or a cost offer. The
    ''' offer is limited further by whether resources cover one unit. researched and research_done
    ''' are passed ByRef but are only read here.
    ''' </summary>
    Private Sub Research_Options(ByVal message_label As String, ByRef researched As Boolean, ByRef research_done As Integer, ByVal cost As Integer)
        ' The ownership check runs first, so a technology that is both researched and counted as
        ' in progress shows the "already have" message.
        If researched = True Then
            PlaySound(GetPath() & "\Quiet.wav")
            MessageBox.Show("You already have this technology")
            Clear_Options()
            Exit Sub
        Else
            ' Any positive counter means research is under way; zero or a negative counter allows
            ' a new purchase.
            If research_done > 0 Then
                PlaySound(GetPath() & "\button3.wav")
                MessageBox.Show("Research Underway", "Project Cancelled", MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1)
                Clear_Options()
                Exit Sub
            Else
                ' UnitCost is stored outside this method, so it stays set after the method
                ' returns, even when the player turns out to lack the resources.
                UnitCost = cost
                txtCostPerTeam.Text = CStr(UnitCost)
                txtAvailResource.Text = CStr(Player(Current).NumResources)
                lName.Text = message_label

                ' Using >= means having exactly the cost still allows one unit.
                If Player(Current).NumResources >= UnitCost Then
                    pAmount.Enabled = True
                    ' Value is reset before Maximum changes so the old position cannot go past the
                    ' new limit.
                    hsbAmount.Value = 0
                    txtCostPerTeam.Text = CStr(UnitCost)
                    txtAvailResource.Text = CStr(Player(Current).NumResources)
                    ' "/" divides as floating point, so Floor is needed. With 37 resources and
                    ' cost 10, 37/10 = 3.7 floors to 3. CInt alone would round this to 4, which
                    ' the player cannot afford.
                    hsbAmount.Maximum = CInt(Math.Floor(Player(Current).NumResources / UnitCost))
                Else
                    ' Clear_Options blanks the cost and resource fields that were just filled and
                    ' disables pAmount, so the check below does not show the panel.
                    MessageBox.Show("Insufficient Resources for Research", "Project Cancelled", MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1)
                    Clear_Options()
                End If
                ' pAmount.Enabled is the only signal of which branch ran above: enabled means the
                ' offer was accepted.
                If pAmount.Enabled = True Then
                    Panel1.Visible = False
                    Panel3.Visible = False
                    pAmount.Visible = True
                    ' The amount panel is moved to the form's corner and brought to the front, and
                    ' Panel1 and Panel3 are hidden so it is not covered.
                    pAmount.Left = 0
                    pAmount.Top = 0
                    pAmount.BringToFront()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each research handler passes its display label, the current player's flag and counter for
    ''' that technology, and a fixed cost per unit. The costs shown are 10, 15 and 25 resources.
    ''' </summary>
    Private Sub rbMissileBase1Research_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbMissileBase1Research.Click
        ' At cost 10, a player with 25 resources gets a scrollbar maximum of Floor(2.5) = 2.
        Research_Options("Missile Base - Level I", Player(Current).Missile1Researched, Player(Current).Missile1ResearchDone, 10)
    End Sub

    Private Sub rbMissileBase2Research_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbMissileBase2Research.Click
        Research_Options("Missile Base - Level II", Player(Current).Missile2Researched, Player(Current).Missile2ResearchDone, 15)
    End Sub

    Private Sub rbPlanetShieldResearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbPlanetShieldResearch.Click
        Research_Options("Planetary Shield", Player(Current).ShieldResearched, Player(Current).ShieldResearchDone, 15)
    End Sub

    Private Sub rbPlasmaShieldResearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbPlasmaShieldResearch.Click
        Research_Options("Plasma Shield", Player(Current).PlasmaShieldResearched, Player(Current).PlasmaShieldResearchDone, 15)
    End Sub

    Private Sub rbLaserResearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbLaserResearch.Click
        Research_Options("Laser Rifle", Player(Current).LaserResearched, Player(Current).LaserResearchDone, 10)
    End Sub

    Private Sub rbPlasmaResearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbPlasmaResearch.Click
        Research_Options("Plasma Rifle", Player(Current).PlasmaResearched, Player(Current).PlasmaResearchDone, 15)
    End Sub

    Private Sub rbMechResearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbMechResearch.Click
        Research_Options("Mechanized Assault Troops", Player(Current).MechResearched, Player(Current).MechResearchDone, 15)
    End Sub

    Private Sub rbBioResearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbBioResearch.Click
        ' At cost 25, a player with 24 resources gets the "Insufficient Resources" message instead
        ' of the amount panel.
        Research_Options("BioHazard Rocket", Player(Current).BioRocketResearched, Player(Current).BioRocketResearchDone, 25)
    End Sub

    Private Sub rbLongBioResearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbLongBioResearch.Click
        Research_Options("Long-Range BioHazard Rocket", Player(Current).LongBioResearched, Player(Current).LongBioResearchDone, 25)
    End Sub

    Private Sub rbIonResearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbIonResearch.Click
        ' Ion Beam passes its Beam-named fields, the same pair the PictureBox10 tip reads.
        Research_Options("Ion Beam", Player(Current).BeamResearched, Player(Current).BeamResearchDone, 25)
    End Sub

End Class
