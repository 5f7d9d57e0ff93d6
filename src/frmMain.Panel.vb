' Builds and edits a tree view of a fire panel's hardware: master alarm circuits, repeat panels,
' network cards, an audio controller card and the VA devices and Micro DAUs on each loop. After
' each change it recalculates alarm and quiescent currents and standby time. Handlers share
' form-level state: counters such as repeatCount, networkCount and microDAUCount(loop), flags such
' as accFitted and configSaved, and per-loop node arrays. Most handlers change the tree and
' counters, set configSaved to False and then call calcCurrents. calcCurrents only computes while
' the form is visible and systemOperational finds all three job text fields filled in.
' Context-menu handlers act on TreeViewCompactSystem.SelectedNode, which the right-button MouseUp
' handler moves to the node under the cursor.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Setup order matters. readyToCalculate stays False until the files, arrays, folders, tree and
    ''' profiles are in place, and it is set True only just before the first calcCurrents.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        readyToCalculate = False
        setupStrings()

        readAllFiles()

        Dim loopNo As Integer

        ' ReDim x(n) gives indices 0 to n, so each loop's quantity array can be indexed by device
        ' ids 1 to deviceTypeCount. Loop entries 1 to MAX_LOOP_CARD_COUNT are sized.
        For loopNo = 1 To MAX_LOOP_CARD_COUNT
            ReDim loopArray(loopNo).deviceQuantities(deviceTypeCount)
        Next

        ' Per-loop node arrays are indexed by loop number. deviceNodes is a loop-by-device-id
        ' table that addVADevicesToLoop fills as device nodes are created.
        ReDim infoNodes(MAX_LOOP_CARD_COUNT), loopNodes(MAX_LOOP_CARD_COUNT), squadDeviceNode(MAX_LOOP_CARD_COUNT), squadInterfaceNode(MAX_LOOP_CARD_COUNT)
        ReDim scubedNode(MAX_LOOP_CARD_COUNT), node3x000Devices(MAX_LOOP_CARD_COUNT), node3x000Interfaces(MAX_LOOP_CARD_COUNT), node3x00Devices(MAX_LOOP_CARD_COUNT)
        ReDim node3x00Interfaces(MAX_LOOP_CARD_COUNT), nodept23_S3(MAX_LOOP_CARD_COUNT), nodept23_S4(MAX_LOOP_CARD_COUNT), deviceNodes(MAX_LOOP_CARD_COUNT, deviceTypeCount)

        createUserDirectories()

        ' Form loopOptions
        loopOptions.loadLoopOptionDefaults()

        initialiseTree()
        defaultStrings()

        readProfiles()

        setupCurrents()
        setAlarmTime(0.5)

        ProgressBarStandby.ForeColor = Color.Green
        LabelStandby.ForeColor = Color.Green

        ' Nothing has been edited yet. Every edit handler sets this False, and exitApplication
        ' asks for confirmation only while it is False.
        configSaved = True

        EN54Part14 = True
        BS5839Part1 = True

        readyToCalculate = True

        calcCurrents()

        TreeViewCompactSystem.ExpandAll()

    End Sub

    ''' <summary>
    ''' Adds two fixed circuit nodes under the panel node. Their Tag strings are the exact values
    ''' that adjustMasterAlarmCircuit matches to pick masterAlarmCurrents(1) or (2), so the two must
    ''' stay identical.
    ''' </summary>
    Private Sub addMasterAlarms()
        Dim mastersNode As TreeNode

        Dim masterAlarmNode1 As TreeNode
        Dim masterAlarmNode2 As TreeNode

        ' The key "Master Alarms" is what adjustMasterAlarmCircuit later finds with Nodes.Find to
        ' set the total tooltip.
        mastersNode = compactNode.Nodes.Add("Master Alarms", "Master Alarms", "master", "master")

        masterAlarmNode1 = mastersNode.Nodes.Add("Circuit 1", "Circuit 1", "circuit", "circuit")
        masterAlarmNode2 = mastersNode.Nodes.Add("Circuit 2", "Circuit 2", "circuit", "circuit")

        masterAlarmNode1.ContextMenuStrip = ContextMenuMasterAlarms
        masterAlarmNode2.ContextMenuStrip = ContextMenuMasterAlarms

        masterAlarmNode1.Tag = "Master alarm circuit 1"
        masterAlarmNode2.Tag = "Master alarm circuit 2"
    End Sub

    ''' <summary>
    ''' repeatCount caps the panels at maxRS485repeats and is decremented on removal. configSaved is
    ''' cleared and currents are recalculated even when the limit message is shown instead.
    ''' </summary>
    Private Sub AddRS485RepeatPanelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddRS485RepeatPanelToolStripMenuItem.Click
        Dim newNode As TreeNode
        If repeatCount < maxRS485repeats Then
            newNode = compactNode.Nodes.Add("RS485 Repeat Panel", "RS485 Repeat Panel", "Repeat", "Repeat")
            repeatCount += 1
            newNode.ContextMenuStrip = ContextMenuRS485
            newNode.ToolTipText = "RS485 Repeat Panel current: " & 40 & "mA"
            treeviewSort()
        Else
            MsgBox("Only " & maxRS485repeats & " RS485 Repeat Panel(s) can be Compact powered", vbInformation, "RS485 Repeat Panel Count")
        End If
        configSaved = False
        calcCurrents()
        TreeViewCompactSystem.Refresh()
    End Sub

    ''' <summary>
    ''' SelectedNode is the node that was right-clicked, because the MouseUp handler selects it
    ''' before the context menu acts.
    ''' </summary>
    Private Sub RemoveRS485RepeatPanelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveRS485RepeatPanelToolStripMenuItem.Click
        'remove item from treeview control
        Dim removeNode As TreeNode
        removeNode = TreeViewCompactSystem.SelectedNode

        repeatCount -= 1
        removeNode.Remove()

        configSaved = False
        calcCurrents()
    End Sub

    Private Sub SetCircuitCurrentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetCircuitCurrentToolStripMenuItem.Click
        adjustMasterAlarmCircuit()
    End Sub

    ''' <summary>
    ''' The tree is disabled while the inputMA modal dialog is open. Afterwards the node text is
    ''' rebuilt from masterAlarmCurrents, so a new value appears only if it was stored there.
    ''' </summary>
    Private Sub adjustMasterAlarmCircuit()

        Dim masterAlarmNodes() As TreeNode

        Dim activeNode As TreeNode

        activeNode = TreeViewCompactSystem.SelectedNode
        TreeViewCompactSystem.Enabled = False
        inputMA.setDescription(activeNode.Tag)
        inputMA.ShowDialog()

        ' A node whose Tag matches neither circuit string keeps its text unchanged.
        Select Case activeNode.Tag
            Case "Master alarm circuit 1"
                activeNode.Text = "Circuit 1: " & masterAlarmCurrents(1) & "mA"
                activeNode.ToolTipText = "Master alarms circuit 1 current: " & masterAlarmCurrents(1) & "mA"
            Case "Master alarm circuit 2"
                activeNode.Text = "Circuit 2: " & masterAlarmCurrents(2) & "mA"
                activeNode.ToolTipText = "Master alarms circuit 2 current: " & masterAlarmCurrents(2) & "mA"
        End Select

        calcCurrents()
        configSaved = False

        ' Find searches every level by key, and entry 0 is the Master Alarms parent. The + binds
        ' tighter than &, so the sum is formed first: 20 and 35 give "total current: 55mA".
        masterAlarmNodes = TreeViewCompactSystem.Nodes.Find("Master Alarms", True)

        masterAlarmNodes(0).ToolTipText = "Master alarms total current: " & masterAlarmCurrents(1) + masterAlarmCurrents(2) & "mA"
        TreeViewCompactSystem.Enabled = True
    End Sub

    Private Sub RemoveLoopCardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveLoopCardToolStripMenuItem.Click
        removeLoopCard()
    End Sub

    ''' <summary>
    ''' Shows details only while deviceInfo is open. The TypeOf test skips nodes whose Tag is a
    ''' string, a number or a DAUStructure, such as master circuits, network cards and Micro DAUs.
    ''' </summary>
    Private Sub TreeViewCompactSystem_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeViewCompactSystem.Click
        Dim clickedNode As TreeNode
        Dim nodeTag As New nodeTagStructure
        Dim clickPoint As New Point(e.X, e.Y)
        If deviceInfo.Visible Then
            clickedNode = TreeViewCompactSystem.GetNodeAt(clickPoint)
            ' A click on empty space finds no node.
            If clickedNode IsNot Nothing AndAlso TypeOf clickedNode.Tag Is nodeTagStructure Then
                nodeTag = clickedNode.Tag
                ' Only ids flagged deviceNode in deviceArray are treated as devices; loop and hub
                ' tags are ignored.
                If deviceArray(nodeTag.deviceId).deviceNode Then
                    deviceInfo.showDevice(clickedNode)
                End If
            End If
        End If
        TreeViewCompactSystem.Refresh()

    End Sub

    ''' <summary>
    ''' Typing a digit on a device node opens the quantity dialog for that loop and device. The
    ''' digit itself is not passed on. Handled is set for every key, not only digits.
    ''' </summary>
    Private Sub TreeViewCompactSystem_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TreeViewCompactSystem.KeyPress
        Dim selectedNode As TreeNode
        Dim nodeTagInfo As nodeTagStructure
        Dim parentNode As TreeNode
        Dim quantityResult As DialogResult

        If Not TreeViewCompactSystem.SelectedNode Is Nothing Then
            selectedNode = TreeViewCompactSystem.SelectedNode
            If TypeOf selectedNode.Tag Is nodeTagStructure Then
                nodeTagInfo = selectedNode.Tag
                If deviceArray(nodeTagInfo.deviceId).deviceNode Then        ' nodes
                    parentNode = selectedNode.Parent
                    nodeTagInfo = selectedNode.Tag
                    If IsNumeric(e.KeyChar) Then
                        TreeViewCompactSystem.Enabled = False
                        input.setLoopAndDevice(nodeTagInfo.loopId, nodeTagInfo.deviceId)
                        quantityResult = input.ShowDialog()
                        If quantityResult = System.Windows.Forms.DialogResult.OK Then
                            ' On OK the node text is rebuilt in the same "quantity  -
                            ' description" form that addVADevicesToLoop first writes.
                            selectedNode.Text = loopArray(nodeTagInfo.loopId).deviceQuantities(nodeTagInfo.deviceId) & "  -  " & deviceArray(nodeTagInfo.deviceId).description
                            configSaved = False
                        End If

                        ' should be next catagory. ie next device in loop.
                        updateLoopNode(nodeTagInfo.loopId)

                        ' Moving to the next sibling lets quantities be entered one after another
                        ' by typing a digit on each node.
                        If Not selectedNode.NextNode Is Nothing Then
                            TreeViewCompactSystem.SelectedNode = selectedNode.NextNode
                        End If

                        TreeViewCompactSystem.Enabled = True
                        TreeViewCompactSystem.Focus()
                    End If
                End If
            End If
        End If
        e.Handled = True
    End Sub

    Private Sub TreeViewCompactSystem_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeViewCompactSystem.MouseUp
        ' Show the shortcut menu only if the right mouse button is clicked.

        Dim objNode As TreeNode

        ' Selecting the node under the cursor makes every context-menu handler that reads
        ' SelectedNode act on the clicked node rather than on the previous selection.
        If e.Button = MouseButtons.Right Then
            objNode = TreeViewCompactSystem.GetNodeAt(e.X, e.Y)
            If Not objNode Is Nothing Then
                TreeViewCompactSystem.SelectedNode = objNode
            End If
        End If
    End Sub

    ''' <summary>
    ''' End ends the process at once. If the user answers No, nothing happens and the form stays
    ''' open, because FormClosing always cancels the close.
    ''' </summary>
    Private Sub exitApplication()
        Dim result As DialogResult

        If configSaved = False Then
            result = MsgBox("Any unsaved configuration data will be lost. Are you sure?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Exit Compact Battery Standby?")
            If result = vbYes Then End
        Else
            End
        End If
    End Sub

    ''' <summary>
    ''' When the job fields are incomplete, the summary labels, progress bar and report and save
    ''' menu items are reset. Otherwise totals are computed from the panel node down, in this order:
    ''' alarm, quiescent, then standby. Nothing happens while the form is hidden.
    ''' </summary>
    Public Sub calcCurrents()

        If Me.Visible = True Then
            If systemOperational() = False Then
                LabelAWatts.Text = "Alarm power:"
                LabelACurrent.Text = "Alarm current: "
                LabelQWatts.Text = "Quiescent power:"
                LabelQCurrent.Text = "Quiescent current: "
                LabelStandby.Text = ""
                ToolTipMain.SetToolTip(ProgressBarStandby, "")
                ToolTipMain.SetToolTip(LabelStandby, "")

                Label24hrs.Text = ""
                Label72hrs.Text = ""
                ProgressBarStandby.Value = 0
                ProgressBarStandby.ForeColor = Color.Green
                LabelStandby.ForeColor = Color.Green

                ZALBEFENGenerateShortToolStripMenuItem.Enabled = False
                ZALBEFENGenerateFullToolStripMenuItem.Enabled = False
                ZALBEFENSaveConfigurationToolStripMenuItem.Enabled = False
                SetDeviceToolStripMenuItem.Enabled = False
            Else
                SetDeviceToolStripMenuItem.Enabled = True

                ZALBEFENGenerateShortToolStripMenuItem.Enabled = True
                ZALBEFENGenerateFullToolStripMenuItem.Enabled = True
                ZALBEFENSaveConfigurationToolStripMenuItem.Enabled = True

                calcTotalAlarmCurrent(compactNode)
                calcTotalQuiescentCurrent()
                calcStandby()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns False at the first fitted loop flagged Mk3 that is not configured. With no fitted
    ''' Mk3 loops, or none fitted at all, it stays True.
    ''' </summary>
    Private Function checkMk3LoopsConfigured() As Boolean
        Dim loopCount As UInt16
        checkMk3LoopsConfigured = True

        For loopCount = 1 To MAX_LOOP_CARD_COUNT
            If loopFitted(loopCount) Then
                If loopArray(loopCount).mk3LoopFlag Then
                    If Not loopArray(loopCount).mk3LoopConfigured Then
                        checkMk3LoopsConfigured = False
                        Exit For
                    End If
                End If
            End If
        Next
    End Function

    ''' <summary>
    ''' Acts only when the selected node's key is "Compact Panel". Both the fibre count and the
    ''' total network count are limited. The message names the total limit whenever that one is
    ''' reached.
    ''' </summary>
    Private Sub FibreNetworkCardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'add compact node under compact system
        Dim activeNode As TreeNode
        Dim newNetworkNode As TreeNode

        activeNode = TreeViewCompactSystem.SelectedNode
        If Not activeNode Is Nothing Then
            If activeNode.Name = "Compact Panel" Then
                If fibreNetworkCount < maxFibreNetworkCardCount And networkCount < maxNetworkCardCount Then
                    fibreNetworkCount += 1
                    networkCount += 1
                    newNetworkNode = activeNode.Nodes.Add("NETWORK", "Fibre network card", "Controller", "Controller")
                    newNetworkNode.ToolTipText = "Fibre network card current: " & 22 & "mA"
                    ' The Tag holds the card's current value. RemoveNetworkCard compares it with
                    ' copperNetworkCardCurrent to decide which counter to decrement.
                    newNetworkNode.Tag = fibreNetworkCardCurrent
                    newNetworkNode.ContextMenuStrip = ContextMenuNetwork
                    treeviewSort()
                    configSaved = False
                    calcCurrents()
                Else
                    If networkCount >= maxNetworkCardCount Then
                        MsgBox("Only " & maxNetworkCardCount & " network card(s) per Compact panel ", vbInformation, "Network Card Count")
                    Else
                        MsgBox("Only " & maxFibreNetworkCardCount & " fibre network card(s) per Compact panel ", vbInformation, "Fibre Network Card Count")
                    End If
                End If
            End If
        End If
        TreeViewCompactSystem.Refresh()
    End Sub

    Private Sub RemoveNetworkCardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveNetworkCardToolStripMenuItem.Click
        'remove item from treeview control
        Dim removeNode As TreeNode
        removeNode = TreeViewCompactSystem.SelectedNode

        ' Any Tag that does not equal the copper card current is counted as fibre. networkCount
        ' drops in both cases.
        If removeNode.Tag = copperNetworkCardCurrent Then
            copperNetworkCount -= 1
        Else
            fibreNetworkCount -= 1
        End If
        networkCount -= 1
        removeNode.Remove()
        configSaved = False
        calcCurrents()
    End Sub

    'function to align multlimedia textbox
    Private Function pack(ByVal tempString As String, ByVal length As Integer) As String
        Dim spaceCount As Integer

        spaceCount = length - Len(tempString)
        If spaceCount > 0 Then
            For i = 1 To spaceCount
                tempString = tempString & " "
            Next i
        End If
        Return tempString
    End Function

    ''' <summary>
    ''' Only one audio controller card is allowed. Adding it also gives each qualifying fitted loop
    ''' a VA Devices subtree and refreshes that loop's text.
    ''' </summary>
    Private Sub AddAudioControllerCardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddAudioControllerCardToolStripMenuItem.Click

        Dim loop_count As Integer

        If accFitted Then
            MsgBox("Only 1 " & "ACC" & " can be fitted per Compact panel ", vbInformation, "Audio Controller Card")
        Else
            accFitted = True
            accNode = compactNode.Nodes.Add("Audio controller card", "Audio controller card", "Controller", "Controller")
            accNode.ContextMenuStrip = ContextMenuACC
            accNode.ToolTipText = "ACC current: " & 30 & "mA"
            For loop_count = 1 To MAX_LOOP_CARD_COUNT
                If loopFitted(loop_count) Then
                    ' VA devices are added to fitted loops that are either Mk2 or configured Mk3,
                    ' while the loop view shows Voice. An unconfigured Mk3 loop gets none.
                    If loopOptions.CheckBoxVoice.Checked And ((loopArray(loop_count).mk3LoopFlag And loopArray(loop_count).mk3LoopConfigured) Or Not loopArray(loop_count).mk3LoopFlag) Then
                        addVADevicesToLoop(loopNodes(loop_count))
                        updateLoopNode(loop_count)
                    End If
                End If
            Next loop_count

            ' The sort, save flag and recalculation run only when the card was actually added.
            treeviewSort()
            configSaved = False
            calcCurrents()
            TreeViewCompactSystem.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' After confirmation, this clears the card, every loop's VA Devices node and Micro DAU count,
    ''' and the quantity of the device described as "Mains Powered Distributed Amplifier Unit".
    ''' </summary>
    Private Sub RemoveAudioControlleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveAudioControlleToolStripMenuItem.Click
        Dim userResponse As Integer
        Dim loopNum As Integer            ' associate integer with loop count
        Dim deviceId As Integer        ' variable we use in the for loops to remove stuff
        ' deleting nodes that are children of the loop card
        ' by saying which loop we want to delete a node from

        userResponse = MsgBox("Are you sure you want to remove VA functionality?", vbQuestion + vbYesNo, "Voice Alarm Removal")

        If userResponse = vbNo Then
            Exit Sub
        End If

        accFitted = False
        ' accNode is cleared along with accFitted, so both show that no card is fitted.
        accNode.Remove()
        accNode = Nothing

        For loopNum = 1 To MAX_LOOP_CARD_COUNT                        ' we are doing what we are going to do, for loop 1 and 2
            If loopFitted(loopNum) = True Then      ' if a loop exists with the iteration of loopcount within loop card..

                ' A loop added after the ACC with Voice hidden, or an EN54pt23 card not yet
                ' configured when the ACC was added, has no VA Devices node.
                If vaNodes(loopNum) IsNot Nothing Then
                    vaNodes(loopNum).Remove()                     'remove microdau
                    vaNodes(loopNum) = Nothing
                End If
                microDAUCount(loopNum) = 0                  ' set microdau count to zero

                ' The device is found by its description text, so that string must match
                ' deviceArray exactly.
                For deviceId = 1 To deviceTypeCount                      ' looking through all the devices
                    If deviceArray(deviceId).description = "Mains Powered Distributed Amplifier Unit" Then
                        loopArray(loopNum).deviceQuantities(deviceId) = 0
                    End If
                Next deviceId
            End If
        Next loopNum

        configSaved = False
        calcCurrents()

        ' Loop texts are written once the currents are recalculated.
        For loopNum = 1 To MAX_LOOP_CARD_COUNT
            If loopFitted(loopNum) Then updateLoopNode(loopNum)
        Next loopNum

        ' checkPanelTotalDeviceCount later rewrites this text with the device total.
        compactNode.Text = "Compact Panel"  ' remove 1/2dau from loop in compact panel text

    End Sub

    ''' <summary>
    ''' Works only when the passed node's tag marks it as a loop node. It adds a VA Devices hub
    ''' under the loop, then one node at quantity 0 for each in-use device whose tree category is
    ''' "VA Devices".
    ''' </summary>
    Private Sub addVADevicesToLoop(ByVal loopNode As TreeNode)
        Dim deviceId As Integer
        Dim deviceNode As TreeNode
        Dim loopTag As nodeTagStructure = loopNode.Tag
        With loopTag
            If .loopNode Then
                vaNodes(.loopId) = loopNode.Nodes.Add("VA Devices", "0  -  VA Devices", "Voice", "Voice")
                vaNodes(.loopId).ContextMenuStrip = ContextMenuVA
                ' Tag fields are changed before each assignment. The hub gets loopNode False,
                ' hubNode True and description "VA Devices"; each device node gets hubNode False
                ' with its own device id and description.
                .loopNode = False
                .hubNode = True
                .nodeDescription = "VA Devices"
                vaNodes(.loopId).Tag = loopTag
                .hubNode = False
                For deviceId = 1 To deviceTypeCount
                    If deviceArray(deviceId).inuse Then
                        Dim catagory As String = deviceArray(deviceId).treeViewCatagory
                        Select Case catagory
                            Case "VA Devices"
                                deviceNode = vaNodes(.loopId).Nodes.Add(deviceArray(deviceId).description, "0  -  " & deviceArray(deviceId).description, deviceArray(deviceId).treeViewImage, deviceArray(deviceId).treeViewImage)
                                deviceNode.ContextMenuStrip = ContextMenuDevices
                                ' Recording the node in deviceNodes lets it be reached later by
                                ' loop and device id without searching the tree.
                                deviceNodes(.loopId, deviceId) = deviceNode
                                deviceNode.ToolTipText = deviceArray(deviceId).tooltip & " ("
                                ' Stored currents are divided by 1000 before "mA" is appended, so
                                ' a stored 250 shows as 0.25mA.
                                deviceNode.ToolTipText = deviceNode.ToolTipText & "IQ: " & deviceArray(deviceId).quiescentCurrent / 1000
                                deviceNode.ToolTipText = deviceNode.ToolTipText & "mA. IA: " & deviceArray(deviceId).alarmCurrent / 1000 & "mA)"
                                .deviceId = deviceId
                                .nodeDescription = deviceArray(deviceId).description
                                deviceNode.Tag = loopTag
                        End Select
                    End If
                Next deviceId
            End If
        End With
    End Sub

    ''' <summary>
    ''' formUDAU edits the selected Micro DAU node. Its Tag is then read back as DAUStructure and
    ''' copied into dauInfo at (loop, slot). The loop node is coloured red when checkLoopCurrent
    ''' reports the loop overloaded, and black otherwise.
    ''' </summary>
    Private Sub SetSpeakerCountAndVolumeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetSpeakerCountAndVolumeToolStripMenuItem.Click
        Dim dauData As DAUStructure

        formUDAU.setUDAUnode(TreeViewCompactSystem.SelectedNode)

        formUDAU.ShowDialog()
        configSaved = False
        calcCurrents()

        dauData = TreeViewCompactSystem.SelectedNode.Tag
        dauInfo(dauData.loopNum, dauData.deviceId) = dauData
        updateLoopNode(dauData.loopNum)

        Dim currentFlag As Boolean
        currentFlag = checkLoopCurrent(dauData.loopNum)

        ' Update nodes
        If deviceInfo.Visible Then
            ' Reselecting the node makes the device info panel show the updated values.
            refreshSelection()
        End If

        If Not currentFlag Then
            MsgBox("This loop is overloaded. Please reduce the loading.", vbExclamation, "Loop " & dauData.loopNum & " Overloaded")
            loopNodes(dauData.loopNum).ForeColor = Color.Red
        Else
            loopNodes(dauData.loopNum).ForeColor = Color.Black
        End If
    End Sub

    ''' <summary>
    ''' Strings are reset first, so systemOperational sees siteString in the job fields and
    ''' calcCurrents clears the summary instead of computing.
    ''' </summary>
    Private Sub clearConfiguration()
        defaultStrings()
        initialiseTree()
        clearVariables()
        calcCurrents()
        TreeViewCompactSystem.ExpandAll()
    End Sub

    ''' <summary>
    ''' Resets every counter, flag and per-loop quantity, and re-enables the menu items disabled
    ''' when an aux supply or BACnet card is fitted. vaNodes are only set to Nothing because
    ''' initialiseTree has already rebuilt the tree.
    ''' </summary>
    Private Sub clearVariables()
        Dim loopCount As Integer
        Dim deviceId As Integer

        loopCountMk2 = 0
        loopCountMk3 = 0
        loopCountTotal = 0
        accFitted = False
        AuxSupplyFitted = False
        AddAuxSupplyToolStripMenuItem.Enabled = True
        accNode = Nothing
        networkCount = 0
        repeatCount = 0
        fibreNetworkCount = 0
        copperNetworkCount = 0
        BACnetFitted = False
        AddBACnetCardToolStripMenuItem.Enabled = True
        ' loopCount is reused here as the master alarm circuit index, 1 to maxMasterAlarms.
        For loopCount = 1 To maxMasterAlarms
            masterAlarmCurrents(loopCount) = 0
        Next loopCount
        For loopCount = 1 To MAX_LOOP_CARD_COUNT
            loopFitted(loopCount) = False
            vaNodes(loopCount) = Nothing
            microDAUCount(loopCount) = 0
            mainsDAUCount(loopCount) = 0
            loopArray(loopCount).force1km = False
            For deviceId = 1 To deviceTypeCount
                loopArray(loopCount).deviceQuantities(deviceId) = 0
            Next deviceId
        Next loopCount
        EN54Part14 = True
        BS5839Part1 = True
    End Sub

    ''' <summary>
    ''' The job fields get siteString, which systemOperational treats as not filled in, so
    ''' calculations stay off until the user replaces all three.
    ''' </summary>
    Private Sub defaultStrings()
        txtContractor.Text = siteString
        txtSite.Text = siteString
        TextBoxEngineer.Text = siteString

        LabelAWatts.Text = "Alarm power:"

        LabelACurrent.Text = "Alarm current: "

        LabelQWatts.Text = "Quiescent power:"

        LabelQCurrent.Text = "Quiescent current: "

        LabelStandby.Text = ""

        Label24hrs.Text = ""
        Label72hrs.Text = ""
        ' The standby group title shows the battery capacity in use.
        GroupBoxStandby.Text = "Standby Time - with " & batteryCapacityAh & "Ah batteries"

    End Sub

    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        exitApplication()
        ' The close is always cancelled; the program ends only through End inside exitApplication.
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' Directory.CreateDirectory creates any missing parent folders and does nothing when the
    ''' folder already exists, so this is repeated at every start.
    ''' </summary>
    Private Sub createUserDirectories()

        zalbefenFolder = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        zalbefenFolder = zalbefenFolder & "\CompactBatteryStandby"
        System.IO.Directory.CreateDirectory(zalbefenFolder)

        configFolder = zalbefenFolder & "\System\Configs"
        shortReportsFolder = zalbefenFolder & "\System\ShortReports"
        fullReportsFolder = zalbefenFolder & "\System\FullReports"

        System.IO.Directory.CreateDirectory(configFolder)
        System.IO.Directory.CreateDirectory(shortReportsFolder)
        System.IO.Directory.CreateDirectory(fullReportsFolder)
    End Sub

    Private Sub AddMicroDAUToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddMicroDAUToolStripMenuItem.Click
        ' The menu is on a loop's VA Devices node, whose tag holds the loop.
        Dim vaTag As nodeTagStructure = TreeViewCompactSystem.SelectedNode.Tag
        Dim loopNum As Integer = vaTag.loopId

        ' The limit is per loop, and the counter is decremented by RemoveMicroDAU.
        If microDAUCount(loopNum) >= MAX_MICRO_DAUS Then
            MsgBox("Only " & MAX_MICRO_DAUS & " Micro DAU(s) can be fitted per loop", vbInformation, "Micro DAU Count")
            Exit Sub
        End If

        ' A new Micro DAU takes the next slot with one speaker at 0dB, as formUDAU first shows it.
        microDAUCount(loopNum) += 1
        DAU = New DAUStructure
        DAU.DAUType = dauTypeEnum.MICRO_DAU
        DAU.loopNum = loopNum
        ' The slot number is the new count, so the first Micro DAU on loop 2 is stored at
        ' dauInfo(2, 1). formUDAU later writes back to the same slot through deviceId.
        DAU.deviceId = microDAUCount(loopNum)
        DAU.speakerCount = 1
        DAU.volume = 0
        ' The starting current is profile entry (0, 0) scaled by udau_derate.
        DAU.current = udau_current_profile(0, 0) * udau_derate
        dauInfo(loopNum, DAU.deviceId) = DAU

        dauNode = vaNodes(loopNum).Nodes.Add("Micro DAU", "Micro DAU", "DAU", "DAU")
        dauNode.ContextMenuStrip = ContextMenuMicroDAU
        dauNode.Tag = DAU
        dauNode.ToolTipText = "Each Micro DAU increases the device count by " & uDAUPseudoDeviceCount & " devices"
        dauNode.Text = uDAUPseudoDeviceCount & " - Micro DAU - Speakers: " & DAU.speakerCount & "  Volume: 0dB" & Format(DAU.current, "  Alarm current: ###.###")
        ' Each Micro DAU counts as uDAUPseudoDeviceCount devices. For example, three Micro DAUs at
        ' 4 each show an effective count of 12.
        vaNodes(loopNum).Text = "VA Devices - Effective device count: " & microDAUCount(loopNum) * uDAUPseudoDeviceCount
        vaNodes(loopNum).Expand()

        configSaved = False
        calcCurrents()
        updateLoopNode(loopNum)
    End Sub

    ''' <summary>
    ''' The loop is read from the node's DAUStructure tag. The VA Devices header is then rewritten
    ''' with the new effective device count.
    ''' </summary>
    Private Sub RemoveMicroDAUToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveMicroDAUToolStripMenuItem.Click
        'remove item from treeview control
        Dim removeNode As TreeNode
        Dim dauData As DAUStructure
        Dim loopNum As Integer
        removeNode = TreeViewCompactSystem.SelectedNode
        dauData = removeNode.Tag
        loopNum = dauData.loopNum
        microDAUCount(loopNum) -= 1
        removeNode.Remove()
        vaNodes(loopNum).Text = "VA Devices - Effective device count: " & microDAUCount(loopNum) * uDAUPseudoDeviceCount

        ' update currents and tree
        configSaved = False
        calcCurrents()
        updateLoopNode(loopNum)

    End Sub

    ''' <summary>
    ''' Setting SelectedNode to the same node raises no selection change, so it is cleared first and
    ''' then set back. This makes selection handlers run again.
    ''' </summary>
    Public Sub refreshSelection()
        'refresh deviceInfo by reselecting the selected node
        Dim selected As Windows.Forms.TreeNode
        selected = TreeViewCompactSystem.SelectedNode
        TreeViewCompactSystem.SelectedNode = Nothing
        TreeViewCompactSystem.SelectedNode = selected
    End Sub

    ''' <summary>
    ''' Returns True only when contractor, site and engineer are all non-empty and differ from
    ''' siteString. As a side effect, it enables or disables the report and save menus, the tree and
    ''' the minute menu items to match. The TextChanged handlers call it for that side effect alone.
    ''' </summary>
    Public Function systemOperational() As Boolean
        Dim operational As Boolean

        systemOperational = False
        If (txtContractor.Text <> siteString) And (txtContractor.Text <> "") Then
            If (txtSite.Text <> siteString) And (txtSite.Text <> "") Then
                If (TextBoxEngineer.Text <> siteString) And (TextBoxEngineer.Text <> "") Then
                    systemOperational = True
                End If
            End If
        End If
        operational = systemOperational

        ZALBEFENGenerateShortToolStripMenuItem.Enabled = operational
        ZALBEFENGenerateFullToolStripMenuItem.Enabled = operational
        ZALBEFENSaveConfigurationToolStripMenuItem.Enabled = operational
        TreeViewCompactSystem.Enabled = operational

        Mins0ToolStripMenuItem.Enabled = operational
        Mins30ToolStripMenuItem.Enabled = operational
        Mins60ToolStripMenuItem.Enabled = operational
        Mins90ToolStripMenuItem.Enabled = operational
        Mins120ToolStripMenuItem.Enabled = operational

    End Function

    ''' <summary>
    ''' Each job-field edit updates the enabled controls, marks the configuration unsaved and
    ''' recalculates. calcCurrents clears the results while any field is incomplete.
    ''' </summary>
    Private Sub txtContractor_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtContractor.TextChanged
        systemOperational()
        configSaved = False
        calcCurrents()
    End Sub

    Private Sub txtSite_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSite.TextChanged
        systemOperational()
        configSaved = False
        calcCurrents()
    End Sub

    Private Sub TextBoxEngineer_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxEngineer.TextChanged
        systemOperational()
        configSaved = False
        calcCurrents()
    End Sub

    ''' <summary>
    ''' Sums totalDeviceCount over fitted loops and returns True when the sum exceeds
    ''' EN_BS_DEVICE_LIMIT. It also rewrites the panel node text, for example "1 device." for one
    ''' and "12 devices." for twelve, or the plain name for zero.
    ''' </summary>
    Private Function checkPanelTotalDeviceCount() As Boolean

        Dim currentTotal As Integer = 0
        checkPanelTotalDeviceCount = False
        Dim nodeArray() As TreeNode
        Dim loopCount As Integer


        For loopCount = 1 To MAX_LOOP_CARD_COUNT
            If loopFitted(loopCount) Then
                currentTotal += loopArray(loopCount).totalDeviceCount
            End If
        Next

        ' Entry 0 must be the panel node, so that node has to exist in the tree when this runs.
        nodeArray = TreeViewCompactSystem.Nodes.Find("Compact Panel", True)

        If currentTotal > EN_BS_DEVICE_LIMIT Then
            checkPanelTotalDeviceCount = True
        End If
        If currentTotal = 0 Then
            nodeArray(0).Text = "Compact Panel"
        ElseIf currentTotal = 1 Then
            nodeArray(0).Text = "Compact Panel. " & currentTotal & " device."
        Else
            nodeArray(0).Text = "Compact Panel. " & currentTotal & " devices."
        End If

    End Function
End Class
