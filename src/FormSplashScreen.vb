Imports System.Reflection

Partial Public Class FormSplashScreen
#Region "Splash Screen stuff"

    '
    ' Splash Screen. Uses Timer control and creates the illusion of fading in and fading out.
    ' During Timer_Tick event it hides the form and opens the next one.
    '
    Private Sub FormSplashScreen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        ' Set up the dialog text at runtime according to the application's 
        ' assembly information.
        Me.LabelVersion.Text = System.String.Format(Me.LabelVersion.Text, My.Application.Info.Version.Major, My.Application.Info.Version.Minor, My.Application.Info.Version.Build, My.Application.Info.Version.Revision)
        ' Only {0} and {1} appear in the format, so Build and Revision are dropped; version 2.5
        ' shows "Version 2.05".
        Me.LabelVersion.Text &= " - " & My.Application.Info.Trademark
        Me.LabelCopyright.Text = My.Application.Info.Copyright

    End Sub
    Private Sub TimerSplash_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerSplash.Tick
        ' Stop the timer so this runs once, five seconds after the form is created.
        TimerSplash.Enabled = False
        CommonFunctions.fade(Me, True)
        Me.Hide()
        frmMain.Show()
        ' Start transparent so the fade-in begins from invisible.
        frmMain.Opacity = 0
        fade(frmMain, False)
    End Sub
#End Region
End Class
