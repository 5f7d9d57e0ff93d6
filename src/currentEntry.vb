''' <summary>
''' A modal dialog that asks for a current in mA within a minimum and a maximum, where the maximum
''' is lowered to the current still left when that is smaller. The caller runs initialiseForm, which
''' sets the limits and then blocks in ShowDialog. OK, Enter and Cancel all go through closeForm,
''' which stores the value in current and hides the form. The caller reads current once
''' initialiseForm returns.
''' </summary>
Public Class currentEntry

    '----------------------------------------------------------------------------------------------------------------------------------'
    'VARIABLES

    ' local versions of title and prompt
    Private title As String
    Private prompt As String
    Private minCurrent As Double
    Private maxCurrent As Double
    Private originalCurrent As Double

    ' current is public so that it can be recalled
    Public current As Double

    '----------------------------------------------------------------------------------------------------------------------------------'
    'CODE

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' An empty box gives 0 from Val, so OK with no entry returns 0.
        closeForm(Val(txtCurrent.Text))

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        ' Cancel hands back the value passed in at initialisation, so the caller keeps its
        ' previous current.
        closeForm(originalCurrent)

    End Sub

    Private Sub txtCurrent_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCurrent.TextChanged

        ' permit only numeric values IF entry is within range

        If Not IsNumeric(txtCurrent.Text) Then

            ' if entry is not number then blank
            txtCurrent.Text = ""

        ElseIf Val(txtCurrent.Text) < minCurrent Or Val(txtCurrent.Text) > maxCurrent Then

            ' if entry is not within range, remove
            txtCurrent.Text = ""

        End If

    End Sub

    Public Sub initialiseForm(title As String, prompt As String, minI As Double, maxI As Double, currentI As Double, currentLeft As Double)

        '-------------------------------------------------------------------------------------------------------------------------------'

        Me.Text = title
        originalCurrent = currentI
        txtCurrent.Text = ""
        lblPrompt.Text = prompt
        minCurrent = minI
        maxCurrent = maxI

        ' The working maximum is the smaller of maxI and currentLeft. For example, maxI 20 and
        ' currentLeft 12.5 give 12.5.
        If currentLeft < maxI Then
            maxCurrent = currentLeft
            ToolTip1.SetToolTip(txtCurrent, "Min current: " & minI & "mA" & vbCrLf & _
                    "Max current: " & currentLeft & "mA")
        Else
            ToolTip1.SetToolTip(txtCurrent, "Min current: " & minI & "mA" & vbCrLf & _
                    "Max current: " & maxI & "mA")
        End If

        lblMaxMin.Text = Format(maxCurrent, "(Max ##0.00mA    ") & Format(minCurrent, "Min ##0.00mA)")

        Me.ShowDialog()

    End Sub

    Private Sub currentEntry_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Enter Then

            closeForm(Val(txtCurrent.Text))

        End If

    End Sub

    Private Sub closeForm(currentParam As Double)

        ' returns value, ends the dialog and hides form
        current = currentParam
        txtCurrent.Focus()
        ' Setting DialogResult ends ShowDialog even for Cancel, and Hide keeps the instance for
        ' reuse.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Hide()

    End Sub

End Class
