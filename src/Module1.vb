''' <summary>
''' Holds the game's entire shared state in public module fields and arrays, together with the
''' routines that reset, seed, evaluate and persist it: five players, 59 planets, ten ships and many
''' turn and setting flags. InitializePlanets creates the PlanetaryBody objects, and CreatePlayer
''' fills a PlayerType with its home planet and its pair of ship slots. SetCombatStrength and
''' CreatePlanetIndex both read the global Current to decide whose research and ownership count, so
''' Current must be set before either is called. WriteFile and ReadFile move everything through one
''' comma-separated text file beside the executable, and they agree only because both walk the
''' fields in the same fixed order. ReadFile writes into the objects already held by Planet, Player
''' and Ships, so those entries must exist before a load. Sound1 and the module-level PlaySound
''' import play sounds through CoreDll, the Windows CE system library.
''' </summary>
Module Module1

    ''' <summary>
    ''' Four integers, indexes 0 to 3; InitVariables zeroes them and the save file carries them as
    ''' header fields 15 to 18.
    ''' </summary>
    Public Others(3) As Integer
    ''' <summary>
    ''' Five strings, indexes 0 to 4, reset to a single space by InitVariables and saved as header
    ''' fields 19 to 23.
    ''' </summary>
    Public strPlayers(4) As String
    Public pane As String
    ''' <summary>
    ''' Five integers, zeroed by InitVariables and saved as header fields 24 to 28.
    ''' </summary>
    Public PlayerArray(4) As Integer
    ''' <summary>
    ''' Five player records, indexes 0 to 4. Current is used as an index here and is also compared
    ''' with Planet.Owner, so a planet belongs to player k when its Owner equals k.
    ''' </summary>
    Public Player(4) As PlayerType
    ''' <summary>
    ''' 59 planets, indexes 0 to 58. Every planet loop in this module runs 0 To 58, so changing the
    ''' bound means changing those loops and the save-file layout together.
    ''' </summary>
    Public Planet(58) As PlanetaryBody
    ''' <summary>
    ''' Ten ships, indexes 0 to 9. CreatePlayer hands them out in pairs (0,1), (2,3), (4,5), (6,7),
    ''' (8,9), one pair per home sector, and PlayerType.Ship1 and Ship2 hold indexes into this
    ''' array.
    ''' </summary>
    Public Ships(9) As StarShip
    Public Invoke_Intel As String
    Public Intel_Sabotage As String
    Public New_Game As Boolean
    Public DiaYes As String
    ''' <summary>
    ''' Saved as the last header field, index 56, but not reset by InitVariables.
    ''' </summary>
    Public First_Player As Integer
    Public Non_Activate As String
    Public Non_Load As Boolean
    Public Start_Intel As String

    'Race Constants
    Public Const NWPlayer As Integer = 0
    Public Const NEPlayer As Integer = 1
    Public Const SEPlayer As Integer = 2
    Public Const SWPlayer As Integer = 3
    Public Const Klang As Integer = 4
    Public Const Xen As Integer = 5
    Public Const Hrspa As Integer = 6
    Public Const Vletto As Integer = 7
    ''' <summary>
    ''' Values 0 to 3 name the four sector players and 4 to 7 continue after them. Neutral (8) is
    ''' the Owner every planet gets from InitializePlanets; as an index it lies outside Player's
    ''' bounds of 0 to 4.
    ''' </summary>
    Public Const Neutral As Integer = 8

    ''' <summary>
    ''' Set by CreatePlanetIndex after it shows its warning, so the warning appears only once.
    ''' InitVariables clears it, and it is not written to the save file.
    ''' </summary>
    Public NoPlanetsLeftWarning As Boolean
    ''' <summary>
    ''' These four flags are saved in the order KlangOn, XenOn, VlettoOn, HrspaOn (header fields 3
    ''' to 6). That order differs from the declaration order, and WriteFile and ReadFile must keep
    ''' the same order.
    ''' </summary>
    Public KlangOn As Boolean
    Public XenOn As Boolean
    Public HrspaOn As Boolean
    Public VlettoOn As Boolean

    'Intelligence and reports
    Public MessageType As String
    Public Announceline1 As String
    Public Announceline2 As String
    Public Announceline3 As String
    Public Announceline4 As String
    ''' <summary>
    ''' Module-level import of the CoreDll PlaySound entry point, taking a sound name or path;
    ''' Sound1 declares the same entry point again for its own use.
    ''' </summary>
    Declare Function WCE_PlaySound Lib "CoreDll.dll" Alias "PlaySound" (ByVal szSound As String, ByVal hMod As IntPtr, ByVal flags As Integer) As Integer

    'Informational variables
    Public Sound As Boolean
    Public Galaxy As Integer
    ''' <summary>
    ''' Reset to 0 by InitVariables; not part of the save file.
    ''' </summary>
    Public ResSound As Long
    Public CurrentPlanet As Integer
    Public TurnNumber As Integer
    Public PlayerName As String
    Public PlayerCtr As Integer
    ''' <summary>
    ''' Declared as Object but given Integer values. InitVariables boxes 0, ReadFile boxes the
    ''' result of CInt, and WriteFile writes the value through its string form.
    ''' </summary>
    Public ActivePlanet As Object
    Public activeship As Integer
    Public UnitCost As Integer
    Public Quantity As Integer
    Public PurchasePrice As Integer
    Public Msg As String
    Public Current As Integer
    Public AILevel As Integer
    Public AttackStrength As Integer
    Public DefenceStrength As Integer
    Public TroopLosses As Integer
    Public AssaultLosses As Integer
    Public TechLevel As Integer
    Public ReadyToLand1 As Boolean
    Public ReadyToLand2 As Boolean
    Public ScannerOn As Boolean
    Public RegenerateOn As Boolean
    Public BioRocketOn As Boolean
    Public BeamOn As Boolean
    ''' <summary>
    ''' Dynamic array rebuilt by CreatePlanetIndex; it stays Nothing until that method first runs
    ''' for a player who owns at least one planet.
    ''' </summary>
    Public PlanetIndex() As Integer
    Public RandomPlanet As Integer
    Public InitialNumberofMechs As Integer
    Public IntelType As String
    Public ReprogramCost As Integer
    Public ReprogramNum As Integer
    Public RandomEventsAllowed As Boolean
    Public RandomEventShownThisTurn As Boolean
    Public SabotageChoice As String
    Public ShowIntelligence As Boolean
    Public VictoryType As String
    Public VictoryNumber As Integer
    Public VictoryMessageGiven As Boolean
    Public LossMessageGiven As Boolean
    Public Winner As Integer
    Public VictoryConditionsOn As Boolean
    Public ContinueAfterWin As Boolean
    Public LoseFormLoaded As Boolean
    Public Announce As String

    ''' <summary>
    ''' Plain field container for one ship. ReInitializeShip clears only part of it, while WriteFile
    ''' and ReadFile carry all 19 fields in an order different from this declaration.
    ''' </summary>
    Public Class StarShip
        Public Troops As Integer
        Public AssaultTroops As Integer
        Public HaveShields As Boolean
        Public HaveShield1 As Boolean
        Public HaveShield2 As Boolean
        Public HaveWeapons As Boolean
        Public HaveBigShip As Boolean
        Public HaveUltraWarp As Boolean
        Public HaveCloakingDevice As Boolean
        Public HaveWormholeGenerator As Boolean
        Public Hidden As Boolean
        Public Sabotage As Boolean
        Public CombatStrength As Integer
        Public WarpPosition As Integer
        ''' <summary>
        ''' ReInitializeShip sets this to a single space rather than Nothing, and WriteFile writes
        ''' it as the first field of each ship record.
        ''' </summary>
        Public Coordinate As String
        Public CenterX As Integer
        Public CenterY As Integer
        Public Launched As Boolean
        Public ShipNumber As Integer
    End Class

    ''' <summary>
    ''' Plain field container for one planet. InitializePlanets sets the starting values, and the
    ''' save file stores 44 fields per planet in roughly alphabetical name order rather than the
    ''' order declared here.
    ''' </summary>
    Public Class PlanetaryBody
        Public Name As String
        ''' <summary>
        ''' Holds a player index (0 to 4) or one of the race constants. InitializePlanets starts
        ''' every planet at Neutral, and CreatePlanetIndex matches this value against Current.
        ''' </summary>
        Public Owner As Integer
        Public Troops As Integer
        Public AssaultTroops As Integer
        Public HaveShields As Boolean
        Public HaveMissiles As Boolean
        Public HaveAquaFarm As Boolean
        Public HaveScanner As Boolean
        Public HaveJammer As Boolean
        Public InScannerRange As Boolean
        Public BioRocketETA As Integer
        ''' <summary>
        ''' Object-typed. After ReadFile it holds the raw text token from the file, whatever type it
        ''' had before saving.
        ''' </summary>
        Public BioDistance As Object
        Public Contaminated As Boolean
        Public NukedResources As Boolean
        Public InBioRange As Boolean
        Public LaunchSite As Boolean
        Public BioFailed As Boolean
        Public BeamETA As Integer
        Public BeamFailed As Boolean
        Public InBeamRange As Boolean
        ''' <summary>
        ''' Same as BioDistance: after a load this holds the text token read from the file.
        ''' </summary>
        Public BeamDistance As Object
        Public BeamLaunchSite As Boolean
        Public CenterX As Integer
        Public CenterY As Integer
        Public ImprovedResources As Boolean
        Public CombatStrength As Integer
        Public Coordinate As String
        ''' <summary>
        ''' InitializePlanets gives each planet a random value from 1 to 4, because Random.Next
        ''' excludes its upper bound of 5.
        ''' </summary>
        Public Resources As Integer
        Public InRange As Boolean
        ''' <summary>
        ''' InitializePlanets sets this to (index Mod 5) + 1, so it cycles 1 to 5. Planet 0 gets 1,
        ''' planet 4 gets 5 and planet 58 gets 4.
        ''' </summary>
        Public BackGround As Integer
        Public Picture As Integer
        Public JustLanded As Boolean
        Public Sabotaged As Boolean
        Public SabotageReduction As Integer
        Public SabotagedFactory As Boolean
        Public SabotagedAquaFarm As Boolean
        Public Damaged As Boolean
        Public Captured As Boolean
        Public FailedInvasion As Boolean
        Public FailedInvasionTroopLosses As Integer
        Public FailedInvasionMechLosses As Integer
        Public ReprogramOptionShown As Boolean
        Public OnHighAlert As Boolean
        Public AlienInvasion As Integer
    End Class

    ''' <summary>
    ''' Holds one player's totals, ship slots and research progress. Research is kept as pairs: an
    ''' Integer ...ResearchDone counter and a Boolean ...Researched flag, and SetCombatStrength
    ''' reads only the Boolean flags. The save file holds 69 fields per player, which is every field
    ''' here except the Ship array.
    ''' </summary>
    Public Class PlayerType
        Public Name As String
        Public NumTroops As Integer
        Public NumAssaultTroops As Integer
        Public NumPlanets As Integer
        Public NumResources As Integer
        ''' <summary>
        ''' Not dimensioned in this module and not saved. The ship slots CreatePlayer assigns are
        ''' kept in Ship1 and Ship2 as indexes into Ships.
        ''' </summary>
        Public Ship() As StarShip
        ''' <summary>
        ''' Index into the module Ships array; CreatePlanetIndex reads Ship1 and Ship2 to see
        ''' whether either ship is launched.
        ''' </summary>
        Public Ship1 As Integer
        Public Ship2 As Integer
        ''' <summary>
        ''' Planet index set by CreatePlayer for sectors 0 to 3 (planets 0, 40, 49 and 11); sector 4
        ''' leaves it unchanged.
        ''' </summary>
        Public HomePlanet As Integer
        Public WasBig As Boolean
        ''' <summary>
        ''' Only this pair has explicit initializers. The other counters and flags start at the type
        ''' defaults, 0 and False, which are the same values.
        ''' </summary>
        Public Missile1ResearchDone As Integer = 0
        Public Missile1Researched As Boolean = False
        Public Missile2ResearchDone As Integer
        Public Missile2Researched As Boolean
        Public ShieldResearchDone As Integer
        Public ShieldResearched As Boolean
        Public PlasmaShieldResearchDone As Integer
        Public PlasmaShieldResearched As Boolean
        Public LaserResearchDone As Integer
        Public LaserResearched As Boolean
        Public PlasmaResearchDone As Integer
        Public PlasmaResearched As Boolean
        Public MechResearchDone As Integer
        Public MechResearched As Boolean
        Public BioRocketResearchDone As Integer
        Public BioRocketResearched As Boolean
        Public LongBioResearchDone As Integer
        Public LongBioResearched As Boolean
        Public BeamResearchDone As Integer
        Public BeamResearched As Boolean
        Public LongBeamResearchDone As Integer
        Public LongBeamResearched As Boolean
        Public ShipShield1ResearchDone As Integer
        Public ShipShield1Researched As Boolean
        Public ShipShield2ResearchDone As Integer
        Public ShipShield2Researched As Boolean
        Public BigShipResearchDone As Integer
        Public BigShipResearched As Boolean
        Public UltraWarpResearchDone As Integer
        Public UltraWarpResearched As Boolean
        Public CloakingResearchDone As Integer
        Public CloakingResearched As Boolean
        Public PlasmaShipShieldResearchDone As Integer
        Public PlasmaShipShieldResearched As Boolean
        Public ProbabilityResearchDone As Integer
        Public ProbabilityResearched As Boolean
        Public ResourceResearchDone As Integer
        Public ResourcesResearched As Boolean
        Public BioCleanupResearchDone As Integer
        Public BioCleanupResearched As Boolean
        Public AquaFarmResearchDone As Integer
        Public AquaFarmResearched As Boolean
        Public RegenerationResearchDone As Integer
        Public RegenerationResearched As Boolean
        Public ScannerResearchDone As Integer
        Public ScannerResearched As Boolean
        Public DeepScannerResearchDone As Integer
        Public DeepScannerResearched As Boolean
        Public JammerResearchDone As Integer
        Public JammerResearched As Boolean
        Public WarpScannerResearchDone As Integer
        Public WarpScannerResearched As Boolean
        Public HaveWormholeArtifact As Boolean
        Public WormholeAvailabilityCounter As Integer
        Public WormholeResearchAvailable As Boolean
        Public WormholeAvailabilityMessageGiven As Boolean
        Public WormholeResearchDone As Integer
        Public WormholeResearched As Boolean
        Public Message1Given As Boolean
        Public Message2Given As Boolean
    End Class

    ''' <summary>
    ''' Resets the scalar settings and the small arrays to a new-game state: strings become a single
    ''' space rather than empty, numbers become 0 and flags become False. Planet, Player and Ships
    ''' are left alone, as are First_Player, PlanetIndex and the intel and dialog strings declared
    ''' at the top.
    ''' </summary>
    Public Sub InitVariables()
        Msg = " "
        MessageType = " "
        Announceline1 = " "
        Announceline2 = " "
        Announceline3 = " "
        Announceline4 = " "
        Sound = False
        Galaxy = 0
        ResSound = 0
        CurrentPlanet = 0
        TurnNumber = 0
        Current = 0
        Dim a As Integer
        ' Loop bounds match the declared upper bounds: 3 for Others, and 4 for strPlayers and
        ' PlayerArray.
        For a = 0 To 3
            Others(a) = 0
        Next a
        For a = 0 To 4
            strPlayers(a) = " "
        Next a
        For a = 0 To 4
            PlayerArray(a) = 0
        Next a
        PlayerName = " "
        PlayerCtr = 0
        AILevel = 0
        activeship = 0
        ' Boxes an Integer 0 into the Object field.
        ActivePlanet = 0
        UnitCost = 0
        Quantity = 0
        PurchasePrice = 0
        AttackStrength = 0
        DefenceStrength = 0
        TroopLosses = 0
        AssaultLosses = 0
        TechLevel = 0
        ReadyToLand1 = False
        ReadyToLand2 = False
        ScannerOn = False
        BioRocketOn = False
        BeamOn = False
        RegenerateOn = False
        RandomPlanet = 0
        InitialNumberofMechs = 0
        IntelType = " "
        ReprogramCost = 0
        ReprogramNum = 0
        RandomEventsAllowed = False
        RandomEventShownThisTurn = False
        NoPlanetsLeftWarning = False
        SabotageChoice = " "
        ShowIntelligence = False
        KlangOn = False
        XenOn = False
        HrspaOn = False
        VlettoOn = False
        VictoryConditionsOn = False
        VictoryType = " "
        VictoryNumber = 0
        VictoryMessageGiven = False
        LossMessageGiven = False
        Winner = 0
        ContinueAfterWin = False
        LoseFormLoaded = False
    End Sub

    ''' <summary>
    ''' Creates 59 new PlanetaryBody objects, replacing any from a previous game. Each gets a random
    ''' resource value, Neutral ownership and cleared flags, then the fixed name, grid coordinate
    ''' and background for its index. CenterX, CenterY, Picture and AssaultTroops stay at 0. No
    ''' owner other than Neutral is assigned here, and CreatePlayer does not change Owner either.
    ''' </summary>
    Public Sub InitializePlanets()
        ' One Random per call, seeded from the clock by the parameterless constructor; all 59
        ' draws come from this single sequence.
        Dim Planets As New System.Random
        Dim a As Integer
        ' Each pass allocates a fresh object, so any reference still held to an old planet no
        ' longer reflects the array.
        For a = 0 To 58
            Planet(a) = New PlanetaryBody
            Planet(a).Owner = Neutral
            Planet(a).Troops = 0
            Planet(a).CombatStrength = 0
            ' Next(1, 5) returns 1, 2, 3 or 4.
            Planet(a).Resources = Planets.Next(1, 5)
            Planet(a).Contaminated = False
            Planet(a).HaveMissiles = False
            Planet(a).HaveShields = False
            Planet(a).ImprovedResources = False
            Planet(a).HaveScanner = False
            Planet(a).HaveJammer = False
            Planet(a).Contaminated = False
            Planet(a).NukedResources = False
            Planet(a).Sabotaged = False
            Planet(a).Captured = False
            Planet(a).BioRocketETA = 0
        Next a
        ' Coordinates are a letter A to E plus a digit 1 to 5, and several planets share one label
        ' (A2 holds planets 2 to 5). A coordinate therefore names a grid cell rather than a single
        ' planet. BackGround follows (index Mod 5) + 1 throughout.
        Planet(0).Name = "Regulon"
        Planet(0).Coordinate = "A1"
        Planet(0).BackGround = 1
        Planet(1).Name = "Arcturus"
        Planet(1).Coordinate = "B1"
        Planet(1).BackGround = 2
        Planet(2).Name = "Pertussis"
        Planet(2).Coordinate = "A2"
        Planet(2).BackGround = 3
        Planet(3).Name = "Rigel IV"
        Planet(3).Coordinate = "A2"
        Planet(3).BackGround = 4
        Planet(4).Name = "Peklon"
        Planet(4).Coordinate = "A2"
        Planet(4).BackGround = 5
        Planet(5).Name = "Smeglor"
        Planet(5).Coordinate = "A2"
        Planet(5).BackGround = 1
        Planet(6).Name = "Rodzil"
        Planet(6).Coordinate = "A3"
        Planet(6).BackGround = 2
        Planet(7).Name = "Xerxex"
        Planet(7).Coordinate = "A3"
        Planet(7).BackGround = 3
        Planet(8).Name = "BulimusIII"
        Planet(8).Coordinate = "A4"
        Planet(8).BackGround = 4
        Planet(9).Name = "Irkutsk"
        Planet(9).Coordinate = "B4"
        Planet(9).BackGround = 5
        Planet(10).Name = "Margulon"
        Planet(10).Coordinate = "A4"
        Planet(10).BackGround = 1
        Planet(11).Name = "Zigurova"
        Planet(11).Coordinate = "A5"
        Planet(11).BackGround = 2
        Planet(12).Name = "Plexus"
        Planet(12).Coordinate = "B5"
        Planet(12).BackGround = 3
        Planet(13).Name = "Nexus"
        Planet(13).Coordinate = "B1"
        Planet(13).BackGround = 4
        Planet(14).Name = "Plemptor"
        Planet(14).Coordinate = "B2"
        Planet(14).BackGround = 5
        Planet(15).Name = "Melnos"
        Planet(15).Coordinate = "C2"
        Planet(15).BackGround = 1
        Planet(16).Name = "GordikronIX"
        Planet(16).Coordinate = "B2"
        Planet(16).BackGround = 2
        Planet(17).Name = "Obesios"
        Planet(17).Coordinate = "C3"
        Planet(17).BackGround = 3
        Planet(18).Name = "Klathax"
        Planet(18).Coordinate = "B3"
        Planet(18).BackGround = 4
        Planet(19).Name = "Troomb"
        Planet(19).Coordinate = "C4"
        Planet(19).BackGround = 5
        Planet(20).Name = "Sphinxos"
        Planet(20).Coordinate = "B4"
        Planet(20).BackGround = 1
        Planet(21).Name = "Ebon"
        Planet(21).Coordinate = "C5"
        Planet(21).BackGround = 2
        Planet(22).Name = "Orleska"
        Planet(22).Coordinate = "C1"
        Planet(22).BackGround = 3
        Planet(23).Name = "Cougron"
        Planet(23).Coordinate = "C2"
        Planet(23).BackGround = 4
        Planet(24).Name = "Algathra"
        Planet(24).Coordinate = "C2"
        Planet(24).BackGround = 5
        Planet(25).Name = "Mutalgon"
        Planet(25).Coordinate = "C2"
        Planet(25).BackGround = 1
        Planet(26).Name = "Urkel V"
        Planet(26).Coordinate = "C3"
        Planet(26).BackGround = 2
        Planet(27).Name = "Cortiska"
        Planet(27).Coordinate = "C4"
        Planet(27).BackGround = 3
        Planet(28).Name = "Gath"
        Planet(28).Coordinate = "C4"
        Planet(28).BackGround = 4
        Planet(29).Name = "Exevios"
        Planet(29).Coordinate = "C5"
        Planet(29).BackGround = 5
        Planet(30).Name = "Ektalbek"
        Planet(30).Coordinate = "D1"
        Planet(30).BackGround = 1
        Planet(31).Name = "Intebron"
        Planet(31).Coordinate = "D2"
        Planet(31).BackGround = 2
        Planet(32).Name = "Criegor"
        Planet(32).Coordinate = "D2"
        Planet(32).BackGround = 3
        Planet(33).Name = "Doolgas"
        Planet(33).Coordinate = "D2"
        Planet(33).BackGround = 4
        Planet(34).Name = "Ceti Alpha5"
        Planet(34).Coordinate = "D3"
        Planet(34).BackGround = 5
        Planet(35).Name = "Alteides"
        Planet(35).Coordinate = "D3"
        Planet(35).BackGround = 1
        Planet(36).Name = "Baxterion"
        Planet(36).Coordinate = "D4"
        Planet(36).BackGround = 2
        Planet(37).Name = "Uilta"
        Planet(37).Coordinate = "D4"
        Planet(37).BackGround = 3
        Planet(38).Name = "Goothuzem"
        Planet(38).Coordinate = "D5"
        Planet(38).BackGround = 4
        Planet(39).Name = "Eidos"
        Planet(39).Coordinate = "D5"
        Planet(39).BackGround = 5
        Planet(40).Name = "Krupaxas"
        Planet(40).Coordinate = "E1"
        Planet(40).BackGround = 1
        Planet(41).Name = "Jyzynga"
        Planet(41).Coordinate = "E2"
        Planet(41).BackGround = 2
        Planet(42).Name = "Corella"
        Planet(42).Coordinate = "E2"
        Planet(42).BackGround = 3
        Planet(43).Name = "Madelos"
        Planet(43).Coordinate = "E2"
        Planet(43).BackGround = 4
        Planet(44).Name = "Zantar"
        Planet(44).Coordinate = "E3"
        Planet(44).BackGround = 5
        Planet(45).Name = "SolanasIII"
        Planet(45).Coordinate = "E3"
        Planet(45).BackGround = 1
        Planet(46).Name = "Cerberus"
        Planet(46).Coordinate = "E4"
        Planet(46).BackGround = 2
        Planet(47).Name = "Remulak"
        Planet(47).Coordinate = "E4"
        Planet(47).BackGround = 3
        Planet(48).Name = "Volenti"
        Planet(48).Coordinate = "E5"
        Planet(48).BackGround = 4
        Planet(49).Name = "Rubika"
        Planet(49).Coordinate = "E5"
        Planet(49).BackGround = 5
        ' Planets 50 to 58 reuse cells already held by earlier planets; Merkury shares A1 with
        ' Regulon, planet 0.
        Planet(50).Name = "Merkury"
        Planet(50).Coordinate = "A1"
        Planet(50).BackGround = 1
        Planet(51).Name = "Fenux"
        Planet(51).Coordinate = "E1"
        Planet(51).BackGround = 2
        Planet(52).Name = "Yarth"
        Planet(52).Coordinate = "D1"
        Planet(52).BackGround = 3
        Planet(53).Name = "Marz"
        Planet(53).Coordinate = "E2"
        Planet(53).BackGround = 4
        Planet(54).Name = "Jupider"
        Planet(54).Coordinate = "E4"
        Planet(54).BackGround = 5
        Planet(55).Name = "Xavorn"
        Planet(55).Coordinate = "D2"
        Planet(55).BackGround = 1
        Planet(56).Name = "Yranus"
        Planet(56).Coordinate = "D2"
        Planet(56).BackGround = 2
        Planet(57).Name = "Nebtune"
        Planet(57).Coordinate = "D1"
        Planet(57).BackGround = 3
        Planet(58).Name = "Pludo"
        Planet(58).Coordinate = "E1"
        Planet(58).BackGround = 4
    End Sub

    ''' <summary>
    ''' Fills an existing PlayerType with its name, its home planet and its pair of ship slots for
    ''' the given sector. Sectors 0 to 3 also get NumPlanets = 1. Sector 4 gets ships 8 and 9 but no
    ''' home planet, and keeps its NumPlanets and HomePlanet values. Planet ownership is not touched
    ''' here, so the home planet's Owner must be set separately for CreatePlanetIndex to find it.
    ''' PlayerRef must already refer to an object.
    ''' </summary>
    Public Sub CreatePlayer(ByVal HomeSector As Integer, ByRef PlayerRef As PlayerType, ByRef strPlayerName As String)
        PlayerRef.Name = strPlayerName
        ' The four home planets, 0, 40, 49 and 11, have coordinates A1, E1, E5 and A5, the corner
        ' cells of the grid.
        Select Case HomeSector
            Case 0 'NWSector
                PlayerRef.HomePlanet = 0
                PlayerRef.Ship1 = 0
                PlayerRef.Ship2 = 1
            Case 1 'NE
                PlayerRef.HomePlanet = 40
                PlayerRef.Ship1 = 2
                PlayerRef.Ship2 = 3
            Case 2 'SE
                PlayerRef.HomePlanet = 49
                PlayerRef.Ship1 = 4
                PlayerRef.Ship2 = 5
            Case 3 'SW
                PlayerRef.HomePlanet = 11
                PlayerRef.Ship1 = 6
                PlayerRef.Ship2 = 7
            Case 4 'CenterSector
                PlayerRef.Ship1 = 8
                PlayerRef.Ship2 = 9
        End Select
        ' Tested separately from the Select, so any sector value other than 4 sets NumPlanets to
        ' 1, including a value that matched no Case.
        If HomeSector <> 4 Then
            PlayerRef.NumPlanets = 1
        End If
    End Sub

    ''' <summary>
    ''' Computes planet i's CombatStrength from its troops and defences. It uses the research flags
    ''' of Player(Current), not those of the planet's Owner, so Current must name the player whose
    ''' bonuses should apply. Example: 20 troops with laser and plasma give 20 × 1.15 = 23, then 23
    ''' × 1.3 = 29.9, stored as 30. Two assault troops add 10 for 40, missiles with both missile
    ''' researches add 12 for 52, and shields with plasma shield research add 35 for 87.
    ''' </summary>
    Public Sub SetCombatStrength(ByVal i As Integer)
        Planet(i).CombatStrength = 0
        Dim GarrisonStrength As Integer
        GarrisonStrength = Planet(i).Troops
        Dim Assault As Integer
        Assault = Planet(i).AssaultTroops
        If Player(Current).LaserResearched = True Then
            ' The product is a Double assigned back to an Integer, so it is rounded to the nearest
            ' whole number at each step, with ties going to the even number.
            GarrisonStrength = GarrisonStrength * 1.15 'increases by 15% for laser
        End If
        ' Laser and plasma stack multiplicatively when both are researched: about 1.5 overall,
        ' with rounding after each multiplication.
        If Player(Current).PlasmaResearched = True Then
            GarrisonStrength = GarrisonStrength * 1.3 'increases by 30% for plasma
        End If
        ' Each assault troop counts five times as much as a garrison troop, and assault troops get
        ' no laser or plasma bonus.
        Planet(i).CombatStrength = GarrisonStrength + (Assault * 5)
        ' Missile bonuses need both the planet's missiles and the research. The two missile
        ' researches add together, +5 and +7, for at most +12.
        If Planet(i).HaveMissiles = True Then
            If Player(Current).Missile1Researched = True Then
                Planet(i).CombatStrength = Planet(i).CombatStrength + 5
            End If
            If Player(Current).Missile2Researched = True Then
                Planet(i).CombatStrength = Planet(i).CombatStrength + 7
            End If
        End If
        ' Shields give +25, or +35 with plasma shield research; the two values replace each other
        ' rather than adding.
        If Planet(i).HaveShields = True Then
            If Player(Current).PlasmaShieldResearched = True Then
                Planet(i).CombatStrength = Planet(i).CombatStrength + 35
            Else
                Planet(i).CombatStrength = Planet(i).CombatStrength + 25
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds PlanetIndex as the ascending list of planet indexes whose Owner equals Current,
    ''' sized by Player(Current).NumPlanets. That count must match the real number of owned planets.
    ''' If more planets are owned than NumPlanets says, the store into PlanetIndex runs past its
    ''' bound and throws; if fewer, the trailing entries stay 0. Example: Current = 2 owning planets
    ''' 49 and 12 with NumPlanets = 2 gives PlanetIndex = {12, 49}. frmCurrent and frmLater are used
    ''' only when the player has no planets.
    ''' </summary>
    Public Sub CreatePlanetIndex(ByVal frmCurrent As System.Windows.Forms.Form, ByVal frmLater As System.Windows.Forms.Form)
        Dim NumPlanets As Integer
        Dim x As Integer
        NumPlanets = Player(Current).NumPlanets
        ' With no planets left, a player whose ship is still in flight gets a one-time warning and
        ' keeps playing. Otherwise the loss form replaces frmCurrent, once: after its OK the player
        ' plays on without planets. In both cases PlanetIndex keeps its previous contents.
        If NumPlanets < 1 Then
            ' Or evaluates both sides, so the Ships entries named by Ship1 and Ship2 must both
            ' exist.
            If Ships(Player(Current).Ship1).Launched = True Or Ships(Player(Current).Ship2).Launched = True Then
                If NoPlanetsLeftWarning = False Then
                    MessageBox.Show("Your Empire is on the verge of collapse!" & Chr(13) & "The forces already in flight are your final hope for survival...", "Warning!")
                    NoPlanetsLeftWarning = True
                End If
            ElseIf LoseFormLoaded = False Then
                Announce = "Loss"
                frmCurrent.Hide()
                frmLater.Show()
                ' WriteFile saves this flag, so a loaded game remembers that the loss form was
                ' reached and does not show it again.
                LoseFormLoaded = True
            End If
            Exit Sub
        End If
        ' ReDim without Preserve discards the previous contents; with NumPlanets = 3 the array
        ' gets indexes 0 to 2.
        ReDim PlanetIndex(NumPlanets - 1)
        Dim i As Integer
        Dim j As Integer = 0
        ' j counts matches in ascending planet order and is also the next free slot.
        For i = 0 To 58
            If Planet(i).Owner = Current Then
                PlanetIndex(j) = i
                j = j + 1
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns a ship slot to its unlaunched state by clearing troops, strength, position and most
    ''' equipment flags. AssaultTroops, HaveShield1, HaveShield2, HaveBigShip, Hidden and ShipNumber
    ''' keep their values. The ship object must already exist in Ships.
    ''' </summary>
    Public Sub ReInitializeShip(ByVal shipNo As Integer)
        Ships(shipNo).Launched = False
        Ships(shipNo).Troops = 0
        Ships(shipNo).CombatStrength = 0
        Ships(shipNo).HaveShields = False
        Ships(shipNo).HaveWeapons = False
        Ships(shipNo).HaveUltraWarp = False
        Ships(shipNo).HaveCloakingDevice = False
        Ships(shipNo).HaveWormholeGenerator = False
        Ships(shipNo).Sabotage = False
        Ships(shipNo).WarpPosition = 0
        ' A single space, matching the blank-string convention that InitVariables uses.
        Ships(shipNo).Coordinate = " "
        Ships(shipNo).CenterX = 0
        Ships(shipNo).CenterY = 0
    End Sub

    ''' <summary>
    ''' Saves the whole game as one comma-separated line with no line break, each value followed by
    ''' a comma. The order is 57 header fields (indexes 0 to 56), then 44 fields for each of the 59
    ''' planets, 69 for each of the 5 players and 19 for each of the 10 ships, 3188 values in all.
    ''' The file goes to the executable's folder, overwriting any file of that name. ReadFile
    ''' depends on exactly this order and count, so any field added or moved here must change there
    ''' in the same place.
    ''' </summary>
    Public Sub WriteFile(ByVal fileWrite As String)
        Dim stringwrite As String
        Dim i As Integer
        ' The StreamWriter path constructor creates the file or truncates an existing one.
        Dim writer As New System.IO.StreamWriter(GetPath() & "\" & fileWrite)
        writer.Flush()
        ' stringwrite starts as Nothing, which the & operator treats as an empty string. Booleans
        ' are written as the text True or False, which CBool reads back.
        stringwrite = stringwrite & Galaxy & ","
        stringwrite = stringwrite & RandomEventsAllowed & ","
        stringwrite = stringwrite & LoseFormLoaded & ","
        stringwrite = stringwrite & KlangOn & ","
        stringwrite = stringwrite & XenOn & ","
        stringwrite = stringwrite & VlettoOn & ","
        stringwrite = stringwrite & HrspaOn & ","
        stringwrite = stringwrite & VictoryConditionsOn & ","
        stringwrite = stringwrite & VictoryType & ","
        stringwrite = stringwrite & VictoryNumber & ","
        stringwrite = stringwrite & VictoryMessageGiven & ","
        stringwrite = stringwrite & LossMessageGiven & ","
        stringwrite = stringwrite & ContinueAfterWin & ","
        stringwrite = stringwrite & Winner & ","
        stringwrite = stringwrite & Current & ","
        stringwrite = stringwrite & Others(0) & ","
        stringwrite = stringwrite & Others(1) & ","
        stringwrite = stringwrite & Others(2) & ","
        stringwrite = stringwrite & Others(3) & ","
        stringwrite = stringwrite & strPlayers(0) & ","
        stringwrite = stringwrite & strPlayers(1) & ","
        stringwrite = stringwrite & strPlayers(2) & ","
        stringwrite = stringwrite & strPlayers(3) & ","
        stringwrite = stringwrite & strPlayers(4) & ","
        stringwrite = stringwrite & PlayerArray(0) & ","
        stringwrite = stringwrite & PlayerArray(1) & ","
        stringwrite = stringwrite & PlayerArray(2) & ","
        stringwrite = stringwrite & PlayerArray(3) & ","
        stringwrite = stringwrite & PlayerArray(4) & ","
        stringwrite = stringwrite & PlayerName & ","
        stringwrite = stringwrite & SabotageChoice & ","
        stringwrite = stringwrite & Sound & ","
        stringwrite = stringwrite & CurrentPlanet & ","
        stringwrite = stringwrite & TurnNumber & ","
        stringwrite = stringwrite & PlayerCtr & ","
        stringwrite = stringwrite & AILevel & ","
        stringwrite = stringwrite & activeship & ","
        stringwrite = stringwrite & ActivePlanet & ","
        stringwrite = stringwrite & UnitCost & ","
        stringwrite = stringwrite & Quantity & ","
        stringwrite = stringwrite & PurchasePrice & ","
        stringwrite = stringwrite & AttackStrength & ","
        stringwrite = stringwrite & DefenceStrength & ","
        stringwrite = stringwrite & TroopLosses & ","
        stringwrite = stringwrite & AssaultLosses & ","
        stringwrite = stringwrite & TechLevel & ","
        stringwrite = stringwrite & ReadyToLand1 & ","
        stringwrite = stringwrite & ReadyToLand2 & ","
        stringwrite = stringwrite & ScannerOn & ","
        stringwrite = stringwrite & BioRocketOn & ","
        stringwrite = stringwrite & BeamOn & ","
        stringwrite = stringwrite & RegenerateOn & ","
        stringwrite = stringwrite & RandomPlanet & ","
        stringwrite = stringwrite & InitialNumberofMechs & ","
        stringwrite = stringwrite & ReprogramCost & ","
        stringwrite = stringwrite & ReprogramNum & ","
        ' First_Player is the last header value, index 56; ReadFile starts the planet records at
        ' 57, right after it.
        stringwrite = stringwrite & First_Player & ","
        ' The header is written first as one chunk. Each later loop reuses stringwrite for a
        ' single record and writes it before building the next.
        writer.Write(stringwrite)
        ' Planet record: 44 fields in roughly alphabetical name order, starting with AlienInvasion
        ' and ending with Troops.
        For i = 0 To 58
            stringwrite = Planet(i).AlienInvasion & ","
            stringwrite = stringwrite & Planet(i).AssaultTroops & ","
            stringwrite = stringwrite & Planet(i).BackGround & ","
            ' BeamDistance and BioDistance are Object fields and are written through their string
            ' form.
            stringwrite = stringwrite & Planet(i).BeamDistance & ","
            stringwrite = stringwrite & Planet(i).BeamETA & ","
            stringwrite = stringwrite & Planet(i).BeamFailed & ","
            stringwrite = stringwrite & Planet(i).BeamLaunchSite & ","
            stringwrite = stringwrite & Planet(i).BioDistance & ","
            stringwrite = stringwrite & Planet(i).BioFailed & ","
            stringwrite = stringwrite & Planet(i).BioRocketETA & ","
            stringwrite = stringwrite & Planet(i).Captured & ","
            stringwrite = stringwrite & Planet(i).CenterX & ","
            stringwrite = stringwrite & Planet(i).CenterY & ","
            stringwrite = stringwrite & Planet(i).CombatStrength & ","
            stringwrite = stringwrite & Planet(i).Contaminated & ","
            stringwrite = stringwrite & Planet(i).Coordinate & ","
            stringwrite = stringwrite & Planet(i).Damaged & ","
            stringwrite = stringwrite & Planet(i).FailedInvasion & ","
            stringwrite = stringwrite & Planet(i).FailedInvasionMechLosses & ","
            stringwrite = stringwrite & Planet(i).FailedInvasionTroopLosses & ","
            stringwrite = stringwrite & Planet(i).HaveAquaFarm & ","
            stringwrite = stringwrite & Planet(i).HaveJammer & ","
            stringwrite = stringwrite & Planet(i).HaveMissiles & ","
            stringwrite = stringwrite & Planet(i).HaveScanner & ","
            stringwrite = stringwrite & Planet(i).HaveShields & ","
            stringwrite = stringwrite & Planet(i).ImprovedResources & ","
            stringwrite = stringwrite & Planet(i).InBeamRange & ","
            stringwrite = stringwrite & Planet(i).InBioRange & ","
            stringwrite = stringwrite & Planet(i).InRange & ","
            stringwrite = stringwrite & Planet(i).InScannerRange & ","
            stringwrite = stringwrite & Planet(i).JustLanded & ","
            stringwrite = stringwrite & Planet(i).LaunchSite & ","
            stringwrite = stringwrite & Planet(i).Name & ","
            stringwrite = stringwrite & Planet(i).NukedResources & ","
            stringwrite = stringwrite & Planet(i).OnHighAlert & ","
            stringwrite = stringwrite & Planet(i).Owner & ","
            stringwrite = stringwrite & Planet(i).Picture & ","
            stringwrite = stringwrite & Planet(i).ReprogramOptionShown & ","
            stringwrite = stringwrite & Planet(i).Resources & ","
            stringwrite = stringwrite & Planet(i).Sabotaged & ","
            stringwrite = stringwrite & Planet(i).SabotagedAquaFarm & ","
            stringwrite = stringwrite & Planet(i).SabotagedFactory & ","
            stringwrite = stringwrite & Planet(i).SabotageReduction & ","
            stringwrite = stringwrite & Planet(i).Troops & ","
            writer.Write(stringwrite)
        Next
        ' Player record: 69 fields, every PlayerType field except the Ship array, again in name
        ' order.
        For i = 0 To 4
            stringwrite = Player(i).AquaFarmResearchDone & ","
            stringwrite = stringwrite & Player(i).AquaFarmResearched & ","
            stringwrite = stringwrite & Player(i).BeamResearchDone & ","
            stringwrite = stringwrite & Player(i).BeamResearched & ","
            stringwrite = stringwrite & Player(i).BigShipResearchDone & ","
            stringwrite = stringwrite & Player(i).BigShipResearched & ","
            stringwrite = stringwrite & Player(i).BioCleanupResearchDone & ","
            stringwrite = stringwrite & Player(i).BioCleanupResearched & ","
            stringwrite = stringwrite & Player(i).BioRocketResearchDone & ","
            stringwrite = stringwrite & Player(i).BioRocketResearched & ","
            stringwrite = stringwrite & Player(i).CloakingResearchDone & ","
            stringwrite = stringwrite & Player(i).CloakingResearched & ","
            stringwrite = stringwrite & Player(i).DeepScannerResearchDone & ","
            stringwrite = stringwrite & Player(i).DeepScannerResearched & ","
            stringwrite = stringwrite & Player(i).HaveWormholeArtifact & ","
            stringwrite = stringwrite & Player(i).HomePlanet & ","
            stringwrite = stringwrite & Player(i).JammerResearchDone & ","
            stringwrite = stringwrite & Player(i).JammerResearched & ","
            stringwrite = stringwrite & Player(i).LaserResearchDone & ","
            stringwrite = stringwrite & Player(i).LaserResearched & ","
            stringwrite = stringwrite & Player(i).LongBeamResearchDone & ","
            stringwrite = stringwrite & Player(i).LongBeamResearched & ","
            stringwrite = stringwrite & Player(i).LongBioResearchDone & ","
            stringwrite = stringwrite & Player(i).LongBioResearched & ","
            stringwrite = stringwrite & Player(i).MechResearchDone & ","
            stringwrite = stringwrite & Player(i).MechResearched & ","
            stringwrite = stringwrite & Player(i).Message1Given & ","
            stringwrite = stringwrite & Player(i).Message2Given & ","
            stringwrite = stringwrite & Player(i).Missile1ResearchDone & ","
            stringwrite = stringwrite & Player(i).Missile1Researched & ","
            stringwrite = stringwrite & Player(i).Missile2ResearchDone & ","
            stringwrite = stringwrite & Player(i).Missile2Researched & ","
            stringwrite = stringwrite & Player(i).Name & ","
            stringwrite = stringwrite & Player(i).NumAssaultTroops & ","
            stringwrite = stringwrite & Player(i).NumPlanets & ","
            stringwrite = stringwrite & Player(i).NumResources & ","
            stringwrite = stringwrite & Player(i).NumTroops & ","
            stringwrite = stringwrite & Player(i).PlasmaResearchDone & ","
            stringwrite = stringwrite & Player(i).PlasmaResearched & ","
            stringwrite = stringwrite & Player(i).PlasmaShieldResearchDone & ","
            stringwrite = stringwrite & Player(i).PlasmaShieldResearched & ","
            stringwrite = stringwrite & Player(i).PlasmaShipShieldResearchDone & ","
            stringwrite = stringwrite & Player(i).PlasmaShipShieldResearched & ","
            stringwrite = stringwrite & Player(i).ProbabilityResearchDone & ","
            stringwrite = stringwrite & Player(i).ProbabilityResearched & ","
            stringwrite = stringwrite & Player(i).RegenerationResearchDone & ","
            stringwrite = stringwrite & Player(i).RegenerationResearched & ","
            stringwrite = stringwrite & Player(i).ResourceResearchDone & ","
            stringwrite = stringwrite & Player(i).ResourcesResearched & ","
            stringwrite = stringwrite & Player(i).ScannerResearchDone & ","
            stringwrite = stringwrite & Player(i).ScannerResearched & ","
            stringwrite = stringwrite & Player(i).ShieldResearchDone & ","
            stringwrite = stringwrite & Player(i).ShieldResearched & ","
            stringwrite = stringwrite & Player(i).Ship1 & ","
            stringwrite = stringwrite & Player(i).Ship2 & ","
            stringwrite = stringwrite & Player(i).ShipShield1ResearchDone & ","
            stringwrite = stringwrite & Player(i).ShipShield1Researched & ","
            stringwrite = stringwrite & Player(i).ShipShield2ResearchDone & ","
            stringwrite = stringwrite & Player(i).ShipShield2Researched & ","
            stringwrite = stringwrite & Player(i).UltraWarpResearchDone & ","
            stringwrite = stringwrite & Player(i).UltraWarpResearched & ","
            stringwrite = stringwrite & Player(i).WarpScannerResearchDone & ","
            stringwrite = stringwrite & Player(i).WarpScannerResearched & ","
            stringwrite = stringwrite & Player(i).WasBig & ","
            stringwrite = stringwrite & Player(i).WormholeAvailabilityCounter & ","
            stringwrite = stringwrite & Player(i).WormholeAvailabilityMessageGiven & ","
            stringwrite = stringwrite & Player(i).WormholeResearchAvailable & ","
            stringwrite = stringwrite & Player(i).WormholeResearchDone & ","
            stringwrite = stringwrite & Player(i).WormholeResearched & ","
            writer.Write(stringwrite)
        Next
        ' Ship record: 19 fields, Coordinate first and the rest in name order.
        For i = 0 To 9
            stringwrite = Ships(i).Coordinate & ","
            stringwrite = stringwrite & Ships(i).AssaultTroops & ","
            stringwrite = stringwrite & Ships(i).CenterX & ","
            stringwrite = stringwrite & Ships(i).CenterY & ","
            stringwrite = stringwrite & Ships(i).CombatStrength & ","
            stringwrite = stringwrite & Ships(i).HaveBigShip & ","
            stringwrite = stringwrite & Ships(i).HaveCloakingDevice & ","
            stringwrite = stringwrite & Ships(i).HaveShield1 & ","
            stringwrite = stringwrite & Ships(i).HaveShield2 & ","
            stringwrite = stringwrite & Ships(i).HaveShields & ","
            stringwrite = stringwrite & Ships(i).HaveUltraWarp & ","
            stringwrite = stringwrite & Ships(i).HaveWeapons & ","
            stringwrite = stringwrite & Ships(i).HaveWormholeGenerator & ","
            stringwrite = stringwrite & Ships(i).Hidden & ","
            stringwrite = stringwrite & Ships(i).Launched & ","
            stringwrite = stringwrite & Ships(i).Sabotage & ","
            stringwrite = stringwrite & Ships(i).ShipNumber & ","
            stringwrite = stringwrite & Ships(i).Troops & ","
            stringwrite = stringwrite & Ships(i).WarpPosition & ","
            writer.Write(stringwrite)
        Next
        ' Close flushes any text still buffered and releases the file.
        writer.Close()
    End Sub

    ''' <summary>
    ''' Restores the state WriteFile saved. The file is read whole and split on commas, then values
    ''' are taken by position, with i advancing one token at a time. If the file does not exist, the
    ''' method returns without changing anything. Values are written into the objects already in
    ''' Planet, Player and Ships, so those entries must exist first. PlanetIndex is not rebuilt here
    ''' and keeps whatever CreatePlanetIndex last produced.
    ''' </summary>
    Public Sub ReadFile(ByVal fileRead As String)
        If System.IO.File.Exists(GetPath() & "\" & fileRead) = True Then
            Dim stringread As String
            Dim aryBit() As String
            Dim i As Integer
            Dim reader As New System.IO.StreamReader(GetPath() & "\" & fileRead)

            ' The reader is closed right after ReadToEnd, before any parsing, so the file is
            ' released even if a conversion below throws.
            stringread = reader.ReadToEnd()
            reader.Close()

            ' A complete file splits into 3189 tokens: 3188 values plus the empty text after the
            ' last comma, which is never read.
            aryBit = stringread.Split(",")
            ' Header indexes 0 to 56 must mirror the order in WriteFile exactly; one shifted field
            ' misassigns everything after it.
            Galaxy = CInt(aryBit(0))

            RandomEventsAllowed = CBool(aryBit(1))
            LoseFormLoaded = CBool(aryBit(2))
            KlangOn = CBool(aryBit(3))
            XenOn = CBool(aryBit(4))
            VlettoOn = CBool(aryBit(5))
            HrspaOn = CBool(aryBit(6))
            VictoryConditionsOn = CBool(aryBit(7))
            VictoryType = aryBit(8)
            VictoryNumber = CInt(aryBit(9))
            VictoryMessageGiven = CBool(aryBit(10))
            LossMessageGiven = CBool(aryBit(11))
            ContinueAfterWin = CBool(aryBit(12))
            Winner = CInt(aryBit(13))
            Current = CInt(aryBit(14))
            Others(0) = CInt(aryBit(15))
            Others(1) = CInt(aryBit(16))
            Others(2) = CInt(aryBit(17))
            Others(3) = CInt(aryBit(18))
            strPlayers(0) = aryBit(19)
            strPlayers(1) = aryBit(20)
            strPlayers(2) = aryBit(21)
            strPlayers(3) = aryBit(22)
            strPlayers(4) = aryBit(23)
            PlayerArray(0) = CInt(aryBit(24))
            PlayerArray(1) = CInt(aryBit(25))
            PlayerArray(2) = CInt(aryBit(26))
            PlayerArray(3) = CInt(aryBit(27))
            PlayerArray(4) = CInt(aryBit(28))
            PlayerName = aryBit(29)
            SabotageChoice = aryBit(30)
            Sound = CBool(aryBit(31))
            CurrentPlanet = CInt(aryBit(32))
            TurnNumber = CInt(aryBit(33))
            PlayerCtr = CInt(aryBit(34))
            AILevel = CInt(aryBit(35))
            activeship = CInt(aryBit(36))
            ' The CInt result is boxed into the Object field, so ActivePlanet holds an Integer
            ' after a load.
            ActivePlanet = CInt(aryBit(37))
            UnitCost = CInt(aryBit(38))
            Quantity = CInt(aryBit(39))
            PurchasePrice = CInt(aryBit(40))
            AttackStrength = CInt(aryBit(41))
            DefenceStrength = CInt(aryBit(42))
            TroopLosses = CInt(aryBit(43))
            AssaultLosses = CInt(aryBit(44))
            TechLevel = CInt(aryBit(45))
            ReadyToLand1 = CBool(aryBit(46))
            ReadyToLand2 = CBool(aryBit(47))
            ScannerOn = CBool(aryBit(48))
            BioRocketOn = CBool(aryBit(49))
            BeamOn = CBool(aryBit(50))
            RegenerateOn = CBool(aryBit(51))
            RandomPlanet = CInt(aryBit(52))
            InitialNumberofMechs = CInt(aryBit(53))
            ReprogramCost = CInt(aryBit(54))
            ReprogramNum = CInt(aryBit(55))
            First_Player = CInt(aryBit(56))

            ' Planet j's record starts at 57 + 44 × j. Example: Owner is the 36th field of a
            ' record (offset 35), so planet 2's Owner is token 57 + 88 + 35 = 180.
            i = 57
            Dim j As Integer
            For j = 0 To 58
                Planet(j).AlienInvasion = CInt(aryBit(i))
                i = i + 1
                Planet(j).AssaultTroops = CInt(aryBit(i))
                i = i + 1
                Planet(j).BackGround = CInt(aryBit(i))
                i = i + 1
                ' Stored as the raw text token, so after a load this Object field holds a String.
                Planet(j).BeamDistance = aryBit(i)
                i = i + 1
                Planet(j).BeamETA = CInt(aryBit(i))
                i = i + 1
                Planet(j).BeamFailed = CBool(aryBit(i))
                i = i + 1
                Planet(j).BeamLaunchSite = CBool(aryBit(i))
                i = i + 1
                Planet(j).BioDistance = aryBit(i)
                i = i + 1
                Planet(j).BioFailed = CBool(aryBit(i))
                i = i + 1
                Planet(j).BioRocketETA = CInt(aryBit(i))
                i = i + 1
                Planet(j).Captured = CBool(aryBit(i))
                i = i + 1
                Planet(j).CenterX = CInt(aryBit(i))
                i = i + 1
                Planet(j).CenterY = CInt(aryBit(i))
                i = i + 1
                Planet(j).CombatStrength = CInt(aryBit(i))
                i = i + 1
                Planet(j).Contaminated = CBool(aryBit(i))
                i = i + 1
                Planet(j).Coordinate = aryBit(i)
                i = i + 1
                Planet(j).Damaged = CBool(aryBit(i))
                i = i + 1
                Planet(j).FailedInvasion = CBool(aryBit(i))
                i = i + 1
                Planet(j).FailedInvasionMechLosses = CInt(aryBit(i))
                i = i + 1
                Planet(j).FailedInvasionTroopLosses = CInt(aryBit(i))
                i = i + 1
                Planet(j).HaveAquaFarm = CBool(aryBit(i))
                i = i + 1
                Planet(j).HaveJammer = CBool(aryBit(i))
                i = i + 1
                Planet(j).HaveMissiles = CBool(aryBit(i))
                i = i + 1
                Planet(j).HaveScanner = CBool(aryBit(i))
                i = i + 1
                Planet(j).HaveShields = CBool(aryBit(i))
                i = i + 1
                Planet(j).ImprovedResources = CBool(aryBit(i))
                i = i + 1
                Planet(j).InBeamRange = CBool(aryBit(i))
                i = i + 1
                Planet(j).InBioRange = CBool(aryBit(i))
                i = i + 1
                Planet(j).InRange = CBool(aryBit(i))
                i = i + 1
                Planet(j).InScannerRange = CBool(aryBit(i))
                i = i + 1
                Planet(j).JustLanded = CBool(aryBit(i))
                i = i + 1
                Planet(j).LaunchSite = CBool(aryBit(i))
                i = i + 1
                Planet(j).Name = aryBit(i)
                i = i + 1
                Planet(j).NukedResources = CBool(aryBit(i))
                i = i + 1
                Planet(j).OnHighAlert = CBool(aryBit(i))
                i = i + 1
                Planet(j).Owner = CInt(aryBit(i))
                i = i + 1
                Planet(j).Picture = CInt(aryBit(i))
                i = i + 1
                Planet(j).ReprogramOptionShown = CBool(aryBit(i))
                i = i + 1
                Planet(j).Resources = CInt(aryBit(i))
                i = i + 1
                Planet(j).Sabotaged = CBool(aryBit(i))
                i = i + 1
                Planet(j).SabotagedAquaFarm = CBool(aryBit(i))
                i = i + 1
                Planet(j).SabotagedFactory = CBool(aryBit(i))
                i = i + 1
                Planet(j).SabotageReduction = CInt(aryBit(i))
                i = i + 1
                Planet(j).Troops = CInt(aryBit(i))
                i = i + 1
                ' Processes pending window messages once per record so the interface stays
                ' responsive during the load. Event handlers can therefore run while the data is
                ' only partly restored.
                System.Windows.Forms.Application.DoEvents()
            Next

            ' After 59 planet records, i is 57 + 2596 = 2653; player j's record starts at 2653 +
            ' 69 × j.
            For j = 0 To 4
                Player(j).AquaFarmResearchDone = CInt(aryBit(i))
                i = i + 1
                Player(j).AquaFarmResearched = CBool(aryBit(i))
                i = i + 1
                Player(j).BeamResearchDone = CInt(aryBit(i))
                i = i + 1
                Player(j).BeamResearched = CBool(aryBit(i))
                i = i + 1
                Player(j).BigShipResearchDone = CInt(aryBit(i))
                i = i + 1
                Player(j).BigShipResearched = CBool(aryBit(i))
                i = i + 1
                Player(j).BioCleanupResearchDone = CInt(aryBit(i))
                i = i + 1
                Player(j).BioCleanupResearched = CBool(aryBit(i))
                i = i + 1
                Player(j).BioRocketResearchDone = CInt(aryBit(i))
                i = i + 1
                Player(j).BioRocketResearched = CBool(aryBit(i))
                i = i + 1
                Player(j).CloakingResearchDone = CInt(aryBit(i))
                i = i + 1
                Player(j).CloakingResearched = CBool(aryBit(i))
                i = i + 1
                Player(j).DeepScannerResearchDone = CInt(aryBit(i))
                i = i + 1
                Player(j).DeepScannerResearched = CBool(aryBit(i))
                i = i + 1
                Player(j).HaveWormholeArtifact = CBool(aryBit(i))
                i = i + 1
                Player(j).HomePlanet = CInt(aryBit(i))
                i = i + 1
                Player(j).JammerResearchDone = CInt(aryBit(i))
                i = i + 1
                Player(j).JammerResearched = CBool(aryBit(i))
                i = i + 1
                Player(j).LaserResearchDone = CInt(aryBit(i))
                i = i + 1
                Player(j).LaserResearched = CBool(aryBit(i))
                i = i + 1
                Player(j).LongBeamResearchDone = CInt(aryBit(i))
                i = i + 1
                Player(j).LongBeamResearched = CBool(aryBit(i))
                i = i + 1
                Player(j).LongBioResearchDone = CInt(aryBit(i))
                i = i + 1
                Player(j).LongBioResearched = CBool(aryBit(i))
                i = i + 1
                Player(j).MechResearchDone = CInt(aryBit(i))
                i = i + 1
                Player(j).MechResearched = CBool(aryBit(i))
                i = i + 1
                Player(j).Message1Given = CBool(aryBit(i))
                i = i + 1
                Player(j).Message2Given = CBool(aryBit(i))
                i = i + 1
                Player(j).Missile1ResearchDone = CInt(aryBit(i))
                i = i + 1
                Player(j).Missile1Researched = CBool(aryBit(i))
                i = i + 1
                Player(j).Missile2ResearchDone = CInt(aryBit(i))
                i = i + 1
                Player(j).Missile2Researched = CBool(aryBit(i))
                i = i + 1
                Player(j).Name = aryBit(i)
                i = i + 1
                Player(j).NumAssaultTroops = CInt(aryBit(i))
                i = i + 1
                Player(j).NumPlanets = CInt(aryBit(i))
                i = i + 1
                Player(j).NumResources = CInt(aryBit(i))
                i = i + 1
                Player(j).NumTroops = CInt(aryBit(i))
                i = i + 1
                Player(j).PlasmaResearchDone = CInt(aryBit(i))
                i = i + 1
                Player(j).PlasmaResearched = CBool(aryBit(i))
                i = i + 1
                Player(j).PlasmaShieldResearchDone = CInt(aryBit(i))
                i = i + 1
                Player(j).PlasmaShieldResearched = CBool(aryBit(i))
                i = i + 1
                Player(j).PlasmaShipShieldResearchDone = CInt(aryBit(i))
                i = i + 1
                Player(j).PlasmaShipShieldResearched = CBool(aryBit(i))
                i = i + 1
                Player(j).ProbabilityResearchDone = CInt(aryBit(i))
                i = i + 1
                Player(j).ProbabilityResearched = CBool(aryBit(i))
                i = i + 1
                Player(j).RegenerationResearchDone = CInt(aryBit(i))
                i = i + 1
                Player(j).RegenerationResearched = CBool(aryBit(i))
                i = i + 1
                Player(j).ResourceResearchDone = CInt(aryBit(i))
                i = i + 1
                Player(j).ResourcesResearched = CBool(aryBit(i))
                i = i + 1
                Player(j).ScannerResearchDone = CInt(aryBit(i))
                i = i + 1
                Player(j).ScannerResearched = CBool(aryBit(i))
                i = i + 1
                Player(j).ShieldResearchDone = CInt(aryBit(i))
                i = i + 1
                Player(j).ShieldResearched = CBool(aryBit(i))
                i = i + 1
                Player(j).Ship1 = CInt(aryBit(i))
                i = i + 1
                Player(j).Ship2 = CInt(aryBit(i))
                i = i + 1
                Player(j).ShipShield1ResearchDone = CInt(aryBit(i))
                i = i + 1
                Player(j).ShipShield1Researched = CBool(aryBit(i))
                i = i + 1
                Player(j).ShipShield2ResearchDone = CInt(aryBit(i))
                i = i + 1
                Player(j).ShipShield2Researched = CBool(aryBit(i))
                i = i + 1
                Player(j).UltraWarpResearchDone = CInt(aryBit(i))
                i = i + 1
                Player(j).UltraWarpResearched = CBool(aryBit(i))
                i = i + 1
                Player(j).WarpScannerResearchDone = CInt(aryBit(i))
                i = i + 1
                Player(j).WarpScannerResearched = CBool(aryBit(i))
                i = i + 1
                Player(j).WasBig = CBool(aryBit(i))
                i = i + 1
                Player(j).WormholeAvailabilityCounter = CInt(aryBit(i))
                i = i + 1
                Player(j).WormholeAvailabilityMessageGiven = CBool(aryBit(i))
                i = i + 1
                Player(j).WormholeResearchAvailable = CBool(aryBit(i))
                i = i + 1
                Player(j).WormholeResearchDone = CInt(aryBit(i))
                i = i + 1
                Player(j).WormholeResearched = CBool(aryBit(i))
                i = i + 1
                ' Same once-per-record message pumping as in the planet loop.
                System.Windows.Forms.Application.DoEvents()
            Next

            ' Ship records start at 2653 + 345 = 2998, with ship j at 2998 + 19 × j; the last
            ' ship's final value is token 3187.
            For j = 0 To 9
                Ships(j).Coordinate = aryBit(i)
                i = i + 1
                Ships(j).AssaultTroops = CInt(aryBit(i))
                i = i + 1
                Ships(j).CenterX = CInt(aryBit(i))
                i = i + 1
                Ships(j).CenterY = CInt(aryBit(i))
                i = i + 1
                Ships(j).CombatStrength = CInt(aryBit(i))
                i = i + 1
                Ships(j).HaveBigShip = CBool(aryBit(i))
                i = i + 1
                Ships(j).HaveCloakingDevice = CBool(aryBit(i))
                i = i + 1
                Ships(j).HaveShield1 = CBool(aryBit(i))
                i = i + 1
                Ships(j).HaveShield2 = CBool(aryBit(i))
                i = i + 1
                Ships(j).HaveShields = CBool(aryBit(i))
                i = i + 1
                Ships(j).HaveUltraWarp = CBool(aryBit(i))
                i = i + 1
                Ships(j).HaveWeapons = CBool(aryBit(i))
                i = i + 1
                Ships(j).HaveWormholeGenerator = CBool(aryBit(i))
                i = i + 1
                Ships(j).Hidden = CBool(aryBit(i))
                i = i + 1
                Ships(j).Launched = CBool(aryBit(i))
                i = i + 1
                Ships(j).Sabotage = CBool(aryBit(i))
                i = i + 1
                Ships(j).ShipNumber = CInt(aryBit(i))
                i = i + 1
                Ships(j).Troops = CInt(aryBit(i))
                i = i + 1
                Ships(j).WarpPosition = CInt(aryBit(i))
                i = i + 1
                System.Windows.Forms.Application.DoEvents()
            Next
        End If
    End Sub

    ''' <summary>
    ''' Returns the folder that holds the running assembly, found by turning its CodeBase URI into a
    ''' local path. The result has no trailing separator, which is why WriteFile and ReadFile insert
    ''' a backslash before the file name.
    ''' </summary>
    Function GetPath() As String
        Return System.IO.Path.GetDirectoryName( _
               New Uri(System.Reflection.Assembly.GetExecutingAssembly().GetName().CodeBase).LocalPath)
    End Function

#Region "Structures-Types-Enumerations"
    ''' <summary>
    ''' Immutable pair of strings used as a list or combo box item. The constructor takes the value
    ''' first and the key second, the reverse of the property order.
    ''' </summary>
    Public Class KeyValue
        ' - INTERNAL PROPERTY FOR: key_Name
        Private keyName As String
        ' - INTERNAL PROPERTY FOR: value_Name
        Private valueName As String

        ' - This is the main constructor.
        Public Sub New(ByVal strValueName As String, ByVal intKeyName As String)
            Me.keyName = intKeyName
            Me.valueName = strValueName
        End Sub

        Public ReadOnly Property key_Name() As String
            Get
                Return Me.keyName
            End Get
        End Property

        Public ReadOnly Property value_Name() As String
            Get
                Return Me.valueName
            End Get
        End Property

        ' - This method overrides the inherited method and allows us to control
        '   what text we will display to the user in our combobox or listbox
        Public Overrides Function ToString() As String
            ' Shows the key before the value: New("Rigel", "3") displays "3 - Rigel".
            Return key_Name + " - " + value_Name
        End Function
    End Class
#End Region
#Region "WinCE Sound Method"
    ''' <summary>
    ''' Wraps the CoreDll PlaySound entry point for one sound, given either as a file name or as
    ''' bytes read from a stream; the constructor used decides which of the two fields is set.
    ''' </summary>
    Public Class Sound1
        ''' <summary>
        ''' Declared twice under different names so the same entry point can receive either a String
        ''' (a name or path) or a Byte array (sound data in memory).
        ''' </summary>
        Declare Function WCE_PlaySound Lib "CoreDll.dll" _
          Alias "PlaySound" (ByVal szSound As String, _
          ByVal hMod As IntPtr, _
          ByVal flags As Integer) As Integer

        Declare Function WCE_PlaySoundBytes Lib "CoreDll.dll" _
          Alias "PlaySound" (ByVal szSound As Byte(), _
          ByVal hMod As IntPtr, _
          ByVal flags As Integer) As Integer

        ''' <summary>
        ''' Bit flags passed to PlaySound; Play combines them with Or.
        ''' </summary>
        Private Enum Flags
            SND_SYNC = 0
            SND_ASYNC = 1
            SND_NODEFAULT = 2
            SND_MEMORY = 4
            SND_LOOP = 8
            SND_NOSTOP = 16
            SND_NOWAIT = 8192
            SND_ALIAS = 65536
            SND_ALIAS_ID = 1114112
            SND_FILENAME = 131072
            SND_RESOURCE = 262148
        End Enum

        Private m_soundBytes As Byte()
        Private m_fileName As String
        ' Holds m_soundBytes in place while asynchronous playback still reads it.
        Private m_pinned As System.Runtime.InteropServices.GCHandle

        ''' <summary>
        ''' Only stores the name. m_soundBytes stays Nothing, so Play takes the file branch for this
        ''' object.
        ''' </summary>
        Public Sub New(ByVal fileName As String)
            'Initialize for wav file
            m_fileName = fileName
        End Sub

        ''' <summary>
        ''' Copies the stream's bytes into memory, so the stream must report its Length. ReDim with
        ''' Length as the upper bound allocates Length + 1 bytes, so the buffer ends with one extra
        ''' zero byte after the data.
        ''' </summary>
        Public Sub New(ByVal stream As System.IO.Stream)
            MessageBox.Show("stream")
            'Initialize data for byte array
            ReDim m_soundBytes(stream.Length)
            ' Fix converts the Long length to the count argument; the read starts at the stream's
            ' current position and fills the buffer from offset 0.
            stream.Read(m_soundBytes, _
               0, Fix(stream.Length))
        End Sub

        ''' <summary>
        ''' A file name, when set, takes priority over byte data. File playback blocks the caller
        ''' until the sound ends. Byte playback uses SND_ASYNC Or SND_MEMORY (1 Or 4 = 5) and
        ''' returns at once, so the bytes stay pinned until this object is finalized.
        ''' </summary>
        Public Sub Play()
            If m_fileName IsNot Nothing Then
                MessageBox.Show(m_fileName)
                WCE_PlaySound(m_fileName, _
                  IntPtr.Zero, CInt(Flags.SND_SYNC))
            Else
                'Play byte data
                If Not m_pinned.IsAllocated Then m_pinned = System.Runtime.InteropServices.GCHandle.Alloc(m_soundBytes, System.Runtime.InteropServices.GCHandleType.Pinned)
                ' Passes the buffer directly as sound data; with SND_ASYNC the call returns while
                ' playback continues.
                WCE_PlaySoundBytes(m_soundBytes, _
                   IntPtr.Zero, Fix(Flags.SND_ASYNC Or Flags.SND_MEMORY))
            End If
        End Sub

        ''' <summary>
        ''' Releases the pin taken by Play. For file sounds, or if Play was never called, there is
        ''' nothing to free.
        ''' </summary>
        Protected Overrides Sub Finalize()
            If m_pinned.IsAllocated Then m_pinned.Free()
            MyBase.Finalize()
        End Sub
    End Class

#End Region

End Module
