''' <summary>
''' Holds the loop tree view display options as eighteen check box and radio button states, and
''' moves them between the form, a defaults file beside the executable and any stream a caller
''' passes in. writeLoopOptions and readLoopOptions share one fixed line order, so a block written
''' by one is read back by the other, and the defaults file puts a single header line in front.
''' Cancel reverts to the stored defaults, or to built-in values when that file can't be read. Apply
''' pushes the current options into the main window by saving and reopening a scratch configuration.
''' Every way of leaving the form hides it and re-enables the main window.
''' </summary>
Public Class loopOptions

    Private Sub ButtonApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonApply.Click
        Dim resp As MsgBoxResult
        Dim wasSaved As Boolean = VariablesPanel.configSaved

        ' write out these options to the relevant configuration file
        If frmMain.ZALBEFENSaveConfigurationToolStripMenuItem.Enabled Then
            ' Only asked when the main window's save item is enabled; otherwise Apply just closes
            ' the form without rebuilding anything.
            resp = MsgBox("Are you sure?" & vbNewLine & "Changing the treeview will lose existing devices on removed tree nodes. Please ensure you have saved a configuration prior to application of this change.", MsgBoxStyle.YesNo Or MsgBoxStyle.Exclamation, "Tree View Modification Warning")
            If resp = DialogResult.Yes Then
                Try
                    ' Saving and reopening through the same file makes the main window reload with
                    ' the options now on this form; if either call throws, the flag restore and
                    ' scratch delete below are skipped.
                    frmMain.saveConfiguration(VariablesPanel.configFolder & "\NS123456.cfg")
                    frmMain.openConfiguration(VariablesPanel.configFolder & "\NS123456.cfg")
                    ' The scratch save and reopen leave the configuration as saved or unsaved as it was.
                    VariablesPanel.configSaved = wasSaved
                    If IO.File.Exists(VariablesPanel.configFolder & "\NS123456.cfg") Then
                        IO.File.Delete(VariablesPanel.configFolder & "\NS123456.cfg")
                    End If

                Catch
                    MsgBox("Failed to modifiy tree view", MsgBoxStyle.OkOnly Or MsgBoxStyle.Exclamation, "Treeview Error")
                End Try
            End If
        End If

        ' Reached on every path (declined, failed, or no rebuild attempted), so the main window is
        ' always re-enabled.
        Me.Hide()
        frmMain.Enabled = True
        frmMain.BringToFront()

    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        ' Discards unapplied edits by reloading the stored defaults, not the last applied values.
        loadLoopOptionDefaults()
        Me.Hide()
        frmMain.Enabled = True
        frmMain.BringToFront()
    End Sub

    ''' <summary>
    ''' Closing from the window frame re-enables the main window like Cancel, but the boxes keep
    ''' their edits.
    ''' </summary>
    Private Sub loopOptions_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Hide()
        frmMain.Enabled = True
        frmMain.BringToFront()
    End Sub

    ''' <summary>
    ''' Writes each option as True or False on its own line in a fixed order. readLoopOptions reads
    ''' them back by position, so adding, removing or reordering a line here needs the same change
    ''' there, and older files would then be misread.
    ''' </summary>
    Public Sub writeLoopOptions(ByRef file As System.IO.StreamWriter)
        file.Write(CheckBoxS3Devices.Checked & vbNewLine)
        file.Write(CheckBoxS3pt23Devices.Checked & vbNewLine)
        file.Write(CheckBoxS4Devices.Checked & vbNewLine)
        file.Write(CheckBoxS4pt23Devices.Checked & vbNewLine)
        file.Write(CheckBoxS4Interfaces.Checked & vbNewLine)

        file.Write(CheckBoxHighPower.Checked & vbNewLine)
        file.Write(CheckBoxMediumPower.Checked & vbNewLine)
        file.Write(CheckBoxLowPower.Checked & vbNewLine)
        file.Write(CheckBoxStandardPower.Checked & vbNewLine)

        file.Write(CheckBoxTurbo.Checked & vbNewLine)
        file.Write(CheckBoxNonTurbo.Checked & vbNewLine)

        file.Write(CheckBox3x00Devices.Checked & vbNewLine)
        file.Write(CheckBox3x00Interfaces.Checked & vbNewLine)
        file.Write(CheckBox3x000Devices.Checked & vbNewLine)
        file.Write(CheckBox3x000Interfaces.Checked & vbNewLine)

        file.Write(CheckBoxVoice.Checked & vbNewLine)

        file.Write(RadioButtonTiered.Checked & vbNewLine)
        file.Write(RadioButtonFlat.Checked & vbNewLine)

    End Sub

    ''' <summary>
    ''' Relies on implicit string to Boolean conversion; a line that isn't a Boolean string throws,
    ''' leaving the controls before it already set. Each changed value raises CheckedChanged, which
    ''' re-enables the save defaults button.
    ''' </summary>
    Public Sub readLoopOptions(ByRef file As System.IO.StreamReader)
        CheckBoxS3Devices.Checked = file.ReadLine()
        CheckBoxS3pt23Devices.Checked = file.ReadLine()
        CheckBoxS4Devices.Checked = file.ReadLine()
        CheckBoxS4pt23Devices.Checked = file.ReadLine()
        CheckBoxS4Interfaces.Checked = file.ReadLine()

        CheckBoxHighPower.Checked = file.ReadLine()
        CheckBoxMediumPower.Checked = file.ReadLine()
        CheckBoxLowPower.Checked = file.ReadLine()
        CheckBoxStandardPower.Checked = file.ReadLine()

        CheckBoxTurbo.Checked = file.ReadLine()
        CheckBoxNonTurbo.Checked = file.ReadLine()

        CheckBox3x00Devices.Checked = file.ReadLine()
        CheckBox3x00Interfaces.Checked = file.ReadLine()
        CheckBox3x000Devices.Checked = file.ReadLine()
        CheckBox3x000Interfaces.Checked = file.ReadLine()

        CheckBoxVoice.Checked = file.ReadLine()

        RadioButtonTiered.Checked = file.ReadLine()
        RadioButtonFlat.Checked = file.ReadLine()
    End Sub

    Public Sub loadLoopOptionDefaults()
        Try
            Dim file As IO.StreamReader
            file = New IO.StreamReader(Application.StartupPath & "\loopOptions.cfg")
            ' Skips the header line that ButtonSaveDefaults writes first.
            file.ReadLine()
            readLoopOptions(file)
            file.Close()
        Catch
            ' A missing or unreadable file, or a bad line, falls back to the built-in values,
            ' which set all eighteen controls and so overwrite any partly read ones.
            setLoopOptionDefaults()
        End Try
    End Sub

    Private Sub ButtonSaveDefaults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSaveDefaults.Click
        Dim writer As System.IO.StreamWriter
        ' make a default configuration file
        Try
            writer = New System.IO.StreamWriter(Application.StartupPath & "\loopOptions.cfg")
            writer.WriteLine("File controls loop tree view display options")
            writeLoopOptions(writer)
            writer.Close()
            ' Stays disabled until an option changes again, showing that the file matches the
            ' form.
            ButtonSaveDefaults.Enabled = False
            MsgBox("Treeview settings saved", MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, "Treeview Management")
        Catch ex As Exception
            MsgBox("Treeview settings not saved - " & ex.Message, MsgBoxStyle.OkOnly Or MsgBoxStyle.Exclamation, "Treeview Management")
        End Try
    End Sub

    Private Sub ButtonDefaults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDefaults.Click
        setLoopOptionDefaults()
    End Sub
    ''' <summary>
    ''' Sets the form only; the file keeps its old contents until Save Defaults is clicked.
    ''' </summary>
    Private Sub setLoopOptionDefaults()
        CheckBoxS3Devices.Checked = True
        CheckBoxS3pt23Devices.Checked = True
        CheckBoxS4Devices.Checked = True
        CheckBoxS4pt23Devices.Checked = True
        CheckBoxS4Interfaces.Checked = True

        CheckBoxHighPower.Checked = True
        CheckBoxMediumPower.Checked = False
        CheckBoxLowPower.Checked = False
        CheckBoxStandardPower.Checked = True

        CheckBoxTurbo.Checked = False
        CheckBoxNonTurbo.Checked = True

        CheckBox3x00Devices.Checked = False
        CheckBox3x00Interfaces.Checked = False
        CheckBox3x000Devices.Checked = False
        CheckBox3x000Interfaces.Checked = False

        CheckBoxVoice.Checked = False

        RadioButtonTiered.Checked = True
        RadioButtonFlat.Checked = False

    End Sub

    ''' <summary>
    ''' CheckedChanged fires only when a value actually changes, including changes made by
    ''' readLoopOptions and setLoopOptionDefaults.
    ''' </summary>
    Private Sub CheckBoxS3Devices_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxS4pt23Devices.CheckedChanged, CheckBoxS3pt23Devices.CheckedChanged, CheckBoxS4Devices.CheckedChanged, CheckBoxS4Interfaces.CheckedChanged, CheckBoxS3Devices.CheckedChanged, CheckBox3x00Devices.CheckedChanged, CheckBox3x00Interfaces.CheckedChanged, CheckBox3x000Interfaces.CheckedChanged, CheckBox3x000Devices.CheckedChanged, CheckBoxHighPower.CheckedChanged, CheckBoxMediumPower.CheckedChanged, CheckBoxLowPower.CheckedChanged, CheckBoxStandardPower.CheckedChanged, CheckBoxVoice.CheckedChanged, CheckBoxNonTurbo.CheckedChanged, CheckBoxTurbo.CheckedChanged, RadioButtonFlat.CheckedChanged
        ButtonSaveDefaults.Enabled = True
    End Sub
End Class
