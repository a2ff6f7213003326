' Runs new-game setup as a series of panels on one form: pick who holds each sector, name the
' players, set game options, and optionally set victory conditions. Panels are switched by
' toggling Visible and moving the shown one to 0,0. cmdStart_Click writes the choices into shared
' game state (PlayerArray, strPlayers, Player, Planet, Current, AILevel, Galaxy and the tribe
' flags), places aliens, tunes nearby resources, then shows the battle form. The selection indices
' used throughout assume the KeyValue lists that cbLoad builds, and Save2 must run before Start
' because Start reads the tribe flags that Save2 sets.
Partial Public Class options

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub
    ''' <summary>
    ''' frmParent1 is assigned only here, before InitializeComponent; the CType throws if frm is not
    ''' a frmStart, and the parameterless constructor leaves frmParent1 Nothing for the handlers
    ''' that use it.
    ''' </summary>
    Public Sub New(ByRef frm As Form)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        frmParent1 = CType(frm, frmStart)
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region
    ''' <summary>
    ''' Created with this form; options_Load hands it the parent form, and cmdStart_Click or
    ''' from_StartBattle shows it.
    ''' </summary>
    Public fbattle As New frmBattle1
    Public frmParent1 As frmStart
    Private pCtr As Integer = 10
    Private homePlanet As String
    ''' <summary>
    ''' Shown modally at the end of cmdStart_Click, so this form is only disposed after the wait
    ''' form closes.
    ''' </summary>
    Public fWait As New frmWait

#Region "Pictureboxes"

    Private Sub PictureBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        MessageBox.Show("The Vlettos are a battle-driven tribe with no specific home base sector.", "The Vletto Tribe")
    End Sub

#End Region

#Region "User choice - ChoosePlayer"

    ''' <summary>
    ''' First panel's Save: validates the picks, forces a fixed sector layout, fills the name boxes
    ''' and moves to the naming panel.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave1.Click
        'Need to get combination of Human #and aliens
        'Alien value assigned to player array is NW, I want it to be NE
        Dim iPlayers As Integer

        ' The check passes only when at least one sector box is at index 1; the all-zero case is
        ' already covered by the second clause.
        If (cbNW.SelectedIndex = 0 And cbNE.SelectedIndex = 0 And cbSW.SelectedIndex = 0 And cbSE.SelectedIndex = 0) _
          Or (cbNW.SelectedIndex <> 1 And cbNE.SelectedIndex <> 1 And cbSW.SelectedIndex <> 1 And cbSE.SelectedIndex <> 1) Then
            MessageBox.Show("There must be at least one Human Player!", "Pocket 4000 A.D.")
            Exit Sub
        End If

        '21-May-02 this needs to be set so that alien is in NE
        'and player can be set into NW
        cbNE.SelectedIndex = 2
        ' After validation SE, SW and the Vletto box are forced to index 0 and NE to index 2, so
        ' only the NW choice is still the user's.
        cbSE.SelectedIndex = 0
        cbSW.SelectedIndex = 0
        cbNH.SelectedIndex = 0
        ' cbNE is at index 2 here, so iPlayers is 2 when NW is not None and 1 when it is.
        If cbNW.SelectedIndex > 0 Then
            iPlayers += 1
        End If
        If cbNE.SelectedIndex > 0 Then
            iPlayers += 1
        End If

        cbNE.SelectedIndex = 2

        ' Fires exactly when cbNW is at index 0, e.g. NW None gives iPlayers = 1.
        If iPlayers < 2 Then
            MessageBox.Show("Choose at least two players!", "Pocket 4000 A.D.")
            Exit Sub
        End If
        ' With the forced layout SE and SW come out as disabled "None" boxes and NE as "Klang".
        getPlayerName(cbNW, txtNW, "", 1)
        getPlayerName(cbNE, txtNE, "Klang", 2)
        getPlayerName(cbSE, txtSE, "Hrspa", 3)
        getPlayerName(cbSW, txtSW, "Xen", 4)
        getPlayerName1(cbNH, txtNH)
        pChoosePlayer.Visible = False
        pPlayerName.Visible = True
        pPlayerName.Left = 0
        pPlayerName.Top = 0
        ' Uses the display name of the chosen KeyValue, giving "None" or "Vletto"; the cast throws
        ' if the item is not a KeyValue.
        txtNH.Text = CType(cbNH.SelectedItem, KeyValue).value_Name

    End Sub

    ''' <summary>
    ''' Naming panel's Save: turns the name boxes into the tribe flags that cmdStart_Click reads,
    ''' then moves on to the options panel.
    ''' </summary>
    Private Sub cmdSave2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave2.Click
        'Set primary alien to Klang
        txtNE.Text = "Klang"
        pPlayerName.Visible = False
        pGameOptions.Visible = True
        pGameOptions.Left = 0
        pGameOptions.Top = 0
        ' Always True, since txtNE was just set to "Klang".
        If txtNE.Text = "Klang" Then
            KlangOn = True
        Else : KlangOn = False
        End If
        ' The flags match exact text, so renaming an enabled alien box (e.g. "Hrspa" to "Hrspas")
        ' switches that tribe off.
        If txtSE.Text = "Hrspa" Then
            HrspaOn = True
        Else : HrspaOn = False
        End If
        If txtSW.Text = "Xen" Then
            XenOn = True
        Else : XenOn = False
        End If
        If Me.txtNH.Text = "Vletto" Then
            VlettoOn = True
        Else : VlettoOn = False
        End If
        'Swap visibility of from_start
        frmParent1.Panel1.Visible = False
        ' Also switches the parent form from Panel1 to pIntel, the same swap from_StartBattle
        ' does.
        frmParent1.pIntel.Visible = True
        frmParent1.pIntel.Left = 0
        frmParent1.pIntel.Top = 0
    End Sub

