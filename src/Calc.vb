''' <summary>
''' Works out the panel's standby and alarm current and the battery needed to carry it.
''' calcTotalQuiescentCurrent and calcTotalAlarmCurrent each add a fixed system draw to every loop's
''' device draw, storing the totals in the module-wide quiescentCurrent and alarmCurrent.
''' calcStandby reads those two totals, so both calculations must run before it. Device figures come
''' from deviceArray, indexed by type from 1, and counts come from each loop's deviceQuantities.
''' checkLoop and totalChannelCount look at a single loop, and several methods write their results
''' straight to frmMain controls.
''' </summary>
Module Calc

#Region "Standby/Quiescent Current Calc"
    ''' <summary>
    ''' Rebuilds the standby totals from zero: first the fixed system draw, then each loop's device
    ''' draw in amps, converted to the current it takes from the battery. It also fills each loop's
    ''' quiescentLoadUnits and the overall quiescentLoadUnits.
    ''' </summary>
    Public Sub calcTotalQuiescentCurrent()
        Dim deviceQuantity As Integer
        Dim deviceCurrent As Double
        Dim lineCurrent As Double

        'reset values
        quiescentCurrent = 0.0
        quiescentLoadUnits = 0.0
        quiescentSystemCurrent = 0.0

#Region "Repeaters*******"
        ' The main board figure is added as stored, while the auxiliary supply is divided by 1000.
        ' Each repeater adds one RS485 quiescent draw, so 3 repeaters add three times
        ' rs485QuiescentCurrent.
        quiescentSystemCurrent += mainControlBoardCurrent
        quiescentSystemCurrent += auxSupplyCurrent / 1000
        quiescentSystemCurrent += rs485QuiescentCurrent * repeatCount
        quiescentCurrent += quiescentSystemCurrent
#End Region

        ' Loops and device types are indexed from 1 to loopCount and deviceTypeCount, and types
        ' with a quantity of 0 on this loop are skipped.
        For l = 1 To loopCount
            loopArray(l).quiescentCurrent = 0.0
            loopArray(l).quiescentLoadUnits = 0.0

            'go through all device types
            For deviceType = 1 To deviceTypeCount

                'get the devices quantity
                deviceQuantity = loopArray(l).deviceQuantities(deviceType)

                If deviceQuantity <> 0 Then 'only if some present

                    'get current
                    deviceCurrent = deviceArray(deviceType).quiescentCurrent / 1000000 'change to amps

                    'calculate loop current - multiply no of devices by device current
                    loopArray(l).quiescentCurrent += (deviceCurrent * deviceQuantity)

                    'Load Units*********
                    loopArray(l).quiescentLoadUnits += (deviceArray(deviceType).quiescentUnits * deviceQuantity)

                End If
            Next
            ' quiescentCurrentFromLoop keeps the raw loop draw in milliamps. The next three lines
            ' then overwrite quiescentCurrent with the battery-side figure, converting through
            ' power: loop amps times rail voltage, divided by efficiency and by battery voltage.
            ' With 0.1 A, a rail of 40, efficiency 0.8 and a battery of 24, that is 4 W, then 5 W,
            ' then about 0.208 A.
            loopArray(l).quiescentCurrentFromLoop = loopArray(l).quiescentCurrent * 1000
            lineCurrent = loopArray(l).quiescentCurrent * forty_vrail_voltage_quiescent
            lineCurrent = lineCurrent / loop_efficiency_factor_quiescent
            loopArray(l).quiescentCurrent = (lineCurrent / battery_nominal_voltage)

            'add loop total to overall current
            quiescentCurrent += loopArray(l).quiescentCurrent

            'add loop total to overall LoadUnits
            quiescentLoadUnits += loopArray(l).quiescentLoadUnits
        Next

        'display/calculation wattage
        Dim watts As Double
        ' The tooltip shows battery amps, while the label shows the same load as watts at the
        ' nominal battery voltage.
        frmMain.ToolTip1.SetToolTip(frmMain.lblquiescent, "Quiescent current: " & (Format(quiescentCurrent, "0.000A")))
        watts = quiescentCurrent * battery_nominal_voltage
        frmMain.lblquiescent.Text = Format(watts, "Quiescent:  0.000W")

    End Sub
