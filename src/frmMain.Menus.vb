' Handles the main window's menu and tree-view actions for a compact panel system: choosing the
' alarm time, opening and saving configurations and reports, and opening help. All state lives in
' VariablesPanel. Handlers change fields there, set configSaved to False when the configuration
' changes, then call calcCurrents or rewrite node text so the tree shows new totals.
' saveConfiguration writes that state line by line in a fixed order. treeviewSort puts panel items
' first, then loop nodes in loop-number order. Double-clicks are routed to an editor by the type
' and value of the selected node's Tag.
Partial Public Class frmMain

    ''' <summary>
    ''' Rebuilds the aux supply node's caption from the stored currents. They are held in amps and
    ''' shown in milliamps, so a quiescent current of 0.025 appears as "25mA".
    ''' </summary>
    Public Sub updateAuxSupplyNode()
        Dim auxString As String = "Aux supply - " &
            "Quiescent current: " & VariablesPanel.AuxSupplyQuiescentCurrent * 1000 & "mA. "

        auxString = auxString & "Alarm current: " & VariablesPanel.AuxSupplyAlarmCurrent * 1000 & "mA."
        VariablesPanel.auxNode.Text = auxString
    End Sub
    ''' <summary>
    ''' Assumes the selected tree node is the aux supply node, because that node is removed
    ''' outright.
    ''' </summary>
    Private Sub RemoveAuxSupplyToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles RemoveAuxSupplyToolStripMenuItem.Click
        Dim auxNode As TreeNode
        auxNode = TreeViewCompactSystem.SelectedNode

        ' Turns Add back on so a supply can be fitted again.
        AddAuxSupplyToolStripMenuItem.Enabled = True
        VariablesPanel.AuxSupplyFitted = False
        auxNode.Remove()
        ' Zeroing both currents, not just clearing the fitted flag, keeps calcCurrents from still
        ' counting the removed supply.
        VariablesPanel.AuxSupplyQuiescentCurrent = 0
        VariablesPanel.AuxSupplyAlarmCurrent = 0
        VariablesPanel.configSaved = False
        calcCurrents()
    End Sub

    ''' <summary>
    ''' Writes the configuration as one value per line in a fixed order. A reader must consume lines
    ''' in exactly this sequence, so any field added or moved here must be matched there. On success
    ''' configSaved becomes True.
    ''' </summary>
    Sub saveConfiguration(fileName As String)
        Dim loopId As Integer
        Dim deviceId As Integer
        Dim quantity As Integer
        Dim sw As System.IO.StreamWriter
        sw = New System.IO.StreamWriter(fileName)

        '#Read boilerplate from myself!
        sw.Write(Application.CompanyName & vbNewLine)
        sw.Write(appTitle & vbNewLine)
        sw.Write(Application.ProductVersion & vbNewLine)
        '#This determines what type of system it is in CommonFunctions.readFromFile
        sw.Write("Compact System" & vbNewLine)

        '#Population data
        sw.Write(txtSite.Text & vbNewLine)
        sw.Write(txtContractor.Text & vbNewLine)
        sw.Write(Me.TextBoxEngineer.Text & vbNewLine)

        ' Alarm time is stored in hours, as set by setAlarmTime.
        sw.Write(VariablesPanel.alarmTime & vbNewLine)

        '#Loops
        loopOptions.writeLoopOptions(sw)

        ' Each loop slot writes one line, "Not fitted" or "Loop n", so the slot position is
        ' recoverable even for empty slots.
        For loopId = 1 To MAX_LOOP_CARD_COUNT
            If VariablesPanel.loopFitted(loopId) = False Then
                sw.Write("Not fitted" & vbNewLine)
            Else
                sw.Write("Loop " & loopId & vbNewLine)
                ' A standard loop writes only its type line. An EN54pt23 loop adds four more
                ' lines: mode, CSA, length and load topology.
                If VariablesPanel.loopArray(loopId).mk3LoopFlag = False Then
                    sw.Write("Standard" & vbNewLine)
                Else
                    sw.Write("EN54pt23" & vbNewLine)
                    sw.Write(VariablesPanel.loopArray(loopId).modeOfOperation & vbNewLine)
                    sw.Write(VariablesPanel.loopArray(loopId).mk3LoopCSA & vbNewLine)
                    sw.Write(VariablesPanel.loopArray(loopId).mk3LoopLength & vbNewLine)
                    sw.Write(VariablesPanel.loopArray(loopId).mk3LoopLoadTopology & vbNewLine)
                End If

            End If
        Next

        '#Repeat panels
        sw.Write(VariablesPanel.copperNetworkCount & vbNewLine)
        sw.Write(VariablesPanel.fibreNetworkCount & vbNewLine)
        sw.Write(VariablesPanel.repeatCount & vbNewLine)

        '#BACnet
        sw.Write(VariablesPanel.BACnetFitted & vbNewLine)

        sw.Write(VariablesPanel.masterAlarmCurrents(1) & vbNewLine)
        sw.Write(VariablesPanel.masterAlarmCurrents(2) & vbNewLine)

        '#Aux supply
        sw.Write(VariablesPanel.AuxSupplyFitted & vbNewLine)
        sw.Write(VariablesPanel.AuxSupplyQuiescentCurrent & vbNewLine)
        sw.Write(VariablesPanel.AuxSupplyAlarmCurrent & vbNewLine)
        '#ACC
        sw.Write(VariablesPanel.accFitted & vbNewLine)

        ' The micro DAU section exists only when accFitted is True, so a reader must check that
        ' flag before expecting these lines.
        If VariablesPanel.accFitted Then
            For loopId = 1 To MAX_LOOP_CARD_COUNT
                If VariablesPanel.loopFitted(loopId) Then
                    ' VB evaluates And before Or, so a loop is written here when it is standard,
                    ' or when it is EN54pt23 and already configured. It writes its micro DAU
                    ' count, then a speaker count and volume line for each child node named "Micro
                    ' DAU".
                    If VariablesPanel.loopArray(loopId).mk3LoopFlag And VariablesPanel.loopArray(loopId).mk3LoopConfigured Or VariablesPanel.loopArray(loopId).mk3LoopFlag = False Then
                        sw.Write(VariablesPanel.microDAUCount(loopId))
                        sw.Write(vbNewLine)
                        'the micro panel will only show if the loop is at least C or Standard
                        Dim node As TreeNode, DAU As VariablesPanel.DAUStructure
                        If Not VariablesPanel.vaNodes(loopId) Is Nothing Then
                            For Each node In VariablesPanel.vaNodes(loopId).Nodes
                                If node.Name = "Micro DAU" Then
                                    ' The Micro DAU node's Tag holds a DAUStructure, from which
                                    ' the speaker count and volume are taken.
                                    DAU = node.Tag
                                    sw.Write(DAU.speakerCount)
                                    sw.Write(vbNewLine)
                                    sw.Write(DAU.volume)
                                    sw.Write(vbNewLine)
                                End If
                            Next
                        End If

                    End If
                End If
            Next
        End If

        ' Marker line separating the variable-length sections above from the device quantity
        ' table.
        sw.Write("Device counts" & vbNewLine)

        '#Device Counts
        For loopId = 1 To MAX_LOOP_CARD_COUNT
            If VariablesPanel.loopFitted(loopId) Then
                For deviceId = 1 To VariablesPanel.deviceTypeCount
                    quantity = VariablesPanel.loopArray(loopId).deviceQuantities(deviceId)
                    sw.Write(quantity & vbNewLine)
                Next
            End If
        Next

        ' Closing flushes the writer. configSaved is only set once the whole file has been
        ' written.
        sw.Close()
        VariablesPanel.configSaved = True

    End Sub


    ''' <summary>
    ''' Rearranges the children of the "Compact Panel" node. Ancillary items move to the top in a
    ''' fixed order and loop nodes move to the end in ascending loop number. Find searches by node
    ''' Name through all levels, and that node must exist because panelNode(0) is used without a
    ''' check.
    ''' </summary>
    Sub treeviewSort()
        ' Index 0 stays empty. Found loops fill indices 1 to loopCard in loop-number order.
        Dim blankNodes() As TreeNode = New TreeNode(6) {} 'Blank Array 0 to 6
        Dim combinedName As String
        Dim loopCard, i, removeListIndex, addIndex As Integer
        Dim removeList() As TreeNode = New TreeNode(20) {} ' Empty Array 0 to 20 to store nodes to be removed
        Dim searchResult(), panelNode() As TreeNode

        removeListIndex = 0
        panelNode = TreeViewCompactSystem.Nodes.Find("Compact Panel", True)

        'Sort the loop node order - 1st loop to be 2nd in tree etc.
        loopCard = 0
        ' First pass detaches every loop node found, so the later inserts can append them in
        ' order. loopCard counts how many were found.
        For i = 1 To MAX_LOOP_CARD_COUNT
            combinedName = "Loop " & i
            searchResult = TreeViewCompactSystem.Nodes.Find(combinedName, True)

            If searchResult.Length <> 0 Then
                TreeViewCompactSystem.Nodes.RemoveByKey(searchResult(0).Text)
                loopCard = loopCard + 1
                blankNodes(loopCard) = searchResult(0)
                searchResult(0).Remove()
            End If
        Next


        ' removeListIndex acts as the next insertion position at the top of the panel node. Each
        ' item found is detached and reinserted there, so the final order is audio controller
        ' card, aux supply, BACnet, networks, RS485 repeat panel, master alarms. Items that are
        ' absent are skipped without leaving a gap.
        searchResult = TreeViewCompactSystem.Nodes.Find("Audio controller card", True)
        If searchResult.Length <> 0 Then
            searchResult(0).Remove()
            panelNode(0).Nodes.Insert(removeListIndex, searchResult(0))
            removeListIndex += 1
        End If

        searchResult = TreeViewCompactSystem.Nodes.Find("Aux supply", True)
        If searchResult.Length <> 0 Then
            searchResult(0).Remove()
            panelNode(0).Nodes.Insert(removeListIndex, searchResult(0))
            removeListIndex += 1
        End If


        searchResult = TreeViewCompactSystem.Nodes.Find("BACnet", True)
        If searchResult.Length <> 0 Then
            searchResult(0).Remove()
            panelNode(0).Nodes.Insert(removeListIndex, searchResult(0))
            removeListIndex += 1
        End If

        ' Unlike the single items above, every node named "Network" is moved, each after the
        ' previous one.
        For Each blankNode In TreeViewCompactSystem.Nodes.Find("Network", True)
            blankNode.Remove()
            panelNode(0).Nodes.Insert(removeListIndex, blankNode)
            removeListIndex += 1
        Next

        searchResult = TreeViewCompactSystem.Nodes.Find("RS485 Repeat Panel", True)
        If searchResult.Length <> 0 Then
            searchResult(0).Remove()
            panelNode(0).Nodes.Insert(removeListIndex, searchResult(0))
            removeListIndex += 1
        End If

        searchResult = TreeViewCompactSystem.Nodes.Find("Master Alarms", True)
        If searchResult.Length <> 0 Then
            searchResult(0).Remove()
            panelNode(0).Nodes.Insert(removeListIndex, searchResult(0))
            removeListIndex += 1
        End If

        ' Inserting at Count appends, so the loops land after the moved items and any other
        ' remaining children, as Loop 1, Loop 2 and so on.
        addIndex = panelNode(0).Nodes.Count
        For i = 1 To loopCard
            panelNode(0).Nodes.Insert(addIndex, blankNodes(i))
            addIndex = addIndex + 1
        Next

    End Sub

    ''' <summary>
    ''' Stores the alarm time in hours and ticks the matching minutes menu item, for example 1.5
    ''' ticks the 90-minute item. Any other value leaves every item unticked but is still stored.
    ''' calcCurrents is called last so the totals reflect the new time.
    ''' </summary>
    Private Sub setAlarmTime(pAlarmtime As Double)
        VariablesPanel.configSaved = False
        Mins0ToolStripMenuItem.Checked = False
        Mins30ToolStripMenuItem.Checked = False
        Mins60ToolStripMenuItem.Checked = False
        Mins90ToolStripMenuItem.Checked = False
        Mins120ToolStripMenuItem.Checked = False
        VariablesPanel.alarmTime = pAlarmtime
        Select Case pAlarmtime
            Case 0
                Mins0ToolStripMenuItem.Checked = True
            Case 0.5
                Mins30ToolStripMenuItem.Checked = True
            Case 1
                Mins60ToolStripMenuItem.Checked = True
            Case 1.5
                Mins90ToolStripMenuItem.Checked = True
            Case 2
                Mins120ToolStripMenuItem.Checked = True
        End Select
        calcCurrents()

    End Sub
    ''' <summary>
    ''' Acts only when the double-click lands on a node whose text matches the selected node. That
    ''' filters out clicks on empty tree space, where GetNodeAt returns Nothing.
    ''' </summary>
    Private Sub TreeViewCompactSystem_DoubleClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles TreeViewCompactSystem.DoubleClick
        Dim selectedNode As TreeNode
        Dim clickedNode As TreeNode
        Dim tagStructure As VariablesPanel.nodeTagStructure
        Dim testPoint As Point = New Point(e.X, e.Y)
        Dim tagString As Object
        clickedNode = TreeViewCompactSystem.GetNodeAt(testPoint)
        selectedNode = TreeViewCompactSystem.SelectedNode
        If clickedNode IsNot Nothing AndAlso clickedNode.Text = selectedNode.Text Then
            'Double clicked one of the icons
            If TypeOf selectedNode.Tag Is VariablesPanel.nodeTagStructure Then
                tagStructure = selectedNode.Tag
                If VariablesPanel.deviceArray(tagStructure.deviceId).deviceNode = True Then
                    'Device Node
                    setDeviceCount()
                End If
            Else
                ' An "Info" node's Tag is used directly as the loop index into loopArray, and only
                ' EN54pt23 loops open the loop card configuration.
                If TreeViewCompactSystem.SelectedNode.Name = "Info" Then
                    'mk3 loop configure card
                    If VariablesPanel.loopArray(selectedNode.Tag).mk3LoopFlag = True Then
                        configureMk3LoopCard()
                    End If
                Else
                    If TreeViewCompactSystem.SelectedNode.Tag Is Nothing = False Then

                        ' String tags name fixed items. The master alarm circuits and the aux
                        ' supply each open their own editor, and other strings are ignored.
                        If TreeViewCompactSystem.SelectedNode.Tag.GetType Is GetType(String) Then
                            tagString = TreeViewCompactSystem.SelectedNode.Tag
                            Select Case tagString
                                Case "Master alarm circuit 1", "Master alarm circuit 2"

                                    adjustMasterAlarmCircuit()
                                Case "Aux supply"
                                    AuxSupply.ShowDialog()


                            End Select
                        End If

                    End If
                End If
            End If
        End If



    End Sub
    Private Sub ShowDeviceInformationToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ShowDeviceInformationToolStripMenuItem.Click
        showDeviceInfo()
    End Sub
    ''' <summary>
    ''' Shows the info window for the selected device node. Opacity is set to 0 before fade so the
    ''' window fades in rather than appearing at full opacity first. The menu item is then disabled,
    ''' so a second window cannot be requested from it.
    ''' </summary>
    Public Sub showDeviceInfo()
        Dim selectedNode As TreeNode
        Dim tagStructure As VariablesPanel.nodeTagStructure
        selectedNode = TreeViewCompactSystem.SelectedNode
        If TypeOf selectedNode.Tag Is VariablesPanel.nodeTagStructure Then
            tagStructure = selectedNode.Tag
            If VariablesPanel.deviceArray(tagStructure.deviceId).deviceNode = True Then
                'Device Node
                deviceInfo.Opacity = 0
                deviceInfo.showDevice(selectedNode)
                fade(deviceInfo, False)
                ShowDeviceInformationToolStripMenuItem.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Recomputes a loop's device total from its quantities. Devices described as a "pair" (matched
    ''' case-insensitively) count twice, and each micro DAU adds uDAUPseudoDeviceCount. For example,
    ''' 3 pair devices and 5 others with no DAUs total 11.
    ''' </summary>
    Public Sub totalDeviceCount(loopNum As Integer)

        Dim deviceId As Integer
        ' Reset first because the loop below accumulates into the stored field.
        VariablesPanel.loopArray(loopNum).totalDeviceCount = 0

        For deviceId = 1 To VariablesPanel.deviceTypeCount
            If VariablesPanel.deviceArray(deviceId).deviceNode Then
                If InStr(LCase(VariablesPanel.deviceArray(deviceId).description), "pair") <> 0 Then
                    VariablesPanel.loopArray(loopNum).totalDeviceCount =
                        VariablesPanel.loopArray(loopNum).totalDeviceCount + (VariablesPanel.loopArray(loopNum).deviceQuantities(deviceId) * 2)
                Else
                    VariablesPanel.loopArray(loopNum).totalDeviceCount =
                        VariablesPanel.loopArray(loopNum).totalDeviceCount + VariablesPanel.loopArray(loopNum).deviceQuantities(deviceId)
                End If

            End If
        Next

        VariablesPanel.loopArray(loopNum).totalDeviceCount =
        VariablesPanel.loopArray(loopNum).totalDeviceCount + (VariablesPanel.microDAUCount(loopNum) * uDAUPseudoDeviceCount)
    End Sub

    ''' <summary>
    ''' Rebuilds a loop node caption. It shows only the description when the loop has no devices,
    ''' otherwise the count and currents in milliamps. It then lets checkPanelTotalDeviceCount react
    ''' to the updated total.
    ''' </summary>
    Private Sub updateLoopNode(loopId As Integer)
        Dim loopString As String = VariablesPanel.loopArray(loopId).loopDescription

        totalDeviceCount(loopId)
        ' A nonzero count converts to True, so an empty loop skips all of the suffix.
        If VariablesPanel.loopArray(loopId).totalDeviceCount Then
            loopString &= " - " & VariablesPanel.loopArray(loopId).totalDeviceCount

            If VariablesPanel.loopArray(loopId).totalDeviceCount = 1 Then
                loopString = loopString & " device,  " &
                    "Standby current: "
            ElseIf VariablesPanel.loopArray(loopId).totalDeviceCount > 1 Then
                ' "Effective" flags that micro DAUs have added pseudo devices to the count.
                If VariablesPanel.microDAUCount(loopId) Then
                    loopString &= " Effective"
                End If
                loopString &= " devices,  " & "Standby current: "

            End If


            ' Currents are stored in amps. A value of 0.0125 formats as "12.5mA", with at most
            ' three decimal places.
            loopString &= Format(VariablesPanel.loopArray(loopId).quiescentCurrentFromLoop * 1000, "0.###mA") &
                ",  Alarm current: " & Format(VariablesPanel.loopArray(loopId).alarmCurrentFromLoop * 1000, "0.###mA")
        End If

        VariablesPanel.loopNodes(loopId).Text = loopString
        checkPanelTotalDeviceCount()
    End Sub

    Private Sub ZALBEFENNewConfigToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ZALBEFENNewConfigToolStripMenuItem.Click
        Dim answer As DialogResult
        ' Only asks when there are unsaved changes; a saved configuration is cleared without a
        ' prompt.
        If VariablesPanel.configSaved = False Then
            answer = MsgBox("Any unsaved configuration data will be lost. Are you sure?",
            vbYesNo + vbQuestion + vbDefaultButton1, "Clear The Current Configuration")
        Else
            answer = DialogResult.Yes
        End If

        If answer = DialogResult.Yes Then
            clearConfiguration()
        End If
    End Sub

    Private Sub ZALBEFENOpenConfigurationToolStripMenu_Click(sender As System.Object, e As System.EventArgs) Handles ZALBEFENOpenConfigurationToolStripMenu.Click
        Dim fileToOpen As String
        OpenFileDialog1.InitialDirectory = VariablesPanel.configFolder
        OpenFileDialog1.Title = "Open System Configuration"
        OpenFileDialog1.Filter = "System configuration files (*.cfg)|*.cfg"
        OpenFileDialog1.FilterIndex = 1
        ' FileName is reset before the dialog, so it stays empty when the user cancels, and the
        ' empty check then skips opening.
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.ShowDialog()
        fileToOpen = OpenFileDialog1.FileName
        If OpenFileDialog1.FileName <> "" Then
            openConfiguration(fileToOpen)
        End If
    End Sub

    Private Sub ZALBEFENSaveConfigurationToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ZALBEFENSaveConfigurationToolStripMenuItem.Click
        Dim fileToSave As String
        ' Saving is refused until every EN54pt23 loop card is configured. This matches
        ' saveConfiguration, which writes micro DAU data only for configured EN54pt23 loops.
        If checkMk3LoopsConfigured() Then
            SaveFileDialog1.InitialDirectory = VariablesPanel.configFolder
            SaveFileDialog1.Title = "Save System Configuration"
            SaveFileDialog1.Filter = "System configuration files (*.cfg)|*.cfg"
            SaveFileDialog1.FilterIndex = 1
            SaveFileDialog1.FileName = ""
            SaveFileDialog1.ShowDialog()
            fileToSave = SaveFileDialog1.FileName
            If SaveFileDialog1.FileName <> "" Then
                saveConfiguration(fileToSave)
            End If
        Else
            MsgBox("Please configure all EN54pt23 loop cards before saving", MsgBoxStyle.Information, "Please configure loop")

        End If

    End Sub

    Private Sub ZALBEFENSwitchToInterfaceToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ZALBEFENSwitchToInterfaceToolStripMenuItem.Click
        ' The first time, the interface form is shown and initialised. Afterwards it is only
        ' restored from minimised, so initialise is not run again.
        If frmInterface.Visible = False Then
            frmInterface.Show()
            frmInterface.initialise()
        Else
            frmInterface.WindowState = FormWindowState.Normal
        End If

    End Sub

    Private Sub ZALBEFENExitToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ZALBEFENExitToolStripMenuItem.Click
        exitApplication()
    End Sub

    Private Sub Mins0ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles Mins0ToolStripMenuItem.Click
        setAlarmTime(0)
    End Sub

    Private Sub Mins30ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles Mins30ToolStripMenuItem.Click
        setAlarmTime(0.5)
    End Sub

    Private Sub Mins60ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles Mins60ToolStripMenuItem.Click
        setAlarmTime(1)
    End Sub

    Private Sub Mins90ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles Mins90ToolStripMenuItem.Click
        setAlarmTime(1.5)
    End Sub

    Private Sub Mins120ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles Mins120ToolStripMenuItem.Click
        setAlarmTime(2)
    End Sub

    Private Sub ZALBEFENOpenReportToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ZALBEFENOpenReportToolStripMenuItem.Click
        Dim fileToOpen As String
        OpenFileDialog1.InitialDirectory = VariablesPanel.zalbefenFolder & "\System"
        OpenFileDialog1.Title = "Open Report"
        OpenFileDialog1.Filter = "Report files (*.txt)|*.txt"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.ShowDialog()
        fileToOpen = OpenFileDialog1.FileName
        If OpenFileDialog1.FileName <> "" Then
            ' The path is wrapped in quotes so folders with spaces are passed to Notepad as one
            ' argument.
            Shell("notepad """ & fileToOpen & """", AppWinStyle.NormalFocus)
        End If
    End Sub

    Private Sub ZALBEFENGenerateShortToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ZALBEFENGenerateShortToolStripMenuItem.Click
        Dim fileToSave As String
        SaveFileDialog1.InitialDirectory = VariablesPanel.shortReportsFolder
        SaveFileDialog1.Title = "Save Short Report"
        SaveFileDialog1.Filter = "Short report files (*.txt)|*.txt"
        SaveFileDialog1.FilterIndex = 1
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.ShowDialog()
        fileToSave = SaveFileDialog1.FileName
        If SaveFileDialog1.FileName <> "" Then
            writeShortReport(fileToSave)
        End If
    End Sub

    Private Sub ZALBEFENGenerateFullToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ZALBEFENGenerateFullToolStripMenuItem.Click
        Dim fileToSave As String
        SaveFileDialog1.InitialDirectory = VariablesPanel.fullReportsFolder
        SaveFileDialog1.Title = "Save Full Report"
        SaveFileDialog1.Filter = "Full report files (*.txt)|*.txt"
        SaveFileDialog1.FilterIndex = 1
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.ShowDialog()
        fileToSave = SaveFileDialog1.FileName
        If SaveFileDialog1.FileName <> "" Then
            writeFullReport(fileToSave)
        End If
    End Sub

    Private Sub ZALBEFENBrowseFilesToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ZALBEFENBrowseFilesToolStripMenuItem.Click
        Shell("explorer """ & VariablesPanel.zalbefenFolder & "\system""", AppWinStyle.NormalFocus)
    End Sub

    Private Sub ZALBEFENGentExpertToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ZALBEFENGentExpertToolStripMenuItem.Click
        ' Opens the address with the system's default handler for web links.
        Process.Start("http://forum.example/forum.php")
    End Sub

    Private Sub ZALBEFENGentToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ZALBEFENGentToolStripMenuItem.Click
        Process.Start("http://www.manufacturer.example/")
    End Sub

    Private Sub ZALBEFENViewReleaseNotesToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ZALBEFENViewReleaseNotesToolStripMenuItem.Click
        ' The release notes are read from a folder beside the executable.
        Dim fileName As String = Application.StartupPath & "\ReleaseNotes\releases.txt"
        Shell("notepad """ & fileName & """", AppWinStyle.NormalFocus)
    End Sub

    Private Sub ZALBEFENAboutZALBEFENToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ZALBEFENAboutZALBEFENToolStripMenuItem.Click
        ' Refresh paints the splash before the wait. Sleep then holds this thread for five
        ' seconds, so the main window does not respond until the splash fades out and hides.
        FormSplashScreen.Show()
        fade(FormSplashScreen, False)
        FormSplashScreen.Refresh()
        System.Threading.Thread.Sleep(5000)
        fade(FormSplashScreen, True)
        FormSplashScreen.Hide()
    End Sub

End Class
