<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogLoopConfigure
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DialogLoopConfigure))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ButtonTopologyHelp = New System.Windows.Forms.Button()
        Me.RadioButtonLoadLumped = New System.Windows.Forms.RadioButton()
        Me.RadioButtonLoadDistributed = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RadioButtonCSA2_5mm = New System.Windows.Forms.RadioButton()
        Me.RadioButtonCSA1_5mm = New System.Windows.Forms.RadioButton()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.HScrollBarLoopLength = New System.Windows.Forms.HScrollBar()
        Me.LabelLengthMin = New System.Windows.Forms.Label()
        Me.LabelLengthMax = New System.Windows.Forms.Label()
        Me.LabelLoopLength = New System.Windows.Forms.Label()
        Me.lblMode = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblenhanced = New System.Windows.Forms.Label()
        Me.lblstandard = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.lblEN54Count = New System.Windows.Forms.Label()
        Me.lblStandardCount = New System.Windows.Forms.Label()
        Me.lblMaxCurrent = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(85, 383)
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
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ButtonTopologyHelp)
        Me.GroupBox2.Controls.Add(Me.RadioButtonLoadLumped)
        Me.GroupBox2.Controls.Add(Me.RadioButtonLoadDistributed)
        Me.GroupBox2.Location = New System.Drawing.Point(9, 99)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(300, 50)
        Me.GroupBox2.TabIndex = 8
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Device loading distribution"
        '
        'ButtonTopologyHelp
        '
        Me.ButtonTopologyHelp.Location = New System.Drawing.Point(212, 16)
        Me.ButtonTopologyHelp.Name = "ButtonTopologyHelp"
        Me.ButtonTopologyHelp.Size = New System.Drawing.Size(65, 22)
        Me.ButtonTopologyHelp.TabIndex = 3
        Me.ButtonTopologyHelp.Text = "Help"
        Me.ButtonTopologyHelp.UseVisualStyleBackColor = True
        '
        'RadioButtonLoadLumped
        '
        Me.RadioButtonLoadLumped.AutoSize = True
        Me.RadioButtonLoadLumped.Checked = True
        Me.RadioButtonLoadLumped.Location = New System.Drawing.Point(130, 19)
        Me.RadioButtonLoadLumped.Name = "RadioButtonLoadLumped"
        Me.RadioButtonLoadLumped.Size = New System.Drawing.Size(63, 17)
        Me.RadioButtonLoadLumped.TabIndex = 2
        Me.RadioButtonLoadLumped.TabStop = True
        Me.RadioButtonLoadLumped.Text = "Lumped"
        Me.RadioButtonLoadLumped.UseVisualStyleBackColor = True
        '
        'RadioButtonLoadDistributed
        '
        Me.RadioButtonLoadDistributed.AutoSize = True
        Me.RadioButtonLoadDistributed.Location = New System.Drawing.Point(33, 19)
        Me.RadioButtonLoadDistributed.Name = "RadioButtonLoadDistributed"
        Me.RadioButtonLoadDistributed.Size = New System.Drawing.Size(75, 17)
        Me.RadioButtonLoadDistributed.TabIndex = 1
        Me.RadioButtonLoadDistributed.Text = "Distributed"
        Me.RadioButtonLoadDistributed.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButtonCSA2_5mm)
        Me.GroupBox1.Controls.Add(Me.RadioButtonCSA1_5mm)
        Me.GroupBox1.Location = New System.Drawing.Point(9, 43)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(300, 50)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Cable cross sectional area"
        '
        'RadioButtonCSA2_5mm
        '
        Me.RadioButtonCSA2_5mm.AutoSize = True
        Me.RadioButtonCSA2_5mm.Location = New System.Drawing.Point(212, 19)
        Me.RadioButtonCSA2_5mm.Name = "RadioButtonCSA2_5mm"
        Me.RadioButtonCSA2_5mm.Size = New System.Drawing.Size(59, 17)
        Me.RadioButtonCSA2_5mm.TabIndex = 1
        Me.RadioButtonCSA2_5mm.Text = "2.5mm²"
        Me.RadioButtonCSA2_5mm.UseVisualStyleBackColor = True
        '
        'RadioButtonCSA1_5mm
        '
        Me.RadioButtonCSA1_5mm.AutoSize = True
        Me.RadioButtonCSA1_5mm.Checked = True
        Me.RadioButtonCSA1_5mm.Location = New System.Drawing.Point(33, 19)
        Me.RadioButtonCSA1_5mm.Name = "RadioButtonCSA1_5mm"
        Me.RadioButtonCSA1_5mm.Size = New System.Drawing.Size(59, 17)
        Me.RadioButtonCSA1_5mm.TabIndex = 0
        Me.RadioButtonCSA1_5mm.TabStop = True
        Me.RadioButtonCSA1_5mm.Text = "1.5mm²"
        Me.RadioButtonCSA1_5mm.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.HScrollBarLoopLength)
        Me.GroupBox3.Controls.Add(Me.LabelLengthMin)
        Me.GroupBox3.Controls.Add(Me.LabelLengthMax)
        Me.GroupBox3.Controls.Add(Me.LabelLoopLength)
        Me.GroupBox3.Location = New System.Drawing.Point(9, 155)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(300, 71)
        Me.GroupBox3.TabIndex = 6
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Total loop cable length (inc spurs)"
        '
        'HScrollBarLoopLength
        '
        Me.HScrollBarLoopLength.Enabled = False
        Me.HScrollBarLoopLength.LargeChange = 1
        Me.HScrollBarLoopLength.Location = New System.Drawing.Point(9, 21)
        Me.HScrollBarLoopLength.Maximum = 40
        Me.HScrollBarLoopLength.Minimum = 1
        Me.HScrollBarLoopLength.Name = "HScrollBarLoopLength"
        Me.HScrollBarLoopLength.Size = New System.Drawing.Size(280, 19)
        Me.HScrollBarLoopLength.TabIndex = 4
        Me.HScrollBarLoopLength.Value = 1
        '
        'LabelLengthMin
        '
        Me.LabelLengthMin.AutoSize = True
        Me.LabelLengthMin.Location = New System.Drawing.Point(6, 46)
        Me.LabelLengthMin.Name = "LabelLengthMin"
        Me.LabelLengthMin.Size = New System.Drawing.Size(83, 13)
        Me.LabelLengthMin.TabIndex = 3
        Me.LabelLengthMin.Text = "LabelLengthMin"
        '
        'LabelLengthMax
        '
        Me.LabelLengthMax.Location = New System.Drawing.Point(203, 46)
        Me.LabelLengthMax.Name = "LabelLengthMax"
        Me.LabelLengthMax.Size = New System.Drawing.Size(86, 13)
        Me.LabelLengthMax.TabIndex = 2
        Me.LabelLengthMax.Text = "LabelLengthMax"
        Me.LabelLengthMax.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelLoopLength
        '
        Me.LabelLoopLength.Location = New System.Drawing.Point(9, 40)
        Me.LabelLoopLength.Name = "LabelLoopLength"
        Me.LabelLoopLength.Size = New System.Drawing.Size(280, 24)
        Me.LabelLoopLength.TabIndex = 1
        Me.LabelLoopLength.Text = "LabelLoopLength"
        Me.LabelLoopLength.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMode
        '
        Me.lblMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMode.Location = New System.Drawing.Point(6, 85)
        Me.lblMode.Name = "lblMode"
        Me.lblMode.Size = New System.Drawing.Size(288, 28)
        Me.lblMode.TabIndex = 12
        Me.lblMode.Text = "lblMode"
        Me.lblMode.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(93, 13)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Mode of operation"
        '
        'lblenhanced
        '
        Me.lblenhanced.AutoSize = True
        Me.lblenhanced.Location = New System.Drawing.Point(6, 50)
        Me.lblenhanced.Name = "lblenhanced"
        Me.lblenhanced.Size = New System.Drawing.Size(150, 13)
        Me.lblenhanced.TabIndex = 10
        Me.lblenhanced.Text = "Enhanced EN54pt23 devices:"
        '
        'lblstandard
        '
        Me.lblstandard.AutoSize = True
        Me.lblstandard.Location = New System.Drawing.Point(6, 26)
        Me.lblstandard.Name = "lblstandard"
        Me.lblstandard.Size = New System.Drawing.Size(165, 13)
        Me.lblstandard.TabIndex = 9
        Me.lblstandard.Text = "Standard non-EN54pt23 devices:"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.lblEN54Count)
        Me.GroupBox4.Controls.Add(Me.lblStandardCount)
        Me.GroupBox4.Controls.Add(Me.lblMaxCurrent)
        Me.GroupBox4.Controls.Add(Me.lblstandard)
        Me.GroupBox4.Controls.Add(Me.lblMode)
        Me.GroupBox4.Controls.Add(Me.lblenhanced)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Location = New System.Drawing.Point(9, 232)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(300, 142)
        Me.GroupBox4.TabIndex = 13
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Loop status / Output Device Counts"
        '
        'lblEN54Count
        '
        Me.lblEN54Count.AutoSize = True
        Me.lblEN54Count.Location = New System.Drawing.Point(177, 50)
        Me.lblEN54Count.Name = "lblEN54Count"
        Me.lblEN54Count.Size = New System.Drawing.Size(72, 13)
        Me.lblEN54Count.TabIndex = 15
        Me.lblEN54Count.Text = "lblEN54Count"
        '
        'lblStandardCount
        '
        Me.lblStandardCount.AutoSize = True
        Me.lblStandardCount.Location = New System.Drawing.Point(177, 26)
        Me.lblStandardCount.Name = "lblStandardCount"
        Me.lblStandardCount.Size = New System.Drawing.Size(88, 13)
        Me.lblStandardCount.TabIndex = 14
        Me.lblStandardCount.Text = "lblStandardCount"
        '
        'lblMaxCurrent
        '
        Me.lblMaxCurrent.Location = New System.Drawing.Point(6, 113)
        Me.lblMaxCurrent.Name = "lblMaxCurrent"
        Me.lblMaxCurrent.Size = New System.Drawing.Size(288, 23)
        Me.lblMaxCurrent.TabIndex = 13
        Me.lblMaxCurrent.Text = "lblMaxCurrent"
        Me.lblMaxCurrent.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(255, 13)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Settings will affect this loop's maximum device count."
        '
        'DialogLoopConfigure
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(317, 424)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DialogLoopConfigure"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Loop (EN54pt23) Topology"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents RadioButtonLoadLumped As RadioButton
    Friend WithEvents RadioButtonLoadDistributed As RadioButton
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents RadioButtonCSA2_5mm As RadioButton
    Friend WithEvents RadioButtonCSA1_5mm As RadioButton
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents LabelLengthMin As Label
    Friend WithEvents LabelLengthMax As Label
    Friend WithEvents LabelLoopLength As Label
    Friend WithEvents HScrollBarLoopLength As HScrollBar
    Friend WithEvents lblMode As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents lblenhanced As Label
    Friend WithEvents lblstandard As Label
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents lblMaxCurrent As Label
    Friend WithEvents lblEN54Count As Label
    Friend WithEvents lblStandardCount As Label
    Friend WithEvents ButtonTopologyHelp As Button
    Friend WithEvents Label1 As Label
End Class
