<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AuxSupply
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AuxSupply))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.GroupBoxQCurrent = New System.Windows.Forms.GroupBox()
        Me.ButtonQDown = New System.Windows.Forms.Button()
        Me.ButtonQUp = New System.Windows.Forms.Button()
        Me.ButtonQHundredsDown = New System.Windows.Forms.Button()
        Me.ButtonQHundredsUp = New System.Windows.Forms.Button()
        Me.TextBoxQHundreds = New System.Windows.Forms.TextBox()
        Me.ButtonQUnitsDown = New System.Windows.Forms.Button()
        Me.ButtonQTensDown = New System.Windows.Forms.Button()
        Me.ButtonQUnitsUp = New System.Windows.Forms.Button()
        Me.ButtonQTensUp = New System.Windows.Forms.Button()
        Me.TextBoxQUnits = New System.Windows.Forms.TextBox()
        Me.TextBoxQTens = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBoxACurrent = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ButtonADown = New System.Windows.Forms.Button()
        Me.ButtonAUp = New System.Windows.Forms.Button()
        Me.ButtonAHundredsDown = New System.Windows.Forms.Button()
        Me.ButtonAHundredsUp = New System.Windows.Forms.Button()
        Me.TextBoxAHundreds = New System.Windows.Forms.TextBox()
        Me.ButtonAUnitsDown = New System.Windows.Forms.Button()
        Me.ButtonATensDown = New System.Windows.Forms.Button()
        Me.ButtonAUnitsUp = New System.Windows.Forms.Button()
        Me.ButtonATensUp = New System.Windows.Forms.Button()
        Me.TextBoxAUnits = New System.Windows.Forms.TextBox()
        Me.TextBoxATens = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBoxQCurrent.SuspendLayout()
        Me.GroupBoxACurrent.SuspendLayout()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(166, 197)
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
        'GroupBoxQCurrent
        '
        Me.GroupBoxQCurrent.Controls.Add(Me.ButtonQDown)
        Me.GroupBoxQCurrent.Controls.Add(Me.ButtonQUp)
        Me.GroupBoxQCurrent.Controls.Add(Me.ButtonQHundredsDown)
        Me.GroupBoxQCurrent.Controls.Add(Me.ButtonQHundredsUp)
        Me.GroupBoxQCurrent.Controls.Add(Me.TextBoxQHundreds)
        Me.GroupBoxQCurrent.Controls.Add(Me.ButtonQUnitsDown)
        Me.GroupBoxQCurrent.Controls.Add(Me.ButtonQTensDown)
        Me.GroupBoxQCurrent.Controls.Add(Me.ButtonQUnitsUp)
        Me.GroupBoxQCurrent.Controls.Add(Me.ButtonQTensUp)
        Me.GroupBoxQCurrent.Controls.Add(Me.TextBoxQUnits)
        Me.GroupBoxQCurrent.Controls.Add(Me.TextBoxQTens)
        Me.GroupBoxQCurrent.Controls.Add(Me.Label1)
        Me.GroupBoxQCurrent.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxQCurrent.Location = New System.Drawing.Point(12, 12)
        Me.GroupBoxQCurrent.Name = "GroupBoxQCurrent"
        Me.GroupBoxQCurrent.Size = New System.Drawing.Size(225, 140)
        Me.GroupBoxQCurrent.TabIndex = 16
        Me.GroupBoxQCurrent.TabStop = False
        Me.GroupBoxQCurrent.Text = "Quiescent current"
        '
        'ButtonQDown
        '
        Me.ButtonQDown.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.ButtonQDown.Location = New System.Drawing.Point(27, 65)
        Me.ButtonQDown.Name = "ButtonQDown"
        Me.ButtonQDown.Size = New System.Drawing.Size(31, 23)
        Me.ButtonQDown.TabIndex = 26
        Me.ButtonQDown.Text = "<"
        Me.ButtonQDown.UseVisualStyleBackColor = True
        '
        'ButtonQUp
        '
        Me.ButtonQUp.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.ButtonQUp.Location = New System.Drawing.Point(161, 65)
        Me.ButtonQUp.Name = "ButtonQUp"
        Me.ButtonQUp.Size = New System.Drawing.Size(31, 23)
        Me.ButtonQUp.TabIndex = 25
        Me.ButtonQUp.Text = ">"
        Me.ButtonQUp.UseVisualStyleBackColor = True
        '
        'ButtonQHundredsDown
        '
        Me.ButtonQHundredsDown.Location = New System.Drawing.Point(64, 94)
        Me.ButtonQHundredsDown.Name = "ButtonQHundredsDown"
        Me.ButtonQHundredsDown.Size = New System.Drawing.Size(31, 23)
        Me.ButtonQHundredsDown.TabIndex = 24
        Me.ButtonQHundredsDown.Text = "-"
        Me.ButtonQHundredsDown.UseVisualStyleBackColor = True
        '
        'ButtonQHundredsUp
        '
        Me.ButtonQHundredsUp.Location = New System.Drawing.Point(64, 36)
        Me.ButtonQHundredsUp.Name = "ButtonQHundredsUp"
        Me.ButtonQHundredsUp.Size = New System.Drawing.Size(31, 23)
        Me.ButtonQHundredsUp.TabIndex = 23
        Me.ButtonQHundredsUp.Text = "+"
        Me.ButtonQHundredsUp.UseVisualStyleBackColor = True
        '
        'TextBoxQHundreds
        '
        Me.TextBoxQHundreds.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxQHundreds.Location = New System.Drawing.Point(64, 59)
        Me.TextBoxQHundreds.Name = "TextBoxQHundreds"
        Me.TextBoxQHundreds.ReadOnly = True
        Me.TextBoxQHundreds.Size = New System.Drawing.Size(31, 35)
        Me.TextBoxQHundreds.TabIndex = 22
        Me.TextBoxQHundreds.Text = "0"
        Me.TextBoxQHundreds.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ButtonQUnitsDown
        '
        Me.ButtonQUnitsDown.Location = New System.Drawing.Point(124, 94)
        Me.ButtonQUnitsDown.Name = "ButtonQUnitsDown"
        Me.ButtonQUnitsDown.Size = New System.Drawing.Size(31, 23)
        Me.ButtonQUnitsDown.TabIndex = 21
        Me.ButtonQUnitsDown.Text = "-"
        Me.ButtonQUnitsDown.UseVisualStyleBackColor = True
        '
        'ButtonQTensDown
        '
        Me.ButtonQTensDown.Location = New System.Drawing.Point(94, 94)
        Me.ButtonQTensDown.Name = "ButtonQTensDown"
        Me.ButtonQTensDown.Size = New System.Drawing.Size(31, 23)
        Me.ButtonQTensDown.TabIndex = 20
        Me.ButtonQTensDown.Text = "-"
        Me.ButtonQTensDown.UseVisualStyleBackColor = True
        '
        'ButtonQUnitsUp
        '
        Me.ButtonQUnitsUp.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.ButtonQUnitsUp.Location = New System.Drawing.Point(124, 36)
        Me.ButtonQUnitsUp.Name = "ButtonQUnitsUp"
        Me.ButtonQUnitsUp.Size = New System.Drawing.Size(31, 23)
        Me.ButtonQUnitsUp.TabIndex = 19
        Me.ButtonQUnitsUp.Text = "+"
        Me.ButtonQUnitsUp.UseVisualStyleBackColor = True
        '
        'ButtonQTensUp
        '
        Me.ButtonQTensUp.Location = New System.Drawing.Point(94, 36)
        Me.ButtonQTensUp.Name = "ButtonQTensUp"
        Me.ButtonQTensUp.Size = New System.Drawing.Size(31, 23)
        Me.ButtonQTensUp.TabIndex = 18
        Me.ButtonQTensUp.Text = "+"
        Me.ButtonQTensUp.UseVisualStyleBackColor = True
        '
        'TextBoxQUnits
        '
        Me.TextBoxQUnits.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxQUnits.Location = New System.Drawing.Point(124, 59)
        Me.TextBoxQUnits.Name = "TextBoxQUnits"
        Me.TextBoxQUnits.ReadOnly = True
        Me.TextBoxQUnits.Size = New System.Drawing.Size(31, 35)
        Me.TextBoxQUnits.TabIndex = 17
        Me.TextBoxQUnits.Text = "0"
        Me.TextBoxQUnits.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBoxQTens
        '
        Me.TextBoxQTens.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxQTens.Location = New System.Drawing.Point(94, 59)
        Me.TextBoxQTens.Name = "TextBoxQTens"
        Me.TextBoxQTens.ReadOnly = True
        Me.TextBoxQTens.Size = New System.Drawing.Size(31, 35)
        Me.TextBoxQTens.TabIndex = 16
        Me.TextBoxQTens.Text = "0"
        Me.TextBoxQTens.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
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
        'GroupBoxACurrent
        '
        Me.GroupBoxACurrent.Controls.Add(Me.Label2)
        Me.GroupBoxACurrent.Controls.Add(Me.ButtonADown)
        Me.GroupBoxACurrent.Controls.Add(Me.ButtonAUp)
        Me.GroupBoxACurrent.Controls.Add(Me.ButtonAHundredsDown)
        Me.GroupBoxACurrent.Controls.Add(Me.ButtonAHundredsUp)
        Me.GroupBoxACurrent.Controls.Add(Me.TextBoxAHundreds)
        Me.GroupBoxACurrent.Controls.Add(Me.ButtonAUnitsDown)
        Me.GroupBoxACurrent.Controls.Add(Me.ButtonATensDown)
        Me.GroupBoxACurrent.Controls.Add(Me.ButtonAUnitsUp)
        Me.GroupBoxACurrent.Controls.Add(Me.ButtonATensUp)
        Me.GroupBoxACurrent.Controls.Add(Me.TextBoxAUnits)
        Me.GroupBoxACurrent.Controls.Add(Me.TextBoxATens)
        Me.GroupBoxACurrent.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxACurrent.Location = New System.Drawing.Point(243, 12)
        Me.GroupBoxACurrent.Name = "GroupBoxACurrent"
        Me.GroupBoxACurrent.Size = New System.Drawing.Size(225, 140)
        Me.GroupBoxACurrent.TabIndex = 17
        Me.GroupBoxACurrent.TabStop = False
        Me.GroupBoxACurrent.Text = "Alarm current"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(164, 91)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(24, 13)
        Me.Label2.TabIndex = 28
        Me.Label2.Text = "mA"
        '
        'ButtonADown
        '
        Me.ButtonADown.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.ButtonADown.Location = New System.Drawing.Point(30, 65)
        Me.ButtonADown.Name = "ButtonADown"
        Me.ButtonADown.Size = New System.Drawing.Size(31, 23)
        Me.ButtonADown.TabIndex = 26
        Me.ButtonADown.Text = "<"
        Me.ButtonADown.UseVisualStyleBackColor = True
        '
        'ButtonAUp
        '
        Me.ButtonAUp.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.ButtonAUp.Location = New System.Drawing.Point(164, 65)
        Me.ButtonAUp.Name = "ButtonAUp"
        Me.ButtonAUp.Size = New System.Drawing.Size(31, 23)
        Me.ButtonAUp.TabIndex = 25
        Me.ButtonAUp.Text = ">"
        Me.ButtonAUp.UseVisualStyleBackColor = True
        '
        'ButtonAHundredsDown
        '
        Me.ButtonAHundredsDown.Location = New System.Drawing.Point(67, 94)
        Me.ButtonAHundredsDown.Name = "ButtonAHundredsDown"
        Me.ButtonAHundredsDown.Size = New System.Drawing.Size(31, 23)
        Me.ButtonAHundredsDown.TabIndex = 24
        Me.ButtonAHundredsDown.Text = "-"
        Me.ButtonAHundredsDown.UseVisualStyleBackColor = True
        '
        'ButtonAHundredsUp
        '
        Me.ButtonAHundredsUp.Location = New System.Drawing.Point(67, 36)
        Me.ButtonAHundredsUp.Name = "ButtonAHundredsUp"
        Me.ButtonAHundredsUp.Size = New System.Drawing.Size(31, 23)
        Me.ButtonAHundredsUp.TabIndex = 23
        Me.ButtonAHundredsUp.Text = "+"
        Me.ButtonAHundredsUp.UseVisualStyleBackColor = True
        '
        'TextBoxAHundreds
        '
        Me.TextBoxAHundreds.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxAHundreds.Location = New System.Drawing.Point(67, 59)
        Me.TextBoxAHundreds.Name = "TextBoxAHundreds"
        Me.TextBoxAHundreds.ReadOnly = True
        Me.TextBoxAHundreds.Size = New System.Drawing.Size(31, 35)
        Me.TextBoxAHundreds.TabIndex = 22
        Me.TextBoxAHundreds.Text = "0"
        Me.TextBoxAHundreds.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ButtonAUnitsDown
        '
        Me.ButtonAUnitsDown.Location = New System.Drawing.Point(127, 94)
        Me.ButtonAUnitsDown.Name = "ButtonAUnitsDown"
        Me.ButtonAUnitsDown.Size = New System.Drawing.Size(31, 23)
        Me.ButtonAUnitsDown.TabIndex = 21
        Me.ButtonAUnitsDown.Text = "-"
        Me.ButtonAUnitsDown.UseVisualStyleBackColor = True
        '
        'ButtonATensDown
        '
        Me.ButtonATensDown.Location = New System.Drawing.Point(97, 94)
        Me.ButtonATensDown.Name = "ButtonATensDown"
        Me.ButtonATensDown.Size = New System.Drawing.Size(31, 23)
        Me.ButtonATensDown.TabIndex = 20
        Me.ButtonATensDown.Text = "-"
        Me.ButtonATensDown.UseVisualStyleBackColor = True
        '
        'ButtonAUnitsUp
        '
        Me.ButtonAUnitsUp.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.ButtonAUnitsUp.Location = New System.Drawing.Point(127, 36)
        Me.ButtonAUnitsUp.Name = "ButtonAUnitsUp"
        Me.ButtonAUnitsUp.Size = New System.Drawing.Size(31, 23)
        Me.ButtonAUnitsUp.TabIndex = 19
        Me.ButtonAUnitsUp.Text = "+"
        Me.ButtonAUnitsUp.UseVisualStyleBackColor = True
        '
        'ButtonATensUp
        '
        Me.ButtonATensUp.Location = New System.Drawing.Point(97, 36)
        Me.ButtonATensUp.Name = "ButtonATensUp"
        Me.ButtonATensUp.Size = New System.Drawing.Size(31, 23)
        Me.ButtonATensUp.TabIndex = 18
        Me.ButtonATensUp.Text = "+"
        Me.ButtonATensUp.UseVisualStyleBackColor = True
        '
        'TextBoxAUnits
        '
        Me.TextBoxAUnits.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxAUnits.Location = New System.Drawing.Point(127, 59)
        Me.TextBoxAUnits.Name = "TextBoxAUnits"
        Me.TextBoxAUnits.ReadOnly = True
        Me.TextBoxAUnits.Size = New System.Drawing.Size(31, 35)
        Me.TextBoxAUnits.TabIndex = 17
        Me.TextBoxAUnits.Text = "0"
        Me.TextBoxAUnits.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBoxATens
        '
        Me.TextBoxATens.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxATens.Location = New System.Drawing.Point(97, 59)
        Me.TextBoxATens.Name = "TextBoxATens"
        Me.TextBoxATens.ReadOnly = True
        Me.TextBoxATens.Size = New System.Drawing.Size(31, 35)
        Me.TextBoxATens.TabIndex = 16
        Me.TextBoxATens.Text = "0"
        Me.TextBoxATens.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(12, 164)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(456, 35)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "Please use calibrated equipment to measure these currents or refer to 3rd party e" & _
    "quipment specifications. Aux supply load will affect total loop supply current."
        '
        'AuxSupply
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(480, 237)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.GroupBoxACurrent)
        Me.Controls.Add(Me.GroupBoxQCurrent)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AuxSupply"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Aux Supply Currents"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBoxQCurrent.ResumeLayout(False)
        Me.GroupBoxQCurrent.PerformLayout()
        Me.GroupBoxACurrent.ResumeLayout(False)
        Me.GroupBoxACurrent.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents GroupBoxQCurrent As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonQDown As System.Windows.Forms.Button
    Friend WithEvents ButtonQUp As System.Windows.Forms.Button
    Friend WithEvents ButtonQHundredsDown As System.Windows.Forms.Button
    Friend WithEvents ButtonQHundredsUp As System.Windows.Forms.Button
    Friend WithEvents TextBoxQHundreds As System.Windows.Forms.TextBox
    Friend WithEvents ButtonQUnitsDown As System.Windows.Forms.Button
    Friend WithEvents ButtonQTensDown As System.Windows.Forms.Button
    Friend WithEvents ButtonQUnitsUp As System.Windows.Forms.Button
    Friend WithEvents ButtonQTensUp As System.Windows.Forms.Button
    Friend WithEvents TextBoxQUnits As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxQTens As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxACurrent As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ButtonADown As System.Windows.Forms.Button
    Friend WithEvents ButtonAUp As System.Windows.Forms.Button
    Friend WithEvents ButtonAHundredsDown As System.Windows.Forms.Button
    Friend WithEvents ButtonAHundredsUp As System.Windows.Forms.Button
    Friend WithEvents TextBoxAHundreds As System.Windows.Forms.TextBox
    Friend WithEvents ButtonAUnitsDown As System.Windows.Forms.Button
    Friend WithEvents ButtonATensDown As System.Windows.Forms.Button
    Friend WithEvents ButtonAUnitsUp As System.Windows.Forms.Button
    Friend WithEvents ButtonATensUp As System.Windows.Forms.Button
    Friend WithEvents TextBoxAUnits As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxATens As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label

End Class
