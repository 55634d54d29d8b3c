''' <summary>
''' Saves a non-empty account name in a per-user registry value, which the main form's account check
''' reads later, then closes the window.
''' </summary>
Public Class Secure1

    Private Sub unlockButton_Click(sender As Object, e As EventArgs) Handles unlockButton.Click
        If accountTextBox.Text = "" Then
            MsgBox("Account name is empty!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' CreateSubKey also opens the key if it already exists, so a second save overwrites the
        ' first.
        Dim regpath As Microsoft.Win32.RegistryKey = My.Computer.Registry.CurrentUser.CreateSubKey("SOFTWARE\\Ixravo YouTube Downloader\\Username")
        regpath.SetValue("rtrwbhywqadxz", accountTextBox.Text)
        regpath.Close()
        MsgBox("Account name saved. It is checked at the next start.", MsgBoxStyle.Exclamation)
        Me.Close()
    End Sub

End Class
