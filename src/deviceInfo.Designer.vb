<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class deviceInfo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(deviceInfo))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.lblmaximum = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblQuiescentCurrent = New System.Windows.Forms.Label()
        Me.lblQuiescentCurrentText = New System.Windows.Forms.Label()
        Me.lblAlarmCurrent = New System.Windows.Forms.Label()
        Me.lblAlarmCurrentText = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.PictureBoxClassification = New System.Windows.Forms.PictureBox()
        Me.lblClassification = New System.Windows.Forms.Label()
        Me.lblproduct = New System.Windows.Forms.Label()
        Me.GroupBoxParameters = New System.Windows.Forms.GroupBox()
        Me.GroupBox2.SuspendLayout()
        CType(Me.PictureBoxClassification, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxParameters.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(-117, -29)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(147, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(193, 219)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(74, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "Close"
        '
        'lblmaximum
        '
        Me.lblmaximum.AutoSize = True
        Me.lblmaximum.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmaximum.Location = New System.Drawing.Point(154, 83)
        Me.lblmaximum.Name = "lblmaximum"
        Me.lblmaximum.Size = New System.Drawing.Size(70, 13)
        Me.lblmaximum.TabIndex = 16
        Me.lblmaximum.Text = "lblmaximum"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(6, 83)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(110, 13)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "Maximum On Loop"
        '
        'lblQuiescentCurrent
        '
        Me.lblQuiescentCurrent.AutoSize = True
        Me.lblQuiescentCurrent.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQuiescentCurrent.Location = New System.Drawing.Point(154, 31)
        Me.lblQuiescentCurrent.Name = "lblQuiescentCurrent"
        Me.lblQuiescentCurrent.Size = New System.Drawing.Size(118, 13)
        Me.lblQuiescentCurrent.TabIndex = 11
        Me.lblQuiescentCurrent.Text = "lblQuiescentCurrent"
        '
        'lblQuiescentCurrentText
        '
        Me.lblQuiescentCurrentText.AutoSize = True
        Me.lblQuiescentCurrentText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQuiescentCurrentText.Location = New System.Drawing.Point(6, 31)
        Me.lblQuiescentCurrentText.Name = "lblQuiescentCurrentText"
        Me.lblQuiescentCurrentText.Size = New System.Drawing.Size(109, 13)
        Me.lblQuiescentCurrentText.TabIndex = 10
        Me.lblQuiescentCurrentText.Text = "Quiescent Current"
        '
        'lblAlarmCurrent
        '
        Me.lblAlarmCurrent.AutoSize = True
        Me.lblAlarmCurrent.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAlarmCurrent.Location = New System.Drawing.Point(154, 55)
        Me.lblAlarmCurrent.Name = "lblAlarmCurrent"
        Me.lblAlarmCurrent.Size = New System.Drawing.Size(92, 13)
        Me.lblAlarmCurrent.TabIndex = 9
        Me.lblAlarmCurrent.Text = "lblAlarmCurrent"
        '
        'lblAlarmCurrentText
        '
        Me.lblAlarmCurrentText.AutoSize = True
        Me.lblAlarmCurrentText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAlarmCurrentText.Location = New System.Drawing.Point(6, 55)
        Me.lblAlarmCurrentText.Name = "lblAlarmCurrentText"
        Me.lblAlarmCurrentText.Size = New System.Drawing.Size(83, 13)
        Me.lblAlarmCurrentText.TabIndex = 8
        Me.lblAlarmCurrentText.Text = "Alarm Current"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.PictureBoxClassification)
        Me.GroupBox2.Controls.Add(Me.lblClassification)
        Me.GroupBox2.Controls.Add(Me.lblproduct)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(434, 79)
        Me.GroupBox2.TabIndex = 24
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Device description && class"
        '
        'PictureBoxClassification
        '
        Me.PictureBoxClassification.Location = New System.Drawing.Point(9, 45)
        Me.PictureBoxClassification.Name = "PictureBoxClassification"
        Me.PictureBoxClassification.Size = New System.Drawing.Size(16, 16)
        Me.PictureBoxClassification.TabIndex = 26
        Me.PictureBoxClassification.TabStop = False
        '
        'lblClassification
        '
        Me.lblClassification.AutoSize = True
        Me.lblClassification.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClassification.Location = New System.Drawing.Point(26, 47)
        Me.lblClassification.Name = "lblClassification"
        Me.lblClassification.Size = New System.Drawing.Size(95, 13)
        Me.lblClassification.TabIndex = 25
        Me.lblClassification.Text = "lblClassification"
        '
        'lblproduct
        '
        Me.lblproduct.AutoSize = True
        Me.lblproduct.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblproduct.Location = New System.Drawing.Point(6, 25)
        Me.lblproduct.Name = "lblproduct"
        Me.lblproduct.Size = New System.Drawing.Size(63, 13)
        Me.lblproduct.TabIndex = 22
        Me.lblproduct.Text = "lblproduct"
        '
        'GroupBoxParameters
        '
        Me.GroupBoxParameters.Controls.Add(Me.lblQuiescentCurrent)
        Me.GroupBoxParameters.Controls.Add(Me.lblQuiescentCurrentText)
        Me.GroupBoxParameters.Controls.Add(Me.lblAlarmCurrent)
        Me.GroupBoxParameters.Controls.Add(Me.lblAlarmCurrentText)
        Me.GroupBoxParameters.Controls.Add(Me.lblmaximum)
        Me.GroupBoxParameters.Controls.Add(Me.Label5)
        Me.GroupBoxParameters.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxParameters.Location = New System.Drawing.Point(12, 97)
        Me.GroupBoxParameters.Name = "GroupBoxParameters"
        Me.GroupBoxParameters.Size = New System.Drawing.Size(434, 116)
        Me.GroupBoxParameters.TabIndex = 25
        Me.GroupBoxParameters.TabStop = False
        Me.GroupBoxParameters.Text = "Parameters"
        '
        'deviceInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(456, 248)
        Me.Controls.Add(Me.GroupBoxParameters)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "deviceInfo"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Compact ZALBEFEN - Device Information"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.PictureBoxClassification, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxParameters.ResumeLayout(False)
        Me.GroupBoxParameters.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents lblQuiescentCurrent As System.Windows.Forms.Label
    Friend WithEvents lblQuiescentCurrentText As System.Windows.Forms.Label
    Friend WithEvents lblAlarmCurrent As System.Windows.Forms.Label
    Friend WithEvents lblAlarmCurrentText As System.Windows.Forms.Label
    Friend WithEvents lblmaximum As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblproduct As System.Windows.Forms.Label
    Friend WithEvents GroupBoxParameters As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBoxClassification As System.Windows.Forms.PictureBox
    Friend WithEvents lblClassification As System.Windows.Forms.Label

End Class
