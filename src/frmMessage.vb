' Lets the current player compose a message for another player or read the messages waiting for
' them, with displayPanel choosing which of two panels appears each time the form loads or is
' activated. Sent messages are queued in arryMessages as KeyValue items whose key_Name holds the
' recipient's index and whose value_Name holds the text. fillDisplayMessages shows and removes the
' entries addressed to Current, and checkExits reports whether a given player has any waiting. The
' Cancel and Back buttons reset displayPanel to compose, show frm again and hide this form.
Partial Public Class frmMessage

    Dim frm As frmBattle1
    Dim arryPlayers As New ArrayList()
    ''' <summary>
    ''' Public, so the queue survives while the form is hidden and is shared by every player who
    ''' opens it.
    ''' </summary>
    Public arryMessages As New ArrayList()
    Dim plyrCnt As Integer
    Public displayPanel As String = ""

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub
    Public Sub New(ByVal frm As frmBattle1)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        Me.frm = frm
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    Private Sub frmMessage_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' An empty string counts as compose, so compose is the default view.
        If displayPanel = "" Or displayPanel = "compose" Then

            ' Runs on every activation, so the recipient list and the pending messages are
            ' refreshed whenever the form returns to the front.
            fillPlayerCombo()
            pnlCompose.BringToFront()
            pnlCompose.Visible = True
            pnlCompose.Left = 0
            pnlCompose.Top = 0

        ElseIf displayPanel = "display" Then

            fillDisplayMessages()

            pnlDisplay.BringToFront()
            pnlDisplay.Visible = True
            pnlDisplay.Left = 0
            pnlDisplay.Top = 0

        End If
    End Sub
    Private Sub fillPlayerCombo()
        arryPlayers.Clear()
        Dim cntr As Integer = 0
        plyrCnt = 0
        While plyrCnt < 4
            ' Entries of Others that are 4 or more are skipped, so the combo can hold fewer than
            ' four players.
            If Others(plyrCnt) < 4 Then
                arryPlayers.Add(New KeyValue(Player(Others(plyrCnt)).Name, CStr(Others(plyrCnt))))
                cntr = cntr + 1
            End If

            plyrCnt = plyrCnt + 1
        End While
        ' Clearing the source first forces the combo to rebind, because the same ArrayList
        ' instance is reassigned.
        cbPlayers.DataSource = Nothing
        cbPlayers.DataSource = arryPlayers
        ' With an empty list the members are left unset and SelectedIndex stays -1, which
        ' btnMessage_Click treats as having no recipient.
        If cntr <> 0 Then
            cbPlayers.DisplayMember = "value_Name"
            cbPlayers.ValueMember = "key_Name"
        End If
    End Sub
    Private Sub frmMessage_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MinimizeBox = False

        If displayPanel = "" Or displayPanel = "compose" Then

            fillPlayerCombo()
            pnlCompose.BringToFront()
            pnlCompose.Visible = True
            pnlCompose.Left = 0
            pnlCompose.Top = 0

        ElseIf displayPanel = "display" Then

            fillDisplayMessages()

            pnlDisplay.BringToFront()
            pnlDisplay.Visible = True
            pnlDisplay.Left = 0
            pnlDisplay.Top = 0

        End If
    End Sub

    Private Sub pnlCompose_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlCompose.Paint
        e.Graphics.DrawRectangle(Pens.Yellow, 5, 5, 228, 255)
    End Sub

    Private Sub btnMessage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMessage.Click
        If cbPlayers.SelectedIndex = -1 Then
            MessageBox.Show("Sorry. there are no other active players", "Select Player", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        If Trim(txtMessage.Text) = "" Then
            MessageBox.Show("Please enter any messages", "Empty Message", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        Dim s As String = "Sender : " & Player(Current).Name & vbCrLf & vbCrLf & "Message : " & txtMessage.Text.ToString
        ' The recipient's index is taken from the selected item's key_Name, which checkExits and
        ' fillDisplayMessages later compare with a player number.
        arryMessages.Add(New KeyValue(s, CType(cbPlayers.SelectedItem, KeyValue).key_Name.ToString))
        MessageBox.Show("Message sent succesfully to " & CType(cbPlayers.SelectedItem, KeyValue).value_Name.ToString, "Message Sent", MessageBoxButtons.OK, MessageBoxIcon.None, MessageBoxDefaultButton.Button1)
        txtMessage.Text = ""
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        txtMessage.Text = ""

        displayPanel = ""
        frm.Show()
        Me.Hide()
    End Sub
    ''' <summary>
    ''' Returns True as soon as any queued message has the given recipient, and False for an empty
    ''' queue.
    ''' </summary>
    Public Function checkExits(ByVal player As Integer) As Boolean
        For Each k As KeyValue In arryMessages
            If CInt(k.key_Name) = player Then
                Return True
            End If
        Next
        Return False
    End Function

    Private Sub pnlDisplay_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlDisplay.Paint
        e.Graphics.DrawRectangle(Pens.Yellow, 5, 5, 228, 255)
    End Sub

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        ' Clearing here matters because fillDisplayMessages appends to txtDisplay rather than
        ' replacing its text.
        txtDisplay.Text = ""
        displayPanel = ""
        frm.Show()
        Me.Hide()
    End Sub
    Private Sub fillDisplayMessages()
        Dim cntr As Integer = 0
        Dim hld As Collections.ArrayList = New ArrayList

        ' If the queue holds messages for players 2, 1 and 2 and Current is 2, both messages for
        ' player 2 are shown in order and only the one for player 1 stays queued.
        For Each k As KeyValue In arryMessages
            cntr = cntr + 1
            If CInt(k.key_Name) = Current Then
                txtDisplay.Text = txtDisplay.Text & k.value_Name.ToString & vbCrLf & vbCrLf
                hld.Add(k)
            End If
        Next
        ' Removal happens after the first loop because changing an ArrayList while For Each walks
        ' it throws an exception.
        For Each k As KeyValue In hld
            arryMessages.Remove(k)
        Next
    End Sub
End Class
