' Handles removing a loop card, configuring an Mk3 loop, adding a copper network card, writing a
' plain-text full report and loading a saved configuration on the frmMain form. All of these work
' on shared form state: the loopFitted, loopArray, vaNodes and microDAUCount arrays indexed by
' loop number, the loop and network counters, and TreeViewCompactSystem nodes whose Tag values
' carry loop numbers or tag structures. Removing a loop and adding a network card change that
' state, mark configSaved False and call calcCurrents. openConfiguration fills the arrays from a
' file in a fixed line order and then rebuilds the tree with constructTree. writeFullReport only
' reads the state and some label texts.
Imports System.IO

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Removes the loop card for the selected tree node after a Yes/No confirmation. The node's Tag
    ''' must hold a VariablesPanel.nodeTagStructure whose loopId indexes the loop arrays. The loop's
    ''' state is cleared before the node is removed, so calcCurrents and checkPanelTotalDeviceCount
    ''' afterwards see the loop as gone.
    ''' </summary>
    Private Sub removeLoopCard()

        Dim selectedNode As TreeNode = TreeViewCompactSystem.SelectedNode
        Dim tagInfo As VariablesPanel.nodeTagStructure = selectedNode.Tag
        Dim deviceId As UShort

        DialogResult = MsgBox("Are you sure you want to remove this loop?", vbQuestion + vbYesNo, "Confirm loop removal")

        If DialogResult = vbYes Then
            ' The card type decides which counter drops. For example, removing one of two Mk3
            ' loops leaves loopCountMk3 at 1 and loopCountMk2 unchanged. writeFullReport
            ' multiplies these counters by per-card currents.
            loopFitted(tagInfo.loopId) = False
            loopCountTotal -= 1

            If loopArray(tagInfo.loopId).mk3LoopFlag = False Then
                loopCountMk2 -= 1
            Else
                loopCountMk3 -= 1
            End If

            loopArray(tagInfo.loopId).totalDeviceCount = 0

            ' Zeroing the quantities stops a later card in the same slot from inheriting the removed
            ' devices.
            For deviceId = 1 To deviceTypeCount
                loopArray(tagInfo.loopId).deviceQuantities(deviceId) = 0
            Next
            ' Clearing the VA node reference and the Micro DAU count drops the loop's audio data
            ' along with its devices.
            vaNodes(tagInfo.loopId) = Nothing
            microDAUCount(tagInfo.loopId) = 0

            selectedNode.Remove()
            configSaved = False
            calcCurrents()
            checkPanelTotalDeviceCount()
        End If
    End Sub

    Private Sub RemoveLoopToolStripMenuItem_Click(sender As Object, e As EventArgs)
        removeLoopCard()
    End Sub

    ''' <summary>
    ''' Adds an Info child under a loop node and stores it in infoNodes by loop number. Mk2 loops
    ''' show their detailed description with no context menu. Mk3 loops show a configuration prompt
    ''' and get ContextMenuLoopMk3.
    ''' </summary>
    Private Sub addLoopInfoNode(ByRef loopNode As TreeNode, loopId As UShort, mk3Flag As Boolean)
        Dim nodeText As String
        Dim loopContextMenu As ContextMenuStrip

        If mk3Flag = False Then
            loopContextMenu = Nothing
            nodeText = loopArray(loopId).loopDetailedDescription
        Else
            loopContextMenu = ContextMenuLoopMk3
            nodeText = "Please configure this loop (mandatory) - right click here"
        End If

        infoNodes(loopId) = loopNode.Nodes.Add("Info", nodeText, "info", "info")
        ' The Tag holds the bare loop number, which is the form configureMk3LoopCard expects when
        ' it reads the selected node's Tag.
        infoNodes(loopId).Tag = loopId
        infoNodes(loopId).ContextMenuStrip = loopContextMenu
    End Sub

    Private Sub ConfigureLoopToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConfigureLoopToolStripMenuItem.Click
        configureMk3LoopCard()
    End Sub


    ''' <summary>
    ''' Opens DialogLoopConfigure for the loop number in the selected node's Tag. On OK with the
    ''' loop configured, it updates the node text and looks up the loop profile from the
    ''' cross-section, topology and mode the dialog stored in loopArray.
    ''' </summary>
    Private Sub configureMk3LoopCard()
        Dim selectedNode As TreeNode = TreeViewCompactSystem.SelectedNode
        Dim loopNum As UShort = selectedNode.Tag
        ' Captured before the dialog opens, so a first configuration can be told apart from a
        ' later edit.
        Dim previousState As Boolean = loopArray(loopNum).mk3LoopConfigured
        Dim result As System.Windows.Forms.DialogResult = DialogLoopConfigure.ShowDialog(loopNum)

        If result = DialogResult.OK Then
            If loopArray(loopNum).mk3LoopConfigured = True Then
                selectedNode.Text = loopArray(loopNum).loopDetailedDescription
                ReadLoopProfiles.findProfile(loopArray(loopNum).mk3LoopCSA, loopArray(loopNum).mk3LoopLoadTopology, loopArray(loopNum).modeOfOperation, loopArray(loopNum).mk3LoopProfile)

                ' Only the first successful configuration builds the loop's device tree and runs
                ' systemOperational and calcCurrents. Reconfiguring an already configured loop
                ' only refreshes the text and profile.
                If previousState = False Then
                    createLoopTree(loopNodes(loopNum), loopNum)
                    systemOperational()
                    calcCurrents()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes a fixed-layout text report to filename, replacing any existing file. Sections run in
    ''' this order: header, site details, system configuration, loop fitment, per-loop devices and
    ''' currents, VA consumptions, fixed board and card currents, battery standby, and finally
    ''' compliance and overload warnings. Each label goes through pack with a width fixed for its
    ''' section.
    ''' </summary>
    Private Sub writeFullReport(ByVal filename As String)

        Dim reportFile As StreamWriter

        reportFile = New StreamWriter(filename)
        reportFile.Write(Application.CompanyName & vbNewLine)
        reportFile.Write(appTitle & vbNewLine)
        ' Minor is padded to two digits and Build to three, so version 2.5.17 prints as
        ' "2.05.017". No line break is written here; the next two writes add it and a blank line.
        reportFile.Write("Version: " & My.Application.Info.Version.Major & "." & Format(My.Application.Info.Version.Minor, "00") & "." & Format(My.Application.Info.Version.Build, "000"))

        reportFile.Write(vbNewLine)
        reportFile.Write(vbNewLine)
        reportFile.Write("Site details" & vbNewLine)
        reportFile.Write(pack("System Integrator:", 40) & txtContractor.Text & vbNewLine)
        reportFile.Write(pack("Site name:", 40) & txtSite.Text & vbNewLine)
        reportFile.Write(pack("Engineer:", 40) & TextBoxEngineer.Text & vbNewLine)
        reportFile.Write(vbNewLine)

        reportFile.Write("System Configuration" & vbNewLine)
        reportFile.Write(vbNewLine)

        ' Whether accNode exists decides if the panel is reported as Compact VA; the same test
        ' chooses the VA consumptions section further down.
        If accNode IsNot Nothing Then
            reportFile.Write(pack("System type:", 50) & "Compact VA" & vbNewLine)
        Else
            reportFile.Write(pack("System type:", 50) & "Compact" & vbNewLine)
        End If

        reportFile.Write(pack("Battery Capacity:", 50) & batteryCapacityAh & "Ah" & vbNewLine)
        reportFile.Write(pack("Copper network cards:", 50) & copperNetworkCount & vbNewLine)
        reportFile.Write(pack("Repeat panels:", 50) & repeatCount & vbNewLine)

        If BACnetFitted = True Then
            reportFile.Write(pack("BACnet interface:", 50) & "Yes" & vbNewLine)
        End If

        reportFile.Write(vbNewLine)
        reportFile.Write("Master Alarms" & vbNewLine)
        reportFile.Write(pack("Circuit 1 current:", 50) & masterAlarmCurrents(1) & "mA" & vbNewLine)
        reportFile.Write(pack("Circuit 2 current:", 50) & masterAlarmCurrents(2) & "mA" & vbNewLine)
        reportFile.Write(vbNewLine)

        If AuxSupplyFitted = True Then
            reportFile.Write("Aux supply" & vbNewLine)
            ' The aux supply currents are multiplied by 1000 for the mA label, so 0.25 prints as
            ' 250mA.
            reportFile.Write(pack("Quiescent current:", 50) & AuxSupplyQuiescentCurrent * 1000 & "mA" & vbNewLine)
            reportFile.Write(pack("Alarm current:", 50) & AuxSupplyAlarmCurrent * 1000 & "mA" & vbNewLine)
            reportFile.Write(vbNewLine)
        End If

        ' alarmTime is multiplied by 60 to give minutes, so 0.5 prints as 30 minutes.
        reportFile.Write(pack("Alarm Time:", 50) & alarmTime * 60 & " minutes" & vbNewLine)
        reportFile.Write(vbNewLine)
        reportFile.Write("---------------------------------------------------------------------------------" & vbNewLine)

        reportFile.Write(vbNewLine & "Loop Cards" & vbNewLine & vbNewLine)


        ' Every loop slot from 1 to MAX_LOOP_CARD_COUNT gets a line, whether fitted or not; fitted
        ' slots also show their card type.
        For loop_no As Integer = 1 To MAX_LOOP_CARD_COUNT  'List which loops are fitted.
            If loopFitted(loop_no) = True Then
                If loopArray(loop_no).mk3LoopFlag = True Then
                    reportFile.Write(pack("Loop " & loop_no & " (EN54pt23) fitted:", 50) & "Yes" & vbNewLine)
                Else
                    reportFile.Write(pack("Loop " & loop_no & " (standard) fitted:", 50) & "Yes" & vbNewLine)
                End If
            Else
                reportFile.Write(pack("Loop " & loop_no & " fitted:", 50) & "No" & vbNewLine)
            End If
        Next

        reportFile.Write(vbNewLine)

        For i As Integer = 1 To MAX_LOOP_CARD_COUNT
            If loopFitted(i) = True Then  'list all devices fitted on an activated loop.
                reportFile.Write("---------------------------------------------------------------------------------" & vbNewLine)
                reportFile.Write(vbNewLine)
                reportFile.Write(loopArray(i).loopDescription & vbNewLine)
                reportFile.Write(loopArray(i).loopDetailedDescription & vbNewLine)
                reportFile.Write(loopArray(i).totalDeviceCount & " Devices" & vbNewLine & vbNewLine)

                ' Only device types flagged as deviceNode are listed. On EN54pt23 loops, the 3X00
                ' Devices and 3X00 Interfaces categories are also left out. Quantities print as
                ' stored, zeros included.
                For j As Integer = 1 To deviceTypeCount
                    If loopArray(i).mk3LoopFlag = False Then
                        If deviceArray(j).deviceNode = True Then
                            reportFile.Write(pack(deviceArray(j).description, 78) & loopArray(i).deviceQuantities(j) & vbNewLine)
                        End If
                    Else
                        If deviceArray(j).deviceNode = True Then
                            If deviceArray(j).treeViewCatagory <> "3X00 Devices" And deviceArray(j).treeViewCatagory <> "3X00 Interfaces" Then
                                reportFile.Write(pack(deviceArray(j).description, 78) & loopArray(i).deviceQuantities(j) & vbNewLine)
                            End If
                        End If
                    End If
                Next
                reportFile.Write(vbNewLine)
                ' Loop currents are multiplied by 1000 and formatted as "000.0mA", so 0.0452
                ' prints as 045.2mA.
                Dim currentText As String = Format(loopArray(i).quiescentCurrentFromLoop * 1000, "000.0mA")
                reportFile.Write(pack("Loop quiescent current:", 72) & currentText & vbNewLine)

                currentText = Format(loopArray(i).alarmCurrentFromLoop * 1000, "000.0mA")
                reportFile.Write(pack("Loop alarm current:", 72) & currentText & vbNewLine)
                reportFile.Write(vbNewLine)
                ' When checkLoopCurrent returns False, an overload line is added that quotes the
                ' loop's maximum alarm current converted to mA.
                If checkLoopCurrent(i) = False Then
                    reportFile.Write("THIS LOOP IS OVERLOADED. Please revise loop loading. Max ")
                    reportFile.Write((loopArray(i).loopMaxAlarmCurrent * 1000) & "mA." & vbNewLine)
                    reportFile.Write(vbNewLine)
                End If
            End If
        Next

        reportFile.Write("---------------------------------------------------------------------------------" & vbNewLine)
        reportFile.Write(vbNewLine)

        If accNode IsNot Nothing Then
            reportFile.Write("Compact VA Consumptions" & vbNewLine)
            reportFile.Write(vbNewLine)
            reportFile.Write(pack("Audio Controller current: ", 50) & 30 & "mA" & vbNewLine)

            ' For each fitted loop, the Micro DAU children of its VA node are numbered from 1,
            ' restarting on every loop. Children with other names are skipped. A loop without a VA
            ' node still gets its heading and closing note.
            For loopCount As Integer = 1 To MAX_LOOP_CARD_COUNT
                If loopFitted(loopCount) = True Then
                    Dim microDAUCounter As Integer = 1
                    reportFile.Write(vbNewLine)
                    reportFile.Write("Loop " & loopCount & vbNewLine)
                    If Not vaNodes(loopCount) Is Nothing Then
                        For Each microDAU As TreeNode In vaNodes(loopCount).Nodes
                            If microDAU.Name = "Micro DAU" Then
                                Dim DAU As DAUStructure = microDAU.Tag
                                reportFile.Write(pack("Micro DAU " & microDAUCounter & ":", 20))
                                reportFile.Write(pack("Speakers: " & DAU.speakerCount, 15))
                                reportFile.Write(pack("Volume: " & DAU.volume, 15))
                                reportFile.Write(DAU.current * 1000 & "mA")
                                reportFile.Write(vbNewLine)
                                microDAUCounter += 1
                            End If
                        Next
                    End If
                    reportFile.Write(vbNewLine)
                    reportFile.Write("See device list for other VA devices." & vbNewLine)
                End If
            Next
        Else
            reportFile.Write("This is not a Compact Voice panel. Audio Controller not fitted." & vbNewLine)
        End If

        reportFile.Write(vbNewLine)
        reportFile.Write("---------------------------------------------------------------------------------" & vbNewLine)
        reportFile.Write(vbNewLine)

        reportFile.Write("System Current Consumptions" & vbNewLine)
        reportFile.Write(vbNewLine)
        ' These lines multiply fixed per-item mA figures by the counts. For example, 2 Mk2 cards
        ' give 37 times 2 = 74mA, and 3 repeat panels give 120mA.
        reportFile.Write(pack("Main control board: ", 50) & 45 & "mA" & vbNewLine)
        reportFile.Write(pack("Loop card (Mk2) currents: ", 50) & 37 * loopCountMk2 & "mA" & vbNewLine)
        reportFile.Write(pack("Loop card (Mk3) currents: ", 50) & 12 * loopCountMk3 & "mA" & vbNewLine)
        reportFile.Write(pack("Copper network current: ", 50) & 43 * copperNetworkCount & "mA" & vbNewLine)
        reportFile.Write(pack("Repeat panels: ", 50) & 40 * repeatCount & "mA" & vbNewLine)
        reportFile.Write(vbNewLine)
        reportFile.Write("---------------------------------------------------------------------------------" & vbNewLine)
        reportFile.Write(vbNewLine)

        reportFile.Write("Battery Standby (" & batteryCapacityAh & "Ah batteries)" & vbNewLine)
        ' Standby time comes from convertTime of batteryStandby. The 24 and 72 hour capacities are
        ' copied from the label texts, so they show whatever the form last displayed.
        reportFile.Write(pack("Standby time:", 50) & convertTime(batteryStandby) & vbNewLine)
        reportFile.Write(pack("Capacity for 24hrs:", 50) & Label24hrs.Text & vbNewLine)
        reportFile.Write(pack("Capacity for 72hrs:", 50) & Label72hrs.Text & vbNewLine)
        reportFile.Write(vbNewLine)
        reportFile.Write("---------------------------------------------------------------------------------" & vbNewLine)
        reportFile.Write(vbNewLine)

        If BS5839Part1 = True Then
            reportFile.Write("This system meets the standby requirements of BS5839-Pt1:2002" & vbNewLine)
        Else
            reportFile.Write("This system does not meet the standby requirements of BS5839-Pt1:2002" & vbNewLine)
        End If

        ' The loop stops at the first overloaded loop, so this warning appears once however many
        ' loops are overloaded.
        For loop_no As Integer = 1 To MAX_LOOP_CARD_COUNT
            If loopFitted(loop_no) = True Then
                If checkLoopCurrent(loop_no) = False Then
                    reportFile.Write("WARNING: This system has an overloaded loop and will malfunction." & vbNewLine)
                    Exit For
                End If
            End If
        Next

        ' The combined loop load from psuLoopLoad(False) is compared with maxPSULoopLoading, which
        ' the message prints with an A suffix.
        If psuLoopLoad(False) > maxPSULoopLoading Then
            reportFile.Write(vbNewLine)
            reportFile.Write("OVERLOADED loop power supply. Combined loading exceeds " & maxPSULoopLoading & "A" & vbNewLine)
        End If


        If panelOverloaded = True Then
            reportFile.Write("WARNING: This panel is overloaded and will malfunction." & vbNewLine)
        End If

        reportFile.Write(vbNewLine)
        reportFile.Write("-- End of full report --" & vbNewLine)

        reportFile.Close()

    End Sub

    ''' <summary>
    ''' Adds a copper network card under the node named Compact Panel, only when both the copper
    ''' limit and the total network card limit allow it. Any other selected node does nothing. When
    ''' the total limit is reached, its message is shown in preference to the copper one.
    ''' </summary>
    Private Sub CopperNetworkCardToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopperNetworkCardToolStripMenuItem.Click
        Dim selectedNode As TreeNode
        Dim networkNode As TreeNode

        selectedNode = TreeViewCompactSystem.SelectedNode

        If selectedNode Is Nothing Then

        Else
            If selectedNode.Name = "Compact Panel" Then
                If copperNetworkCount < maxCopperNetworkCardCount And networkCount < maxNetworkCardCount Then  'Check it is permitted to install extra network cards via menu option.

                    copperNetworkCount += 1
                    networkCount += 1

                    networkNode = selectedNode.Nodes.Add("NETWORK", "Copper network card (SMT)", "Controller", "Controller")
                    networkNode.ToolTipText = "Copper network card current: " & 43 & "mA"
                    ' The Tag holds copperNetworkCardCurrent, while the tooltip shows the fixed
                    ' 43mA figure that writeFullReport also multiplies by copperNetworkCount.
                    networkNode.Tag = copperNetworkCardCurrent
                    networkNode.ContextMenuStrip = ContextMenuNetwork
                    treeviewSort()
                    configSaved = False
                    calcCurrents()
                ElseIf networkCount >= maxNetworkCardCount Then
                    MsgBox("Only " & maxNetworkCardCount & " network card(s) per Compact panel ", vbInformation + vbOKOnly, "Network Card Count")
                Else
                    MsgBox("Only " & maxCopperNetworkCardCount & " copper network card(s) per Compact panel ", vbInformation + vbOKOnly, "Copper Network Card Count")
                End If
            End If
        End If
        ' The refresh runs even when nothing was selected or added.
        TreeViewCompactSystem.Refresh()
    End Sub

    ''' <summary>
    ''' Loads a configuration text file line by line in a fixed order, so every read must stay in
    ''' step with the file; one missing or extra line shifts every later value. The current
    ''' configuration is cleared as soon as the file opens. A rejected or failing file therefore
    ''' leaves an empty configuration rather than the previous one.
    ''' </summary>
    Public Sub openConfiguration(ByVal fileName As String)

        Dim quantity As Double
        Dim configFile As StreamReader = Nothing
        Dim loopValid As Boolean


        Try
            configFile = New StreamReader(fileName)
            clearConfiguration()

            Dim read As String

            ' The first three lines are skipped, and the fourth must read "Compact System" or the
            ' file is rejected.
            read = configFile.ReadLine()
            read = configFile.ReadLine()
            read = configFile.ReadLine()
            read = configFile.ReadLine()

            If read = "Compact System" Then
                txtSite.Text = configFile.ReadLine()
                txtContractor.Text = configFile.ReadLine()
                TextBoxEngineer.Text = configFile.ReadLine()
                ' Val returns 0 for text that does not start with a number, so a malformed numeric
                ' line gives zero instead of an exception.
                alarmTime = Val(configFile.ReadLine())
                setAlarmTime(alarmTime)

                ' readLoopOptions reads its own lines from the same reader, so it must run at
                ' exactly this point in the sequence.
                loopOptions.readLoopOptions(configFile)

                loopCountTotal = 0
                loopCountMk2 = 0
                loopCountMk3 = 0

                '* List which loops are fitted.

                For loop_no As Integer = 1 To MAX_LOOP_CARD_COUNT
                    Dim s As String = configFile.ReadLine

                    ' Each loop slot starts with one line: either "Not fitted", or any other text
                    ' followed by a type line. "Standard" sets the Mk2 current limit. "EN54pt23"
                    ' marks the loop configured and reads four more lines: mode, cross-section,
                    ' length and load topology. Any other type line marks the loop fitted without
                    ' further reads.
                    Select Case s

                        Case "Not fitted"
                            loopFitted(loop_no) = False

                        Case Else
                            s = configFile.ReadLine()
                            loopFitted(loop_no) = True

                            Select Case s
                                Case "Standard"
                                    loopArray(loop_no).mk3LoopFlag = False
                                    loopArray(loop_no).loopMaxAlarmCurrent = MAX_LOOP_CARD_CURRENT_MK2
                                Case "EN54pt23"
                                    loopArray(loop_no).mk3LoopFlag = True
                                    loopArray(loop_no).mk3LoopConfigured = True
                                    loopArray(loop_no).modeOfOperation = Val(configFile.ReadLine)
                                    loopArray(loop_no).mk3LoopCSA = Val(configFile.ReadLine)
                                    loopArray(loop_no).mk3LoopLength = Val(configFile.ReadLine)
                                    loopArray(loop_no).mk3LoopLoadTopology = Val(configFile.ReadLine)
                            End Select

                    End Select


                Next

                copperNetworkCount = Val(configFile.ReadLine)
                ' networkCount is the sum of copper and fibre cards; 1 copper and 2 fibre give 3,
                ' which the copper card adder checks against maxNetworkCardCount.
                networkCount = copperNetworkCount
                fibreNetworkCount = Val(configFile.ReadLine)
                networkCount = networkCount + fibreNetworkCount
                repeatCount = Val(configFile.ReadLine)
                ' BACnetFitted, AuxSupplyFitted and accFitted take the raw line through VB's
                ' implicit string-to-Boolean conversion. Text such as "True" or "False" converts;
                ' text that does not convert throws and ends in the Catch.
                BACnetFitted = configFile.ReadLine
                masterAlarmCurrents(1) = Val(configFile.ReadLine)
                masterAlarmCurrents(2) = Val(configFile.ReadLine)
                AuxSupplyFitted = configFile.ReadLine
                AuxSupplyQuiescentCurrent = Val(configFile.ReadLine)
                AuxSupplyAlarmCurrent = Val(configFile.ReadLine)
                accFitted = configFile.ReadLine

                If accFitted = True Then

                    For loop_no As Integer = 1 To MAX_LOOP_CARD_COUNT  'enter microDAU information to array here.
                        If loopFitted(loop_no) = True Then
                            ' Each fitted loop has one Micro DAU count line followed by a
                            ' speaker-count line and a volume line for each DAU. Loops that are
                            ' not fitted have no lines in this section.
                            microDAUCount(loop_no) = configFile.ReadLine()

                            For dau_no As Integer = 1 To microDAUCount(loop_no)
                                dauInfo(loop_no, dau_no).deviceId = dau_no
                                dauInfo(loop_no, dau_no).loopNum = loop_no
                                dauInfo(loop_no, dau_no).speakerCount = configFile.ReadLine
                                dauInfo(loop_no, dau_no).volume = configFile.ReadLine
                                ' The profile table is indexed by speaker count minus one, so a
                                ' DAU with 1 speaker uses row 0; the result is then scaled by
                                ' udau_derate.
                                dauInfo(loop_no, dau_no).current = udau_current_profile(dauInfo(loop_no, dau_no).speakerCount - 1, dauInfo(loop_no, dau_no).volume) * udau_derate
                            Next
                        End If
                    Next
                End If
                '* End of advanced audio configuration options configuration file read.

                read = configFile.ReadLine()

                ' One line between the audio section and the device quantities is read and
                ' discarded just before this loop. Each fitted loop then has exactly
                ' deviceTypeCount quantity lines in device-type order.
                For loop_no As Integer = 1 To MAX_LOOP_CARD_COUNT       '* Read all devices fitted.
                    If loopFitted(loop_no) = True Then '* list all devices fitted on an activated loop.
                        For j As Integer = 1 To deviceTypeCount
                            quantity = Val(configFile.ReadLine())
                            loopArray(loop_no).deviceQuantities(j) = quantity

                            If quantity <> 0 Then
                                loopArray(loop_no).deviceQuantities(j) = quantity
                            End If
                        Next
                    End If
                Next

                configFile.Close()
                ' constructTree builds the tree from the arrays just filled, so it has to run
                ' after the file is fully read.
                constructTree()

                For loop_no As Integer = 1 To MAX_LOOP_CARD_COUNT
                    If loopFitted(loop_no) = True Then
                        ' The loop text is shown again with the currents of its Micro DAUs, which
                        ' constructTree adds after the loop node was written.
                        updateLoopNode(loop_no)
                        ' Each overloaded loop raises its own warning box and gets a red node;
                        ' every other fitted loop is reset to black.
                        loopValid = checkLoopCurrent(loop_no)

                        If loopValid = False Then
                            MsgBox("Loop overloaded. Please reduce the current loading.", vbExclamation, "Warning Loop " & loop_no & " Overloaded")
                            loopNodes(loop_no).ForeColor = Drawing.Color.Red
                        Else
                            loopNodes(loop_no).ForeColor = Drawing.Color.Black
                        End If
                    End If
                Next
                treeviewSort()
                ' The configuration is marked saved only after every line has parsed and the tree
                ' has been rebuilt, since the loop card and BACnet adders clear the flag.
                configSaved = True
            Else
                configFile.Close()
                clearConfiguration()
                MsgBox("Incorrect file format.", vbExclamation, "Compact Configuration File Type          ")
            End If

        Catch ex As Exception
            ' The reader is closed only if it was created, because the failure may come from
            ' opening the file itself.
            If configFile Is Nothing Then
            Else
                configFile.Close()
            End If

            ' Any read or conversion error clears the partly loaded configuration before the
            ' message is shown.
            clearConfiguration()
            MsgBox("Problem opening configuration file.", vbExclamation, "Configuration File Error")
            Exit Sub

        End Try

    End Sub


End Class
