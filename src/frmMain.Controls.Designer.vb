Partial Class frmMain
	Inherits System.Windows.Forms.Form

    Friend WithEvents TreeViewCompactSystem As System.Windows.Forms.TreeView
    Friend WithEvents ContextMenuCompact As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents addCard As System.Windows.Forms.ToolStripMenuItem
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ContextMenuDevices As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SetDeviceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuMasterAlarms As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SetCircuitCurrentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtSite As System.Windows.Forms.TextBox
    Friend WithEvents txtContractor As System.Windows.Forms.TextBox
    Friend WithEvents ShowDeviceInformationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddRS485RepeatPanelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuRS485 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents RemoveRS485RepeatPanelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuLoop As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents RemoveLoopCardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuNetwork As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents RemoveNetworkCardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProgressBarStandby As System.Windows.Forms.ProgressBar
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LabelStandby As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label24hrs As System.Windows.Forms.Label
    Friend WithEvents Label72hrs As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelQWatts As System.Windows.Forms.Label
    Friend WithEvents LabelAWatts As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents AddNetworkCardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopperNetworkCardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddAudioControllerCardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuACC As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents RemoveAudioControlleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuVA As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AddMicroDAUToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuMicroDAU As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SetSpeakerCountAndVolumeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveMicroDAUToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MinutesToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ToolTipMain As System.Windows.Forms.ToolTip
    Friend WithEvents TextBoxEngineer As System.Windows.Forms.TextBox
    Friend WithEvents LabelEngineer As System.Windows.Forms.Label
    Friend WithEvents LabelACurrent As System.Windows.Forms.Label
    Friend WithEvents LabelQCurrent As System.Windows.Forms.Label
    Friend WithEvents GroupBoxStandby As System.Windows.Forms.GroupBox
    Friend WithEvents GentExpertWesbiteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GentWebsiteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MinutesToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MinutesToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem
End Class
