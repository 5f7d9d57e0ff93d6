''' <summary>
''' Dialog that sets how many of one device type sit on one loop, keeping the count within limits
''' taken from the device, from loop alarm current and PSU load, and, on mk3 loops, from the breaker
''' count. setLoopAndDevice must run before the form is shown, because the Shown handler uses the
''' loop and device indexes to save the original count, split it into hundreds, tens and units, and
''' compute the limits. Every input path (mouse buttons, wheel, digit arrows, up and down buttons)
''' ends in processInput. processInput writes the proposed count into the shared loopArray, checks
''' it, and then either keeps it and refreshes the display or puts the previous count back. OK
''' copies the accepted count into the selected tree node and the loop, while Cancel, or a close
''' reported as Cancel or Abort, restores the count saved on Shown.
''' </summary>
Public Class input
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    'module level declarations
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private maxLoopDeviceCount As UInt16 ' holds max number of devices per loop
    ''' <summary>
    ''' Index into the shared loopArray, set by setLoopAndDevice and used by most methods here.
    ''' </summary>
    Private loopId As Integer ' loop we are currently dealing with
    Private hundredsMax, tensMax, unitsMax As UInt16 ' To set max num of devices that can be put on loop
    ''' <summary>
    ''' Saved in the Shown handler before any change and written back on Cancel or a Cancel/Abort
    ''' close, because processInput and the constraint searches write straight into loopArray.
    ''' </summary>
    Private deviceCountOld As UInt16 ' If user cancels form, this will be used to return device count back
    ''' <summary>
    ''' currentTotal is the last accepted count. The three digit fields are its hundreds, tens and
    ''' units as split by determineDisplayHTUs, and the digit arrows start from them.
    ''' </summary>
    Private currentUnits, currentTens, currentHundreds, currentTotal As UInt16
    ''' <summary>
    ''' deviceConstraint is the limit from the device itself or from its alarm current.
    ''' currentConstraint is the highest count manageCurrentConstraint found that keeps loop alarm
    ''' current and PSU load within their maxima.
    ''' </summary>
    Private deviceConstraint, currentConstraint As UInt16
    ''' <summary>
    ''' Index into deviceArray and into the loop's deviceQuantities.
    ''' </summary>
    Private deviceId As Integer
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''


    Private Sub input_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only Cancel or Abort restores the original count. OK_Button sets DialogResult to OK
        ' before Close, so the committed count is kept.
        If (Me.DialogResult = Windows.Forms.DialogResult.Cancel) Or (Me.DialogResult = DialogResult.Abort) Then
            loopArray(loopId).deviceQuantities(deviceId) = deviceCountOld
            frmMain.calcCurrents()
        End If
    End Sub

    ''' <summary>
    ''' Must be called before the form is shown, since the Shown handler indexes loopArray and
    ''' deviceArray with these values.
    ''' </summary>
    Public Sub setLoopAndDevice(ByVal aloopId As Integer, ByVal aDeviceId As Integer)
        ' we need to know which loop and device we are dealing with
        loopId = aloopId
        deviceId = aDeviceId
    End Sub

#Region "Input Handling"
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    'input handling below
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub input_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        ' Left click removes one and right click adds one, and both pass through the same checks
        ' as the buttons.
        Select Case e.Button
            Case MouseButtons.Left
                subtractOne()
            Case MouseButtons.Right
                addOne()
        End Select
    End Sub
    Private Sub input_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseWheel
        ' A zero delta falls to the else branch and removes one.
        If e.Delta > 0 Then
            addOne()
        Else
            subtractOne()
        End If
    End Sub
