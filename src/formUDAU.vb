' Edits the Micro DAU settings held in a tree node's Tag. The caller must pass the node through
' setUDAUnode before showing the dialog. Load fills the speaker and volume lists, Shown selects
' the stored values, and OK writes them back and rewrites the node's text.
Imports System.Windows.Forms

Public Class formUDAU

    Private dauNode As TreeNode

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        Me.DialogResult = Windows.Forms.DialogResult.OK

        Dim commentVolume As String
        Dim alarmCurrentText As String

        ' Assigning udauTemp back to Tag afterwards keeps the edits even if DAUStructure is a
        ' value type copied out of the Tag.
        Dim udauTemp As VariablesPanel.DAUStructure = dauNode.Tag

        ' List index 0 means one speaker, so index 4 gives 5 speakers, and the current profile is
        ' read at row 4 and the volume index column.
        udauTemp.speakerCount = cmbSpeakers.SelectedIndex + 1
        udauTemp.volume = cmbVolume.SelectedIndex
        udauTemp.current = VariablesPanel.udau_current_profile(CInt(udauTemp.speakerCount - 1), udauTemp.volume) * udau_derate

        dauNode.Tag = udauTemp

        If (udauTemp.volume = 0) Then
            commentVolume = "  Volume: 0dB"
        Else
            ' Volume index 6 shows as "-6dB", matching the "-6" entry in the list.
            commentVolume = "  Volume: -" + CStr(udauTemp.volume) + "dB"
        End If

        alarmCurrentText = Format(udauTemp.current, "  Alarm current: ###.###")
        dauNode.Text = CStr(uDAUPseudoDeviceCount) + " - Micro DAU" + " - Speakers: " + CStr(udauTemp.speakerCount) + commentVolume + alarmCurrentText

        Me.Close()

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click

        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    Private Sub formUDAU_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim count As Integer

        cmbSpeakers.Items.Clear()
        For count = 1 To 10
            cmbSpeakers.Items.Add(CStr(count))
        Next

        cmbVolume.Items.Clear()
        For count = 0 To 31
            cmbVolume.Items.Add(CStr(-count))
        Next

    End Sub

    Public Sub setUDAUnode(ByVal dauNodeTemp As TreeNode)

        dauNode = dauNodeTemp

    End Sub

    Private Sub formUDAU_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown

        Dim udauTemp As VariablesPanel.DAUStructure = dauNode.Tag

        ' A speakerCount of 0 means unset and falls back to one speaker.
        If (udauTemp.speakerCount <> 0) Then
            cmbSpeakers.SelectedIndex = CInt(udauTemp.speakerCount - 1)
        Else
            cmbSpeakers.SelectedIndex = 0
        End If

        cmbVolume.SelectedIndex = udauTemp.volume

    End Sub
End Class
