' Shows a full-screen announcement dialog on one of four panels: a win panel, a loss panel, a
' research-completed panel and an event panel. Load and Activated choose the win or loss panel
' from the shared Announce value, while ShowTechDone and ShowAnnounce raise the research or event
' panel, fill it from the shared TechLevel or MessageType, play a sound and block in ShowDialog.
' Continue and the loss panel's OK set Non_Activate to "SameBattle", clear Announce, show the
' parent form again and hide this one. The research and event OK buttons close the dialog, and End
' clears the shared Player, Ships and Planet arrays and exits the application.
Imports Microsoft.WindowsCE.Forms

Public Class frmAnnounce

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Continue and the loss panel's OK call Show on fParentAnnounce, so any caller that can reach
    ''' those panels must use this constructor; the parameterless one leaves the field Nothing.
    ''' </summary>
    Public Sub New(ByRef frm As Form)
        MyBase.New()
        fParentAnnounce = frm
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Holds the form that Continue and the loss panel's OK bring back before this form hides
    ''' itself.
    ''' </summary>
    Public fParentAnnounce As System.Windows.Forms.Form
    Public TechStarsDrawn As Boolean

    ''' <summary>
    ''' The win and loss panels show this form modeless and hide it again; Mono then opens it
    ''' disabled when ShowTechDone or ShowAnnounce shows it with ShowDialog.
    ''' </summary>
    Protected Overrides Sub OnVisibleChanged(ByVal e As EventArgs)
        If Me.Modal Then Me.Enabled = True
        MyBase.OnVisibleChanged(e)
    End Sub

    ''' <summary>
    ''' Activated runs on every activation, not only the first. Repeating the panel steps and
    ''' WinnerAlien is harmless because each step sets a fixed value. These steps run after
    ''' ShowTechDone or ShowAnnounce has raised its own panel, so Continue and the loss panel's OK
    ''' clear Announce; a leftover Loss, Win or WinAlien would bring its panel over them.
    ''' </summary>
    Private Sub frmBattle2_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Select Case Announce
            Case "Loss"
                pLossGame.BringToFront()
                pLossGame.Visible = True
                pLossGame.Left = 0
                pLossGame.Top = 0
            Case "Win"
                pWinGame.BringToFront()
                pWinGame.Visible = True
                pWinGame.Left = 0
                pWinGame.Top = 0
            Case "WinAlien"
                WinnerAlien()
                pWinGame.BringToFront()
                pWinGame.Visible = True
                pWinGame.Left = 0
                pWinGame.Top = 0


        End Select
    End Sub
    Private Sub frmAnnounce_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' With no caption buttons, the user can leave the dialog only through the buttons on the
        ' panel that is showing.
        Me.ControlBox = False
        ' Load runs once per form instance, so this choice is made the first time the form
        ' appears; the matching block in Activated repeats it on each later activation. An
        ' Announce value other than the three cases leaves the panel layout unchanged, which is
        ' the normal path for ShowTechDone and ShowAnnounce.
        Select Case Announce
            Case "Loss"
                pLossGame.BringToFront()
                pLossGame.Visible = True
                pLossGame.Left = 0
                pLossGame.Top = 0
            Case "Win"
                pWinGame.BringToFront()
                pWinGame.Visible = True
                pWinGame.Left = 0
                pWinGame.Top = 0
            Case "WinAlien"
                WinnerAlien()
                pWinGame.BringToFront()
                pWinGame.Visible = True
                pWinGame.Left = 0
                pWinGame.Top = 0

        End Select
    End Sub

    ''' <summary>
    ''' Used only when Announce is "WinAlien". It reuses the win panel, rewriting its title and
    ''' message for the winning race. If Winner matches none of the four cases, the panel keeps its
    ''' existing texts, but Continue is still hidden and End is still moved.
    ''' </summary>
    Private Sub WinnerAlien()
        Select Case Winner
            Case Klang
                lWin.Text = "Klangs Have Won!"
                lMessage.Text = vbCrLf + "Klangs have won the game." + vbCrLf + "Better try next time."
            Case Xen
                lWin.Text = "Xens Have Won!"
                lMessage.Text = vbCrLf + "Xens have won the game." + vbCrLf + "Better try next time."
            Case Hrspa
                lWin.Text = "Hrspas Have Won!"
                lMessage.Text = vbCrLf + "Hrspas have won the game." + vbCrLf + "Better try next time."
            Case Vletto
                lWin.Text = "Vlettos Have Won!"
                lMessage.Text = vbCrLf + "Vlettos have won the game." + vbCrLf + "Better try next time."

        End Select
        ' The game cannot go on after another race has won. Hiding Continue leaves End as the only
        ' way out, and the new location of (75, 261) places End where the pair used to sit.
        cmdContinue.Visible = False
        cmdEnd.Location = New Point(75, 261)
    End Sub

    Private Sub pWinGame_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pWinGame.Paint
        ' The same rectangle frames each of the four panels. Its corner is at (5, 5) and it is 228
        ' by 283, so the border runs from x 5 to 233 and from y 5 to 288.
        e.Graphics.DrawRectangle(Pens.White, 5, 5, 228, 283)
    End Sub

    Private Sub pLossGame_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pLossGame.Paint
        e.Graphics.DrawRectangle(Pens.White, 5, 5, 228, 283)
    End Sub

    Private Sub pTech_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pTech.Paint
        e.Graphics.DrawRectangle(Pens.White, 5, 5, 228, 283)
    End Sub

    Private Sub pAnnounce_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pAnnounce.Paint
        e.Graphics.DrawRectangle(Pens.White, 5, 5, 228, 283)
    End Sub

    Private Sub cmdContinue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdContinue.Click
        ' Setting ContinueAfterWin to True lets the rest of the game know that play resumes after
        ' a win instead of ending.
        ContinueAfterWin = True
        Non_Activate = "SameBattle"
        ' Announce is cleared before the parent is shown, so a later activation of this form does
        ' not raise the win panel again.
        Announce = ""
        fParentAnnounce.Show()
        ' The form is hidden rather than closed, so the instance and its fParentAnnounce reference
        ' stay usable by the caller.
        Me.Hide()
    End Sub

    Private Sub cmdEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnd.Click
        ' End clears every shown slot before exiting: Player indices 0 to 4 (five entries), Ships
        ' indices 0 to 9 (ten entries) and Planet indices 0 to 58 (fifty-nine entries).
        ContinueAfterWin = False
        Dim i As Integer
        For i = 0 To 4
            Player(i) = Nothing
        Next i
        For i = 0 To 9
            Ships(i) = Nothing
        Next i
        For i = 0 To 58
            Planet(i) = Nothing
        Next i
        ' Application.Exit ends the message loop for every form, so nothing after this handler
        ' runs in the game.
        System.Windows.Forms.Application.Exit()
    End Sub

    Private Sub cmdTechOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTechOK.Click

        ' Close ends the ShowDialog call that ShowTechDone is waiting on, so control returns to
        ' that caller. Announce is left untouched here because the research panel never sets it.
        Non_Activate = "SameBattle"
        Me.Close()
    End Sub

    Private Sub cmdLossOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLossOK.Click
        ' Same steps as Continue, except that ContinueAfterWin keeps whatever value it already
        ' had.
        Non_Activate = "SameBattle"
        Announce = ""
        fParentAnnounce.Show()
        Me.Hide()
    End Sub

    Private Sub cmdAnnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnnOK.Click
        ' Close returns control to the caller of ShowAnnounce, which is blocked in ShowDialog.
        Non_Activate = "SameBattle"
        Me.Close()
    End Sub

    ''' <summary>
    ''' Order matters here. The panel is raised and filled before ShowDialog blocks, so the dialog
    ''' opens with the correct content, and the sound is started before the dialog appears.
    ''' </summary>
    Public Sub ShowTechDone()
        pTech.BringToFront()
        pTech.Visible = True
        pTech.Left = 0
        pTech.Top = 0
        Techdone_Load()
        PlaySound(GetPath() & "\research.wav")
        Me.ShowDialog()
    End Sub
    Public Sub Techdone_Load()
        ' TechLevel 4 and any value outside 1 to 28 match no case. In that event pbTech and the
        ' labels keep whatever the previous showing left in them. Several levels reuse the generic
        ' pbScience1 or pbScience2 image in place of their own.
        Select Case TechLevel
            Case 1  'Mech Technology
                pbTech.Image = pbMech.Image
                lTech.Text = "Assault Technology Research Completed!"
                lTechDesc.Text = "Mechanized Assault Troops deliver several times the offensive power of standard troops and can operate in toxic environments unsuited for troops. Mechs are required for Sabotage Missions, once Level I Ship Shields have been researched."
            Case 2  'Planetary Shield
                pbTech.Image = pbPlanetShield.Image
                lTech.Text = "Planetary Shield Research Completed!"
                lTechDesc.Text = "An array of space-based laser defenses provides a high level of planetary defense."
            Case 3  'Improved Resource Production
                pbTech.Image = pbResource.Image
                lTech.Text = "Improved Resource Production Achieved!"
                lTechDesc.Text = "Planet resource production can be increased up to 80% with the construction of advanced production facilities."
            Case 5  'SpaceScanner
                pbTech.Image = pbDeepScanner.Image
                lTech.Text = "Space Scanner Researched!"
                lTechDesc.Text = "Short-range scanners can be installed on any planet to allow detailed exploration of the galaxy. Long-range scanners and anti-scanner jamming devices can now be researched."
            Case 6  'Warp Capacity
                pbTech.Image = pbScience1.Image
                lTech.Text = "Ship Capacity Expanded!"
                lTechDesc.Text = "Advances in ship design allow for unlimited expansion of the warp ship's transport capacity. The possibility of ultra-warp travel can now be researched."
            Case 7  'Ultra Warp
                pbTech.Image = pbUltraWarp.Image
                lTech.Text = "UltraWarp Engines Developed!"
                lTechDesc.Text = "UltraWarp engines greatly increase the range of warp ships, almost doubling the possible distance travelled."
            Case 8  'Deep Scanner
                pbTech.Image = pbDeepScanner.Image
                lTech.Text = "Deep-Space Scanner Researched!"
                lTechDesc.Text = "Advanced optical technology expands the range of your new and existing scanners."
            Case 9  'Anti-Scanner Jamming
                pbTech.Image = pbJammer.Image
                lTech.Text = "Anti-Scanner Jamming Researched!"
                lTechDesc.Text = "Planets can now be shielded from enemy scanners with new jamming technologies."
            Case 10  'Cloaking Device
                pbTech.Image = pbCloaking.Image
                lTech.Text = "Cloaking Device Research Completed!"
                lTechDesc.Text = "The Cloaking Device allows warp ships to travel almost completely undetected through the warp path. Ships must be specially fitted with the device for each launch."
            Case 11  'Missiles (Level I)
                pbTech.Image = pbMissile1.Image
                lTech.Text = "Missile Research (Level I) Completed!"
                lTechDesc.Text = "Missiles provide a basic level of defense against invading forces. More advanced missile technology can now be researched."
            Case 12  'Missiles (Level II)
                pbTech.Image = pbScience1.Image
                lTech.Text = "Missile Research (Level II) Completed!"
                lTechDesc.Text = "Advanced rocket technology provides greater protection against attempted enemy landings."
            Case 13  'Laser Rifle
                pbTech.Image = pbLaser.Image
                lTech.Text = "Laser Rifle Research Completed!"
                lTechDesc.Text = "Troops are now outfitted with laser rifles for increased combat performance. Even greater firepower is possibile with Plasma Rifles."
            Case 14  'Plasma Rifle
                pbTech.Image = pbPlasmaRifle.Image
                lTech.Text = "Plasma Rifle Research Completed!"
                lTechDesc.Text = "Troops are now outfitted with plasma rifles, and their combat strength is dramatically improved."
            Case 15  'BioHazard Rocket
                pbTech.Image = pbBioRocket.Image
                lTech.Text = "BioHazard Rocket Research Completed!"
                lTechDesc.Text = "These rockets contain a lethal mixture of radiation and biochemical weapons, destroying resource production capacity and contaminating troops. Mechs are unharmed by the rocket's toxic effects."
            Case 16  'BioHazard Rocket (Long-Range)
                pbTech.Image = pbScience1.Image
                lTech.Text = "Long-Range BioHazard Rocket Research Completed!"
                lTechDesc.Text = "The destructive power of the BioHazard Rockets can now be unleashed on a wider range of targets."
            Case 17  'Ship Shields (Level I)
                pbTech.Image = pbShield.Image
                lTech.Text = "Ship Shields (Level I) Research Complete!"
                lTechDesc.Text = "These shields provide basic protection against a planet's missile or plantary shield defenses. More advanced shielding can now be researched. Sabotage missions can be launched once Mechanized Assault Troop technology has been researched."
            Case 18  'Ship Shields (Level II)
                pbTech.Image = pbScience2.Image
                lTech.Text = "Ship Shields (Level II) Research Completed!"
                lTechDesc.Text = "Advanced Ship Shields provide a higher level of protection for ships and increases their combat strength. "
                ' This is the only case that changes game state. It marks the current player's
                ' level II ship shields as researched whenever this panel is filled for level 18.
                Player(Current).ShipShield2Researched = True
            Case 19  'BioHazard Cleanup
                pbTech.Image = pbScience1.Image
                lTech.Text = "BioHazard Cleanup Research Completed!"
                lTechDesc.Text = "Contaminated planets can be detoxified and returned to a habitable state. With additional research, a planet's resource capacity can also be regenerated."
            Case 20  'Planet Regeneration
                pbTech.Image = pbScience2.Image
                lTech.Text = "Regeneration Research Completed!"
                lTechDesc.Text = "Previously contaminated planets can have their resource protential rejuvenated, and possibly even increased, through advanced environmental technology."
            Case 21  'Warp Scanner
                pbTech.Image = pbScience1.Image
                lTech.Text = "Warp Scanner Research Completed!"
                lTechDesc.Text = "Using the warp scanner, you can preview the possible landing sites of enemy ships in the warp path."
            Case 22  'Plasma Shield
                pbTech.Image = pbPlasmaShield.Image
                lTech.Text = "Plasma Shield Research Completed!"
                lTechDesc.Text = "An orbital network of plasma-based satellites creates the strongest planetary defense available. All current planetary shields are automatically upgraded to the new plasma-based systems"
            Case 23  'AquaFarm
                pbTech.Image = pbAquaFarm.Image
                lTech.Text = "AquaFarm Research Completed!"
                lTechDesc.Text = "Planets with Improved Resource Production factories can add AquaFarms to harvest the oceans and maximize the planet's resource production."
            Case 24  'Probability Drive
                pbTech.Image = pbProbabilityDrive.Image
                lTech.Text = "Probability Drive Research Complete!d"
                lTechDesc.Text = "This new engine creates a controlled disturbance along the space-time continuum, allowing a ship to land at any point along the warp path."
            Case 25  'Ion Beam
                pbTech.Image = pbBeam.Image
                lTech.Text = "Ion Beam Research Completed!"
                lTechDesc.Text = "Ion Cannons fire a concentrated blast of highly charged ions at nearby planets, with devastating effects on mechanized assault troops. Regular troops are unaffected."
            Case 26  'Ion Beam (Long-Range)
                pbTech.Image = pbBeam.Image
                lTech.Text = "Long-Range Ion Beam Research Completed!"
                lTechDesc.Text = "Ion Cannons can now target more distant enemy and alien planets."
            Case 27  'Plasma Ship Shield
                pbTech.Image = pbPlasmaShipShield.Image
                lTech.Text = "Plasma Ship Shield Research Completed!"
                lTechDesc.Text = "These shields offer the highest level of protection available for warp ships, and add greatly to their offensive capabilities."
            Case 28  'Wormhole Generator
                pbTech.Image = pbWormHole.Image
                lTech.Text = "Wormhole Generator Research Completed!"
                lTechDesc.Text = "The Wormhole Generator creates a field of negative mass and positive surface pressure, allowing ships to pass through the combined event horizons of two black holes. Ships are now able to land anywhere in the galaxy instantaneously."
        End Select
    End Sub
    ''' <summary>
    ''' Follows the same pattern as ShowTechDone: raise the event panel, fill it, then wait in
    ''' ShowDialog until cmdAnnOK closes the form.
    ''' </summary>
    Public Sub ShowAnnounce()
        pAnnounce.BringToFront()
        pAnnounce.Visible = True
        pAnnounce.Left = 0
        pAnnounce.Top = 0
        Announce_Activate()
        Me.ShowDialog()
    End Sub

    Public Sub Announce_Activate()

        ' A MessageType that matches no case leaves the previous image in place and plays no
        ' sound. The text lines and the OK button below are still set in that case.
        Select Case MessageType
            Case "Beam Impact"
                pbAnnounce.Image = pbBeamImpact.Image
                PlaySound(GetPath() & "\ionbeam.wav")
            Case "Beam Failed"
                pbAnnounce.Image = pbBeamFailed.Image
                PlaySound(GetPath() & "\biofail.wav")
            ' "Sabotage Failed" below reuses this same pbBioFailed image, and "Beam Failed" reuses
            ' this same sound file.
            Case "BioFailed"
                pbAnnounce.Image = pbBioFailed.Image
                PlaySound(GetPath() & "\biofail.wav")
            Case "Captured"
                pbAnnounce.Image = pbCaptured.Image
                PlaySound(GetPath() & "\overrun.wav")
            Case "Contracting"
                pbAnnounce.Image = pbContracting.Image
                PlaySound(GetPath() & "\abort.wav")
            Case "Expanding"
                pbAnnounce.Image = pbExpanding.Image
                PlaySound(GetPath() & "\badnews.wav")
            Case "Explosion"
                pbAnnounce.Image = pbDeepImpact.Image
                PlaySound(GetPath() & "\explode.wav")
            Case "Failed Invasion"
                pbAnnounce.Image = pbInvasionFail.Image
                PlaySound(GetPath() & "\overrun.wav")
            Case "Overrun"
                pbAnnounce.Image = pbOverRun.Image
                PlaySound(GetPath() & "\overrun.wav")
            Case "Sabotage"
                pbAnnounce.Image = pbSabotage.Image
                PlaySound(GetPath() & "\sabotage.wav")
            Case "Sabotage Failed"
                pbAnnounce.Image = pbBioFailed.Image
                PlaySound(GetPath() & "\sabotage.wav")
            Case "Victorious"
                pbAnnounce.Image = pbVictorious.Image
                PlaySound(GetPath() & "\overrun.wav")
        End Select
        ' The first three lines are passed in from the shared values. The fourth label is read
        ' straight from shared Announceline4 inside BeepingText.
        BeepingText(Announceline1, Announceline2, Announceline3)
        cmdAnnOK.Visible = True
    End Sub

    ''' <summary>
    ''' The parameters have the same names as the shared Announceline1 to Announceline3, so inside
    ''' this method those names refer to the parameters. Announceline4 has no parameter and refers
    ''' to the shared value.
    ''' </summary>
    Public Sub BeepingText(ByVal Announceline1 As String, ByVal Announceline2 As String, ByVal Announceline3 As String)
        lAnn1.Text = Announceline1
        lAnn2.Text = Announceline2
        lAnn3.Text = Announceline3
        ' Because Announceline4 is shared, blanking it afterwards means a later call shows a
        ' single space on the fourth line unless the caller sets a new value first.
        lAnn4.Text = Announceline4
        Announceline1 = " "
        Announceline2 = " "
        Announceline3 = " "
        Announceline4 = " "
    End Sub
    Private Sub PlaySound(ByVal str As String)
        ' When Sound is False, a call to WCE_PlaySound is still made, but with Quiet.wav from the
        ' same folder instead of the requested file. Both branches build their path from GetPath()
        ' plus a backslash and a file name.
        If Sound Then
            WCE_PlaySound(str, IntPtr.Zero, 0)
        Else
            Dim tmp As String
            tmp = GetPath() & "\Quiet.wav"
            WCE_PlaySound(tmp, IntPtr.Zero, 0)
        End If
    End Sub
    Private Sub pbTech_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pbTech.Paint
        ' The size is reduced by one because DrawRectangle covers width plus one pixels. For a 100
        ' by 80 picture box, the border runs from 0 to 99 and from 0 to 79, which keeps all four
        ' edges inside the control.
        e.Graphics.DrawRectangle(Pens.GreenYellow, 0, 0, pbTech.Width - 1, pbTech.Height - 1)
    End Sub

    Private Sub pbAnnounce_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pbAnnounce.Paint
        e.Graphics.DrawRectangle(Pens.GreenYellow, 0, 0, pbAnnounce.Width - 1, pbAnnounce.Height - 1)
    End Sub

End Class
