''' <summary>
''' Edits one loop's cable cross-section, load topology and length on a working copy, and writes the
''' copy back into loopArray only when OK is pressed. Each cable or topology choice looks up a
''' length profile, together with the loop's mode of operation, and rebuilds the scroll bar so that
''' each position is one profile interval of length. Callers use ShowDialog(loopId), which seeds the
''' controls from the loop and then blocks modally. OK stores the settings and profile, then
''' recalculates the alarm current and the maximum device count from them.
''' </summary>
Class DialogLoopConfigure
    ''' <summary>
    ''' Limits for the current selection, replaced with a new instance on each profile lookup.
    ''' </summary>
    Dim profile As loopProfile
    ''' <summary>
    ''' Index into loopArray, set by updateDialog and used again by the OK handler.
    ''' </summary>
    Dim loopId As UInt16
    ''' <summary>
    ''' Working copy changed by the controls; loopArray is untouched until OK.
    ''' </summary>
    Dim dialogLoopStructure As loopStructure
    ' Scroll bar positions are offset by this many intervals from lengths, so position 1 is the
    ' profile's minimum length.
    Dim lengthIndex As UInt16

    ''' <summary>
    ''' The settings and profile are stored before calcCurrents, because the maximum count below is
    ''' computed from the new profile, length and alarm current.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        loopArray(loopId).mk3LoopConfigured = True
        loopArray(loopId).mk3LoopCSA = dialogLoopStructure.mk3LoopCSA
        loopArray(loopId).mk3LoopLoadTopology = dialogLoopStructure.mk3LoopLoadTopology
        loopArray(loopId).loopDetailedDescription = dialogLoopStructure.loopDetailedDescription
        loopArray(loopId).mk3LoopLength = dialogLoopStructure.mk3LoopLength
        loopArray(loopId).loopMaxDeviceCount = dialogLoopStructure.loopMaxDeviceCount

        loopArray(loopId).mk3LoopProfile = profile

        frmMain.calcCurrents() 'update the post loop settings change alarm current

        'and recalc max loop count
        loopArray(loopId).loopMaxDeviceCount = getMaxBreakerCount(loopArray(loopId).mk3LoopProfile, loopArray(loopId).mk3LoopLength, loopArray(loopId).alarmCurrentFromLoop)

        ' Runs after the count is recalculated, so the main form shows the new maximum.
        frmMain.updateInfoNode(loopId)

        DialogResult = Windows.Forms.DialogResult.OK
        Close()

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Close()
    End Sub

    ''' <summary>
    ''' Returns the result set by the OK or Cancel handler, which can only be read after the modal
    ''' call inside updateDialog returns.
    ''' </summary>
    Public Overloads Function ShowDialog(ByVal aloopId As UInt16) As DialogResult
        updateDialog(aloopId)
        Return DialogResult
    End Function

    Public Function updateDialog(ByVal aloopId As UInt16) As DialogResult
        loopId = aloopId

        'write out loop settings on screen
        Text = "Loop " & aloopId & " EN54pt23 Topology "

        ' Only these four fields are seeded; the OK handler also copies the description and the
        ' device count from the working copy.
        dialogLoopStructure.mk3LoopCSA = loopArray(loopId).mk3LoopCSA
        dialogLoopStructure.mk3LoopLength = loopArray(loopId).mk3LoopLength
        dialogLoopStructure.mk3LoopLoadTopology = loopArray(loopId).mk3LoopLoadTopology
        dialogLoopStructure.modeOfOperation = loopArray(loopId).modeOfOperation

        'Seed the dialog data members with the loop's data members.
        Select Case dialogLoopStructure.mk3LoopCSA
            ' An unset cross-section is stored as 1.5 mm so the profile lookup gets a real value;
            ' the CSA handlers have no Visible check, so setting these radios can run a lookup at
            ' once.
            Case mk3LoopCableCSA.MK3_LOOP_CSA_NOT_SET, mk3LoopCableCSA.MK3_LOOP_CSA_1_5MM
                dialogLoopStructure.mk3LoopCSA = mk3LoopCableCSA.MK3_LOOP_CSA_1_5MM
                RadioButtonCSA1_5mm.Checked = True
                RadioButtonCSA2_5mm.Checked = False

            Case mk3LoopCableCSA.MK3_LOOP_CSA_2_5MM
                RadioButtonCSA1_5mm.Checked = False
                RadioButtonCSA2_5mm.Checked = True
        End Select

        Select Case dialogLoopStructure.mk3LoopLoadTopology
            ' An unset topology is stored as lumped, as with the cross-section above.
            Case mk3LoopLoadTopology.MK3_LOOP_LOAD_NOT_SET, mk3LoopLoadTopology.MK3_LOOP_LOAD_LUMPED
                dialogLoopStructure.mk3LoopLoadTopology = mk3LoopLoadTopology.MK3_LOOP_LOAD_LUMPED
                RadioButtonLoadDistributed.Checked = False
                RadioButtonLoadLumped.Checked = True

            Case mk3LoopLoadTopology.MK3_LOOP_LOAD_DISTRIBUTED
                RadioButtonLoadDistributed.Checked = True
                RadioButtonLoadLumped.Checked = False
        End Select

        Dim foundProfiles As Boolean

        'get min, interval and max lengths from database table
        foundProfiles = findProfile()

        ' This is applied after the lookup, so the scroll bar built next tops out at 1000 m.
        If loopArray(aloopId).force1km Then
            profile.maxLength = 1000.0
        End If

        ' constructHScrollBar places the bar at the stored length; a nonzero length on a loop not
        ' yet configured is then moved to the maximum. A zero length keeps the bar where
        ' constructHScrollBar left it.
        If foundProfiles Then
            constructHScrollBar()

            If dialogLoopStructure.mk3LoopLength <> 0 Then
                If loopArray(aloopId).mk3LoopConfigured Then
                    ' For example, 500 m with a 50 m interval and a 50 m minimum gives position 10.
                    HScrollBarLoopLength.Value = (dialogLoopStructure.mk3LoopLength / profile.lengthInterval) - lengthIndex
                Else
                    ' For example, a 2000 m maximum, 50 m interval and 50 m minimum give position
                    ' 40.
                    HScrollBarLoopLength.Value = (profile.maxLength / profile.lengthInterval) - lengthIndex
                End If
            End If
        End If

        Dim standardCount As Integer
        Dim en54pt23Count As Integer

        'update device count info too
        standardCount = Calc.standardDeviceCount(loopId)
        en54pt23Count = Calc.en54pt23DeviceCount(loopId)
        lblStandardCount.Text = standardCount
        lblEN54Count.Text = en54pt23Count

        ' Any standard device labels the loop Standard; only a count of zero gives Enhanced.
        If standardCount > 0 Then
            lblMode.Text = "Standard"
        Else
            lblMode.Text = "Enhanced"
        End If

        'max loop current
        lblMaxCurrent.Text = "(max current " & 1000.0 * loopArray(loopId).loopMaxAlarmCurrent & "mA)"

        'As Modal initiaties the waiting user interface, everything after this point won't run until the user has finished selecting a topology.
        ShowDialog()
    End Function

    Private Sub RadioButtonCSA1_5mm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonCSA1_5mm.CheckedChanged
        ' Unchecking the other button also raises this event, so only the newly checked button
        ' acts.
        If RadioButtonCSA1_5mm.Checked Then
            dialogLoopStructure.mk3LoopCSA = mk3LoopCableCSA.MK3_LOOP_CSA_1_5MM
            findProfile()
        End If
    End Sub

    Private Sub RadioButtonCSA2_5mm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonCSA2_5mm.CheckedChanged
        If RadioButtonCSA2_5mm.Checked Then
            dialogLoopStructure.mk3LoopCSA = mk3LoopCableCSA.MK3_LOOP_CSA_2_5MM
            findProfile()
        End If
    End Sub

    Private Sub RadioButtonLoadDistributed_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonLoadDistributed.CheckedChanged
        ' Skips the changes made while updateDialog seeds the radios before the form is shown.
        If Me.Visible Then
            If RadioButtonLoadDistributed.Checked Then
                dialogLoopStructure.mk3LoopLoadTopology = mk3LoopLoadTopology.MK3_LOOP_LOAD_DISTRIBUTED
                findProfile()
            End If
        End If
    End Sub

    Private Sub RadioButtonLoadLumped_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonLoadLumped.CheckedChanged
        If Me.Visible Then
            If RadioButtonLoadLumped.Checked Then
                dialogLoopStructure.mk3LoopLoadTopology = mk3LoopLoadTopology.MK3_LOOP_LOAD_LUMPED
                findProfile()
            End If
        End If
    End Sub

    ''' <summary>
    ''' On failure the length labels are cleared and OK is disabled, so no loop can be saved without
    ''' a profile.
    ''' </summary>
    Private Function findProfile() As Boolean
        profile = New loopProfile()
        Dim foundProfiles As Boolean = ReadLoopProfiles.findProfile(dialogLoopStructure.mk3LoopCSA, dialogLoopStructure.mk3LoopLoadTopology, dialogLoopStructure.modeOfOperation, profile)

        If foundProfiles Then
            constructHScrollBar()
            HScrollBarLoopLength.Enabled = True
            OK_Button.Enabled = True
        Else
            LabelLengthMax.Text = ""
            LabelLengthMin.Text = ""
            LabelLoopLength.Text = ""
            HScrollBarLoopLength.Enabled = False
            OK_Button.Enabled = False
        End If
        Return foundProfiles
    End Function

    Private Sub constructHScrollBar()
        ' For example, a 100 m minimum, 50 m interval and 2000 m maximum give lengthIndex 1,
        ' Minimum 1 and Maximum 39.
        lengthIndex = (profile.minLength / profile.lengthInterval) - 1.0F
        HScrollBarLoopLength.Maximum = (profile.maxLength / profile.lengthInterval) - lengthIndex
        HScrollBarLoopLength.Minimum = (profile.minLength / profile.lengthInterval) - lengthIndex
        HScrollBarLoopLength.Value = (dialogLoopStructure.mk3LoopLength / profile.lengthInterval) - lengthIndex

        ' Called directly because setting the same Value raises no ValueChanged, and the length
        ' and label must still match the bar.
        HScrollValueChange(HScrollBarLoopLength.Value)

        LabelLengthMax.Text = profile.maxLength & "m"
        LabelLengthMin.Text = profile.minLength & "m"
    End Sub

    Private Sub HScrollBarLoopLength_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HScrollBarLoopLength.ValueChanged
        ' Every move of the bar writes the new length into the working copy.
        HScrollValueChange(HScrollBarLoopLength.Value)
    End Sub

    Private Sub HScrollValueChange(ByVal value As Integer)
        ' For example, position 10 × 50 m gives 500 m with a 50 m minimum, 550 m with a 100 m one.
        dialogLoopStructure.mk3LoopLength = (HScrollBarLoopLength.Value + lengthIndex) * profile.lengthInterval
        LabelLoopLength.Text = "Loop length: " & ((HScrollBarLoopLength.Value + lengthIndex) * profile.lengthInterval) & "m"
    End Sub

    Private Sub ButtonTopologyHelp_Click(sender As Object, e As EventArgs) Handles ButtonTopologyHelp.Click
        ' Opened without blocking, so the dialog stays usable while help is shown.
        TopologyHelp.Show()
    End Sub
End Class
