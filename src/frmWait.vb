' Shows a wait dialog that fills a progress bar in steps and then closes itself. Loading starts
' Timer1, and each tick raises the shared counter x by 10 and shows it on ProgressBar1. On the
' tenth tick x reaches 100, so the timer stops and the form closes.
Partial Public Class frmWait
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    '--------------------------------------------------------------------------------------------------
    Private Sub frmWait_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The window has no close button, so the Tick handler is what closes it.
        ControlBox = False 'Turn Off X 
        '--------------------------------------------
        Timer1.Enabled = True
        '--------------------------------------------
    End Sub
    '---------------------------------------------------------------------------------------------
    Private Sub TextBox1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        '----------------------------------------------------------------------------------------------
        e.Graphics.FillRectangle(Brushes.White, 0, 0, TextBox1.Width - 1, TextBox1.Height - 1)

    End Sub

    ''' <summary>
    ''' Starts at 0, so ticks set 10, 20, ... 100.
    ''' </summary>
    Dim x As Integer
    '----------------------------------------------------------------------------------------------
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        '--------------------------------------------------------------------------------------------
        If x <= 100 Then
            x = x + 10
            ProgressBar1.Value = x

        End If

        ' Equality is enough because x moves in steps of 10 from 0.
        If x = 100 Then
            Timer1.Enabled = False
            Me.Close()
        End If


    End Sub

    Private Sub frmWait_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint

        Dim myPen As Pen
        myPen = Pens.White
        ' This is a fixed white frame 5 pixels in from the corner and 229 by 282 pixels, whatever
        ' the form's size.
        e.Graphics.DrawRectangle(myPen, 5, 5, 229, 282)
    End Sub
End Class
