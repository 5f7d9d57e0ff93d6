''' <summary>
''' Works out the panel's power budget and battery sizing. System card currents and per-loop device
''' currents are added into the module-wide totals quiescentCurrent and alarmCurrent. Each loop's
''' loop-side current is saved in loopArray, then converted through PSU efficiency into battery-side
''' amps. calcStandby reads those totals, so both current calculations must run first. psuLoopLoad
''' reads the alarmCurrentFromLoop values that calculateLoopAlarmCurrent leaves behind. Results go
''' straight to frmMain labels, and the flags panelOverloaded, EN54Part14 and BS5839Part1 are set
''' along the way.
''' </summary>
Module Calc
    'Total Quiescent Current
    Public Sub calcTotalQuiescentCurrent()
        ' Builds quiescentCurrent in two parts: fixed system cards first, then each fitted loop's
        ' devices converted to battery-side amps.
        Dim vaDeviceNode As TreeNode
        Dim tempQuiescentPowerDraw, tempLoopQuiescent As Double
        Dim loopId As Integer
        Dim deviceId, deviceTotal As Integer

        'Reset Values
        quiescentCurrent = 0
        ' Every total below is built with +=, so all three must be zeroed here or repeated calls
        ' would keep growing them.
        quiescentLoadUnits = 0
        quiescentSystemCurrent = 0

        'Calculate System Current Draw 45mA
        quiescentSystemCurrent += mainControlBoardCurrent 'Body Current Draw
        ' Card currents are added as amps and multiplied by their fitted counts, so a zero count
        ' adds nothing.
        If accFitted Then quiescentSystemCurrent += audioControllerCardCurrent 'ACC Current Draw

        quiescentSystemCurrent += loopCardCurrentMk2 * loopCountMk2 'Mk2 ACE Loop
        quiescentSystemCurrent += loopCardCurrentMk3 * loopCountMk3 'Mk3 ACE Loop

        quiescentSystemCurrent += copperNetworkCount * copperNetworkCardCurrent
        quiescentSystemCurrent += fibreNetworkCount * fibreNetworkCardCurrent
        quiescentSystemCurrent += rs485Current * repeatCount

        If BACnetFitted Then quiescentSystemCurrent += BACNET_CARD_CURRENT
        'Auxilary Supply
        If AuxSupplyFitted Then quiescentSystemCurrent += AuxSupplyQuiescentCurrent

        ' At this point the panel total holds only the system part; the loop contributions follow.
        quiescentCurrent += quiescentSystemCurrent

        'Loop by loop calculation (device count * qPower -> load -> milliwatt )
        For loopId = 1 To MAX_LOOP_CARD_COUNT
            ' Loops that are not fitted are skipped, and their loopArray figures keep whatever
            ' earlier runs left in them.
            If loopFitted(loopId) Then
                'Quiescent loop
                loopArray(loopId).quiescentCurrent = 0

                'Calculate for standard devices
                For deviceId = 1 To deviceTypeCount
                    deviceTotal = loopArray(loopId).deviceQuantities(deviceId)
                    ' An Integer used as a condition is true for any non-zero value, so only
                    ' device types present on the loop are summed.
                    If deviceTotal Then
                        ' Device currents are stored in microamps, and dividing by 1e6 gives amps:
                        ' 250 µA × 10 devices = 0.0025 A.
                        tempQuiescentPowerDraw = deviceArray(deviceId).quiescentCurrent / 1000000.0
                        loopArray(loopId).quiescentCurrent += tempQuiescentPowerDraw * deviceTotal
                    End If
                Next
                'Extra calcs for Output Devices
                If Not vaNodes(loopId) Is Nothing Then
                    For Each vaDeviceNode In vaNodes(loopId).Nodes
                        ' Micro DAU nodes are found by node Name. Each one adds
                        ' uDAUQuiescentCurrent both to the panel total directly and to the loop
                        ' figure that is converted below.
                        If vaDeviceNode.Name = "Micro DAU" Then
                            'Micro DAU current draw
                            quiescentCurrent += uDAUQuiescentCurrent
                            loopArray(loopId).quiescentCurrent += uDAUQuiescentCurrent
                        End If
                    Next
                End If

                'Quiescent needs to be carried over to EN54-14 power supply
                loopArray(loopId).quiescentCurrentFromLoop = loopArray(loopId).quiescentCurrent

                'Extra - Remove PSU Draw
                tempLoopQuiescent = loopArray(loopId).quiescentCurrent * loop_voltage_quiescent
                'Adjust for PSU Switching
                tempLoopQuiescent += loop_efficiency_offset
                ' The loop current becomes watts at the loop voltage, gets a fixed offset, and is
                ' divided by the efficiency factors. For example, 0.1 A at 36 V is 3.6 W; an
                ' offset of 0.5 W and two factors of 0.9 give about 5.06 W.
                tempLoopQuiescent /= loop_efficiency_factor_quiescent
                'Adjust for Loop Voltage Draw 33/36V
                tempLoopQuiescent /= forty_vrail_efficiency
                ' From here the loop's quiescentCurrent holds battery-side amps (5.06 W / 24 V ≈
                ' 0.21 A in the example). The loop-side figure survives only in
                ' quiescentCurrentFromLoop.
                loopArray(loopId).quiescentCurrent = tempLoopQuiescent / battery_nominal_voltage

                'Accumulate total quiescent for entire ZALBEFEN
                quiescentCurrent += loopArray(loopId).quiescentCurrent
            End If
        Next

        ' Watts are shown at the battery nominal voltage, the same voltage used in the conversion
        ' above.
        frmMain.LabelQWatts.Text = Format(quiescentCurrent * battery_nominal_voltage, "Quiescent:  0.000W")
        frmMain.LabelQCurrent.Text = "Quiescent current: " & Format(quiescentCurrent, "0.000A")
    End Sub
    'Total Alarm Current
    Public Sub calcTotalAlarmCurrent(ByVal warningNode As TreeNode)
        ' Same structure as the quiescent total, but with extra alarm-only loads and per-loop work
        ' handed to calculateLoopAlarmCurrent.
        Dim loopId As UShort
        Dim warningText As String
        alarmCurrent = 0
        alarmSystemCurrent = 0

        'Calculate System Current Draw 45mA
        alarmSystemCurrent += mainControlBoardCurrent 'Body Current Draw
        If accFitted Then
            alarmSystemCurrent += audioControllerCardCurrent 'ACC Current Draw
        End If

        alarmSystemCurrent += loopCardCurrentMk2 * loopCountMk2 'Mk2 Ace Loop
        alarmSystemCurrent += loopCardCurrentMk3 * loopCountMk3 'Mk3 Ace Loop
        alarmSystemCurrent += copperNetworkCount * copperNetworkCardCurrent
        alarmSystemCurrent += fibreNetworkCount * fibreNetworkCardCurrent
        alarmSystemCurrent += rs485Current * repeatCount
        ' Master alarm currents are divided by 1000, so they are held in milliamps, unlike the
        ' other figures here, which are in amps.
        alarmSystemCurrent += masterAlarmCurrents(1) / 1000
        alarmSystemCurrent += masterAlarmCurrents(2) / 1000
        ' Backlight loads count only in the alarm budget; the quiescent total has no equivalent.
        alarmSystemCurrent += backlightCurrent 'Loop Interfaces
        alarmSystemCurrent += rs485BacklightCurrent * repeatCount 'Loop Interfaces
        If BACnetFitted Then
            alarmSystemCurrent += BACNET_CARD_CURRENT
        End If
        'Auxilary Supply
        If AuxSupplyFitted Then alarmSystemCurrent += AuxSupplyAlarmCurrent

        alarmCurrent += alarmSystemCurrent 'add count to total

        'Loop by loop calculation (device count * aPower -> load -> milliwatt )
        For loopId = 1 To MAX_LOOP_CARD_COUNT
            If loopFitted(loopId) Then
                ' This call also adds Micro DAU currents straight into alarmCurrent, so the reset
                ' above must come before the loop. Its converted loop figure is then added again
                ' on the next line.
                calculateLoopAlarmCurrent(loopId)
                alarmCurrent += loopArray(loopId).alarmCurrent
            End If
        Next

        ' Alarm watts use battery_final_voltage, the same voltage calculateLoopAlarmCurrent
        ' divides by.
        frmMain.LabelAWatts.Text = Format(alarmCurrent * battery_final_voltage, "Alarm:         0.000W")
        frmMain.LabelACurrent.Text = "Alarm current:        " & Format(alarmCurrent, "0.000A")
        'Overload Check
        If alarmCurrent > maxCompactPanelCurrent Then
            'Change display
            frmMain.LabelACurrent.ForeColor = Color.Red
            ' The tree node passed in is turned red so the overload shows in the tree. A message
            ' box appears on every call while the limit is exceeded.
            warningNode.ForeColor = Color.Red
            'Warnings
            warningText = "System overloaded. Please reduce loading." & vbCrLf
            ' With alarmCurrent = 5.123 this line adds "(Alarm load 5.12A. ".
            warningText += "(Alarm load " & Format(alarmCurrent, "0.00A. ")
            warningText += "Maximum load " & maxCompactPanelCurrent & "A.)"
            MsgBox(warningText, MsgBoxStyle.Information, "System Overloaded")
            'Change state
            panelOverloaded = True
        Else
            'Change display
            frmMain.LabelACurrent.ForeColor = SystemColors.ControlText
            ' The colours are restored and the overload flag is cleared whenever the total is back
            ' at or under the limit.
            warningNode.ForeColor = Color.Black
            'Change state
            panelOverloaded = False
        End If
    End Sub
    'Loop Alarm Current
    Public Sub calculateLoopAlarmCurrent(ByVal loopId As UShort)
        ' Fills loopArray(loopId).alarmCurrent with battery-side amps and alarmCurrentFromLoop
        ' with loop-side amps.
        Dim vaDeviceNode As TreeNode
        Dim tempInfo As DAUStructure
        Dim tempDeviceTotal As Integer
        Dim tempDevicesInFire As Integer
        Dim tempLoad As Double
        Dim deviceId As Integer
        Dim tempAlarmDraw As Double

        ' Reset needed because the device and DAU currents are added with +=.
        loopArray(loopId).alarmCurrent = 0

        'Calculates the currents for each device quantity 
        For deviceId = 1 To deviceTypeCount
            tempDeviceTotal = loopArray(loopId).deviceQuantities(deviceId)
            ' A zero quantity skips the type. A maxInFire of 0 means no limit, so every device
            ' then draws its full alarm current.
            If tempDeviceTotal Then
                If tempDeviceTotal <= deviceArray(deviceId).maxInFire Or _
                   deviceArray(deviceId).maxInFire = 0 Then
                    'Used when number of devices are allowed in fire
                    tempAlarmDraw = deviceArray(deviceId).alarmCurrent / 1000000.0
                    loopArray(loopId).alarmCurrent += (tempAlarmDraw * tempDeviceTotal)
                Else
                    'Many devices can be alarming but only a limited number can be in fire
                    'These devices will be constantly blinking
                    tempDevicesInFire = deviceArray(deviceId).maxInFire
                    ' Only maxInFire devices draw alarm current; the rest draw quiescent current.
                    ' For example, 30 devices with maxInFire 20, 5000 µA alarm and 300 µA
                    ' quiescent give 20×0.005 + 10×0.0003 = 0.103 A.
                    tempAlarmDraw = deviceArray(deviceId).alarmCurrent / 1000000.0
                    loopArray(loopId).alarmCurrent += tempAlarmDraw * tempDevicesInFire
                    'The rest of the devices will be in normal alarm state, draw from system
                    tempDevicesInFire = tempDeviceTotal - deviceArray(deviceId).maxInFire
                    tempAlarmDraw = deviceArray(deviceId).quiescentCurrent / 1000000.0
                    loopArray(loopId).alarmCurrent += tempAlarmDraw * tempDevicesInFire
                End If
            End If
        Next
        'Extra calcs for Output Devices
        If Not vaNodes(loopId) Is Nothing Then
            For Each vaDeviceNode In vaNodes(loopId).Nodes
                If vaDeviceNode.Name = "Micro DAU" Then
                    ' The node Tag must hold a DAUStructure, and only the MICRO_DAU type adds its
                    ' own current value. Unlike the quiescent path, this adds a per-node figure
                    ' rather than a fixed constant, both to the panel total and to the loop.
                    tempInfo = vaDeviceNode.Tag
                    Select Case tempInfo.DAUType
                        Case dauTypeEnum.MICRO_DAU 'Micro DAU current draw
                            alarmCurrent += tempInfo.current
                            loopArray(loopId).alarmCurrent += tempInfo.current
                    End Select
                End If
            Next
        End If

        'Alarm needs to be carried over to EN54-14 power supply
        loopArray(loopId).alarmCurrentFromLoop = loopArray(loopId).alarmCurrent

        'Extra - Remove PSU Draw
        tempLoad = loopArray(loopId).alarmCurrent * 36.0
        'Adjust for PSU Switching
        tempLoad += loop_efficiency_offset
        ' Same conversion as the quiescent path, but with a fixed 36 V, the alarm efficiency
        ' factor and battery_final_voltage, so quiescent and alarm loop figures are not on the
        ' same scale.
        tempLoad /= loop_efficiency_factor_alarm
        'Adjust for Loop Voltage Draw 33/36V
        tempLoad /= forty_vrail_efficiency
        'Totals
        loopArray(loopId).alarmCurrent = tempLoad / battery_final_voltage
    End Sub
    'Used to check the loop still meets spec
    Public Function checkLoopCurrent(ByVal loopId As Integer) As Boolean
        ' Checks loop-side amps with no PSU conversion, using the same in-fire split as
        ' calculateLoopAlarmCurrent.
        Dim vaDeviceNode As TreeNode
        Dim dauData As DAUStructure
        Dim tempDeviceTotal, deviceId As Integer
        Dim quiescentTotal, tempAmps, alarmLoop, alarmTotal As Double

        quiescentTotal = 0
        alarmLoop = 0
        alarmTotal = 0

        'Add currents for standard devices
        For deviceId = 1 To deviceTypeCount
            'Pair devices have twice the power drain
            If InStr(LCase(deviceArray(deviceId).description), "pair") Then
                ' A description containing "pair" in any letter case doubles the quantity, so 5
                ' pair units count as 10 devices for both currents.
                tempDeviceTotal = loopArray(loopId).deviceQuantities(deviceId) * 2
            Else
                tempDeviceTotal = loopArray(loopId).deviceQuantities(deviceId)
            End If

            'Currents of devices in question
            If tempDeviceTotal Then
                'Quiescent
                tempAmps = deviceArray(deviceId).quiescentCurrent / 1000000.0
                ' tempAmps keeps the quiescent amps so the alarm branch below can reuse it for
                ' devices beyond maxInFire.
                quiescentTotal += tempAmps * tempDeviceTotal
                'Alarm
                alarmLoop = deviceArray(deviceId).alarmCurrent / 1000000.0
                If tempDeviceTotal <= deviceArray(deviceId).maxInFire _
                     Or deviceArray(deviceId).maxInFire = 0 Then
                    alarmTotal += alarmLoop * tempDeviceTotal
                Else
                    'Add the devices that are alarming and in fire
                    alarmTotal += (alarmLoop * deviceArray(deviceId).maxInFire)
                    'Add the devices that are alarming only
                    alarmTotal += (tempAmps * (tempDeviceTotal - deviceArray(deviceId).maxInFire))
                End If
            End If
        Next

        'Add currents for Output devices
        If Not vaNodes(loopId) Is Nothing Then
            For Each vaDeviceNode In vaNodes(loopId).Nodes
                If vaDeviceNode.Name = "Micro DAU" Then
                    dauData = vaDeviceNode.Tag
                    ' Every Micro DAU node's current is added whatever its DAUType, and only to
                    ' the alarm total.
                    alarmTotal += dauData.current
                End If
            Next
        End If

        ' Both totals are compared against loopMaxAlarmCurrent; the loop fails if either one is
        ' over it.
        If alarmTotal > loopArray(loopId).loopMaxAlarmCurrent Or _
           quiescentTotal > loopArray(loopId).loopMaxAlarmCurrent Then
            checkLoopCurrent = False
        Else
            checkLoopCurrent = True
        End If
    End Function
    'Used to check the loop does not have too many breakers
    Public Function checkLoopBreakerCount(ByVal loopId As Integer) As Boolean
        ' The return value reflects only the breaker check; switching the loop mode is a side
        ' effect of every call.
        Dim standardCount As Integer
        'Check for too many breakers in relation to number of standard devices
        If loopArray(loopId).totalDeviceCount > loopArray(loopId).breakerConstraint Then
            ' False when totalDeviceCount exceeds breakerConstraint; equal counts still pass.
            checkLoopBreakerCount = False
        Else
            checkLoopBreakerCount = True
        End If

        'Select loop mode based on the standard devices.
        standardCount = standardDeviceCount(loopId)
        ' A single standard-class sounder or strobe puts the loop in standard mode; with none, the
        ' loop switches to enhanced mode.
        If standardCount > 0 Then
            'Standard Mode
            frmMain.changeLoopMode(loopId, mk3LoopModeOfOperation.LOOP_MODE_STANDARD)
        Else
            'Class Change
            frmMain.changeLoopMode(loopId, mk3LoopModeOfOperation.LOOP_MODE_ENHANCED)
        End If
    End Function
    'Total Standby
    Public Sub calcStandby()
        'Standby time calculations
        batteryStandby = batterySubCalc(quiescentCurrent, alarmCurrent, batteryCapacityAh, alarmTime)

        'Standby label & text change
        frmMain.LabelStandby.Text = convertTime(batteryStandby) + " (inc " + CStr(alarmTime * 60) + "mins of alarm)"

        'Battery Standby Calc
        If batteryStandby > 72 Then
            ' Above 72 hours the bar is capped at 100 and both standards pass. Exactly 72 falls to
            ' the next branch, which also gives 100.
            frmMain.ProgressBarStandby.Value = 100
            frmMain.ProgressBarStandby.ForeColor = Color.Green
            frmMain.LabelStandby.ForeColor = Color.Green
            frmMain.ToolTipMain.SetToolTip(frmMain.ProgressBarStandby, "Exceeds EN54 part 14 and BS5839 part 1 requirements")
            frmMain.ToolTipMain.SetToolTip(frmMain.LabelStandby, "Exceeds EN54 part 14 and BS5839 part 1 requirements")
            EN54Part14 = True
            BS5839Part1 = True
        Else
            ' The bar shows the fraction of 72 hours, so 36 h gives 50. Negative standby is ruled
            ' out because batterySubCalc clamps it to 0 when derating applies.
            frmMain.ProgressBarStandby.Value = batteryStandby / 72 * 100
            ' Bands: under 24 h fails both standards, 24 to under 30 h meets only BS5839 part 1,
            ' and 30 h or more meets both.
            If batteryStandby < 24 Then
                frmMain.ProgressBarStandby.ForeColor = Color.Red
                frmMain.LabelStandby.ForeColor = Color.Red
                frmMain.ToolTipMain.SetToolTip(frmMain.ProgressBarStandby, "Fails to meet EN54 part 14 and BS5839 part 1 requirements")
                frmMain.ToolTipMain.SetToolTip(frmMain.LabelStandby, "Fails EN54 part 14 and BS5839 part 1 requirements")
                EN54Part14 = False
                BS5839Part1 = False
            Else
                If batteryStandby < 30 Then
                    frmMain.ProgressBarStandby.ForeColor = Color.Orange
                    frmMain.LabelStandby.ForeColor = Color.OrangeRed
                    frmMain.ToolTipMain.SetToolTip(frmMain.ProgressBarStandby, "Fails to meet EN54 part 14 but meets BS5839 part 1 requirements")
                    frmMain.ToolTipMain.SetToolTip(frmMain.LabelStandby, "Fails to meet EN54 part 14 but meets BS5839 part 1 requirements")
                    EN54Part14 = False
                    BS5839Part1 = True
                Else
                    frmMain.ProgressBarStandby.ForeColor = Color.Green
                    frmMain.LabelStandby.ForeColor = Color.Green
                    frmMain.ToolTipMain.SetToolTip(frmMain.ProgressBarStandby, "Exceeds EN54 part 14 and BS5839 part 1 requirements")
                    frmMain.ToolTipMain.SetToolTip(frmMain.LabelStandby, "Exceeds EN54 part 14 and BS5839 part 1 requirements")
                    EN54Part14 = True
                    BS5839Part1 = True
                End If
            End If
        End If

        'Mah Calcs
        Dim capacity As Double
        ' Shows the capacity needed for 24 h and for 72 h of standby (the label text says 72Hrs
        ' for battery30). alarmTime is in hours here, since the label above multiplies it by 60
        ' for minutes.
        capacity = (battery24(quiescentCurrent, alarmCurrent, alarmTime))
        frmMain.Label24hrs.Text = Format(capacity, "###.##Ah") + " for 24Hrs"
        capacity = (battery30(quiescentCurrent, alarmCurrent, alarmTime))
        frmMain.Label72hrs.Text = Format(capacity, "###.##Ah") + " for 72Hrs"
    End Sub

    ''' <summary>
    ''' Starts at 1 and drops by 0.01 for each started battery_current_interval above
    ''' battery_current_breakpoint. For example, breakpoint 2 A, interval 0.5 A and current 3.2 A
    ''' give an excess of 1.2 → 0.7 → 0.2 → −0.3, so 0.97. At or below the breakpoint it returns 1.
    ''' The interval must be positive for the loop to end.
    ''' </summary>
    Private Function get_alarm_derate(ByVal alarm_current_temp)

        Dim alarm_derate As Double
        Dim excessCurrent As Double
        alarm_derate = 1

        excessCurrent = alarm_current_temp - battery_current_breakpoint
        Do While excessCurrent > 0
            alarm_derate = alarm_derate - 0.01
            excessCurrent -= battery_current_interval
        Loop

        get_alarm_derate = alarm_derate

    End Function


    ''' <summary>
    ''' Standby hours = (capacity × derate_percentage − alarm current × alarm hours) / quiescent
    ''' current. For example, (12 × 0.8 − 2 × 0.5) / 0.2 = 43 h. A zero quiescent current gives
    ''' infinity through Double division.
    ''' </summary>
    Public Function batterySubCalc(ByVal quiescent_current As Double, ByVal alarm_current As Double, ByVal battery_capacity As Double, ByVal alarm_time As Single) As Double

        Dim alarm_derate As Double
        Dim usableCapacity As Double
        Dim standbyHours As Double
        Dim capacityFactor As Double
        Dim standbytimeborder As Double

        alarm_derate = get_alarm_derate(alarm_current)

        usableCapacity = ((battery_capacity * derate_percentage) - (alarm_current * alarm_time))
        standbyHours = usableCapacity / quiescent_current

        ' With no derating or no alarm time, the first estimate stands and is not clamped at zero.
        If (alarm_derate = 1) Or (alarm_time = 0) Then
            batterySubCalc = standbyHours
        Else

            ' The alarm share is measured against the first estimate. With derate 0.97 and 0.5 h
            ' against 43 h, the factor is 1 − 0.03 × 0.0116 ≈ 0.99965, which cuts capacity
            ' slightly.
            standbytimeborder = alarm_time / standbyHours

            capacityFactor = 1 - ((1 - alarm_derate) * standbytimeborder)

            usableCapacity = ((battery_capacity * capacityFactor) * derate_percentage) - (alarm_current * alarm_time)
            standbyHours = usableCapacity / quiescent_current

            If standbyHours < 0 Then
                batterySubCalc = 0
            Else
                batterySubCalc = standbyHours
            End If

        End If

    End Function

    ''' <summary>
    ''' Required Ah = (72 × quiescent + alarm × hours) / derate_percentage. For example, (72 × 0.2 +
    ''' 2 × 0.5) / 0.8 = 19.25 Ah. When the alarm current is derated, the result is divided further
    ''' by the capacity factor, with the alarm share taken against 72 h.
    ''' </summary>
    Public Function battery30(ByVal quiescent_current As Double, ByVal alarm_current As Double, ByVal alarm_time As Single) As Double

        Dim alarm_derate As Double
        Dim alarmShare As Double
        Dim capacityFactor As Double

        alarm_derate = get_alarm_derate(alarm_current)
        'Alarm Current Derating Factor
        If alarm_derate = 1 Then
            'No Derating
            battery30 = ((72 * quiescent_current) + (alarm_current * alarm_time)) / derate_percentage
        Else
            alarmShare = alarm_time / 72

            capacityFactor = (1 - ((1 - alarm_derate) * alarmShare))

            battery30 = ((72 * quiescent_current) + (alarm_current * alarm_time)) / (derate_percentage * capacityFactor)
        End If

    End Function

    ''' <summary>
    ''' Same as battery30 but for 24 h: (24 × 0.2 + 2 × 0.5) / 0.8 = 7.25 Ah, with the alarm share
    ''' taken against 24 h.
    ''' </summary>
    Public Function battery24(ByVal quiescent_current As Double, ByVal alarm_current As Double, ByVal alarm_time As Single) As Double

        Dim alarm_derate As Double
        Dim alarmShare As Double
        Dim capacityFactor As Double

        alarm_derate = get_alarm_derate(alarm_current)
        'Alarm Current Derating Factor
        If alarm_derate = 1 Then
            'No Derating
            battery24 = ((24 * quiescent_current) + (alarm_current * alarm_time)) / derate_percentage
        Else
            alarmShare = alarm_time / 24

            capacityFactor = (1 - ((1 - alarm_derate) * alarmShare))

            battery24 = ((24 * quiescent_current) + (alarm_current * alarm_time)) / (derate_percentage * capacityFactor)
        End If

    End Function

    Public Function convertTime(ByVal digitalTime As Double) As String
        Dim minutes, hours As Integer

        'Gets root time
        hours = Int(digitalTime)
        ' Assigning to an Integer rounds the minutes, so 23.999 h gives 59.94, which becomes 60.
        ' The check below carries that into the hours to show 24 Hours 00 Minutes. A zero hour
        ' part prints no digits because the format is "###".
        minutes = (digitalTime - Int(digitalTime)) * 60

        'Checks for Rounding
        If minutes = 60 Then
            hours += 1
            minutes = 0
        End If
        convertTime = Format(hours, "### Hours ") & Format(minutes, "00 Minutes")
    End Function
    'Calculate 3x000 devices on loop
    Public Function DeviceCount3x000(ByVal loopId As Integer) As Integer
        Dim deviceId, deviceTotal As Integer

        DeviceCount3x000 = 0
        For deviceId = 1 To deviceTypeCount
            deviceTotal = loopArray(loopId).deviceQuantities(deviceId)
            If deviceTotal Then
                Select Case deviceArray(deviceId).treeViewCatagory
                    Case "3X000 Devices", "3X000 Interfaces"
                        If deviceArray(deviceId).description <> "3X701 T-Breaker" Then
                            DeviceCount3x000 += deviceTotal
                        End If
                    Case Else
                End Select
            End If
        Next
    End Function

    'Search the device list and return the total number of standard devices on a loop
    Public Function standardDeviceCount(ByVal loopId As Integer) As Integer
        ' Adds up quantities of the six standard sounder and strobe classes; checkLoopBreakerCount
        ' uses this to pick the loop mode.
        Dim deviceId, deviceTotal As Integer

        standardDeviceCount = 0
        For deviceId = 1 To deviceTypeCount
            deviceTotal = loopArray(loopId).deviceQuantities(deviceId)
            If deviceTotal Then
                Select Case deviceArray(deviceId).deviceClass
                    Case deviceClassification.STANDARD_MULTI_STROBE, _
                         deviceClassification.STANDARD_MULTI_SOUNDER, _
                         deviceClassification.STANDARD_MULTI_SOUNDER_STROBE, _
                         deviceClassification.STANDARD_STROBE, _
                         deviceClassification.STANDARD_SOUNDER, _
                         deviceClassification.STANDARD_SOUNDER_STROBE
                        standardDeviceCount += deviceTotal
                End Select
            End If
        Next
    End Function

    ''' <summary>
    ''' Same count as standardDeviceCount, but for the six EN54 part 23 classes.
    ''' </summary>
    Public Function en54pt23DeviceCount(ByVal loopId As Integer) As Integer
        Dim deviceId, deviceTotal As Integer

        en54pt23DeviceCount = 0
        For deviceId = 1 To deviceTypeCount
            deviceTotal = loopArray(loopId).deviceQuantities(deviceId)
            If deviceTotal Then
                Select Case deviceArray(deviceId).deviceClass
                    Case deviceClassification.EN54PT23_MULTI_STROBE, _
                         deviceClassification.EN54PT23_MULTI_SOUNDER, _
                         deviceClassification.EN54PT23_MULTI_SOUNDER_STROBE, _
                         deviceClassification.EN54PT23_STROBE, _
                         deviceClassification.EN54PT23_SOUNDER, _
                         deviceClassification.EN54PT23_SOUNDER_STROBE
                        en54pt23DeviceCount += deviceTotal
                End Select
            End If
        Next
    End Function

    'Check if device is output device
    Public Function isOutputDeviceEn54pt23(ByVal deviceNum As Integer) As Boolean
        ' Tests the same class list as en54pt23DeviceCount, but for a single device type rather
        ' than loop quantities.
        Select Case deviceArray(deviceNum).deviceClass
            Case deviceClassification.EN54PT23_MULTI_STROBE, _
                 deviceClassification.EN54PT23_MULTI_SOUNDER, _
                 deviceClassification.EN54PT23_MULTI_SOUNDER_STROBE, _
                 deviceClassification.EN54PT23_STROBE, _
                 deviceClassification.EN54PT23_SOUNDER, _
                 deviceClassification.EN54PT23_SOUNDER_STROBE
                Return True
            Case Else
                Return False
        End Select
    End Function

    ''' <summary>
    ''' Single-type counterpart of standardDeviceCount.
    ''' </summary>
    Public Function isOutputDeviceStandard(ByVal deviceNum As Integer) As Boolean
        Select Case deviceArray(deviceNum).deviceClass
            Case deviceClassification.STANDARD_MULTI_STROBE, _
                 deviceClassification.STANDARD_MULTI_SOUNDER, _
                 deviceClassification.STANDARD_MULTI_SOUNDER_STROBE, _
                 deviceClassification.STANDARD_STROBE, _
                 deviceClassification.STANDARD_SOUNDER, _
                 deviceClassification.STANDARD_SOUNDER_STROBE
                Return True
            Case Else
                Return False
        End Select
    End Function

    ''' <summary>
    ''' Returns the loop-side alarm total from alarmCurrentFromLoop, so it only reflects the last
    ''' calculateLoopAlarmCurrent run for each loop. As a side effect it sets the global
    ''' maxPSULoopLoading.
    ''' </summary>
    Public Function psuLoopLoad(ByVal messageBoxFlag As Boolean) As Double
        Dim currentTotal, masterLoad As Double
        Dim loopId As UShort

        currentTotal = 0

        For loopId = 1 To MAX_LOOP_CARD_COUNT
            If loopFitted(loopId) Then
                currentTotal += loopArray(loopId).alarmCurrentFromLoop
            End If
        Next

        ' Master currents are already in mA, and the aux supply is scaled from amps into mA to
        ' match.
        masterLoad = masterAlarmCurrents(1) + masterAlarmCurrents(2) + (AuxSupplyAlarmCurrent * 1000)

        ' 52% of the master and aux load in amps is taken off the PSU limit. For example, a 2000
        ' mA load removes 1.04 A.
        maxPSULoopLoading = maxCompactPSULoopCurrent - (((masterLoad / 1000) * 0.52))

        If messageBoxFlag = True Then
            If currentTotal > maxPSULoopLoading Then
                MsgBox("Please revise loop loading, master alarm load or aux supply load (if in use)", MsgBoxStyle.Critical, "Compact PSU Overloaded (max " + CStr(maxCompactPSULoopCurrent) + "A)")
            End If
        End If

        psuLoopLoad = currentTotal
    End Function
End Module
