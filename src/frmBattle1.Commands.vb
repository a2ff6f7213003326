Option Strict Off
Option Explicit On
Imports System.IO
Partial Public Class frmBattle1
	Inherits System.Windows.Forms.Form
	
	Public Sub UpdateNumPlanets() 'Called by ResolvePlanetaryOrders
		
		Dim count As Integer
		
		' Totals are rebuilt from scratch on each call. Without these resets, repeated calls would
		' add the same planets again.
		Player(Current).NumPlanets = 0 ' so don't double-count home planet
		Player(Current).NumTroops = 0 'home planet sending troops to other planets
		Player(Current).NumAssaultTroops = 0
		' All 59 planets are scanned. Planets owned by other players add nothing.
		For count = 0 To 58
			If Planet(count).Owner = Current Then
				Player(Current).NumPlanets = Player(Current).NumPlanets + 1
				Player(Current).NumTroops = Player(Current).NumTroops + Planet(count).Troops
				Player(Current).NumAssaultTroops = Player(Current).NumAssaultTroops + Planet(count).AssaultTroops
			End If
		Next count
		
	End Sub
	
	Private Sub cmdHBS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHBS.Click
		pPlanet.BringToFront()
		
		
		pPlayerStat.Visible = False
		pPlanet.Visible = True
		pPlanet.Left = 0
		pPlanet.Top = 0
	End Sub
	
	Private Sub cmdExtra_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExtra.Click
		Dim count As Integer
		
		pPlanet.Visible = False
		
		Call ShowGenInfo()
		
	End Sub
	
	Private Sub ShowGenInfo()
		
		'***************** Display General Info when accessed via cmdExtra *********************************************
		
		Dim count As Integer
		
		txtPlayers.Text = ""
		' Five player slots, where "None" marks an empty one that is left out of the list.
		For count = 0 To 4
			If strPlayers(count) <> "None" Then
				txtPlayers.Text = txtPlayers.Text & strPlayers(count) & vbCrLf
			End If
		Next count
		
		Select Case Galaxy
			Case 1
				txtGalaxy.Text = " Spiral: Resources:25, Troops:15, Planets:20"
			Case 3
				txtGalaxy.Text = " Orion = Resources:15, Troops:15, Planets:30"
			Case 4
				txtGalaxy.Text = " Messier = Resources:10, Troops:10, Planets:50"
		End Select
		
		Select Case VictoryType
			Case "CaptureHomePlanet"
				txtVictory.Text = " Capture Enemy Home Planet"
			Case "NumPlanets"
				txtVictory.Text = " Control " & VictoryNumber & " Planets"
			Case "NumResources"
				txtVictory.Text = " Reach " & VictoryNumber & " Resources"
			Case "ResourceProduction"
				txtVictory.Text = " Produce " & VictoryNumber & " Resources Per Turn"
			Case Else
				txtVictory.Text = " No Special Victory Conditions"
		End Select
		
		' The numbering is 0 Normal, 1 Weak, 2 Expert, not ascending difficulty.
		Select Case AILevel
			Case 1
				txtAI.Text = " Weak"
			Case 0
				txtAI.Text = " Normal"
			Case 2
				txtAI.Text = " Expert"
		End Select
		
		pGeneralInfo.Visible = True
		pGeneralInfo.Left = 0
		pGeneralInfo.Top = 0 ' so doesn't overlap Weathered bar if go back to planetary view.
		'***************************************************************************************************************************
		
	End Sub
	
	Private Sub pPlanetView_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		
		pPlanet.Visible = True
		pPlanet.Left = 0
		pPlanet.Top = 0
		
	End Sub
	
	Private Sub cmdHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHelp.Click
		
		' One help form is created on first use and reused afterwards, so repeat clicks don't
		' stack copies.
		If fHelp Is Nothing Then
			fHelp = New frmHelp(Me)
			fHelp.Show()
			Me.Hide()
		Else
			fHelp.Show()
			Me.Hide()
		End If
		
	End Sub
	
	Private Sub cmdGenInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdGenInfo.Click
		pGeneralInfo.Visible = False
		
		pPlanet.Visible = True
		pPlanet.Left = 0
		pPlanet.Top = 0
	End Sub
	
	Private Sub pbMain_Click()
		' Only the current player's planets open the detail view.
		If Planet(ActivePlanet).Owner = Current Then
			Call ShowPlanetInfo(ActivePlanet)
		End If
	End Sub
	
	Private Sub ShowPlanetInfo(ByVal Index As Integer)
		Dim levelind As Integer
		
		' ShowPlanet runs before Show so the form appears already filled. fBattle2 must be set
		' before any owned planet is clicked.
		fBattle2.ShowPlanet(Index)
		pane = "pPlanetView"
		fBattle2.Show()
	End Sub
	
	Private Sub pbMain_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles pbMain.Click
		
		If Planet(ActivePlanet).Owner = Current Then
			Call ShowPlanetInfo(ActivePlanet)
		End If
		
	End Sub
	
	Private Sub cmdAbort_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAbort.Click
		Dim Message As String, Should As DialogResult, NowPaused As String
		
		Message = "Choose your option :" & vbCrLf & "[Save and Exit]  Yes" & vbCrLf & "[Exit]                No" & vbCrLf & "[Ignore]            Cancel"
		Should = MessageBox.Show(Message, "Exit Game", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
		
		' Cancel matches no case, so the dialog just closes and play continues.
		Select Case Should
			Case DialogResult.Yes
				' When the save file already exists, nothing is written and the game doesn't exit
				' here. ContextWrite pops up at pbScan's right edge instead.
				If File.Exists(GetPath() & "\" & "Pocket40001.txt") = True Then
					ContextWrite.Show(pbScan, New Point(pbScan.Width - 3, 0))
				Else
					Call WriteFile("Pocket40001.txt")
					' DoEvents lets queued window messages run before Application.Exit.
					Application.DoEvents()
					Application.Exit()
				End If
			Case DialogResult.No
				Application.DoEvents()
				Application.Exit()
		End Select
	End Sub
	
	Private Sub cmdLaunch1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLaunch1.Click
		
		Dim ADeltaC As Integer
		Dim ADeltaR As Integer
		Dim DeltaX_temp As Integer
		Dim DeltaY_temp As Integer
		Dim DegreeX As Integer
		Dim DegreeY As Integer
		Dim HyposquareY As Integer
		Dim MaxWarp As Integer
		Dim MinWarp As Integer
		Dim WarpRequired As Integer
		Dim count As Integer
		Dim count2 As Integer = 0
		Dim count3 As Integer = 0
		Dim count4 As Integer = 0
		Dim OK As Boolean
		
		ADeltaC = 0
		ADeltaR = 0
		OK = False
		MinWarp = 0
		MaxWarp = 0
		WarpRequired = 0
		
		' This clear comes before the BeamOn/BioRocketOn exit, so a blocked click still drops the
		' previous circles on the next repaint. Entries are refilled from index 0 in planet order.
		Array.Clear(EllipseCount, 0, 58)
		
		' Leaving here keeps ReadyToLand1 unchanged, so the blocked click neither enters nor
		' leaves landing mode.
		If BeamOn = True Or BioRocketOn = True Then Exit Sub ' Can't launch in that case
		
		' *************** New -- add to Event
		If ReadyToLand1 = True Then
			ReadyToLand1 = False
		ElseIf ReadyToLand1 = False Then 'goes into (cancelled out) landing mode
			ReadyToLand1 = True
		End If
		
		' Each click flips ReadyToLand1. DrawEllipse is attached on entering landing mode and
		' detached on leaving, which keeps one attachment at a time so each circle is painted
		' once.
		If ReadyToLand1 = True Then 'disable other ship panel, cmdLaunch2; enable ship1 panel when pushed; if launched, pause
			cmdLaunch2.Enabled = False
			pbShip1.Enabled = False
			pbShip2.Enabled = False
			' *************** Enable ship pane if docked & pushed; disables if push to cancel***
			AddHandler PB1.Paint, AddressOf DrawEllipse
		ElseIf ReadyToLand1 = False Then 'red params; still in warp cancel landing
			' Ship 2's launch button comes back only if that ship is launched. Otherwise it stays
			' as it was before landing mode began.
			If Ships(Player(Current).Ship2).Launched = True Then
				cmdLaunch2.Enabled = True
			End If
			pbShip1.Enabled = True
			pbShip2.Enabled = True
			RemoveHandler PB1.Paint, AddressOf DrawEllipse ' ************* remove on cancel or reset, so easy to test
		End If

		' activeship and the range pass below run on both entry and cancel, so InRange always
		' reflects the last pass.
		activeship = Player(Current).Ship1
		
		' Every planet is reset first, so planets from an earlier ship or turn don't stay
		' selectable.
		For count = 0 To 58
			Planet(count).InRange = False
		Next count

		' The branch order sets precedence: a wormhole generator beats probability research, which
		' beats UltraWarp, which beats the plain drive.
		If Ships(Player(Current).Ship1).HaveWormholeGenerator Then
			MinWarp = 0
			MaxWarp = 10000
		ElseIf Player(Current).ProbabilityResearched = True Then
			MinWarp = Ships(Player(Current).Ship1).WarpPosition * 200
			MaxWarp = MinWarp + 700 'inclusive of original max (assuming min = 0)
			' MaxWarp has to be taken from WarpPosition before MinWarp is zeroed, or the band
			' would shrink to 0..700. For example, WarpPosition 2 gives MaxWarp 1100 and then
			' MinWarp 0, so every planet up to 1100 qualifies.
			MinWarp = 0  'with prob drive, always max possible radius - instant warp -- can go anywhere at WP5
		ElseIf Ships(Player(Current).Ship1).HaveUltraWarp = True Then
			MinWarp = Ships(Player(Current).Ship1).WarpPosition * 200
			MaxWarp = MinWarp + 650 '650 for 130 pixels
		Else
			' The plain drive reaches a band 300 wide that starts at WarpPosition * 200. Planets
			' nearer than MinWarp are excluded too, so WarpPosition 0 gives 0 to 300 and
			' WarpPosition 3 gives 600 to 900.
			MinWarp = Ships(Player(Current).Ship1).WarpPosition * 200 'must start out of reach of warp position
			MaxWarp = MinWarp + 300 ' 60 pixels = 900 light years -- just below max (1000); want reach to last planet in lists
			' if 600 - won't reach all planets -- and don't want cheap hack of going to edge of screen ****
		End If

		
		DeltaX_temp = Ships(Player(Current).Ship1).CenterX
		DeltaY_temp = Ships(Player(Current).Ship1).CenterY
		
		For count = 0 To 58
			' Width / 2 is a floating division, and storing it in an Integer rounds half to even.
			' For example, Left 100 with Width 35 gives 117.5, stored as 118.
			ADeltaC = picPlanet(count).Left + (picPlanet(count).Width / 2) ' because center column is where ship measured x by
			' Ceiling rounds the half row upward before the addition. For example, Height 69 gives
			' Ceiling(34.5) = 35.
			ADeltaR = picPlanet(count).Top + Math.Ceiling(picPlanet(count).Height / 2) ' because want center row and assuming centered stars, 35 is center rather than 34
			DegreeX = (System.Math.Abs(DeltaX_temp - ADeltaC)) 'From the Center
			DegreeY = (System.Math.Abs(DeltaY_temp - ADeltaR))
			' taking square of side;adding; and square root again
			WarpRequired = System.Math.Ceiling((System.Math.Sqrt((DegreeX ^ 2) + (DegreeY ^ 2)))) * 15 'Getting the distance
			
			' WarpRequired is the centre-to-centre pixel distance, rounded up and then multiplied
			' by 15. For example, 30 and 40 pixels apart gives 50, so 750. With WarpPosition 2 the
			' plain drive accepts 400 to 700 and rejects it, while UltraWarp accepts 400 to 1050.
			' Hidden planet pictures never qualify.
			If WarpRequired >= MinWarp AndAlso WarpRequired <= MaxWarp AndAlso picPlanet(count).Visible = True Then
				Planet(count).InRange = True
				OK = True
				EllipseColor = Color.White
				EllipseCount(count3) = count
				count3 += 1
			End If

		Next count

		' The repaint calls DrawEllipse, if attached, with the EllipseCount just filled.
		PB1.Invalidate()

		' OK stays False only when no visible planet fell inside MinWarp..MaxWarp.
		If OK = False Then
			Call PlaySound(GetPath & "\Quiet.wav")
			MessageBox.Show("No planets in range this turn", "Attempting to Land Ship 1")
			Call PlaySound(GetPath & "\button6.wav")
		End If

	End Sub

	Private Sub DrawEllipse(ByVal sender As Object, ByVal e As PaintEventArgs)
		Dim aCircle As Integer
		' A zero entry is skipped, as slots after the last in-range planet stay cleared. Each ring
		' starts 3 pixels left of and above the planet picture.
		Using ringPen As New Pen(EllipseColor)
			For Each aCircle In EllipseCount
				If aCircle <> 0 Then
					e.Graphics.DrawEllipse(ringPen, picPlanet(aCircle).Left - 3, picPlanet(aCircle).Top - 3, picPlanet(aCircle).Width + 5, picPlanet(aCircle).Height + 5)
				End If
			Next
		End Using


	End Sub

	Private Sub cmdLaunch2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLaunch2.Click
		
		Dim ADeltaC As Integer
		Dim ADeltaR As Integer
		Dim DeltaX_temp As Integer
		Dim DeltaY_temp As Integer
		Dim DegreeX As Integer
		Dim DegreeY As Integer
		Dim HyposquareY As Integer
		Dim MaxWarp As Integer
		Dim MinWarp As Integer
		Dim WarpRequired As Integer
		Dim count As Integer
		Dim count2 As Integer = 0
		Dim count3 As Integer = 0
		Dim count4 As Integer = 0
		Dim OK As Boolean
		
		ADeltaC = 0
		ADeltaR = 0
		OK = False
		MinWarp = 0
		MaxWarp = 0
		WarpRequired = 0
		
		Array.Clear(EllipseCount, 0, 58)
	
		If BeamOn = True Or BioRocketOn = True Then Exit Sub 'Can't launch in that case
		
		' *************** New -- add to Event
		If ReadyToLand2 = True Then
			ReadyToLand2 = False
		ElseIf ReadyToLand2 = False Then 'goes into (cancelled out) landing mode
			ReadyToLand2 = True
		End If
		
		If ReadyToLand2 = True Then 'disable other ship panel, cmdLaunch1; enable ship2 panel when pushed; if launched, pause
			cmdLaunch1.Enabled = False
			pbShip1.Enabled = False
			pbShip2.Enabled = False
			' *************** Enable ship pane if docked & pushed; disables if push to cancel***
			AddHandler PB1.Paint, AddressOf DrawEllipse
		ElseIf ReadyToLand2 = False Then 'red params; still in warp cancel landing
			If Ships(Player(Current).Ship1).Launched = True Then
				cmdLaunch1.Enabled = True
			End If
			pbShip1.Enabled = True
			pbShip2.Enabled = True
			RemoveHandler PB1.Paint, AddressOf DrawEllipse ' ************* remove on cancel or reset, so easy to test
		End If
		
		activeship = Player(Current).Ship2
		
		For count = 0 To 58
			Planet(count).InRange = False
		Next count
		
		If Ships(Player(Current).Ship2).HaveWormholeGenerator Then
			MinWarp = 0
			MaxWarp = 10000
		ElseIf Player(Current).ProbabilityResearched = True Then
			MinWarp = Ships(Player(Current).Ship2).WarpPosition * 200
			MaxWarp = MinWarp + 700 ' inclusive
			MinWarp = 0  'with prob drive, always max possible radius - instant warp -- can go anywhere at WP5 (any distance)
		ElseIf Ships(Player(Current).Ship2).HaveUltraWarp Then
			MinWarp = Ships(Player(Current).Ship2).WarpPosition * 200
			MaxWarp = MinWarp + 650 '650 for 130
		Else
			MinWarp = Ships(Player(Current).Ship2).WarpPosition * 200 ' 'must start out of reach of warp position
			MaxWarp = MinWarp + 300
		End If
		
		DeltaX_temp = Ships(Player(Current).Ship2).CenterX
		DeltaY_temp = Ships(Player(Current).Ship2).CenterY
		
		For count = 0 To 58
			ADeltaC = picPlanet(count).Left + (picPlanet(count).Width / 2) ' because center column is where ship measured x by
			ADeltaR = picPlanet(count).Top + Math.Ceiling(picPlanet(count).Height / 2) ' because want center row and assuming centered stars, 35 is center rather than 34
			DegreeX = (System.Math.Abs(DeltaX_temp - ADeltaC)) 'From the Center
			DegreeY = (System.Math.Abs(DeltaY_temp - ADeltaR))
			' taking square of side;adding; and square root again
			WarpRequired = System.Math.Ceiling((System.Math.Sqrt((DegreeX ^ 2) + (DegreeY ^ 2)))) * 15 'Getting the distance
			
			If WarpRequired >= MinWarp AndAlso WarpRequired <= MaxWarp AndAlso picPlanet(count).Visible = True Then
				Planet(count).InRange = True
				OK = True
				EllipseColor = Color.White
				EllipseCount(count3) = count
				count3 = count3 + 1
			End If

		Next count

		PB1.Invalidate()

		If OK = False Then
			Call PlaySound(GetPath & "\Quiet.wav")
			MessageBox.Show("No planets in range this turn", "Attempting to Land Ship 2", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
			Call PlaySound(GetPath & "\button6.wav")
		End If
		
	End Sub

	Private Sub cmdShip1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		Dim ADeltaC As Integer
		Dim ADeltaR As Integer
		Dim DeltaX_temp As Integer
		Dim DeltaY_temp As Integer
		Dim DegreeX As Integer
		Dim DegreeY As Integer
		Dim HyposquareY As Integer
		Dim MaxWarp As Integer
		Dim MinWarp As Integer
		Dim WarpRequired As Integer
		Dim count As Integer
		Dim count2 As Integer = 0
		Dim count3 As Integer = 0
		Dim count4 As Integer = 0
		Dim OK As Boolean

		ADeltaC = 0
		ADeltaR = 0
		OK = False
		MinWarp = 0
		MaxWarp = 0
		WarpRequired = 0

		Array.Clear(EllipseCount, 0, 58)

		' Unlike the launch buttons, this one is blocked only by BeamOn, and it toggles s1_toggle
		' rather than ReadyToLand1.
		If BeamOn = True Then Exit Sub

		If s1_toggle = True Then
			s1_toggle = False
		ElseIf s1_toggle = False Then
			s1_toggle = True
		End If

		If s1_toggle = True Then 'go into landing mode
			
			AddHandler PB1.Paint, AddressOf DrawEllipse
		ElseIf s1_toggle = False Then 'go out of landing mode
			RemoveHandler PB1.Paint, AddressOf DrawEllipse
		End If

		' The Paint handler is toggled above even when the ship isn't launched. In that case only
		' the error message follows.
		If Ships(Player(Current).Ship1).Launched = True Then
			activeship = Player(Current).Ship1

			For count = 0 To 58
				Planet(count).InRange = False
			Next count

			If Ships(Player(Current).Ship1).HaveWormholeGenerator Then
				MinWarp = 0
				MaxWarp = 10000
			ElseIf Player(Current).ProbabilityResearched = True Then
				MinWarp = Ships(Player(Current).Ship1).WarpPosition * 200
				MaxWarp = MinWarp + 700 'inclusive of original max (assuming min = 0)
				MinWarp = 0  'with prob drive, always max possible radius - instant warp -- can go anywhere at WP5
			ElseIf Ships(Player(Current).Ship1).HaveUltraWarp = True Then
				MinWarp = Ships(Player(Current).Ship1).WarpPosition * 200
				MaxWarp = MinWarp + 650 '650 for 130 pixels
			Else
				MinWarp = Ships(Player(Current).Ship1).WarpPosition * 200 'must start out of reach of warp position
				MaxWarp = MinWarp + 300
			End If


			DeltaX_temp = Ships(Player(Current).Ship1).CenterX
			DeltaY_temp = Ships(Player(Current).Ship1).CenterY

			For count = 0 To 58
				ADeltaC = picPlanet(count).Left + (picPlanet(count).Width / 2) ' because center column is where ship measured x by
				ADeltaR = picPlanet(count).Top + Math.Ceiling(picPlanet(count).Height / 2) ' because want center row and assuming centered stars, 35 is center rather than 34
				DegreeX = (System.Math.Abs(DeltaX_temp - ADeltaC)) 'From the Center
				DegreeY = (System.Math.Abs(DeltaY_temp - ADeltaR))
				' taking square of side;adding; and square root again
				WarpRequired = System.Math.Ceiling((System.Math.Sqrt((DegreeX ^ 2) + (DegreeY ^ 2)))) * 15 'Getting the distance

				If WarpRequired >= MinWarp AndAlso WarpRequired <= MaxWarp AndAlso picPlanet(count).Visible = True Then
					Planet(count).InRange = True
					OK = True
					EllipseColor = Color.White
					EllipseCount(count3) = count
					count3 += 1 'so goes through array
				End If

			Next count

			PB1.Invalidate()

			If OK = False Then
				Call PlaySound(GetPath & "\Quiet.wav")
				MessageBox.Show("No planets in range this turn", "Attempting to Land Ship 1")
				Call PlaySound(GetPath & "\button6.wav")
			End If
		Else
			Call PlaySound(GetPath & "\Quiet.wav")
			MessageBox.Show("No landing data available", "Probe Error")
			Call PlaySound(GetPath & "\button6.wav")
		End If
	End Sub

	Private Sub cmdShip2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		Dim ADeltaC As Integer
		Dim ADeltaR As Integer
		Dim DeltaX_temp As Integer
		Dim DeltaY_temp As Integer
		Dim DegreeX As Integer
		Dim DegreeY As Integer
		Dim HyposquareY As Integer
		Dim MaxWarp As Integer
		Dim MinWarp As Integer
		Dim WarpRequired As Integer
		Dim count As Integer
		Dim count2 As Integer = 0
		Dim count3 As Integer = 0
		Dim count4 As Integer = 0
		Dim OK As Boolean

		ADeltaC = 0
		ADeltaR = 0
		OK = False
		MinWarp = 0
		MaxWarp = 0
		WarpRequired = 0

		Array.Clear(EllipseCount, 0, 58)

		If BeamOn = True Then Exit Sub

		If s2_toggle = True Then
			s2_toggle = False
		ElseIf s2_toggle = False Then
			s2_toggle = True
		End If

		If s2_toggle = True Then 'go into landing mode

			AddHandler PB1.Paint, AddressOf DrawEllipse
		ElseIf s2_toggle = False Then 'go out of landing mode
			RemoveHandler PB1.Paint, AddressOf DrawEllipse
		End If

		If Ships(Player(Current).Ship2).Launched = True Then
			activeship = Player(Current).Ship2

			For count = 0 To 58
				Planet(count).InRange = False
			Next count

			If Ships(Player(Current).Ship2).HaveWormholeGenerator Then
				MinWarp = 0
				MaxWarp = 10000
			ElseIf Player(Current).ProbabilityResearched = True Then
				MinWarp = Ships(Player(Current).Ship2).WarpPosition * 200
				MaxWarp = MinWarp + 700 ' inclusive
				MinWarp = 0  'with prob drive, always max possible radius - instant warp -- can go anywhere at WP5 (any distance)
			ElseIf Ships(Player(Current).Ship2).HaveUltraWarp Then
				MinWarp = Ships(Player(Current).Ship2).WarpPosition * 200
				MaxWarp = MinWarp + 650 '650 for 130
			Else
				MinWarp = Ships(Player(Current).Ship2).WarpPosition * 200 ' 'must start out of reach of warp position
				MaxWarp = MinWarp + 300
			End If

			DeltaX_temp = Ships(Player(Current).Ship2).CenterX
			DeltaY_temp = Ships(Player(Current).Ship2).CenterY

			For count = 0 To 58
				ADeltaC = picPlanet(count).Left + (picPlanet(count).Width / 2) ' because center column is where ship measured x by
				ADeltaR = picPlanet(count).Top + Math.Ceiling(picPlanet(count).Height / 2) ' because want center row and assuming centered stars, 35 is center rather than 34
				DegreeX = (System.Math.Abs(DeltaX_temp - ADeltaC)) 'From the Center
				DegreeY = (System.Math.Abs(DeltaY_temp - ADeltaR))
				' taking square of side;adding; and square root again
				WarpRequired = System.Math.Ceiling((System.Math.Sqrt((DegreeX ^ 2) + (DegreeY ^ 2)))) * 15 'Getting the distance

				If WarpRequired >= MinWarp AndAlso WarpRequired <= MaxWarp AndAlso picPlanet(count).Visible = True Then
					Planet(count).InRange = True
					OK = True
					EllipseColor = Color.White
					EllipseCount(count3) = count
					count3 = count3 + 1
				End If

			Next count

			PB1.Invalidate()

			If OK = False Then
				Call PlaySound(GetPath & "\Quiet.wav")
				MessageBox.Show("No planets in range this turn", "Attempting to Land Ship 2", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
				Call PlaySound(GetPath & "\button6.wav")
			End If
		Else
			Call PlaySound(GetPath & "\Quiet.wav")
			MessageBox.Show("No landing data available", "Probe Error", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
			Call PlaySound(GetPath & "\button6.wav")
		End If
		
	End Sub
	
	Private Sub cmdResearch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdResearch.Click
		
		Call PlaySound(GetPath & "\button3.wav")
		
		Call ClearPanel()
		
		' Handle readytoLand if active so don't stay ready to land when go in & out of warp and not
		'Launched
		
		If ReadyToLand1 = True Then 'not sure whether need to do in here
			' ClearPanel has just cancelled landing mode in the same way, so these checks normally
			' find both flags False. A second call would flip a flag back on.
			Call cmdLaunch1_Click()
		End If
		If ReadyToLand2 = True Then 'not sure whether need to do in here
			Call cmdLaunch2_Click()
		End If
		
		fResearch.initResearch()
		fResearch.Show()
		Me.Hide()
		
	End Sub
	
	Public Sub ClearPanel()
		
		'Called on any Command button so no info on item in panel remains.
		' Called by EndTurn to clear info in Planet and Ship panels when Ending turn
		' If ship not docked (tried to land), DON'T select a planet to start new ship project. That will change decision.
		'     *** Start, BioRocket, Ion***
		labItem.Text = ""
		lhsbValue.Text = ""
		txtTotal.Text = ""
		' PurchasePrice is zeroed along with the panel text so no half-made purchase carries over.
		PurchasePrice = 0
		If ScannerOn = True Then Call pbScan_Click() 'toggles off scanner
		
		If RegenerateOn = True Then
			RegenerateOn = False
			pbRegenerate.Enabled = False
		End If
		'********************************************Ears***************
		'******** Think cancel out in any case, otherwise might select ear but see BioRocket and think have it when just project
		If BioRocketOn = True Then BioRocketOn = False
		
		If BeamOn = True Then BeamOn = False
		
		'disable so that user doesn't click before previous shot launched, beamed beyond reach and so on.
		
		pbRepair.Enabled = False
		pbBioRocket.Enabled = False
		pbLaunchIon.Enabled = False
		pbRegenerate.Enabled = False
		pbDetoxify.Enabled = False
		
		
		' BeamOn and BioRocketOn are cleared above this point on purpose. cmdLaunch1_Click and
		' cmdLaunch2_Click exit early while either is set, and then the flag flip that cancels
		' landing mode would never run.
		If ReadyToLand1 Then
			cmdLaunch1_Click()
		End If
		If ReadyToLand2 Then
			cmdLaunch2_Click()
		End If
		' Add -- instead of calling pbLaunch_click directly (which cancels
		' Landing when pushed and calls again
		If Ships(Player(Current).Ship1).Launched = True Then
			cmdLaunch1.Enabled = True 'Make sure enabled to try when no longer in battle
		End If
		If Ships(Player(Current).Ship2).Launched = True Then
			cmdLaunch2.Enabled = True
		End If
		'*******************************
		'Prevent calling up landing mode if scanners off.
		pbLaunch.Enabled = False
		pbScan.Enabled = False
	End Sub
	
	''' <summary>
	''' This is the same toggle and range pass as the button handler, but it shows no message when
	''' nothing is in range. ClearPanel and cmdResearch_Click use it to cancel landing mode without
	''' a dialog.
	''' </summary>
	Private Sub cmdLaunch1_Click()
		
		Dim ADeltaC As Integer
		Dim ADeltaR As Integer
		Dim DeltaX_temp As Integer
		Dim DeltaY_temp As Integer
		Dim DegreeX As Integer
		Dim DegreeY As Integer
		Dim HyposquareY As Integer
		Dim MaxWarp As Integer
		Dim MinWarp As Integer
		Dim WarpRequired As Integer
		Dim count As Integer
		Dim count2 As Integer = 0
		Dim count3 As Integer = 0
		Dim count4 As Integer = 0
		
		ADeltaC = 0
		ADeltaR = 0
		MinWarp = 0
		MaxWarp = 0
		WarpRequired = 0
		Array.Clear(EllipseCount, 0, 58)
		
		If BeamOn = True Or BioRocketOn = True Then Exit Sub 'Can't launch in that case
		
		' *************** New -- add to Event
		If ReadyToLand1 = True Then
			ReadyToLand1 = False
		ElseIf ReadyToLand1 = False Then 'goes into (cancelled out) landing mode
			ReadyToLand1 = True
		End If
		
		If ReadyToLand1 = True Then 'disable other ship panel, cmdLaunch2; enable ship1 panel when pushed; if launched, pause
			cmdLaunch2.Enabled = False
			pbShip1.Enabled = False
			pbShip2.Enabled = False
			' *************** Enable ship pane if docked & pushed; disables if push to cancel***
			AddHandler PB1.Paint, AddressOf DrawEllipse
		ElseIf ReadyToLand1 = False Then 'red params; still in warp cancel landing
			If Ships(Player(Current).Ship2).Launched = True Then
				cmdLaunch2.Enabled = True
			End If
			pbShip1.Enabled = True
			pbShip2.Enabled = True
			RemoveHandler PB1.Paint, AddressOf DrawEllipse ' ************* remove on cancel or reset, so easy to test
		End If

		activeship = Player(Current).Ship1

		For count = 0 To 58
			Planet(count).InRange = False
		Next count

		If Ships(Player(Current).Ship1).HaveWormholeGenerator Then
			MinWarp = 0
			MaxWarp = 10000
		ElseIf Player(Current).ProbabilityResearched = True Then
			MinWarp = Ships(Player(Current).Ship1).WarpPosition * 200
			MaxWarp = MinWarp + 700 'inclusive of original max (assuming min = 0)
			MinWarp = 0  'with prob drive, always max possible radius - instant warp -- can go anywhere at WP5
		ElseIf Ships(Player(Current).Ship1).HaveUltraWarp = True Then
			MinWarp = Ships(Player(Current).Ship1).WarpPosition * 200
			MaxWarp = MinWarp + 650 '650 for 130 pixels
		Else
			MinWarp = Ships(Player(Current).Ship1).WarpPosition * 200 'must start out of reach of warp position
			MaxWarp = MinWarp + 300
		End If

		DeltaX_temp = Ships(Player(Current).Ship1).CenterX
		DeltaY_temp = Ships(Player(Current).Ship1).CenterY

		For count = 0 To 58
			ADeltaC = picPlanet(count).Left + (picPlanet(count).Width / 2) ' because center column is where ship measured x by
			ADeltaR = picPlanet(count).Top + Math.Ceiling(picPlanet(count).Height / 2) ' because want center row and assuming centered stars, 35 is center rather than 34
			DegreeX = (System.Math.Abs(DeltaX_temp - ADeltaC)) 'From the Center
			DegreeY = (System.Math.Abs(DeltaY_temp - ADeltaR))
			' taking square of side;adding; and square root again
			WarpRequired = System.Math.Ceiling((System.Math.Sqrt((DegreeX ^ 2) + (DegreeY ^ 2)))) * 15 'Getting the distance

			If WarpRequired >= MinWarp AndAlso WarpRequired <= MaxWarp AndAlso picPlanet(count).Visible = True Then
				Planet(count).InRange = True
				EllipseColor = Color.White
				EllipseCount(count3) = count
				count3 += 1 'so goes through array
			End If

		Next count

		PB1.Invalidate()
		
	End Sub
	
End Class
