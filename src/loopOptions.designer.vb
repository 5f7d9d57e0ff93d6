<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class loopOptions
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(loopOptions))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.CheckBoxS4Interfaces = New System.Windows.Forms.CheckBox()
        Me.CheckBoxS4Devices = New System.Windows.Forms.CheckBox()
        Me.CheckBoxS4pt23Devices = New System.Windows.Forms.CheckBox()
        Me.CheckBoxS3Devices = New System.Windows.Forms.CheckBox()
        Me.CheckBoxS3pt23Devices = New System.Windows.Forms.CheckBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.CheckBoxVoice = New System.Windows.Forms.CheckBox()
        Me.CheckBox3x000Interfaces = New System.Windows.Forms.CheckBox()
        Me.CheckBox3x00Interfaces = New System.Windows.Forms.CheckBox()
        Me.CheckBox3x00Devices = New System.Windows.Forms.CheckBox()
        Me.CheckBox3x000Devices = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.CheckBoxNonTurbo = New System.Windows.Forms.CheckBox()
        Me.CheckBoxTurbo = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.CheckBoxStandardPower = New System.Windows.Forms.CheckBox()
        Me.CheckBoxLowPower = New System.Windows.Forms.CheckBox()
        Me.CheckBoxMediumPower = New System.Windows.Forms.CheckBox()
        Me.CheckBoxHighPower = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ButtonApply = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.ButtonSaveDefaults = New System.Windows.Forms.Button()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.RadioButtonFlat = New System.Windows.Forms.RadioButton()
        Me.RadioButtonTiered = New System.Windows.Forms.RadioButton()
        Me.ButtonDefaults = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.GroupBox5)
        Me.GroupBox1.Controls.Add(Me.GroupBox4)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Location = New System.Drawing.Point(15, 102)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(359, 339)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Device Types to Show"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(14, 316)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(228, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Note: * Not supported on EN54pt23 loop cards"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.CheckBoxS4Interfaces)
        Me.GroupBox5.Controls.Add(Me.CheckBoxS4Devices)
        Me.GroupBox5.Controls.Add(Me.CheckBoxS4pt23Devices)
        Me.GroupBox5.Controls.Add(Me.CheckBoxS3Devices)
        Me.GroupBox5.Controls.Add(Me.CheckBoxS3pt23Devices)
        Me.GroupBox5.Location = New System.Drawing.Point(15, 19)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(162, 152)
        Me.GroupBox5.TabIndex = 7
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Current Products"
        '
        'CheckBoxS4Interfaces
        '
        Me.CheckBoxS4Interfaces.AutoSize = True
        Me.CheckBoxS4Interfaces.Checked = True
        Me.CheckBoxS4Interfaces.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxS4Interfaces.Location = New System.Drawing.Point(14, 121)
        Me.CheckBoxS4Interfaces.Name = "CheckBoxS4Interfaces"
        Me.CheckBoxS4Interfaces.Size = New System.Drawing.Size(109, 17)
        Me.CheckBoxS4Interfaces.TabIndex = 7
        Me.CheckBoxS4Interfaces.Text = "SQuad Interfaces"
        Me.CheckBoxS4Interfaces.UseVisualStyleBackColor = True
        '
        'CheckBoxS4Devices
        '
        Me.CheckBoxS4Devices.AutoSize = True
        Me.CheckBoxS4Devices.Checked = True
        Me.CheckBoxS4Devices.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxS4Devices.Location = New System.Drawing.Point(14, 75)
        Me.CheckBoxS4Devices.Name = "CheckBoxS4Devices"
        Me.CheckBoxS4Devices.Size = New System.Drawing.Size(101, 17)
        Me.CheckBoxS4Devices.TabIndex = 4
        Me.CheckBoxS4Devices.Text = "SQuad Devices"
        Me.CheckBoxS4Devices.UseVisualStyleBackColor = True
        '
        'CheckBoxS4pt23Devices
        '
        Me.CheckBoxS4pt23Devices.AutoSize = True
        Me.CheckBoxS4pt23Devices.Checked = True
        Me.CheckBoxS4pt23Devices.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxS4pt23Devices.Location = New System.Drawing.Point(14, 98)
        Me.CheckBoxS4pt23Devices.Name = "CheckBoxS4pt23Devices"
        Me.CheckBoxS4pt23Devices.Size = New System.Drawing.Size(125, 17)
        Me.CheckBoxS4pt23Devices.TabIndex = 5
        Me.CheckBoxS4pt23Devices.Text = "SQuad pt23 Devices"
        Me.CheckBoxS4pt23Devices.UseVisualStyleBackColor = True
        '
        'CheckBoxS3Devices
        '
        Me.CheckBoxS3Devices.AutoSize = True
        Me.CheckBoxS3Devices.Checked = True
        Me.CheckBoxS3Devices.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxS3Devices.Location = New System.Drawing.Point(14, 29)
        Me.CheckBoxS3Devices.Name = "CheckBoxS3Devices"
        Me.CheckBoxS3Devices.Size = New System.Drawing.Size(105, 17)
        Me.CheckBoxS3Devices.TabIndex = 2
        Me.CheckBoxS3Devices.Text = "Scubed Devices"
        Me.CheckBoxS3Devices.UseVisualStyleBackColor = True
        '
        'CheckBoxS3pt23Devices
        '
        Me.CheckBoxS3pt23Devices.AutoSize = True
        Me.CheckBoxS3pt23Devices.Checked = True
        Me.CheckBoxS3pt23Devices.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxS3pt23Devices.Location = New System.Drawing.Point(14, 52)
        Me.CheckBoxS3pt23Devices.Name = "CheckBoxS3pt23Devices"
        Me.CheckBoxS3pt23Devices.Size = New System.Drawing.Size(129, 17)
        Me.CheckBoxS3pt23Devices.TabIndex = 3
        Me.CheckBoxS3pt23Devices.Text = "Scubed pt23 Devices"
        Me.CheckBoxS3pt23Devices.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.CheckBoxVoice)
        Me.GroupBox4.Controls.Add(Me.CheckBox3x000Interfaces)
        Me.GroupBox4.Controls.Add(Me.CheckBox3x00Interfaces)
        Me.GroupBox4.Controls.Add(Me.CheckBox3x00Devices)
        Me.GroupBox4.Controls.Add(Me.CheckBox3x000Devices)
        Me.GroupBox4.Location = New System.Drawing.Point(183, 19)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(162, 152)
        Me.GroupBox4.TabIndex = 6
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Legacy"
        '
        'CheckBoxVoice
        '
        Me.CheckBoxVoice.AutoSize = True
        Me.CheckBoxVoice.Location = New System.Drawing.Point(14, 121)
        Me.CheckBoxVoice.Name = "CheckBoxVoice"
        Me.CheckBoxVoice.Size = New System.Drawing.Size(53, 17)
        Me.CheckBoxVoice.TabIndex = 4
        Me.CheckBoxVoice.Text = "Voice"
        Me.CheckBoxVoice.UseVisualStyleBackColor = True
        '
        'CheckBox3x000Interfaces
        '
        Me.CheckBox3x000Interfaces.AutoSize = True
        Me.CheckBox3x000Interfaces.Location = New System.Drawing.Point(14, 98)
        Me.CheckBox3x000Interfaces.Name = "CheckBox3x000Interfaces"
        Me.CheckBox3x000Interfaces.Size = New System.Drawing.Size(105, 17)
        Me.CheckBox3x000Interfaces.TabIndex = 3
        Me.CheckBox3x000Interfaces.Text = "3x000 Interfaces"
        Me.CheckBox3x000Interfaces.UseVisualStyleBackColor = True
        '
        'CheckBox3x00Interfaces
        '
        Me.CheckBox3x00Interfaces.AutoSize = True
        Me.CheckBox3x00Interfaces.Location = New System.Drawing.Point(14, 50)
        Me.CheckBox3x00Interfaces.Name = "CheckBox3x00Interfaces"
        Me.CheckBox3x00Interfaces.Size = New System.Drawing.Size(103, 17)
        Me.CheckBox3x00Interfaces.TabIndex = 2
        Me.CheckBox3x00Interfaces.Text = "3x00 Interfaces*"
        Me.CheckBox3x00Interfaces.UseVisualStyleBackColor = True
        '
        'CheckBox3x00Devices
        '
        Me.CheckBox3x00Devices.AutoSize = True
        Me.CheckBox3x00Devices.Location = New System.Drawing.Point(14, 27)
        Me.CheckBox3x00Devices.Name = "CheckBox3x00Devices"
        Me.CheckBox3x00Devices.Size = New System.Drawing.Size(95, 17)
        Me.CheckBox3x00Devices.TabIndex = 0
        Me.CheckBox3x00Devices.Text = "3x00 Devices*"
        Me.CheckBox3x00Devices.UseVisualStyleBackColor = True
        '
        'CheckBox3x000Devices
        '
        Me.CheckBox3x000Devices.AutoSize = True
        Me.CheckBox3x000Devices.Location = New System.Drawing.Point(14, 73)
        Me.CheckBox3x000Devices.Name = "CheckBox3x000Devices"
        Me.CheckBox3x000Devices.Size = New System.Drawing.Size(97, 17)
        Me.CheckBox3x000Devices.TabIndex = 1
        Me.CheckBox3x000Devices.Text = "3x000 Devices"
        Me.CheckBox3x000Devices.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.CheckBoxNonTurbo)
        Me.GroupBox3.Controls.Add(Me.CheckBoxTurbo)
        Me.GroupBox3.Location = New System.Drawing.Point(183, 177)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(162, 130)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Sounder Types to Show"
        '
        'CheckBoxNonTurbo
        '
        Me.CheckBoxNonTurbo.AutoSize = True
        Me.CheckBoxNonTurbo.Checked = True
        Me.CheckBoxNonTurbo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxNonTurbo.Location = New System.Drawing.Point(19, 57)
        Me.CheckBoxNonTurbo.Name = "CheckBoxNonTurbo"
        Me.CheckBoxNonTurbo.Size = New System.Drawing.Size(125, 17)
        Me.CheckBoxNonTurbo.TabIndex = 1
        Me.CheckBoxNonTurbo.Text = "Non Turbo Sounders"
        Me.CheckBoxNonTurbo.UseVisualStyleBackColor = True
        '
        'CheckBoxTurbo
        '
        Me.CheckBoxTurbo.AutoSize = True
        Me.CheckBoxTurbo.Checked = True
        Me.CheckBoxTurbo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxTurbo.Location = New System.Drawing.Point(19, 30)
        Me.CheckBoxTurbo.Name = "CheckBoxTurbo"
        Me.CheckBoxTurbo.Size = New System.Drawing.Size(97, 17)
        Me.CheckBoxTurbo.TabIndex = 0
        Me.CheckBoxTurbo.Text = "Turbo Sounder"
        Me.CheckBoxTurbo.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CheckBoxStandardPower)
        Me.GroupBox2.Controls.Add(Me.CheckBoxLowPower)
        Me.GroupBox2.Controls.Add(Me.CheckBoxMediumPower)
        Me.GroupBox2.Controls.Add(Me.CheckBoxHighPower)
        Me.GroupBox2.Location = New System.Drawing.Point(15, 177)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(162, 130)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Strobe Types to Show"
        '
        'CheckBoxStandardPower
        '
        Me.CheckBoxStandardPower.AutoSize = True
        Me.CheckBoxStandardPower.Location = New System.Drawing.Point(19, 100)
        Me.CheckBoxStandardPower.Name = "CheckBoxStandardPower"
        Me.CheckBoxStandardPower.Size = New System.Drawing.Size(102, 17)
        Me.CheckBoxStandardPower.TabIndex = 3
        Me.CheckBoxStandardPower.Text = "Standard Power"
        Me.CheckBoxStandardPower.UseVisualStyleBackColor = True
        '
        'CheckBoxLowPower
        '
        Me.CheckBoxLowPower.AutoSize = True
        Me.CheckBoxLowPower.Location = New System.Drawing.Point(18, 74)
        Me.CheckBoxLowPower.Name = "CheckBoxLowPower"
        Me.CheckBoxLowPower.Size = New System.Drawing.Size(79, 17)
        Me.CheckBoxLowPower.TabIndex = 2
        Me.CheckBoxLowPower.Text = "Low Power"
        Me.CheckBoxLowPower.UseVisualStyleBackColor = True
        '
        'CheckBoxMediumPower
        '
        Me.CheckBoxMediumPower.AutoSize = True
        Me.CheckBoxMediumPower.Location = New System.Drawing.Point(18, 48)
        Me.CheckBoxMediumPower.Name = "CheckBoxMediumPower"
        Me.CheckBoxMediumPower.Size = New System.Drawing.Size(96, 17)
        Me.CheckBoxMediumPower.TabIndex = 1
        Me.CheckBoxMediumPower.Text = "Medium Power"
        Me.CheckBoxMediumPower.UseVisualStyleBackColor = True
        '
        'CheckBoxHighPower
        '
        Me.CheckBoxHighPower.AutoSize = True
        Me.CheckBoxHighPower.Checked = True
        Me.CheckBoxHighPower.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxHighPower.Location = New System.Drawing.Point(18, 22)
        Me.CheckBoxHighPower.Name = "CheckBoxHighPower"
        Me.CheckBoxHighPower.Size = New System.Drawing.Size(81, 17)
        Me.CheckBoxHighPower.TabIndex = 0
        Me.CheckBoxHighPower.Text = "High Power"
        Me.CheckBoxHighPower.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(259, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Use these controls to customise the device tree view."
        '
        'ButtonApply
        '
        Me.ButtonApply.Location = New System.Drawing.Point(15, 447)
        Me.ButtonApply.Name = "ButtonApply"
        Me.ButtonApply.Size = New System.Drawing.Size(75, 23)
        Me.ButtonApply.TabIndex = 4
        Me.ButtonApply.Text = "Apply"
        Me.ButtonApply.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Location = New System.Drawing.Point(299, 447)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 5
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'ButtonSaveDefaults
        '
        Me.ButtonSaveDefaults.Location = New System.Drawing.Point(203, 447)
        Me.ButtonSaveDefaults.Name = "ButtonSaveDefaults"
        Me.ButtonSaveDefaults.Size = New System.Drawing.Size(75, 23)
        Me.ButtonSaveDefaults.TabIndex = 6
        Me.ButtonSaveDefaults.Text = "Save"
        Me.ButtonSaveDefaults.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.RadioButtonFlat)
        Me.GroupBox6.Controls.Add(Me.RadioButtonTiered)
        Me.GroupBox6.Location = New System.Drawing.Point(15, 36)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(359, 60)
        Me.GroupBox6.TabIndex = 7
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Tree View Style"
        '
        'RadioButtonFlat
        '
        Me.RadioButtonFlat.AutoSize = True
        Me.RadioButtonFlat.Location = New System.Drawing.Point(237, 26)
        Me.RadioButtonFlat.Name = "RadioButtonFlat"
        Me.RadioButtonFlat.Size = New System.Drawing.Size(42, 17)
        Me.RadioButtonFlat.TabIndex = 1
        Me.RadioButtonFlat.Text = "Flat"
        Me.RadioButtonFlat.UseVisualStyleBackColor = True
        '
        'RadioButtonTiered
        '
        Me.RadioButtonTiered.AutoSize = True
        Me.RadioButtonTiered.Checked = True
        Me.RadioButtonTiered.Location = New System.Drawing.Point(31, 26)
        Me.RadioButtonTiered.Name = "RadioButtonTiered"
        Me.RadioButtonTiered.Size = New System.Drawing.Size(55, 17)
        Me.RadioButtonTiered.TabIndex = 0
        Me.RadioButtonTiered.TabStop = True
        Me.RadioButtonTiered.Text = "Tiered"
        Me.RadioButtonTiered.UseVisualStyleBackColor = True
        '
        'ButtonDefaults
        '
        Me.ButtonDefaults.Location = New System.Drawing.Point(109, 447)
        Me.ButtonDefaults.Name = "ButtonDefaults"
        Me.ButtonDefaults.Size = New System.Drawing.Size(75, 23)
        Me.ButtonDefaults.TabIndex = 8
        Me.ButtonDefaults.Text = "Defaults"
        Me.ButtonDefaults.UseVisualStyleBackColor = True
        '
        'loopOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(386, 476)
        Me.Controls.Add(Me.ButtonDefaults)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.ButtonSaveDefaults)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonApply)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "loopOptions"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Loop Options - Tree View Management"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBoxS3Devices As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3x000Devices As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3x00Devices As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxS4pt23Devices As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxS4Devices As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxS3pt23Devices As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBoxLowPower As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxMediumPower As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxHighPower As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBoxNonTurbo As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxTurbo As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox3x000Interfaces As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3x00Interfaces As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBoxS4Interfaces As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxStandardPower As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonApply As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents ButtonSaveDefaults As System.Windows.Forms.Button
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButtonFlat As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonTiered As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBoxVoice As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonDefaults As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
