''' <summary>The main window's menus, jobs 4 to 15.</summary>
Public Class MainWindowTests

    <Fact>
    Public Sub OpenReportShowsTheChosenReportInNotepad()
        Gui.Run(Sub()
                    Dim main = Gui.Fresh()
                    Dim report = Gui.Scratch("open me.txt")
                    Gui.Answer("Save Short Report", report, "Save")
                    Gui.Shortcut(main, Keys.F11)

                    Gui.Answer("Open Report", report, "Open")
                    Assert.Equal(File.ReadAllText(report), Gui.Shown(Sub() Gui.Shortcut(main, Keys.F2)))
                End Sub)
    End Sub

    <Fact>
    Public Sub ViewReleaseNotesShowsThemInNotepad()
        Gui.Run(Sub()
                    Dim notes = Gui.Shown(Sub() Gui.Shortcut(Gui.Main, Keys.Control Or Keys.R))
                    Assert.Contains("Version 1.00", notes)
                End Sub)
    End Sub
End Class
