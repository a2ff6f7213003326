''' <summary>
''' Puts the shared game state where frmStart's Load leaves it on a fresh start.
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
End Module