#End Region

    Private Sub input_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' title of form
        manageTitle()
        '''''''''''''''''''''''''''''''''''''''''''''''''''
        ' display device strings and tooltips
        LabelDeviceDescription.Text = deviceArray(deviceId).description
        ToolTipInput.SetToolTip(LabelDeviceDescription, "Click to see device info")
        ToolTipInput.SetToolTip(ProgressBarPSULoopLoad, "PSU loop supply max current: " & maxPSULoopLoading & "A")
        LabelClassification.Text = deviceClassificationStrings(deviceArray(deviceId).deviceClass)
        PictureBoxClassification.Image = frmMain.ImageList1.Images(deviceArray(deviceId).treeViewImage)
        ' Stored currents are divided by 1000 for display in mA, so 2500 shows as 2.5mA.
        lblQCurrent.Text = Format(deviceArray(deviceId).quiescentCurrent / 1000, "0.###mA")
        lblACurrent.Text = Format(deviceArray(deviceId).alarmCurrent / 1000, "0.###mA")
        ' initialise deivce count var, needed in case user clicks cancel
        ' at top of screen we are trying to just display what is currently on the loop
        deviceCountOld = loopArray(loopId).deviceQuantities(deviceId)
        ' init to current num of dev for this loop
        currentTotal = loopArray(loopId).deviceQuantities(deviceId)
        ' divide up and display each of the units, tens and hundreds
        determineDisplayHTUs()
        ' then we need to MAX the hundreds, tens and units - this
        ' if for the arrows at the bottom of screen - so user cant
        ' put in device counts that exceed device capabilities
        determineMax()
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ' the progress bar maninpulations
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''
        updateAlarmCurrentProgressBar()
        updatePsuLoopLoadProgressBar()
        '''''''''''''''''''''''''''''''''''''''''''''''''''''
        updateConstraintColours()
        '''''''''''''''''''''''''''''''''''''''''''''''''
        If deviceConstraint >= 9 Then
            unitsMax = 9
        Else
            unitsMax = deviceConstraint
        End If
        If deviceConstraint >= 90 Then
            tensMax = 9
        Else
            tensMax = Int(deviceConstraint / 10)
        End If
        If deviceConstraint >= 200 Then
            hundredsMax = 2
        ElseIf deviceConstraint >= 100 Then
            hundredsMax = 1
        Else
            hundredsMax = 0
        End If
        ' True writes the remaining count to LabelRemain. processInput passes False when it only
        ' wants the over-limit result.
        manageRemainingCount(True)
    End Sub
    ''' <summary>
    ''' Non-mk3 loops get a plain title. mk3 loops are titled Standard for LOOP_MODE_STANDARD and
    ''' Enhanced for any other mode.
    ''' </summary>
    Private Sub manageTitle()

        If (Not loopArray(loopId).mk3LoopFlag) Then
            Me.Text = "Loop " & loopId & " Add Devices"
        ElseIf loopArray(loopId).modeOfOperation = mk3LoopModeOfOperation.LOOP_MODE_STANDARD Then
            Me.Text = "Loop " & loopId & " Standard Mode - Add Devices"
        Else
            Me.Text = "Loop " & loopId & " Enhanced Mode - Add Devices"
        End If
    End Sub

