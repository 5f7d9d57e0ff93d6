Public Class deviceInfo

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        fade(Me, True)
        Me.Hide()
        frmMain.ShowDeviceInformationToolStripMenuItem.Enabled = True
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        fade(Me, True)
        Me.Hide()
        frmMain.ShowDeviceInformationToolStripMenuItem.Enabled = True
    End Sub

    Private Sub deviceInfo_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        fade(Me, True)
        frmMain.ShowDeviceInformationToolStripMenuItem.Enabled = True
        Me.Hide()
        ' Cancelling the close keeps this one instance alive so showDevice can reuse it; the
        ' dialog is only ever hidden.
        e.Cancel = True
    End Sub

    Public Sub showDevice(ByVal currentNode As TreeNode)
        Dim node As nodeTagStructure
        Dim dauData As DAUStructure

        ' A node named "Micro DAU" carries a DAUStructure tag; every other node carries a
        ' nodeTagStructure.
        If currentNode.Name <> "Micro DAU" Then
            node = currentNode.Tag
            Dim constraint As Integer = deviceArray(node.deviceId).constraint


            ''If we have a constraint (otherwise 0) then set the maximum to be the constraint
            If constraint <> 0 Then
                ' A non-zero constraint is a fixed limit and overrides the current-based count.
                lblmaximum.Text = constraint
            Else
                ''Calculate the number of devices of this type which will fit on the physical loop
                ''work out the total current that would be drawn on the loop and divide by the current of the device.
                Dim maximum As Integer = Int(loopArray(node.loopId).loopMaxAlarmCurrent / (deviceArray(node.deviceId).alarmCurrent / 1000000.0))

                ''Perform a hard test to see if the value is within reason.
                If maximum > LOOP_CARD_DEVICE_LIMIT Then maximum = LOOP_CARD_DEVICE_LIMIT
                ' alarmCurrent is in microamps and is converted to amps before dividing, e.g. a
                ' 0.5 loop budget / (4000 / 1000000) = 125 devices.
                lblmaximum.Text = maximum
            End If

            ''Load the rest of the information
            lblproduct.Text = deviceArray(node.deviceId).description
            lblClassification.Text = deviceClassificationStrings(deviceArray(node.deviceId).deviceClass)
            ' Stored in microamps, shown in mA with up to three decimals, e.g. 350 gives "0.35mA".
            lblQuiescentCurrent.Text = Format(deviceArray(node.deviceId).quiescentCurrent / 1000, "0.###mA")
            lblAlarmCurrent.Text = Format(deviceArray(node.deviceId).alarmCurrent / 1000, "0.###mA")

            ''Show the right image.
            PictureBoxClassification.Image = frmMain.ImageList1.Images(currentNode.ImageKey)
        Else
            dauData = currentNode.Tag
            lblproduct.Text = currentNode.Name
            lblClassification.Text = deviceClassificationStrings(deviceClassification.VOICE)
            lblQuiescentCurrent.Text = "1500" & "uA"
            ' The value is truncated to whole milliamps, e.g. 0.0456 gives "45mA".
            lblAlarmCurrent.Text = Int(dauData.current * 1000) & "mA"
            lblmaximum.Text = MAX_MICRO_DAUS
        End If
        Me.Show()
    End Sub
End Class
