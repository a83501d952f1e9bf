Imports System.Reflection

''' <summary>J46 to J52: Options, Window and ? menus, the window buttons and the German interface.</summary>
Module OptionsTests
    ''' <summary>
    ''' Registers the handler before clicking the menu item and calls Answered after it, so act runs
    ''' on the dialog that the click opens. The dialog reaches act already cast to Editor.Form4.
    ''' </summary>
    Sub Options(act As Action(Of Editor.Form4))
        Answer("Option", Sub(f) act(DirectCast(f, Editor.Form4)))
        Menu(F1.OptionsToolStripMenuItem)
        Answered()
    End Sub

    ''' <summary>
    ''' OnLinkClicked is protected, so reflection with instance and non-public flags is needed to
    ''' reach it. Invoking it with the label's first link raises LinkClicked as a real click would,
    ''' without needing screen coordinates. The label must have at least one link, or Links(0)
    ''' throws.
    ''' </summary>
    Sub ClickLink(l As LinkLabel)
        Dim m = GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.Instance Or BindingFlags.NonPublic)
        m.Invoke(l, {New LinkLabelLinkClickedEventArgs(l.Links(0))})
    End Sub

    <Test>
    Sub J46_OptionsAreStoredAndApplied()
        StartEditor()
        ' Button3 applies Blue, Larger and the font. Red is then chosen and Button2 closes the
        ' dialog, so the checks below can tell whether only the applied values reached the
        ' settings and the window.
        Options(Sub(d)
                    d.ComboBox1.SelectedItem = "Blue"
                    d.ComboBox2.SelectedItem = "Larger"
                    d.ComboBox3.SelectedItem = "DejaVu Sans Mono"
                    d.Button3.PerformClick()
                    Check(Not d.Button3.Enabled, "Apply is off after applying")
                    d.ComboBox1.SelectedItem = "Red"
                    d.Button2.PerformClick()
                End Sub)
        Equal("1", Setting("Settings", "Design"), "design stored by Apply, Cancel stored nothing")
        Equal("2", Setting("Settings", "Print_Size"), "print size")
        Equal(Color.FromArgb(8, 8, 170), F1.mainContainer.BackColor, "blue design applied")
        Equal("DejaVu Sans Mono", F1.TextBox1.Font.Name, "font applied")
        Equal("", F1.TextBox1.Text, "the example text is gone")
        Options(Sub(d)
                    Equal("Blue", d.ComboBox1.Text, "design shown")
                    ' CheckBox5 is ticked first so the test can see the link clear it. The link
                    ' resets the design, print size and check boxes inside the open dialog, and
                    ' Button1 then stores them.
                    d.CheckBox5.Checked = True
                    ClickLink(d.LinkLabel1)
                    Equal("Golden|Normal", d.ComboBox1.Text & "|" & d.ComboBox2.Text, "restore standard")
                    Check(Not d.CheckBox5.Checked AndAlso d.CheckBox1.Checked AndAlso d.CheckBox2.Checked, "standard options")
                    d.Button1.PerformClick()
                End Sub)
        ' Ok overwrites the "1" that Apply stored earlier in this test.
        Equal("6", Setting("Settings", "Design"), "standard design stored by Ok")
        Equal("0", Setting("Settings", "Create_Bak_File"), "backup option")
    End Sub

    <Test>
    Sub J48_HelpInTheSecondPaneAndEscBack()
        StartEditor()
        Menu(F1.ReadmeToolStripMenuItem)
        Equal("Help.txt (read-only)", F1.fileLabel2.Text, "label")
        ' The file on disk may have bare LF line ends, so the expected text turns them into CRLF
        ' before comparing with the box.
        Equal(File.ReadAllText(Path.Combine(AppDir, "Help.txt")).Replace(vbLf, vbCrLf), F1.TextBox2.Text, "help text")
        Check(Not F1.TextBox2.Text.StartsWith(vbCrLf), "no leading empty line")
        ' Overwrites the help with a marker: if F1 reloaded the file, the marker would be
        ' replaced.
        F1.TextBox2.Text = "scrolled"
        Menu(F1.ReadmeToolStripMenuItem)
        Equal("scrolled", F1.TextBox2.Text, "F1 again does not reload it")
        TypeInto(F1.TextBox2, "key Escape")
        Check(Not F1.mainContainer2.Visible, "Esc closes the pane when there was no second file")
        ' The file holds the bytes that Latin1 returns. Showing it back correctly after Esc proves
        ' that the pane reads it again with its own code page, not the help's.
        Dim p = MakeFile("notes.txt", Latin1("Straße und Müller"))
        AnswerFile("Show Second File", p)
        Menu(F1.ViewToolStripMenuItem, F1.ShowSecondFileToolStripMenuItem)
        Answered()
        Menu(F1.ReadmeToolStripMenuItem)
        TypeInto(F1.TextBox2, "key Escape")
        Equal("Straße und Müller", F1.TextBox2.Text, "Esc returns to the second file in its code page")
        Equal("notes.txt (read-only)", F1.fileLabel2.Text, "its label")
    End Sub

    <Test>
    Sub J48b_OnADesktopTheCaretStaysAfterTheHelpAndADialog()
        StartEditor()
        ' With a window manager, focus and the caret behave as on a desktop, which is what this
        ' test is about.
        StartWindowManager()
        SetText("hello" & vbCrLf & "world")
        ' ctrl+End puts the caret after "world" and F1 opens the help. After Escape, the Q must
        ' land at that same caret.
        TypeInto(F1.TextBox1, "key ctrl+End F1")
        TypeInto(F1.TextBox2, "key Escape")
        Press("type Q")
        Equal("hello" & vbCrLf & "worldQ", F1.TextBox1.Text, "typed after the help closed")
        Press("key ctrl+Home")
        ' Cancelling Save As must keep the caret at the start set by ctrl+Home, so Z goes before
        ' "hello".
        Answer("Save As", "Cancel")
        Menu(F1.FileToolStripMenuItem, F1.SaveAsToolStripMenuItem)
        Answered()
        Press("type Z")
        Equal("Zhello" & vbCrLf & "worldQ", F1.TextBox1.Text, "typed after a cancelled dialog")
    End Sub

    ''' <summary>
    ''' Writes the version file under Home/server/data and starts the Python script from the stubs
    ''' folder, four levels above AppDir, on port 8717. It then sets http_proxy in this process to
    ''' that port. The half-second pump is the only wait before the server is used. The caller owns
    ''' the returned process and must kill it.
    ''' </summary>
    Function StartUpdateServer(version As String) As Process
        Dim folder = Path.Combine(Home, "server")
        Directory.CreateDirectory(Path.Combine(folder, "data"))
        File.WriteAllText(Path.Combine(folder, "data", "version_data"), "#JMMGTFE_Latest_Ver:" & version & vbLf)
        Dim stubs = Path.GetFullPath(Path.Combine(AppDir, "..", "..", "..", "..", "stubs"))
        Dim server = Process.Start("python3", """" & Path.Combine(stubs, "update_server.py") & """ """ & folder & """ 8717")
        Environment.SetEnvironmentVariable("http_proxy", "http://127.0.0.1:8717")
        Pump(500)
        Return server
    End Function

    Sub CheckForUpdates(ParamArray answers As String())
        ' The first handler clicks Button2 on Form9 to run the check. Each further answer, in
        ' order, handles the next window with the same title, such as the message box that
        ' follows.
        Answer("Check for Updates", Sub(f) DirectCast(f, Editor.Form9).Button2.PerformClick())
        For Each a In answers
            Answer("Check for Updates", a)
        Next
        Menu(F1.CheckForUpdatesToolStripMenuItem)
        Answered()
    End Sub

    <Test>
    Sub J49_CheckForUpdatesWithTheStandIn()
        StartEditor()
        ' "16" must match the version that J51 expects, so the check reports the latest version.
        ' Writing "17" into the same file afterwards makes the next check open the download page
        ' instead. Finally stops the server even when a check fails.
        Dim server = StartUpdateServer("16")
        Try
            CheckForUpdates("OK")
            Equal("Check for Updates|This is the latest version.", Messages.Last(), "version 16")
            File.WriteAllText(Path.Combine(Home, "server", "data", "version_data"), "#JMMGTFE_Latest_Ver:17" & vbLf)
            CheckForUpdates()
            WaitFor("the download page", Function() ExplorerLog() = "http://goto.vendor.example/128.html" & vbLf)
        Finally
            server.Kill()
        End Try
        ' The hidden view: seven double-clicks on the picture show the stored check times.
        Answer("Check for Updates", Sub(f)
                                        Dim d = DirectCast(f, Editor.Form9)
                                        ' OnDoubleClick is protected on Control, so it is called
                                        ' by reflection seven times on the picture before Button1
                                        ' closes the dialog.
                                        Dim doubleClick = GetType(Control).GetMethod("OnDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic)
                                        For i = 1 To 7
                                            doubleClick.Invoke(d.PictureBox1, {EventArgs.Empty})
                                        Next
                                        d.Button1.PerformClick()
                                    End Sub)
        Answer("Prot_0", "OK")
        Answer("Prot_1", "OK")
        Menu(F1.CheckForUpdatesToolStripMenuItem)
        Answered()
        Dim today = DateTime.Now.ToLongDateString()
        ' The last two messages are the Prot_0 and Prot_1 boxes. Each must start with today's long
        ' date in the current culture.
        Check(Messages(Messages.Count - 2).StartsWith("Prot_0|" & today) AndAlso Messages.Last().StartsWith("Prot_1|" & today), "check times: " & Messages(Messages.Count - 2) & " / " & Messages.Last())
    End Sub

    <Test>
    Sub J49b_CheckForUpdatesWithoutAServer()
        StartEditor()
        ' No server is started here, and the runner removes http_proxy from each test's
        ' environment, so the retrieval fails.
        Dim stayedOpen = False
        Answer("Check for Updates", Sub(f)
                                        Dim d = DirectCast(f, Editor.Form9)
                                        d.Button2.PerformClick()
                                        ' Read inside the handler, after the failed check and
                                        ' before Button1 closes the dialog, because the dialog's
                                        ' state can no longer be seen once it is closed.
                                        stayedOpen = d.Visible AndAlso d.Button1.Enabled
                                        d.Button1.PerformClick()
                                    End Sub)
        Answer("Check for Updates", "OK")
        Menu(F1.CheckForUpdatesToolStripMenuItem)
        Answered()
        Check(Messages.Last().Contains("The update information could not be retrieved."), "failure message")
        Check(stayedOpen, "the dialog stays open after the failure")
    End Sub

    <Test>
    Sub J50_MoreProductsAndTheHomePage()
        StartEditor()
        ' OwnerItem of the help item is the menu that holds it, so the More Products items are
        ' reached through it. The three items and the click on Label1 each add one line to the
        ' log.
        Menu(F1.ReadmeToolStripMenuItem.OwnerItem, F1.MoreProductsToolStripMenuItem, F1.SELRINOToolsOnlineToolCollectionToolStripMenuItem)
        Menu(F1.ReadmeToolStripMenuItem.OwnerItem, F1.MoreProductsToolStripMenuItem, F1.OperationCenterFileManagerToolStripMenuItem)
        Menu(F1.ReadmeToolStripMenuItem.OwnerItem, F1.MoreProductsToolStripMenuItem, F1.WriteaDocumentWordProcessorToolStripMenuItem)
        ClickAt(F1.Label1)
        ' Pages are opened one by one, so the test waits for four non-empty lines before comparing
        ' the whole log in order.
        WaitFor("four pages", Function() ExplorerLog().Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Length = 4)
        Equal("https://tools.example/en/" & vbLf & "https://www.textsuite.example/operationcenter/en.php" & vbLf &
              "https://www.textsuite.example/write-a-document/en.php" & vbLf & "https://www.texteditor-home.example/editor/en.php" & vbLf,
              ExplorerLog(), "pages")
    End Sub

    <Test>
    Sub J51_AboutShowsNameAndVersion()
        StartEditor()
        Dim shown = ""
        Answer("About", Sub(f)
                            Dim d = DirectCast(f, Editor.Form8)
                            ' The labels are read inside the handler because the dialog is closed
                            ' right after.
                            shown = d.Label1.Text & "|" & d.Label2.Text
                            d.Button1.PerformClick()
                        End Sub)
        Menu(F1.ReadmeToolStripMenuItem.OwnerItem, F1.ÜberToolStripMenuItem)
        Answered()
        Check(shown.StartsWith("SELRINO Text File Editor|Version 16.0.0.0" & vbCrLf & "Copyright"), "name, version and copyright: " & shown)
        ' A second opening is closed with Escape instead of the button, so that key is covered
        ' too.
        Answer("About", Sub(f) PressIn(f, "Escape"))
        Menu(F1.ReadmeToolStripMenuItem.OwnerItem, F1.ÜberToolStripMenuItem)
        Answered()
    End Sub

    <Test>
    Sub J52_MinimiseAndCloseButtons()
        StartEditor()
        ' Minimising needs a window manager, as on a desktop.
        StartWindowManager()
        ' Find is opened first so the test can check that minimising hides it and restoring brings
        ' it back.
        Menu(F1.SearchToolStripMenuItem, F1.FindToolStripMenuItem)
        ClickAt(F1.PictureBox1)
        WaitFor("the window to be minimised", Function() F1.WindowState = FormWindowState.Minimized)
        Check(Not Editor.My.MyProject.Forms.Form5.Visible, "the Find dialog is hidden with the window")
        F1.WindowState = FormWindowState.Normal
        WaitFor("the Find dialog to come back", Function() Editor.My.MyProject.Forms.Form5.Visible)
        ' Keeps the current main window in a local so the check reads that same instance after the
        ' close button.
        Dim window = F1
        ClickAt(F1.PictureBox2)
        Check(window.IsDisposed OrElse Not window.Visible, "closed")
    End Sub

    <Test>
    Sub J52b_GermanInterface()
        StartEditor("Deutsch")
        ' Starting with "Deutsch" must store the language as "DE" in the Boot section.
        Equal("DE", Setting("Boot", "Language"), "language")
        ' The Options dialog shown at start is recorded in Messages under its German title.
        Check(Messages.Any(Function(m) m.StartsWith("Optionen|")), "German Options title")
        Equal("&Datei", F1.FileToolStripMenuItem.Text, "File menu")
        Equal("Unbenannt – SELRINO Text File Editor", F1.Text, "title")
        SetText("()")
        Answer("Auf offene Klammern prüfen", "OK")
        Menu(F1.AdvancedToolStripMenuItem, F1.CheckForOpenBracketsToolStripMenuItem)
        Answered()
        Equal("Auf offene Klammern prüfen|Es wurden keine offenen Klammern gefunden.", Messages.Last(), "German message")
        Menu(F1.ReadmeToolStripMenuItem)
        Equal("Hilfe.txt (nur lesen)", F1.fileLabel2.Text, "German help")
        Menu(F1.ReadmeToolStripMenuItem.OwnerItem, F1.MoreProductsToolStripMenuItem, F1.SELRINOToolsOnlineToolCollectionToolStripMenuItem)
        WaitFor("the German page", Function() ExplorerLog() = "https://tools.example/de/" & vbLf)
    End Sub

    <Test>
    Sub J52c_HighContrastColours()
        StartEditor()
        Dim contrast = Editor.My.MyProject.Forms.Form18
        ' isOn and BackColor are set directly on Form18. The About dialog, and the menu bar after
        ' Options picks a design, are then expected to take that colour instead of their own.
        contrast.isOn.Text = "1"
        contrast.BackColor = Color.FromArgb(32, 32, 32)
        Dim back As Color
        Answer("About", Sub(f)
                            back = f.BackColor
                            Click(f, "Ok")
                        End Sub)
        Menu(F1.ReadmeToolStripMenuItem.OwnerItem, F1.ÜberToolStripMenuItem)
        Answered()
        Equal(contrast.BackColor, back, "dialog colour")
        Options(Sub(d)
                    d.ComboBox1.SelectedItem = "Green"
                    d.Button1.PerformClick()
                End Sub)
        Equal(contrast.BackColor, F1.MenuStrip1.BackColor, "menu bar colour")
    End Sub
End Module
