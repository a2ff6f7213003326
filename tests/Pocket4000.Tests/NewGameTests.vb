''' <summary>
''' Starts new games through a setup wizard opened fresh for each test. The tests check the state it
''' leaves behind, its player checks and the battle screen it opens; TearDown closes every form.
''' </summary>
<TestFixture>
Public Class NewGameTests

    Private wizard As options

    <SetUp>
    Public Sub SetUp()
        wizard = OpenWizard()
    End Sub

    <TearDown>
    Public Sub TearDown()
        CloseAll()
    End Sub

    ''' <summary>
    ''' Save1 and Save2 accept the default players and sectors; then the home name, galaxy list
    ''' index and AI level are set before Start.
    ''' </summary>
    Private Sub StartNewGame(ByVal homeName As String, ByVal galaxy As Integer, ByVal ai As String)
        wizard.cmdSave1.PerformClick()
        wizard.cmdSave2.PerformClick()
        wizard.txtHome.Text = homeName
        wizard.cbGalaxy.SelectedIndex = galaxy
        wizard.cbAI.SelectedItem = ai
        wizard.cmdStart.PerformClick()
    End Sub

    <Test>
    Public Sub StartNewGameSetsUpPlayerAgainstKlang()
        ' Per the asserts, the home name keeps only its first word, galaxy list index 2 is stored
        ' as Galaxy 4, and Expert is stored as AILevel 2 with the Klang on 15 troops and 25
        ' resources.
        StartNewGame("Andromedus Prime", 2, "Expert")
        Assert.That(New Object() {strPlayers(0), strPlayers(1), First_Player, Current, Player(0).HomePlanet, Planet(0).Owner, Planet(0).Name},
                    [Is].EqualTo(New Object() {"Player1", "Klang", 0, 0, 0, 0, "Andromedus"}))
        Assert.That(New Object() {Galaxy, Player(0).NumTroops, Player(0).NumResources, Planet(0).Troops, AILevel, KlangOn},
                    [Is].EqualTo(New Object() {4, 10, 10, 10, 2, True}), "the first turn's income of 5 is in")
        Assert.That(New Object() {Planet(40).Owner, Planet(40).Troops, Planet(40).Resources}, [Is].EqualTo(New Object() {Klang, 15, 25}))
    End Sub

    <Test>
    Public Sub EmptyHomeNameGetsOneOfTheRandomNames()
        ' An empty name draws from five fixed names. Index 0 stores Galaxy 1, and Weak leaves 20
        ' resources and 10 Klang troops.
        StartNewGame("", 0, "Weak")
        Assert.That(Planet(0).Name, [Is].AnyOf("Glath", "Pedantak", "Ritalin IV", "Belvantas", "Alt'ngaio"))
        Assert.That(New Object() {Galaxy, Player(0).NumResources, Planet(40).Troops}, [Is].EqualTo(New Object() {1, 20, 10}))
    End Sub

    <Test>
    Public Sub WizardNeedsAHumanPlayer()
        ' Both Save1 clicks fail with a message, first for too few players and then for no human,
        ' and the wizard stays on its player page.
        wizard.cbNW.SelectedIndex = 0
        Dim said As List(Of String) = MessagesDuring(Sub() wizard.cmdSave1.PerformClick())
        wizard.cbNE.SelectedIndex = 2
        wizard.cbSE.SelectedIndex = 0
        wizard.cbSW.SelectedIndex = 0
        said.AddRange(MessagesDuring(Sub() wizard.cmdSave1.PerformClick()))
        Assert.That(said, [Is].EqualTo(New String() {"Choose at least two players!", "There must be at least one Human Player!"}))
        Assert.That(wizard.pChoosePlayer.Visible, [Is].True)
    End Sub

    <Test>
    Public Sub BattleScreenLoadsOnANewGame()
        StartNewGame("Home", 0, "Normal")
        Dim battle As frmBattle1 = wizard.fbattle
        Focus(battle)
        Assert.That(battle.Visible, [Is].True)
        Assert.That(Non_Activate, [Is].EqualTo(""))
        Assert.That(New Object() {ActivePlanet, battle.cmdLaunch1.Enabled, battle.pbLaunch.Enabled}, [Is].EqualTo(New Object() {0, True, True}))
    End Sub
End Class
