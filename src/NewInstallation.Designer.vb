<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NewInstallation
    Inherits System.Windows.Forms.Form

    Friend WithEvents LblText As System.Windows.Forms.Label
    Friend WithEvents OKButton As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LblText = New System.Windows.Forms.Label
        Me.OKButton = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'LblText
        '
        Me.LblText.Location = New System.Drawing.Point(12, 12)
        Me.LblText.Size = New System.Drawing.Size(360, 110)
        Me.LblText.Text = "Activity Indicator watches the selected drive or folder and flashes its indicators, the tray icon and optionally a keyboard light on every file activity. It can also keep a log of that activity." & vbCrLf & vbCrLf & "Choose the drive and all other options on the Program settings tab. They are kept when you exit the program."
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(297, 128)
        Me.OKButton.Size = New System.Drawing.Size(75, 23)
        Me.OKButton.Text = "OK"
        '
        'NewInstallation
        '
        Me.AcceptButton = Me.OKButton
        Me.ClientSize = New System.Drawing.Size(384, 163)
        Me.Controls.Add(Me.LblText)
        Me.Controls.Add(Me.OKButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Welcome to Activity Indicator"
        Me.ResumeLayout(False)
    End Sub

End Class
