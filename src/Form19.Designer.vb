<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form19
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.l5r5 = New System.Windows.Forms.Button()
        Me.l5r4 = New System.Windows.Forms.Button()
        Me.l5r3 = New System.Windows.Forms.Button()
        Me.l5r2 = New System.Windows.Forms.Button()
        Me.l5r1 = New System.Windows.Forms.Button()
        Me.l4r5 = New System.Windows.Forms.Button()
        Me.l4r3 = New System.Windows.Forms.Button()
        Me.l4r1 = New System.Windows.Forms.Button()
        Me.l3r4 = New System.Windows.Forms.Button()
        Me.l3r2 = New System.Windows.Forms.Button()
        Me.l3r5 = New System.Windows.Forms.Button()
        Me.l2r5 = New System.Windows.Forms.Button()
        Me.l3r3 = New System.Windows.Forms.Button()
        Me.l2r3 = New System.Windows.Forms.Button()
        Me.l3r1 = New System.Windows.Forms.Button()
        Me.l2r1 = New System.Windows.Forms.Button()
        Me.l1r5 = New System.Windows.Forms.Button()
        Me.l1r4 = New System.Windows.Forms.Button()
        Me.l1r3 = New System.Windows.Forms.Button()
        Me.l1r2 = New System.Windows.Forms.Button()
        Me.l1r1 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(160, 11)
        Me.Button3.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(71, 25)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "Mixed"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(85, 11)
        Me.Button2.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(71, 25)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "Double"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(11, 11)
        Me.Button1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(70, 25)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Single"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'l5r5
        '
        Me.l5r5.Font = New System.Drawing.Font("Consolas", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l5r5.Location = New System.Drawing.Point(160, 174)
        Me.l5r5.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.l5r5.Name = "l5r5"
        Me.l5r5.Size = New System.Drawing.Size(33, 26)
        Me.l5r5.TabIndex = 23
        Me.l5r5.Text = "┘"
        Me.l5r5.UseVisualStyleBackColor = True
        '
        'l5r4
        '
        Me.l5r4.Font = New System.Drawing.Font("Consolas", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l5r4.Location = New System.Drawing.Point(123, 174)
        Me.l5r4.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.l5r4.Name = "l5r4"
        Me.l5r4.Size = New System.Drawing.Size(33, 26)
        Me.l5r4.TabIndex = 22
        Me.l5r4.Text = "─"
        Me.l5r4.UseVisualStyleBackColor = True
        '
        'l5r3
        '
        Me.l5r3.Font = New System.Drawing.Font("Consolas", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l5r3.Location = New System.Drawing.Point(85, 174)
        Me.l5r3.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.l5r3.Name = "l5r3"
        Me.l5r3.Size = New System.Drawing.Size(33, 26)
        Me.l5r3.TabIndex = 21
        Me.l5r3.Text = "┴"
        Me.l5r3.UseVisualStyleBackColor = True
        '
        'l5r2
        '
        Me.l5r2.Font = New System.Drawing.Font("Consolas", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l5r2.Location = New System.Drawing.Point(48, 174)
        Me.l5r2.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.l5r2.Name = "l5r2"
        Me.l5r2.Size = New System.Drawing.Size(33, 26)
        Me.l5r2.TabIndex = 20
        Me.l5r2.Text = "─"
        Me.l5r2.UseVisualStyleBackColor = True
        '
        'l5r1
        '
        Me.l5r1.Font = New System.Drawing.Font("Consolas", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l5r1.Location = New System.Drawing.Point(11, 174)
        Me.l5r1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.l5r1.Name = "l5r1"
        Me.l5r1.Size = New System.Drawing.Size(33, 26)
        Me.l5r1.TabIndex = 19
        Me.l5r1.Text = "└"
        Me.l5r1.UseVisualStyleBackColor = True
        '
        'l4r5
        '
        Me.l4r5.Font = New System.Drawing.Font("Consolas", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l4r5.Location = New System.Drawing.Point(160, 144)
        Me.l4r5.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.l4r5.Name = "l4r5"
        Me.l4r5.Size = New System.Drawing.Size(33, 26)
        Me.l4r5.TabIndex = 18
        Me.l4r5.Text = "│"
        Me.l4r5.UseVisualStyleBackColor = True
        '
        'l4r3
        '
        Me.l4r3.Font = New System.Drawing.Font("Consolas", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l4r3.Location = New System.Drawing.Point(85, 144)
        Me.l4r3.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.l4r3.Name = "l4r3"
        Me.l4r3.Size = New System.Drawing.Size(33, 26)
        Me.l4r3.TabIndex = 17
        Me.l4r3.Text = "│"
        Me.l4r3.UseVisualStyleBackColor = True
        '
        'l4r1
        '
        Me.l4r1.Font = New System.Drawing.Font("Consolas", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l4r1.Location = New System.Drawing.Point(11, 144)
        Me.l4r1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.l4r1.Name = "l4r1"
        Me.l4r1.Size = New System.Drawing.Size(33, 26)
        Me.l4r1.TabIndex = 16
        Me.l4r1.Text = "│"
        Me.l4r1.UseVisualStyleBackColor = True
        '
        'l3r4
        '
        Me.l3r4.Font = New System.Drawing.Font("Consolas", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l3r4.Location = New System.Drawing.Point(123, 114)
        Me.l3r4.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.l3r4.Name = "l3r4"
        Me.l3r4.Size = New System.Drawing.Size(33, 26)
        Me.l3r4.TabIndex = 14
        Me.l3r4.Text = "─"
        Me.l3r4.UseVisualStyleBackColor = True
        '
        'l3r2
        '
        Me.l3r2.Font = New System.Drawing.Font("Consolas", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l3r2.Location = New System.Drawing.Point(48, 114)
        Me.l3r2.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.l3r2.Name = "l3r2"
        Me.l3r2.Size = New System.Drawing.Size(33, 26)
        Me.l3r2.TabIndex = 12
        Me.l3r2.Text = "─"
        Me.l3r2.UseVisualStyleBackColor = True
        '
        'l3r5
        '
        Me.l3r5.Font = New System.Drawing.Font("Consolas", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l3r5.Location = New System.Drawing.Point(160, 114)
        Me.l3r5.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.l3r5.Name = "l3r5"
        Me.l3r5.Size = New System.Drawing.Size(33, 26)
        Me.l3r5.TabIndex = 15
        Me.l3r5.Text = "┤"
        Me.l3r5.UseVisualStyleBackColor = True
        '
        'l2r5
        '
        Me.l2r5.Font = New System.Drawing.Font("Consolas", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l2r5.Location = New System.Drawing.Point(160, 84)
        Me.l2r5.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.l2r5.Name = "l2r5"
        Me.l2r5.Size = New System.Drawing.Size(33, 26)
        Me.l2r5.TabIndex = 10
        Me.l2r5.Text = "│"
        Me.l2r5.UseVisualStyleBackColor = True
        '
        'l3r3
        '
        Me.l3r3.Font = New System.Drawing.Font("Consolas", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l3r3.Location = New System.Drawing.Point(85, 114)
        Me.l3r3.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.l3r3.Name = "l3r3"
        Me.l3r3.Size = New System.Drawing.Size(33, 26)
        Me.l3r3.TabIndex = 13
        Me.l3r3.Text = "┼"
        Me.l3r3.UseVisualStyleBackColor = True
        '
        'l2r3
        '
        Me.l2r3.Font = New System.Drawing.Font("Consolas", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l2r3.Location = New System.Drawing.Point(85, 84)
        Me.l2r3.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.l2r3.Name = "l2r3"
        Me.l2r3.Size = New System.Drawing.Size(33, 26)
        Me.l2r3.TabIndex = 9
        Me.l2r3.Text = "│"
        Me.l2r3.UseVisualStyleBackColor = True
        '
        'l3r1
        '
        Me.l3r1.Font = New System.Drawing.Font("Consolas", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l3r1.Location = New System.Drawing.Point(11, 114)
        Me.l3r1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.l3r1.Name = "l3r1"
        Me.l3r1.Size = New System.Drawing.Size(33, 26)
        Me.l3r1.TabIndex = 11
        Me.l3r1.Text = "├"
        Me.l3r1.UseVisualStyleBackColor = True
        '
        'l2r1
        '
        Me.l2r1.Font = New System.Drawing.Font("Consolas", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l2r1.Location = New System.Drawing.Point(11, 84)
        Me.l2r1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.l2r1.Name = "l2r1"
        Me.l2r1.Size = New System.Drawing.Size(33, 26)
        Me.l2r1.TabIndex = 8
        Me.l2r1.Text = "│"
        Me.l2r1.UseVisualStyleBackColor = True
        '
        'l1r5
        '
        Me.l1r5.Font = New System.Drawing.Font("Consolas", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l1r5.Location = New System.Drawing.Point(160, 54)
        Me.l1r5.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.l1r5.Name = "l1r5"
        Me.l1r5.Size = New System.Drawing.Size(33, 26)
        Me.l1r5.TabIndex = 7
        Me.l1r5.Text = "┐"
        Me.l1r5.UseVisualStyleBackColor = True
        '
        'l1r4
        '
        Me.l1r4.Font = New System.Drawing.Font("Consolas", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l1r4.Location = New System.Drawing.Point(123, 54)
        Me.l1r4.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.l1r4.Name = "l1r4"
        Me.l1r4.Size = New System.Drawing.Size(33, 26)
        Me.l1r4.TabIndex = 6
        Me.l1r4.Text = "─"
        Me.l1r4.UseVisualStyleBackColor = True
        '
        'l1r3
        '
        Me.l1r3.Font = New System.Drawing.Font("Consolas", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l1r3.Location = New System.Drawing.Point(85, 54)
        Me.l1r3.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.l1r3.Name = "l1r3"
        Me.l1r3.Size = New System.Drawing.Size(33, 26)
        Me.l1r3.TabIndex = 5
        Me.l1r3.Text = "┬"
        Me.l1r3.UseVisualStyleBackColor = True
        '
        'l1r2
        '
        Me.l1r2.Font = New System.Drawing.Font("Consolas", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l1r2.Location = New System.Drawing.Point(48, 54)
        Me.l1r2.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.l1r2.Name = "l1r2"
        Me.l1r2.Size = New System.Drawing.Size(33, 26)
        Me.l1r2.TabIndex = 4
        Me.l1r2.Text = "─"
        Me.l1r2.UseVisualStyleBackColor = True
        '
        'l1r1
        '
        Me.l1r1.Font = New System.Drawing.Font("Consolas", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l1r1.Location = New System.Drawing.Point(11, 54)
        Me.l1r1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.l1r1.Name = "l1r1"
        Me.l1r1.Size = New System.Drawing.Size(33, 26)
        Me.l1r1.TabIndex = 3
        Me.l1r1.Text = "┌"
        Me.l1r1.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button4.Location = New System.Drawing.Point(321, 12)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(76, 29)
        Me.Button4.TabIndex = 27
        Me.Button4.Text = "Close"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Font = New System.Drawing.Font("Consolas", 14.0!)
        Me.Button5.Location = New System.Drawing.Point(233, 138)
        Me.Button5.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(36, 29)
        Me.Button5.TabIndex = 25
        Me.Button5.Text = "⏎"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Font = New System.Drawing.Font("Consolas", 14.0!)
        Me.Button6.Location = New System.Drawing.Point(233, 171)
        Me.Button6.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(36, 29)
        Me.Button6.TabIndex = 26
        Me.Button6.Text = "⇐"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.Location = New System.Drawing.Point(233, 84)
        Me.Button7.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(36, 29)
        Me.Button7.TabIndex = 24
        Me.Button7.Text = "_"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Form19
        '
        Me.AcceptButton = Me.Button4
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.CancelButton = Me.Button4
        Me.ClientSize = New System.Drawing.Size(409, 216)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.l5r5)
        Me.Controls.Add(Me.l5r4)
        Me.Controls.Add(Me.l5r3)
        Me.Controls.Add(Me.l5r2)
        Me.Controls.Add(Me.l5r1)
        Me.Controls.Add(Me.l4r5)
        Me.Controls.Add(Me.l4r3)
        Me.Controls.Add(Me.l4r1)
        Me.Controls.Add(Me.l3r4)
        Me.Controls.Add(Me.l3r2)
        Me.Controls.Add(Me.l3r5)
        Me.Controls.Add(Me.l2r5)
        Me.Controls.Add(Me.l3r3)
        Me.Controls.Add(Me.l2r3)
        Me.Controls.Add(Me.l3r1)
        Me.Controls.Add(Me.l2r1)
        Me.Controls.Add(Me.l1r5)
        Me.Controls.Add(Me.l1r4)
        Me.Controls.Add(Me.l1r3)
        Me.Controls.Add(Me.l1r2)
        Me.Controls.Add(Me.l1r1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form19"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Draw Lines & Tables"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Button3 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents l5r5 As Button
    Friend WithEvents l5r4 As Button
    Friend WithEvents l5r3 As Button
    Friend WithEvents l5r2 As Button
    Friend WithEvents l5r1 As Button
    Friend WithEvents l4r5 As Button
    Friend WithEvents l4r3 As Button
    Friend WithEvents l4r1 As Button
    Friend WithEvents l3r4 As Button
    Friend WithEvents l3r2 As Button
    Friend WithEvents l3r5 As Button
    Friend WithEvents l2r5 As Button
    Friend WithEvents l3r3 As Button
    Friend WithEvents l2r3 As Button
    Friend WithEvents l3r1 As Button
    Friend WithEvents l2r1 As Button
    Friend WithEvents l1r5 As Button
    Friend WithEvents l1r4 As Button
    Friend WithEvents l1r3 As Button
    Friend WithEvents l1r2 As Button
    Friend WithEvents l1r1 As Button
    Friend WithEvents Button4 As Button
    Friend WithEvents Button5 As Button
    Friend WithEvents Button6 As Button
    Friend WithEvents Button7 As Button
End Class
