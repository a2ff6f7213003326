' Paints the research screen, where each tile stands for one research item. A tile gets a solid
' red fill when the current player has finished that item, then a bold 8-point sans-serif caption
' and a one-pixel black border. Each group of tiles shares one Paint handler, which finds the tile
' by comparing sender with the form's picture boxes. Every handler reads Player(Current) at paint
' time, so the tiles show whichever player Current indexes when the repaint happens, and they only
' change when a repaint is raised after the flags change. TabPage1's handler fills the page
' background and frames the option controls, framing each later option only once its prerequisite
' flag is set.
Partial Public Class frmResearch
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One handler serves four tiles. It matches sender by reference with Is, so a control that
    ''' raises Paint here without matching any branch gets nothing drawn. In each branch the steps
    ''' run fill, then caption, then border, so the red fill never covers the text or outline.
    ''' </summary>
    Private Sub PictureBox1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBox1.Paint, PictureBox2.Paint, PictureBox3.Paint, PictureBox4.Paint

        ' Each branch uses its own box's Width and Height, so a tile can be resized in the
        ' designer without changing this code.
        If sender Is PictureBox1 Then

            ' The fill covers the box's whole client area. When the flag is False nothing is
            ' filled, and the picture box's own background shows through.
            If Player(Current).Missile1Researched = True Then e.Graphics.FillRectangle(New SolidBrush(Color.Red), 0, 0, PictureBox1.Width, PictureBox1.Height)

            ' The caption starts 5 pixels in and 2 down from the top-left corner. The leading
            ' spaces in the caption string shift it further right to roughly centre it, so
            ' trimming them moves the text.
            e.Graphics.DrawString(" Level-1 Missiles", New Font(FontFamily.GenericSansSerif, 8, FontStyle.Bold), New SolidBrush(Color.Black), 5, 2)
            ' Width - 1 and Height - 1 keep the right and bottom edges of the outline inside the
            ' box. A rectangle drawn with a one-pixel pen covers x to x + width inclusive. For a
            ' 100 by 20 box the outline runs from (0,0) to (99,19), the last visible column and
            ' row. Passing the full size would push those two edges one pixel outside and clip
            ' them away.
            e.Graphics.DrawRectangle(New Pen(Color.Black), 0, 0, PictureBox1.Width - 1, PictureBox1.Height - 1)

        ElseIf sender Is PictureBox2 Then

            ' Same pattern as the first tile, keyed on the second missile flag.
            If Player(Current).Missile2Researched = True Then e.Graphics.FillRectangle(New SolidBrush(Color.Red), 0, 0, PictureBox2.Width, PictureBox2.Height)

            e.Graphics.DrawString(" Level-2 Missiles", New Font(FontFamily.GenericSansSerif, 8, FontStyle.Bold), New SolidBrush(Color.Black), 5, 2)
            e.Graphics.DrawRectangle(New Pen(Color.Black), 0, 0, PictureBox2.Width - 1, PictureBox2.Height - 1)

        ElseIf sender Is PictureBox3 Then

            ' Keyed on the planetary shield flag. TabPage1_Paint uses the same flag to decide
            ' whether the plasma shield option gets framed.
            If Player(Current).ShieldResearched = True Then e.Graphics.FillRectangle(New SolidBrush(Color.Red), 0, 0, PictureBox3.Width, PictureBox3.Height)

            e.Graphics.DrawString("Planetary Shields", New Font(FontFamily.GenericSansSerif, 8, FontStyle.Bold), New SolidBrush(Color.Black), 5, 2)
            e.Graphics.DrawRectangle(New Pen(Color.Black), 0, 0, PictureBox3.Width - 1, PictureBox3.Height - 1)

        ElseIf sender Is PictureBox4 Then

            ' The plasma shield tile follows the same fill-caption-border order.
            If Player(Current).PlasmaShieldResearched = True Then e.Graphics.FillRectangle(New SolidBrush(Color.Red), 0, 0, PictureBox4.Width, PictureBox4.Height)

            e.Graphics.DrawString(" Plasma Shields", New Font(FontFamily.GenericSansSerif, 8, FontStyle.Bold), New SolidBrush(Color.Black), 5, 2)
            e.Graphics.DrawRectangle(New Pen(Color.Black), 0, 0, PictureBox4.Width - 1, PictureBox4.Height - 1)

        End If

    End Sub

    ''' <summary>
    ''' Shared handler for seven tiles. The per-branch steps are the same as in the first handler.
    ''' </summary>
    Private Sub PictureBox5_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBox5.Paint, PictureBox6.Paint, PictureBox7.Paint, PictureBox8.Paint, PictureBox9.Paint, PictureBox10.Paint, PictureBox11.Paint

        If sender Is PictureBox5 Then

            ' Red here means LaserResearched is True for the current player.
            If Player(Current).LaserResearched = True Then e.Graphics.FillRectangle(New SolidBrush(Color.Red), 0, 0, PictureBox5.Width, PictureBox5.Height)

            e.Graphics.DrawString("    Laser Rifle", New Font(FontFamily.GenericSansSerif, 8, FontStyle.Bold), New SolidBrush(Color.Black), 5, 2)
            e.Graphics.DrawRectangle(New Pen(Color.Black), 0, 0, PictureBox5.Width - 1, PictureBox5.Height - 1)

        ElseIf sender Is PictureBox6 Then

            If Player(Current).PlasmaResearched = True Then e.Graphics.FillRectangle(New SolidBrush(Color.Red), 0, 0, PictureBox6.Width, PictureBox6.Height)

            e.Graphics.DrawString("   Plasma Rifle", New Font(FontFamily.GenericSansSerif, 8, FontStyle.Bold), New SolidBrush(Color.Black), 5, 2)
            e.Graphics.DrawRectangle(New Pen(Color.Black), 0, 0, PictureBox6.Width - 1, PictureBox6.Height - 1)

        ElseIf sender Is PictureBox7 Then

            If Player(Current).MechResearched = True Then e.Graphics.FillRectangle(New SolidBrush(Color.Red), 0, 0, PictureBox7.Width, PictureBox7.Height)

            e.Graphics.DrawString("  Assault Mechs", New Font(FontFamily.GenericSansSerif, 8, FontStyle.Bold), New SolidBrush(Color.Black), 5, 2)
            e.Graphics.DrawRectangle(New Pen(Color.Black), 0, 0, PictureBox7.Width - 1, PictureBox7.Height - 1)

        ElseIf sender Is PictureBox8 Then

            If Player(Current).BioRocketResearched = True Then e.Graphics.FillRectangle(New SolidBrush(Color.Red), 0, 0, PictureBox8.Width, PictureBox8.Height)

            e.Graphics.DrawString("BioHazard Rockets", New Font(FontFamily.GenericSansSerif, 8, FontStyle.Bold), New SolidBrush(Color.Black), 5, 2)
            e.Graphics.DrawRectangle(New Pen(Color.Black), 0, 0, PictureBox8.Width - 1, PictureBox8.Height - 1)

        ElseIf sender Is PictureBox9 Then

            If Player(Current).LongBioResearched = True Then e.Graphics.FillRectangle(New SolidBrush(Color.Red), 0, 0, PictureBox9.Width, PictureBox9.Height)

            ' vbCrLf splits the caption over two lines, and DrawString honours the break. The box
            ' has to be tall enough for two 8-point lines, or the second line is cut off at the
            ' box's bottom edge.
            e.Graphics.DrawString("    Long-Range" & vbCrLf & "    BioRockets", New Font(FontFamily.GenericSansSerif, 8, FontStyle.Bold), New SolidBrush(Color.Black), 5, 2)
            e.Graphics.DrawRectangle(New Pen(Color.Black), 0, 0, PictureBox9.Width - 1, PictureBox9.Height - 1)

        ElseIf sender Is PictureBox10 Then

            If Player(Current).BeamResearched = True Then e.Graphics.FillRectangle(New SolidBrush(Color.Red), 0, 0, PictureBox10.Width, PictureBox10.Height)

            ' This caption has no leading spaces, so it sits at the 5-pixel offset alone.
            e.Graphics.DrawString("Ion Beam", New Font(FontFamily.GenericSansSerif, 8, FontStyle.Bold), New SolidBrush(Color.Black), 5, 2)
            e.Graphics.DrawRectangle(New Pen(Color.Black), 0, 0, PictureBox10.Width - 1, PictureBox10.Height - 1)

        ElseIf sender Is PictureBox11 Then

            If Player(Current).LongBeamResearched = True Then e.Graphics.FillRectangle(New SolidBrush(Color.Red), 0, 0, PictureBox11.Width, PictureBox11.Height)

            ' A two-line caption like the one above, with both lines indented by spaces.
            e.Graphics.DrawString("    Long-Range" & vbCrLf & "    Ion Beam", New Font(FontFamily.GenericSansSerif, 8, FontStyle.Bold), New SolidBrush(Color.Black), 5, 2)
            e.Graphics.DrawRectangle(New Pen(Color.Black), 0, 0, PictureBox11.Width - 1, PictureBox11.Height - 1)

        End If

    End Sub

    ''' <summary>
    ''' Shared handler for seven tiles.
    ''' </summary>
    Private Sub PictureBox12_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBox12.Paint, PictureBox13.Paint, PictureBox14.Paint, PictureBox15.Paint, PictureBox16.Paint, PictureBox17.Paint, PictureBox18.Paint

        If sender Is PictureBox12 Then

            If Player(Current).ShipShield1Researched = True Then e.Graphics.FillRectangle(New SolidBrush(Color.Red), 0, 0, PictureBox12.Width, PictureBox12.Height)

            e.Graphics.DrawString(" Level-1 Shields", New Font(FontFamily.GenericSansSerif, 8, FontStyle.Bold), New SolidBrush(Color.Black), 5, 2)
            e.Graphics.DrawRectangle(New Pen(Color.Black), 0, 0, PictureBox12.Width - 1, PictureBox12.Height - 1)

        ElseIf sender Is PictureBox13 Then

            If Player(Current).ShipShield2Researched = True Then e.Graphics.FillRectangle(New SolidBrush(Color.Red), 0, 0, PictureBox13.Width, PictureBox13.Height)

            e.Graphics.DrawString(" Level-2 Shields", New Font(FontFamily.GenericSansSerif, 8, FontStyle.Bold), New SolidBrush(Color.Black), 5, 2)
            e.Graphics.DrawRectangle(New Pen(Color.Black), 0, 0, PictureBox13.Width - 1, PictureBox13.Height - 1)

        ElseIf sender Is PictureBox14 Then

            If Player(Current).BigShipResearched = True Then e.Graphics.FillRectangle(New SolidBrush(Color.Red), 0, 0, PictureBox14.Width, PictureBox14.Height)

            ' The caption is drawn at x = 0 rather than 5, which leaves more room for this longer
            ' caption across the box's width.
            e.Graphics.DrawString(" Expanded Capacity", New Font(FontFamily.GenericSansSerif, 8, FontStyle.Bold), New SolidBrush(Color.Black), 0, 2)
            e.Graphics.DrawRectangle(New Pen(Color.Black), 0, 0, PictureBox14.Width - 1, PictureBox14.Height - 1)

        ElseIf sender Is PictureBox15 Then

            If Player(Current).UltraWarpResearched = True Then e.Graphics.FillRectangle(New SolidBrush(Color.Red), 0, 0, PictureBox15.Width, PictureBox15.Height)

            ' Drawn at x = 2, a smaller indent than the default 5, for the same reason.
            e.Graphics.DrawString("UltraWarp Engines", New Font(FontFamily.GenericSansSerif, 8, FontStyle.Bold), New SolidBrush(Color.Black), 2, 2)
            e.Graphics.DrawRectangle(New Pen(Color.Black), 0, 0, PictureBox15.Width - 1, PictureBox15.Height - 1)

        ElseIf sender Is PictureBox16 Then

            If Player(Current).CloakingResearched = True Then e.Graphics.FillRectangle(New SolidBrush(Color.Red), 0, 0, PictureBox16.Width, PictureBox16.Height)

            e.Graphics.DrawString(" Cloaking Device", New Font(FontFamily.GenericSansSerif, 8, FontStyle.Bold), New SolidBrush(Color.Black), 5, 2)
            e.Graphics.DrawRectangle(New Pen(Color.Black), 0, 0, PictureBox16.Width - 1, PictureBox16.Height - 1)

        ElseIf sender Is PictureBox17 Then

            ' The tile reads PlasmaShipShieldResearched, which is separate from the
            ' PlasmaShieldResearched flag used by the fourth tile of the first group.
            If Player(Current).PlasmaShipShieldResearched = True Then e.Graphics.FillRectangle(New SolidBrush(Color.Red), 0, 0, PictureBox17.Width, PictureBox17.Height)

            e.Graphics.DrawString("  Plasma Shields", New Font(FontFamily.GenericSansSerif, 8, FontStyle.Bold), New SolidBrush(Color.Black), 5, 2)
            e.Graphics.DrawRectangle(New Pen(Color.Black), 0, 0, PictureBox17.Width - 1, PictureBox17.Height - 1)

        ElseIf sender Is PictureBox18 Then

            ' Keyed on ProbabilityResearched; otherwise the same as the other tiles.
            If Player(Current).ProbabilityResearched = True Then e.Graphics.FillRectangle(New SolidBrush(Color.Red), 0, 0, PictureBox18.Width, PictureBox18.Height)

            e.Graphics.DrawString("Probability Drive", New Font(FontFamily.GenericSansSerif, 8, FontStyle.Bold), New SolidBrush(Color.Black), 5, 2)
            e.Graphics.DrawRectangle(New Pen(Color.Black), 0, 0, PictureBox18.Width - 1, PictureBox18.Height - 1)

        End If

    End Sub

    ''' <summary>
    ''' Shared handler for four tiles.
    ''' </summary>
    Private Sub PictureBox19_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBox19.Paint, PictureBox20.Paint, PictureBox21.Paint, PictureBox22.Paint
        If sender Is PictureBox19 Then

            If Player(Current).ResourcesResearched = True Then e.Graphics.FillRectangle(New SolidBrush(Color.Red), 0, 0, PictureBox19.Width, PictureBox19.Height)

            ' A two-line caption drawn from x = 0. The second line is indented with its own
            ' spaces.
            e.Graphics.DrawString(" Improved Resource" & vbCrLf & "   Production", New Font(FontFamily.GenericSansSerif, 8, FontStyle.Bold), New SolidBrush(Color.Black), 0, 2)
            e.Graphics.DrawRectangle(New Pen(Color.Black), 0, 0, PictureBox19.Width - 1, PictureBox19.Height - 1)

        ElseIf sender Is PictureBox20 Then

            If Player(Current).BioCleanupResearched = True Then e.Graphics.FillRectangle(New SolidBrush(Color.Red), 0, 0, PictureBox20.Width, PictureBox20.Height)

            ' Two-line caption at the usual 5-pixel offset.
            e.Graphics.DrawString("    BioHazard" & vbCrLf & " DeToxification", New Font(FontFamily.GenericSansSerif, 8, FontStyle.Bold), New SolidBrush(Color.Black), 5, 2)
            e.Graphics.DrawRectangle(New Pen(Color.Black), 0, 0, PictureBox20.Width - 1, PictureBox20.Height - 1)

        ElseIf sender Is PictureBox21 Then

            If Player(Current).AquaFarmResearched = True Then e.Graphics.FillRectangle(New SolidBrush(Color.Red), 0, 0, PictureBox21.Width, PictureBox21.Height)

            ' Drawn at x = 3.
            e.Graphics.DrawString("AquaFarm Facility", New Font(FontFamily.GenericSansSerif, 8, FontStyle.Bold), New SolidBrush(Color.Black), 3, 2)
            e.Graphics.DrawRectangle(New Pen(Color.Black), 0, 0, PictureBox21.Width - 1, PictureBox21.Height - 1)

        ElseIf sender Is PictureBox22 Then

            If Player(Current).RegenerationResearched = True Then e.Graphics.FillRectangle(New SolidBrush(Color.Red), 0, 0, PictureBox22.Width, PictureBox22.Height)

            ' Two-line caption from x = 0, with a different amount of leading space on each line.
            e.Graphics.DrawString(" Regenerate Barren" & vbCrLf & "  Environments", New Font(FontFamily.GenericSansSerif, 8, FontStyle.Bold), New SolidBrush(Color.Black), 0, 2)
            e.Graphics.DrawRectangle(New Pen(Color.Black), 0, 0, PictureBox22.Width - 1, PictureBox22.Height - 1)

        End If
    End Sub

    ''' <summary>
    ''' Shared handler for the four scanner tiles.
    ''' </summary>
    Private Sub PictureBox23_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBox23.Paint, PictureBox24.Paint, PictureBox25.Paint, PictureBox26.Paint
        If sender Is PictureBox23 Then

            If Player(Current).ScannerResearched = True Then e.Graphics.FillRectangle(New SolidBrush(Color.Red), 0, 0, PictureBox23.Width, PictureBox23.Height)

            ' Drawn at x = 0 so the long single-line caption fits.
            e.Graphics.DrawString(" Short-Range Scanner", New Font(FontFamily.GenericSansSerif, 8, FontStyle.Bold), New SolidBrush(Color.Black), 0, 2)
            e.Graphics.DrawRectangle(New Pen(Color.Black), 0, 0, PictureBox23.Width - 1, PictureBox23.Height - 1)

        ElseIf sender Is PictureBox24 Then

            If Player(Current).DeepScannerResearched = True Then e.Graphics.FillRectangle(New SolidBrush(Color.Red), 0, 0, PictureBox24.Width, PictureBox24.Height)

            ' Same layout as the tile above, keyed on DeepScannerResearched.
            e.Graphics.DrawString(" Long-Range Scanner", New Font(FontFamily.GenericSansSerif, 8, FontStyle.Bold), New SolidBrush(Color.Black), 0, 2)
            e.Graphics.DrawRectangle(New Pen(Color.Black), 0, 0, PictureBox24.Width - 1, PictureBox24.Height - 1)

        ElseIf sender Is PictureBox25 Then

            If Player(Current).JammerResearched = True Then e.Graphics.FillRectangle(New SolidBrush(Color.Red), 0, 0, PictureBox25.Width, PictureBox25.Height)

            ' Drawn at x = 3 with no leading spaces.
            e.Graphics.DrawString("Scanner Jamming", New Font(FontFamily.GenericSansSerif, 8, FontStyle.Bold), New SolidBrush(Color.Black), 3, 2)
            e.Graphics.DrawRectangle(New Pen(Color.Black), 0, 0, PictureBox25.Width - 1, PictureBox25.Height - 1)

        ElseIf sender Is PictureBox26 Then

            If Player(Current).WarpScannerResearched = True Then e.Graphics.FillRectangle(New SolidBrush(Color.Red), 0, 0, PictureBox26.Width, PictureBox26.Height)

            ' Drawn at x = 0, with the leading spaces alone giving the indent.
            e.Graphics.DrawString("  Warp Scanner", New Font(FontFamily.GenericSansSerif, 8, FontStyle.Bold), New SolidBrush(Color.Black), 0, 2)
            e.Graphics.DrawRectangle(New Pen(Color.Black), 0, 0, PictureBox26.Width - 1, PictureBox26.Height - 1)

        End If
    End Sub

    ''' <summary>
    ''' Paints the tab page itself, not its child controls. The frames are drawn on the page surface
    ''' around each control's bounds.
    ''' </summary>
    Private Sub TabPage1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles TabPage1.Paint

        ' The background is filled first because each later frame is drawn on top of it; reversing
        ' the order would paint over the frames.
        e.Graphics.FillRectangle(Brushes.LightSlateGray, 0, 0, TabPage1.Width, TabPage1.Height)

        ' The frame starts one pixel up and left of the control and is one pixel larger. For a
        ' label at Left 10 with Width 50, the rectangle spans x = 9 to 9 + 51 = 60. That just
        ' encloses the label's columns 10 to 59, so the line sits one pixel outside on each side.
        e.Graphics.DrawRectangle(Pens.Black, lPlanetResearch.Left - 1, lPlanetResearch.Top - 1, lPlanetResearch.Width + 1, lPlanetResearch.Height + 1)
        ' Framed on every paint, with no flag checked.
        e.Graphics.DrawRectangle(Pens.Black, rbMissileBase1Research.Left - 1, rbMissileBase1Research.Top - 1, rbMissileBase1Research.Width + 1, rbMissileBase1Research.Height + 1)
        ' This frame appears only after Missile1Researched is set. Each later option in this chain
        ' is framed only once the flag before it is True.
        If Player(Current).Missile1Researched = True Then e.Graphics.DrawRectangle(Pens.Black, rbMissileBase2Research.Left - 1, rbMissileBase2Research.Top - 1, rbMissileBase1Research.Width + 1, rbMissileBase1Research.Height + 1)
        ' Framed once Missile2Researched is True.
        If Player(Current).Missile2Researched = True Then e.Graphics.DrawRectangle(Pens.Black, rbPlanetShieldResearch.Left - 1, rbPlanetShieldResearch.Top - 1, rbPlanetShieldResearch.Width + 1, rbPlanetShieldResearch.Height + 1)
        ' Framed once ShieldResearched is True.
        If Player(Current).ShieldResearched Then e.Graphics.DrawRectangle(Pens.Black, rbPlasmaShieldResearch.Left - 1, rbPlasmaShieldResearch.Top - 1, rbPlasmaShieldResearch.Width + 1, rbPlasmaShieldResearch.Height + 1)

    End Sub
End Class
