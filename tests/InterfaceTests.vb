''' <summary>
''' Drives the interface battery standby calculator window through its menus, dialogs and tree, and
''' checks the texts, currents, standby figures and files it produces. Each test runs its body
''' inside Ui.Run and starts from Open, which returns the tree's root node with site and contractor
''' filled in. Add selects that root, clicks an add item and returns the root's last child.
''' SetCurrent types a current into the currentEntry dialog for one channel. Every dialog handler is
''' registered before the click that shows the dialog, because that click returns only after the
''' dialog has ended.
''' </summary>
Public Class InterfaceTests

    Private Shared ReadOnly Property Window As frmInterface
        Get
            Return Ui.Forms.frmInterface
        End Get
    End Property

    ''' <summary>Opens the interface window from the main window with site and contractor set.</summary>
    Private Shared Function Open() As TreeNode
        Ui.Fresh()
        ' A window still visible from earlier work is closed first, so that the switch below
        ' reopens it from the main window. If the first exit click leaves it visible, the second
        ' click comes after Ui.Answer("Yes"). ExitInterfaceAsksWhenUnsaved shows that this is how
        ' the unsaved-data prompt is accepted.
        If Window.Visible Then
            Window.ExitInterfaceToolStripMenuItem.PerformClick()
            If Window.Visible Then Ui.Answer("Yes") : Window.ExitInterfaceToolStripMenuItem.PerformClick()
        End If
        Ui.Main.ZALBEFENSwitchToInterfaceToolStripMenuItem.PerformClick()
        ' Both fields are set here because OpenFromTheMainWindow shows that the tree is disabled
        ' while the site still holds its placeholder text.
        Window.txtSite.Text = "Site"
        Window.txtContractor.Text = "Contractor"
        ' Emptied after the setup clicks, so a later Ui.Boxes assertion sees only the entries
        ' raised by the test itself.
        Ui.Boxes.Clear()
        Return Window.TreeViewInterface.Nodes(0)
    End Function

    ''' <summary>
    ''' Selecting the root first makes the add item act on the root. When an add is refused, as the
    ''' fifth channel is, LastNode is just the previous last child.
    ''' </summary>
    Private Shared Function Add(item As ToolStripItem) As TreeNode
        Window.TreeViewInterface.SelectedNode = Window.TreeViewInterface.Nodes(0)
        item.PerformClick()
        Return Window.TreeViewInterface.Nodes(0).LastNode
    End Function

    ''' <summary>Opens currentEntry from the channel's menu, types the text and clicks OK.</summary>
    Private Shared Function SetCurrent(channel As TreeNode, text As String, Optional ok As Boolean = True) As String
        Dim limits As String = Nothing
        ' The lblMaxMin text is read before anything is typed, so the caller gets the limits that
        ' were offered for this channel. With ok False, Cancel is clicked instead and the node
        ' keeps its old current.
        Ui.OnDialog(Of currentEntry)(Sub(d)
                                         limits = d.lblMaxMin.Text
                                         d.txtCurrent.Text = text
                                         If ok Then d.btnOK.PerformClick() Else d.btnCancel.PerformClick()
                                     End Sub)
        Window.TreeViewInterface.SelectedNode = channel
        Window.SetCurrentToolStripMenuItem.PerformClick()
        ' The dialog has ended, so both windows take input again.
        Assert.True(Window.Enabled And Ui.Main.Enabled)
        Return limits
    End Function

    <Fact>
    Public Sub OpenFromTheMainWindow()
        Ui.Run(Sub()
                   Dim node = Open()
                   Assert.True(Window.Visible)
                   Assert.Equal("Mains Powered Interface  -  Quiescent : 20mA  -  Alarm : 20mA", node.Text)
                   Assert.True(Window.TreeViewInterface.Enabled)
                   ' Putting back the placeholder text disables the tree, so a site must be
                   ' entered before channels can be edited.
                   Window.txtSite.Text = "Mandatory, please set this field"
                   Assert.False(Window.TreeViewInterface.Enabled)
                   ' Switching again while the window is minimised restores it to Normal rather
                   ' than leaving it hidden.
                   Window.WindowState = FormWindowState.Minimized
                   Ui.Main.ZALBEFENSwitchToInterfaceToolStripMenuItem.PerformClick()
                   Assert.Equal(FormWindowState.Normal, Window.WindowState)
               End Sub)
    End Sub

    <Fact>
    Public Sub ChannelsAreLimitedToFour()
        Ui.Run(Sub()
                   Open()
                   ' Input, Sector, Zone and Unused fill the four channels, so the second Input is
                   ' refused with the message below.
                   Add(Window.AddInputToolStripMenuItem)
                   Add(Window.AddSectorToolStripMenuItem)
                   Dim zone = Add(Window.AddZoneToolStripMenuItem)
                   Add(Window.AddUnusedToolStripMenuItem)
                   Add(Window.AddInputToolStripMenuItem)
                   Assert.Equal({"Channel count exceeded: Only 4 channels can be configured. Use remove then add."}, Ui.Boxes)
                   ' Aux Supply is added even with four channels in place, so it is not counted as
                   ' a channel. Only one Aux Supply node appears in the list, although the item is
                   ' clicked twice.
                   Add(Window.AddAuxSupplyToolStripMenuItem)
                   Add(Window.AddAuxSupplyToolStripMenuItem)
                   Assert.Equal({"Input", "Sector - please set current", "Zone - please set current", "Unused", "Aux Supply - please set current"},
                                Window.TreeViewInterface.Nodes(0).Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text))
                   Window.TreeViewInterface.SelectedNode = zone
                   Window.RemoveToolStripMenuItem.PerformClick()
                   ' Removing the zone frees a channel, and the re-added zone is the root's last
                   ' child. The alarm total of 45mA is the base 20mA plus 25mA for the unset zone.
                   Assert.Equal("Zone - please set current", Add(Window.AddZoneToolStripMenuItem).Text)
                   Assert.Equal("Mains Powered Interface  -  Quiescent : 20mA  -  Alarm : 45mA", Window.TreeViewInterface.Nodes(0).Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub SetChannelCurrents()
        Ui.Run(Sub()
                   Open()
                   Dim first = Add(Window.AddSectorToolStripMenuItem)
                   Dim second = Add(Window.AddSectorToolStripMenuItem)
                   ' The sectors share one budget: the first sector is offered 500mA and takes
                   ' 120mA, which leaves 380mA for the second. A value of 400 is over that, so the
                   ' second sector ends at 0mA.
                   Assert.Equal("(Max 500.00mA    Min 0.00mA)", SetCurrent(first, "120"))
                   Assert.Equal("Sector - 120mA", first.Text)
                   Assert.Equal("(Max 380.00mA    Min 0.00mA)", SetCurrent(second, "400"))
                   Assert.Equal("Sector - 0mA", second.Text)
                   ' Cancel leaves the first sector at 120mA.
                   SetCurrent(first, "90", ok:=False)
                   Assert.Equal("Sector - 120mA", first.Text)

                   Dim zone = Add(Window.AddZoneToolStripMenuItem)
                   Ui.OnDialog(Of currentEntry)(Sub(d)
                                                    d.txtCurrent.Text = "2"
                                                    ' OnKeyDown is protected, so it is called through
                                                    ' reflection. The zone ending at 2mA shows that
                                                    ' Enter accepts the dialog as OK does.
                                                    GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(d, {New KeyEventArgs(Keys.Enter)})
                                                End Sub)
                   Window.TreeViewInterface.SelectedNode = zone
                   ' A left double-click on the tree opens currentEntry for the selected node,
                   ' just as the Set Current menu item does.
                   GetType(Control).GetMethod("OnMouseDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Window.TreeViewInterface, {New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0)})
                   Assert.Equal("Zone - 2mA", zone.Text)
                   ' Quiescent is 20 + 2 = 22mA. Alarm is 20 + 120 for the first sector, 0 for the
                   ' second, and 25 for the zone in fire, which gives 165mA.
                   Assert.Equal("Mains Powered Interface  -  Quiescent : 22mA  -  Alarm : 165mA", Window.TreeViewInterface.Nodes(0).Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub CurrentEntryClearsTextThatIsNotANumberOrOutOfRange()
        Ui.Run(Sub()
                   Open()
                   Dim zone = Add(Window.AddZoneToolStripMenuItem)
                   Dim seen As New List(Of String)
                   Ui.OnDialog(Of currentEntry)(Sub(d)
                                                    ' Each value is read back straight after it is
                                                    ' assigned, so seen shows what the dialog kept. For
                                                    ' a zone, "abc", "3" and "-1" are cleared, while
                                                    ' "2.5" stays and is accepted.
                                                    For Each entry In {"abc", "3", "-1", "2.5"}
                                                        d.txtCurrent.Text = entry
                                                        seen.Add(d.txtCurrent.Text)
                                                    Next
                                                    d.btnOK.PerformClick()
                                                End Sub)
                   Window.TreeViewInterface.SelectedNode = zone
                   Window.SetCurrentToolStripMenuItem.PerformClick()
                   Assert.Equal({"", "", "", "2.5"}, seen)
                   Assert.Equal("Zone - 2.5mA", zone.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub BatteryAndAlarmTimeSetTheStandbyFigures()
        Ui.Run(Sub()
                   Open()
                   ' These are the figures with no channels. Adding an aux supply at 35mA brings
                   ' standby down to 28 Hours 35 Minutes and turns the label OrangeRed.
                   Assert.Equal("79 Hours 30 Minutes", Window.lblStandby.Text)
                   Assert.Equal(100, Window.ProgressBarStandby.Value)
                   Dim aux = Add(Window.AddAuxSupplyToolStripMenuItem)
                   SetCurrent(aux, "35")
                   Assert.Equal("28 Hours 35 Minutes", Window.lblStandby.Text)
                   Assert.Equal(Drawing.Color.OrangeRed, Window.lblStandby.ForeColor)
                   ' Picking this alarm time takes 90 minutes off standby, from 28:35 to 27:05,
                   ' and the alarm label shows the 120 minutes used.
                   Window.MinutesToolStripMenuItem4.PerformClick()
                   Assert.Equal("27 Hours 05 Minutes", Window.lblStandby.Text)
                   Assert.Equal("+ 120 minutes alarm", Window.lblAlarmTime.Text)
                   SetCurrent(aux, "50")
                   ' Raising the aux supply to 50mA turns the label Red and drops the bar to 29.
                   Assert.Equal(Drawing.Color.Red, Window.lblStandby.ForeColor)
                   Assert.Equal(29, Window.ProgressBarStandby.Value)
                   Assert.Equal("Quiescent: 1.680W", Window.lblquiescent.Text)
                   ' With this battery option the same load fills the bar to 100 and turns the
                   ' label Green.
                   Window.RadioButton12.Checked = True
                   Assert.Equal(100, Window.ProgressBarStandby.Value)
                   Assert.Equal(Drawing.Color.Green, Window.lblStandby.ForeColor)
                   Assert.Equal("6.48Ah for 72Hrs", Window.lbl72hrs.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub SaveOpenAndNewConfiguration()
        Ui.Run(Sub()
                   Open()
                   SetCurrent(Add(Window.AddSectorToolStripMenuItem), "300")
                   SetCurrent(Add(Window.AddZoneToolStripMenuItem), "2")
                   Add(Window.AddInputToolStripMenuItem)
                   Add(Window.AddUnusedToolStripMenuItem)
                   ' The test saves one channel of each kind, with currents where they apply, plus
                   ' an alarm time and a battery choice, so that the round trip covers all of
                   ' them.
                   SetCurrent(Add(Window.AddAuxSupplyToolStripMenuItem), "40")
                   Window.MinutesToolStripMenuItem3.PerformClick()
                   Window.RadioButton12.Checked = True
                   ' The lambda gathers the channel texts, the root's totals and the standby label
                   ' into one string, so the state before the save and after the open can be
                   ' compared in one assertion.
                   Dim texts = Function() String.Join("|", Window.TreeViewInterface.Nodes(0).Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text)) & "|" & Window.TreeViewInterface.Nodes(0).Text & "|" & Window.lblStandby.Text
                   Dim before = texts()
                   Dim path = Window.interfaceConfigsFolder.Replace("\", "/") & "/interface.cfg"
                   ' The old file is deleted so that the open below can only read what this save
                   ' wrote.
                   IO.File.Delete(path)
                   Ui.OnFileDialog(path)
                   Window.SaveConfigurationToolStripMenuItem.PerformClick()
                   ' New empties the tree and puts the placeholder back in the site field.
                   Window.NewConfigurationToolStripMenuItem.PerformClick()
                   Assert.Equal(0, Window.TreeViewInterface.Nodes(0).Nodes.Count)
                   Assert.Equal("Mandatory, please set this field", Window.txtSite.Text)

                   Ui.OnFileDialog(path)
                   Window.OpenConfigurationToolStripMenuItem.PerformClick()
                   Assert.Equal(before, texts())
                   Assert.Equal("Site", Window.txtSite.Text)
                   Assert.Equal("Contractor", Window.txtContractor.Text)
                   Assert.True(Window.MinutesToolStripMenuItem3.Checked)
                   Assert.True(Window.RadioButton12.Checked)
                   ' The sector budget holds the opened sector's current.
                   Window.TreeViewInterface.SelectedNode = Window.TreeViewInterface.Nodes(0).Nodes(3)
                   ' Nodes(3) is the Unused channel. Removing it frees a slot, so a second sector
                   ' can be added. The 200mA offered to that sector is 500 less the 300 of the
                   ' opened sector.
                   Window.RemoveToolStripMenuItem.PerformClick()
                   Assert.Equal("(Max 200.00mA    Min 0.00mA)", SetCurrent(Add(Window.AddSectorToolStripMenuItem), "10"))

                   ' A file saved by the main window is offered to the interface window. It is
                   ' rejected with the message below, and the tree is left empty although it held
                   ' five channels before.
                   Dim main = (configFolder & "\main.cfg").Replace("\", "/")
                   Ui.Main.saveConfiguration(main)
                   Ui.OnFileDialog(main)
                   Window.OpenConfigurationToolStripMenuItem.PerformClick()
                   Assert.Equal({"Interface Configuration File Type          : Incorrect file format."}, Ui.Boxes)
                   Assert.Equal(0, Window.TreeViewInterface.Nodes(0).Nodes.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub GenerateAndOpenReport()
        Ui.Run(Sub()
                   Open()
                   SetCurrent(Add(Window.AddZoneToolStripMenuItem), "2")
                   SetCurrent(Add(Window.AddZoneToolStripMenuItem), "1")
                   Dim path = Window.interfaceReportsFolder.Replace("\", "/") & "/report.txt"
                   Ui.OnFileDialog(path)
                   Window.GenerateReportToolStripMenuItem.PerformClick()
                   Dim text = IO.File.ReadAllText(path)
                   ' The first zone is listed as the zone in fire, with 25.00mA beside its 2.00mA.
                   ' The second zone lists 1.00mA twice.
                   Assert.Contains("Zone (zone in fire)           25.00mA   2.00mA" & vbNewLine & "Zone                          1.00mA    1.00mA", text)
                   Assert.Contains("Site name:                    Site", text)
                   Assert.Contains("Standby time:                 " & Window.lblStandby.Text & " (2aH)", text)
                   Assert.Contains("This interface meets the standby requirements of BS5839-Pt1:2002", text)
                   ' Opening the report is expected to produce one host call, notepad with the
                   ' report path.
                   Dim calls = MenuTests.HostProgramCalls(Sub()
                                                              Ui.OnFileDialog(path)
                                                              Window.OpenReportToolStripMenuItem.PerformClick()
                                                          End Sub)
                   Assert.Equal("notepad " & path & vbLf, calls)
               End Sub)
    End Sub

    <Fact>
    Public Sub ExitInterfaceAsksWhenUnsaved()
        Ui.Run(Sub()
                   Open()
                   Add(Window.AddInputToolStripMenuItem)
                   ' Answering No keeps the window open, while closing it with Yes hides it and
                   ' clears the tree. Each attempt raises the same prompt, so two identical
                   ' entries are expected.
                   Ui.Answer("No")
                   Window.ExitInterfaceToolStripMenuItem.PerformClick()
                   Assert.True(Window.Visible)
                   Ui.Answer("Yes")
                   Window.Close()
                   Assert.False(Window.Visible)
                   Assert.Equal(0, Window.TreeViewInterface.Nodes(0).Nodes.Count)
                   Assert.Equal(2, Ui.Boxes.Count)
                   Assert.All(Ui.Boxes, Sub(b) Assert.Equal("Exit Interface Battery Standby Calculator?: Any unsaved configuration data will be lost. Are you sure?", b))
               End Sub)
    End Sub

End Class
