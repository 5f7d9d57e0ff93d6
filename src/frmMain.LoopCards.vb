Imports System.IO

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub constructTree()
        Dim idx As Integer
        Dim Node As TreeNode
        Dim nodeTag As nodeTagStructure
        Dim loopId As Integer
        Dim nodeArray() As TreeNode
        Dim alarmCurrentText As String
        Dim deviceIdx As Integer
        Dim dauIndex As Integer
        Dim volume As String
        Dim loopNum As Integer


        ' The tree is reset first, so the nodes looked up by name further down exist before they
        ' are filled in.
        initialiseTree()


        'Add loops
        For loopId = 1 To MAX_LOOP_CARD_COUNT
            'if the loop card is fitted (and it should be)
            If loopFitted(loopId) = True Then
                'then set it to false because it will get reset to true when the addLoop function is called.
                loopFitted(loopId) = False

                'Add the haloop card.
                If loopArray(loopId).mk3LoopFlag = False Then
                    'Mk2 loop
                    addLoopMk2Node(loopId, False)
                Else
                    'Mk3 loop
                    addLoopMk3Node(loopId, False)
                End If

            End If

        Next

        'Add network cards to the network node.
        For idx = 1 To copperNetworkCount
            ' The tag holds the card current in amps (0.043 = 43mA), while the tooltip shows mA.
            Node = VariablesPanel.compactNode.Nodes.Add("Network", "Copper network card (SMT)", "Controller", "Controller")
            Node.ToolTipText = "Copper network card current: " & 43 & "mA"
            Node.Tag = copperNetworkCardCurrent
            Node.ContextMenuStrip = ContextMenuNetwork
        Next
        For idx = 1 To fibreNetworkCount
            Node = VariablesPanel.compactNode.Nodes.Add("Network", "Fibre network card", "Controller", "Controller")
            Node.ToolTipText = "Fibre network card current: " & 22 & "mA"
            Node.Tag = fibreNetworkCardCurrent
            Node.ContextMenuStrip = ContextMenuNetwork
        Next

        'Add repeat panels.
        For idx = 1 To repeatCount
            ' Unlike the network cards, no Tag is set on repeat panel nodes.
            Node = VariablesPanel.compactNode.Nodes.Add("RS485 Repeat Panel", "RS485 Repeat Panel", "Repeat", "Repeat")
            Node.ContextMenuStrip = ContextMenuRS485
            Node.ToolTipText = "RS485 Repeat Panel current: " & 40 & "mA"
        Next


        If AuxSupplyFitted = True Then
            ' False keeps the aux supply currents already held rather than zeroing them.
            addAuxSupplyNode(False)

            updateAuxSupplyNode()
        End If

        If BACnetFitted = True Then
            addBACnetNode()
        End If


        ' Each Find result is indexed at (0) with no check. If the node named here is missing, the
        ' array is empty and the index throws.
        nodeArray = TreeViewCompactSystem.Nodes.Find("Master Alarms", True)
        ' & binds more loosely than +, so the two circuit currents are summed before joining the
        ' text. For example, 100 and 150 give "250mA".
        nodeArray(0).ToolTipText = "Master alarms total current: " & masterAlarmCurrents(1) + masterAlarmCurrents(2) & "mA"
        nodeArray = TreeViewCompactSystem.Nodes.Find("Circuit 1", True)
        nodeArray(0).Text = "Circuit 1: " & masterAlarmCurrents(1) & "mA"
        nodeArray(0).ToolTipText = "Master alarms circuit 1 current: " & masterAlarmCurrents(1) & "mA"

        nodeArray = TreeViewCompactSystem.Nodes.Find("Circuit 2", True)
        nodeArray(0).Text = "Circuit 2: " & masterAlarmCurrents(2) & "mA"
        nodeArray(0).ToolTipText = "Master alarms circuit 2 current: " & masterAlarmCurrents(2) & "mA"

        'Add the ACC node and its associated DAUs.
        If accFitted = True Then
            accNode = VariablesPanel.compactNode.Nodes.Add("Audio controller card", "Audio controller card", "Controller", "Controller")
            accNode.ContextMenuStrip = ContextMenuACC
            accNode.ToolTipText = "ACC current: " & 30 & "mA"

            'Add the micro DAUs.....
            For loopNum = 1 To MAX_LOOP_CARD_COUNT
                'Only add daus if the loop is fitted.
                If loopFitted(loopNum) = True Then
                    ' A loop view without Voice has no VA Devices node, so its micro DAUs are lost.
                    If VariablesPanel.vaNodes(loopNum) Is Nothing Then microDAUCount(loopNum) = 0
                    ' The micro DAUs are added from the highest index down to 1. A count of zero
                    ' adds nothing and leaves the VA node text unchanged.
                    For dauIndex = microDAUCount(loopNum) To 1 Step -1
                        'add micro daus to a particular loop
                        Node = VariablesPanel.vaNodes(loopNum).Nodes.Add("Micro DAU", "Micro DAU", "DAU", "DAU")
                        Node.ContextMenuStrip = ContextMenuMicroDAU
                        Node.Tag = dauInfo(loopNum, dauIndex)

                        Node.ToolTipText = "Each Micro DAU increases the device count by " & uDAUPseudoDeviceCount & " devices"

                        ' The effective count is the DAU count times 15, so 3 micro DAUs give 45.
                        ' It is rewritten on each pass with the same value.
                        VariablesPanel.vaNodes(loopNum).Text = "VA Devices - Effective device count: " & microDAUCount(loopNum) * uDAUPseudoDeviceCount


                        ' A zero volume is shown as "0dB" so it doesn't read as "-0dB". Other
                        ' values are shown negated, as an attenuation.
                        If dauInfo(loopNum, dauIndex).volume = 0 Then
                            volume = "  Volume: 0dB"
                        Else
                            volume = "  Volume: -" & dauInfo(loopNum, dauIndex).volume & "dB"
                        End If

                        ' The label sits inside the format string, so any #, 0, '.' or ',' added
                        ' to it would be read by Format as a number placeholder.
                        alarmCurrentText = Format(dauInfo(loopNum, dauIndex).current, "  Alarm current: ###.###")
                        Node.Text = uDAUPseudoDeviceCount & " - Micro DAU - Speakers: " & dauInfo(loopNum, dauIndex).speakerCount & volume & alarmCurrentText
                    Next

                    updateLoopNode(loopNum)

                End If
            Next
        End If

        'Don't add ACC devices.
        For loopNum = 1 To MAX_LOOP_CARD_COUNT
            If loopFitted(loopNum) Then
                'The loop is fitted so add the loop details. But only if a load of devices is not zero.
                For deviceIdx = 1 To deviceTypeCount
                    ' Device types with a zero quantity are skipped, and their nodes keep whatever
                    ' text they already had.
                    If loopArray(loopNum).deviceQuantities(deviceIdx) <> 0 Then
                        deviceNodes(loopNum, deviceIdx).Text = loopArray(loopNum).deviceQuantities(deviceIdx) & "  -  " & deviceArray(deviceIdx).description


                        ' The tag is read into a local, changed and stored back as a whole, so the
                        ' node always ends up holding the new count however the tag type is
                        ' copied.
                        nodeTag = deviceNodes(loopNum, deviceIdx).Tag
                        nodeTag.deviceCount = loopArray(loopNum).deviceQuantities(deviceIdx)
                        deviceNodes(loopNum, deviceIdx).Tag = nodeTag

                        updateHubNodes(deviceNodes(loopNum, deviceIdx))

                    End If
                Next deviceIdx
                ' The total device count is worked out before updateLoopNode, so the loop node
                ' shows the new total.
                totalDeviceCount(loopNum)
                updateLoopNode(loopNum)
            Else
                'leave the loop node in its configured state (trust me).
            End If
        Next loopNum

        ' Currents are worked out only after every card, DAU and device count is in the tree.
        calcCurrents()

        'Sort the tree nodes into their correct order.
        treeviewSort()

        compactNode.Expand()
    End Sub


    'Side panel tree functions
    Public Sub updateInfoNode(loopId As UShort)
        'This function will update the information subnode under a loop card.
        If loopArray(loopId).mk3LoopCSA = mk3LoopCableCSA.MK3_LOOP_CSA_1_5MM Then
            ' The first line assigns rather than appends, so calling this again rebuilds the text
            ' instead of growing it. Result, for example: "Cable: 2.5mm² x 100m.  Topology:
            ' Lumped.  Mode: Standard."
            loopArray(loopId).loopDetailedDescription = "Cable: 1.5mm² "
        ElseIf loopArray(loopId).mk3LoopCSA = mk3LoopCableCSA.MK3_LOOP_CSA_2_5MM Then
            loopArray(loopId).loopDetailedDescription = "Cable: 2.5mm² "
        Else
            loopArray(loopId).loopDetailedDescription = "Cable: Unknown "
        End If

        loopArray(loopId).loopDetailedDescription += "x " & loopArray(loopId).mk3LoopLength & "m.  "

        If loopArray(loopId).mk3LoopLoadTopology = mk3LoopLoadTopology.MK3_LOOP_LOAD_DISTRIBUTED Then
            loopArray(loopId).loopDetailedDescription += "Topology: Distributed.  "
        ElseIf loopArray(loopId).mk3LoopLoadTopology = mk3LoopLoadTopology.MK3_LOOP_LOAD_LUMPED Then
            loopArray(loopId).loopDetailedDescription += "Topology: Lumped.  "
        Else
            loopArray(loopId).loopDetailedDescription += "Topology: Unknown.  "
        End If
        loopArray(loopId).loopDetailedDescription += "Mode: "
        ' Any mode other than standard is reported as Enhanced, including one that was never set.
        If loopArray(loopId).modeOfOperation = mk3LoopModeOfOperation.LOOP_MODE_STANDARD Then
            loopArray(loopId).loopDetailedDescription += "Standard."
        Else
            loopArray(loopId).loopDetailedDescription += "Enhanced."
        End If

        'Add it.
        infoNodes(loopId).Text = loopArray(loopId).loopDetailedDescription
    End Sub


    Private Sub SetDeviceToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SetDeviceToolStripMenuItem.Click
        'Have to set the device count.

        Call setDeviceCount()
    End Sub
    Private Sub setDeviceCount()
        Dim deviceNode As TreeNode
        Dim dlgResult As DialogResult
        Dim nodeTag As nodeTagStructure
        Dim loopId As Integer
        Dim loopOK As Boolean

        deviceNode = TreeViewCompactSystem.SelectedNode()

        ' This assumes the selected node is a device whose parent is a loop node. The loop id
        ' comes from the parent's tag and the device id from the node's own tag.
        nodeTag = deviceNode.Parent.Tag
        loopId = nodeTag.loopId

        nodeTag = deviceNode.Tag

        ' The tree stays disabled while the dialog is open, so the selection can't change under
        ' it. It is enabled again at the end of this routine.
        TreeViewCompactSystem.Enabled = False

        input.setLoopAndDevice(nodeTag.loopId, nodeTag.deviceId)
        dlgResult = input.ShowDialog()

        If dlgResult = System.Windows.Forms.DialogResult.OK Then
            ' The node text changes only on OK. The overload check below runs whatever the dialog
            ' returned.
            deviceNode.Text = loopArray(loopId).deviceQuantities(nodeTag.deviceId) & "  -  " & deviceArray(nodeTag.deviceId).description
            configSaved = False
        End If

        'Check that the entire loop has not been overloaded.
        loopOK = checkLoopCurrent(loopId)

        If loopOK = False Then
            MsgBox("This loop is overloaded. Please reduce the loading.", MsgBoxStyle.Exclamation, "Loop " & loopId & " Overloaded")
            loopNodes(loopId).ForeColor = Color.Red
        Else
            'Reset colour to black. This might not be exactly right as black
            'could be replaced with something else in the future but it suffices right now.
            loopNodes(loopId).ForeColor = Color.Black
        End If

        updateLoopNode(loopId)

        TreeViewCompactSystem.Enabled = True

    End Sub


    Private Function addLoopMk3Node(loopId As UShort, resetParameters As Boolean) As UShort
        'Resetparameters is false when calling this bit of code during tree construction.
        'It is true when adding loops during program run.

        'Adds Mk3 loop card data to the internal structures and updates TreeView.
        'Count number of Mk3 loops fitted and keep a record of which slot has the Mk3.
        'Set up loop details correctly.

        'Add the haloop card.
        addLoopCard(loopId, "EN54pt23", "CardMk3EN", resetParameters)
        If loopId <> 0 Then
            loopCountMk3 += 1 'Increment the loop count.
            loopArray(loopId).mk3LoopFlag = True 'Set flag for Mk3.
            loopNodes(loopId).ToolTipText = "Mk3 loop card current: " & 12 & "mA"

            loopArray(loopId).loopMaxAlarmCurrent = MAX_LOOP_CARD_CURRENT_MK3

            addLoopInfoNode(loopNodes(loopId), loopId, True)

            ' True only for a card added from the menu. The cable, topology and mode are then
            ' unset, so the profile lookup, info text and loop tree below are skipped on this
            ' path.
            If resetParameters = True Then
                loopArray(loopId).mk3LoopConfigured = False 'Say that the loop is not configured when a card has just been added.
                loopArray(loopId).mk3LoopCSA = mk3LoopCableCSA.MK3_LOOP_CSA_NOT_SET 'Set magic number to say that it hasn not been set yet.
                loopArray(loopId).mk3LoopLoadTopology = mk3LoopLoadTopology.MK3_LOOP_LOAD_NOT_SET    'Set magic number to say that it hasn not been set yet.
                loopArray(loopId).modeOfOperation = mk3LoopModeOfOperation.LOOP_MODE_ENHANCED   'Default to enhanced.
                loopArray(loopId).loopMaxAlarmCurrent = MAX_LOOP_CARD_CURRENT_MK3
                loopArray(loopId).mk3LoopLength = 100 'Set as default.
                loopArray(loopId).force1km = False
            Else
                'Apply maximum loop alarm current.
                If loopArray(loopId).modeOfOperation = mk3LoopModeOfOperation.LOOP_MODE_STANDARD Then
                    ' The current limit and the icon both follow the stored mode: standard gives
                    ' 0.4A (400mA), any other mode gives 0.8A. The 0.8 set above is only the value
                    ' before this choice.
                    loopArray(loopId).loopMaxAlarmCurrent = MAX_LOOP_CARD_CURRENT_MK2
                    loopNodes(loopId).SelectedImageKey = "CardMk3"      'Assign icon file.
                    loopNodes(loopId).ImageKey = "CardMk3"                   'Assign icon file.
                Else
                    loopArray(loopId).loopMaxAlarmCurrent = MAX_LOOP_CARD_CURRENT_MK3
                    loopNodes(loopId).SelectedImageKey = "CardMk3EN"      'Assign icon file.
                    loopNodes(loopId).ImageKey = "CardMk3EN"                   'Assign icon file.
                End If

                'This bit is just to find the right profile... not sure why it had to be moved here.
                Call ReadLoopProfiles.findProfile(loopArray(loopId).mk3LoopCSA, loopArray(loopId).mk3LoopLoadTopology, loopArray(loopId).modeOfOperation, loopArray(loopId).mk3LoopProfile)
                ' This recalculation runs before getMaxBreakerCount below, so the
                ' alarmCurrentFromLoop passed to it is read after the recalculation.
                Call Calc.calcTotalAlarmCurrent(compactNode)

                'Apply breaker/device count to each loop.
                loopArray(loopId).loopMaxDeviceCount = getMaxBreakerCount(loopArray(loopId).mk3LoopProfile, loopArray(loopId).mk3LoopLength, loopArray(loopId).alarmCurrentFromLoop)

                Call updateInfoNode(loopId)
                Call createLoopTree(loopNodes(loopId), loopId)
            End If

            'Expand the node.
            loopNodes(loopId).Expand()
        End If

        TreeViewCompactSystem.Refresh()

        Return loopId
    End Function

    ''' <summary>
    ''' A Mk2 card has fixed limits: 1000m of cable, 200 devices and 0.4A alarm current. None of
    ''' these depend on cable or mode settings.
    ''' </summary>
    Private Sub addLoopMk2Node(loopId As UShort, resetParameters As Boolean)
        Call addLoopCard(loopId, "Standard", "CardMk2", resetParameters) 'Add Mk2 card

        If loopId <> 0 Then

            loopCountMk2 += 1       'Increment the loop count.
            loopArray(loopId).mk3LoopFlag = False    'Clear flag for Mk3.
            loopNodes(loopId).ToolTipText = "Mk2 loop card current: " & 37 & "mA"

            loopArray(loopId).loopDetailedDescription = "Max cable length: " & MAX_LOOP_CABLE_LENGTH_MK2 & "m. "
            loopArray(loopId).loopDetailedDescription += "Max devices: " & LOOP_CARD_DEVICE_LIMIT
            loopArray(loopId).loopMaxDeviceCount = LOOP_CARD_DEVICE_LIMIT
            loopArray(loopId).loopMaxAlarmCurrent = MAX_LOOP_CARD_CURRENT_MK2

            Call addLoopInfoNode(loopNodes(loopId), loopId, False)

            Call createLoopTree(loopNodes(loopId), loopId)
        End If

        TreeViewCompactSystem.Refresh()
    End Sub

    ''' <summary>
    ''' Returns the lowest free slot, or 0 when both are fitted. The message is shown here, so
    ''' callers only need to test for 0.
    ''' </summary>
    Private Function getNextAvailableLoopSlot()
        Dim returnLoopId As UShort
        Dim loopId As UShort

        returnLoopId = 0
        'Find the next available loop space.
        For loopId = 1 To MAX_LOOP_CARD_COUNT
            If loopFitted(loopId) = False Then
                'This loop is not fitted, so return it.
                returnLoopId = loopId
                Exit For
            End If
        Next

        If returnLoopId = 0 Then
            'There are no free spaces.
            MsgBox("The maximum number of loops has been reached.", MsgBoxStyle.Information, "Maximum Loops Fitted")
        End If

        Return returnLoopId
    End Function


    Private Sub AddMKIISMTLoopCardToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AddMKIISMTLoopCardToolStripMenuItem.Click
        Dim loopId As UShort

        loopId = getNextAvailableLoopSlot()

        If loopId <> 0 Then
            addLoopMk2Node(loopId, True)
            'add a new card
            Call calcCurrents()
        End If
    End Sub

    Private Sub MKIIISMTLoopCardEN54Pt23ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles MKIIISMTLoopCardEN54Pt23ToolStripMenuItem.Click
        Dim loopId As UShort

        loopId = getNextAvailableLoopSlot()

        If loopId <> 0 Then
            addLoopMk3Node(loopId, True)
            'add a new card
            Call calcCurrents()
        End If
    End Sub


    Private Function addLoopCard(loopId As UShort, description As String, iconName As String, resetDeviceCounts As Boolean) As UShort
        Dim deviceIndex As UShort
        Dim loopNode As TreeNode
        Dim nodeTag As nodeTagStructure

        ' Marking the slot fitted here is why constructTree clears the flag before calling in.
        loopFitted(loopId) = True

        'Initialise device quantities to zero.
        If resetDeviceCounts = True Then
            'Only reset devices if the loop is blank. Only presets should cause the addition to be false.
            For deviceIndex = 1 To deviceTypeCount
                loopArray(loopId).deviceQuantities(deviceIndex) = 0
            Next deviceIndex
        End If

        loopArray(loopId).loopDescription = "Loop " & loopId & " " & description

        loopCountTotal += 1       'Increment the total loop count.

        loopArray(loopId).loopId = loopId

        'Set the tag for the specified node to hold general data.
        loopNode = VariablesPanel.compactNode.Nodes.Add("Loop " & loopId, loopArray(loopId).loopDescription, iconName, iconName)
        loopNode.ContextMenuStrip = ContextMenuLoop
        nodeTag.loopId = loopId
        nodeTag.nodeDescription = "Loop"
        nodeTag.hubNode = False
        nodeTag.loopNode = True

        loopNode.Tag = nodeTag

        loopNodes(loopId) = loopNode

        treeviewSort()

        configSaved = False

        Call calcCurrents()

        Return loopId

    End Function


    Private Sub AddBACnetCardToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AddBACnetCardToolStripMenuItem.Click
        'Add BACnet node.
        addBACnetNode()
        treeviewSort()
    End Sub

    Private Sub addBACnetNode()
        Dim Node As TreeNode

        Node = VariablesPanel.compactNode.Nodes.Add("BACnet", "BACnet Interface", "BACnet", "BACnet")
        Node.ContextMenuStrip = ContextMenuBACnet
        Node.ToolTipText = "BACnet card current: " & 235 & "mA"
        ' Only one BACnet interface can be added. The remove handler enables this item again.
        AddBACnetCardToolStripMenuItem.Enabled = False      'Initially disable this.
        BACnetFitted = True             ' Flag as fitted

        configSaved = False

        calcCurrents()
    End Sub


    Private Sub RemoveBACnetInterfaceToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles RemoveBACnetInterfaceToolStripMenuItem.Click
        Dim BACnetNode As TreeNode

        BACnetNode = TreeViewCompactSystem.SelectedNode()

        'Enable the BACnet option.
        AddBACnetCardToolStripMenuItem.Enabled = True       'Re-enables the addBACnet option
        ' This assumes the context menu was opened on the BACnet node, so the selected node is the
        ' one removed.
        BACnetNode.Remove()     'This should remove the BACnet node.
        BACnetFitted = False

        configSaved = False

        calcCurrents()
    End Sub

    Private Sub writeShortReport(filename As String)
        Dim loopNum As Integer
        Dim str As String
        Dim loopIndex As Integer
        Dim writer As StreamWriter
        Dim loopFlag2 As Boolean
        Dim mk3Flag As Boolean

        ' Opening the writer this way replaces any existing file at this path.
        writer = New StreamWriter(filename)

        writer.Write(Application.CompanyName & vbNewLine)
        writer.Write(appTitle & vbNewLine)
        ' Minor is padded to two digits and build to three, so 2.5.17 is written as "2.05.017".
        writer.Write("Version: " & My.Application.Info.Version.Major & "." & Format(My.Application.Info.Version.Minor, "00") & "." & Format(My.Application.Info.Version.Build, "000"))

        writer.Write(vbNewLine)
        writer.Write(vbNewLine)

        writer.Write("Site details" & vbNewLine)
        writer.Write(pack("System Integrator:", 40) & txtContractor.Text & vbNewLine)
        writer.Write(pack("Site name:", 40) & txtSite.Text & vbNewLine)
        writer.Write(pack("Engineer:", 40) & TextBoxEngineer.Text & vbNewLine)

        writer.Write(vbNewLine)

        writer.Write("System Configuration" & vbNewLine)
        writer.Write(vbNewLine)

        If Not accNode Is Nothing Then
            'It might be a compact VA system.
            writer.Write(pack("System type:", 50) & "Compact VA" & vbNewLine)
        Else
            writer.Write(pack("System type:", 50) & "Compact" & vbNewLine)
        End If

        writer.Write(pack("Battery Capacity:", 50) & batteryCapacityAh & "Ah" & vbNewLine)
        writer.Write(pack("Copper network cards:", 50) & copperNetworkCount & vbNewLine)
        writer.Write(pack("Repeat panels:", 50) & repeatCount & vbNewLine)

        If BACnetFitted = True Then
            writer.Write(pack("BACnet interface:", 50) & "Yes" & vbNewLine)
        End If

        writer.Write(vbNewLine)
        writer.Write("Master Alarms" & vbNewLine)
        writer.Write(pack("Circuit 1 current:", 50) & masterAlarmCurrents(1) & "mA" & vbNewLine)
        writer.Write(pack("Circuit 2 current:", 50) & masterAlarmCurrents(2) & "mA" & vbNewLine)
        writer.Write(vbNewLine)

        'Aux supply current.
        If AuxSupplyFitted = True Then
            writer.Write("Aux supply" & vbNewLine)
            ' The aux currents are held in amps and written in mA, so 0.25 is written as "250mA".
            writer.Write(pack("Quiescent current:", 50) & AuxSupplyQuiescentCurrent * 1000 & "mA" & vbNewLine)
            writer.Write(pack("Alarm current:", 50) & AuxSupplyAlarmCurrent * 1000 & "mA" & vbNewLine)
            writer.Write(vbNewLine)
        End If

        ' The factor of 60 means alarmTime is held in hours, so 0.5 is written as "30 minutes".
        writer.Write(pack("Alarm Time:", 50) & alarmTime * 60 & " minutes" & vbNewLine)
        writer.Write(vbNewLine)

        'Print loop information.
        writer.Write("---------------------------------------------------------------------------------" & vbNewLine)
        writer.Write(vbNewLine & "Loop Cards" & vbNewLine & vbNewLine)

        For loopIndex = 1 To MAX_LOOP_CARD_COUNT
            If loopFitted(loopIndex) = True Then
                mk3Flag = loopArray(loopIndex).mk3LoopFlag

                If mk3Flag = True Then
                    'MK3
                    writer.Write(pack("Loop " & loopIndex & " (EN54pt23) fitted:", 50) & "Yes" & vbNewLine)
                Else
                    'MK2
                    writer.Write(pack("Loop " & loopIndex & " (standard) fitted:", 50) & "Yes" & vbNewLine)
                End If
            Else
                writer.Write(pack("Loop " & loopIndex & " fitted:", 50) & "No" & vbNewLine)
            End If
        Next

        writer.Write(vbNewLine)

        For loopIndex = 1 To MAX_LOOP_CARD_COUNT
            loopFlag2 = loopFitted(loopIndex)

            If loopFlag2 = True Then

                writer.Write("---------------------------------------------------------------------------------" & vbNewLine)
                writer.Write(vbNewLine)

                writer.Write(loopArray(loopIndex).loopDescription & vbNewLine)
                writer.Write(loopArray(loopIndex).loopDetailedDescription & vbNewLine)

                writer.Write(loopArray(loopIndex).totalDeviceCount & " Devices" & vbNewLine)

                writer.Write(vbNewLine)

                ' The loop current is held in amps. 0.0452 is written as "045.2mA".
                str = Format(loopArray(loopIndex).quiescentCurrentFromLoop * 1000, "000.0mA")
                writer.Write(pack("Loop quiescent current:", 72) & str & vbNewLine)

                str = Format(loopArray(loopIndex).alarmCurrentFromLoop * 1000, "000.0mA")
                writer.Write(pack("Loop alarm current:", 72) & str & vbNewLine)

                writer.Write(vbNewLine)

                loopFlag2 = checkLoopCurrent(loopIndex)

                If loopFlag2 <> True Then
                    'The loading of this loop is too much!!!!
                    writer.Write("THIS LOOP IS OVERLOADED. Please revise loop loading. Max ")
                    ' The limit is held in amps, so 0.4 is written as "400mA."
                    writer.Write(loopArray(loopIndex).loopMaxAlarmCurrent * 1000 & "mA." & vbNewLine)

                    writer.Write(vbNewLine)
                End If

            End If
        Next

        writer.Write("---------------------------------------------------------------------------------" & vbNewLine)
        writer.Write(vbNewLine)

        writer.Write("Battery Standby (" & batteryCapacityAh & "Ah batteries)" & vbNewLine)
        writer.Write(pack("Standby time:", 50) & convertTime(batteryStandby) & vbNewLine)
        ' The label text is copied as shown, so these lines match whatever the last current
        ' calculation displayed.
        writer.Write(pack("Capacity for 24hrs:", 50) & Label24hrs.Text & vbNewLine)
        writer.Write(pack("Capacity for 72hrs:", 50) & Label72hrs.Text & vbNewLine)

        writer.Write(vbNewLine)
        writer.Write("---------------------------------------------------------------------------------" & vbNewLine)
        writer.Write(vbNewLine)

        If BS5839Part1 = True Then
            writer.Write("This system meets the standby requirements of BS5839-Pt1:2002" & vbNewLine)
        Else
            writer.Write("This system does not meet the standby requirements of BS5839-Pt1:2002" & vbNewLine)
        End If


        'Check for overloaded loop.
        For loopNum = 1 To MAX_LOOP_CARD_COUNT
            ' Exit For writes the system warning once, even when both loops are overloaded.
            loopFlag2 = checkLoopCurrent(loopNum)
            If loopFlag2 = False Then
                'Then a loop is overloaded.
                writer.Write("WARNING: This system has an overloaded loop and will malfunction." & vbNewLine)
                Exit For
            End If
        Next

        'Check for overloaded power supply.
        loopFlag2 = psuLoopLoad(False) > maxPSULoopLoading
        ' The combined loop supply load and the limit are both in amps, matching the "A" in the
        ' message.
        If loopFlag2 = True Then
            'Warning to say that the aux + loops exceed the maximum loading.
            writer.Write(vbNewLine)
            writer.Write("OVERLOADED loop power supply. Combined loading exceeds " & maxPSULoopLoading & "A")
            writer.Write(vbNewLine)
        End If

        If panelOverloaded = True Then
            'Then the panel is overloaded.
            writer.Write("WARNING: This panel is overloaded and will malfunction." & vbNewLine)
        End If

        writer.Write(vbNewLine)
        writer.Write("-- End of short report --" & vbNewLine)

        ' Closing flushes the buffered report text to the file.
        writer.Close()

    End Sub


    Private Sub AddAuxSupplyToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AddAuxSupplyToolStripMenuItem.Click
        addAuxSupplyNode(True)
        'Sort the tree nodes into their correct order.
        treeviewSort()
    End Sub

    ''' <summary>
    ''' True is used from the menu for a new supply and zeroes its currents. False is used on
    ''' rebuild and keeps the loaded values.
    ''' </summary>
    Private Sub addAuxSupplyNode(clearCurrents As Boolean)
        auxNode = VariablesPanel.compactNode.Nodes.Add("Aux supply", "Aux Supply (24V)", "circuit", "circuit")
        auxNode.ContextMenuStrip = ContextMenuAuxSupply
        ' The tag here is a String, not a nodeTagStructure like the loop nodes.
        auxNode.Tag = "Aux supply"
        ' Only one aux supply can be fitted at a time.
        AddAuxSupplyToolStripMenuItem.Enabled = False      'Disables the addAuxSupply option
        AuxSupplyFitted = True

        If clearCurrents = True Then
            AuxSupplyQuiescentCurrent = 0
            AuxSupplyAlarmCurrent = 0
        End If
    End Sub

    Private Sub SetQuiescentAlarmCurrentsToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SetQuiescentAlarmCurrentsToolStripMenuItem.Click
        AuxSupply.ShowDialog()
    End Sub

End Class
