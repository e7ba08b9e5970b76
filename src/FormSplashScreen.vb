Public Class FormSplashScreen
    Private Sub NewSplashScreen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LabelVersion.Text = String.Format(LabelVersion.Text, My.Application.Info.Version.Major, My.Application.Info.Version.Minor, My.Application.Info.Version.Build, My.Application.Info.Version.Revision)
        LabelVersion.Text += " - " & My.Application.Info.Trademark
        LabelCopyright.Text = My.Application.Info.Copyright

    End Sub

    Private Sub TimerSplash_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerSplash.Tick
        ' Disabling first stops further ticks from repeating the hand-off.
        TimerSplash.Enabled = False
        fade(Me, True)
        Me.Hide()
        frmMain.Show()
    End Sub
End Class
