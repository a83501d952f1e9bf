' A "go to" dialog that moves the caret in one of Form1's two text boxes to a typed character
' position or line number. initForm must run before showing: it saves TextBox1's selection, fills
' the unit list (German labels when Form2.Lang is "1"), restores the last unit and value, centres
' the dialog over Form1 and starts a timer to focus the value box. Button1 applies the jump to
' TextBox2 when Form2.FocusOn is "1", otherwise TextBox1, then saves the unit and closes. Closing
' without a jump puts TextBox1's old selection back.
Imports System.Windows.Forms
Imports System.ComponentModel

Public Class Form7
    ''' <summary>
    ''' Set to 0 by initForm and to 1 once a jump is applied; FormClosing reads it to decide whether
    ''' to restore the saved selection.
    ''' </summary>
    Dim posWasSet
    ''' <summary>
    ''' Snapshot of TextBox1 only, even when TextBox2 is the jump target.
    ''' </summary>
    Dim oldSelStart
    Dim oldSelLength
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        On Error Resume Next
        Me.Close()
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim i As Integer
        On Error Resume Next
        ' An empty or non-numeric value, or a position below 1, leaves the dialog open and saves
        ' nothing.
        If Not IsNumeric(TextBox1.Text) OrElse (ComboBox1.Text = "Position" And CDbl(TextBox1.Text) < 1) Then
            Exit Sub
        End If
        ' Marked before the caret moves so that the Me.Close below keeps the new position instead
        ' of restoring the old one.
        posWasSet = 1
        Form2.lastTerm3.Text = TextBox1.Text
        Form1.Activate()
        If Form2.FocusOn.Text = "1" Then
            Form1.TextBox2.Focus()
            Form1.TextBox2.SelectionLength = 0
        Else
            Form1.TextBox1.Focus()
            Form1.TextBox1.SelectionLength = 0
        End If
        ' Only the exact text "Position" picks character mode, so "Line" and "Zeile" both take the
        ' line branch.
        If ComboBox1.Text = "Position" Then
            If Form2.FocusOn.Text = "1" Then
                ' Positions are 1-based; entering 5 gives SelectionStart 4, before the fifth
                ' character.
                Form1.TextBox2.SelectionStart = CInt(TextBox1.Text) - 1
            Else
                Form1.TextBox1.SelectionStart = CInt(TextBox1.Text) - 1
            End If
        Else
            If CLng(TextBox1.Text) <= 1 Then
                If Form2.FocusOn.Text = "1" Then
                    Form1.TextBox2.SelectionStart = 0
                Else
                    Form1.TextBox1.SelectionStart = 0
                End If
            Else
                If Form2.FocusOn.Text = "1" Then
                    For i = 1 To Len(Form1.TextBox2.Text)
                        If Form1.TextBox2.GetLineFromCharIndex(i) + 1 = CLng(TextBox1.Text) Then
                            Form1.TextBox2.SelectionStart = i
                            GoTo 10
                        End If
                    Next i
                    ' No character lies on the requested line, so the caret goes to the end of the
                    ' text.
                    Form1.TextBox2.SelectionStart = Len(Form1.TextBox2.Text)
                Else
                    For i = 1 To Len(Form1.TextBox1.Text)
                        If Form1.TextBox1.GetLineFromCharIndex(i) + 1 = CLng(TextBox1.Text) Then
                            Form1.TextBox1.SelectionStart = i
                            GoTo 10
                        End If
                    Next i
                    Form1.TextBox1.SelectionStart = Len(Form1.TextBox1.Text)
                End If
            End If
        End If
10:     SaveSetting("SELRINO Text File Editor gen1", "Settings", "Go_To_Unit", ComboBox1.Text)
        Form1.updateStatus()
        Form1.Timer1.Enabled = True
        Me.Close()
    End Sub
    Public Sub initForm()
        On Error Resume Next
        posWasSet = 0
        oldSelStart = Form1.TextBox1.SelectionStart
        oldSelLength = Form1.TextBox1.SelectionLength
        ComboBox1.Items.Clear()
        ComboBox1.Items.Add("Position")
        If Form2.Lang.Text = "1" Then
            ComboBox1.Items.Add("Zeile")
            Label1.Text = "&Einheit:"
            Label2.Text = "&Wert:"
            Me.Text = "Gehe zu"
            Button2.Text = "Abbrechen"
        Else
            ComboBox1.Items.Add("Line")
        End If
        ' Index 0 is set first, then the saved unit text overrides it, defaulting to "Position".
        ComboBox1.SelectedIndex = 0
        ComboBox1.Text = GetSetting("SELRINO Text File Editor gen1", "Settings", "Go_To_Unit", "Position")
        TextBox1.Text = Form2.lastTerm3.Text
        ' Centres on Form1: Left 100, width 800 and a dialog width of 300 give 100 + 400 - 150 =
        ' 350.
        Me.Left = Form1.Left + Fix(Form1.Width / 2) - Fix(Me.Width / 2)
        Me.Top = Form1.Top + Fix(Form1.Height / 2) - Fix(Me.Height / 2)
        ' Focus is deferred to the timer's first tick, which disables it again.
        Timer1.Enabled = True
    End Sub
    ''' <summary>
    ''' Label clicks and focus are passed on to the field each label names.
    ''' </summary>
    Private Sub Label1_GotFocus(sender As Object, e As EventArgs) Handles Label1.GotFocus
        On Error Resume Next
        ComboBox1.Focus()
    End Sub
    Private Sub Label1_MouseDown(sender As Object, e As MouseEventArgs) Handles Label1.MouseDown
        On Error Resume Next
        ComboBox1.Focus()
    End Sub
    Private Sub Label2_MouseDown(sender As Object, e As MouseEventArgs) Handles Label2.MouseDown
        On Error Resume Next
        TextBox1.Focus()
    End Sub
    Private Sub Label2_GotFocus(sender As Object, e As EventArgs) Handles Label2.GotFocus
        On Error Resume Next
        TextBox1.Focus()
    End Sub
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        On Error Resume Next
        Timer1.Enabled = False
        TextBox1.Focus()
    End Sub
    Private Sub TextBox1_GotFocus(sender As Object, e As EventArgs) Handles TextBox1.GotFocus
        On Error Resume Next
        TextBox1.SelectAll()
    End Sub
    Private Sub Form7_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        On Error Resume Next
        ' A cancel or close without a jump restores TextBox1's selection and lets Form1 refresh
        ' through setPos.
        If posWasSet = 0 Then
            Form1.TextBox1.SelectionStart = oldSelStart
            Form1.TextBox1.SelectionLength = oldSelLength
            Form1.setPos()
        End If
        Form1.unsetGotoIsOpen()
    End Sub
    Private Sub Form7_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        On Error Resume Next
        ' The dialog fades to half opacity while inactive and returns to full when activated.
        Me.Opacity = 0.5
    End Sub

    Private Sub Form7_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        On Error Resume Next
        Me.Opacity = 1
    End Sub

    Private Sub Form7_Load(sender As Object, e As EventArgs) Handles Me.Load
        On Error Resume Next
        ' When Form18.isOn is "1", the dialog takes Form18's background colour.
        If Form18.isOn.Text = "1" Then
            Me.BackColor = Form18.BackColor
        End If
    End Sub

End Class
