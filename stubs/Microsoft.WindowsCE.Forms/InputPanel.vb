' Stand-in for the Compact Framework's soft-keyboard control (Microsoft.WindowsCE.Forms.InputPanel).
' A desktop has a real keyboard, so there is no panel to show: the game only creates one.
Namespace Microsoft.WindowsCE.Forms
    Public Class InputPanel
        Public Sub New()
        End Sub
    End Class
End Namespace
