Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' End stops the whole process as soon as this form closes, so any other open forms go with it
    ''' and get no closing events of their own.
    ''' </summary>
    Private Sub frmMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        End
    End Sub

    'Function to initialise the tree for the first time
    Private Sub initialiseTree()

        'Reset tree
        TreeViewCompactSystem.Nodes.Clear() 'Resets tree

        'Setup the compact panel node
        VariablesPanel.compactNode = TreeViewCompactSystem.Nodes.Add("Compact Panel", "Compact Panel")
        ' CStr(45.0) renders as "45", so the tooltip reads "Main control board current: 45mA". The
        ' figure here is only tooltip text and feeds no calculation.
        VariablesPanel.compactNode.ToolTipText = "Main control board current: " & CStr(45.0) & "mA" 'Default current
        ' Right-clicking the panel node opens ContextMenuCompact. The node is created anew after
        ' each Clear, so the menu must be attached again here.
        VariablesPanel.compactNode.ContextMenuStrip = ContextMenuCompact

        'Add master alarms node
        addMasterAlarms()

    End Sub

End Class
