''' <summary>
''' Shared state and fixed limits for a panel power and load calculation: configuration flags for
''' the two standards, running current totals, folder paths for configs and reports, tree view nodes
''' for the device hierarchy, a device catalogue, and per-loop tallies. Every member is Public at
''' module level, so any code in the program reads and writes these values directly and they keep
''' their values for the life of the program. The module only declares storage and constants, so the
''' order in which arrays are filled and totals summed is set by the code that uses them.
''' </summary>
Module VariablesPanel


    ''' <summary>
    ''' In Visual Basic the trailing As applies to every name in the list, so all three of these are
    ''' Boolean, and the same holds for the Double and TreeNode lists below.
    ''' </summary>
    Public configSaved, EN54Part14, BS5839Part1 As Boolean
    Public quiescentCurrent, alarmCurrent, quiescentLoadUnits As Double
    Public channelCount As Integer
    Public quiescentSystemCurrent, alarmSystemCurrent, auxSupplyCurrent As Double
    Public currentSelection As Integer
    Public totalCurrent As Double
    Public alarmTime As Double
    Public accFitted As Boolean
    Public bscFolder, shortReportsFolder, fullReportsFolder, configFolder As String
    Public nanoNode As TreeNode
    ''' <summary>
    ''' A two-dimensional node array that has no size until it is ReDim'd.
    ''' </summary>
    Public deviceNodes(,) As TreeNode
    Public loopNodes() As TreeNode
    ''' <summary>
    ''' Four separate node arrays declared in one statement, each unsized until ReDim'd.
    ''' </summary>
    Public squadDeviceNode(), squadInterfaceNode(), scubedNode(), node3x000() As TreeNode
    Public auxSupplyNode, masterAlarmsNode As TreeNode

    'Tree nodes
    Public Const squadInterfaceNodeName As String = "S-Quad Interfaces"
    Public Const squadDeviceNodeName As String = "S-Quad Devices"
    Public Const scubedNodeName As String = "S-Cubed Devices"
    Public Const node3x000Name As String = "3X000 Devices"
    Public Const VANodeName As String = "VA Devices"

    'Device details
    Public deviceTypeCount As Integer
    Public Const loadUnit As Double = 400.0
    Public Const MAX_DEVICES As Integer = 127
    Public Const MAX_CHANNEL_COUNT As Integer = 16 'Too wasteful to have more, we declare a generic STATIC size now
    ''' <summary>
    ''' Visual Basic array bounds are upper indexes, so this holds 101 device entries, from index 0
    ''' to 100.
    ''' </summary>
    Public deviceArray(100) As VariablesPanel.deviceStructure
    Public Structure deviceStructure
        Dim inuse As Boolean
        Dim description As String
        Dim treeViewCatagory As String
        Dim constraint As Integer
        Dim channelCount As Integer
        Dim maxInFire As Integer
        Dim quiescentUnits As Double
        Dim tooltip As String
        Dim alarmUnits As Double
        Dim quiescentCurrent As Double
        Dim alarmCurrent As Double
        Dim zoneQuiescentCurrent As Double
        Dim zoneAlarmCurrent As Double
        Dim inputQuiescentCurrent As Double
        Dim inputAlarmCurrent As Double
        Dim outputQuiescentCurrent As Double
        Dim outputAlarmCurrent As Double
        Dim ledQuiescentCurrent As Double
        Dim ledAlarmCurrent As Double
        Dim treeViewImage As String
    End Structure

    ' Loop Cards
    Public loopCount As Integer
    Public Const maxLoopAlarmUnits As Double = 1001.0
    Public Const maxLoopAlarmCurrent As Double = 0.4001
    Public Const maxLoopCardCount As Integer = 1
    Public loopFitted(2) As Boolean
    ''' <summary>
    ''' Sized by the constant, so it holds maxLoopCardCount + 1 = 2 entries, at indexes 0 and 1,
    ''' while loopFitted above has 3 entries.
    ''' </summary>
    Public loopArray(maxLoopCardCount) As loopStructure
    Public Structure loopStructure
        Dim totalDeviceCount As Integer
        Dim quiescentCurrentFromLoop As Double
        Dim quiescentCurrent As Double
        Dim quiescent As Double
        Dim alarmCurrentFromLoop As Double
        Dim alarmCurrent As Double
        Dim quiescentLoadUnits As Double
        Dim alarmLoadUnits As Double
        Dim quantityOnLoop As Integer
        ''' <summary>
        ''' The VBFixedArray attribute only fixes the length for file record I/O. The array itself
        ''' stays Nothing in each structure until it is ReDim'd.
        ''' </summary>
        <VBFixedArray(200)> Dim deviceQuantities() As Integer
    End Structure


    Public Structure uDAUStructure
        Dim loopNum As Integer
        Dim deviceId As Integer
        Dim speakerCount As Double
        Dim volume As Integer
        Dim current As Double
        Dim loadUnits As Double
    End Structure

    ' Master Alarm Devices
    Public masterAlarmCurrents(maxMasterAlarms) As Double
    ''' <summary>
    ''' This constant also sizes masterAlarmCurrents above to 3 entries, at indexes 0 to 2. That
    ''' works because constants are resolved at compile time, whatever their position in the module.
    ''' </summary>
    Public Const maxMasterAlarms As Integer = 2
    Public Const masterAlarmMaxCircuitCurrent As Double = 200.0

    ' Repeat Display
    Public repeatCount As Integer
    Public Const maxRS485repeats As Integer = 1    ' Max of 1 rs485 cards
    Public Const rs485QuiescentCurrent As Double = 0.035
    Public Const rs485AlarmCurrent As Double = 0.065

    ' System Current Limit
    Public Const MAX_AUX_SUPPLY As Double = 200.0
    Public Const maxNanoPanelCurrent As Double = 3.15
    Public Const mainControlBoardCurrent As Double = 0.084

    'Calculation devices
    Public Const forty_vrail_voltage_quiescent As Double = 43.5 'May change with new PSU
    Public Const forty_vrail_voltage_alarm As Double = 46.0     'May change with new PSU
    Public Const battery_nominal_voltage As Double = 24.0    'Volts
    ''' <summary>
    ''' These factors and the rail and battery voltages are fixed at compile time, so changing any
    ''' of them means rebuilding the program.
    ''' </summary>
    Public Const loop_efficiency_factor_quiescent As Double = 0.85
    Public Const loop_efficiency_factor_alarm As Double = 0.9
    Public Const derate_percentage As Double = 0.8
    Public Const batteryCapacityAh As Double = 7.0
    Public Const alarm_load_multiplier As Double = 1.25

End Module
