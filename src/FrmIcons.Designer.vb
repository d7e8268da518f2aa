<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmIcons
    Inherits System.Windows.Forms.Form

    Friend WithEvents ListSets As System.Windows.Forms.ListBox
    Friend WithEvents OKButton As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ListSets = New System.Windows.Forms.ListBox
        Me.OKButton = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'ListSets
        '
        Me.ListSets.Items.AddRange(New Object() {"Icon set 1", "Icon set 2", "Icon set 3", "Icon set 4", "Icon set 5", "Icon set 6", "Icon set 7", "Icon set 8", "Icon set 9 (drive letter)", "Icon set 10", "Icon set 11", "Icon set 12", "Icon set 13", "Icon set 14", "Icon set 15", "Icon set 16", "Icon set 17", "Icon set 18"})
        Me.ListSets.Location = New System.Drawing.Point(12, 12)
        Me.ListSets.Size = New System.Drawing.Size(200, 238)
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(137, 258)
        Me.OKButton.Size = New System.Drawing.Size(75, 23)
        Me.OKButton.Text = "OK"
        '
        'FrmIcons
        '
        Me.AcceptButton = Me.OKButton
        Me.ClientSize = New System.Drawing.Size(224, 293)
        Me.Controls.Add(Me.ListSets)
        Me.Controls.Add(Me.OKButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Select icon set"
        Me.ResumeLayout(False)
    End Sub

End Class
