' Runs the game's start screen and also serves as the modal intel report, picking the role in Load
' and Activated by testing Invoke_Intel against "Intel". On the start path it plays an intro sound
' and runs a splash form on a second thread until that splash reports the minimum time up. It then
' resets the shared game globals, players, ships and planets, and offers a new game or four save
' slots through a context menu that leads to the options form. On the report path it shows the
' intel panel and fills it from IntelType, rolling a random event on one of the current player's
' planets or offering to reprogram captured mechs, while Intel_Battle and Intel_BattleAlien let
' callers fill it directly. Reports end through Unload_Intel or a sabotage button, which clear the
' shared report globals and close the form; the splash field is shared by the splash thread and
' the paint overrides, and from_Start must hand over the battle form before a random event is
' shown.
Imports System.Drawing
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Threading
Imports System.IO

Public Class frmStart
    Inherits System.Windows.Forms.Form


#Region " Procedures to handle Splash Form "

    ' The minimum amount of time the splash form will be displayed.
    Private Const kMinAmountOfSplashTime_ms As Integer = 8000

    ' This constant determines how often the splash form should be updated.
    Private Const kSplashUpdateInterval_ms As Integer = 200

    ''' <summary>
    ''' Shared because StartSplash runs on the splash thread with no instance. It stays set from
    ''' StartSplash until CloseSplash takes it, and while it is set this form skips its own
    ''' painting.
    ''' </summary>
    Private Shared splash As SplashForm = Nothing

    ''' <summary>
    ''' Battle form handed over by from_Start; ShowRandomEvent reads its announce control and calls
    ''' its UpdatePlayerStats, so it must be set before a random event is rolled.
    ''' </summary>
    Private fStartBattle1 As frmBattle1
    ''' <summary>
    ''' Options form built with a reference to this form; the Play picture, the New Game menu item
    ''' and OpenGame all go through this one instance.
    ''' </summary>
    Private fStartOptions As New options(Me)

#End Region

    Shared Sub Main()
        ' The loop runs without a main form, since this form is also the intel report shown with
        ' ShowDialog. The game ends through its own Application.Exit calls, and closing the start
        ' screen itself, not the report, ends it as its Exit does.
        Dim start As New frmStart
        ' Modal is read when the form closes, not here, so whether closing ends the program
        ' depends on how the form was last shown.
        AddHandler start.FormClosed, Sub() If Not start.Modal Then Application.Exit()
        start.Show()
        Application.Run()
    End Sub


    ''' <summary>
    ''' Entry point of the splash thread started in frmStart_Load. Application.Run gives that thread
    ''' its own message loop, so this call returns only after the splash is closed.
    ''' </summary>
    Public Shared Sub StartSplash()
        splash = New SplashForm(kSplashUpdateInterval_ms)
        Application.Run(splash)
    End Sub

    ''' <summary>
    ''' Closes the splash on its own thread. Safe to call again: splash is left Nothing, so this form
    ''' paints itself again.
    ''' </summary>
    Public Sub CloseSplash()
        ' Close goes through Invoke because the splash was created on the splash thread and must
        ' be closed there; the handle check skips the call if that form never got a window.
        Dim s As SplashForm = splash
        splash = Nothing
        If s IsNot Nothing AndAlso s.IsHandleCreated Then s.Invoke(New MethodInvoker(AddressOf s.Close))
    End Sub

    ''' <summary>
    ''' Start menu items. WithEvents lets the Handles clause of menu_Click attach to whatever
    ''' objects Context assigns, with menu1 as New Game, menu2 as a separator and menu3 to menu6 as
    ''' the four save slots.
    ''' </summary>
    Private WithEvents menu1 As System.Windows.Forms.MenuItem
    Private WithEvents menu2 As System.Windows.Forms.MenuItem
    Private WithEvents menu3 As System.Windows.Forms.MenuItem
    Private WithEvents menu4 As System.Windows.Forms.MenuItem
    Private WithEvents menu5 As System.Windows.Forms.MenuItem
    Private WithEvents menu6 As System.Windows.Forms.MenuItem

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

    End Sub
    ''' <summary>
    ''' Must run before ShowRandomEvent, which uses fStartBattle1 on every path past the planet
    ''' check.
    ''' </summary>
    Public Sub from_Start(ByVal fBat As frmBattle1)
        fStartBattle1 = fBat
    End Sub

    ''' <summary>
    ''' Rolls one random event for the current player. It picks one of the player's planets, narrows
    ''' the event range to what that planet can carry, then applies a resource, troop or mech change
    ''' and writes its text into lMessage. Losses are cut so no count drops below zero, and every
    ''' unit change is applied to both the planet and the player totals.
    ''' </summary>
    Public Sub ShowRandomEvent()
        Dim Ra As New Random
        Dim Bnum As Integer
        Dim Resource As Integer
        Dim str As String
        Dim num As Integer
        Dim nnum As Integer
        Dim planetName As String
        Dim ply As String

        ' Leaving here keeps RandomEventShownThisTurn unchanged and leaves lMessage as it was.
        If Player(Current).NumPlanets < 1 Then   'PLAYER DEAD!
            Exit Sub
        End If

        ' start an event
        RandomEventShownThisTurn = True


        ' Events only inform, so the report shows OK and hides the yes/no pair.
        Me.cmdIntelYes.Visible = False
        Me.cmdIntelNo.Visible = False
        Me.cmdIntelOK.Visible = True

        ' Rebuilds PlanetIndex before it is indexed below; nnum is a position in that list, not a
        ' planet number.
        CreatePlanetIndex(Me, fStartBattle1.getAnnounce())
        ' The event range starts at 36 and shrinks to drop events this planet cannot carry. With
        ' no troops it becomes 22, which removes both the troop cases 23 to 30 and the mech cases
        ' 31 to 36. Otherwise, with no mechs, it becomes 30, which removes the mech cases.
        num = 36
        ' Random.Next(n) returns 0 to n-1, so a player with 3 planets gets nnum 0, 1 or 2.
        nnum = Ra.Next(Player(Current).NumPlanets) '0 to end of list
        planetName = Planet(PlanetIndex(nnum)).Name

        'Can't have enemy planet events if you don't own any to enemy
        If Planet(PlanetIndex(nnum)).Troops <= 0 Then
            num = num - 14
        ElseIf Planet(PlanetIndex(nnum)).AssaultTroops <= 0 Then
            num = num - 6
        End If

        ' Next(1, num + 1) includes num itself. With num at 30, Bnum is 1 to 30, so none of the
        ' mech cases 31 to 36 can be chosen.
        Bnum = Ra.Next(1, num + 1) ' 1 to 36

        ' Cases 1 to 22 change Player(Current).NumResources, odd cases adding and even cases
        ' taking away. Cases 23 to 30 change the planet's Troops and cases 31 to 36 its
        ' AssaultTroops, with gain and loss alternating in the same way.
        Select Case Bnum
            Case 1 ' mineral-rich asteroid
                ' Next(1, 5) yields 1 to 4 inclusive.
                Resource = Ra.Next(1, 5)
                str = "Mineral-rich asteroid passes by " & planetName & " and is successfully mined. An extra " & Resource & " resources added to total production."
                lMessage.Text = str
                ' UpdatePlayerStats follows each change so the battle form shows the new totals.
                Player(Current).NumResources += Resource
                fStartBattle1.UpdatePlayerStats()
            Case 2 ' hackers
                Resource = Ra.Next(1, 5)
                ' A loss larger than the stock is cut to the stock. With 2 resources and a roll of
                ' 4, Resource becomes 2, the total ends at 0 and the message reports 2.
                If Player(Current).NumResources - Resource < 0 Then
                    Resource = Player(Current).NumResources
                End If
                str = "Hackers on " & planetName & " exploit the dreaded Y4K bug, causing massive production slowdowns. A loss of " & Resource & " resources is reported."
                lMessage.Text = str
                Player(Current).NumResources -= Resource
                fStartBattle1.UpdatePlayerStats()
            Case 3 ' alien colony
                Resource = Ra.Next(1, 5)
                str = "Abandoned Alien colony discovered on " & planetName & ", rich in minerals and materials. An extra " & Resource & " resources reported."
                lMessage.Text = str
                Player(Current).NumResources += Resource
                fStartBattle1.UpdatePlayerStats()
            Case 4 ' pirates
                Resource = Ra.Next(1, 5)
                If Player(Current).NumResources - Resource < 0 Then
                    Resource = Player(Current).NumResources
                End If
                str = "Pirates hijack trade ships near " & planetName & ". A total of " & Resource & " resources reported missing."
                lMessage.Text = str
                Player(Current).NumResources -= Resource
                fStartBattle1.UpdatePlayerStats()
            Case 5 ' crackpot plan works out well
                Resource = Ra.Next(1, 5)
                str = "Neural implants tested on " & planetName & " produce short-term bursts of productivity in workers before killing them. Resource production increased by " & Resource & " units."
                lMessage.Text = str
                Player(Current).NumResources += Resource
                fStartBattle1.UpdatePlayerStats()
            Case 6 ' civilian oops.
                Resource = Ra.Next(1, 5)
                If Player(Current).NumResources - Resource < 0 Then
                    Resource = Player(Current).NumResources
                End If
                str = "Computer error releases toxic gas on " & planetName & ", killing 4-5 million civilians. Production slowdowns result in a loss of " & Resource & " resources."
                lMessage.Text = str
                Player(Current).NumResources -= Resource
                fStartBattle1.UpdatePlayerStats()
            Case 7 ' super charged planet events
                Resource = Ra.Next(1, 5)
                str = "Solar flare detected on " & planetName & ", increasing resource production by " & Resource & " units."
                lMessage.Text = str
                Player(Current).NumResources += Resource
                fStartBattle1.UpdatePlayerStats()
            Case 8
                Resource = Ra.Next(1, 5)
                If Player(Current).NumResources - Resource < 0 Then
                    Resource = Player(Current).NumResources
                End If
                str = "Buildup of greenhouse gasses on " & planetName & " reduces agricultural output by " & Resource & " units."
                lMessage.Text = str
                Player(Current).NumResources -= Resource
                fStartBattle1.UpdatePlayerStats()
            Case 9 ' crackpot plan works out well
                Resource = Ra.Next(1, 5)
                str = "Pro-democracy movement on " & planetName & " crushed. Inmate productivity increases by " & Resource & " units."
                lMessage.Text = str
                Player(Current).NumResources += Resource
                fStartBattle1.UpdatePlayerStats()
            Case 10
                ' Next(1, 4) yields 1 to 3, a smaller loss than the 1 to 4 used by most resource
                ' cases.
                Resource = Ra.Next(1, 4)
                If Player(Current).NumResources - Resource < 0 Then
                    Resource = Player(Current).NumResources
                End If
                str = "Ozone depletion on " & planetName & " reaches critical levels, reduces resource production by " & Resource & " units."
                lMessage.Text = str
                Player(Current).NumResources -= Resource
                fStartBattle1.UpdatePlayerStats()
            Case 11 ' positive trend
                Resource = Ra.Next(1, 5)
                str = "New food source discovered on " & planetName & ", producing an extra " & Resource & " resources."
                lMessage.Text = str
                Player(Current).NumResources += Resource
                fStartBattle1.UpdatePlayerStats()
            Case 12 ' diff trend
                Resource = Ra.Next(1, 5)
                If Player(Current).NumResources - Resource < 0 Then
                    Resource = Player(Current).NumResources
                End If
                str = "Unusually strong seismic activity recorded on " & planetName & " disrupts production, reducing resource output by " & Resource & " units."
                lMessage.Text = str
                Player(Current).NumResources -= Resource
                fStartBattle1.UpdatePlayerStats()
            Case 13
                Resource = Ra.Next(1, 5)
                str = "New trade depot established on " & planetName & ", increasing resource production by " & Resource & " units."
                lMessage.Text = str
                Player(Current).NumResources += Resource
                fStartBattle1.UpdatePlayerStats()
            Case 14
                Resource = Ra.Next(1, 4)
                If Player(Current).NumResources - Resource < 0 Then
                    Resource = Player(Current).NumResources
                End If
                str = "Energy production sub-station on " & planetName & " mysteriously explodes - sabotage suspected. Resource production reduced by " & Resource & " units."
                lMessage.Text = str
                Player(Current).NumResources -= Resource
                fStartBattle1.UpdatePlayerStats()
            Case 15 ' alien technology
                Resource = Ra.Next(1, 5)
                str = "Alien energy pod discovered on " & planetName & ", used to boost resource production by " & Resource & " units."
                lMessage.Text = str
                Player(Current).NumResources += Resource
                fStartBattle1.UpdatePlayerStats()
            Case 16
                Resource = Ra.Next(1, 4)
                If Player(Current).NumResources - Resource < 0 Then
                    Resource = Player(Current).NumResources
                End If
                str = "Widespread crop contamination on " & planetName & " - sabotage suspected. Resource production reduced by " & Resource & " units."
                lMessage.Text = str
                Player(Current).NumResources -= Resource
                fStartBattle1.UpdatePlayerStats()
            Case 17
                Resource = Ra.Next(1, 5)
                str = "Civic holidays cancelled on " & planetName & ", increasing resource output by " & Resource & " units."
                lMessage.Text = str
                Player(Current).NumResources += Resource
                fStartBattle1.UpdatePlayerStats()
            Case 18
                Resource = Ra.Next(1, 5)
                If Player(Current).NumResources - Resource < 0 Then
                    Resource = Player(Current).NumResources
                End If
                str = "Workers on " & planetName & " revolt after working hours doubled, lowering resource production by " & Resource & " units."
                lMessage.Text = str
                Player(Current).NumResources -= Resource
                fStartBattle1.UpdatePlayerStats()
            Case 19 ' open pit mining
                Resource = Ra.Next(1, 5)
                str = "New mineral deposits found on " & planetName & ". Resource production increased by " & Resource & " units."
                lMessage.Text = str
                Player(Current).NumResources += Resource
                fStartBattle1.UpdatePlayerStats()
            Case 20
                Resource = Ra.Next(1, 4)
                If Player(Current).NumResources - Resource < 0 Then
                    Resource = Player(Current).NumResources
                End If
                str = "Increased magnetic disturbance on " & planetName & " reduces output by " & Resource & " units."
                lMessage.Text = str
                Player(Current).NumResources -= Resource
                fStartBattle1.UpdatePlayerStats()
            Case 21 ' worker crackdown
                Resource = Ra.Next(1, 5)
                str = "Crackdown on public freedoms increases worker output on " & planetName & ". Production increased by " & Resource & " units."
                lMessage.Text = str
                Player(Current).NumResources += Resource
                fStartBattle1.UpdatePlayerStats()
            Case 22 ' rebellion 
                Resource = Ra.Next(1, 5)
                If Player(Current).NumResources - Resource < 0 Then
                    Resource = Player(Current).NumResources
                End If
                str = "Worker rebellion on " & planetName & " reduces output by " & Resource & " units."
                lMessage.Text = str
                Player(Current).NumResources -= Resource
                fStartBattle1.UpdatePlayerStats()
            Case 23 ' low enlistment age
                Resource = Ra.Next(1, 5)
                Dim ply2 As String
                ' A gain roll is never below 1, so only exactly 1 takes the singular word.
                If Resource = 1 Then
                    ply2 = " troop."
                Else
                    ply2 = " troops."
                End If
                str = "Age of conscription lowered on " & planetName & ", increasing armed forces by " & Resource & ply2
                lMessage.Text = str
                ' The planet count and the player total change by the same amount to stay in step.
                ' SetCombatStrength then runs with the planet's index in Planet, not its position
                ' in PlanetIndex.
                Planet(PlanetIndex(nnum)).Troops += Resource
                Player(Current).NumTroops += Resource
                fStartBattle1.UpdatePlayerStats()
                SetCombatStrength(PlanetIndex(nnum))
            Case 24 ' hostile life-form 
                Resource = Ra.Next(1, 4)
                ' Troop losses are reached only when the planet holds troops, but a roll above the
                ' count is still cut. With 2 troops and a roll of 3, 2 troops are lost and the
                ' planet ends at 0.
                If Planet(PlanetIndex(nnum)).Troops - Resource < 0 Then
                    Resource = Planet(PlanetIndex(nnum)).Troops
                End If
                ' Resource is at least 1 here because the planet has troops, so only 1 reads as
                ' singular.
                If Resource <= 1 Then
                    ply = " troop."
                Else
                    ply = " troops."
                End If
                str = "Hostile life form discovered on " & planetName & ". New recruits deployed to eradicate it suffer losses of " & Resource & ply
                lMessage.Text = str
                Planet(PlanetIndex(nnum)).Troops -= Resource
                Player(Current).NumTroops -= Resource
                fStartBattle1.UpdatePlayerStats()
                SetCombatStrength(PlanetIndex(nnum))
            Case 25 ' high enlistment
                Resource = Ra.Next(1, 5)
                If Resource = 1 Then
                    ply = " troop."
                Else
                    ply = " troops."
                End If
                str = "Program of forced patriotism on " & planetName & " increases recruitment by " & Resource & ply
                lMessage.Text = str
                Planet(PlanetIndex(nnum)).Troops += Resource
                Player(Current).NumTroops += Resource
                fStartBattle1.UpdatePlayerStats()
                SetCombatStrength(PlanetIndex(nnum))
            Case 26 ' radiation sickness
                Resource = Ra.Next(1, 4)
                If Planet(PlanetIndex(nnum)).Troops - Resource < 0 Then
                    Resource = Planet(PlanetIndex(nnum)).Troops
                End If
                If Resource <= 1 Then
                    ply = " troop."
                Else
                    ply = " troops."
                End If
                str = "Reactor leak at military base on " & planetName & " kills " & Resource & ply
                lMessage.Text = str
                Planet(PlanetIndex(nnum)).Troops -= Resource
                Player(Current).NumTroops -= Resource
                fStartBattle1.UpdatePlayerStats()
                SetCombatStrength(PlanetIndex(nnum))
            Case 27 ' high enliment
                Resource = Ra.Next(1, 5)
                If Resource = 1 Then
                    ply = " troop."
                Else
                    ply = " troops."
                End If
                str = "Brutal conscription program on " & planetName & " yields an additional " & Resource & ply
                lMessage.Text = str
                Planet(PlanetIndex(nnum)).Troops += Resource
                Player(Current).NumTroops += Resource
                fStartBattle1.UpdatePlayerStats()
                SetCombatStrength(PlanetIndex(nnum))
            Case 28 ' coup
                Resource = Ra.Next(1, 5)
                ' The coup loss rolls 1 to 4, one higher than the other troop losses, and is cut
                ' to the planet's troops in the same way.
                If Planet(PlanetIndex(nnum)).Troops - Resource < 0 Then
                    Resource = Planet(PlanetIndex(nnum)).Troops
                End If
                If Resource <= 1 Then
                    ' This case counts armed-forces members rather than troops, so it uses its own
                    ' words.
                    ply = " member"
                Else
                    ply = " members"
                End If
                str = "Attempted coup on " & planetName & " defeated. Ringleaders and " & Resource & " supporting armed forces" & ply & " publicly executed."
                lMessage.Text = str
                Planet(PlanetIndex(nnum)).Troops -= Resource
                Player(Current).NumTroops -= Resource
                fStartBattle1.UpdatePlayerStats()
                SetCombatStrength(PlanetIndex(nnum))
            Case 29 ' pop explosion
                Resource = Ra.Next(1, 5)
                If Resource = 1 Then
                    ply = " troop"
                Else
                    ply = " troops"
                End If
                str = "Population explosion on " & planetName & " adds to recruitment efforts. " & Resource & ply & " added to planet's defenses."
                lMessage.Text = str
                Planet(PlanetIndex(nnum)).Troops += Resource
                Player(Current).NumTroops += Resource
                fStartBattle1.UpdatePlayerStats()
                SetCombatStrength(PlanetIndex(nnum))
            Case 30 ' radiation sickness
                Resource = Ra.Next(1, 4)
                If Planet(PlanetIndex(nnum)).Troops - Resource < 0 Then
                    Resource = Planet(PlanetIndex(nnum)).Troops
                End If
                If Resource <= 1 Then
                    ply = " troop"
                Else
                    ply = " troops"
                End If
                str = "Radiation leak during manoeuvres on " & planetName & " kills " & Resource & ply
                lMessage.Text = str
                Planet(PlanetIndex(nnum)).Troops -= Resource
                Player(Current).NumTroops -= Resource
                fStartBattle1.UpdatePlayerStats()
                SetCombatStrength(PlanetIndex(nnum))
            Case 31 ' reinforcements
                Resource = Ra.Next(1, 4)
                If Resource = 1 Then
                    ply = " mech"
                Else
                    ply = " mechs"
                End If
                str = "Increased production at robotics factory on " & planetName & " adds " & Resource & ply & " to planet's defenses."
                lMessage.Text = str
                ' Mech changes move the planet's AssaultTroops and the player's NumAssaultTroops
                ' together.
                Planet(PlanetIndex(nnum)).AssaultTroops += Resource
                Player(Current).NumAssaultTroops += Resource
                fStartBattle1.UpdatePlayerStats()
                SetCombatStrength(PlanetIndex(nnum))
            Case 32 ' partisans
                Resource = Ra.Next(1, 4)
                ' Mech cases are reached only when the planet holds both troops and at least one
                ' mech. A roll above the mech count is cut to it, so 2 mechs and a roll of 3 lose
                ' 2.
                If Planet(PlanetIndex(nnum)).AssaultTroops - Resource < 0 Then
                    Resource = Planet(PlanetIndex(nnum)).AssaultTroops
                End If
                If Resource <= 1 Then
                    ply = " mech."
                Else
                    ply = " mechs."
                End If
                str = "Rebel insurgence on " & planetName & " responsible for destroying " & Resource & ply
                lMessage.Text = str
                Planet(PlanetIndex(nnum)).AssaultTroops -= Resource
                Player(Current).NumAssaultTroops -= Resource
                fStartBattle1.UpdatePlayerStats()
                SetCombatStrength(PlanetIndex(nnum))
            Case 33 ' mech sync
                ' Cases 33 to 36 each move exactly one mech, and the two losses are cut to the
                ' mech count.
                Resource = 1
                str = "Improved mech repair facilities on " & planetName & " reclaim 1 mech from the scrapyard."
                lMessage.Text = str
                Planet(PlanetIndex(nnum)).AssaultTroops += Resource
                Player(Current).NumAssaultTroops += Resource
                fStartBattle1.UpdatePlayerStats()
                SetCombatStrength(PlanetIndex(nnum))
            Case 34 ' mech desync
                Resource = 1
                ply = " mech."
                ' The plural word is chosen only when the cut applies, which is when the planet
                ' holds no mechs and Resource becomes 0.
                If Planet(PlanetIndex(nnum)).AssaultTroops - Resource < 0 Then
                    Resource = Planet(PlanetIndex(nnum)).AssaultTroops
                    ply = " mechs."
                End If
                str = "Underground movement on " & planetName & " sabotages mech maintenance facility, destroying " & Resource & ply
                lMessage.Text = str
                Planet(PlanetIndex(nnum)).AssaultTroops -= Resource
                Player(Current).NumAssaultTroops -= Resource
                fStartBattle1.UpdatePlayerStats()
                SetCombatStrength(PlanetIndex(nnum))
            Case 35 ' abandoned mechs
                Resource = 1
                str = "wayward probe ship recovered in orbit around " & planetName & ", 1 mech pilot reprogrammed for combat use."
                lMessage.Text = str
                Planet(PlanetIndex(nnum)).AssaultTroops += Resource
                Player(Current).NumAssaultTroops += Resource
                fStartBattle1.UpdatePlayerStats()
                SetCombatStrength(PlanetIndex(nnum))
            Case 36 ' solar flares ionize mechs
                Resource = 1
                If Planet(PlanetIndex(nnum)).AssaultTroops - Resource < 0 Then
                    Resource = Planet(PlanetIndex(nnum)).AssaultTroops
                End If
                str = "Powerful ion storm on " & planetName & " causes 1 mech to initiate self-destruct sequence."
                lMessage.Text = str
                Planet(PlanetIndex(nnum)).AssaultTroops -= Resource
                Player(Current).NumAssaultTroops -= Resource
                fStartBattle1.UpdatePlayerStats()
                SetCombatStrength(PlanetIndex(nnum))
        End Select
    End Sub
    ''' <summary>
    ''' While the splash field is set, painting and background painting are skipped so this form
    ''' draws nothing of its own. Once CloseSplash clears the field, both fall back to the base
    ''' class.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        If Not splash Is Nothing Then
            ' let the splash form handle this paint event  
        Else
            MyBase.OnPaint(e)
        End If
    End Sub
    ''' <summary>
    ''' Same rule for the background, so the form is not filled with its back colour while the
    ''' splash is up.
    ''' </summary>
    Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)
        If Not splash Is Nothing Then
            ' let the splash form handle this paint event  
        Else
            MyBase.OnPaintBackground(e)
        End If
    End Sub
    ''' <summary>
    ''' Load takes one of two paths chosen by Invoke_Intel. Any value other than "Intel" runs the
    ''' start-screen set-up and exits, while "Intel" prepares the form as a report panel.
    ''' </summary>
    Private Sub frmStart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        Dim splashThread As Thread

        If Not Invoke_Intel = "Intel" Then
            ' The intro sound goes straight to WCE_PlaySound with flag value 9, bypassing this
            ' form's PlaySound and its Sound check.
            WCE_PlaySound(GetPath() & "\4000ad.wav", IntPtr.Zero, 9)
            ' The splash gets its own thread and message loop, so it keeps updating while this
            ' thread sleeps.
            splashThread = New Thread(AddressOf frmStart.StartSplash)
            splashThread.Start()
            ' Blocks this thread for 4 s; the loop below then reads the splash field that
            ' StartSplash assigns on the other thread.
            Thread.Sleep(4000)

            ' If min amt has not gone by, then delay to let the minimum time elapse
            Do While splash.GetUpMilliseconds() < kMinAmountOfSplashTime_ms
                ' Polls every 50 ms until the splash's own GetUpMilliseconds reaches
                ' kMinAmountOfSplashTime_ms.
                Thread.Sleep(50)
            Loop

            ' Clearing splash here lets both paint overrides draw this form again.
            CloseSplash()

            ' Removes the caption buttons from the start screen, so it cannot be closed from its
            ' title bar.
            Me.ControlBox = False

            ' Resets the game globals to their no-game values before any game is started or
            ' loaded.
            VictoryConditionsOn = False
            KlangOn = False
            XenOn = False
            HrspaOn = False
            VlettoOn = False
            PlayerName = " "
            SabotageChoice = " "
            VictoryType = "None"

            ' Sound has just been set True, so cbSound always starts checked; the Play and Exit
            ' pictures read the box back into Sound.
            Sound = True ' Default to sound on.
            If Sound = True Then
                cbSound.Checked = True
            Else
                cbSound.Checked = False
            End If

            ' Player slots 0 to 4 each start as a new PlayerType named "None".
            For i = 0 To 4
                Player(i) = New PlayerType
                Player(i).Name = "None"
            Next i

            ' Ship slots 0 to 9 are each created and then reset by ReInitializeShip.
            For i = 0 To 9
                Ships(i) = New StarShip
                ReInitializeShip(i)
            Next i

            InitializePlanets()

            ' Options loading and the start menu come last, after every game array has been
            ' filled.
            fStartOptions.cbLoad()
            ' Each call to Context appends six more items to ContextRead.
            Context()
            Exit Sub
        End If

        ' Report path: the intel panel is moved to the top-left corner and raised above the start
        ' screen's other controls.
        pIntel.BringToFront()
        Me.pIntel.Visible = True
        Me.pIntel.Left = 0
        Me.pIntel.Top = 0

        ' The sabotage buttons stay hidden unless Intel_Sabotage is set; the sabotage handlers and
        ' Unload_Intel clear it again.
        If Intel_Sabotage = "" Then
            Me.cmdDefences.Visible = False
            Me.cmdIntelligence.Visible = False
            Me.cmdResources.Visible = False
            Me.cmdTroops.Visible = False
        End If

        ' Yes and No stay hidden until Activated shows them for a mech-reprogram offer.
        Me.cmdIntelYes.Visible = False
        Me.cmdIntelNo.Visible = False

    End Sub
    ''' <summary>
    ''' Mono opens a form that was shown and hidden before disabled when it is then shown with
    ''' ShowDialog, as this form is for every intel report, and leaves it under the battle form,
    ''' which was created after it; the report must take clicks.
    ''' </summary>
    Protected Overrides Sub OnVisibleChanged(ByVal e As EventArgs)
        If Me.Modal Then
            Me.Enabled = True
            ' BeginInvoke queues BringToFront on the message loop, so it runs after the show now
            ' in progress has finished.
            Me.BeginInvoke(New MethodInvoker(AddressOf Me.BringToFront))
        End If
        MyBase.OnVisibleChanged(e)
    End Sub
    ''' <summary>
    ''' Closing the form while the splash is still up closes the splash too; CloseSplash does
    ''' nothing if the splash is already gone.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        ' Call base class proc just in case...
        CloseSplash()
        MyBase.OnClosing(e)
    End Sub

    Private Sub frmStart_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Dim str As String
        Dim words() As String

        ' Activated can fire more than once. Each time, this branch plays the sound and refills
        ' the labels from IntelType; a random event is rolled only the first time.
        If Invoke_Intel = "Intel" Then
            Me.Text = "Intel"
            Me.lIntel.Text = "Intel Report"
            ' Plays the report sound, or the quiet file when sound is off.
            PlaySound(GetPath() & "\intel.wav")
            Select Case IntelType
                Case "Empire Collapsing"
                    Me.cmdIntelYes.Visible = False
                    Me.cmdIntelNo.Visible = False
                    Me.lEventName.Text = "Warning!"
                    Me.lMessage.Text = "Your Empire is on the verge of collapse!" & vbCr & "The forces already in flight are your final hope for survival..."
                Case "New Planet"
                    Me.cmdIntelYes.Visible = False
                    Me.cmdIntelNo.Visible = False
                    Me.lEventName.Text = "New Planet"
                    ' ActivePlanet must already hold the newly gained planet when this report is
                    ' shown.
                    Me.lMessage.Text = "Your forces have established a new outpost on " & Planet(ActivePlanet).Name & "."
                Case "Random Event"
                    Me.cmdIntelYes.Visible = False
                    Me.cmdIntelNo.Visible = False
                    Me.lEventName.Text = " "
                    ShowRandomEvent()
                    ' Clearing IntelType is what stops a later Activated from rolling again, while
                    ' the event text stays in lMessage.
                    IntelType = ""
                Case "Reprogram Mechs"
                    Me.cmdIntelYes.Visible = True
                    Me.cmdIntelNo.Visible = True
                    Me.lEventName.Text = "Mechs Captured"
                    ' Two or more mechs take the plural wording.
                    If ReprogramNum > 1 Then
                        str = "mechs have"
                    Else
                        str = "mech has"
                    End If
                    ' String.Concat joins the parts with no added spaces. ReprogramNum 2 and
                    ' ReprogramCost 6 give "2 enemy mechs have been captured and can be
                    ' reprogrammed. This will cost 6 resources. Proceed?".
                    words = New String() {ReprogramNum, " enemy ", str, " been captured and can be reprogrammed. This will cost ", ReprogramCost, " resources. Proceed?"}
                    Me.lMessage.Text = String.Concat(words)

                ' No text is set here for sabotage; its heading and buttons come from
                ' Intel_BattleAlien and from the Load path.
                Case "Sabotage"
            End Select
            Exit Sub
        End If


    End Sub
    ''' <summary>
    ''' Shows the credits in a message box and changes nothing else.
    ''' </summary>
    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        MessageBox.Show("Pocket 4000 A.D. v.1 Produced, Published and Programmed by Example Games" & ControlChars.CrLf & "in association with" & ControlChars.CrLf & "Northwind Media Ltd. Original PC version by John Doe. (c) 2005, Example Games All Rights Reserved", "Credits", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
    End Sub

    ''' <summary>
    ''' Exit picture: copies the checkbox into Sound first, so the abort sound follows the player's
    ''' current choice, and then ends the application.
    ''' </summary>
    Private Sub PictureBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        If cbSound.Checked = False Then Sound = False
        If cbSound.Checked = True Then Sound = True
        If Sound = True Then Me.PlaySound(GetPath() & "\abort.wav")
        Application.Exit()
    End Sub
    ''' <summary>
    ''' Play picture: if the first save slot exists, the menu of new game and save slots opens;
    ''' otherwise the options form opens straight away for a new game. Only Pocket40001.txt is
    ''' checked here.
    ''' </summary>
    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        Sound = cbSound.Checked
        If Sound = True Then Me.PlaySound(GetPath() & "\play.wav")
        If File.Exists(GetPath() & "\Pocket40001.txt") Then
            ' The point is in PictureBox2 coordinates, so the menu opens at the picture's right
            ' edge.
            ContextRead.Show(PictureBox2, New Point(PictureBox2.Width - 1, 0))
        Else
            Non_Activate = "SameBattle"
            fStartOptions.Show()
            Me.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Loads a saved game by its bare file name and clears OnHighAlert on planets 0 to 58. It then
    ''' sets Non_Load to True, lets the options form start the battle and hides the start screen.
    ''' </summary>
    Private Sub OpenGame(ByVal fileName As String)
        Dim i As Integer
        ReadFile(fileName)
        For i = 0 To 58
            Planet(i).OnHighAlert = False
        Next
        Non_Load = True
        fStartOptions.from_StartBattle()
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Each sabotage button stores its choice in SabotageChoice and clears Intel_Sabotage, so the
    ''' next report hides these buttons in Load. It then closes the report.
    ''' </summary>
    Private Sub cmdTroops_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTroops.Click
        'receives current planet as "ActivePlanet"
        SabotageChoice = "Troops"
        PlaySound(GetPath() & "\button3.wav")
        Non_Activate = "SameBattle"
        Intel_Sabotage = ""
        Me.lMessage.Text = ""
        Me.Close()
    End Sub

    ''' <summary>
    ''' Same steps as cmdTroops_Click, with "Defenses" as the choice.
    ''' </summary>
    Private Sub cmdDefences_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDefences.Click
        SabotageChoice = "Defenses"
        PlaySound(GetPath() & "\button3.wav")
        Non_Activate = "SameBattle"
        Intel_Sabotage = ""
        Me.lMessage.Text = ""
        Me.Close()
    End Sub

    ''' <summary>
    ''' Same steps as cmdTroops_Click, with "Resources" as the choice.
    ''' </summary>
    Private Sub cmdResources_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResources.Click
        SabotageChoice = "Resources"
        PlaySound(GetPath() & "\button3.wav")
        Non_Activate = "SameBattle"
        Intel_Sabotage = ""
        Me.lMessage.Text = ""
        Me.Close()
    End Sub

    ''' <summary>
    ''' Same steps as cmdTroops_Click, with "Intelligence" as the choice.
    ''' </summary>
    Private Sub cmdIntelligence_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIntelligence.Click
        SabotageChoice = "Intelligence"
        PlaySound(GetPath() & "\button3.wav")
        Non_Activate = "SameBattle"
        Intel_Sabotage = ""
        Me.lMessage.Text = ""
        Me.Close()
    End Sub
    ''' <summary>
    ''' OK ends any report through Unload_Intel without changing game state.
    ''' </summary>
    Private Sub cmdIntelOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIntelOK.Click
        Unload_Intel()
    End Sub
    ''' <summary>
    ''' Yes on a mech-reprogram offer pays ReprogramCost and adds ReprogramNum mechs to
    ''' ActivePlanet; for any other IntelType it just ends the report.
    ''' </summary>
    Private Sub cmdIntelYes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIntelYes.Click
        Dim mystr As String
        mystr = IntelType
        Select Case mystr
            Case "Reprogram Mechs"
                ' If the cost is more than the stock, a message box shows and the total is reset
                ' to 0, yet the mechs are still added below.
                Player(Current).NumResources = Player(Current).NumResources - ReprogramCost
                If Player(Current).NumResources < 0 Then
                    MessageBox.Show("Error calculating reprogramming cost! Please email me at support@mail.example")
                    Player(Current).NumResources = 0
                End If

                ' For example, 3 mechs on the planet and a ReprogramNum of 2 leave 5, and the
                ' player total also rises by 2.
                Planet(ActivePlanet).AssaultTroops = Planet(ActivePlanet).AssaultTroops + ReprogramNum
                Player(Current).NumAssaultTroops = Player(Current).NumAssaultTroops + ReprogramNum
                SetCombatStrength(ActivePlanet)
                Unload_Intel()
            Case Else
                Unload_Intel()
        End Select
    End Sub
    ''' <summary>
    ''' No declines the offer: for every IntelType it ends the report without touching resources or
    ''' mechs.
    ''' </summary>
    Private Sub cmdIntelNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIntelNo.Click
        Dim mystr As String
        mystr = IntelType
        Select Case mystr
            Case "Reprogram Mechs"
                Unload_Intel()
            Case Else
                Unload_Intel()
        End Select
    End Sub

    ''' <summary>
    ''' Puts the shared report globals and the report controls back to their resting state so the
    ''' next report starts clean: OK visible, every choice button hidden and all texts empty. Close
    ''' then ends the dialog, and since the form is modal, the FormClosed handler set in Main leaves
    ''' the program running.
    ''' </summary>
    Private Sub Unload_Intel()
        IntelType = ""
        Intel_Sabotage = ""
        Me.lIntel.Text = ""
        Me.lEventName.Text = ""
        Me.lMessage.Text = ""
        Me.cmdIntelOK.Visible = True
        Me.cmdDefences.Visible = False
        Me.cmdIntelligence.Visible = False
        Me.cmdResources.Visible = False
        Me.cmdTroops.Visible = False
        Me.cmdIntelYes.Visible = False
        Me.cmdIntelNo.Visible = False
        PlaySound(GetPath() & "\button3.wav")
        Non_Activate = "SameBattle"
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fills a battle-result report with the planet name as heading and a tab-indented message,
    ''' leaving OK as the only way out.
    ''' </summary>
    Public Sub Intel_Battle(ByVal planetname As String, ByVal msg As String)
        Me.cmdIntelYes.Visible = False
        Me.cmdIntelNo.Visible = False
        Me.cmdIntelOK.Visible = True
        Me.lEventName.Text = planetname
        Me.lMessage.Text = ControlChars.Tab & msg
    End Sub

    ''' <summary>
    ''' Fills a sabotage-choice report with OK, Yes and No hidden, so it closes only through one of
    ''' the four sabotage buttons.
    ''' </summary>
    Public Sub Intel_BattleAlien(ByVal reportname As String, ByVal msg As String)
        Me.cmdIntelYes.Visible = False
        Me.cmdIntelNo.Visible = False
        Me.cmdIntelOK.Visible = False
        Me.lIntel.Text = reportname
        Me.lEventName.Text = msg
        Me.lMessage.Text = ""
        Me.cmdTroops.Visible = True
        Me.cmdDefences.Visible = True
        Me.cmdResources.Visible = True
        Me.cmdIntelligence.Visible = True
    End Sub

    ''' <summary>
    ''' Builds the start menu: New Game, a separator ("-" draws a separator line in a MenuItem),
    ''' then four save slots. Each slot is enabled only when its file exists under GetPath().
    ''' </summary>
    Private Sub Context()
        menu1 = New MenuItem()
        menu1.Text = "New Game"
        menu2 = New MenuItem()
        menu2.Text = "-"
        menu3 = New MenuItem()
        menu3.Text = "Game1"
        If File.Exists(GetPath() & "\Pocket40001.txt") Then
            menu3.Enabled = True
        Else
            menu3.Enabled = False
        End If
        menu4 = New MenuItem()
        menu4.Text = "Game2"
        If File.Exists(GetPath() & "\Pocket40002.txt") Then
            menu4.Enabled = True
        Else
            menu4.Enabled = False
        End If
        menu5 = New MenuItem()
        menu5.Text = "Game3"
        If File.Exists(GetPath() & "\Pocket40003.txt") Then
            menu5.Enabled = True
        Else
            menu5.Enabled = False
        End If

        menu6 = New MenuItem()
        menu6.Text = "Game4"
        If File.Exists(GetPath() & "\Pocket40004.txt") Then
            menu6.Enabled = True
        Else
            menu6.Enabled = False
        End If
        ' Items are appended in this order, which becomes their order in the menu.
        ContextRead.MenuItems.Add(menu1)
        ContextRead.MenuItems.Add(menu2)
        ContextRead.MenuItems.Add(menu3)
        ContextRead.MenuItems.Add(menu4)
        ContextRead.MenuItems.Add(menu5)
        ContextRead.MenuItems.Add(menu6)
    End Sub
    ''' <summary>
    ''' Picks the action by comparing sender with each field; the separator menu2 matches no branch
    ''' and does nothing.
    ''' </summary>
    Private Sub menu_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles menu3.Click, menu4.Click, menu5.Click, menu6.Click, menu1.Click, menu2.Click

        If sender Is menu1 Then
            ' Non_Load set to False marks a new game, as opposed to the loaded one OpenGame sets
            ' up, before the options form opens.
            Non_Load = False
            Non_Activate = "SameBattle"
            fStartOptions.Show()
            Me.Hide()
            Exit Sub
        End If
        If sender Is menu3 Then
            OpenGame("Pocket40001.txt")
            Exit Sub
        End If
        If sender Is menu4 Then
            OpenGame("Pocket40002.txt")
            Exit Sub
        End If
        If sender Is menu5 Then
            OpenGame("Pocket40003.txt")
            Exit Sub
        End If
        If sender Is menu6 Then
            OpenGame("Pocket40004.txt")
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Clears IntelType and hides the sabotage and yes/no buttons, leaving OK, the texts and the
    ''' form's visibility as they are.
    ''' </summary>
    Public Sub DiaYes()
        IntelType = ""
        Me.cmdDefences.Visible = False
        Me.cmdIntelligence.Visible = False
        Me.cmdResources.Visible = False
        Me.cmdTroops.Visible = False
        Me.cmdIntelYes.Visible = False
        Me.cmdIntelNo.Visible = False
    End Sub
    ''' <summary>
    ''' Every sound in this form goes through here except the intro sound in Load. With Sound off,
    ''' Quiet.wav plays in place of the requested file.
    ''' </summary>
    Private Sub PlaySound(ByVal str As String)
        If Sound = True Then
            WCE_PlaySound(str, IntPtr.Zero, 0)
        Else
            WCE_PlaySound(GetPath() & "\Quiet.wav", IntPtr.Zero, 0)
        End If
    End Sub
End Class
