<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SplashScreen1
    Inherits System.Windows.Forms.Form

    Friend WithEvents PicLogo As System.Windows.Forms.PictureBox
    Friend WithEvents LblName As System.Windows.Forms.Label
    Friend WithEvents LblVersion As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PicLogo = New System.Windows.Forms.PictureBox
        Me.LblName = New System.Windows.Forms.Label
        Me.LblVersion = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'PicLogo
        '
        Me.PicLogo.Image = Global.ActivityIndicator.My.Resources.Resources.Logo_1
        Me.PicLogo.Location = New System.Drawing.Point(12, 12)
        Me.PicLogo.Size = New System.Drawing.Size(64, 64)
        Me.PicLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        '
        'LblName
        '
        Me.LblName.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold)
        Me.LblName.Location = New System.Drawing.Point(88, 20)
        Me.LblName.Size = New System.Drawing.Size(220, 26)
        Me.LblName.Text = "Activity Indicator"
        '
        'LblVersion
        '
        Me.LblVersion.Location = New System.Drawing.Point(90, 52)
        Me.LblVersion.Size = New System.Drawing.Size(218, 18)
        '
        'SplashScreen1
        '
        Me.ClientSize = New System.Drawing.Size(320, 88)
        Me.Controls.Add(Me.PicLogo)
        Me.Controls.Add(Me.LblName)
        Me.Controls.Add(Me.LblVersion)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
    End Sub

End Class
