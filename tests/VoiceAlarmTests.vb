Imports CompactZALBEFEN.VariablesPanel

Public Class VoiceAlarmTests

    ''' <summary>Shows Voice in the loop view, as on a new configuration Loop View Settings does, and adds the ACC.</summary>
    Friend Shared Sub AddAcc()
        Ui.Forms.loopOptions.CheckBoxVoice.Checked = True
        ' The ACC is added only after Voice is ticked, so that the loops already present get a VA
        ' Devices node. AddAudioControllerCard shows that adding the ACC with Voice hidden leaves
        ' vaNodes(1) as Nothing.
        Ui.Choose(Ui.Node("Compact Panel"), Ui.Main.AddAudioControllerCardToolStripMenuItem)
    End Sub

    ''' <summary>
    ''' Returns the last child named "Micro DAU" under the loop's VA Devices node, which is the
    ''' newly added one when several exist. If the add is refused, it returns the previous last DAU
    ''' instead, and it throws if none exist. The caller must have set up vaNodes(loopId) by calling
    ''' AddAcc first.
    ''' </summary>
    Friend Shared Function AddMicroDau(loopId As Integer) As TreeNode
        Ui.Choose(vaNodes(loopId), Ui.Main.AddMicroDAUToolStripMenuItem)
        Return vaNodes(loopId).Nodes.Cast(Of TreeNode)().Last(Function(n) n.Name = "Micro DAU")
    End Function

    Private Shared Sub SetSpeakers(dau As TreeNode, speakers As Integer, volume As Integer)
        ' The dialog handler is registered before Choose opens the modal dialog, so it is ready
        ' when the form appears. The speakers value is one-based and maps to SelectedIndex
        ' speakers - 1. The volume value is used directly as the index: 0 shows 0dB and 31 shows
        ' -31dB.
        Ui.OnDialog(Of formUDAU)(Sub(d)
                                     d.cmbSpeakers.SelectedIndex = speakers - 1
                                     d.cmbVolume.SelectedIndex = volume
                                     d.OK_Button.PerformClick()
                                 End Sub)
        Ui.Choose(dau, Ui.Main.SetSpeakerCountAndVolumeToolStripMenuItem)
    End Sub

    <Fact>
    Public Sub AddAudioControllerCard()
        Ui.Run(Sub()
                   Ui.Fresh()
                   LoopCardTests.AddStandardLoop()
                   ' While the loop view hides Voice, the loops get no VA Devices node.
                   Ui.Choose(Ui.Node("Compact Panel"), Ui.Main.AddAudioControllerCardToolStripMenuItem)
                   Assert.Equal("ACC current: 30mA", Ui.Node("Audio controller card").ToolTipText)
                   Assert.Null(vaNodes(1))
                   Assert.Equal("Quiescent current: 0.118A", Ui.Main.LabelQCurrent.Text)
                   ' Ticking Voice and adding the ACC again fails because the panel already has
                   ' one. That rejection is the only message box raised so far.
                   AddAcc()
                   Assert.Equal({"Audio Controller Card: Only 1 ACC can be fitted per Compact panel "}, Ui.Boxes)

                   ' This second pass starts from a fresh configuration and shows Voice before the
                   ' ACC is added. Loop 1 then gets a VA Devices node holding the amplifier unit,
                   ' and a loop added afterwards also gets its own node.
                   Ui.Fresh()
                   LoopCardTests.AddStandardLoop()
                   AddAcc()
                   Assert.Same(vaNodes(1), Ui.Node("Loop 1").Nodes("VA Devices"))
                   Assert.NotNull(vaNodes(1).Nodes("Mains Powered Distributed Amplifier Unit"))
                   LoopCardTests.AddStandardLoop()
                   Assert.Same(vaNodes(2), Ui.Node("Loop 2").Nodes("VA Devices"))
               End Sub)
    End Sub

    <Fact>
    Public Sub AddMicroDauUpToTheLimit()
        Ui.Run(Sub()
                   Ui.Fresh()
                   LoopCardTests.AddStandardLoop()
                   AddAcc()
                   Dim dau = AddMicroDau(1)
                   Dim tag As DAUStructure = dau.Tag
                   Assert.Equal(1, tag.loopNum)
                   Assert.Equal(1, tag.deviceId)
                   Assert.Equal(1, microDAUCount(1))
                   Assert.Same(Ui.Main.ContextMenuMicroDAU, dau.ContextMenuStrip)
                   ' One Micro DAU counts as 15 effective devices, as the DAU text, the VA Devices
                   ' node and the loop header all show.
                   Assert.Equal("15 - Micro DAU - Speakers: 1  Volume: 0dB  Alarm current: .028", dau.Text)
                   Assert.Equal("VA Devices - Effective device count: 15", vaNodes(1).Text)
                   Assert.StartsWith("Loop 1 Standard - 15 Effective devices", Ui.Node("Loop 1").Text)
                   ' Adding a DAU leaves the configuration marked unsaved.
                   Assert.False(configSaved)
                   ' Device IDs are numbered in order, so the i-th DAU added gets deviceId i.
                   For i = 2 To MAX_MICRO_DAUS
                       Assert.Equal(i, DirectCast(AddMicroDau(1).Tag, DAUStructure).deviceId)
                   Next
                   ' One more DAU than the limit is refused with a message. The count stays at the
                   ' limit, and the loop total is 5 × 15 = 75.
                   AddMicroDau(1)
                   Assert.Equal({"Micro DAU Count: Only 5 Micro DAU(s) can be fitted per loop"}, Ui.Boxes)
                   Assert.Equal(MAX_MICRO_DAUS, microDAUCount(1))
                   Assert.Equal(75US, loopArray(1).totalDeviceCount)
               End Sub)
    End Sub

    <Fact>
    Public Sub SetSpeakerCountAndVolume()
        Ui.Run(Sub()
                   Ui.Fresh()
                   LoopCardTests.AddStandardLoop()
                   AddAcc()
                   Dim dau = AddMicroDau(1)
                   SetSpeakers(dau, 10, 0)
                   Assert.Equal("15 - Micro DAU - Speakers: 10  Volume: 0dB  Alarm current: .064", dau.Text)
                   ' With 10 speakers at 0dB, the current is 0.095 × 0.674 = 0.06403, which the
                   ' DAU text shows rounded as .064.
                   Assert.Equal(0.095 * 0.674, dauInfo(1, 1).current, 6)

                   ' Writing the sounder quantity directly does not update the tree. Setting the
                   ' speakers again forces the recalculation that reports the overload and turns
                   ' Loop 1 red.
                   loopArray(1).deviceQuantities(LoopCardTests.DeviceId("SCubed Sounder")) = 65
                   SetSpeakers(dau, 10, 0)
                   Assert.Contains("Loop 1 Overloaded: This loop is overloaded. Please reduce the loading.", Ui.Boxes)
                   Assert.Equal(Drawing.Color.Red, Ui.Node("Loop 1").ForeColor)
                   ' With 1 speaker at -31dB, the DAU draws only .006, which clears the overload
                   ' and turns the loop text black again.
                   SetSpeakers(dau, 1, 31)
                   Assert.Equal(Drawing.Color.Black, Ui.Node("Loop 1").ForeColor)
                   Assert.EndsWith("Volume: -31dB  Alarm current: .006", dau.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub MicroDauCountsFifteenDevicesAndItsCurrents()
        Ui.Run(Sub()
                   Ui.Fresh()
                   LoopCardTests.AddStandardLoop()
                   AddAcc()
                   Dim before = quiescentCurrent
                   Dim loopAlarm = loopArray(1).alarmCurrentFromLoop
                   Dim dau = AddMicroDau(1)
                   SetSpeakers(dau, 10, 0)
                   ' The standard loop starts with no devices, so 0.0015 here is the DAU's own
                   ' quiescent draw.
                   Assert.Equal(0.0015, loopArray(1).quiescentCurrentFromLoop, 6)
                   Assert.Equal(loopAlarm + 0.095 * 0.674, loopArray(1).alarmCurrentFromLoop, 6)
                   ' The panel quiescent total rises by strictly more than the loop's 0.0015.
                   Assert.True(quiescentCurrent > before + 0.0015)
                   Assert.Equal(15US, loopArray(1).totalDeviceCount)
               End Sub)
    End Sub

    <Fact>
    Public Sub RemoveMicroDau()
        Ui.Run(Sub()
                   Ui.Fresh()
                   LoopCardTests.AddStandardLoop()
                   AddAcc()
                   Dim dau = AddMicroDau(1)
                   Dim other = AddMicroDau(1)
                   ' Removing one of two DAUs leaves 15 effective devices, so each removal
                   ' subtracts 15.
                   Ui.Choose(dau, Ui.Main.RemoveMicroDAUToolStripMenuItem)
                   Assert.Equal("VA Devices - Effective device count: 15", vaNodes(1).Text)
                   Ui.Choose(other, Ui.Main.RemoveMicroDAUToolStripMenuItem)
                   ' Find with True searches every level of the tree, not only the root nodes.
                   Assert.Empty(Ui.Main.TreeViewCompactSystem.Nodes.Find("Micro DAU", True))
                   Assert.Equal(0, microDAUCount(1))
                   Assert.Equal(0US, loopArray(1).totalDeviceCount)
                   Assert.Equal(0.0, loopArray(1).quiescentCurrentFromLoop)
               End Sub)
    End Sub

    <Fact>
    Public Sub RemoveAudioControllerCard()
        Ui.Run(Sub()
                   Ui.Fresh()
                   LoopCardTests.AddStandardLoop()
                   AddAcc()
                   AddMicroDau(1)
                   LoopCardTests.SetCount(1, "Mains Powered Distributed Amplifier Unit", 3)
                   LoopCardTests.SetCount(1, "SQuad Multisensor Detector", 5)
                   ' Voice unticked and Apply answered No: a loop added then has no VA Devices node.
                   Ui.Forms.loopOptions.CheckBoxVoice.Checked = False
                   LoopCardTests.AddStandardLoop()
                   Assert.Null(vaNodes(2))
                   ' The Yes answer is queued before Choose, because the confirmation box appears
                   ' while the remove command runs.
                   Ui.Answer("Yes")
                   Ui.Choose(Ui.Node("Audio controller card"), Ui.Main.RemoveAudioControlleToolStripMenuItem)
                   Assert.Equal("Voice Alarm Removal: Are you sure you want to remove VA functionality?", Ui.Boxes.Last())
                   Assert.Empty(Ui.Main.TreeViewCompactSystem.Nodes.Find("Audio controller card", True))
                   Assert.Empty(Ui.Main.TreeViewCompactSystem.Nodes.Find("VA Devices", True))
                   Assert.Equal(0, microDAUCount(1))
                   ' Removing the ACC zeroes the amplifier unit quantity and the Micro DAU count.
                   ' Only the 5 SQuad detectors remain, as the loop header shows.
                   Assert.Equal(0.0, loopArray(1).deviceQuantities(LoopCardTests.DeviceId("Mains Powered Distributed Amplifier Unit")))
                   Assert.Equal("Loop 1 Standard - 5 devices,  Standby current: 1.4mA,  Alarm current: 21mA", Ui.Node("Loop 1").Text)
                   Assert.Equal("Quiescent current: 0.133A", Ui.Main.LabelQCurrent.Text)
               End Sub)
    End Sub

End Class
