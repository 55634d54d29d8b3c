<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Secure1
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.accountLabel = New System.Windows.Forms.Label()
        Me.accountTextBox = New System.Windows.Forms.TextBox()
        Me.unlockButton = New System.Windows.Forms.Button()
        '
        'accountLabel
        '
        Me.accountLabel.AutoSize = True
        Me.accountLabel.Location = New System.Drawing.Point(12, 15)
        Me.accountLabel.Name = "accountLabel"
        Me.accountLabel.Text = "Account name:"
        '
        'accountTextBox
        '
        Me.accountTextBox.Location = New System.Drawing.Point(100, 12)
        Me.accountTextBox.Name = "accountTextBox"
        Me.accountTextBox.Size = New System.Drawing.Size(180, 20)
        '
        'unlockButton
        '
        Me.unlockButton.Location = New System.Drawing.Point(205, 42)
        Me.unlockButton.Name = "unlockButton"
        Me.unlockButton.Size = New System.Drawing.Size(75, 23)
        Me.unlockButton.Text = "Unlock"
        '
        'Secure1
        '
        Me.AcceptButton = Me.unlockButton
        Me.BackColor = System.Drawing.Color.Turquoise
        Me.ClientSize = New System.Drawing.Size(295, 78)
        Me.Controls.Add(Me.accountLabel)
        Me.Controls.Add(Me.accountTextBox)
        Me.Controls.Add(Me.unlockButton)
        Me.Name = "Secure1"
        Me.Text = "Unlock"
    End Sub
    Friend WithEvents accountLabel As System.Windows.Forms.Label
    Friend WithEvents accountTextBox As System.Windows.Forms.TextBox
    Friend WithEvents unlockButton As System.Windows.Forms.Button

End Class
