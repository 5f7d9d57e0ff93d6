Imports CompactZALBEFEN.VariablesPanel

''' <summary>
''' These tests cover loop cards on the compact panel through its tree menus and the input and
''' DialogLoopConfigure dialogs. They also read and write the shared VariablesPanel state, such as
''' loopArray and deviceNodes, directly.
''' </summary>
Public Class LoopCardTests

    ''' <summary>
    ''' Finds a device type by a linear search over entries 1 to deviceTypeCount of deviceArray, so
    ''' ids start at 1. A description that matches nothing throws ArgumentException, so a misspelt
    ''' name fails the test at once instead of returning a wrong id.
    ''' </summary>
    Friend Shared Function DeviceId(description As String) As Integer
        For i = 1 To deviceTypeCount
            If deviceArray(i).description = description Then Return i
        Next
        Throw New ArgumentException(description)
    End Function

    Friend Shared Sub AddStandardLoop()
        Ui.Choose(Ui.Node("Compact Panel"), Ui.Main.AddMKIISMTLoopCardToolStripMenuItem)
    End Sub

    ''' <summary>Adds an EN54pt23 card and configures it through its info node's menu.</summary>
    Friend Shared Sub AddConfiguredEnLoop(Optional configure As Action(Of DialogLoopConfigure) = Nothing)
        Ui.Choose(Ui.Node("Compact Panel"), Ui.Main.MKIIISMTLoopCardEN54Pt23ToolStripMenuItem)
        ' Takes the last Info node in the tree, which these tests rely on being the card just
        ' added. It is found before the dialog is opened.
        Dim info = Ui.Main.TreeViewCompactSystem.Nodes.Find("Info", True).Last()
        ' The handler is registered before Ui.Choose opens the dialog. It runs the caller's
        ' configure action, if any, and then clicks OK, so the action can change any setting
        ' before the card is configured.
        Ui.OnDialog(Of DialogLoopConfigure)(Sub(d)
                                                If configure IsNot Nothing Then configure(d)
                                                d.OK_Button.PerformClick()
                                            End Sub)
        Ui.Choose(info, Ui.Main.ConfigureLoopToolStripMenuItem)
    End Sub

    ''' <summary>
    ''' Opens the input dialog from the device's menu, presses Up count times and OK (or Cancel), and
    ''' returns the dialog's device, current and breaker constraints and the count it then showed.
    ''' </summary>
    Friend Shared Function SetCount(loopId As Integer, description As String, count As Integer, Optional ok As Boolean = True) As String
        Dim labels As String = Nothing
        Ui.OnDialog(Of input)(Sub(d)
                                  For i = 1 To count
                                      d.ButtonUp.PerformClick()
                                  Next
                                  ' The string is joined as device/current/breaker/count, with the
                                  ' count made from the hundreds, tens and units boxes. For
                                  ' example, "33/24/200/024" means 26 Up presses stopped at 24,
                                  ' the smallest of the three constraints.
                                  labels = d.LabelDeviceConstraint.Text & "/" & d.LabelCurrentConstraint.Text & "/" & d.LabelBreakerConstraint.Text & "/" & d.TextBoxHundreds.Text & d.TextBoxTens.Text & d.TextBoxUnits.Text
                                  If ok Then d.OK_Button.PerformClick() Else d.Cancel_Button.PerformClick()
                              End Sub)
        Ui.Choose(deviceNodes(loopId, DeviceId(description)), Ui.Main.SetDeviceToolStripMenuItem)
        Return labels
    End Function

    ''' <summary>
    ''' Rewrites one shipped profile file, reads the profiles again as the program does at start, runs
    ''' the action, then puts the file back.
    ''' </summary>
    Friend Shared Sub WithProfile(name As String, change As Func(Of String, String), action As Action)
        Dim path = IO.Path.Combine(Application.StartupPath, "Profiles", name)
        Dim original = IO.File.ReadAllText(path)
        ' The Finally block restores the file and reads the profiles again even when the action
        ' fails, so the changed profile does not leak into other tests.
        Try
            IO.File.WriteAllText(path, change(original))
            ReadLoopProfiles.readProfiles()
            action()
        Finally
            IO.File.WriteAllText(path, original)
            ReadLoopProfiles.readProfiles()
        End Try
    End Sub

    <Fact>
    Public Sub AddStandardLoopCard()
        Ui.Run(Sub()
                   Ui.Fresh()
                   AddStandardLoop()
                   Dim loopNode = Ui.Node("Loop 1")
                   Assert.Equal("Loop 1 Standard", loopNode.Text)
                   Assert.Equal("Max cable length: 1000m. Max devices: 200", loopNode.Nodes("Info").Text)
                   Assert.Equal("0  -  SQuad", loopNode.Nodes("SQuad Devices").Text)
                   Assert.NotNull(loopNode.Nodes("SQuad Devices").Nodes("SQuad Detectors").Nodes("SQuad Multisensor Detector"))
                   Assert.Null(loopNode.Nodes("3X000 Devices"))
                   ' The second card is accepted. The third raises the maximum-loops message once
                   ' the prompt is answered OK, and the count stays at 2.
                   AddStandardLoop()
                   Ui.Answer("OK")
                   AddStandardLoop()
                   Assert.Contains("Maximum Loops Fitted: The maximum number of loops has been reached.", Ui.Boxes)
                   Assert.Equal(2, loopCountMk2)
               End Sub)
    End Sub

    <Fact>
    Public Sub AddAndConfigureEn54pt23LoopCard()
        Ui.Run(Sub()
                   Ui.Fresh()
                   Ui.Choose(Ui.Node("Compact Panel"), Ui.Main.MKIIISMTLoopCardEN54Pt23ToolStripMenuItem)
                   Dim info = Ui.Node("Loop 1").Nodes("Info")
                   Assert.Equal("Please configure this loop (mandatory) - right click here", info.Text)
                   Dim seen As String = Nothing
                   Ui.OnDialog(Of DialogLoopConfigure)(Sub(d)
                                                           ' The values are joined as strings, and
                                                           ' "TrueTrue50m2000mTrue" is the default state: 1.5mm
                                                           ' cable, lumped load, limits of 50m to 2000m, and OK
                                                           ' enabled.
                                                           seen = d.RadioButtonCSA1_5mm.Checked & d.RadioButtonLoadLumped.Checked & d.LabelLengthMin.Text & d.LabelLengthMax.Text & d.OK_Button.Enabled
                                                           d.ButtonTopologyHelp.PerformClick()
                                                           d.RadioButtonCSA2_5mm.Checked = True
                                                           ' With the shipped profile, positions step by 50m
                                                           ' from the 50m minimum, so position 10 gives 50 + 9
                                                           ' × 50 = 500m, as the Info text confirms.
                                                           d.HScrollBarLoopLength.Value = 10
                                                           d.OK_Button.PerformClick()
                                                       End Sub)
                   Ui.Choose(info, Ui.Main.ConfigureLoopToolStripMenuItem)
                   Assert.Equal("TrueTrue50m2000mTrue", seen)
                   Assert.True(Ui.Forms.TopologyHelp.Visible)
                   Assert.NotNull(Ui.Forms.TopologyHelp.PictureBox1.Image)
                   Ui.Forms.TopologyHelp.Close()
                   Assert.Equal("Cable: 2.5mm² x 500m.  Topology: Lumped.  Mode: Enhanced.", Ui.Node("Loop 1").Nodes("Info").Text)
                   Assert.NotNull(Ui.Node("SCubed Devices EN54pt23"))
                   Assert.Equal(200, loopArray(1).loopMaxDeviceCount)

                   ' Reopening the dialog shows the saved 2.5mm and 500m choices, and Cancel
                   ' leaves them unchanged.
                   Ui.OnDialog(Of DialogLoopConfigure)(Sub(d)
                                                           seen = d.RadioButtonCSA2_5mm.Checked & d.LabelLoopLength.Text
                                                           d.Cancel_Button.PerformClick()
                                                       End Sub)
                   Ui.Main.TreeViewCompactSystem.SelectedNode = Ui.Node("Loop 1").Nodes("Info")
                   Ui.Main.ConfigureLoopToolStripMenuItem.PerformClick()
                   Assert.Equal("TrueLoop length: 500m", seen)

                   ' A profile starting at 100m: positions 1 to 39 stand for 100m to 2000m.
                   WithProfile("profile_1_5mm_lumped_enhanced.txt", Function(t) t.Replace(vbLf & "50" & vbLf & "2000" & vbLf, vbLf & "100" & vbLf & "2000" & vbLf),
                               Sub()
                                   Ui.Fresh()
                                   AddConfiguredEnLoop()
                                   ' With this profile, a dialog left at its defaults configures
                                   ' the loop at 2000m.
                                   Assert.Equal("Cable: 1.5mm² x 2000m.  Topology: Lumped.  Mode: Enhanced.", Ui.Node("Loop 1").Nodes("Info").Text)
                                   ' Position 10 on the 100m-based profile gives 100 + 9 × 50 =
                                   ' 550m. Reopening the dialog and clicking OK keeps 550m and
                                   ' shows a maximum position of 39.
                                   AddConfiguredEnLoop(Sub(d) d.HScrollBarLoopLength.Value = 10)
                                   Assert.Equal(550US, loopArray(2).mk3LoopLength)
                                   Ui.OnDialog(Of DialogLoopConfigure)(Sub(d)
                                                                           seen = d.HScrollBarLoopLength.Maximum & d.LabelLoopLength.Text
                                                                           d.OK_Button.PerformClick()
                                                                       End Sub)
                                   Ui.Choose(Ui.Node("Loop 2").Nodes("Info"), Ui.Main.ConfigureLoopToolStripMenuItem)
                                   Assert.Equal("39Loop length: 550m", seen)
                                   Assert.Equal(550US, loopArray(2).mk3LoopLength)
                               End Sub)
               End Sub)
    End Sub

    <Fact>
    Public Sub SetDeviceCount()
        Ui.Run(Sub()
                   Ui.Fresh()
                   AddStandardLoop()
                   SetCount(1, "SQuad Multisensor Detector", 3)
                   Dim detector = DeviceId("SQuad Multisensor Detector")
                   ' Three multisensors give a standby of 3 × 0.28 = 0.84mA and an alarm of 3 ×
                   ' 4.2 = 12.6mA, using the figures shown by ShowDeviceInformation. The count
                   ' also rolls up to the Detectors node, the SQuad Devices node and the panel.
                   Assert.Equal(3.0, loopArray(1).deviceQuantities(detector))
                   Assert.Equal("3  -  SQuad Multisensor Detector", deviceNodes(1, detector).Text)
                   Assert.Equal("3  -  Detectors", deviceNodes(1, detector).Parent.Text)
                   Assert.Equal("3  -  SQuad Devices", deviceNodes(1, detector).Parent.Parent.Text)
                   Assert.Equal("Loop 1 Standard - 3 devices,  Standby current: 0.84mA,  Alarm current: 12.6mA", Ui.Node("Loop 1").Text)
                   Assert.Equal("Compact Panel. 3 devices.", Ui.Node("Compact Panel").Text)

                   ' Cancel leaves the quantity at 3 even after two Up presses.
                   SetCount(1, "SQuad Multisensor Detector", 2, ok:=False)
                   Assert.Equal(3.0, loopArray(1).deviceQuantities(detector))
               End Sub)
    End Sub

    <Fact>
    Public Sub ShowDeviceInformation()
        Ui.Run(Sub()
                   Ui.Fresh()
                   AddStandardLoop()
                   ' Expanding the tree first gives the device nodes real bounds, which the click
                   ' point below is taken from.
                   Ui.Main.TreeViewCompactSystem.ExpandAll()
                   Ui.Choose(deviceNodes(1, DeviceId("SQuad Multisensor Detector")), Ui.Main.ShowDeviceInformationToolStripMenuItem)
                   Dim info = Ui.Forms.deviceInfo
                   Assert.True(info.Visible)
                   Assert.Equal("SQuad Multisensor Detector", info.lblproduct.Text)
                   Assert.Equal("Detection", info.lblClassification.Text)
                   Assert.Equal("0.28mA", info.lblQuiescentCurrent.Text)
                   Assert.Equal("4.2mA", info.lblAlarmCurrent.Text)
                   Assert.Equal("95", info.lblmaximum.Text)

                   Dim other = deviceNodes(1, DeviceId("SQuad Reflective Beam pair"))
                   ' The point is 5 pixels in from the node's left edge and at its vertical
                   ' middle. It is passed to the protected OnClick through reflection, and the
                   ' information window that is already open then switches to the beam pair.
                   Dim spot = New Drawing.Point(other.Bounds.X + 5, other.Bounds.Y + other.Bounds.Height \ 2)
                   GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Ui.Main.TreeViewCompactSystem, {New MouseEventArgs(MouseButtons.Left, 1, spot.X, spot.Y, 0)})
                   Assert.Equal("SQuad Reflective Beam pair", info.lblproduct.Text)
                   Assert.Equal("10", info.lblmaximum.Text)
                   info.OK_Button.PerformClick()
                   Assert.False(info.Visible)

                   VoiceAlarmTests.AddAcc()
                   ' The value returned by AddMicroDau is passed straight to showDevice, which
                   ' shows a voice device in the same window.
                   info.showDevice(VoiceAlarmTests.AddMicroDau(1))
                   Assert.Equal("Voice", info.lblClassification.Text)
                   info.OK_Button.PerformClick()
               End Sub)
    End Sub

    <Fact>
    Public Sub RemoveLoopCard()
        Ui.Run(Sub()
                   Ui.Fresh()
                   AddStandardLoop()
                   SetCount(1, "SQuad Multisensor Detector", 3)
                   Dim withLoop = quiescentCurrent
                   Ui.Answer("Yes")
                   Ui.Choose(Ui.Node("Loop 1"), Ui.Main.RemoveLoopCardToolStripMenuItem)
                   Assert.Empty(Ui.Main.TreeViewCompactSystem.Nodes.Find("Loop 1", True))
                   Assert.False(loopFitted(1))
                   Assert.Equal(0.0, loopArray(1).deviceQuantities(DeviceId("SQuad Multisensor Detector")))
                   Assert.Equal("Compact Panel", Ui.Node("Compact Panel").Text)
                   ' With the card gone, quiescentCurrent falls to 0.045, below its value with the
                   ' loaded loop. The panel label loses its device count.
                   Assert.Equal(0.045, quiescentCurrent, 6)
                   Assert.True(withLoop > quiescentCurrent)

                   ' A Micro DAU on a removed loop is not counted on the card next added in its slot.
                   AddStandardLoop()
                   VoiceAlarmTests.AddAcc()
                   VoiceAlarmTests.AddMicroDau(1)
                   Ui.Answer("Yes")
                   Ui.Choose(Ui.Node("Loop 1"), Ui.Main.RemoveLoopCardToolStripMenuItem)
                   AddStandardLoop()
                   Assert.Equal(0, microDAUCount(1))
                   Assert.Equal("Loop 1 Standard", Ui.Node("Loop 1").Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub DeviceCurrentAndBreakerConstraintsLimitTheCount()
        Ui.Run(Sub()
                   Ui.Fresh()
                   AddStandardLoop()
                   SetCount(1, "SCubed Sounder", 20)
                   ' 20 sounders are already on the loop, so the strobe's current constraint
                   ' allows only 24. Asking for 26 stops at 024.
                   Assert.Equal("33/24/200/024", SetCount(1, "SCubed Strobe (high power)", 26))

                   Ui.Answer("Yes")
                   Ui.Choose(Ui.Node("Loop 1"), Ui.Main.RemoveLoopCardToolStripMenuItem)
                   AddConfiguredEnLoop()
                   ' On a default EN54pt23 loop the breaker constraint of 15 is lower than the
                   ' device and current limits of 84, so 17 presses stop at 015.
                   Assert.Equal("84/84/15/015", SetCount(1, "SQuad EN54pt23 Multisensor Sounder Strobe", 17))
               End Sub)
    End Sub

    <Fact>
    Public Sub MaxBreakerCountFollowsTheProfileTable()
        Ui.Run(Sub()
                   Ui.Fresh()
                   Dim profile As ReadLoopProfiles.loopProfile = Nothing
                   Assert.True(ReadLoopProfiles.findProfile(mk3LoopCableCSA.MK3_LOOP_CSA_1_5MM, mk3LoopLoadTopology.MK3_LOOP_LOAD_LUMPED, mk3LoopModeOfOperation.LOOP_MODE_ENHANCED, profile))
                   ' The arguments are the profile, a loop length in metres and an alarm current.
                   ' The results read from the table are 79 at these three points, 200 when both
                   ' are zero, and 0 at 2000m and 0.2.
                   Assert.Equal(79US, ReadLoopProfiles.getMaxBreakerCount(profile, 300, 0.8))
                   Assert.Equal(79US, ReadLoopProfiles.getMaxBreakerCount(profile, 251, 0.751))
                   Assert.Equal(79US, ReadLoopProfiles.getMaxBreakerCount(profile, 300, 0.95))
                   Assert.Equal(200US, ReadLoopProfiles.getMaxBreakerCount(profile, 0, 0))
                   Assert.Equal(0US, ReadLoopProfiles.getMaxBreakerCount(profile, 2000, 0.2))
                   ' Beyond the longest length the last column holds, as the last row does beyond the highest current.
                   Assert.Equal(200US, ReadLoopProfiles.getMaxBreakerCount(profile, 2500, 0.15))
                   Assert.Equal(0US, ReadLoopProfiles.getMaxBreakerCount(profile, 2500, 0.95))

                   ' Comment lines after the table end the file.
                   WithProfile("profile_1_5mm_lumped_enhanced.txt", Function(t) t & "# end of table" & vbLf,
                               Sub() Assert.True(ReadLoopProfiles.findProfile(mk3LoopCableCSA.MK3_LOOP_CSA_1_5MM, mk3LoopLoadTopology.MK3_LOOP_LOAD_LUMPED, mk3LoopModeOfOperation.LOOP_MODE_ENHANCED, profile)))
                   ' Reading the profile with the trailing comment line raised no Ui.Boxes entry.
                   Assert.Empty(Ui.Boxes)
               End Sub)
    End Sub

    <Fact>
    Public Sub LoopCurrentCheckCountsPairsTwiceAndCapsDevicesInFire()
        Ui.Run(Sub()
                   Ui.Fresh()
                   AddStandardLoop()
                   Dim sounder = DeviceId("SCubed Sounder")
                   Dim beam = DeviceId("SQuad Reflective Beam pair")
                   Dim detector = DeviceId("SQuad Multisensor Detector")
                   loopArray(1).deviceQuantities(sounder) = 72
                   ' The standard loop's limit is crossed between 72 and 73 sounders. 72 × 5.5 =
                   ' 396mA passes, and 73 sounders give 401.5mA and fail.
                   Assert.True(Calc.checkLoopCurrent(1))
                   loopArray(1).deviceQuantities(sounder) = 73
                   Assert.False(Calc.checkLoopCurrent(1))
                   ' 72 sounders draw 396mA; one beam pair adds 2 x 2.5mA.
                   loopArray(1).deviceQuantities(sounder) = 72
                   loopArray(1).deviceQuantities(beam) = 1
                   ' 396 + 5 = 401mA fails while 396 passed, which puts the limit between them and
                   ' matches the 0.4 set for a standard-mode loop.
                   Assert.False(Calc.checkLoopCurrent(1))
                   ' Beyond 10 in fire, detectors draw their quiescent current.
                   loopArray(1).deviceQuantities(sounder) = 0
                   loopArray(1).deviceQuantities(beam) = 0
                   loopArray(1).deviceQuantities(detector) = 1000
                   ' 10 × 4.2 + 990 × 0.28 = 319.2mA passes, while 10 × 4.2 + 1490 × 0.28 =
                   ' 459.2mA fails.
                   Assert.True(Calc.checkLoopCurrent(1))
                   loopArray(1).deviceQuantities(detector) = 1500
                   Assert.False(Calc.checkLoopCurrent(1))
                   loopArray(1).deviceQuantities(detector) = 0
               End Sub)
    End Sub

    <Fact>
    Public Sub PairsCountTwiceAndThePanelTotalIsCheckedAgainst512()
        Ui.Run(Sub()
                   Ui.Fresh()
                   AddStandardLoop()
                   SetCount(1, "SQuad Reflective Beam pair", 2)
                   ' Two beam pairs give a device count of 4.
                   Assert.Equal(4US, loopArray(1).totalDeviceCount)
                   Assert.Equal("4  -  SQuad Interfaces", deviceNodes(1, DeviceId("SQuad Reflective Beam pair")).Parent.Text)
                   ' The panel check is private, so it is called through reflection. It returns
                   ' True only when the total goes over 512: 4 + 508 = 512 gives False, and 4 +
                   ' 509 = 513 gives True. The check also writes the total into the panel label.
                   Dim check = GetType(frmMain).GetMethod("checkPanelTotalDeviceCount", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                   Assert.False(check.Invoke(Ui.Main, Nothing))
                   AddStandardLoop()
                   loopArray(2).totalDeviceCount = 508
                   Assert.False(check.Invoke(Ui.Main, Nothing))
                   Assert.Equal("Compact Panel. 512 devices.", Ui.Node("Compact Panel").Text)
                   loopArray(2).totalDeviceCount = 509
                   Assert.True(check.Invoke(Ui.Main, Nothing))
               End Sub)
    End Sub

    <Fact>
    Public Sub StandardOutputOnEn54pt23LoopSwitchesToStandardMode()
        Ui.Run(Sub()
                   Ui.Fresh()
                   AddConfiguredEnLoop()
                   Assert.Equal(0.8, loopArray(1).loopMaxAlarmCurrent)
                   ' Two handlers are registered before the single Choose. One adds one sounder,
                   ' and the other confirms the configure dialog that the change of mode then
                   ' opens.
                   Ui.OnDialog(Of input)(Sub(d)
                                             d.ButtonUp.PerformClick()
                                             d.OK_Button.PerformClick()
                                         End Sub)
                   Ui.OnDialog(Of DialogLoopConfigure)(Sub(d) d.OK_Button.PerformClick())
                   Ui.Choose(deviceNodes(1, DeviceId("SCubed Sounder")), Ui.Main.SetDeviceToolStripMenuItem)
                   Assert.Contains("Loop Configuration Changed: Loop 1 has changed mode of operation. Please check settings", Ui.Boxes)
                   ' One standard device is enough to switch the loop to standard mode. Its alarm
                   ' limit halves from 0.8 to 0.4 and the card's image and Info text change with
                   ' it.
                   Assert.Equal(mk3LoopModeOfOperation.LOOP_MODE_STANDARD, loopArray(1).modeOfOperation)
                   Assert.Equal(0.4, loopArray(1).loopMaxAlarmCurrent)
                   Assert.Equal("CardMk3", Ui.Node("Loop 1").ImageKey)
                   Assert.EndsWith("Mode: Standard.", Ui.Node("Loop 1").Nodes("Info").Text)
                   Assert.Equal(1, Calc.standardDeviceCount(1))
                   Assert.Equal(0, Calc.en54pt23DeviceCount(1))
               End Sub)
    End Sub

    <Fact>
    Public Sub ThreeX000DeviceCapsEn54pt23LoopAtOneKilometre()
        Ui.Run(Sub()
                   Ui.Fresh()
                   ' The option is checked so that 3X000 devices can be set on the loop. Position
                   ' 30 gives 50 + 29 × 50 = 1500m.
                   Ui.Forms.loopOptions.CheckBox3x000Devices.Checked = True
                   AddConfiguredEnLoop(Sub(d) d.HScrollBarLoopLength.Value = 30)
                   Dim path = ConfigurationTests.ConfigPath("1500m.cfg")
                   ' The configuration is saved before any 3X000 device is added, so the file
                   ' holds 1500m without the 1km cap.
                   ConfigurationTests.Save(path)
                   SetCount(1, "3X100 Multisensor Detector", 1)
                   Assert.Contains("Loop Maxmimum Length Changed: Loop 1 length has been limited to 1km by adding 3X000 devices", Ui.Boxes)
                   ' Adding one 3X100 cuts the length to 1000m and sets force1km. The configure
                   ' dialog then offers no more than 1000m.
                   Assert.Equal(1000US, loopArray(1).mk3LoopLength)
                   Assert.True(loopArray(1).force1km)
                   Dim maxLength As String = Nothing
                   Ui.OnDialog(Of DialogLoopConfigure)(Sub(d)
                                                           maxLength = d.LabelLengthMax.Text
                                                           d.Cancel_Button.PerformClick()
                                                       End Sub)
                   Ui.Choose(Ui.Node("Loop 1").Nodes("Info"), Ui.Main.ConfigureLoopToolStripMenuItem)
                   Assert.Equal("1000m", maxLength)

                   Ui.Answer("Yes")
                   Ui.Choose(Ui.Node("Loop 1"), Ui.Main.RemoveLoopCardToolStripMenuItem)
                   ' A new card in the same slot goes back to 2000m, so the cap is not carried
                   ' over.
                   AddConfiguredEnLoop()
                   Assert.Equal(2000US, loopArray(1).mk3LoopLength)

                   SetCount(1, "3X100 Multisensor Detector", 1)
                   ' Opening the saved file restores 1500m and clears force1km, even though a
                   ' 3X100 was added just before it.
                   ConfigurationTests.Open(path)
                   Assert.Equal(1500US, loopArray(1).mk3LoopLength)
                   Assert.False(loopArray(1).force1km)
               End Sub)
    End Sub

End Class
