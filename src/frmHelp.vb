' Shows help text for fourteen clickable picture boxes in txtHelp and draws frames around those
' boxes and inside the form. The form is opened with a frmBattle1 instance passed to its
' constructor, and OK hands control back to that form. The boxes are split into two groups of
' seven, and each group has its own paint handler and click handler. Each click handler picks its
' text by checking which box raised the event.
Partial Public Class frmHelp

    ''' <summary>
    ''' Leaves frm as Nothing and does not call InitializeComponent; only the overload below sets
    ''' both.
    ''' </summary>
    Public Sub New()
        MyBase.New()

    End Sub

    ''' <summary>
    ''' The form that btnOK_Click shows again; only the second constructor assigns it.
    ''' </summary>
    Dim frm As frmBattle1
    Sub New(ByVal frm As frmBattle1)
        Me.frm = frm
        ' InitializeComponent creates the controls, so the handlers bound with Handles are
        ' attached to them from here on.
        Me.InitializeComponent()
    End Sub

    Private Sub frmHelp_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' Draws a fixed 228 by 283 yellow frame inset 5 pixels from the top-left, so it does not
        ' follow the form's size.
        e.Graphics.DrawRectangle(Pens.Yellow, 5, 5, 228, 283)
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Clearing the text means no old entry appears when this same instance is shown again,
        ' until a box is clicked.
        txtHelp.Text = ""
        frm.Show()
        ' Hiding rather than closing keeps the instance and its controls alive so the battle form
        ' can show it again.
        Me.Hide()
    End Sub

    Private Sub pbHelpFirst_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pbHelp1.Paint, pbHelp2.Paint, pBHelp3.Paint, pbHelp4.Paint, pbHelp6.Paint, pbHelp5.Paint, pbHelp7.Paint
        ' The frame is drawn on whichever box raised Paint, but its size comes from pbHelp1. For a
        ' 32 by 32 box it spans 0,0 to 31,31, and the -1 keeps the right and bottom edges inside
        ' the client area. The frame fits another box only when that box matches pbHelp1's size.
        e.Graphics.DrawRectangle(Pens.Red, 0, 0, pbHelp1.Width - 1, pbHelp1.Height - 1)
    End Sub
    Private Sub pbHelpSecond_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pbHelp8.Paint, pbHelp9.Paint, pbHelp10.Paint, pbHelp11.Paint, pbHelp12.Paint, pbHelp13.Paint, pbHelp14.Paint
        ' Draws exactly as pbHelpFirst_Paint; the two handlers differ only in which seven boxes
        ' they are bound to.
        e.Graphics.DrawRectangle(Pens.Red, 0, 0, pbHelp1.Width - 1, pbHelp1.Height - 1)
    End Sub
    Private Sub pbHelpFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbHelp1.Click, pbHelp2.Click, pBHelp3.Click, pbHelp4.Click, pbHelp5.Click, pbHelp6.Click, pbHelp7.Click
        ' Matches the sender by reference with Is. A sender that matches no branch leaves the
        ' current text unchanged.
        If sender Is pbHelp1 Then
            ' Each pair of vbCrLf makes a blank line between the description and its requirements.
            txtHelp.Text = "Missile base : Installs a missile base on the planet, adding 5 points to the planet's combat strength. " & vbCrLf & vbCrLf & "Requires : Missile-1 research. Another 5 points are added once Missile 2 research is completed."
        ElseIf sender Is pbHelp2 Then
            txtHelp.Text = "Planetary shield : Launches a network of satellites to form a protective shield around the planet, adding 25 points to the planet's combat strength. Further research allows for Plasma Shields, which add 35 to the planet's combat strength." & vbCrLf & vbCrLf & "Requires : Planetary Shield research."
        ElseIf sender Is pBHelp3 Then
            txtHelp.Text = "Improved Resource Production Facility : Increases the planet's resource production capacity by up to 80% of its original level." & vbCrLf & vbCrLf & "Requires : improved production research." & vbCrLf & "Aquafarm : Planets with Improved Resource Production Factories can add AquaFarms to further increase production."
        ElseIf sender Is pbHelp4 Then
            txtHelp.Text = "Recruit Human Troops : Add to the planet's complement of human troops, each troop adding 1 point to the planet's combat strength, although this number will go up once laser and plasma weapons have been researched."
        ElseIf sender Is pbHelp5 Then
            txtHelp.Text = "Build Mechs : These mechanized assault units add 5 points to a planet or ship's combat strength, and can withstand the intense atmospheric damage caused by biochemical weapons that human troops are unable to endure." & vbCrLf & vbCrLf & "Requires : Mechanized Assault Troop research."
        ElseIf sender Is pbHelp6 Then
            txtHelp.Text = "Scanners : Installing a scanner will allow you to survey all the available data on planets within scanning range, including troop and mech numbers and the planet's combat strength." & vbCrLf & vbCrLf & "Requires : Scanner research. Long-range scanner research significantly expands the radius of new and existing scanners." & vbCrLf & "Warp Scanner : Shows possible landing sites for enemy ships, and helps to reveal ships with cloaking devices."
        ElseIf sender Is pbHelp7 Then
            txtHelp.Text = "Anti-Scanner Jamming Device: This device prevents your opponent from successfully scanning the planet, hiding all information (except the level of resource production)." & vbCrLf & vbCrLf & "Requires : Scanner jamming research."
        End If
    End Sub

    Private Sub pbHelpSecond_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbHelp8.Click, pbHelp9.Click, pbHelp10.Click, pbHelp11.Click, pbHelp12.Click, pbHelp13.Click, pbHelp14.Click
        ' This group covers actions rather than planet installations, using the same reference
        ' checks and leaving the text alone on no match.
        If sender Is pbHelp8 Then
            txtHelp.Text = "Launch Ships : Click on the Launch button to go to the Launch Screen" & vbCrLf & vbCrLf & "1. Select either ship 1 or ship 2." & vbCrLf & vbCrLf & "2. Select the number of human troops and/or mechs (if you have researched this technology)." & vbCrLf & vbCrLf & "3. Select options from the advanced tactics frame: Sabotage Missions and the Cloaking Device are available once the proper technologies have been researched. To launch a sabotage mission,you must have researched Assault Troops (Mechs) and Level I Ship Shields. " & vbCrLf & vbCrLf & "4. Click the Launch Button or Cancel the launch and return to the game screen."
        ElseIf sender Is pbHelp9 Then
            txtHelp.Text = "Scanner : Once installed, a scanner will will allow you to survey all the available data on planets within scanning range, including troop and mech numbers and the planet's combat strength."
        ElseIf sender Is pbHelp10 Then
            txtHelp.Text = "Bio-Rockets : Once you have researched this technology, you can launch these horrific and destructive chemical weapons at planets owned by your opponents or by the alien Melnikons. Further research will extend the range of these rockets. Each rocket launch costs 30 Resources. "
        ElseIf sender Is pbHelp11 Then
            txtHelp.Text = "Ion Beams : They are specifically designed to cause massive electromagnetic disruptions throughout a planet's atmosphere, which will destroy a large percentage of the mechs on that planet.Ion Beams are launched in the same way as BioHazard Rockets, and cost 30 resources to fire."
        ElseIf sender Is pbHelp12 Then
            txtHelp.Text = "Repair : Recover those planets which are damaged in sabotage mission.Use Advanced Resource Production and AquaFarm Facilities for further improvements."
        ElseIf sender Is pbHelp13 Then
            txtHelp.Text = "Detoxify : It will neutralize those planets which are contaminated by Bio-Rockets. Without detoxification, the planet cannot support human life, and each turn some of your human troops stationed on the planet will die slow, agonizing deaths. " & vbCrLf & vbCrLf & "Requires : Biohazard Rocket research. Planets that have been hit by Biohazard Rockets can be detoxified to allow troops to survive."
        ElseIf sender Is pbHelp14 Then
            txtHelp.Text = "Regenerate : Is used to regenerate resources in a planet after detonation." & vbCrLf & vbCrLf & "Requires : Biohazard Detoxification research. After detoxification, planets must have their atmospheres restored to allow resource production to resume."
        End If
    End Sub

End Class
