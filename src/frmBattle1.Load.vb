' Sets up the battle form's galaxy view when it loads, and counts how many visible planets each of
' the current player's launched ships can reach. On load it links the form to the intel form and
' picks the galaxy background and which of the 59 planet pictures show. It then assigns planet
' images and adds paint handlers that mark enemy-race planets and the current player's own
' planets. Finally it either starts a battle or redraws an already running one. LostInSpace reads
' the planet pictures' positions and the visibility that the load sets.
Partial Public Class frmBattle1
    Inherits System.Windows.Forms.Form

    Public Sub LostInSpace()
        Dim distance1, distance2, distance3, maxdistance, mindistance, index As Integer
        Dim locationX, locationY, x, y As Integer
        ' A launched ship's count is added onto NumPlanets1, which this method never zeroes (the
        ' load sets it to 0). An unlaunched ship gets 999 instead.
        If Ships(Player(Current).Ship1).Launched = True Then
            activeship = Player(Current).Ship1
            For x = 0 To 58
                Planet(x).InRange = False
            Next
            ' The reach band starts at WarpPosition*250 and its width depends on research; with
            ' Probability researched the lower bound is then pulled down to 50. Example:
            ' WarpPosition 2 with no research gives 500 to 850, with UltraWarp 500 to 1200, with
            ' Probability 50 to 1250.
            If Player(Current).ProbabilityResearched = True Then
                mindistance = Ships(Player(Current).Ship1).WarpPosition * 250
                maxdistance = mindistance + 750
                mindistance = 50
            ElseIf Player(Current).UltraWarpResearched = True Then
                mindistance = Ships(Player(Current).Ship1).WarpPosition * 250
                maxdistance = mindistance + 700
            Else
                mindistance = Ships(Player(Current).Ship1).WarpPosition * 250
                maxdistance = mindistance + 350
            End If
            locationX = Ships(Player(Current).Ship1).CenterX
            locationY = Ships(Player(Current).Ship1).CenterY
            For index = 0 To 58
                ' Distance is measured between picture centres in pixels, rounded to a whole
                ' number, then scaled by 15. A planet 40 pixels away therefore counts as 600, and
                ' every distance is a multiple of 15.
                x = picPlanet(index).Left + picPlanet(index).Width / 2
                y = picPlanet(index).Top + picPlanet(index).Height / 2
                distance1 = Math.Abs(locationX - x)
                distance2 = Math.Abs(locationY - y)
                distance3 = CInt(Math.Sqrt(distance1 ^ 2 + distance2 ^ 2)) * 15
                ' Hidden pictures are skipped, so the galaxy layout chosen at load limits the
                ' count.
                If distance3 >= mindistance AndAlso distance3 <= maxdistance AndAlso picPlanet(index).Visible = True Then NumPlanets1 += 1
            Next
        Else
            NumPlanets1 = 999
        End If
        ' Same band test for the second ship; when both ships are launched, activeship ends up as
        ' Ship2.
        If Ships(Player(Current).Ship2).Launched = True Then
            activeship = Player(Current).Ship2
            For x = 0 To 58
                Planet(x).InRange = False
            Next
            If Player(Current).ProbabilityResearched = True Then
                mindistance = Ships(Player(Current).Ship2).WarpPosition * 250
                maxdistance = mindistance + 750
                mindistance = 50
            ElseIf Player(Current).UltraWarpResearched = True Then
                mindistance = Ships(Player(Current).Ship2).WarpPosition * 250
                maxdistance = mindistance + 700
            Else
                mindistance = Ships(Player(Current).Ship2).WarpPosition * 250
                maxdistance = mindistance + 350
            End If
            locationX = Ships(Player(Current).Ship2).CenterX
            locationY = Ships(Player(Current).Ship2).CenterY
            For index = 0 To 58
                x = picPlanet(index).Left + picPlanet(index).Width / 2
                y = picPlanet(index).Top + picPlanet(index).Height / 2
                distance1 = Math.Abs(locationX - x)
                distance2 = Math.Abs(locationY - y)
                distance3 = CInt(Math.Sqrt(distance1 ^ 2 + distance2 ^ 2)) * 15
                If distance3 >= mindistance AndAlso distance3 <= maxdistance AndAlso picPlanet(index).Visible = True Then NumPlanets2 += 1
            Next
        Else
            NumPlanets2 = 999
        End If
    End Sub

    Public Sub from_Options(ByRef frm As frmStart)
        ' Keeps the start form as fIntel so the load handler can call back into it.
        fIntel = frm
    End Sub

    ''' <summary>
    ''' fBattle2 and fIntel must be assigned before the form loads, because both are used here.
    ''' </summary>
    Private Sub frmBattle1_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        assign_PlanetPlayerPaths()

        'Set each picture that is loaded to a picture position--------------------------------------------------
        picsPlanet(0) = fBattle2.path0
        picsPlanet(1) = fBattle2.path6
        picsPlanet(2) = fBattle2.path7

        ControlBox = False
        ' Gives the intel form a reference to this battle form.
        fIntel.from_Start(Me)
        Invoke_Intel = "Intel"
        'Set up each race's name
        Aliens(0) = "Klang"
        Aliens(1) = "Xen"
        Aliens(2) = "Hrspa"
        Aliens(3) = "Vletto"

        If Sound = True Then
            pbSoundOn.Visible = True
            pbSoundOff.Visible = False
        Else
            pbSoundOff.Visible = True
            pbSoundOn.Visible = False
        End If
        ' Warnings and planet counts are reset on every load, so LostInSpace's running totals
        ' start from zero.
        Warp7WarningGiven = False
        Warp8WarningGiven = False
        ContaminationWarningGiven = False
        NumPlanets1 = 0
        NumPlanets2 = 0

        cmdLaunch1.Enabled = False
        cmdLaunch2.Enabled = False
        CurrentPlanet = Player(Current).HomePlanet

        Dim x As Integer
        ' Each known galaxy picks a background and hides its own set of planet pictures. Galaxy 4
        ' hides only 50 to 58, and any other value leaves both background and visibility as they
        ' were.
        If Galaxy = 1 Then
            PB1.Image = ilBackGround.Images(1)
            For x = 0 To 58
                Select Case x
                    Case 2, 3, 4, 5, 6, 7, 14, 15, 16, 17, 18, 19, 21, 22, 24, 25, 26, 27, 28, 33, 34, 35, 36, 37, 38, 44, 45, 46, 47, 48, 50, 51, 52, 53, 54, 55, 56, 57, 58
                        picPlanet(x).Visible = False
                    Case Else
                        picPlanet(x).Visible = True
                End Select
            Next
        ElseIf Galaxy = 3 Then
            PB1.Image = ilBackGround.Images(2)
            For x = 0 To 58
                Select Case x
                    Case 7, 9, 10, 12, 13, 14, 15, 17, 18, 19, 20, 21, 22, 23, 25, 26, 27, 28, 29, 30, 34, 35, 36, 37, 38, 39, 44, 46, 48
                        picPlanet(x).Visible = False
                    Case Else
                        picPlanet(x).Visible = True
                End Select
            Next
        ElseIf Galaxy = 4 Then
            PB1.Image = ilBackGround.Images(0)
            For x = 50 To 58
                picPlanet(x).Visible = False
            Next
        End If
        ' fillPlanets overwrites every planet image, which is why contaminated planets are
        ' re-marked only later in the load.
        fillPlanets()
        For x = 0 To 58
            If Planet(x).Owner <> Current Then
                If Planet(x).Owner <> Neutral Then
                    ' Only planets owned by one of the four alien races get the enemy-circle paint
                    ' handler; planets of other players are left to display_Rectangle.
                    If (Planet(x).Owner = Vletto) Or (Planet(x).Owner = Hrspa) Or (Planet(x).Owner = Xen) Or (Planet(x).Owner = Klang) Then
                        enemyPlanet = picPlanet(x)
                        AddHandler enemyPlanet.Paint, AddressOf DrawEnemyCircles
                        enemyPlanet.Invalidate()
                    End If
                End If
            End If
        Next
        display_Rectangle()

        ' When Non_Load is False a battle is started. Otherwise the stored state is redrawn:
        ' nuclear images, warp path and the active planet's main picture.
        If Non_Load = False Then
            Load_Battle()
        Else
            For x = 0 To 58
                If Planet(x).Contaminated = True Then
                    picPlanet(x).Image = pbNuclear.Image
                End If
            Next
            RefreshWarpPath()
            Dim MainScreen As Integer
            MainScreen = Planet(ActivePlanet).BackGround
            ' Backgrounds 1 to 5 map to fBattle2's pictures 7 to 11; any other value leaves pbMain
            ' unchanged.
            Select Case MainScreen
                Case 1
                    pbMain.Image = fBattle2.PictureBox7.Image
                Case 2
                    pbMain.Image = fBattle2.PictureBox8.Image
                Case 3
                    pbMain.Image = fBattle2.PictureBox9.Image
                Case 4
                    pbMain.Image = fBattle2.PictureBox10.Image
                Case 5
                    pbMain.Image = fBattle2.PictureBox11.Image
            End Select

            PBMainIndex = ActivePlanet
            AddHandler pbMain.Paint, AddressOf pbMainDraw_Paint
            pbMain.Invalidate()
        End If


        Context()


    End Sub


    Private Sub display_Rectangle()
        Dim x, y As Integer
        For x = 0 To 58
            y = Planet(x).Owner
            Select Case y
                ' Select Case takes the first match, so the current player's planets are white
                ' even when Current equals one of the numbered owners below.
                Case Current
                    fColor = Color.White
                Case 0
                    fColor = Color.Yellow
                Case 1
                    fColor = Color.Red
                Case 2
                    fColor = Color.Green
                Case 3
                    fColor = Color.Magenta
                Case Klang, Xen, Hrspa, Vletto
                    fColor = Color.FromArgb(255, 150, 0)
            End Select
            pics = picPlanet(x)
            ' The handler is removed before it may be re-added, so repeated calls leave at most
            ' one outline handler per picture. Every picture is repainted, so outlines from an
            ' earlier owner disappear.
            RemoveHandler pics.Paint, AddressOf pics_Paint
            picPlanet(x).Invalidate()
            If Planet(x).Owner <> Neutral Then
                ' Only non-neutral planets whose colour came out white get the outline.
                If fColor.Equals(Color.White) = True Then
                    pics = picPlanet(x)
                    AddHandler pics.Paint, AddressOf pics_Paint
                    picPlanet(x).Invalidate()
                End If
            End If
        Next
    End Sub

    Private Sub pics_Paint(ByVal sender As Object, ByVal e As PaintEventArgs)
        ' The rectangle is inset by one pixel because DrawRectangle covers width+1 by height+1
        ' pixels, and this keeps the right and bottom edges visible.
        e.Graphics.DrawRectangle(Pens.White, _
        0, 0, CType(sender, Control).Width - 1, CType(sender, Control).Height - 1)
    End Sub

    Public Sub fillPlanets()
        Dim a As Integer
        Dim x As Integer
        a = 0
        For x = 0 To 58
            ' Images cycle through the first five list entries, so planet 7 gets image 2.
            ' Planet.Picture records that index.
            picPlanet(x).Image = ilPlanets.Images(a)
            Planet(x).Picture = a
            a = a + 1
            If a = 5 Then a = 0
        Next

    End Sub
End Class
