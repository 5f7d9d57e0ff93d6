' Builds the per-loop branch of the compact system tree view and keeps hub counts and loop card
' settings consistent with it. createLoopTree reads a comma-delimited layout file, adds category
' hub nodes under the loop node as the loopOptions check boxes allow, then calls addDevicesToLoop
' to hang one header node per in-use device type under the matching hub. Every node added carries
' a nodeTagStructure tag with loopId, deviceId, hubNode and description, and updateHubNodes relies
' on these tags to roll child counts up into parent text. changeLoopMode and check1kmLoop adjust
' loopArray settings for mk3 cards, and both menu handlers open loopOptions only once every mk3
' loop is configured.
Imports Microsoft.VisualBasic.FileIO

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Layout rows are read as: field 0 the parent ("Loop" or the key of a node added by an earlier
    ''' row), field 1 the display name, field 2 the node key, field 3 the image key, field 4 the
    ''' description; rows starting with # or with fewer than four fields are skipped.
    ''' </summary>
    Private Sub createLoopTree(ByRef loopTreeViewNode As TreeNode, ByVal loopId As Integer)
        Dim fileString As String
        Dim selectedNodes As TreeNode()
        Dim selectedNode As TreeNode
        Dim loopTreeNode As TreeNode
        Dim loopTag As nodeTagStructure

        #If DEBUGMODE Then
        Call debugOutput(System.Reflection.MethodInfo.GetCurrentMethod.Name)
        #End If

        ' mk3 cards use the EN layout file, and other cards use the standard one.
        If loopArray(loopId).mk3LoopFlag = True Then
            fileString = "treeStructureEN.txt"
        Else
            fileString = "treeStructure.txt"
        End If

        Dim parser As New TextFieldParser(Application.StartupPath + "\devices\Trees\" + fileString)
        parser.TextFieldType = FieldType.Delimited
        parser.SetDelimiters(",")
        ' Loop through contents of file.
        On Error GoTo 0
        ' The first row is consumed as a header; if it has fewer than three fields no hubs are
        ' added at all, but addDevicesToLoop still runs below.
        Dim currentRow As String() = parser.ReadFields()
        If currentRow.Length >= 3 Then
            Do While Not parser.EndOfData
                ' Read in the fields for the current line.
                currentRow = parser.ReadFields()
                If currentRow(0).Substring(0, 1) <> "#" Then
                    If Not currentRow.Length < 4 Then
                        If currentRow(0) = "Loop" Then
                            ' A VA Devices row is dropped whenever accFitted is False, whatever
                            ' the voice check box says.
                            If currentRow(1) = "VA Devices" And Not accFitted Then
                            Else
                                Dim addNode As Boolean = True
                                ' Each unchecked box removes its category row; for example, with
                                ' CheckBoxS3Devices cleared, no "Scubed" hub exists, so
                                ' addDevicesToLoop finds no hub with that key for this loop and
                                ' adds no header for device types filed under it.
                                If Not loopOptions.CheckBox3x00Devices.Checked And currentRow(1) = "3x00 Devices" Then addNode = False
                                If Not loopOptions.CheckBox3x000Devices.Checked And currentRow(1) = "3x000 Devices" Then addNode = False
                                If Not loopOptions.CheckBoxS3Devices.Checked And currentRow(1) = "Scubed" Then addNode = False
                                If Not loopOptions.CheckBoxS4Devices.Checked And currentRow(1) = "SQuad" Then addNode = False
                                If Not loopOptions.CheckBoxS3pt23Devices.Checked And currentRow(1) = "Scubed EN54pt23" Then addNode = False
                                If Not loopOptions.CheckBoxS4pt23Devices.Checked And currentRow(1) = "SQuad EN54pt23" Then addNode = False
                                If Not loopOptions.CheckBox3x00Interfaces.Checked And currentRow(1) = "3x00 Interfaces" Then addNode = False
                                If Not loopOptions.CheckBox3x000Interfaces.Checked And currentRow(1) = "3x000 Interfaces" Then addNode = False
                                If Not loopOptions.CheckBoxS4Interfaces.Checked And currentRow(1) = "SQuad Interfaces" Then addNode = False
                                If Not loopOptions.CheckBoxVoice.Checked And currentRow(1) = "VA Devices" Then addNode = False

                                If addNode Then
                                    ' The "0  -  " prefix is a placeholder count that
                                    ' updateHubNodes later rewrites as "N  -  description".
                                    loopTreeNode = loopTreeViewNode.Nodes.Add(currentRow(2), "0  -  " + currentRow(1), currentRow(3), currentRow(3))
                                    loopTag.loopId = loopId
                                    loopTag.deviceId = 0
                                    loopTag.hubNode = True
                                    loopTag.nodeDescription = currentRow(4)
                                    loopTreeNode.Tag = loopTag
                                    loopTreeNode.ToolTipText = "Loop " & loopTag.loopId
                                    If currentRow(1) = "VA Devices" Then
                                        ' vaNodes keeps the VA hub per loop so it can be reached
                                        ' later without searching, and gets the VA context menu.
                                        vaNodes(loopTag.loopId) = loopTreeNode
                                        vaNodes(loopTag.loopId).ContextMenuStrip = ContextMenuVA
                                        loopTag.loopNode = False
                                        vaNodes(loopTag.loopId).Tag = loopTag
                                    End If
                                End If
                            End If
                        ElseIf loopOptions.RadioButtonTiered.Checked Then
                            ' Find searches the whole tree, so every loop's copy of the parent key
                            ' comes back; the loopId check picks this loop's copy, and the parent
                            ' must come from an earlier row of the file.
                            selectedNodes = TreeViewCompactSystem.Nodes.Find(currentRow(0), True)

                            For Each selectedNode In selectedNodes 'only found once as node exsists
                                loopTag = selectedNode.Tag
                                If loopTag.loopId = loopId Then
                                    loopTreeNode = selectedNode.Nodes.Add(currentRow(2), "0  -  " + currentRow(1), currentRow(3), currentRow(3))
                                    loopTag.loopId = loopId
                                    loopTag.deviceId = 0
                                    loopTag.hubNode = True
                                    ' Tiered sub-hubs take their description from field 1, whereas
                                    ' loop-level hubs take field 4.
                                    loopTag.nodeDescription = currentRow(1)
                                    loopTreeNode.Tag = loopTag
                                    loopTreeNode.ToolTipText = "Loop " & loopTag.loopId
                                    Exit For
                                End If
                            Next
                        End If
                    End If
                End If
            Loop
        End If
        parser.Close()

        ' Runs after every hub exists, because device headers are placed by looking hubs up by
        ' key.
        addDevicesToLoop(loopTreeViewNode)

    End Sub

    ''' <summary>
    ''' For each in-use device type (1 to deviceTypeCount), finds this loop's hub by the type's
    ''' category key (tiered view) or root hub key (flat view), and adds a header node when the card
    ''' type supports the device and the sounder and strobe filters allow it. loopNode.Tag must hold
    ''' a nodeTagStructure whose loopId names the loop.
    ''' </summary>
    Sub addDevicesToLoop(ByVal loopNode As TreeNode)
        Dim nodeTag As nodeTagStructure
        Dim selectedNode As TreeNode
        Dim headerNode As TreeNode
        Dim loopTempNodeArray As TreeNode()
        Dim tempText As String
        Dim childNode As Boolean
        Dim loopTempNodeTag As nodeTagStructure = loopNode.Tag


        For count = 1 To deviceTypeCount

            If deviceArray(count).inuse Then 'if device type is used on any loop


                ' Only types that can act as hubs get the count prefix that updateHubNodes expects
                ' to rewrite.
                If deviceArray(count).deviceNode Then
                    tempText = "0  -  " 'add if device can be used as a child hub
                Else
                    tempText = ""
                End If

                If loopOptions.RadioButtonTiered.Checked Then
                    loopTempNodeArray = TreeViewCompactSystem.Nodes.Find(deviceArray(count).treeViewCatagory, True)
                Else
                    loopTempNodeArray = TreeViewCompactSystem.Nodes.Find(deviceArray(count).treeViewRootHub, True)
                End If

                ' Reset so a header from the previous device type is not registered again for this
                ' one.
                headerNode = Nothing ' clear out header node for next new loop.

                If loopTempNodeArray.Length Then 'if array is not empty
                    For Each selectedNode In loopTempNodeArray
                        nodeTag = selectedNode.Tag
                        If nodeTag.loopId = loopTempNodeTag.loopId Then 'if node belongs to interested loop
                            ' mk3 loops accept types with loopAdvancedFlag set, and other loops
                            ' accept types with loopStandardFlag set.
                            If (loopArray(loopTempNodeTag.loopId).mk3LoopFlag And deviceArray(count).loopAdvancedFlag) Or
                                (Not loopArray(loopTempNodeTag.loopId).mk3LoopFlag And deviceArray(count).loopStandardFlag) Then 'if Mode 3 features are needed by a standard device set flag
                                childNode = True

                                If Not loopOptions.CheckBoxTurbo.Checked And deviceArray(count).sounderMode = "Turbo" Then childNode = False
                                If Not loopOptions.CheckBoxNonTurbo.Checked And deviceArray(count).sounderMode = "Non turbo" Then childNode = False
                                If Not loopOptions.CheckBoxHighPower.Checked And deviceArray(count).strobePower = "High power" Then childNode = False
                                If Not loopOptions.CheckBoxMediumPower.Checked And deviceArray(count).strobePower = "Medium power" Then childNode = False
                                If Not loopOptions.CheckBoxLowPower.Checked And deviceArray(count).strobePower = "Low power" Then childNode = False
                                If Not loopOptions.CheckBoxStandardPower.Checked And deviceArray(count).strobePower = "Standard power" Then childNode = False
                                If childNode Then
                                    headerNode = selectedNode.Nodes.Add(deviceArray(count).description, tempText + deviceArray(count).description, deviceArray(count).treeViewImage, deviceArray(count).treeViewImage)
                                End If
                            End If
                            ' Stops at this loop's hub even when no header was added, since a loop
                            ' has one hub per key.
                            Exit For
                        End If
                    Next
                Else
                    ' The quantity is zeroed only when no hub with the key exists on any loop; a
                    ' hub present on other loops but not this one leaves it untouched.
                    loopArray(loopTempNodeTag.loopId).deviceQuantities(count) = 0.0

                End If
                'need to check a node was added (childNode flag might still be false)
                If Not headerNode Is Nothing Then
                    ' deviceNodes is indexed by loop and device type, so each type has at most one
                    ' header per loop.
                    deviceNodes(loopTempNodeTag.loopId, count) = headerNode
                    If Not deviceArray(count).hubNode Then
                        headerNode.ContextMenuStrip = ContextMenuDevices
                        headerNode.ToolTipText = deviceArray(count).tooltip & " ("
                        ' Currents are divided by 1000 to show mA, so a stored quiescentCurrent of
                        ' 250 reads "IQ: 0.25mA".
                        headerNode.ToolTipText = headerNode.ToolTipText + "IQ: " + CStr(deviceArray(count).quiescentCurrent / 1000)
                        headerNode.ToolTipText = headerNode.ToolTipText + "mA. IA: " + CStr(deviceArray(count).alarmCurrent / 1000) + "mA)"
                    End If
                    ' nodeTag still holds the hub's tag here, so loopId and any other unassigned
                    ' fields are taken from the hub.
                    nodeTag.nodeDescription = deviceArray(count).description
                    nodeTag.deviceId = count
                    nodeTag.hubNode = deviceArray(count).hubNode
                    headerNode.Tag = nodeTag
                End If

            End If
        Next
    End Sub

    ''' <summary>
    ''' Recomputes the count of currentNode's parent from its children's deviceCount, writes it into
    ''' the parent's text and tag, then recurses upward until it reaches a loop node or a non-hub
    ''' node. For example, children holding 3 devices and 2 beam pairs give 3 + 2*2 = 7, shown as "7
    ''' -  description". currentNode must have a parent whose tag is a nodeTagStructure.
    ''' </summary>
    Sub updateHubNodes(ByVal currentNode As TreeNode)
        Dim loopTempTagStructure, deviceTempTagStructure As nodeTagStructure
        Dim hubTempNode, tempNode As TreeNode
        Dim nodeCount As UShort
        Dim tempText As String

        hubTempNode = currentNode.Parent
        loopTempTagStructure = hubTempNode.Tag
        If Not loopTempTagStructure.loopNode Then
            If loopTempTagStructure.hubNode Then
                nodeCount = 0
                For Each tempNode In hubTempNode.Nodes
                    ' Micro DAU nodes under a VA hub hold a DAUStructure and are counted by the loop.
                    If Not TypeOf tempNode.Tag Is nodeTagStructure Then Continue For
                    deviceTempTagStructure = tempNode.Tag
                    ' InStr returns a position, so any match counts as True; each beam pair counts
                    ' as two devices.
                    If InStr(deviceTempTagStructure.nodeDescription, "Beam pair") Then
                        nodeCount = nodeCount + deviceTempTagStructure.deviceCount * 2
                    Else
                        nodeCount = nodeCount + deviceTempTagStructure.deviceCount
                    End If
                Next
                tempText = CStr(nodeCount) + "  -  "
                hubTempNode.Text = tempText + loopTempTagStructure.nodeDescription
                loopTempTagStructure.deviceCount = nodeCount
                hubTempNode.Tag = loopTempTagStructure

                updateHubNodes(hubTempNode)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Acts only on mk3 cards, and only when the requested mode differs from the stored one.
    ''' Standard mode gets the mk2 current limit and the plain mk3 image, and any other mode gets
    ''' the mk3 limit and the EN image. The new mode is stored before the user is told and before
    ''' the dialog and info node are refreshed.
    ''' </summary>
    Sub changeLoopMode(ByVal loopId As Integer, ByVal mode As Integer)
        If loopArray(loopId).mk3LoopFlag Then 'if loop is a mk3 (en54pt23) card
            If Not mode = loopArray(loopId).modeOfOperation Then
                If mode = mk3LoopModeOfOperation.LOOP_MODE_STANDARD Then 'if current loop needs changing to standard device
                    loopArray(loopId).loopMaxAlarmCurrent = MAX_LOOP_CARD_CURRENT_MK2
                    loopNodes(loopId).SelectedImageKey = "CardMk3"
                    loopNodes(loopId).ImageKey = "CardMk3"
                Else 'mk3 loop
                    loopArray(loopId).loopMaxAlarmCurrent = MAX_LOOP_CARD_CURRENT_MK3
                    loopNodes(loopId).SelectedImageKey = "CardMk3EN"
                    loopNodes(loopId).ImageKey = "CardMk3EN"
                End If
                loopArray(loopId).modeOfOperation = mode
                MsgBox("Loop " & CStr(loopId) & " has changed mode of operation. Please check settings", MsgBoxStyle.Information, "Loop Configuration Changed")
                DialogLoopConfigure.updateDialog(loopId)
                updateInfoNode(loopId)
            End If
        End If
    End Sub

    ''' <summary>
    ''' On an mk3 card with any 3x000 devices, a length over 1000 is cut to 1000 and force1km is
    ''' set; for example, 1500 with two such devices becomes 1000. A length already at 1000 or less
    ''' leaves force1km as it was, and a non-mk3 card or a loop without 3x000 devices clears it.
    ''' </summary>
    Public Sub check1kmLoop(ByVal loopId As Integer)
        Dim tempQuantity As Integer = DeviceCount3x000(loopId)

        If loopArray(loopId).mk3LoopFlag <> 0 And tempQuantity <> 0 Then
            If loopArray(loopId).mk3LoopLength > 1000 Then
                MsgBox("Loop " & CStr(loopId) & " length has been limited to 1km by adding 3X000 devices", MsgBoxStyle.Information, "Loop Maxmimum Length Changed")
                loopArray(loopId).mk3LoopLength = 1000
                loopArray(loopId).force1km = True
            End If
        Else
            loopArray(loopId).force1km = False
        End If
    End Sub

    Private Sub LoopSettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoopSettingsToolStripMenuItem.Click
        showLoopOptionsForm()
    End Sub

    ''' <summary>
    ''' loopOptions is opened with Show, which is modeless, and the main form is left disabled after
    ''' this method returns.
    ''' </summary>
    Private Sub showLoopOptionsForm()
        If checkMk3LoopsConfigured() Then
            Me.Enabled = False
            loopOptions.Show()
        Else
            MsgBox("Please configure all EN54pt23 loop cards before adjusting view settings", MsgBoxStyle.Information, "Please configure loop")
        End If
    End Sub

    ''' <summary>
    ''' This menu item shares the same mk3 configuration check as the loop settings item.
    ''' </summary>
    Private Sub LoopViewSettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoopViewSettingsToolStripMenuItem.Click
        showLoopOptionsForm()
    End Sub

End Class
