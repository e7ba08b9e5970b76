''' <summary>The interface window, jobs 16 to 26.</summary>
Public Class InterfaceTests

    <Fact>
    Public Sub ShowInterfaceOpensWithInterfaceNodeAndFigures()
        Gui.Run(Sub()
                    Gui.Shortcut(Gui.Main, Keys.F9)
                    Dim window = Global.NanoBSC.My.MyProject.Forms.frmInterface
                    Assert.True(window.Visible)
                    Assert.Equal("Mains Powered Interface  -  Quiescent : 20mA  -  Alarm : 20mA", window.TreeView1.Nodes(0).Text)
                    Assert.Equal("Quiescent: 0.480W", window.lblquiescent.Text)
                    Assert.Equal("83 Hours 23 Minutes", window.lblStandby.Text)
                End Sub)
    End Sub

    <Fact>
    Public Sub OpenReportShowsTheChosenInterfaceReportInNotepad()
        Gui.Run(Sub()
                    Dim window = Gui.InterfaceWindow()
                    Dim report = Gui.Scratch("interface report.txt")
                    Gui.Answer("Save Interface Report", report, "Save")
                    Gui.Shortcut(window, Keys.F11)

                    Gui.Answer("Open Report", report, "Open")
                    Assert.Equal(File.ReadAllText(report), Gui.Shown(Sub() Gui.Shortcut(window, Keys.F2)))
                End Sub)
    End Sub
End Class
