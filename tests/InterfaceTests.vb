''' <summary>The interface window, jobs 16 to 26.</summary>
Public Class InterfaceTests

    <Fact>
    Public Sub ShowInterfaceOpensWithInterfaceNodeAndFigures()
        Gui.Run(Sub()
                    ' F9 on the main window opens the interface window. The test reads it straight
                    ' from the default instance rather than through Gui.InterfaceWindow, so the
                    ' first figures are taken before any New Configuration or alarm time click.
                    Gui.Shortcut(Gui.Main, Keys.F9)
                    Dim window = Global.NanoBSC.My.MyProject.Forms.frmInterface
                    Assert.True(window.Visible)
                    Assert.Equal("Mains Powered Interface  -  Quiescent : 20mA  -  Alarm : 20mA", window.TreeView1.Nodes(0).Text)
                    ' With only the interface's own 20mA, 0.480W is 20mA at 24V. The other
                    ' wattages in these tests follow the same 24V scaling.
                    Assert.Equal("Quiescent: 0.480W", window.lblquiescent.Text)
                    Assert.Equal("83 Hours 23 Minutes", window.lblStandby.Text)
                    Assert.Equal(100, window.ProgressBarStandby.Value)
                End Sub)
    End Sub

    <Fact>
    Public Sub AddUpToFourChannelsAndOneAuxSupply()
        Gui.Run(Sub()
                    Dim window = Gui.InterfaceWindow()
                    ' Four channels of different kinds reach the limit, so the fifth Add below
                    ' must be refused.
                    For Each item In {window.AddInputToolStripMenuItem, window.AddSectorToolStripMenuItem, window.AddZoneToolStripMenuItem, window.AddUnusedToolStripMenuItem}
                        Add(window, item)
                    Next
                    ' Answer is registered before the click because the refusal is modal. The
                    ' click does not return until the reply's timer, ticking inside the dialog's
                    ' message loop, finds the window by its title and presses OK.
                    Dim refused = Gui.Answer("Channel count exceeded")
                    Add(window, window.AddInputToolStripMenuItem)
                    Assert.True(refused.Seen)
                    ' The second aux supply leaves no second node, as the five expected texts
                    ' show. The aux supply is not counted among the four channels.
                    Add(window, window.AddAuxSupplyToolStripMenuItem)
                    Add(window, window.AddAuxSupplyToolStripMenuItem)
                    Assert.Equal({"Input", "Sector - please set current", "Zone - please set current", "Unused", "Aux Supply - please set current"},
                                 Channels(window).Select(Function(n) n.Text).ToArray())
                    ' Quiescent 40mA is the interface's 20 plus the input's 20. Alarm 65mA adds
                    ' the zone's 25mA fire current to the same 40, with the sector and aux supply
                    ' still unset.
                    Assert.Equal("Mains Powered Interface  -  Quiescent : 40mA  -  Alarm : 65mA", window.TreeView1.Nodes(0).Text)
                End Sub)
    End Sub

    <Fact>
    Public Sub SetCurrentKeepsEntriesWithinLimitsAndSectorsShare500mA()
        Gui.Run(Sub()
                    Dim window = Gui.InterfaceWindow()
                    For Each item In {window.AddSectorToolStripMenuItem, window.AddSectorToolStripMenuItem, window.AddZoneToolStripMenuItem, window.AddAuxSupplyToolStripMenuItem}
                        Add(window, item)
                    Next
                    Dim nodes = Channels(window)
                    ' The two sectors share 500mA, so 300 on the first leaves 200 for the second,
                    ' and the dialog states that limit with two decimals.
                    SetCurrent(window, nodes(0), "300")
                    Assert.Equal("Sector - 300mA", nodes(0).Text)
                    ' 201 is over the second sector's 200mA limit, so the entry is reset to 0mA
                    ' rather than kept.
                    Assert.Contains("(Max 200.00mA    Min 0.00mA)", SetCurrent(window, nodes(1), "201").Text)
                    Assert.Equal("Sector - 0mA", nodes(1).Text)
                    SetCurrent(window, nodes(1), "200")
                    Assert.Equal("Sector - 200mA", nodes(1).Text)
                    ' A zone entry of 3 is over the zone's limit and leaves 0mA. The entry of 2 on
                    ' the next line is accepted.
                    SetCurrent(window, nodes(2), "3")
                    Assert.Equal("Zone - 0mA", nodes(2).Text)
                    SetCurrent(window, nodes(2), "2")
                    SetCurrent(window, nodes(3), "100")
                    Assert.Equal("Aux Supply - 100mA", nodes(3).Text)
                    ' 2.928W is 122mA at 24V: interface 20, zone 2 and aux 100, with sectors
                    ' adding no quiescent current. 15.480W is 645mA: 20 + 300 + 200 + 25 for the
                    ' zone in fire + 100.
                    Assert.Equal("Quiescent: 2.928W", window.lblquiescent.Text)
                    Assert.Equal("Alarm:        15.480W", window.lblalarm.Text)
                End Sub)
    End Sub

    <Fact>
    Public Sub RemoveFreesTheChannelTheSectorShareAndTheAuxSupply()
        Gui.Run(Sub()
                    Dim window = Gui.InterfaceWindow()
                    ' A sector, three inputs and the aux supply make four channels plus the aux,
                    ' so the channel limit is full before the removals.
                    For Each item In {window.AddSectorToolStripMenuItem, window.AddInputToolStripMenuItem, window.AddInputToolStripMenuItem, window.AddInputToolStripMenuItem, window.AddAuxSupplyToolStripMenuItem}
                        Add(window, item)
                    Next
                    SetCurrent(window, Channels(window)(0), "400")
                    ' Channels is read again after each Remove, because removal changes the child
                    ' list and index 0 and Last then refer to different nodes.
                    Remove(window, Channels(window)(0))
                    Remove(window, Channels(window).Last())
                    Assert.Equal(3, Channels(window).Count)

                    Add(window, window.AddSectorToolStripMenuItem)
                    Add(window, window.AddAuxSupplyToolStripMenuItem)
                    ' With the 400mA sector removed, the new sector's limit is the full 500mA
                    ' again. The new aux supply is accepted because the old one was removed.
                    Assert.Contains("(Max 500.00mA", SetCurrent(window, Channels(window)(3), "500").Text)
                    Assert.Equal({"Input", "Input", "Input", "Sector - 500mA", "Aux Supply - please set current"},
                                 Channels(window).Select(Function(n) n.Text).ToArray())
                End Sub)
    End Sub

    <Fact>
    Public Sub AlarmTimeOf120MinutesRecalculatesTheFigures()
        Gui.Run(Sub()
                    Dim window = Gui.InterfaceWindow()
                    ' MinutesToolStripMenuItem4 is the 120 minute alarm and unchecks the 30 minute
                    ' item that InterfaceWindow chose. The longer alarm shortens standby from
                    ' 83h23m to 81h30m.
                    window.MinutesToolStripMenuItem4.PerformClick()
                    Assert.Equal("+ 120 minutes alarm", window.lblAlarmTime.Text)
                    Assert.True(window.MinutesToolStripMenuItem4.Checked)
                    Assert.False(window.MinutesToolStripMenuItem1.Checked)
                    Assert.Equal("81 Hours 30 Minutes", window.lblStandby.Text)
                End Sub)
    End Sub

    <Fact>
    Public Sub NewConfigurationLeavesOnlyTheInterface()
        Gui.Run(Sub()
                    Dim window = Gui.InterfaceWindow()
                    Add(window, window.AddZoneToolStripMenuItem)
                    window.txtSite.Text = "Old site"
                    ' No Answer is registered here, so a confirmation dialog on this click would
                    ' block it until Gui.Run's one minute timeout.
                    window.NewConfigurationToolStripMenuItem.PerformClick()
                    Assert.Empty(Channels(window))
                    Assert.Equal("", window.txtSite.Text)
                    Assert.Equal("Mains Powered Interface  -  Quiescent : 20mA  -  Alarm : 20mA", window.TreeView1.Nodes(0).Text)
                End Sub)
    End Sub

    <Fact>
    Public Sub SaveThenOpenConfigurationGivesBackTheTreeAndFigures()
        ' A comma decimal culture checks that the 1.5mA zone survives being written and read back
        ' when the separator is a comma.
        Gui.RunWithCommaDecimals(Sub()
                    Dim window = Gui.InterfaceWindow()
                    BuildInterface(window)
                    window.MinutesToolStripMenuItem3.PerformClick()
                    Dim before = Describe(window)
                    Dim saved = window.interfaceConfigsFolder & "\test interface.cfg"
                    File.Delete(saved)
                    ' The file name box gets the bare name, so the file lands in the dialog's
                    ' starting folder, interfaceConfigsFolder, with .cfg added.
                    Gui.Answer("Save Interface Configuration", "test interface", "Save")
                    Gui.Shortcut(window, Keys.F5)
                    Assert.True(File.Exists(saved))

                    ' The configuration is opened twice: first over the same tree, then after New
                    ' Configuration. This checks that loading replaces existing nodes without
                    ' duplicating them and also rebuilds from empty.
                    Gui.Answer("Open Interface Configuration", "test interface.cfg", "Open")
                    Gui.Shortcut(window, Keys.F1)
                    Assert.Equal(before, Describe(window))

                    window.NewConfigurationToolStripMenuItem.PerformClick()
                    Gui.Answer("Open Interface Configuration", "test interface.cfg", "Open")
                    Gui.Shortcut(window, Keys.F1)
                    Assert.Equal(before, Describe(window))
                    ' The alarm time is part of the saved state, so the 90 minute item must be
                    ' checked again after loading.
                    Assert.True(window.MinutesToolStripMenuItem3.Checked)
                    File.Delete(saved)
                End Sub)
    End Sub

    <Fact>
    Public Sub ReportCountsTheFirstZoneInFireAt25mA()
        Gui.Run(Sub()
                    Dim window = Gui.InterfaceWindow()
                    BuildInterface(window)
                    Dim report = Gui.WriteReport(window, Keys.F11, "Save Interface Report", window.interfaceReportsFolder)
                    Assert.Contains("Site name:".PadRight(30) & "Test site" & vbCrLf, report)
                    ' The first zone is reported at the 25mA fire current in alarm with its 2mA
                    ' quiescent. The second zone shows its own 1.5mA in both columns.
                    Assert.Contains("Zone (zone in fire)".PadRight(30) & "25.00mA".PadRight(10) & "2.00mA" & vbCrLf &
                                    "Zone".PadRight(30) & "1.50mA".PadRight(10) & "1.50mA" & vbCrLf, report)
                    Assert.Contains("Sector".PadRight(30) & "100.00mA".PadRight(10) & "0.00mA" & vbCrLf, report)
                    Assert.Contains("Standby time:".PadRight(30) & window.lblStandby.Text & vbCrLf, report)
                    Assert.Contains("Alarm time: 30 minutes", report)
                    Assert.Contains("Input".PadRight(30) & "20.00mA".PadRight(10) & "20.00mA" & vbCrLf, report)
                    ' 43.5mA quiescent is 20 + 2 + 1.5 + 20 (interface, two zones, input). 166.5mA
                    ' alarm is 20 + 25 + 1.5 + 100 + 20.
                    Assert.Equal("Mains Powered Interface  -  Quiescent : 43.5mA  -  Alarm : 166.5mA", window.TreeView1.Nodes(0).Text)
                End Sub)
    End Sub

    <Fact>
    Public Sub StandbyColoursAndTheReportedStandard()
        Gui.Run(Sub()
                    Dim window = Gui.InterfaceWindow()
                    Add(window, window.AddAuxSupplyToolStripMenuItem)
                    ' At 40mA on the aux, 27h23m is drawn orange and still passes the standby
                    ' check. At 60mA below, the label turns red and the report says it fails.
                    SetCurrent(window, Channels(window)(0), "40")
                    Assert.Equal("27 Hours 23 Minutes", window.lblStandby.Text)
                    Assert.Equal(Color.Orange, window.ProgressBarStandby.ForeColor)
                    Assert.Contains("This interface meets the standby requirements", Gui.WriteReport(window, Keys.F11, "Save Interface Report", window.interfaceReportsFolder))

                    SetCurrent(window, Channels(window)(0), "60")
                    Assert.Equal(Color.Red, window.lblStandby.ForeColor)
                    Assert.Contains("This interface does not meet the standby requirements", Gui.WriteReport(window, Keys.F11, "Save Interface Report", window.interfaceReportsFolder))

                    ' 500mA of sectors, a 250mA aux and a 120 minute alarm need more than the
                    ' battery holds. Standby goes negative, while the progress bar stops at 0.
                    Add(window, window.AddSectorToolStripMenuItem)
                    SetCurrent(window, Channels(window)(1), "500")
                    SetCurrent(window, Channels(window)(0), "250")
                    window.MinutesToolStripMenuItem4.PerformClick()
                    Assert.StartsWith("-1 Hours", window.lblStandby.Text)
                    Assert.Equal(0, window.ProgressBarStandby.Value)
                End Sub)
    End Sub

    <Fact>
    Public Sub ExitAsksWhenUnsavedThenHidesAndResets()
        Gui.Run(Sub()
                    Dim window = Gui.InterfaceWindow()
                    Add(window, window.AddInputToolStripMenuItem)
                    ' Ctrl+X with an unsaved channel asks first. Answering No keeps the window and
                    ' its channel.
                    Dim asked = Gui.Answer("Exit Interface Battery Standby Calculator?", button:="No")
                    Gui.Shortcut(window, Keys.Control Or Keys.X)
                    Assert.True(asked.Seen)
                    Assert.True(window.Visible)
                    Assert.Single(Channels(window))

                    asked = Gui.Answer("Exit Interface Battery Standby Calculator?", button:="Yes")
                    ' Close answered Yes leaves the window hidden with no channels, so the next
                    ' InterfaceWindow call starts from an empty tree.
                    window.Close()
                    Assert.True(asked.Seen)
                    Assert.False(window.Visible)
                    Assert.Empty(Channels(window))
                End Sub)
    End Sub

    <Fact>
    Public Sub OpenReportShowsTheChosenInterfaceReportInNotepad()
        Gui.Run(Sub()
                    Dim window = Gui.InterfaceWindow()
                    ' Scratch gives a full path, and typed into the file name box it overrides the
                    ' dialog's starting folder.
                    Dim report = Gui.Scratch("interface report.txt")
                    Gui.Answer("Save Interface Report", report, "Save")
                    Gui.Shortcut(window, Keys.F11)

                    Gui.Answer("Open Report", report, "Open")
                    ' Gui.Shown puts a stub notepad first on PATH, runs F2 and returns what the
                    ' stub was given to show, which must equal the saved report.
                    Assert.Equal(File.ReadAllText(report), Gui.Shown(Sub() Gui.Shortcut(window, Keys.F2)))
                End Sub)
    End Sub

    ''' <summary>Site and contractor, two zones at 2 and 1.5mA, a sector at 100mA and an input.</summary>
    Private Sub BuildInterface(ByVal window As frmInterface)
        window.txtSite.Text = "Test site"
        window.txtContractor.Text = "Test contractor"
        For Each item In {window.AddZoneToolStripMenuItem, window.AddZoneToolStripMenuItem, window.AddSectorToolStripMenuItem, window.AddInputToolStripMenuItem}
            Add(window, item)
        Next
        ' Channels keep their adding order (zone, zone, sector, input), and the input is left
        ' without a current.
        SetCurrent(window, Channels(window)(0), "2")
        SetCurrent(window, Channels(window)(1), "1.5")
        SetCurrent(window, Channels(window)(2), "100")
    End Sub

    ''' <summary>The channel nodes and the figures the window shows.</summary>
    Private Function Describe(ByVal window As frmInterface) As String
        ' Labels and channel texts are joined into one string, so a single equality compares the
        ' whole window state.
        Return String.Join(vbLf, window.txtSite.Text, window.txtContractor.Text, window.lblAlarmTime.Text, window.lblquiescent.Text, window.lblalarm.Text,
                           window.lblStandby.Text, window.lbl24hrs.Text, window.lbl72hrs.Text, window.TreeView1.Nodes(0).Text,
                           String.Join(vbLf, Channels(window).Select(Function(n) n.Text)))
    End Function

    Private Function Channels(ByVal window As frmInterface) As List(Of TreeNode)
        ' Only the interface node's direct children are taken. The interface node is Nodes(0), and
        ' every channel hangs under it.
        Return window.TreeView1.Nodes(0).Nodes.Cast(Of TreeNode)().ToList()
    End Function

    ''' <summary>Right-click on the interface node, then the Add item.</summary>
    Private Sub Add(ByVal window As frmInterface, ByVal item As ToolStripMenuItem)
        ' The Add items act on the node the right click selected, so the interface node is right
        ' clicked before each one.
        Gui.RightClick(window.TreeView1.Nodes(0))
        item.PerformClick()
    End Sub

    Private Sub Remove(ByVal window As frmInterface, ByVal channel As TreeNode)
        Gui.RightClick(channel)
        window.RemoveToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>Right-click > Set current on the channel, answering the current entry dialog.</summary>
    Private Function SetCurrent(ByVal window As frmInterface, ByVal channel As TreeNode, ByVal current As String) As Gui.Reply
        Gui.RightClick(channel)
        ' Available checks that Set current is offered for this kind of channel before it is
        ' clicked.
        Assert.True(window.SetCurrentToolStripMenuItem.Available)
        ' The title carries the node's name, read late bound from its Tag through Object, so the
        ' reply matches this channel's dialog only.
        Dim dialog = Gui.Answer("Current Entry - " & CType(channel.Tag, Object).nodeName, current)
        window.SetCurrentToolStripMenuItem.PerformClick()
        ' Checks that the window is enabled again once the modal dialog has been answered.
        Assert.True(window.Enabled)
        Return dialog
    End Function
End Class
