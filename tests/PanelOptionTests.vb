Imports CompactZALBEFEN.VariablesPanel

''' <summary>
''' Tests panel-level options that are added or changed from the tree's context menu items: network
''' card, RS485 repeat panel, BACnet interface, aux supply, master alarm circuits and alarm time. It
''' also tests the current, standby, overload and battery figures these loads feed. Each UI test
''' starts from Ui.Fresh, whose empty panel shows 0.045A quiescent. Ui.Choose selects a node and
''' clicks an item. Any modal dialog or message box must have its Ui.OnDialog or Ui.Answer queued
''' before the click that opens it, because the Ui timer answers modal forms in queue order.
''' </summary>
Public Class PanelOptionTests

    ''' <summary>Double-clicks the node; Nothing double-clicks the empty space below the nodes, leaving the selection as it is.</summary>
    Private Shared Sub DoubleClick(target As TreeNode)
        Dim tree = Ui.Main.TreeViewCompactSystem
        ' Collapsed child nodes have no usable bounds, so every node is expanded before its Bounds
        ' are read.
        tree.ExpandAll()
        If target IsNot Nothing Then tree.SelectedNode = target
        ' A node is hit 5 pixels in from its left edge and halfway down its height. Nothing hits 5
        ' pixels above the bottom of the client area, which after ExpandAll lies below the last
        ' node in these tests.
        Dim spot = If(target Is Nothing, New MouseEventArgs(MouseButtons.Left, 2, 5, tree.ClientSize.Height - 5, 0), New MouseEventArgs(MouseButtons.Left, 2, target.Bounds.X + 5, target.Bounds.Y + target.Bounds.Height \ 2, 0))
        ' OnDoubleClick is Protected on Control, so it is called through reflection. It raises
        ' DoubleClick with these MouseEventArgs, so a handler reading the point sees the chosen
        ' spot.
        GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(tree, {spot})
    End Sub

    <Fact>
    Public Sub CopperNetworkCard()
        Ui.Run(Sub()
                   Ui.Fresh()
                   Ui.Choose(Ui.Node("Compact Panel"), Ui.Main.CopperNetworkCardToolStripMenuItem)
                   Assert.Equal("Copper network card (SMT)", Ui.Node("NETWORK").Text)
                   ' The card raises quiescent current from the empty panel's 0.045A to 0.088A.
                   Assert.Equal("Quiescent current: 0.088A", Ui.Main.LabelQCurrent.Text)
                   Ui.Choose(Ui.Node("Compact Panel"), Ui.Main.CopperNetworkCardToolStripMenuItem)
                   ' A second add is refused with exactly one box, because the whole Boxes list
                   ' must equal this single message.
                   Assert.Equal({"Copper Network Card Count: Only 1 copper network card(s) per Compact panel "}, Ui.Boxes)
                   Ui.Choose(Ui.Node("NETWORK"), Ui.Main.RemoveNetworkCardToolStripMenuItem)
                   Assert.Empty(Ui.Main.TreeViewCompactSystem.Nodes.Find("NETWORK", True))
                   ' Removing the card must clear both the copper and general network counters.
                   Assert.Equal(0, copperNetworkCount + networkCount)
                   Assert.Equal("Quiescent current: 0.045A", Ui.Main.LabelQCurrent.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub Rs485RepeatPanel()
        Ui.Run(Sub()
                   Ui.Fresh()
                   Ui.Choose(Ui.Node("Compact Panel"), Ui.Main.AddRS485RepeatPanelToolStripMenuItem)
                   Assert.Equal("RS485 Repeat Panel current: 40mA", Ui.Node("RS485 Repeat Panel").ToolTipText)
                   ' The repeat panel adds its 40mA to the 0.045A baseline, giving 0.085A.
                   Assert.Equal("Quiescent current: 0.085A", Ui.Main.LabelQCurrent.Text)
                   Ui.Choose(Ui.Node("Compact Panel"), Ui.Main.AddRS485RepeatPanelToolStripMenuItem)
                   Assert.Equal({"RS485 Repeat Panel Count: Only 1 RS485 Repeat Panel(s) can be Compact powered"}, Ui.Boxes)
                   Ui.Choose(Ui.Node("RS485 Repeat Panel"), Ui.Main.RemoveRS485RepeatPanelToolStripMenuItem)
                   Assert.Empty(Ui.Main.TreeViewCompactSystem.Nodes.Find("RS485 Repeat Panel", True))
                   Assert.Equal(0, repeatCount)
               End Sub)
    End Sub

    <Fact>
    Public Sub BacnetInterface()
        Ui.Run(Sub()
                   Ui.Fresh()
                   Ui.Choose(Ui.Node("Compact Panel"), Ui.Main.AddBACnetCardToolStripMenuItem)
                   Assert.Equal("BACnet Interface", Ui.Node("BACnet").Text)
                   ' While a BACnet card is fitted its Add item is disabled, and removal enables
                   ' it again.
                   Assert.False(Ui.Main.AddBACnetCardToolStripMenuItem.Enabled)
                   ' The card raises quiescent current from 0.045A to 0.280A.
                   Assert.Equal("Quiescent current: 0.280A", Ui.Main.LabelQCurrent.Text)
                   Ui.Choose(Ui.Node("BACnet"), Ui.Main.RemoveBACnetInterfaceToolStripMenuItem)
                   Assert.Empty(Ui.Main.TreeViewCompactSystem.Nodes.Find("BACnet", True))
                   Assert.True(Ui.Main.AddBACnetCardToolStripMenuItem.Enabled)
                   Assert.False(BACnetFitted)
               End Sub)
    End Sub

    <Fact>
    Public Sub AuxSupplyCurrents()
        Ui.Run(Sub()
                   Ui.Fresh()
                   Ui.Choose(Ui.Node("Compact Panel"), Ui.Main.AddAuxSupplyToolStripMenuItem)
                   Dim live As String = Nothing
                   ' This handler waits in the queue until the menu click below opens the dialog.
                   ' Tens up and units up give 11mA quiescent, and hundreds up gives 100mA alarm.
                   Ui.OnDialog(Of AuxSupply)(Sub(d)
                                                 d.ButtonQTensUp.PerformClick()
                                                 d.ButtonQUp.PerformClick()
                                                 d.ButtonAHundredsUp.PerformClick()
                                                 ' The label is read while the dialog is still open.
                                                 ' 0.045A + 0.011A = 0.056A shows the panel total
                                                 ' follows the wheels before OK is pressed.
                                                 live = Ui.Main.LabelQCurrent.Text
                                                 d.OK_Button.PerformClick()
                                             End Sub)
                   Ui.Choose(Ui.Node("Aux supply"), Ui.Main.SetQuiescentAlarmCurrentsToolStripMenuItem)
                   Assert.Equal("Quiescent current: 0.056A", live)
                   Assert.Equal("Aux supply - Quiescent current: 11mA. Alarm current: 100mA.", Ui.Node("Aux supply").Text)

                   ' The second handler is used by the double-click below. The aux supply node
                   ' opens the same dialog, and Cancel discards the hundreds step, so the current
                   ' stays 0.011A.
                   Ui.OnDialog(Of AuxSupply)(Sub(d)
                                                 d.ButtonQHundredsUp.PerformClick()
                                                 d.Cancel_Button.PerformClick()
                                             End Sub)
                   DoubleClick(Ui.Node("Aux supply"))
                   Assert.Equal(0.011, AuxSupplyQuiescentCurrent, 6)
                   Assert.Equal("Aux supply - Quiescent current: 11mA. Alarm current: 100mA.", Ui.Node("Aux supply").Text)

                   Ui.Choose(Ui.Node("Aux supply"), Ui.Main.RemoveAuxSupplyToolStripMenuItem)
                   Assert.Empty(Ui.Main.TreeViewCompactSystem.Nodes.Find("Aux supply", True))
                   ' Removing the supply takes off its 11mA, back to the 0.045A baseline.
                   Assert.Equal("Quiescent current: 0.045A", Ui.Main.LabelQCurrent.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub MasterAlarmCircuitCurrent()
        Ui.Run(Sub()
                   Ui.Fresh()
                   ' Hundreds up, tens up and down give 100 + 10 - 1 = 109mA for circuit 1.
                   Ui.OnDialog(Of inputMA)(Sub(d)
                                               d.ButtonHundredsUp.PerformClick()
                                               d.ButtonTensUp.PerformClick()
                                               d.ButtonDown.PerformClick()
                                               d.OK_Button.PerformClick()
                                           End Sub)
                   Ui.Choose(Ui.Node("Circuit 1"), Ui.Main.SetCircuitCurrentToolStripMenuItem)
                   Assert.Equal("Circuit 1: 109mA", Ui.Node("Master Alarms").Nodes(0).Text)
                   Assert.Equal("Alarm current:        0.165A", Ui.Main.LabelACurrent.Text)

                   ' Double-clicking circuit 2 opens the same dialog, and Cancel after Up leaves
                   ' circuit 2 at 0mA.
                   Ui.OnDialog(Of inputMA)(Sub(d)
                                               d.ButtonUp.PerformClick()
                                               d.Cancel_Button.PerformClick()
                                           End Sub)
                   DoubleClick(Ui.Node("Master Alarms").Nodes(1))
                   Assert.Equal("Circuit 2: 0mA", Ui.Node("Master Alarms").Nodes(1).Text)
                   ' With the circuit still selected, a double-click on empty space opens no dialog.
                   DoubleClick(Nothing)
                   ' Only circuit 1's 109mA counts toward the master alarms total.
                   Assert.Equal("Master alarms total current: 109mA", Ui.Node("Master Alarms").ToolTipText)
               End Sub)
    End Sub

    <Fact>
    Public Sub AlarmTimeMenu()
        Ui.Run(Sub()
                   Ui.Fresh()
                   ' The alarm time items act as a group: 30 minutes is checked on a new
                   ' configuration, and picking another item unchecks it.
                   Assert.True(Ui.Main.Mins30ToolStripMenuItem.Checked)
                   Ui.Main.Mins120ToolStripMenuItem.PerformClick()
                   Assert.True(Ui.Main.Mins120ToolStripMenuItem.Checked)
                   Assert.False(Ui.Main.Mins30ToolStripMenuItem.Checked)
                   ' alarmTime is kept in hours, so 120 minutes is stored as 2.0.
                   Assert.Equal(2.0, alarmTime)
                   Assert.Equal("210 Hours 51 Minutes (inc 120mins of alarm)", Ui.Main.LabelStandby.Text)
                   Ui.Main.Mins0ToolStripMenuItem.PerformClick()
                   ' Less alarm time leaves more standby: 213h20 at 0 minutes, 212h43 at 30 and
                   ' 210h51 at 120.
                   Assert.Equal("213 Hours 20 Minutes (inc 0mins of alarm)", Ui.Main.LabelStandby.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub StandbyFiguresFollowTheLoad()
        Ui.Run(Sub()
                   Ui.Fresh()
                   Assert.Equal("Quiescent:  1.080W", Ui.Main.LabelQWatts.Text)
                   Assert.Equal("Alarm:         1.232W", Ui.Main.LabelAWatts.Text)
                   Assert.Equal("212 Hours 43 Minutes (inc 30mins of alarm)", Ui.Main.LabelStandby.Text)
                   Assert.Equal(100, Ui.Main.ProgressBarStandby.Value)
                   Assert.Equal(Drawing.Color.Green, Ui.Main.LabelStandby.ForeColor)
                   Assert.Equal("1.39Ah for 24Hrs", Ui.Main.Label24hrs.Text)
                   Assert.Equal("4.09Ah for 72Hrs", Ui.Main.Label72hrs.Text)

                   ' BACnet and copper network cards together cut standby from 212h43 to 29h12.
                   ' The bar falls to 41, and the label turns OrangeRed with EN54Part14 failing
                   ' while BS5839Part1 still passes.
                   Ui.Choose(Ui.Node("Compact Panel"), Ui.Main.AddBACnetCardToolStripMenuItem)
                   Ui.Choose(Ui.Node("Compact Panel"), Ui.Main.CopperNetworkCardToolStripMenuItem)
                   Assert.Equal("29 Hours 12 Minutes (inc 30mins of alarm)", Ui.Main.LabelStandby.Text)
                   Assert.Equal(41, Ui.Main.ProgressBarStandby.Value)
                   Assert.Equal(Drawing.Color.OrangeRed, Ui.Main.LabelStandby.ForeColor)
                   Assert.False(EN54Part14)
                   Assert.True(BS5839Part1)

                   Ui.Choose(Ui.Node("Compact Panel"), Ui.Main.AddAuxSupplyToolStripMenuItem)
                   ' A further 100mA aux supply quiescent load also fails BS5839Part1 and turns
                   ' the label red.
                   Ui.OnDialog(Of AuxSupply)(Sub(d)
                                                 d.ButtonQHundredsUp.PerformClick()
                                                 d.OK_Button.PerformClick()
                                             End Sub)
                   Ui.Choose(Ui.Node("Aux supply"), Ui.Main.SetQuiescentAlarmCurrentsToolStripMenuItem)
                   Assert.Equal(Drawing.Color.Red, Ui.Main.LabelStandby.ForeColor)
                   Assert.False(BS5839Part1)
               End Sub)
    End Sub

    <Fact>
    Public Sub OverloadWarningsAboveThePanelAndPsuLimits()
        Ui.Run(Sub()
                   Ui.Fresh()
                   For loopId = 1 To 2
                       LoopCardTests.AddConfiguredEnLoop()
                       ' 84 sounder strobes on each of two EN loops push the alarm load to 3.87A,
                       ' over the 3.15A maximum that calcCurrents reports.
                       loopArray(loopId).deviceQuantities(LoopCardTests.DeviceId("SQuad EN54pt23 Multisensor Sounder Strobe")) = 84
                   Next
                   Ui.Main.calcCurrents()
                   Assert.Contains("System Overloaded: System overloaded. Please reduce loading." & vbCrLf & "(Alarm load 3.87A Maximum load 3.15A.)", Ui.Boxes)
                   Assert.Equal(Drawing.Color.Red, Ui.Main.LabelACurrent.ForeColor)
                   Assert.True(panelOverloaded)

                   ' With no master alarm or aux load, psuLoopLoad(False) gives 1.596A and leaves
                   ' the PSU loop limit at 1.2A.
                   Assert.Equal(1.596, Calc.psuLoopLoad(False), 6)
                   Assert.Equal(1.2, maxPSULoopLoading, 6)
                   masterAlarmCurrents(1) = 250
                   AuxSupplyAlarmCurrent = 0.15
                   Ui.Answer("OK")
                   Calc.psuLoopLoad(True)
                   ' 250mA of master alarm plus 0.15A of aux alarm make 0.4A. Scaled by 0.52 this
                   ' takes 0.208A off the limit, leaving 0.992A. True makes psuLoopLoad show the
                   ' overload box, which the queued "OK" answers.
                   Assert.Equal(1.2 - 0.4 * 0.52, maxPSULoopLoading, 6)
                   Assert.Equal("Compact PSU Overloaded (max 1.2A): Please revise loop loading, master alarm load or aux supply load (if in use)", Ui.Boxes.Last())
                   masterAlarmCurrents(1) = 0
                   AuxSupplyAlarmCurrent = 0
                   For loopId = 1 To 2
                       loopArray(loopId).deviceQuantities(LoopCardTests.DeviceId("SQuad EN54pt23 Multisensor Sounder Strobe")) = 0
                   Next
                   ' Zeroing the extra loads and quantities and recalculating must clear
                   ' panelOverloaded again.
                   Ui.Main.calcCurrents()
                   Assert.False(panelOverloaded)
               End Sub)
    End Sub

    <Fact>
    Public Sub BatteryCalculationsWithAndWithoutAlarmDerating()
        ' 0.2A standby with 0.5A for 0.5h of alarm on 12Ah gives 46.75 hours. With alarm time 0
        ' the alarm current has no effect and the result is 48 hours. At 0.85A the result,
        ' 45.8593, is slightly below the linear 48 - 0.5 × 0.85 / 0.2 = 45.875, which is the alarm
        ' derating.
        Assert.Equal(46.75, Calc.batterySubCalc(0.2, 0.5, 12, 0.5), 6)
        Assert.Equal(45.8593, Calc.batterySubCalc(0.2, 0.85, 12, 0.5), 4)
        Assert.Equal(48.0, Calc.batterySubCalc(0.2, 0.85, 12, 0), 6)
        ' An alarm draw that uses up the whole battery gives 0 hours, not a negative figure.
        Assert.Equal(0.0, Calc.batterySubCalc(0.01, 10, 12, 1))
        ' 6.3125 equals (0.2 × 24 + 0.5 × 0.5) / 0.8. The 30 call equals (0.2 × 72 + 0.5 × 0.5) /
        ' 0.8 = 18.3125, and both rise slightly with the derated 0.85A alarm.
        Assert.Equal(6.3125, Calc.battery24(0.2, 0.5, 0.5), 6)
        Assert.Equal(18.3125, Calc.battery30(0.2, 0.5, 0.5), 6)
        Assert.Equal(6.5353, Calc.battery24(0.2, 0.85, 0.5), 4)
        Assert.Equal(18.5351, Calc.battery30(0.2, 0.85, 0.5), 4)
        Assert.Equal("46 Hours 45 Minutes", Calc.convertTime(46.75))
        ' 5.995 hours rounds to 60 minutes, which carries into the hours to give 6 Hours 00
        ' Minutes.
        Assert.Equal("6 Hours 00 Minutes", Calc.convertTime(5.995))
    End Sub

    <Fact>
    Public Sub CurrentWheelsStayWithinTheirLimits()
        Ui.Run(Sub()
                   Ui.Fresh()
                   Ui.Choose(Ui.Node("Compact Panel"), Ui.Main.AddAuxSupplyToolStripMenuItem)
                   ' Quiescent stays at 200mA even though tens and units are pressed after it
                   ' reaches that value. The alarm wheel presses end at 199mA.
                   Ui.OnDialog(Of AuxSupply)(Sub(d)
                                                 d.ButtonQHundredsUp.PerformClick()
                                                 d.ButtonQHundredsUp.PerformClick()
                                                 d.ButtonQTensUp.PerformClick()
                                                 d.ButtonQUp.PerformClick()
                                                 d.ButtonAHundredsDown.PerformClick()
                                                 d.ButtonADown.PerformClick()
                                                 d.OK_Button.PerformClick()
                                             End Sub)
                   Ui.Choose(Ui.Node("Aux supply"), Ui.Main.SetQuiescentAlarmCurrentsToolStripMenuItem)
                   Assert.Equal("Aux supply - Quiescent current: 200mA. Alarm current: 199mA.", Ui.Node("Aux supply").Text)

                   ' 200mA from hundreds, six tens steps and one units step would give 261mA, but
                   ' the circuit current stops at 250mA.
                   Ui.OnDialog(Of inputMA)(Sub(d)
                                               d.ButtonHundredsUp.PerformClick()
                                               d.ButtonHundredsUp.PerformClick()
                                               For i = 1 To 5
                                                   d.ButtonTensUp.PerformClick()
                                               Next
                                               d.ButtonTensUp.PerformClick()
                                               d.ButtonUp.PerformClick()
                                               d.OK_Button.PerformClick()
                                           End Sub)
                   Ui.Choose(Ui.Node("Circuit 1"), Ui.Main.SetCircuitCurrentToolStripMenuItem)
                   Assert.Equal(250.0, masterAlarmCurrents(1))
               End Sub)
    End Sub

End Class
