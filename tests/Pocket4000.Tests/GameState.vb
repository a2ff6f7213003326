''' <summary>
''' Puts the shared game state where frmStart's Load leaves it on a fresh start, and starts
''' games as the player does.
''' </summary>
Module GameState
    Sub FreshGame()
        InitVariables()
        For i As Integer = 0 To 4
            Player(i) = New PlayerType
            Player(i).Name = "None"
        Next
        For i As Integer = 0 To 9
            Ships(i) = New StarShip
            ReInitializeShip(i)
        Next
        InitializePlanets()
    End Sub

    ''' <summary>
    ''' Opens the setup wizard from a fresh start screen, as its Play does.
    ''' </summary>
    Function OpenWizard() As options
        FreshGame()
        Sound = True
        Dim wizard As New options(New frmStart())
        wizard.cbLoad()
        wizard.Show()
        Return wizard
    End Function

    ''' <summary>
    ''' Clicks through the wizard with its defaults (Player1 in the north west against the Klang,
    ''' Spiral galaxy) and returns the focused battle screen.
    ''' </summary>
    Function NewBattle() As frmBattle1
        Dim wizard As options = OpenWizard()
        wizard.cmdSave1.PerformClick()
        wizard.cmdSave2.PerformClick()
        wizard.cmdStart.PerformClick()
        Focus(wizard.fbattle)
        Return wizard.fbattle
    End Function

    ''' <summary>
    ''' The open form of type T that is on screen, or Nothing.
    ''' </summary>
    Function Shown(Of T As Form)() As T
        For Each f As Form In Application.OpenForms
            If TypeOf f Is T AndAlso f.Visible Then Return CType(f, T)
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' The battle screen's picture of planet index (its Friend field P0 to P58).
    ''' </summary>
    Function PlanetPicture(ByVal battle As frmBattle1, ByVal index As Integer) As Control
        Return CType(GetType(frmBattle1).GetProperty("P" & index, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(battle), Control)
    End Function

    ''' <summary>
    ''' Closes every form the test opened.
    ''' </summary>
    Sub CloseAll()
        For Each f As Form In New ArrayList(Application.OpenForms)
            f.Dispose()
        Next
    End Sub
End Module
