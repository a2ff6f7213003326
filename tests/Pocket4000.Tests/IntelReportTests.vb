''' <summary>
''' Drives an intel report through ShowDialog and checks that, once activated, it is enabled,
''' reports the new outpost on Zorba and closes with OK.
''' </summary>
<TestFixture>
Public Class IntelReportTests

    <SetUp>
    Public Sub SetUp()
        FreshGame()
    End Sub

    <Test>
    Public Sub ReportOpensUsableAndClosesWithOK()
        Dim report As New frmStart()
        Invoke_Intel = "Intel"
        report.Show()
        report.Hide()
        IntelType = "New Planet"
        Planet(3).Name = "Zorba"
        ActivePlanet = 3
        Dim seen As String = ""
        Dim ticker As New Timer()
        ticker.Interval = 100
        ' The tick runs inside ShowDialog's modal loop. It stops the timer first so it acts only
        ' once, and it raises Activated itself because nothing else does without a window manager.
        AddHandler ticker.Tick, Sub()
                                    ticker.Stop()
                                    Focus(report)
                                    seen = report.Enabled & " " & report.lMessage.Text
                                    report.cmdIntelOK.PerformClick()
                                End Sub
        ticker.Start()
        report.ShowDialog()
        Assert.That(seen, [Is].EqualTo("True Your forces have established a new outpost on Zorba."))
        Assert.That(Non_Activate, [Is].EqualTo("SameBattle"))
        report.Dispose()
    End Sub
End Class
