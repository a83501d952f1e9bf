<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.limitPageWidth_Measure = New System.Windows.Forms.PictureBox()
        Me.Lang = New System.Windows.Forms.Label()
        Me.leftMargin = New System.Windows.Forms.PictureBox()
        Me.workCopy = New Global.Editor.EditorTextBox()
        Me.lastTerm1 = New System.Windows.Forms.Label()
        Me.lastTerm2 = New System.Windows.Forms.Label()
        Me.lastTerm3 = New System.Windows.Forms.Label()
        Me.coUndo = New System.Windows.Forms.TextBox()
        Me.paddingIcon = New System.Windows.Forms.Panel()
        Me.paddingNoIcon = New System.Windows.Forms.Panel()
        Me.LastCase = New System.Windows.Forms.Label()
        Me.pgBrkPrint = New Global.Editor.EditorTextBox()
        Me.dnShortener = New System.Windows.Forms.Label()
        Me.FocusOn = New System.Windows.Forms.Label()
        Me.dnShortener2 = New System.Windows.Forms.Label()
        Me.bottomAbsMeasure = New System.Windows.Forms.Panel()
        CType(Me.limitPageWidth_Measure, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leftMargin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'limitPageWidth_Measure
        '
        Me.limitPageWidth_Measure.Location = New System.Drawing.Point(32, 121)
        Me.limitPageWidth_Measure.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.limitPageWidth_Measure.Name = "limitPageWidth_Measure"
        Me.limitPageWidth_Measure.Size = New System.Drawing.Size(1575, 38)
        Me.limitPageWidth_Measure.TabIndex = 0
        Me.limitPageWidth_Measure.TabStop = False
        '
        'Lang
        '
        Me.Lang.AutoSize = True
        Me.Lang.Location = New System.Drawing.Point(28, 34)
        Me.Lang.Name = "Lang"
        Me.Lang.Size = New System.Drawing.Size(14, 16)
        Me.Lang.TabIndex = 1
        Me.Lang.Text = "0"
        '
        'leftMargin
        '
        Me.leftMargin.Location = New System.Drawing.Point(32, 178)
        Me.leftMargin.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leftMargin.Name = "leftMargin"
        Me.leftMargin.Size = New System.Drawing.Size(24, 49)
        Me.leftMargin.TabIndex = 2
        Me.leftMargin.TabStop = False
        '
        'workCopy
        '
        Me.workCopy.Location = New System.Drawing.Point(179, 225)
        Me.workCopy.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.workCopy.MaxLength = 0
        Me.workCopy.Multiline = True
        Me.workCopy.Name = "workCopy"
        Me.workCopy.Size = New System.Drawing.Size(281, 93)
        Me.workCopy.TabIndex = 3
        '
        'lastTerm1
        '
        Me.lastTerm1.AutoSize = True
        Me.lastTerm1.Location = New System.Drawing.Point(517, 233)
        Me.lastTerm1.Name = "lastTerm1"
        Me.lastTerm1.Size = New System.Drawing.Size(0, 16)
        Me.lastTerm1.TabIndex = 4
        '
        'lastTerm2
        '
        Me.lastTerm2.AutoSize = True
        Me.lastTerm2.Location = New System.Drawing.Point(517, 258)
        Me.lastTerm2.Name = "lastTerm2"
        Me.lastTerm2.Size = New System.Drawing.Size(0, 16)
        Me.lastTerm2.TabIndex = 5
        '
        'lastTerm3
        '
        Me.lastTerm3.AutoSize = True
        Me.lastTerm3.Location = New System.Drawing.Point(517, 286)
        Me.lastTerm3.Name = "lastTerm3"
        Me.lastTerm3.Size = New System.Drawing.Size(0, 16)
        Me.lastTerm3.TabIndex = 6
        '
        'coUndo
        '
        Me.coUndo.AcceptsTab = True
        Me.coUndo.Location = New System.Drawing.Point(495, 225)
        Me.coUndo.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.coUndo.MaxLength = 0
        Me.coUndo.Multiline = True
        Me.coUndo.Name = "coUndo"
        Me.coUndo.ShortcutsEnabled = False
        Me.coUndo.Size = New System.Drawing.Size(197, 93)
        Me.coUndo.TabIndex = 7
        '
        'paddingIcon
        '
        Me.paddingIcon.Location = New System.Drawing.Point(308, 351)
        Me.paddingIcon.Margin = New System.Windows.Forms.Padding(4)
        Me.paddingIcon.Name = "paddingIcon"
        Me.paddingIcon.Size = New System.Drawing.Size(51, 20)
        Me.paddingIcon.TabIndex = 8
        '
        'paddingNoIcon
        '
        Me.paddingNoIcon.Location = New System.Drawing.Point(369, 351)
        Me.paddingNoIcon.Margin = New System.Windows.Forms.Padding(4)
        Me.paddingNoIcon.Name = "paddingNoIcon"
        Me.paddingNoIcon.Size = New System.Drawing.Size(8, 20)
        Me.paddingNoIcon.TabIndex = 9
        '
        'LastCase
        '
        Me.LastCase.AutoSize = True
        Me.LastCase.Location = New System.Drawing.Point(519, 357)
        Me.LastCase.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LastCase.Name = "LastCase"
        Me.LastCase.Size = New System.Drawing.Size(14, 16)
        Me.LastCase.TabIndex = 10
        Me.LastCase.Text = "0"
        '
        'pgBrkPrint
        '
        Me.pgBrkPrint.Location = New System.Drawing.Point(112, 350)
        Me.pgBrkPrint.Margin = New System.Windows.Forms.Padding(4)
        Me.pgBrkPrint.MaxLength = 0
        Me.pgBrkPrint.Multiline = True
        Me.pgBrkPrint.Name = "pgBrkPrint"
        Me.pgBrkPrint.Size = New System.Drawing.Size(99, 50)
        Me.pgBrkPrint.TabIndex = 11
        '
        'dnShortener
        '
        Me.dnShortener.AutoSize = True
        Me.dnShortener.Location = New System.Drawing.Point(455, 412)
        Me.dnShortener.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.dnShortener.Name = "dnShortener"
        Me.dnShortener.Size = New System.Drawing.Size(14, 16)
        Me.dnShortener.TabIndex = 12
        Me.dnShortener.Text = "#"
        '
        'FocusOn
        '
        Me.FocusOn.AutoSize = True
        Me.FocusOn.Location = New System.Drawing.Point(572, 357)
        Me.FocusOn.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.FocusOn.Name = "FocusOn"
        Me.FocusOn.Size = New System.Drawing.Size(14, 16)
        Me.FocusOn.TabIndex = 13
        Me.FocusOn.Text = "0"
        '
        'dnShortener2
        '
        Me.dnShortener2.AutoEllipsis = True
        Me.dnShortener2.AutoSize = True
        Me.dnShortener2.Font = New System.Drawing.Font("Segoe UI", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dnShortener2.Location = New System.Drawing.Point(543, 394)
        Me.dnShortener2.Name = "dnShortener2"
        Me.dnShortener2.Size = New System.Drawing.Size(71, 23)
        Me.dnShortener2.TabIndex = 14
        Me.dnShortener2.Tag = ""
        Me.dnShortener2.Text = "Untitled"
        Me.dnShortener2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'bottomAbsMeasure
        '
        Me.bottomAbsMeasure.Location = New System.Drawing.Point(672, 357)
        Me.bottomAbsMeasure.Margin = New System.Windows.Forms.Padding(4)
        Me.bottomAbsMeasure.Name = "bottomAbsMeasure"
        Me.bottomAbsMeasure.Size = New System.Drawing.Size(40, 4)
        Me.bottomAbsMeasure.TabIndex = 15
        '
        'Form2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Controls.Add(Me.bottomAbsMeasure)
        Me.Controls.Add(Me.dnShortener2)
        Me.Controls.Add(Me.FocusOn)
        Me.Controls.Add(Me.dnShortener)
        Me.Controls.Add(Me.pgBrkPrint)
        Me.Controls.Add(Me.LastCase)
        Me.Controls.Add(Me.paddingNoIcon)
        Me.Controls.Add(Me.paddingIcon)
        Me.Controls.Add(Me.coUndo)
        Me.Controls.Add(Me.lastTerm3)
        Me.Controls.Add(Me.lastTerm2)
        Me.Controls.Add(Me.lastTerm1)
        Me.Controls.Add(Me.workCopy)
        Me.Controls.Add(Me.leftMargin)
        Me.Controls.Add(Me.Lang)
        Me.Controls.Add(Me.limitPageWidth_Measure)
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "Form2"
        Me.Text = "Res"
        CType(Me.limitPageWidth_Measure, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leftMargin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents limitPageWidth_Measure As PictureBox
    Friend WithEvents Lang As Label
    Friend WithEvents leftMargin As PictureBox
    Friend WithEvents workCopy As Global.Editor.EditorTextBox
    Friend WithEvents lastTerm1 As Label
    Friend WithEvents lastTerm2 As Label
    Friend WithEvents lastTerm3 As Label
    Friend WithEvents coUndo As TextBox
    Friend WithEvents paddingIcon As Panel
    Friend WithEvents paddingNoIcon As Panel
    Friend WithEvents LastCase As Label
    Friend WithEvents pgBrkPrint As Global.Editor.EditorTextBox
    Friend WithEvents dnShortener As Label
    Friend WithEvents FocusOn As Label
    Friend WithEvents dnShortener2 As Label
    Friend WithEvents bottomAbsMeasure As Panel
End Class