#Region "Up and Down stuff"
    Private Sub handleUpDownChange(ByVal op As countChange)
        updateCurrentTotal(op)
    End Sub

    ''' <summary>
    ''' Steps one digit with wrap-around inside 0 to 9, rebuilds the number and hands it to
    ''' processInput, which may refuse it. For example, 57 with TENS_UP gives 67, while 95 with
    ''' TENS_UP wraps the tens to 0 and gives 5, a decrease that processInput accepts.
    ''' </summary>
    Private Sub updateCurrentTotal(ByVal op As countChange)
        ' Copies are changed so the stored digits stay as they are if processInput refuses the
        ' number; on success determineDisplayHTUs rewrites them.
        Dim tmpUnits As UInt16 = currentUnits
        Dim tmpTens As UInt16 = currentTens
        Dim tmpHundreds As UInt16 = currentHundreds
        Dim newNumber As UInt16

        Select Case op
            Case countChange.UNITS_UP
                If (tmpUnits = 9) Then
                    tmpUnits = 0
                Else
                    tmpUnits += 1
                End If
            Case countChange.UNITS_DOWN
                If (tmpUnits = 0) Then
                    tmpUnits = 9
                Else
                    tmpUnits -= 1
                End If
            Case countChange.TENS_UP
                If (tmpTens = 9) Then
                    tmpTens = 0
                Else
                    tmpTens += 1
                End If
            Case countChange.TENS_DOWN
                If (tmpTens = 0) Then
                    tmpTens = 9
                Else
                    tmpTens -= 1
                End If
            Case countChange.HUNDREDS_UP
                ' Hundreds also wrap, so 0 going down becomes 9 and gives 900 or more. That number
                ' is checked against the constraints like any other increase.
                If (tmpHundreds = 9) Then
                    tmpHundreds = 0
                Else
                    tmpHundreds += 1
                End If
            Case countChange.HUNDREDS_DOWN
                If (tmpHundreds = 0) Then
                    tmpHundreds = 9
                Else
                    tmpHundreds -= 1
                End If
        End Select

        newNumber = tmpHundreds * 100 + tmpTens * 10 + tmpUnits

        processInput(newNumber)

    End Sub

    Private Sub ButtonHundredsUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonHundredsUp.Click
        updateCurrentTotal(countChange.HUNDREDS_UP)
    End Sub
    Private Sub ButtonTensUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTensUp.Click
        updateCurrentTotal(countChange.TENS_UP)
    End Sub

    Private Sub ButtonUnitsUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonUnitsUp.Click
        updateCurrentTotal(countChange.UNITS_UP)

    End Sub
    Private Sub ButtonHundredsDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonHundredsDown.Click
        updateCurrentTotal(countChange.HUNDREDS_DOWN)
    End Sub

    Private Sub ButtonTensDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTensDown.Click
        updateCurrentTotal(countChange.TENS_DOWN)
    End Sub

    Private Sub ButtonUnitsDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonUnitsDown.Click
        updateCurrentTotal(countChange.UNITS_DOWN)
    End Sub
#End Region

#Region "Device Count"
    ''' <summary>
    ''' Refreshes the loop's maximum and total device counts and returns True when the total exceeds
    ''' the maximum, clamping the remaining count at zero. Example: maximum 126 and total 130 give
    ''' remaining 0 and True, while total 100 gives 26 and False.
    ''' </summary>
    Private Function manageRemainingCount(ByVal display As Boolean) As Boolean
        Dim remainingCount As UInt16
        Dim overCurrent As Boolean = False

        ' On mk3 loops the maximum depends on profile, length and the loop's present alarm
        ' current, so it is recomputed each time the count may have changed.
        If (loopArray(loopId).mk3LoopFlag) Then
            loopArray(loopId).loopMaxDeviceCount = ReadLoopProfiles.getMaxBreakerCount(loopArray(loopId).mk3LoopProfile, loopArray(loopId).mk3LoopLength, loopArray(loopId).alarmCurrentFromLoop)
        End If


        ' Runs before totalDeviceCount is read, which lets processInput's check see the count it
        ' has just written tentatively.
        Call frmMain.totalDeviceCount(loopId)

        ' Subtracts only when the result cannot go below zero, as remainingCount is UInt16.
        If (loopArray(loopId).totalDeviceCount <= loopArray(loopId).loopMaxDeviceCount) Then
            remainingCount = loopArray(loopId).loopMaxDeviceCount - loopArray(loopId).totalDeviceCount
        Else
            remainingCount = 0
            overCurrent = True
        End If

        If display Then
            LabelRemain.Text = remainingCount
        End If

        Return overCurrent

    End Function
#End Region

#Region "Alarm Current Progress Bar"
    Private Sub updateAlarmCurrentProgressBar()
        Dim loadShare As Double
        Dim percent As UInt16
        Dim labelText As String
        ' Ratio of loop alarm current to its maximum, truncated to a whole percent. Example: 0.45
        ' over 0.5 gives 90% and a green bar. 0.6 over 0.5 gives 120%, labelled Overloaded but
        ' drawn as a full red bar because the bar value is clamped at 100.
        loadShare = loopArray(loopId).alarmCurrentFromLoop / loopArray(loopId).loopMaxAlarmCurrent

        percent = Int(loadShare * 100)
        labelText = "Loop alarm load - " & percent & "%"

        GroupBoxProgressBar.Text = "Loop alarm load - Overloaded"
        If (percent > 100) Then
            labelText = "Loop alarm load - Overloaded - " & percent & "%"
            percent = 100
            ProgressBarAlarmLoad.ForeColor = Color.Red
        Else
            ProgressBarAlarmLoad.ForeColor = Color.Green
        End If

        GroupBoxProgressBar.Text = labelText
        ProgressBarAlarmLoad.Value = percent

    End Sub
