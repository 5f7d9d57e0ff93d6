Public Class FormAbout
    Private Sub FormAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Initialize the version number, part number, company name and copyright labels.
        LabelVersion.Text = String.Format(LabelVersion.Text, My.Application.Info.Version.Major, My.Application.Info.Version.Minor, My.Application.Info.Version.Build, My.Application.Info.Version.Revision)
        ' Runs after the version placeholders are filled, so the trademark follows the formatted
        ' number.
        LabelVersion.Text &= " - " & My.Application.Info.Trademark
        LabelCopyright.Text = My.Application.Info.Copyright
        LabelCopyright.Text = My.Application.Info.Copyright
        ' The build number is zero-padded to three digits: build 7 gives 007, while 1234 stays
        ' 1234.
        LabelPartNumber.Text = "Northwind part number: 2250-104." + Format(My.Application.Info.Version.Build, "000")
        LabelCompanyName.Text = My.Application.Info.CompanyName
    End Sub

End Class
