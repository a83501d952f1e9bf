''' <summary>J29 to J36: the View menu and the reserved keyboard space.</summary>
Module ViewTests
    <Test>
    Sub J29_LimitPageWidthIsRemembered()
        StartEditor()
        ' Without a width limit the text box begins right after the left margin.
        Equal(F2.leftMargin.Width, F1.TextBox1.Left, "unlimited text starts after the margin")
        Menu(F1.ViewToolStripMenuItem, F1.LimitPageWidthToolStripMenuItem)
        Check(F1.leftLimiter.Visible AndAlso F1.rightLimiter.Visible, "limiters shown")
        ' The limited width is the smaller of the measured page width and the container width. For
        ' example, an 800-pixel measure in a 600-pixel container expects 600.
        Dim expected = If(F2.limitPageWidth_Measure.Width > F1.mainContainer.Width, F1.mainContainer.Width, F2.limitPageWidth_Measure.Width)
        Equal(expected, F1.TextBox1.Width, "text width")
        Restart()
        Check(F1.LimitPageWidthToolStripMenuItem.Checked AndAlso F1.leftLimiter.Visible, "still limited after a restart")
    End Sub

    <Test>
    Sub J30_LineBreakIsRemembered()
        StartEditor()
        ' Line break is on after the licence, so one menu click turns it off.
        Check(F1.TextBox1.WordWrap, "line break is on after the licence")
        Menu(F1.ViewToolStripMenuItem, F1.LineBreakToolStripMenuItem)
        ' With wrapping off, the box needs the horizontal scroll bar as well.
        Check(Not F1.TextBox1.WordWrap AndAlso F1.TextBox1.ScrollBars = ScrollBars.Both, "line break off")
        Restart()
        Check(Not F1.TextBox1.WordWrap AndAlso Not F1.LineBreakToolStripMenuItem.Checked, "still off after a restart")
    End Sub

    <Test>
    Sub J31_StatusBarShowsLineAndPosition()
        StartEditor()
        TypeInto(F1.TextBox1, "type hello")
        TypeInto(F1.TextBox1, "key End Return")
        TypeInto(F1.TextBox1, "type world")
        Equal("hello" & vbCrLf & "world", F1.TextBox1.Text, "typed with Enter")
        ' Index 7 is the "w" after the CR LF pair. The status shows index + 1 = 8 over length + 1
        ' = 13, for "hello", CR LF and "world" (12 characters).
        F1.TextBox1.Select(7, 0)
        Equal("* Line 2  Pos 8/13", Status(), "status")
        Menu(F1.ViewToolStripMenuItem, F1.StatusBarToolStripMenuItem)
        ' Hiding the status bar brings up the file name label in its place.
        Check(Not F1.statusBar.Visible AndAlso F1.Dateiname.Visible, "status bar hidden, file name shown")
        ' The No is queued for a dialog titled "Text File Editor" that the typed text is expected
        ' to raise on restart.
        Answer("Text File Editor", "No")
        Restart()
        Check(Not F1.statusBar.Visible AndAlso Not F1.StatusBarToolStripMenuItem.Checked, "still hidden after a restart")
    End Sub

    <Test>
    Sub J32_FontSizeStepsFrom10To16()
        StartEditor()
        Equal(12.0F, F1.TextBox1.Font.Size, "default size")
        ' Each step adds 2 points, so two steps take the default 12 to 16.
        Menu(F1.ViewToolStripMenuItem, F1.SchriftVergrößernToolStripMenuItem)
        Menu(F1.ViewToolStripMenuItem, F1.SchriftVergrößernToolStripMenuItem)
        Equal(16.0F, F1.TextBox1.Font.Size, "larger twice")
        F1.ViewToolStripMenuItem.ShowDropDown()
        ' The menu item is checked while the View menu is open. At 16 it must be disabled.
        Check(Not F1.SchriftVergrößernToolStripMenuItem.Enabled, "no larger than 16")
        F1.ViewToolStripMenuItem.HideDropDown()
        Restart()
        Equal(16.0F, F1.TextBox1.Font.Size, "size after a restart")
        ' Ctrl with numpad minus steps the size down by 2 to 14 and must not insert a minus sign
        ' into the text.
        TypeInto(F1.TextBox1, "key ctrl+KP_Subtract")
        Equal(14.0F, F1.TextBox1.Font.Size, "Ctrl and numpad minus")
        Equal("", F1.TextBox1.Text, "nothing typed")
    End Sub

    <Test>
    Sub J33_CenterTextIsRemembered()
        StartEditor()
        Menu(F1.ViewToolStripMenuItem, F1.CenterTextToolStripMenuItem)
        ' Centring applies to both the main and the second text box.
        Check(F1.TextBox1.TextAlign = HorizontalAlignment.Center AndAlso F1.TextBox2.TextAlign = HorizontalAlignment.Center, "centred")
        Restart()
        Check(F1.TextBox1.TextAlign = HorizontalAlignment.Center AndAlso F1.CenterTextToolStripMenuItem.Checked, "centred after a restart")
    End Sub

    <Test>
    Sub J34_ShowSecondFileReadOnly()
        StartEditor()
        SetText("main")
        ' The file uses a bare LF, and the pane shows it as CR LF. The status "Pos 1/9" is 8
        ' characters plus one, with the caret at the start.
        Dim p = MakeFile("other.txt", "one" & vbLf & "two")
        AnswerFile("Show Second File", p)
        Menu(F1.ViewToolStripMenuItem, F1.ShowSecondFileToolStripMenuItem)
        Answered()
        Check(F1.mainContainer2.Visible AndAlso F1.TextBox2.ReadOnly, "read-only pane shown")
        Equal("one" & vbCrLf & "two", F1.TextBox2.Text, "second file")
        Equal("other.txt (read-only)", F1.fileLabel2.Text, "its file label")
        Equal("Line 1  Pos 1/9", F1.statusLabel2.Text, "its status line")
        Equal("main", F1.TextBox1.Text, "main text kept")
        ' Choosing the same item again hides the pane and empties its text.
        Menu(F1.ViewToolStripMenuItem, F1.ShowSecondFileToolStripMenuItem)
        Check(Not F1.mainContainer2.Visible AndAlso F1.TextBox2.Text = "", "closed again")
    End Sub

    <Test>
    Sub J35_FullScreenAndEscape()
        StartEditor()
        ' The OK is queued for a note shown when full screen is first entered. The second entry
        ' below expects no note.
        Answer("Full Screen", "OK")
        Menu(F1.ViewToolStripMenuItem, F1.FullScreenToolStripMenuItem)
        Answered()
        Check(Not F1.MenuStrip1.Visible, "menu hidden")
        ' Full screen takes the full height of the primary screen.
        Equal(Screen.PrimaryScreen.Bounds.Height, F1.Height, "whole screen")
        TypeInto(F1.TextBox1, "key Escape")
        Check(F1.MenuStrip1.Visible AndAlso Not F1.FullScreenToolStripMenuItem.Checked, "Esc leaves full screen")
        Menu(F1.ViewToolStripMenuItem, F1.FullScreenToolStripMenuItem)
        Check(Not F1.MenuStrip1.Visible, "full screen again, without the note")
        ' The second full-screen item belongs to the right-click menu and must also leave full
        ' screen.
        F1.FullScreenToolStripMenuItem2.PerformClick()
        Check(F1.MenuStrip1.Visible, "the right-click menu leaves it")
    End Sub

    <Test>
    Sub J36_ReservedKeyboardSpace()
        StartEditor()
        Answer("Options", Sub(f)
                              ' CheckBox3 turns on the reserved keyboard space, and Button1
                              ' confirms the dialog.
                              DirectCast(f, Editor.Form4).CheckBox3.Checked = True
                              DirectCast(f, Editor.Form4).Button1.PerformClick()
                          End Sub)
        Menu(F1.OptionsToolStripMenuItem)
        Answered()
        Check(F1.oskSpace.Visible, "space reserved")
        Equal("1", Setting("Settings", "Reserve_Space"), "stored")
        ' Closing the space from its own context menu must hide it and also store 0.
        F1.CloseToolStripMenuItem1.PerformClick()
        Check(Not F1.oskSpace.Visible, "closed from its context menu")
        Equal("0", Setting("Settings", "Reserve_Space"), "stored off")
    End Sub
End Module