#End Region

#Region "Pictureboxes"

    Private Sub PictureBox2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        MessageBox.Show("The Klang tribe strives on a fine balance of resources and troops in the northeast sector of the galaxy.", "The Klang Tribe")
    End Sub
    Private Sub PictureBox3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        MessageBox.Show("The Xens are an intelligent resource-mining tribe from the southwest sector of the galaxy.", "The Xen Tribe")
    End Sub
    Private Sub PictureBox4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        MessageBox.Show("Not much is known of the Hrspas except for frequent sightings of the tribe in the southeast sector.", "The Hrspa Tribe")
    End Sub

#End Region

    ''' <summary>
    ''' Only hides this form, so its selections remain if it is shown again.
    ''' </summary>
    Private Sub cmdCancel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel1.Click
        '4/21/2002
        frmParent1.Show()
        Me.Hide()

    End Sub


    ''' <summary>
    ''' Index 0 gives a disabled "None", index 1 gives "Player" plus the number (player_no 1 gives
    ''' "Player1"), and any higher index gives the Alien name.
    ''' </summary>
    Private Sub getPlayerName(ByRef cbo As ComboBox, ByRef txt As TextBox, ByVal Alien As String, ByVal player_no As Integer)
        If cbo.SelectedIndex = 0 Then
            txt.Enabled = False
            txt.Text = "None"
        ElseIf cbo.SelectedIndex = 1 Then
            txt.Enabled = True
            txt.Text = "Player" & player_no
        Else
            txt.Enabled = True
            txt.Text = Alien
        End If
    End Sub

    ''' <summary>
    ''' Only indices 0 and 1 are handled; any other index leaves txt unchanged.
    ''' </summary>
    Private Sub getPlayerName1(ByRef cbo As ComboBox, ByRef txt As TextBox)
        'This is the Vletto
        If cbo.SelectedIndex = 0 Then
            txt.Enabled = False
            txt.Text = "None"
        ElseIf cbo.SelectedIndex = 1 Then
            txt.Enabled = True
            txt.Text = "Vletto"
        End If
    End Sub

    ''' <summary>
    ''' Builds the starting game state from the panels in a fixed order: settings, player codes,
    ''' ownership, turn order, home name, stocks, aliens, planets, then the battle form.
    ''' </summary>
    Private Sub cmdStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStart.Click
        Dim S_a As Integer
        Dim S_b As Integer
        Dim S_t As Integer
        ' Compares the selected item with these strings, so cbAI must hold exactly these texts;
        ' any other item leaves AILevel unchanged. Normal maps to 0, Weak to 1, Expert to 2, which
        ' is what SetupAliens switches on.
        Select Case Me.cbAI.SelectedItem
            Case "Weak"
                AILevel = 1
            Case "Normal"
                AILevel = 0
            Case "Expert"
                AILevel = 2
        End Select

        Galaxy = 1
        ' Galaxy indices 0, 1, 2 become 1, 3, 4; an unmatched index keeps the default 1. The value
        ' picks the starting stock further down.
        Select Case cbGalaxy.SelectedIndex
            Case 0
                Galaxy = 1
            Case 1
                Galaxy = 3
            Case 2
                Galaxy = 4
        End Select

        'Deal with players - set names
        strPlayers(0) = txtNW.Text
        ' Slots 0 to 4 follow NW, NE, SE, SW, Vletto, the same order as PlayerArray.
        strPlayers(1) = txtNE.Text
        strPlayers(2) = txtSE.Text
        strPlayers(3) = txtSW.Text
        strPlayers(4) = txtNH.Text

        ' SelectedValue is the KeyValue key string from cbLoad, converted to its numeric code: 8
        ' means no one, 0 to 3 a human in that sector's slot, 1 and 4 the NE choices, 5 Xen, 6
        ' Hrspa, 7 Vletto. The first of slots 0 to 3 not holding 8 becomes First_Player; if all
        ' four are 8, it keeps its old value.
        PlayerArray(0) = CType(cbNW.SelectedValue, Integer)
        PlayerArray(1) = CType(cbNE.SelectedValue, Integer)
        PlayerArray(2) = CType(cbSE.SelectedValue, Integer)
        PlayerArray(3) = CType(cbSW.SelectedValue, Integer)
        PlayerArray(4) = CType(cbNH.SelectedValue, Integer)

        'Determine first player
        If PlayerArray(0) <> 8 Then
            First_Player = 0
        ElseIf PlayerArray(1) <> 8 Then
            First_Player = 1
        ElseIf PlayerArray(2) <> 8 Then
            First_Player = 2
        ElseIf PlayerArray(3) <> 8 Then
            First_Player = 3
        End If

        'Assign planets
        If PlayerArray(0) = 0 Then
            ' Each human code gets the sector's home planet (0, 40, 49 or 11), the same planets
            ' SetupAliens uses for Klang, Hrspa and Xen.
            Planet(0).Owner = 0
        End If
        If PlayerArray(1) = 1 Then
            Planet(40).Owner = 1
        End If
        If PlayerArray(2) = 2 Then
            Planet(49).Owner = 2
        End If
        If PlayerArray(3) = 3 Then
            Planet(11).Owner = 3
        End If

        'Set players that are human
        For S_a = 0 To 4
            ' Codes below 4 are human; PlayerCtr counts up from whatever value it already holds.
            If PlayerArray(S_a) < 4 Then
                CreatePlayer(S_a, Player(S_a), strPlayers(S_a))
                PlayerCtr += 1
            End If
        Next S_a

        'Set first human player as player 1
        If PlayerArray(0) > 4 Then
            ' Rotates the five codes left until a human code (below 4) is first and takes it as
            ' Current. For example, 8,1,8,8,7 becomes 1,8,8,7,8 after one turn, giving Current =
            ' 1. The loop needs a code below 4 somewhere in the array. When slot 0 starts at 4 or
            ' below, Current is not set here.
            Do
                'Shift the players' array
                S_b = PlayerArray(0)
                PlayerArray(0) = PlayerArray(1)
                PlayerArray(1) = PlayerArray(2)
                PlayerArray(2) = PlayerArray(3)
                PlayerArray(3) = PlayerArray(4)
                PlayerArray(4) = S_b
                Current = PlayerArray(0)
            Loop Until Current < 4
        End If

        Dim r As Random
        'Set planet names 
        homePlanet = txtHome.Text
        ' An empty box picks one of five names; Random.Next(1, 6) returns 1 to 5 because its upper
        ' bound is exclusive.
        If homePlanet.Length = 0 Then
            r = New Random
            Select Case r.Next(1, 6)
                Case 1
                    Planet(Player(Current).HomePlanet).Name = "Glath"
                Case 2
                    Planet(Player(Current).HomePlanet).Name = "Pedantak"
                Case 3
                    Planet(Player(Current).HomePlanet).Name = "Ritalin IV"
                Case 4
                    Planet(Player(Current).HomePlanet).Name = "Belvantas"
                Case 5
                    Planet(Player(Current).HomePlanet).Name = "Alt'ngaio"
            End Select
        Else
            Planet(Player(Current).HomePlanet).Name = homePlanet
            ' Longer names are cut to 10 characters, e.g. "Andromedaxyz" becomes "Andromedax".
            If homePlanet.Length > 10 Then
                Planet(Player(Current).HomePlanet).Name = homePlanet.Substring(0, 10)
            End If
        End If

        ' Others holds the four remaining codes in rotated order.
        Others(0) = PlayerArray(1)
        Others(1) = PlayerArray(2)
        Others(2) = PlayerArray(3)
        Others(3) = PlayerArray(4)

        'Get resources and troops
        Select Case Galaxy
            ' Every Player entry, 0 to 4, gets the same stock: Galaxy 1 gives 15 troops and 15
            ' resources, Galaxy 3 gives 15 and 10, Galaxy 4 gives 10 and 5.
            Case 1
                For S_a = 0 To 4
                    With Player(S_a)
                        .NumTroops = 15
                        .NumResources = 15
                        .NumAssaultTroops = 0
                    End With
                Next S_a
            Case 3
                For S_a = 0 To 4
                    With Player(S_a)
                        .NumTroops = 15
                        .NumResources = 10
                        .NumAssaultTroops = 0
                    End With
                Next S_a
            Case 4
                For S_a = 0 To 4
                    With Player(S_a)
                        .NumTroops = 10
                        .NumResources = 5
                        .NumAssaultTroops = 0
                    End With
                Next S_a
        End Select

        '9/7/02
        'Sort aliens, currently only sorts
        If KlangOn = True Then
            ' Only these three tribes are placed here; the Vletto flag set in cmdSave2_Click is
            ' not used in this method.
            SetupAliens(Klang)
        End If

        If XenOn = True Then
            SetupAliens(Xen)
        End If

        If HrspaOn = True Then
            SetupAliens(Hrspa)
        End If

        'Load the combat and transport ships
        Ships(Player(Current).Ship1).Launched = False
        ' Only the ships of the current player are reset here.
        Ships(Player(Current).Ship2).Launched = False

        'Initialize the planet
        For S_a = 0 To 3
            ' Covers Player entries 0 to 3 only; each home planet gets that player's troops and 5
            ' resources before its combat strength is computed.
            Planet(Player(S_a).HomePlanet).Troops = Player(S_a).NumTroops
            Planet(Player(S_a).HomePlanet).Resources = 5
            S_t = Player(S_a).HomePlanet
            SetCombatStrength(S_t)
        Next S_a

        ' Runs after the home planets are set, and works from Player(Current).HomePlanet.
        AdjustResources()

        'Start it off
        PlaySound(GetPath() & "\ambient1.wav")

        ' Only ever sets the flag; an unchecked box leaves RandomEventsAllowed at its previous
        ' value.
        If chkRandom.Checked = True Then
            RandomEventsAllowed = True
        End If

        TurnNumber = 1
        Non_Activate = "SameBattle"

        ' The battle form opens without blocking, while ShowDialog blocks until the wait form
        ' closes, after which this form is disposed.
        fbattle.Show()
        fWait.ShowDialog()
        Me.Dispose()
    End Sub

