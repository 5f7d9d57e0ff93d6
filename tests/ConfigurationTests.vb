Imports CompactZALBEFEN.VariablesPanel

Public Class ConfigurationTests

    ''' <summary>
    ''' Builds one comparable string from the whole tree and seven form fields. The tree is walked
    ''' depth-first with each parent before its children, and each level adds two spaces of indent,
    ''' so a child of "Compact Panel" reads "  Loop 1". Because the result is compared as a single
    ''' string, any change in node order, node text, nesting or label text fails the equality check
    ''' in the round-trip test.
    ''' </summary>
    Friend Shared Function Snapshot() As String
        Dim lines As New List(Of String)
        ' The delegate is declared first and assigned afterwards, so the lambda body can call walk
        ' on each node's children.
        Dim walk As Action(Of TreeNodeCollection, String) = Nothing
        walk = Sub(nodes, indent)
                   For Each n As TreeNode In nodes
                       lines.Add(indent & n.Text)
                       walk(n.Nodes, indent & "  ")
                   Next
               End Sub
        walk(Ui.Main.TreeViewCompactSystem.Nodes, "")
        ' After the tree come the site, contractor and engineer text boxes and the four current,
        ' standby and 24-hour labels, so recalculated figures are compared as well as the tree.
        For Each c As Control In {Ui.Main.txtSite, Ui.Main.txtContractor, Ui.Main.TextBoxEngineer, Ui.Main.LabelQCurrent, Ui.Main.LabelACurrent, Ui.Main.LabelStandby, Ui.Main.Label24hrs}
            lines.Add(c.Text)
        Next
        ' Joining with vbLf rather than vbNewLine keeps the string the same however the lines are
        ' produced.
        Return String.Join(vbLf, lines)
    End Function

    ''' <summary>A configuration with every kind of part, built from the tree's menus.</summary>
    Friend Shared Sub BuildFullConfiguration()
        ' Voice is ticked before any loop is added. The round-trip test later expects this box
        ' still to be ticked after reopening the file.
        Ui.Forms.loopOptions.CheckBoxVoice.Checked = True
        ' The round-trip test expects this 60-minute option to come back checked.
        Ui.Main.Mins60ToolStripMenuItem.PerformClick()
        LoopCardTests.AddStandardLoop()
        LoopCardTests.SetCount(1, "SQuad Multisensor Detector", 3)
        ' The full report is expected to show these choices as "Cable: 2.5mm² x 500m.  Topology:
        ' Distributed.", with scroll value 10 appearing as 500m.
        LoopCardTests.AddConfiguredEnLoop(Sub(d)
                                              d.RadioButtonCSA2_5mm.Checked = True
                                              d.RadioButtonLoadDistributed.Checked = True
                                              d.HScrollBarLoopLength.Value = 10
                                          End Sub)
        ' Loop 2 is the EN54pt23 loop added just above, so its device counts are set here.
        LoopCardTests.SetCount(2, "SQuad EN54pt23 Multisensor Sounder Strobe", 4)
        Ui.Choose(Ui.Node("Compact Panel"), Ui.Main.CopperNetworkCardToolStripMenuItem)
        Ui.Choose(Ui.Node("Compact Panel"), Ui.Main.AddRS485RepeatPanelToolStripMenuItem)
        Ui.Choose(Ui.Node("Compact Panel"), Ui.Main.AddBACnetCardToolStripMenuItem)
        Ui.Choose(Ui.Node("Compact Panel"), Ui.Main.AddAuxSupplyToolStripMenuItem)
        Ui.OnDialog(Of AuxSupply)(Sub(d)
                                      d.ButtonQTensUp.PerformClick()
                                      d.ButtonAHundredsUp.PerformClick()
                                      d.OK_Button.PerformClick()
                                  End Sub)
        ' "Aux supply" is looked up by node text, so the aux supply chosen just above must already
        ' be in the tree.
        Ui.Choose(Ui.Node("Aux supply"), Ui.Main.SetQuiescentAlarmCurrentsToolStripMenuItem)
        Ui.OnDialog(Of inputMA)(Sub(d)
                                    d.ButtonTensUp.PerformClick()
                                    d.OK_Button.PerformClick()
                                End Sub)
        Ui.Choose(Ui.Node("Circuit 2"), Ui.Main.SetCircuitCurrentToolStripMenuItem)
        Ui.OnDialog(Of inputMA)(Sub(d)
                                    d.ButtonUp.PerformClick()
                                    d.OK_Button.PerformClick()
                                End Sub)
        Ui.Choose(Ui.Node("Circuit 1"), Ui.Main.SetCircuitCurrentToolStripMenuItem)
        Ui.Choose(Ui.Node("Compact Panel"), Ui.Main.AddAudioControllerCardToolStripMenuItem)
        ' Each loop gets a Micro DAU under its VA node. Loop 1 picks speaker index 4, which is
        ' read back as 5 speakers, and loop 2 picks index 5. Both loops pick volume index 6, which
        ' is read back as 6.
        For Each loopId In {1, 2}
            Ui.Choose(vaNodes(loopId), Ui.Main.AddMicroDAUToolStripMenuItem)
            ' The new node is found by its key "Micro DAU" in that loop's VA node before the next
            ' menu choice uses it.
            Dim dau = vaNodes(loopId).Nodes("Micro DAU")
            Ui.OnDialog(Of formUDAU)(Sub(d)
                                         d.cmbSpeakers.SelectedIndex = 3 + loopId
                                         d.cmbVolume.SelectedIndex = 6
                                         d.OK_Button.PerformClick()
                                     End Sub)
            Ui.Choose(dau, Ui.Main.SetSpeakerCountAndVolumeToolStripMenuItem)
        Next
        LoopCardTests.SetCount(1, "Mains Powered Distributed Amplifier Unit", 2)
    End Sub

    ''' <summary>
    ''' Paths are built with backslashes, and every file operation in these tests converts them to
    ''' forward slashes first.
    ''' </summary>
    Friend Shared Function ConfigPath(name As String) As String
        Return configFolder & "\" & name
    End Function

    ''' <summary>
    ''' The path is queued for the next file dialog before the menu item is clicked, so the save
    ''' writes to that path.
    ''' </summary>
    Friend Shared Sub Save(path As String)
        Ui.OnFileDialog(path.Replace("\", "/"))
        Ui.Main.ZALBEFENSaveConfigurationToolStripMenuItem.PerformClick()
    End Sub

    Friend Shared Sub Open(path As String)
        Ui.OnFileDialog(path.Replace("\", "/"))
        Ui.Main.ZALBEFENOpenConfigurationToolStripMenu.PerformClick()
    End Sub

    ''' <summary>
    ''' Builds the full configuration, saves it, clears it, reopens it, and checks that everything
    ''' comes back unchanged.
    ''' </summary>
    <Fact>
    Public Sub SaveAndOpenGiveBackTheWholeConfiguration()
        Ui.Run(Sub()
                   Ui.Fresh()
                   BuildFullConfiguration()
                   Dim before = Snapshot()
                   Dim path = ConfigPath("round-trip.cfg")
                   ' The old file is removed so that only this save can make the checks pass.
                   IO.File.Delete(path.Replace("\", "/"))
                   Save(path)
                   Assert.True(configSaved)
                   ' No answer is queued before New here. In NewConfigurationAsksWhenUnsaved, by
                   ' contrast, an unsaved configuration brings up a question first.
                   Ui.Main.ZALBEFENNewConfigToolStripMenuItem.PerformClick()
                   Assert.Equal(siteString, Ui.Main.txtSite.Text)
                   Assert.False(loopFitted(1))

                   Open(path)
                   Assert.True(configSaved)
                   ' The whole tree and all the labels must match what they were before saving.
                   Assert.Equal(before, Snapshot())
                   Assert.True(Ui.Main.Mins60ToolStripMenuItem.Checked)
                   Assert.Equal(mk3LoopLoadTopology.MK3_LOOP_LOAD_DISTRIBUTED, loopArray(2).mk3LoopLoadTopology)
                   Assert.Equal(5.0, dauInfo(1, 1).speakerCount)
                   Assert.Equal(6, dauInfo(2, 1).volume)
                   Assert.True(Ui.Forms.loopOptions.CheckBoxVoice.Checked)
                   ' The BACnet menu item is expected to stay disabled once a BACnet card is
                   ' fitted again by the open.
                   Assert.False(Ui.Main.AddBACnetCardToolStripMenuItem.Enabled)

                   ' Hiding Voice saves and reopens the configuration without its Micro DAUs.
                   Ui.Main.LoopSettingsToolStripMenuItem.PerformClick()
                   ' Unticking Voice with "Yes" answered is expected to show the tree warning and
                   ' leave both loops fitted. The Micro DAUs are dropped and the site text is
                   ' kept.
                   Ui.Forms.loopOptions.CheckBoxVoice.Checked = False
                   Ui.Answer("Yes")
                   Ui.Forms.loopOptions.ButtonApply.PerformClick()
                   Assert.StartsWith("Tree View Modification Warning", Ui.Boxes.Last())
                   Assert.True(loopFitted(2))
                   Assert.Equal(0, microDAUCount(1))
                   Assert.Equal("Site", Ui.Main.txtSite.Text)
               End Sub)
    End Sub

    ''' <summary>
    ''' Loops added while Voice is off have no VA nodes. Saving and reopening them must raise no
    ''' message box.
    ''' </summary>
    <Fact>
    Public Sub LoopsWithoutVaNodesSaveReportAndShowVoiceAgain()
        Ui.Run(Sub()
                   Ui.Fresh()
                   LoopCardTests.AddStandardLoop()
                   Ui.Choose(Ui.Node("Compact Panel"), Ui.Main.AddAudioControllerCardToolStripMenuItem)
                   Dim path = ConfigPath("no-va-node.cfg"), report = fullReportsFolder & "\no-va-node.txt"
                   IO.File.Delete(path.Replace("\", "/"))
                   IO.File.Delete(report.Replace("\", "/"))
                   Save(path)
                   Open(path)
                   Assert.Empty(Ui.Boxes)
                   Assert.True(loopFitted(1) And accFitted)
                   Assert.Equal("Engineer", Ui.Main.TextBoxEngineer.Text)
                   Ui.OnFileDialog(report.Replace("\", "/"))
                   Ui.Main.ZALBEFENGenerateFullToolStripMenuItem.PerformClick()
                   Dim text = IO.File.ReadAllText(report.Replace("\", "/"))
                   Assert.Contains("Compact VA Consumptions", text)
                   ' For a loop without a VA node, the full report points to the device list
                   ' instead of listing VA devices.
                   Assert.Contains("Loop 1" & vbNewLine & vbNewLine & "See device list for other VA devices.", text)

                   Ui.Main.LoopSettingsToolStripMenuItem.PerformClick()
                   Ui.Forms.loopOptions.CheckBoxVoice.Checked = True
                   Ui.Answer("Yes")
                   Ui.Forms.loopOptions.ButtonApply.PerformClick()
                   Assert.StartsWith("Tree View Modification Warning", Ui.Boxes.Last())
                   ' Turning Voice back on creates an empty VA node for loop 1.
                   Assert.Equal("0  -  VA Devices", vaNodes(1).Text)
                   Assert.False(IO.File.Exists(ConfigPath("NS123456.cfg").Replace("\", "/")))
               End Sub)
    End Sub

    ''' <summary>
    ''' Saving, reopening and saving again must give two files with identical lines. The checks also
    ''' pin where each section of the file sits.
    ''' </summary>
    <Fact>
    Public Sub FileLayoutReadsBackLineForLine()
        Ui.Run(Sub()
                   Ui.Fresh()
                   BuildFullConfiguration()
                   Dim first = ConfigPath("layout-1.cfg"), second = ConfigPath("layout-2.cfg")
                   Ui.Main.saveConfiguration(first)
                   Ui.Main.openConfiguration(first)
                   Ui.Main.saveConfiguration(second)
                   Dim lines = IO.File.ReadAllLines(first.Replace("\", "/"))
                   Assert.Equal(lines, IO.File.ReadAllLines(second.Replace("\", "/")))
                   ' Index 3 holds the file type that Open checks. The wrong-type test changes
                   ' only this line.
                   Assert.Equal("Compact System", lines(3))
                   Assert.Equal({"Site", "Integrator", "Engineer", "1"}, lines.Skip(4).Take(4))
                   Assert.Equal({"Loop 1", "Standard", "Loop 2", "EN54pt23", "1", "2", "500", "1", "1", "0", "1", "True", "1", "10", "True", "0.01", "0.1", "True", "1", "5", "6", "1", "6", "6", "Device counts"}, lines.Skip(26).Take(25))
                   ' After the heading, each device type takes two lines. For example, with 10
                   ' device types the file has 71 lines.
                   Assert.Equal(51 + 2 * deviceTypeCount, lines.Length)
               End Sub)
    End Sub

    <Fact>
    Public Sub SavingIsRefusedWhileAnEn54pt23CardIsUnconfigured()
        Ui.Run(Sub()
                   Ui.Fresh()
                   ' Adding an EN54pt23 card and saving at once, without configuring it, must give
                   ' only this refusal message.
                   Ui.Choose(Ui.Node("Compact Panel"), Ui.Main.MKIIISMTLoopCardEN54Pt23ToolStripMenuItem)
                   Ui.Main.ZALBEFENSaveConfigurationToolStripMenuItem.PerformClick()
                   Assert.Equal({"Please configure loop: Please configure all EN54pt23 loop cards before saving"}, Ui.Boxes)
               End Sub)
    End Sub

    <Fact>
    Public Sub WrongTypeAndUnreadableFilesLeaveAClearConfiguration()
        Ui.Run(Sub()
                   Ui.Fresh()
                   Dim wrong = ConfigPath("interface.cfg").Replace("\", "/")
                   ' Apart from the fourth line, "Interface", this looks like the start of a valid
                   ' file. The mismatch is rejected with one message.
                   IO.File.WriteAllLines(wrong, {"Company", "Product", "1.0", "Interface", "Site"})
                   LoopCardTests.AddStandardLoop()
                   Open(wrong)
                   Assert.Equal({"Compact Configuration File Type          : Incorrect file format."}, Ui.Boxes)
                   ' A failed open is expected to leave a cleared configuration, not the loop
                   ' added just before it.
                   Assert.False(loopFitted(1))
                   Assert.Equal(siteString, Ui.Main.txtSite.Text)

                   Ui.Fresh()
                   LoopCardTests.AddStandardLoop()
                   Dim broken = ConfigPath("broken.cfg").Replace("\", "/")
                   ' The eighth line is "0.5" where a saved file has "1", and the file ends after
                   ' "maybe". Opening it must give the general error and clear everything.
                   IO.File.WriteAllLines(broken, {"Company", "Product", "1.0", "Compact System", "Site", "Integrator", "Engineer", "0.5", "maybe"})
                   Open(broken)
                   Assert.Equal({"Configuration File Error: Problem opening configuration file."}, Ui.Boxes)
                   Assert.False(loopFitted(1))
                   Assert.Equal(siteString, Ui.Main.txtSite.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub NewConfigurationAsksWhenUnsaved()
        Ui.Run(Sub()
                   Ui.Fresh()
                   LoopCardTests.AddStandardLoop()
                   ' Answering "No" keeps the loop. Answering "Yes" clears it and leaves one child
                   ' under the root node.
                   Ui.Answer("No")
                   Ui.Main.ZALBEFENNewConfigToolStripMenuItem.PerformClick()
                   Assert.Equal({"Clear The Current Configuration: Any unsaved configuration data will be lost. Are you sure?"}, Ui.Boxes)
                   Assert.True(loopFitted(1))
                   Ui.Answer("Yes")
                   Ui.Main.ZALBEFENNewConfigToolStripMenuItem.PerformClick()
                   Assert.False(loopFitted(1))
                   Assert.Equal(1, Ui.Main.TreeViewCompactSystem.Nodes(0).Nodes.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub ShortAndFullReports()
        Ui.Run(Sub()
                   Ui.Fresh()
                   BuildFullConfiguration()
                   ' Eighty sounders on loop 1 overload it. calcCurrents must run after this so
                   ' that the labels and reports pick up the new load.
                   loopArray(1).deviceQuantities(LoopCardTests.DeviceId("SCubed Sounder")) = 80
                   Ui.Main.calcCurrents()
                   Dim shortReport = shortReportsFolder & "\short.txt", fullReport = fullReportsFolder & "\full.txt"
                   Ui.OnFileDialog(shortReport.Replace("\", "/"))
                   Ui.Main.ZALBEFENGenerateShortToolStripMenuItem.PerformClick()
                   Ui.OnFileDialog(fullReport.Replace("\", "/"))
                   Ui.Main.ZALBEFENGenerateFullToolStripMenuItem.PerformClick()
                   For Each report In {shortReport, fullReport}
                       Dim text = IO.File.ReadAllText(report.Replace("\", "/"))
                       Assert.Contains("Site name:                              Site" & vbNewLine, text)
                       Assert.Contains("Engineer:                               Engineer" & vbNewLine, text)
                       Assert.Contains("Loop 2 (EN54pt23) fitted:                         Yes", text)
                       Assert.Contains("Cable: 2.5mm² x 500m.  Topology: Distributed.  Mode: Enhanced.", text)
                       ' The expected text is built from the current calculation and label values,
                       ' so both reports must agree with the form.
                       Assert.Contains("Standby time:                                     " & Calc.convertTime(batteryStandby), text)
                       Assert.Contains("Capacity for 24hrs:                               " & Ui.Main.Label24hrs.Text, text)
                       Assert.Contains("THIS LOOP IS OVERLOADED. Please revise loop loading. Max 400mA.", text)
                       Assert.Contains("WARNING: This system has an overloaded loop and will malfunction.", text)
                       ' The BS5839Part1 flag decides which of the two sentences the reports must
                       ' contain.
                       Assert.Contains(If(BS5839Part1, "This system meets", "This system does not meet") & " the standby requirements of BS5839-Pt1:2002", text)
                   Next
                   Dim full = IO.File.ReadAllText(fullReport.Replace("\", "/"))
                   Assert.Contains("SQuad Multisensor Detector", full)
                   Assert.Contains("Micro DAU 1:        Speakers: 5    Volume: 6", full)
                   Assert.EndsWith("-- End of full report --" & vbNewLine, full)
                   ' pack is private, so it is reached by reflection. Shorter text is padded with
                   ' spaces to the given width, "ab" becoming "ab   ", while longer text is
                   ' returned as it is.
                   Dim pack = GetType(frmMain).GetMethod("pack", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                   Assert.Equal("ab   ", pack.Invoke(Ui.Main, {"ab", 5}))
                   Assert.Equal("abcdef", pack.Invoke(Ui.Main, {"abcdef", 5}))
               End Sub)
    End Sub

End Class
