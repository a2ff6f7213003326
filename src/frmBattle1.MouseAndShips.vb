' Routes stylus clicks and moves on the planet picture boxes to shared handlers that work by
' planet index, shows planet details in TextB1, builds the save-game menu and handles the two ship
' buttons. Pressing a ship button makes that ship the activeship and works out which visible
' planets fall inside its warp range. It records them in Planet().InRange and EllipseCount, then
' hooks DrawEllipse onto PB1's paint so those planets get rings; releasing the button unhooks it
' and repaints. from_Battle2 then moves the active ship's center onto the chosen planet, so it
' relies on activeship having been set by a ship button press.
Option Strict Off
Option Explicit On
Imports System.Drawing.Bitmap
Imports Microsoft.WindowsCE.Forms
Imports System.Runtime.InteropServices
Partial Public Class frmBattle1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Turns whichever of the boxes P50 to P58 raised Click into its planet index, so
    ''' picPlanet_Click can work on Planet and picPlanet by number instead of by control.
    ''' </summary>
    Private Sub P50_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles P50.Click, P51.Click, P52.Click, P53.Click, P54.Click, P55.Click, P56.Click, P57.Click, P58.Click
        If sender Is P50 Then
            Call picPlanet_Click(50)
        ElseIf sender Is P51 Then
            Call picPlanet_Click(51)
        ElseIf sender Is P52 Then
            Call picPlanet_Click(52)
        ElseIf sender Is P53 Then
            Call picPlanet_Click(53)
        ElseIf sender Is P54 Then
            Call picPlanet_Click(54)
        ElseIf sender Is P55 Then
            Call picPlanet_Click(55)
        ElseIf sender Is P56 Then
            Call picPlanet_Click(56)
        ElseIf sender Is P57 Then
            Call picPlanet_Click(57)
        ElseIf sender Is P58 Then
            Call picPlanet_Click(58)
        End If
    End Sub
    ''' <summary>
    ''' Moves the ship last chosen by a ship button press (activeship) onto the center of
    ''' picPlanet(ActivePlanet). It uses the same center formula as the range loops in
    ''' pbShip1_MouseDown and pbShip2_MouseDown, so later distance checks start from the same point
    ''' a planet is measured at.
    ''' </summary>
    Public Sub from_Battle2()
        'This sub enables me to traverse the frmBattle1 form and reach Sub 
        'Subs picPlanet_Click and change the center postion on any ship that has 
        'been launched in the right location. This comes from frmBattle2Sub Ship1...
        'after the new location is chosen it is transfered to here and if an assault 
        'is called it can be done... All this is based on Sub picPlanet_Click---->
        'Sub Probe----->Call UpDateShipFromFrmBattle2

        With Ships(activeship)
            ' Width / 2 is floating division and CType rounds to the nearest integer, with halves
            ' going to the even number: Left 10 and Width 15 give 17.5, stored as 18.
            .CenterX = CType(Me.picPlanet(ActivePlanet).Left + Me.picPlanet(ActivePlanet).Width / 2, Integer)
            ' Height uses Ceiling instead, so a half always goes down the screen: Top 20 and
            ' Height 15 give 20 + 8 = 28.
            .CenterY = CType(Me.picPlanet(ActivePlanet).Top + System.Math.Ceiling(Me.picPlanet(ActivePlanet).Height / 2), Integer)
        End With
    End Sub
    ''' <summary>
    ''' Each of these MouseMove handlers does the same job for a group of up to ten boxes: it turns
    ''' the sending box into its index so picPlanet_MouseMove can read Planet(index). A new planet
    ''' box needs both a Handles entry and its own branch, or its moves are ignored.
    ''' </summary>
    Private Sub P0_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles P0.MouseMove, P1.MouseMove, P2.MouseMove, P3.MouseMove, _
    P4.MouseMove, P5.MouseMove, P6.MouseMove, P7.MouseMove, P8.MouseMove, P9.MouseMove

        If sender Is P0 Then
            Call picPlanet_MouseMove(0)
        ElseIf sender Is P1 Then
            Call picPlanet_MouseMove(1)
        ElseIf sender Is P2 Then
            Call picPlanet_MouseMove(2)
        ElseIf sender Is P3 Then
            Call picPlanet_MouseMove(3)
        ElseIf sender Is P4 Then
            Call picPlanet_MouseMove(4)
        ElseIf sender Is P5 Then
            Call picPlanet_MouseMove(5)
        ElseIf sender Is P6 Then
            Call picPlanet_MouseMove(6)
        ElseIf sender Is P7 Then
            Call picPlanet_MouseMove(7)
        ElseIf sender Is P8 Then
            Call picPlanet_MouseMove(8)
        ElseIf sender Is P9 Then
            Call picPlanet_MouseMove(9)
        End If
    End Sub
    ''' <summary>
    ''' Same mapping for P10 to P19.
    ''' </summary>
    Private Sub P10_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles P10.MouseMove, P11.MouseMove, P12.MouseMove, P13.MouseMove, _
   P14.MouseMove, P15.MouseMove, P16.MouseMove, P17.MouseMove, P18.MouseMove, P19.MouseMove

        If sender Is P10 Then
            Call picPlanet_MouseMove(10)
        ElseIf sender Is P11 Then
            Call picPlanet_MouseMove(11)
        ElseIf sender Is P12 Then
            Call picPlanet_MouseMove(12)
        ElseIf sender Is P13 Then
            Call picPlanet_MouseMove(13)
        ElseIf sender Is P14 Then
            Call picPlanet_MouseMove(14)
        ElseIf sender Is P15 Then
            Call picPlanet_MouseMove(15)
        ElseIf sender Is P16 Then
            Call picPlanet_MouseMove(16)
        ElseIf sender Is P17 Then
            Call picPlanet_MouseMove(17)
        ElseIf sender Is P18 Then
            Call picPlanet_MouseMove(18)
        ElseIf sender Is P19 Then
            Call picPlanet_MouseMove(19)
        End If
    End Sub
    Private Sub P20_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles P20.MouseMove, P21.MouseMove, P22.MouseMove, P23.MouseMove, _
   P24.MouseMove, P25.MouseMove, P26.MouseMove, P27.MouseMove, P28.MouseMove, P29.MouseMove

        If sender Is P20 Then
            Call picPlanet_MouseMove(20)
        ElseIf sender Is P21 Then
            Call picPlanet_MouseMove(21)
        ElseIf sender Is P22 Then
            Call picPlanet_MouseMove(22)
        ElseIf sender Is P23 Then
            Call picPlanet_MouseMove(23)
        ElseIf sender Is P24 Then
            Call picPlanet_MouseMove(24)
        ElseIf sender Is P25 Then
            Call picPlanet_MouseMove(25)
        ElseIf sender Is P26 Then
            Call picPlanet_MouseMove(26)
        ElseIf sender Is P27 Then
            Call picPlanet_MouseMove(27)
        ElseIf sender Is P28 Then
            Call picPlanet_MouseMove(28)
        ElseIf sender Is P29 Then
            Call picPlanet_MouseMove(29)
        End If
    End Sub
    Private Sub P30_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles P30.MouseMove, P31.MouseMove, P32.MouseMove, P33.MouseMove, _
  P34.MouseMove, P35.MouseMove, P36.MouseMove, P37.MouseMove, P38.MouseMove, P39.MouseMove

        If sender Is P30 Then
            Call picPlanet_MouseMove(30)
        ElseIf sender Is P31 Then
            Call picPlanet_MouseMove(31)
        ElseIf sender Is P32 Then
            Call picPlanet_MouseMove(32)
        ElseIf sender Is P33 Then
            Call picPlanet_MouseMove(33)
        ElseIf sender Is P34 Then
            Call picPlanet_MouseMove(34)
        ElseIf sender Is P35 Then
            Call picPlanet_MouseMove(35)
        ElseIf sender Is P36 Then
            Call picPlanet_MouseMove(36)
        ElseIf sender Is P37 Then
            Call picPlanet_MouseMove(37)
        ElseIf sender Is P38 Then
            Call picPlanet_MouseMove(38)
        ElseIf sender Is P39 Then
            Call picPlanet_MouseMove(39)
        End If
    End Sub
    Private Sub P40_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles P40.MouseMove, P41.MouseMove, P42.MouseMove, P43.MouseMove, _
  P44.MouseMove, P45.MouseMove, P46.MouseMove, P47.MouseMove, P48.MouseMove, P49.MouseMove

        If sender Is P40 Then
            Call picPlanet_MouseMove(40)
        ElseIf sender Is P41 Then
            Call picPlanet_MouseMove(41)
        ElseIf sender Is P42 Then
            Call picPlanet_MouseMove(42)
        ElseIf sender Is P43 Then
            Call picPlanet_MouseMove(43)
        ElseIf sender Is P44 Then
            Call picPlanet_MouseMove(44)
        ElseIf sender Is P45 Then
            Call picPlanet_MouseMove(45)
        ElseIf sender Is P46 Then
            Call picPlanet_MouseMove(46)
        ElseIf sender Is P47 Then
            Call picPlanet_MouseMove(47)
        ElseIf sender Is P48 Then
            Call picPlanet_MouseMove(48)
        ElseIf sender Is P49 Then
            Call picPlanet_MouseMove(49)
        End If
    End Sub
    ''' <summary>
    ''' The last group stops at P58, matching the 0 to 58 planet range used by the ship range loops
    ''' below.
    ''' </summary>
    Private Sub P50_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles P50.MouseMove, P51.MouseMove, P52.MouseMove, P53.MouseMove, _
  P54.MouseMove, P55.MouseMove, P56.MouseMove, P57.MouseMove, P58.MouseMove

        If sender Is P50 Then
            Call picPlanet_MouseMove(50)
        ElseIf sender Is P51 Then
            Call picPlanet_MouseMove(51)
        ElseIf sender Is P52 Then
            Call picPlanet_MouseMove(52)
        ElseIf sender Is P53 Then
            Call picPlanet_MouseMove(53)
        ElseIf sender Is P54 Then
            Call picPlanet_MouseMove(54)
        ElseIf sender Is P55 Then
            Call picPlanet_MouseMove(55)
        ElseIf sender Is P56 Then
            Call picPlanet_MouseMove(56)
        ElseIf sender Is P57 Then
            Call picPlanet_MouseMove(57)
        ElseIf sender Is P58 Then
            Call picPlanet_MouseMove(58)
        End If
    End Sub
    ''' <summary>
    ''' Writes one planet's summary to TextB1, with color and detail chosen by ownership. The
    ''' current player's planets show resources (R), troops (T), AssaultTroops (M) and combat
    ''' strength (CS) in yellow, and neutral planets show only resources in green.
    ''' </summary>
    Private Sub picPlanet_MouseMove(ByVal Index As Integer)
        Dim TempOwner As Integer
        ' With the scanner on, an enemy planet whose InScannerRange is set shows full stats in
        ' red. Enemy planets outside scanner range show only resources in blue.
        If ScannerOn = True Then
            If Planet(Index).Owner = Current Then
                TextB1.ForeColor = Color.Yellow
                TextB1.Text = " " & Planet(Index).Name & ":  R:" & Planet(Index).Resources & "  T:" & Planet(Index).Troops & "  M: " & Planet(Index).AssaultTroops & "  CS:" & Planet(Index).CombatStrength
            ElseIf Planet(Index).Owner = Neutral Then
                TextB1.ForeColor = Color.Green
                TextB1.Text = " " & Planet(Index).Name & ":  R:" & Planet(Index).Resources
            ElseIf Planet(Index).InScannerRange = True Then
                TextB1.ForeColor = Color.Red
                TextB1.Text = " " & Planet(Index).Name & ":  R:" & Planet(Index).Resources & "  T:" & Planet(Index).Troops & "  M:" & Planet(Index).AssaultTroops & "  CS:" & Planet(Index).CombatStrength
            Else
                TextB1.ForeColor = Color.Blue
                TextB1.Text = " " & Planet(Index).Name & ":  R:" & Planet(Index).Resources
            End If
        ElseIf ScannerOn = False Then
            ' With the scanner off, every enemy planet is red and reveals only its resources,
            ' never troops or strength.
            TempOwner = Planet(Index).Owner
            If TempOwner = Current Then
                TextB1.ForeColor = Color.Yellow
                TextB1.Text = " " & Planet(Index).Name & ":  R:" & Planet(Index).Resources & "  T:" & Planet(Index).Troops & "  M:" & Planet(Index).AssaultTroops & "  CS:" & Planet(Index).CombatStrength
            ElseIf TempOwner = Neutral Then
                TextB1.ForeColor = Color.Green
                TextB1.Text = " " & Planet(Index).Name & ":  R:" & Planet(Index).Resources
            Else
                TextB1.ForeColor = Color.Red
                TextB1.Text = " " & Planet(Index).Name & ":  R:" & Planet(Index).Resources
            End If
        End If
    End Sub
    ''' <summary>
    ''' Fills ContextWrite with the four save slots. Because menu_Click is bound with Handles, the
    ''' event hookup follows whatever MenuItem instance each menu field holds, so the new items
    ''' created here still reach menu_Click.
    ''' </summary>
    Private Sub Context()
        menu1 = New MenuItem
        menu1.Text = "Game1"
        menu2 = New MenuItem
        menu2.Text = "Game2"
        menu3 = New MenuItem
        menu3.Text = "Game3"
        menu4 = New MenuItem
        menu4.Text = "Game4"
        ContextWrite.MenuItems.Add(menu1)
        ContextWrite.MenuItems.Add(menu2)
        ContextWrite.MenuItems.Add(menu3)
        ContextWrite.MenuItems.Add(menu4)
    End Sub
    ''' <summary>
    ''' Maps the chosen slot to its save file name (Game1 to Pocket40001.txt and so on), writes the
    ''' game through WriteFile and then ends the application, so saving from this menu always quits.
    ''' </summary>
    Private Sub menu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menu1.Click, menu2.Click, menu3.Click, menu4.Click
        If sender Is menu1 Then
            'this is a game save just incase the phone crashes or the 
            'player loses battery
            Call WriteFile("Pocket40001.txt")
            Application.Exit()
        ElseIf sender Is menu2 Then
            Call WriteFile("Pocket40002.txt")
            Application.Exit()
        ElseIf sender Is menu3 Then
            Call WriteFile("Pocket40003.txt")
            Application.Exit()
        ElseIf sender Is menu4 Then
            Call WriteFile("Pocket40004.txt")
            Application.Exit()
        End If
    End Sub
    ''' <summary>
    ''' When Sound is off, Quiet.wav from GetPath is played in place of the requested file rather
    ''' than skipping the call, so every call still goes through WCE_PlaySound.
    ''' </summary>
    Private Sub PlaySound(ByVal str As String)
        If Sound = True Then
            WCE_PlaySound(str, System.IntPtr.Zero, 0)
        Else
            WCE_PlaySound(GetPath() & "\Quiet.wav", System.IntPtr.Zero, 0)
        End If
    End Sub
    ''' <summary>
    ''' Draws the Ship 1 button by hand: a control-colored background, the bold S1 label at (8, 3),
    ''' and a black border. Width - 1 and Height - 1 keep the border's right and bottom edges inside
    ''' the box.
    ''' </summary>
    Private Sub pbShip1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pbShip1.Paint
        e.Graphics.FillRectangle(SystemBrushes.Control, 0, 0, pbShip1.Width - 1, pbShip1.Height - 1)
        ' The font is created on each paint and disposed by Using as soon as the label is drawn.
        Using shipFont As New Font("Tahoma", 8.25F, FontStyle.Bold)
            e.Graphics.DrawString("S1", shipFont, Brushes.Black, 8.0F, 3.0F)
        End Using
        e.Graphics.DrawRectangle(Pens.Black, 0, 0, pbShip1.Width - 1, pbShip1.Height - 1)
    End Sub
    ''' <summary>
    ''' Same drawing as pbShip1_Paint, with the S2 label.
    ''' </summary>
    Private Sub pbShip2_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pbShip2.Paint
        e.Graphics.FillRectangle(SystemBrushes.Control, 0, 0, pbShip2.Width - 1, pbShip2.Height - 1)
        Using shipFont As New Font("Tahoma", 8.25F, FontStyle.Bold)
            e.Graphics.DrawString("S2", shipFont, Brushes.Black, 8.0F, 3.0F)
        End Using
        e.Graphics.DrawRectangle(Pens.Black, 0, 0, pbShip2.Width - 1, pbShip2.Height - 1)
    End Sub
    ''' <summary>
    ''' Shows where Ship 1 can land while the stylus is held on its button. It makes Ship 1 the
    ''' activeship for from_Battle2 and clears every InRange flag. It then computes a distance
    ''' window from the ship's gear, marks each visible planet inside the window and lists its index
    ''' in EllipseCount for DrawEllipse to ring on PB1.
    ''' </summary>
    Private Sub pbShip1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbShip1.MouseDown
        Dim Distance As Integer = Nothing
        Dim numquan As Integer
        Dim Count2 As Integer
        Dim LastCount As Integer = 0
        Dim CenterX As Integer = 0
        Dim CenterY As Integer = 0
        Dim XDist As Integer = 0
        Dim YDist As Integer = 0
        Dim MaxRange As Integer
        Dim MinRange As Integer
        Dim Col As Integer
        Dim Temp As Integer
        'find they length and the width of the triangle
        'using the pathagreom theorum
        'then find total distance to a planet and see if 
        'planets distance falls within max and min range
        'if yes then draw an ellipse at the planets position

        Array.Clear(EllipseCount, 0, 58)
        ' While BeamOn is set the button does nothing further: no handler is added, no flags
        ' change and no message shows.
        If BeamOn = True Then Return
        ' Only a launched ship has a center to measure from; otherwise the Else branch reports
        ' that there is no landing data.
        If Ships(Player(Current).Ship1).Launched = True Then
            ' DrawEllipse stays attached to PB1's paint until pbShip1_MouseUp removes it, so the
            ' rings show only while the button is held.
            AddHandler PB1.Paint, AddressOf DrawEllipse
            activeship = Player(Current).Ship1
            'reset planets inrange
            For i As Integer = 0 To 58
                Planet(i).InRange = False
            Next
            ' The checks run in this order, so a wormhole generator wins over research and ultra
            ' warp. Example with WarpPosition 2: plain warp allows 400 to 700, ultra warp 400 to
            ' 1050, probability research 0 to 1100, and the wormhole generator 0 to 10000.
            If Ships(Player(Current).Ship1).HaveWormholeGenerator = True Then
                'Has wormhole generator, therefore has unlimited range
                MinRange = 0
                MaxRange = 10000
            ElseIf Player(Current).ProbabilityResearched = True Then
                MinRange = Ships(Player(Current).Ship1).WarpPosition * 200
                MaxRange = MinRange + 700
                ' With probability research the upper bound still grows with WarpPosition, but
                ' MinRange is reset to zero so nearby planets are also reachable.
                MinRange = 0
            ElseIf Ships(Player(Current).Ship1).HaveUltraWarp = True Then
                MinRange = Ships(Player(Current).Ship1).WarpPosition * 200
                MaxRange = MinRange + 650
            Else
                'Player does not have wormholdGenerator, therefore has limited range
                MinRange = Ships(Player(Current).Ship1).WarpPosition * 200
                MaxRange = MinRange + 300
            End If
            CenterX = Ships(Player(Current).Ship1).CenterX
            CenterY = Ships(Player(Current).Ship1).CenterY
            ' Checks the 59 planets, indexes 0 to 58, taking each box's center the same way
            ' from_Battle2 does.
            For Count2 = 0 To 58
                XDist = CType(Me.picPlanet(Count2).Left + Me.picPlanet(Count2).Width / 2, Integer)
                YDist = CType(Me.picPlanet(Count2).Top + System.Math.Ceiling(Me.picPlanet(Count2).Height / 2), Integer)
                Col = System.Math.Abs(CenterX - XDist)
                Temp = System.Math.Abs(CenterY - YDist)
                ' Distance is the straight-line pixel gap, rounded up and scaled by 15 into range
                ' units. Example: gaps of 30 and 40 pixels give Sqrt(2500) = 50, so 750. With
                ' plain warp at WarpPosition 2 (400 to 700) that planet is out of range; with
                ' ultra warp (400 to 1050) it is in.
                Distance = CType(System.Math.Ceiling(System.Math.Sqrt((Col ^ 2 + Temp ^ 2))) * 15, Integer)
                ' Both bounds are inclusive: a distance equal to MinRange or MaxRange counts as in
                ' range.
                If Not Distance < MinRange Then
                    If Not Distance > MaxRange Then
                        ' Hidden planet boxes are never marked, so they get no ring and never
                        ' count toward numquan.
                        If picPlanet(Count2).Visible = True Then
                            Planet(Count2).InRange = True
                            numquan = numquan + 1
                            EllipseColor = Color.White
                            ' EllipseCount fills from index 0 in planet order, and LastCount is
                            ' the next free slot.
                            EllipseCount(LastCount) = Count2
                            LastCount = LastCount + 1
                        End If
                    End If
                End If
            Next
            ' Repaints PB1 so the newly attached DrawEllipse runs with the fresh list.
            Me.PB1.Invalidate()
            ' numquan counts the marked planets. At zero the player gets a notice, while the paint
            ' handler stays attached until the button is released.
            If numquan = 0 Then
                ' Quiet.wav plays before the message box and button6.wav plays after it is
                ' dismissed.
                PlaySound(GetPath() & "\Quiet.wav")
                MessageBox.Show("No planets in range this turn", "Attempting to Land Ship 1")
                PlaySound(GetPath() & "\button6.wav")
            End If
        Else
            'If no landing data then exit the sub
            PlaySound(GetPath() & "\Quiet.wav")
            ' In this branch activeship is left unchanged and no paint handler is added.
            MessageBox.Show("No landing data available", "Probe Error")
            PlaySound(GetPath() & "\button6.wav")
            Return
        End If
    End Sub
    ''' <summary>
    ''' Detaches DrawEllipse and repaints so the rings vanish when the stylus lifts. The InRange
    ''' flags and the activeship set on MouseDown stay as they are.
    ''' </summary>
    Private Sub pbShip1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbShip1.MouseUp
        RemoveHandler PB1.Paint, AddressOf DrawEllipse
        Me.PB1.Invalidate()
    End Sub
    ''' <summary>
    ''' Works the same way as pbShip1_MouseDown for the player's second ship, with the same range
    ''' rules and distance formula. It selects Player(Current).Ship2, and its messages carry an
    ''' exclamation icon.
    ''' </summary>
    Private Sub pbShip2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbShip2.MouseDown
        Dim Distance As Integer = Nothing
        Dim numquan As Integer
        Dim Count2 As Integer
        Dim LastCount As Integer = 0
        Dim CenterX As Integer = 0
        Dim CenterY As Integer = 0
        Dim XDist As Integer = 0
        Dim YDist As Integer = 0
        Dim MaxRange As Integer
        Dim MinRange As Integer
        Dim Col As Integer
        Dim Temp As Integer

        'find they length and the width of the triangle
        'using the pathagreom theorum
        'then find total distance to a planet and see if 
        'planets distance falls within max and min range
        'if yes then draw an ellipse at the planets position

        Array.Clear(EllipseCount, 0, 58)
        If BeamOn = True Then Return
        If Ships(Player(Current).Ship2).Launched = True Then
            AddHandler PB1.Paint, AddressOf DrawEllipse
            activeship = Player(Current).Ship2
            'reset planets inrange
            For i As Integer = 0 To 58
                Planet(i).InRange = False
            Next

            ' Same precedence as for Ship 1. The window depends only on this ship's WarpPosition
            ' and gear, plus the player's probability research.
            If Ships(Player(Current).Ship2).HaveWormholeGenerator = True Then
                'Has wormhole generator, therefore has unlimited range
                MinRange = 0
                MaxRange = 10000
            ElseIf Player(Current).ProbabilityResearched = True Then
                MinRange = Ships(Player(Current).Ship2).WarpPosition * 200
                MaxRange = MinRange + 700
                MinRange = 0
            ElseIf Ships(Player(Current).Ship2).HaveUltraWarp = True Then
                MinRange = Ships(Player(Current).Ship2).WarpPosition * 200
                MaxRange = MinRange + 650
            Else
                'Player does not have wormholdGenerator, therefore has limited range
                MinRange = Ships(Player(Current).Ship2).WarpPosition * 200
                MaxRange = MinRange + 300
            End If
            CenterX = Ships(Player(Current).Ship2).CenterX
            CenterY = Ships(Player(Current).Ship2).CenterY

            For Count2 = 0 To 58
                XDist = CType(Me.picPlanet(Count2).Left + Me.picPlanet(Count2).Width / 2, Integer)
                YDist = CType(Me.picPlanet(Count2).Top + System.Math.Ceiling(Me.picPlanet(Count2).Height / 2), Integer)
                Col = System.Math.Abs(CenterX - XDist)
                Temp = System.Math.Abs(CenterY - YDist)
                ' Same scaling as for Ship 1: the rounded pixel distance times 15, so each extra
                ' pixel of gap adds 15 range units.
                Distance = CType(System.Math.Ceiling(System.Math.Sqrt((Col ^ 2 + Temp ^ 2))) * 15, Integer)
                If Not Distance < MinRange Then
                    If Not Distance > MaxRange Then
                        If picPlanet(Count2).Visible = True Then
                            Planet(Count2).InRange = True
                            numquan = numquan + 1
                            EllipseColor = Color.White
                            EllipseCount(LastCount) = Count2
                            LastCount = LastCount + 1
                        End If
                    End If
                End If
            Next
            Me.PB1.Invalidate()
            If numquan = 0 Then
                PlaySound(GetPath() & "\Quiet.wav")
                MessageBox.Show("No planets in range this turn", "Attempting to Land Ship 2", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                PlaySound(GetPath() & "\button6.wav")
            End If
        Else
            'If no landing data then exit the sub
            PlaySound(GetPath() & "\Quiet.wav")
            MessageBox.Show("No landing data available", "Probe Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            PlaySound(GetPath() & "\button6.wav")
            Return
        End If
    End Sub
    ''' <summary>
    ''' Ends a Ship 2 press the same way as pbShip1_MouseUp. If the press returned before adding a
    ''' handler, RemoveHandler simply finds nothing to remove.
    ''' </summary>
    Private Sub pbShip2_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbShip2.MouseUp
        RemoveHandler PB1.Paint, AddressOf DrawEllipse
        Me.PB1.Invalidate()
    End Sub

    ''' <summary>
    ''' Gives callers outside this form access to its fAnnounce instance.
    ''' </summary>
    Public Function getAnnounce() As frmAnnounce
        Return fAnnounce
    End Function

End Class
