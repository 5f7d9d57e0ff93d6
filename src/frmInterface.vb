' Battery standby calculator for a four-channel mains-powered interface. A tree view holds one
' root node for the interface and child nodes for inputs, sectors, zones, unused channels and at
' most one aux supply. Each node carries a nodeDataStructure in its Tag with its quiescent and
' alarm currents in mA. Every edit (adding, removing, setting a current, changing alarm time or
' battery size) ends in updateCurrents, which sums the tree, derives 24 V powers and standby
' figures, and marks the configuration unsaved. The add, remove and set routines keep counters
' such as channelUsageCount and totalSectorCurrent in step with the tree, while configurations go
' to and from line-based .cfg files and text reports are written under the user's Documents
' folder.
Imports System.IO

Public Class frmInterface
    'Variables
    Private inputCount As Integer = 0
    ''' <summary>
    ''' The per-type counters only grow as nodes are added and are reset only in initialiseTree, so
    ''' node keys such as "Sector3" are not reused after a removal.
    ''' </summary>
    Private sectorCount As Integer = 0
    Private unusedCount As Integer = 0
    Private zoneCount As Integer = 0
    ''' <summary>
    ''' Number of Input, Sector, Zone and Unused nodes present. The add routines refuse a new
    ''' channel once it reaches MAX_CHANNEL_COUNT, and the aux supply is not counted.
    ''' </summary>
    Private channelUsageCount As Integer = 0
    ''' <summary>
    ''' Running sum of every sector's alarm current in mA, kept so that setNodeCurrent can offer
    ''' each sector only what remains of TOTAL_CURRENT_SECTORS.
    ''' </summary>
    Private totalSectorCurrent As Double = 0.0
    Private interfaceQuiescentCurrent As Double = 0.0
    Private interfaceAlarmCurrent As Double = 0.0
    Private interfaceQuiescentPower As Double = 0.0
    Private interfaceAlarmPower As Double = 0.0
    Public interfaceReportsFolder As String
    Public interfaceConfigsFolder As String
    ''' <summary>
    ''' Alarm duration in hours. The minute label and the report show alarmTime * 60, so 0.5 is 30
    ''' minutes.
    ''' </summary>
    Private alarmTime As Double = 0.5
    ''' <summary>
    ''' True while the single allowed aux supply node exists.
    ''' </summary>
    Private auxSupplyInUse As Boolean = False
    ''' <summary>
    ''' Battery capacity in Ah passed to the standby calculation. The radio buttons switch it
    ''' between IF34440_02AH and IF34440_12AH.
    ''' </summary>
    Dim batteryAH As Double = 2.0
    Dim productString As String = IF34440_02AH_STRING
    ''' <summary>
    ''' Set True by initialise and saveConfiguration, and False by updateCurrents and the site and
    ''' contractor text handlers. exitInterface asks for confirmation only while it is False.
    ''' </summary>
    Private interfaceConfigSaved = False
    ''' <summary>
    ''' Compliance flags set by calculateStandby. writeReport reads the BS5839 one for its closing
    ''' verdict.
    ''' </summary>
    Private Interface_EN54Part14 As Boolean
    Private Interface_BS5839Part1 As Boolean
    'Constants
    Private Const IF34440_02AH_STRING = "S4-34440-02 (2Ah)"
    Private Const IF34440_12AH_STRING = "S4-34440-12 (12Ah)"
    ''' <summary>
    ''' The interface's own draw: 0.02 * 1000 gives 20, in the same mA units as the other node
    ''' currents.
    ''' </summary>
    Private Const INTERFACE_QUIESCENT_CURRENT = 0.02 * 1000
    Private Const INTERFACE_ALARM_CURRENT = 0.02 * 1000
    Private Const MAX_CHANNEL_COUNT = 4
    Private Const IF34440_02AH = 2.0
    Private Const IF34440_12AH = 12.0
    ''' <summary>
    ''' Thresholds that calculateStandby compares against the standby result. writeReport also uses
    ''' EN54PART14_TIME as its label column width.
    ''' </summary>
    Private Const THREE_DAY_TIME = 72
    Private Const EN54PART14_TIME = 30
    Private Const BS5839PART1_TIME = 24
    Private Const MAX_CURRENT_AUX = 250.0
    Private Const MIN_CURRENT_AUX = 0.0
    ''' <summary>
    ''' Budget shared by all sectors together. MAX_CURRENT_SECTOR is the per-node maximum handed to
    ''' the entry form.
    ''' </summary>
    Private Const TOTAL_CURRENT_SECTORS = 500.0
    Private Const MAX_CURRENT_SECTOR = 500.0
    Private Const MIN_CURRENT_SECTOR = 0.0
    Private Const MAX_CURRENT_ZONE = 2.5
    Private Const MIN_CURRENT_ZONE = 0.0
    Private Const INPUT_CURRENT = 0.02
    ''' <summary>
    ''' Alarm draw counted in place of its set current for the first zone only, by both
    ''' calculateAlarmCurrent and writeReport.
    ''' </summary>
    Private Const ZONE_IN_ALARM_CURRENT = 25.0 'mA

    'Instantiations
    Private interfaceNode As TreeNode
    ''' <summary>
    ''' auxNode is assigned only in addAuxSupply. interfaceNode is the root whose Tag and direct
    ''' children every current calculation reads.
    ''' </summary>
    Private auxNode As TreeNode

    'Structures
    Structure nodeDataStructure
        ''' <summary>
        ''' Per-node data stored in TreeNode.Tag. Being a Structure, it is boxed into Tag, so
        ''' reading Tag yields a copy and any change must be written back to Tag to take effect.
        ''' qCurrent and aCurrent are in mA, and nodeName doubles as the type key that every Select
        ''' Case switches on.
        ''' </summary>
        Dim removable As Boolean
        Dim currentAdjustable As Boolean
        Dim combinedCurrent As Double
        Dim minCurrent As Double
        Dim maxCurrent As Double
        Dim qCurrent As Double
        Dim aCurrent As Double
        Dim nodeName As String
    End Structure


    ''' <summary>
    ''' Resets the counters and rebuilds the tree with only the root interface node, whose data
    ''' fixes its 20 mA draw and marks it non-removable and non-adjustable. It does not reset
    ''' alarmTime or the battery choice and does not recalculate, so callers follow it with
    ''' updateCurrents.
    ''' </summary>
    Private Sub initialiseTree()
        Dim treeNodeData As nodeDataStructure

        'Tree variables
        inputCount = 0
        sectorCount = 0
        unusedCount = 0
        zoneCount = 0
        channelUsageCount = 0
        totalSectorCurrent = 0.0
        auxSupplyInUse = False

        'Site and contractor name
        txtSite.Text = ""
        txtContractor.Text = ""

        'Interface tree
        treeNodeData.removable = False
        treeNodeData.maxCurrent = 0.0
        treeNodeData.minCurrent = 0.0
        treeNodeData.qCurrent = INTERFACE_QUIESCENT_CURRENT
        treeNodeData.aCurrent = INTERFACE_ALARM_CURRENT
        treeNodeData.currentAdjustable = False
        treeNodeData.nodeName = "Mains Powered Interface"
        TreeViewInterface.Nodes.Clear()
        interfaceNode = TreeViewInterface.Nodes.Add("interface", treeNodeData.nodeName, "interface", "interface")

        ' The later ToolTipText assignment replaces this one.
        interfaceNode.ToolTipText = "Interface tool tip"
        interfaceNode.ContextMenuStrip = ContextMenuInterface
        interfaceNode.ToolTipText = "Four channel interface"

        ' Tag must be set before any updateCurrents call, since all the calculations read the
        ' root's Tag.
        interfaceNode.Tag = treeNodeData

        'Populate site and contractor name textboxes
        txtSite.Text = siteString
        txtContractor.Text = siteString
    End Sub

    ''' <summary>
    ''' initialiseTree must run first because setAlarmTime30mins already calls updateCurrents, which
    ''' reads interfaceNode.Tag. interfaceConfigSaved is set True last because every updateCurrents
    ''' call clears it, so a freshly prepared form counts as saved.
    ''' </summary>
    Public Sub initialise()

        initialiseTree()
        createUserDirectories()
        setAlarmTime30mins()

        'Set S4-34440 radio button
        RadioButton02.Checked = True

        'Finally update interface currents
        updateCurrents()
        interfaceConfigSaved = True

    End Sub

    ''' <summary>
    ''' Adds an input channel that draws INPUT_CURRENT in both states. Like addSector, addZone and
    ''' addUnused, it shows a message and returns Nothing once channelUsageCount has reached
    ''' MAX_CHANNEL_COUNT, leaving the counters unchanged. It does not recalculate currents itself.
    ''' </summary>
    Private Function addInput() As TreeNode
        Dim inputNode As TreeNode
        Dim treeNodeData As nodeDataStructure

        If channelUsageCount >= MAX_CHANNEL_COUNT Then
            MsgBox("Only " & MAX_CHANNEL_COUNT & " channels can be configured. Use remove then add.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Channel count exceeded")
            Return Nothing
        End If

        inputCount = inputCount + 1
        channelUsageCount = channelUsageCount + 1

        treeNodeData.nodeName = "Input"

        treeNodeData.qCurrent = INPUT_CURRENT
        treeNodeData.aCurrent = INPUT_CURRENT
        inputNode = interfaceNode.Nodes.Add("Input" & inputCount, treeNodeData.nodeName, "input", "input")

        ' removable is set after Add but before the structure is copied into Tag, so it is still
        ' stored.
        treeNodeData.removable = True
        inputNode.Tag = treeNodeData
        inputNode.ContextMenuStrip = ContextMenuChannel
        inputNode.ToolTipText = "An input channel"
        Return inputNode
    End Function

    ''' <summary>
    ''' Adds a sector output with both currents zero and a label asking for a value. Its node limits
    ''' come from MAX_CURRENT_SECTOR, while the shared sector budget is applied later in
    ''' setNodeCurrent.
    ''' </summary>
    Private Function addSector() As TreeNode
        Dim sectorNode As TreeNode
        Dim treeNodeData As nodeDataStructure

        If channelUsageCount >= MAX_CHANNEL_COUNT Then
            MsgBox("Only " & MAX_CHANNEL_COUNT & " channels can be configured. Use remove then add.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Channel count exceeded")
            Return Nothing
        End If

        sectorCount = sectorCount + 1
        channelUsageCount = channelUsageCount + 1

        treeNodeData.nodeName = "Sector"

        sectorNode = interfaceNode.Nodes.Add("Sector" & sectorCount, treeNodeData.nodeName + " - please set current", "sounder", "sounder")
        treeNodeData.removable = True
        treeNodeData.currentAdjustable = True
        treeNodeData.maxCurrent = MAX_CURRENT_SECTOR
        treeNodeData.minCurrent = MIN_CURRENT_SECTOR
        sectorNode.Tag = treeNodeData
        sectorNode.ToolTipText = "A sector output"
        sectorNode.ContextMenuStrip = ContextMenuChannel
        Return sectorNode
    End Function

    ''' <summary>
    ''' Adds the aux supply, which sits outside the channel limit because it neither checks nor
    ''' changes channelUsageCount. A call while one already exists returns Nothing without a
    ''' message.
    ''' </summary>
    Private Function addAuxSupply() As TreeNode
        Dim treeNodeData As nodeDataStructure

        If auxSupplyInUse = True Then
            Return Nothing
        End If

        treeNodeData.nodeName = "Aux Supply"

        auxNode = interfaceNode.Nodes.Add("aux", treeNodeData.nodeName + " - please set current", "circuit", "circuit")
        auxNode.ContextMenuStrip = ContextMenuChannel
        treeNodeData.removable = True

        treeNodeData.currentAdjustable = True
        treeNodeData.maxCurrent = MAX_CURRENT_AUX
        treeNodeData.minCurrent = MIN_CURRENT_AUX
        auxNode.Tag = treeNodeData
        auxNode.ToolTipText = "A permanently on auxilliary supply"

        auxSupplyInUse = True
        Return auxNode
    End Function

    ''' <summary>
    ''' Each Add menu handler adds its node, expands the tree so the new child is visible, and
    ''' recalculates. A refused add still recalculates the unchanged tree.
    ''' </summary>
    Private Sub AddAuxSupplyToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddAuxSupplyToolStripMenuItem.Click
        addAuxSupply()
        TreeViewInterface.ExpandAll()
        updateCurrents()
    End Sub

    Private Sub AddSectorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddSectorToolStripMenuItem.Click
        addSector()
        TreeViewInterface.ExpandAll()
        updateCurrents()
    End Sub

    Private Sub AddUnusedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddUnusedToolStripMenuItem.Click
        addUnused()
        TreeViewInterface.ExpandAll()
        updateCurrents()
    End Sub

    Private Sub AddZoneToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddZoneToolStripMenuItem.Click
        addZone()
        TreeViewInterface.ExpandAll()
        updateCurrents()
    End Sub

    Private Sub AddInputToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddInputToolStripMenuItem.Click
        addInput()
        TreeViewInterface.ExpandAll()
        updateCurrents()
    End Sub

    ''' <summary>
    ''' Adds a detection zone limited to MAX_CURRENT_ZONE. Once set, its current counts in both
    ''' quiescent and alarm states.
    ''' </summary>
    Private Function addZone() As TreeNode
        Dim zoneNode As TreeNode
        Dim treeNodeData As nodeDataStructure

        If channelUsageCount >= MAX_CHANNEL_COUNT Then
            MsgBox("Only " & MAX_CHANNEL_COUNT & " channels can be configured. Use remove then add.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Channel count exceeded")
            Return Nothing
        End If

        zoneCount = zoneCount + 1
        channelUsageCount = channelUsageCount + 1

        treeNodeData.nodeName = "Zone"

        zoneNode = interfaceNode.Nodes.Add("Zone" & zoneCount, treeNodeData.nodeName + " - please set current", "zone", "zone")
        treeNodeData.removable = True
        treeNodeData.currentAdjustable = True
        treeNodeData.maxCurrent = MAX_CURRENT_ZONE
        treeNodeData.minCurrent = MIN_CURRENT_ZONE
        zoneNode.Tag = treeNodeData
        zoneNode.ContextMenuStrip = ContextMenuChannel
        zoneNode.ToolTipText = "A detection zone"
        Return zoneNode
    End Function

    ''' <summary>
    ''' Adds a placeholder that takes up one channel but draws nothing. Its fields are filled before
    ''' the limit check, but a refused call returns before Add, so nothing is added.
    ''' </summary>
    Private Function addUnused() As TreeNode
        Dim unusedNode As TreeNode
        Dim treeNodeData As nodeDataStructure

        treeNodeData.removable = True
        treeNodeData.currentAdjustable = False
        treeNodeData.maxCurrent = 0.0
        treeNodeData.minCurrent = 0.0
        treeNodeData.nodeName = "Unused"

        If channelUsageCount >= MAX_CHANNEL_COUNT Then
            MsgBox("Only " & MAX_CHANNEL_COUNT & " channels can be configured. Use remove then add.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Channel count exceeded")
            Return Nothing
        End If

        unusedCount = unusedCount + 1
        channelUsageCount = channelUsageCount + 1

        unusedNode = interfaceNode.Nodes.Add("Unused" & unusedCount, treeNodeData.nodeName, "unused", "unused")

        treeNodeData.qCurrent = 0.0
        treeNodeData.aCurrent = 0.0

        unusedNode.Tag = treeNodeData
        unusedNode.ContextMenuStrip = ContextMenuChannel
        unusedNode.ToolTipText = "An unused channel"
        Return unusedNode
    End Function

    ''' <summary>
    ''' Removes the selected node if its data allows it; the root interface node is not removable. A
    ''' sector also hands its alarm current back from totalSectorCurrent, the aux supply frees its
    ''' single slot, and any other child frees one channel. Example: removing a 120 mA sector when
    ''' sectors total 300 mA leaves 180 mA committed and 320 mA available to the rest.
    ''' </summary>
    Private Sub RemoveToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RemoveToolStripMenuItem.Click
        ' TreeViewInterface_MouseUp sets SelectedNode on right-click, so this menu acts on the
        ' node under the cursor.
        Dim treeNodeData As nodeDataStructure = TreeViewInterface.SelectedNode.Tag

        If treeNodeData.removable = True Then
            TreeViewInterface.SelectedNode.Remove()
            updateInterfaceCurrent()

            Select Case treeNodeData.nodeName
                Case "Sector"
                    totalSectorCurrent = totalSectorCurrent - treeNodeData.aCurrent
                    channelUsageCount = channelUsageCount - 1
                Case "Aux Supply"
                    auxSupplyInUse = False
                    AddAuxSupplyToolStripMenuItem.Enabled = True
                Case Else
                    channelUsageCount = channelUsageCount - 1
            End Select

        End If

        updateCurrents()

    End Sub

    Private Sub SetCurrentToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SetCurrentToolStripMenuItem.Click
        setNodeCurrent()


    End Sub

    ''' <summary>
    ''' Opens the current entry form for the selected node if it is adjustable (Sector, Zone or Aux
    ''' Supply). It then stores the returned value in the node, relabels it as, for example, "Zone -
    ''' 1.5mA", and recalculates. Nodes that are not adjustable are left alone apart from the
    ''' refresh.
    ''' </summary>
    Private Sub setNodeCurrent()
        Dim treeNodeData As nodeDataStructure = TreeViewInterface.SelectedNode.Tag
        Dim maxCurrentEntryValue As Double
        Dim sectorRemainder As Double

        If treeNodeData.currentAdjustable Then

            Select Case treeNodeData.nodeName
                Case "Sector"
                    ' A sector's own current is first taken out of the running total, so the
                    ' offered maximum is the budget minus the other sectors only. Example: with
                    ' sectors at 200 and 150 mA, editing the 150 one drops the total to 200, so up
                    ' to 300 mA may be entered; entering 250 brings the total back to 450.
                    totalSectorCurrent = totalSectorCurrent - treeNodeData.aCurrent
                    sectorRemainder = TOTAL_CURRENT_SECTORS - totalSectorCurrent
                    maxCurrentEntryValue = sectorRemainder

                Case Else
                    maxCurrentEntryValue = treeNodeData.maxCurrent
            End Select

            ' The form receives the node's own min and max, its present alarm current and the
            ' maximum allowed right now. The chosen value is read back from currentEntry.current.
            currentEntry.initialiseForm("Current Entry - " + treeNodeData.nodeName, "Enter current: -", treeNodeData.minCurrent, treeNodeData.maxCurrent, treeNodeData.aCurrent, maxCurrentEntryValue)
            Select Case treeNodeData.nodeName
                Case "Sector"
                    ' A sector draws nothing when quiescent and its set current only in alarm,
                    ' whereas aux supply and zone currents count in both states.
                    treeNodeData.qCurrent = 0.0
                    treeNodeData.aCurrent = currentEntry.current
                    totalSectorCurrent = totalSectorCurrent + currentEntry.current
                Case "Aux Supply"
                    treeNodeData.qCurrent = currentEntry.current
                    treeNodeData.aCurrent = currentEntry.current
                Case "Zone"
                    treeNodeData.qCurrent = currentEntry.current
                    treeNodeData.aCurrent = currentEntry.current

            End Select
            ' Applied to every adjustable node, whichever case ran above.
            treeNodeData.aCurrent = currentEntry.current
            TreeViewInterface.SelectedNode.Text = treeNodeData.nodeName & " - " & treeNodeData.aCurrent & "mA"
            ' Writing the modified copy back into Tag is what makes the change stick, since Tag
            ' holds a boxed structure.
            TreeViewInterface.SelectedNode.Tag = treeNodeData
            updateCurrents()
        End If

        Me.Refresh()

    End Sub

    ''' <summary>
    ''' Central recalculation run after every change. The two sums must come first because the
    ''' powers, the root label and the standby figures are all derived from them. It also marks the
    ''' configuration unsaved.
    ''' </summary>
    Private Sub updateCurrents()

        interfaceQuiescentCurrent = calculateQuiescentCurrent()
        interfaceAlarmCurrent = calculateAlarmCurrent()
        calculatePowers()
        updateInterfaceCurrent()
        calculateStandby()
        interfaceConfigSaved = False

    End Sub

    ''' <summary>
    ''' Converts the mA totals to watts at a 24 V supply. Example: 24 mA quiescent gives 24 × 0.024
    ''' = 0.576 W, and 147 mA in alarm gives 3.528 W.
    ''' </summary>
    Private Sub calculatePowers()

        interfaceQuiescentPower = 24.0 * (interfaceQuiescentCurrent / 1000.0)
        interfaceAlarmPower = 24.0 * (interfaceAlarmCurrent / 1000.0)

        lblquiescent.Text = Format(interfaceQuiescentPower, "Quiescent: ##0.000W")
        lblalarm.Text = Format(interfaceAlarmPower, "Alarm:        ##0.000W")

    End Sub

    ''' <summary>
    ''' Passes the totals in amps, the battery capacity and the alarm time to batterySubCalc, then
    ''' grades the result against the thresholds. Above THREE_DAY_TIME the bar is full and green;
    ''' otherwise the bar shows the fraction of 72, coloured red below 24, orange below 30 and green
    ''' from 30. Example: 48 gives a bar of 48 / 72 × 100 ≈ 67, green, with both flags True; 27
    ''' gives orange with only Interface_BS5839Part1 True.
    ''' </summary>
    Private Sub calculateStandby()

        Dim batteryAHRequirements As Double

        batteryAHRequirements = batterySubCalc(interfaceQuiescentCurrent / 1000.0, interfaceAlarmCurrent / 1000.0, batteryAH, alarmTime)
        lblStandby.Text = convertTime(batteryAHRequirements)

        If batteryAHRequirements > THREE_DAY_TIME Then
            ProgressBarStandby.Value = 100
            ProgressBarStandby.ForeColor = Drawing.Color.Green
            ToolTip1.SetToolTip(ProgressBarStandby, "Exceeds EN54 part 14 and BS5839 part 1 requirements")
            ToolTip1.SetToolTip(lblStandby, "Exceeds EN54 part 14 and BS5839 part 1 requirements")

            lblStandby.ForeColor = Drawing.Color.Green
            Interface_EN54Part14 = True
            Interface_BS5839Part1 = True
        Else
            ' ProgressBar.Value is an Integer, so the percentage is rounded on assignment. A
            ' result of exactly 72 lands here and gives 100.
            ProgressBarStandby.Value = (batteryAHRequirements / THREE_DAY_TIME) * 100.0
            If batteryAHRequirements < BS5839PART1_TIME Then
                ProgressBarStandby.ForeColor = Drawing.Color.Red
                lblStandby.ForeColor = Drawing.Color.Red
                ToolTip1.SetToolTip(ProgressBarStandby, "Fails to meet EN54 part 14 and BS5839 part 1 requirements")
                ToolTip1.SetToolTip(lblStandby, "Fails EN54 part 14 and BS5839 part 1 requirements")
                Interface_EN54Part14 = False
                Interface_BS5839Part1 = False

            ElseIf batteryAHRequirements < EN54PART14_TIME Then
                ProgressBarStandby.ForeColor = Drawing.Color.Orange
                lblStandby.ForeColor = Drawing.Color.OrangeRed

                ToolTip1.SetToolTip(ProgressBarStandby, "Fails to meet EN54 part 14 but meets BS5839 part 1 requirements")
                ToolTip1.SetToolTip(lblStandby, "Fails to meet EN54 part 14 but meets BS5839 part 1 requirements")
                Interface_EN54Part14 = False
                Interface_BS5839Part1 = True
            Else
                ProgressBarStandby.ForeColor = Drawing.Color.Green
                lblStandby.ForeColor = Drawing.Color.Green

                ToolTip1.SetToolTip(ProgressBarStandby, "Exceeds EN54 part 14 and BS5839 part 1 requirements")
                ToolTip1.SetToolTip(lblStandby, "Exceeds EN54 part 14 and BS5839 part 1 requirements")
                Interface_EN54Part14 = True
                Interface_BS5839Part1 = True

            End If

        End If

        ' battery24 and battery30 take the same amp values and alarm time but not batteryAH. Their
        ' results are shown as Ah figures on the 24 and 72 hour labels.
        batteryAHRequirements = battery24(interfaceQuiescentCurrent / 1000.0, interfaceAlarmCurrent / 1000.0, alarmTime)
        lbl24hrs.Text = Format(batteryAHRequirements, "##0.##Ah") + " for 24Hrs"


        batteryAHRequirements = battery30(interfaceQuiescentCurrent / 1000.0, interfaceAlarmCurrent / 1000.0, alarmTime)
        lbl72hrs.Text = Format(batteryAHRequirements, "##0.##Ah") + " for 72Hrs"

    End Sub

    ''' <summary>
    ''' Adds the root's own quiescent current to that of each direct child. Example: a 20 mA root,
    ''' one sector and two 2 mA zones give 20 + 0 + 2 + 2 = 24 mA.
    ''' </summary>
    Private Function calculateQuiescentCurrent() As Double
        Dim treeInterfaceData As nodeDataStructure = interfaceNode.Tag
        Dim treeNodeData As nodeDataStructure
        Dim tempQuiescentCurrent As Double

        tempQuiescentCurrent = treeInterfaceData.qCurrent
        For Each treeNode As TreeNode In interfaceNode.Nodes
            treeNodeData = treeNode.Tag
            tempQuiescentCurrent = tempQuiescentCurrent + treeNodeData.qCurrent
        Next

        Return tempQuiescentCurrent
    End Function

    ''' <summary>
    ''' Works like the quiescent sum but uses alarm currents, except that the first Zone met
    ''' contributes ZONE_IN_ALARM_CURRENT instead of its own value. The starting value is the root's
    ''' qCurrent, which equals its aCurrent. Example: a 20 mA root, a 100 mA sector and two 2 mA
    ''' zones give 20 + 100 + 25 + 2 = 147 mA.
    ''' </summary>
    Private Function calculateAlarmCurrent() As Double
        Dim treeInterfaceData As nodeDataStructure = interfaceNode.Tag
        Dim treeNodeData As nodeDataStructure
        Dim tempAlarmCurrent As Double
        Dim zoneRecognition = False

        tempAlarmCurrent = treeInterfaceData.qCurrent
        For Each treeNode As TreeNode In interfaceNode.Nodes
            treeNodeData = treeNode.Tag
            ' Only the first Zone in tree order is swapped. Later zones fall through to their own
            ' aCurrent.
            If (treeNodeData.nodeName = "Zone" And Not zoneRecognition) Then
                zoneRecognition = True
                tempAlarmCurrent = tempAlarmCurrent + ZONE_IN_ALARM_CURRENT
            Else
                tempAlarmCurrent = tempAlarmCurrent + treeNodeData.aCurrent
            End If
        Next

        Return tempAlarmCurrent
    End Function

    ''' <summary>
    ''' Formats the stored totals without recalculating them, so the root label reflects whatever
    ''' updateCurrents last computed.
    ''' </summary>
    Private Sub updateInterfaceCurrent()
        Dim treeInterfaceData As nodeDataStructure = interfaceNode.Tag

        interfaceNode.Text = treeInterfaceData.nodeName + Format(interfaceQuiescentCurrent, "  -  Quiescent : ####.#mA  -  ")
        interfaceNode.Text = interfaceNode.Text + Format(interfaceAlarmCurrent, "Alarm : ####.#mA")

    End Sub

    ''' <summary>
    ''' Each alarm-time menu item calls its matching setter.
    ''' </summary>
    Private Sub MinutesToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles MinutesToolStripMenuItem1.Click
        setAlarmTime30mins()
    End Sub

    Private Sub MinutesToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles MinutesToolStripMenuItem2.Click
        setAlarmTime60mins()

    End Sub

    Private Sub MinutesToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles MinutesToolStripMenuItem3.Click
        setAlarmTime90mins()

    End Sub

    Private Sub MinutesToolStripMenuItem4_Click(sender As Object, e As EventArgs) Handles MinutesToolStripMenuItem4.Click
        setAlarmTime120mins()
    End Sub

    ''' <summary>
    ''' Each setter ticks only its own menu item, sets alarmTime in hours and relabels it in minutes
    ''' (0.5 × 60 gives "+ 30 minutes alarm"). It then recalculates, because the standby figures
    ''' depend on alarm time.
    ''' </summary>
    Private Sub setAlarmTime30mins()

        MinutesToolStripMenuItem1.Checked = True
        MinutesToolStripMenuItem2.Checked = False
        MinutesToolStripMenuItem3.Checked = False
        MinutesToolStripMenuItem4.Checked = False
        alarmTime = 0.5
        lblAlarmTime.Text = "+ " & alarmTime * 60.0 & " minutes alarm"

        updateCurrents()
    End Sub


    Private Sub setAlarmTime60mins()
        MinutesToolStripMenuItem1.Checked = False
        MinutesToolStripMenuItem2.Checked = True
        MinutesToolStripMenuItem3.Checked = False
        MinutesToolStripMenuItem4.Checked = False
        alarmTime = 1.0
        lblAlarmTime.Text = "+ " & alarmTime * 60.0 & " minutes alarm"

        updateCurrents()
    End Sub

    Private Sub setAlarmTime90mins()
        MinutesToolStripMenuItem1.Checked = False
        MinutesToolStripMenuItem2.Checked = False
        MinutesToolStripMenuItem3.Checked = True
        MinutesToolStripMenuItem4.Checked = False
        alarmTime = 1.5
        lblAlarmTime.Text = "+ " & alarmTime * 60.0 & " minutes alarm"

        updateCurrents()
    End Sub

    Private Sub setAlarmTime120mins()
        MinutesToolStripMenuItem1.Checked = False
        MinutesToolStripMenuItem2.Checked = False
        MinutesToolStripMenuItem3.Checked = False
        MinutesToolStripMenuItem4.Checked = True
        alarmTime = 2.0
        lblAlarmTime.Text = "+ " & alarmTime * 60.0 & " minutes alarm"

        updateCurrents()
    End Sub

    Private Sub ReportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReportToolStripMenuItem.Click
    End Sub

    ''' <summary>
    ''' FileName is cleared before the dialog, so a cancelled dialog leaves it empty and nothing is
    ''' loaded. The dialog result itself is not examined.
    ''' </summary>
    Private Sub OpenConfigurationToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenConfigurationToolStripMenuItem.Click
        Dim filename As String
        OpenFileDialog1.InitialDirectory = interfaceConfigsFolder
        OpenFileDialog1.Title = "Open Interface Configuration"
        OpenFileDialog1.Filter = "Interface configuration files (*.cfg)|*.cfg"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.ShowDialog()
        filename = OpenFileDialog1.FileName
        If OpenFileDialog1.FileName <> "" Then
            openConfiguration(filename)
        End If
    End Sub

    ''' <summary>
    ''' As with opening, an empty FileName after the dialog means nothing is written.
    ''' </summary>
    Private Sub SaveConfigurationToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveConfigurationToolStripMenuItem.Click
        Dim filename As String
        SaveFileDialog1.InitialDirectory = interfaceConfigsFolder
        SaveFileDialog1.Title = "Save Interface Configuration"
        SaveFileDialog1.Filter = "Interface configuration files (*.cfg)|*.cfg"
        SaveFileDialog1.FilterIndex = 1
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.ShowDialog()
        filename = SaveFileDialog1.FileName
        If SaveFileDialog1.FileName <> "" Then
            saveConfiguration(filename)
        End If
    End Sub

    ''' <summary>
    ''' Shows the chosen report in Notepad through Shell; nothing is parsed here.
    ''' </summary>
    Private Sub OpenReportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenReportToolStripMenuItem.Click
        Dim filename As String

        OpenFileDialog1.InitialDirectory = interfaceReportsFolder
        OpenFileDialog1.Title = "Open Report"
        OpenFileDialog1.Filter = "Report files (*.txt)|*.txt"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.ShowDialog()
        filename = OpenFileDialog1.FileName
        If OpenFileDialog1.FileName <> "" Then
            Shell("notepad " + filename, AppWinStyle.NormalFocus)
        End If
    End Sub

    ''' <summary>
    ''' Builds the reports and configs paths under the user's Documents folder and creates both.
    ''' Directory.CreateDirectory leaves existing folders as they are, so this can run on every
    ''' initialise.
    ''' </summary>
    Private Sub createUserDirectories()
        Dim documentDir As String

        documentDir = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        interfaceReportsFolder = documentDir + ("\CompactBatteryStandby\Interface\Reports")
        interfaceConfigsFolder = documentDir + ("\CompactBatteryStandby\Interface\Configs")

        Directory.CreateDirectory(interfaceReportsFolder)
        Directory.CreateDirectory(interfaceConfigsFolder)

    End Sub

    Private Sub GenerateReportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GenerateReportToolStripMenuItem.Click
        Dim filename As String

        SaveFileDialog1.InitialDirectory = interfaceReportsFolder
        SaveFileDialog1.Title = "Save Interface Report"
        SaveFileDialog1.Filter = "Interface report files (*.txt)|*.txt"
        SaveFileDialog1.FilterIndex = 1
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.ShowDialog()
        filename = SaveFileDialog1.FileName
        If SaveFileDialog1.FileName <> "" Then
            writeReport(filename)
        End If

    End Sub

    ''' <summary>
    ''' Writes a plain-text report of the current state: header, site details, a table of each
    ''' node's alarm and quiescent currents, the standby labels and the BS5839 verdict. It
    ''' recomputes nothing and reuses the label texts and flags from the last updateCurrents. The
    ''' first zone row shows ZONE_IN_ALARM_CURRENT, just as calculateAlarmCurrent counts it.
    ''' </summary>
    Private Sub writeReport(ByVal filename As String)
        Dim Report As StreamWriter
        Dim treeNodeData As nodeDataStructure
        Dim zoneRecognition = False

        Report = New StreamWriter(filename)

        Report.Write(Application.CompanyName + vbNewLine)
        Report.Write(appTitle & vbNewLine)
        Report.Write("Version: " + Application.ProductVersion + vbNewLine)
        Report.Write(vbNewLine)
        Report.Write("----------------------------------------------------------------" & vbNewLine)
        Report.Write(vbNewLine)
        Report.Write("Mains Powered Interface Battery Standby" & vbNewLine)
        Report.Write(productString + vbNewLine)
        Report.Write(vbNewLine)

        Report.Write("Site details: -" & vbNewLine)
        ' EN54PART14_TIME serves here only as a 30-character column width for pack.
        Report.Write(pack("Site name:", EN54PART14_TIME) + txtSite.Text + vbNewLine)
        Report.Write(pack("Contractor:", EN54PART14_TIME) + txtContractor.Text + vbNewLine)
        Report.Write(vbNewLine)
        Report.Write("----------------------------------------------------------------" & vbNewLine)
        Report.Write(vbNewLine)

        Report.Write(pack("Current consumptions: -", EN54PART14_TIME) + pack("Alarm", 10) + "Quiescent" + vbNewLine)
        Report.Write(vbNewLine)
        ' The device row uses the root's constants rather than its Tag.
        Report.Write(pack("Device", EN54PART14_TIME) + pack(Format(INTERFACE_ALARM_CURRENT, "##0.00mA"), 10) + Format(INTERFACE_QUIESCENT_CURRENT, "##0.00mA") + vbNewLine)

        Dim tn As TreeNode
        For Each tn In interfaceNode.Nodes
            treeNodeData = tn.Tag
            Select Case treeNodeData.nodeName
                Case "Zone"
                    If zoneRecognition = False Then
                        zoneRecognition = True
                        Report.Write(pack(treeNodeData.nodeName + " (zone in fire)", EN54PART14_TIME) + pack(Format(ZONE_IN_ALARM_CURRENT, "##0.00mA"), 10) + Format(treeNodeData.qCurrent, "##0.00mA") + vbNewLine)
                    Else
                        Report.Write(pack(treeNodeData.nodeName, EN54PART14_TIME) + pack(Format(treeNodeData.aCurrent, "##0.00mA"), 10) + Format(treeNodeData.qCurrent, "##0.00mA") + vbNewLine)
                    End If
                Case Else
                    Report.Write(pack(treeNodeData.nodeName, EN54PART14_TIME) + pack(Format(treeNodeData.aCurrent, "##0.00mA"), 10) + Format(treeNodeData.qCurrent, "##0.00mA") + vbNewLine)
            End Select
        Next

        Report.Write(vbNewLine)
        Report.Write("----------------------------------------------------------------" & vbNewLine)
        Report.Write(vbNewLine)

        Report.Write("Standby: -" & vbNewLine)
        Report.Write(vbNewLine)
        Report.Write(pack("Standby time:", EN54PART14_TIME) + lblStandby.Text)
        Report.Write(" (" & batteryAH & "aH)")
        Report.Write(vbNewLine)
        Report.Write(pack("Capacity for 24hrs:", EN54PART14_TIME) + lbl24hrs.Text + vbNewLine)
        Report.Write(pack("Capacity for 72hrs:", EN54PART14_TIME) + lbl72hrs.Text + vbNewLine)
        Report.Write(vbNewLine)
        Report.Write("Alarm time: " & alarmTime * 60.0 & " minutes" & vbNewLine)
        Report.Write(vbNewLine)
        Report.Write("----------------------------------------------------------------" & vbNewLine)
        Report.Write(vbNewLine)

        If Interface_BS5839Part1 = True Then
            Report.Write("This interface meets the standby requirements of BS5839-Pt1:2002" + vbNewLine)
        Else
            Report.Write("This interface does not meet the standby requirements of BS5839-Pt1:2002" + vbNewLine)
        End If
        Report.Write(vbNewLine)
        Report.Write("-- End of report --" + vbNewLine)
        Report.Close()

    End Sub

    ''' <summary>
    ''' Right-pads tempString with spaces to length characters. Text that is already that long or
    ''' longer comes back unchanged, not cut. Example: pack("Alarm", 10) returns "Alarm" followed by
    ''' five spaces.
    ''' </summary>
    Private Function pack(ByVal tempString As String, length As Integer) As String
        Dim padding As Integer
        Dim textLength As Integer
        textLength = Len(tempString)

        padding = length - textLength
        If padding <= 0 Then
            Return tempString
        End If

        For p = 1 To padding
            tempString = tempString + " "
        Next

        Return tempString

    End Function

    ''' <summary>
    ''' Writes one value per line: company, title, version, the type marker "Interface", site,
    ''' contractor, alarmTime, the two radio button states and the child count. Then each child gets
    ''' a type line and a current line. openConfiguration reads these back in this exact order, so
    ''' any change here must be matched there. Sectors store their alarm current, other types their
    ''' quiescent one, and Unused stores 0.
    ''' </summary>
    Private Sub saveConfiguration(ByVal filename As String)
        Dim Configuration As StreamWriter
        Dim treeNodeData As nodeDataStructure

        Configuration = New StreamWriter(filename)

        Configuration.Write(Application.CompanyName + vbNewLine)
        Configuration.Write(appTitle & vbNewLine)
        Configuration.Write(Application.ProductVersion + vbNewLine)
        Configuration.Write("Interface" & vbNewLine)
        Configuration.Write(txtSite.Text + vbNewLine)
        Configuration.Write(txtContractor.Text + vbNewLine)
        Configuration.Write(alarmTime & vbNewLine)

        Configuration.Write(Val(RadioButton02.Checked) & vbNewLine)
        Configuration.Write(Val(RadioButton12.Checked) & vbNewLine)
        Configuration.Write(interfaceNode.Nodes.Count & vbNewLine)
        For Each tn As TreeNode In interfaceNode.Nodes
            treeNodeData = tn.Tag
            Select Case treeNodeData.nodeName
                Case "Sector"
                    Configuration.Write("Sector" & vbNewLine)
                    Configuration.Write(treeNodeData.aCurrent & vbNewLine)

                Case "Aux Supply"
                    Configuration.Write("Aux Supply" & vbNewLine)
                    Configuration.Write(treeNodeData.qCurrent & vbNewLine)

                Case "Zone"
                    Configuration.Write("Zone" & vbNewLine)
                    Configuration.Write(treeNodeData.qCurrent & vbNewLine)

                Case "Input"
                    Configuration.Write("Input" & vbNewLine)
                    Configuration.Write(treeNodeData.qCurrent & vbNewLine)

                Case "Unused"
                    Configuration.Write("Unused" & vbNewLine)
                    Configuration.Write(0 & vbNewLine)
                Case Else
                    Configuration.Write("*** Unknown ***" + vbNewLine)
            End Select
        Next

        Configuration.Close()
        interfaceConfigSaved = True

    End Sub

    ''' <summary>
    ''' Reads a file written by saveConfiguration. The first three lines are skipped and the fourth
    ''' must be "Interface"; otherwise the form is reset and an error is shown. On a match, the tree
    ''' is rebuilt through the same add routines the menus use, so channel counts, keys and limits
    ''' match a hand-built configuration.
    ''' </summary>
    Private Sub openConfiguration(ByVal filename As String)
        Dim Configuration As StreamReader
        Dim treeNodeData As nodeDataStructure
        Dim nodeName As String
        Dim nodeCount As Integer
        Dim tn As TreeNode

        Dim nodeCurrent As Double

        Configuration = New StreamReader(filename)

        nodeName = Configuration.ReadLine() 'Company name
        nodeName = Configuration.ReadLine() 'product name
        nodeName = Configuration.ReadLine() 'Version
        nodeName = Configuration.ReadLine() 'Type

        If nodeName = "Interface" Then
            initialiseTree()
            txtSite.Text = Configuration.ReadLine()
            txtContractor.Text = Configuration.ReadLine()
            ' Only the four menu values select a setter, which also ticks the menu and
            ' recalculates. Any other number stays in alarmTime with the menu unchanged.
            alarmTime = Val(Configuration.ReadLine())
            If alarmTime = 0.5 Then
                setAlarmTime30mins()
            ElseIf alarmTime = 1.0 Then
                setAlarmTime60mins()
            ElseIf alarmTime = 1.5 Then
                setAlarmTime90mins()
            ElseIf alarmTime = 2.0 Then
                setAlarmTime120mins()
            End If


            ' Assigning the line text to Checked converts it to Boolean. A change in Checked fires
            ' the button's CheckedChanged handler, which updates batteryAH and productString.
            RadioButton02.Checked = Configuration.ReadLine()
            RadioButton12.Checked = Configuration.ReadLine()
            nodeCount = Val(Configuration.ReadLine())
            ' Each child takes exactly two lines, a type and a current, and both are read before
            ' the type is examined.
            For p = 1 To nodeCount
                nodeName = Configuration.ReadLine() 'Node type
                nodeCurrent = Val(Configuration.ReadLine()) 'Node current
                Select Case nodeName
                    Case "Sector"
                        tn = addSector()
                        treeNodeData = tn.Tag
                        treeNodeData.aCurrent = nodeCurrent
                        treeNodeData.qCurrent = 0.0
                        tn.Text = treeNodeData.nodeName & " - " & treeNodeData.aCurrent & "mA"
                        tn.Tag = treeNodeData
                        ' The loaded sector current is added to the running total so that the
                        ' sector budget in setNodeCurrent also holds for loaded trees.
                        totalSectorCurrent = totalSectorCurrent + nodeCurrent
                    Case "Zone"
                        tn = addZone()
                        treeNodeData = tn.Tag
                        treeNodeData.aCurrent = nodeCurrent
                        treeNodeData.qCurrent = nodeCurrent
                        tn.Text = treeNodeData.nodeName & " - " & treeNodeData.aCurrent & "mA"
                        tn.Tag = treeNodeData
                    Case "Aux Supply"
                        tn = addAuxSupply()
                        treeNodeData = tn.Tag
                        treeNodeData.aCurrent = nodeCurrent
                        treeNodeData.qCurrent = nodeCurrent
                        tn.Text = treeNodeData.nodeName & " - " & treeNodeData.aCurrent & "mA"
                        tn.Tag = treeNodeData
                    Case "Input"
                        tn = addInput()
                        treeNodeData = tn.Tag
                        treeNodeData.aCurrent = nodeCurrent
                        treeNodeData.qCurrent = nodeCurrent
                        ' The input keeps its plain "Input" label; only sectors, zones and the aux
                        ' supply show their current.
                        tn.Tag = treeNodeData
                    Case "Unused"
                        tn = addUnused()
                    Case Else
                        MsgBox("Unknown object - " + nodeName, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error in configuration file")
                End Select
            Next
            ' The add routines do not recalculate, so one updateCurrents after the loop refreshes
            ' every total and label.
            updateCurrents()
            Configuration.Close()
            TreeViewInterface.ExpandAll()
        Else
            'Incompatible file type being opened
            Configuration.Close()
            initialiseTree()
            updateCurrents()
            Call MsgBox("Incorrect file format.", MsgBoxStyle.Exclamation, "Interface Configuration File Type          ")
        End If

    End Sub

    ''' <summary>
    ''' Starts over with only the root node; alarm time and battery choice are kept.
    ''' </summary>
    Private Sub NewConfigurationToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NewConfigurationToolStripMenuItem.Click
        initialiseTree()
        updateCurrents()
    End Sub

    Private Sub ExitInterfaceToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitInterfaceToolStripMenuItem.Click
        exitInterface()
    End Sub

    ''' <summary>
    ''' Asks for confirmation only while interfaceConfigSaved is False. On leaving, it resets the
    ''' tree and hides the form rather than closing it, so the same instance can be shown again.
    ''' Answering No leaves everything as it is.
    ''' </summary>
    Private Sub exitInterface()
        Dim result As DialogResult
        If interfaceConfigSaved = False Then
            result = MsgBox("Any unsaved configuration data will be lost. Are you sure?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Exit Interface Battery Standby Calculator?")
            If result = DialogResult.Yes Then
                initialiseTree()
                updateCurrents()
                Hide()
            End If
        Else
            initialiseTree()
            updateCurrents()
            Hide()
        End If
    End Sub

    ''' <summary>
    ''' Closing is always cancelled and routed through exitInterface, so the window only ever hides.
    ''' </summary>
    Private Sub frmInterface_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        exitInterface()
        e.Cancel = True
    End Sub

    Private Sub txtSite_TextChanged(sender As Object, e As EventArgs) Handles txtSite.TextChanged
        interfaceConfigSaved = False

        interfaceOperational()
    End Sub

    Private Sub txtContractor_TextChanged(sender As Object, e As EventArgs) Handles txtContractor.TextChanged
        interfaceConfigSaved = False

        interfaceOperational()

    End Sub

    ''' <summary>
    ''' Enables the tree only when both the site and contractor texts differ from siteString, so no
    ''' channels can be added or edited until both have been changed.
    ''' </summary>
    Private Sub interfaceOperational()

        If txtSite.Text <> siteString And txtContractor.Text <> siteString Then
            TreeViewInterface.Enabled = True
        Else
            TreeViewInterface.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' A right-click selects the node under the cursor, so the context menu items act on it. The
    ''' first ContextMenuChannel item is shown only for the Sector, Zone and Aux Supply types, which
    ''' can take a current. The root uses ContextMenuInterface, and its nodeName matches no case
    ''' here.
    ''' </summary>
    Private Sub TreeViewInterface_MouseUp(sender As Object, e As MouseEventArgs) Handles TreeViewInterface.MouseUp
        Dim treeNode As TreeNode
        Dim treeNodeData As nodeDataStructure

        If e.Button = Windows.Forms.MouseButtons.Right Then
            treeNode = TreeViewInterface.GetNodeAt(e.X, e.Y)
            If treeNode IsNot Nothing Then
                TreeViewInterface.SelectedNode = treeNode
                treeNodeData = treeNode.Tag

                Select Case treeNodeData.nodeName
                    Case "Sector"
                        ContextMenuChannel.Items.Item(0).Visible = True
                    Case "Zone"
                        ContextMenuChannel.Items.Item(0).Visible = True
                    Case "Aux Supply"
                        ContextMenuChannel.Items.Item(0).Visible = True
                    Case "Unused"
                        ContextMenuChannel.Items.Item(0).Visible = False
                    Case "Input"
                        ContextMenuChannel.Items.Item(0).Visible = False
                End Select

            End If

        End If

    End Sub

    ''' <summary>
    ''' Each radio handler sets the product text for the report and the capacity for the standby
    ''' calculation, then recalculates. It runs whenever its own Checked state changes, in either
    ''' direction.
    ''' </summary>
    Private Sub RadioButton02_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton02.CheckedChanged
        productString = IF34440_02AH_STRING
        batteryAH = IF34440_02AH
        updateCurrents()
    End Sub

    Private Sub RadioButton12_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton12.CheckedChanged
        productString = IF34440_12AH_STRING
        batteryAH = IF34440_12AH
        updateCurrents()

    End Sub

    ''' <summary>
    ''' Double-clicking acts on SelectedNode, so it edits whichever node is selected at that moment;
    ''' setNodeCurrent ignores nodes that are not adjustable.
    ''' </summary>
    Private Sub TreeViewInterface_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles TreeViewInterface.MouseDoubleClick
        setNodeCurrent()

    End Sub
End Class
