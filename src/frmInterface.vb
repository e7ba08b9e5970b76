Imports System.IO
Public Class frmInterface
    Dim inputCount, sectorCount, unusedCount, zoneCount As Integer
    Dim channelUsageCount As Integer = 0 ' This simply checks to see how many of the channels have been used.
    Dim totalSectorCurrent As Double = 0
    Dim interfaceQuiescentCurrent As Double = 0
    Dim interfaceAlarmCurrent As Double = 0
    Dim interfaceQuiescentPower As Double = 0
    Dim interfaceAlarmPower As Double = 0
    Public interfaceReportsFolder, interfaceConfigsFolder As String
    Dim alarmTime As Double = 0.5
    Dim auxSupplyInUse As Boolean = False
    Const INTERFACE_QUIESCENT_CURRENT As Double = 20
    Const INTERFACE_ALARM_CURRENT As Double = 20

    Const MAX_CHANNEL_COUNT As Integer = 4
    Const THREE_DAY_TIME As Integer = 72 ' time in hours
    Const EN54PART14_TIME As Integer = 30 ' time in hours
    Const BS5839PART1_TIME As Integer = 24 ' time in hours

    ''' <summary>
    ''' The range is in mA. The aux current counts the same in quiescent and in alarm.
    ''' </summary>
    Const MAX_CURRENT_AUX As Double = 250 ' maximum aux current in mA 
    Const MIN_CURRENT_AUX As Double = 0 'minimum boosted current from battery in mA

    ''' <summary>
    ''' The sectors share this one limit between them, as well as each sector having its own
    ''' maximum.
    ''' </summary>
    Const TOTAL_CURRENT_SECTORS As Double = 500 ' maximum current for all sectors combined
    Const MAX_CURRENT_SECTOR As Double = 500 ' maximum current consumption for a sector is 500mA
    Const MIN_CURRENT_SECTOR As Double = 0 ' minimum current consumption for a sector is 0mA

    ''' <summary>
    ''' These are standby currents in mA for one zone.
    ''' </summary>
    Const MAX_CURRENT_ZONE As Double = 2.5 ' Max zone current in standby
    Const MIN_CURRENT_ZONE As Double = 0 ' Min zone current in standby

    Const INPUT_CURRENT As Double = 20 ' current consumption for an input or local input is 20mA

    Const ZONE_IN_ALARM_CURRENT As Double = 25.0 ' When a zone is in alarm, a maximum of 25mA can be drawn
    ' NB: the other sector channels draw their configured alarm current also.

    Dim interfaceNode, auxNode As TreeNode
    Dim interfaceConfigSaved As Object = False
    Dim Interface_EN54Part14 As Boolean
    Dim Interface_BS5839Part1 As Boolean
    ''' <summary>
    ''' Each channel keeps one of these in its TreeNode.Tag. Because this is a structure, reading
    ''' Tag gives a copy, so any change must be written back to Tag or it is lost. nodeName also
    ''' acts as the channel type in every Select Case, in save and load, so its strings must stay
    ''' unchanged.
    ''' </summary>
    Structure nodeDataStructure ' used for storing channel information when on tree
        Dim removable As Boolean
        Dim currentAdjustable As Boolean
        Dim combinedCurrent As Double
        Dim minCurrent, maxCurrent, qCurrent, aCurrent As Double
        Dim nodeName As String ' a very cheeky save in time... the name of the node the data is associated with. It also needs saving and is located here to ensure consistancy when saving

    End Structure
    Private Sub initialiseTree()
        ' this private sub initialises the project tree with a few preset objects.
        Dim nodeValues As nodeDataStructure

        inputCount = 0
        sectorCount = 0
        unusedCount = 0
        zoneCount = 0
        channelUsageCount = 0
        auxSupplyInUse = False
        totalSectorCurrent = 0
        ' Clearing these fires their TextChanged handlers, which mark the configuration unsaved.
        txtSite.Text = ""
        txtContractor.Text = ""
        With nodeValues
            ' The interface node cannot be removed, and its current cannot be set. Its 20mA is the
            ' starting value for both totals.
            .removable = False
            .maxCurrent = 0
            .minCurrent = 0
            .qCurrent = INTERFACE_QUIESCENT_CURRENT
            .aCurrent = INTERFACE_ALARM_CURRENT
            .currentAdjustable = False
            .nodeName = "Mains Powered Interface"
        End With


        ' now create tree
        TreeView1.Nodes.Clear()
        interfaceNode = TreeView1.Nodes.Add("interface", nodeValues.nodeName, "interface", "interface")
        interfaceNode.ToolTipText = "Interface tool tip"
        interfaceNode.ContextMenuStrip = ContextMenuInterface
        interfaceNode.ToolTipText = "Four channel interface"
        interfaceNode.Tag = nodeValues


    End Sub


    Private Sub frmInterface_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


    End Sub

    ''' <summary>
    ''' initialiseTree must run first, because setAlarmTime30mins calls updateCurrents, which reads
    ''' interfaceNode.Tag.
    ''' </summary>
    Public Sub initialise()
        initialiseTree()

        createUserDirectories()
        setAlarmTime30mins()

        updateCurrents()
        ' This is set last because clearing the text boxes and updateCurrents both mark the
        ' configuration unsaved. A fresh form would otherwise ask to save on exit.
        interfaceConfigSaved = True
    End Sub

    Private Function addInput() As TreeNode
        ' this Private Function adds an input channel
        Dim inputNode As TreeNode
        ' First ensure that all channels are not in use
        If channelUsageCount >= MAX_CHANNEL_COUNT Then
            MsgBox("Only " & MAX_CHANNEL_COUNT & " channels can be configured. Use remove then add.", MsgBoxStyle.Information, "Channel count exceeded")
            Return Nothing
        End If
        ' The counters only ever grow, so the keys Input1, Input2 and so on stay distinct after
        ' removals.
        inputCount = inputCount + 1
        channelUsageCount = channelUsageCount + 1
        Dim nodeValues As nodeDataStructure
        nodeValues.nodeName = "Input"
        nodeValues.qCurrent = INPUT_CURRENT
        nodeValues.aCurrent = INPUT_CURRENT
        inputNode = interfaceNode.Nodes.Add("Input" & inputCount, nodeValues.nodeName, "input", "input")
        nodeValues.removable = True ' save node specifics in tree object
        inputNode.Tag = nodeValues
        ' copy the global context menu to this new node

        inputNode.ContextMenuStrip = ContextMenuChannel
        inputNode.ToolTipText = "An input channel"
        Return inputNode


    End Function
    Private Function addSector() As TreeNode
        ' this private function adds a sector output channel
        Dim sectorNode As TreeNode
        ' First ensure that all channels are not in use
        If channelUsageCount >= MAX_CHANNEL_COUNT Then
            MsgBox("Only " & MAX_CHANNEL_COUNT & " channels can be configured. Use remove then add.", MsgBoxStyle.Information, "Channel count exceeded")
            Return Nothing
        End If
        sectorCount = sectorCount + 1
        channelUsageCount = channelUsageCount + 1
        Dim nodeValues As nodeDataStructure
        nodeValues.nodeName = "Sector"
        ' when adding a sector, set default to 0 so does not increment total above maximum set.

        sectorNode = interfaceNode.Nodes.Add("Sector" & sectorCount, nodeValues.nodeName & " - please set current", "sounder", "sounder")
        nodeValues.removable = True
        nodeValues.currentAdjustable = True
        nodeValues.maxCurrent = MAX_CURRENT_SECTOR
        nodeValues.minCurrent = MIN_CURRENT_SECTOR
        sectorNode.Tag = nodeValues
        sectorNode.ToolTipText = "A sector output"
        sectorNode.ContextMenuStrip = ContextMenuChannel
        Return sectorNode

    End Function
    Private Function addAuxSupply() As TreeNode
        ' this function adds an aux supply
        Dim nodeValues As nodeDataStructure

        ' int this function only one aux is allowed. Therefore, put a check in place to see if it has already been added
        If auxSupplyInUse Then
            Return Nothing
        End If
        nodeValues.nodeName = "Aux Supply"

        auxNode = interfaceNode.Nodes.Add("aux", nodeValues.nodeName & " - please set current", "circuit", "circuit")
        auxNode.ContextMenuStrip = ContextMenuChannel
        nodeValues.removable = True
        nodeValues.currentAdjustable = True
        nodeValues.maxCurrent = MAX_CURRENT_AUX 'max current from aux supply is 250mA
        nodeValues.minCurrent = MIN_CURRENT_AUX
        auxNode.Tag = nodeValues
        auxNode.ToolTipText = "A permanently on auxilliary supply"
        auxSupplyInUse = True 'can only add one aux supply
        Return auxNode
    End Function

    Private Sub AddAuxSupplyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddAuxSupplyToolStripMenuItem.Click
        addAuxSupply()
        TreeView1.ExpandAll()
        updateCurrents()
    End Sub

    Private Sub AddSectorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddSectorToolStripMenuItem.Click
        addSector()
        TreeView1.ExpandAll()
        updateCurrents()
    End Sub

    Private Sub AddUnusedToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddUnusedToolStripMenuItem.Click
        addUnused()
        TreeView1.ExpandAll()
        updateCurrents()
    End Sub

    Private Sub AddZoneToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddZoneToolStripMenuItem.Click
        addZone()
        TreeView1.ExpandAll()
        updateCurrents()
    End Sub

    Private Sub AddInputToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddInputToolStripMenuItem.Click
        addInput()
        TreeView1.ExpandAll()
        updateCurrents()
    End Sub
    Private Function addZone() As TreeNode
        ' this private function adds a detection zone channel
        Dim zoneNode As TreeNode
        ' First ensure that all channels are not in use
        If channelUsageCount >= MAX_CHANNEL_COUNT Then
            MsgBox("Only " & MAX_CHANNEL_COUNT & " channels can be configured. Use remove then add.", MsgBoxStyle.Information, "Channel count exceeded")
            Return Nothing
        End If
        zoneCount = zoneCount + 1
        channelUsageCount = channelUsageCount + 1
        Dim nodeValues As nodeDataStructure
        nodeValues.nodeName = "Zone"
        zoneNode = interfaceNode.Nodes.Add("Zone" & zoneCount, nodeValues.nodeName & " - please set current", "zone", "zone")
        nodeValues.removable = True
        nodeValues.currentAdjustable = True
        nodeValues.maxCurrent = MAX_CURRENT_ZONE
        nodeValues.minCurrent = MIN_CURRENT_ZONE
        zoneNode.Tag = nodeValues
        zoneNode.ContextMenuStrip = ContextMenuChannel

        zoneNode.ToolTipText = "A detection zone"
        Return zoneNode

    End Function

    Private Function addUnused() As TreeNode
        ' this private function adds an unused channel to the project
        Dim unusedNode As TreeNode
        Dim nodeValues As nodeDataStructure
        nodeValues.removable = True ' allow it to be removed (this begs the question - why is it in the tree for add/remove purposes.)
        nodeValues.currentAdjustable = False ' therefore current cannot be adjusted
        nodeValues.maxCurrent = 0
        nodeValues.minCurrent = 0
        nodeValues.nodeName = "Unused"
        ' First ensure that all channels are not in use
        If channelUsageCount >= MAX_CHANNEL_COUNT Then
            MsgBox("Only " & MAX_CHANNEL_COUNT & " channels can be configured. Use remove then add.", MsgBoxStyle.Information, "Channel count exceeded")
            Return Nothing
        End If
        unusedCount = unusedCount + 1
        channelUsageCount = channelUsageCount + 1
        unusedNode = interfaceNode.Nodes.Add("Unused" & unusedCount, nodeValues.nodeName, "unused", "unused")
        nodeValues.qCurrent = 0
        nodeValues.aCurrent = 0
        unusedNode.Tag = nodeValues
        unusedNode.ContextMenuStrip = ContextMenuChannel
        unusedNode.ToolTipText = "An unused channel"
        Return unusedNode
    End Function
    Private Sub RemoveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveToolStripMenuItem.Click
        ' this private sub removes the selected node from the tree
        Dim nodeValues As nodeDataStructure = TreeView1.SelectedNode.Tag
        If nodeValues.removable Then ' only remove node if it is allowed to be removed

            TreeView1.SelectedNode.Remove()
            ' The aux supply never took one of the four channels, so only other channels give one
            ' back.
            If nodeValues.nodeName <> "Aux Supply" Then channelUsageCount -= 1 ' the aux supply does not use a channel
            updateInterfaceCurrent()
            Select Case nodeValues.nodeName
                Case "Sector"
                    ' This returns the sector's share of the budget, so a new sector can use it.
                    totalSectorCurrent -= nodeValues.aCurrent
                Case "Aux Supply"

                    ' This allows a new aux supply to be added.
                    auxSupplyInUse = False
            End Select
        End If

        updateCurrents()
    End Sub
    Private Sub SetCurrentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetCurrentToolStripMenuItem.Click
        ' this private sub dictates the flow of operations when a user sets a current 
        Dim tempCurrent As Double
        Dim nodeValues As nodeDataStructure
        nodeValues = TreeView1.SelectedNode.Tag ' first we get the data associated with this particular node

        If nodeValues.currentAdjustable Then ' we only want to set the current if this node is adjustable.
            Select Case nodeValues.nodeName ' select statement ensures that the type of node to be adjusted is known, and any specific adjustments carried out.
                ' Sectors share one budget of TOTAL_CURRENT_SECTORS. This sector's old current is
                ' taken out of the running total first, so the allowance offered includes what it
                ' already had. For example, with sectors at 200mA and 150mA, editing the 150mA one
                ' gives a total of 200 and an allowance of 500 - 200 = 300mA.
                Case "Sector" ' we have a problem here because we have to set the total current based on this and other sectors that are already set into memmory.
                    ' first we must ensure that we remove the current for this sector from the interface and then regain the maximum settable current back.
                    totalSectorCurrent -= nodeValues.aCurrent
                    tempCurrent = (TOTAL_CURRENT_SECTORS - totalSectorCurrent) ' recalculate the current interface current based on the new node current
                    ' set the current to the current from this node in the treeview. 
                Case Else
                    tempCurrent = nodeValues.maxCurrent
            End Select

            ' The last argument is the remaining allowance. For anything other than a sector it is
            ' just the channel maximum.
            currentEntry.initialiseForm("Current Entry - " & nodeValues.nodeName, "Enter current: -", nodeValues.minCurrent, nodeValues.maxCurrent, nodeValues.aCurrent, tempCurrent)
            ' in the original software much of the computation was done in this subrutine.
            ' I want to encapsulate all information into a single form, so we take the final form values and assign them here.
            ' I think this means less code may end up in this form.
            Select Case nodeValues.nodeName ' the current entry form does most of the computation if the node is a sector or an aux
                Case "Sector"
                    ' A sector draws nothing in standby and only its set current in alarm. This is
                    ' why it is saved from aCurrent, not qCurrent.
                    nodeValues.qCurrent = 0
                    nodeValues.aCurrent = currentEntry.current

                    ' The new value goes back into the running total. This must pair with the
                    ' subtraction above, or the budget drifts on every edit.
                    totalSectorCurrent += currentEntry.current ' increment current total for all sectors that have been added
                Case "Aux Supply"
                    nodeValues.qCurrent = currentEntry.current
                    nodeValues.aCurrent = currentEntry.current ' aux supply quiescent and alarm current are the same.
                Case "Zone"
                    nodeValues.qCurrent = currentEntry.current
                    nodeValues.aCurrent = currentEntry.current
            End Select
            nodeValues.aCurrent = currentEntry.current
            TreeView1.SelectedNode.Text = nodeValues.nodeName & " - " & nodeValues.aCurrent & "mA" ' update the node name, add the current
            TreeView1.SelectedNode.Tag = nodeValues
            ' Do some calculations based on the current.
            updateCurrents() ' carry out the calculations to display the standby time
        End If
        Refresh()
    End Sub


    ''' <summary>
    ''' The order matters. Powers and standby are worked from the two totals, so the totals must be
    ''' recalculated first. Every call marks the configuration as unsaved.
    ''' </summary>
    Private Sub updateCurrents()
        interfaceQuiescentCurrent = calculateQuiescentCurrent()
        interfaceAlarmCurrent = calculateAlarmCurrent()
        calculatePowers()
        updateInterfaceCurrent()
        calculateStandby()
        interfaceConfigSaved = False ' if any modifications are made, set this to forcus that the program is configured but not saved.
    End Sub
    Private Sub calculatePowers()
        ' Currents are held in mA and the supply is taken as 24V. For example, 20mA gives 24 *
        ' 0.02 = 0.48W.
        interfaceQuiescentPower = battery_nominal_voltage * (interfaceQuiescentCurrent / 1000) ' calculate quiescent power
        interfaceAlarmPower = battery_nominal_voltage * (interfaceAlarmCurrent / 1000) ' calculate alarm power

        lblquiescent.Text = Format(interfaceQuiescentPower, "Quiescent: ##0.000W")
        lblalarm.Text = Format(interfaceAlarmPower, "Alarm:        ##0.000W")

    End Sub
    Private Sub calculateStandby()
        ' this private sub calculates the standby time
        'also calculates the battery needed time for 24 hrs and 72 hrs. (after calculing standby time)
        Dim requirements As Double

        ' Currents are converted from mA to A here. alarmTime is in hours.
        requirements = batterySubCalc(interfaceQuiescentCurrent / 1000, interfaceAlarmCurrent / 1000, 2.1, alarmTime)

        lblStandby.Text = convertTime(requirements)

        ' The bar's maximum is 100, so anything above 72 hours is pinned at 100 rather than scaled
        ' past the limit.
        If requirements > THREE_DAY_TIME Then
            ProgressBarStandby.Value = 100
            ProgressBarStandby.ForeColor = Color.Green
            ToolTip1.SetToolTip(ProgressBarStandby, "Exceeds EN54 part 14 and BS5839 part 1 requirements")
            ToolTip1.SetToolTip(lblStandby, "Exceeds EN54 part 14 and BS5839 part 1 requirements")
            lblStandby.ForeColor = Color.Green
            Interface_EN54Part14 = True
            Interface_BS5839Part1 = True
        Else
            ' The bar is scaled to 72 hours. For example, 36 hours of standby shows as 50.
            ' A negative time, an alarm load larger than the battery can give, shows as 0.
            ProgressBarStandby.Value = Math.Max(0, (requirements / THREE_DAY_TIME) * 100)

            ' The below-24 test must come before the below-30 test. In this order, under 24 fails
            ' both standards, 24 to under 30 meets BS5839 only, and 30 or more meets both. The
            ' flags set here are what the report prints.
            If requirements < BS5839PART1_TIME Then
                ProgressBarStandby.ForeColor = Color.Red
                lblStandby.ForeColor = Color.Red
                ToolTip1.SetToolTip(ProgressBarStandby, "Fails to meet EN54 part 14 and BS5839 part 1 requirements")
                ToolTip1.SetToolTip(lblStandby, "Fails EN54 part 14 and BS5839 part 1 requirements")
                Interface_EN54Part14 = False
                Interface_BS5839Part1 = False
            ElseIf requirements < EN54PART14_TIME Then
                ProgressBarStandby.ForeColor = Color.Orange
                lblStandby.ForeColor = Color.OrangeRed
                ToolTip1.SetToolTip(ProgressBarStandby, "Fails to meet EN54 part 14 but meets BS5839 part 1 requirements")
                ToolTip1.SetToolTip(lblStandby, "Fails to meet EN54 part 14 but meets BS5839 part 1 requirements")
                Interface_EN54Part14 = False
                Interface_BS5839Part1 = True
            Else
                ProgressBarStandby.ForeColor = Color.Green
                lblStandby.ForeColor = Color.Green
                ToolTip1.SetToolTip(ProgressBarStandby, "Exceeds EN54 part 14 and BS5839 part 1 requirements")
                ToolTip1.SetToolTip(lblStandby, "Exceeds EN54 part 14 and BS5839 part 1 requirements")
                Interface_EN54Part14 = True
                Interface_BS5839Part1 = True
            End If
        End If
        ' generate requirements for 24hrs and 72hrs.
        requirements = battery24(interfaceQuiescentCurrent / 1000, interfaceAlarmCurrent / 1000, alarmTime)
        lbl24hrs.Text = Format(requirements, "##0.##Ah") & " for 24Hrs"
        requirements = battery72(interfaceQuiescentCurrent / 1000, interfaceAlarmCurrent / 1000, alarmTime)
        lbl72hrs.Text = Format(requirements, "##0.##Ah") & " for 72Hrs"
    End Sub
    Private Function calculateQuiescentCurrent() As Double
        ' this function calculates the quiescent current of the system.
        Dim objNode As TreeNode
        Dim nodeValues As nodeDataStructure = interfaceNode.Tag
        ' This is a plain sum of every channel's quiescent current. For example, the interface at
        ' 20, a zone at 2 and aux at 100 give 122mA, which is 2.928W.
        calculateQuiescentCurrent = nodeValues.qCurrent 'start off with the interface current. The interface is the only unremovable node that cannot have its current set.

        For Each objNode In interfaceNode.Nodes
            nodeValues = objNode.Tag
            calculateQuiescentCurrent = calculateQuiescentCurrent + nodeValues.qCurrent

        Next objNode

    End Function
    Private Function calculateAlarmCurrent() As Double
        ' this function calculates the alarm current of the system.
        Dim objNode As TreeNode
        Dim zoneInAlarm As Boolean = False 'only add the zone alarm current once regardless of its number
        Dim nodeValues As nodeDataStructure = interfaceNode.Tag


        calculateAlarmCurrent = nodeValues.qCurrent 'start off with the interface current. The interface is the only unremovable node that cannot have its current set.
        ' zones must be set to alarm current in case of alarm
        For Each objNode In interfaceNode.Nodes
            nodeValues = objNode.Tag
            ' Only the first zone in the list is taken as in fire and counts ZONE_IN_ALARM_CURRENT
            ' in place of its own current. Later zones add their set current. For example, two
            ' zones set to 2mA add 25 + 2 = 27mA to the alarm total.
            If nodeValues.nodeName = "Zone" And zoneInAlarm = False Then
                zoneInAlarm = True
                calculateAlarmCurrent = calculateAlarmCurrent + ZONE_IN_ALARM_CURRENT
            Else
                calculateAlarmCurrent = calculateAlarmCurrent + nodeValues.aCurrent
            End If
        Next objNode

    End Function

    Private Sub updateInterfaceCurrent()
        Dim nodeValues As nodeDataStructure = interfaceNode.Tag
        interfaceNode.Text = nodeValues.nodeName & Format(interfaceQuiescentCurrent, "  -  Quiescent : ####.#mA  -  ")
        interfaceNode.Text = interfaceNode.Text & Format(interfaceAlarmCurrent, "Alarm : ####.#mA")
    End Sub
    Private Sub MinutesToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MinutesToolStripMenuItem1.Click
        setAlarmTime30mins()
    End Sub

    Private Sub MinutesToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MinutesToolStripMenuItem2.Click
        setAlarmTime60mins()
    End Sub

    Private Sub MinutesToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MinutesToolStripMenuItem3.Click
        setAlarmTime90mins()
    End Sub

    Private Sub MinutesToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MinutesToolStripMenuItem4.Click
        setAlarmTime120mins()
    End Sub
    Private Sub setAlarmTime30mins()
        MinutesToolStripMenuItem1.Checked = True
        MinutesToolStripMenuItem2.Checked = False
        MinutesToolStripMenuItem3.Checked = False
        MinutesToolStripMenuItem4.Checked = False
        alarmTime = 0.5
        lblAlarmTime.Text = "+ " & alarmTime * 60 & " minutes alarm"
        updateCurrents()

    End Sub
    Private Sub setAlarmTime60mins()
        MinutesToolStripMenuItem1.Checked = False
        MinutesToolStripMenuItem2.Checked = True
        MinutesToolStripMenuItem3.Checked = False
        MinutesToolStripMenuItem4.Checked = False
        alarmTime = 1
        lblAlarmTime.Text = "+ " & alarmTime * 60 & " minutes alarm"
        updateCurrents()
    End Sub
    Private Sub setAlarmTime90mins()
        MinutesToolStripMenuItem1.Checked = False
        MinutesToolStripMenuItem2.Checked = False
        MinutesToolStripMenuItem3.Checked = True
        MinutesToolStripMenuItem4.Checked = False
        alarmTime = 1.5
        lblAlarmTime.Text = "+ " & alarmTime * 60 & " minutes alarm"
        updateCurrents()
    End Sub
    Private Sub setAlarmTime120mins()
        MinutesToolStripMenuItem1.Checked = False
        MinutesToolStripMenuItem2.Checked = False
        MinutesToolStripMenuItem3.Checked = False
        MinutesToolStripMenuItem4.Checked = True
        alarmTime = 2
        lblAlarmTime.Text = "+ " & alarmTime * 60 & " minutes alarm"
        updateCurrents()
    End Sub

    Private Sub ReportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReportToolStripMenuItem.Click
    End Sub

    Private Sub OpenConfigurationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenConfigurationToolStripMenuItem.Click
        Dim fileName As String

        OpenFileDialog1.InitialDirectory = interfaceConfigsFolder
        OpenFileDialog1.Title = "Open Interface Configuration"
        OpenFileDialog1.Filter = "Interface configuration files (*.cfg)|*.cfg"
        OpenFileDialog1.FilterIndex = 1
        ' The name is emptied first, so a cancelled dialog leaves it empty and nothing is opened.
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.ShowDialog()
        fileName = OpenFileDialog1.FileName
        If OpenFileDialog1.FileName <> "" Then
            openConfiguration(fileName)
        End If
    End Sub

    Private Sub SaveConfigurationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveConfigurationToolStripMenuItem.Click

        Dim fileName As String

        SaveFileDialog1.InitialDirectory = interfaceConfigsFolder
        SaveFileDialog1.Title = "Save Interface Configuration"
        SaveFileDialog1.Filter = "Interface configuration files (*.cfg)|*.cfg"
        SaveFileDialog1.FilterIndex = 1
        ' The name is emptied first, so a cancelled dialog leaves it empty and nothing is written.
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.ShowDialog()
        fileName = SaveFileDialog1.FileName
        If SaveFileDialog1.FileName <> "" Then
            saveConfiguration(fileName)
        End If
    End Sub

    Private Sub OpenReportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenReportToolStripMenuItem.Click
        Dim fileName As String

        OpenFileDialog1.InitialDirectory = interfaceReportsFolder
        OpenFileDialog1.Title = "Open Report"
        OpenFileDialog1.Filter = "Report files (*.txt)|*.txt"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.ShowDialog()
        fileName = OpenFileDialog1.FileName
        If OpenFileDialog1.FileName <> "" Then
            ' The path is quoted so that folders with spaces reach notepad as one argument.
            Shell("notepad """ & fileName & """", AppWinStyle.NormalFocus)
        End If
    End Sub

    Private Sub createUserDirectories()
        ' this private sub creates all the required user directories if they do not exist. The directories will reside in My Documents.

        interfaceReportsFolder = bscFolder & "\Interface\Reports"
        interfaceConfigsFolder = bscFolder & "\Interface\Configs"

        ' If Does not exist, creates returns the same value as createDirectory
        ' if the directory exists, then returns the same value. If the direcory doesn't exist, the function would throw an exception and exit from this part of the code.
        ' I must remember always to make necessary user config directories. This will eliminate exceptions being thrown that could never be fixed.

        Directory.CreateDirectory(interfaceReportsFolder)
        Directory.CreateDirectory(interfaceConfigsFolder)
    End Sub


    Private Sub GenerateReportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GenerateReportToolStripMenuItem.Click
        Dim fileName As String

        'this should write the report in the interface reports folder

        SaveFileDialog1.InitialDirectory = interfaceReportsFolder
        SaveFileDialog1.Title = "Save Interface Report"
        SaveFileDialog1.Filter = "Interface report files (*.txt)|*.txt"
        SaveFileDialog1.FilterIndex = 1
        ' The name is emptied first, so a cancelled dialog leaves it empty and no report is
        ' written.
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.ShowDialog()
        fileName = SaveFileDialog1.FileName
        If SaveFileDialog1.FileName <> "" Then
            writeReport(fileName)
        End If

    End Sub
    Private Sub writeReport(ByVal filename As String)
        ' this sub writes the report to a text file.
        Dim objWriter As New System.IO.StreamWriter(filename)
        Dim objNode As TreeNode
        Dim nodeValues As nodeDataStructure
        Dim zoneInAlarm As Boolean = False

        objWriter.Write(Application.CompanyName & vbCrLf)
        objWriter.Write(Application.ProductName & vbCrLf)
        objWriter.Write("Version: " & Application.ProductVersion & vbCrLf)   'Write version number into file
        objWriter.Write(vbCrLf)
        objWriter.Write("----------------------------------------------------------------" & vbCrLf)
        objWriter.Write(vbCrLf)
        objWriter.Write("Mains Powered Interface Battery Standby")
        objWriter.Write(vbCrLf)
        objWriter.Write(vbCrLf)
        objWriter.Write("Site details: -" & vbCrLf)
        ' EN54PART14_TIME is used here only as a column width of 30.
        objWriter.Write(pack("Site name:", EN54PART14_TIME) & txtSite.Text & vbCrLf)
        objWriter.Write(pack("Contractor:", EN54PART14_TIME) & txtContractor.Text & vbCrLf)
        objWriter.Write(vbCrLf)
        objWriter.Write("----------------------------------------------------------------" & vbCrLf)
        objWriter.Write(vbCrLf)
        objWriter.Write(pack("Current consumptions: -", EN54PART14_TIME) & pack("Alarm", 10) & "Quiescent" & vbCrLf)
        objWriter.Write(vbCrLf)
        ' These match INTERFACE_ALARM_CURRENT and INTERFACE_QUIESCENT_CURRENT and must change with
        ' them.
        objWriter.Write(pack("Device", EN54PART14_TIME) & pack(Format(20, "##0.00mA"), 10) & Format(20, "##0.00mA") & vbCrLf) ' the interface current is fixed. 20mA alarm/ 20mA quiescent.
        'I could write a separate function that writes each node, but for the time being it should go here. This will be enhanced later as the program is developed and new nodes added.For each node, do the following
        For Each objNode In interfaceNode.Nodes
            nodeValues = objNode.Tag ' retrieve node values for the node
            ' the format of saving the data depends on how "special" the node is. This speciality is determined by the node name - for the time being.

            Select Case nodeValues.nodeName  ' select statement ensures that the type of node to be saved to fileis known, and any specific actions carried out.
                Case "Zone"
                    ' only one zone can be in alarm, so lets see if a zone has already been in alarm.
                    If zoneInAlarm = False Then
                        zoneInAlarm = True
                        objWriter.Write(pack(nodeValues.nodeName & " (zone in fire)", EN54PART14_TIME) & pack(Format(ZONE_IN_ALARM_CURRENT, "##0.00mA"), 10) & Format(nodeValues.qCurrent, "##0.00mA") & vbCrLf)

                    Else ' print the detection zone that is not in the first position.
                        objWriter.Write(pack(nodeValues.nodeName, EN54PART14_TIME) & pack(Format(nodeValues.aCurrent, "##0.00mA"), 10) & Format(nodeValues.qCurrent, "##0.00mA") & vbCrLf)
                    End If
                Case Else ' print all other nodes
                    objWriter.Write(pack(nodeValues.nodeName, EN54PART14_TIME) & pack(Format(nodeValues.aCurrent, "##0.00mA"), 10) & Format(nodeValues.qCurrent, "##0.00mA") & vbCrLf)
            End Select
        Next objNode
        objWriter.Write(vbCrLf)
        objWriter.Write("----------------------------------------------------------------" & vbCrLf)
        objWriter.Write(vbCrLf)
        objWriter.Write("Standby: -" & vbCrLf)
        objWriter.Write(vbCrLf)

        objWriter.Write(pack("Standby time:", EN54PART14_TIME) & lblStandby.Text & vbCrLf)
        objWriter.Write(pack("Capacity for 24hrs:", EN54PART14_TIME) & lbl24hrs.Text & vbCrLf)
        objWriter.Write(pack("Capacity for 72hrs:", EN54PART14_TIME) & lbl72hrs.Text & vbCrLf)
        objWriter.Write(vbCrLf)
        objWriter.Write("Alarm time: " & alarmTime * 60 & " minutes" & vbCrLf)
        objWriter.Write(vbCrLf)
        objWriter.Write("----------------------------------------------------------------" & vbCrLf)
        objWriter.Write(vbCrLf)
        ' Only the BS5839 part 1 result is written to the report.
        If Interface_BS5839Part1 Then
            objWriter.Write("This interface meets the standby requirements of BS5839-Pt1:2002" & vbCrLf)
        Else
            objWriter.Write("This interface does not meet the standby requirements of BS5839-Pt1:2002" & vbCrLf)

        End If
        objWriter.Write(vbCrLf)

        objWriter.Write("-- End of report --" & vbCrLf)
        objWriter.Close()
    End Sub
    ''' <summary>
    ''' This pads with spaces to the given length. For example, pack("Alarm", 10) gives "Alarm"
    ''' followed by five spaces. A string already that long or longer comes back unchanged, not cut.
    ''' </summary>
    Private Function pack(ByVal tempString As String, ByVal length As Integer) As String
        ' this function packs the substring into a string of a certain length for uniform spacing.
        Dim numSpaces, I As Integer
        numSpaces = length - Len(tempString)
        If numSpaces <= 0 Then
            ' there is no spaces to add
            pack = tempString
        Else
            ' Add numSpaces spaces onto the string
            For I = 1 To numSpaces
                tempString = tempString & " "
            Next I
            pack = tempString
        End If
    End Function
    ''' <summary>
    ''' The file layout must match openConfiguration line for line. It is company, product, version,
    ''' site, contractor, alarm time in hours, the channel count, then a name line and a current
    ''' line for each channel.
    ''' </summary>
    Private Sub saveConfiguration(ByVal filename As String)
        ' this sub actually writes to the sequential file that holds the current configuration.
        Dim objWriter As New System.IO.StreamWriter(filename)
        Dim objNode As TreeNode
        Dim nodeValues As nodeDataStructure

        objWriter.Write(Application.CompanyName & vbCrLf)
        objWriter.Write(Application.ProductName & vbCrLf)
        objWriter.Write(Application.ProductVersion & vbCrLf)
        objWriter.Write(txtSite.Text & vbCrLf)
        objWriter.Write(txtContractor.Text & vbCrLf)
        ' Numbers are written with a point whatever the culture, as Val reads them back.
        objWriter.Write(alarmTime.ToString(Globalization.CultureInfo.InvariantCulture) & vbCrLf)
        objWriter.Write(interfaceNode.Nodes.Count & vbCrLf)

        For Each objNode In interfaceNode.Nodes
            nodeValues = objNode.Tag ' retrieve node values for the node
            ' the format of saving the data depends on how "special" the node is. This speciality is determined by the node name - for the time being.
            Select Case nodeValues.nodeName 'the node name is a good place to see what values need to be saved, and how to save them.
                Case "Sector"
                    objWriter.Write("Sector" & vbCrLf) ' the object name is written to the file
                    ' A sector's current lives only in aCurrent, because its qCurrent is always 0.
                    objWriter.Write(nodeValues.aCurrent.ToString(Globalization.CultureInfo.InvariantCulture) & vbCrLf) 'the current is printed here in the text file.
                Case "Aux Supply"
                    objWriter.Write("Aux Supply" & vbCrLf) ' the object name is written to the file
                    objWriter.Write(nodeValues.qCurrent.ToString(Globalization.CultureInfo.InvariantCulture) & vbCrLf) 'the current is printed here in the text file.
                Case "Zone"
                    objWriter.Write("Zone" & vbCrLf)
                    objWriter.Write(nodeValues.qCurrent.ToString(Globalization.CultureInfo.InvariantCulture) & vbCrLf)
                Case "Input"
                    objWriter.Write("Input" & vbCrLf)
                    objWriter.Write(nodeValues.qCurrent.ToString(Globalization.CultureInfo.InvariantCulture) & vbCrLf)
                Case "Unused"
                    objWriter.Write("Unused" & vbCrLf)
                    ' A zero is written so that every channel still takes two lines, which
                    ' openConfiguration reads in pairs.
                    objWriter.Write(0 & vbCrLf)
                Case Else
                    objWriter.Write("*** Unknown ***" & vbCrLf)

            End Select
        Next
        objWriter.Close()
        interfaceConfigSaved = True
    End Sub
    ''' <summary>
    ''' The tree is cleared first, so the loaded channels replace those present rather than being
    ''' counted with them against the four-channel limit.
    ''' </summary>
    Private Sub openConfiguration(ByVal filename As String)
        ' this sub opens the configuration file
        Dim objReader As New System.IO.StreamReader(filename)
        Dim node As TreeNode
        Dim no_of_objects, objectNumber As Integer
        Dim key As String
        Dim Current As Double
        Dim tempString As String
        Dim nodeValues As nodeDataStructure

        initialiseTree()
        ' first ignore the version information
        tempString = objReader.ReadLine()
        tempString = objReader.ReadLine()
        tempString = objReader.ReadLine()
        ' read in the site and contractor from the disk
        txtSite.Text = objReader.ReadLine()
        txtContractor.Text = objReader.ReadLine()
        ' set the alarm time, then get the number of objects
        alarmTime = Val(objReader.ReadLine())
        ' These values are exactly representable, so the equality tests hold. Any other value is
        ' kept in alarmTime, and the menu ticks stay as they were.
        If alarmTime = 0.5 Then
            setAlarmTime30mins()
        ElseIf alarmTime = 1 Then
            setAlarmTime60mins()
        ElseIf alarmTime = 1.5 Then
            setAlarmTime90mins()
        ElseIf alarmTime = 2 Then
            setAlarmTime120mins()
        End If
        no_of_objects = Val(objReader.ReadLine())
        ' now read in the configuration from disk

        For objectNumber = 1 To no_of_objects
            key = objReader.ReadLine()
            Current = Val(objReader.ReadLine())
            Select Case key

                Case "Sector" ' a sector is in the file and the values are set to node specifics
                    node = addSector()
                    nodeValues = node.Tag
                    nodeValues.aCurrent = Current
                    nodeValues.qCurrent = 0
                    node.Text = nodeValues.nodeName & " - " & nodeValues.aCurrent & "mA" ' update the node name, add the current
                    node.Tag = nodeValues
                    ' The shared sector budget is rebuilt from the loaded values, so later edits
                    ' offer the right allowance.
                    totalSectorCurrent += Current ' keep the total for all sectors in step with the loaded sector

                Case "Zone"
                    node = addZone()
                    nodeValues = node.Tag
                    nodeValues.aCurrent = Current
                    nodeValues.qCurrent = Current
                    node.Text = nodeValues.nodeName & " - " & nodeValues.aCurrent & "mA" ' make sure it updates the project tree adequately 
                    node.Tag = nodeValues
                Case "Aux Supply"
                    node = addAuxSupply()
                    nodeValues = node.Tag
                    nodeValues.aCurrent = Current
                    nodeValues.qCurrent = Current
                    node.Text = nodeValues.nodeName & " - " & nodeValues.aCurrent & "mA" ' make sure it updates the project tree adequately 
                    node.Tag = nodeValues
                Case "Input"
                    node = addInput()
                    nodeValues = node.Tag
                    nodeValues.aCurrent = Current
                    nodeValues.qCurrent = Current
                    node.Tag = nodeValues
                Case "Unused"
                    node = addUnused()
                Case Else
                    MsgBox("Unknown object - " & key, MsgBoxStyle.Critical, "Error in configuration file")
            End Select
        Next
        ' This runs once after all channels are loaded, rather than per channel.
        updateCurrents() ' recalculates the standby time and all other factors
        objReader.Close()
        TreeView1.ExpandAll()
    End Sub


    Private Sub NewConfigurationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewConfigurationToolStripMenuItem.Click
        initialiseTree()
        updateCurrents()
    End Sub

    Private Sub ExitInterfaceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitInterfaceToolStripMenuItem.Click
        exitInterface()
    End Sub
    Private Sub exitInterface()
        ' this private sub gets called when the exit button is pressed.
        Dim dialogReturn As MsgBoxResult
        If interfaceConfigSaved = False Then
            dialogReturn = MsgBox("Any unsaved configuration data will be lost. Are you sure?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Exit Interface Battery Standby Calculator?")
            ' On No, the form stays open with its tree as it was.
            If dialogReturn = MsgBoxResult.Yes Then
                initialiseTree()
                updateCurrents()
                Me.Hide()
            End If
        Else
            initialiseTree()
            updateCurrents()
            Me.Hide()
        End If
    End Sub


    ''' <summary>
    ''' Closing is always cancelled, so the form instance survives to be shown again. exitInterface
    ''' hides and resets it instead.
    ''' </summary>
    Private Sub frmInterface_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        exitInterface()
        e.Cancel = True
    End Sub

    Private Sub txtSite_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSite.TextChanged
        interfaceConfigSaved = False
    End Sub

    Private Sub txtContractor_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtContractor.TextChanged
        interfaceConfigSaved = False
    End Sub

    Private Sub TreeView1_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeView1.MouseUp
        Dim clickedNode As TreeNode
        ' A right click selects the node under the pointer, because Set current and Remove both
        ' act on SelectedNode.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            clickedNode = TreeView1.GetNodeAt(e.X, e.Y)
            If clickedNode Is Nothing = False Then
                TreeView1.SelectedNode = clickedNode
                Dim nodeValues As nodeDataStructure = clickedNode.Tag
                ' Items(0) is Set current. It is shown only for channels whose current can be set.
                Select Case nodeValues.nodeName ' select statement ensures that the type of node clicked is known, so the set current item is only shown where it applies.
                    Case "Sector"
                        ContextMenuChannel.Items(0).Visible = True
                    Case "Zone"
                        ContextMenuChannel.Items(0).Visible = True
                    Case "Aux Supply"
                        ContextMenuChannel.Items(0).Visible = True
                    Case "Unused"
                        ContextMenuChannel.Items(0).Visible = False
                    Case "Input"
                        ContextMenuChannel.Items(0).Visible = False
                End Select
            End If
        End If

    End Sub
End Class
