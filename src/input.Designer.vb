<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class input
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(input))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.GroupBoxDeviceCount = New System.Windows.Forms.GroupBox()
        Me.ButtonDown = New System.Windows.Forms.Button()
        Me.ButtonUp = New System.Windows.Forms.Button()
        Me.ButtonHundredsDown = New System.Windows.Forms.Button()
        Me.ButtonHundredsUp = New System.Windows.Forms.Button()
        Me.TextBoxHundreds = New System.Windows.Forms.TextBox()
        Me.ButtonUnitsDown = New System.Windows.Forms.Button()
        Me.ButtonTensDown = New System.Windows.Forms.Button()
        Me.ButtonUnitsUp = New System.Windows.Forms.Button()
        Me.ButtonTensUp = New System.Windows.Forms.Button()
        Me.TextBoxUnits = New System.Windows.Forms.TextBox()
        Me.TextBoxTens = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.LabelRemain = New System.Windows.Forms.Label()
        Me.GroupBoxProgressBar = New System.Windows.Forms.GroupBox()
        Me.ProgressBarAlarmLoad = New System.Windows.Forms.ProgressBar()
        Me.ToolTipInput = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LabelDeviceConstraint = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.LabelBreakerConstraint = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.LabelCurrentConstraint = New System.Windows.Forms.Label()
        Me.LabelDeviceDescription = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lblQCurrent = New System.Windows.Forms.Label()
        Me.lblQuiescentCurrentText = New System.Windows.Forms.Label()
        Me.lblACurrent = New System.Windows.Forms.Label()
        Me.lblAlarmCurrentText = New System.Windows.Forms.Label()
        Me.PictureBoxClassification = New System.Windows.Forms.PictureBox()
        Me.LabelClassification = New System.Windows.Forms.Label()
        Me.GroupBoxPSU = New System.Windows.Forms.GroupBox()
        Me.ProgressBarPSULoopLoad = New System.Windows.Forms.ProgressBar()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBoxDeviceCount.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBoxProgressBar.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.PictureBoxClassification, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxPSU.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(167, 376)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(168, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Abort
        Me.Cancel_Button.Location = New System.Drawing.Point(92, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(8, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'GroupBoxDeviceCount
        '
        Me.GroupBoxDeviceCount.Controls.Add(Me.ButtonDown)
        Me.GroupBoxDeviceCount.Controls.Add(Me.ButtonUp)
        Me.GroupBoxDeviceCount.Controls.Add(Me.ButtonHundredsDown)
        Me.GroupBoxDeviceCount.Controls.Add(Me.ButtonHundredsUp)
        Me.GroupBoxDeviceCount.Controls.Add(Me.TextBoxHundreds)
        Me.GroupBoxDeviceCount.Controls.Add(Me.ButtonUnitsDown)
        Me.GroupBoxDeviceCount.Controls.Add(Me.ButtonTensDown)
        Me.GroupBoxDeviceCount.Controls.Add(Me.ButtonUnitsUp)
        Me.GroupBoxDeviceCount.Controls.Add(Me.ButtonTensUp)
        Me.GroupBoxDeviceCount.Controls.Add(Me.TextBoxUnits)
        Me.GroupBoxDeviceCount.Controls.Add(Me.TextBoxTens)
        Me.GroupBoxDeviceCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxDeviceCount.Location = New System.Drawing.Point(12, 122)
        Me.GroupBoxDeviceCount.Name = "GroupBoxDeviceCount"
        Me.GroupBoxDeviceCount.Size = New System.Drawing.Size(235, 116)
        Me.GroupBoxDeviceCount.TabIndex = 15
        Me.GroupBoxDeviceCount.TabStop = False
        Me.GroupBoxDeviceCount.Text = "Enter device count"
        '
        'ButtonDown
        '
        Me.ButtonDown.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.ButtonDown.Location = New System.Drawing.Point(35, 49)
        Me.ButtonDown.Name = "ButtonDown"
        Me.ButtonDown.Size = New System.Drawing.Size(31, 23)
        Me.ButtonDown.TabIndex = 26
        Me.ButtonDown.Text = "<"
        Me.ButtonDown.UseVisualStyleBackColor = True
        '
        'ButtonUp
        '
        Me.ButtonUp.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.ButtonUp.Location = New System.Drawing.Point(169, 49)
        Me.ButtonUp.Name = "ButtonUp"
        Me.ButtonUp.Size = New System.Drawing.Size(31, 23)
        Me.ButtonUp.TabIndex = 25
        Me.ButtonUp.Text = ">"
        Me.ButtonUp.UseVisualStyleBackColor = True
        '
        'ButtonHundredsDown
        '
        Me.ButtonHundredsDown.Location = New System.Drawing.Point(72, 78)
        Me.ButtonHundredsDown.Name = "ButtonHundredsDown"
        Me.ButtonHundredsDown.Size = New System.Drawing.Size(31, 23)
        Me.ButtonHundredsDown.TabIndex = 24
        Me.ButtonHundredsDown.Text = "-"
        Me.ButtonHundredsDown.UseVisualStyleBackColor = True
        '
        'ButtonHundredsUp
        '
        Me.ButtonHundredsUp.Location = New System.Drawing.Point(72, 20)
        Me.ButtonHundredsUp.Name = "ButtonHundredsUp"
        Me.ButtonHundredsUp.Size = New System.Drawing.Size(31, 23)
        Me.ButtonHundredsUp.TabIndex = 23
        Me.ButtonHundredsUp.Text = "+"
        Me.ButtonHundredsUp.UseVisualStyleBackColor = True
        '
        'TextBoxHundreds
        '
        Me.TextBoxHundreds.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxHundreds.Location = New System.Drawing.Point(72, 43)
        Me.TextBoxHundreds.Name = "TextBoxHundreds"
        Me.TextBoxHundreds.ReadOnly = True
        Me.TextBoxHundreds.Size = New System.Drawing.Size(31, 35)
        Me.TextBoxHundreds.TabIndex = 22
        Me.TextBoxHundreds.Text = "0"
        Me.TextBoxHundreds.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ButtonUnitsDown
        '
        Me.ButtonUnitsDown.Location = New System.Drawing.Point(132, 78)
        Me.ButtonUnitsDown.Name = "ButtonUnitsDown"
        Me.ButtonUnitsDown.Size = New System.Drawing.Size(31, 23)
        Me.ButtonUnitsDown.TabIndex = 21
        Me.ButtonUnitsDown.Text = "-"
        Me.ButtonUnitsDown.UseVisualStyleBackColor = True
        '
        'ButtonTensDown
        '
        Me.ButtonTensDown.Location = New System.Drawing.Point(102, 78)
        Me.ButtonTensDown.Name = "ButtonTensDown"
        Me.ButtonTensDown.Size = New System.Drawing.Size(31, 23)
        Me.ButtonTensDown.TabIndex = 20
        Me.ButtonTensDown.Text = "-"
        Me.ButtonTensDown.UseVisualStyleBackColor = True
        '
        'ButtonUnitsUp
        '
        Me.ButtonUnitsUp.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.ButtonUnitsUp.Location = New System.Drawing.Point(132, 20)
        Me.ButtonUnitsUp.Name = "ButtonUnitsUp"
        Me.ButtonUnitsUp.Size = New System.Drawing.Size(31, 23)
        Me.ButtonUnitsUp.TabIndex = 19
        Me.ButtonUnitsUp.Text = "+"
        Me.ButtonUnitsUp.UseVisualStyleBackColor = True
        '
        'ButtonTensUp
        '
        Me.ButtonTensUp.Location = New System.Drawing.Point(102, 20)
        Me.ButtonTensUp.Name = "ButtonTensUp"
        Me.ButtonTensUp.Size = New System.Drawing.Size(31, 23)
        Me.ButtonTensUp.TabIndex = 18
        Me.ButtonTensUp.Text = "+"
        Me.ButtonTensUp.UseVisualStyleBackColor = True
        '
        'TextBoxUnits
        '
        Me.TextBoxUnits.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxUnits.Location = New System.Drawing.Point(132, 43)
        Me.TextBoxUnits.Name = "TextBoxUnits"
        Me.TextBoxUnits.ReadOnly = True
        Me.TextBoxUnits.Size = New System.Drawing.Size(31, 35)
        Me.TextBoxUnits.TabIndex = 17
        Me.TextBoxUnits.Text = "0"
        Me.TextBoxUnits.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBoxTens
        '
        Me.TextBoxTens.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxTens.Location = New System.Drawing.Point(102, 43)
        Me.TextBoxTens.Name = "TextBoxTens"
        Me.TextBoxTens.ReadOnly = True
        Me.TextBoxTens.Size = New System.Drawing.Size(31, 35)
        Me.TextBoxTens.TabIndex = 16
        Me.TextBoxTens.Text = "0"
        Me.TextBoxTens.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.LabelRemain)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(252, 183)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(235, 55)
        Me.GroupBox3.TabIndex = 17
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Remaining loop space"
        '
        'LabelRemain
        '
        Me.LabelRemain.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRemain.Location = New System.Drawing.Point(6, 16)
        Me.LabelRemain.Name = "LabelRemain"
        Me.LabelRemain.Size = New System.Drawing.Size(223, 32)
        Me.LabelRemain.TabIndex = 2
        Me.LabelRemain.Text = "LabelRemain"
        Me.LabelRemain.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBoxProgressBar
        '
        Me.GroupBoxProgressBar.Controls.Add(Me.ProgressBarAlarmLoad)
        Me.GroupBoxProgressBar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxProgressBar.Location = New System.Drawing.Point(12, 306)
        Me.GroupBoxProgressBar.Name = "GroupBoxProgressBar"
        Me.GroupBoxProgressBar.Size = New System.Drawing.Size(234, 64)
        Me.GroupBoxProgressBar.TabIndex = 18
        Me.GroupBoxProgressBar.TabStop = False
        Me.GroupBoxProgressBar.Text = "Loop alarm load"
        '
        'ProgressBarAlarmLoad
        '
        Me.ProgressBarAlarmLoad.Location = New System.Drawing.Point(11, 23)
        Me.ProgressBarAlarmLoad.Name = "ProgressBarAlarmLoad"
        Me.ProgressBarAlarmLoad.Size = New System.Drawing.Size(212, 19)
        Me.ProgressBarAlarmLoad.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.LabelDeviceConstraint)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(253, 122)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(235, 55)
        Me.GroupBox1.TabIndex = 19
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Device absolute maximum"
        '
        'LabelDeviceConstraint
        '
        Me.LabelDeviceConstraint.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDeviceConstraint.Location = New System.Drawing.Point(6, 16)
        Me.LabelDeviceConstraint.Name = "LabelDeviceConstraint"
        Me.LabelDeviceConstraint.Size = New System.Drawing.Size(223, 32)
        Me.LabelDeviceConstraint.TabIndex = 2
        Me.LabelDeviceConstraint.Text = "LabelDeviceConstraint"
        Me.LabelDeviceConstraint.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.LabelBreakerConstraint)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(253, 244)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(235, 55)
        Me.GroupBox4.TabIndex = 20
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Topology limit"
        '
        'LabelBreakerConstraint
        '
        Me.LabelBreakerConstraint.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelBreakerConstraint.Location = New System.Drawing.Point(6, 17)
        Me.LabelBreakerConstraint.Name = "LabelBreakerConstraint"
        Me.LabelBreakerConstraint.Size = New System.Drawing.Size(223, 32)
        Me.LabelBreakerConstraint.TabIndex = 1
        Me.LabelBreakerConstraint.Text = "LabelBreakerConstraint"
        Me.LabelBreakerConstraint.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.LabelCurrentConstraint)
        Me.GroupBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(12, 244)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(235, 56)
        Me.GroupBox5.TabIndex = 21
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Device maximum due to current"
        '
        'LabelCurrentConstraint
        '
        Me.LabelCurrentConstraint.BackColor = System.Drawing.SystemColors.Control
        Me.LabelCurrentConstraint.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCurrentConstraint.Location = New System.Drawing.Point(6, 17)
        Me.LabelCurrentConstraint.Name = "LabelCurrentConstraint"
        Me.LabelCurrentConstraint.Size = New System.Drawing.Size(223, 32)
        Me.LabelCurrentConstraint.TabIndex = 1
        Me.LabelCurrentConstraint.Text = "LabelCurrentConstraint"
        Me.LabelCurrentConstraint.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelDeviceDescription
        '
        Me.LabelDeviceDescription.AutoSize = True
        Me.LabelDeviceDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDeviceDescription.Location = New System.Drawing.Point(8, 25)
        Me.LabelDeviceDescription.Name = "LabelDeviceDescription"
        Me.LabelDeviceDescription.Size = New System.Drawing.Size(142, 13)
        Me.LabelDeviceDescription.TabIndex = 22
        Me.LabelDeviceDescription.Text = "LabelDeviceDescription"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lblQCurrent)
        Me.GroupBox2.Controls.Add(Me.lblQuiescentCurrentText)
        Me.GroupBox2.Controls.Add(Me.lblACurrent)
        Me.GroupBox2.Controls.Add(Me.lblAlarmCurrentText)
        Me.GroupBox2.Controls.Add(Me.PictureBoxClassification)
        Me.GroupBox2.Controls.Add(Me.LabelClassification)
        Me.GroupBox2.Controls.Add(Me.LabelDeviceDescription)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(476, 104)
        Me.GroupBox2.TabIndex = 23
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Device description, class && currents"
        '
        'lblQCurrent
        '
        Me.lblQCurrent.AutoSize = True
        Me.lblQCurrent.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQCurrent.Location = New System.Drawing.Point(123, 77)
        Me.lblQCurrent.Name = "lblQCurrent"
        Me.lblQCurrent.Size = New System.Drawing.Size(70, 13)
        Me.lblQCurrent.TabIndex = 31
        Me.lblQCurrent.Text = "lblQCurrent"
        '
        'lblQuiescentCurrentText
        '
        Me.lblQuiescentCurrentText.AutoSize = True
        Me.lblQuiescentCurrentText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQuiescentCurrentText.Location = New System.Drawing.Point(8, 77)
        Me.lblQuiescentCurrentText.Name = "lblQuiescentCurrentText"
        Me.lblQuiescentCurrentText.Size = New System.Drawing.Size(109, 13)
        Me.lblQuiescentCurrentText.TabIndex = 30
        Me.lblQuiescentCurrentText.Text = "Quiescent Current"
        '
        'lblACurrent
        '
        Me.lblACurrent.AutoSize = True
        Me.lblACurrent.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblACurrent.Location = New System.Drawing.Point(337, 77)
        Me.lblACurrent.Name = "lblACurrent"
        Me.lblACurrent.Size = New System.Drawing.Size(69, 13)
        Me.lblACurrent.TabIndex = 29
        Me.lblACurrent.Text = "lblACurrent"
        '
        'lblAlarmCurrentText
        '
        Me.lblAlarmCurrentText.AutoSize = True
        Me.lblAlarmCurrentText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAlarmCurrentText.Location = New System.Drawing.Point(248, 77)
        Me.lblAlarmCurrentText.Name = "lblAlarmCurrentText"
        Me.lblAlarmCurrentText.Size = New System.Drawing.Size(83, 13)
        Me.lblAlarmCurrentText.TabIndex = 28
        Me.lblAlarmCurrentText.Text = "Alarm Current"
        '
        'PictureBoxClassification
        '
        Me.PictureBoxClassification.Location = New System.Drawing.Point(11, 50)
        Me.PictureBoxClassification.Name = "PictureBoxClassification"
        Me.PictureBoxClassification.Size = New System.Drawing.Size(16, 16)
        Me.PictureBoxClassification.TabIndex = 27
        Me.PictureBoxClassification.TabStop = False
        '
        'LabelClassification
        '
        Me.LabelClassification.AutoSize = True
        Me.LabelClassification.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelClassification.Location = New System.Drawing.Point(28, 51)
        Me.LabelClassification.Name = "LabelClassification"
        Me.LabelClassification.Size = New System.Drawing.Size(113, 13)
        Me.LabelClassification.TabIndex = 26
        Me.LabelClassification.Text = "LabelClassification"
        '
        'GroupBoxPSU
        '
        Me.GroupBoxPSU.Controls.Add(Me.ProgressBarPSULoopLoad)
        Me.GroupBoxPSU.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxPSU.Location = New System.Drawing.Point(253, 306)
        Me.GroupBoxPSU.Name = "GroupBoxPSU"
        Me.GroupBoxPSU.Size = New System.Drawing.Size(234, 64)
        Me.GroupBoxPSU.TabIndex = 24
        Me.GroupBoxPSU.TabStop = False
        Me.GroupBoxPSU.Text = "PSU combined loop load"
        '
        'ProgressBarPSULoopLoad
        '
        Me.ProgressBarPSULoopLoad.Location = New System.Drawing.Point(11, 23)
        Me.ProgressBarPSULoopLoad.Name = "ProgressBarPSULoopLoad"
        Me.ProgressBarPSULoopLoad.Size = New System.Drawing.Size(213, 19)
        Me.ProgressBarPSULoopLoad.TabIndex = 0
        '
        'input
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(499, 412)
        Me.Controls.Add(Me.GroupBoxPSU)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBoxProgressBar)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBoxDeviceCount)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "input"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Input Device Count"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBoxDeviceCount.ResumeLayout(False)
        Me.GroupBoxDeviceCount.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBoxProgressBar.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.PictureBoxClassification, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxPSU.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents GroupBoxDeviceCount As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonHundredsDown As System.Windows.Forms.Button
    Friend WithEvents ButtonHundredsUp As System.Windows.Forms.Button
    Friend WithEvents TextBoxHundreds As System.Windows.Forms.TextBox
    Friend WithEvents ButtonUnitsDown As System.Windows.Forms.Button
    Friend WithEvents ButtonTensDown As System.Windows.Forms.Button
    Friend WithEvents ButtonUnitsUp As System.Windows.Forms.Button
    Friend WithEvents ButtonTensUp As System.Windows.Forms.Button
    Friend WithEvents TextBoxUnits As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxTens As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelRemain As System.Windows.Forms.Label
    Friend WithEvents GroupBoxProgressBar As System.Windows.Forms.GroupBox
    Friend WithEvents ProgressBarAlarmLoad As System.Windows.Forms.ProgressBar
    Friend WithEvents ButtonDown As System.Windows.Forms.Button
    Friend WithEvents ButtonUp As System.Windows.Forms.Button
    Friend WithEvents ToolTipInput As System.Windows.Forms.ToolTip
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelDeviceConstraint As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelBreakerConstraint As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelCurrentConstraint As System.Windows.Forms.Label
    Friend WithEvents LabelDeviceDescription As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelClassification As System.Windows.Forms.Label
    Friend WithEvents PictureBoxClassification As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBoxPSU As System.Windows.Forms.GroupBox
    Friend WithEvents ProgressBarPSULoopLoad As System.Windows.Forms.ProgressBar
    Friend WithEvents lblQCurrent As System.Windows.Forms.Label
    Friend WithEvents lblQuiescentCurrentText As System.Windows.Forms.Label
    Friend WithEvents lblACurrent As System.Windows.Forms.Label
    Friend WithEvents lblAlarmCurrentText As System.Windows.Forms.Label

End Class
