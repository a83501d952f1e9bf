''' <summary>J26 to J28: the Search menu.</summary>
Module SearchTests
    Function FindDialog() As Editor.Form5
        ' Returns the default instance on every call, so calls made after the dialog has closed
        ' get the current instance.
        Return Editor.My.MyProject.Forms.Form5
    End Function

    <Test>
    Sub J26_FindAndFindNextInEitherPane()
        StartEditor()
        SetText("alpha beta alpha")
        Menu(F1.SearchToolStripMenuItem, F1.FindToolStripMenuItem)
        Dim d = FindDialog()
        Check(d.Visible AndAlso Not d.Modal, "the modeless Find dialog is open")
        d.TextBox1.Text = "alpha"
        ' In "alpha beta alpha", the first click selects 0 and the second selects 11.
        d.Button1.PerformClick()
        d.Button1.PerformClick()
        Equal(11, F1.TextBox1.SelectionStart, "second match start")
        Equal(5, F1.TextBox1.SelectionLength, "second match length")
        ' A third click finds nothing after 11 and asks to wrap. Yes continues from the top.
        Answer("Find", "Yes")
        d.Button1.PerformClick()
        Answered()
        Equal(0, F1.TextBox1.SelectionStart, "wrapped to the first match")
        d.Button2.PerformClick()
        Pump(50)
        Check(d.IsDisposed OrElse Not d.Visible, "Cancel closes the dialog")
        ' F3 repeats the last search with its match case setting.
        Menu(F1.SearchToolStripMenuItem, F1.FindNextToolStripMenuItem)
        ' The selection was at 0 after the wrap, so F3 moves to 11.
        Equal(11, F1.TextBox1.SelectionStart, "F3 finds the next match")

        Dim p = MakeFile("second.txt", "x alpha")
        AnswerFile("Show Second File", p)
        Menu(F1.ViewToolStripMenuItem, F1.ShowSecondFileToolStripMenuItem)
        Answered()
        Menu(F1.SearchToolStripMenuItem, F1.FindToolStripMenuItem)
        FindDialog().Button1.PerformClick()
        ' In "x alpha" the term starts at 2.
        Equal(2, F1.TextBox2.SelectionStart, "match in the second pane")
        Equal(5, F1.TextBox2.SelectionLength, "match length in the second pane")
        ' From the top, a term that begins with a blank is found in the text, not before it.
        SetText("ab ab")
        Menu(F1.SearchToolStripMenuItem, F1.FindToolStripMenuItem)
        ' In "ab ab", " ab" occurs only at 2, where the blank is.
        FindDialog().TextBox1.Text = " ab"
        FindDialog().Button1.PerformClick()
        FindDialog().Button2.PerformClick()
        ' Puts the caret at the top so F3 searches from 0.
        F1.TextBox1.Select(0, 0)
        Menu(F1.SearchToolStripMenuItem, F1.FindNextToolStripMenuItem)
        Equal(2, F1.TextBox1.SelectionStart, "F3 from the top, a term with a leading blank")
    End Sub

    <Test>
    Sub J26c_OnADesktopFindComesToTheFrontAndKeepsTheHit()
        StartEditor()
        StartWindowManager()
        SetText("one two" & vbCrLf & "two")
        TypeInto(F1.TextBox1, "key ctrl+Home")
        Menu(F1.SearchToolStripMenuItem, F1.FindToolStripMenuItem)
        TypeInto(FindDialog().TextBox1, "type two")
        ' xdotool sends a real key to the focused window, so the text stays unchanged only if the
        ' dialog is in front.
        Process.Start("xdotool", "key Return").WaitForExit()
        Pump(500)
        Equal("one two" & vbCrLf & "two", F1.TextBox1.Text, "typed into the dialog in front")
        ' "two" starts at index 4, which the status shows as Pos 5, counting from 1.
        Check(Status().Contains("Pos 5/") AndAlso Status().Contains("(3 selected)"), "the hit in the status: " & Status())
        Process.Start("xdotool", "key Escape").WaitForExit()
        Pump(500)
        ' Escape has closed the dialog, so the still-selected "two" is replaced by X.
        Press("type X")
        Equal("one X" & vbCrLf & "two", F1.TextBox1.Text, "typing replaces the hit")
    End Sub

    <Test>
    Sub J26b_MatchCaseFindsNothingAndReportsTheEnd()
        StartEditor()
        SetText("alpha beta alpha", 0, 0)
        Menu(F1.SearchToolStripMenuItem, F1.FindToolStripMenuItem)
        Dim d = FindDialog()
        d.TextBox1.Text = "ALPHA"
        d.CheckBox1.Checked = True
        ' "ALPHA" does not match with case on. Yes answers the wrap question and OK answers the
        ' end-of-document message.
        Answer("Find", "Yes")
        Answer("Find", "OK")
        d.Button1.PerformClick()
        Answered()
        Check(Messages.Last().EndsWith("The end of the document has been reached."), "end reported after the wrap")
        Equal(0, F1.TextBox1.SelectionLength, "nothing selected")
        Equal("1", F2.LastCase.Text, "match case kept for F3")
    End Sub

    <Test>
    Sub J27_ReplaceOneByOneAndReplaceAll()
        StartEditor()
        SetText("x y x y x")
        Menu(F1.SearchToolStripMenuItem, F1.ReplaceToolStripMenuItem)
        Dim d = Editor.My.MyProject.Forms.Form6
        d.TextBox1.Text = "x"
        d.TextBox2.Text = "z"
        Answer("Replace", "Yes")
        Answer("Replace", "No")
        Answer("Replace", "Cancel")
        ' Yes replaces the first x, No skips the second and Cancel stops before the third.
        d.Button1.PerformClick()
        Answered()
        Equal("z y x y x", F1.TextBox1.Text, "Yes, No, Cancel")
        d.Button2.PerformClick()
        SetText("ab ab")
        Menu(F1.SearchToolStripMenuItem, F1.ReplaceToolStripMenuItem)
        d = Editor.My.MyProject.Forms.Form6
        ' The replacement is still "z" from the first round, so "ab ab" becomes "abz".
        d.TextBox1.Text = " ab"
        Answer("Replace", "Yes")
        Answer("Replace", "No")
        d.Button1.PerformClick()
        Answered()
        Equal("abz", F1.TextBox1.Text, "from the top, a term with a leading blank")
        d.Button2.PerformClick()
        SetText("a b a")
        Menu(F1.SearchToolStripMenuItem, F1.ReplaceToolStripMenuItem)
        d = Editor.My.MyProject.Forms.Form6
        d.TextBox1.Text = "a"
        d.TextBox2.Text = "aa"
        ' The inserted "a"s are not matched again, so each "a" becomes exactly "aa".
        d.Button3.PerformClick()
        Equal("aa b aa", F1.TextBox1.Text, "Replace All")
        Menu(F1.EditToolStripMenuItem, F1.UndoToolStripMenuItem)
        Equal("a b a", F1.TextBox1.Text, "undo of Replace All")
    End Sub

    <Test>
    Sub J28_GoToLineAndPosition()
        StartEditor()
        SetText("l1" & vbCrLf & "l2" & vbCrLf & "l3")
        Menu(F1.SearchToolStripMenuItem, F1.GoToToolStripMenuItem)
        Dim d = Editor.My.MyProject.Forms.Form7
        d.ComboBox1.Text = "Line"
        d.TextBox1.Text = "3"
        d.Button1.PerformClick()
        Equal(8, F1.TextBox1.SelectionStart, "start of line 3")
        Menu(F1.SearchToolStripMenuItem, F1.GoToToolStripMenuItem)
        d = Editor.My.MyProject.Forms.Form7
        Equal("Line", d.ComboBox1.Text, "the unit is remembered")
        d.ComboBox1.Text = "Position"
        d.TextBox1.Text = "5"
        d.Button1.PerformClick()
        ' Positions count from 1, so position 5 is index 4, the start of "l2".
        Equal(4, F1.TextBox1.SelectionStart, "position 5")
    End Sub
End Module
