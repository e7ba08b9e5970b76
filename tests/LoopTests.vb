''' <summary>Device counts on Loop 1, the device files they come from and device information, jobs 1 to 3.</summary>
Public Class LoopTests

    <Fact>
    Public Sub TypingADigitOnADeviceSetsItsCountAndTheFigures()
        Gui.Run(Sub()
                    Dim main = Gui.Fresh()
                    Dim detector = Gui.Node(main.TreeView1, "S-Quad Multisensor Detector")
                    ' Setting SelectedNode stands in for a click, and the typed digit then reaches
                    ' the tree's KeyPress handling.
                    main.TreeView1.SelectedNode = detector
                    ' No text is given, so the dialog is answered with OK and whatever the typed
                    ' digit put in its box.
                    Dim dialog = Gui.Answer("Input Device Count")
                    Gui.Type(main.TreeView1, "5"c)

                    ' Reply text holds one control text per line, so the 5 on its own line is the
                    ' prefilled count box.
                    Assert.Contains("(Maximum: 127)" & vbLf, dialog.Text)
                    Assert.Contains(vbLf & "5" & vbLf, dialog.Text)
                    Assert.Equal("5  -  S-Quad Multisensor Detector", detector.Text)
                    Assert.Equal("S-Quad Devices - 5 devices", detector.Parent.Text)
                    Assert.Equal("Loop 1 - 5 Devices, Standby units: 4,  Alarm units: 38", loopNodes(1).Text)
                    Assert.Equal("Quiescent:  2.093W", main.lblquiescent.Text)
                    Assert.Equal("Alarm:         2.783W", main.lblalarm.Text)
                    Assert.Equal("63 Hours 23 Minutes", main.lblStandby.Text)
                    Assert.Equal("2.67Ah for 24Hrs", main.lbl24hrs.Text)
                    Assert.Equal("7.91Ah for 72Hrs", main.lbl72hrs.Text)
                End Sub)
    End Sub

    <Fact>
    Public Sub SetDeviceCountFromTheContextMenu()
        Gui.Run(Sub()
                    Dim callPoint = Gui.Node(Gui.Fresh().TreeView1, "3X000 Manual Call Point")
                    Gui.SetCount(callPoint, "12")

                    Assert.Equal("12  -  3X000 Manual Call Point", callPoint.Text)
                    Assert.Equal("3X000 Devices - 12 devices", callPoint.Parent.Text)
                    Assert.StartsWith("Loop 1 - 12 Devices", loopNodes(1).Text)
                End Sub)
    End Sub

    <Fact>
    Public Sub CountsOverTheTypeOrGroupOrLoopMaximumAreRefused()
        Gui.Run(Sub()
                    Dim main = Gui.Fresh()
                    Dim detector = Gui.Node(main.TreeView1, "S-Quad Multisensor Detector")
                    Dim refused = Gui.Answer("Device Count Exceeded")
                    ' 128 is one over the type's 127 maximum, so the count is refused and stays 0.
                    Gui.SetCount(detector, "128")
                    Assert.True(refused.Seen)
                    Assert.Equal("0  -  S-Quad Multisensor Detector", detector.Text)

                    ' After 20 input interfaces, the output interface's maximum is 12, so 13 is
                    ' refused and its stored quantity stays 0.
                    Gui.SetCount(Gui.Node(main.TreeView1, "S4-34410 Single Channel Input Interface (inc. zone)"), "20")
                    Dim output = Gui.Node(main.TreeView1, "S4-34420 Single Channel Output Interface")
                    refused = Gui.Answer("Device Count Exceeded")
                    Assert.Contains("(Maximum: 12)", Gui.SetCount(output, "13").Text)
                    Assert.True(refused.Seen)
                    ' The node's Tag serves as the device index into deviceQuantities.
                    Assert.Equal(0, loopArray(1).deviceQuantities(output.Tag))
                    Gui.SetCount(output, "12")
                    Assert.Equal("12  -  S4-34420 Single Channel Output Interface", output.Text)

                    ' 20 + 12 + 95 = 127 fills the loop, so a single call point is refused with
                    ' the loop message and the total stays 127.
                    Gui.SetCount(detector, "95")
                    Dim callPoint = Gui.Node(main.TreeView1, "S-Quad Manual Call Point")
                    refused = Gui.Answer("Loop Device Count Exceeded")
                    Gui.SetCount(callPoint, "1")
                    Assert.True(refused.Seen)
                    Assert.Equal("0  -  S-Quad Manual Call Point", callPoint.Text)
                    Assert.Equal(127, loopArray(1).totalDeviceCount)
                End Sub)
    End Sub

    <Fact>
    Public Sub OverloadedLoopAndPanelTurnRedWithWarnings()
        Gui.Run(Sub()
                    Dim main = Gui.Fresh()
                    Dim sounder = Gui.Node(main.TreeView1, "S-Quad Loop Sounder")
                    Dim callPoint = Gui.Node(main.TreeView1, "3X000 Manual Call Point")
                    Gui.SetCount(sounder, "25")
                    Dim noWarning = Gui.Answer("Loop 1 Overloaded")
                    Gui.SetCount(callPoint, "12")
                    ' The unused reply is stopped so its timer cannot answer a later Loop 1
                    ' Overloaded dialog that is meant for loopWarning.
                    noWarning.Timer.Stop()
                    Assert.False(noWarning.Seen)
                    Assert.Equal("Loop 1 - 37 Devices, Standby units: 22,  Alarm units: 972", loopNodes(1).Text)
                    Assert.Equal("Alarm:         21.893W", main.lblalarm.Text)
                    Gui.SetCount(callPoint, "0")

                    ' 26 sounders keep the loop node black, and 27 is the first count that warns.
                    Gui.SetCount(sounder, "26")
                    Assert.Equal(Color.Black, loopNodes(1).ForeColor)

                    Dim loopWarning = Gui.Answer("Loop 1 Overloaded")
                    Gui.SetCount(sounder, "27")
                    Assert.True(loopWarning.Seen)
                    Assert.Equal(Color.Red, loopNodes(1).ForeColor)
                    Assert.Equal(Color.Black, nanoNode.ForeColor)

                    Dim panelWarning = Gui.Answer("Nano Panel Overloaded")
                    ' At 100 sounders both warnings appear. Each reply matches by title, so
                    ' registration order need not follow the order of the dialogs.
                    Gui.Answer("Loop 1 Overloaded")
                    Gui.SetCount(sounder, "100")
                    Assert.True(panelWarning.Seen)
                    Assert.Equal(Color.Red, nanoNode.ForeColor)

                    ' Switching to the 90 minute alarm recalculates and raises the panel warning
                    ' again, so it is answered before the click.
                    Gui.Answer("Nano Panel Overloaded")
                    main.MinutesToolStripMenuItem2.PerformClick()
                    Assert.StartsWith("-4 Hours", main.lblStandby.Text)
                    Assert.Equal(0, main.ProgressBarStandby.Value)
                    Assert.Equal(Color.Red, main.lblStandby.ForeColor)
                End Sub)
    End Sub

    <Fact>
    Public Sub ADeviceFileThatEndsMidRecordIsSkipped()
        Gui.Run(Sub()
                    ' deviceTypeCount and deviceArray are shared program state. They are copied
                    ' here and restored in Finally so the reload does not carry into other tests.
                    Dim types = deviceTypeCount
                    Dim devices = CType(deviceArray.Clone(), VariablesPanel.deviceStructure())
                    Dim truncated = Path.Combine(Application.StartupPath, "devices", "zz-truncated.txt")
                    ' The first six lines of an existing device file end partway through a record.
                    File.WriteAllLines(truncated, File.ReadAllLines(Path.Combine(Application.StartupPath, "devices", "squad-mcp.txt")).Take(6))
                    Try
                        Dim skipped = Gui.Answer("NanoBSC")
                        readDeviceTypes()
                        Assert.True(skipped.Seen)
                        ' Counting in-use entries from index 1 shows that the reload added no type
                        ' for the truncated file.
                        Assert.Equal(types, Enumerable.Range(1, deviceTypeCount).Count(Function(index) deviceArray(index).inuse))
                    Finally
                        File.Delete(truncated)
                        deviceTypeCount = types
                        deviceArray = devices
                    End Try
                End Sub)
    End Sub

    <Fact>
    Public Sub ShowDeviceInformationGivesTheDeviceFigures()
        Gui.Run(Sub()
                    Dim main = Gui.Fresh()
                    Gui.RightClick(Gui.Node(main.TreeView1, "S-Quad Multisensor Detector"))
                    Dim info = Gui.Answer("Loop Device Information")
                    main.ShowDeviceInformationToolStripMenuItem.PerformClick()

                    Assert.True(info.Seen)
                    For Each figure In {"S-Quad Multisensor Detector", "300uA", "3000uA", "0.75", "7.5", "127"}
                        ' Both sides are wrapped in vbLf so each figure must match a whole control
                        ' text, including the first and last lines.
                        Assert.Contains(vbLf & figure & vbLf, vbLf & info.Text & vbLf)
                    Next
                End Sub)
    End Sub
End Class
