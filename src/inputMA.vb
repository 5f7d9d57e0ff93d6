Public Class inputMA
    Private oldCurrent As Double 'if the user presses cancel, this puts them back to the current they started with.
    Private circuit As UInt16
    Private maxHundreds, maxTens, maxUnits As UInt16

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        psuLoopLoad(True)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        psuLoopLoad(True)
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub ButtonHundredsUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonHundredsUp.Click
        handleUpDownChange(TextBoxHundreds, maxHundreds, direction.ENTRY_UP)
    End Sub

    Private Sub ButtonTensUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTensUp.Click
        handleUpDownChange(TextBoxTens, maxTens, direction.ENTRY_UP)
    End Sub

    Private Sub ButtonUnitsUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonUnitsUp.Click
        handleUpDownChange(TextBoxUnits, maxUnits, direction.ENTRY_UP)
    End Sub

    Private Sub ButtonHundredsDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonHundredsDown.Click
        handleUpDownChange(TextBoxHundreds, maxHundreds, direction.ENTRY_DOWN)
    End Sub

    Private Sub ButtonTensDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTensDown.Click
        handleUpDownChange(TextBoxTens, maxTens, direction.ENTRY_DOWN)
    End Sub

    Private Sub ButtonUnitsDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonUnitsDown.Click
        handleUpDownChange(TextBoxUnits, maxUnits, direction.ENTRY_DOWN)
    End Sub

    Private Sub ButtonDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDown.Click
        Dim master As UInt16

        master = getMasterAlarmCurrent()
        ' A UInt16 at 0 would overflow on subtraction, so the value stays at 0 instead.
        If master <> 0 Then
            master -= 1
        End If
        displayCurrentSetting(master)
        masterAlarmCurrents(circuit) = getMasterAlarmCurrent()

        frmMain.calcCurrents()
    End Sub

    Private Sub ButtonUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonUp.Click
        Dim master As UInt16

        master = getMasterAlarmCurrent()
        ' Stops at the 250 mA limit, the same limit the wheels are checked against.
        If master <> MASTER_ALARMS_MAX_CURRENT_MA Then
            master += 1
        End If
        displayCurrentSetting(master)
        masterAlarmCurrents(circuit) = getMasterAlarmCurrent()

        frmMain.calcCurrents()
    End Sub

    ''' <summary>
    ''' Turns one digit wheel up or down and wraps it within 0..max. It then stores the new total
    ''' for this circuit and recalculates the main form's currents at once, so every step is live
    ''' before OK or Cancel.
    ''' </summary>
    Private Sub handleUpDownChange(ByRef aTextBox As TextBox, ByVal max As UInt16, ByVal op As direction)
        Dim newValue As UInt16, currentMaster As UInt16, oldValue As String = aTextBox.Text

        'get value from wheel
        newValue = Val(aTextBox.Text)

        If op = direction.ENTRY_DOWN Then
            'we've decremented the wheel by one unit so that, for example,if we've pressed me on ones,
            'it will be the reading on the tens wheel minus one, while the ones wheel rolls to 9
            'and me tens wheel has gone from 5 to 4, say
            If newValue = 0 Then
                ' Going below 0 wraps to this wheel's top. When hundreds is 2, tens 0 wraps to 9
                ' and gives 29x, which the 250 check below turns back.
                newValue = max  'wrap round from 00 to 99 by decrementing the current reading
            ElseIf (newValue > 0) And (newValue <= max) Then 'else below limit so decrement reading
                newValue -= 1
            End If
        Else
            'we've incremented the wheel by one unit so that, for example,if we've pressed me on ones,
            'it will be the reading on the tens wheel plus one, while the ones wheel rolls to 9
            'and me tens wheel has gone from 5 to 6, say
            If newValue = max Then
                newValue = 0   'wrap round from 99 to 00 by incrementing the current reading
            ElseIf (newValue >= 0) And (newValue < max) Then 'else below limit so increment maximum reading
                newValue += 1
            End If
        End If

        'copy the new reading onto the wheel
        aTextBox.Text = newValue

        'check that the new current doesn't exceed our operating limits
        currentMaster = getMasterAlarmCurrent()

        ' Wheels roll on their own with no carry, so a total over 250 puts back only the wheel
        ' just moved. For example, at 2-5-0, pressing tens up gives 2-6-0 = 260, and the tens
        ' wheel goes back to 5.
        If currentMaster > MASTER_ALARMS_MAX_CURRENT_MA Then
            'snap back to old reading on the wheel, probably because limit was exceeded
            aTextBox.Text = oldValue
        End If

        masterAlarmCurrents(circuit) = getMasterAlarmCurrent()

        frmMain.calcCurrents()
    End Sub

    Private Function getMasterAlarmCurrent() As UInt16
        Dim currentMaster As UInt16

        ' Builds the current from the three wheels, e.g. 2, 4, 7 gives 247.
        currentMaster = Val(TextBoxHundreds.Text) * 100
        currentMaster += Val(TextBoxTens.Text) * 10
        currentMaster += Val(TextBoxUnits.Text) * 1

        Return currentMaster
    End Function

    Public Sub setDescription(ByVal nodeName As String)
        Me.Text = nodeName
        Select Case nodeName
            Case "Master alarm circuit 1"
                circuit = 1
            Case "Master alarm circuit 2"
                circuit = 2
        End Select
        determineWheelMaximums(MASTER_ALARMS_MAX_CURRENT_MA)

        ' The value saved here is what Cancel restores. If the name matches neither circuit,
        ' circuit keeps its previous value.
        oldCurrent = masterAlarmCurrents(circuit)

        LabelMaximumCurrent.Text = "Maximum current: " & MASTER_ALARMS_MAX_CURRENT_MA & "mA"
        displayCurrentSetting(masterAlarmCurrents(circuit))
    End Sub

    Private Sub displayCurrentSetting(ByVal currentValue As UInt16)
        'display master current
        Dim current As UInt16

        ' Splits the value across the wheels, e.g. 247 gives 2, then 47 gives 4, then 7 is left
        ' for units.
        current = Int(currentValue / 100)
        TextBoxHundreds.Text = current

        'subtract what has been appliied so far from existing
        currentValue = currentValue - (current * 100)
        current = Int(currentValue / 10)
        TextBoxTens.Text = current

        'subtract what has been applied so far from existing
        currentValue = currentValue - (current * 10)
        TextBoxUnits.Text = currentValue
    End Sub

    Private Sub inputMA_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Restores the value from before editing, because every wheel press has already written to
        ' masterAlarmCurrents.
        If Me.DialogResult = System.Windows.Forms.DialogResult.Cancel Then
            masterAlarmCurrents(circuit) = oldCurrent
            frmMain.calcCurrents()
        End If
    End Sub

    Private Sub determineWheelMaximums(ByVal maxSettinginMA As Double)
        If maxSettinginMA > 100 Then
            ' For 250 this gives hundreds max 2, with tens and units up to 9. The total check
            ' covers 251..299.
            maxHundreds = Int(maxSettinginMA / 100)
            maxTens = 9
            maxUnits = 9
        ElseIf (maxSettinginMA > 10) Then
            maxHundreds = 0
            maxTens = Int(maxSettinginMA / 10)
            maxUnits = 9
        Else
            maxHundreds = 0
            maxTens = 0
            maxUnits = maxSettinginMA
        End If
    End Sub
End Class