#End Region

#Region "Up Down and Ok Cancel"
    Private Sub ButtonUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonUp.Click
        addOne()
    End Sub
    ''' <summary>
    ''' There is no upper check here, because processInput refuses an increase that passes any
    ''' constraint. determineMax runs first so the constraints match the loop's present state.
    ''' </summary>
    Private Sub addOne()
        Dim newTotal As UInt16
        ' this code will add one to the count - it will work out how to display

        newTotal = currentTotal
        newTotal += 1
        determineMax()
        processInput(newTotal)
    End Sub
    ''' <summary>
    ''' Splits currentTotal by integer division. For example, 237 gives 2 hundreds, remainder 37,
    ''' then 3 tens and 7 units.
    ''' </summary>
    Private Sub determineDisplayHTUs()
        Dim remainder As UInt16
        ' we now need to work out how to display this - it may be in hundreds, tens and units
        remainder = currentTotal
        currentHundreds = CInt(Int(currentTotal / 100))
        remainder = remainder - (100 * currentHundreds)
        currentTens = CInt(Int(remainder / 10))
        currentUnits = remainder - (10 * currentTens)

        ' display the new total on the form
        TextBoxHundreds.Text = currentHundreds
        TextBoxTens.Text = currentTens
        TextBoxUnits.Text = currentUnits
    End Sub
    Private Sub ButtonDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDown.Click
        subtractOne()
    End Sub
    ''' <summary>
    ''' Guarded because newTotal is UInt16 and VB checks overflow, so taking one from zero would throw
    ''' rather than wrap.
    ''' </summary>
    Private Sub subtractOne()
        Dim newTotal As UInt16

        If currentTotal <> 0 Then
            newTotal = currentTotal
            newTotal -= 1
            determineMax()
            processInput(newTotal)
        End If

    End Sub

#End Region

#Region "Determine Max Being Put On Loop"
    ''' <summary>
    ''' Order matters. manageCurrentConstraint stops its search at deviceConstraint and
    ''' manageBreakerConstraint starts from it, so deviceConstraint must be refreshed first.
    ''' </summary>
    Private Sub determineMax()
        Call manageDeviceConstraint()
        Call manageCurrentConstraint()
        Call manageBreakerConstraint()
    End Sub

    ''' <summary>
    ''' On mk3 loops, counts down from deviceConstraint to find the highest count of this device at
    ''' which the profile's maximum breaker count is still at least the loop's total device count.
    ''' Each trial writes the candidate into deviceQuantities and recomputes the alarm current,
    ''' because the maximum depends on it.
    ''' </summary>
    Private Sub manageBreakerConstraint()
        Dim tempDeviceCount As Double

        If loopArray(loopId).mk3LoopFlag Then
            ' The real count is saved because the search overwrites it in loopArray.
            tempDeviceCount = loopArray(loopId).deviceQuantities(deviceId)

            loopArray(loopId).breakerConstraint = deviceConstraint

            Do
                loopArray(loopId).deviceQuantities(deviceId) = loopArray(loopId).breakerConstraint
                calculateLoopAlarmCurrent(loopId)

                loopArray(loopId).loopMaxDeviceCount = ReadLoopProfiles.getMaxBreakerCount(loopArray(loopId).mk3LoopProfile, loopArray(loopId).mk3LoopLength, loopArray(loopId).alarmCurrentFromLoop)
                Call frmMain.totalDeviceCount(loopId)
                If (loopArray(loopId).loopMaxDeviceCount >= loopArray(loopId).totalDeviceCount) Then
                    Exit Do
                End If
                ' Example: if counts 40 down to 36 leave the total above the maximum and 35 does
                ' not, breakerConstraint ends at 35. Reaching 0 ends the loop without a further
                ' check.
                loopArray(loopId).breakerConstraint -= 1
            Loop Until loopArray(loopId).breakerConstraint = 0
            ' Restoring the count and recalculating is needed because the trials left loop
            ' currents computed for the last candidate.
            loopArray(loopId).deviceQuantities(deviceId) = tempDeviceCount
            frmMain.calcCurrents()

        Else
            ' Loops without the mk3 flag are limited only by the loop card device limit.
            loopArray(loopId).breakerConstraint = LOOP_CARD_DEVICE_LIMIT
        End If

        LabelBreakerConstraint.Text = loopArray(loopId).breakerConstraint
    End Sub

    ''' <summary>
    ''' Counts up from zero, simulating each count of this device, until loop alarm current or PSU
    ''' loop load exceeds its maximum, then backs off by one. Example: deviceConstraint 50 with the
    ''' first overload at 31 gives 30. With no overload the search stops when the counter reaches
    ''' deviceConstraint, and that value itself is not simulated.
    ''' </summary>
    Private Sub manageCurrentConstraint()
        Dim tempDeviceCount As Double
        Dim psuLoad As Double

        tempDeviceCount = loopArray(loopId).deviceQuantities(deviceId)
        currentConstraint = 0

        Do
            loopArray(loopId).deviceQuantities(deviceId) = currentConstraint
            calculateLoopAlarmCurrent(loopId)
            psuLoad = psuLoopLoad(False)
            If (loopArray(loopId).alarmCurrentFromLoop > loopArray(loopId).loopMaxAlarmCurrent) Or (psuLoad > maxPSULoopLoading) Then
                ' Keeps the UInt16 from going below zero when even zero devices overload the loop,
                ' leaving the constraint at 0.
                If currentConstraint <> 0 Then
                    currentConstraint -= 1
                End If
                Exit Do
            End If
            currentConstraint += 1
        Loop Until currentConstraint = deviceConstraint

        ' Puts the real count back and recalculates, as in manageBreakerConstraint.
        loopArray(loopId).deviceQuantities(deviceId) = tempDeviceCount
        frmMain.calcCurrents()

        LabelCurrentConstraint.Text = currentConstraint
    End Sub
