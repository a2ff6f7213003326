''' <summary>
''' End of the demo. The battle form shows it, hiding itself, once TurnNumber passes 13. It tells
''' the player that the demo has ended, and leaving it ends the program.
''' </summary>
Public Class frmEND
    Inherits System.Windows.Forms.Form

    Private lEnd As New Label()
    Private WithEvents cmdOK As New Button()

    Public Sub New()
        MyBase.New()
        Me.Text = "Pocket 4000 A.D."
        Me.BackColor = Color.Black
        Me.ControlBox = False
        Me.ClientSize = New Size(240, 296)
        lEnd.ForeColor = Color.Yellow
        lEnd.Location = New Point(8, 80)
        lEnd.Size = New Size(224, 80)
        lEnd.TextAlign = ContentAlignment.MiddleCenter
        lEnd.Text = "Demo limited to 14 turns." & ControlChars.CrLf & "The demo has ended."
        cmdOK.Text = "OK"
        cmdOK.BackColor = Color.Silver
        cmdOK.Location = New Point(80, 200)
        cmdOK.Size = New Size(80, 24)
        Me.Controls.Add(lEnd)
        Me.Controls.Add(cmdOK)
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click
        Me.Close()
    End Sub

    Protected Overrides Sub OnClosed(ByVal e As EventArgs)
        MyBase.OnClosed(e)
        Application.Exit()
    End Sub
End Class