#End Region

#Region "Alarm Current Calculation"

    ''' <summary>
    ''' Builds the alarm totals the same way as the quiescent calculation, but devices beyond a
    ''' type's maxInFire count at their standby figures. The panel total is then checked against
    ''' maxNanoPanelCurrent; going over it colours warningNode and shows a message. Load units are
    ''' kept per loop only, with no overall total.
    ''' </summary>
    Public Sub calcTotalAlarmCurrent(ByVal warningNode As TreeNode)
        Dim deviceQuantity As Integer
        Dim deviceCurrent As Double
        Dim lineCurrent As Double

        'reset values
        alarmCurrent = 0.0
        alarmSystemCurrent = 0.0

#Region "Nano Base system"
        ' The alarm base adds the two master alarm currents, each divided by 1000, on top of the
        ' same board, auxiliary and per-repeater terms used for standby.
        alarmSystemCurrent += mainControlBoardCurrent
        alarmSystemCurrent += auxSupplyCurrent / 1000
        alarmSystemCurrent += rs485AlarmCurrent * repeatCount
        alarmSystemCurrent += masterAlarmCurrents(1) / 1000
        alarmSystemCurrent += masterAlarmCurrents(2) / 1000
        alarmCurrent += alarmSystemCurrent
#End Region

        For l = 1 To loopCount
            loopArray(l).alarmCurrent = 0.0
            loopArray(l).alarmLoadUnits = 0.0

            'go through all device types
            For deviceType = 1 To deviceTypeCount

                'get the devices quantity
                deviceQuantity = loopArray(l).deviceQuantities(deviceType)

                If deviceQuantity <> 0 Then 'only if some present

                    'get current
                    deviceCurrent = deviceArray(deviceType).alarmCurrent / 1000000 'change to amps

                    'calculate loop current - multiply no of devices by device current
                    ' Devices past maxInFire are not in fire and draw their standby figures.
                    If deviceQuantity > deviceArray(deviceType).maxInFire Then
                        ' With 10 devices, maxInFire 3, an alarm figure of 5000 and a quiescent
                        ' figure of 300, this gives 3 × 0.005 + 7 × 0.0003 = 0.0171 A.
                        loopArray(l).alarmCurrent += (deviceCurrent * deviceArray(deviceType).maxInFire)
                        loopArray(l).alarmCurrent += (deviceArray(deviceType).quiescentCurrent / 1000000 * (deviceQuantity - deviceArray(deviceType).maxInFire))

                        'Load Units*********
                        loopArray(l).alarmLoadUnits += (deviceArray(deviceType).alarmUnits * deviceArray(deviceType).maxInFire)
                        loopArray(l).alarmLoadUnits += (deviceArray(deviceType).quiescentUnits * (deviceQuantity - deviceArray(deviceType).maxInFire))
                    Else
                        loopArray(l).alarmCurrent += (deviceCurrent * deviceQuantity)

                        'Load Units*********
                        loopArray(l).alarmLoadUnits += (deviceArray(deviceType).alarmUnits * deviceQuantity)
                    End If
                End If
            Next
            ' Uses the same milliamp copy and power-based conversion as the quiescent loop, but
            ' with the alarm rail voltage and the alarm efficiency factor.
            loopArray(l).alarmCurrentFromLoop = loopArray(l).alarmCurrent * 1000
            lineCurrent = loopArray(l).alarmCurrent * forty_vrail_voltage_alarm
            lineCurrent = lineCurrent / loop_efficiency_factor_alarm
            loopArray(l).alarmCurrent = (lineCurrent / battery_nominal_voltage)

            'add loop total to overall current
            alarmCurrent += loopArray(l).alarmCurrent
        Next

        'display/calculation watatage
        Dim watts As Double
        frmMain.ToolTip1.SetToolTip(frmMain.lblalarm, "Alarm current: " & (Format(alarmCurrent, "0.000A")))
        watts = alarmCurrent * battery_nominal_voltage
        frmMain.lblalarm.Text = Format(watts, "Alarm:         0.000W")

        ' The limit is compared with the battery-side alarm total in amps, and the node turns
        ' black again once the load falls back under it.
        If alarmCurrent > maxNanoPanelCurrent Then
            warningNode.ForeColor = System.Drawing.Color.Red
            MsgBox("Nano panel overloaded. Please reduce loading.", MsgBoxStyle.Information, "Nano Panel Overloaded")
        Else
            warningNode.ForeColor = System.Drawing.Color.Black
        End If
    End Sub
