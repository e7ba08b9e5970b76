' Lets the user build up an alarm panel's configuration as a tree and works out its current draw
' and standby figures. The tree holds the panel, its master alarm circuits, an aux supply, the
' fitted loop cards with a node per device type, and any RS485 repeat panels. Quantities and
' currents are entered through modal dialogs. Every change then runs calcCurrents and redraws the
' affected node texts from shared state such as loopArray, loopFitted, loopCount, repeatCount,
' masterAlarmCurrents, alarmTime and configSaved. Node Tags carry the lookups: a loop number on
' loop and category nodes, a device type index on device nodes, and a fixed string on circuit
' nodes. Configurations are saved and loaded as one value per line in .cfg files, and reports are
' written as column-padded text.
Imports System.IO

Public Class frmMain

    ''' <summary>
    ''' End stops the whole process as soon as the main window has closed, so any other open forms
    ''' go with it.
    ''' </summary>
    Private Sub frmMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        End
    End Sub

    ''' <summary>
    ''' Rebuilds the tree's fixed part from empty: the panel root, master alarms and aux supply. The
    ''' panel is left selected because addCard_Click only adds a loop while the selected node's text
    ''' is "Nano Panel". Callers such as frmMain_Load and NewConfiguration rely on this before they
    ''' call addCard_Click.
    ''' </summary>
    Private Sub initialiseTree()
        TreeView1.Nodes.Clear()

        nanoNode = TreeView1.Nodes.Add("Nano Panel", "Nano Panel", "Nano", "Nano")
        ' The 84mA shown here is the same main control board figure that writeFullReport prints.
        nanoNode.ToolTipText = "Main control board current: " & 84 & "mA"
        nanoNode.ContextMenuStrip = Me.ContextMenuCompact
        TreeView1.SelectedNode = nanoNode

        addMasterAlarms()
        addAuxSupply()

    End Sub

    ''' <summary>
    ''' Startup order matters. The device arrays are sized from deviceTypeCount only after
    ''' readDeviceTypes has run. The folders must exist before any file dialog points at them. The
    ''' tree must exist, with the panel selected, before addCard_Click fits loop 1.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        readDeviceTypes()

        Dim I As Integer
        ' Each loop's quantity array runs from 0 to deviceTypeCount, but only indices 1 and up are
        ' used, matching the 1-based device type numbers.
        For I = 1 To maxLoopCardCount
            ReDim loopArray(I).deviceQuantities(deviceTypeCount)
        Next I
        ' These per-loop node arrays are indexed by loop number, which starts at 1, so slot 0 is
        ' never filled.
        ReDim loopNodes(0 To maxLoopCardCount)
        ReDim squadDeviceNode(0 To maxLoopCardCount)
        ReDim squadInterfaceNode(0 To maxLoopCardCount)
        ReDim scubedNode(0 To maxLoopCardCount)
        ReDim node3x000(0 To maxLoopCardCount)

        ' deviceNodes(loop, deviceType) gives direct access to a device node without searching the
        ' tree; addDevicesToLoop fills it and constructTree reads it.
        ReDim deviceNodes(0 To maxLoopCardCount, deviceTypeCount)

        createUserDirectories()

        initialiseTree()

        addCard_Click()
        defaultStrings()

        ' alarmTime is held in hours and shown in minutes, so 0.5 is displayed as "+ 30 minutes
        ' alarm".
        alarmTime = 0.5
        lblAlarmTime.Text = "+ " & alarmTime * 60 & " minutes alarm"

        ProgressBarStandby.ForeColor = System.Drawing.Color.Green
        lblStandby.ForeColor = System.Drawing.Color.Green

        ' addCard_Click has just marked the configuration unsaved; it is reset here so a fresh
        ' start does not prompt on exit.
        configSaved = True

        EN54Part14 = True
        BS5839Part1 = True

        calcCurrents()

        ' Moving the selection away and back makes the final assignment to nanoNode a real change,
        ' so AfterSelect runs for it and the selection ends on the panel.
        TreeView1.SelectedNode = masterAlarmsNode
        TreeView1.SelectedNode = nanoNode

    End Sub

    ''' <summary>
    ''' Gives a new loop node its four category nodes and a device node for every device type marked
    ''' inuse. Each node goes under the category named by its treeViewCatagory. The loop number is
    ''' read from the loop node's Tag, so that Tag must be set before this is called.
    ''' </summary>
    Private Sub addDevicesToLoop(ByVal loopNode As TreeNode)
        Dim devCount As Integer, loopNum As Integer
        Dim newNode As TreeNode
        Dim groupString As String

        loopNum = loopNode.Tag

        ' Each category key has the form "Loop N-<category>", and updateCatagoryNode matches on
        ' exactly these keys. Any change to them must be made in both places.
        squadInterfaceNode(loopNum) = loopNode.Nodes.Add("Loop " & loopNum & "-S-Quad Interfaces", "S-Quad Interfaces", "interface", "interface")
        squadDeviceNode(loopNum) = loopNode.Nodes.Add("Loop " & loopNum & "-S-Quad Devices", "S-Quad Devices", "squad", "squad")
        scubedNode(loopNum) = loopNode.Nodes.Add("Loop " & loopNum & "-S-Cubed Devices", "S-Cubed Devices", "scubed", "scubed")
        node3x000(loopNum) = loopNode.Nodes.Add("Loop " & loopNum & "-3X000 Devices", "3X000 Devices", "34000", "34000")


        ' Category nodes carry their loop's number so device handlers can read the loop from a
        ' device node's Parent.Tag.
        squadInterfaceNode(loopNum).Tag = loopNode.Tag
        squadDeviceNode(loopNum).Tag = loopNode.Tag
        scubedNode(loopNum).Tag = loopNode.Tag
        node3x000(loopNum).Tag = loopNode.Tag

        For devCount = 1 To deviceTypeCount

            If deviceArray(devCount).inuse Then

                groupString = deviceArray(devCount).treeViewCatagory

                ' Each device node's key is its description, and its text starts as "0  -
                ' description". Later code rebuilds the text as quantity & "  -  " & description,
                ' so the format has to stay the same.
                Select Case groupString
                    Case "S-Quad Devices"
                        newNode = squadDeviceNode(loopNum).Nodes.Add(deviceArray(devCount).description, "0  -  " & deviceArray(devCount).description, deviceArray(devCount).treeViewImage, deviceArray(devCount).treeViewImage)
                    Case "S-Quad Interfaces"
                        newNode = squadInterfaceNode(loopNum).Nodes.Add(deviceArray(devCount).description, "0  -  " & deviceArray(devCount).description, deviceArray(devCount).treeViewImage, deviceArray(devCount).treeViewImage)
                    Case "S-Cubed Devices"
                        newNode = scubedNode(loopNum).Nodes.Add(deviceArray(devCount).description, "0  -  " & deviceArray(devCount).description, deviceArray(devCount).treeViewImage, deviceArray(devCount).treeViewImage)
                    Case "3X000 Devices"
                        newNode = node3x000(loopNum).Nodes.Add(deviceArray(devCount).description, "0  -  " & deviceArray(devCount).description, deviceArray(devCount).treeViewImage, deviceArray(devCount).treeViewImage)
                    ' A device whose category matches none of the four cases goes directly under
                    ' the loop node with the "unknown" image. Such a node sits one level higher
                    ' than the others.
                    Case Else
                        newNode = loopNode.Nodes.Add(deviceArray(devCount).description, "0  -  " & deviceArray(devCount).description, "unknown")
                End Select

                ' Device types that are not inuse get no node, so their deviceNodes entries are
                ' left unset.
                deviceNodes(loopNode.Tag, devCount) = newNode

                newNode.ContextMenuStrip = Me.ContextMenuDevices
                newNode.ToolTipText = deviceArray(devCount).tooltip
                ' The device node's Tag is the device type index. AfterSelect, KeyPress, SetDevice
                ' and updateCatagoryNode all use it to index deviceArray and deviceQuantities.
                newNode.Tag = devCount
            End If

        Next devCount


    End Sub

    ''' <summary>
    ''' Fills the device information form with the selected node's device record, using the node's
    ''' Tag as an index into deviceArray.
    ''' </summary>
    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        Dim tempNode As TreeNode
        tempNode = TreeView1.SelectedNode
        ' Any runtime error while converting the Tag or reading the record jumps to the end label,
        ' so the label updates stop at that point instead of raising. This covers nodes such as
        ' the circuit nodes, whose Tags are strings.
        On Error GoTo End_TreeView1_AfterSelect
        currentSelection = tempNode.Tag
        deviceInfo.lblProduct.Text = deviceArray(currentSelection).description
        deviceInfo.lblQuiescentCurrent.Text = deviceArray(currentSelection).quiescentCurrent & "uA"
        deviceInfo.lblAlarmCurrent.Text = deviceArray(currentSelection).alarmCurrent & "uA"

        deviceInfo.lblQuiescentLoadUnits.Text = deviceArray(currentSelection).quiescentUnits
        deviceInfo.lblAlarmLoadUnits.Text = deviceArray(currentSelection).alarmUnits

        deviceInfo.lblMaxOnLoop.Text = deviceArray(currentSelection).constraint

End_TreeView1_AfterSelect:
    End Sub

    ''' <summary>
    ''' Recounts a loop's total from scratch by summing its quantities over device types 1 to
    ''' deviceTypeCount; quantities 3, 0 and 5, for example, give 8.
    ''' </summary>
    Public Sub totalDeviceCount(ByVal loopNum As Integer)
        Dim devCount As Integer
        loopArray(loopNum).totalDeviceCount = 0
        For devCount = 1 To deviceTypeCount
            loopArray(loopNum).totalDeviceCount += loopArray(loopNum).deviceQuantities(devCount)
        Next devCount

    End Sub

    ''' <summary>
    ''' Rewrites a loop node's text and tooltip from loopArray. Callers run calcCurrents first so
    ''' the load unit and current figures are up to date.
    ''' </summary>
    Private Sub updateLoopNode(ByVal loopNum As Integer)
        Dim toolTipString, TextString As String
        totalDeviceCount(loopNum)
        TextString = "Loop " & loopNum & " - " & loopArray(loopNum).totalDeviceCount
        TextString += " Devices, "

        TextString += "Standby units: "
        ' The load units are formatted with "####" so only whole digits are shown, with no
        ' separators.
        TextString += Format(loopArray(loopNum).quiescentLoadUnits, "####") & ",  Alarm units: " & Format(loopArray(loopNum).alarmLoadUnits, "####")

        loopNodes(loopNum).Text = TextString

        ' The "#.##mA" pattern shows at most two decimals with the unit appended, so 12.3 is shown
        ' as "12.3mA".
        toolTipString = "Loop quiescent current: " & Format(loopArray(loopNum).quiescentCurrentFromLoop, "#.##mA") & ",  Loop alarm current: " & Format(loopArray(loopNum).alarmCurrentFromLoop, "#.##mA")
        loopNodes(loopNum).ToolTipText = toolTipString


    End Sub

    Private Sub ShowDeviceInformationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowDeviceInformationToolStripMenuItem.Click
        deviceInfo.ShowDialog()
    End Sub

    ''' <summary>
    ''' Adds one repeat panel under the panel node, up to maxRS485repeats. A refused add still marks
    ''' the configuration unsaved and recalculates.
    ''' </summary>
    Private Sub AddRS485RepeatPanelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddRS485RepeatPanelToolStripMenuItem.Click

        Dim repeatNode As TreeNode

        If repeatCount < maxRS485repeats Then
            repeatNode = nanoNode.Nodes.Add("RS485 Repeat Panel", "RS485 Repeat Panel", "Repeat", "Repeat")
            repeatCount += 1

            repeatNode.ContextMenuStrip = Me.ContextMenuRS485
            repeatNode.ToolTipText = "RS485 Repeat Panel current: Quiescent " & 35 & "mA / Alarm " & 65 & "mA"
            ' A repeat panel loads the aux supply, so its current is checked again after each add.
            checkAuxSupply()
        Else
            MsgBox("Only " & maxRS485repeats & " RS485 Repeat Panel(s) can be Nano powered", MsgBoxStyle.Information, "RS485 Repeat Panel Count")
        End If

        configSaved = False
        calcCurrents()

    End Sub

    ''' <summary>
    ''' Acts on the selected node. TreeView1_MouseUp has already moved the selection to the
    ''' right-clicked node, and this menu is attached only to repeat panel nodes.
    ''' </summary>
    Private Sub RemoveRS485RepeatPanelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveRS485RepeatPanelToolStripMenuItem.Click
        Dim tempNode As TreeNode
        tempNode = Me.TreeView1.SelectedNode
        repeatCount -= 1
        tempNode.Remove()

        configSaved = False

        calcCurrents()
    End Sub

    ''' <summary>
    ''' The loop card's Tag is its slot number. Clearing loopFitted for that slot frees it for the
    ''' next addCard_Click.
    ''' </summary>
    Private Sub RemoveLoopCardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim tempNode As TreeNode
        tempNode = Me.TreeView1.SelectedNode
        loopFitted(tempNode.Tag) = False
        loopCount -= 1
        tempNode.Remove()

        configSaved = False

        calcCurrents()
    End Sub


    ''' <summary>
    ''' Lets the user type a quantity straight onto a device node. A digit key opens the input
    ''' dialog with that digit already entered, then the node, its category and its loop are
    ''' refreshed, and the selection moves on to the next device.
    ''' </summary>
    Private Sub TreeView1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TreeView1.KeyPress
        Dim loopNum As Integer
        Dim tempNode As TreeNode
        Dim parentNode As TreeNode

        If Not TreeView1.SelectedNode Is Nothing Then
            tempNode = TreeView1.SelectedNode
            ' Only level 3 nodes are handled here: panel, then loop, then category, then device.
            ' Devices placed straight under a loop sit at level 2 and are ignored.
            If tempNode.Level = 3 Then

                parentNode = tempNode.Parent
                ' The parent category node carries the loop number in its Tag.
                loopNum = parentNode.Tag

                currentSelection = tempNode.Tag
                ' IsNumeric accepts only digit characters here; any other key is swallowed without
                ' opening the dialog.
                If IsNumeric(e.KeyChar) Then
                    TreeView1.Enabled = False
                    input.setLoopNum(loopNum)

                    ' The caret is placed after the typed digit so further digits are added after
                    ' it rather than before it.
                    input.txtInput.Text = e.KeyChar
                    input.txtInput.SelectionStart = 1
                    Dim dialogueBoxResult As DialogResult

                    dialogueBoxResult = input.ShowDialog()
                    ' On OK the node text is rebuilt from the stored quantity, so it shows
                    ' whatever value the dialog left in loopArray.
                    If dialogueBoxResult = Windows.Forms.DialogResult.OK Then
                        tempNode.Text = loopArray(loopNum).deviceQuantities(currentSelection) & "  -  " & deviceArray(currentSelection).description
                        configSaved = False
                    End If

                    ' This refresh runs whether or not the dialog was cancelled. The order
                    ' matters: currents first, then the loop check, then the category and loop
                    ' texts that show the new figures.
                    calcCurrents()

                    checkLoop(loopNum)

                    updateCatagoryNode(parentNode)
                    updateLoopNode(loopNum)

                    ' Moving to the next sibling lets quantities be entered one after another down
                    ' the list.
                    If Not tempNode.NextNode Is Nothing Then
                        TreeView1.SelectedNode = tempNode.NextNode
                    End If

                    TreeView1.Enabled = True
                    TreeView1.Focus()


                End If
            End If
        End If
        ' Every key press is marked handled, so the tree's own handling of typed characters never
        ' runs.
        e.Handled = True
    End Sub

    ''' <summary>
    ''' A right click selects the node under the pointer. Context menu handlers that read
    ''' SelectedNode therefore act on the clicked node, not the previous selection.
    ''' </summary>
    Private Sub TreeView1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeView1.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim tn As TreeNode = Me.TreeView1.GetNodeAt(e.X, _
                e.Y)
            If Not (tn Is Nothing) Then
                Me.TreeView1.SelectedNode = tn
            End If
        End If
    End Sub


    ''' <summary>
    ''' The four alarm time items behave as one radio group: each handler checks itself, clears the
    ''' other three and sets alarmTime in hours. This one sets 0.5, shown as 30 minutes.
    ''' </summary>
    Private Sub MinutesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MinutesToolStripMenuItem.Click
        MinutesToolStripMenuItem.Checked = True
        MinutesToolStripMenuItem1.Checked = False
        MinutesToolStripMenuItem2.Checked = False
        MinutesToolStripMenuItem3.Checked = False
        alarmTime = 0.5
        lblAlarmTime.Text = "+ " & alarmTime * 60 & " minutes alarm"

        configSaved = False

        calcCurrents()
    End Sub

    Private Sub MinutesToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MinutesToolStripMenuItem1.Click
        MinutesToolStripMenuItem.Checked = False
        MinutesToolStripMenuItem1.Checked = True
        MinutesToolStripMenuItem2.Checked = False
        MinutesToolStripMenuItem3.Checked = False
        ' One hour, shown as "+ 60 minutes alarm".
        alarmTime = 1
        lblAlarmTime.Text = "+ " & alarmTime * 60 & " minutes alarm"

        configSaved = False

        calcCurrents()
    End Sub

    Private Sub MinutesToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MinutesToolStripMenuItem2.Click
        MinutesToolStripMenuItem.Checked = False
        MinutesToolStripMenuItem1.Checked = False
        MinutesToolStripMenuItem2.Checked = True
        MinutesToolStripMenuItem3.Checked = False
        ' 1.5 hours, shown as "+ 90 minutes alarm".
        alarmTime = 1.5
        lblAlarmTime.Text = "+ " & alarmTime * 60 & " minutes alarm"

        configSaved = False

        calcCurrents()
    End Sub

    Private Sub MinutesToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MinutesToolStripMenuItem.Checked = False
        MinutesToolStripMenuItem1.Checked = False
        MinutesToolStripMenuItem2.Checked = False
        MinutesToolStripMenuItem3.Checked = True
        ' Two hours, shown as "+ 120 minutes alarm".
        alarmTime = 2
        lblAlarmTime.Text = "+ " & alarmTime * 60 & " minutes alarm"

        configSaved = False

        calcCurrents()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        exitApplication()
    End Sub

    ''' <summary>
    ''' If the configuration is unsaved and the user answers No, this returns without doing
    ''' anything. Otherwise End stops the process at once.
    ''' </summary>
    Private Sub exitApplication()
        Dim result As DialogResult

        If configSaved = False Then
            result = MsgBox("Any unsaved configuration data will be lost. Are you sure?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Exit Nano Battery Standby Calculator?")
            If result = Windows.Forms.DialogResult.Yes Then
                End
            End If
        Else
            End
        End If
    End Sub

    ''' <summary>
    ''' Runs the three calculations in this fixed order, with the standby calculation after both
    ''' current totals. Every handler that changes the configuration calls it.
    ''' </summary>
    Private Sub calcCurrents()
        calcTotalAlarmCurrent(nanoNode)
        calcTotalQuiescentCurrent()
        calcStandby()
    End Sub

    Private Sub SaveConfigurationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveConfigurationToolStripMenuItem.Click

        SaveFileDialog1.InitialDirectory = configFolder
        SaveFileDialog1.Title = "Save System Configuration"
        SaveFileDialog1.Filter = "System configuration files (*.cfg)|*.cfg"
        SaveFileDialog1.FilterIndex = 1
        ' The name is cleared before the dialog opens, so an empty name after it closes means the
        ' dialog was cancelled and nothing is written.
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.ShowDialog()
        Dim saveFileName As String
        saveFileName = SaveFileDialog1.FileName
        If SaveFileDialog1.FileName <> "" Then
            saveConfiguration(saveFileName)
        End If
    End Sub

    ''' <summary>
    ''' Writes the configuration as one value per line, replacing any existing file.
    ''' openConfiguration reads the lines back by position, so the two must list the same fields in
    ''' the same order.
    ''' </summary>
    Private Sub saveConfiguration(ByVal fileName As String)
        Dim loopNum As Integer, devCount As Integer
        Dim filewriter As StreamWriter
        filewriter = New StreamWriter(fileName)

        ' The first three lines are a header that openConfiguration reads and discards.
        filewriter.Write(Application.CompanyName & vbCrLf)
        filewriter.Write(Application.ProductName & vbCrLf)
        filewriter.Write(Application.ProductVersion & vbCrLf)

        filewriter.Write(txtSite.Text & vbCrLf)
        filewriter.Write(txtContractor.Text & vbCrLf)

        ' Numbers are written with a point whatever the culture, as Val reads them back.
        filewriter.Write(alarmTime.ToString(Globalization.CultureInfo.InvariantCulture) & vbCrLf)

        ' One True/False line per loop slot, written as text so CBool can read it back.
        For loopNum = 1 To maxLoopCardCount
            filewriter.Write(loopFitted(loopNum) & vbCrLf)
        Next loopNum

        ' The aux supply current is not written.
        filewriter.Write(repeatCount & vbCrLf)
        filewriter.Write(masterAlarmCurrents(1).ToString(Globalization.CultureInfo.InvariantCulture) & vbCrLf)
        filewriter.Write(masterAlarmCurrents(2).ToString(Globalization.CultureInfo.InvariantCulture) & vbCrLf)
        filewriter.Write(accFitted & vbCrLf)

        ' Quantities are written for loops 1 to loopCount, deviceTypeCount lines each. With two
        ' loop slots, three device types and one loop, the file has 3 + 2 + 1 + 2 + 1 + 2 + 1 + 3
        ' = 15 lines.
        For loopNum = 1 To loopCount

            For devCount = 1 To deviceTypeCount
                filewriter.Write(loopArray(loopNum).deviceQuantities(devCount) & vbCrLf)
            Next devCount
        Next loopNum

        ' Only after the file is closed is the configuration marked saved.
        filewriter.Close()
        configSaved = True

    End Sub

    Private Sub AboutToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem1.Click

        ' The main window is hidden, not closed, so closing it does not end the program while the
        ' About form is shown.
        fade(Me, True)

        Me.Hide()
        FormAbout.Show()

    End Sub

    ''' <summary>
    ''' Writes a plain-text summary: site, repeat panels, alarm time, master alarm currents, device
    ''' totals per loop and the standby figures.
    ''' </summary>
    Private Sub writeShortReport(ByVal filename As String)
        Dim filewriter As StreamWriter
        filewriter = New StreamWriter(filename)

        filewriter.Write(Application.CompanyName & vbCrLf)
        filewriter.Write(Application.ProductName & vbCrLf)
        filewriter.Write("Version: " & Application.ProductVersion & vbCrLf)
        filewriter.Write(vbCrLf)


        filewriter.Write("Site details: -" & vbCrLf)
        ' Labels are padded to 50 columns by pack so the values line up in one column.
        filewriter.Write(pack("Site name:", 50) & txtSite.Text & vbCrLf)
        filewriter.Write(pack("Contractor:", 50) & txtContractor.Text & vbCrLf)
        filewriter.Write(vbCrLf)

        filewriter.Write("Cards and Repeat Panels: -" & vbCrLf)
        filewriter.Write(pack("Repeat panels:", 50) & repeatCount & vbCrLf)
        filewriter.Write(vbCrLf)

        filewriter.Write(pack("Alarm Time:", 50) & alarmTime * 60 & " minutes" & vbCrLf)
        filewriter.Write(vbCrLf)

        filewriter.Write("Master alarm currents: -" & vbCrLf)
        filewriter.Write(pack("Circuit 1 current:", 50) & masterAlarmCurrents(1) & "mA" & vbCrLf)
        filewriter.Write(pack("Circuit 2 current:", 50) & masterAlarmCurrents(2) & "mA" & vbCrLf)
        filewriter.Write(vbCrLf)

        Dim loopNum As Integer
        For loopNum = 1 To loopCount
            filewriter.Write("------------------------------------------------------------------------------" & vbCrLf)
            filewriter.Write(vbCrLf)
            filewriter.Write("Loop " & loopNum & vbCrLf)
            ' This prints the total stored in loopArray; it is not recounted here.
            filewriter.Write(loopArray(loopNum).totalDeviceCount & " Devices" & vbCrLf)
            filewriter.Write(vbCrLf)
        Next loopNum

        filewriter.Write("------------------------------------------------------------------------------" & vbCrLf)
        filewriter.Write(vbCrLf)

        filewriter.Write("Standby: -" & vbCrLf)
        ' The standby lines copy the form's label text, so the report shows the figures from the
        ' last calcCurrents.
        filewriter.Write(pack("Standby time:", 50) & lblStandby.Text & vbCrLf)
        filewriter.Write(pack("Capacity for 24hrs:", 50) & lbl24hrs.Text & vbCrLf)
        filewriter.Write(pack("Capacity for 72hrs:", 50) & lbl72hrs.Text & vbCrLf)

        filewriter.Write(vbCrLf)

        filewriter.Write("------------------------------------------------------------------------------" & vbCrLf)
        filewriter.Write(vbCrLf)

        ' The compliance line depends only on the BS5839Part1 flag as it stands when the report is
        ' written.
        If BS5839Part1 = True Then
            filewriter.Write("This system meets the standby requirements of BS5839-Pt1:2002" & vbCrLf)
        Else
            filewriter.Write("This system does not meet the standby requirements of BS5839-Pt1:2002" & vbCrLf)
        End If

        filewriter.Write(vbCrLf)
        filewriter.Write("-- End of short report --" & vbCrLf)
        filewriter.Close()

    End Sub

    ''' <summary>
    ''' Pads a string with trailing spaces to the given width; "Site name:" is 10 characters, so a
    ''' width of 50 adds 40 spaces.
    ''' </summary>
    Private Function pack(ByVal tempString As String, ByVal length As Integer) As String
        Dim numSpaces As Integer, lengthString As Integer

        lengthString = Len(tempString)

        numSpaces = length - lengthString

        If numSpaces <= 0 Then pack = tempString

        Dim I As Integer
        ' When numSpaces is zero or negative this loop runs no times, so a string already at or
        ' past the width comes back unchanged, never cut short.
        For I = 1 To numSpaces
            tempString = tempString & " "
        Next

        pack = tempString

    End Function

    ''' <summary>
    ''' Uses the same cancel check as the configuration save: an empty file name means no report is
    ''' written.
    ''' </summary>
    Private Sub GenerateShortReportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GenerateShortReportToolStripMenuItem.Click
        SaveFileDialog1.InitialDirectory = shortReportsFolder
        SaveFileDialog1.Title = "Save Short Report"
        SaveFileDialog1.Filter = "Short report files (*.txt)|*.txt"
        SaveFileDialog1.FilterIndex = 1
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.ShowDialog()
        Dim saveFileName As String
        saveFileName = SaveFileDialog1.FileName
        If SaveFileDialog1.FileName <> "" Then
            writeShortReport(saveFileName)
        End If
    End Sub

    ''' <summary>
    ''' Same dialog pattern as the short report, but it starts in the full reports folder.
    ''' </summary>
    Private Sub GenerateFullReportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GenerateFullReportToolStripMenuItem.Click
        SaveFileDialog1.InitialDirectory = fullReportsFolder
        SaveFileDialog1.Title = "Save Full Report"
        SaveFileDialog1.Filter = "Full report files (*.txt)|*.txt"
        SaveFileDialog1.FilterIndex = 1
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.ShowDialog()
        Dim saveFileName As String
        saveFileName = SaveFileDialog1.FileName
        If SaveFileDialog1.FileName <> "" Then
            writeFullReport(saveFileName)
        End If
    End Sub


    ''' <summary>
    ''' Starts one level above both report folders, so short and full reports can both be reached.
    ''' </summary>
    Private Sub OpenReportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenReportToolStripMenuItem.Click
        OpenFileDialog1.InitialDirectory = bscFolder & "\System"
        OpenFileDialog1.Title = "Open Report"
        OpenFileDialog1.Filter = "Report files (*.txt)|*.txt"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.ShowDialog()
        Dim openFileName As String
        openFileName = OpenFileDialog1.FileName
        If OpenFileDialog1.FileName <> "" Then
            ' The path is wrapped in quotes so Notepad gets it as one argument even when it
            ' contains spaces.
            Shell("notepad """ & openFileName & """", AppWinStyle.NormalFocus, False)
        End If
    End Sub


    ''' <summary>
    ''' Fits a loop card in the lowest free slot under the selected panel node, builds its category
    ''' and device nodes, and recalculates. At startup, with the panel selected, the first call
    ''' fills slot 1.
    ''' </summary>
    Private Sub addCard_Click()
        'Adds a card to the currently selected group
        Dim tempGroup As TreeNode
        Dim tempLoop As TreeNode
        Dim I As Integer
        Dim N As Integer


        tempGroup = TreeView1.SelectedNode
        If tempGroup IsNot Nothing Then
            ' The check is on the node's text, so the panel node's text must stay "Nano Panel" for
            ' cards to be added.
            If tempGroup.Text = "Nano Panel" Then

                If loopCount <= maxLoopCardCount Then
                    ' Finds the first slot whose loopFitted is False, marks it fitted and zeroes
                    ' its quantities, so a reused slot starts empty.
                    For I = 1 To maxLoopCardCount
                        If loopFitted(I) = False Then
                            loopFitted(I) = True
                            For N = 1 To deviceTypeCount
                                loopArray(I).deviceQuantities(N) = 0
                            Next N
                            ' N doubles as the inner loop counter, so it is set to the chosen slot
                            ' after the zeroing loop and before leaving.
                            N = I
                            Exit For
                        End If
                    Next I
                    loopCount += 1
                    ' The loop node's key is "Loop N" and its Tag is N, the slot number that
                    ' addDevicesToLoop and later handlers read.
                    tempLoop = tempGroup.Nodes.Add("Loop " & N, "Loop " & N & " - 0 Devices", "Card", "Card")
                    tempLoop.Tag = N
                    loopNodes(N) = tempLoop

                    addDevicesToLoop(tempLoop)

                    ' Sort puts the panel's child nodes in order of their text.
                    TreeView1.Sort()


                    configSaved = False

                    calcCurrents()

                Else 'Cannot add a loop 
                    MsgBox("The maximum number of loops has been reached.", MsgBoxStyle.Information, "Maximum Loops Fitted")
                End If
            Else
                MsgBox("Nano Panel not selected", MsgBoxStyle.Information, "Incorrect Node")
            End If
        Else
            MsgBox("Current node is nothing", MsgBoxStyle.Information, "No Node")
        End If

    End Sub

    ''' <summary>
    ''' Sums the quantities of a category's child device nodes into its text; children with
    ''' quantities 4 and 2 give "S-Quad Devices - 6 devices".
    ''' </summary>
    Private Sub updateCatagoryNode(ByVal parentNode As TreeNode)
        Dim totalDevices As Integer
        Dim tempNode As TreeNode
        Dim loopNum As Integer

        loopNum = parentNode.Tag

        ' Each child's Tag is its device type index, and the category's own Tag is the loop
        ' number.
        For Each tempNode In parentNode.Nodes
            totalDevices += loopArray(loopNum).deviceQuantities(tempNode.Tag)
        Next

        ' The key is matched against the keys addDevicesToLoop built; a node matching none of the
        ' four keeps its text.
        Select Case parentNode.Name
            Case ("Loop " & loopNum & "-S-Quad Interfaces")
                parentNode.Text = "S-Quad Interfaces - " & totalDevices & " devices"

            Case ("Loop " & loopNum & "-S-Quad Devices")
                parentNode.Text = "S-Quad Devices - " & totalDevices & " devices"

            Case ("Loop " & loopNum & "-S-Cubed Devices")
                parentNode.Text = "S-Cubed Devices - " & totalDevices & " devices"

            Case ("Loop " & loopNum & "-3X000 Devices")
                parentNode.Text = "3X000 Devices - " & totalDevices & " devices"

        End Select

    End Sub

    ''' <summary>
    ''' Like the short report, but it lists the quantity of every device type on every loop, zeros
    ''' and unused types included, and adds the fixed board and repeat panel currents.
    ''' </summary>
    Private Sub writeFullReport(ByVal filename As String)
        Dim filewriter As StreamWriter
        filewriter = New StreamWriter(filename)
        Dim devCount As Integer, loopNum As Integer

        filewriter.Write(Application.CompanyName & vbCrLf)
        filewriter.Write(Application.ProductName & vbCrLf)
        filewriter.Write("Version: " & Application.ProductVersion & vbCrLf)
        filewriter.Write(vbCrLf)


        filewriter.Write("Site details: -" & vbCrLf)
        filewriter.Write(pack("Site name:", 50) & txtSite.Text & vbCrLf)
        filewriter.Write(pack("Contractor:", 50) & txtContractor.Text & vbCrLf)
        filewriter.Write(vbCrLf)

        filewriter.Write("Cards and Repeat Panels: -" & vbCrLf)
        filewriter.Write(pack("Integrated Loops", 50) & loopCount & vbCrLf)
        filewriter.Write(pack("Repeat panels:", 50) & repeatCount & vbCrLf)
        filewriter.Write(pack("Alarm Time:", 50) & alarmTime * 60 & " minutes" & vbCrLf)
        filewriter.Write(vbCrLf)


        For loopNum = 1 To loopCount
            filewriter.Write("------------------------------------------------------------------------------" & vbCrLf)
            filewriter.Write(vbCrLf)

            filewriter.Write("Loop " & loopNum & " devices: -" & vbCrLf)

            For devCount = 1 To deviceTypeCount
                ' Descriptions are padded to 76 columns so the quantities sit in a column at the
                ' right.
                filewriter.Write(pack(deviceArray(devCount).description, 76) & loopArray(loopNum).deviceQuantities(devCount) & vbCrLf)

            Next devCount
            filewriter.Write(vbCrLf)
        Next loopNum

        filewriter.Write("------------------------------------------------------------------------------" & vbCrLf)
        filewriter.Write(vbCrLf)

        filewriter.Write("System Current Consumptions: -" & vbCrLf)
        filewriter.Write(vbCrLf)

        filewriter.Write(pack("Main control board: ", 50) & 84 & "mA" & vbCrLf)

        ' The repeat panel currents grow with the count: two panels give 70mA quiescent and 130mA
        ' alarm.
        filewriter.Write(pack("Repeat panel quiescent: ", 50) & 35 * repeatCount & "mA" & vbCrLf)
        filewriter.Write(pack("Repeat panel alarm: ", 50) & 65 * repeatCount & "mA" & vbCrLf)

        filewriter.Write(vbCrLf)

        filewriter.Write("------------------------------------------------------------------------------" & vbCrLf)
        filewriter.Write(vbCrLf)

        filewriter.Write("Master alarm currents: -" & vbCrLf)
        filewriter.Write(vbCrLf)
        filewriter.Write(pack("Circuit 1 current:", 50) & masterAlarmCurrents(1) & "mA" & vbCrLf)
        filewriter.Write(pack("Circuit 2 current:", 50) & masterAlarmCurrents(2) & "mA" & vbCrLf)

        filewriter.Write(vbCrLf)

        filewriter.Write("------------------------------------------------------------------------------" & vbCrLf)
        filewriter.Write(vbCrLf)

        filewriter.Write("Standby: -" & vbCrLf)
        filewriter.Write(pack("Standby time:", 50) & lblStandby.Text & vbCrLf)
        filewriter.Write(pack("Capacity for 24hrs:", 50) & lbl24hrs.Text & vbCrLf)
        filewriter.Write(pack("Capacity for 72hrs:", 50) & lbl72hrs.Text & vbCrLf)
        filewriter.Write(vbCrLf)

        filewriter.Write("------------------------------------------------------------------------------" & vbCrLf)
        filewriter.Write(vbCrLf)

        If BS5839Part1 = True Then
            filewriter.Write("This system meets the standby requirements of BS5839-Pt1:2002" & vbCrLf)
        Else
            filewriter.Write("This system does not meet the standby requirements of BS5839-Pt1:2002" & vbCrLf)
        End If

        filewriter.Write(vbCrLf)
        filewriter.Write("-- End of full report --" & vbCrLf)

        filewriter.Close()

    End Sub

    ''' <summary>
    ''' Reads a file written by saveConfiguration back into the shared state, line by line in the
    ''' same order. It then rebuilds the whole tree and checks each loop.
    ''' </summary>
    Private Sub openConfiguration(ByVal fileName As String)
        Dim readFile As StreamReader
        readFile = New StreamReader(fileName)
        Dim tempString As String
        Dim loopNum As Integer, devCount As Integer

        ' The three header lines are read and discarded without any check.
        tempString = readFile.ReadLine()
        tempString = readFile.ReadLine()
        tempString = readFile.ReadLine()

        txtSite.Text = readFile.ReadLine()
        txtContractor.Text = readFile.ReadLine()

        ' Val reads the value with a point as the decimal mark, matching how saveConfiguration
        ' writes it.
        alarmTime = Val(readFile.ReadLine())

        lblAlarmTime.Text = "+ " & alarmTime * 60 & " minutes alarm"

        ' Each branch sets the alarm time menu ticks to match the loaded value, one block per
        ' supported alarm time.
        If alarmTime = 0 Then
            MinutesToolStripMenuItem3.Checked = True
            MinutesToolStripMenuItem.Checked = False
            MinutesToolStripMenuItem1.Checked = False
            MinutesToolStripMenuItem2.Checked = False
            MinutesToolStripMenuItem3.Checked = False
        ElseIf alarmTime = 0.5 Then
            MinutesToolStripMenuItem3.Checked = False
            MinutesToolStripMenuItem.Checked = True
            MinutesToolStripMenuItem1.Checked = False
            MinutesToolStripMenuItem2.Checked = False
            MinutesToolStripMenuItem3.Checked = False
        ElseIf alarmTime = 1 Then
            MinutesToolStripMenuItem3.Checked = False
            MinutesToolStripMenuItem.Checked = False
            MinutesToolStripMenuItem1.Checked = True
            MinutesToolStripMenuItem2.Checked = False
            MinutesToolStripMenuItem3.Checked = False
        ElseIf alarmTime = 1.5 Then
            MinutesToolStripMenuItem3.Checked = False
            MinutesToolStripMenuItem.Checked = False
            MinutesToolStripMenuItem1.Checked = False
            MinutesToolStripMenuItem2.Checked = True
            MinutesToolStripMenuItem3.Checked = False
        ElseIf alarmTime = 2 Then
            MinutesToolStripMenuItem3.Checked = False
            MinutesToolStripMenuItem.Checked = False
            MinutesToolStripMenuItem1.Checked = False
            MinutesToolStripMenuItem2.Checked = False
            MinutesToolStripMenuItem3.Checked = True
        End If

        ' loopCount is rebuilt by counting the fitted flags, not read from the file.
        loopCount = 0

        For loopNum = 1 To maxLoopCardCount

            loopFitted(loopNum) = CBool(readFile.ReadLine())
            If loopFitted(loopNum) Then
                loopCount += 1
            End If

        Next loopNum

        ' These fields are read in the same order saveConfiguration wrote them.
        repeatCount = Val(readFile.ReadLine())
        masterAlarmCurrents(1) = Val(readFile.ReadLine())
        masterAlarmCurrents(2) = Val(readFile.ReadLine())
        accFitted = CBool(readFile.ReadLine())

        ' Quantities are read into loops 1 to loopCount, deviceTypeCount lines per loop.
        For loopNum = 1 To loopCount

            For devCount = 1 To deviceTypeCount
                loopArray(loopNum).deviceQuantities(devCount) = Val(readFile.ReadLine())
            Next devCount
        Next loopNum


        readFile.Close()
        ' The configuration is marked saved before the tree is rebuilt.
        configSaved = True
        constructTree()

        ' Each loop is checked only after constructTree, so the loop nodes and current figures are
        ' already in place.
        For loopNum = 1 To loopCount
            checkLoop(loopNum)
        Next

    End Sub

    Private Sub OpenConfigurationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenConfigurationToolStripMenuItem.Click
        OpenFileDialog1.InitialDirectory = configFolder
        OpenFileDialog1.Title = "Open System Configuration"
        OpenFileDialog1.Filter = "System configuration files (*.cfg)|*.cfg"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.ShowDialog()
        Dim openFileName As String
        openFileName = OpenFileDialog1.FileName
        If OpenFileDialog1.FileName <> "" Then
            openConfiguration(openFileName)
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the whole tree from the shared state after a load: the fixed nodes, fitted loops,
    ''' repeat panels, circuit texts and device quantities. It then recalculates and refreshes every
    ''' loop and category text.
    ''' </summary>
    Private Sub constructTree()
        Dim loopCount1 As Integer
        Dim loopNode As TreeNode
        Dim deviceCount As Integer
        Dim loopNumber As Integer
        Dim textString As String

        ' initialiseTree also calls addAuxSupply, which sets the aux current back to 0.
        initialiseTree()


        ' Loop nodes are created for fitted slots in slot order, each with its device nodes, using
        ' the same keys and Tags as addCard_Click.
        For loopCount1 = 1 To maxLoopCardCount

            If loopFitted(loopCount1) = True Then
                loopNode = nanoNode.Nodes.Add("Loop " & loopCount1, "Loop " & loopCount1 & " - 0 Devices", "Card", "Card")
                loopNode.Tag = loopCount1
                loopNodes(loopCount1) = loopNode

                addDevicesToLoop(loopNode)

                TreeView1.Sort()

            End If

        Next loopCount1

        ' Repeat panel nodes are rebuilt from repeatCount alone, without the aux supply check that
        ' AddRS485 makes.
        For loopCount1 = 1 To repeatCount
            loopNode = nanoNode.Nodes.Add("RS485 Repeat Panel", "RS485 Repeat Panel", "Repeat", "Repeat")
            loopNode.ContextMenuStrip = Me.ContextMenuRS485
            loopNode.ToolTipText = "RS485 Repeat Panel current: Quiescent " & 35 & "mA / Alarm " & 65 & "mA"

        Next loopCount1

        Dim nodeArray() As TreeNode
        ' Find searches the whole tree by key, so this relies on the "Master Alarms" and "Circuit
        ' 1/2" keys that addMasterAlarms sets.
        nodeArray = TreeView1.Nodes.Find("Master Alarms", True)
        nodeArray(0).ToolTipText = "Master alarms total current: " & masterAlarmCurrents(1) + masterAlarmCurrents(2) & "mA"

        'master alarms node
        nodeArray = TreeView1.Nodes.Find("Circuit 1", True)
        nodeArray(0).Text = "Circuit 1: " & masterAlarmCurrents(1) & "mA"
        nodeArray(0).ToolTipText = "Master alarms circuit 1 current: " & masterAlarmCurrents(1) & "mA"

        nodeArray = TreeView1.Nodes.Find("Circuit 2", True)
        nodeArray(0).Text = "Circuit 2: " & masterAlarmCurrents(2) & "mA"
        nodeArray(0).ToolTipText = "Master alarms circuit 2 current: " & masterAlarmCurrents(2) & "mA"

        ' Only nonzero quantities are written back into the device node texts. Zero quantities
        ' keep the "0  -  description" text from addDevicesToLoop.
        For loopNumber = 1 To loopCount
            'rebuild the devices
            For deviceCount = 1 To deviceTypeCount
                If loopArray(loopNumber).deviceQuantities(deviceCount) <> 0 Then
                    deviceNodes(loopNumber, deviceCount).Text = loopArray(loopNumber).deviceQuantities(deviceCount) & "  -  " & deviceArray(deviceCount).description
                End If
            Next deviceCount

            totalDeviceCount(loopNumber)

            ' This loop text is provisional; updateLoopNode rewrites it after calcCurrents with
            ' fresh load units.
            textString = "Loop " & loopNumber & " - " & loopArray(loopNumber).totalDeviceCount
            textString += " Devices,  "

            textString += "Standby units: "
            textString += Format(loopArray(loopNumber).quiescentLoadUnits, "####") & ",  Alarm units: " & Format(loopArray(loopNumber).alarmLoadUnits, "####")

            loopNodes(loopNumber).Text = textString

        Next loopNumber

        calcCurrents()

        ' Each category's text is refreshed by walking the loop node's children.
        For loopCount1 = 1 To loopCount
            updateLoopNode(loopCount1)
            For Each loopNode In loopNodes(loopCount1).Nodes
                updateCatagoryNode(loopNode)
            Next loopNode

        Next loopCount1


        ' Same select-away-and-back as at load, so AfterSelect runs for the panel node.
        TreeView1.SelectedNode = masterAlarmsNode
        TreeView1.SelectedNode = nanoNode

    End Sub

    ''' <summary>
    ''' Clears everything back to one empty loop, asking first only if the configuration is unsaved.
    ''' </summary>
    Private Sub NewConfigurationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewConfigurationToolStripMenuItem.Click
        Dim returnValue As DialogResult

        If configSaved = False Then
            returnValue = MsgBox("Any unsaved configuration data will be lost. Are you sure?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Clear The Current Configuration")
        Else
            returnValue = Windows.Forms.DialogResult.Yes
        End If

        If returnValue = Windows.Forms.DialogResult.Yes Then
            ' initialiseTree leaves the panel selected, and clearVariables frees every slot and
            ' zeroes loopCount, so addCard_Click then fits loop 1. addCard_Click also leaves the
            ' configuration marked unsaved.
            defaultStrings()
            initialiseTree()
            clearVariables()

            loopFitted(1) = False
            addCard_Click()

            calcCurrents()

            TreeView1.SelectedNode = masterAlarmsNode
            TreeView1.SelectedNode = nanoNode
        End If
    End Sub

    ''' <summary>
    ''' Resets the counts, master alarm currents, fitted flags and quantities, and sets both
    ''' standard flags True. alarmTime and accFitted keep their values.
    ''' </summary>
    Private Sub clearVariables()
        Dim LoopCount1 As Integer
        Dim devCount As Integer

        loopCount = 0
        repeatCount = 0

        For LoopCount1 = 1 To maxMasterAlarms
            masterAlarmCurrents(LoopCount1) = 0
        Next

        ' Every slot is cleared, not just the fitted ones, so stale quantities cannot return when
        ' a slot is reused.
        For LoopCount1 = 1 To maxLoopCardCount
            loopFitted(LoopCount1) = False
            For devCount = 1 To deviceTypeCount
                loopArray(LoopCount1).deviceQuantities(devCount) = 0
            Next devCount
        Next LoopCount1

        EN54Part14 = True
        BS5839Part1 = True

    End Sub

    ''' <summary>
    ''' Blanks the site fields and puts placeholder text in the current and standby labels.
    ''' </summary>
    Private Sub defaultStrings()
        txtContractor.Text = ""
        txtSite.Text = ""

        lblquiescent.Text = "Quiescent: 0mA"
        lblalarm.Text = "Alarm: 0mA"

        lbl24hrs.Text = "N/A"
        lbl72hrs.Text = "N/A"
        lblStandby.Text = "N/A"


    End Sub

    ''' <summary>
    ''' exitApplication ends the process if the user agrees.
    ''' </summary>
    Private Sub frmMain_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'close the application, do not close this window.
        exitApplication()
        ' Reached only when the user declined to exit, so the window stays open.
        e.Cancel = True

    End Sub

    Private Sub ViewReleaseNotesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewReleaseNotesToolStripMenuItem.Click
        Dim fileName As String
        ' The release notes are read from a folder under the program's startup path.
        fileName = Application.StartupPath & "\ReleaseNotes\releases.txt"

        Shell("notepad """ & fileName & """", AppWinStyle.NormalFocus, False)
    End Sub

    ''' <summary>
    ''' Sets up the user's NanoBatteryStandby folder under My Documents, with System\Configs,
    ''' System\ShortReports and System\FullReports beneath it. It stores the paths the file dialogs
    ''' start in. CreateDirectory does nothing if a folder exists and creates any missing parents.
    ''' </summary>
    Private Sub createUserDirectories()
        bscFolder = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        bscFolder += "\NanoBatteryStandby"

        IO.Directory.CreateDirectory(bscFolder)

        configFolder = bscFolder & "\System\Configs"
        shortReportsFolder = bscFolder & "\System\ShortReports"
        fullReportsFolder = bscFolder & "\System\FullReports"

        IO.Directory.CreateDirectory(configFolder)
        IO.Directory.CreateDirectory(shortReportsFolder)
        IO.Directory.CreateDirectory(fullReportsFolder)

    End Sub

    Private Sub SwitchToInterfaceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The form is shown before initialise is called on it.
        frmInterface.Show()
        frmInterface.initialise()

    End Sub

    Private Sub addAuxSupply()
        ' The key "Aux supply" stays fixed while the text changes once a current is set. The new
        ' node shows no current, so none is counted until one is set; a .cfg holds none.
        auxSupplyCurrent = 0
        auxSupplyNode = nanoNode.Nodes.Add("Aux supply", "Aux Supply (24V)", "circuit", "circuit")
        auxSupplyNode.ContextMenuStrip = Me.ContextMenuSetCurrent
        auxSupplyNode.Tag = "Aux supply"

    End Sub

    ''' <summary>
    ''' Adds the two master alarm circuit nodes. Their keys are what constructTree finds them by,
    ''' and their Tags are the strings SetCircuitCurrent matches.
    ''' </summary>
    Private Sub addMasterAlarms()
        Dim node1 As TreeNode, node2 As TreeNode

        masterAlarmsNode = nanoNode.Nodes.Add("Master Alarms", "Master Alarms", "Sounder", "Sounder")
        node1 = masterAlarmsNode.Nodes.Add("Circuit 1", "Circuit 1", "circuit", "circuit")
        node2 = masterAlarmsNode.Nodes.Add("Circuit 2", "Circuit 2", "circuit", "circuit")

        node1.ContextMenuStrip = Me.ContextMenuSetCurrent
        node2.ContextMenuStrip = Me.ContextMenuSetCurrent

        ' These Tags are passed to inputMA.setDescription and matched in SetCircuitCurrent, so the
        ' same strings must be kept in all three places.
        node1.Tag = "Master alarm circuit 1"
        node2.Tag = "Master alarm circuit 2"


    End Sub

    ''' <summary>
    ''' Opens the current dialog for the selected circuit node, then redraws that node from the
    ''' stored current and recalculates. The dialog's result is not checked, so the redraw and
    ''' recalculation always run.
    ''' </summary>
    Private Sub SetCircuitCurrentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetCircuitCurrentToolStripMenuItem.Click
        Dim tempNode As TreeNode, nodeArray As TreeNode()


        tempNode = TreeView1.SelectedNode
        TreeView1.Enabled = False

        ' The node's Tag string tells the dialog which circuit is being set.
        inputMA.setDescription(tempNode.Tag)

        inputMA.ShowDialog()

        ' The text comes from the stored currents, not the dialog, so it shows whatever value the
        ' dialog left.
        Select Case tempNode.Tag
            Case "Master alarm circuit 1"
                tempNode.Text = "Circuit 1: " & masterAlarmCurrents(1) & "mA"
                tempNode.ToolTipText = "Master alarms circuit 1 current: " & masterAlarmCurrents(1) & "mA"

                nodeArray = TreeView1.Nodes.Find("Master Alarms", True)
                ' The + is evaluated before the &, so 100 and 50 give "150mA", not "10050mA".
                nodeArray(0).ToolTipText = "Master alarms total current: " & masterAlarmCurrents(1) + masterAlarmCurrents(2) & "mA"

            Case "Master alarm circuit 2"
                tempNode.Text = "Circuit 2: " & masterAlarmCurrents(2) & "mA"
                tempNode.ToolTipText = "Master alarms circuit 2 current: " & masterAlarmCurrents(2) & "mA"

                nodeArray = TreeView1.Nodes.Find("Master Alarms", True)
                nodeArray(0).ToolTipText = "Master alarms total current: " & masterAlarmCurrents(1) + masterAlarmCurrents(2) & "mA"

            Case "Aux supply"
                tempNode.Text = "Aux supply: " & auxSupplyCurrent & "mA"
                tempNode.ToolTipText = "Aux supply current: " & auxSupplyCurrent & "mA"

        End Select

        calcCurrents()
        configSaved = False
        TreeView1.Enabled = True

    End Sub

    ''' <summary>
    ''' Resets the aux current to 0 when it leaves less than 65mA of MAX_AUX_SUPPLY free; 65 is the
    ''' alarm figure in the repeat panel tooltip. If MAX_AUX_SUPPLY were 500, any current above 435
    ''' would be reset.
    ''' </summary>
    Private Sub checkAuxSupply()
        If auxSupplyCurrent > (MAX_AUX_SUPPLY - 65) Then
            MsgBox("Aux supply exceeded with RS485 repeat panel attached. Aux supply current will be set to 0mA.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Aux Supply Exceeded")
            auxSupplyCurrent = 0
            auxSupplyNode.Text = "Aux supply: " & auxSupplyCurrent & "mA"
            auxSupplyNode.ToolTipText = "Aux supply current: " & auxSupplyCurrent & "mA"

        End If

    End Sub

    Private Sub ShowMainsPoweredInterfaceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowMainsPoweredInterfaceToolStripMenuItem.Click
        frmInterface.Show()
        frmInterface.initialise()
    End Sub

    ''' <summary>
    ''' The context menu version of TreeView1_KeyPress: the same dialog and refresh, but the input
    ''' starts empty and the selection stays put.
    ''' </summary>
    Private Sub SetDeviceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetDeviceToolStripMenuItem.Click
        Dim tempNode As TreeNode, parentNode As TreeNode
        Dim loopNum As Integer

        ' There is no level check. The devices menu is attached only to device nodes, and a device
        ' node's parent, whether a category or a loop, carries the loop number in its Tag.
        tempNode = Me.TreeView1.SelectedNode

        parentNode = tempNode.Parent
        loopNum = parentNode.Tag

        currentSelection = tempNode.Tag

        TreeView1.Enabled = False
        input.txtInput.Text = ""
        input.setLoopNum(loopNum)
        Dim dialogueBoxResult As DialogResult
        dialogueBoxResult = input.ShowDialog()

        If dialogueBoxResult = Windows.Forms.DialogResult.OK Then
            tempNode.Text = loopArray(loopNum).deviceQuantities(currentSelection) & "  -  " & deviceArray(currentSelection).description
            configSaved = False
        End If

        calcCurrents()

        ' Refreshed in the same order as the key press path: currents, loop check, then category
        ' and loop texts.
        checkLoop(loopNum)

        updateCatagoryNode(parentNode)
        updateLoopNode(loopNum)

        TreeView1.Enabled = True

    End Sub
End Class
