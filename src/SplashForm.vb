''' <summary>
''' The splash screen that frmStart runs on its own thread while the start screen loads. It is
''' redrawn every update interval and counts the real time since it was first shown. Its art is
''' missing, so it shows a blank grey placeholder.
''' </summary>
Public Class SplashForm
    Inherits System.Windows.Forms.Form

    Private WithEvents tmrUpdate As New Timer()
    Private upTime As New Stopwatch()

    Public Sub New(ByVal updateInterval_ms As Integer)
        MyBase.New()
        Me.FormBorderStyle = FormBorderStyle.None
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.BackColor = Color.Gray
        Me.ClientSize = New Size(240, 296)
        tmrUpdate.Interval = updateInterval_ms
    End Sub

    Protected Overrides Sub OnShown(ByVal e As EventArgs)
        MyBase.OnShown(e)
        upTime.Start()
        tmrUpdate.Start()
    End Sub

    ''' <summary>
    ''' Milliseconds since the splash was shown; 0 until then. Read from the start screen's thread.
    ''' </summary>
    Public Function GetUpMilliseconds() As Integer
        Return CInt(upTime.ElapsedMilliseconds)
    End Function

    Private Sub tmrUpdate_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrUpdate.Tick
        Me.Refresh()
    End Sub
End Class
