Imports System.Text

''' <summary>J7 to J17: the File menu.</summary>
Module FileTests
    <Test>
    Sub J07_NewAsksAboutUnsavedChanges()
        StartEditor()
        SetText("draft")
        ' The confirmation box is answered first with Cancel, then with No, then with Yes. Only
        ' Yes goes on to the Save As dialog for the untitled text.
        Answer("Text File Editor", "Cancel")
        Menu(F1.FileToolStripMenuItem, F1.NewToolStripMenuItem)
        Equal("draft", F1.TextBox1.Text, "text after Cancel")
        Answer("Text File Editor", "No")
        Menu(F1.FileToolStripMenuItem, F1.NewToolStripMenuItem)
        Equal("", F1.TextBox1.Text, "text after No")
        SetText("keep me")
        Dim saved = Path.Combine(Home, "kept.txt")
        Answer("Text File Editor", "Yes")
        AnswerFile("Save As", saved)
        Menu(F1.FileToolStripMenuItem, F1.NewToolStripMenuItem)
        Answered()
        ' Saving through Save As leaves the file ending with a CRLF after "keep me".
        Equal("keep me" & vbCrLf, File.ReadAllText(saved), "file saved by Yes")
    End Sub

    <Test>
    Sub J08_OpenReadsTheDefaultCodePageAndUnifiesLineEnds()
        StartEditor()
        ' The file is written as code-page bytes with a bare LF. Opening it with the default
        ' filter must decode "ü" and "ß" and turn the LF into CRLF.
        Dim p = MakeFile("plain.txt", Latin1("Grüße" & vbLf & "zwei"))
        OpenFile(p)
        Equal("Grüße" & vbCrLf & "zwei", F1.TextBox1.Text, "text")
        Equal("plain.txt – SELRINO Text File Editor", F1.Text, "title")
        Check(Not Status().Contains("*"), "unchanged after opening")
        ' A file that cannot be read leaves the open document as it was, and Save writes to it.
        Dim locked = MakeFile("locked.txt", "theirs")
        ' FileShare.None makes the program's read fail while the lock is held. Two answers are
        ' queued: the file name in the Open dialog, then OK for the error box, whose title also
        ' contains "Open".
        Using lock As New FileStream(locked, FileMode.Open, FileAccess.Read, FileShare.None)
            AnswerFile("Open", locked)
            Answer("Open", "OK")
            Menu(F1.FileToolStripMenuItem, F1.OpenToolStripMenuItem)
            Answered()
        End Using
        Check(Messages.Last().EndsWith("An error occurred while reading the file."), "read error shown")
        Equal("plain.txt – SELRINO Text File Editor", F1.Text, "title after the failed open")
        ' After the failed open, Save must still write to plain.txt, which stays the open
        ' document. Locked.txt is read after the lock is released and must still hold "theirs".
        F1.TextBox1.Text = "mine"
        Menu(F1.FileToolStripMenuItem, F1.SaveToolStripMenuItem)
        Equal("theirs", File.ReadAllText(locked), "the unread file is untouched")
        Equal("mine", File.ReadAllText(p), "Save writes to the open document")
    End Sub

    <Test>
    Sub J08b_OpenWithTheUtf8FilterAndTheUtf8Reload()
        StartEditor()
        Dim p = MakeFile("utf8.txt", Encoding.UTF8.GetBytes("Käse"))
        ' Filter index 2 is the UTF-8 filter; AnswerFile picks combo entry index 1.
        OpenFile(p, 2)
        Equal("Käse", F1.TextBox1.Text, "UTF-8 filter")
        ' Read through the plain filter, the UTF-8 bytes are recognised and reloaded on Yes.
        AnswerFile("Open", p, 1)
        Answer("Open", "Yes")
        Menu(F1.FileToolStripMenuItem, F1.OpenToolStripMenuItem)
        Answered()
        Check(Messages.Any(Function(m) m.Contains("Apparently, this file is UTF-8 encoded")), "UTF-8 reload offered")
        Equal("Käse", F1.TextBox1.Text, "after the reload")
    End Sub

    <Test>
    Sub J08c_OpenSeveralFilesStartsAWindowEach()
        StartEditor()
        MakeFile("a.txt", "first")
        MakeFile("b.txt", "second")
        ' Two quoted paths in the file name field select several files at once. The current window
        ' must stay Untitled while each file appears in a window of its own; WindowCount searches
        ' the visible windows of every process.
        AnswerFile("Open", """" & Path.Combine(Home, "a.txt") & """ """ & Path.Combine(Home, "b.txt") & """")
        Menu(F1.FileToolStripMenuItem, F1.OpenToolStripMenuItem)
        Answered()
        Equal("Untitled – SELRINO Text File Editor", F1.Text, "this window keeps its document")
        WaitFor("two new windows", Function() WindowCount("^a\.txt .* SELRINO Text File Editor$") = 1 AndAlso
                                               WindowCount("^b\.txt .* SELRINO Text File Editor$") = 1, 60)
    End Sub

    <Test>
    Sub J09_SaveKeepsUtf8OrTheCodePageAndMakesABackup()
        StartEditor()
        ' Options are changed first, with CheckBox5 checked and Button1 clicked, before the save
        ' that is expected to leave a .bak copy with the file's earlier content.
        Answer("Options", Sub(f)
                              DirectCast(f, Editor.Form4).CheckBox5.Checked = True
                              DirectCast(f, Editor.Form4).Button1.PerformClick()
                          End Sub)
        Menu(F1.OptionsToolStripMenuItem)
        Answered()
        Dim p = MakeFile("u.txt", Encoding.UTF8.GetBytes("alt"))
        OpenFile(p, 2)
        F1.TextBox1.Text = "neu ä"
        Check(Status().Contains("*"), "changed before saving")
        Menu(F1.FileToolStripMenuItem, F1.SaveToolStripMenuItem)
        Equal("neu ä", Encoding.UTF8.GetString(File.ReadAllBytes(p)), "saved as UTF-8")
        ' &H6E is "n", the first letter of "neu", so the file starts with no byte order mark.
        Equal(&H6E, CInt(File.ReadAllBytes(p)(0)), "no byte order mark")
        Equal("alt", File.ReadAllText(p & ".bak"), "backup")
        Check(Not Status().Contains("*"), "unchanged after saving")
        Dim a = MakeFile("a.txt", Latin1("alt"))
        OpenFile(a, 1)
        F1.TextBox1.Text = "äöü €"
        Menu(F1.FileToolStripMenuItem, F1.SaveToolStripMenuItem)
        Equal(BitConverter.ToString(Latin1("äöü €")), BitConverter.ToString(File.ReadAllBytes(a)), "saved in the default code page")
    End Sub

    <Test>
    Sub J10_SaveAsWithTheUtf8AndTheCodePageFilter()
        StartEditor()
        SetText("Straße")
        Dim p = Path.Combine(Home, "out.txt")
        AnswerFile("Save As", p, 2)
        Menu(F1.FileToolStripMenuItem, F1.SaveAsToolStripMenuItem)
        Answered()
        Equal("Straße", Encoding.UTF8.GetString(File.ReadAllBytes(p)), "UTF-8 file")
        Equal("out.txt – SELRINO Text File Editor", F1.Text, "title")
        SetText("äöü €")
        Dim a = Path.Combine(Home, "ansi.txt")
        AnswerFile("Save As", a, 1)
        Menu(F1.FileToolStripMenuItem, F1.SaveAsToolStripMenuItem)
        Answered()
        Equal(BitConverter.ToString(Latin1("äöü €" & vbCrLf)), BitConverter.ToString(File.ReadAllBytes(a)), "code-page file")
    End Sub

    ''' <summary>
    ''' Under a UTF-8 locale the "code page" is UTF-8 itself. Both Save and Save As must write its
    ''' bytes with no byte order mark, and Save As still adds a closing CRLF.
    ''' </summary>
    <Test(Locale:="C.UTF-8")>
    Sub J10b_UnderAUtf8LocaleTheCodePageSavesWriteNoByteOrderMark()
        StartEditor()
        Dim p = MakeFile("plain.txt", "old")
        OpenFile(p, 1)
        F1.TextBox1.Text = "neu ä"
        Menu(F1.FileToolStripMenuItem, F1.SaveToolStripMenuItem)
        Equal(BitConverter.ToString(Encoding.UTF8.GetBytes("neu ä")), BitConverter.ToString(File.ReadAllBytes(p)), "Save")
        Dim a = Path.Combine(Home, "as.txt")
        AnswerFile("Save As", a, 1)
        Menu(F1.FileToolStripMenuItem, F1.SaveAsToolStripMenuItem)
        Answered()
        Equal(BitConverter.ToString(Encoding.UTF8.GetBytes("neu ä" & vbCrLf)), BitConverter.ToString(File.ReadAllBytes(a)), "Save As")
    End Sub

    <Test>
    Sub J11_DiscardChangesReloadsTheFile()
        StartEditor()
        Dim p = MakeFile("d.txt", "saved text")
        OpenFile(p)
        F1.TextBox1.Text = "edited"
        ' The text is edited, then Discard Changes is confirmed with Yes. The file must be read
        ' again from disk, replacing "edited".
        Answer("Discard Changes", "Yes")
        Menu(F1.FileToolStripMenuItem, F1.DiscardChangesToolStripMenuItem)
        Answered()
        Equal("saved text", F1.TextBox1.Text, "text")
    End Sub

    <Test>
    Sub J12_OpenFolderOfTheFile()
        StartEditor()
        ' Enabled is read while the File menu is open, the way a user would see it.
        F1.FileToolStripMenuItem.ShowDropDown()
        Check(Not F1.OpenFolderOfTheFileToolStripMenuItem.Enabled, "disabled for an untitled document")
        F1.FileToolStripMenuItem.HideDropDown()
        Directory.CreateDirectory(Path.Combine(Home, "docs"))
        Dim p = MakeFile(Path.Combine("docs", "f.txt"), "x")
        OpenFile(p)
        Menu(F1.FileToolStripMenuItem, F1.OpenFolderOfTheFileToolStripMenuItem)
        WaitFor("the folder handed to Explorer", Function() ExplorerLog() = Path.Combine(Home, "docs") & "/" & vbLf)
    End Sub

    <Test>
    Sub J15_PropertiesAndWordCount()
        StartEditor()
        ' The content is 21 ASCII characters plus CRLF, 23 bytes in all. The closing break makes
        ' the line count 2, and the word count is 4 because neither "," nor the lone "-" counts as
        ' a word.
        Dim p = MakeFile("words.txt", "one two, three - four" & vbCrLf & "")
        OpenFile(p)
        Dim shown = ""
        Answer("Properties", Sub(f)
                                 Dim d = DirectCast(f, Editor.Form3)
                                 ' The word count is run directly before the labels are read, so
                                 ' that Label3 holds its result.
                                 d.wordCount()
                                 shown = d.Label2.Text & "|" & d.Label3.Text
                                 d.Button1.PerformClick()
                             End Sub)
        Menu(F1.FileToolStripMenuItem, F1.PropertiesToolStripMenuItem)
        Answered()
        Equal("words.txt" & vbCrLf & vbCrLf & Home & "/" & vbCrLf & vbCrLf & "23 bytes" & vbCrLf & "2|4", shown, "name, path, size, lines | words")
    End Sub

    <Test>
    Sub J16_LastFileReopensThePreviousFile()
        StartEditor()
        Dim a = MakeFile("first.txt", "first")
        Dim b = MakeFile("second.txt", "second")
        OpenFile(a)
        OpenFile(b)
        F1.FileToolStripMenuItem.ShowDropDown()
        ' After opening first.txt and then second.txt, the last-file entry names the previous
        ' file, with "&" marking its access key.
        Equal("&1: first.txt", F1.LastDNToolStripMenuItem.Text, "last file entry")
        F1.LastDNToolStripMenuItem.PerformClick()
        F1.FileToolStripMenuItem.HideDropDown()
        Equal("first", F1.TextBox1.Text, "reopened")
        Equal("first.txt – SELRINO Text File Editor", F1.Text, "title")
    End Sub

    <Test>
    Sub J17_CloseAsksAndSavesBeforeQuitting()
        StartEditor()
        Dim p = MakeFile("c.txt", "old")
        OpenFile(p)
        F1.TextBox1.Text = "new"
        ' The form is kept in a local variable because reading F1 after the window is disposed
        ' would return a new default instance.
        Dim window = F1
        Answer("Text File Editor", "Cancel")
        Menu(F1.FileToolStripMenuItem, F1.CloseToolStripMenuItem)
        Answered()
        Check(window.Visible, "Cancel keeps the window")
        Answer("Text File Editor", "Yes")
        Menu(F1.FileToolStripMenuItem, F1.CloseToolStripMenuItem)
        ' After Yes the window closes instead of returning to a dialog, so the test waits for it
        ' to be disposed or hidden, not for Answered.
        WaitFor("the window to close", Function() window.IsDisposed OrElse Not window.Visible)
        Equal("new", File.ReadAllText(p), "saved before quitting")
    End Sub
End Module
