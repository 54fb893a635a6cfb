''' <summary>
''' Fills the about box on load with the application's title and its version, prefixed by "Version
''' ".
''' </summary>
Public Class VerInfoDialog

    Private Sub VerInfoDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LabelProductName.Text = My.Application.Info.Title
        LabelVersion.Text = "Version " & My.Application.Info.Version.ToString()
    End Sub

End Class
