''' <summary>Job 1, the start, and job 14, About, on the program started through its own Main.</summary>
Public Class StartTests
    Implements IClassFixture(Of ProgramDomain)

    ''' <summary>
    ''' xUnit gives both facts this one shared instance, so they drive the same running program, and
    ''' each must first wait for the window it needs.
    ''' </summary>
    Private ReadOnly program As ProgramDomain

    Public Sub New(ByVal program As ProgramDomain)
        Me.program = program
    End Sub

    <Fact>
    Public Sub SplashShowsVersionThenMainWindowShowsTreeAndFigures()
        Assert.Contains("LabelVersion: Version 1.00 - Nano BSC", program.Splash)
        Assert.Contains("LabelCopyright: Copyright © Northwind", program.Splash)

        ' WaitFor returns as soon as frmMain is visible, and Describe lists only visible forms, so
        ' the splash entry must already be gone.
        Dim main = program.WaitFor("frmMain")
        Assert.DoesNotContain("[FormSplashScreen]", main)
        Assert.Contains("Node: Nano Panel\Aux Supply (24V)", main)
        Assert.Contains("Node: Nano Panel\Loop 1 - 0 Devices\S-Quad Devices\0  -  S-Quad Multisensor Detector", main)
        Assert.Contains("Node: Nano Panel\Loop 1 - 0 Devices\3X000 Devices\0  -  34440 Mains Powered Interface", main)
        Assert.Contains("Node: Nano Panel\Master Alarms\Circuit 2", main)
        Assert.Contains("lblquiescent: Quiescent:  2.016W", main)
        Assert.Contains("lblStandby: 66 Hours 03 Minutes", main)
    End Sub

    <Fact>
    Public Sub AboutFadesOutMainWindowShowsAssemblyInfoAndOkReturns()
        ' Waiting first means the main menu exists before the click, whichever fact runs first.
        program.WaitFor("frmMain")
        ' ClickItem posts the click with BeginInvoke, so the About window is awaited rather than
        ' checked at once.
        program.Click("frmMain", "AboutToolStripMenuItem1")

        Dim about = program.WaitFor("FormAbout")
        Assert.DoesNotContain("[frmMain]", about)
        Assert.Contains("LabelVersion: Version 1.00 - Nano BSC", about)
        Assert.Contains("LabelCompanyName: Northwind", about)
        ' This text spans lines with CRLF, while Describe separates entries with LF only, so the
        ' match carries the CRLF itself.
        Assert.Contains("Application Description: " & vbCrLf & "Standby battery sizing for the Nano panel", about)

        program.Click("FormAbout", "ButtonOK")
        ' The OK click must hide the About window by the time frmMain shows again.
        Assert.DoesNotContain("[FormAbout]", program.WaitFor("frmMain"))
    End Sub
End Class