#End Region

#Region "Check Loop Loading"

    ''' <summary>
    ''' Totals one loop's raw device draw and load units for both standby and alarm, without the
    ''' rail or efficiency conversion. If any total passes the loop limits, it marks the loop's tree
    ''' node red and shows a warning. It also leaves that loop's channel total in the module-wide
    ''' channelCount.
    ''' </summary>
    Public Sub checkLoop(ByVal loopTemp As Integer)
        Dim deviceQuantity As Integer
        Dim deviceCurrent As Double, quiescentDeviceCurrent As Double
        Dim lineCurrent As Double, quiescentLineCurrent As Double
        Dim lineLoad As Double, quiescentLineLoad As Double

        ' channelCount is shared state; it is reset here so that after the call it describes only
        ' loopTemp.
        channelCount = 0

        quiescentLineCurrent = 0
        quiescentLineLoad = 0
        lineCurrent = 0
        lineLoad = 0

        'go through all device types
        For deviceType = 1 To deviceTypeCount

            'get the devices quantity
            deviceQuantity = loopArray(loopTemp).deviceQuantities(deviceType)

            If deviceQuantity <> 0 Then 'only if some present

                'get quiescentcurrent
                quiescentDeviceCurrent = deviceArray(deviceType).quiescentCurrent / 1000000 'change to amps
                quiescentLineCurrent += (quiescentDeviceCurrent * deviceQuantity)
                quiescentLineLoad += (deviceArray(deviceType).quiescentUnits * deviceQuantity)

                'get current
                deviceCurrent = deviceArray(deviceType).alarmCurrent / 1000000 'change to amps

                'get channel count
                channelCount += (deviceArray(deviceType).channelCount * deviceQuantity)

                'calculate loop current - multiply no of devices by device current
                If deviceQuantity > deviceArray(deviceType).maxInFire Then
                    lineCurrent += (deviceCurrent * deviceArray(deviceType).maxInFire)
                    lineCurrent += (quiescentDeviceCurrent * (deviceQuantity - deviceArray(deviceType).maxInFire))

                    lineLoad += (deviceArray(deviceType).alarmUnits * deviceArray(deviceType).maxInFire)
                    lineLoad += (deviceArray(deviceType).quiescentUnits * (deviceQuantity - deviceArray(deviceType).maxInFire))
                Else
                    lineCurrent += (deviceCurrent * deviceQuantity)
                    lineLoad += (deviceArray(deviceType).alarmUnits * deviceQuantity)
                End If
            End If
        Next

        'check count
        If lineLoad > maxLoopAlarmUnits Or lineCurrent > maxLoopAlarmCurrent Or quiescentLineCurrent > maxLoopAlarmCurrent Or quiescentLineLoad > maxLoopAlarmUnits Then
            ' Standby current and standby load units are measured against the same
            ' maxLoopAlarmCurrent and maxLoopAlarmUnits limits as the alarm figures.
            MsgBox("This loop is overloaded and may not function correctly.", _
                   MsgBoxStyle.Exclamation, "Loop " & loopTemp & " Overloaded")
            loopNodes(loopTemp).ForeColor = Color.Red
        Else
            loopNodes(loopTemp).ForeColor = Color.Black
        End If

    End Sub
#End Region

