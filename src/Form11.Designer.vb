<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form11
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.printField = New Global.Editor.PrintRichTextBox()
        Me.SuspendLayout()
        '
        'printField
        '
        Me.printField.Dock = System.Windows.Forms.DockStyle.Fill
        Me.printField.Name = "printField"
        '
        'Form11
        '
        Me.ClientSize = New System.Drawing.Size(400, 300)
        Me.Controls.Add(Me.printField)
        Me.Name = "Form11"
        Me.ShowInTaskbar = False
        Me.Text = "Print"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents printField As Global.Editor.PrintRichTextBox
End Class
