<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NoticeForm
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
        Me.LblText.Size = New System.Drawing.Size(360, 130)
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(297, 148)
        Me.OKButton.Size = New System.Drawing.Size(75, 23)
        Me.OKButton.Text = "OK"
        '
        'NoticeForm
        '
        Me.AcceptButton = Me.OKButton
        Me.ClientSize = New System.Drawing.Size(384, 183)
        Me.Controls.Add(Me.LblText)
        Me.Controls.Add(Me.OKButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
    End Sub

End Class
