''' <summary>
''' Plays from a battle screen started with the wizard defaults. It checks saving on exit and from
''' the write menu, loading on the next start, the loss and win panels, and a message held for
''' another player's turn. MessagesDuring answers the boxes that each action opens.
''' </summary>
<TestFixture>
Public Class SaveLoadTests

    Private battle As frmBattle1
    ''' <summary>
    ''' Only the FormClosing handler sets this and only tests clear it, so each check that expects a
    ''' new exit request resets it first.
    ''' </summary>
    Private exitAsked As Boolean

    <SetUp>
    Public Sub SetUp()
        ' The slot files are deleted first so that Saved and the load menu see only what this test
        ' writes.
        For slot As Integer = 1 To 4
            IO.File.Delete(IO.Path.Combine(GetPath(), "Pocket4000" & slot & ".txt"))
        Next
        battle = NewBattle()
        exitAsked = False
        ' The game ends with Application.Exit; the test keeps its forms and notes the request.
        AddHandler battle.FormClosing, Sub(sender, e)
                                           If e.CloseReason = CloseReason.ApplicationExitCall Then
                                               exitAsked = True
                                               e.Cancel = True
                                           End If
                                       End Sub
    End Sub

    <TearDown>
    Public Sub TearDown()
        CloseAll()
    End Sub

    Private Function Saved(ByVal slot As Integer) As Boolean
        Return IO.File.Exists(IO.Path.Combine(GetPath(), "Pocket4000" & slot & ".txt"))
    End Function

    Private Function ExitWith(ByVal answer As DialogResult) As List(Of String)
        Return MessagesDuring(Sub() battle.cmdAbort.PerformClick(), answer)
    End Function

    <Test>
    Public Sub ExitSavesToSlotOneAndTheSlotMenuToItsSlot()
        ' The handler cancels each exit, so the same battle screen survives and one test can try
        ' all three answers in turn.
        ExitWith(DialogResult.Cancel)
        Assert.That(New Object() {exitAsked, Saved(1)}, [Is].EqualTo(New Object() {False, False}), "Cancel goes back to the game")
        ExitWith(DialogResult.No)
        Assert.That(New Object() {exitAsked, Saved(1)}, [Is].EqualTo(New Object() {True, False}), "No ends without saving")
        exitAsked = False
        ExitWith(DialogResult.Yes)
        Assert.That(New Object() {exitAsked, Saved(1)}, [Is].EqualTo(New Object() {True, True}), "Yes saves to slot 1")
        exitAsked = False
        ' Item 2 of the write menu saves to slot 3 and, like exit, also asks to end the game.
        battle.ContextWrite.MenuItems(2).PerformClick()
        Assert.That(New Object() {exitAsked, Saved(3)}, [Is].EqualTo(New Object() {True, True}))
    End Sub

    <Test>
    Public Sub SavedGameLoadsBackOnTheNextStart()
        TurnNumber = 3
        ' Launching Ships(0) with 4 troops through the launch window gives the save a launched
        ' ship to carry.
        ClickOn(battle.pbLaunch)
        Dim launch As frmBattle2 = Shown(Of frmBattle2)()
        launch.cmdShips1.PerformClick()
        launch.hsbTroops.Value = 4
        launch.cmdLaunch.PerformClick()
        Player(0).Missile1ResearchDone = 5
        strPlayers(0) = "Ann"
        ExitWith(DialogResult.Yes)
        CloseAll()

        ' FreshGame wipes the state, so every value asserted after the load must come from slot 1.
        FreshGame()
        Dim start As New frmStart()
        ' Context is non-public, so reflection builds the read menu. With only slot 1 on disk,
        ' item 2 is enabled and item 3 is not.
        GetType(frmStart).GetMethod("Context", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(start, Nothing)
        Dim menu As Menu.MenuItemCollection = start.ContextRead.MenuItems
        Assert.That(New Object() {menu(0).Text, menu(2).Enabled, menu(3).Enabled}, [Is].EqualTo(New Object() {"New Game", True, False}))
        menu(2).PerformClick()
        Assert.That(New Object() {TurnNumber, strPlayers(0), Ships(0).Launched, Ships(0).Troops, Player(0).Missile1ResearchDone, Planet(0).Owner},
                    [Is].EqualTo(New Object() {3, "Ann", True, 4, 5, 0}))
        Assert.That(Shown(Of frmBattle1)(), [Is].Not.Null, "the battle screen opens on the saved game")
        Assert.That(start.Visible, [Is].False)
    End Sub

    <Test>
    Public Sub LossPanelOpensUsableAndReturnsToTheBattleScreenOnce()
        ' A player left with no planets loses when the turn ends. Only these two boxes may open,
        ' the loss panel comes to the front, and the battle screen hides.
        Dim board As frmAnnounce = battle.getAnnounce()
        Planet(0).Owner = Klang
        Player(0).NumPlanets = 0
        ' No modal box may open over the panel: Mono holds every other window disabled under one.
        Assert.That(MessagesDuring(Sub() battle.cmdSaveTurn.PerformClick(), DialogResult.Yes), [Is].EqualTo(New String() {"Shift to Next Player?", "Klangs are making their move"}))
        Focus(board)
        Assert.That(New Object() {battle.Visible, board.Visible, board.Enabled, board.Controls.GetChildIndex(board.pLossGame), LoseFormLoaded}, [Is].EqualTo(New Object() {False, True, True, 0, True}))
        ' OK and focusing the battle screen bring it back and hide the board without disposing it.
        ' A second turn end must not show the loss again, and a later tech announcement must still
        ' appear.
        board.cmdLossOK.PerformClick()
        MessagesDuring(Sub() Focus(battle))
        Assert.That(New Object() {battle.Visible, board.Visible, board.IsDisposed}, [Is].EqualTo(New Object() {True, False, False}))
        MessagesDuring(Sub() battle.cmdSaveTurn.PerformClick(), DialogResult.Yes)
        Assert.That(New Object() {TurnNumber, battle.Visible, board.Visible}, [Is].EqualTo(New Object() {3, True, False}), "the game goes on without planets")
        TechLevel = 11
        Assert.That(MessagesDuring(Sub() board.ShowTechDone()), [Has].Count.EqualTo(1), "later announcements still show")
    End Sub

    <Test>
    Public Sub WinPanelContinuesAndAnAlienWinCannot()
        Dim board As frmAnnounce = battle.getAnnounce()
        ' With no argument, player 0 wins and may continue; a Klang win shows no Continue button.
        battle.ShowWinElse()
        Focus(board)
        Assert.That(New Object() {Winner, battle.Visible, board.Controls.GetChildIndex(board.pWinGame), board.cmdContinue.Visible}, [Is].EqualTo(New Object() {0, False, 0, True}))
        board.cmdContinue.PerformClick()
        Assert.That(New Object() {battle.Visible, board.Visible, ContinueAfterWin}, [Is].EqualTo(New Object() {True, False, True}))
        battle.ShowWinElse(Klang)
        Focus(board)
        Assert.That(New Object() {board.lWin.Text, board.cmdContinue.Visible}, [Is].EqualTo(New Object() {"Klangs Have Won!", False}))
    End Sub

    <Test>
    Public Sub MessageWaitsForItsPlayersTurn()
        ' A second human in the north east, as a hot-seat game would seat one.
        Player(1) = New PlayerType
        ' Ben becomes human player 1 at home 49, next in turn order before the Klang, so a message
        ' sent from planet 0's name button waits for his turn.
        CreatePlayer(1, Player(1), "Ben")
        Player(1).HomePlanet = 49
        Planet(49).Owner = 1
        strPlayers(1) = "Ben"
        PlayerArray(1) = 1
        PlayerArray(2) = Klang
        Others(0) = 1
        PlayerCtr = 2
        ClickOn(PlanetPicture(battle, 0))
        Assert.That(battle.cmdPlanetName.Enabled, [Is].True)
        battle.cmdPlanetName.PerformClick()
        Dim post As frmMessage = Shown(Of frmMessage)()
        Focus(post)
        post.txtMessage.Text = "Attack at dawn"
        Assert.That(MessagesDuring(Sub() post.btnMessage.PerformClick()), [Is].EqualTo(New String() {"Message sent succesfully to Ben"}))
        post.btnCancel.PerformClick()
        Assert.That(battle.Visible, [Is].True)
        ' Ending the turn makes Ben current, and his message window then shows the text in
        ' txtDisplay with arryMessages empty.
        MessagesDuring(Sub() battle.cmdSaveTurn.PerformClick(), DialogResult.Yes)
        Focus(post)
        Assert.That(New Object() {Current, post.Visible, post.arryMessages.Count}, [Is].EqualTo(New Object() {1, True, 0}))
        Assert.That(post.txtDisplay.Text, [Does].Contain("Message : Attack at dawn"))
    End Sub
End Class
