' Holds the designer-maintained half of the main form: its disposal override and the menu,
' context-menu, tooltip and menu-strip fields, plus three private fields shared with the rest of
' the partial class. The controls are declared WithEvents so that Handles clauses anywhere in the
' partial class can bind to their events. Every field here is Nothing until something assigns it,
' so any code that reads one must run after that assignment. Disposal releases the component
' container only on an explicit dispose and then always defers to the base Form.
Imports System.Windows

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' A finalizer call passes False, and at that point other managed objects may already be
        ' finalized, so the container is only touched on an explicit Dispose; the Nothing check
        ' skips the call when no container was ever assigned.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both paths so the base Form still releases its own resources, whether disposal
        ' came from Dispose or from finalization.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' With WithEvents, assigning a new instance to one of these fields moves any Handles-bound
    ''' handlers from the old object to the new one automatically; setting a field to Nothing
    ''' detaches them.
    ''' </summary>
    Friend WithEvents AddMKIISMTLoopCardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MKIIISMTLoopCardEN54Pt23ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A ContextMenuStrip is declared apart from the items it shows, and an item appears in it only
    ''' once added to its Items collection.
    ''' </summary>
    Friend WithEvents ContextMenuLoopMk3 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ConfigureLoopToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddBACnetCardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuBACnet As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents RemoveBACnetInterfaceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddAuxSupplyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuAuxSupply As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SetQuiescentAlarmCurrentsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveAuxSupplyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents BrowseFilesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ZALBEFENFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZALBEFENNewConfigToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZALBEFENOpenConfigurationToolStripMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZALBEFENSaveConfigurationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZALBEFENSwitchToInterfaceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZALBEFENExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZALBEFENAlarmTimeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetAlarmTimeDropDown As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mins0ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mins30ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mins60ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mins90ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mins120ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZALBEFENReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZALBEFENOpenReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZALBEFENGenerateShortToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZALBEFENGenerateFullToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZALBEFENAboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZALBEFENViewReleaseNotesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZALBEFENAboutZALBEFENToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZALBEFENBrowseFilesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZALBEFENGentExpertToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZALBEFENGentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoopSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStripLoopOptions As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents LoopViewSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' These fields lack WithEvents, so no Handles clause can bind to them; being declared in the
    ''' partial class, they are shared by all of its members.
    ''' </summary>
    Private vaNode As TreeNode
    Private dauNode As TreeNode
    Private DAU As VariablesPanel.DAUStructure

End Class
