''' <summary>
''' Drives the battle screen through its controls and checks game state afterwards. SetUp builds a
''' new battle before each test and TearDown closes everything after it. The tests write the shared
''' Player, Planet and Ships arrays and globals such as TurnNumber directly, then click, and compare
''' the resulting state and the list of message texts that MessagesDuring returns. LaunchShip1,
''' LandShip1OnKlang and EndTurn are shared step sequences, and MapShot and CyanNearMidway read the
''' drawn map.
''' </summary>
<TestFixture>
Public Class BattleTests

    Private battle As frmBattle1

    <SetUp>
    Public Sub SetUp()
        battle = NewBattle()
    End Sub

    <TearDown>
    Public Sub TearDown()
        CloseAll()
    End Sub

    ''' <summary>
    ''' Opens the launch form from the battle, picks ship 1, sets its troops and sabotage flag,
    ''' launches, and then hands focus back to the battle so later clicks reach it.
    ''' </summary>
    Private Sub LaunchShip1(ByVal troops As Integer, Optional ByVal sabotage As Boolean = False)
        ClickOn(battle.pbLaunch)
        Dim launch As frmBattle2 = Shown(Of frmBattle2)()
        launch.cmdShips1.PerformClick()
        launch.hsbTroops.Value = troops
        launch.cbSabotage.Checked = sabotage
        launch.cmdLaunch.PerformClick()
        Focus(battle)
    End Sub

    ''' <summary>
    ''' Launches ship 1, gives it a wormhole and lands it on the Klang home planet, answering Yes.
    ''' </summary>
    Private Function LandShip1OnKlang(ByVal troops As Integer, Optional ByVal sabotage As Boolean = False) As List(Of String)
        LaunchShip1(troops, sabotage)
        ' The wormhole is set directly on the launched ship so that planet 40 is within range when
        ' landing mode is turned on.
        Ships(0).HaveWormholeGenerator = True
        battle.cmdLaunch1.PerformClick()
        Return MessagesDuring(Sub() ClickOn(PlanetPicture(battle, 40)), DialogResult.Yes)
    End Function

    Private Function EndTurn() As List(Of String)
        ' Every confirmation during the end of the turn is answered Yes, so each EndTurn call
        ' finishes the whole turn.
        Return MessagesDuring(Sub() battle.cmdSaveTurn.PerformClick(), DialogResult.Yes)
    End Function

    <Test>
    Public Sub TroopsAreBoughtThroughTheCostPanel()
        ClickOn(battle.pbTroopUpgrade)
        Assert.That(battle.pCost.Location, [Is].EqualTo(New Point(10, 10)))
        battle.hsbCost.Value = 3
        battle.cmdCostOK.PerformClick()
        ' After buying 3 through the cost panel, the planet's and the player's troop counts both
        ' read 18 and resources read 17.
        Assert.That(New Object() {Planet(0).Troops, Player(0).NumTroops, Player(0).NumResources}, [Is].EqualTo(New Object() {18, 18, 17}))
    End Sub

    <Test>
    Public Sub PlanetaryShieldIsRefusedOrOffered()
        ' Four clicks walk the checks in order: no technology, then researched but only 10
        ' resources, then 20 resources, which opens the panel, then a planet that already has a
        ' shield.
        Dim said As List(Of String) = MessagesDuring(Sub() ClickOn(battle.pbShieldUpgrade))
        Player(0).ShieldResearched = True
        Player(0).NumResources = 10
        said.AddRange(MessagesDuring(Sub() ClickOn(battle.pbShieldUpgrade)))
        Assert.That(said, [Is].EqualTo(New String() {"You do not have this technology", "Insufficient resources"}))
        Player(0).NumResources = 20
        ClickOn(battle.pbShieldUpgrade)
        Assert.That(New Object() {battle.labItem.Text, battle.pCost.Visible, battle.pCost.Location}, [Is].EqualTo(New Object() {"Planetary Shield", True, New Point(10, 10)}))
        Planet(0).HaveShields = True
        Assert.That(MessagesDuring(Sub() ClickOn(battle.pbShieldUpgrade)), [Is].EqualTo(New String() {"This planet is already protected by a planetary shield"}))
    End Sub

    <Test>
    Public Sub LaunchedShipClaimsAFreePlanetInRange()
        LaunchShip1(5)
        Assert.That(New Object() {Ships(0).Launched, Ships(0).Troops, Ships(0).WarpPosition, battle.Visible}, [Is].EqualTo(New Object() {True, 5, 1, True}))
        battle.cmdLaunch1.PerformClick()
        Assert.That(ReadyToLand1, [Is].True)
        Dim target As Integer = Array.FindIndex(Planet, Function(p) p.InRange AndAlso p.Owner = Neutral)
        Dim said As List(Of String) = MessagesDuring(Sub() ClickOn(PlanetPicture(battle, target)), DialogResult.Yes)
        ' Two message sequences are accepted, one with and one without "Landing successful".
        Assert.That(said, [Is].EqualTo(New String() {"Do you want to land here?", "Landing successful", "New Planet: Your forces have established a new outpost on " & Planet(target).Name & "."}).Or.EqualTo(New String() {"Do you want to land here?", "New Planet: Your forces have established a new outpost on " & Planet(target).Name & "."}))
        Assert.That(New Object() {Planet(target).Owner, Planet(target).Troops, Ships(0).Launched}, [Is].EqualTo(New Object() {0, 5, False}))
    End Sub

    <Test>
    Public Sub OneClickTurnsShip2LandingModeOnWithItsWormholeRange()
        Ships(1).Launched = True
        Ships(1).WarpPosition = 1
        Ships(1).HaveWormholeGenerator = True
        battle.cmdLaunch2.Enabled = True
        battle.cmdLaunch2.PerformClick()
        Assert.That(ReadyToLand2, [Is].True)
        ' The ship is put straight into a launched state with a wormhole, so the test needs no
        ' launch form.
        Assert.That(Planet(40).InRange, [Is].True, "a wormhole reaches across the galaxy")
    End Sub

    <Test>
    Public Sub OneClickTurnsTheScannerOnAndAnotherOff()
        Planet(0).HaveScanner = True
        ClickOn(PlanetPicture(battle, 0))
        ClickOn(battle.pbScan)
        Assert.That(New Object() {ScannerOn, Planet(1).InScannerRange}, [Is].EqualTo(New Object() {True, True}))
        ' The red circle's radius is the scanner's 1200-unit range, 80 pixels.
        Dim home As Control = PlanetPicture(battle, 0)
        ' The scanner's 1200-unit range is drawn as 80 pixels, about 15 units per pixel, so the
        ' pixel 80 to the right of the home planet's centre must be red.
        Assert.That(MapShot().GetPixel(CInt(home.Left + home.Width / 2) + 80, CInt(home.Top + home.Height / 2)).ToArgb(), [Is].EqualTo(Color.Red.ToArgb()))
        ClickOn(battle.pbScan)
        Assert.That(ScannerOn, [Is].False)
    End Sub

    <Test>
    Public Sub IonBeamIsRefusedThenAimedWithOneClick()
        Player(0).BeamResearched = True
        ' 29 resources are refused and 30 are accepted, so 30 is the lowest amount that lets the
        ' beam be aimed.
        Player(0).NumResources = 29
        ClickOn(PlanetPicture(battle, 0))
        Assert.That(MessagesDuring(Sub() ClickOn(battle.pbLaunchIon)), [Has].Count.EqualTo(1))
        ' After the refusal the beam must be off and launching must be enabled again.
        Assert.That(New Object() {BeamOn, battle.pbLaunch.Enabled}, [Is].EqualTo(New Object() {False, True}), "Launch works again after Firing Cancelled")
        Player(0).NumResources = 30
        Dim said As List(Of String) = MessagesDuring(Sub() ClickOn(battle.pbLaunchIon))
        Assert.That(BeamOn, [Is].True, String.Join(" | ", said))
        Dim target As Integer = Array.FindIndex(Planet, Function(p) p.InBeamRange)
        Assert.That(CyanNearMidway(0, target), [Is].True, "the beam's line is drawn")
        ClickOn(battle.pbLaunchIon)
        Assert.That(New Object() {BeamOn, CyanNearMidway(0, target)}, [Is].EqualTo(New Object() {False, False}), "turned off, no line is left")
    End Sub

    ''' <summary>
    ''' The battle map PB1 as it is drawn, with its paint handlers.
    ''' </summary>
    Private Function MapShot() As Bitmap
        Dim shot As New Bitmap(battle.PB1.Width, battle.PB1.Height)
        ' DrawToBitmap runs PB1's paint handlers, so the bitmap also holds lines drawn at paint
        ' time.
        battle.PB1.DrawToBitmap(shot, New Rectangle(0, 0, shot.Width, shot.Height))
        Return shot
    End Function

    ''' <summary>
    ''' Whether PB1 shows cyan next to the middle of the line between two planets' centres.
    ''' </summary>
    Private Function CyanNearMidway(ByVal from As Integer, ByVal target As Integer) As Boolean
        Dim a As Control = PlanetPicture(battle, from), b As Control = PlanetPicture(battle, target)
        Dim shot As Bitmap = MapShot()
        ' Integer division gives the midpoint of the two centres. For example, centres at x 100
        ' and 301 give 200.
        Dim x As Integer = (a.Left + a.Width \ 2 + b.Left + b.Width \ 2) \ 2, y As Integer = (a.Top + a.Height \ 2 + b.Top + b.Height \ 2) \ 2
        ' A 3 by 3 block is searched so that a rounding difference of one pixel in the line still
        ' counts.
        For dx As Integer = -1 To 1
            For dy As Integer = -1 To 1
                If shot.GetPixel(x + dx, y + dy).ToArgb() = Color.Cyan.ToArgb() Then Return True
            Next
        Next
        Return False
    End Function

    <Test>
    Public Sub LaunchOptionsMustBeAffordableTogether()
        Player(0).UltraWarpResearched = True
        Player(0).CloakingResearched = True
        ' Ultra-warp costs 7 per launch, so 7 resources pay for it alone and leave nothing for the
        ' cloak's 3.
        Player(0).NumResources = 7
        ClickOn(battle.pbLaunch)
        Dim launch As frmBattle2 = Shown(Of frmBattle2)()
        launch.cmdShips1.PerformClick()
        ClickOn(launch.cbUltraWarp)
        Dim said As List(Of String) = MessagesDuring(Sub() ClickOn(launch.cbCloak))
        Assert.That(said, [Is].EqualTo(New String() {"The Cloaking Device costs 3 resources to power up"}))
        ' The refused cloak stays unchecked while the ultra-warp choice already made is kept.
        Assert.That(New Object() {launch.cbUltraWarp.Checked, launch.cbCloak.Checked}, [Is].EqualTo(New Object() {True, False}))
    End Sub

    <Test>
    Public Sub EtaPanelsShowNothingThatArrivesLaterThanThreeTurns()
        Dim enemy As Integer = Array.FindIndex(Planet, Function(p) p.Owner = Others(0))
        ' Five turns ahead lies beyond the three-turn window, so each panel shows its status label
        ' but hides the per-planet entry.
        Planet(enemy).BeamETA = TurnNumber + 5
        Planet(enemy).BioRocketETA = TurnNumber + 5
        ClickOn(battle.pbIon)
        Dim panel As frmBattle2 = Shown(Of frmBattle2)()
        Focus(panel)
        Assert.That(New Object() {panel.lIonStatus.Visible, panel.lIHomon1.Visible}, [Is].EqualTo(New Object() {True, False}))
        ClickOn(battle.pbRocket)
        Focus(panel)
        Assert.That(New Object() {panel.lRocketStatus.Visible, panel.lRHomon1.Visible}, [Is].EqualTo(New Object() {True, False}))
    End Sub

    <Test>
    Public Sub RandomEventIsRolledOncePerReport()
        IntelType = "Random Event"
        Invoke_Intel = "Intel"
        Dim seen As New List(Of String)
        ' ShowDialog blocks until the dialog closes, so a timer is used to act from inside its
        ' message loop. The timer stops first so that it fires only once.
        Dim ticker As New Timer()
        ticker.Interval = 100
        AddHandler ticker.Tick, Sub()
                                    ticker.Stop()
                                    ' Two snapshots are taken with focus moved between them; if
                                    ' the event were rolled again, they would differ.
                                    For i As Integer = 1 To 2
                                        Focus(battle.fIntel)
                                        seen.Add(String.Join(",", Player(0).NumResources, Player(0).NumTroops, Planet(0).Resources, Planet(0).Troops, Planet(0).AssaultTroops, battle.fIntel.lMessage.Text))
                                    Next
                                    ' Closing the intel dialog ends ShowDialog and lets the
                                    ' assertion run.
                                    battle.fIntel.cmdIntelOK.PerformClick()
                                End Sub
        ticker.Start()
        battle.fIntel.ShowDialog()
        Assert.That(seen(1), [Is].EqualTo(seen(0)))
    End Sub

    <Test>
    Public Sub CapturingAnAlienPlanetCostsTroopsAndOpensIt()
        Planet(40).Troops = 5
        SetCombatStrength(40)
        Dim said As List(Of String) = LandShip1OnKlang(12)
        Assert.That(said(1), [Does].StartWith("Player1's ship succesfully landed on alien planet"))
        Assert.That(Planet(40).Owner, [Is].EqualTo(0))
        ' 12 landing troops that lose 10 to 40 percent keep 7.2 to 10.8, which the range 7 to 11
        ' covers whichever way the result is rounded.
        Assert.That(Planet(40).Troops, [Is].InRange(7, 11), "losses of 10 to 40 percent")
        Assert.That(TroopLosses, [Is].InRange(10, 40))
        Assert.That(Shown(Of frmBattle2)(), [Is].Not.Null, "the captured planet opens")
    End Sub

    <Test>
    Public Sub SabotageShipOffersTargetsAndReportsTheResult()
        Dim said As List(Of String) = LandShip1OnKlang(5, sabotage:=True)
        Assert.That(said(0), [Is].EqualTo("Do you want to land here?"))
        Assert.That(said, [Has].Some.StartsWith("Select Target:"))
        Assert.That(said(said.Count - 1), [Does].StartWith("Sabotage Mission: "))
        ' After sabotage the ship is no longer launched and planet 40 still belongs to Klang.
        Assert.That(New Object() {Ships(0).Launched, Planet(40).Owner}, [Is].EqualTo(New Object() {False, Klang}))
    End Sub

    <Test>
    Public Sub BioRocketIsAimedPaidForAndContaminatesOnArrival()
        Player(0).BioRocketResearched = True
        Player(0).NumResources = 50
        ClickOn(PlanetPicture(battle, 0))
        MessagesDuring(Sub() ClickOn(battle.pbBioRocket))
        Assert.That(BioRocketOn, [Is].True)
        Dim target As Integer = Array.FindIndex(Planet, Function(p) p.InBioRange)
        Dim said As List(Of String) = MessagesDuring(Sub() ClickOn(PlanetPicture(battle, target)), DialogResult.Yes)
        Assert.That(said(0), [Is].EqualTo("Target this planet?"))
        ' Aiming takes resources from 50 down to 20, so a rocket costs 30, and its ETA lies ahead
        ' of the current turn.
        Assert.That(New Object() {Player(0).NumResources, Planet(target).BioRocketETA > TurnNumber}, [Is].EqualTo(New Object() {20, True}))
        ' Turns are ended until the arrival turn is reached, however many turns that takes.
        Do While TurnNumber < Planet(target).BioRocketETA
            EndTurn()
        Loop
        Assert.That(Planet(target).Contaminated, [Is].True)
    End Sub

    <Test>
    Public Sub EndTurnMovesShipsPlaysTheKlangAndCountsTheTurn()
        LaunchShip1(5)
        Dim said As List(Of String) = EndTurn()
        Assert.That(said, [Has].Member("Klangs are making their move"))
        ' One end of turn moves the ship from warp position 1 to 2, raises TurnNumber to 2 and
        ' returns control to player 0 after the Klang move.
        Assert.That(New Object() {TurnNumber, Current, Ships(0).WarpPosition}, [Is].EqualTo(New Object() {2, 0, 2}))
    End Sub

    <Test>
    Public Sub SabotageReportGivesTheLossesAndClears()
        Planet(0).Sabotaged = True
        ' A sabotage reduction of 121 must be reported as 2 troops lost and 1 mech destroyed, and
        ' then the sabotage flag and the reduction are reset.
        Planet(0).SabotageReduction = 121
        Dim said As List(Of String) = EndTurn()
        Assert.That(said, [Has].Some.EndsWith("have breached the security perimeter! Troop Losses: 2 Mechs Destroyed: 1"))
        Assert.That(New Object() {Planet(0).Sabotaged, Planet(0).SabotageReduction}, [Is].EqualTo(New Object() {False, 0}))
    End Sub

    <Test>
    Public Sub ResearchIsPaidForAndAnnouncedWhenDone()
        battle.cmdResearch.PerformClick()
        Dim lab As frmResearch = Shown(Of frmResearch)()
        ClickOn(lab.rbMissileBase1Research)
        lab.hsbAmount.Value = 1
        lab.cmdResearch.PerformClick()
        Assert.That(New Object() {Player(0).NumResources, Player(0).Missile1ResearchDone > TurnNumber}, [Is].EqualTo(New Object() {10, True}))
        lab.cmdBackResearch.PerformClick()
        Assert.That(battle.Visible, [Is].True)
        ' Setting the done turn to 2 makes the research fall due on the turn that the next EndTurn
        ' reaches.
        Player(0).Missile1ResearchDone = 2
        Dim said As List(Of String) = EndTurn()
        Assert.That(Player(0).Missile1Researched, [Is].True, String.Join(" | ", said))
    End Sub

    <Test>
    Public Sub DemoEndsAfterRoundThirteen()
        ' Ending the turn from turn 13 hides the battle and shows frmEND.
        TurnNumber = 13
        EndTurn()
        Assert.That(battle.Visible, [Is].False)
        Assert.That(Shown(Of frmEND)(), [Is].Not.Null)
    End Sub
End Class
