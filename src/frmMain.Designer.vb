Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.TreeViewCompactSystem = New System.Windows.Forms.TreeView()
        Me.ContextMenuStripLoopOptions = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.LoopViewSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ContextMenuCompact = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.addCard = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddMKIISMTLoopCardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MKIIISMTLoopCardEN54Pt23ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddNetworkCardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopperNetworkCardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddAudioControllerCardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddRS485RepeatPanelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddBACnetCardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddAuxSupplyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuDevices = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SetDeviceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowDeviceInformationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuMasterAlarms = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SetCircuitCurrentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtSite = New System.Windows.Forms.TextBox()
        Me.txtContractor = New System.Windows.Forms.TextBox()
        Me.ContextMenuRS485 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.RemoveRS485RepeatPanelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuLoop = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.RemoveLoopCardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuNetwork = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.RemoveNetworkCardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProgressBarStandby = New System.Windows.Forms.ProgressBar()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LabelStandby = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label24hrs = New System.Windows.Forms.Label()
        Me.Label72hrs = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.LabelACurrent = New System.Windows.Forms.Label()
        Me.LabelQCurrent = New System.Windows.Forms.Label()
        Me.LabelQWatts = New System.Windows.Forms.Label()
        Me.LabelAWatts = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ContextMenuACC = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.RemoveAudioControlleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuVA = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AddMicroDAUToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuMicroDAU = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SetSpeakerCountAndVolumeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoveMicroDAUToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ToolTipMain = New System.Windows.Forms.ToolTip(Me.components)
        Me.TextBoxEngineer = New System.Windows.Forms.TextBox()
        Me.LabelEngineer = New System.Windows.Forms.Label()
        Me.GroupBoxStandby = New System.Windows.Forms.GroupBox()
        Me.ContextMenuLoopMk3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ConfigureLoopToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuBACnet = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.RemoveBACnetInterfaceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuAuxSupply = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SetQuiescentAlarmCurrentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoveAuxSupplyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ZALBEFENFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZALBEFENNewConfigToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZALBEFENOpenConfigurationToolStripMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZALBEFENSaveConfigurationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZALBEFENSwitchToInterfaceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoopSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZALBEFENExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZALBEFENAlarmTimeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SetAlarmTimeDropDown = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mins0ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mins30ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mins60ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mins90ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mins120ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZALBEFENReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZALBEFENOpenReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZALBEFENGenerateShortToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZALBEFENGenerateFullToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZALBEFENBrowseFilesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZALBEFENAboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZALBEFENGentExpertToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZALBEFENGentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZALBEFENViewReleaseNotesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZALBEFENAboutZALBEFENToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStripLoopOptions.SuspendLayout()
        Me.ContextMenuCompact.SuspendLayout()
        Me.ContextMenuDevices.SuspendLayout()
        Me.ContextMenuMasterAlarms.SuspendLayout()
        Me.ContextMenuRS485.SuspendLayout()
        Me.ContextMenuLoop.SuspendLayout()
        Me.ContextMenuNetwork.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.ContextMenuACC.SuspendLayout()
        Me.ContextMenuVA.SuspendLayout()
        Me.ContextMenuMicroDAU.SuspendLayout()
        Me.GroupBoxStandby.SuspendLayout()
        Me.ContextMenuLoopMk3.SuspendLayout()
        Me.ContextMenuBACnet.SuspendLayout()
        Me.ContextMenuAuxSupply.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TreeViewCompactSystem
        '
        Me.TreeViewCompactSystem.ContextMenuStrip = Me.ContextMenuStripLoopOptions
        Me.TreeViewCompactSystem.Enabled = False
        Me.TreeViewCompactSystem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreeViewCompactSystem.ImageIndex = 0
        Me.TreeViewCompactSystem.ImageList = Me.ImageList1
        Me.TreeViewCompactSystem.Location = New System.Drawing.Point(8, 114)
        Me.TreeViewCompactSystem.Name = "TreeViewCompactSystem"
        Me.TreeViewCompactSystem.SelectedImageIndex = 0
        Me.TreeViewCompactSystem.ShowNodeToolTips = True
        Me.TreeViewCompactSystem.Size = New System.Drawing.Size(526, 420)
        Me.TreeViewCompactSystem.TabIndex = 0
        Me.TreeViewCompactSystem.TabStop = False
        Me.ToolTipMain.SetToolTip(Me.TreeViewCompactSystem, "Use 'right click' on tree-view items to create your system")
        '
        'ContextMenuStripLoopOptions
        '
        Me.ContextMenuStripLoopOptions.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LoopViewSettingsToolStripMenuItem})
        Me.ContextMenuStripLoopOptions.Name = "ContextMenuStrip1"
        Me.ContextMenuStripLoopOptions.Size = New System.Drawing.Size(175, 26)
        '
        'LoopViewSettingsToolStripMenuItem
        '
        Me.LoopViewSettingsToolStripMenuItem.Name = "LoopViewSettingsToolStripMenuItem"
        Me.LoopViewSettingsToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.LoopViewSettingsToolStripMenuItem.Text = "Loop View Settings"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "vigilon")
        Me.ImageList1.Images.SetKeyName(1, "3X000")
        Me.ImageList1.Images.SetKeyName(2, "a4mimic")
        Me.ImageList1.Images.SetKeyName(3, "3X00")
        Me.ImageList1.Images.SetKeyName(4, "beamrx")
        Me.ImageList1.Images.SetKeyName(5, "beamtx")
        Me.ImageList1.Images.SetKeyName(6, "CardMk2")
        Me.ImageList1.Images.SetKeyName(7, "circuit")
        Me.ImageList1.Images.SetKeyName(8, "Controller")
        Me.ImageList1.Images.SetKeyName(9, "Device")
        Me.ImageList1.Images.SetKeyName(10, "input")
        Me.ImageList1.Images.SetKeyName(11, "interface")
        Me.ImageList1.Images.SetKeyName(12, "mcp")
        Me.ImageList1.Images.SetKeyName(13, "DAU")
        Me.ImageList1.Images.SetKeyName(14, "Node")
        Me.ImageList1.Images.SetKeyName(15, "panel")
        Me.ImageList1.Images.SetKeyName(16, "Repeat")
        Me.ImageList1.Images.SetKeyName(17, "squad")
        Me.ImageList1.Images.SetKeyName(18, "teebreak")
        Me.ImageList1.Images.SetKeyName(19, "unknown")
        Me.ImageList1.Images.SetKeyName(20, "output")
        Me.ImageList1.Images.SetKeyName(21, "master")
        Me.ImageList1.Images.SetKeyName(22, "scubedRed")
        Me.ImageList1.Images.SetKeyName(23, "scubedWhite")
        Me.ImageList1.Images.SetKeyName(24, "sounder")
        Me.ImageList1.Images.SetKeyName(25, "info")
        Me.ImageList1.Images.SetKeyName(26, "BACnet")
        Me.ImageList1.Images.SetKeyName(27, "CardMk3")
        Me.ImageList1.Images.SetKeyName(28, "CardMk3EN")
        Me.ImageList1.Images.SetKeyName(29, "squadRed")
        Me.ImageList1.Images.SetKeyName(30, "squadWhite")
        Me.ImageList1.Images.SetKeyName(31, "scubedStrobeWhiteAmber")
        Me.ImageList1.Images.SetKeyName(32, "scubedStrobeWhiteRed")
        Me.ImageList1.Images.SetKeyName(33, "scubedWhiteAmber")
        Me.ImageList1.Images.SetKeyName(34, "scubedStrobeWhiteWhite")
        Me.ImageList1.Images.SetKeyName(35, "scubedStrobeRedWhiteHi")
        Me.ImageList1.Images.SetKeyName(36, "scubedStrobeRedWhiteLo")
        Me.ImageList1.Images.SetKeyName(37, "scubedStrobeRedRedHi")
        Me.ImageList1.Images.SetKeyName(38, "scubedStrobeRedRedLo")
        Me.ImageList1.Images.SetKeyName(39, "scubedRedRedHi")
        Me.ImageList1.Images.SetKeyName(40, "scubedRedRedLo")
        Me.ImageList1.Images.SetKeyName(41, "scubedRedWhiteHi")
        Me.ImageList1.Images.SetKeyName(42, "scubedRedWhiteLo")
        Me.ImageList1.Images.SetKeyName(43, "scubedWhiteWhiteHi")
        Me.ImageList1.Images.SetKeyName(44, "scubedWhiteWhiteLo")
        Me.ImageList1.Images.SetKeyName(45, "scubedWhiteRedHi")
        Me.ImageList1.Images.SetKeyName(46, "scubedWhiteRedLo")
        Me.ImageList1.Images.SetKeyName(47, "scubedRedRedMed")
        Me.ImageList1.Images.SetKeyName(48, "scubedRedWhiteMed")
        Me.ImageList1.Images.SetKeyName(49, "scubedWhiteRedMed")
        Me.ImageList1.Images.SetKeyName(50, "scubedWhiteWhiteMed")
        Me.ImageList1.Images.SetKeyName(51, "wireless")
        Me.ImageList1.Images.SetKeyName(52, "squadRedPlus")
        Me.ImageList1.Images.SetKeyName(53, "squadWhitePlus")
        Me.ImageList1.Images.SetKeyName(54, "squadPlus")
        Me.ImageList1.Images.SetKeyName(55, "Voice")
        Me.ImageList1.Images.SetKeyName(56, "scubedStrobeRedRedMed")
        Me.ImageList1.Images.SetKeyName(57, "scubedStrobeRedWhiteMed")
        '
        'ContextMenuCompact
        '
        Me.ContextMenuCompact.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.addCard, Me.AddNetworkCardToolStripMenuItem, Me.AddAudioControllerCardToolStripMenuItem, Me.AddRS485RepeatPanelToolStripMenuItem, Me.AddBACnetCardToolStripMenuItem, Me.AddAuxSupplyToolStripMenuItem})
        Me.ContextMenuCompact.Name = "ContextMenuCards"
        Me.ContextMenuCompact.Size = New System.Drawing.Size(210, 136)
        '
        'addCard
        '
        Me.addCard.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddMKIISMTLoopCardToolStripMenuItem, Me.MKIIISMTLoopCardEN54Pt23ToolStripMenuItem})
        Me.addCard.Name = "addCard"
        Me.addCard.Size = New System.Drawing.Size(209, 22)
        Me.addCard.Text = "Add loop card"
        '
        'AddMKIISMTLoopCardToolStripMenuItem
        '
        Me.AddMKIISMTLoopCardToolStripMenuItem.Name = "AddMKIISMTLoopCardToolStripMenuItem"
        Me.AddMKIISMTLoopCardToolStripMenuItem.Size = New System.Drawing.Size(193, 22)
        Me.AddMKIISMTLoopCardToolStripMenuItem.Text = "Loop Card"
        '
        'MKIIISMTLoopCardEN54Pt23ToolStripMenuItem
        '
        Me.MKIIISMTLoopCardEN54Pt23ToolStripMenuItem.Name = "MKIIISMTLoopCardEN54Pt23ToolStripMenuItem"
        Me.MKIIISMTLoopCardEN54Pt23ToolStripMenuItem.Size = New System.Drawing.Size(193, 22)
        Me.MKIIISMTLoopCardEN54Pt23ToolStripMenuItem.Text = "Loop Card (EN54 pt23)"
        '
        'AddNetworkCardToolStripMenuItem
        '
        Me.AddNetworkCardToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopperNetworkCardToolStripMenuItem})
        Me.AddNetworkCardToolStripMenuItem.Name = "AddNetworkCardToolStripMenuItem"
        Me.AddNetworkCardToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.AddNetworkCardToolStripMenuItem.Text = "Add network card"
        '
        'CopperNetworkCardToolStripMenuItem
        '
        Me.CopperNetworkCardToolStripMenuItem.Name = "CopperNetworkCardToolStripMenuItem"
        Me.CopperNetworkCardToolStripMenuItem.Size = New System.Drawing.Size(243, 22)
        Me.CopperNetworkCardToolStripMenuItem.Text = "MKII SMT Copper Network Card"
        '
        'AddAudioControllerCardToolStripMenuItem
        '
        Me.AddAudioControllerCardToolStripMenuItem.Name = "AddAudioControllerCardToolStripMenuItem"
        Me.AddAudioControllerCardToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.AddAudioControllerCardToolStripMenuItem.Text = "Add audio controller card"
        '
        'AddRS485RepeatPanelToolStripMenuItem
        '
        Me.AddRS485RepeatPanelToolStripMenuItem.Name = "AddRS485RepeatPanelToolStripMenuItem"
        Me.AddRS485RepeatPanelToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.AddRS485RepeatPanelToolStripMenuItem.Text = "Add RS485 repeat panel"
        '
        'AddBACnetCardToolStripMenuItem
        '
        Me.AddBACnetCardToolStripMenuItem.Name = "AddBACnetCardToolStripMenuItem"
        Me.AddBACnetCardToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.AddBACnetCardToolStripMenuItem.Text = "Add BACnet interface"
        '
        'AddAuxSupplyToolStripMenuItem
        '
        Me.AddAuxSupplyToolStripMenuItem.Name = "AddAuxSupplyToolStripMenuItem"
        Me.AddAuxSupplyToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.AddAuxSupplyToolStripMenuItem.Text = "Add aux supply"
        '
        'ContextMenuDevices
        '
        Me.ContextMenuDevices.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SetDeviceToolStripMenuItem, Me.ShowDeviceInformationToolStripMenuItem})
        Me.ContextMenuDevices.Name = "ContextMenuDevices"
        Me.ContextMenuDevices.Size = New System.Drawing.Size(207, 48)
        '
        'SetDeviceToolStripMenuItem
        '
        Me.SetDeviceToolStripMenuItem.Name = "SetDeviceToolStripMenuItem"
        Me.SetDeviceToolStripMenuItem.Size = New System.Drawing.Size(206, 22)
        Me.SetDeviceToolStripMenuItem.Text = "Set device count"
        '
        'ShowDeviceInformationToolStripMenuItem
        '
        Me.ShowDeviceInformationToolStripMenuItem.Name = "ShowDeviceInformationToolStripMenuItem"
        Me.ShowDeviceInformationToolStripMenuItem.Size = New System.Drawing.Size(206, 22)
        Me.ShowDeviceInformationToolStripMenuItem.Text = "Show device information"
        '
        'ContextMenuMasterAlarms
        '
        Me.ContextMenuMasterAlarms.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SetCircuitCurrentToolStripMenuItem})
        Me.ContextMenuMasterAlarms.Name = "ContextMenuMasterAlarms"
        Me.ContextMenuMasterAlarms.Size = New System.Drawing.Size(168, 26)
        '
        'SetCircuitCurrentToolStripMenuItem
        '
        Me.SetCircuitCurrentToolStripMenuItem.Name = "SetCircuitCurrentToolStripMenuItem"
        Me.SetCircuitCurrentToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.SetCircuitCurrentToolStripMenuItem.Text = "Set circuit current"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(5, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 13)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "Site name:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(5, 37)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(92, 13)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "System Integrator:"
        '
        'txtSite
        '
        Me.txtSite.Location = New System.Drawing.Point(106, 61)
        Me.txtSite.MaxLength = 64
        Me.txtSite.Name = "txtSite"
        Me.txtSite.Size = New System.Drawing.Size(428, 20)
        Me.txtSite.TabIndex = 2
        Me.txtSite.Text = "Mandatory, please set this field"
        '
        'txtContractor
        '
        Me.txtContractor.Location = New System.Drawing.Point(106, 34)
        Me.txtContractor.MaxLength = 64
        Me.txtContractor.Name = "txtContractor"
        Me.txtContractor.Size = New System.Drawing.Size(428, 20)
        Me.txtContractor.TabIndex = 1
        Me.txtContractor.Text = "Mandatory, please set this field"
        '
        'ContextMenuRS485
        '
        Me.ContextMenuRS485.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RemoveRS485RepeatPanelToolStripMenuItem})
        Me.ContextMenuRS485.Name = "ContextMenuRS485"
        Me.ContextMenuRS485.Size = New System.Drawing.Size(220, 26)
        '
        'RemoveRS485RepeatPanelToolStripMenuItem
        '
        Me.RemoveRS485RepeatPanelToolStripMenuItem.Name = "RemoveRS485RepeatPanelToolStripMenuItem"
        Me.RemoveRS485RepeatPanelToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.RemoveRS485RepeatPanelToolStripMenuItem.Text = "Remove RS485 repeat panel"
        '
        'ContextMenuLoop
        '
        Me.ContextMenuLoop.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RemoveLoopCardToolStripMenuItem})
        Me.ContextMenuLoop.Name = "ContextMenuLoop"
        Me.ContextMenuLoop.Size = New System.Drawing.Size(171, 26)
        '
        'RemoveLoopCardToolStripMenuItem
        '
        Me.RemoveLoopCardToolStripMenuItem.Name = "RemoveLoopCardToolStripMenuItem"
        Me.RemoveLoopCardToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.RemoveLoopCardToolStripMenuItem.Text = "Remove loop card"
        '
        'ContextMenuNetwork
        '
        Me.ContextMenuNetwork.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RemoveNetworkCardToolStripMenuItem})
        Me.ContextMenuNetwork.Name = "ContextMenuNetwork"
        Me.ContextMenuNetwork.Size = New System.Drawing.Size(190, 26)
        '
        'RemoveNetworkCardToolStripMenuItem
        '
        Me.RemoveNetworkCardToolStripMenuItem.Name = "RemoveNetworkCardToolStripMenuItem"
        Me.RemoveNetworkCardToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.RemoveNetworkCardToolStripMenuItem.Text = "Remove network card"
        '
        'ProgressBarStandby
        '
        Me.ProgressBarStandby.BackColor = System.Drawing.SystemColors.Control
        Me.ProgressBarStandby.ForeColor = System.Drawing.Color.RoyalBlue
        Me.ProgressBarStandby.Location = New System.Drawing.Point(6, 46)
        Me.ProgressBarStandby.Name = "ProgressBarStandby"
        Me.ProgressBarStandby.Size = New System.Drawing.Size(511, 15)
        Me.ProgressBarStandby.TabIndex = 22
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(13, 13)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = "0"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(502, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(19, 13)
        Me.Label3.TabIndex = 26
        Me.Label3.Text = "72"
        '
        'LabelStandby
        '
        Me.LabelStandby.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelStandby.Location = New System.Drawing.Point(13, 16)
        Me.LabelStandby.Name = "LabelStandby"
        Me.LabelStandby.Size = New System.Drawing.Size(504, 27)
        Me.LabelStandby.TabIndex = 19
        Me.LabelStandby.Text = "LabelStandby"
        Me.LabelStandby.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label24hrs)
        Me.GroupBox2.Controls.Add(Me.Label72hrs)
        Me.GroupBox2.Location = New System.Drawing.Point(363, 540)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(171, 56)
        Me.GroupBox2.TabIndex = 30
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Requirements"
        '
        'Label24hrs
        '
        Me.Label24hrs.Location = New System.Drawing.Point(16, 16)
        Me.Label24hrs.Name = "Label24hrs"
        Me.Label24hrs.Size = New System.Drawing.Size(104, 16)
        Me.Label24hrs.TabIndex = 21
        Me.Label24hrs.Text = "Label24hrs"
        '
        'Label72hrs
        '
        Me.Label72hrs.Location = New System.Drawing.Point(16, 32)
        Me.Label72hrs.Name = "Label72hrs"
        Me.Label72hrs.Size = New System.Drawing.Size(104, 16)
        Me.Label72hrs.TabIndex = 20
        Me.Label72hrs.Text = "Label72hrs"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.LabelACurrent)
        Me.GroupBox3.Controls.Add(Me.LabelQCurrent)
        Me.GroupBox3.Controls.Add(Me.LabelQWatts)
        Me.GroupBox3.Controls.Add(Me.LabelAWatts)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 540)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(349, 56)
        Me.GroupBox3.TabIndex = 31
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Power Consumptions"
        '
        'LabelACurrent
        '
        Me.LabelACurrent.Location = New System.Drawing.Point(182, 32)
        Me.LabelACurrent.Name = "LabelACurrent"
        Me.LabelACurrent.Size = New System.Drawing.Size(141, 16)
        Me.LabelACurrent.TabIndex = 23
        Me.LabelACurrent.Text = "LabelACurrent"
        '
        'LabelQCurrent
        '
        Me.LabelQCurrent.Location = New System.Drawing.Point(182, 16)
        Me.LabelQCurrent.Name = "LabelQCurrent"
        Me.LabelQCurrent.Size = New System.Drawing.Size(141, 16)
        Me.LabelQCurrent.TabIndex = 22
        Me.LabelQCurrent.Text = "LabelQCurrent"
        '
        'LabelQWatts
        '
        Me.LabelQWatts.Location = New System.Drawing.Point(10, 16)
        Me.LabelQWatts.Name = "LabelQWatts"
        Me.LabelQWatts.Size = New System.Drawing.Size(166, 16)
        Me.LabelQWatts.TabIndex = 21
        Me.LabelQWatts.Text = "LabelQWatts"
        '
        'LabelAWatts
        '
        Me.LabelAWatts.Location = New System.Drawing.Point(10, 32)
        Me.LabelAWatts.Name = "LabelAWatts"
        Me.LabelAWatts.Size = New System.Drawing.Size(166, 16)
        Me.LabelAWatts.TabIndex = 20
        Me.LabelAWatts.Text = "LabelAWatts"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(157, 64)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(19, 13)
        Me.Label4.TabIndex = 32
        Me.Label4.Text = "24"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'ContextMenuACC
        '
        Me.ContextMenuACC.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RemoveAudioControlleToolStripMenuItem})
        Me.ContextMenuACC.Name = "ContextMenuACC"
        Me.ContextMenuACC.Size = New System.Drawing.Size(231, 26)
        '
        'RemoveAudioControlleToolStripMenuItem
        '
        Me.RemoveAudioControlleToolStripMenuItem.Name = "RemoveAudioControlleToolStripMenuItem"
        Me.RemoveAudioControlleToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.RemoveAudioControlleToolStripMenuItem.Text = "Remove audio controller card"
        '
        'ContextMenuVA
        '
        Me.ContextMenuVA.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddMicroDAUToolStripMenuItem})
        Me.ContextMenuVA.Name = "ContextMenuVA"
        Me.ContextMenuVA.Size = New System.Drawing.Size(158, 26)
        '
        'AddMicroDAUToolStripMenuItem
        '
        Me.AddMicroDAUToolStripMenuItem.Name = "AddMicroDAUToolStripMenuItem"
        Me.AddMicroDAUToolStripMenuItem.Size = New System.Drawing.Size(157, 22)
        Me.AddMicroDAUToolStripMenuItem.Text = "Add Micro DAU"
        '
        'ContextMenuMicroDAU
        '
        Me.ContextMenuMicroDAU.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SetSpeakerCountAndVolumeToolStripMenuItem, Me.RemoveMicroDAUToolStripMenuItem})
        Me.ContextMenuMicroDAU.Name = "ContextMenuDAU"
        Me.ContextMenuMicroDAU.Size = New System.Drawing.Size(234, 48)
        '
        'SetSpeakerCountAndVolumeToolStripMenuItem
        '
        Me.SetSpeakerCountAndVolumeToolStripMenuItem.Name = "SetSpeakerCountAndVolumeToolStripMenuItem"
        Me.SetSpeakerCountAndVolumeToolStripMenuItem.Size = New System.Drawing.Size(233, 22)
        Me.SetSpeakerCountAndVolumeToolStripMenuItem.Text = "Set speaker count and volume"
        '
        'RemoveMicroDAUToolStripMenuItem
        '
        Me.RemoveMicroDAUToolStripMenuItem.Name = "RemoveMicroDAUToolStripMenuItem"
        Me.RemoveMicroDAUToolStripMenuItem.Size = New System.Drawing.Size(233, 22)
        Me.RemoveMicroDAUToolStripMenuItem.Text = "Remove Micro DAU"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(204, 64)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(19, 13)
        Me.Label6.TabIndex = 33
        Me.Label6.Text = "30"
        Me.Label6.Visible = False
        '
        'TextBoxEngineer
        '
        Me.TextBoxEngineer.Location = New System.Drawing.Point(106, 88)
        Me.TextBoxEngineer.MaxLength = 64
        Me.TextBoxEngineer.Name = "TextBoxEngineer"
        Me.TextBoxEngineer.Size = New System.Drawing.Size(428, 20)
        Me.TextBoxEngineer.TabIndex = 3
        Me.TextBoxEngineer.Text = "Mandatory, please set this field"
        '
        'LabelEngineer
        '
        Me.LabelEngineer.AutoSize = True
        Me.LabelEngineer.Location = New System.Drawing.Point(5, 91)
        Me.LabelEngineer.Name = "LabelEngineer"
        Me.LabelEngineer.Size = New System.Drawing.Size(52, 13)
        Me.LabelEngineer.TabIndex = 34
        Me.LabelEngineer.Text = "Engineer:"
        '
        'GroupBoxStandby
        '
        Me.GroupBoxStandby.Controls.Add(Me.LabelStandby)
        Me.GroupBoxStandby.Controls.Add(Me.ProgressBarStandby)
        Me.GroupBoxStandby.Controls.Add(Me.Label6)
        Me.GroupBoxStandby.Controls.Add(Me.Label4)
        Me.GroupBoxStandby.Controls.Add(Me.Label3)
        Me.GroupBoxStandby.Controls.Add(Me.Label1)
        Me.GroupBoxStandby.Location = New System.Drawing.Point(8, 602)
        Me.GroupBoxStandby.Name = "GroupBoxStandby"
        Me.GroupBoxStandby.Size = New System.Drawing.Size(526, 84)
        Me.GroupBoxStandby.TabIndex = 36
        Me.GroupBoxStandby.TabStop = False
        Me.GroupBoxStandby.Text = "Standby Time"
        '
        'ContextMenuLoopMk3
        '
        Me.ContextMenuLoopMk3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConfigureLoopToolStripMenuItem})
        Me.ContextMenuLoopMk3.Name = "ContextMenuStrip1"
        Me.ContextMenuLoopMk3.Size = New System.Drawing.Size(181, 26)
        '
        'ConfigureLoopToolStripMenuItem
        '
        Me.ConfigureLoopToolStripMenuItem.Name = "ConfigureLoopToolStripMenuItem"
        Me.ConfigureLoopToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ConfigureLoopToolStripMenuItem.Text = "Configure loop card"
        '
        'ContextMenuBACnet
        '
        Me.ContextMenuBACnet.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RemoveBACnetInterfaceToolStripMenuItem})
        Me.ContextMenuBACnet.Name = "ContextMenuStrip1"
        Me.ContextMenuBACnet.Size = New System.Drawing.Size(210, 26)
        '
        'RemoveBACnetInterfaceToolStripMenuItem
        '
        Me.RemoveBACnetInterfaceToolStripMenuItem.Name = "RemoveBACnetInterfaceToolStripMenuItem"
        Me.RemoveBACnetInterfaceToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.RemoveBACnetInterfaceToolStripMenuItem.Text = "Remove BACnet interface"
        '
        'ContextMenuAuxSupply
        '
        Me.ContextMenuAuxSupply.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SetQuiescentAlarmCurrentsToolStripMenuItem, Me.RemoveAuxSupplyToolStripMenuItem})
        Me.ContextMenuAuxSupply.Name = "ContextMenuAuxSupply"
        Me.ContextMenuAuxSupply.Size = New System.Drawing.Size(196, 48)
        '
        'SetQuiescentAlarmCurrentsToolStripMenuItem
        '
        Me.SetQuiescentAlarmCurrentsToolStripMenuItem.Name = "SetQuiescentAlarmCurrentsToolStripMenuItem"
        Me.SetQuiescentAlarmCurrentsToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.SetQuiescentAlarmCurrentsToolStripMenuItem.Text = "Set aux supply currents"
        '
        'RemoveAuxSupplyToolStripMenuItem
        '
        Me.RemoveAuxSupplyToolStripMenuItem.Name = "RemoveAuxSupplyToolStripMenuItem"
        Me.RemoveAuxSupplyToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.RemoveAuxSupplyToolStripMenuItem.Text = "Remove aux supply"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ZALBEFENFileToolStripMenuItem, Me.ZALBEFENAlarmTimeToolStripMenuItem, Me.ZALBEFENReportToolStripMenuItem, Me.ZALBEFENAboutToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(544, 24)
        Me.MenuStrip1.TabIndex = 37
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ZALBEFENFileToolStripMenuItem
        '
        Me.ZALBEFENFileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ZALBEFENNewConfigToolStripMenuItem, Me.ZALBEFENOpenConfigurationToolStripMenu, Me.ZALBEFENSaveConfigurationToolStripMenuItem, Me.ZALBEFENSwitchToInterfaceToolStripMenuItem, Me.LoopSettingsToolStripMenuItem, Me.ZALBEFENExitToolStripMenuItem})
        Me.ZALBEFENFileToolStripMenuItem.Name = "ZALBEFENFileToolStripMenuItem"
        Me.ZALBEFENFileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.ZALBEFENFileToolStripMenuItem.Text = "File"
        '
        'ZALBEFENNewConfigToolStripMenuItem
        '
        Me.ZALBEFENNewConfigToolStripMenuItem.Name = "ZALBEFENNewConfigToolStripMenuItem"
        Me.ZALBEFENNewConfigToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.ZALBEFENNewConfigToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.ZALBEFENNewConfigToolStripMenuItem.Text = "New Configuration"
        '
        'ZALBEFENOpenConfigurationToolStripMenu
        '
        Me.ZALBEFENOpenConfigurationToolStripMenu.Name = "ZALBEFENOpenConfigurationToolStripMenu"
        Me.ZALBEFENOpenConfigurationToolStripMenu.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.ZALBEFENOpenConfigurationToolStripMenu.Size = New System.Drawing.Size(218, 22)
        Me.ZALBEFENOpenConfigurationToolStripMenu.Text = "Open Configuration"
        '
        'ZALBEFENSaveConfigurationToolStripMenuItem
        '
        Me.ZALBEFENSaveConfigurationToolStripMenuItem.Name = "ZALBEFENSaveConfigurationToolStripMenuItem"
        Me.ZALBEFENSaveConfigurationToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.ZALBEFENSaveConfigurationToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.ZALBEFENSaveConfigurationToolStripMenuItem.Text = "Save Configuration"
        '
        'ZALBEFENSwitchToInterfaceToolStripMenuItem
        '
        Me.ZALBEFENSwitchToInterfaceToolStripMenuItem.Name = "ZALBEFENSwitchToInterfaceToolStripMenuItem"
        Me.ZALBEFENSwitchToInterfaceToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F9
        Me.ZALBEFENSwitchToInterfaceToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.ZALBEFENSwitchToInterfaceToolStripMenuItem.Text = "Show Interface ZALBEFEN"
        '
        'LoopSettingsToolStripMenuItem
        '
        Me.LoopSettingsToolStripMenuItem.Name = "LoopSettingsToolStripMenuItem"
        Me.LoopSettingsToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.LoopSettingsToolStripMenuItem.Text = "Loop View Settings"
        '
        'ZALBEFENExitToolStripMenuItem
        '
        Me.ZALBEFENExitToolStripMenuItem.Name = "ZALBEFENExitToolStripMenuItem"
        Me.ZALBEFENExitToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.ZALBEFENExitToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.ZALBEFENExitToolStripMenuItem.Text = "Exit"
        '
        'ZALBEFENAlarmTimeToolStripMenuItem
        '
        Me.ZALBEFENAlarmTimeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SetAlarmTimeDropDown})
        Me.ZALBEFENAlarmTimeToolStripMenuItem.Name = "ZALBEFENAlarmTimeToolStripMenuItem"
        Me.ZALBEFENAlarmTimeToolStripMenuItem.Size = New System.Drawing.Size(81, 20)
        Me.ZALBEFENAlarmTimeToolStripMenuItem.Text = "Alarm Time"
        '
        'SetAlarmTimeDropDown
        '
        Me.SetAlarmTimeDropDown.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Mins0ToolStripMenuItem, Me.Mins30ToolStripMenuItem, Me.Mins60ToolStripMenuItem, Me.Mins90ToolStripMenuItem, Me.Mins120ToolStripMenuItem})
        Me.SetAlarmTimeDropDown.Name = "SetAlarmTimeDropDown"
        Me.SetAlarmTimeDropDown.Size = New System.Drawing.Size(150, 22)
        Me.SetAlarmTimeDropDown.Text = "Set alarm time"
        '
        'Mins0ToolStripMenuItem
        '
        Me.Mins0ToolStripMenuItem.Name = "Mins0ToolStripMenuItem"
        Me.Mins0ToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.Mins0ToolStripMenuItem.Text = "0 minutes"
        '
        'Mins30ToolStripMenuItem
        '
        Me.Mins30ToolStripMenuItem.Checked = True
        Me.Mins30ToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Mins30ToolStripMenuItem.Name = "Mins30ToolStripMenuItem"
        Me.Mins30ToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.Mins30ToolStripMenuItem.Text = "30 minutes"
        '
        'Mins60ToolStripMenuItem
        '
        Me.Mins60ToolStripMenuItem.Name = "Mins60ToolStripMenuItem"
        Me.Mins60ToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.Mins60ToolStripMenuItem.Text = "60 minutes"
        '
        'Mins90ToolStripMenuItem
        '
        Me.Mins90ToolStripMenuItem.Name = "Mins90ToolStripMenuItem"
        Me.Mins90ToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.Mins90ToolStripMenuItem.Text = "90 minutes"
        '
        'Mins120ToolStripMenuItem
        '
        Me.Mins120ToolStripMenuItem.Name = "Mins120ToolStripMenuItem"
        Me.Mins120ToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.Mins120ToolStripMenuItem.Text = "120 minutes"
        '
        'ZALBEFENReportToolStripMenuItem
        '
        Me.ZALBEFENReportToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ZALBEFENOpenReportToolStripMenuItem, Me.ZALBEFENGenerateShortToolStripMenuItem, Me.ZALBEFENGenerateFullToolStripMenuItem, Me.ZALBEFENBrowseFilesToolStripMenuItem})
        Me.ZALBEFENReportToolStripMenuItem.Name = "ZALBEFENReportToolStripMenuItem"
        Me.ZALBEFENReportToolStripMenuItem.Size = New System.Drawing.Size(54, 20)
        Me.ZALBEFENReportToolStripMenuItem.Text = "Report"
        '
        'ZALBEFENOpenReportToolStripMenuItem
        '
        Me.ZALBEFENOpenReportToolStripMenuItem.Name = "ZALBEFENOpenReportToolStripMenuItem"
        Me.ZALBEFENOpenReportToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.ZALBEFENOpenReportToolStripMenuItem.Size = New System.Drawing.Size(211, 22)
        Me.ZALBEFENOpenReportToolStripMenuItem.Text = "Open report"
        '
        'ZALBEFENGenerateShortToolStripMenuItem
        '
        Me.ZALBEFENGenerateShortToolStripMenuItem.Name = "ZALBEFENGenerateShortToolStripMenuItem"
        Me.ZALBEFENGenerateShortToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.ZALBEFENGenerateShortToolStripMenuItem.Size = New System.Drawing.Size(211, 22)
        Me.ZALBEFENGenerateShortToolStripMenuItem.Text = "Generate short report"
        '
        'ZALBEFENGenerateFullToolStripMenuItem
        '
        Me.ZALBEFENGenerateFullToolStripMenuItem.Name = "ZALBEFENGenerateFullToolStripMenuItem"
        Me.ZALBEFENGenerateFullToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.ZALBEFENGenerateFullToolStripMenuItem.Size = New System.Drawing.Size(211, 22)
        Me.ZALBEFENGenerateFullToolStripMenuItem.Text = "Generate full report"
        '
        'ZALBEFENBrowseFilesToolStripMenuItem
        '
        Me.ZALBEFENBrowseFilesToolStripMenuItem.Name = "ZALBEFENBrowseFilesToolStripMenuItem"
        Me.ZALBEFENBrowseFilesToolStripMenuItem.Size = New System.Drawing.Size(211, 22)
        Me.ZALBEFENBrowseFilesToolStripMenuItem.Text = "Browse files"
        '
        'ZALBEFENAboutToolStripMenuItem
        '
        Me.ZALBEFENAboutToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ZALBEFENGentExpertToolStripMenuItem, Me.ZALBEFENGentToolStripMenuItem, Me.ZALBEFENViewReleaseNotesToolStripMenuItem, Me.ZALBEFENAboutZALBEFENToolStripMenuItem})
        Me.ZALBEFENAboutToolStripMenuItem.Name = "ZALBEFENAboutToolStripMenuItem"
        Me.ZALBEFENAboutToolStripMenuItem.Size = New System.Drawing.Size(52, 20)
        Me.ZALBEFENAboutToolStripMenuItem.Text = "About"
        '
        'ZALBEFENGentExpertToolStripMenuItem
        '
        Me.ZALBEFENGentExpertToolStripMenuItem.Name = "ZALBEFENGentExpertToolStripMenuItem"
        Me.ZALBEFENGentExpertToolStripMenuItem.Size = New System.Drawing.Size(216, 22)
        Me.ZALBEFENGentExpertToolStripMenuItem.Text = "Northfield Expert Website"
        '
        'ZALBEFENGentToolStripMenuItem
        '
        Me.ZALBEFENGentToolStripMenuItem.Name = "ZALBEFENGentToolStripMenuItem"
        Me.ZALBEFENGentToolStripMenuItem.Size = New System.Drawing.Size(216, 22)
        Me.ZALBEFENGentToolStripMenuItem.Text = "Northfield Website"
        '
        'ZALBEFENViewReleaseNotesToolStripMenuItem
        '
        Me.ZALBEFENViewReleaseNotesToolStripMenuItem.Name = "ZALBEFENViewReleaseNotesToolStripMenuItem"
        Me.ZALBEFENViewReleaseNotesToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.ZALBEFENViewReleaseNotesToolStripMenuItem.Size = New System.Drawing.Size(216, 22)
        Me.ZALBEFENViewReleaseNotesToolStripMenuItem.Text = "View Release Notes"
        '
        'ZALBEFENAboutZALBEFENToolStripMenuItem
        '
        Me.ZALBEFENAboutZALBEFENToolStripMenuItem.Name = "ZALBEFENAboutZALBEFENToolStripMenuItem"
        Me.ZALBEFENAboutZALBEFENToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.ZALBEFENAboutZALBEFENToolStripMenuItem.Size = New System.Drawing.Size(216, 22)
        Me.ZALBEFENAboutZALBEFENToolStripMenuItem.Text = "About"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(544, 693)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.TextBoxEngineer)
        Me.Controls.Add(Me.txtSite)
        Me.Controls.Add(Me.LabelEngineer)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtContractor)
        Me.Controls.Add(Me.TreeViewCompactSystem)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBoxStandby)
        Me.Controls.Add(Me.GroupBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Northfield Vigilon Compact - Battery Standby & Loop Load Calculator"
        Me.ContextMenuStripLoopOptions.ResumeLayout(False)
        Me.ContextMenuCompact.ResumeLayout(False)
        Me.ContextMenuDevices.ResumeLayout(False)
        Me.ContextMenuMasterAlarms.ResumeLayout(False)
        Me.ContextMenuRS485.ResumeLayout(False)
        Me.ContextMenuLoop.ResumeLayout(False)
        Me.ContextMenuNetwork.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.ContextMenuACC.ResumeLayout(False)
        Me.ContextMenuVA.ResumeLayout(False)
        Me.ContextMenuMicroDAU.ResumeLayout(False)
        Me.GroupBoxStandby.ResumeLayout(False)
        Me.GroupBoxStandby.PerformLayout()
        Me.ContextMenuLoopMk3.ResumeLayout(False)
        Me.ContextMenuBACnet.ResumeLayout(False)
        Me.ContextMenuAuxSupply.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
