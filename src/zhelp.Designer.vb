<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class zhelp
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.helpLabel = New System.Windows.Forms.Label()
        '
        'helpLabel
        '
        Me.helpLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.helpLabel.Name = "helpLabel"
        Me.helpLabel.Text = "Download: press Download (or Download > Download), pick the folder to save in, and the video whose address stands in the box is saved there under its title." & vbCrLf & vbCrLf & _
            "Trial: until the program is paid for, the box holds the sample video's address and cannot be changed: one download only." & vbCrLf & vbCrLf & _
            "Help > Order opens the product page, where the program is bought." & vbCrLf & vbCrLf & _
            "Help > Unlock takes the account name of your purchase; it is looked up 5 seconds after the next start, and once it is found any address can be put in the box." & vbCrLf & vbCrLf & _
            "Download > Exit, or closing the window, ends the program."
        '
        'zhelp
        '
        Me.ClientSize = New System.Drawing.Size(420, 260)
        Me.Controls.Add(Me.helpLabel)
        Me.Name = "zhelp"
        Me.Text = "Help"
    End Sub
    Friend WithEvents helpLabel As System.Windows.Forms.Label

End Class