#Region "Battery size/Standby time loop"

    ''' <summary>
    ''' Turns the two module totals into standby hours and shows them as text and as a bar scaled to
    ''' 72 hours. It also sets the colours and tooltips and sets EN54Part14 and BS5839Part1
    ''' together. It then shows the capacity needed for 24 and for 72 hours.
    ''' </summary>
    Public Sub calcStandby()
        Dim result As Double
        'standby time
        result = batterySubCalc(quiescentCurrent, alarmCurrent, batteryCapacityAh, alarmTime)
        frmMain.lblStandby.Text = convertTime(result)

        ' Above 72 hours the bar is full. From 24 up to 72 hours it is green but partial, and
        ' below 24 hours both flags become False.
        If result > 72 Then
            frmMain.ProgressBarStandby.Value = 100
            frmMain.ProgressBarStandby.ForeColor = Color.Green
            frmMain.lblStandby.ForeColor = Color.Green
            frmMain.ToolTip1.SetToolTip(frmMain.ProgressBarStandby, "Exceeds BS5839 part 1 requirements")
            frmMain.ToolTip1.SetToolTip(frmMain.lblStandby, "Exceeds BS5839 part 1 requirements")

            EN54Part14 = True
            BS5839Part1 = True
        Else
            ' ProgressBar.Value accepts only 0 to 100, so a negative result, an alarm load larger
            ' than the battery can give, shows as an empty bar. 36 hours gives 50, and the
            ' conversion to Integer rounds.
            frmMain.ProgressBarStandby.Value = Math.Max(0, (result / 72) * 100)

            If result < 24 Then
                frmMain.ProgressBarStandby.ForeColor = Color.Red
                frmMain.lblStandby.ForeColor = Color.Red
                frmMain.ToolTip1.SetToolTip(frmMain.ProgressBarStandby, "Fails to meet BS5839 part 1 requirements")
                frmMain.ToolTip1.SetToolTip(frmMain.lblStandby, "Fails BS5839 part 1 requirements")
                EN54Part14 = False
                BS5839Part1 = False
            Else
                frmMain.ProgressBarStandby.ForeColor = Color.Green
                frmMain.lblStandby.ForeColor = Color.Green
                frmMain.ToolTip1.SetToolTip(frmMain.ProgressBarStandby, "Exceeds BS5839 part 1 requirements")
                frmMain.ToolTip1.SetToolTip(frmMain.lblStandby, "Exceeds BS5839 part 1 requirements")

                EN54Part14 = True
                BS5839Part1 = True
            End If

        End If

        'standby time information
        result = battery24(quiescentCurrent, alarmCurrent, alarmTime)
        ' Format rounds to two decimals and drops trailing zeros, so 9.608 shows as 9.61Ah.
        frmMain.lbl24hrs.Text = Format(result, "###.##Ah") & " for 24Hrs"
        result = battery72(quiescentCurrent, alarmCurrent, alarmTime)
        frmMain.lbl72hrs.Text = Format(result, "###.##Ah") & " for 72Hrs"

    End Sub


    'alarm derate graph
    '********************************************************
    Private Function get_alarm_derate(ByVal alarm_current_temp) As Object
        ' The passed current is ignored, and every caller gets the module-wide
        ' alarm_load_multiplier.
        Return alarm_load_multiplier
    End Function

    ''' <summary>
    ''' Returns hours of standby: derated capacity minus the alarm allowance, divided by the
    ''' quiescent draw. A 7 Ah battery with derate_percentage 0.8, a 1 A alarm for 0.5 and
    ''' multiplier 1, over 0.1 A quiescent, gives (5.6 − 0.5) / 0.1 = 51 hours. A negative numerator
    ''' means the alarm period alone uses more than the derated capacity.
    ''' </summary>
    Public Function batterySubCalc(ByVal quiescent_current As Double, ByVal alarm_current As Double, ByVal battery_capacity As Double, ByVal alarm_time As Single) As Double
        Dim result2 As Double
        Dim result3 As Double


        result2 = ((battery_capacity * derate_percentage) - ((alarm_current * alarm_time) * alarm_load_multiplier))
        result3 = result2 / quiescent_current

        batterySubCalc = result3
    End Function

    ''' <summary>
    ''' Returns the capacity for 72 hours of standby plus the alarm period, divided by
    ''' derate_percentage. When the multiplier is not 1, the divisor also scales in proportion to
    ''' alarm_time over 72. For example, 0.1 A, 1 A for 0.5 and multiplier 1.25 give a factor of
    ''' 1.0017 and 7.7 / (0.8 × 1.0017) ≈ 9.61 Ah, against 9.625 Ah when the multiplier is 1.
    ''' </summary>
    Public Function battery72(ByVal quiescent_current As Double, ByVal alarm_current As Double, ByVal alarm_time As Single) As Double
        Dim alarm_derate As Double
        Dim result As Double
        Dim derate_factor As Double

        'get derate value
        alarm_derate = get_alarm_derate(alarm_current)

        If alarm_derate = 1 Then
            result = ((((36 * 2) * quiescent_current) + (alarm_current * alarm_time)) / derate_percentage)
        Else
            derate_factor = alarm_time / (36 * 2)
            derate_factor = (1 - ((1 - alarm_derate) * derate_factor))
            result = (((36 * 2) * quiescent_current) + (alarm_current * alarm_time)) / (derate_percentage * derate_factor)
        End If
        battery72 = result
    End Function


    ''' <summary>
    ''' Does the same sizing as battery72, but for 24 hours of standby.
    ''' </summary>
    Public Function battery24(ByVal quiescent_current As Double, ByVal alarm_current As Double, ByVal alarm_time As Single) As Double
        Dim alarm_derate As Double
        Dim result As Double
        Dim derate_factor As Double

        'get derate value
        alarm_derate = get_alarm_derate(alarm_current)

        If alarm_derate = 1 Then
            result = ((24 * quiescent_current) + (alarm_current * alarm_time)) / derate_percentage
        Else
            ' Same as battery72 but over 24 hours: 0.1 A standby and 1 A for 0.5 give (2.4 + 0.5)
            ' / (0.8 * 1.0052) = 3.61.
            derate_factor = alarm_time / 24
            derate_factor = (1 - ((1 - alarm_derate) * derate_factor))
            result = ((24 * quiescent_current) + (alarm_current * alarm_time)) / (derate_percentage * derate_factor)
        End If
        battery24 = result
    End Function

    'Convert digital minutes to human minutes
    Public Function convertTime(ByVal digitalTime As Double) As String
        ' Splits decimal hours into whole hours and minutes. Int floors the hours, and assigning
        ' to Integer rounds the minutes. For example, 51.999 gives 59.94 minutes, which rounds to
        ' 60, and the check below carries that into the hour as 52 Hours 00 Minutes.
        Dim result As String
        Dim minutesTemp As Integer, hoursTemp As Integer
        'hours
        hoursTemp = Int(digitalTime)
        'minutes
        minutesTemp = (digitalTime - Int(digitalTime)) * 60
        If minutesTemp = 60 Then
            hoursTemp = hoursTemp + 1
            minutesTemp = 0
        End If

        'display string
        result = Format(hoursTemp, "### Hours ") & Format(minutesTemp, "00 Minutes")
        convertTime = result
    End Function

#End Region

    ''' <summary>
    ''' Sums channelCount times quantity over the device types on one loop, giving 0 for an empty
    ''' loop. Unlike checkLoop, it leaves the module-wide channelCount untouched.
    ''' </summary>
    Public Function totalChannelCount(ByVal loopTemp As Integer) As Integer
        Dim tempResult As Integer
        Dim deviceQuantity As Integer
        tempResult = 0

        'go through all device types
        For deviceType = 1 To deviceTypeCount

            'get the devices quantity
            deviceQuantity = loopArray(loopTemp).deviceQuantities(deviceType)

            If deviceQuantity <> 0 Then 'only if some present
                'get channel count
                tempResult += (deviceArray(deviceType).channelCount * deviceQuantity)
            End If
        Next
        Return tempResult
    End Function

End Module
