''' <summary>J18 to J25: the Edit menu and the text's context menu.</summary>
Module EditTests
    <Test>
    Sub J18_UndoAfterTypingAndAfterAWholeTextCommand()
        StartEditor()
        TypeInto(F1.TextBox1, "type abc")
        Equal("abc", F1.TextBox1.Text, "typed")
        Menu(F1.EditToolStripMenuItem, F1.UndoToolStripMenuItem)
        Equal("", F1.TextBox1.Text, "after undoing the typing")
        ' The caret goes to index 5, the end of "alpha", and Return inserts a line break there, so
        ' "delta" moves from index 14 to 16; Drawn(16) then checks that its first letter is
        ' actually painted on the screen.
        SetText("alpha" & vbCrLf & "gamma" & vbCrLf & "delta")
        TypeInto(F1.TextBox1, "key ctrl+Home End Return")
        Check(Drawn(F1.TextBox1, 16), "the last line moved down by a typed line break is shown")
        ' Selects "World" (start 6, length 5). The undo after the case conversion must bring back
        ' both the old text and this exact selection.
        SetText("Hello World", 6, 5)
        Menu(F1.AdvancedToolStripMenuItem, F1.UpperAndLowerCaseToolStripMenuItem, F1.ConvertToUpperCaseToolStripMenuItem)
        Equal("Hello WORLD", F1.TextBox1.Text, "upper case")
        Menu(F1.EditToolStripMenuItem, F1.UndoToolStripMenuItem)
        Equal("Hello World", F1.TextBox1.Text, "after undo")
        Equal(6, F1.TextBox1.SelectionStart, "selection start")
        Equal(5, F1.TextBox1.SelectionLength, "selection length")
    End Sub

    <Test>
    Sub J19_ClipboardCommandsAndTheReadOnlyPane()
        StartEditor()
        SetText("one two", 4, 3)
        Menu(F1.EditToolStripMenuItem, F1.CopyToolStripMenuItem)
        Equal("two", Clipboard.GetText(), "copied")
        ' The clipboard still holds "two" from the copy. Cut leaves "one ", and pasting at index 0
        ' through the context menu gives "twoone ", 7 characters, which Select All then covers.
        Menu(F1.EditToolStripMenuItem, F1.CutToolStripMenuItem)
        Equal("one ", F1.TextBox1.Text, "after cut")
        F1.TextBox1.Select(0, 0)
        F1.PasteToolStripMenuItem1.PerformClick()
        Equal("twoone ", F1.TextBox1.Text, "pasted from the context menu")
        F1.SelectallToolStripMenuItem1.PerformClick()
        Equal(7, F1.TextBox1.SelectionLength, "all selected")
        F1.DeleteToolStripMenuItem1.PerformClick()
        Equal("", F1.TextBox1.Text, "deleted")
        ' The text is 14 characters long: 5 + 2 + 5 + 2. Ctrl+End puts the caret after the closing
        ' line break, and Ctrl+A must still select all 14 characters.
        SetText("aa bb" & vbCrLf & "cc dd" & vbCrLf)
        TypeInto(F1.TextBox1, "key ctrl+End ctrl+a")
        Equal(14, F1.TextBox1.SelectionLength, "Ctrl+A after a closing line break")
        ' The pointer is still over the text box from the last TypeInto, so this xdotool
        ' right-click lands in the text.
        TypeInto(F1.TextBox1, "click 3")
        Check(F1.ContextMenuStrip1.Visible, "a right-click shows the program's context menu")
        ' Closes the context menu so that it is not left open for the menu commands that follow.
        F1.ContextMenuStrip1.Close()

        Dim p = MakeFile("second.txt", "read only")
        AnswerFile("Show Second File", p)
        Menu(F1.ViewToolStripMenuItem, F1.ShowSecondFileToolStripMenuItem)
        Answered()
        ' Selects "only" (start 5, length 4). Copy must take it from the second pane. Cut, Paste
        ' and Delete follow, with "only" still on the clipboard, and none of them may change that
        ' pane.
        F1.TextBox2.Select(5, 4)
        Menu(F1.EditToolStripMenuItem, F1.CopyToolStripMenuItem)
        Equal("only", Clipboard.GetText(), "copied from the second pane")
        Menu(F1.EditToolStripMenuItem, F1.CutToolStripMenuItem)
        Menu(F1.EditToolStripMenuItem, F1.PasteToolStripMenuItem)
        Menu(F1.EditToolStripMenuItem, F1.DeleteToolStripMenuItem)
        Equal("read only", F1.TextBox2.Text, "the second pane is unchanged")
    End Sub

    <Test>
    Sub J20_InsertDateAndTime()
        StartEditor()
        SetText("at ", 3)
        ' The time is read before the command and again after it, so the check passes even if the
        ' minute changes in between.
        Dim before = DateTime.Now
        Menu(F1.EditToolStripMenuItem, F1.InsertDateAndTimeToolStripMenuItem)
        Dim stamp = F1.TextBox1.Text.Substring(3)
        Check(stamp = before.ToString("dd.MM.yyyy HH:mm") OrElse stamp = DateTime.Now.ToString("dd.MM.yyyy HH:mm"), "date and time inserted: " & stamp)
    End Sub

    <Test>
    Sub J21_BulletPointsAtEachSelectedLineOnce()
        StartEditor()
        SetText("a" & vbCrLf & "b" & vbCrLf & "c", 0, 4)
        ' Selection 0..4 covers "a", its line break and "b", so only those two lines get a bullet
        ' and "c" is left alone.
        Menu(F1.EditToolStripMenuItem, F1.InsertBulletPointToolStripMenuItem)
        Equal("• a" & vbCrLf & "• b" & vbCrLf & "c", F1.TextBox1.Text, "bullets")
        ' The 8 characters "• a\r\n• b" cover both lines that already have a bullet, so a second
        ' run must not add another one.
        F1.TextBox1.Select(0, 8)
        Menu(F1.EditToolStripMenuItem, F1.InsertBulletPointToolStripMenuItem)
        Equal("• a" & vbCrLf & "• b" & vbCrLf & "c", F1.TextBox1.Text, "never twice")
    End Sub

    <Test>
    Sub J22_InsertSpecialCharacter()
        StartEditor()
        SetText("Price: ", 7)
        ' The dialog stays open for several clicks. Each click inserts at the caret, so "€©" lands
        ' at index 7 and the caret ends at 9.
        Answer("Insert Special Character", Sub(f)
                                               Click(f, "€")
                                               Click(f, "©")
                                               Click(f, "Close")
                                           End Sub)
        Menu(F1.EditToolStripMenuItem, F1.InsertSpecialCharacterToolStripMenuItem)
        Answered()
        Equal("Price: €©", F1.TextBox1.Text, "inserted")
        Equal(9, F1.TextBox1.SelectionStart, "caret after them")
        Check(Status().Contains("*"), "marked changed")
        ' A single undo removes only "©". Each insert from the dialog is its own undo step.
        Menu(F1.EditToolStripMenuItem, F1.UndoToolStripMenuItem)
        Equal("Price: €", F1.TextBox1.Text, "undo removes the last insert")
    End Sub

    <Test>
    Sub J22c_OnADesktopTheCaretStaysAfterTheCharacter()
        StartEditor()
        ' With openbox managing the windows, the menu is clicked through real pointer events
        ' instead of PerformClick, so focus moves as it does on a desktop.
        StartWindowManager()
        SetText("ab")
        ' The expected result "a€Xb" relies on this Left leaving the caret at index 1, between "a"
        ' and "b".
        TypeInto(F1.TextBox1, "key Left")
        Answer("Insert Special Character", Sub(f)
                                               Click(f, "€")
                                               Click(f, "Close")
                                           End Sub)
        ClickAt(F1.EditToolStripMenuItem)
        ClickAt(F1.InsertSpecialCharacterToolStripMenuItem)
        Answered()
        ' Gives focus time to come back to the main window before X is typed at whatever control
        ' has the focus.
        Pump(500)
        Press("type X")
        Equal("a€Xb", F1.TextBox1.Text, "typed after the inserted character")
    End Sub

    <Test>
    Sub J22b_ClosingWithoutAClickChangesNothing()
        StartEditor()
        SetText("keep", 1, 2)
        ' The dialog is closed without choosing a character, so both the text and the selection
        ' "ee" at 1..3 must be left as they were.
        Answer("Insert Special Character", "Close")
        Menu(F1.EditToolStripMenuItem, F1.InsertSpecialCharacterToolStripMenuItem)
        Answered()
        Equal("keep", F1.TextBox1.Text, "text")
        Equal(1, F1.TextBox1.SelectionStart, "selection start")
        Equal(2, F1.TextBox1.SelectionLength, "selection length")
    End Sub

    <Test>
    Sub J23_CtrlTSelectsTheWordThenTheParagraph()
        StartEditor()
        ' The caret at index 7 is inside "big" (indices 6 to 8). The first Ctrl+T selects the
        ' word, and the second widens the selection to the whole line, including its line break.
        SetText("hello big world" & vbCrLf & "next", 7)
        Menu(F1.EditToolStripMenuItem, F1.StrgTToolStripMenuItem)
        Equal("big", F1.TextBox1.SelectedText, "word")
        Menu(F1.EditToolStripMenuItem, F1.StrgTToolStripMenuItem)
        Equal("hello big world" & vbCrLf, F1.TextBox1.SelectedText, "paragraph")
        ' The caret at index 6 is inside "there." (indices 4 to 9). The period counts as part of
        ' the word, but the line break after it does not.
        SetText("big there." & vbCrLf & "next", 6)
        Menu(F1.EditToolStripMenuItem, F1.StrgTToolStripMenuItem)
        Equal("there.", F1.TextBox1.SelectedText, "a word at the end of a line, without its line break")
        AnswerFile("Show Second File", MakeFile("second.txt", "one two" & vbCrLf & "x"))
        Menu(F1.ViewToolStripMenuItem, F1.ShowSecondFileToolStripMenuItem)
        Answered()
        ' The caret at index 5 falls inside "two" (indices 4 to 6), with the command now acting on
        ' the second pane.
        F1.TextBox2.Select(5, 0)
        Menu(F1.EditToolStripMenuItem, F1.StrgTToolStripMenuItem)
        Equal("two", F1.TextBox2.SelectedText, "the same in the second pane")
    End Sub

    <Test>
    Sub J24_CtrlYDeletesTheSelectedLines()
        StartEditor()
        ' Selection 3..7 runs from the start of "b" to just before the line break after "c", so
        ' lines b and c are deleted and "a\r\nd" is left.
        SetText("a" & vbCrLf & "b" & vbCrLf & "c" & vbCrLf & "d", 3, 4)
        Menu(F1.EditToolStripMenuItem, F1.StrgYToolStripMenuItem)
        Equal("a" & vbCrLf & "d", F1.TextBox1.Text, "lines b and c deleted")
        ' Selection 3..6 ends at index 6, where line "c" starts. A line the selection only touches
        ' at its start is not counted.
        SetText("a" & vbCrLf & "b" & vbCrLf & "c", 3, 3)
        Menu(F1.EditToolStripMenuItem, F1.StrgYToolStripMenuItem)
        Equal("a" & vbCrLf & "c", F1.TextBox1.Text, "a selection up to the next line's start deletes line b alone")
    End Sub

    <Test>
    Sub J25_CtrlDDuplicatesTheSelectedLines()
        StartEditor()
        SetText("a" & vbCrLf & "b" & vbCrLf & "c", 0, 4)
        Menu(F1.EditToolStripMenuItem, F1.StrgDToolStripMenuItem)
        Equal("a" & vbCrLf & "b" & vbCrLf & "a" & vbCrLf & "b" & vbCrLf & "c", F1.TextBox1.Text, "lines a and b duplicated below")
        SetText("a" & vbCrLf & "b" & vbCrLf & "c")
        ' After the copy of "a" is added, the last line "c" moves from index 6 to 9, which is the
        ' index that Drawn checks on the screen.
        TypeInto(F1.TextBox1, "key ctrl+Home ctrl+d")
        Equal("a" & vbCrLf & "a" & vbCrLf & "b" & vbCrLf & "c", F1.TextBox1.Text, "Ctrl+D")
        Check(Drawn(F1.TextBox1, 9), "the last line moved down by the copy is shown")
        ' Selection 0..3 ends where "b" starts, so only "a" is duplicated.
        SetText("a" & vbCrLf & "b", 0, 3)
        Menu(F1.EditToolStripMenuItem, F1.StrgDToolStripMenuItem)
        Equal("a" & vbCrLf & "a" & vbCrLf & "b", F1.TextBox1.Text, "a selection up to the next line's start duplicates line a alone")
        ' The caret at index 4 is inside the last line "d4", which has no line break. The copy
        ' gets a line break before it and starts at index 7: 3 for "c\r\n", then 2 for "d4" and 2
        ' for the new break.
        SetText("c" & vbCrLf & "d4", 4)
        Menu(F1.EditToolStripMenuItem, F1.StrgDToolStripMenuItem)
        Equal("c" & vbCrLf & "d4" & vbCrLf & "d4", F1.TextBox1.Text, "the last line duplicated on a line of its own")
        Equal(7, F1.TextBox1.SelectionStart, "caret at the start of the copy")
    End Sub
End Module