#End Region


#Region "Manage Device Constraints"
    ''' <summary>
    ''' When the device's own constraint is zero, the limit is how many of its alarm currents fit in
    ''' the loop maximum, capped at the loop card limit. alarmCurrent is divided by 1000000, so a
    ''' loop maximum of 0.5 and an alarm current of 2000 give 0.5 / 0.002 = 250 before the cap.
    ''' </summary>
    Public Sub manageDeviceConstraint()
        If deviceArray(deviceId).constraint = 0 Then
            deviceConstraint = CInt(Int(loopArray(loopId).loopMaxAlarmCurrent / (deviceArray(deviceId).alarmCurrent / 1000000)))
            If (deviceConstraint > LOOP_CARD_DEVICE_LIMIT) Then
                deviceConstraint = LOOP_CARD_DEVICE_LIMIT
            End If
        Else
            deviceConstraint = deviceArray(deviceId).constraint
        End If
        LabelDeviceConstraint.Text = deviceConstraint
    End Sub


#End Region

#Region "Process Input"

    ''' <summary>
    ''' Every input path ends here. The proposed count is written into loopArray first so that the
    ''' device-count and current checks see it. An increase must stay within currentConstraint,
    ''' breakerConstraint and the loop maximum device count, while a decrease passes all three
    ''' tests. Example: with currentTotal 10 and currentConstraint 12, a count of 13 is refused and
    ''' the saved count is put back, and 9 is accepted.
    ''' </summary>
    Private Sub processInput(ByVal newTotal As UInt16)
        ' we know what device count needs to be displayed

        Dim result As UInt16
        Dim tempDeviceCount As Double
        Dim constraintOK As Boolean = False

        ' remember what the current value was – so can restore if required as we play with current counts
        tempDeviceCount = loopArray(loopId).deviceQuantities(deviceId)
        loopArray(loopId).deviceQuantities(deviceId) = newTotal

        If (newTotal <= currentConstraint) Or (newTotal < currentTotal) Then
            If (newTotal <= loopArray(loopId).breakerConstraint) Or (newTotal < currentTotal) Then
                result = manageRemainingCount(False)
                ' On acceptance the loop checks run and currentTotal is updated before
                ' determineMax and the display refreshes, so limits, digits, bars and colours all
                ' reflect the new count.
                If (Not manageRemainingCount(False)) Or (newTotal < currentTotal) Then
                    Call frmMain.check1kmLoop(loopId)
                    Call Calc.checkLoopCurrent(loopId)
                    Call Calc.checkLoopBreakerCount(loopId)
                    currentTotal = newTotal
                    determineMax()
                    determineDisplayHTUs()
                    frmMain.calcCurrents()
                    updateAlarmCurrentProgressBar()
                    updatePsuLoopLoadProgressBar()
                    updateConstraintColours()
                    manageTitle()
                    manageRemainingCount(True)
                    constraintOK = True
                End If
            End If
        End If

        ' A refused count leaves currentTotal and the display unchanged.
        If Not constraintOK Then
            loopArray(loopId).deviceQuantities(deviceId) = tempDeviceCount
        End If

    End Sub

