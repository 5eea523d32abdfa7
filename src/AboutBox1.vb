''' <summary>
''' Fills the About dialog's caption and labels from the application's assembly information when it
''' loads, and closes the dialog when OK is clicked.
''' </summary>
Public Class AboutBox1

    Private Sub AboutBox1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "About " & My.Application.Info.Title
        lblTitle.Values.Text = My.Application.Info.Title
        lblVersion.Values.Text = "Version " & My.Application.Info.Version.ToString
        lblCopyright.Values.Text = My.Application.Info.Copyright
        lblDescription.Values.Text = My.Application.Info.Description
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub
End Class
