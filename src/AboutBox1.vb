''' <summary>
''' Fills the window's title and text from the assembly's info when loading, and closes when OK is
''' clicked.
''' </summary>
Public NotInheritable Class AboutBox1

    Private Sub AboutBox1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = "About " + My.Application.Info.Title
        Me.infoLabel.Text = My.Application.Info.ProductName + vbCrLf + "Version " + My.Application.Info.Version.ToString + vbCrLf + My.Application.Info.Copyright + vbCrLf + My.Application.Info.Description
    End Sub

    Private Sub OKButton_Click(sender As Object, e As EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub

End Class