#Region "options checkboxes"

    ''' <summary>
    ''' Any click, checking or unchecking, opens the victory panel.
    ''' </summary>
    Private Sub chkVictory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkVictory.Click
        'Victory conditions dialog box
        pGameOptions.Visible = False
        pVictory.Visible = True
        pVictory.Left = 0
        pVictory.Top = 0
    End Sub

#End Region

    Private Sub cmdCancel2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel2.Click
        pPlayerName.Visible = False
        pChoosePlayer.Visible = True
        pChoosePlayer.Left = 0
        pChoosePlayer.Top = 0
    End Sub


    ''' <summary>
    ''' VictoryType and VictoryNumber are reset first, so with no radio button checked they stay
    ''' "None" and 0 while VictoryConditionsOn keeps its old value.
    ''' </summary>
    Private Sub cmdVictory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdVictory.Click

        VictoryType = "None"
        VictoryNumber = 0

        ' The condition boxes must hold numeric items for CInt to convert.
        If Me.rbOption1.Checked = True Then
            VictoryType = "CaptureHomePlanet"
            VictoryNumber = 0
            VictoryConditionsOn = True
        ElseIf Me.rbOption2.Checked = True Then
            VictoryType = "NumPlanets"
            VictoryNumber = CInt(cbCondition1.SelectedItem)
            VictoryConditionsOn = True
        ElseIf Me.rbOption3.Checked = True Then
            VictoryType = "NumResources"
            VictoryNumber = CInt(cbCondition2.SelectedItem)
            VictoryConditionsOn = True
        ElseIf Me.rbOption4.Checked = True Then
            VictoryType = "ResourceProduction"
            VictoryNumber = CInt(cbCondition3.SelectedItem)
            VictoryConditionsOn = True
        ElseIf Me.rbOption5.Checked = True Then
            VictoryType = "None"
            VictoryNumber = 0
            VictoryConditionsOn = False
        End If

        VictoryMessageGiven = False
        LossMessageGiven = False

        ' The winner and the two message flags are reset each time conditions are saved.
        Winner = 666

        ' Choosing "None" also unchecks the box that opened this panel.
        If Me.rbOption5.Checked = True Then
            Me.chkVictory.Checked = False
        End If

        pVictory.Visible = False
        pGameOptions.Visible = True
        pGameOptions.Left = 0
        pGameOptions.Top = 0

    End Sub

    '3-Dec
    Public Sub cbLoad()
        'Set ComboBox in Main Menu to allow choice of computer vs. clicked players
        Dim sampleArray As New ArrayList()
        ' Each KeyValue takes the display text first and the numeric code second; 8 marks no
        ' player in every list, and human codes 0 to 3 match the slot the box fills in
        ' PlayerArray.
        sampleArray.Add(New KeyValue("None", "8"))
        sampleArray.Add(New KeyValue("Player", "0"))
        Me.cbNW.DataSource = sampleArray
        cbNW.DisplayMember = "value_Name"
        cbNW.ValueMember = "key_Name"

        'Load the aliens choices
        Dim sampleArrayNE As New ArrayList()
        ' All three NE entries display "Klang" and differ only in their codes 8, 1 and 4.
        sampleArrayNE.Add(New KeyValue("Klang", "8"))
        sampleArrayNE.Add(New KeyValue("Klang", "1"))
        sampleArrayNE.Add(New KeyValue("Klang", "4"))
        Me.cbNE.DataSource = sampleArrayNE
        cbNE.DisplayMember = "value_Name"
        cbNE.ValueMember = "key_Name"

        Dim sampleArraySE As New ArrayList()
        sampleArraySE.Add(New KeyValue("None", "8"))
        sampleArraySE.Add(New KeyValue("Player", "2"))
        sampleArraySE.Add(New KeyValue("Hrspa", "6"))
        Me.cbSE.DataSource = sampleArraySE
        cbSE.DisplayMember = "value_Name"
        cbSE.ValueMember = "key_Name"

        Dim sampleArraySW As New ArrayList()
        sampleArraySW.Add(New KeyValue("None", "8"))
        sampleArraySW.Add(New KeyValue("Player", "3"))
        sampleArraySW.Add(New KeyValue("Xen", "5"))
        Me.cbSW.DataSource = sampleArraySW
        cbSW.DisplayMember = "value_Name"
        cbSW.ValueMember = "key_Name"

        Dim sampleArrayNH As New ArrayList()
        sampleArrayNH.Add(New KeyValue("None", "8"))
        sampleArrayNH.Add(New KeyValue("Vletto", "7"))
        Me.cbNH.DataSource = sampleArrayNH
        cbNH.DisplayMember = "value_Name"
        cbNH.ValueMember = "key_Name"
    End Sub
    ''' <summary>
    ''' Sets the default picks; these indices assume the lists from cbLoad, where index 1 is
    ''' "Player" for NW, SE and SW, code 1 for NE and Vletto for NH.
    ''' </summary>
    Private Sub options_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Hides the title-bar buttons, so the Cancel buttons are the way out.
        Me.ControlBox = False
        fbattle.from_Options(frmParent1)
        Me.cbNW.SelectedIndex = 1
        Me.cbNE.SelectedIndex = 1
        Me.cbSW.SelectedIndex = 1
        Me.cbSE.SelectedIndex = 1
        Me.cbNH.SelectedIndex = 1
        Me.cbAI.SelectedIndex = 1
        Me.cbGalaxy.SelectedIndex = 0
        Me.cbCondition1.SelectedIndex = 4
        Me.cbCondition2.SelectedIndex = 4
        Me.cbCondition3.SelectedIndex = 1
    End Sub

    ''' <summary>
    ''' Gives an alien its fixed home planet with troops and resources set by AILevel.
    ''' </summary>
    Public Sub SetupAliens(ByVal Alien As Integer)
        'Klang
        Dim planet_no As Integer
        If Alien = Klang Then
            planet_no = 40
        ElseIf Alien = Hrspa Then
            planet_no = 49
        ElseIf Alien = Xen Then
            planet_no = 11
        End If

        ' If Alien matches none of the three tribes, planet_no stays 0 and planet 0 is changed.
        Planet(planet_no).Owner = Alien
        ' AILevel 0 (Normal) gives 15 troops and 15 resources, 1 (Weak) gives 10 and 10, 2
        ' (Expert) gives 15 and 25; any other level leaves them unchanged.
        Select Case AILevel
            Case 0
                Planet(planet_no).Troops = 15
                Planet(planet_no).Resources = 15
            Case 1
                Planet(planet_no).Troops = 10
                Planet(planet_no).Resources = 10
            Case 2
                Planet(planet_no).Troops = 15
                Planet(planet_no).Resources = 25
        End Select
        SetCombatStrength(planet_no)

    End Sub

    ''' <summary>
    ''' Chooses a set of eight planets by the current player's home planet: one set for 0 or 49,
    ''' another for 11 or 40, and nothing for any other home. In each set, values of 1 are raised to
    ''' 2, then four planets copy the other four.
    ''' </summary>
    Public Sub AdjustResources()
        'Drop down to 2 resource flow some neighboring planets so conquests don't 
        'generate bazillions of resources the first time it's taken.

        '14-July-02
        'Bug fix - increase starting planet numbers to 2 if equal to 1.

        Dim h As Integer
        ' Current must already be set by cmdStart_Click's rotation.
        h = Player(Current).HomePlanet
        If h = 0 Then
            If Planet(1).Resources = 1 Then Planet(1).Resources = 2
            If Planet(2).Resources = 1 Then Planet(2).Resources = 2
            If Planet(3).Resources = 1 Then Planet(3).Resources = 2
            If Planet(50).Resources = 1 Then Planet(50).Resources = 2
            If Planet(37).Resources = 1 Then Planet(37).Resources = 2
            If Planet(39).Resources = 1 Then Planet(39).Resources = 2
            If Planet(47).Resources = 1 Then Planet(47).Resources = 2
            If Planet(48).Resources = 1 Then Planet(48).Resources = 2
            ' Example: Planet(1) = 1 and Planet(37) = 3 end as 2 and 2, because 1 is raised first
            ' and then copied.
            Planet(37).Resources = Planet(1).Resources
            Planet(39).Resources = Planet(2).Resources
            Planet(47).Resources = Planet(3).Resources
            Planet(48).Resources = Planet(50).Resources
        ElseIf h = 11 Then
            If Planet(8).Resources = 1 Then Planet(8).Resources = 2
            If Planet(9).Resources = 1 Then Planet(9).Resources = 2
            If Planet(10).Resources = 1 Then Planet(10).Resources = 2
            If Planet(12).Resources = 1 Then Planet(12).Resources = 2
            If Planet(51).Resources = 1 Then Planet(51).Resources = 2
            If Planet(52).Resources = 1 Then Planet(52).Resources = 2
            If Planet(53).Resources = 1 Then Planet(53).Resources = 2
            If Planet(58).Resources = 1 Then Planet(58).Resources = 2
            Planet(51).Resources = Planet(8).Resources
            Planet(52).Resources = Planet(9).Resources
            Planet(53).Resources = Planet(10).Resources
            Planet(58).Resources = Planet(12).Resources
        ElseIf h = 40 Then
            ' Same eight planets as the home 11 branch, but the copies run the other way, from 51,
            ' 52, 53 and 58 onto 8, 9, 10 and 12.
            If Planet(51).Resources = 1 Then Planet(51).Resources = 2
            If Planet(52).Resources = 1 Then Planet(52).Resources = 2
            If Planet(53).Resources = 1 Then Planet(53).Resources = 2
            If Planet(58).Resources = 1 Then Planet(58).Resources = 2
            If Planet(8).Resources = 1 Then Planet(8).Resources = 2
            If Planet(9).Resources = 1 Then Planet(9).Resources = 2
            If Planet(10).Resources = 1 Then Planet(10).Resources = 2
            If Planet(12).Resources = 1 Then Planet(12).Resources = 2
            Planet(8).Resources = Planet(51).Resources
            Planet(9).Resources = Planet(52).Resources
            Planet(10).Resources = Planet(53).Resources
            Planet(12).Resources = Planet(58).Resources
        ElseIf h = 49 Then
            ' Same planets and result as the home 0 branch; the raise on 37, 39, 47 and 48 is then
            ' overwritten by the copies.
            If Planet(37).Resources = 1 Then Planet(37).Resources = 2
            If Planet(39).Resources = 1 Then Planet(39).Resources = 2
            If Planet(47).Resources = 1 Then Planet(47).Resources = 2
            If Planet(48).Resources = 1 Then Planet(48).Resources = 2
            If Planet(1).Resources = 1 Then Planet(1).Resources = 2
            If Planet(2).Resources = 1 Then Planet(2).Resources = 2
            If Planet(3).Resources = 1 Then Planet(3).Resources = 2
            If Planet(50).Resources = 1 Then Planet(50).Resources = 2
            Planet(37).Resources = Planet(1).Resources
            Planet(39).Resources = Planet(2).Resources
            Planet(47).Resources = Planet(3).Resources
            Planet(48).Resources = Planet(50).Resources
        End If

    End Sub

    'Additions for paint event to panels to create border
    Private Sub pPlayerName_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pPlayerName.Paint
        ' Draws a fixed 228 by 255 border inset 5 pixels on every repaint; the other three panels
        ' use the same box.
        e.Graphics.DrawRectangle(Pens.White, 5, 5, 228, 255)
    End Sub

    Private Sub pChoosePlayer_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pChoosePlayer.Paint
        e.Graphics.DrawRectangle(Pens.White, 5, 5, 228, 255)
    End Sub

    Private Sub pGameOptions_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pGameOptions.Paint
        e.Graphics.DrawRectangle(Pens.White, 5, 5, 228, 255)
    End Sub

    Private Sub pVictory_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pVictory.Paint
        e.Graphics.DrawRectangle(Pens.White, 5, 5, 228, 255)
    End Sub

    Private Sub PictureBox1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBox1.Paint
        ' Width and Height minus 1 keep the outline inside the box, since DrawRectangle draws one
        ' pixel past the given size.
        e.Graphics.DrawRectangle(Pens.GreenYellow, 0, 0, PictureBox1.Width - 1, PictureBox1.Height - 1)
    End Sub

    Private Sub PictureBox2_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBox2.Paint
        e.Graphics.DrawRectangle(Pens.GreenYellow, 0, 0, PictureBox2.Width - 1, PictureBox2.Height - 1)
    End Sub

    Private Sub PictureBox3_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBox3.Paint
        e.Graphics.DrawRectangle(Pens.GreenYellow, 0, 0, PictureBox3.Width - 1, PictureBox3.Height - 1)
    End Sub

    Private Sub PictureBox4_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBox4.Paint
        e.Graphics.DrawRectangle(Pens.GreenYellow, 0, 0, PictureBox4.Width - 1, PictureBox4.Height - 1)
    End Sub

    ''' <summary>
    ''' Shows the battle form and swaps the parent's panels without any of the setup that
    ''' cmdStart_Click does.
    ''' </summary>
    Public Sub from_StartBattle()
        'Start the hidden battle display
        'Swap visibility of from_start
        frmParent1.Panel1.Visible = False
        ' Makes the same parent panel swap as cmdSave2_Click.
        frmParent1.pIntel.Visible = True
        frmParent1.pIntel.Left = 0
        frmParent1.pIntel.Top = 0
        fbattle.from_Options(frmParent1)
        fbattle.Show()
        Me.Hide()

    End Sub

    ''' <summary>
    ''' When Sound is off, Quiet.wav is played in place of the requested file.
    ''' </summary>
    Private Sub PlaySound(ByVal str As String)
        If Sound Then
            WCE_PlaySound(str, IntPtr.Zero, 0)
        Else
            WCE_PlaySound(GetPath() & "\Quiet.wav", IntPtr.Zero, 0)
        End If
    End Sub
End Class