#End Region

#Region "Update Constraint Colours"
    ''' <summary>
    ''' Labels turn red when this device's stored count exceeds a limit, which can happen after a
    ''' decrease is accepted while still above that limit.
    ''' </summary>
    Private Sub updateConstraintColours()
        If loopArray(loopId).deviceQuantities(deviceId) <= currentConstraint Then
            LabelCurrentConstraint.ForeColor = SystemColors.WindowText
        Else
            LabelCurrentConstraint.ForeColor = Color.Red
        End If
        If loopArray(loopId).deviceQuantities(deviceId) <= loopArray(loopId).breakerConstraint Then
            LabelBreakerConstraint.ForeColor = SystemColors.WindowText
        Else
            LabelBreakerConstraint.ForeColor = Color.Red
        End If
    End Sub

#End Region

    Private Sub LabelDeviceDescription_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelDeviceDescription.Click
        Call frmMain.showDeviceInfo()
    End Sub

    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim nodeTag As nodeTagStructure
        Dim tag As Object

        ' The count is also kept in the selected tree node's tag. The tag is assigned back to the
        ' node after deviceCount is set.
        tag = frmMain.TreeViewCompactSystem.SelectedNode().Tag()
        If tag Is Nothing Then
            nodeTag = Nothing
        Else
            nodeTag = CType(tag, nodeTagStructure)
        End If

        nodeTag.deviceCount = currentTotal
        frmMain.TreeViewCompactSystem.SelectedNode().Tag() = nodeTag

        loopArray(loopId).deviceQuantities(deviceId) = currentTotal

        calcTotalAlarmCurrent(compactNode)

        ' mk3 loops recompute their maximum breaker count for the committed alarm current and
        ' refresh the info node.
        If loopArray(loopId).mk3LoopFlag Then
            loopArray(loopId).loopMaxDeviceCount = ReadLoopProfiles.getMaxBreakerCount(loopArray(loopId).mk3LoopProfile, loopArray(loopId).mk3LoopLength, loopArray(loopId).alarmCurrentFromLoop)
            frmMain.updateInfoNode(loopId)
        End If

        Call frmMain.totalDeviceCount(loopId)

        frmMain.calcCurrents()

        ' Set before Close so input_FormClosing does not restore the old count.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        frmMain.updateHubNodes(frmMain.TreeViewCompactSystem.SelectedNode)
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' got to sort it out
        loopArray(loopId).deviceQuantities(deviceId) = deviceCountOld
        ' input_FormClosing restores again when it sees Cancel, writing the same value.
        Call frmMain.calcCurrents()

        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

#Region "Update PSU Load"
    Private Sub updatePsuLoopLoadProgressBar()
        Dim psuLoad As Double
        Dim percent As Integer

        ' Percent of maxPSULoopLoading, truncated. The label keeps the real figure, while the bar
        ' is clamped at 100 and turns red, so 130% shows as a full red bar.
        psuLoad = Calc.psuLoopLoad(False)
        percent = CInt(Int(psuLoad / maxPSULoopLoading * 100))
        GroupBoxPSU.Text = "PSU combined loop load - " & percent & "%"

        If (percent > 100) Then
            percent = 100
            ProgressBarPSULoopLoad.ForeColor = Color.Red
        Else
            ProgressBarPSULoopLoad.ForeColor = Color.Blue
        End If

        ProgressBarPSULoopLoad.Value = percent
    End Sub
#End Region


End Class
