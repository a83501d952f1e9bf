''' <summary>
''' A palette for drawing lines and tables into Form1.TextBox1. Button1, Button2 and Button3 fill
''' the clickable controls l1r1 to l5r5 with a single, double or mixed set of box-drawing
''' characters, and clicking one of those controls inserts its current Text at the caret. Button5,
''' Button6 and Button7 add a line break, delete the previous character or add a space, and each
''' briefly highlights the affected character first. The createUndoNow flag is set on Load and
''' cleared by the first edit, so Form1.createUndo runs only before the first change after each
''' load. Every handler uses On Error Resume Next, so a failing statement is skipped and the rest of
''' the handler still runs.
''' </summary>
Public Class Form19
    ''' <summary>
    ''' Declared without a type, so it is an Object. It holds 1 from Load until the first edit sets
    ''' it to 0, and handlers test it with = 1.
    ''' </summary>
    Dim createUndoNow
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        On Error Resume Next
        ' This sets the single-line set. Corners go to l1r1, l1r5, l5r1 and l5r5, tees go to the
        ' edges, and the cross goes to l3r3. Positions such as l2r2 and l4r4 are never assigned,
        ' so they stay as the empty interior cells of the drawn table.
        l1r1.Text = "┌"
        l1r2.Text = "─"
        l1r3.Text = "┬"
        l1r4.Text = "─"
        l1r5.Text = "┐"
        l2r1.Text = "│"
        l2r3.Text = "│"
        l2r5.Text = "│"
        l3r1.Text = "├"
        l3r2.Text = "─"
        l3r3.Text = "┼"
        l3r4.Text = "─"
        l3r5.Text = "┤"
        l4r1.Text = "│"
        l4r3.Text = "│"
        l4r5.Text = "│"
        l5r1.Text = "└"
        l5r2.Text = "─"
        l5r3.Text = "┴"
        l5r4.Text = "─"
        l5r5.Text = "┘"
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        On Error Resume Next
        ' This sets the mixed set: a double outer frame with single inner dividers. Where a single
        ' divider meets the double frame, it uses the combined tee characters.
        l1r1.Text = "╔"
        l1r2.Text = "═"
        l1r3.Text = "╤"
        l1r4.Text = "═"
        l1r5.Text = "╗"
        l2r1.Text = "║"
        l2r3.Text = "│"
        l2r5.Text = "║"
        l3r1.Text = "╟"
        l3r2.Text = "─"
        l3r3.Text = "┼"
        l3r4.Text = "─"
        l3r5.Text = "╢"
        l4r1.Text = "║"
        l4r3.Text = "│"
        l4r5.Text = "║"
        l5r1.Text = "╚"
        l5r2.Text = "═"
        l5r3.Text = "╧"
        l5r4.Text = "═"
        l5r5.Text = "╝"
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        On Error Resume Next
        ' This sets the all-double set, in the same positions as the single-line layout.
        l1r1.Text = "╔"
        l1r2.Text = "═"
        l1r3.Text = "╦"
        l1r4.Text = "═"
        l1r5.Text = "╗"
        l2r1.Text = "║"
        l2r3.Text = "║"
        l2r5.Text = "║"
        l3r1.Text = "╠"
        l3r2.Text = "═"
        l3r3.Text = "╬"
        l3r4.Text = "═"
        l3r5.Text = "╣"
        l4r1.Text = "║"
        l4r3.Text = "║"
        l4r5.Text = "║"
        l5r1.Text = "╚"
        l5r2.Text = "═"
        l5r3.Text = "╩"
        l5r4.Text = "═"
        l5r5.Text = "╝"
    End Sub

    Private Sub l1r1_Click(sender As Object, e As EventArgs) Handles l1r1.Click
        On Error Resume Next
        ' Only the first insertion after Load takes an undo snapshot and calls setUTF8. Later
        ' clicks skip both, so a whole drawing session is undone as one step.
        If createUndoNow = 1 Then
            createUndoNow = 0
            Form1.createUndo()
            Form1.setUTF8()
        End If
        ' sender is read late-bound, so this inserts whatever character Button1, Button2 or
        ' Button3 last placed on the clicked control. It replaces the current selection, or
        ' inserts at the caret if nothing is selected.
        Form1.TextBox1.SelectedText = sender.text
    End Sub

    Private Sub l1r2_Click(sender As Object, e As EventArgs) Handles l1r2.Click
        On Error Resume Next
        If createUndoNow = 1 Then
            createUndoNow = 0
            Form1.createUndo()
            Form1.setUTF8()
        End If
        Form1.TextBox1.SelectedText = sender.text
    End Sub

    Private Sub l1r3_Click(sender As Object, e As EventArgs) Handles l1r3.Click
        On Error Resume Next
        If createUndoNow = 1 Then
            createUndoNow = 0
            Form1.createUndo()
            Form1.setUTF8()
        End If
        Form1.TextBox1.SelectedText = sender.text
    End Sub

    Private Sub l1r4_Click(sender As Object, e As EventArgs) Handles l1r4.Click
        On Error Resume Next
        If createUndoNow = 1 Then
            createUndoNow = 0
            Form1.createUndo()
            Form1.setUTF8()
        End If
        Form1.TextBox1.SelectedText = sender.text
    End Sub

    Private Sub l1r5_Click(sender As Object, e As EventArgs) Handles l1r5.Click
        On Error Resume Next
        If createUndoNow = 1 Then
            createUndoNow = 0
            Form1.createUndo()
            Form1.setUTF8()
        End If
        Form1.TextBox1.SelectedText = sender.text
    End Sub

    Private Sub l2r1_Click(sender As Object, e As EventArgs) Handles l2r1.Click
        On Error Resume Next
        If createUndoNow = 1 Then
            createUndoNow = 0
            Form1.createUndo()
            Form1.setUTF8()
        End If
        Form1.TextBox1.SelectedText = sender.text
    End Sub

    Private Sub l2r3_Click(sender As Object, e As EventArgs) Handles l2r3.Click
        On Error Resume Next
        If createUndoNow = 1 Then
            createUndoNow = 0
            Form1.createUndo()
            Form1.setUTF8()
        End If
        Form1.TextBox1.SelectedText = sender.text
    End Sub

    Private Sub l2r5_Click(sender As Object, e As EventArgs) Handles l2r5.Click
        On Error Resume Next
        If createUndoNow = 1 Then
            createUndoNow = 0
            Form1.createUndo()
            Form1.setUTF8()
        End If
        Form1.TextBox1.SelectedText = sender.text
    End Sub

    Private Sub l3r1_Click(sender As Object, e As EventArgs) Handles l3r1.Click
        On Error Resume Next
        If createUndoNow = 1 Then
            createUndoNow = 0
            Form1.createUndo()
            Form1.setUTF8()
        End If
        Form1.TextBox1.SelectedText = sender.text
    End Sub

    Private Sub l3r2_Click(sender As Object, e As EventArgs) Handles l3r2.Click
        On Error Resume Next
        If createUndoNow = 1 Then
            createUndoNow = 0
            Form1.createUndo()
            Form1.setUTF8()
        End If
        Form1.TextBox1.SelectedText = sender.text
    End Sub

    Private Sub l3r3_Click(sender As Object, e As EventArgs) Handles l3r3.Click
        On Error Resume Next
        If createUndoNow = 1 Then
            createUndoNow = 0
            Form1.createUndo()
            Form1.setUTF8()
        End If
        Form1.TextBox1.SelectedText = sender.text
    End Sub

    Private Sub l3r4_Click(sender As Object, e As EventArgs) Handles l3r4.Click
        On Error Resume Next
        If createUndoNow = 1 Then
            createUndoNow = 0
            Form1.createUndo()
            Form1.setUTF8()
        End If
        Form1.TextBox1.SelectedText = sender.text
    End Sub

    Private Sub l3r5_Click(sender As Object, e As EventArgs) Handles l3r5.Click
        On Error Resume Next
        If createUndoNow = 1 Then
            createUndoNow = 0
            Form1.createUndo()
            Form1.setUTF8()
        End If
        Form1.TextBox1.SelectedText = sender.text
    End Sub

    Private Sub l4r1_Click(sender As Object, e As EventArgs) Handles l4r1.Click
        On Error Resume Next
        If createUndoNow = 1 Then
            createUndoNow = 0
            Form1.createUndo()
            Form1.setUTF8()
        End If
        Form1.TextBox1.SelectedText = sender.text
    End Sub

    Private Sub l4r3_Click(sender As Object, e As EventArgs) Handles l4r3.Click
        On Error Resume Next
        If createUndoNow = 1 Then
            createUndoNow = 0
            Form1.createUndo()
            Form1.setUTF8()
        End If
        Form1.TextBox1.SelectedText = sender.text
    End Sub

    Private Sub l4r5_Click(sender As Object, e As EventArgs) Handles l4r5.Click
        On Error Resume Next
        If createUndoNow = 1 Then
            createUndoNow = 0
            Form1.createUndo()
            Form1.setUTF8()
        End If
        Form1.TextBox1.SelectedText = sender.text
    End Sub

    Private Sub l5r1_Click(sender As Object, e As EventArgs) Handles l5r1.Click
        On Error Resume Next
        If createUndoNow = 1 Then
            createUndoNow = 0
            Form1.createUndo()
            Form1.setUTF8()
        End If
        Form1.TextBox1.SelectedText = sender.text
    End Sub

    ''' <summary>
    ''' This handler serves both l5r2 and l5r3. Because it reads sender, each control inserts its
    ''' own character.
    ''' </summary>
    Private Sub l5r2_Click(sender As Object, e As EventArgs) Handles l5r2.Click, l5r3.Click
        On Error Resume Next
        If createUndoNow = 1 Then
            createUndoNow = 0
            Form1.createUndo()
            Form1.setUTF8()
        End If
        Form1.TextBox1.SelectedText = sender.text
    End Sub

    Private Sub l5r4_Click(sender As Object, e As EventArgs) Handles l5r4.Click
        On Error Resume Next
        If createUndoNow = 1 Then
            createUndoNow = 0
            Form1.createUndo()
            Form1.setUTF8()
        End If
        Form1.TextBox1.SelectedText = sender.text
    End Sub

    Private Sub l5r5_Click(sender As Object, e As EventArgs) Handles l5r5.Click
        On Error Resume Next
        If createUndoNow = 1 Then
            createUndoNow = 0
            Form1.createUndo()
            Form1.setUTF8()
        End If
        Form1.TextBox1.SelectedText = sender.text
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        On Error Resume Next
        ' Closing the form ends its handlers. The next Load sets createUndoNow back to 1.
        Me.Close()
    End Sub

    Private Sub Form19_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error Resume Next
        ' Resetting the flag on each load means the first insertion after reopening takes a fresh
        ' undo snapshot.
        createUndoNow = 1
        ' When Form2.Lang holds "1", the caption and button texts are replaced with German ones.
        If Form2.Lang.Text = "1" Then
            Me.Text = "Linien & Tabellen zeichnen"
            Button1.Text = "Einfach"
            Button2.Text = "Doppelt"
            Button3.Text = "Gemischt"
            Button4.Text = "Schließen"
        End If
        ' When Form18.isOn holds "1", this form copies Form18's background colour.
        If Form18.isOn.Text = "1" Then
            Me.BackColor = Form18.BackColor
        End If
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        On Error Resume Next
        ' Unlike the character handlers, this path calls only createUndo and not setUTF8.
        If createUndoNow = 1 Then
            createUndoNow = 0
            Form1.createUndo()
        End If
        ' After this, the caret sits after the added space. For example, with the caret at 10, the
        ' three characters occupy 10 to 12 and the caret moves to 13.
        Form1.TextBox1.SelectedText = vbCrLf & " "
        ' Stepping back one and selecting one character highlights the temporary space. In the
        ' example, this selects index 12.
        Form1.TextBox1.SelectionStart = Form1.TextBox1.SelectionStart - 1
        Form1.TextBox1.SelectionLength = 1
        Dim elapsed As Double
        Dim till As Double
        ' This counts milliseconds from a fixed reference instant. Only the difference between two
        ' readings is used, so the reference itself does not matter.
        elapsed = (DateTime.UtcNow - New DateTime(2022, 1, 1, 0, 0, 0)).TotalMilliseconds
        ' Refresh repaints Form1 now, so the highlight appears before the wait loop holds the UI
        ' thread.
        Form1.Refresh()
        ' The loop keeps recomputing till from the fixed start time and exits once the clock
        ' passes start + 300. That is a wait of about 300 ms, during which no other events are
        ' processed.
        Do
            till = elapsed + 300
        Loop Until till < (DateTime.UtcNow - New DateTime(2022, 1, 1, 0, 0, 0)).TotalMilliseconds
        ' Deleting the selected space leaves only the line break, with the caret right after it.
        Form1.TextBox1.SelectedText = ""
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        On Error Resume Next
        ' At the start of the text there is no character before the caret to delete.
        If Form1.TextBox1.SelectionStart = 0 Then Exit Sub
        If createUndoNow = 1 Then
            createUndoNow = 0
            Form1.createUndo()
        End If
        ' With the caret at 5, this selects the character at index 4. Any existing selection is
        ' reduced to that single character.
        Form1.TextBox1.SelectionStart = Form1.TextBox1.SelectionStart - 1
        Form1.TextBox1.SelectionLength = 1
        Dim elapsed As Double
        Dim till As Double
        elapsed = (DateTime.UtcNow - New DateTime(2022, 1, 1, 0, 0, 0)).TotalMilliseconds
        Form1.Refresh()
        Do
            till = elapsed + 300
        Loop Until till < (DateTime.UtcNow - New DateTime(2022, 1, 1, 0, 0, 0)).TotalMilliseconds
        ' Replacing the highlighted character with an empty string deletes it, after the same 300
        ' ms pause.
        Form1.TextBox1.SelectedText = ""
    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        On Error Resume Next
        If createUndoNow = 1 Then
            createUndoNow = 0
            Form1.createUndo()
            Form1.setUTF8()
        End If
        ' The space is highlighted the same way as in Button5, but here it is kept rather than
        ' removed.
        Form1.TextBox1.SelectedText = " "
        Form1.TextBox1.SelectionStart = Form1.TextBox1.SelectionStart - 1
        Form1.TextBox1.SelectionLength = 1
        Dim elapsed As Double
        Dim till As Double
        elapsed = (DateTime.UtcNow - New DateTime(2022, 1, 1, 0, 0, 0)).TotalMilliseconds
        Form1.Refresh()
        Do
            till = elapsed + 300
        Loop Until till < (DateTime.UtcNow - New DateTime(2022, 1, 1, 0, 0, 0)).TotalMilliseconds
        ' This moves the caret back to just after the space with nothing selected. In the example,
        ' the space sits at 10 and the caret ends at 11.
        Form1.TextBox1.SelectionStart = Form1.TextBox1.SelectionStart + 1
        Form1.TextBox1.SelectionLength = 0
    End Sub

End Class
