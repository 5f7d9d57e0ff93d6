''' <summary>
''' This dialog edits the aux supply quiescent and alarm currents as whole milliamps, from 0 to 200,
''' on three digit wheels. Each change is stored at once and the totals are recalculated.
''' </summary>
Public Class AuxSupply

    ''' <summary>
    ''' These are captured in Shown and written back when the dialog ends with Cancel or Abort,
    ''' because every wheel change is applied to VariablesPanel straight away.
    ''' </summary>
    Dim oldAuxQuiescentCurrent As Double
    Dim oldAuxAlarmCurrent As Double

#Region "variables"

    ''' <summary>
    ''' These are 0 until determineWheelMaximums runs in Shown. Only the Q digit buttons read them.
    ''' </summary>
    Dim maxHundreds As UInt16
    Dim maxTens As UInt16
    Dim maxUnits As UInt16

#End Region

    ''' <summary>
    ''' Each click has already written its value to VariablesPanel, so OK only keeps what is there.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        'Call the drawing sub to show the BSU is loaded down
        Calc.psuLoopLoad(True)

        'set the dialog result
        Me.DialogResult = Windows.Forms.DialogResult.OK
        'close the dialog
        Me.Close()

    End Sub

    ''' <summary>
    ''' The old values must be written before calcCurrents, or the totals would reflect the edited
    ''' values.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click

        'restore the current settings
        VariablesPanel.AuxSupplyQuiescentCurrent = oldAuxQuiescentCurrent
        VariablesPanel.AuxSupplyAlarmCurrent = oldAuxAlarmCurrent

        'recalculate the currents if we need to
        frmMain.calcCurrents()

        'Call the drawing sub to show the BSU is loaded down
        Calc.psuLoopLoad(True)

        'set the dialog result
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        'close the dialog
        Me.Close()

    End Sub

    Private Sub ButtonQHundredsUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonQHundredsUp.Click
        ' nominal value is 0 maximum is 200mA
        handleUpDownChangeQ(TextBoxQHundreds, maxHundreds, VariablesPanel.direction.ENTRY_UP)
    End Sub

    Private Sub ButtonQTensUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonQTensUp.Click
        ' nominal value is 0 maximum is 200mA
        handleUpDownChangeQ(TextBoxQTens, maxTens, VariablesPanel.direction.ENTRY_UP)
    End Sub

    Private Sub ButtonQUnitsUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonQUnitsUp.Click
        ' nominal value is 0 maximum is 200mA
        handleUpDownChangeQ(TextBoxQUnits, maxUnits, VariablesPanel.direction.ENTRY_UP)
    End Sub

    Private Sub ButtonQHundredsDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonQHundredsDown.Click
        handleUpDownChangeQ(TextBoxQHundreds, maxHundreds, VariablesPanel.direction.ENTRY_DOWN)
    End Sub

    Private Sub ButtonQTensDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonQTensDown.Click
        handleUpDownChangeQ(TextBoxQTens, maxTens, VariablesPanel.direction.ENTRY_DOWN)
    End Sub

    Private Sub ButtonQUnitsDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonQUnitsDown.Click
        handleUpDownChangeQ(TextBoxQUnits, maxUnits, VariablesPanel.direction.ENTRY_DOWN)
    End Sub

    Private Sub ButtonQUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonQUp.Click
        Dim aQuiescentCurrent As UInt16

        aQuiescentCurrent = getCurrentQuiescentCurrent()

        ' The whole-value step clamps at 200 and never wraps, unlike the digit wheels.
        If aQuiescentCurrent <> AUX_SUPPLY_MAX_CURRENT_MA Then
            aQuiescentCurrent += 1
        End If

        displayQuiescentSettings(aQuiescentCurrent)

        ' The value is read back from the wheels after display, so the stored value always equals
        ' the digits shown.
        VariablesPanel.AuxSupplyQuiescentCurrent = getCurrentQuiescentCurrent() / 1000

        'recalculate the currents if we need to
        frmMain.calcCurrents()

    End Sub

    Private Sub ButtonQDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonQDown.Click
        Dim aQuiescentCurrent As UInt16

        'Get the current quiescent current set by the AUX supply
        aQuiescentCurrent = getCurrentQuiescentCurrent()

        'decerement
        If aQuiescentCurrent <> 0 Then
            ' This stops at 0 because UInt16 cannot go below zero.
            aQuiescentCurrent -= 1
        End If

        displayQuiescentSettings(aQuiescentCurrent)

        VariablesPanel.AuxSupplyQuiescentCurrent = getCurrentQuiescentCurrent() / 1000

        'recalculate the currents if we need to
        frmMain.calcCurrents()

    End Sub

    Private Sub handleUpDownChangeQ(ByRef aTextBox As TextBox, ByVal max As UInt16, ByVal op As VariablesPanel.direction)
        Dim originalText As String
        Dim newValue As UInt16

        originalText = aTextBox.Text

        ' The text boxes are read-only and only ever set by this class, so Val always sees a plain
        ' digit string.
        newValue = Val(aTextBox.Text)


        '  decremented from 0 to max value when direction is down
        '  incremented from max value to zero when direction is up

        If op = VariablesPanel.direction.ENTRY_DOWN Then

            ' Wheels wrap rather than stop: down from 0 gives max, and up from max gives 0. A
            ' digit above max matches neither branch and is left as it is.
            If newValue = 0 Then
                newValue = max
            ElseIf newValue > 0 And newValue <= max Then
                newValue -= 1
            End If
        Else

            If newValue = max Then
                newValue = 0
            ElseIf newValue >= 0 And newValue < max Then
                newValue += 1
            End If
        End If

        'always show the wheel value
        aTextBox.Text = newValue

        Dim aQuiescentCurrent As UInt16

        'Get the current quiescent current set by the AUX supply
        aQuiescentCurrent = getCurrentQuiescentCurrent()

        ' The three wheels can together show up to 299, so any step that takes the total past 200
        ' puts back only this wheel's old text. For example, at 200 a units step up would give
        ' 201, so units goes back to "0".
        If aQuiescentCurrent > AUX_SUPPLY_MAX_CURRENT_MA Then
            aTextBox.Text = originalText
        End If

        ' The wheels hold milliamps and VariablesPanel holds amps, so 150 mA is stored as 0.15.
        VariablesPanel.AuxSupplyQuiescentCurrent = getCurrentQuiescentCurrent() / 1000

        'recalculate the currents if we need to
        frmMain.calcCurrents()

    End Sub

    Private Sub handleUpDownChangeA(ByRef aTextBox As TextBox, ByVal max As UInt16, ByVal op As VariablesPanel.direction)
        Dim originalText As String
        Dim newValue As UInt16

        originalText = aTextBox.Text

        newValue = Val(aTextBox.Text)


        '  decremented from 0 to max value when direction is down
        '  incremented from max value to zero when direction is up

        If op = VariablesPanel.direction.ENTRY_DOWN Then

            If newValue = 0 Then
                newValue = max
            ElseIf newValue > 0 And newValue <= max Then
                newValue -= 1
            End If
        Else

            If newValue = max Then
                newValue = 0
            ElseIf newValue >= 0 And newValue < max Then
                newValue += 1
            End If
        End If

        'always show the wheel value
        aTextBox.Text = newValue

        Dim auxAlarmCurrent As UInt16

        'Get the current alarm current set by the AUX supply
        auxAlarmCurrent = getCurrentAlarmCurrent()

        If auxAlarmCurrent > AUX_SUPPLY_MAX_CURRENT_MA Then
            aTextBox.Text = originalText
        End If

        VariablesPanel.AuxSupplyAlarmCurrent = getCurrentAlarmCurrent() / 1000

        'recalculate the currents if we need to
        frmMain.calcCurrents()

    End Sub

    Private Sub ButtonADown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonADown.Click
        Dim auxAlarmCurrent As UInt16

        'Get the current alarm current set by the AUX supply
        auxAlarmCurrent = getCurrentAlarmCurrent()

        'decerement
        If auxAlarmCurrent <> 0 Then
            auxAlarmCurrent -= 1
        End If

        displayAlarmSettings(auxAlarmCurrent)

        VariablesPanel.AuxSupplyAlarmCurrent = getCurrentAlarmCurrent() / 1000

        'recalculate the currents if we need to
        frmMain.calcCurrents()

    End Sub

    Private Sub ButtonAHundredsUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAHundredsUp.Click
        ' The A digit buttons pass fixed maxima of 2, 9 and 9. These equal what
        ' determineWheelMaximums(200) gives the Q wheels.
        handleUpDownChangeA(TextBoxAHundreds, 2, VariablesPanel.direction.ENTRY_UP)
    End Sub

    Private Sub ButtonATensUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonATensUp.Click
        handleUpDownChangeA(TextBoxATens, 9, VariablesPanel.direction.ENTRY_UP)
    End Sub

    Private Sub ButtonAUnitsUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAUnitsUp.Click
        handleUpDownChangeA(TextBoxAUnits, 9, VariablesPanel.direction.ENTRY_UP)
    End Sub

    Private Sub ButtonAHundredsDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAHundredsDown.Click
        handleUpDownChangeA(TextBoxAHundreds, 2, VariablesPanel.direction.ENTRY_DOWN)
    End Sub

    Private Sub ButtonATensDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonATensDown.Click
        handleUpDownChangeA(TextBoxATens, 9, VariablesPanel.direction.ENTRY_DOWN)
    End Sub

    Private Sub ButtonAUnitsDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAUnitsDown.Click
        handleUpDownChangeA(TextBoxAUnits, 9, VariablesPanel.direction.ENTRY_DOWN)
    End Sub

    Private Sub ButtonAUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAUp.Click
        Dim auxAlarmCurrent As UInt16

        'Get the current alarm current set by the AUX supply
        auxAlarmCurrent = getCurrentAlarmCurrent()

        'increment
        If auxAlarmCurrent <> AUX_SUPPLY_MAX_CURRENT_MA Then
            auxAlarmCurrent += 1
        End If

        displayAlarmSettings(auxAlarmCurrent)

        VariablesPanel.AuxSupplyAlarmCurrent = getCurrentAlarmCurrent() / 1000

        'recalculate the currents if we need to
        frmMain.calcCurrents()

    End Sub


    Private Sub AuxSupply_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' Closing with the title-bar close box also leaves DialogResult as Cancel, so this restore
        ' covers it. After Cancel_Button_Click the same old values are written a second time.
        If (DialogResult = Windows.Forms.DialogResult.Cancel) Or (DialogResult = Windows.Forms.DialogResult.Abort) Then
            'restore the current settings
            VariablesPanel.AuxSupplyQuiescentCurrent = oldAuxQuiescentCurrent
            VariablesPanel.AuxSupplyAlarmCurrent = oldAuxAlarmCurrent

            'recalculate the currents if we need to
            frmMain.calcCurrents()
        End If

        ' This runs on every close, whichever way the dialog ended.
        frmMain.updateAuxSupplyNode()

    End Sub


    Private Sub AuxSupply_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        'store old values so we can restore if the user clicks cancel button
        oldAuxQuiescentCurrent = VariablesPanel.AuxSupplyQuiescentCurrent
        oldAuxAlarmCurrent = VariablesPanel.AuxSupplyAlarmCurrent

        'updates wheels to the current mode values
        displayQuiescentSettings(CUShort(VariablesPanel.AuxSupplyQuiescentCurrent * 1000))
        displayAlarmSettings(CUShort(VariablesPanel.AuxSupplyAlarmCurrent * 1000))

        'determine maximum values for wheels
        determineWheelMaximums(AUX_SUPPLY_MAX_CURRENT_MA)

        GroupBoxQCurrent.Text = "Quiescent current (max " & AUX_SUPPLY_MAX_CURRENT_MA & "mA)"
        GroupBoxACurrent.Text = "Alarm current (max " & AUX_SUPPLY_MAX_CURRENT_MA & "mA)"

    End Sub

    ''' <summary>
    ''' This splits a milliamp value into three digit wheels, for example 157 into 1, 5 and 7. Above
    ''' 999 the hundreds box would hold more than one digit.
    ''' </summary>
    Private Sub displayQuiescentSettings(ByVal currentValue As UInt16)
        Dim tempValue As UInt16

        ' remove tens and units
        tempValue = Int(currentValue / 100)
        TextBoxQHundreds.Text = tempValue
        ' remove hundredths
        currentValue -= tempValue * 100

        ' remove tens
        tempValue = Int(currentValue / 10)
        TextBoxQTens.Text = tempValue
        ' remove tens
        currentValue -= tempValue * 10

        ' remove units
        TextBoxQUnits.Text = currentValue
    End Sub

    Private Sub displayAlarmSettings(ByVal currentValue As UInt16)
        Dim tempValue As UInt16

        ' remove tens and units
        tempValue = Int(currentValue / 100)
        TextBoxAHundreds.Text = tempValue
        ' remove hundredths
        currentValue -= tempValue * 100

        ' remove tens
        tempValue = Int(currentValue / 10)
        TextBoxATens.Text = tempValue
        ' remove tens
        currentValue -= tempValue * 10

        ' remove units
        TextBoxAUnits.Text = currentValue
    End Sub

    Private Function getCurrentAlarmCurrent() As UInt16
        Dim aCurrent As UInt16

        aCurrent = (Val(TextBoxAHundreds.Text) * 100)
        aCurrent += (Val(TextBoxATens.Text) * 10)
        aCurrent += (Val(TextBoxAUnits.Text) * 1)

        Return aCurrent
    End Function

    ''' <summary>
    ''' This rebuilds milliamps from the wheel digits. Digits 2, 0, 0 give 200.
    ''' </summary>
    Private Function getCurrentQuiescentCurrent() As UInt16
        Dim aCurrent As UInt16

        aCurrent = (Val(TextBoxQHundreds.Text) * 100)
        aCurrent += (Val(TextBoxQTens.Text) * 10)
        aCurrent += (Val(TextBoxQUnits.Text) * 1)

        Return aCurrent
    End Function

    ''' <summary>
    ''' This sets each wheel's upper digit from the limit, rounding down. 200 gives 2, 9, 9; 50
    ''' gives 0, 5, 9; 8 gives 0, 0, 8.
    ''' </summary>
    Private Sub determineWheelMaximums(ByVal maxSettinginMA As Double)
        If maxSettinginMA > 100 Then
            maxHundreds = CUShort(Int(maxSettinginMA / 100))
            maxTens = 9
            maxUnits = 9
        ElseIf maxSettinginMA > 10 Then
            maxHundreds = 0
            maxTens = CUShort(Int(maxSettinginMA / 10))
            maxUnits = 9
        Else
            maxHundreds = 0
            maxTens = 0
            maxUnits = CUShort(maxSettinginMA)
        End If
    End Sub

End Class
