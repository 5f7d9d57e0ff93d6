Imports CompactZALBEFEN.VariablesPanel

''' <summary>
''' Drives the main window's menu commands on the UI thread. Each test first calls Ui.Fresh to get a
''' new configuration, then clicks menu items and checks the forms, tree nodes, shared settings and
''' captured message boxes. A message box answer must be queued with Ui.Answer and a file dialog
''' handler with Ui.OnFileDialog before the click that opens them. HostProgramCalls puts shell
''' scripts ahead of the real external programs on PATH, and each script records the command line it
''' was given, so a test can check the call without opening anything.
''' </summary>
Public Class MenuTests

    ''' <summary>
    ''' Puts recording notepad and explorer programs first on the PATH, runs the action and returns
    ''' what they were started with.
    ''' </summary>
    Friend Shared Function HostProgramCalls(action As Action) As String
        ' Each call gets a unique folder, so a record file from an earlier call can never be read
        ' as this call's output.
        Dim folder = IO.Path.Combine(IO.Path.GetTempPath(), "host-programs-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(folder)
        Dim record = IO.Path.Combine(folder, "calls.txt")
        For Each program In {"notepad", "explorer"}
            Dim script = IO.Path.Combine(folder, program)
            ' The script appends one line: the program name from basename of $0, then all
            ' arguments joined by $*. A click on the open report item, for example, records
            ' "notepad /tmp/.../open me.txt". The helper needs /bin/sh and chmod.
            IO.File.WriteAllText(script, "#!/bin/sh" & vbLf & "printf '%s %s\n' ""$(basename ""$0"")"" ""$*"" >> """ & record & """" & vbLf)
            ' WaitForExit makes sure the script is executable before the action can start it.
            Process.Start("chmod", "+x " & script).WaitForExit()
        Next
        Dim path = Environment.GetEnvironmentVariable("PATH")
        ' The folder goes in front of the old PATH with the ":" separator, so the scripts are
        ' found before any real notepad or explorer.
        Environment.SetEnvironmentVariable("PATH", folder & ":" & path)
        Try
            action()
            ' The program is started asynchronously and may write after the action returns, so
            ' WaitUntil pumps messages until the record appears.
            Ui.WaitUntil(Function() IO.File.Exists(record))
            ' The file can exist before the script has finished writing its line, and this short
            ' pause lets the write finish.
            Threading.Thread.Sleep(200)
            Return IO.File.ReadAllText(record)
        Finally
            ' Runs even when the action or the wait throws, so the recording scripts never stay on
            ' PATH for later tests.
            Environment.SetEnvironmentVariable("PATH", path)
        End Try
    End Function

    <Fact>
    Public Sub LoopViewSettings()
        Ui.Run(Sub()
                   Ui.Fresh()
                   LoopCardTests.AddStandardLoop()
                   ' Three SQuad multisensors and two SCubed sounders on loop 1 put both device
                   ' groups in the tree before the view options change.
                   LoopCardTests.SetCount(1, "SQuad Multisensor Detector", 3)
                   LoopCardTests.SetCount(1, "SCubed Sounder", 2)
                   Dim options = Ui.Forms.loopOptions
                   Ui.Main.LoopSettingsToolStripMenuItem.PerformClick()
                   Assert.True(options.Visible)
                   Assert.False(Ui.Main.Enabled)

                   options.CheckBoxS3Devices.Checked = False
                   options.RadioButtonFlat.Checked = True
                   ' Apply asks for confirmation, and the queued "Yes" is used by that box.
                   Ui.Answer("Yes")
                   options.ButtonApply.PerformClick()
                   Assert.False(options.Visible)
                   Assert.True(Ui.Main.Enabled)
                   Dim squad = Ui.Node("Loop 1").Nodes("SQuad Devices")
                   Assert.Equal("3  -  SQuad Multisensor Detector", squad.Nodes("SQuad Multisensor Detector").Text)
                   ' With S3 devices switched off, the SCubed group leaves the tree and its
                   ' quantity drops to 0, while the SQuad count of 3 is kept.
                   Assert.Null(Ui.Node("Loop 1").Nodes("SCubed Devices"))
                   Assert.Equal(3.0, loopArray(1).deviceQuantities(LoopCardTests.DeviceId("SQuad Multisensor Detector")))
                   Assert.Equal(0.0, loopArray(1).deviceQuantities(LoopCardTests.DeviceId("SCubed Sounder")))
                   ' Applying view options writes no configuration file and does not mark the
                   ' configuration saved. The path has its backslashes replaced so it can be
                   ' checked on this host.
                   Assert.False(IO.File.Exists((configFolder & "\NS123456.cfg").Replace("\", "/")))
                   Assert.False(configSaved)

                   ' Save Defaults writes loopOptions.cfg in the startup folder. The Finally
                   ' deletes it so that Ui.Fresh, which loads loop option defaults, does not pick
                   ' it up in later tests.
                   Dim defaults = IO.Path.Combine(Application.StartupPath, "loopOptions.cfg")
                   Try
                       Ui.Main.LoopSettingsToolStripMenuItem.PerformClick()
                       options.ButtonSaveDefaults.PerformClick()
                       Assert.Equal("Treeview Management: Treeview settings saved", Ui.Boxes.Last())
                       Assert.True(IO.File.Exists(defaults))
                       options.CheckBoxS3pt23Devices.Checked = False
                       Assert.True(options.ButtonSaveDefaults.Enabled)
                       ' Defaults brings back S3 on and tiered view, and Cancel then restores the
                       ' applied S3-off, flat settings, so Cancel discards changes that were not
                       ' applied.
                       options.ButtonDefaults.PerformClick()
                       Assert.True(options.CheckBoxS3Devices.Checked)
                       Assert.True(options.RadioButtonTiered.Checked)
                       options.ButtonCancel.PerformClick()
                       Assert.False(options.CheckBoxS3Devices.Checked)
                       Assert.True(options.RadioButtonFlat.Checked)
                       Assert.True(Ui.Main.Enabled)
                   Finally
                       IO.File.Delete(defaults)
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub OpenReportReleaseNotesAndBrowseFilesRunTheHostPrograms()
        Ui.Run(Sub()
                   Ui.Fresh()
                   ' The space in "open me" must come through whole in the recorded notepad
                   ' command line.
                   Dim report = (shortReportsFolder & "\open me.txt").Replace("\", "/")
                   IO.File.WriteAllText(report, "report")
                   Dim calls = HostProgramCalls(Sub()
                                                    Ui.OnFileDialog(report)
                                                    Ui.Main.ZALBEFENOpenReportToolStripMenuItem.PerformClick()
                                                End Sub)
                   Assert.Equal("notepad " & report & vbLf, calls)
                   calls = HostProgramCalls(Sub() Ui.Main.ZALBEFENViewReleaseNotesToolStripMenuItem.PerformClick())
                   ' The release notes path keeps its backslash form, exactly as the program
                   ' passes it.
                   Assert.Equal("notepad " & Application.StartupPath & "\ReleaseNotes\releases.txt" & vbLf, calls)
                   Assert.True(IO.File.Exists(IO.Path.Combine(Application.StartupPath, "ReleaseNotes", "releases.txt")))
                   calls = HostProgramCalls(Sub() Ui.Main.ZALBEFENBrowseFilesToolStripMenuItem.PerformClick())
                   Assert.Equal("explorer " & zalbefenFolder & "\system" & vbLf, calls)
               End Sub)
    End Sub

    <Fact>
    Public Sub AboutShowsTheSplashForFiveSeconds()
        Ui.Run(Sub()
                   Ui.Fresh()
                   ' The About click blocks until the splash is done, so the time since this start
                   ' must be at least five seconds.
                   Dim started = DateTime.Now
                   Ui.Main.ZALBEFENAboutZALBEFENToolStripMenuItem.PerformClick()
                   Assert.True((DateTime.Now - started).TotalSeconds >= 5)
                   Assert.False(Ui.Forms.FormSplashScreen.Visible)
                   Assert.True(Ui.Forms.FormSplashScreen.Opacity <= 0.1)
               End Sub)
    End Sub

    <Fact>
    Public Sub ExitAsksWhenUnsavedAndNoKeepsTheWindow()
        Ui.Run(Sub()
                   Ui.Fresh()
                   ' One "No" answers the Exit menu item and one answers closing the window
                   ' directly. Both ask the same question, and neither closes the window.
                   Ui.Answer("No")
                   Ui.Main.ZALBEFENExitToolStripMenuItem.PerformClick()
                   Ui.Answer("No")
                   Ui.Main.Close()
                   Assert.Equal(2, Ui.Boxes.Count)
                   Assert.All(Ui.Boxes, Sub(b) Assert.Equal("Exit Compact Battery Standby?: Any unsaved configuration data will be lost. Are you sure?", b))
                   Assert.True(Ui.Main.Visible)
               End Sub)
    End Sub

End Class
