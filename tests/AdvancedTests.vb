''' <summary>J37 to J45: the Advanced menu.</summary>
Module AdvancedTests
    ''' <summary>
    ''' The sort is cancelled first, then run ascending, then undone. Finally it is run descending
    ''' on text that ends in a line break.
    ''' </summary>
    <Test>
    Sub J37_SortAscendingDescendingAndUndo()
        StartEditor()
        SetText("pear" & vbCrLf & "apple" & vbCrLf & "fig")
        ' The handler for the dialog titled Sort is set before the menu item opens it.
        Answer("Sort", Sub(f) DirectCast(f, Editor.Form13).Button2.PerformClick())
        Menu(F1.AdvancedToolStripMenuItem, F1.SortToolStripMenuItem)
        Answered()
        Equal("pear" & vbCrLf & "apple" & vbCrLf & "fig", F1.TextBox1.Text, "Cancel changes nothing")
        Answer("Sort", Sub(f) DirectCast(f, Editor.Form13).Button1.PerformClick())
        Menu(F1.AdvancedToolStripMenuItem, F1.SortToolStripMenuItem)
        Answered()
        ' The sorted text is expected to end with a line break, although the input had none.
        Equal("apple" & vbCrLf & "fig" & vbCrLf & "pear" & vbCrLf, F1.TextBox1.Text, "ascending")
        Menu(F1.EditToolStripMenuItem, F1.UndoToolStripMenuItem)
        Equal("pear" & vbCrLf & "apple" & vbCrLf & "fig", F1.TextBox1.Text, "undo")
        SetText("pear" & vbCrLf & "apple" & vbCrLf & "fig" & vbCrLf)
        Answer("Sort", Sub(f)
                           Dim d = DirectCast(f, Editor.Form13)
                           Check(d.RadioButton1.Checked, "ascending is preset")
                           d.RadioButton2.Checked = True
                           d.Button1.PerformClick()
                       End Sub)
        Menu(F1.AdvancedToolStripMenuItem, F1.SortToolStripMenuItem)
        Answered()
        ' With a closing line break there are three lines and no empty line, so "pear", "fig" and
        ' "apple" keep that order with a closing break.
        Equal("pear" & vbCrLf & "fig" & vbCrLf & "apple" & vbCrLf, F1.TextBox1.Text, "descending, a closing line break adds no empty line")
    End Sub

    <Test>
    Sub J38_CheckForOpenBrackets()
        StartEditor()
        ' Two "(" are never closed, and a lone "]" counts for square brackets too.
        SetText("((]")
        Answer("Check for Open Brackets", "OK")
        Menu(F1.AdvancedToolStripMenuItem, F1.CheckForOpenBracketsToolStripMenuItem)
        Answered()
        ' Messages entries have the form "title|text". The report gives one line per bracket pair
        ' with its count.
        Equal("Check for Open Brackets|Open brackets were found:" & vbCrLf & "(  ) – 2" & vbCrLf & "[  ] – 1", Messages.Last(), "report")
        SetText("{a(b)[c]}")
        Answer("Check for Open Brackets", "OK")
        Menu(F1.AdvancedToolStripMenuItem, F1.CheckForOpenBracketsToolStripMenuItem)
        Answered()
        Equal("Check for Open Brackets|No open brackets were found.", Messages.Last(), "balanced")
    End Sub

    <Test>
    Sub J39_FormatCode()
        StartEditor()
        SetText("<div><p>x</p></div>")
        Menu(F1.AdvancedToolStripMenuItem, F1.FormatCodeToolStripMenuItem)
        ' Each nested tag gets its own line, with one tab per level of depth.
        Equal("<div>" & vbCrLf & vbTab & "<p>" & vbCrLf & vbTab & vbTab & "x" & vbCrLf & vbTab & "</p>" & vbCrLf & "</div>", F1.TextBox1.Text, "HTML")
        SetText("a{color:red}")
        Menu(F1.AdvancedToolStripMenuItem, F1.FormatCodeToolStripMenuItem)
        Equal("a{" & vbCrLf & vbTab & "color:red" & vbCrLf & "}", F1.TextBox1.Text, "CSS")
        SetText("plain")
        Answer("Format Code", "OK")
        Menu(F1.AdvancedToolStripMenuItem, F1.FormatCodeToolStripMenuItem)
        Answered()
        ' Text that is neither HTML nor CSS only brings a message.
        Equal("Format Code|No code was recognized.", Messages.Last(), "no code")
    End Sub

    <Test>
    Sub J40_InsertPageBreakWithItsNoteOnce()
        StartEditor()
        ' The caret is at 1, so the break goes between "a" and "b" on a line of its own.
        SetText("ab", 1)
        Answer("Insert Page Break", "OK")
        Menu(F1.AdvancedToolStripMenuItem, F1.InsertPageBreakToolStripMenuItem)
        Answered()
        Equal("a" & vbCrLf & "[Page Break]" & vbCrLf & "b", F1.TextBox1.Text, "page break")
        Menu(F1.AdvancedToolStripMenuItem, F1.InsertPageBreakToolStripMenuItem)
        ' The second insertion shows no note, so exactly one message with that title is recorded.
        Equal(1, Messages.Where(Function(m) m.StartsWith("Insert Page Break|")).Count(), "the note only once")
    End Sub

    <Test>
    Sub J41_HashesOfTheSelection()
        StartEditor()
        SetText("abc", 0, 3)
        Menu(F1.AdvancedToolStripMenuItem, F1.CreateHashToolStripMenuItem, F1.MD5ToolStripMenuItem)
        ' The hash is written after the selected text as "text NAME: hex " with a closing space.
        Equal("abc MD5: 900150983cd24fb0d6963f7d28e17f72 ", F1.TextBox1.Text, "MD5")
        F1.TextBox1.Select(0, 3)
        Menu(F1.AdvancedToolStripMenuItem, F1.CreateHashToolStripMenuItem, F1.SHA256ToolStripMenuItem)
        ' Only the start of the text is checked here.
        Check(F1.TextBox1.Text.StartsWith("abc SHA256: ba7816bf8f01cfea414140de5dae2223b00361a396177a9cb410ff61f20015ad "), "SHA256")
        F1.TextBox1.Select(0, 0)
        Answer("Create Hash Value", "OK")
        Menu(F1.AdvancedToolStripMenuItem, F1.CreateHashToolStripMenuItem, F1.MD5ToolStripMenuItem)
        Answered()
        ' With no selection, only the message is shown.
        Equal("Create Hash Value|You must select text first.", Messages.Last(), "no selection")
    End Sub

    ''' <summary>
    ''' This opens Text Modules with act as the answer to the dialog, then checks it was answered.
    ''' </summary>
    Sub TextModules(act As Action(Of Editor.Form16))
        Answer("Text Modules", Sub(f) act(DirectCast(f, Editor.Form16)))
        Menu(F1.AdvancedToolStripMenuItem, F1.TextModulesToolStripMenuItem)
        Answered()
    End Sub

    <Test>
    Sub J42_TextModulesAreKeptInsertedAndDeleted()
        StartEditor()
        TextModules(Sub(d)
                        d.TextBox1.Text = "Kind regards"
                        d.Button1.PerformClick()
                        d.TextBox1.Text = "Best wishes"
                        d.Button1.PerformClick()
                        d.Button4.PerformClick()
                    End Sub)
        Restart()
        ' The caret goes after "Hi. ", where the module will be inserted.
        SetText("Hi. ", 4)
        Dim listed = ""
        TextModules(Sub(d)
                        listed = String.Join("|", d.ListBox1.Items.Cast(Of String)())
                        ' Insert with nothing selected does nothing and leaves the dialog open for
                        ' the next step.
                        d.Button3.PerformClick()
                        d.ListBox1.SelectedIndex = 1
                        d.Button3.PerformClick()
                    End Sub)
        Equal("Kind regards|Best wishes", listed, "listed after a restart")
        Equal("Hi. Best wishes", F1.TextBox1.Text, "inserted at the caret, nothing for Insert without a choice")
        Menu(F1.EditToolStripMenuItem, F1.UndoToolStripMenuItem)
        Equal("Hi. ", F1.TextBox1.Text, "undo")
        TextModules(Sub(d)
                        d.ListBox1.SelectedIndex = 0
                        d.Button2.PerformClick()
                        d.Button4.PerformClick()
                    End Sub)
        ' The message titled Text File Editor that this restart brings is answered No.
        Answer("Text File Editor", "No")
        Restart()
        TextModules(Sub(d)
                        listed = String.Join("|", d.ListBox1.Items.Cast(Of String)())
                        d.Button4.PerformClick()
                    End Sub)
        ' After deleting index 0 and restarting, only the second module is stored.
        Equal("Best wishes", listed, "the deleted module is gone")
    End Sub

    <Test>
    Sub J43_DrawLinesAndTablesWithOneUndo()
        StartEditor()
        SetText("x", 1)
        Answer("Draw Lines & Tables", Sub(f)
                                           Dim d = DirectCast(f, Editor.Form19)
                                           d.l1r1.PerformClick()
                                           d.l1r2.PerformClick()
                                           d.Button2.PerformClick()
                                           d.l1r5.PerformClick()
                                           d.Button3.PerformClick()
                                           d.l1r3.PerformClick()
                                           d.Button1.PerformClick()
                                           d.l5r3.PerformClick()
                                           d.Button7.PerformClick()
                                           d.Button4.PerformClick()
                                       End Sub)
        Menu(F1.AdvancedToolStripMenuItem, F1.DrawLinesTablesToolStripMenuItem)
        Answered()
        ' The clicks in the dialog add six characters after "x", and Button4 closes it.
        Equal("x┌─╗╤┴ ", F1.TextBox1.Text, "single, double, mixed and single frame characters and a space")
        Menu(F1.EditToolStripMenuItem, F1.UndoToolStripMenuItem)
        ' A single undo removes everything the dialog drew.
        Equal("x", F1.TextBox1.Text, "one undo takes the drawing back")
        SetText("ab", 0)
        Answer("Draw Lines & Tables", Sub(f)
                                           DirectCast(f, Editor.Form19).Button6.PerformClick()
                                           DirectCast(f, Editor.Form19).Button4.PerformClick()
                                       End Sub)
        Menu(F1.AdvancedToolStripMenuItem, F1.DrawLinesTablesToolStripMenuItem)
        Answered()
        ' With the caret at 0, the dialog's Button6 leaves the text unchanged.
        Equal("ab", F1.TextBox1.Text, "the backspace button at the start deletes nothing")
    End Sub

    ''' <summary>
    ''' The command runs on text from the Remove Anomalies submenu, and the item's own Text labels
    ''' the check.
    ''' </summary>
    Sub Remove(item As ToolStripMenuItem, text As String, expected As String)
        SetText(text)
        Menu(F1.AdvancedToolStripMenuItem, F1.RemoveAnomaliesToolStripMenuItem, item)
        Answered()
        Equal(expected, F1.TextBox1.Text, item.Text)
    End Sub

    <Test>
    Sub J44_RemoveAnomalies()
        StartEditor()
        Remove(F1.RemoveMultipleSpaceCharactersToolStripMenuItem, "a     b  c", "a b c")
        ' Leading white space goes from every line: "  a " plus a tab becomes "a", and a tab
        ' before "b" is dropped. The expected last line is "b  ".
        Remove(F1.RemoveLeadingAndTrailingSpacesToolStripMenuItem, "x" & vbCrLf & "  a " & vbTab & vbCrLf & vbTab & "b  ", "x" & vbCrLf & "a" & vbCrLf & "b  ")
        ' Three empty lines in a row shrink to one.
        Remove(F1.RemoveEmptyLinesToolStripMenuItem, "a" & vbCrLf & vbCrLf & vbCrLf & vbCrLf & "b", "a" & vbCrLf & vbCrLf & "b")
        ' Every empty line goes, including the leading and the closing one.
        Remove(F1.RemoveAllEmptyLinesToolStripMenuItem, vbCrLf & "a" & vbCrLf & vbCrLf & "b" & vbCrLf, "a" & vbCrLf & "b")
        ' Yes joins the lines with a space, and No joins them directly.
        Answer("Remove All Line Breaks", "Yes")
        Remove(F1.RemoveAllLineBreaksToolStripMenuItem, "a" & vbCrLf & "b", "a b")
        Answer("Remove All Line Breaks", "No")
        Remove(F1.RemoveAllLineBreaksToolStripMenuItem, "a" & vbCrLf & "b", "ab")
    End Sub

    <Test>
    Sub J45_LowerAndUpperCase()
        StartEditor()
        SetText("Mixed Case", 0, 5)
        Menu(F1.AdvancedToolStripMenuItem, F1.UpperAndLowerCaseToolStripMenuItem, F1.ConvertToLowerCaseToolStripMenuItem)
        ' Only the five selected characters change.
        Equal("mixed Case", F1.TextBox1.Text, "lower case of the selection")
        F1.TextBox1.Select(0, 0)
        ' With no selection, the command asks first and then converts the whole text.
        Answer("Convert to Upper Case", "Yes")
        Menu(F1.AdvancedToolStripMenuItem, F1.UpperAndLowerCaseToolStripMenuItem, F1.ConvertToUpperCaseToolStripMenuItem)
        Answered()
        Equal("MIXED CASE", F1.TextBox1.Text, "upper case of the whole text")
    End Sub

    Sub FirstLetters(item As ToolStripMenuItem)
        Menu(F1.AdvancedToolStripMenuItem, F1.UpperAndLowerCaseToolStripMenuItem, item)
        ' This runs a first-letter command through Form14 and checks that its question was
        ' answered.
        Answered()
    End Sub

    <Test>
    Sub J45b_FirstLetterOfEachWordAndSentence()
        StartEditor()
        SetText("hello world. this is it")
        Answer("Convert First Letter", "Yes")
        FirstLetters(F1.ConvertFirstLetterToUpperCaseToolStripMenuItem)
        Equal("Hello World. This Is It", F1.TextBox1.Text, "words")
        Menu(F1.EditToolStripMenuItem, F1.UndoToolStripMenuItem)
        Equal("hello world. this is it", F1.TextBox1.Text, "undo")
        Answer("Convert First Letter", "Yes")
        FirstLetters(F1.ConvertFirstLetterOfSentenceToUpperCaseToolStripMenuItem)
        Equal("Hello world. This is it", F1.TextBox1.Text, "sentences")
        F1.TextBox1.Text = "hello world. this is it"
        ' Characters 6 to 16 are "world. this", so only "World." and "This" change, and no
        ' question is asked.
        F1.TextBox1.Select(6, 11)
        FirstLetters(F1.ConvertFirstLetterToUpperCaseToolStripMenuItem)
        Equal("hello World. This is it", F1.TextBox1.Text, "only the selection")
    End Sub

    <Test>
    Sub J45c_AlreadyConvertedTextStaysUnmodified()
        StartEditor()
        Dim p = MakeFile("done.txt", "Done Already")
        OpenFile(p)
        Answer("Convert First Letter", "Yes")
        FirstLetters(F1.ConvertFirstLetterToUpperCaseToolStripMenuItem)
        Equal("Done Already", F1.TextBox1.Text, "text")
        ' The text is already in that form, so the status line shows no "*" modified mark.
        Check(Not Status().Contains("*"), "still unmodified")
    End Sub
End Module
