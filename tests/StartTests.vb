''' <summary>
''' Checks the program's start-up through the splash screen into the main window.
''' Ui.Fresh(fill:=False) leaves the site fields as they start. The test checks that every shipped
''' device file was loaded, that a loop profile exists for each combination of cable size, load
''' topology and operating mode, and that the tree and the save and report menu items follow whether
''' the site, contractor and engineer fields are filled.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub SplashHandsOverToMainWindowWhichReadsTheDataFiles()
        Ui.Run(Sub()
                   Ui.Fresh(fill:=False)
                   Assert.False(Global.CompactZALBEFEN.My.MyProject.Forms.FormSplashScreen.Visible)

                   ' Each .txt file under devices whose path does not contain "Trees" counts as
                   ' one device type. deviceArray is numbered from 1 to deviceTypeCount, and every
                   ' slot must be in use.
                   Dim shipped = IO.Directory.GetFiles(IO.Path.Combine(Application.StartupPath, "devices"), "*.txt", IO.SearchOption.AllDirectories).Count(Function(f) Not f.Contains("Trees"))
                   Assert.Equal(shipped, VariablesPanel.deviceTypeCount)
                   For i = 1 To VariablesPanel.deviceTypeCount
                       Assert.True(VariablesPanel.deviceArray(i).inuse)
                   Next
                   Dim profile As ReadLoopProfiles.loopProfile
                   ' 2 cable sizes × 2 topologies × 2 modes make eight lookups, and findProfile
                   ' must succeed for each one. The profile it returns by reference is not itself
                   ' checked.
                   For Each csa In {VariablesPanel.mk3LoopCableCSA.MK3_LOOP_CSA_1_5MM, VariablesPanel.mk3LoopCableCSA.MK3_LOOP_CSA_2_5MM}
                       For Each topology In {VariablesPanel.mk3LoopLoadTopology.MK3_LOOP_LOAD_DISTRIBUTED, VariablesPanel.mk3LoopLoadTopology.MK3_LOOP_LOAD_LUMPED}
                           For Each mode In {VariablesPanel.mk3LoopModeOfOperation.LOOP_MODE_STANDARD, VariablesPanel.mk3LoopModeOfOperation.LOOP_MODE_ENHANCED}
                               Assert.True(ReadLoopProfiles.findProfile(csa, topology, mode, profile))
                           Next
                       Next
                   Next

                   ' Without fill, the site and engineer boxes hold siteString and the tree stays
                   ' disabled.
                   Assert.Equal(VariablesPanel.siteString, Ui.Main.txtSite.Text)
                   Assert.Equal(VariablesPanel.siteString, Ui.Main.TextBoxEngineer.Text)
                   Assert.False(Ui.Main.TreeViewCompactSystem.Enabled)
                   Assert.Equal("Compact Panel", Ui.Main.TreeViewCompactSystem.Nodes(0).Text)

                   Ui.Main.txtSite.Text = "Site"
                   Ui.Main.txtContractor.Text = "Integrator"
                   Ui.Main.TextBoxEngineer.Text = "Engineer"
                   ' Filling all three fields enables the tree and the save and full report menu
                   ' items, and the empty panel shows its 0.045A quiescent current.
                   Assert.True(Ui.Main.TreeViewCompactSystem.Enabled)
                   Assert.True(Ui.Main.ZALBEFENSaveConfigurationToolStripMenuItem.Enabled)
                   Assert.True(Ui.Main.ZALBEFENGenerateFullToolStripMenuItem.Enabled)
                   Assert.StartsWith("Quiescent current: 0.045A", Ui.Main.LabelQCurrent.Text)

                   ' Emptying the contractor field alone disables the tree and the short report
                   ' item again.
                   Ui.Main.txtContractor.Text = ""
                   Assert.False(Ui.Main.TreeViewCompactSystem.Enabled)
                   Assert.False(Ui.Main.ZALBEFENGenerateShortToolStripMenuItem.Enabled)
               End Sub)
    End Sub

End Class
