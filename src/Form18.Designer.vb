<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form18
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.isOn = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'isOn
        '
        Me.isOn.AutoSize = True
        Me.isOn.Location = New System.Drawing.Point(12, 9)
        Me.isOn.Name = "isOn"
        Me.isOn.Text = "0"
        '
        'Form18
        '
        Me.ClientSize = New System.Drawing.Size(120, 40)
        Me.Controls.Add(Me.isOn)
        Me.Name = "Form18"
        Me.ShowInTaskbar = False
        Me.Text = "Contrast"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents isOn As System.Windows.Forms.Label
End Class
