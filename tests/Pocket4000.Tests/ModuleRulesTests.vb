''' <summary>
''' Checks module-level game rules directly against the shared arrays: combat strength from research
''' and defences, the current player's planet index, player creation by sector, and a save file that
''' reads back and rewrites unchanged.
''' </summary>
<TestFixture>
Public Class ModuleRulesTests

    <SetUp>
    Public Sub SetUp()
        ' Every test starts from the fresh-start state with player 0 current.
        FreshGame()
        Current = 0
    End Sub

    <Test>
    Public Sub FormsConstructAsSubMainBuildsThem()
        ' Building frmStart outside Sub Main must still create its controls; Using disposes it at
        ' once.
        Using start As New frmStart()
            Assert.That(start.Controls.Count, [Is].GreaterThan(0))
        End Using
    End Sub

    <Test>
    Public Sub LaserAndPlasmaCompoundOnTroopsAndMechsCountFive()
        ' Both researches are set together, so the expected 26 pins their combined effect on 10
        ' troops and 2 assault troops.
        Planet(3).Troops = 10
        Planet(3).AssaultTroops = 2
        Player(0).LaserResearched = True
        Player(0).PlasmaResearched = True
        SetCombatStrength(3)
        Assert.That(Planet(3).CombatStrength, [Is].EqualTo(26))
    End Sub

    <Test>
    Public Sub MissilesCountOnlyWithTheirResearch()
        ' Missiles alone add nothing: strength stays 0 until both missile researches are set, then
        ' it is 12.
        Planet(3).HaveMissiles = True
        SetCombatStrength(3)
        Assert.That(Planet(3).CombatStrength, [Is].EqualTo(0))
        Player(0).Missile1Researched = True
        Player(0).Missile2Researched = True
        SetCombatStrength(3)
        Assert.That(Planet(3).CombatStrength, [Is].EqualTo(12))
    End Sub

    <Test>
    Public Sub PlasmaShieldReplacesTheShieldBonus()
        ' Shields alone are expected to give 25; plasma shield research makes it 35.
        Planet(3).HaveShields = True
        SetCombatStrength(3)
        Assert.That(Planet(3).CombatStrength, [Is].EqualTo(25))
        Player(0).PlasmaShieldResearched = True
        SetCombatStrength(3)
        Assert.That(Planet(3).CombatStrength, [Is].EqualTo(35))
    End Sub

    <Test>
    Public Sub PlanetIndexListsTheCurrentPlayersPlanetsInOrder()
        ' Ownership is set out of order, 40 before 7, so the expected {7, 40} shows that the index
        ' for Current 1 is built in planet order.
        Current = 1
        Planet(40).Owner = 1
        Planet(7).Owner = 1
        Player(1).NumPlanets = 2
        CreatePlanetIndex(Nothing, Nothing)
        Assert.That(PlanetIndex, [Is].EqualTo(New Integer() {7, 40}))
    End Sub

    <Test>
    Public Sub CreatePlayerGivesEachSectorItsHomeAndShips()
        ' Sector 1 gets home 40 and ships 2 and 3, and sector 4 gets ships 8 and 9. A fresh player
        ' ends with one planet, while a preset count of 3 is kept.
        CreatePlayer(1, Player(1), "Klang")
        Assert.That(New Integer() {Player(1).HomePlanet, Player(1).Ship1, Player(1).Ship2, Player(1).NumPlanets}, [Is].EqualTo(New Integer() {40, 2, 3, 1}))
        Player(4).NumPlanets = 3
        CreatePlayer(4, Player(4), "Vletto")
        Assert.That(New Integer() {Player(4).Ship1, Player(4).Ship2, Player(4).NumPlanets}, [Is].EqualTo(New Integer() {8, 9, 3}))
    End Sub

    <Test>
    Public Sub SavedGameReadsBackTheSame()
        ' The file is written, the state is wiped by FreshGame, and the file is read back.
        ' Rewriting it must give the same text, so fields that aren't asserted also survive the
        ' round trip.
        Galaxy = 2
        TurnNumber = 3
        Current = 1
        strPlayers(0) = "Ann"
        VictoryType = "None"
        Planet(5).Name = "Terra"
        Planet(5).Owner = 0
        Planet(5).Troops = 17
        Planet(5).HaveShields = True
        Player(0).Name = "Ann"
        Player(0).NumResources = 42
        Player(0).LaserResearchDone = 6
        Ships(1).Launched = True
        Ships(1).WarpPosition = 4
        Ships(1).Coordinate = "path3"
        Dim file As String = "PocketRoundTrip.txt"
        WriteFile(file)
        Dim saved As String = System.IO.File.ReadAllText(System.IO.Path.Combine(GetPath(), file))
        FreshGame()
        ReadFile(file)
        System.IO.File.Delete(System.IO.Path.Combine(GetPath(), file))
        Assert.That(New Object() {Galaxy, TurnNumber, Current, strPlayers(0), Planet(5).Name, Planet(5).Owner, Planet(5).Troops, Planet(5).HaveShields},
                    [Is].EqualTo(New Object() {2, 3, 1, "Ann", "Terra", 0, 17, True}))
        Assert.That(New Object() {Player(0).Name, Player(0).NumResources, Player(0).LaserResearchDone, Ships(1).Launched, Ships(1).WarpPosition, Ships(1).Coordinate},
                    [Is].EqualTo(New Object() {"Ann", 42, 6, True, 4, "path3"}))
        WriteFile(file)
        Assert.That(System.IO.File.ReadAllText(System.IO.Path.Combine(GetPath(), file)), [Is].EqualTo(saved))
        System.IO.File.Delete(System.IO.Path.Combine(GetPath(), file))
    End Sub
End Class
