''' <summary>The main window's menus, jobs 4 to 15.</summary>
Public Class MainWindowTests

    <Fact>
    Public Sub SetCircuitCurrentUpTo200mA()
        Gui.Run(Sub()
                    Dim main = Gui.Fresh()
                    Dim circuit = Gui.Node(main.TreeView1, "Circuit 1")
                    Assert.Contains("(Max 200mA)", SetCurrent(circuit, "150").Text)
                    Assert.Equal("Circuit 1: 150mA", circuit.Text)
                    Assert.Equal("Master alarms total current: 150mA", Gui.Node(main.TreeView1, "Master Alarms").ToolTipText)
                    ' 5.616W is the empty panel's 2.016W plus 150mA at 24V, which is 3.6W.
                    Assert.Equal("Alarm:         5.616W", main.lblalarm.Text)

                    Dim refused = Gui.Answer("Circuit Current Exceeded")
                    ' 201 is over the 200mA limit, so it is refused and Circuit 2 keeps 0mA.
                    SetCurrent(Gui.Node(main.TreeView1, "Circuit 2"), "201")
                    Assert.True(refused.Seen)
                    Assert.Equal("Circuit 2: 0mA", Gui.Node(main.TreeView1, "Circuit 2").Text)
                End Sub)
    End Sub

    <Fact>
    Public Sub OneRepeatPanelAndTheAuxSupplyLimitWithIt()
        Gui.Run(Sub()
                    Dim main = Gui.Fresh()
                    Dim aux = Gui.Node(main.TreeView1, "Aux supply")
                    SetCurrent(aux, "150")
                    Assert.Equal("Aux supply: 150mA", aux.Text)

                    Dim reset = Gui.Answer("Aux Supply Exceeded")
                    ' A repeat panel takes part of the aux supply's allowance. The 150mA aux entry
                    ' no longer fits and is reset to 0 with a warning.
                    AddRepeatPanel()
                    Assert.True(reset.Seen)
                    Assert.Equal("Aux supply: 0mA", aux.Text)
                    ' Both figures are the empty panel's 2.016W plus the repeat panel's 35mA
                    ' quiescent and 65mA alarm at 24V, which is 0.84W and 1.56W.
                    Assert.Equal("Quiescent:  2.856W", main.lblquiescent.Text)
                    Assert.Equal("Alarm:         3.576W", main.lblalarm.Text)

                    Dim refused = Gui.Answer("RS485 Repeat Panel Count")
                    ' Only one repeat panel is allowed: the second Add is refused and the tree
                    ' keeps one node.
                    AddRepeatPanel()
                    Assert.True(refused.Seen)
                    Assert.Single(main.TreeView1.Nodes.Find("RS485 Repeat Panel", True))

                    refused = Gui.Answer("Circuit Current Exceeded")
                    ' The aux limit drops from 200mA to 135mA, which is 200 less the repeat
                    ' panel's 65mA. Over-limit aux entries use the circuit current message.
                    Assert.Contains("(Max 135mA)", SetCurrent(aux, "136").Text)
                    Assert.True(refused.Seen)
                    SetCurrent(aux, "135")
                    Assert.Equal("Aux supply: 135mA", aux.Text)

                    Gui.RightClick(Gui.Node(main.TreeView1, "RS485 Repeat Panel"))
                    main.RemoveRS485RepeatPanelToolStripMenuItem.PerformClick()
                    Assert.Empty(main.TreeView1.Nodes.Find("RS485 Repeat Panel", True))
                    Assert.Equal(0, repeatCount)
                End Sub)
    End Sub

    <Fact>
    Public Sub AlarmTimeRecalculatesTheFigures()
        Gui.Run(Sub()
                    Dim main = Gui.Fresh()
                    SetCurrent(Gui.Node(main.TreeView1, "Circuit 1"), "200")
                    Assert.Equal("64 Hours 33 Minutes", main.lblStandby.Text)
                    ' MinutesToolStripMenuItem2 is the 90 minute alarm, while Fresh had checked
                    ' the 30 minute MinutesToolStripMenuItem.
                    main.MinutesToolStripMenuItem2.PerformClick()
                    Assert.Equal("+ 90 minutes alarm", main.lblAlarmTime.Text)
                    Assert.True(main.MinutesToolStripMenuItem2.Checked)
                    Assert.False(main.MinutesToolStripMenuItem.Checked)
                    Assert.Equal("60 Hours 20 Minutes", main.lblStandby.Text)
                    Assert.Equal("3.01Ah for 24Hrs", main.lbl24hrs.Text)
                End Sub)
    End Sub

    <Fact>
    Public Sub NewConfigurationAsksWhenUnsavedThenClearsToOneEmptyLoop()
        Gui.Run(Sub()
                    Dim main = Gui.Fresh()
                    Dim detector = Gui.Node(main.TreeView1, "S-Quad Multisensor Detector")
                    Gui.SetCount(detector, "5")
                    SetCurrent(Gui.Node(main.TreeView1, "Aux supply"), "100")
                    main.txtSite.Text = "Old site"

                    ' With a count, an aux current and a site name set, Ctrl+N asks first.
                    ' Answering No keeps everything.
                    Dim asked = Gui.Answer("Clear The Current Configuration", button:="No")
                    Gui.Shortcut(main, Keys.Control Or Keys.N)
                    Assert.True(asked.Seen)
                    Assert.Equal("5  -  S-Quad Multisensor Detector", detector.Text)

                    asked = Gui.Answer("Clear The Current Configuration", button:="Yes")
                    Gui.Shortcut(main, Keys.Control Or Keys.N)
                    Assert.True(asked.Seen)
                    Assert.Equal("Loop 1 - 0 Devices", loopNodes(1).Text)
                    Assert.Equal("0  -  S-Quad Multisensor Detector", Gui.Node(main.TreeView1, "S-Quad Multisensor Detector").Text)
                    ' Clearing restores the aux node's original text. Gui.Node still finds the
                    ' node because Find searches by key, not text.
                    Assert.Equal("Aux Supply (24V)", Gui.Node(main.TreeView1, "Aux supply").Text)
                    Assert.Equal("", main.txtSite.Text)
                    ' These are the empty panel figures that the other tests' wattages build on.
                    Assert.Equal("Quiescent:  2.016W", main.lblquiescent.Text)
                    Assert.Equal("66 Hours 03 Minutes", main.lblStandby.Text)
                End Sub)
    End Sub

    <Fact>
    Public Sub SaveThenOpenConfigurationGivesBackTheTreeAndFigures()
        ' A comma decimal culture checks that saved figures read back correctly when the separator
        ' is a comma.
        Gui.RunWithCommaDecimals(Sub()
                    Dim main = Gui.Fresh()
                    BuildPanel(main)
                    main.MinutesToolStripMenuItem2.PerformClick()
                    Dim before = Describe(main)
                    Dim saved = configFolder & "\test panel.cfg"
                    File.Delete(saved)
                    Gui.Answer("Save System Configuration", "test panel", "Save")
                    Gui.Shortcut(main, Keys.F5)
                    Assert.True(File.Exists(saved))

                    ' Fresh resets the panel, and the aux change makes sure the description
                    ' differs, so equality after Open can only come from the loaded file.
                    Gui.Fresh()
                    SetCurrent(Gui.Node(main.TreeView1, "Aux supply"), "100")
                    Assert.NotEqual(before, Describe(main))
                    Gui.Answer("Open System Configuration", "test panel.cfg", "Open")
                    Gui.Shortcut(main, Keys.F1)
                    Assert.Equal(before, Describe(main))
                    Assert.True(main.MinutesToolStripMenuItem2.Checked)
                    File.Delete(saved)
                End Sub)
    End Sub

    <Fact>
    Public Sub ShortReportHoldsSitePanelLoopAndStandby()
        Gui.Run(Sub()
                    Dim main = Gui.Fresh()
                    BuildPanel(main)
                    Dim report = Gui.WriteReport(main, Keys.F11, "Save Short Report", shortReportsFolder)
                    Assert.Contains("Site name:                                        Test site" & vbCrLf, report)
                    Assert.Contains("Contractor:                                       Test contractor" & vbCrLf, report)
                    ' Labels are padded to a fixed column. BuildPanel added one repeat panel and
                    ' chose the 60 minute alarm.
                    Assert.Contains("Repeat panels:                                    1" & vbCrLf, report)
                    Assert.Contains("Alarm Time:                                       60 minutes" & vbCrLf, report)
                    Assert.Contains("Circuit 1 current:                                120mA" & vbCrLf, report)
                    ' 11 devices is 5 + 3 + 2 + 1 from BuildPanel.
                    Assert.Contains("Loop 1" & vbCrLf & "11 Devices" & vbCrLf, report)
                    Assert.Contains("Standby time:                                     " & main.lblStandby.Text & vbCrLf, report)
                    Assert.Contains("Capacity for 72hrs:                               " & main.lbl72hrs.Text & vbCrLf, report)
                    Assert.Contains("This system meets the standby requirements of BS5839-Pt1:2002", report)
                End Sub)
    End Sub

    <Fact>
    Public Sub FullReportListsEveryDeviceTypeAndTheSystemCurrents()
        Gui.Run(Sub()
                    Dim main = Gui.Fresh()
                    BuildPanel(main)
                    Dim report = Gui.WriteReport(main, Keys.F12, "Save Full Report", fullReportsFolder)
                    Assert.Contains("Integrated Loops                                  1" & vbCrLf, report)
                    ' Every device type has a line: its description padded to 76 characters, then
                    ' its Loop 1 quantity, zero counts included.
                    For index = 1 To deviceTypeCount
                        Assert.Contains(deviceArray(index).description.PadRight(76) & loopArray(1).deviceQuantities(index) & vbCrLf, report)
                    Next
                    Assert.Contains("S-Quad Multisensor Detector".PadRight(76) & "5" & vbCrLf, report)
                    Assert.Contains("Repeat panel quiescent:                           35mA" & vbCrLf, report)
                    Assert.Contains("Repeat panel alarm:                               65mA" & vbCrLf, report)
                    Assert.Contains("Capacity for 24hrs:                               " & main.lbl24hrs.Text & vbCrLf, report)
                    Assert.Contains("-- End of full report --", report)
                End Sub)
    End Sub

    <Fact>
    Public Sub StandbyUnder24HoursIsRedAndTheReportSaysItFails()
        Gui.Run(Sub()
                    Dim main = Gui.Fresh()
                    Assert.Equal(Color.Green, main.lblStandby.ForeColor)
                    ' A fresh panel shows a green label and a progress value of 92.
                    Assert.Equal(92, main.ProgressBarStandby.Value)
                    SetCurrent(Gui.Node(main.TreeView1, "Aux supply"), "200")
                    ' 200mA on the aux supply brings standby below 24 hours. The label and bar
                    ' both turn red, and the short report says it fails.
                    Assert.Equal("19 Hours 06 Minutes", main.lblStandby.Text)
                    Assert.Equal(Color.Red, main.lblStandby.ForeColor)
                    Assert.Equal(Color.Red, main.ProgressBarStandby.ForeColor)
                    Assert.Contains("This system does not meet the standby requirements", Gui.WriteReport(main, Keys.F11, "Save Short Report", shortReportsFolder))
                End Sub)
    End Sub

    <Fact>
    Public Sub ExitAndClosingAskFirstWhenThereAreUnsavedChanges()
        Gui.Run(Sub()
                    Dim main = Gui.Fresh()
                    ' Both Ctrl+X and closing the window ask first, and No in either case keeps
                    ' the window visible.
                    Dim asked = Gui.Answer("Exit Nano Battery Standby Calculator?", button:="No")
                    Gui.Shortcut(main, Keys.Control Or Keys.X)
                    Assert.True(asked.Seen)
                    Assert.True(main.Visible)

                    asked = Gui.Answer("Exit Nano Battery Standby Calculator?", button:="No")
                    ' Close goes through the same question, and No cancels the close.
                    main.Close()
                    Assert.True(asked.Seen)
                    Assert.True(main.Visible)
                End Sub)
    End Sub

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
                    ' Ctrl+R shows the release notes in notepad, which here is the stub that
                    ' Gui.Shown captures.
                    Dim notes = Gui.Shown(Sub() Gui.Shortcut(Gui.Main, Keys.Control Or Keys.R))
                    Assert.Contains("Version 1.00", notes)
                End Sub)
    End Sub

    ''' <summary>Site, contractor, a device count in each category, circuits at 120 and 80mA, a repeat panel and a 60 minute alarm.</summary>
    Private Sub BuildPanel(ByVal main As frmMain)
        main.txtSite.Text = "Test site"
        main.txtContractor.Text = "Test contractor"
        Gui.SetCount(Gui.Node(main.TreeView1, "S-Quad Multisensor Detector"), "5")
        Gui.SetCount(Gui.Node(main.TreeView1, "S-Cubed Loop Sounder"), "3")
        Gui.SetCount(Gui.Node(main.TreeView1, "3X000 Manual Call Point"), "2")
        Gui.SetCount(Gui.Node(main.TreeView1, "S4-34420 Single Channel Output Interface"), "1")
        SetCurrent(Gui.Node(main.TreeView1, "Circuit 1"), "120")
        SetCurrent(Gui.Node(main.TreeView1, "Circuit 2"), "80")
        AddRepeatPanel()
        ' MinutesToolStripMenuItem1 is the 60 minute alarm that the short report shows.
        main.MinutesToolStripMenuItem1.PerformClick()
    End Sub

    ''' <summary>Every tree node and the figures the window shows.</summary>
    Private Function Describe(ByVal main As frmMain) As String
        Dim text = String.Join(vbLf, main.txtSite.Text, main.txtContractor.Text, main.lblAlarmTime.Text, main.lblquiescent.Text,
                               main.lblalarm.Text, main.lblStandby.Text, main.lbl24hrs.Text, main.lbl72hrs.Text)
        ' The tree is walked depth first with a stack. Both Describe calls walk it the same way,
        ' so equal trees give the same order.
        Dim nodes As New Stack(Of TreeNode)(main.TreeView1.Nodes.Cast(Of TreeNode)())
        Do While nodes.Count > 0
            Dim node = nodes.Pop()
            ' FullPath carries every ancestor's text, so a changed count or circuit text anywhere
            ' shows up in the description.
            text &= vbLf & node.FullPath
            For Each child As TreeNode In node.Nodes
                nodes.Push(child)
            Next
        Loop
        Return text
    End Function

    Private Sub AddRepeatPanel()
        ' The Add item acts on the nanoNode selected by this right click.
        Gui.RightClick(nanoNode)
        Gui.Main.AddRS485RepeatPanelToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>Right-click > Set circuit current, answering the current dialog.</summary>
    Private Function SetCurrent(ByVal circuit As TreeNode, ByVal current As String) As Gui.Reply
        Gui.RightClick(circuit)
        ' Circuits and the aux supply share this dialog title, so one helper serves both.
        Dim dialog = Gui.Answer("Enter Master Alarm Circuit Current", current)
        Gui.Main.SetCircuitCurrentToolStripMenuItem.PerformClick()
        Return dialog
    End Function
End Class
