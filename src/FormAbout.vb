''' <summary>
''' Fills the about box from assembly information on load; OK hides it and shows the main form from
''' zero opacity through fade.
''' </summary>
Public Class FormAbout

    Private Sub FormAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The label's designer text is the format string and needs placeholders {0} to {3} for the
        ' version parts.
        LabelVersion.Text = String.Format(LabelVersion.Text, My.Application.Info.Version.Major, My.Application.Info.Version.Minor, My.Application.Info.Version.Build, My.Application.Info.Version.Revision)
        LabelVersion.Text += " - " & My.Application.Info.Trademark
        LabelCopyright.Text = My.Application.Info.Copyright
        LabelPartNumber.Text = "Northwind part number: 2250-087"
        LabelCompanyName.Text = My.Application.Info.CompanyName
        TextBoxDescription.Text = "Application Description: " & vbNewLine & My.Application.Info.Description
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        Me.Hide()
        ' Zero opacity keeps the main form unseen as Show runs.
        frmMain.Opacity = 0
        frmMain.Show()
        fade(frmMain, False)
    End Sub

End Class
