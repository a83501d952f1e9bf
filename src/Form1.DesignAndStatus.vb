' Applies a stored colour scheme and header layout to the editor window, builds the status-bar
' text for both text boxes, and handles the view, edit and search menu commands. loadDesign and
' the status-bar and full-screen toggles change colours or visibility first and then call Resizing
' to lay the window out again. The search, replace and go-to dialogs are coordinated through the
' searchIsOpen, replaceIsOpen and gotoIsOpen flags, so that opening one closes the others and
' minimising hides them. Form2's Lang and FocusOn text fields act as shared switches: Lang "1"
' selects German strings, and FocusOn "1" blocks undo and replace.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the "Design" setting (default 6) once per branch and applies the matching palette for
    ''' values 0 to 10. Any other value matches no branch, so the main colours stay as they were,
    ''' but everything from the topOptic line onward is still derived from the current menu colour.
    ''' Because of On Error Resume Next, a failing step is skipped and the rest still runs.
    ''' </summary>
    Sub loadDesign()
        On Error Resume Next
        If GetSetting("SELRINO Text File Editor gen1", "Settings", "Design", 6) = 0 Then 'White
            mainContainer.BackColor = Color.FromArgb(255, 252, 249)
            TextBox1.BackColor = mainContainer.BackColor
            TextBox1.ForeColor = Color.Black
            statusBar.BackColor = mainContainer.BackColor
            statusLabel.ForeColor = TextBox1.ForeColor
            MenuStrip1.BackColor = Color.FromArgb(222, 219, 216)
        End If
        If GetSetting("SELRINO Text File Editor gen1", "Settings", "Design", 6) = 1 Then 'Blue
            mainContainer.BackColor = Color.FromArgb(8, 8, 170)
            TextBox1.BackColor = mainContainer.BackColor
            TextBox1.ForeColor = Color.White
            statusBar.BackColor = mainContainer.BackColor
            statusLabel.ForeColor = TextBox1.ForeColor
            MenuStrip1.BackColor = Color.FromArgb(224, 224, 224)
        End If
        If GetSetting("SELRINO Text File Editor gen1", "Settings", "Design", 6) = 2 Then 'Grey-Blue
            mainContainer.BackColor = Color.FromArgb(72, 78, 84)
            TextBox1.BackColor = mainContainer.BackColor
            TextBox1.ForeColor = Color.White
            statusBar.BackColor = mainContainer.BackColor
            statusLabel.ForeColor = TextBox1.ForeColor
            MenuStrip1.BackColor = Color.FromArgb(212, 218, 224)
        End If
        If GetSetting("SELRINO Text File Editor gen1", "Settings", "Design", 6) = 3 Then 'Blue-Green
            mainContainer.BackColor = Color.Black
            TextBox1.BackColor = mainContainer.BackColor
            TextBox1.ForeColor = Color.FromArgb(32, 255, 255)
            statusBar.BackColor = mainContainer.BackColor
            statusLabel.ForeColor = TextBox1.ForeColor
            MenuStrip1.BackColor = Color.FromArgb(0, 118, 240)
        End If
        If GetSetting("SELRINO Text File Editor gen1", "Settings", "Design", 6) = 4 Then 'Orange-Brown
            mainContainer.BackColor = Color.FromArgb(43, 5, 0)
            TextBox1.BackColor = mainContainer.BackColor
            TextBox1.ForeColor = Color.FromArgb(255, 196, 0)
            statusBar.BackColor = mainContainer.BackColor
            statusLabel.ForeColor = Color.FromArgb(255, 196, 0)
            MenuStrip1.BackColor = Color.FromArgb(224, 123, 0)
        End If
        If GetSetting("SELRINO Text File Editor gen1", "Settings", "Design", 6) = 5 Then 'Green
            mainContainer.BackColor = Color.FromArgb(0, 30, 5)
            TextBox1.BackColor = mainContainer.BackColor
            TextBox1.ForeColor = Color.FromArgb(26, 252, 76)
            statusBar.BackColor = mainContainer.BackColor
            statusLabel.ForeColor = Color.FromArgb(26, 252, 76)
            MenuStrip1.BackColor = Color.FromArgb(6, 197, 42)
        End If
        If GetSetting("SELRINO Text File Editor gen1", "Settings", "Design", 6) = 6 Then 'Bronze
            mainContainer.BackColor = Color.FromArgb(255, 240, 230)
            TextBox1.BackColor = mainContainer.BackColor
            TextBox1.ForeColor = Color.Black
            statusBar.BackColor = mainContainer.BackColor
            statusLabel.ForeColor = TextBox1.ForeColor
            MenuStrip1.BackColor = Color.FromArgb(242, 221, 208)
        End If
        If GetSetting("SELRINO Text File Editor gen1", "Settings", "Design", 6) = 7 Then 'Grey
            mainContainer.BackColor = Color.FromArgb(30, 30, 36)
            TextBox1.BackColor = mainContainer.BackColor
            TextBox1.ForeColor = Color.White
            statusBar.BackColor = mainContainer.BackColor
            statusLabel.ForeColor = TextBox1.ForeColor
            MenuStrip1.BackColor = Color.FromArgb(212, 212, 224)
        End If
        If GetSetting("SELRINO Text File Editor gen1", "Settings", "Design", 6) = 8 Then 'Dark
            mainContainer.BackColor = Color.FromArgb(0, 0, 0)
            TextBox1.BackColor = mainContainer.BackColor
            TextBox1.ForeColor = Color.White
            statusBar.BackColor = mainContainer.BackColor
            statusLabel.ForeColor = TextBox1.ForeColor
            MenuStrip1.BackColor = Color.FromArgb(224, 224, 224)
        End If
        If GetSetting("SELRINO Text File Editor gen1", "Settings", "Design", 6) = 9 Then 'Dark-Blue
            mainContainer.BackColor = Color.FromArgb(0, 12, 24)
            TextBox1.BackColor = mainContainer.BackColor
            TextBox1.ForeColor = Color.FromArgb(0, 160, 255)
            statusBar.BackColor = mainContainer.BackColor
            statusLabel.ForeColor = TextBox1.ForeColor
            MenuStrip1.BackColor = Color.FromArgb(160, 88, 255)
        End If
        If GetSetting("SELRINO Text File Editor gen1", "Settings", "Design", 6) = 10 Then 'Red
            mainContainer.BackColor = Color.FromArgb(96, 32, 48)
            TextBox1.BackColor = mainContainer.BackColor
            TextBox1.ForeColor = Color.FromArgb(255, 192, 192)
            statusBar.BackColor = mainContainer.BackColor
            statusLabel.ForeColor = TextBox1.ForeColor
            MenuStrip1.BackColor = Color.FromArgb(154, 64, 82)
        End If
        ' This line and the copies below must come after the palette branches, because they take
        ' the colours those branches just set.
        topOptic.BackColor = MenuStrip1.BackColor
        ' The divider line is a darker shade of the menu colour: 0.86 of each channel for the two
        ' light designs and 0.65 for the rest. For example, design 6 turns (242,221,208) into
        ' (208,190,179), and design 1 turns (224,224,224) into (146,146,146). FromArgb receives
        ' the Double products converted to whole numbers.
        If GetSetting("SELRINO Text File Editor gen1", "Settings", "Design", 6) = 0 Or GetSetting("SELRINO Text File Editor gen1", "Settings", "Design", 6) = 6 Then
            topLine.BackColor = Color.FromArgb(MenuStrip1.BackColor.R * 0.86, MenuStrip1.BackColor.G * 0.86, MenuStrip1.BackColor.B * 0.86)
        Else
            topLine.BackColor = Color.FromArgb(MenuStrip1.BackColor.R * 0.65, MenuStrip1.BackColor.G * 0.65, MenuStrip1.BackColor.B * 0.65)
        End If
        ' The second file's pane, status bar and labels copy the first pane's colours, so both
        ' panes always match.
        fileDivider.BackColor = MenuStrip1.BackColor
        mainContainer2.BackColor = mainContainer.BackColor
        statusBar2.BackColor = statusBar.BackColor
        TextBox2.BackColor = TextBox1.BackColor
        TextBox2.ForeColor = TextBox1.ForeColor
        statusBar2.BackColor = statusBar.BackColor
        statusLabel2.ForeColor = statusLabel.ForeColor
        SaveSym.BackColor = MenuStrip1.BackColor
        fileLabel.ForeColor = statusLabel.ForeColor
        fileLabel2.ForeColor = statusLabel.ForeColor
        controlPanel.BackColor = MenuStrip1.BackColor
        topDivider.BackColor = mainContainer.BackColor
        bottomDivider.BackColor = mainContainer.BackColor
        bottomDivider2.BackColor = mainContainer.BackColor

        ' The header row is sized to the menu height. Label1 sits to the left of PictureBox1, and
        ' Dateiname stretches up to Label1, each with a gap of PictureBox2.Width / 1.2 truncated
        ' by Fix (a width of 24 gives 20). Label1.Left must be set before Dateiname.Width reads
        ' it.
        controlPanel.Height = MenuStrip1.Height
        Label1.MinimumSize = New Size(0, controlPanel.Height)
        Label1.MaximumSize = New Size(0, controlPanel.Height)
        Label1.Left = PictureBox1.Left - Label1.Width - Fix(PictureBox2.Width / 1.2)
        Dateiname.MinimumSize = New Size(0, controlPanel.Height)
        Dateiname.MaximumSize = New Size(0, controlPanel.Height)
        Dateiname.Width = Label1.Left - Dateiname.Left - Fix(PictureBox2.Width / 1.2)

        ' This override runs last, so the menu and control panel take Form18's back colour.
        ' topOptic, topLine and fileDivider were already derived from the palette's menu colour,
        ' so they keep the palette shade.
        If Form18.isOn.Text = "1" Then
            MenuStrip1.BackColor = Form18.BackColor
            controlPanel.BackColor = Form18.BackColor
            SaveSym.BackColor = Color.FromArgb(192, 192, 192)
            PictureBox1.BackColor = Color.FromArgb(192, 192, 192)
            PictureBox2.BackColor = Color.FromArgb(192, 192, 192)
        End If
    End Sub

    ' Mono raises no Resize when a minimised window is restored, only Activated, which therefore
    ' also lays the window out and brings the hidden dialogs back.
    Private Sub Form1_Resize(sender As Object, e As EventArgs) Handles Me.Resize, Me.Activated
        ' A minimised window hides whichever dialogs are flagged open, records isMinimized = 1 and
        ' skips the layout, because there is nothing to lay out.
        On Error Resume Next
        If Me.WindowState = FormWindowState.Minimized Then
            If searchIsOpen = 1 Then Form5.Hide()
            If replaceIsOpen = 1 Then Form6.Hide()
            If gotoIsOpen = 1 Then Form7.Hide()
            isMinimized = 1 : Exit Sub
        End If
        Resizing()
    End Sub

    Private Sub TextBox1_MouseUp(sender As Object, e As MouseEventArgs) Handles TextBox1.MouseUp
        On Error Resume Next
        ' Disabling and re-enabling Timer4 restarts its interval, so a burst of clicks keeps
        ' pushing its next Tick back. This happens only while the status bar is switched on.
        If StatusBarToolStripMenuItem.Checked = True Then Timer4.Enabled = False : Timer4.Enabled = True
    End Sub

    Private Sub TextBox1_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox1.KeyUp
        On Error Resume Next
        ' Releasing the Control key clears the ctrlPressed flag kept by this form.
        If e.KeyCode = Keys.ControlKey Then ctrlPressed = 0
        If StatusBarToolStripMenuItem.Checked = True Then Timer4.Enabled = False : Timer4.Enabled = True
    End Sub
    Sub updateStatus()
        On Error Resume Next
        Dim prt1, prt2 As String : prt1 = "" : prt2 = ""
        ' In this one-line nested If, the Else binds to the language test, so "CAPS " is added
        ' only when Caps Lock is on and the language is not "1".
        If My.Computer.Keyboard.CapsLock Then If Form2.Lang.Text = "1" Then prt1 = prt1 & "FESTST " Else prt1 = prt1 & "CAPS "
        If TextBox1.SelectionLength > 0 Then
            ' A selection as long as the whole text is reported as all selected; otherwise the
            ' count is shown. Both branches are chosen by language. The piece is built here but
            ' appended only at the very end of the line.
            If TextBox1.SelectionLength >= Len(TextBox1.Text) Then If Form2.Lang.Text = "1" Then prt2 = prt2 & " (alles markiert)" Else prt2 = prt2 & " (all selected)" Else If Form2.Lang.Text = "1" Then prt2 = prt2 & " (" & TextBox1.SelectionLength.ToString & " markiert)" Else prt2 = prt2 & " (" & TextBox1.SelectionLength.ToString & " selected)"
        End If
        If My.Computer.Keyboard.NumLock Then prt1 = prt1 & "NUM "
        ' The extra space separates the key indicators from the rest, so the text after them
        ' starts two spaces in.
        If Len(prt1) > 0 Then prt1 = prt1 & " "
        If changes = 1 Then prt1 = prt1 & "* "
        If Form2.Lang.Text = "1" Then
            ' Pos is 1-based and counted out of length + 1, so the caret after the last character
            ' of "abc" reads "Pos 4/4".
            prt1 = prt1 & "Zeile " & (TextBox1.GetLineFromCharIndex(TextBox1.SelectionStart) + 1).ToString & "  Pos " & (TextBox1.SelectionStart + 1).ToString & "/" & (Len(TextBox1.Text) + 1).ToString & prt2
        Else
            prt1 = prt1 & "Line " & (TextBox1.GetLineFromCharIndex(TextBox1.SelectionStart) + 1).ToString & "  Pos " & (TextBox1.SelectionStart + 1).ToString & "/" & (Len(TextBox1.Text) + 1).ToString & prt2
        End If
        statusLabel.Text = prt1
    End Sub
    ''' <summary>
    ''' Gives the second pane the same line as updateStatus, without the selection part or the
    ''' unsaved marker.
    ''' </summary>
    Sub updateStatus2()
        On Error Resume Next
        Dim prt1 As String : prt1 = ""
        If My.Computer.Keyboard.CapsLock Then If Form2.Lang.Text = "1" Then prt1 = prt1 & "FESTST " Else prt1 = prt1 & "CAPS "
        If My.Computer.Keyboard.NumLock Then prt1 = prt1 & "NUM "
        If Len(prt1) > 0 Then prt1 = prt1 & " "
        If Form2.Lang.Text = "1" Then
            prt1 = prt1 & "Zeile " & (TextBox2.GetLineFromCharIndex(TextBox2.SelectionStart) + 1).ToString & "  Pos " & (TextBox2.SelectionStart + 1).ToString & "/" & (Len(TextBox2.Text) + 1).ToString
        Else
            prt1 = prt1 & "Line " & (TextBox2.GetLineFromCharIndex(TextBox2.SelectionStart) + 1).ToString & "  Pos " & (TextBox2.SelectionStart + 1).ToString & "/" & (Len(TextBox2.Text) + 1).ToString
        End If
        statusLabel2.Text = prt1
    End Sub
    Private Sub StatusBarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StatusBarToolStripMenuItem.Click
        On Error Resume Next
        ' Hiding the status bar deletes the setting rather than storing 0, so a missing setting
        ' means the bar is off. Dateiname is shown only while the status bar is hidden.
        If StatusBarToolStripMenuItem.Checked = True Then
            StatusBarToolStripMenuItem.Checked = False
            DeleteSetting("SELRINO Text File Editor gen1", "Settings", "Status_Bar")
            statusBar.Visible = False
            statusBar2.Visible = False
            bottomDivider.Visible = True
            If ShowSecondFileToolStripMenuItem.Checked = True Then bottomDivider2.Visible = True
            Dateiname.Visible = True
        Else
            StatusBarToolStripMenuItem.Checked = True
            SaveSetting("SELRINO Text File Editor gen1", "Settings", "Status_Bar", 1)
            statusBar.Visible = True
            Dateiname.Visible = False
            ' With the second file shown, the second pane gets its own status bar and its bottom
            ' divider is hidden. Otherwise only the first divider is hidden.
            If ShowSecondFileToolStripMenuItem.Checked = True Then
                bottomDivider.Visible = True
                bottomDivider2.Visible = False
                statusBar2.Visible = True
            Else
                bottomDivider.Visible = False
            End If
        End If
        Resizing()
    End Sub
    Sub FullScreenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FullScreenToolStripMenuItem.Click
        On Error Resume Next
        ' Both full-screen menu items are kept checked together, and the menu, control panel, save
        ' symbol and top strip are shown or hidden as a group before Resizing relays the window
        ' out.
        If FullScreenToolStripMenuItem.Checked = True Then
            FullScreenToolStripMenuItem.Checked = False
            FullScreenToolStripMenuItem1.Checked = False
            MenuStrip1.Visible = True
            SaveSym.Visible = True
            controlPanel.Visible = True
            topOptic.Visible = True
        Else
            FullScreenToolStripMenuItem.Checked = True
            FullScreenToolStripMenuItem1.Checked = True
            topOptic.Visible = False
            SaveSym.Visible = False
            controlPanel.Visible = False
            MenuStrip1.Visible = False
        End If
        Resizing()
        If FullScreenToolStripMenuItem.Checked = True Then
            ' The hint appears only until the Fullscreen_Note setting has been stored as 1, which
            ' means once per settings store. DoEvents lets the new layout paint before the modal
            ' message box blocks the thread.
            If GetSetting("SELRINO Text File Editor gen1", "Settings", "Fullscreen_Note", 0) = 0 Then
                Windows.Forms.Application.DoEvents()
                If Form2.Lang.Text = "1" Then MsgBox("Drücken Sie ESC oder F11, um die Vollbild-Ansicht zu verlassen oder klicken Sie mit der rechten Maustaste.", vbInformation, "Ganzer Bildschirm") Else MsgBox("Press ESC or F11 to leave full screen mode or right-click the mouse.", vbInformation, "Full Screen")
                SaveSetting("SELRINO Text File Editor gen1", "Settings", "Fullscreen_Note", 1)
            End If
        End If
    End Sub

    Sub UndoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UndoToolStripMenuItem.Click
        On Error Resume Next
        If Form2.FocusOn.Text = "1" Then Beep() : Exit Sub
        ' The text box's own undo takes priority. The WaitCursor is shown around it and then reset
        ' to the arrow.
        If TextBox1.CanUndo Then
            Cursor = Cursors.WaitCursor : TextBox1.Undo() : Cursor = Cursors.Arrow
        ElseIf Len(Form2.coUndo.Text) > 0 Then
            TextBox1.Text = Form2.coUndo.Text
            TextBox1.SelectionStart = coUndoSelStart : TextBox1.SelectionLength = coUndoSelLength
            Form2.coUndo.Text = "" : updateStatus()
        End If
    End Sub
    Sub FindToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FindToolStripMenuItem.Click
        ' Only one of the search, replace and go-to dialogs stays open: the other two are closed
        ' before this one's flag is set. Show(Me) makes this form the dialog's owner. Find and
        ' go-to, unlike replace, are not blocked by FocusOn.
        On Error Resume Next
        If replaceIsOpen = 1 Then Form6.Close()
        If gotoIsOpen = 1 Then Form7.Close()
        searchIsOpen = 1
        Form5.initForm()
        Form5.Show(Me)
    End Sub

    Sub ReplaceToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReplaceToolStripMenuItem.Click
        On Error Resume Next
        If Form2.FocusOn.Text = "1" Then Beep() : Exit Sub
        If searchIsOpen = 1 Then Form5.Close()
        If gotoIsOpen = 1 Then Form7.Close()
        replaceIsOpen = 1
        Form6.initForm()
        Form6.Show(Me)
    End Sub

    Sub GoToToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GoToToolStripMenuItem.Click
        On Error Resume Next
        If searchIsOpen = 1 Then Form5.Close()
        If replaceIsOpen = 1 Then Form6.Close()
        gotoIsOpen = 1
        Form7.initForm()
        Form7.Show(Me)
    End Sub
    Private Sub EditToolStripMenuItem_DropDownOpening(sender As Object, e As EventArgs) Handles EditToolStripMenuItem.DropDownOpening
        On Error Resume Next
        ' Enables Undo under the same rules the undo handler uses. The FocusOn check comes last so
        ' that it overrides the other two.
        If TextBox1.CanUndo Then UndoToolStripMenuItem.Enabled = True Else UndoToolStripMenuItem.Enabled = False
        If Len(Form2.coUndo.Text) > 0 Then UndoToolStripMenuItem.Enabled = True
        If Form2.FocusOn.Text = "1" Then UndoToolStripMenuItem.Enabled = False
    End Sub
    Private Sub OptionsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OptionsToolStripMenuItem.Click
        On Error Resume Next
        ' The changes flag is saved before the modal options dialog and restored afterwards, so
        ' whatever the dialog or the sample-text reset below does to it is reverted.
        Dim coChanges As Object = changes
        Form4.ShowDialog()
        ' Clears the box only if it holds exactly one of the two sample strings.
        If TextBox1.Text = "Beispieltext" Or TextBox1.Text = "Example Text" Then TextBox1.Text = ""
        changes = coChanges
    End Sub
End Class
