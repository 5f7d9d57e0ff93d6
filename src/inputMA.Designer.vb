<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class inputMA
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(inputMA))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.LabelMaximumCurrent = New System.Windows.Forms.Label()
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBoxDeviceCount.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(51, 205)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'LabelMaximumCurrent
        '
        Me.LabelMaximumCurrent.Location = New System.Drawing.Point(6, 120)
        Me.LabelMaximumCurrent.Name = "LabelMaximumCurrent"
        Me.LabelMaximumCurrent.Size = New System.Drawing.Size(213, 20)
        Me.LabelMaximumCurrent.TabIndex = 8
        Me.LabelMaximumCurrent.Text = "LabelMaximumCurrent"
        Me.LabelMaximumCurrent.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBoxDeviceCount
        '
        Me.GroupBoxDeviceCount.Controls.Add(Me.Label2)
        Me.GroupBoxDeviceCount.Controls.Add(Me.ButtonDown)
        Me.GroupBoxDeviceCount.Controls.Add(Me.LabelMaximumCurrent)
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
        Me.GroupBoxDeviceCount.Controls.Add(Me.Label1)
        Me.GroupBoxDeviceCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxDeviceCount.Location = New System.Drawing.Point(12, 12)
        Me.GroupBoxDeviceCount.Name = "GroupBoxDeviceCount"
        Me.GroupBoxDeviceCount.Size = New System.Drawing.Size(225, 187)
        Me.GroupBoxDeviceCount.TabIndex = 17
        Me.GroupBoxDeviceCount.TabStop = False
        Me.GroupBoxDeviceCount.Text = "Enter circuit current"
        '
        'ButtonDown
        '
        Me.ButtonDown.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.ButtonDown.Location = New System.Drawing.Point(27, 65)
        Me.ButtonDown.Name = "ButtonDown"
        Me.ButtonDown.Size = New System.Drawing.Size(31, 23)
        Me.ButtonDown.TabIndex = 26
        Me.ButtonDown.Text = "<"
        Me.ButtonDown.UseVisualStyleBackColor = True
        '
        'ButtonUp
        '
        Me.ButtonUp.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.ButtonUp.Location = New System.Drawing.Point(161, 65)
        Me.ButtonUp.Name = "ButtonUp"
        Me.ButtonUp.Size = New System.Drawing.Size(31, 23)
        Me.ButtonUp.TabIndex = 25
        Me.ButtonUp.Text = ">"
        Me.ButtonUp.UseVisualStyleBackColor = True
        '
        'ButtonHundredsDown
        '
        Me.ButtonHundredsDown.Location = New System.Drawing.Point(64, 94)
        Me.ButtonHundredsDown.Name = "ButtonHundredsDown"
        Me.ButtonHundredsDown.Size = New System.Drawing.Size(31, 23)
        Me.ButtonHundredsDown.TabIndex = 24
        Me.ButtonHundredsDown.Text = "-"
        Me.ButtonHundredsDown.UseVisualStyleBackColor = True
        '
        'ButtonHundredsUp
        '
        Me.ButtonHundredsUp.Location = New System.Drawing.Point(64, 36)
        Me.ButtonHundredsUp.Name = "ButtonHundredsUp"
        Me.ButtonHundredsUp.Size = New System.Drawing.Size(31, 23)
        Me.ButtonHundredsUp.TabIndex = 23
        Me.ButtonHundredsUp.Text = "+"
        Me.ButtonHundredsUp.UseVisualStyleBackColor = True
        '
        'TextBoxHundreds
        '
        Me.TextBoxHundreds.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxHundreds.Location = New System.Drawing.Point(64, 59)
        Me.TextBoxHundreds.Name = "TextBoxHundreds"
        Me.TextBoxHundreds.ReadOnly = True
        Me.TextBoxHundreds.Size = New System.Drawing.Size(31, 35)
        Me.TextBoxHundreds.TabIndex = 22
        Me.TextBoxHundreds.Text = "0"
        Me.TextBoxHundreds.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ButtonUnitsDown
        '
        Me.ButtonUnitsDown.Location = New System.Drawing.Point(124, 94)
        Me.ButtonUnitsDown.Name = "ButtonUnitsDown"
        Me.ButtonUnitsDown.Size = New System.Drawing.Size(31, 23)
        Me.ButtonUnitsDown.TabIndex = 21
        Me.ButtonUnitsDown.Text = "-"
        Me.ButtonUnitsDown.UseVisualStyleBackColor = True
        '
        'ButtonTensDown
        '
        Me.ButtonTensDown.Location = New System.Drawing.Point(94, 94)
        Me.ButtonTensDown.Name = "ButtonTensDown"
        Me.ButtonTensDown.Size = New System.Drawing.Size(31, 23)
        Me.ButtonTensDown.TabIndex = 20
        Me.ButtonTensDown.Text = "-"
        Me.ButtonTensDown.UseVisualStyleBackColor = True
        '
        'ButtonUnitsUp
        '
        Me.ButtonUnitsUp.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.ButtonUnitsUp.Location = New System.Drawing.Point(124, 36)
        Me.ButtonUnitsUp.Name = "ButtonUnitsUp"
        Me.ButtonUnitsUp.Size = New System.Drawing.Size(31, 23)
        Me.ButtonUnitsUp.TabIndex = 19
        Me.ButtonUnitsUp.Text = "+"
        Me.ButtonUnitsUp.UseVisualStyleBackColor = True
        '
        'ButtonTensUp
        '
        Me.ButtonTensUp.Location = New System.Drawing.Point(94, 36)
        Me.ButtonTensUp.Name = "ButtonTensUp"
        Me.ButtonTensUp.Size = New System.Drawing.Size(31, 23)
        Me.ButtonTensUp.TabIndex = 18
        Me.ButtonTensUp.Text = "+"
        Me.ButtonTensUp.UseVisualStyleBackColor = True
        '
        'TextBoxUnits
        '
        Me.TextBoxUnits.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxUnits.Location = New System.Drawing.Point(124, 59)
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
        Me.TextBoxTens.Location = New System.Drawing.Point(94, 59)
        Me.TextBoxTens.Name = "TextBoxTens"
        Me.TextBoxTens.ReadOnly = True
        Me.TextBoxTens.Size = New System.Drawing.Size(31, 35)
        Me.TextBoxTens.TabIndex = 16
        Me.TextBoxTens.Text = "0"
        Me.TextBoxTens.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(161, 91)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(24, 13)
        Me.Label1.TabIndex = 27
        Me.Label1.Text = "mA"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(6, 140)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(213, 44)
        Me.Label2.TabIndex = 28
        Me.Label2.Text = "Master alarm currents will affect total loop supply current."
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'inputMA
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(248, 240)
        Me.Controls.Add(Me.GroupBoxDeviceCount)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "inputMA"
        Me.RightToLeftLayout = True
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Master Alarm Circuit"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBoxDeviceCount.ResumeLayout(False)
        Me.GroupBoxDeviceCount.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents LabelMaximumCurrent As System.Windows.Forms.Label
    Friend WithEvents GroupBoxDeviceCount As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonDown As System.Windows.Forms.Button
    Friend WithEvents ButtonUp As System.Windows.Forms.Button
    Friend WithEvents ButtonHundredsDown As System.Windows.Forms.Button
    Friend WithEvents ButtonHundredsUp As System.Windows.Forms.Button
    Friend WithEvents TextBoxHundreds As System.Windows.Forms.TextBox
    Friend WithEvents ButtonUnitsDown As System.Windows.Forms.Button
    Friend WithEvents ButtonTensDown As System.Windows.Forms.Button
    Friend WithEvents ButtonUnitsUp As System.Windows.Forms.Button
    Friend WithEvents ButtonTensUp As System.Windows.Forms.Button
    Friend WithEvents TextBoxUnits As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxTens As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label

End Class
